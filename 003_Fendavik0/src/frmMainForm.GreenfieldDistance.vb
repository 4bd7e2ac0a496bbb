' Keeps the minimum greenfield distance setting and its radio buttons in step, and opens the map
' view from the site list. Each distance click handler stores its value in minGreenfieldDistance,
' then passes that value to GreenfieldDistanceChecked, which sets the Checked state of all nine
' distance buttons from it. The map button copies six site names and a location id from
' objSiteList into form fields, then calls btnWeb_Click.
Imports System.Windows.Forms
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Data.SqlServerCe


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The field is set before the refresh call so the stored value and the checked button agree;
    ''' the handlers below follow the same order.
    ''' </summary>
    Private Sub GreenfieldDistance25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radGMD_25.Click
        Me.minGreenfieldDistance = 25
        GreenfieldDistanceChecked(Me.minGreenfieldDistance)
    End Sub

    Private Sub GreenfieldDistance50_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radGMD_50.Click
        Me.minGreenfieldDistance = 50
        GreenfieldDistanceChecked(Me.minGreenfieldDistance)
    End Sub

    Private Sub GreenfieldDistance100_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radGMD_100.Click
        Me.minGreenfieldDistance = 100
        GreenfieldDistanceChecked(Me.minGreenfieldDistance)
    End Sub

    Private Sub GreenfieldDistance250_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radGMD_250.Click
        Me.minGreenfieldDistance = 250
        GreenfieldDistanceChecked(Me.minGreenfieldDistance)
    End Sub

    Private Sub GreenfieldDistance500_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles radGMD_500.Click
        Me.minGreenfieldDistance = 500
        GreenfieldDistanceChecked(Me.minGreenfieldDistance)
    End Sub

    ''' <summary>
    ''' Writes the Checked state of every button, true only where the button's value equals
    ''' minDistance. For example, 50 checks radGMD_50 and clears the other eight, while a value such
    ''' as 30 that matches none of the nine leaves every button unchecked.
    ''' </summary>
    Private Sub GreenfieldDistanceChecked(ByVal minDistance As Integer)
        If minDistance = 0 Then
            Me.radGMD_0.Checked = True
        Else
            Me.radGMD_0.Checked = False
        End If
        If minDistance = 2 Then
            Me.radGMD_2.Checked = True
        Else
            Me.radGMD_2.Checked = False
        End If
        If minDistance = 5 Then
            Me.radGMD_5.Checked = True
        Else
            Me.radGMD_5.Checked = False
        End If
        If minDistance = 10 Then
            Me.radGMD_10.Checked = True
        Else
            Me.radGMD_10.Checked = False
        End If
        If minDistance = 25 Then
            Me.radGMD_25.Checked = True
        Else
            Me.radGMD_25.Checked = False
        End If
        If minDistance = 50 Then
            Me.radGMD_50.Checked = True
        Else
            Me.radGMD_50.Checked = False
        End If
        If minDistance = 100 Then
            Me.radGMD_100.Checked = True
        Else
            Me.radGMD_100.Checked = False
        End If
        If minDistance = 250 Then
            Me.radGMD_250.Checked = True
        Else
            Me.radGMD_250.Checked = False
        End If
        If minDistance = 500 Then
            Me.radGMD_500.Checked = True
        Else
            Me.radGMD_500.Checked = False
        End If
    End Sub
    Private Sub btnMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMaps.Click
        ' The site list fields are read only while that control is on pnlMain; otherwise a message
        ' asks the user to show or optimize first.
        If Me.pnlMain.Controls.Contains(objSiteList) Then
            Me.mnewSiteName0 = objSiteList.newsitename0
            Me.mnewSiteName1 = objSiteList.newsitename1
            Me.mnewSiteName2 = objSiteList.newsitename2
            Me.mnewSiteName3 = objSiteList.newsitename3
            Me.mnewSiteName4 = objSiteList.newSiteName4
            Me.mnewSiteName5 = objSiteList.newSiteName5
            Me.mLSZipLocID = objSiteList.LSZipLocid
            ' All seven values are copied before btnWeb_Click runs.
            btnWeb_Click()
        Else
            tsCurrentSolutionText("Msg", "                                                  Msg   >  >  >    Press Show or Optimize to display a listing of your data or solution before you press Map Key")
        End If
    End Sub
End Class
