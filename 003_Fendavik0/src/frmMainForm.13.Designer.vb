Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtCount As System.Windows.Forms.TextBox
    Friend WithEvents lblIterations As System.Windows.Forms.Label
    Friend WithEvents WebBrowserSCM As System.Windows.Forms.WebBrowser
    Friend WithEvents btnMapSCM As System.Windows.Forms.Button
    Friend WithEvents ClipboardDetailReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExcelDataImportTemplatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents moveModeler As System.Windows.Forms.Button
    Friend WithEvents btnMapsRight As System.Windows.Forms.Button
    Friend WithEvents btnmapsleft As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ImportMasterDataTable As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator39 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteAllCustomerOrderRecordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteALLDispatchedOrdersToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyRegionToSelectedSitesOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents pbxModelOptions As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblCountDescription As System.Windows.Forms.Label
    Friend WithEvents RatesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TaskMonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContinuousMovesUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMoveDisplayParameters As System.Windows.Forms.Button
    Friend WithEvents SupplierDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DemoOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnManageMyData_info As System.Windows.Forms.Button
    Friend WithEvents lblModelResultsOptSvcLevel As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblModelResultsSimSvcLevel As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator43 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbSaveWork As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator34 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AnalyticsDashboardToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LogixDesignCenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WizardToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnlLogixDesign As System.Windows.Forms.Panel
    Friend WithEvents pnlLogixDesign_Simulation As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLogixDesign_Modeler As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLogixDesign_Analytics As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLogixDesign_Proximity As System.Windows.Forms.PictureBox
End Class
