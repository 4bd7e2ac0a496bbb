' Scans every SiteLocation row, counts the sites that pass category, region, bounded-area and
' product-quantity tests, and records the results in class fields (counters, flags, first and last
' row numbers), with notes in lbxDiagnostics. ComputerLanguage picks the symbol set used for
' display, choosing ASCII or Chr-coded characters. The two text buttons change the padding string
' mSpace, and the refresh image clears and rebuilds lstSites; each reload goes through
' LoadListbox. Reloads from the text buttons happen only while mCurrentSolutionID is 0, and the
' refresh sets it to 0 before reloading.
Option Explicit On
Imports System.Drawing.Image



Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Sets its results in shared fields instead of returning them, so callers read
    ''' intNumberUserSelectedSites, intNumberUserSelectedDCs, the first and last row numbers and the
    ''' category flags after it runs.
    ''' </summary>
    Friend Sub SelectedSites()
        Dim SiteLocTA As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSiteLoc As New Database1DataSet.SiteLocationDataTable
        SiteLocTA.Fill(dtSiteLoc)

        Dim SiteCategories As Integer

        Dim DisplayCritLine As Boolean = False

        'determine if qty filter is turned on for this product group
        Dim prod1Filter As Boolean
        Dim prod2Filter As Boolean
        Dim prod3Filter As Boolean
        Dim prod4Filter As Boolean
        Dim prod5Filter As Boolean

        ' Each letter in mProductID switches on one quantity column; for example "AC" turns on the
        ' Quantity1 and Quantity3 checks and leaves the other three off.
        If mProductID.Contains("A") Then prod1Filter = True Else prod1Filter = False
        If mProductID.Contains("B") Then prod2Filter = True Else prod2Filter = False
        If mProductID.Contains("C") Then prod3Filter = True Else prod3Filter = False
        If mProductID.Contains("D") Then prod4Filter = True Else prod4Filter = False
        If mProductID.Contains("E") Then prod5Filter = True Else prod5Filter = False

        If mProductGrp.Contains("1") Then 'Group1
        End If

        If mProductGrp.Contains("2") Then 'Group2
        End If

        If mProductGrp.Contains("3") Then 'Group3
        End If

        If mProductGrp.Contains("4") Then 'Group4
        End If

        If mProductGrp.Contains("5") Then 'Group5
        End If

        ' All counters and flags are cleared first, because the loop only ever sets them to True
        ' or increments them.
        intNumberUserSelectedSites = 0
        intNumberUserSelectedDCs = 0
        SourcesSelected = False
        WhsesSelected = False
        WhsesON = False
        XDocksSelected = False
        XDocksON = False
        LinksSelected = False

        ' Row numbers in sRow start at 1, so 0 here means no site has been recorded yet.
        firstUserSelectedSite = 0
        Dim sRow As Integer = 0
        Dim BoundAreaValue As Integer
        For Each site As Database1DataSet.SiteLocationRow In dtSiteLoc.Rows
            sRow = sRow + 1
            SiteCategories = ReadSiteCategory(site.SiteCategories, "SiteCategories")

            ' XDocksSelected is set further down the same loop, so a category-4 site is accepted
            ' only if no earlier row had category 5; row order matters.
            If (SiteCategories = 17) Or ((SiteCategories = 3) And ShipDirect = True) Or _
                   ((SiteCategories = 32) And mGreenfield = True) Or _
                   (mHubandSpokeClicked = True And ((SiteCategories = 4 And XDocksSelected = False) Or SiteCategories = 5)) Then

                ' With "/" the left side is the exact value, while CInt rounds the half to even;
                ' for 17, CInt(8.5)*2 = 16 differs from 17, so it counts as odd, but for 4,
                ' CInt(2)*2 = 4 matches, so it does not.
                If SiteCategories / 2 * 2 <> CInt(SiteCategories / 2) * 2 Then 'siteCategories is an odd number

                    BoundAreaValue = 0 ' when not radBoundedAreaOn this code value does not matter

                    If radBoundedAreaOn = True Then
                        ' testBoundaryArea must return 1 for the site to pass the bounded-area
                        ' part of the next test; any other value rejects it.
                        BoundAreaValue = testBoundaryArea(1, site.Latitude, site.Longitude, BoundedAreaLat, BoundedAreaLong, BoundedAreaRadius)
                    End If

                    ' A region passes when it matches mRegionID exactly or by wildcard, or when
                    ' either side is blank, "*" or "all". For example, mRegionID "NE*" accepts
                    ' site region "NE-2", because "NE-2" starts with "NE".
                    If (((mRegionID.Contains("*")) And site._Region.Trim.TrimEnd(CChar("*")).StartsWith(mRegionID.Trim.TrimEnd(CChar("*")))) Or _
                             (site._Region.Trim = mRegionID.Trim) Or _
                             (mRegionID.Trim.StartsWith("*") And site._Region.Trim.Contains(mRegionID.Trim.TrimStart(CChar("*")))) Or _
                             ((site._Region.Contains("*")) And (Not (mRegionID.Trim = "")) And (mRegionID.TrimEnd(CChar("*")).StartsWith(site._Region.TrimEnd(CChar("*"))))) Or _
                             (mRegionID.Trim = "*") Or (mRegionID.Trim = "") Or (site._Region.Trim = "") Or (site._Region.Trim = "*") Or (site._Region.Trim.ToLower = "all")) _
                             And (radBoundedAreaNone Or (Not radBoundedAreaNone And Not radBoundedAreaOn) Or (radBoundedAreaOn And BoundAreaValue = 1)) Then

                        ' OrElse and AndAlso short-circuit, so a Quantity field is converted only
                        ' when mProductID is not blank and its product filter is on. Such a field
                        ' must hold a numeric string, or CDec throws.
                        If mProductID.Trim = "" OrElse _
                                  (prod1Filter AndAlso CDec(site.Quantity1.Trim) > 0) OrElse _
                                  (prod2Filter AndAlso CDec(site.Quantity2.Trim) > 0) OrElse _
                                  (prod3Filter AndAlso CDec(site.Quantity3.Trim) > 0) OrElse _
                                  (prod4Filter AndAlso CDec(site.Quantity4.Trim) > 0) OrElse _
                                  (prod5Filter AndAlso CDec(site.Quantity5.Trim) > 0) Then

                            'Determine the number of sites that are selected/On to produce at least one of the product groups
                            intNumberUserSelectedSites = intNumberUserSelectedSites + 1

                        Else 'does not meet product filter
                            lbxDiagnostics.Items.Add("DC Site ... " & site.SiteName.Trim & " is 'Selected' but cannot supply one of the selected product categories.")
                            DisplayCritLine = True
                        End If

                        ' Repeats the category test without the Greenfield case, so a category-32
                        ' site is never counted as a DC.
                        If (SiteCategories = 17 Or (SiteCategories = 3 And ShipDirect = True) Or _
                            ((SiteCategories = 4 And XDocksSelected = False) Or SiteCategories = 5) And mHubandSpokeClicked = True) Then

                            If mProductID.Trim = "" OrElse _
                                   (prod1Filter AndAlso CDec(site.Quantity1.Trim) > 0) OrElse _
                                   (prod2Filter AndAlso CDec(site.Quantity2.Trim) > 0) OrElse _
                                   (prod3Filter AndAlso CDec(site.Quantity3.Trim) > 0) OrElse _
                                   (prod4Filter AndAlso CDec(site.Quantity4.Trim) > 0) OrElse _
                                   (prod5Filter AndAlso CDec(site.Quantity5.Trim) > 0) Then

                                intNumberUserSelectedDCs = intNumberUserSelectedDCs + 1

                                If UseSelectedSitesAsCandidateDCsOn = True Then
                                    lbxDiagnostics.Items.Add("Candidate Site: " & site.SiteName & vbCrLf)
                                    DisplayCritLine = True
                                Else 'Normal Case
                                    ' Only the first qualifying row sets this;
                                    ' lastUserSelectedSite is overwritten by every later one,
                                    ' giving the range of selected rows.
                                    If firstUserSelectedSite = 0 Then
                                        firstUserSelectedSite = sRow
                                    End If
                                    If SiteCategories = 3 Then
                                        SourcesSelected = True
                                    End If

                                    lastUserSelectedSite = sRow
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' These flags come from every row's category, whether or not the site passed the
            ' filters above.
            If ReadSiteCategory(site.SiteCategories, "SiteCategories") = 3 Then
                SourcesSelected = True
            End If

            If ReadSiteCategory(site.SiteCategories, "SiteCategories") = 4 Or ReadSiteCategory(site.SiteCategories, "SiteCategories") = 5 Then
                XDocksON = True
            End If

            If ReadSiteCategory(site.SiteCategories, "SiteCategories") = 5 Then
                XDocksSelected = True
            End If

            If ReadSiteCategory(site.SiteCategories, "SiteCategories") = 14 Or ReadSiteCategory(site.SiteCategories, "SiteCategories") = 15 Then
                WhsesON = True
            End If

            If ReadSiteCategory(site.SiteCategories, "SiteCategories") = 15 Then
                WhsesSelected = True
            End If

            If ReadSiteCategory(site.SiteCategories, "SiteCategories") = 9 Or ReadSiteCategory(site.SiteCategories, "SiteCategories") = 11 Then
                LinksSelected = True
            End If
        Next

        ' lastUserSelectedSite is not cleared at the start, but it is only reported here when at
        ' least one DC was counted, which sets it during this run.
        If intNumberUserSelectedDCs > 0 Then
            If UseSelectedSitesAsCandidateDCsOn = True Then
                lbxDiagnostics.Items.Add("Candidate DCs ON ... Number of user selected sites is " & intNumberUserSelectedSites.ToString & vbCrLf)
                DisplayCritLine = True
                ' In candidate mode the DC count is reported as sites and then cleared, so later
                ' readers see no user-selected DCs.
                intNumberUserSelectedDCs = 0
            Else
                lbxDiagnostics.Items.Add("User Selected DCs ON ... Number of user selected sites is " & intNumberUserSelectedSites.ToString & "   last one is " & lastUserSelectedSite.ToString & vbCrLf)
                DisplayCritLine = True
            End If
        End If

        ' The trailing blank line is added only when some diagnostic was written above.
        If DisplayCritLine Then lbxDiagnostics.Items.Add(vbCrLf)

        ' The adapter and table were created locally, so they are released here after the loop has
        ' finished with them.
        If SiteLocTA IsNot Nothing Then
            SiteLocTA.Dispose()
            SiteLocTA.Connection.Close()
            SiteLocTA = Nothing
            dtSiteLoc = Nothing
        End If
    End Sub


    ''' <summary>
    ''' Sets the display symbols. If neither condition holds, nothing is changed and the current
    ''' symbols stay.
    ''' </summary>
    Private Sub ComputerLanguage()
        If Chr(133) = vbNullChar Then 'Chr(133) does not exist in the German database, so this code cannot be changed

            strUtilization1 = "#"
            strUtilization2 = "_"
            chrDC = "@"
            chrSuppliers = "s"   'Category Site '
            chrClickHere = "_:_"
            chrSeparator = vbTab
            mapSeparator = ","
            chrDots = "_"
            chrX = "#"
            chrPort = "+"
            chrWhses_CrossDocks = "+"
            ppad = "            " '12 spaces to pad header line
            chrHeader = " "


        ElseIf chrDots = " " Then

            ' This branch runs only while chrDots is a single space, and it changes chrDots, so a
            ' later call does not run it again.
            strUtilization1 = Chr(164)
            strUtilization2 = Chr(133)
            chrDC = Chr(169)
            chrSuppliers = Chr(154)   'Category Site '
            chrClickHere = Chr(133) + ":" + Chr(133)
            chrSeparator = vbTab
            mapSeparator = ","
            chrDots = Chr(133)
            chrX = Chr(127)
            chrPort = Chr(134)
            chrWhses_CrossDocks = Chr(134)

            chrHeader = Chr(168)

            'pad the numbers so they line up'
            ppad = Chr(168) + Chr(168) + Chr(168) + Chr(168) + Chr(168) + Chr(168) + Chr(168) + Chr(168) + Chr(168) + _
                Chr(168) + Chr(168) + Chr(168) + Chr(168) + Chr(168)

        End If
    End Sub


    ''' <summary>
    ''' Removes one character of padding per click: length 3 becomes 2, then 1, then empty, and an
    ''' empty mSpace stays empty.
    ''' </summary>
    Private Sub btnTextLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextLeft.Click
        If Len(mSpace) > 1 Then
            mSpace = mSpace.Remove(1, 1)
        ElseIf Len(mSpace) = 1 Then
            mSpace = ""
        End If

        ' The label shows the new padding even when the list is not reloaded.
        frmMainForm.lblLorRPad.Text = mSpace
        If mCurrentSolutionID = 0 Then
            LoadListbox("", 0)

        End If

    End Sub

    ''' <summary>
    ''' Adds one space per click up to three characters: empty becomes " ", lengths 1 and 2 grow by
    ''' one, and length 3 is left unchanged.
    ''' </summary>
    Private Sub btnTextRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextRight.Click
        If Len(mSpace) >= 1 And Len(mSpace) < 3 Then
            mSpace = mSpace.Insert(1, " ")
        ElseIf Len(mSpace) = 0 Then
            mSpace = " "
        End If

        frmMainForm.lblLorRPad.Text = mSpace
        If mCurrentSolutionID = 0 Then
            LoadListbox("", 0)
        End If

    End Sub


    ''' <summary>
    ''' Rebuilds the site list and tries to keep the view near the item that was at the top.
    ''' </summary>
    Private Sub pbRefresh_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbRefresh.Click

        Dim SiteDisplayname As String
        Dim TopIndex As Integer


        Try
            ' Reading the top item throws when TopIndex has no item. The fallback then takes the
            ' item at index 1, or the only item, or no name when the list is empty.
            SiteDisplayname = CType(lstSites.Items(lstSites.TopIndex), Sites).DisplayName
        Catch x As Exception
            ' Math.Min picks index 1 when there are two or more items, and index 0 when there is
            ' just one.
            If lstSites.Items.Count > 0 Then
                SiteDisplayname = CType(lstSites.Items(Math.Min(1, lstSites.Items.Count - 1)), Sites).DisplayName
            Else
                SiteDisplayname = ""
            End If
        End Try

        AnalyticsType = 3

        ' TopIndex is read before Clear, while the items it points into still exist.
        TopIndex = lstSites.TopIndex
        lstSites.Items.Clear()

        intOptSites = 0
        ' Setting mCurrentSolutionID to 0 puts the control in the state where the text buttons
        ' reload the list themselves.
        mCurrentSolutionID = 0

        LoadListbox(SiteDisplayname, TopIndex)

    End Sub

End Class
