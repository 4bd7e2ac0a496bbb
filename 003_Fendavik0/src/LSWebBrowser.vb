''' <summary>
''' The browser panel frmMainForm hosts in pnlMain to show the generated map pages and the
''' training video. Its Close button asks the host to take it away (Closerequested).
''' </summary>
Public Class LSWebBrowser

    Public Event Closerequested()

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        RaiseEvent Closerequested()
    End Sub
End Class
