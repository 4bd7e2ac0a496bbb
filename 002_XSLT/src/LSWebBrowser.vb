''' <summary>
''' The in-form page btnSMC3 docks into pnlData: it shows the SMC3 RateWare request envelope
''' (c:\SMC3File.html) and the response template (c:\SMC3Output.html) that btnSMC3 has just
''' written, and its Close button asks the host to remove it.
''' </summary>
Public Class LSWebBrowser
    Inherits System.Windows.Forms.UserControl

    Public Event CloseRequested()

    Private WithEvents btnClose As System.Windows.Forms.Button
    Private txtRequest As System.Windows.Forms.TextBox
    Private txtResponse As System.Windows.Forms.TextBox

    Public Sub New()
        btnClose = New System.Windows.Forms.Button()
        txtRequest = New System.Windows.Forms.TextBox()
        txtResponse = New System.Windows.Forms.TextBox()
        SuspendLayout()
        For Each t As System.Windows.Forms.TextBox In New System.Windows.Forms.TextBox() {txtRequest, txtResponse}
            t.Multiline = True
            t.ReadOnly = True
            t.ScrollBars = System.Windows.Forms.ScrollBars.Both
            t.WordWrap = False
            t.Font = New System.Drawing.Font("Courier New", 8.25!)
        Next
        txtRequest.Dock = System.Windows.Forms.DockStyle.Top
        txtRequest.Height = 190
        txtResponse.Dock = System.Windows.Forms.DockStyle.Fill
        btnClose.Dock = System.Windows.Forms.DockStyle.Bottom
        btnClose.Text = "Close"
        Controls.Add(txtResponse)
        Controls.Add(txtRequest)
        Controls.Add(btnClose)
        Size = New System.Drawing.Size(318, 401)
        ResumeLayout(False)
        txtRequest.Text = ReadPage("c:\SMC3File.html")
        txtResponse.Text = ReadPage("c:\SMC3Output.html")
    End Sub

    Private Shared Function ReadPage(ByVal page As String) As String
        If My.Computer.FileSystem.FileExists(page) Then Return My.Computer.FileSystem.ReadAllText(page)
        Return ""
    End Function

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        RaiseEvent CloseRequested()
    End Sub
End Class
