' Estimates a candidate-site search radius from the bounding box of qualifying site rows, computes
' mileage-adjusted great-circle distances, and handles toggle buttons and check boxes that set
' form-wide flags. CandidateSites reads the SiteLocation table and filters rows by category,
' product quantities, coordinates, region and optional boundary. While scanning, it reads the
' defaults row, which sets varDistance and the mileage factor it returns. GreatCircleDistance
' later reads varDistance, so the tiered distance scaling depends on a prior CandidateSites call.
' Distance validates text coordinates and delegates to GreatCircleDistance. Most handlers mirror a
' control's state into a field or flip a button colour, and the inventory button rewrites the
' defaults row in the database.
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports Microsoft.Win32.Registry
Imports System.Drawing
Imports Microsoft.Win32
Imports System.Math
Imports System.Array

Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    'Public Property strfile As String ' duplicate: the full property is declared with the other form properties
    'Public Property Proximity As Boolean ' duplicate: the full property is declared with the other form properties
    'Public Property BoundaryOn As Boolean ' duplicate: the full property is declared with the other form properties

    Friend Function CandidateSites(ByRef strMaxLatitude As String, ByRef strMinLatitude As String, _
             ByRef strMaxLongitude As String, ByRef strMinLongitude As String, ByRef MileageFactor As Decimal) As Decimal
        'This function calculates the area of existing DC's 'For Logixs Free Version
        Dim objdataset As New Database1DataSet.SiteLocationDataTable
        ' Every SiteLocation row is loaded into memory. The adapter is disposed and its connection
        ' closed before the function returns.
        Dim objdataadapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        objdataadapter.Fill(objdataset)

        ' Sentinel extremes ensure the first qualifying site replaces both the max and the min for
        ' each axis.
        Dim MaxLatitude As Double = -9999999
        Dim MinLatitude As Double = 9999999
        Dim MaxLongitude As Double = -9999999
        Dim MinLongitude As Double = 9999999

        ' Blank or Nothing becomes "", so the Trim calls in the region test below do not run on
        ' Nothing.
        If String.IsNullOrEmpty(mCurrentDisplayRegion) Then mCurrentDisplayRegion = ""

        ' MileageFactor is ByRef, so the caller receives 1.23 unless a defaults row with two
        ' numeric digits overrides it further down.
        MileageFactor = 1.23 'Set a minimum mileage factor ( is at least 1.23)

        Dim SiteArea, CircleArea As Decimal, intSiteCount As Integer
        Dim varCurrentBoundaryTest As Integer

        ' Normalised for the same reason as the region, since the product filter trims and
        ' searches this text.
        If String.IsNullOrEmpty(txtDisplayProduct.Text) Then txtDisplayProduct.Text = ""

        For Each Row As Database1DataSet.SiteLocationRow In objdataset.Rows
            Dim vartest As Boolean
            ' With mModelOnlySelectedSites off, any category of 32 or more qualifies. With it on,
            ' only exactly 33 does. Rows failing this test fall to the Else branch, which looks
            ' for the defaults row. VB's non-short-circuit And/Or means ReadSiteCategory is called
            ' for both comparisons.
            If ((ReadSiteCategory(Row.SiteCategories, "SiteCategories") >= 32 And Not mModelOnlySelectedSites) Or _
               (ReadSiteCategory(Row.SiteCategories, "SiteCategories") = 33 And mModelOnlySelectedSites)) Then

                ' A blank product text accepts every row. Otherwise a row passes if any letter A
                ' to E in the text has a matching Quantity1 to Quantity5 that is neither "0" nor
                ' "". For example, text "AC" accepts a row with Quantity1 "5" even when Quantity3
                ' is "0".
                If txtDisplayProduct.Text.Trim = "" _
             Or ((Row.Quantity1 <> "0" And Row.Quantity1 <> "") And txtDisplayProduct.Text.Trim.Contains("A")) _
             Or ((Row.Quantity2 <> "0" And Row.Quantity2 <> "") And txtDisplayProduct.Text.Trim.Contains("B")) _
             Or ((Row.Quantity3 <> "0" And Row.Quantity3 <> "") And txtDisplayProduct.Text.Trim.Contains("C")) _
             Or ((Row.Quantity4 <> "0" And Row.Quantity4 <> "") And txtDisplayProduct.Text.Trim.Contains("D")) _
             Or ((Row.Quantity5 <> "0" And Row.Quantity5 <> "") And txtDisplayProduct.Text.Trim.Contains("E")) Then
                    'Continue
                Else
                    ' Rows with none of the requested products are skipped and do not count toward
                    ' intSiteCount.
                    Continue For
                End If

                ' Rows without coordinates are skipped before any numeric conversion is attempted.
                If String.IsNullOrEmpty(Row.Latitude) Then Continue For '7/8/2012
                If String.IsNullOrEmpty(Row.Longitude) Then Continue For '7/8/2012

                ' Values containing "lat" or "long", or long runs of zeros, are excluded from the
                ' bounding box.
                If Not Row.Latitude.ToLower.Contains("lat") _
                    And Not Row.Longitude.ToLower.Contains("long") _
                    And Not Row.Latitude.ToLower.Contains("000000") _
                    And Not Row.Longitude.ToLower.Contains("0000000") Then

                    ' The boundary test runs only when BoundaryOn, and 1 means inside. The region
                    ' test that follows accepts all rows when the display region is blank or "*".
                    ' It also accepts an exact match, and a row region containing "*" that starts
                    ' with the display region minus its trailing "*". A display region starting
                    ' with "*" matches any row region containing the remainder, so "*EAST" matches
                    ' "NORTHEAST".
                    If BoundaryOn Then varCurrentBoundaryTest = testBoundaryArea(1, Row.Latitude, Row.Longitude, mBoundaryLat, mBoundaryLong, mBoundaryRadius)
                    'If site is within range...then test if there is a region
                    'match found...if so then add SiteRecord to List (column(0)
                    If mCurrentDisplayRegion.Trim = "" Or mCurrentDisplayRegion.Trim = "*" _
                  Or (Row._Region.Contains("*") And Row._Region.Trim.StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*"))) _
                  Or Row._Region.Trim = mCurrentDisplayRegion.Trim _
                  Or (mCurrentDisplayRegion.Trim.StartsWith("*") And Row._Region.Trim.Contains(mCurrentDisplayRegion.Trim.TrimStart("*"))) Then
                        ' The stale boundary value from an earlier row is never used, because it
                        ' is read only when BoundaryOn, and it was then just assigned for this
                        ' row.
                        If Not BoundaryOn Or (BoundaryOn And varCurrentBoundaryTest = 1) Then
                            vartest = True
                        Else
                            vartest = False
                        End If
                    Else
                        vartest = False
                    End If
                    'Site added if area within range and region matches
                    If vartest = True Then 'There is no model for SingleSite...Additional Single Site criteria entered here
                        ' Only sites passing every filter are counted. This count later divides
                        ' the bounding-box area.
                        intSiteCount += 1
                        ' Comparisons use the parsed numbers, but the ByRef strings keep the
                        ' original text, which the area formula parses again. If no site
                        ' qualifies, the four strings keep whatever values the caller passed in.
                        If CDbl(Row.Latitude.Trim) > MaxLatitude Then
                            MaxLatitude = Row.Latitude.Trim
                            strMaxLatitude = Row.Latitude.Trim.ToString
                        End If

                        If CDbl(Row.Latitude.Trim) < MinLatitude Then
                            MinLatitude = Row.Latitude.Trim
                            strMinLatitude = Row.Latitude.Trim.ToString
                        End If

                        If CDbl(Row.Longitude.Trim) > MaxLongitude Then
                            MaxLongitude = Row.Longitude.Trim
                            strMaxLongitude = Row.Longitude.Trim.ToString
                        End If

                        If CDbl(Row.Longitude.Trim) < MinLongitude Then
                            MinLongitude = Row.Longitude.Trim
                            strMinLongitude = Row.Longitude.Trim.ToString
                        End If

                    End If
                End If
            Else
                ' The defaults row is category 1 with "DEFAULTS" in its name. Its State field is a
                ' packed settings string that must be at least 20 characters long.
                If ReadSiteCategory(Row.SiteCategories, "SiteCategories") = 1 And Row.NewSiteName.Contains("DEFAULTS") Then
                    If Row.State.Trim.Length >= 20 Then
                        ' A leading "3" or "4" switches on varDistance, which enables the tiered
                        ' factor in GreatCircleDistance.
                        If Row.State.Chars(0) = "3" Or Row.State.Chars(0) = "4" Then varDistance = True Else varDistance = False
                        If IsNumeric(Row.State.Chars(18)) And IsNumeric(Row.State.Chars(19)) Then
                            ' Characters at index 18 and 19 become the two decimal digits of the
                            ' factor. For example, "3" and "0" give "1.30", implicitly converted
                            ' to 1.3.
                            MileageFactor = "1." + Row.State.Chars(18) + Row.State.Chars(19) 'get mileage factor from database 
                        Else
                            MileageFactor = "1.23"
                        End If
                    Else
                        MileageFactor = "1.23"
                    End If
                End If
            End If
        Next

        ' Each degree span is converted to 60 minutes, then scaled by the mileage factor and 1.15.
        ' For example, a 2° latitude span and a 3° longitude span with factor 1.23 give 169.74 ×
        ' 254.61 ≈ 43217.5.
        SiteArea = ((Abs((CDec(strMaxLatitude.Trim) - CDec(strMinLatitude.Trim))) * 60 * MileageFactor) * 1.15) _
                    * ((Abs((CDec(strMaxLongitude.Trim) - CDec(strMinLongitude.Trim))) * 60 * MileageFactor) * 1.15)
        ' Guards the division below when no site qualified.
        If intSiteCount = 0 Then intSiteCount = 1
        'Circle Area: Divide available area by number of sites in region
        'Calculate Radius if ar(ea=Number of SItes * pi * r)=(circle area here formula=Number of 'Sites)/Pi
        If mNumberSites > 1000 And mNumberSites < 1999 Then
            ' Values from 1001 to 1998 carry the site count plus 1000. For example, SiteArea
            ' 43217.5 with mNumberSites 1010 uses n = 10: 43217.5/10/π/10 ≈ 137.57, its square
            ' root is ≈ 11.73, and dividing by π gives ≈ 3.73, rounded to 4.
            CandidateSites = CInt(Sqrt(((SiteArea / (mNumberSites - 1000)) / PI) / (mNumberSites - 1000)) / PI)
            ' This is the side of the square area each counted site would get. With 25 sites,
            ' √(43217.5/25) ≈ 41.6, which rounds to 42. It caps the result below.
            CircleArea = CInt(Sqrt(SiteArea / (intSiteCount)))
        ElseIf mNumberSites = 1999 Or mNumberSites = 0 Then
            ' A setting of 1999 or 0 bypasses the calculation and returns 99.
            CandidateSites = 99
            CircleArea = 99
        Else
            ' The same formula as above, applied to mNumberSites taken directly as the count.
            CandidateSites = CInt(Sqrt(((SiteArea / (mNumberSites)) / PI) / mNumberSites) / PI)
            CircleArea = CInt(Sqrt(SiteArea / (intSiteCount)))
        End If

        ' The returned radius is the smaller of the two estimates, so the example above returns 4.
        ' CInt makes it a whole number even though the return type is Decimal.
        If CircleArea < CandidateSites Then CandidateSites = CircleArea

        If Not objdataadapter Is Nothing Then
            objdataadapter.Dispose()
            objdataadapter.Connection.Close()
            objdataadapter = Nothing
            objdataset = Nothing
        End If
        Return CandidateSites

    End Function

    ''' <summary>
    ''' Mirrors the check box into mUpdateRouteDataOn. The next three handlers do the same for their
    ''' own flags.
    ''' </summary>
    Private Sub cbxUpdateRouteData_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxUpdateRouteData.CheckedChanged
        If cbxUpdateRouteData.Checked Then
            mUpdateRouteDataOn = True
        Else
            mUpdateRouteDataOn = False
        End If

    End Sub
    Private Sub cbxOptimizeDepots_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxOptimizeDepots.CheckedChanged
        If cbxOptimizeDepots.Checked Then
            mOptimizeDepotAssignmentsOn = True
        Else
            mOptimizeDepotAssignmentsOn = False
        End If
    End Sub

    Private Sub cbxMixPickupsandDeliveries_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxMixPickupsandDeliveries.CheckedChanged
        If cbxMixPickupsandDeliveries.Checked Then
            mMixPickupsandDeliveriesOn = True
        Else
            mMixPickupsandDeliveriesOn = False
        End If
    End Sub
    Private Sub InsertStopsOnExistingRtes_CheckChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxInsertStopsOnExistingRtes.CheckedChanged
        If cbxInsertStopsOnExistingRtes.Checked Then
            mInsertStopsOnExistingRtesOnly = True
        Else
            mInsertStopsOnExistingRtesOnly = False
        End If
    End Sub
    ''' <summary>
    ''' Runs insertion routing as solution ID 7. mInsertRoutingOn is raised only around the first
    ''' fleet simulation click, which PerformClick runs synchronously.
    ''' </summary>
    Private Sub tsbInsertRouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbInsertRouter.Click, RouteInsertionToolStripMenuItem.Click

        Dim varTest As Boolean = False
        grpSolution.Visible = False
        If pnlLogixDesign.Visible Then
            grpDistModel.Visible = False
        Else
            grpDistModel.Visible = True
        End If
        ManifestReportToolStripMenuItem.Checked = True
        SimulationSummaryToolStripMenuItem.Checked = False
        OptimizationSummaryToolStripMenuItem.Checked = False
        SimulationDetailToolStripMenuItem.Checked = False
        OptimizationDetailToolStripMenuItem.Checked = False

        mInsertRoutingOn = True

        GeneralFunctions.mCurrentSolutionID = 7
        ' Remembers the user's insert-only setting so it can be restored after cross-dock forces
        ' it on.
        If cbxInsertStopsOnExistingRtes.Checked = False Then
            varTest = False
        Else
            varTest = True
        End If

        ' With cross-dock checked, the simulation is forced to insert stops on existing routes
        ' only.
        If cbxCrossDock.Checked Then cbxInsertStopsOnExistingRtes.Checked = True
        TSBFleetSimulation.PerformClick()
        ' Restores the check box only if the user had it off. If the user had it on, it stays on.
        If varTest = False Then cbxInsertStopsOnExistingRtes.Checked = False
        mInsertRoutingOn = False
        ' Cross-dock runs a second simulation, this time with mInsertRoutingOn already cleared.
        If cbxCrossDock.Checked Then TSBFleetSimulation.PerformClick()

        ' Repositions the results group: mode 1 with the adjusted Y while the design panel is
        ' shown, otherwise mode 2 at Y 97.
        If pnlLogixDesign.Visible Then
            locgrpdistmodel_location(1, adjDistributionModelResults_Y)
            grpDistModel.Visible = False
        Else
            locgrpdistmodel_location(2, 97)
            grpDistModel.Visible = True
        End If
    End Sub
    Private Sub radUSFormat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radUSFormat.CheckedChanged
        If radUSFormat.Checked Then
            USDateFormat = True
        Else
            USDateFormat = False
        End If
    End Sub
    ''' <summary>
    ''' After updating mRouteDisplayON, clicking TSBShow redraws the display with the new setting.
    ''' </summary>
    Private Sub cbxRouteDisplay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxRefreshRoutes.CheckedChanged
        If cbxRefreshRoutes.Checked Then
            mRouteDisplayON = True
        Else : mRouteDisplayON = False
        End If
        TSBShow.PerformClick()
    End Sub
    ''' <summary>
    ''' Has no Handles clause and an empty body.
    ''' </summary>
    Private Sub cbxPlotPoint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub cbxIgnoreTmViolations_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxIgnoreTmViolations.CheckedChanged
        If cbxIgnoreTmViolations.Checked = True Then
            mIgnoreTmViolationsON = True
        Else
            mIgnoreTmViolationsON = False
        End If
    End Sub
    ''' <summary>
    ''' Builds and docks a new what-if panel only if one is not already in pnlMain. The site list,
    ''' site details and web browser panels are first removed and disposed, so only one content
    ''' panel fills pnlMain.
    ''' </summary>
    Private Sub btnGeocodingFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGeocodingSearch.Click

        If Not pnlMain.Controls.Contains(objWhatifAnalysis) Then
            objWhatifAnalysis = New WhatifAnalysis
            objWhatifAnalysis.strFile = GeneralFunctions.mZipLocDB
            objWhatifAnalysis.setInstallFolder = strInstallFolder
            pnlDisplayParameters.Visible = False
            pnlModeler.Visible = False
            'Close Site List Form if it is open
            If pnlMain.Controls.Contains(objSiteList) Then
                pnlMain.Controls.Remove(objSiteList)
                objSiteList.Dispose()
                objSiteList = Nothing
            End If
            'Close Site Details Form if it is open
            If pnlMain.Controls.Contains(objSiteDetails) Then
                pnlMain.Controls.Remove(objSiteDetails)
                objSiteDetails.Dispose()
                objSiteDetails = Nothing
            End If
            'Close WebBrowser Form if it is open
            If Not objLSWebBrowser Is Nothing Then
                pnlMain.Controls.Remove(objLSWebBrowser)
                objLSWebBrowser.Dispose()
                objLSWebBrowser = Nothing
            End If
            If Not objWhatifAnalysis Is Nothing Then
                objWhatifAnalysis.AddMode = True
                pnlMain.Controls.Add(objWhatifAnalysis)
                ' Opens the analysis on its second tab, index 1.
                objWhatifAnalysis.MiscellaneousAnalyses.SelectTab(1)
                objWhatifAnalysis.Dock = System.Windows.Forms.DockStyle.Fill
            End If
        End If

    End Sub
    ''' <summary>
    ''' Starts the given file with a hidden window and no error dialog when it cannot be opened. The
    ''' parameter shadows the form's strfile property.
    ''' </summary>
    Private Sub RunMaps(ByVal strfile As String)
        Dim p As New System.Diagnostics.ProcessStartInfo
        p.WindowStyle = ProcessWindowStyle.Hidden
        p.ErrorDialog = False
        p.FileName = strfile
        p.Arguments = ""
        Process.Start(p)
    End Sub
    Private Sub btnActivate5DigitDataBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate5DigitDataBase.Click
        Import5DigitZipCodeData_Click()
    End Sub
    ''' <summary>
    ''' Returns 99999 as a "no distance" value if any of the four coordinate strings is non-numeric.
    ''' X is longitude and Y is latitude.
    ''' </summary>
    Friend Function Distance(ByVal stepx As Decimal, ByVal stepY As Decimal, _
                              ByVal strOptLatitude As String, ByVal strOptLongitude As String, _
                               ByVal strRowLatitude As String, ByVal strRowLongitude As String) As Single
        'Distance function calculates the distance between a Candidate site and an existing DC
        Dim GPSY, RowGPSY, GPSX, RowGPSX As Decimal

        'test to o if dc lat/long values are numeric
        If IsNumeric(strRowLongitude) Then RowGPSX = CDec(strRowLongitude) Else Distance = 99999 : Exit Function
        If IsNumeric(strRowLatitude) Then RowGPSY = CDec(strRowLatitude) Else Distance = 99999 : Exit Function
        If IsNumeric(strOptLongitude) Then GPSX = CDec(strOptLongitude) Else Distance = 99999 : Exit Function
        If IsNumeric(strOptLatitude) Then GPSY = CDec(strOptLatitude) Else Distance = 99999 : Exit Function

        ' Argument order is longitude then latitude for the candidate site, then the same pair for
        ' the row site.
        Distance = GreatCircleDistance(GPSX, GPSY, RowGPSX, RowGPSY)
        Exit Function

    End Function
    ''' <summary>
    ''' Uses the spherical law of cosines for the central angle, converted to degrees, times 60
    ''' minutes, times 1.1515 to give miles. The result is then multiplied by the road factor d2.
    ''' </summary>
    Private Function GreatCircleDistance(ByVal dOptX As Decimal, ByVal dOptY As Decimal, _
                                      ByVal dROWX As Decimal, ByVal dROWY As Decimal) As Single

        Dim d2 As Decimal

        ' The default factor is 1.97 when the unit label is "Km", otherwise 1.23. A non-empty
        ' mMileagefactor overrides both.
        If lblMiKm.Text = "Km" Then d2 = 1.97 Else d2 = 1.23
        If mMileagefactor <> "" Then d2 = CDec(mMileagefactor)
        Dim dDistance As Decimal
        dDistance = Sin(dOptY * PI / 180) * Sin(dROWY * PI / 180) _
                + Cos(dOptY * PI / 180) * Cos(dROWY * PI / 180) * Cos(Abs(dOptX * PI / 180 - dROWX * PI / 180))
        dDistance = Acos(dDistance)
        dDistance = dDistance / PI * 180
        dDistance = dDistance * 60 * 1.1515

        ' When the defaults row set varDistance and d2 is at least 1.07, the factor drops by 0.01
        ' per distance band, down to 0.07 beyond 500. For example, d2 = 1.23 and 30 raw miles
        ' falls in the ≤50 band, giving 30 × 1.20 = 36.
        If d2 >= 1.07 And varDistance Then ' 4/19/2010
            If dDistance <= 5 Then
                dDistance = dDistance * (d2 - 0.0)
            ElseIf dDistance <= 10 Then
                dDistance = dDistance * (d2 - 0.01)
            ElseIf dDistance <= 25 Then
                dDistance = dDistance * (d2 - 0.02)
            ElseIf dDistance <= 50 Then
                dDistance = dDistance * (d2 - 0.03)
            ElseIf dDistance <= 100 Then
                dDistance = dDistance * (d2 - 0.04)
            ElseIf dDistance <= 250 Then
                dDistance = dDistance * (d2 - 0.05)
            ElseIf dDistance <= 500 Then
                dDistance = dDistance * (d2 - 0.06)
            Else : dDistance = dDistance * (d2 - 0.07)
            End If
        Else
            ' Without tiering, every distance uses the full factor.
            dDistance = dDistance * d2
        End If

        GreatCircleDistance = dDistance
        Exit Function
    End Function
    ''' <summary>
    ''' The button toggles the hidden check box, and its colour shows the new state.
    ''' </summary>
    Private Sub btnDCCapacityLimits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDCCapacityLimits.Click
        If cbxCapLimits.Checked Then
            cbxCapLimits.Checked = False
            btnDCCapacityLimits.BackColor = Color.WhiteSmoke
        Else
            cbxCapLimits.Checked = True
            btnDCCapacityLimits.BackColor = Background_Color_Lime_or_Cyan
        End If
    End Sub
    ''' <summary>
    ''' The colour is set from the flag as it stands after OptimizeOutboundANDInboundSimultaneously
    ''' has run.
    ''' </summary>
    Private Sub btnSimultaneousInbOutb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSimultaneousInbOutb.Click
        OptimizeOutboundANDInboundSimultaneously()
        If Not OptimizeOutboundANDInboundSimultaneouslyON Then
            btnSimultaneousInbOutb.BackColor = Color.WhiteSmoke
        Else
            btnSimultaneousInbOutb.BackColor = Background_Color_Lime_or_Cyan
        End If
    End Sub
    ''' <summary>
    ''' Both branches leave cbxBoundary checked. They differ only in the flag, colours, label and
    ''' status message.
    ''' </summary>
    Private Sub btnDropShip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDropShip.Click
        If DirectshipOn Then
            DirectshipOn = False
            btnDropShip.BackColor = Color.WhiteSmoke
            tsCurrentSolutionText("Msg", "                                                  Msg  Drop Ship in OFF.")
            lblBoundary.Text = ""
            lblBoundary.Visible = False
            cbxBoundary.Checked = True
            cbxBoundary.BackColor = Color.Silver

        Else
            DirectshipOn = True
            btnDropShip.BackColor = Background_Color_Lime_or_Cyan
            tsCurrentSolutionText("Msg", "                                                  Msg  Drop Ship in ON  ...  Set Number of Sites equal to number of DC sites PLUS number of 'Selected' Drop Ship suppliers.")
            lblBoundary.Visible = True
            lblBoundary.Text = "DropShip"
            cbxBoundary.Checked = True
            cbxBoundary.BackColor = Background_Color_Green_or_Cyan

        End If
    End Sub
    ''' <summary>
    ''' A hidden tool strip button is briefly made visible so PerformClick runs its handler, then
    ''' hidden again.
    ''' </summary>
    Private Sub btnProximityAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProximityAnalysis.Click
        If TSBProximity.Visible Then
            TSBProximity.PerformClick()
        Else
            TSBProximity.Visible = True
            TSBProximity.PerformClick()
            TSBProximity.Visible = False
        End If

        ' ProximityOn is read after the click, so the colour reflects the state that handler
        ' produced.
        If ProximityOn Then
            btnProximityAnalysis.BackColor = Background_Color_Lime_or_Cyan
            lblProximity.Text = "Proximity"
        Else
            btnProximityAnalysis.BackColor = Color.WhiteSmoke
        End If
    End Sub
    ''' <summary>
    ''' Uses the same show-click-hide approach as the proximity button, then colours the button from
    ''' GreenfieldOn.
    ''' </summary>
    Private Sub btnGreenfieldAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGreenfieldAnalysis.Click
        If TSBGreenfield.Visible Then
            TSBGreenfield.PerformClick()
        Else
            TSBGreenfield.Visible = True
            TSBGreenfield.PerformClick()
            TSBGreenfield.Visible = False
        End If
        If GreenfieldOn Then
            btnGreenfieldAnalysis.BackColor = Background_Color_Lime_or_Cyan
        Else
            btnGreenfieldAnalysis.BackColor = Color.WhiteSmoke
        End If
    End Sub
    ''' <summary>
    ''' Both buttons toggle the same flag, and each gets its own colour for the new state.
    ''' </summary>
    Private Sub btnCrossDockAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectedSitesAreStartingPoints.Click, btnSelected.Click
        If mUseSelectedSitesAsCandidateDCs Then
            mUseSelectedSitesAsCandidateDCs = False
            btnSelectedSitesAreStartingPoints.BackColor = Color.WhiteSmoke
            btnSelected.BackColor = Color.PaleGreen
            tsCurrentSolutionText("Msg", "                                                  Msg  Include 'Selected' DCs in the Final Solution.")

        Else
            mUseSelectedSitesAsCandidateDCs = True
            btnSelectedSitesAreStartingPoints.BackColor = Background_Color_Lime_or_Cyan
            btnSelected.BackColor = Color.Yellow
            tsCurrentSolutionText("Msg", "                                                  Msg  Include 'Selected' DCs as Starting Points Only.")
        End If
    End Sub
    ''' <summary>
    ''' The button's current colour is the on/off state. A lime or cyan button turns off, any other
    ''' colour turns on, and cbxInventory ends up checked either way.
    ''' </summary>
    Private Sub btnInventoryOptimization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptInventory.Click
        Dim objDataSet As New Database1DataSet.SiteLocationDataTable
        Dim objDataAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        objDataAdapter.Fill(objDataSet)

        If btnOptInventory.BackColor = Background_Color_Lime_or_Cyan Then 'Change Backcolor to Green if Lime 
            btnOptInventory.BackColor = Color.WhiteSmoke
            cbxInventory.Checked = True
            cbxInventory.BackColor = Color.Yellow
            lblInventory.Visible = True
            lblInventory.Text = "Invtry$"
        Else                                            'Change Backcolor to Lime if Green or Cyan
            btnOptInventory.BackColor = Background_Color_Lime_or_Cyan
            cbxInventory.Checked = True
            cbxInventory.BackColor = Background_Color_Green_or_Cyan
            lblInventory.Visible = True
            lblInventory.Text = "Invtry$"
        End If

        For Each Row As Database1DataSet.SiteLocationRow In objDataSet.Rows
            ' Only the first defaults row is changed, and the loop exits after saving it.
            If ReadSiteCategory(Row.SiteCategories, "SiteCategories") = 1 And Row.NewSiteName.Contains("DEFAULTS") _
                Then
                ' This tests the colour just assigned above, so lime or cyan means optimisation
                ' was just switched on.
                If btnOptInventory.BackColor = Background_Color_Lime_or_Cyan Then 'Change Backcolor or Green if Lime 
                    ' The first character of ZipCode encodes the setting: "1" for on, "3" for off.
                    ' A ZipCode of one character or fewer is replaced by a full default string.
                    If Row.ZipCode.Length > 1 Then Row.ZipCode = "1" & Row.ZipCode.Substring(1) Else Row.ZipCode = "122200000"
                    ' Beeps only when display option index 6 is checked.
                    If cbxDisplayOptions.GetItemChecked(6) Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    tsCurrentSolutionText("Msg", "                                                  Msg:  INVENTORY OPTIMIZATION TURNED ON .... Check Inventory Optimization Parameters in the Default Record.")
                Else                                            'Change Backcolor to Lime if Green or Cyan
                    If Row.ZipCode.Length > 1 Then Row.ZipCode = "3" & Row.ZipCode.Substring(1) Else Row.ZipCode = "322200000"
                    If cbxDisplayOptions.GetItemChecked(6) Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                    tsCurrentSolutionText("Msg", "                                                  Msg:  INVENTORY OPTIMIZATION TURNED OFF.")
                End If
                ' Writes the changed ZipCode back to the database.
                objDataAdapter.Update(objDataSet)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Toggles the check box, then shows an ON or OFF message that matches its new state.
    ''' </summary>
    Private Sub btnConsolidateSplitLoads_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsolidateSplitLoads.Click
        If cbxSplitORConsolidateLoads.Checked Then
            cbxSplitORConsolidateLoads.Checked = False
            btnConsolidateSplitLoads.BackColor = Color.WhiteSmoke
        Else
            cbxSplitORConsolidateLoads.Checked = True
            btnConsolidateSplitLoads.BackColor = Background_Color_Lime_or_Cyan
        End If

        If Not cbxSplitORConsolidateLoads.Checked Then
            tsCurrentSolutionText("Msg", "                                                  OFF: Consolidate/Split Loads using Transport Optimization OR SKU-Level Supplier selection using Network Optimization.")
            Exit Sub
        End If

        tsCurrentSolutionText("Msg", "                                                  ON: Consolidate/Split Loads to maximize vehicle utilization in Transport Optimization OR optimize Supplier selection for multiple SKUs in Network Optimization.")

    End Sub
End Class
