' Copies one site chosen in the site list into the site details form and switches that form to add
' mode. The click handler first loads the whole SiteLocation table and finds the first row whose
' ID matches a selected site. It copies that row's columns into local variables, keeping defaults
' for empty columns. Then, only when the data management radio is checked and the details form is
' not already on the main panel, it clears the other views, docks the details form and fills its
' radios and text boxes by site category. Shared form fields such as objSiteList, objSiteDetails,
' CopySite, addsiteClicked and the unit labels link this code to the rest of the main form.
#Region "Imports"

Imports System.Data.SqlServerCe
Imports System.Drawing.Printing

#End Region

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Four controls share this handler: a menu item, a toolbar button, a context menu item and a
    ''' button. The work happens in two phases. The first reads one SiteLocation row into locals.
    ''' The second fills objSiteDetails from those locals. The second phase does not check whether
    ''' the first found a row; it uses whatever objSiteDetails refers to at that point.
    ''' </summary>
    Private Sub CopySites(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click, TSBCopySites.Click, tsmCopyEntireSiteRecord.Click, btnCopySites.Click
        Dim _CurrentZipLocID As Integer
        Dim _CurrentCity As String = ""
        Dim _CurrentState As String = ""
        Dim _CurrentZip As String = ""
        Dim _CurrentRegion As String = ""
        Dim _CurrentLatitude As String = ""
        Dim _CurrentLongitude As String = ""
        Dim _CurrentSiteName As String = ""
        Dim _CurrentNotes As String = ""
        ' The category starts at 16, the pair that selects radDC below. It keeps that value only
        ' when no row matched, because a match always overwrites it through ReadSiteCategory.
        Dim _CurrentSiteCat As Integer = 16
        Dim _CurrentAddress As String = "0"
        ' The five quantities default to 999999999 and keep it whenever the matching column is
        ' empty. That same value is also written into the quantity boxes later when none of the
        ' listed radios is checked.
        Dim _CurrentQuantity1 As String = "999999999"  'rates
        Dim _CurrentQuantity2 As String = "999999999"  'rates
        Dim _CurrentQuantity3 As String = "999999999"  'rates
        Dim _CurrentQuantity4 As String = "999999999"  'rates
        Dim _CurrentQuantity5 As String = "999999999"  'rates
        ' The Trans, Prdt, NewSiteName and SiteName groups default to "0" rather than empty. The
        ' visibility test on the NewSiteName fields later treats "0" as "no value".
        Dim _CurrentTrans1 As String = "0"
        Dim _CurrentTrans2 As String = "0"
        Dim _CurrentTrans3 As String = "0"
        Dim _CurrentTrans4 As String = "0"
        Dim _CurrentTrans5 As String = "0"
        Dim _CurrentPrdt1 As String = "0"
        Dim _CurrentPrdt2 As String = "0"
        Dim _CurrentPrdt3 As String = "0"
        Dim _CurrentPrdt4 As String = "0"
        Dim _CurrentPrdt5 As String = "0"
        Dim _CurrentNewSiteName1 As String = "0"
        Dim _CurrentNewSiteName2 As String = "0"
        Dim _CurrentNewSiteName3 As String = "0"
        Dim _CurrentNewSiteName4 As String = "0"
        Dim _CurrentNewSiteName5 As String = "0"
        Dim _CurrentSiteName1 As String = "0"
        Dim _CurrentSiteName2 As String = "0"
        Dim _CurrentSiteName3 As String = "0"
        Dim _CurrentSiteName4 As String = "0"
        Dim _CurrentSiteName5 As String = "0"
        ' This holds the row's NewSiteName column. Three later steps read it: the "DEFAULTS" test
        ' for category 1, the locked checkbox, and the link radio for rate sites.
        Dim _checkSiteInTypes As String = ""
        ' Set once a matching row has been copied, so the outer row loop can stop as soon as the
        ' inner loop has found its match.
        Dim _checkDataBase As Boolean = False
        ' Both flags are set before any check, so they are true even when no site is selected and
        ' nothing is copied.
        CopySite = True
        addsiteClicked = True 'Used to check if clicked on add site or site address.
        'Modify Site or add site button clicked
        If pnlMain.Controls.Contains(objSiteList) Then
            ' A copy needs at least one selected item in the site list shown on the panel.
            ' Otherwise the same prompt appears in both Else branches below.
            If objSiteList.lstSites.SelectedItems.Count > 0 Then
                ' The whole SiteLocation table is filled into memory and scanned. No query filters
                ' it by ID.
                Dim Database1DataSetSiteLocationTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
                Dim Database1DataSetSiteLocation As New Database1DataSet.SiteLocationDataTable
                Database1DataSetSiteLocationTableAdapter.Fill(Database1DataSetSiteLocation)
                ' The outer loop runs over rows in table order and the inner loop over the
                ' selected sites. The first row whose ID equals any selected site's ID is the one
                ' copied. With several sites selected, only that single site is used.
                For Each SLDr As Database1DataSet.SiteLocationRow In Database1DataSetSiteLocation.Rows
                    For Each Site As Sites In objSiteList.lstSites.SelectedItems
                        If SLDr.ID = Site.ID Then
                            'New site details form is created.
                            objSiteDetails = New SiteDetails
                            ' A fresh SiteDetails form is built for the matched site, with its
                            ' Sites object loaded through GeneralFunctions.GetSite. It is set to
                            ' AddMode False here and switched to True in the second phase.
                            Dim mSite As Sites
                            mSite = GeneralFunctions.GetSite(Site.ID)
                            objSiteDetails.Sites = mSite
                            objSiteDetails.AddMode = False

                            ' Unit labels are passed on only when the main form holds a non-empty
                            ' value, so the details form keeps its own labels otherwise. The same
                            ' three-label block repeats in the second phase.
                            If String.IsNullOrEmpty(mUnit1Label) = False Then
                                objSiteDetails.Unit1Label = mUnit1Label
                            End If
                            If String.IsNullOrEmpty(mUnit2Label) = False Then
                                objSiteDetails.Unit2Label = mUnit2Label
                            End If
                            If String.IsNullOrEmpty(mUnit3Label) = False Then
                                objSiteDetails.Unit3Label = mUnit3Label
                            End If
                            ' Each column is copied only when it is non-empty, so an empty column
                            ' leaves the default chosen above. For example, an empty Quantity1
                            ' leaves "999999999" and an empty Trans1 leaves "0".
                            If String.IsNullOrEmpty(SLDr.Quantity1) = False Then
                                _CurrentQuantity1 = SLDr.Quantity1
                            End If
                            If String.IsNullOrEmpty(SLDr.Quantity2) = False Then
                                _CurrentQuantity2 = SLDr.Quantity2
                            End If
                            If String.IsNullOrEmpty(SLDr.Quantity3) = False Then
                                _CurrentQuantity3 = SLDr.Quantity3
                            End If
                            If String.IsNullOrEmpty(SLDr.Quantity4) = False Then
                                _CurrentQuantity4 = SLDr.Quantity4
                            End If
                            If String.IsNullOrEmpty(SLDr.Quantity5) = False Then
                                _CurrentQuantity5 = SLDr.Quantity5
                            End If
                            If String.IsNullOrEmpty(SLDr.City) = False Then
                                _CurrentCity = SLDr.City
                            End If
                            If String.IsNullOrEmpty(SLDr.State) = False Then
                                _CurrentState = SLDr.State
                            End If
                            If String.IsNullOrEmpty(SLDr.ZipCode) = False Then
                                _CurrentZip = SLDr.ZipCode
                            End If
                            If String.IsNullOrEmpty(SLDr._Region) = False Then
                                _CurrentRegion = SLDr._Region
                            End If
                            If String.IsNullOrEmpty(SLDr.Latitude) = False Then
                                _CurrentLatitude = SLDr.Latitude
                            End If
                            If String.IsNullOrEmpty(SLDr.Longitude) = False Then
                                _CurrentLongitude = SLDr.Longitude
                            End If
                            If String.IsNullOrEmpty(SLDr.SiteName) = False Then
                                _CurrentSiteName = SLDr.SiteName
                            End If
                            ' The category is not guarded like the string columns.
                            ' ReadSiteCategory turns the SiteCategories value into the integer
                            ' that drives every category branch below.
                            _CurrentSiteCat = ReadSiteCategory(SLDr.SiteCategories, "SiteCategories")
                            If String.IsNullOrEmpty(SLDr.Trans1) = False Then
                                _CurrentTrans1 = SLDr.Trans1
                            End If
                            If String.IsNullOrEmpty(SLDr.Trans2) = False Then
                                _CurrentTrans2 = SLDr.Trans2
                            End If
                            If String.IsNullOrEmpty(SLDr.Trans3) = False Then
                                _CurrentTrans3 = SLDr.Trans3
                            End If
                            If String.IsNullOrEmpty(SLDr.Trans4) = False Then
                                _CurrentTrans4 = SLDr.Trans4
                            End If
                            If String.IsNullOrEmpty(SLDr.Trans5) = False Then
                                _CurrentTrans5 = SLDr.Trans5
                            End If
                            If String.IsNullOrEmpty(SLDr.Prdt1) = False Then
                                _CurrentPrdt1 = SLDr.Prdt1
                            End If
                            If String.IsNullOrEmpty(SLDr.Prdt2) = False Then
                                _CurrentPrdt2 = SLDr.Prdt2
                            End If
                            If String.IsNullOrEmpty(SLDr.Prdt3) = False Then
                                _CurrentPrdt3 = SLDr.Prdt3
                            End If
                            If String.IsNullOrEmpty(SLDr.Prdt4) = False Then
                                _CurrentPrdt4 = SLDr.Prdt4
                            End If
                            If String.IsNullOrEmpty(SLDr.Prdt5) = False Then
                                _CurrentPrdt5 = SLDr.Prdt5
                            End If
                            If String.IsNullOrEmpty(SLDr.NewSiteName1) = False Then
                                _CurrentNewSiteName1 = SLDr.NewSiteName1
                            End If
                            If String.IsNullOrEmpty(SLDr.NewSiteName2) = False Then
                                _CurrentNewSiteName2 = SLDr.NewSiteName2
                            End If
                            If String.IsNullOrEmpty(SLDr.NewSiteName3) = False Then
                                _CurrentNewSiteName3 = SLDr.NewSiteName3
                            End If
                            If String.IsNullOrEmpty(SLDr.NewSiteName4) = False Then
                                _CurrentNewSiteName4 = SLDr.NewSiteName4
                            End If
                            If String.IsNullOrEmpty(SLDr.NewSiteName5) = False Then
                                _CurrentNewSiteName5 = SLDr.NewSiteName5
                            End If
                            ' The NewSiteName column goes into _checkSiteInTypes, not into a
                            ' _CurrentNewSiteName variable.
                            If String.IsNullOrEmpty(SLDr.NewSiteName) = False Then
                                _checkSiteInTypes = SLDr.NewSiteName
                            End If
                            If String.IsNullOrEmpty(SLDr.SiteName1) = False Then
                                _CurrentSiteName1 = SLDr.SiteName1
                            End If
                            If String.IsNullOrEmpty(SLDr.SiteName2) = False Then
                                _CurrentSiteName2 = SLDr.SiteName2
                            End If
                            If String.IsNullOrEmpty(SLDr.SiteName3) = False Then
                                _CurrentSiteName3 = SLDr.SiteName3
                            End If
                            If String.IsNullOrEmpty(SLDr.SiteName4) = False Then
                                _CurrentSiteName4 = SLDr.SiteName4
                            End If
                            If String.IsNullOrEmpty(SLDr.SiteName5) = False Then
                                _CurrentSiteName5 = SLDr.SiteName5
                            End If
                            If String.IsNullOrEmpty(SLDr.AddSiteName1) = False Then
                            End If
                            If String.IsNullOrEmpty(SLDr.AddSiteName2) = False Then
                            End If
                            If String.IsNullOrEmpty(SLDr.AddSiteName3) = False Then
                            End If
                            If String.IsNullOrEmpty(SLDr.AddSiteName4) = False Then
                            End If
                            If String.IsNullOrEmpty(SLDr.AddSiteName5) = False Then
                            End If
                            If String.IsNullOrEmpty(SLDr.Country) = False Then
                            End If
                            If String.IsNullOrEmpty(SLDr.Address) = False Then
                                _CurrentAddress = SLDr.Address
                            End If
                            If String.IsNullOrEmpty(SLDr.Notes) = False Then
                                _CurrentNotes = SLDr.Notes
                            End If
                            ' The zip location ID is kept so it can be written onto
                            ' objSiteDetails.Sites near the end of the fill.
                            _CurrentZipLocID = SLDr.LSZipLocID
                            _checkDataBase = True
                            ' Leaves the inner loop. The flag set just above then makes the outer
                            ' loop exit as well.
                            Exit For
                        End If
                    Next
                    If _checkDataBase = True Then
                        Exit For
                    End If
                Next
                ' Once the lookup is done, this releases the adapter and its connection and drops
                ' the references to the loaded table.
                If Not Database1DataSetSiteLocationTableAdapter Is Nothing Then
                    Database1DataSetSiteLocationTableAdapter.Dispose()
                    Database1DataSetSiteLocationTableAdapter.Connection.Close()
                    Database1DataSetSiteLocationTableAdapter = Nothing
                    Database1DataSetSiteLocation = Nothing
                End If
            Else
                ' The selected-site prompt appears both when the list is on the panel with nothing
                ' selected and when the list is not on the panel at all. Execution then still
                ' continues into the second phase.
                MessageBox.Show("You must first Select a site")
            End If
        Else
            MessageBox.Show("You must first Select a site")
        End If

        'pnlMain.Controls.Contains(objSiteDetails) returns true if site details form is active with data entries.
        If radDataMgmt.Checked Then
            ' Nothing is filled if the details form is already hosted in pnlMain. A copy therefore
            ' does not overwrite a form the panel is already showing.
            If pnlMain.Controls.Contains(objSiteDetails) = False Then
                ' The site list, web browser and what-if views are removed from the panel and
                ' their references cleared, so the details form can take the panel alone. Any
                ' exception here is swallowed and the fill goes on.
                Try
                    If objSiteList Is Nothing = False Then
                        pnlMain.Controls.Remove(objSiteList)
                        objSiteList = Nothing
                    End If
                    If objLSWebBrowser Is Nothing = False Then
                        pnlMain.Controls.Remove(objLSWebBrowser)
                        objLSWebBrowser = Nothing
                    End If


                    If Not objWhatifAnalysis Is Nothing Then
                        pnlMain.Controls.Remove(objWhatifAnalysis)
                        objWhatifAnalysis = Nothing
                    End If

                Catch ex As Exception
                End Try
                ' The If branch, the Else branch and the Catch all apply the same unit labels. The
                ' labels are therefore set whether or not Sites and its SiteName can be read.
                If objSiteDetails Is Nothing = False Then
                    Try
                        If String.IsNullOrEmpty(objSiteDetails.Sites.SiteName) = False Then
                            If String.IsNullOrEmpty(mUnit1Label) = False Then
                                objSiteDetails.Unit1Label = mUnit1Label
                            End If
                            If String.IsNullOrEmpty(mUnit2Label) = False Then
                                objSiteDetails.Unit2Label = mUnit2Label
                            End If
                            If String.IsNullOrEmpty(mUnit3Label) = False Then
                                objSiteDetails.Unit3Label = mUnit3Label
                            End If
                        Else
                            If String.IsNullOrEmpty(mUnit1Label) = False Then
                                objSiteDetails.Unit1Label = mUnit1Label
                            End If
                            If String.IsNullOrEmpty(mUnit2Label) = False Then
                                objSiteDetails.Unit2Label = mUnit2Label
                            End If
                            If String.IsNullOrEmpty(mUnit3Label) = False Then
                                objSiteDetails.Unit3Label = mUnit3Label
                            End If
                        End If
                    Catch ex As Exception
                        If String.IsNullOrEmpty(mUnit1Label) = False Then
                            objSiteDetails.Unit1Label = mUnit1Label
                        End If
                        If String.IsNullOrEmpty(mUnit2Label) = False Then
                            objSiteDetails.Unit2Label = mUnit2Label
                        End If
                        If String.IsNullOrEmpty(mUnit3Label) = False Then
                            objSiteDetails.Unit3Label = mUnit3Label
                        End If
                    End Try


                    Try
                        ' Add mode replaces the False set when the form was built. The form is
                        ' added and docked to fill the panel before any field is written, so it
                        ' stays shown even if the fill later fails.
                        objSiteDetails.AddMode = True
                        If pnlMain.Controls.Contains(objSiteDetails) = False Then
                            pnlMain.Controls.Add(objSiteDetails)
                            objSiteDetails.Dock = DockStyle.Fill
                        End If
                        ' When mcheckSiteName equals "copy test", numbered step messages are shown
                        ' as the fill moves through its stages.
                        If mcheckSiteName = "copy test" Then
                            MessageBox.Show("Copy Step 9")
                        End If
                        ' Each category pair selects one type radio and clears the error label.
                        ' Pairs 0/1, 2/3, 4/5, 8/9, 10/11, 14/15, 16/17 and 32/33 are handled. Any
                        ' other value, such as 6 or 24, leaves the type radios as they were.
                        If _CurrentSiteCat = 0 Or _CurrentSiteCat = 1 Then 'Sourcing or transportation
                            objSiteDetails.radRates.Checked = True
                            objSiteDetails.lblErrorMsg.Text = ""
                        End If

                        If _CurrentSiteCat = 2 Or _CurrentSiteCat = 3 Then 'Suppliers
                            objSiteDetails.radSupplier.Checked = True
                            objSiteDetails.lblErrorMsg.Text = ""
                        End If
                        If _CurrentSiteCat = 4 Or _CurrentSiteCat = 5 Then 'CrossDock
                            objSiteDetails.radCrossDock.Checked = True
                            objSiteDetails.lblErrorMsg.Text = ""
                        End If
                        If _CurrentSiteCat = 8 Or _CurrentSiteCat = 9 Then 'Port
                            objSiteDetails.radPort.Checked = True
                            objSiteDetails.lblErrorMsg.Text = ""
                        End If
                        If _CurrentSiteCat = 10 Or _CurrentSiteCat = 11 Then
                            objSiteDetails.radIntermodal.Checked = True
                            objSiteDetails.lblErrorMsg.Text = ""
                        End If
                        If _CurrentSiteCat = 14 Or _CurrentSiteCat = 15 Then
                            objSiteDetails.radWhse.Checked = True
                            objSiteDetails.lblErrorMsg.Text = ""
                        End If
                        If _CurrentSiteCat = 16 Or _CurrentSiteCat = 17 Then
                            objSiteDetails.radDC.Checked = True
                            objSiteDetails.lblErrorMsg.Text = ""
                        End If
                        If _CurrentSiteCat = 32 Or _CurrentSiteCat = 33 Then
                            objSiteDetails.radCustomer.Checked = True
                            objSiteDetails.lblErrorMsg.Text = ""
                        End If

                        ' A rate site keeps its name unchanged. Other types get " [*]" appended to
                        ' the trimmed name, so the copy is told apart from the original. An empty
                        ' name leaves the box untouched.
                        If objSiteDetails.radRates.Checked = True Then
                            objSiteDetails.txtSiteName.Text = _CurrentSiteName

                        ElseIf String.IsNullOrEmpty(_CurrentSiteName) = False Then
                            ' Names are cut to 32 characters before the marker. For example, a
                            ' trimmed name of 40 characters keeps its first 32 (Remove(32, 8)) and
                            ' becomes 32 characters plus " [*]". A 20-character name is only
                            ' suffixed.
                            If _CurrentSiteName.Trim.Length < 32 Then
                                objSiteDetails.txtSiteName.Text = _CurrentSiteName.Trim & " [*]"
                            Else : objSiteDetails.txtSiteName.Text = _CurrentSiteName.Trim.Remove(32, _CurrentSiteName.Trim.Length - 32) & " [*]"
                            End If
                        End If
                        If mcheckSiteName = "copy test" Then
                            MessageBox.Show("Copy Step 10")
                        End If

                        ' City, state, zip, latitude, longitude and region are each written
                        ' trimmed. An empty value clears the box, so nothing from an earlier fill
                        ' remains in it.
                        If String.IsNullOrEmpty(_CurrentCity) = False Then
                            objSiteDetails.txtCity.Text = _CurrentCity.Trim
                        Else
                            objSiteDetails.txtCity.Text = ""

                        End If

                        If String.IsNullOrEmpty(_CurrentState) = False Then
                            objSiteDetails.txtState.Text = _CurrentState.Trim
                        Else
                            objSiteDetails.txtState.Text = ""
                        End If

                        If String.IsNullOrEmpty(_CurrentZip) = False Then
                            objSiteDetails.txtZip.Text = _CurrentZip.Trim
                        Else
                            objSiteDetails.txtZip.Text = ""
                        End If

                        If String.IsNullOrEmpty(_CurrentLatitude) = False Then
                            objSiteDetails.txtLatitude.Text = _CurrentLatitude.Trim
                        Else
                            objSiteDetails.txtLatitude.Text = ""
                        End If

                        If String.IsNullOrEmpty(_CurrentLongitude) = False Then
                            objSiteDetails.txtLongitude.Text = _CurrentLongitude.Trim
                        Else
                            objSiteDetails.txtLongitude.Text = ""
                        End If

                        If String.IsNullOrEmpty(_CurrentRegion) = False Then
                            objSiteDetails.txtRegion.Text = _CurrentRegion.Trim
                        Else
                            objSiteDetails.txtRegion.Text = ""
                        End If
                        ' The first fixed cost comes from Notes for categories 2/3, 16/17 and
                        ' 24/25. Category 1 has its own rule, and every other case falls back to
                        ' mWhsFx. Category 0, and category 1 whose NewSiteName contains
                        ' "DEFAULTS", also reach that fallback.
                        If _CurrentSiteCat = 2 Or _CurrentSiteCat = 3 Then 'Notes - fixed costs
                            objSiteDetails.tbxFxCost1.Text = _CurrentNotes.Trim

                        ElseIf _CurrentSiteCat = 16 Or _CurrentSiteCat = 17 Then 'Notes(SourceID) - fixed costs
                            objSiteDetails.tbxFxCost1.Text = _CurrentNotes.Trim

                        ElseIf _CurrentSiteCat = 1 And _checkSiteInTypes.Contains("DEFAULTS") = False Then 'notes = fixed1  address = fixed2
                            ' For category 1, Notes and Address are copied only if numeric. A
                            ' non-numeric value leaves the fixed cost box unchanged. Address may
                            ' be overwritten again further down, where tbxFxCost2 gets the trimmed
                            ' Address for all non-DC categories.
                            If IsNumeric(_CurrentNotes) Then
                                objSiteDetails.tbxFxCost1.Text = _CurrentNotes
                            End If
                            If IsNumeric(_CurrentAddress) Then
                                objSiteDetails.tbxFxCost2.Text = _CurrentAddress
                            End If
                        ElseIf _CurrentSiteCat = 24 Or _CurrentSiteCat = 25 Then
                            objSiteDetails.tbxFxCost1.Text = _CurrentNotes.Trim
                        Else
                            objSiteDetails.tbxFxCost1.Text = mWhsFx
                        End If
                        'Populate Transtype
                        If _CurrentSiteCat = 32 Or _CurrentSiteCat = 33 Then 'Customer address
                            ' Customer sites read NewSiteName5 as a fixed-position record of 19 to
                            ' 21 characters. Any other length, or an empty value, selects radNone.
                            If String.IsNullOrEmpty(_CurrentNewSiteName5) = False Then
                                If _CurrentNewSiteName5.Length = 19 Or _CurrentNewSiteName5.Length = 20 Or _CurrentNewSiteName5.Length = 21 Then
                                    ' The first character picks the service radio. "1", "2", "3"
                                    ' and "4" select delivery, pickup, backhaul and transfer. "5"
                                    ' to "8" all select dispatched, "9" selects no routes, "0"
                                    ' selects CPU, and anything else selects radNone.
                                    If _CurrentNewSiteName5.Substring(0)(0) = "2" Then
                                        objSiteDetails.radPickup.Checked = True
                                    ElseIf _CurrentNewSiteName5.Substring(0)(0) = "3" Then
                                        objSiteDetails.radBackhaul.Checked = True
                                    ElseIf _CurrentNewSiteName5.Substring(0)(0) = "1" Then
                                        objSiteDetails.radDelivery.Checked = True
                                    ElseIf _CurrentNewSiteName5.Substring(0)(0) = "4" Then
                                        objSiteDetails.radTransfer.Checked = True
                                    ElseIf _CurrentNewSiteName5.Substring(0)(0) = "5" Then
                                        objSiteDetails.radDispatched.Checked = True
                                    ElseIf _CurrentNewSiteName5.Substring(0)(0) = "6" Then
                                        objSiteDetails.radDispatched.Checked = True
                                    ElseIf _CurrentNewSiteName5.Substring(0)(0) = "7" Then
                                        objSiteDetails.radDispatched.Checked = True
                                    ElseIf _CurrentNewSiteName5.Substring(0)(0) = "8" Then
                                        objSiteDetails.radDispatched.Checked = True
                                    ElseIf _CurrentNewSiteName5.Substring(0)(0) = "9" Then
                                        objSiteDetails.radnoRoutes.Checked = True
                                    ElseIf _CurrentNewSiteName5.Substring(0)(0) = "0" Then
                                        objSiteDetails.radCPU.Checked = True
                                    Else : objSiteDetails.radNone.Checked = True
                                    End If
                                    ' Characters 1 to 5 become the open time and 6 to 10 the close
                                    ' time. Everything from index 11 becomes the latest date. For
                                    ' a 20-character value that last part is 9 characters long,
                                    ' and for 21 characters it is 10.
                                    objSiteDetails.txtOpenTm.Text = _CurrentNewSiteName5.Substring(0)(1) & _CurrentNewSiteName5.Substring(0)(2) & _CurrentNewSiteName5.Substring(0)(3) & _CurrentNewSiteName5.Substring(0)(4) & _CurrentNewSiteName5.Substring(0)(5)
                                    objSiteDetails.txtCloseTm.Text = _CurrentNewSiteName5.Substring(0)(6) & _CurrentNewSiteName5.Substring(0)(7) & _CurrentNewSiteName5.Substring(0)(8) & _CurrentNewSiteName5.Substring(0)(9) & _CurrentNewSiteName5.Substring(0)(10)
                                    objSiteDetails.txtLatestDate.Text = _CurrentNewSiteName5.Substring(11)
                                    ' The latest date picker takes the text only when IsDate
                                    ' accepts it, otherwise today. An unparsable tail therefore
                                    ' does not throw here.
                                    If IsDate(objSiteDetails.txtLatestDate.Text) Then
                                        objSiteDetails.DateTimePicker4.Value = objSiteDetails.txtLatestDate.Text
                                    Else
                                        objSiteDetails.DateTimePicker4.Value = Today
                                    End If
                                    ' The link radio comes from the trimmed NewSiteName1 text.
                                    ' "Sea", "LCL", "FCL" and "Port" share the port radio, and
                                    ' "Intermodal" and "Transit" share the intermodal radio. A
                                    ' value matching none of the names sets no link radio.
                                    If String.IsNullOrEmpty(_CurrentNewSiteName1) Then
                                        objSiteDetails.radSCLinkRoad.Checked = True
                                    Else
                                        If _CurrentNewSiteName1.Trim = "Air" Then
                                            objSiteDetails.radSCLinkAir.Checked = True
                                        End If
                                        If _CurrentNewSiteName1.Trim = "Sea" Or _CurrentNewSiteName1.Trim = "LCL" Or _CurrentNewSiteName1.Trim = "FCL" Or _CurrentNewSiteName1.Trim = "Port" Then
                                            objSiteDetails.radSCLinkPort.Checked = True
                                        End If
                                        If _CurrentNewSiteName1.Trim = "Rail" Then
                                            objSiteDetails.radSCLinkRail.Checked = True
                                        End If
                                        If _CurrentNewSiteName1.Trim = "Road" Then
                                            objSiteDetails.radSCLinkRoad.Checked = True
                                        End If
                                        If _CurrentNewSiteName1.Trim = "Rnd Trip" Then
                                            objSiteDetails.RadSCLinkRndTrip.Checked = True
                                        End If
                                        If _CurrentNewSiteName1.Trim = "LTL/TL" Then
                                            objSiteDetails.radSCLinkLTL.Checked = True
                                        End If
                                        If _CurrentNewSiteName1.Trim = "LTL/MI" Then
                                            objSiteDetails.radSCLinkLTLMI.Checked = True
                                        End If
                                        If _CurrentNewSiteName1.Trim = "LTL/LB" Then
                                            objSiteDetails.radSCLinkLTLLB.Checked = True
                                        End If
                                        If _CurrentNewSiteName1.Trim = "LTL/LD" Then
                                            objSiteDetails.radSCLinkLTLLD.Checked = True
                                        End If
                                        If _CurrentNewSiteName1.Trim = "Intermodal" Or _CurrentNewSiteName1.Trim = "Transit" Then
                                            objSiteDetails.radSCLinkIntermodal.Checked = True
                                        End If
                                        ' If Address and all five NewSiteName values are blank
                                        ' after trimming, the road link radio is selected.
                                        If _CurrentAddress.Trim = "" And _CurrentNewSiteName1.Trim = "" And _CurrentNewSiteName2.Trim = "" And _CurrentNewSiteName3.Trim = "" And _CurrentNewSiteName4.Trim = "" And _CurrentNewSiteName5.Trim = "" Then
                                            objSiteDetails.radSCLinkRoad.Checked = True
                                        End If
                                    End If
                                Else
                                    objSiteDetails.radNone.Checked = True
                                End If
                            Else
                                objSiteDetails.radNone.Checked = True
                            End If
                            ' In Visual Basic a string compared with Nothing is compared as an
                            ' empty string. So this is true when any of the five NewSiteName
                            ' values is neither "0" nor empty. With all five still at their "0"
                            ' defaults, the labels and time window group stay as they were.
                            If _CurrentNewSiteName1 <> "0" And _CurrentNewSiteName1 <> Nothing _
                                Or _CurrentNewSiteName2 <> "0" And _CurrentNewSiteName2 <> Nothing _
                                Or _CurrentNewSiteName3 <> "0" And _CurrentNewSiteName3 <> Nothing _
                                Or _CurrentNewSiteName4 <> "0" And _CurrentNewSiteName4 <> Nothing _
                                Or _CurrentNewSiteName5 <> "0" And _CurrentNewSiteName5 <> Nothing Then
                                objSiteDetails.lblTrans.Visible = True
                                objSiteDetails.gbxTimeWindows.Visible = True

                                'Route Data: NewSiteName2(type of service), OrderNumber, PurchaseOrder, CommType(supplier), VehicleType(link), EarliestDate(Date of Service)
                                'Check for pickup/delivery
                                If _CurrentNewSiteName2.ToLower.Contains("cpu") Or _CurrentNewSiteName2.ToLower.Contains("pickup") Or _CurrentNewSiteName2.ToLower.Contains("delivery") Or _CurrentNewSiteName2.ToLower.Contains("backhaul") Or _CurrentNewSiteName2.ToLower.Contains("del") Or _CurrentNewSiteName2.ToLower.Contains("bh") Or _CurrentNewSiteName2.ToLower.Contains("pkup") Or _CurrentNewSiteName2.ToLower.Contains("transfer") Or _CurrentNewSiteName2.ToLower.Contains("xd") Or _CurrentNewSiteName2.ToLower.Contains("dispatch") Or _CurrentNewSiteName2.ToLower.Contains("dis") Or _CurrentNewSiteName2.ToLower.Contains("no routes") Then

                                    ' This branch runs when the lowercased NewSiteName2 contains
                                    ' any of the service keywords. Short keys such as "del", "bh"
                                    ' and "dis" match anywhere in the text, so "Model" matches
                                    ' through "del". The five NewSiteName boxes are hidden in
                                    ' favour of the route data fields.
                                    objSiteDetails.lblNewSiteName.Visible = True
                                    objSiteDetails.lblNewSiteName.Text = "Click on Route Data tab for more information"
                                    objSiteDetails.txtNewSiteName1.Visible = False
                                    objSiteDetails.txtNewSiteName2.Visible = False
                                    objSiteDetails.txtNewSiteName3.Visible = False
                                    objSiteDetails.txtNewSiteName4.Visible = False
                                    objSiteDetails.txtNewSiteName5.Visible = False
                                    ' The earliest date text comes from Notes. It feeds the date
                                    ' picker check below.
                                    objSiteDetails.txtEarliestDate.Text = _CurrentNotes
                                    objSiteDetails.txtOrderNumber.Text = ""
                                    objSiteDetails.txtPurchaseOrder.Text = ""
                                    If String.IsNullOrEmpty(_CurrentNewSiteName1) = False Then
                                        ' Character code 133 splits NewSiteName1 into order number
                                        ' and purchase order. For example, "A1", that character
                                        ' and "P9" gives order "A1" and purchase order "P9". A
                                        ' separator at the end leaves the purchase order empty.
                                        If _CurrentNewSiteName1.Contains(Chr(133)) Then
                                            objSiteDetails.txtOrderNumber.Text = _CurrentNewSiteName1.Remove(_CurrentNewSiteName1.IndexOf(Chr(133)))
                                            If Len(_CurrentNewSiteName1) > _CurrentNewSiteName1.IndexOf(Chr(133)) Then
                                                objSiteDetails.txtPurchaseOrder.Text = _CurrentNewSiteName1.Substring(_CurrentNewSiteName1.IndexOf(Chr(133)) + 1)
                                            End If
                                        End If
                                        ' A double slash is searched for after the character 133
                                        ' split. When both are present, the double slash split
                                        ' overwrites the order and purchase order just set.
                                        If _CurrentNewSiteName1.Contains("//") Then
                                            'find first occurrence of double slash
                                            Dim doubleSlash As Integer = -1
                                            ' The loop stops one character short of the end so
                                            ' that nxt + 1 stays in range. It records the index of
                                            ' the first "/" that is followed by another "/".
                                            For nxt As Integer = 0 To Len(_CurrentNewSiteName1) - 2
                                                If _CurrentNewSiteName1(nxt) = _CurrentNewSiteName1(nxt + 1) And _CurrentNewSiteName1(nxt) = "/" Then
                                                    doubleSlash = nxt
                                                    Exit For
                                                End If
                                            Next
                                            If doubleSlash >= 0 Then
                                                ' For example, "A12//PO7" gives doubleSlash 3, order
                                                ' "A12", and a length of 8 > 5, so the purchase
                                                ' order is "PO7". "A12//" has length 5, not > 5, so
                                                ' the purchase order is cleared.
                                                objSiteDetails.txtOrderNumber.Text = _CurrentNewSiteName1.Remove(doubleSlash)
                                                If Len(_CurrentNewSiteName1) > doubleSlash + 2 Then
                                                    objSiteDetails.txtPurchaseOrder.Text = _CurrentNewSiteName1.Substring(doubleSlash + 2)
                                                Else
                                                    objSiteDetails.txtPurchaseOrder.Text = ""
                                                End If
                                            End If
                                        End If

                                    End If
                                    ' As with the latest date, a Notes value that IsDate rejects
                                    ' puts today into the earliest date picker.
                                    If IsDate(objSiteDetails.txtEarliestDate.Text) Then
                                        objSiteDetails.DateTimePicker3.Value = objSiteDetails.txtEarliestDate.Text
                                    Else
                                        objSiteDetails.DateTimePicker3.Value = Today
                                    End If
                                    ' In route mode the labels change to "Count" and "Rte-Seq".
                                    ' NewSiteName4 fills commodity type and NewSiteName3 fills
                                    ' vehicle type.
                                    objSiteDetails.lblTrans.Text = "Count"
                                    objSiteDetails.lblNewSiteName.Text = "Rte-Seq"
                                    objSiteDetails.txtCommType.Text = _CurrentNewSiteName4
                                    objSiteDetails.txtVehicleType.Text = _CurrentNewSiteName3
                                Else
                                    ' When no service keyword matches, the five NewSiteName boxes
                                    ' are shown and labelled as supplier or link entries.
                                    objSiteDetails.lblNewSiteName.Visible = True
                                    objSiteDetails.lblNewSiteName.Text = "Supplier/Lnk"

                                    objSiteDetails.txtNewSiteName1.Visible = True
                                    objSiteDetails.txtNewSiteName2.Visible = True
                                    objSiteDetails.txtNewSiteName3.Visible = True
                                    objSiteDetails.txtNewSiteName4.Visible = True
                                    objSiteDetails.txtNewSiteName5.Visible = True


                                    objSiteDetails.lblTrans.Text = "Count"
                                End If
                            End If

                            ' The locked checkbox is set only when the trimmed NewSiteName is
                            ' exactly "1". Any other non-empty value clears it, and an empty value
                            ' leaves it untouched.
                            If String.IsNullOrEmpty(_checkSiteInTypes) = False Then
                                If _checkSiteInTypes.Trim = "1" Then
                                    objSiteDetails.cbxLocked.Checked = True
                                Else
                                    objSiteDetails.cbxLocked.Checked = False
                                End If
                            End If

                            'Route Data Only
                            If String.IsNullOrEmpty(_CurrentAddress) = False Then
                                ' A link radio is chosen when Address names the mode, or when all
                                ' five NewSiteName values name it together. The tests are
                                ' independent and run in order, so when several match, each
                                ' matching radio is set in turn.
                                If _CurrentAddress.Trim = "Air" Or (_CurrentNewSiteName1.Trim = "Air" And _CurrentNewSiteName2.Trim = "Air" And _CurrentNewSiteName3.Trim = "Air" And _CurrentNewSiteName4.Trim = "Air" And _CurrentNewSiteName5.Trim = "Air") Then
                                    objSiteDetails.radSCLinkAir.Checked = True
                                End If
                                ' For port, each of the five NewSiteName values may be any of
                                ' "Port", "Sea", "LCL" or "FCL". They do not have to be the same
                                ' word; one "Sea" and four "FCL" still qualify.
                                If _CurrentAddress.Trim = "Port" Or _CurrentAddress.Trim = "Sea" Or _CurrentAddress.Trim = "LCL" Or _CurrentAddress.Trim = "FCL" Or ((_CurrentNewSiteName1.Trim = "Port" Or _CurrentNewSiteName1.Trim = "Sea" Or _CurrentNewSiteName1.Trim = "LCL" Or _CurrentNewSiteName1.Trim = "FCL") And (_CurrentNewSiteName2.Trim = "Port" Or _CurrentNewSiteName2.Trim = "Sea" Or _CurrentNewSiteName2.Trim = "LCL" Or _CurrentNewSiteName2.Trim = "FCL") And (_CurrentNewSiteName3.Trim = "Port" Or _CurrentNewSiteName3.Trim = "Sea" Or _CurrentNewSiteName3.Trim = "LCL" Or _CurrentNewSiteName3.Trim = "FCL") And (_CurrentNewSiteName4.Trim = "Port" Or _CurrentNewSiteName4.Trim = "Sea" Or _CurrentNewSiteName4.Trim = "LCL" Or _CurrentNewSiteName4.Trim = "FCL") And (_CurrentNewSiteName5.Trim = "Port" Or _CurrentNewSiteName5.Trim = "Sea" Or _CurrentNewSiteName5.Trim = "LCL" Or _CurrentNewSiteName5.Trim = "FCL")) Then
                                    objSiteDetails.radSCLinkPort.Checked = True
                                End If
                                If _CurrentAddress.Trim = "Rail" Or (_CurrentNewSiteName1.Trim = "Rail" And _CurrentNewSiteName2.Trim = "Rail" And _CurrentNewSiteName3.Trim = "Rail" And _CurrentNewSiteName4.Trim = "Rail" And _CurrentNewSiteName5.Trim = "Rail") Then
                                    objSiteDetails.radSCLinkRail.Checked = True
                                End If
                                If _CurrentAddress.Trim = "Road" Or (_CurrentNewSiteName1.Trim = "Road" And _CurrentNewSiteName2.Trim = "Road" And _CurrentNewSiteName3.Trim = "Road" And _CurrentNewSiteName4.Trim = "Road" And _CurrentNewSiteName5.Trim = "Road") Then
                                    objSiteDetails.radSCLinkRoad.Checked = True
                                End If
                                If _CurrentAddress.Trim = "Rnd Trip" Or (_CurrentNewSiteName1.Trim = "Rnd Trip" And _CurrentNewSiteName2.Trim = "Rnd Trip" And _CurrentNewSiteName3.Trim = "Rnd Trip" And _CurrentNewSiteName4.Trim = "Rnd Trip" And _CurrentNewSiteName5.Trim = "Rnd Trip") Then
                                    objSiteDetails.RadSCLinkRndTrip.Checked = True
                                End If
                                If _CurrentAddress.Trim = "LTL/TL" Or (_CurrentNewSiteName1.Trim = "LTL/TL" And _CurrentNewSiteName2.Trim = "LTL/TL" And _CurrentNewSiteName3.Trim = "LTL/TL" And _CurrentNewSiteName4.Trim = "LTL/TL" And _CurrentNewSiteName5.Trim = "LTL/TL") Then
                                    objSiteDetails.radSCLinkLTL.Checked = True
                                End If
                                If _CurrentAddress.Trim = "LTL/MI" Or (_CurrentNewSiteName1.Trim = "LTL/MI" And _CurrentNewSiteName2.Trim = "LTL/MI" And _CurrentNewSiteName3.Trim = "LTL/MI" And _CurrentNewSiteName4.Trim = "LTL/MI" And _CurrentNewSiteName5.Trim = "LTL/MI") Then
                                    objSiteDetails.radSCLinkLTLMI.Checked = True
                                End If
                                If _CurrentAddress.Trim = "LTL/LB" Or (_CurrentNewSiteName1.Trim = "LTL/LB" And _CurrentNewSiteName2.Trim = "LTL/LB" And _CurrentNewSiteName3.Trim = "LTL/LB" And _CurrentNewSiteName4.Trim = "LTL/LB" And _CurrentNewSiteName5.Trim = "LTL/LB") Then
                                    objSiteDetails.radSCLinkLTLLB.Checked = True
                                End If
                                If _CurrentAddress.Trim = "LTL/LD" Or (_CurrentNewSiteName1.Trim = "LTL/LD" And _CurrentNewSiteName2.Trim = "LTL/LD" And _CurrentNewSiteName3.Trim = "LTL/LD" And _CurrentNewSiteName4.Trim = "LTL/LD" And _CurrentNewSiteName5.Trim = "LTL/LD") Then
                                    objSiteDetails.radSCLinkLTLLD.Checked = True
                                End If
                                If _CurrentAddress.Trim = "Intermodal" Or (_CurrentNewSiteName1.Trim = "Intermodal" And _CurrentNewSiteName2.Trim = "Intermodal" And _CurrentNewSiteName3.Trim = "Intermodal" And _CurrentNewSiteName4.Trim = "Intermodal" And _CurrentNewSiteName5.Trim = "Intermodal") Then
                                    objSiteDetails.radSCLinkIntermodal.Checked = True
                                End If
                                If _CurrentAddress.Trim = "Transit" Or (_CurrentNewSiteName1.Trim = "Transit" And _CurrentNewSiteName2.Trim = "Transit" And _CurrentNewSiteName3.Trim = "Transit" And _CurrentNewSiteName4.Trim = "Transit" And _CurrentNewSiteName5.Trim = "Transit") Then
                                    objSiteDetails.radSCLinkIntermodal.Checked = True
                                End If
                                If _CurrentAddress.Trim = "" And _CurrentNewSiteName1.Trim = "" And _CurrentNewSiteName2.Trim = "" And _CurrentNewSiteName3.Trim = "" And _CurrentNewSiteName4.Trim = "" And _CurrentNewSiteName5.Trim = "" Then
                                    objSiteDetails.radSCLinkRoad.Checked = True
                                End If
                            End If
                        End If


                        ' The unit labels are applied once more after the category and route
                        ' fields are set.
                        If String.IsNullOrEmpty(mUnit1Label) = False Then
                            objSiteDetails.Unit1Label = mUnit1Label
                        End If
                        If String.IsNullOrEmpty(mUnit2Label) = False Then
                            objSiteDetails.Unit2Label = mUnit2Label
                        End If
                        If String.IsNullOrEmpty(mUnit3Label) = False Then
                            objSiteDetails.Unit3Label = mUnit3Label
                        End If

                        'Save Qty1-Qty5 at the time of a site address being selected.

                        If objSiteDetails.radDC.Checked = True Or objSiteDetails.radCustomer.Checked = True Or objSiteDetails.radSupplier.Checked = True Or objSiteDetails.radRates.Checked = True Or objSiteDetails.radPort.Checked = True Or objSiteDetails.radIntermodal.Checked = True Or objSiteDetails.radCrossDock.Checked = True Or objSiteDetails.radVehicles.Checked = True Then
                            ' The quantity test reads the radio states left by the steps above,
                            ' not the category number. If none of the eight listed radios is
                            ' checked, each quantity box gets 999999999 instead of the copied
                            ' value. radWhse, for example, is not in the list.
                            objSiteDetails.txtQuantity1.Text = _CurrentQuantity1.Trim
                        Else
                            objSiteDetails.txtQuantity1.Text = "999999999"
                        End If

                        If objSiteDetails.radDC.Checked = True Or objSiteDetails.radCustomer.Checked = True Or objSiteDetails.radSupplier.Checked = True Or objSiteDetails.radRates.Checked = True Or objSiteDetails.radPort.Checked = True Or objSiteDetails.radIntermodal.Checked = True Or objSiteDetails.radCrossDock.Checked = True Or objSiteDetails.radVehicles.Checked = True Then

                            objSiteDetails.txtQuantity2.Text = _CurrentQuantity2.Trim
                        Else
                            objSiteDetails.txtQuantity2.Text = "999999999"
                        End If

                        If objSiteDetails.radDC.Checked = True Or objSiteDetails.radCustomer.Checked = True Or objSiteDetails.radSupplier.Checked = True Or objSiteDetails.radRates.Checked = True Or objSiteDetails.radPort.Checked = True Or objSiteDetails.radIntermodal.Checked = True Or objSiteDetails.radCrossDock.Checked = True Or objSiteDetails.radVehicles.Checked = True Then

                            objSiteDetails.txtQuantity3.Text = _CurrentQuantity3.Trim
                        Else
                            objSiteDetails.txtQuantity3.Text = "999999999"
                        End If

                        If objSiteDetails.radDC.Checked = True Or objSiteDetails.radCustomer.Checked = True Or objSiteDetails.radSupplier.Checked = True Or objSiteDetails.radRates.Checked = True Or objSiteDetails.radPort.Checked = True Or objSiteDetails.radIntermodal.Checked = True Or objSiteDetails.radCrossDock.Checked = True Or objSiteDetails.radVehicles.Checked = True Then

                            objSiteDetails.txtQuantity4.Text = _CurrentQuantity4.Trim
                        Else
                            objSiteDetails.txtQuantity4.Text = "999999999"
                        End If

                        If objSiteDetails.radDC.Checked = True Or objSiteDetails.radCustomer.Checked = True Or objSiteDetails.radSupplier.Checked = True Or objSiteDetails.radRates.Checked = True Or objSiteDetails.radPort.Checked = True Or objSiteDetails.radIntermodal.Checked = True Or objSiteDetails.radCrossDock.Checked = True Or objSiteDetails.radVehicles.Checked = True Then

                            objSiteDetails.txtQuantity5.Text = _CurrentQuantity5.Trim
                        Else
                            objSiteDetails.txtQuantity5.Text = "999999999"
                        End If

                        ' For DC categories, Address is read as a source ID. A numeric value above
                        ' zero is used as is, and "0" or a negative value gives 999999999.
                        ' Non-numeric text containing "-" is split: for example, "AB-17" gives
                        ' source ID "17" and second fixed cost "AB".
                        If _CurrentSiteCat = 16 Or _CurrentSiteCat = 17 Then 'DC
                            If IsNumeric(_CurrentAddress) Then
                                If _CurrentAddress > 0 Then
                                    objSiteDetails.txtSourceID.Text = _CurrentAddress
                                Else
                                    objSiteDetails.txtSourceID.Text = "999999999"
                                End If
                            Else
                                If _CurrentAddress.Contains("-") Then
                                    objSiteDetails.txtSourceID.Text = _CurrentAddress.Substring(_CurrentAddress.IndexOf("-") + 1)
                                    objSiteDetails.tbxFxCost2.Text = _CurrentAddress.Remove(_CurrentAddress.IndexOf("-"))
                                Else
                                    objSiteDetails.txtSourceID.Text = "999999999"
                                End If
                            End If
                        Else
                            ' All other categories put the trimmed Address into the second fixed
                            ' cost. This replaces any value set in the category 1 step above.
                            objSiteDetails.tbxFxCost2.Text = _CurrentAddress.Trim
                        End If
                        ' Categories 4 to 15 always end with source ID 999999999, whatever earlier
                        ' steps wrote.
                        If _CurrentSiteCat >= 4 And _CurrentSiteCat <= 15 Then 'Non LS and non FX radios
                            objSiteDetails.txtSourceID.Text = "999999999"
                        End If

                        ' The Trans, Prdt, NewSiteName and SiteName groups are copied untrimmed,
                        ' including any "0" defaults. These values overwrite whatever the route
                        ' parsing left in the NewSiteName boxes.
                        objSiteDetails.txtTrans1.Text = _CurrentTrans1
                        objSiteDetails.txtTrans2.Text = _CurrentTrans2
                        objSiteDetails.txtTrans3.Text = _CurrentTrans3
                        objSiteDetails.txtTrans4.Text = _CurrentTrans4
                        objSiteDetails.txtTrans5.Text = _CurrentTrans5
                        objSiteDetails.txtPrdt1.Text = _CurrentPrdt1
                        objSiteDetails.txtPrdt2.Text = _CurrentPrdt2
                        objSiteDetails.txtPrdt3.Text = _CurrentPrdt3
                        objSiteDetails.txtPrdt4.Text = _CurrentPrdt4
                        objSiteDetails.txtPrdt5.Text = _CurrentPrdt5
                        objSiteDetails.txtNewSiteName1.Text = _CurrentNewSiteName1
                        objSiteDetails.txtNewSiteName2.Text = _CurrentNewSiteName2
                        objSiteDetails.txtNewSiteName3.Text = _CurrentNewSiteName3
                        objSiteDetails.txtNewSiteName4.Text = _CurrentNewSiteName4
                        objSiteDetails.txtNewSiteName5.Text = _CurrentNewSiteName5
                        objSiteDetails.txtNewSiteName.Text = _checkSiteInTypes
                        objSiteDetails.txtSiteName1.Text = _CurrentSiteName1
                        objSiteDetails.txtSiteName2.Text = _CurrentSiteName2
                        objSiteDetails.txtSiteName3.Text = _CurrentSiteName3
                        objSiteDetails.txtSiteName4.Text = _CurrentSiteName4
                        objSiteDetails.txtSiteName5.Text = _CurrentSiteName5

                        ' Only the zip location ID is written back onto the form's Sites object.
                        ' Every other value goes into controls.
                        objSiteDetails.Sites.LSZipLocID = _CurrentZipLocID


                        'Rates
                        If objSiteDetails.radRates.Checked = True Then
                            ' Rate sites also get the full set of quantity, Trans, Prdt,
                            ' NewSiteName and SiteName values in the separate rate data boxes,
                            ' untrimmed.
                            objSiteDetails.txtRateDataQuantity1.Text = _CurrentQuantity1
                            objSiteDetails.txtRateDataQuantity2.Text = _CurrentQuantity2
                            objSiteDetails.txtRateDataQuantity3.Text = _CurrentQuantity3
                            objSiteDetails.txtRateDataQuantity4.Text = _CurrentQuantity4
                            objSiteDetails.txtRateDataQuantity5.Text = _CurrentQuantity5

                            objSiteDetails.txtRateDataTrans1.Text = _CurrentTrans1
                            objSiteDetails.txtRateDataTrans2.Text = _CurrentTrans2
                            objSiteDetails.txtRateDataTrans3.Text = _CurrentTrans3
                            objSiteDetails.txtRateDataTrans4.Text = _CurrentTrans4
                            objSiteDetails.txtRateDataTrans5.Text = _CurrentTrans5

                            objSiteDetails.txtRateDataPrdt1.Text = _CurrentPrdt1
                            objSiteDetails.txtRateDataPrdt2.Text = _CurrentPrdt2
                            objSiteDetails.txtRateDataPrdt3.Text = _CurrentPrdt3
                            objSiteDetails.txtRateDataPrdt4.Text = _CurrentPrdt4
                            objSiteDetails.txtRateDataPrdt5.Text = _CurrentPrdt5

                            objSiteDetails.txtRateDataNewSiteName1.Text = _CurrentNewSiteName1
                            objSiteDetails.txtRateDataNewSiteName2.Text = _CurrentNewSiteName2
                            objSiteDetails.txtRateDataNewSiteName3.Text = _CurrentNewSiteName3
                            objSiteDetails.txtRateDataNewSiteName4.Text = _CurrentNewSiteName4
                            objSiteDetails.txtRateDataNewSiteName5.Text = _CurrentNewSiteName5

                            objSiteDetails.txtRateDataSiteName1.Text = _CurrentSiteName1
                            objSiteDetails.txtRateDataSiteName2.Text = _CurrentSiteName2
                            objSiteDetails.txtRateDataSiteName3.Text = _CurrentSiteName3
                            objSiteDetails.txtRateDataSiteName4.Text = _CurrentSiteName4
                            objSiteDetails.txtRateDataSiteName5.Text = _CurrentSiteName5

                            ' For rate sites the link radio comes from the NewSiteName column
                            ' alone, using the same mode names as the route checks above. An
                            ' unmatched value sets no radio.
                            If _checkSiteInTypes.Trim = "Air" Then
                                objSiteDetails.radSCLinkAir.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "Sea" Then
                                objSiteDetails.radSCLinkPort.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "LCL" Then
                                objSiteDetails.radSCLinkPort.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "FCL" Then
                                objSiteDetails.radSCLinkPort.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "Rail" Then
                                objSiteDetails.radSCLinkRail.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "Road" Then
                                objSiteDetails.radSCLinkRoad.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "Rnd Trip" Then
                                objSiteDetails.RadSCLinkRndTrip.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "LTL/TL" Then
                                objSiteDetails.radSCLinkLTL.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "LTL/MI" Then
                                objSiteDetails.radSCLinkLTLMI.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "LTL/LB" Then
                                objSiteDetails.radSCLinkLTLLB.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "LTL/LD" Then
                                objSiteDetails.radSCLinkLTLLD.Checked = True
                            End If
                            If _checkSiteInTypes.Trim = "Intermodal" Or _checkSiteInTypes.Trim = "Transit" Then
                                objSiteDetails.radSCLinkIntermodal.Checked = True
                            End If

                            ' These copy the text of each txt box into its txtRateData
                            ' counterpart. The two remain separate text boxes.
                            objSiteDetails.txtRateDataA.Text = objSiteDetails.txtA.Text
                            objSiteDetails.txtRateDataB.Text = objSiteDetails.txtB.Text
                            objSiteDetails.txtRateDataC.Text = objSiteDetails.txtC.Text
                            objSiteDetails.txtRateDataD.Text = objSiteDetails.txtD.Text
                            objSiteDetails.txtRateDataE.Text = objSiteDetails.txtE.Text
                        End If

                    Catch ex As Exception
                        ' Any exception in the fill shows one generic message. Fields set before
                        ' the failure keep their values, and the form stays docked on the panel in
                        ' add mode.
                        MessageBox.Show("Copy failed.")
                    End Try
                End If
            End If
        End If

    End Sub

End Class
