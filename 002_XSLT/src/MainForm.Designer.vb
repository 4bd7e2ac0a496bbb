Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtInputCSVFile As TextBox
    Friend WithEvents btnBrowseForInputFile As Button
    Friend WithEvents btnBrowseForXSLTFile As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnBrowseForOutputFile As Button
    Friend WithEvents txtOutputXMLFile As TextBox
    Friend WithEvents txtInputXSLTFile As TextBox
    Friend WithEvents btnViewCSVFile As Button
    Friend WithEvents grpFiles As GroupBox
End Class
