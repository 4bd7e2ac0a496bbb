Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblIntermodals As System.Windows.Forms.Label
    Friend WithEvents lblCrossDocks As System.Windows.Forms.Label
    Friend WithEvents lblDCs As System.Windows.Forms.Label
    Friend WithEvents lblWhses As System.Windows.Forms.Label
    Friend WithEvents pbIntermodal As System.Windows.Forms.PictureBox
    Friend WithEvents cbxIntermodal As System.Windows.Forms.CheckBox
    Friend WithEvents btncloseSCModeler As System.Windows.Forms.Button
    Friend WithEvents RadOutbXDock As System.Windows.Forms.RadioButton
    Friend WithEvents RadInbXDock As System.Windows.Forms.RadioButton
    Friend WithEvents ContinuousMoveOptimizationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbxSourcing As System.Windows.Forms.CheckBox
    Friend WithEvents lblInventory As System.Windows.Forms.Label
    Friend WithEvents lblSourcing As System.Windows.Forms.Label
    Friend WithEvents cbxInventory As System.Windows.Forms.CheckBox
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblMiKm As System.Windows.Forms.Label
    Friend WithEvents tsbSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents cbxDiagnostics As System.Windows.Forms.CheckBox
    Friend WithEvents BoundaryAreaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBModeler As System.Windows.Forms.ToolStripButton
    Friend WithEvents IntermodalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WhseRDCsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModelParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllClickedRecordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllFreightRatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllVehiclesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllSuppliersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllDistributionCentersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllCustomersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeSelectAllRecordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeSelectClickedRecordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllFreightRatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllVehiclesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllSuppliersToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllDistributionCentersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllCustomersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
