Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents RegisteredUserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShipDateEarliestDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllWarehousesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllCrossDocksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllIntermodalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllPortsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllWarehousesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllCrossDocksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllIntermodalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllPortsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator36 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator37 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlResults As System.Windows.Forms.Panel
    Friend WithEvents pbxProjects As System.Windows.Forms.PictureBox
    Friend WithEvents lblSimNumberSites As System.Windows.Forms.Label
    Friend WithEvents SimulationSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptimizationSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimulationDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptimizationDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveSelectedOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDetailedModelResults As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBCrossDock As System.Windows.Forms.ToolStripButton
    Friend WithEvents pbModelRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents radGeocodeDB_Mexico As System.Windows.Forms.RadioButton
    Friend WithEvents LockSitesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnLockSitesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator38 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents radGeocodeDB_France As System.Windows.Forms.RadioButton
    Friend WithEvents radGeocodeDB_Germany As System.Windows.Forms.RadioButton
    Friend WithEvents radGeocodeDB_Italy As System.Windows.Forms.RadioButton
    Friend WithEvents radGeocodeDB_Spain As System.Windows.Forms.RadioButton
    Friend WithEvents RouteInsertionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSimSvc2 As System.Windows.Forms.Label
    Friend WithEvents lblSimSvc3 As System.Windows.Forms.Label
    Friend WithEvents lblSimSvc1 As System.Windows.Forms.Label
    Friend WithEvents lblOptSvc3 As System.Windows.Forms.Label
    Friend WithEvents lblOptSvc2 As System.Windows.Forms.Label
    Friend WithEvents lblSimSvc0 As System.Windows.Forms.Label
    Friend WithEvents lblOptSvc1 As System.Windows.Forms.Label
    Friend WithEvents lblOptSvc0 As System.Windows.Forms.Label
    Friend WithEvents radCount As System.Windows.Forms.RadioButton
End Class
