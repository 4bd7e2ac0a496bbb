Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents SelectDCsCustomersInTheCurrentSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DCsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomersToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BothDCsAndCustomersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSelectDCsintheCurrentSolution As System.Windows.Forms.Button
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents ConvertCustomerToStopDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WhatDoYouWantToDoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddADistributionCenterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddACustomerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddASupplierToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddAFreightRateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeocodeAllSitesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewTheDemoNetworkDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewTheDemoTransportOptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewATrainingVideoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents radLannoTro_AI_Service As System.Windows.Forms.RadioButton
    Friend WithEvents btnCopySites As System.Windows.Forms.Button
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents DemoDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SampleDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearALLRoutesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearSelectedRoutesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblDisplayGroup As System.Windows.Forms.Label
    Friend WithEvents cbx1 As System.Windows.Forms.CheckBox
    Friend WithEvents cbx2 As System.Windows.Forms.CheckBox
    Friend WithEvents cbx5 As System.Windows.Forms.CheckBox
    Friend WithEvents cbx4 As System.Windows.Forms.CheckBox
    Friend WithEvents cbx3 As System.Windows.Forms.CheckBox
    Friend WithEvents cbxFreightRateMasterData As System.Windows.Forms.CheckBox
    Friend WithEvents txtShipmentsPerPeriod As System.Windows.Forms.TextBox
    Friend WithEvents lblShipmentsPerPeriod As System.Windows.Forms.Label
    Friend WithEvents btnUseFreightRatesforGreenfieldSites As System.Windows.Forms.Button
    Friend WithEvents cbxGreenfieldRates As System.Windows.Forms.CheckBox
    Friend WithEvents UploadFreightRateMasterDataExtLinkToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UploadDistanceMasterDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EraseExternalDistanceDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Import_ProcessOrders As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbxCurrentSolution As System.Windows.Forms.TextBox
    Friend WithEvents tbxCurrentServiceLevel As System.Windows.Forms.TextBox
    Friend WithEvents lblCurrentSolution As System.Windows.Forms.Label
    Friend WithEvents lblCurrentServiceLevel As System.Windows.Forms.Label
    Friend WithEvents tbxSites As System.Windows.Forms.TextBox
    Friend WithEvents lblSites As System.Windows.Forms.Label
End Class
