Imports Fendavik._0
Imports Fendavik._0.Database1DataSetTableAdapters

''' <summary>
''' The what-if panel as the main window opens it (What-if Analysis menu): a demand update and its
''' undo, moving/erasing demand between the groups of a highlighted site, the copy tools and the
''' reference DC maps, checked in SiteLocation.
''' </summary>
<TestFixture>
Public Class WhatifTests
    Inherits TestSupport

    ''' <summary>
    ''' The fixture passes withLSTemp:=False to the base constructor, so every test here runs with
    ''' that setting of TestSupport.
    ''' </summary>
    Public Sub New()
        MyBase.New(withLSTemp:=False)
    End Sub

    <SetUp>
    Public Sub SetUp()
        ' Each test gets a new main window, so no panel or reflected state is carried over from an
        ' earlier test.
        main = New frmMainForm
    End Sub

    <Test>
    Public Sub UpdateDemand_Percentage_ScalesCustomerDemandOnly()
        Dim customer1 As Integer = StoreSite("Cust 1", 33, "200", "")
        Dim customer2 As Integer = StoreSite("Cust 2", 33, "50", "")
        Dim dc As Integer = StoreSite("Dallas DC", 16, "200", "")
        Dim panel As WhatifAnalysis = OpenPanel()
        Find(Of TextBox)(panel, "txtAdjustA").Text = "10"

        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnUpdateDemand"))

        ' The panel raises customer demand by the 10 in txtAdjustA as a percentage: 200 becomes
        ' 220, and Prdt1, which StoreSite set to 200 \ 10 = 20, becomes 22.
        Assert.That(ReadSite(customer1)("Quantity1").ToString.Trim, [Is].EqualTo("220"))
        Assert.That(ReadSite(customer1)("Prdt1").ToString.Trim, [Is].EqualTo("22"))
        ' The second customer goes from 50 to 55 by the same 10 percent.
        Assert.That(ReadSite(customer2)("Quantity1").ToString.Trim, [Is].EqualTo("55"))
        ' Demand of a DC is not demand: it stays as it was.
        Assert.That(ReadSite(dc)("Quantity1").ToString.Trim, [Is].EqualTo("200"))
        ' The count covers only the two category-33 sites; the category-16 site is not one of the
        ' adjusted records.
        Assert.That(Find(Of Label)(panel, "lblWhatifAnalysis").Text, Does.StartWith("Adjusted 2 records"))
    End Sub

    ' A zero variable rate is raised to "0", not to blank text, so the next raise can read it again.
    <Test>
    Public Sub UpdateRates_ZeroVariableRate_CanBeRaisedTwice()
        Dim dc As Integer = StoreSite("Dallas DC", 16, "200", "")
        Dim adapter As New SiteLocationTableAdapter
        Dim sites As New Database1DataSet.SiteLocationDataTable
        adapter.Fill(sites)
        ' Trans1 is set to "0" straight in the table, after StoreSite stored it as "1", so that
        ' the raise starts from a zero variable rate.
        sites.FindByID(dc).Trans1 = "0"
        adapter.Update(sites)
        Dim panel As WhatifAnalysis = OpenPanel()
        Click(Find(Of RadioButton)(panel, "radRateAnalysis"))
        Find(Of TextBox)(panel, "txtAdjustA").Text = "10"
        Find(Of CheckBox)(panel, "cbxAdjA").Checked = True
        Find(Of CheckBox)(panel, "cbxTransVarRate").Checked = True

        ' Two runs each need their own OK answer queued before the click. A 10 percent raise of 0
        ' is still 0, so the second run only works if the first left "0" readable.
        For run As Integer = 1 To 2
            AnswerMessageBox("", DialogResult.OK)
            Click(Find(Of Button)(panel, "btnUpdateDemand"))
        Next

        Assert.That(ReadSite(dc)("Trans1").ToString.Trim, [Is].EqualTo("0"))
    End Sub

    <Test>
    Public Sub MoveDemand_AtoB_OnlyTheHighlightedSite()
        Dim moved As Integer = StoreSite("Cust 1", 33, "120", "")
        Dim other As Integer = StoreSite("Cust 2", 33, "80", "")
        Dim panel As WhatifAnalysis = OpenPanel()
        ' The main form hands over the highlighted range of the site list.
        panel.SelectedItems_Start = moved
        panel.SelectedItems_Finish = moved
        Find(Of CheckBox)(panel, "cbxMoveA").Checked = True
        Find(Of CheckBox)(panel, "cbxMovetoB").Checked = True

        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnMoveXtoY"))

        Assert.That(ReadSite(moved)("Quantity2").ToString.Trim, [Is].EqualTo("120"))
        ' The test expects the whole 120 to go from Quantity1 to Quantity2, with "0" left behind
        ' rather than blank text.
        Assert.That(ReadSite(moved)("Quantity1").ToString.Trim, [Is].EqualTo("0"))
        ' The site outside the range keeps its 80 in A, and its Quantity2 keeps the empty text
        ' that StoreSite stored.
        Assert.That(ReadSite(other)("Quantity1").ToString.Trim, [Is].EqualTo("80"))
        Assert.That(ReadSite(other)("Quantity2").ToString.Trim, [Is].EqualTo(""))
    End Sub

    <Test>
    Public Sub EraseDemand_ClearsSourceAndIgnoresDestinations()
        Dim site As Integer = StoreSite("Cust 1", 33, "120", "30")
        Dim panel As WhatifAnalysis = OpenPanel()
        panel.SelectedItems_Start = site
        panel.SelectedItems_Finish = site
        Find(Of CheckBox)(panel, "cbxMoveA").Checked = True
        Find(Of CheckBox)(panel, "cbxMovetoB").Checked = True

        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnEraseDemand"))

        ' Erase sets the checked source, A, to "0". B keeps its 30 even though cbxMovetoB was
        ' checked.
        Assert.That(ReadSite(site)("Quantity1").ToString.Trim, [Is].EqualTo("0"))
        Assert.That(ReadSite(site)("Quantity2").ToString.Trim, [Is].EqualTo("30"))
        ' The test also expects erase to uncheck the destination box it ignored.
        Assert.That(Find(Of CheckBox)(panel, "cbxMovetoB").Checked, [Is].False)
    End Sub

    ' Erase with a From box checked takes the highlighted site out of its product group; the site stays.
    <Test>
    Public Sub EraseDemand_ProductGroup_KeepsTheSite()
        ' The site is stored with category 132 so that it belongs to a product group as well as to
        ' the customer category.
        Dim site As Integer = StoreSite("Cust 1", 132, "120", "")
        Dim panel As WhatifAnalysis = OpenPanel()
        panel.SelectedItems_Start = site
        panel.SelectedItems_Finish = site
        Find(Of CheckBox)(panel, "cbxFrom1").Checked = True

        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnEraseDemand"))

        ' The expected 32 is 132 less 100. The demand in Quantity1 stays, so only the group
        ' membership is removed.
        Assert.That(ReadSite(site)("SiteCategories"), [Is].EqualTo(32))
        Assert.That(ReadSite(site)("Quantity1").ToString.Trim, [Is].EqualTo("120"))
    End Sub

    ' The geocoding search finds a city in the ZipLoc table that the 5-digit import filled.
    <Test>
    Public Sub GeocodingSearch_FindsTheCityInTheZipLocTable()
        Dim zips As New Database1DataSet.ZipLocDataTable
        ' The row is added to an empty table and saved at once, so Dayton is the only city the
        ' search can find.
        zips.AddZipLocRow(0, "Dayton", "OH", "45402", "39.7589", "N", "-84.1916", "USA")
        ' In Visual Basic a statement cannot begin with New, so Call is used to run Update on a
        ' new adapter without a variable.
        Call New ZipLocTableAdapter().Update(zips)
        Dim panel As WhatifAnalysis = OpenPanel()
        Find(Of TextBox)(panel, "txtGeocodeCity").Text = "Dayton"

        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnGeocodingFind"))

        Assert.That(Find(Of TextBox)(panel, "txtGeocodeLatitude").Text, [Is].EqualTo("39.7589"))
    End Sub

    <Test>
    Public Sub CloseButton_RemovesThePanelFromTheMainWindow()
        Dim panel As WhatifAnalysis = OpenPanel()
        ' pnlMain is read through reflection with the fixture's Flags, in the same way as the
        ' other members of frmMainForm that these tests reach.
        Dim pnlMain As Panel = CType(GetType(frmMainForm).GetProperty("pnlMain", Flags).GetValue(main), Panel)
        Assert.That(pnlMain.Controls.Contains(panel), [Is].True)

        Click(Find(Of Button)(panel, "btnCloseWhatifAnalysis"))

        Assert.That(pnlMain.Controls.Contains(panel), [Is].False)
        ' Closing must also reset the main form's reference to the panel, so that the next
        ' OpenPanel creates a new panel.
        Assert.That(GetType(frmMainForm).GetProperty("objWhatifAnalysis", Flags).GetValue(main), [Is].Null)
    End Sub

    <Test>
    Public Sub Undo_RestoresTheDemandBeforeTheUpdate()
        Dim site As Integer = StoreSite("Cust 1", 33, "200", "")
        Dim panel As WhatifAnalysis = OpenPanel()
        Find(Of TextBox)(panel, "txtAdjustA").Text = "10"
        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnUpdateDemand"))
        ' This checks the update first, so the undo assertions below start from a known 220.
        Assert.That(ReadSite(site)("Quantity1").ToString.Trim, [Is].EqualTo("220"))

        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnUndo"))

        ' Undo brings back both the quantity and the Prdt1 value that the update scaled, from 220
        ' and 22 to 200 and 20.
        Assert.That(ReadSite(site)("Quantity1").ToString.Trim, [Is].EqualTo("200"))
        Assert.That(ReadSite(site)("Prdt1").ToString.Trim, [Is].EqualTo("20"))
        ' After one undo the button is disabled, so the test expects a second undo not to be
        ' offered.
        Assert.That(Find(Of Button)(panel, "btnUndo").Enabled, [Is].False)
    End Sub

    <Test>
    Public Sub EOQOption_ShowsTheEOQView()
        Dim panel As WhatifAnalysis = OpenPanel()

        Click(Find(Of RadioButton)(panel, "radEOQ"))

        ' Choosing EOQ is checked only through the heading text of the adjustment area.
        Assert.That(Find(Of Label)(panel, "lblAdjustment").Text, [Is].EqualTo("Inventory - Economic Order Quantity"))
    End Sub

    ' Lat/long, dates, times and stop type go to the highlighted stop only; a stop that already
    ' has coordinates is overwritten after the question is answered Yes.
    <Test>
    Public Sub CopyTools_WriteIntoTheHighlightedStopOnly()
        Dim stop1 As Integer = StoreSite("Stop 1", 33, "10", "")
        Dim other As Integer = StoreSite("Stop 2", 33, "10", "")
        Dim panel As WhatifAnalysis = OpenPanel()
        panel.SelectedItems_Start = stop1
        panel.SelectedItems_Finish = stop1
        Find(Of TextBox)(panel, "txtCopyLat").Text = "40.7128"
        Find(Of TextBox)(panel, "txtCopyLong").Text = "-74.0060"
        Find(Of TextBox)(panel, "tbxEarlyDate").Text = "01/15/2024"
        Find(Of TextBox)(panel, "tbxLateDate").Text = "01/20/2024"
        Find(Of TextBox)(panel, "tbxEarlyTime").Text = "08:00"
        Find(Of TextBox)(panel, "tbxLateTime").Text = "5:30 pm"
        Find(Of RadioButton)(panel, "radPickUp").Checked = True

        ' StoreSite gives every site the coordinates 32.78 and -96.80. The copy therefore asks
        ' before overwriting, and that question is answered Yes before the final OK.
        AnswerMessageBox("Lat/Long Notification", DialogResult.Yes)
        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnCopyLatLong"))
        ' Each remaining copy tool raises one message box, so one OK is queued before each click.
        For Each tool As String In {"btnCopyDates", "btnCopyTimes", "btnCopyStopType"}
            AnswerMessageBox("", DialogResult.OK)
            Click(Find(Of Button)(panel, tool))
        Next

        Dim copied As System.Data.DataRow = ReadSite(stop1)
        Assert.That(copied("Latitude").ToString & " " & copied("Longitude").ToString, [Is].EqualTo("40.7128 -74.0060"))
        Assert.That(copied("Notes").ToString, [Is].EqualTo("01/15/2024"))
        ' The expected text holds the early time 08:00, then the late time 5:30 pm written as
        ' 17:30, and then the late date, joined with no separator.
        Assert.That(copied("NewSiteName5").ToString, [Is].EqualTo("208:0017:3001/20/2024"))
        Assert.That(copied("NewSiteName2").ToString, [Is].EqualTo("Pickup"))
        Dim untouched As System.Data.DataRow = ReadSite(other)
        ' The other stop has only its stored latitude 32.78. Its Notes, NewSiteName5 and
        ' NewSiteName2 must all still be empty.
        Assert.That(untouched("Latitude").ToString & untouched("Notes").ToString & untouched("NewSiteName5").ToString & untouched("NewSiteName2").ToString,
                    [Is].EqualTo("32.78"))
    End Sub

    ' Stops highlighted from the higher ID up to the lower one all take the stop type.
    <Test>
    Public Sub CopyStopType_HighlightedFromTheHigherID_WritesTheWholeRange()
        ' This site is stored first so that the highlighted IDs are not the first ones in the
        ' table.
        StoreSite("Stop 0", 33, "10", "")
        Dim low As Integer = StoreSite("Stop 1", 33, "10", "")
        Dim high As Integer = StoreSite("Stop 2", 33, "10", "")
        Dim panel As WhatifAnalysis = OpenPanel()
        ' Start is given the higher ID and Finish the lower one, so the range has to be walked
        ' from either end.
        panel.SelectedItems_Start = high
        panel.SelectedItems_Finish = low
        Find(Of RadioButton)(panel, "radPickUp").Checked = True

        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnCopyStopType"))

        Assert.That(ReadSite(low)("NewSiteName2").ToString & " " & ReadSite(high)("NewSiteName2").ToString, [Is].EqualTo("Pickup Pickup"))
    End Sub

    ' The NMFC code goes to the highlighted LTL rate rows; a blank code is asked for and changes nothing.
    <Test>
    Public Sub CopyNMFCCode_BlankIsAskedFor_ThenTheHighlightedLTLRowTakesIt()
        ' Category 1 together with a NewSiteName that begins "LTL" makes this an LTL rate row.
        ' Address is left empty, and that is where the code is expected to go.
        Dim rate As Integer = StoreSite("Rate 1", 1, "0", "", "LTL Dallas")
        Dim other As Integer = StoreSite("Rate 2", 1, "0", "", "LTL Houston")
        Dim panel As WhatifAnalysis = OpenPanel()
        panel.SelectedItems_Start = rate
        panel.SelectedItems_Finish = rate
        Dim code As TextBox = Find(Of TextBox)(panel, "tbxLTL_TL_NMFC_Code")

        ' A single space counts as a blank code. Two OKs are queued because the blank code raises
        ' two message boxes.
        code.Text = " "
        AnswerMessageBox("", DialogResult.OK)
        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnCopyNMFCCode"))
        ' The blank attempt must leave Address empty before the real code is tried.
        Assert.That(ReadSite(rate)("Address").ToString, [Is].EqualTo(""))

        code.Text = "100"
        AnswerMessageBox("", DialogResult.OK)
        Click(Find(Of Button)(panel, "btnCopyNMFCCode"))
        Assert.That(ReadSite(rate)("Address").ToString, [Is].EqualTo("100"))
        ' The unhighlighted LTL row keeps its empty Address.
        Assert.That(ReadSite(other)("Address").ToString, [Is].EqualTo(""))
    End Sub

    ' In a highlighted range the non-LTL rate changer warns at an LTL rate and goes on with the rows after it.
    <Test>
    Public Sub ChangeNonLTLRates_AnLTLRateIsSkipped_TheRatesAfterItChange()
        Dim ltl As Integer = StoreSite("Rate 1", 1, "0", "", "LTL Dallas")
        Dim rate As Integer = StoreSite("Rate 2", 1, "0", "", "Dallas")
        Dim panel As WhatifAnalysis = OpenPanel()
        panel.SelectedItems_Start = ltl
        ' The range runs from the LTL row to the non-LTL row, so the warning comes first and the
        ' change must continue after it.
        panel.SelectedItems_Finish = rate
        Find(Of TextBox)(panel, "tbxNonLTLRate1").Text = "25"

        ' How many boxes the warning and the change raise is not fixed here, so OK is given as the
        ' answer for them rather than queued one box at a time.
        AnswerMessageBoxes(DialogResult.OK)
        Click(Find(Of Button)(panel, "btnChangeNonLTLRatePercentage"))

        ' Both rows start at "1" from StoreSite. The LTL row stays at 1, and the next row is
        ' raised by 25 percent to 1.25.
        Assert.That(ReadSite(ltl)("Trans1").ToString, [Is].EqualTo("1"))
        Assert.That(ReadSite(rate)("Trans1").ToString, [Is].EqualTo("1.25"))
    End Sub

    ' Defaults whose State holds no factor digits (18 characters) still give the miles per day.
    <Test>
    Public Sub VehicleSpeedAdjustment_DefaultsWithoutFactorDigits_FillMilesPerDay()
        Dim sites As New Database1DataSet.SiteLocationDataTable
        ' The State value of the defaults row is the 18-character text named in the test. The test
        ' needs no StoreSite rows, only this one row named DEFAULTS.
        SiteRow(sites, 1, "Defaults", 0, 0, 1, "0", "106000045008000600").NewSiteName = "DEFAULTS"
        Call New SiteLocationTableAdapter().Update(sites)
        Dim panel As WhatifAnalysis = OpenPanel()

        ' No message box is answered, so the speed adjustment is expected to fill the box without
        ' asking anything.
        Click(Find(Of Button)(panel, "btnVehicleSpeedAdjustment"))

        Assert.That(Find(Of TextBox)(panel, "tbxMilesperDay").Text, [Is].EqualTo("600"))
    End Sub

    ' Hovering a reference DC of the US and of the European map shows its listed data; clicking
    ' it stores it as a site at those coordinates.
    <Test>
    Public Sub ReferenceDCs_HoverShowsTheListedData_ClickAddsTheSite()
        ' Where "c:/..." is not a rooted path, as under Mono on Unix, Path.Combine puts it under
        ' the work folder instead of on a drive.
        Dim markers As String = Path.Combine(work, "c:/Program Files (x86)/Logix9.0")
        Directory.CreateDirectory(markers)
        ' Each of the three marker names gets a 2x2 PNG file, so the files exist when the DC maps
        ' are loaded.
        For Each png As String In {"blue-small.png", "green-small.png", "gray-small.png"}
            Using b As New Drawing.Bitmap(2, 2)
                b.Save(Path.Combine(markers, "Data\Markers\" & png), Drawing.Imaging.ImageFormat.Png)
            End Using
        Next
        CopyShippedData("", "US_Top 60 Distribution Facilities_DC Format_v8.0.xml", "EUROPE Top 60 DCs.xml")
        Dim panel As WhatifAnalysis = OpenPanel()

        ' The US map is shown first. PictureBox5 is its Dallas marker, and PictureBox238 below is
        ' the Madrid marker on the European map.
        Click(Find(Of Button)(panel, "btnShowAllDCs"))
        Hover(Find(Of PictureBox)(panel, "PictureBox5"))
        Assert.That(Find(Of TextBox)(panel, "tbxFacilityName").Text, [Is].EqualTo("Dallas DC"))
        Assert.That(Find(Of TextBox)(panel, "tbxLatitude").Text, [Is].EqualTo("32.7767"))
        Click(Find(Of PictureBox)(panel, "PictureBox5"))

        Click(Find(Of Button)(panel, "LoadEuropeanDCs"))
        Hover(Find(Of PictureBox)(panel, "PictureBox238"))
        Assert.That(Find(Of TextBox)(panel, "tbxCity_EU").Text, [Is].EqualTo("Madrid"))
        Assert.That(Find(Of TextBox)(panel, "tbxLongitude_EU").Text, [Is].EqualTo("-3.7038"))
        Click(Find(Of PictureBox)(panel, "PictureBox238"))

        Dim dt As New Database1DataSet.SiteLocationDataTable
        Call New SiteLocationTableAdapter().Fill(dt)
        ' No sites are stored before the clicks, so the table must hold exactly the two clicked
        ' DCs, with the coordinates the hover showed.
        Assert.That(dt.Select(Function(r) r.SiteName & " " & r.Latitude & " " & r.Longitude),
                    [Is].EquivalentTo({"Dallas DC 32.7767 -96.7970", "Madrid DC 40.4168 -3.7038"}))
    End Sub

    ' Batch reads the reply saved as c:/LSTemp/json.json (Geocoding tab, empty address box): the
    ' site whose address the reply holds takes its coordinates, the other keeps its placeholder.
    <Test>
    Public Sub GoogleBatch_ReplyGeocodesTheMatchingSiteOnly()
        Dim found As Integer = StoreSite("Cust 1", 33, "100", "")
        Dim other As Integer = StoreSite("Cust 2", 33, "100", "")
        Dim adapter As New SiteLocationTableAdapter
        Dim sites As New Database1DataSet.SiteLocationDataTable
        adapter.Fill(sites)
        ' Both sites get an address and the same placeholder coordinates. The reply can then match
        ' only one of them, and the other shows whether it was left alone.
        For Each s In {New With {.ID = found, .Address = "12 Main St"}, New With {.ID = other, .Address = "9 Elm St"}}
            sites.FindByID(s.ID).Address = s.Address
            sites.FindByID(s.ID).Latitude = "000000"
            sites.FindByID(s.ID).Longitude = "0000000"
        Next
        adapter.Update(sites)
        ' The reply is built with vbLf line breaks. It holds a single result for 12 Main Street,
        ' with status OK.
        WriteGoogleReply("{" & vbLf & "   ""results"" : [" & vbLf & "      {" & vbLf &
            "         ""address_components"" : [" & vbLf &
            "            { ""long_name"" : ""12"", ""short_name"" : ""12"", ""types"" : [ ""street_number"" ] }," & vbLf &
            "            { ""long_name"" : ""Main Street"", ""short_name"" : ""Main St"", ""types"" : [ ""route"" ] }," & vbLf &
            "            { ""long_name"" : ""Springdale"", ""short_name"" : ""Springdale"", ""types"" : [ ""locality"", ""political"" ] }" & vbLf &
            "         ]," & vbLf &
            "         ""geometry"" : {" & vbLf & "            ""location"" : {" & vbLf &
            "               ""lat"" : 38.1234567," & vbLf & "               ""lng"" : -77.1234567" & vbLf & "            }" & vbLf & "         }" & vbLf &
            "      }" & vbLf & "   ]," & vbLf & "   ""status"" : ""OK""" & vbLf & "}")
        Dim panel As WhatifAnalysis = OpenPanel()

        Click(Find(Of Button)(panel, "btnBatchGeocode"))

        Assert.That(ReadSite(found)("Latitude").ToString.Trim, [Is].EqualTo("38.1234567"))
        ' The unmatched site must keep both of its placeholders exactly, not just some new
        ' coordinates.
        Assert.That(ReadSite(other)("Latitude").ToString.Trim, [Is].EqualTo("000000"))
        Assert.That(ReadSite(other)("Longitude").ToString.Trim, [Is].EqualTo("0000000"))
    End Sub

    ' A reply that found no place for the address sent is listed as NO_MATCH.
    <Test>
    Public Sub GoogleBatch_ReplyWithoutMatch_IsListedAsNoMatch()
        ' The reply has an empty results list and the status ZERO_RESULTS.
        WriteGoogleReply("{" & vbLf & "   ""results"" : []," & vbLf & "   ""status"" : ""ZERO_RESULTS""" & vbLf & "}")
        Dim panel As WhatifAnalysis = OpenPanel()

        Click(Find(Of Button)(panel, "btnBatchGeocode"))

        ' The list items are compared as text, so any item that begins with NO_MATCH passes.
        Assert.That(Find(Of ListBox)(panel, "lbxGeocodeData").Items.Cast(Of Object).Select(Function(i) i.ToString), Has.Some.StartsWith("NO_MATCH"))
    End Sub

    ' From the start page the panel is opened with the start backdrop and links still on pnlMain;
    ' none of them may stay in front of it.
    <Test>
    Public Sub FromTheStartPage_NothingOfPnlMainCoversThePanel()
        ' The window is shown and messages are pumped, so the start page controls are created and
        ' laid out on pnlMain before the panel opens.
        main.Show()
        Application.DoEvents()
        Dim panel As WhatifAnalysis = OpenPanel()
        Dim pnlMain As Panel = CType(GetType(frmMainForm).GetProperty("pnlMain", Flags).GetValue(main), Panel)
        ' In WinForms a lower child index means nearer the front. So a control counts as covering
        ' only if it is visible, overlaps the panel and sits ahead of it in pnlMain.Controls.
        Dim covering = pnlMain.Controls.Cast(Of Control)().Where(
            Function(c) c IsNot panel AndAlso c.Visible AndAlso c.Bounds.IntersectsWith(panel.Bounds) AndAlso
                        pnlMain.Controls.GetChildIndex(c) < pnlMain.Controls.GetChildIndex(panel)).Select(Function(c) c.Name)
        ' The failure message names the covering controls, so a failing run shows which one stayed
        ' in front.
        Assert.IsEmpty(covering, "covered by " & String.Join(", ", covering))
    End Sub

    ' Data > Display Parameters opens the narrow parameter panel over the site list: the Geocoding
    ' tab's Activate button lies inside it, and shipments start from a five-day week.
    <Test>
    Public Sub DisplayParameters_ActivateIsInView_FrequencyIsAFiveDayWeek()
        StoreSite("DC One", 16, "100", "")
        main.Show()
        Application.DoEvents()
        ' The toolbar and menu handlers are called through reflection, in this order, with a null
        ' sender and empty event arguments, as clicks on them would pass.
        For Each item As String In {"ToolStripButtonShow_Click", "DisplayParametersToolStripMenuItem_Click"}
            GetType(frmMainForm).GetMethod(item, Flags).Invoke(main, New Object() {Nothing, EventArgs.Empty})
        Next
        ' SelectTab with a string picks the tab page whose Name is Geocoding.
        Find(Of TabControl)(main, "DisplayParameters").SelectTab("Geocoding")
        Application.DoEvents()
        Dim pnl As Panel = Find(Of Panel)(main, "pnlDisplayParameters")
        Dim activate As Button = Find(Of Button)(main, "btnActivate5DigitDataBase")
        ' Both rectangles are changed to screen coordinates, so the check holds however deeply the
        ' button is nested inside the panel.
        Assert.That(pnl.RectangleToScreen(pnl.ClientRectangle).Contains(activate.RectangleToScreen(activate.ClientRectangle)), [Is].True)
        Assert.That(GetType(frmMainForm).GetField("intFreqPerWeek", Flags).GetValue(main), [Is].EqualTo(5))
    End Sub

    ' What-if Analysis on the menu / toolbar of the main window.
    Private Function OpenPanel() As WhatifAnalysis
        ' The panel is opened through the menu handler, and then read back from the property where
        ' the main form keeps it.
        GetType(frmMainForm).GetMethod("WhatIfAnalysisToolStripMenuItem_Click", Flags).Invoke(main, New Object() {Nothing, EventArgs.Empty})
        Dim panel As WhatifAnalysis = CType(GetType(frmMainForm).GetProperty("objWhatifAnalysis", Flags).GetValue(main), WhatifAnalysis)
        ' Every test that opens the panel also checks that it opens on the fourth tab of
        ' MiscellaneousAnalyses.
        Assert.That(Find(Of TabControl)(panel, "MiscellaneousAnalyses").SelectedIndex, [Is].EqualTo(3))
        Return panel
    End Function

    ''' <summary>
    ''' StoreSite adds one Dallas site with the given category, demand and NewSiteName, and returns
    ''' the ID the database gave it.
    ''' </summary>
    Private Shared Function StoreSite(ByVal name As String, ByVal category As Integer, ByVal quantity1 As String, ByVal quantity2 As String, Optional ByVal newSiteName As String = "") As Integer
        Dim adapter As New SiteLocationTableAdapter
        Dim sites As New Database1DataSet.SiteLocationDataTable
        adapter.Fill(sites)
        Dim row As Database1DataSet.SiteLocationRow = sites.NewSiteLocationRow()
        row.LSUserID = 1
        row.LSZipLocID = 0
        row.SiteName = name
        row.City = "Dallas"
        row.State = "TX"
        row.ZipCode = "75201"
        row._Region = ""
        row.Latitude = "32.78"
        row.Longitude = "-96.80"
        row.SiteCategories = category
        row.Quantity1 = quantity1
        ' CInt of quantity1 needs a number, so every caller passes numeric text. The integer
        ' division makes Prdt1 a tenth of it, for example "120" gives "12".
        row.Prdt1 = CStr(CInt(quantity1) \ 10)
        ' Every stored site starts with Trans1 "1", and the rate tests depend on that value.
        row.Trans1 = "1"
        row.Quantity2 = quantity2
        row.NewSiteName = newSiteName
        sites.AddSiteLocationRow(row)
        adapter.Update(sites)
        Dim stored As New Database1DataSet.SiteLocationDataTable
        ' The table is filled again after Update, so the row read back carries the ID the database
        ' gave it.
        adapter.Fill(stored)
        ' Last with the name picks the newest row of that name, in case an earlier row has the
        ' same name.
        Return stored.Select(Function(r) r).Last(Function(r) r.SiteName = name).ID
    End Function

    ' The geocoding reply as the user saves it from the browser.
    Private Sub WriteGoogleReply(ByVal json As String)
        ' The folder and file are made under work, so the relative c:/LSTemp path resolves there.
        Directory.CreateDirectory(Path.Combine(work, "c:/LSTemp"))
        File.WriteAllText(Path.Combine(work, "c:/LSTemp/json.json"), json)
    End Sub

    Private Shared Sub Hover(ByVal c As Control)
        ' OnMouseHover is protected on Control, so it is called through reflection to raise the
        ' MouseHover event as a real hover would.
        GetType(Control).GetMethod("OnMouseHover", Flags).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

End Class
