' Splits one site's order into two sites and keeps the in-memory routing arrays (CWDistance,
' CWDepot, CWVehCap, CWNotes, CWSavings, CWPathway) in step with the result. OrderSplitting3 works
' on the stored SiteLocation table: it writes the kept amounts back to the chosen row, builds a
' new site that carries the split-off amount in a single product slot, and copies that row's
' per-site array entries to index Newmaxsites + 1 before adding the site. OrderSplitting4 sets the
' kept amounts in CWNotes and fills the last site index from its source index. OrderSplitting2
' applies that same copy to every index above startMaxSites. Both copy routines depend on
' CWDistance(0, i) already holding the index of the site that i was split from.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization.Charting
Imports SB = System.Text.StringBuilder
Imports System.Drawing.Color

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' For each site index above startMaxSites, copies depot, capacity, distance, notes and savings
    ''' entries from the site it was split from, so a split site looks like its source to the
    ''' savings and routing code.
    ''' </summary>
    Public Sub OrderSplitting2(ByVal optmaxsites As Integer)
        Dim orgptr As Integer
        Dim mBaseLoop As Integer = 0
        ' mBaseLoop always equals i; the loop visits indices 1 to optmaxsites once each.
        For i = 1 To optmaxsites
            mBaseLoop = mBaseLoop + 1
            ' Indices up to startMaxSites are original sites and are left unchanged.
            If mBaseLoop > startMaxSites Then
                ' Row 0 of CWDistance holds the source site index, not a distance; it is read as
                ' an integer pointer.
                orgptr = CWDistance(0, mBaseLoop)
                For mBr = 1 To 5
                    CWDepot(mBr, mBaseLoop) = CWDepot(mBr, orgptr)
                    CWVehCap(mBr, mBaseLoop) = CWVehCap(mBr, orgptr)
                    ' CWVehCap has two blocks of five rows, 1–5 and 6–10, and both are copied.
                    CWVehCap(mBr + 5, mBaseLoop) = CWVehCap(mBr + 5, orgptr)
                    CWDistance(mBr, mBaseLoop) = CWDistance(mBr, orgptr)
                    ' The second distance block is offset by nDepot; when nDepot is 0 this line
                    ' rewrites the same row as the line above.
                    CWDistance(mBr + nDepot, mBaseLoop) = CWDistance(mBr + nDepot, orgptr)
                Next mBr
                ' Rows 2, 4 and 6 hold quantity, product and count (OrderSplitting4 writes them
                ' that way); rows 1 and 3 are not copied here.
                CWNotes(0, mBaseLoop) = CWNotes(0, orgptr)
                CWNotes(2, mBaseLoop) = CWNotes(2, orgptr)
                CWNotes(4, mBaseLoop) = CWNotes(4, orgptr)
                CWNotes(6, mBaseLoop) = CWNotes(6, orgptr)
                For mLBr = 1 To optmaxsites
                    ' With no depots, each pair's savings is copied by the order of its indices,
                    ' so whichever entry has the smaller index as row goes to the matching
                    ' position in the new pair. Example: orgptr 3, mBaseLoop 8, mLBr 5 gives
                    ' CWSavings(5,8) = CWSavings(3,5) and CWSavings(8,5) = CWSavings(5,3).
                    If nDepot = 0 Then
                        If orgptr < mLBr Then
                            If mBaseLoop < mLBr Then
                                CWSavings(mBaseLoop, mLBr) = CWSavings(orgptr, mLBr)
                                CWSavings(mLBr, mBaseLoop) = CWSavings(mLBr, orgptr)
                            ElseIf mBaseLoop >= mLBr Then
                                CWSavings(mBaseLoop, mLBr) = CWSavings(mLBr, orgptr)
                                CWSavings(mLBr, mBaseLoop) = CWSavings(orgptr, mLBr)
                            End If
                        ElseIf orgptr >= mLBr Then
                            If mBaseLoop < mLBr Then
                                CWSavings(mBaseLoop, mLBr) = CWSavings(mLBr, orgptr)
                                CWSavings(mLBr, mBaseLoop) = CWSavings(orgptr, mLBr)
                            ElseIf mBaseLoop >= mLBr Then
                                CWSavings(mBaseLoop, mLBr) = CWSavings(orgptr, mLBr)
                                CWSavings(mLBr, mBaseLoop) = CWSavings(mLBr, orgptr)
                            End If
                        End If
                    Else
                        ' With depots, only column mBaseLoop of CWSavings and CWPathway is filled;
                        ' row mBaseLoop is not touched.
                        CWSavings(mLBr, mBaseLoop) = CWSavings(mLBr, orgptr)
                        CWPathway(mLBr, mBaseLoop) = CWPathway(mLBr, orgptr)
                    End If
                Next mLBr
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Finds the rowindex-th SiteLocation row, writes the kept amounts into one product slot
    ''' (newPrdts, 1–5), and builds a new site that carries the split-off amounts in that same slot.
    ''' </summary>
    Public Sub OrderSplitting3(ByVal newPrdts As Integer, ByVal rowindex As Integer, ByVal rowquantity As Integer, ByVal rowprdt As Integer, ByVal rowcount As Integer, ByVal newquantity As Integer, ByVal newprdt As Integer, ByVal newcount As Integer, ByRef Newmaxsites As Integer)

        Dim SiteLocationTableAdapter As New Fendavik._0.Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteLocationDataTable As New Fendavik._0.Database1DataSet.SiteLocationDataTable
        Dim SiteLocationRow As Fendavik._0.Database1DataSet.SiteLocationRow

        SiteLocationTableAdapter.Fill(SiteLocationDataTable)

        ' Newmaxsites is returned to the caller as the current row count; the new site's array
        ' slot is Newmaxsites + 1.
        Newmaxsites = SiteLocationDataTable.Count
        Dim clickrowindex As Integer
        Dim newsite As New Sites
        ' Called before anything is written to index Newmaxsites + 1 of the site arrays below.
        Call ReDim_Preserve(0, Newmaxsites + 1)
        clickrowindex = 0
        ' rowindex is matched as a 1-based position in the table's fill order, not as the row ID.
        For Each SiteLocationRow In SiteLocationDataTable.Rows
            clickrowindex = clickrowindex + 1
            If clickrowindex = rowindex Then
                newsite.ID = SiteLocationRow.ID
                ' Flags the original index in intStopTest.
                intStopTest(rowindex) = 1
                newsite.SiteName = SiteLocationRow.SiteName
                SiteLocationRow.AddSiteName5 = OrderSplitting7(SiteLocationRow.AddSiteName5)
                newsite.City = SiteLocationRow.City
                newsite.State = SiteLocationRow.State
                newsite.Region = SiteLocationRow._Region
                newsite.Zip = SiteLocationRow.ZipCode
                newsite.SiteCategories = SiteLocationRow.SiteCategories
                ' Only slot newPrdts gets new values. The row's other slots stay as they are, and
                ' the new site's other slots become "0". Example: newPrdts 3, rowquantity 60,
                ' newquantity 40 gives row Quantity3 = 60, newsite.Quantity3 = 40, and newsite
                ' Quantity1, 2, 4 and 5 = "0".
                If newPrdts = 1 Then
                    newsite.Quantity1 = newquantity
                    SiteLocationRow.Quantity1 = rowquantity
                Else
                    newsite.Quantity1 = "0"
                End If
                If newPrdts = 2 Then
                    newsite.Quantity2 = newquantity
                    SiteLocationRow.Quantity2 = rowquantity
                Else
                    newsite.Quantity2 = "0"
                End If
                If newPrdts = 3 Then
                    newsite.Quantity3 = newquantity
                    SiteLocationRow.Quantity3 = rowquantity
                Else
                    newsite.Quantity3 = "0"
                End If
                If newPrdts = 4 Then
                    newsite.Quantity4 = newquantity
                    SiteLocationRow.Quantity4 = rowquantity
                Else
                    newsite.Quantity4 = "0"
                End If
                If newPrdts = 5 Then
                    newsite.Quantity5 = newquantity
                    SiteLocationRow.Quantity5 = rowquantity
                Else
                    newsite.Quantity5 = "0"
                End If
                If newPrdts = 1 Then
                    newsite.Prdt1 = newprdt
                    SiteLocationRow.Prdt1 = rowprdt
                Else
                    newsite.Prdt1 = "0"
                End If
                If newPrdts = 2 Then
                    newsite.Prdt2 = newprdt
                    SiteLocationRow.Prdt2 = rowprdt
                Else
                    newsite.Prdt2 = "0"
                End If
                If newPrdts = 3 Then
                    newsite.Prdt3 = newprdt
                    SiteLocationRow.Prdt3 = rowprdt
                Else
                    newsite.Prdt3 = "0"
                End If
                If newPrdts = 4 Then
                    newsite.Prdt4 = newprdt
                    SiteLocationRow.Prdt4 = rowprdt
                Else
                    newsite.Prdt4 = "0"
                End If
                If newPrdts = 5 Then
                    newsite.Prdt5 = newprdt
                    SiteLocationRow.Prdt5 = rowprdt
                Else
                    newsite.Prdt5 = "0"
                End If
                If newPrdts = 1 Then
                    newsite.Trans1 = newcount
                    SiteLocationRow.Trans1 = rowcount
                Else
                    newsite.Trans1 = "0"
                End If
                If newPrdts = 2 Then
                    newsite.Trans2 = newcount
                    SiteLocationRow.Trans2 = rowcount
                Else
                    newsite.Trans2 = "0"
                End If
                If newPrdts = 3 Then
                    newsite.Trans3 = newcount
                    SiteLocationRow.Trans3 = rowcount
                Else
                    newsite.Trans3 = "0"
                End If
                If newPrdts = 4 Then
                    newsite.Trans4 = newcount
                    SiteLocationRow.Trans4 = rowcount
                Else
                    newsite.Trans4 = "0"
                End If
                If newPrdts = 5 Then
                    newsite.Trans5 = newcount
                    SiteLocationRow.Trans5 = rowcount
                Else
                    newsite.Trans5 = "0"
                End If
                newsite.NewSiteName = SiteLocationRow.NewSiteName
                newsite.NewSiteName1 = SiteLocationRow.NewSiteName1
                newsite.NewSiteName2 = SiteLocationRow.NewSiteName2
                newsite.NewSiteName3 = SiteLocationRow.NewSiteName3
                newsite.NewSiteName4 = SiteLocationRow.NewSiteName4
                newsite.NewSiteName5 = SiteLocationRow.NewSiteName5

                newsite.AddSiteName1 = SiteLocationRow.AddSiteName1
                newsite.AddSiteName2 = SiteLocationRow.AddSiteName2
                newsite.AddSiteName3 = SiteLocationRow.AddSiteName3
                newsite.AddSiteName4 = SiteLocationRow.AddSiteName4
                newsite.AddSiteName5 = SiteLocationRow.AddSiteName5

                newsite.SiteName1 = SiteLocationRow.SiteName1
                newsite.SiteName2 = SiteLocationRow.SiteName2
                newsite.SiteName3 = SiteLocationRow.SiteName3
                newsite.SiteName4 = SiteLocationRow.SiteName4
                newsite.SiteName5 = SiteLocationRow.SiteName5

                ' The new site's array entries go to slot Newmaxsites + 1, copied from the source
                ' row's position.
                sNewSiteName1(Newmaxsites + 1) = sNewSiteName1(clickrowindex)
                sNewSiteName2(Newmaxsites + 1) = sNewSiteName2(clickrowindex)
                sNewSiteName3(Newmaxsites + 1) = sNewSiteName3(clickrowindex)
                sNewSiteName4(Newmaxsites + 1) = sNewSiteName4(clickrowindex)
                sNewSiteName5(Newmaxsites + 1) = sNewSiteName5(clickrowindex)

                newsite.Notes = SiteLocationRow.Notes
                newsite.Cost = SiteLocationRow.Address
                CWTime(1, Newmaxsites + 1) = CWTime(1, clickrowindex)
                CWTime(2, Newmaxsites + 1) = CWTime(2, clickrowindex)
                CWTime(3, Newmaxsites + 1) = CWTime(3, clickrowindex)
                CWTime(4, Newmaxsites + 1) = CWTime(4, clickrowindex)
                newsite.Latitude = SiteLocationRow.Latitude
                newsite.Longitude = SiteLocationRow.Longitude
                newsite.Country = SiteLocationRow.Country
                sLSZipLocID(Newmaxsites + 1) = sLSZipLocID(clickrowindex)

                ' Saves the row edits before the add, including the OrderSplitting7 result. This
                ' happens even when newquantity is 0 or less, so the original row keeps its
                ' reduced figures and no site is added.
                SiteLocationTableAdapter.Update(SiteLocationDataTable)
                If newquantity > 0 Then
                    ' AddSite stores the new site, then OrderSplitting5 gets the source position
                    ' and the pre-add row count.
                    Call AddSite(strInstallFolder, mUserID, newsite, False, 0)
                    Call OrderSplitting5(clickrowindex, Newmaxsites)
                End If
                ' Stops after the first match. A rowindex outside 1 to the row count changes no
                ' rows.
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Records the kept amounts for rowindex in CWNotes and, when there is a split-off part, fills
    ''' the last site index from its source site the same way OrderSplitting2 does.
    ''' </summary>
    Public Sub OrderSplitting4(ByVal rowindex As Integer, ByVal rowquantity As Integer, ByVal rowprdt As Integer, ByVal rowcount As Integer, ByVal newquantity As Integer, ByVal newprdt As Integer, ByVal newcount As Integer, ByRef Newmaxsites As Integer)
        ' Written before the early exit, so the kept amounts are recorded even when nothing is
        ' split off.
        CWNotes(2, rowindex) = rowquantity
        CWNotes(4, rowindex) = rowprdt
        CWNotes(6, rowindex) = rowcount
        If newquantity <= 0 Then
            Exit Sub
        End If
        Dim mBaseLoop As Integer = 0 'start at zero for base loop
        ' Only the final pass, where mBaseLoop equals Newmaxsites, does any work. If Newmaxsites
        ' is 0 or less, nothing is filled.
        For i = 1 To Newmaxsites
            mBaseLoop = mBaseLoop + 1
            If mBaseLoop = Newmaxsites Then
                intStopTest(mBaseLoop) = 1 'testing'
                ' From here the source is the index stored in CWDistance(0, Newmaxsites), not the
                ' rowindex passed in. The parameter is ByVal, so the caller's value is unchanged.
                rowindex = CWDistance(0, mBaseLoop)
                For mBr = 1 To 5
                    ' Blank or whitespace depot entries become "0" in the new slot and are not
                    ' copied as blanks.
                    If String.IsNullOrWhiteSpace(CWDepot(mBr, rowindex)) = True Then
                        CWDepot(mBr, mBaseLoop) = "0"
                    Else
                        CWDepot(mBr, mBaseLoop) = CWDepot(mBr, rowindex)
                    End If

                    CWDistance(mBr, mBaseLoop) = CWDistance(mBr, rowindex)
                    CWDistance(mBr + nDepot, mBaseLoop) = CWDistance(mBr + nDepot, rowindex)
                    CWVehCap(mBr, mBaseLoop) = CWVehCap(mBr, rowindex)
                    CWVehCap(mBr + 5, mBaseLoop) = CWVehCap(mBr + 5, rowindex)
                Next mBr
                ' Rows 0, 1 and 3 are copied from the source; rows 2, 4 and 6 take the split-off
                ' quantity, product and count. Example: source 100 split as 60 kept and 40 new
                ' gives CWNotes(2, rowindex) = 60 and CWNotes(2, Newmaxsites) = 40.
                CWNotes(0, mBaseLoop) = CWNotes(0, rowindex)
                CWNotes(1, mBaseLoop) = CWNotes(1, rowindex)
                CWNotes(2, mBaseLoop) = newquantity
                CWNotes(4, mBaseLoop) = newprdt
                CWNotes(3, mBaseLoop) = CWNotes(3, rowindex)
                CWNotes(6, mBaseLoop) = newcount
                ' Same pair-order copy rule as OrderSplitting2, applied to the last index only.
                For mLBr = 1 To Newmaxsites
                    If nDepot = 0 Then
                        If rowindex < mLBr Then
                            If mBaseLoop < mLBr Then
                                CWSavings(mBaseLoop, mLBr) = CWSavings(rowindex, mLBr)
                                CWSavings(mLBr, mBaseLoop) = CWSavings(mLBr, rowindex)
                            ElseIf mBaseLoop >= mLBr Then
                                CWSavings(mBaseLoop, mLBr) = CWSavings(mLBr, rowindex)
                                CWSavings(mLBr, mBaseLoop) = CWSavings(rowindex, mLBr)
                            End If
                        ElseIf rowindex >= mLBr Then
                            If mBaseLoop < mLBr Then
                                CWSavings(mBaseLoop, mLBr) = CWSavings(mLBr, rowindex)
                                CWSavings(mLBr, mBaseLoop) = CWSavings(rowindex, mLBr)
                            ElseIf mBaseLoop >= mLBr Then
                                CWSavings(mBaseLoop, mLBr) = CWSavings(rowindex, mLBr)
                                CWSavings(mLBr, mBaseLoop) = CWSavings(mLBr, rowindex)
                            End If
                        End If
                    Else
                        ' With depots, only the new index's column of CWSavings and CWPathway is
                        ' copied.
                        CWSavings(mLBr, mBaseLoop) = CWSavings(mLBr, rowindex)
                        CWPathway(mLBr, mBaseLoop) = CWPathway(mLBr, rowindex)
                    End If
                Next mLBr
                ' Leaves once the last index is filled.
                Exit Sub
            End If
        Next
    End Sub

End Class
