Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblCurrentSavings As System.Windows.Forms.Label
    Friend WithEvents tbxCurrentSavings As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents PbxLogin As System.Windows.Forms.PictureBox
    Friend WithEvents lblClearAllCustomers As System.Windows.Forms.Label
    Friend WithEvents cbxMapDisplay As System.Windows.Forms.CheckedListBox
    Friend WithEvents gbxDisplayOptions As System.Windows.Forms.GroupBox
    Friend WithEvents cbxDisplayOptions As System.Windows.Forms.CheckedListBox
    Friend WithEvents gbxMaps As System.Windows.Forms.GroupBox
    Friend WithEvents cbxDisplayObjects As System.Windows.Forms.CheckedListBox
    Friend WithEvents cbxReportDisplay As System.Windows.Forms.CheckedListBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents lblTargetServiceLevel As System.Windows.Forms.Label
    Friend WithEvents cbxCommodityRestrictions As System.Windows.Forms.CheckBox
    Friend WithEvents cbxArtificialIntelligence As System.Windows.Forms.CheckedListBox
    Friend WithEvents DistanceFromToToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadTearShape As System.Windows.Forms.RadioButton
    Friend WithEvents RadBoxShape As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radLoad As System.Windows.Forms.RadioButton
    Friend WithEvents DiagnosticCodeTSB As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tsbDemo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDesignCenter_1 As System.Windows.Forms.Button
    Friend WithEvents btnDesignCenter_5 As System.Windows.Forms.Button
    Friend WithEvents btnDesignCenter_4 As System.Windows.Forms.Button
    Friend WithEvents btnDesignCenter_3 As System.Windows.Forms.Button
    Friend WithEvents btnDesignCenter_2 As System.Windows.Forms.Button
    Friend WithEvents btnSupplierRegionLink As Button
    Friend WithEvents radDesignCenter_0 As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_radDesignCenter_6 As System.Windows.Forms.Label
End Class
