Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtTargetSvcLvl As System.Windows.Forms.TextBox
    Friend WithEvents lblSvcLevel As System.Windows.Forms.Label
    Friend WithEvents UpdateOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtAdjustmentFactor As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents cbxE As System.Windows.Forms.CheckBox
    Friend WithEvents cbxD As System.Windows.Forms.CheckBox
    Friend WithEvents cbxC As System.Windows.Forms.CheckBox
    Friend WithEvents cbxB As System.Windows.Forms.CheckBox
    Friend WithEvents cbxA As System.Windows.Forms.CheckBox
    Friend WithEvents lblProductFilter As System.Windows.Forms.Label
    Friend WithEvents ManifestReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DueDateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbxVehicleTypeRestrictions As System.Windows.Forms.CheckBox
    Friend WithEvents ClearAllRoutesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblOptNumberSites As System.Windows.Forms.Label
    Friend WithEvents btnSvcRadius_Options As System.Windows.Forms.Button
    Friend WithEvents StopTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommodityTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VehicleCarrierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrderPONumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblSimSrvRadiusInfoOnly As System.Windows.Forms.Label
    Friend WithEvents lblOptSrvRadiusInfoOnly As System.Windows.Forms.Label
    Friend WithEvents lblOptDisViolMi As System.Windows.Forms.Label
    Friend WithEvents lblOptDisViolNo As System.Windows.Forms.Label
    Friend WithEvents lblSimDisViolMi As System.Windows.Forms.Label
    Friend WithEvents lblSimDisViolNo As System.Windows.Forms.Label
    Friend WithEvents lblOptDCs As System.Windows.Forms.Label
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents OrdersOnlyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Demand3DigitPostalCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Demand5DigitPostalCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuantityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents rad38500_2200 As System.Windows.Forms.RadioButton
    Friend WithEvents chbFixedShipDate As System.Windows.Forms.CheckBox
    Friend WithEvents pbxDisplayParameters As PictureBox
    Friend WithEvents ToolStripSeparator33 As ToolStripSeparator
    Friend WithEvents tsbDisplayParameters As ToolStripButton
    Friend WithEvents tsbAnalytics As ToolStripButton
    Friend WithEvents ToolStripSeparator35 As ToolStripSeparator
End Class
