Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Import_LogixDataImportWizard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblShowOrHide As System.Windows.Forms.Label
    Friend WithEvents MapPaletteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AnySiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CrossDockPoolPointOptimizationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblOptSrcViolation As System.Windows.Forms.Label
    Friend WithEvents lblOptDCViolation As System.Windows.Forms.Label
    Friend WithEvents lblSimSrcViolation As System.Windows.Forms.Label
    Friend WithEvents lblSimDCViolation As System.Windows.Forms.Label
    Friend WithEvents llblCurrentProject As System.Windows.Forms.LinkLabel
    Friend WithEvents lblLorRPad As System.Windows.Forms.Label
    Friend WithEvents lblmPad As System.Windows.Forms.Label
    Friend WithEvents RLS_Analysis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EraseExternalRatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TSBWhatIfAnalysis As System.Windows.Forms.ToolStripButton
    Friend WithEvents XDockForcedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InboundForcedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cbxSuppliers As System.Windows.Forms.CheckBox
    Friend WithEvents cbxDCs As System.Windows.Forms.CheckBox
    Friend WithEvents cbxWhses As System.Windows.Forms.CheckBox
    Friend WithEvents pnlModeler As System.Windows.Forms.Panel
    Friend WithEvents lblModeler As System.Windows.Forms.Label
    Friend WithEvents pbWhses As System.Windows.Forms.PictureBox
    Friend WithEvents cbxXdock As System.Windows.Forms.CheckBox
    Friend WithEvents pbDCs As System.Windows.Forms.PictureBox
    Friend WithEvents pbSuppliers As System.Windows.Forms.PictureBox
    Friend WithEvents pbCrossDocks As System.Windows.Forms.PictureBox
    Friend WithEvents pbCustomers As System.Windows.Forms.PictureBox
    Friend WithEvents cbxCustomers As System.Windows.Forms.CheckBox
    Friend WithEvents cbxVehicles As System.Windows.Forms.CheckBox
    Friend WithEvents pbFleet As System.Windows.Forms.PictureBox
    Friend WithEvents txtModeler As System.Windows.Forms.TextBox
    Friend WithEvents pbPorts As System.Windows.Forms.PictureBox
    Friend WithEvents radSCModeler As System.Windows.Forms.RadioButton
    Friend WithEvents cbxPorts As System.Windows.Forms.CheckBox
    Friend WithEvents lblPorts As System.Windows.Forms.Label
    Friend WithEvents lblSuppliers As System.Windows.Forms.Label
    Friend WithEvents lblCustomers As System.Windows.Forms.Label
    Friend WithEvents lblVehicles As System.Windows.Forms.Label
End Class
