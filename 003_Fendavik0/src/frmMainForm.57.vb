Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The what-if panel's close buttons (and its Save/Close pair) raise ButtonClicked. The panel
    ''' leaves pnlMain and the site list, if there is one, fills it again; "Press CLOSE then press
    ''' SHOW to view changes" is what the panel tells the user after an update.
    ''' </summary>
    Private Sub objWhatifAnalysis_ButtonClicked(ByVal ButtonForm As WhatifAnalysis.TemporaryButtonForm) Handles objWhatifAnalysis.ButtonClicked
        If objWhatifAnalysis IsNot Nothing Then
            pnlMain.Controls.Remove(objWhatifAnalysis)
            objWhatifAnalysis = Nothing
        End If
        If objSiteList IsNot Nothing Then
            pnlMain.Controls.Add(objSiteList)
            objSiteList.Dock = DockStyle.Fill
        End If
    End Sub

End Class
