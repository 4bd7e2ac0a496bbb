Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents pnlLogixDesign_ModelDetail As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLogixDesign_ModelSummary As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents pbxLogixDesignCenter As System.Windows.Forms.PictureBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lblLogixDesignCenter As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents tsbLogixDesignCenter As System.Windows.Forms.ToolStripButton
    Friend WithEvents pbxPopUpMaps As System.Windows.Forms.PictureBox
    Friend WithEvents btnLogixDesign_NotUsed As System.Windows.Forms.PictureBox
    Friend WithEvents DataSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HomeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblLogixDesignCenter_Label As System.Windows.Forms.Label
    Friend WithEvents btnGetDistance As System.Windows.Forms.Button
    Friend WithEvents tbxDestinations As System.Windows.Forms.TextBox
    Friend WithEvents tbxOrigins As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnReadDistance As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents gbxDistanceTable As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PremiumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Logix_ExtendedDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProLogixPremiumVersionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents radGeocodeDB_Romania As System.Windows.Forms.RadioButton
    Friend WithEvents EraseRegionCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyRegionCodeName As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents gbxPredictiveAnalytics As System.Windows.Forms.GroupBox
    Friend WithEvents radProLogix_AI_5 As System.Windows.Forms.RadioButton
    Friend WithEvents radProLogix_AI_4 As System.Windows.Forms.RadioButton
    Friend WithEvents radProLogix_AI_3 As System.Windows.Forms.RadioButton
    Friend WithEvents radProLogix_AI_2 As System.Windows.Forms.RadioButton
    Friend WithEvents radProLogix_AI_1 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox

End Class
