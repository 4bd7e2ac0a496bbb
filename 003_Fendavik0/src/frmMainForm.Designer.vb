Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlLogixDesign_LogixAI As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLogixDesign_Maps As System.Windows.Forms.PictureBox
    Friend WithEvents mnuMainmenu As System.Windows.Forms.MenuStrip
    Friend WithEvents ProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Logix_ExtendedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbarMainTools As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents sbarStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents pnlNavigation As System.Windows.Forms.Panel
    Friend WithEvents btnAddSites As System.Windows.Forms.Button
    Friend WithEvents btnShowList As System.Windows.Forms.Button
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents TSBOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ReportsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents siteListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents deleteSiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnMaps As System.Windows.Forms.Button
    Friend WithEvents prnprvDialog As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents prnDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents LSPrintDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents ImportDataLocationDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ExportDataLocationDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grpSolution As System.Windows.Forms.GroupBox
    Friend WithEvents radDemoProjects As System.Windows.Forms.RadioButton
    Friend WithEvents radService As System.Windows.Forms.RadioButton
    Friend WithEvents radNetworkOptimization As System.Windows.Forms.RadioButton
End Class
