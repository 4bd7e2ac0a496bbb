Imports Microsoft.Win32
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization.Charting
Imports Fendavik._0.clsOptimization
Imports Fendavik._0.DeclareRoutines
Imports Fendavik._0.modGlobal
Imports Fendavik._0.ClassLoadData

Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    '****************************************************************************************************************************************************
    Private Sub btnGeocodingFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeocodingFind.Click
        'Subroutine calls form modGlobal to look all scenarios 
        'or one scenario.  If all is found the first record is displayed.   
        'Pressing Find advances the transaction counter intNext to next record.  (function of btnNext.Click)  
        'If next matches a record on the current page, the record is displayed.  If it does not match current page, the next page is accessed
        'If no more records are found that match the entered criteria, a record will not be created. 

        Dim booMatch As Boolean = False

        ' Text in the Find box overrides the form. It becomes the city criterion and blanks every
        ' other criterion, so a quick search is by city only.
        If txtGeocodeFind.Text <> "" Then
            'Use a contiuation address to locate additional matches
            txtGeocodeCity.Text = txtGeocodeFind.Text
            tempGeocodingCity = txtGeocodeCity.Text

            'Initialize blanks for unused fields
            tempGeocodingState = ""
            tempGeocodingPostalCode = ""
            tempGeocodingRegion = ""
            tempGeocodingCountry = ""
            ' The label text doubles as search state. After a match it reads "Match ...", so Find
            ' keeps intNext and moves on to the next record; any other label text restarts the
            ' count at zero.
            If lblGeocodeNotFound.Text.Contains("Match") = False Then intNext = 0 'initialize next counter to zero when starting a new serach
        End If

        ' Region alone does not count as search input; a country, city, state or postal code is
        ' needed. A filled Find box passes because its text was copied into the city box above.
        If txtGeocodeCountry.Text = "" And (txtGeocodeCity.Text = "" Or IsNothing(txtGeocodeCity.Text)) And
        (txtGeocodeState.Text = "" Or IsNothing(txtGeocodeState.Text)) And
        (txtGeocodePostalCode.Text = "" Or IsNothing(txtGeocodePostalCode.Text)) Then
            lblGeocodeNotFound.Text = "Enter info above or City*   > >"
            Exit Sub
        End If

        ' The criteria must be copied into the temp fields before the boxes are cleared below,
        ' because the search reads the temp fields.
        If txtGeocodeFind.Text = "" Then
            'if previous city is to be cleared and the fill the form with a new search address, clear out the previous address 
            'seperately from the data entry address.   A new address city must be entered
            If IsNothing(txtGeocodeCity.Text) Then
                tempGeocodingCity = ""
            Else
                tempGeocodingCity = txtGeocodeCity.Text
            End If
            If IsNothing(txtGeocodeState.Text) Then
                tempGeocodingState = ""
            Else
                tempGeocodingState = txtGeocodeState.Text
            End If
            If IsNothing(txtGeocodePostalCode.Text) Then
                tempGeocodingPostalCode = ""
            Else
                tempGeocodingPostalCode = txtGeocodePostalCode.Text
            End If
            If IsNothing(txtGeocodeRegion.Text) Then
                tempGeocodingRegion = ""
            Else
                tempGeocodingRegion = txtGeocodeRegion.Text
            End If
            If IsNothing(txtGeocodeCountry.Text) Then
                tempGeocodingCountry = ""
            Else
                tempGeocodingCountry = txtGeocodeCountry.Text
            End If
        End If

        'Clear the display
        txtGeocodeCity.Text = ""
        txtGeocodeState.Text = ""
        txtGeocodePostalCode.Text = ""
        txtGeocodeCountry.Text = ""
        txtGeocodeRegion.Text = ""
        txtGeocodeLatitude.Text = ""
        txtGeocodeLongitude.Text = ""

        ' The boxes are empty here, so the search sees only the temp fields. booMatch is read
        ' afterwards as the result.
        Call GeocodingFind(booMatch)

        ' After a failed quick search, anything the search left in the boxes is cleared so a stale
        ' location is not shown.
        If Len(txtGeocodeFind.Text) > 0 Then
            If booMatch = False Then
                txtGeocodeCity.Text = ""
                txtGeocodeState.Text = ""
                txtGeocodePostalCode.Text = ""
                txtGeocodeRegion.Text = ""
                txtGeocodeLatitude.Text = ""
                txtGeocodeLongitude.Text = ""
                txtGeocodeCountry.Text = ""
            End If
        End If

        'Post a message if not found
        If booMatch = True Then
            ' Changing this wording breaks continuation, because the Find handler tests the label
            ' for "Match".
            lblGeocodeNotFound.Text = "Match ..."
            txtMessage.Text = " "
        ElseIf txtGeocodeCity.Text = "" Then
            lblGeocodeNotFound.Text = "Not found. See Msg below ..."
            txtMessage.Text = "Press << Reset >> for a new search OR << Find >> for the next matching city."
        Else
            lblGeocodeNotFound.Text = ""
        End If
    End Sub
    '****************************************************************************************************************************************************
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        'Subroutine calls form modGlobal to look for the next record that matches the form selection criteria

        tempGeocodingCity = ""
        tempGeocodingState = ""
        tempGeocodingPostalCode = ""
        tempGeocodingRegion = ""
        ' Clearing the label makes the next Find restart at intNext 0. This handler does not
        ' change intNext itself.
        lblGeocodeNotFound.Text = ""
        tempGeocodingCountry = ""

        Dim booMatch As Boolean = False

        Call GeocodingFind(booMatch)
    End Sub
    '****************************************************************************************************************************************************
    Private Sub btnGeocodingReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeocodingReset.Click
        'Clear out all text boxes
        'Set next counter to 0
        intNext = 0

        txtGeocodeAddress.Text = ""
        txtGeocodeCity.Text = ""
        txtGeocodeState.Text = ""
        txtGeocodePostalCode.Text = ""
        txtGeocodeRegion.Text = ""
        txtGeocodeLatitude.Text = ""
        txtGeocodeLongitude.Text = ""
        txtGeocodeCountry.Text = ""
        txtGeocodeFind.Text = ""
        lbxGeocodeData.Items.Clear()
        ' This text has no "Match", so the next Find starts a new search.
        lblGeocodeNotFound.Text = "Enter search criteria above or City*   > >"
    End Sub
    Private Sub RunMaps(ByVal strfile As String)

        'open google maps

        Dim p As New System.Diagnostics.ProcessStartInfo

        p.WindowStyle = ProcessWindowStyle.Normal
        p.ErrorDialog = False
        p.FileName = strfile
        p.Arguments = ""
        Process.Start(p)
    End Sub
    Private Sub SetupButtons()

        'Add the buttons dynamically
        Dim btnSave As New Button

        Me.Controls.Add(btnSave)

        ' DisplayDetailY scales the button heights and their distance from the bottom edge.
        If DisplayDetailON = True Then
            'If the detail display is on, then the ratio is 1.23
            DisplayDetailY = (1.23)
        Else
            DisplayDetailY = (1)
        End If

        Dim btnCancel As Button

        With btnSave
            .Name = "btnSave"
            .BringToFront()
            .Text = "Save"
            .Visible = False
            ' Top and Left use the button's default size, because Height and Width are set only
            ' afterwards. With the default height 23 and a panel 400 high, Top is 400 - 173 = 227,
            ' or 400 - 212.79, which rounds to 187, when the ratio is 1.23. Reordering these lines
            ' moves the buttons.
            .Top = Me.Height - (.Height + 150) * DisplayDetailY
            .Left = Me.Width - (.Width + 5)
            .Height = 20 * DisplayDetailY
            .Width = 25
            .BackColor = Color.LightGray
            .Font = New Font("MicroSoft Sans Sarif", 7, FontStyle.Bold)
        End With

        btnCancel = New Button
        Me.Controls.Add(btnCancel)

        With btnCancel
            .Name = "btnCancel"
            .BringToFront()
            .Text = "Close"
            .Visible = False
            .Top = btnSave.Top
            ' This also uses the default width 75, which is set to 55 only below, so Close sits
            ' 125 pixels left of Save.
            .Left = btnSave.Left - (.Width + 50)
            .Height = 20 * DisplayDetailY
            .Width = 55
            .BackColor = Color.LightGray
            .Font = New Font("MicroSoft Sans Sarif", 7, FontStyle.Bold)
        End With

        'Map the buttons to an event handler
        AddHandler btnSave.Click, AddressOf tempClickedHandler
        AddHandler btnCancel.Click, AddressOf ButtonClickedHandler
    End Sub
    Public Sub RemoveButtons()
        Dim MyControls As Control.ControlCollection = Me.Controls
        Dim i As Integer

        ' Each loop stops after the first removal. Removing shifts later items down while the
        ' upper bound stays fixed, so continuing could read past the end. Only the first control
        ' with each name is removed.
        For i = 0 To MyControls.Count - 1
            If MyControls.Item(i).Name = "btnSave" Then
                MyControls.Remove(MyControls.Item(i))
                Exit For
            End If
        Next

        For i = 0 To MyControls.Count - 1
            If MyControls.Item(i).Name = "btnCancel" Then
                MyControls.Remove(MyControls.Item(i))
                Exit For
            End If
        Next

    End Sub
    Private Sub ButtonClickedHandler(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseWhatifAnalysis.Click, btnCloseSelectDCs.Click, btnCloseAdvancedDataOptions.Click,
        btnCloseGeocodingSearch.Click, btnCloseEuropeSiteSelection.Click

        Dim tempButton As Button = sender
        ' Every close button reports the same target, Customer, whichever button was pressed.
        RaiseEvent ButtonClicked(TemporaryButtonForm.Customer)
    End Sub

    Private Sub tempClickedHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tempButton As Button = sender
        If tempButton.Name = "btnSave" Or tempButton.Name = "btnMore" Then
            ' If any child control fails validation, no event is raised and the panel stays open.
            If Me.ValidateChildren Then
                RaiseEvent ButtonClicked(TemporaryButtonForm.SiteSelectionOptions)
            End If
        ElseIf tempButton.Name = "btnCancel" Or tempButton.Name = "btnClose" Then
            RaiseEvent ButtonClicked(TemporaryButtonForm.Customer)
        End If
    End Sub
    '*****************************************************************************************************************
    'What if code to use base, move or delete 
    '************************************************************************************
    Private Sub btnMoveXtoY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveXtoY.Click

        Call MoveOrCopyDemand(clsGeoWhatIf.MoveOrCopy.replace)

    End Sub
    Private Sub btnCopyDemand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyDemand.Click

        Call MoveOrCopyDemand(clsGeoWhatIf.MoveOrCopy.Copy)

    End Sub
    Private Sub btnEraseDemand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEraseDemand.Click

        Call MoveOrCopyDemand(clsGeoWhatIf.MoveOrCopy.eraseonlyfromX)

    End Sub

End Class
