' Handles the geocoding and add-site controls of the what-if user control. It lists sites from the
' SiteLocation table by geocode status, loads or clears the top-DC markers, turns a mouse click on
' a group box into a latitude and longitude, and finds the nearest entry in a geocode XML file.
' The three total-count text boxes set the shared intShowWhat mode, which
' btnShowUngeocodedSites_Click reads. A group-box click stores the cursor in xCursor and yCursor
' and fills the site boxes. The Add Site buttons then use those values to place a PictureBox and
' CheckBox and copy the boxes into column 0 (US) or 200 (EU) of Top_DC_Data before calling AddDCs.
Option Explicit On

Imports System.Data.SqlServerCe
Imports System.Xml

Imports System.Math
Imports System.Drawing.Color


Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl


    '_______________________ GeocodeData ________________________________________________
    '_____________________________________________________________________________________

#Region "_______________________ GeocodeData _____________________"

    'Site data
    ' Geocodes----------------------------------------------

    Private Sub btnShowUngeocodedSites_Click(sender As Object, e As EventArgs) Handles btnShowUngeocodedSites.Click

        ' Reads every SiteLocation row into a fresh table on each click, so the list reflects the
        ' database at the moment of the click.
        Dim TableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocation As New Database1DataSet.SiteLocationDataTable
        TableAdapter.Fill(SiteLocation)

        ' The header shows the mode held in intShowWhat; any value other than 2 or 3 is treated
        ' like mode 1, including 0 before any count box has changed.
        lbxGeocodeData.Items.Clear()
        If intShowWhat = 1 Then
            lbxGeocodeData.Items.Add(" ---------      All Sites       ----------")
        ElseIf intShowWhat = 2 Then
            lbxGeocodeData.Items.Add(" ---------  All Geocoded Sites  ----------")
        ElseIf intShowWhat = 3 Then
            lbxGeocodeData.Items.Add(" --------- All UnGeocoded Sites ----------")
        Else
            lbxGeocodeData.Items.Add(" ---------      All Sites       ----------")
        End If

        Dim i As Integer = 0
        Dim siteCategories As Integer
        ' Mode 1 lists every site and marks ungeocoded ones with a trailing x. Mode 2 lists only
        ' geocoded sites, with no marker. Mode 3 lists only ungeocoded sites, with the x. The
        ' name, city and state are padded to 35, 25 and 20 characters to form columns.
        For Each row As Database1DataSet.SiteLocationRow In SiteLocation.Rows
            siteCategories = ReadSiteCategory(row.SiteCategories, "SiteCategories")
            ' VB's And binds tighter than Or, so this admits categories 2 through 17 plus 32 and
            ' 33; for example 1 and 18 are skipped, while 5 and 32 are listed.
            If siteCategories > 1 And siteCategories <= 17 Or siteCategories = 32 Or siteCategories = 33 Then
                i = i + 1
                If intShowWhat = 1 Then
                    ' A row counts as ungeocoded only when both fields are blank or one of the
                    ' listed zero strings. The accepted strings differ: latitude matches "00000"
                    ' and "000000", longitude matches "000000" and "0000000", and a value such as
                    ' "0.0" does not count as empty.
                    If (row.Latitude = "" Or row.Latitude = "0" Or row.Latitude = "00000" Or row.Latitude = "000000") And (row.Longitude = "" Or row.Longitude = "0" Or row.Longitude = "000000" Or row.Longitude = "0000000") Then
                        lbxGeocodeData.Items.Add(row.SiteName.PadRight(35) + "  " + row.City.PadRight(25) + "  " + row.State.PadRight(20) + "  x")
                    Else
                        lbxGeocodeData.Items.Add(row.SiteName.PadRight(35) + "  " + row.City.PadRight(25) + "  " + row.State.PadRight(20) + "  ")
                    End If
                ElseIf intShowWhat = 2 Then
                    If Not ((row.Latitude = "" Or row.Latitude = "0" Or row.Latitude = "00000" Or row.Latitude = "000000") And (row.Longitude = "" Or row.Longitude = "0" Or row.Longitude = "000000" Or row.Longitude = "0000000")) Then
                        lbxGeocodeData.Items.Add(row.SiteName.PadRight(35) + "  " + row.City.PadRight(25) + "  " + row.State.PadRight(20))
                    End If
                ElseIf intShowWhat = 3 Then
                    If (row.Latitude = "" Or row.Latitude = "0" Or row.Latitude = "00000" Or row.Latitude = "000000") And (row.Longitude = "" Or row.Longitude = "0" Or row.Longitude = "000000" Or row.Longitude = "0000000") Then
                        lbxGeocodeData.Items.Add(row.SiteName.PadRight(35) + "  " + row.City.PadRight(25) + "  " + row.State.PadRight(20) + "  x")
                    End If
                Else
                    If (row.Latitude = "" Or row.Latitude = "0" Or row.Latitude = "00000" Or row.Latitude = "000000") And (row.Longitude = "" Or row.Longitude = "0" Or row.Longitude = "000000" Or row.Longitude = "0000000") Then
                        lbxGeocodeData.Items.Add(row.SiteName.PadRight(35) + "  " + row.City.PadRight(25) + "  " + row.State.PadRight(20) + "  x")
                    Else
                        lbxGeocodeData.Items.Add(row.SiteName.PadRight(35) + "  " + row.City.PadRight(25) + "  " + row.State.PadRight(20) + "  ")
                    End If
                End If
            End If

        Next
    End Sub

    Private Sub tbxTotalSites_TextChanged(sender As Object, e As EventArgs) Handles tbxTotalSites.TextChanged
        ' Whichever of the three count boxes changed its text last sets the mode and turns red;
        ' the next click of the show button uses that mode.
        intShowWhat = 1
        tbxTotalSites.ForeColor = Color.Red
        tbxTotalUngeocodedSites.ForeColor = Color.Black
        tbxTotalGeocodedSites.ForeColor = Color.Black
    End Sub


    Private Sub tbxTotalgeocodedSites_TextChanged(sender As Object, e As EventArgs) Handles tbxTotalGeocodedSites.TextChanged
        intShowWhat = 2
        tbxTotalSites.ForeColor = Color.Black
        tbxTotalUngeocodedSites.ForeColor = Color.Black
        tbxTotalGeocodedSites.ForeColor = Color.Red
    End Sub

    Private Sub LoadEuropeanDCs_Click(sender As Object, e As EventArgs) Handles LoadEuropeanDCs.Click
        ' An empty result from FilePath_Definition stops the handler before any markers are
        ' touched.
        FilePath = FilePath_Definition(GrayColor)
        If FilePath = "" Then
            Exit Sub
        End If

        ' testVisible and CheckBox_Checked are shared form fields set before the calls that
        ' follow; ClearAllDCs receives testVisible directly, and ShowSelectedDCs runs after
        ' CheckBox_Checked is set to False.
        testVisible = True
        GrayColorDCs()
        ClearAllDCs(testVisible)
        ' btnShowALLDCs_Click runs the same sequence; only the file name passed to
        ' Top_DC_Data_Load differs.
        Top_DC_Data_Load("EUROPE Top 60 DCs.xml")
        CheckBox_Checked = False
        ShowSelectedDCs()
        Exit Sub

    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Only makes Panel12 visible; nothing in these handlers hides it again.
        Panel12.Visible = True
    End Sub
    Private Sub tbxTotalUnGeocodedSites_TextChanged(sender As Object, e As EventArgs) Handles tbxTotalUngeocodedSites.TextChanged
        intShowWhat = 3
        tbxTotalSites.ForeColor = Color.Black
        tbxTotalUngeocodedSites.ForeColor = Color.Red
        tbxTotalGeocodedSites.ForeColor = Color.Black
    End Sub


    Private Sub btnClear_Click_1(sender As Object, e As EventArgs) Handles btnClear.Click
        ' Clears only the list; intShowWhat and the count boxes keep their state.
        lbxGeocodeData.Items.Clear()
    End Sub


    ''' <summary>
    ''' Click handler for GroupBox4 that converts the click position to a coordinate and fills the
    ''' _EU boxes with the nearest row from EUROPE_Geocodes.xml.
    ''' </summary>
    Private Sub Locate_DC_Enter_GroupBox4(sender As Object, e As EventArgs) Handles GroupBox4.MouseClick
        ' Determine the distance from the site to all the DCs and
        ' recommends the nearest DC data.
        '

        Dim mydist As Double
        Dim myCityState As String
        Dim myCity As String
        Dim myState As String
        Dim myLat As String
        Dim myLon As String
        Dim myCap As String
        Dim myFC As String
        Dim myVC As String

        ' 999999999 acts as a sentinel. It survives only when no row is compared, which leads to
        ' the Else branch that resets the _EU boxes and hides btnAddSite_EU.
        Dim minDist As Double = 999999999
        strFileName = ""
        mZipLocDB = "EUROPE_Geocodes.xml"
        ' The file is looked for under FilePath_32bit, FilePath_64bit, then FilePath, each with a
        ' Data\ subfolder; the first one that exists wins, and strFileName stays empty if none
        ' exists.
        If My.Computer.FileSystem.FileExists(FilePath_32bit & "Data\" & mZipLocDB) Then
            strFileName = FilePath_32bit & "Data\" & mZipLocDB
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & "Data\" & mZipLocDB) Then
            strFileName = FilePath_64bit & "Data\" & mZipLocDB
        ElseIf My.Computer.FileSystem.FileExists(FilePath & "Data\" & mZipLocDB) Then
            strFileName = FilePath & "Data\" & mZipLocDB
        End If
        Dim SiteLocation As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        SiteLocation.ReadXml(strFileName)

        myCityState = ""
        myCity = ""
        myState = ""
        myLat = ""
        myLon = ""
        myCap = ""
        myFC = ""
        myVC = ""

        Dim xPosition As Integer
        Dim yPosition As Integer

        ' Cursor.Position is in screen coordinates, not relative to the group box, so the result
        ' depends on where the form sits on screen. The position is also kept in xCursor and
        ' yCursor for btnAddSite_EU_Click.
        xPosition = Cursor.Position.X
        yPosition = Cursor.Position.Y
        xCursor = xPosition
        yCursor = yPosition

        Dim xOrigin As Decimal = New Decimal(265)
        Dim yOrigin As Decimal = New Decimal(544)

        ' The pixel offset from the fixed origin is divided by the scale typed in txtAdjLongitude
        ' or txtAdjLatitude and shifted by a constant; for example, x=365 with scale 10 gives
        ' 100/10 - 8.6291 = 1.3709. The result is kept as four-decimal text and read back from the
        ' box inside the loop.
        tbxLongitude.Text = ((CDec(xPosition) - xOrigin) / CDec(Me.txtAdjLongitude.Text) - 8.6291).ToString("###.####")
        tbxLatitude.Text = ((CDec(yPosition) - yOrigin) / CDec(Me.txtAdjLatitude.Text) + 41.1579).ToString("###.####")

        For Each row As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In SiteLocation
            ' Skips a header row whose SiteName reads "sitename" in any letter case.
            If row.SiteName.Trim.ToLower = "sitename" Then
                Continue For
            End If

            ' Column A is used as latitude and C as longitude. Each degree difference is
            ' multiplied by 60 and by 1.1515; for example, rows 0.1 degrees apart in latitude with
            ' equal longitude give 0.1*60*1.1515 = 6.909.
            Dim aLatitude As Double = (CDec(row.A) * 60 - CDec(tbxLatitude.Text) * 60) * 1.1515
            Dim aLongitude As Double = (CDec(row.C) * 60 - CDec(tbxLongitude.Text) * 60) * 1.1515

            mydist = Math.Sqrt(aLatitude * aLatitude + aLongitude * aLongitude)   ' Distance between two geocodes
            ' The strict comparison keeps the first row when two rows are equally near.
            If mydist < minDist Then
                minDist = mydist

                myCityState = row.City.Trim & " " & row.State.Trim
                myCity = row.City.Trim
                myState = row.State.Trim
                myLat = row.A.Trim
                myLon = row.C.Trim
                ' A geocode-file match always gets "Unlimited" capacity and blank fixed and
                ' variable costs.
                myCap = "Unlimited"
                myFC = ""
                myVC = ""


            End If

        Next
        ' On a match the facility name is City plus State, the same text that btnAddSite_EU_Click
        ' compares against Top_DC_Data(0, 200).
        If minDist <> 999999999 Then
            tbxFacilityName_EU.Text = myCityState.Trim()
            tbxCity_EU.Text = myCity.Trim()
            tbxState_EU.Text = myState.Trim()
            tbxLatitude_EU.Text = myLat
            tbxLongitude_EU.Text = myLon
            tbxCapacity_EU.Text = myCap
            tbxFixedCost_EU.Text = myFC
            tbxVariableRate_EU.Text = myVC
            btnAddSite_EU.Visible = True
            btnAddSite_EU.Text = "Add Site"
        Else
            tbxFacilityName_EU.Text = ""
            tbxCity_EU.Text = ""
            tbxState_EU.Text = ""
            tbxLatitude_EU.Text = ""
            tbxLongitude_EU.Text = ""
            tbxCapacity_EU.Text = "Unlimited"
            tbxFixedCost_EU.Text = "0"
            tbxVariableRate_EU.Text = "0"
            btnAddSite_EU.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Follows the same steps as Locate_DC_Enter_GroupBox4, but for GroupBox2. It uses ZipLoc5.xml,
    ''' origin (304, 345), the adjLongitudeX and adjLatitudeY fields as scales, and the US boxes as
    ''' targets.
    ''' </summary>
    Private Sub Locate_DC_Enter(sender As Object, e As EventArgs) Handles GroupBox2.MouseClick
        ' Determine the distance from the site to all the DCs and
        ' recommends the nearest DC data.
        '

        Dim mydist As Double
        Dim myCityState As String
        Dim myCity As String
        Dim myState As String
        Dim myLat As String
        Dim myLon As String
        Dim myCap As String
        Dim myFC As String
        Dim myVC As String

        Dim minDist As Double = 999999999
        strFileName = ""
        mZipLocDB = "ZipLoc5.xml"
        If My.Computer.FileSystem.FileExists(FilePath_32bit & "Data\" & mZipLocDB) Then
            strFileName = FilePath_32bit & "Data\" & mZipLocDB
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & "Data\" & mZipLocDB) Then
            strFileName = FilePath_64bit & "Data\" & mZipLocDB
        ElseIf My.Computer.FileSystem.FileExists(FilePath & "Data\" & mZipLocDB) Then
            strFileName = FilePath & "Data\" & mZipLocDB
        End If
        Dim SiteLocation As New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
        SiteLocation.ReadXml(strFileName)

        myCityState = ""
        myCity = ""
        myState = ""
        myLat = ""
        myLon = ""
        myCap = ""
        myFC = ""
        myVC = ""

        Dim xPosition As Integer
        Dim yPosition As Integer

        xPosition = Cursor.Position.X
        yPosition = Cursor.Position.Y
        xCursor = xPosition
        yCursor = yPosition

        Dim xOrigin As Decimal = New Decimal(304)
        Dim yOrigin As Decimal = New Decimal(345)

        ' For example, x=404 with adjLongitudeX of 2 gives 100/2 - 122.2121 = -72.2121.
        tbxLongitude.Text = ((CDec(xPosition) - xOrigin) / adjLongitudeX - 122.2121).ToString("###.####")

        tbxLatitude.Text = ((CDec(yPosition) - yOrigin) / adjLatitudeY + 42.1023).ToString("###.####")

        For Each row As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In SiteLocation
            If row.SiteName.Trim.ToLower = "sitename" Then
                Continue For
            End If

            Dim aLatitude As Double = (CDec(row.A) * 60 - CDec(tbxLatitude.Text) * 60) * 1.1515
            Dim aLongitude As Double = (CDec(row.C) * 60 - CDec(tbxLongitude.Text) * 60) * 1.1515

            mydist = Math.Sqrt(aLatitude * aLatitude + aLongitude * aLongitude)   ' Distance between two geocodes
            If mydist < minDist Then
                minDist = mydist

                myCityState = row.City.Trim & " " & row.State.Trim
                myCity = row.City.Trim
                myState = row.State.Trim
                myLat = row.A.Trim
                myLon = row.C.Trim
                myCap = "Unlimited"
                myFC = ""
                myVC = ""


            End If

        Next
        If minDist <> 999999999 Then
            tbxFacilityName.Text = myCityState.Trim()
            tbxCity.Text = myCity.Trim()
            tbxState.Text = myState.Trim()
            ' Unlike the EU handler, this overwrites the clicked coordinates in tbxLatitude and
            ' tbxLongitude with the matched row's values, so Add Site stores the file's
            ' coordinates.
            tbxLatitude.Text = myLat
            tbxLongitude.Text = myLon
            tbxCapacity.Text = myCap
            tbxFixedCost.Text = myFC
            tbxVariableRate.Text = myVC
            btnAddSite.Visible = True
            btnAddSite.Text = "Add Site"
        Else
            tbxFacilityName.Text = ""
            tbxCity.Text = ""
            tbxState.Text = ""
            tbxLatitude.Text = ""
            tbxLongitude.Text = ""
            tbxCapacity.Text = "Unlimited"
            tbxFixedCost.Text = "0"
            tbxVariableRate.Text = "0"
            btnAddSite.Visible = False
        End If

    End Sub

    Private Sub btnShowALLDCs_Click(sender As Object, e As EventArgs) Handles btnShowAllDCs.Click
        FilePath = FilePath_Definition(GrayColor)
        If FilePath = "" Then
            Exit Sub
        End If

        testVisible = True
        GrayColorDCs()
        ClearAllDCs(testVisible)
        ' Loads the US facility list; the order of steps matches LoadEuropeanDCs_Click.
        Top_DC_Data_Load("US_Top 60 Distribution Facilities_DC Format_v8.0.xml")
        CheckBox_Checked = False
        ShowSelectedDCs()
        Exit Sub
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClearAddDCs.Click
        FilePath = FilePath_Definition(GrayColor)
        If FilePath = "" Then
            Exit Sub
        End If
        ' Unlike the show handlers, this sets testVisible to False and CheckBox_Checked to True
        ' and loads no file; only UnSelectDCs runs after graying.
        testVisible = False
        GrayColorDCs()
        CheckBox_Checked = True
        UnSelectDCs()
        Exit Sub

    End Sub


    ''' <summary>
    ''' Despite their names, these four handlers run on GotFocus, so entering any new-value box
    ''' erases what it held.
    ''' </summary>
    Private Sub tbxNewLaborRate_TextChanged(sender As Object, e As EventArgs) Handles tbxNewLaborRate.GotFocus
        tbxNewLaborRate.Text = ""
    End Sub
    Private Sub tbxNewCapacity_TextChanged(sender As Object, e As EventArgs) Handles tbxNewCapacity.GotFocus
        tbxNewCapacity.Text = ""
    End Sub
    Private Sub tbxNewFixedCost_TextChanged(sender As Object, e As EventArgs) Handles tbxNewFixedCost.GotFocus
        tbxNewFixedCost.Text = ""
    End Sub
    Private Sub tbxNewVariableRate_TextChanged(sender As Object, e As EventArgs) Handles tbxNewVariableRate.GotFocus
        tbxNewVariableRate.Text = ""
    End Sub

    Private Sub btnAddSite_Click(sender As Object, e As EventArgs) Handles btnAddSite.Click
        ' Slot 0 of Top_DC_Data holds the user-added US site, and a click saves instead of adding
        ' when the button reads "Save Site" or the boxes match slot 0. For example, after
        ' Locate_DC_Enter fills "Austin" and "TX", the first click stores "Austin TX" in (0, 0),
        ' so the next click matches and calls SaveDCs(0, "Austin TX").
        If btnAddSite.Text = "Save Site" Or tbxCity.Text + " " + tbxState.Text = Top_DC_Data(0, 0) Then
            SaveDCs(0, tbxCity.Text + " " + tbxState.Text)
            Exit Sub
        End If
        ' The marker goes to the last click position kept by Locate_DC_Enter, shifted left 162 and
        ' up 136 pixels, with the check box 5 pixels below the picture.
        Dim pointPictureBox0 As New System.Drawing.Point(xCursor - 162, yCursor - 136)
        Dim pointCheckBox0 As New System.Drawing.Point(xCursor - 162, yCursor - 131)
        PictureBox0.Location = pointPictureBox0
        PictureBox0.Visible = True
        CheckBox0.Visible = True
        CheckBox0.Location = pointCheckBox0
        CheckBox0.Text = tbxCity.Text + " " + tbxState.Text
        CheckBox0.Checked = False
        foundCityState(0) = True

        ' Rows 0 to 8 of the column hold name, city, state, latitude, longitude, labor rate,
        ' capacity, variable rate and fixed cost. Labor rate comes from tbxLaborRate, which the
        ' locate step does not fill.
        Top_DC_Data(0, 0) = tbxFacilityName.Text
        Top_DC_Data(1, 0) = tbxCity.Text
        Top_DC_Data(2, 0) = tbxState.Text
        Top_DC_Data(3, 0) = tbxLatitude.Text
        Top_DC_Data(4, 0) = tbxLongitude.Text
        Top_DC_Data(5, 0) = tbxLaborRate.Text
        Top_DC_Data(6, 0) = tbxCapacity.Text
        Top_DC_Data(7, 0) = tbxVariableRate.Text
        Top_DC_Data(8, 0) = tbxFixedCost.Text
        ' AddDCs receives 99 and the region code "US"; the EU handler passes the same 99 with
        ' "EU".
        AddDCs(99, tbxCity.Text + " " + tbxState.Text, "US")
    End Sub

    Private Sub btnAddSite_EU_Click(sender As Object, e As EventArgs) Handles btnAddSite_EU.Click
        ' EU counterpart using slot 200; the same offsets are held in variables, and unlike the US
        ' handler the picture and check box share one point.
        Dim ySpacing As Integer = 136
        Dim xSpacing As Integer = 162

        If btnAddSite_EU.Text = "Save Site" Or tbxCity_EU.Text + " " + tbxState_EU.Text = Top_DC_Data(0, 200) Then
            SaveDCs(200, tbxCity_EU.Text + " " + tbxState_EU.Text)
            Exit Sub
        End If
        Dim pointPictureBox200 As New System.Drawing.Point(xCursor - xSpacing, yCursor - ySpacing)
        Dim pointCheckBox200 As New System.Drawing.Point(xCursor - xSpacing, yCursor - ySpacing)
        PictureBox200.Location = pointPictureBox200
        PictureBox200.Visible = True
        CheckBox200.Visible = True
        CheckBox200.Location = pointCheckBox200
        CheckBox200.Text = tbxCity_EU.Text + " " + tbxState_EU.Text
        CheckBox200.Checked = False
        foundCityState(200) = True

        Top_DC_Data(0, 200) = tbxFacilityName_EU.Text
        Top_DC_Data(1, 200) = tbxCity_EU.Text
        Top_DC_Data(2, 200) = tbxState_EU.Text
        Top_DC_Data(3, 200) = tbxLatitude_EU.Text
        Top_DC_Data(4, 200) = tbxLongitude_EU.Text
        Top_DC_Data(5, 200) = tbxLaborRate_EU.Text
        Top_DC_Data(6, 200) = tbxCapacity_EU.Text
        Top_DC_Data(7, 200) = tbxVariableRate_EU.Text
        Top_DC_Data(8, 200) = tbxFixedCost_EU.Text
        AddDCs(99, tbxCity_EU.Text + " " + tbxState_EU.Text, "EU")
    End Sub


#End Region


End Class
