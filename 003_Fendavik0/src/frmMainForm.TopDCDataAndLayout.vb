' Loads a site list from an XML sheet, cleans each row and keeps up to 100 named sites. It then
' checks the stored site table for sites with category index 16 or 17 that are not on that list,
' records the first such site in the mLastAddedSite fields, and clears SelectDCsON when a second
' one turns up. The other handlers drive the main form: report menu items that build the data
' summary or detail report, track bars and their labels for number of sites, service radius and
' target service level, demo project stepping, and the design-center buttons that switch panels
' and the header label. Most state sits in form-level fields shared with the rest of the class,
' such as FilePath, lblShow_DesignCenter, mAnalytics and sngDemoValue.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Security.Cryptography

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region


#Region " Methods for read Excel files and generate XML and Common Data files"

    ''' <summary>
    ''' Builds the site list from the XML file, then compares it with stored sites whose category
    ''' index is 16 or 17. Afterwards SelectDCsON is True when at most one such stored site has no
    ''' City/State match in the list, and the mLastAddedSite fields hold that site. A second
    ''' unmatched site sets SelectDCsON to False and ends the method early.
    ''' </summary>
    Friend Sub Top_DC_Data_Load(Optional ByVal AliasFieldFileName As String = "US_Top 60 Distribution Facilities_DC Format_v8.0.xml")
        Dim ADOAdaptor As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim Common_Data As New Database1DataSet.SiteLocationDataTable
        ' All stored sites are loaded up front, and the second pass below walks this in-memory
        ' table.
        ADOAdaptor.Fill(Common_Data)
        Dim MatchSite As Boolean = False
        Dim i, NewSites, intNscount, intNewcount, intOldIndex, intSitecount As Integer
        Dim Top_Data_Table As New Database1DataSet1.Sheet1DataTable
        ' AliasFieldFileName (parameter; the what-if panel passes the US or European list), default "US_Top 60 Distribution Facilities_DC Format_v8.0.xml"
        ' Rows 0 to 4 hold name, city, state, distance and mode. Columns 1 to 100 take the
        ' listed sites in order. Column 0 is never filled.
        Dim DefineColumnList(5, 100) As String

        ' Searches three folders in order and keeps the first one that holds the file. FilePath is
        ' a form-level field, so it keeps this folder after the method returns. If no folder has
        ' the file, FilePath is empty.
        If My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & AliasFieldFileName) Then
            'If file exists set directory. (64 bit directory)
            FilePath = FilePath_64bit & FilePathFolder & "Data\"
        ElseIf My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & AliasFieldFileName) Then
            'If file exists set directory. (32 bit directory)
            FilePath = FilePath_32bit & FilePathFolder & "Data\"
        ElseIf My.Computer.FileSystem.FileExists(strInstallFolder & "Data\" & AliasFieldFileName) Then
            'If file exists set directory. (Common drive directory)
            FilePath = strInstallFolder & "Data\"
        Else
            'If file is not found set directory to ""
            FilePath = ""
        End If

        ' With an empty FilePath the bare file name is passed, so it is resolved against the
        ' current working directory.
        Top_Data_Table.ReadXml(FilePath & AliasFieldFileName)

        ' NewSites counts every XML row, including header-like and blank ones, so it can exceed
        ' the number of columns filled in DefineColumnList. It bounds the matching loop further
        ' down.
        NewSites = Top_Data_Table.Count
        intNscount = 0
        intNewcount = 0
        ' Counts only rows with a real name and serves as the column each kept site is written to,
        ' starting at 1.
        Dim intsitecount1 As Integer = 0
        For Each Top_Data_Row As Database1DataSet1.Sheet1Row In Top_Data_Table
            intNewcount += 1
            Dim blankname As Boolean = False
            Dim strCategory As String
            Try
                ' Each text field follows the same pattern: a default for null, then
                ' ValidateString with a maximum length (60 here), then the trimmed result is
                ' stored. Whitespace results and exceptions fall back to a single space. A null
                ' name is first replaced by the non-blank text "Sitename is blank", not by an
                ' empty string.
                If Top_Data_Row.IsSitenameNull() Then Top_Data_Row.Sitename = "Sitename is blank"
                strCategory = GeneralFunctions.ValidateString(Top_Data_Row.Sitename, 60)
                If String.IsNullOrWhiteSpace(strCategory) Then
                    Top_Data_Row.Sitename = " "
                Else
                    Top_Data_Row.Sitename = strCategory.Trim()
                End If
            Catch ex As Exception
                Top_Data_Row.Sitename = " "
            End Try
            ' Names that read like column headings ("sitename", "name", "from", "veh type", in any
            ' case) are flagged. Such a row is still cleaned but is never counted or stored as a
            ' site.
            If Top_Data_Row.Sitename.Trim.ToLower = "sitename" Or _
                Top_Data_Row.Sitename.Trim = "" Or _
                Top_Data_Row.Sitename.Trim.ToLower = "name" Or _
                Top_Data_Row.Sitename.Trim.ToLower = "from" Or _
                Top_Data_Row.Sitename.Trim.ToLower = "veh type" Then
                blankname = True
            End If
            ' A blank name skips the rest of this row, and reading goes on with the next one.
            If Top_Data_Row.Sitename.Trim = "" Then
                Continue For
            End If
            ' Only real names advance the counter, so kept sites fill consecutive columns. For
            ' example, XML rows "Name", "A", blank, "B" put A in column 1 and B in column 2.
            If blankname = False Then intsitecount1 += 1
            Try
                If Top_Data_Row.IsCityNull() Then Top_Data_Row.City = " "
                strCategory = GeneralFunctions.ValidateString(Top_Data_Row.City, 35)
                If String.IsNullOrWhiteSpace(strCategory) Then
                    Top_Data_Row.City = " "
                Else
                    Top_Data_Row.City = strCategory.Trim()
                End If
            Catch ex As Exception
                Top_Data_Row.City = " "
            End Try
            Try
                If Top_Data_Row.IsStateNull() Then Top_Data_Row.State = " "
                strCategory = GeneralFunctions.ValidateString(Top_Data_Row.State, 20)
                If String.IsNullOrWhiteSpace(strCategory) Then
                    Top_Data_Row.State = " "
                Else
                    Top_Data_Row.State = strCategory.Trim()
                End If
            Catch ex As Exception
                Top_Data_Row.State = " "
            End Try

            Try
                ' A null zip becomes "00000". Otherwise the row keeps its own value, and the
                ' validated text serves only as a test: the zip is reset when that text is shorter
                ' than five characters and all whitespace.
                If Top_Data_Row.IsZipCodeNull() Then Top_Data_Row.ZipCode = "00000"
                Dim ZipCodeValidated As String = GeneralFunctions.ValidateString(Top_Data_Row.ZipCode, 10)
                If ZipCodeValidated.Length < 5 AndAlso ZipCodeValidated.Trim.Length = 0 Then Top_Data_Row.ZipCode = "00000"
            Catch ex As Exception
                Top_Data_Row.ZipCode = "00000"
            End Try

            Try
                ' A null region, a region that validates to whitespace, or the literal "0" all
                ' become a single space.
                If Top_Data_Row.Is_RegionNull() Then Top_Data_Row._Region = " "
                strCategory = GeneralFunctions.ValidateString(Top_Data_Row._Region, 20)
                If String.IsNullOrWhiteSpace(strCategory) Then Top_Data_Row._Region = " "
                If Top_Data_Row._Region = "0" Then Top_Data_Row._Region = " "
            Catch ex As Exception
                Top_Data_Row._Region = " "
            End Try
            strCategory = Top_Data_Row.SiteCategories
            Dim strDistance As String = Top_Data_Row.Distance
            Dim strMode As String = Top_Data_Row.Mode
            Dim strCountry As String
            If String.IsNullOrEmpty(Top_Data_Row.Country) Then Top_Data_Row.Country = ""
            strCountry = Top_Data_Row.Country

            Try
                ' Distance and mode default to zero-filled strings of different widths (six and
                ' seven characters). This happens when the value is empty, when ValidateString
                ' returns nothing, or on any exception.
                If String.IsNullOrEmpty(strDistance) Then strDistance = "000000"
                strCategory = GeneralFunctions.ValidateString(strDistance, 10)
                If String.IsNullOrEmpty(strCategory) Then
                    strDistance = "000000"
                Else
                    strDistance = strCategory
                End If
            Catch ex As Exception
                strDistance = "000000"
            End Try

            Try
                If String.IsNullOrEmpty(strMode) Then strMode = "0000000"
                strCategory = GeneralFunctions.ValidateString(strMode, 10)
                If String.IsNullOrEmpty(strCategory) Then
                    strMode = "0000000"
                Else
                    strMode = strCategory
                End If
            Catch ex As Exception
                strMode = "0000000"
            End Try

            ' Zero-looking values ("", "0", "0.0000") are normalised to the same defaults.
            ' Anything whose trimmed length exceeds nine is then cut to its first nine characters,
            ' e.g. "1234.56789" becomes "1234.5678".
            If strDistance.Trim = "" Or strDistance.Trim = "0" Or strDistance.Trim = "0.0000" Then strDistance = "000000"
            If strMode.Trim = "" Or strMode.Trim = "0" Or strMode.Trim = "0.0000" Then strMode = "0000000"
            If strDistance.Trim.Length > 9 Then strDistance = strDistance.Substring(0, 9)
            If strMode.Trim.Length > 9 Then strMode = strMode.Substring(0, 9)

            ' Only the first 100 named rows are stored, since column 100 is the last one in
            ' DefineColumnList. Later named rows are still cleaned but dropped.
            If blankname = False And intsitecount1 <= 100 Then

                DefineColumnList(0, intsitecount1) = Top_Data_Row.Sitename
                DefineColumnList(1, intsitecount1) = Top_Data_Row.City
                DefineColumnList(2, intsitecount1) = Top_Data_Row.State
                DefineColumnList(3, intsitecount1) = strDistance
                DefineColumnList(4, intsitecount1) = strMode
            End If
        Next

        ' Cleared before the scan, so they stay empty when every qualifying stored site matches
        ' the list.
        mLastAddedSiteName = ""
        mLastAddedSiteCity = ""
        mLastAddedSiteState = ""
        mLastAddedSiteLatitude = ""
        mLastAddedSiteLongitude = ""
        mLastAddedSiteCategory = Nothing

        ' Starts True and turns False only when a second unmatched stored site is found.
        SelectDCsON = True
        MatchSite = False
        intsitecount1 = 0
        For Each Common_Data_Row As Database1DataSet.SiteLocationRow In Common_Data.Rows
            ' ReadSiteCategory turns the row's category text into an index, and only indexes 16
            ' and 17 take part.
            intOldIndex = ReadSiteCategory(Common_Data_Row.SiteCategories, "SiteCategories")
            If intOldIndex = 16 Or intOldIndex = 17 Then 'Only add site if it is a Company Repl DC
                MatchSite = False

                ' Scans columns 0 through NewSites using an exact, case-sensitive comparison of
                ' "City State" strings. The stored side is untrimmed and the XML side is already
                ' trimmed: stored Dallas/TX gives "Dallas TX" and matches a column holding Dallas
                ' and TX. When the XML had more than 100 rows the inner test never runs, so
                ' nothing matches and the array is never read past column 100.
                For intSitecount = 0 To NewSites

                    If NewSites <= 100 Then
                        If Common_Data_Row.City + " " + Common_Data_Row.State = DefineColumnList(1, intSitecount) + " " + DefineColumnList(2, intSitecount) Then
                            MatchSite = True
                            Exit For
                        End If
                    End If
                Next

                ' The first unmatched qualifying site is recorded with its text trimmed, and the
                ' scan goes on.
                If MatchSite = False And intNscount = 0 Then
                    intNscount += 1

                    mLastAddedSiteName = Common_Data_Row.SiteName.Trim
                    mLastAddedSiteCity = Common_Data_Row.City.Trim
                    mLastAddedSiteState = Common_Data_Row.State.Trim
                    mLastAddedSiteLatitude = Common_Data_Row.Latitude.Trim
                    mLastAddedSiteLongitude = Common_Data_Row.Longitude.Trim
                    mLastAddedSiteCategory = Common_Data_Row.SiteCategories

                    If intNscount > 1 Then
                        SelectDCsON = False
                        Exit Sub
                    End If
                ElseIf MatchSite = False And intNscount >= 1 Then
                    intNscount += 1
                    SelectDCsON = False
                    Exit Sub
                End If

            End If
        Next

    End Sub

#End Region

#Region "Main Form Layout for Each Design Center "

    ''' <summary>
    ''' Places the grpDistModel group box with its top-left corner at (x, y) in its container's
    ''' coordinates.
    ''' </summary>
    Private Sub locgrpdistmodel_location(ByVal x As Integer, ByVal y As Integer)
        Dim location As Point = New Point(x, y)
        grpDistModel.Location = location
    End Sub

    ''' <summary>
    ''' Menu entry that reuses the analytics toolbar button by raising its click.
    ''' </summary>
    Private Sub AnalyticsDashboard(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalyticsDashboardToolStripMenuItem1.Click
        tsbAnalytics.PerformClick()
    End Sub

    Private Sub CityStateFill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Leaves only this report menu item checked. mAnalytics is set to 1003 just for the
    ''' GenerateReport call and set back to 1 afterwards.
    ''' </summary>
    Private Sub DataSummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataSummaryToolStripMenuItem.Click
        ' These locals are zero, and the 2001-entry array is all zeros, when they are passed to
        ' GenerateReport.
        Dim intsitecount As Integer
        Dim intNewSiteIndex As Integer
        Dim NewSitesShortList(2000) As Integer
        ManifestReportToolStripMenuItem.Checked = False
        SimulationSummaryToolStripMenuItem.Checked = False
        OptimizationSummaryToolStripMenuItem.Checked = False
        SimulationDetailToolStripMenuItem.Checked = False
        OptimizationDetailToolStripMenuItem.Checked = False
        DataDetailToolStripMenuItem.Checked = False
        DataSummaryToolStripMenuItem.Checked = True

        ReportString = Nothing
        mAnalytics = 1003

        ' Matches the call in DataDetailToolStripMenuItem_Click except for the three flags just
        ' before intsitecount, which are False here and True there.
        ReportString = GeneralFunctions.GenerateReport(mNumberSites, mCurrentUserID, 0, mAnalytics, mCurrentDisplayRegion, mCurrentSolution, mWhsFx, 0, _
   mCurrentLoadFactor, GreenfieldOn, GreenfieldRatesOn, mRatesMatch, OptInboundOn, ProximityOn, ShowRatesOn, ShowVehiclesOn, HubandSpokeOn, mCrossDockForced, _
   mInboundForced, mSourcingSolution, mCurrentDisplayProduct, mProductCostOn, mLogix_ExtendedOn, intOpt100Pt, mWhsCost1, mWhsCost2, mWhsCost3, mWhsCost4, mWhsCost5, _
   mTransCost1, mTransCost2, mTransCost3, mTransCost4, mTransCost5, mTransCost6, mTransCost7, mnewSiteName0, mnewSiteName1, mnewSiteName2, mnewSiteName3, mnewSiteName4, mnewSiteName5, _
   mshowLoads, mBoundaryRadius, mBoundaryLat, mBoundaryLong, mradBoundaryOn, mradBoundaryNone, False, False, False, _
    intsitecount, intNewSiteIndex, NewSitesShortList, DirectshipOn, InbProximity, MatchCaseON, mTLFleet, GetDistanceMasterDataON, mMinTimeBtwnStops, defVehCap)
        ' The report text is written under this file name, and SummaryReports is then given the
        ' same name.
        Reports("LS_DataSummary.txt", ReportString)
        SummaryReports("LS_DataSummary.txt")
        mAnalytics = 1 'Logix 200
    End Sub
    Private Sub DataDetailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataDetailToolStripMenuItem.Click
        Dim intsitecount As Integer
        Dim intNewSiteIndex As Integer
        Dim NewSitesShortList(2000) As Integer
        ManifestReportToolStripMenuItem.Checked = False
        SimulationSummaryToolStripMenuItem.Checked = False
        OptimizationSummaryToolStripMenuItem.Checked = False
        SimulationDetailToolStripMenuItem.Checked = False
        OptimizationDetailToolStripMenuItem.Checked = False
        DataDetailToolStripMenuItem.Checked = True
        DataSummaryToolStripMenuItem.Checked = False

        ReportString = Nothing
        mAnalytics = 1003
        ' Only the three True flags before intsitecount differ from the data summary call.
        ReportString = GeneralFunctions.GenerateReport(mNumberSites, mCurrentUserID, 0, mAnalytics, mCurrentDisplayRegion, mCurrentSolution, mWhsFx, 0, _
     mCurrentLoadFactor, GreenfieldOn, GreenfieldRatesOn, mRatesMatch, OptInboundOn, ProximityOn, ShowRatesOn, ShowVehiclesOn, HubandSpokeOn, mCrossDockForced, _
     mInboundForced, mSourcingSolution, mCurrentDisplayProduct, mProductCostOn, mLogix_ExtendedOn, intOpt100Pt, mWhsCost1, mWhsCost2, mWhsCost3, mWhsCost4, mWhsCost5, _
     mTransCost1, mTransCost2, mTransCost3, mTransCost4, mTransCost5, mTransCost6, mTransCost7, mnewSiteName0, mnewSiteName1, mnewSiteName2, mnewSiteName3, mnewSiteName4, mnewSiteName5, _
     mshowLoads, mBoundaryRadius, mBoundaryLat, mBoundaryLong, mradBoundaryOn, mradBoundaryNone, True, True, True, _
      intsitecount, intNewSiteIndex, NewSitesShortList, DirectshipOn, InbProximity, MatchCaseON, mTLFleet, GetDistanceMasterDataON, mMinTimeBtwnStops, defVehCap)

        Reports("LS_DataDetail.txt", ReportString)
        SummaryReports("LS_DataDetail.txt")
        mAnalytics = 1 'Logix 200
    End Sub
    ''' <summary>
    ''' Values below 0 are clamped to 0, and a value of 0 blanks both the text box and the label
    ''' instead of showing 0.
    ''' </summary>
    Private Sub TrackBar3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        Dim NumberSitesValue As Integer = TrackBar3.Value
        If NumberSitesValue < 0 Then NumberSitesValue = 0

        If NumberSitesValue <> 0 Then
            txtNumberSites.Text = NumberSitesValue
            lblNumberofSites.Text = NumberSitesValue
        ElseIf NumberSitesValue = 0 Then
            txtNumberSites.Text = ""
            lblNumberofSites.Text = ""
        End If
    End Sub
    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        'Validate Service Radius
        Dim RadiusOfServiceValue As Integer = TrackBar2.Value
        If RadiusOfServiceValue < 0 Then RadiusOfServiceValue = 0
        ' A nonzero radius is copied to the text box and label. If Label26 still reads "Radius Of
        ' Service", it is switched to "Info Or Limits", which then passes the next test: the
        ' options box is checked, SrvRadiusConstraint becomes 1 and lblMaxSrvRadius shows "Info
        ' Only". If Label26 holds any other text, those three are left alone.
        If RadiusOfServiceValue <> 0 Then
            txtSrvRadius.Text = RadiusOfServiceValue
            lblRadiusofService.Text = RadiusOfServiceValue
            If Label26.Text = "Radius Of Service" Then Label26.Text = "Info Or Limits"
            If Label26.Text = "Radius Of Service" Or Label26.Text = "Info Only" Or Label26.Text = "Info Or Limits" Then
                cbxSvcRadius_Options.Checked = True
                SrvRadiusConstraint = 1
                lblMaxSrvRadius.Text = "Info Only"
            End If
        ElseIf RadiusOfServiceValue = 0 Then
            txtSrvRadius.Text = ""
            lblRadiusofService.Text = ""
            Label26.Text = "Radius Of Service"
        End If
    End Sub
    ''' <summary>
    ''' Each hover handler writes a hint to the status text through tsCurrentSolutionText and then
    ''' calls Resize_Options.
    ''' </summary>
    Private Sub TrackBar2_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.MouseHover
        tsCurrentSolutionText("Msg", "                                                  Msg:  SET RADIUS OF SERVICE DISTANCE BETWEEN 0 AND 9999")
        Resize_Options()
    End Sub
    Private Sub MaxServiceLevel_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMaxSrvRadius.MouseHover
        tsCurrentSolutionText("Msg", "                                                  Msg:  SET RADIUS OF SERVICE DISTANCE BETWEEN 0 AND 9999 MILES OR HH:MM (EXAMPLE 600 OR 10:00) AND SET TARGET SERVICE % TO OPTIMIZE SERVICE.")
        Resize_Options()

    End Sub
    Private Sub TrackBar3_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar3.MouseHover
        tsCurrentSolutionText("Msg", "                                                  Msg:  SET NUMBER OF SITES FOR OPTIMIZATION BETWEEN 0 AND 50")
        Resize_Options()
    End Sub
    Private Sub TrackBar4_Hover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar4.MouseHover
        tsCurrentSolutionText("Msg", "                                                  Msg:  SET TARGET SERVICE LEVEL VALUE BETWEEN 0 AND 100")
        Resize_Options()
    End Sub
    Private Sub TrackBar4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll
        Dim TargetServiceLevel As Integer = TrackBar4.Value
        ' Values from 1 to 100 go to all three service level controls. Values outside that range
        ' only put the allowed range into lblServiceLevel. A value of exactly 0 matches neither
        ' branch, so the displays keep their previous value.
        If (TargetServiceLevel > 0) And (TargetServiceLevel <= 100) Then
            txtTargetSvcLvl.Text = TargetServiceLevel
            lblServiceLevelPercentage.Text = TargetServiceLevel
            tbxTargetSvcPerc.Text = TargetServiceLevel
        ElseIf TargetServiceLevel < 0 Or TargetServiceLevel > 100 Then
            lblServiceLevel.Text = "0 < Value <= 100"
            TargetServiceLevel = 100
        End If

    End Sub
    ''' <summary>
    ''' Adds one to both the track bar and the label while the label's number is below the track
    ''' bar's Maximum. The label is increased from its own text, not from TrackBar3.Value. Click and
    ''' DoubleClick share this handler, so a double-click raises both and adds two.
    ''' </summary>
    Private Sub lblNumberofSites_plusOne(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNumberofSites.Click, lblNumberofSites.DoubleClick
        If CInt(lblNumberofSites.Text) < TrackBar3.Maximum Then
            TrackBar3.Value = TrackBar3.Value + 1

            lblNumberofSites.Text = CInt(lblNumberofSites.Text) + 1
            txtNumberSites.Text = lblNumberofSites.Text
        End If

    End Sub
    ''' <summary>
    ''' Hovering over the number-of-sites box or label moves btnTaskMonitor to the fixed point (96,
    ''' 87) and sizes it 26 by 24.
    ''' </summary>
    Private Sub NumberofSites_mousehover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNumberSites.MouseHover, lblNumberofSites.MouseHover
        Dim NumberofSites_loc As Point = New Point(96, 87)
        Dim NumberofSites_siz As Size = New Size(26, 24)

        btnTaskMonitor.Location = NumberofSites_loc
        btnTaskMonitor.Size = NumberofSites_siz

    End Sub
    ''' <summary>
    ''' Same pattern as lblNumberofSites_plusOne, applied to the service radius track bar.
    ''' </summary>
    Private Sub lblRadiusofService_plusOne(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblRadiusofService.Click, lblRadiusofService.DoubleClick
        If CInt(lblRadiusofService.Text) < TrackBar2.Maximum Then
            TrackBar2.Value = TrackBar2.Value + 1
            lblRadiusofService.Text = CInt(lblRadiusofService.Text) + 1
            txtSrvRadius.Text = lblRadiusofService.Text
        End If
    End Sub
    ''' <summary>
    ''' Also keeps tbxTargetSvcPerc in step, matching the three controls that TrackBar4_Scroll
    ''' updates.
    ''' </summary>
    Private Sub lblServiceLevelPercentage_plusOne(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblServiceLevelPercentage.Click, lblServiceLevelPercentage.DoubleClick
        If CInt(lblServiceLevelPercentage.Text) < TrackBar4.Maximum Then
            TrackBar4.Value = TrackBar4.Value + 1
            lblServiceLevelPercentage.Text = CInt(lblServiceLevelPercentage.Text) + 1
            txtTargetSvcLvl.Text = lblServiceLevelPercentage.Text
            tbxTargetSvcPerc.Text = lblServiceLevelPercentage.Text
        End If
    End Sub
    ''' <summary>
    ''' Steps back one demo but not below 0. At 0 it stays at 0 and reloads the default demo.
    ''' </summary>
    Private Sub btnPrevDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevDemo.Click
        If sngDemoValue > 0.0F Then
            sngDemoValue -= 1
        Else
            sngDemoValue = 0.0F
        End If

        'Load previous demo
        CurrentDemo(sngDemoValue)
    End Sub
    Private Sub btnNextDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextDemo.Click
        ' Steps forward through demos 1 to 12 and wraps from 12 back to 0. For example, 11 goes to
        ' 12 and loads "China Simple Model.per", and the next click gives 0 and "Demo.per".
        If sngDemoValue < 12 Then
            sngDemoValue += 1
        Else
            sngDemoValue = 0.0F
        End If
        'Load next demo
        CurrentDemo(sngDemoValue)
    End Sub
    ''' <summary>
    ''' Maps the demo number to a project file: 1 to 12 pick specific files, and any other value,
    ''' including 0, picks "Demo.per". The file is then imported for the current user and the
    ''' modeler panel is shown.
    ''' </summary>
    Private Sub CurrentDemo(ByVal intvalue As Single)

        If intvalue = 1 Then
            CurrentDemoProject = "How to Add Customers.per"
        ElseIf intvalue = 2 Then
            CurrentDemoProject = "How to Add DCs.per"
        ElseIf intvalue = 3 Then
            CurrentDemoProject = "How to Add Suppliers.per"
        ElseIf intvalue = 4 Then
            CurrentDemoProject = "How to Add Whses Pooling Ctrs.per"
        ElseIf intvalue = 5 Then
            CurrentDemoProject = "How to Model Cross Docks.per"
        ElseIf intvalue = 6 Then
            CurrentDemoProject = "How to Use Freight Rates.per"

        ElseIf intvalue = 7 Then
            CurrentDemoProject = "How to Model Offshoring.per"
        ElseIf intvalue = 8 Then
            CurrentDemoProject = "How to Model Service Levels.per"
        ElseIf intvalue = 9 Then
            CurrentDemoProject = "Routing and Scheduling.per"
        ElseIf intvalue = 10 Then
            CurrentDemoProject = "How to Model LTL Freight Rates.per"
        ElseIf intvalue = 11 Then
            CurrentDemoProject = "Mexico Example.per"
        ElseIf intvalue = 12 Then
            CurrentDemoProject = "China Simple Model.per"
        Else
            CurrentDemoProject = "Demo.per"
        End If
        Call ProjectImport(CurrentDemoProject, mCurrentUserID)
        pnlModeler.Visible = True

    End Sub
    ''' <summary>
    ''' The design-center buttons share a pattern. lblShow_DesignCenter holds the key of the view
    ''' currently shown: if it already matches, only the header label is set, otherwise the view is
    ''' switched first. Header texts are padded with trailing spaces, DesignCenterLabels receives
    ''' the button's index, and DesignCenterLabel keeps the header text.
    ''' </summary>
    Private Sub radDesignCenter_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDesignCenter_0.Click
        ' DataDesignCenter runs in both branches, so this view is rebuilt even when it is already
        ' shown.
        If lblShow_DesignCenter = "Customers" Then

            Call DataDesignCenter()
            Me.lblLogixDesignCenter.Text = " Data ...            "

        Else
            Call DataDesignCenter()

            lblShow_DesignCenter = "Customers"
            Me.lblLogixDesignCenter.Text = " Data ...            "
        End If

        Call DesignCenterLabels(0)
        DesignCenterLabel = Me.lblLogixDesignCenter.Text


    End Sub
    Private Sub radDesignCenter_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDesignCenter_1.Click
        If lblShow_DesignCenter = "Service" Then

            Me.lblLogixDesignCenter.Text = " Network ...         "
        Else
            ' The switch goes through the menu item's click handler, and lblShow_DesignCenter is
            ' not set in this method.
            Call Me.NetworkDesignToolStripMenuItem.PerformClick()
            Me.lblLogixDesignCenter.Text = " Network ...         "
        End If

        Call DesignCenterLabels(1)
        DesignCenterLabel = Me.lblLogixDesignCenter.Text

    End Sub
    Private Sub radDesignCenter_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDesignCenter_2.Click
        If lblShow_DesignCenter = "Opt Rates" Then
            Me.lblLogixDesignCenter.Text = " Transport ...       "
        Else
            Call Me.TransportationOptimizationToolStripMenuItem.PerformClick()
            Me.lblLogixDesignCenter.Text = " Transport ...       "

        End If

        Call DesignCenterLabels(2)
        DesignCenterLabel = Me.lblLogixDesignCenter.Text
    End Sub
    Private Sub radDesignCenter_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDesignCenter_3.Click
        If lblShow_DesignCenter = "Sourcing" Then
            Me.lblLogixDesignCenter.Text = " Scenarios ...       "
        Else
            Call Me.ModelScenariosToolStripMenuItem.PerformClick()
            Me.lblLogixDesignCenter.Text = " Scenarios ...       "
        End If

        Call DesignCenterLabels(3)
        DesignCenterLabel = Me.lblLogixDesignCenter.Text
    End Sub
    Private Sub radDesignCenter_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDesignCenter_4.Click
        If lblShow_DesignCenter = "GeocodeDB" Then
            Me.lblLogixDesignCenter.Text = " Reports ...         "
        Else
            ' The key is set before LogixDesignCenter_Reports runs, so the field already holds
            ' "GeocodeDB" during that call.
            lblShow_DesignCenter = "GeocodeDB"
            LogixDesignCenter_Reports()
            Me.lblLogixDesignCenter.Text = " Reports ...         "
        End If
        ' grpParameters is made visible whether or not the view was switched.
        grpParameters.Visible = True
        Call DesignCenterLabels(4)
        DesignCenterLabel = Me.lblLogixDesignCenter.Text
    End Sub
    Private Sub radDesignCenter_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDesignCenter_5.Click
        If lblShow_DesignCenter = "Settings" Then
            Me.lblLogixDesignCenter.Text = " Settings ...        "
        Else
            ' Same ordering as the reports button: the key is set before
            ' LogixDesignCenter_Settings runs.
            lblShow_DesignCenter = "Settings"
            LogixDesignCenter_Settings()
            Me.lblLogixDesignCenter.Text = " Settings ...        "
        End If
        grpParameters.Visible = True
        Call DesignCenterLabels(5)
        DesignCenterLabel = Me.lblLogixDesignCenter.Text
    End Sub
    Private Sub lbl_radDesignCenter_6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_radDesignCenter_6.Click
        radDesignCenter(boolDesignCenter_6)
    End Sub

#End Region


End Class
