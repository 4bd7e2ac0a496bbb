' Reclassifies stop rows of the SiteLocation table as Delivery or Backhaul legs, depending on
' whether each row's region matches a primary depot region, and then saves them. A first pass over
' the site list selection and all SiteLocation rows looks for a single category 17 site. If it
' finds one, that site's region becomes the default region, written to txtDisplayRegion with a '?'
' prefix. The form-level mDefaultRegion must then carry a '?' or '>' prefix, or the command stops
' with a message. The user's prompt answer, held in iPrimaryDepot, picks one of three update
' scopes, and each scope ends with SiteDA.Update. Afterwards the site list is swapped for the
' listing, or the region is cleared on cancel, and the selected ID range is copied to intValue1
' and intValue2.
Option Explicit On
Option Strict Off

Imports System.Data.SqlClient
Imports System.Data.SqlServerCe


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in a fixed order: region detection, region validation with two early exits, scope
    ''' prompt, at most one update loop, view switch and cleanup. Every step after region detection
    ''' needs objSiteList on pnlMain; when it is absent, only region detection, the diagnostics
    ''' message and cleanup run.
    ''' </summary>
    Private Sub ContinuousMoveOrdersUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContinuousMovesUpdateToolStripMenuItem.Click
        Dim sDefaultRegion As String
        Dim sMessage1 As String
        Dim iPrimaryDepot As Integer
        Dim iCategory As Integer
        Dim iCounter As Integer
        Dim iStopPointer As Integer
        Dim iLegCount As Integer
        Dim iValue1 As Integer
        Dim iValue2 As Integer
        Dim sRegion As String
        Dim bTransportRegionSet As Boolean
        Dim DepotDA As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim DepotTable As New Database1DataSet.SiteLocationDataTable

        ' SiteDT is the working copy that every loop below reads and edits; SiteDA.Update writes
        ' it back at the end of each update scope.
        Dim SiteDA As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim SiteDT As New Database1DataSet.SiteLocationDataTable

        SiteDA.Fill(SiteDT)
        iCounter = 0
        iLegCount = 0
        sMessage1 = ""
        sDefaultRegion = ""
        sRegion = ""
        bTransportRegionSet = False
        DepotDA.Fill(DepotTable)

        ' With exactly one highlighted site and mCurrentSolution 0, that site's ID seeds both
        ' iValue1 and iValue2 and its category goes to iCategory. With any other selection,
        ' iCategory, iValue1 and iValue2 all stay 0.
        If objSiteList.lstSites.SelectedItems.Count = 1 And mCurrentSolution = 0 Then
            iCategory = 0
            For Each objSite As Sites In objSiteList.lstSites.SelectedItems
                If iValue1 <> 0 Then
                    iValue2 = objSite.ID
                End If
                If iValue1 = 0 Then
                    iValue1 = objSite.ID
                    ' ReadSiteCategory turns the SiteCategories value into the category number
                    ' compared throughout this method (17, 32 and 33).
                    iCategory = ReadSiteCategory(objSite.SiteCategories, "SiteCategories")
                    If objSiteList.lstSites.SelectedItems.Count = 1 Then
                        iValue2 = iValue1
                        Exit For
                    End If
                End If
            Next
        End If

        ' Finds the depot region. If the highlighted site is category 17, its own row (ID within
        ' iValue1..iValue2) fixes sRegion and forces iCounter to 1, which also stops further
        ' tallying. Otherwise iCounter counts every category 17 row and sRegion ends as the last
        ' such row's region, so only a table with exactly one category 17 row yields iCounter 1.
        ' Example: category 17 rows in regions A and B give iCounter 2, and no region is set.
        For Each dtRow As Database1DataSet.SiteLocationRow In SiteDT.Rows
            If iCategory = 17 And Not bTransportRegionSet Then
                If dtRow.ID >= iValue1 And dtRow.ID <= iValue2 Then
                    sRegion = dtRow._Region
                    iCounter = 1
                    bTransportRegionSet = True
                End If
            End If
            iStopPointer = ReadSiteCategory(dtRow.SiteCategories, "SiteCategories")
            ' Skipped once the highlighted depot row has been found, so the tally cannot move past
            ' 1 after that.
            If iStopPointer = 17 And Not bTransportRegionSet Then
                sRegion = dtRow._Region
                iCounter = iCounter + 1
            ElseIf iStopPointer = 33 Then
                iLegCount = iLegCount + 1
            End If
        Next
        ' mDefaultRegion is copied from the text box even when ContinuousMoveOptimizationON is
        ' off; in that case it takes whatever the user typed in the Region Filter.
        If iCounter = 1 And sRegion <> "" Then
            If ContinuousMoveOptimizationON Then
                txtDisplayRegion.Text = "?" + sRegion
            End If
            mDefaultRegion = txtDisplayRegion.Text
        End If

        ' From here on, iCounter is reused to count the rows this command updates.
        If pnlMain.Controls.Contains(objSiteList) Then
            iCounter = 0

            ' Under VB string comparison a Nothing string also equals "", so an unset region takes
            ' this exit as well.
            If mDefaultRegion = "" Then
                MessageBox.Show("  Click on and highlight the Primary Depot ...  OR" & vbCrLf & vbCrLf & _
                                        "  Enter the Primary Depot RegionID preceded" & vbCrLf & _
                                        "   by a '?' in the Region Filter.", "Continuous Move Optimization - Missing Primary Depot", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            ElseIf IsNothing(mDefaultRegion) Then
                mDefaultRegion = ""
            End If
            ' Strips one leading '?' or '>' marker. Example: '?R12' gives 'R12'. A value of length
            ' 1, or a longer one without either prefix such as 'R12', leaves sDefaultRegion empty,
            ' and the next check exits.
            If mDefaultRegion.Length > 1 Then
                If mDefaultRegion.StartsWith(">") = True Or mDefaultRegion.StartsWith("?") = True Then
                    sDefaultRegion = mDefaultRegion.Substring(1) 'Remove the Transition Leg Region Identifier
                End If
            Else
                sDefaultRegion = ""
            End If
            If sDefaultRegion = "" Then
                MessageBox.Show("  Click on and highlight the Primary Depot ...  OR" & vbCrLf & vbCrLf & _
                                        "  Enter the Primary Depot RegionID preceded" & vbCrLf & _
                                        "   by a '?' in the Region Filter.", "Continuous Move Optimization - Missing Primary Depot", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The prompt depends on the selection count, the highlighted site's category and
            ' mCurrentSolution. MessageBox.Show returns a DialogResult, which the Integer receives
            ' as 6 for Yes, 7 for No and 2 for Cancel. Some cases match no branch: a highlighted
            ' site of category 1 to 16 under mCurrentSolution 0, nothing highlighted under 7 or 8,
            ' or any other mCurrentSolution. Then iPrimaryDepot stays 0 and no rows change.
            sMessage1 = "STEP ONE " & "  Continuous Move ... Transport Optimization"
            If objSiteList.lstSites.SelectedItems.Count >= 1 And (iCategory = 0 Or iCategory > 17) And mCurrentSolution = 0 Then
                iPrimaryDepot = MessageBox.Show("  YES - Update highlighted stops?" & vbCrLf & _
                                       "  NO -  Update Only 'Selected' stops" & vbCrLf & _
                                       "  Cancel?", sMessage1, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)

            ElseIf (objSiteList.lstSites.SelectedItems.Count = 0 Or objSiteList.lstSites.SelectedItems.Count >= 1 And iCategory = 17) And mCurrentSolution = 0 Then
                ' Reached when nothing is highlighted, or when the highlighted site is category
                ' 17; in the condition above, And binds tighter than Or.
                iPrimaryDepot = MessageBox.Show("  YES - Update ALL stops?" & vbCrLf & _
                                       "  NO -  Update Only 'Selected' stops" & vbCrLf & _
                                       "  Cancel?", sMessage1, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            ElseIf objSiteList.lstSites.SelectedItems.Count = 1 And (mCurrentSolution = 7 Or mCurrentSolution = 8) Then
                iPrimaryDepot = MessageBox.Show("  YES - Update highlighted stop? " & vbCrLf & _
                                       "  NO -  Update Only 'Selected' stops" & vbCrLf & _
                                       "  Cancel?", sMessage1, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            ElseIf objSiteList.lstSites.SelectedItems.Count > 1 And (mCurrentSolution = 7 Or mCurrentSolution = 8) Then
                ' More than one highlighted stop under mCurrentSolution 7 or 8 only shows a
                ' warning. Setting 7 directly then sends control into the whole-table category 33
                ' pass below.
                MessageBox.Show("Update highlighted stops only OR go to Show Listing.", "Warning ...", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                iPrimaryDepot = 7
            End If

            iCounter = 0
            ' Value 7 (DialogResult.No, or the value forced above) updates every category 33 row
            ' in the table, whatever is selected. index records which of the three scopes ran: 1,
            ' 2 or 3.
            If iPrimaryDepot = 7 Then      '7=Yes
                index = 1

                For Each dtRow As Database1DataSet.SiteLocationRow In SiteDT.Rows
                    iStopPointer = ReadSiteCategory(dtRow.SiteCategories, "SiteCategories")

                    ' Rows whose NewSiteName2 already contains "Dispatched" are left alone. A row
                    ' outside the depot region becomes a Backhaul: each Prdt flag with a positive
                    ' quantity is set to '0', the Transit fields name its region, and the first
                    ' character of NewSiteName5 becomes '3'. A row inside the depot region becomes
                    ' a Delivery with flags '1', Transit fields cleared and a leading '1'.
                    ' Example: with sDefaultRegion 'R12', a row in 'R07' whose NewSiteName5 is
                    ' '2AB' ends as a Backhaul with '3AB'.
                    If iStopPointer = 33 Then       'deal with Region Defaul Depot
                        If mDefaultRegion <> "" Then
                            If dtRow._Region <> sDefaultRegion And Not dtRow.NewSiteName2.Contains("Dispatched") Then
                                dtRow.NewSiteName2 = "Backhaul"
                                dtRow.Address = "Backhaul"
                                If CDec(dtRow.Quantity1) > 0 Then dtRow.Prdt1 = "0"
                                If CDec(dtRow.Quantity2) > 0 Then dtRow.Prdt2 = "0"
                                If CDec(dtRow.Quantity3) > 0 Then dtRow.Prdt3 = "0"
                                If CDec(dtRow.Quantity4) > 0 Then dtRow.Prdt4 = "0"
                                If CDec(dtRow.Quantity5) > 0 Then dtRow.Prdt5 = "0"
                                dtRow.AddSiteName1 = "Transit"
                                dtRow.AddSiteName2 = dtRow._Region
                                ' Reads AddSiteName2 just set above, giving for example 'via R07';
                                ' swapping these two lines would pick up the old value.
                                dtRow.AddSiteName4 = "via " + dtRow.AddSiteName2
                                ' A NewSiteName5 of length 0 or 1 is left unchanged.
                                If dtRow.NewSiteName5.Length > 1 Then
                                    dtRow.NewSiteName5 = "3" + dtRow.NewSiteName5.Substring(1)
                                End If
                                iCounter = iCounter + 1
                            ElseIf dtRow._Region = sDefaultRegion And Not dtRow.NewSiteName2.Contains("Dispatched") Then
                                dtRow.NewSiteName2 = "Delivery"
                                dtRow.Address = "Delivery"
                                If CDec(dtRow.Quantity1) > 0 Then dtRow.Prdt1 = "1"
                                If CDec(dtRow.Quantity2) > 0 Then dtRow.Prdt2 = "1"
                                If CDec(dtRow.Quantity3) > 0 Then dtRow.Prdt3 = "1"
                                If CDec(dtRow.Quantity4) > 0 Then dtRow.Prdt4 = "1"
                                If CDec(dtRow.Quantity5) > 0 Then dtRow.Prdt5 = "1"
                                dtRow.AddSiteName1 = ""
                                dtRow.AddSiteName2 = ""
                                dtRow.AddSiteName4 = ""
                                If dtRow.NewSiteName5.Length > 1 Then
                                    dtRow.NewSiteName5 = "1" + dtRow.NewSiteName5.Substring(1)
                                End If
                                iCounter = iCounter + 1
                            End If
                        End If          'Default Region <> ""
                    End If              'iStopPointer = 33
                Next
                ' Persists the edits made to SiteDT through the table adapter.
                SiteDA.Update(SiteDT)

            ElseIf iPrimaryDepot = 6 And objSiteList.lstSites.SelectedItems.Count = 0 Then      '6=No
                index = 2

                For Each dtRow As Database1DataSet.SiteLocationRow In SiteDT.Rows
                    iStopPointer = ReadSiteCategory(dtRow.SiteCategories, "SiteCategories")

                    ' Same per-row Backhaul or Delivery rule as the category 33 pass, applied to
                    ' both categories.
                    If iStopPointer = 32 Or iStopPointer = 33 Then       'deal with Region Defaul Depot
                        If mDefaultRegion <> "" Then
                            If dtRow._Region <> sDefaultRegion And Not dtRow.NewSiteName2.Contains("Dispatched") Then
                                dtRow.NewSiteName2 = "Backhaul"
                                dtRow.Address = "Backhaul"
                                If CDec(dtRow.Quantity1) > 0 Then dtRow.Prdt1 = "0"
                                If CDec(dtRow.Quantity2) > 0 Then dtRow.Prdt2 = "0"
                                If CDec(dtRow.Quantity3) > 0 Then dtRow.Prdt3 = "0"
                                If CDec(dtRow.Quantity4) > 0 Then dtRow.Prdt4 = "0"
                                If CDec(dtRow.Quantity5) > 0 Then dtRow.Prdt5 = "0"
                                dtRow.AddSiteName1 = "Transit"
                                dtRow.AddSiteName2 = dtRow._Region
                                dtRow.AddSiteName4 = "via " + dtRow.AddSiteName2
                                If dtRow.NewSiteName5.Length > 1 Then
                                    dtRow.NewSiteName5 = "3" + dtRow.NewSiteName5.Substring(1)
                                End If
                                iCounter = iCounter + 1
                            ElseIf dtRow._Region = sDefaultRegion And Not dtRow.NewSiteName2.Contains("Dispatched") Then
                                dtRow.NewSiteName2 = "Delivery"
                                dtRow.Address = "Delivery"
                                If CDec(dtRow.Quantity1) > 0 Then dtRow.Prdt1 = "1"
                                If CDec(dtRow.Quantity2) > 0 Then dtRow.Prdt2 = "1"
                                If CDec(dtRow.Quantity3) > 0 Then dtRow.Prdt3 = "1"
                                If CDec(dtRow.Quantity4) > 0 Then dtRow.Prdt4 = "1"
                                If CDec(dtRow.Quantity5) > 0 Then dtRow.Prdt5 = "1"
                                dtRow.AddSiteName1 = ""
                                dtRow.AddSiteName2 = ""
                                dtRow.AddSiteName4 = ""
                                If dtRow.NewSiteName5.Length > 1 Then
                                    dtRow.NewSiteName5 = "1" + dtRow.NewSiteName5.Substring(1)
                                End If
                                iCounter = iCounter + 1
                            End If
                        End If              'Default Region <> ""
                    End If              'iStopPointer = 32 Or 33

                Next
                SiteDA.Update(SiteDT)


            ElseIf iPrimaryDepot = 6 Then      '6=No
                index = 3
                iCategory = 0
                ' If More Than One Stop is selected ... including a Depot.
                For Each objSite As Sites In objSiteList.lstSites.SelectedItems
                    If iValue1 <> 0 Then
                        iValue2 = objSite.ID
                    End If
                    If iValue1 = 0 Then
                        iValue1 = objSite.ID
                        iCategory = ReadSiteCategory(objSite.SiteCategories, "SiteCategories")
                        If objSiteList.lstSites.SelectedItems.Count = 1 Then
                            iValue2 = iValue1
                            Exit For
                        End If
                    End If
                Next

                ' Every row whose ID falls inside the range is eligible, not only the highlighted
                ' rows.
                For Each dtRow As Database1DataSet.SiteLocationRow In SiteDT.Rows
                    iStopPointer = ReadSiteCategory(dtRow.SiteCategories, "SiteCategories")
                    ' When iValue1 <= iValue2 the range is iValue1..iValue2; otherwise the ElseIf
                    ' below checks the reversed range. Example: 40 and 25 select IDs 25 to 40.
                    If iValue1 <= iValue2 Then
                        If dtRow.ID >= iValue1 And dtRow.ID <= iValue2 Then
                            If iStopPointer = 32 Or iStopPointer = 33 Then       'deal with Region Defaul Depot
                                If mDefaultRegion <> "" Then
                                    If dtRow._Region <> sDefaultRegion And Not dtRow.NewSiteName2.Contains("Dispatched") Then
                                        dtRow.NewSiteName2 = "Backhaul"
                                        dtRow.Address = "Backhaul"
                                        If CDec(dtRow.Quantity1) > 0 Then dtRow.Prdt1 = "0"
                                        If CDec(dtRow.Quantity2) > 0 Then dtRow.Prdt2 = "0"
                                        If CDec(dtRow.Quantity3) > 0 Then dtRow.Prdt3 = "0"
                                        If CDec(dtRow.Quantity4) > 0 Then dtRow.Prdt4 = "0"
                                        If CDec(dtRow.Quantity5) > 0 Then dtRow.Prdt5 = "0"
                                        dtRow.AddSiteName1 = "Transit"
                                        dtRow.AddSiteName2 = dtRow._Region
                                        dtRow.AddSiteName4 = "via " + dtRow.AddSiteName2
                                        If dtRow.NewSiteName5.Length > 1 Then
                                            dtRow.NewSiteName5 = "3" + dtRow.NewSiteName5.Substring(1)
                                        End If
                                        iCounter = iCounter + 1
                                    ElseIf dtRow._Region = sDefaultRegion And Not dtRow.NewSiteName2.Contains("Dispatched") Then
                                        dtRow.NewSiteName2 = "Delivery"
                                        dtRow.Address = "Delivery"
                                        If CDec(dtRow.Quantity1) > 0 Then dtRow.Prdt1 = "1"
                                        If CDec(dtRow.Quantity2) > 0 Then dtRow.Prdt2 = "1"
                                        If CDec(dtRow.Quantity3) > 0 Then dtRow.Prdt3 = "1"
                                        If CDec(dtRow.Quantity4) > 0 Then dtRow.Prdt4 = "1"
                                        If CDec(dtRow.Quantity5) > 0 Then dtRow.Prdt5 = "1"
                                        dtRow.AddSiteName1 = ""
                                        dtRow.AddSiteName2 = ""
                                        dtRow.AddSiteName4 = ""
                                        If dtRow.NewSiteName5.Length > 1 Then
                                            dtRow.NewSiteName5 = "1" + dtRow.NewSiteName5.Substring(1)
                                        End If
                                        iCounter = iCounter + 1
                                    End If
                                End If               'Default Region <> ""
                            End If              'iStopPointer = 32 Or 33
                        End If
                    ElseIf dtRow.ID <= iValue1 And dtRow.ID >= iValue2 Then
                        ' Reversed range, used when the first highlighted ID is larger than the
                        ' last; the per-row rule is the same as in the branch above.
                        If iStopPointer = 32 Or iStopPointer = 33 Then       'deal with Region Defaul Depot
                            If mDefaultRegion <> "" Then
                                If dtRow._Region <> sDefaultRegion And Not dtRow.NewSiteName2.Contains("Dispatched") Then
                                    dtRow.NewSiteName2 = "Backhaul"
                                    dtRow.Address = "Backhaul"
                                    If CDec(dtRow.Quantity1) > 0 Then dtRow.Prdt1 = "0"
                                    If CDec(dtRow.Quantity2) > 0 Then dtRow.Prdt2 = "0"
                                    If CDec(dtRow.Quantity3) > 0 Then dtRow.Prdt3 = "0"
                                    If CDec(dtRow.Quantity4) > 0 Then dtRow.Prdt4 = "0"
                                    If CDec(dtRow.Quantity5) > 0 Then dtRow.Prdt5 = "0"
                                    dtRow.AddSiteName1 = "Transit"
                                    dtRow.AddSiteName2 = dtRow._Region
                                    dtRow.AddSiteName4 = "via " + dtRow.AddSiteName2
                                    If dtRow.NewSiteName5.Length > 1 Then
                                        dtRow.NewSiteName5 = "3" + dtRow.NewSiteName5.Substring(1)
                                    End If
                                    iCounter = iCounter + 1
                                ElseIf dtRow._Region = sDefaultRegion And Not dtRow.NewSiteName2.Contains("Dispatched") Then
                                    dtRow.NewSiteName2 = "Delivery"
                                    dtRow.Address = "Delivery"
                                    If CDec(dtRow.Quantity1) > 0 Then dtRow.Prdt1 = "1"
                                    If CDec(dtRow.Quantity2) > 0 Then dtRow.Prdt2 = "1"
                                    If CDec(dtRow.Quantity3) > 0 Then dtRow.Prdt3 = "1"
                                    If CDec(dtRow.Quantity4) > 0 Then dtRow.Prdt4 = "1"
                                    If CDec(dtRow.Quantity5) > 0 Then dtRow.Prdt5 = "1"
                                    dtRow.AddSiteName1 = ""
                                    dtRow.AddSiteName2 = ""
                                    dtRow.AddSiteName4 = ""
                                    If dtRow.NewSiteName5.Length > 1 Then
                                        dtRow.NewSiteName5 = "1" + dtRow.NewSiteName5.Substring(1)
                                    End If
                                    iCounter = iCounter + 1
                                End If
                            End If              'Default Region <> ""
                        End If              'iStopPointer = 32 Or 33
                    End If              'NOT intValue Stops Selected.
                Next
                ' Persists the range-limited edits.
                SiteDA.Update(SiteDT)
            End If

            'Remove Site List Screen and Display Listing 
            If mCurrentSolution = 0 And Not iPrimaryDepot = 2 Then       '2=Cancel ...If current module NOT 'Establish default Region' then remove SiteList from View and update View.

                ' Runs under mCurrentSolution 0 whenever the user did not cancel, including when
                ' no prompt branch matched. The site list is removed and released, and the listing
                ' is shown through btnShowList.
                radDataMgmt.Checked = True
                If pnlMain.Controls.Contains(objSiteList) Then
                    pnlMain.Controls.Remove(objSiteList)
                    objSiteList = Nothing
                    ' PerformClick raises Click only when the button can be selected, which needs
                    ' it visible, so a hidden button is shown for the click and hidden again.
                    If Not btnShowList.Visible Then
                        btnShowList.Visible = True
                        btnShowList.PerformClick()
                        btnShowList.Visible = False
                    Else
                        btnShowList.PerformClick()
                    End If
                End If
            ElseIf iPrimaryDepot = 2 Then       '2=Cancel
                ' Cancel clears the chosen region, so the next run must detect it again or be
                ' given it in the Region Filter.
                mDefaultRegion = ""
                txtDisplayRegion.Text = ""
            End If
        End If

        ' iCounter holds the number of rows updated when the site list was on screen; otherwise it
        ' still holds the category 17 tally from the region scan.
        If DiagnosticsOn Then
            MessageBox.Show("Updated " & iCounter.ToString & " records.")
        End If

        ' Releases the depot adapter, closes its connection and drops both local references.
        If DepotDA IsNot Nothing Then
            DepotDA.Dispose()
            DepotDA.Connection.Close()
            DepotDA = Nothing
            DepotTable = Nothing
        End If

        ' Copies the selected ID range to the form-level intValue1 and intValue2; both are 0 when
        ' nothing was highlighted.
        intValue1 = iValue1
        intValue2 = iValue2

    End Sub

End Class
