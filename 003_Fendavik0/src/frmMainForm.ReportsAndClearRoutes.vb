' Event handlers on the main form that open optimisation reports in Notepad, copy option
' checkboxes into module flags, clear route assignments stored on SiteLocation rows, resize the
' parameter and modeler panels, show the registered company, and forward import and delete
' commands. Route clearing reads and writes the SiteLocation table through typed table adapters:
' each handler fills a fresh DataTable, edits rows in memory and writes them back with a single
' Update call. Behaviour depends on shared form state such as mCurrentSolution, ClearAllRoutes,
' objSiteList and the DisplaySize values. Several handlers start other handlers through
' PerformClick, so the order of those calls and the values set around them matter.
Option Strict Off
Option Explicit On

Imports LSConst
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports LSRegistry
Imports LSRegister
Imports LSGlobals
Imports LSSites
Imports LSModeler
Imports LSGeography
Imports LSCustomers
Imports LSSolutions
Imports LSSimulator
Imports LSModel
Imports LSSummary
Imports LSDatabase
Imports LSSolutionClass
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.Drawing
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region "            Reports / Strategic Plan / Results"
    ''' <summary>
    ''' Puts the check mark on Optimization Detail, clears it from the other six report items, then
    ''' opens one of two report files.
    ''' </summary>
    Private Sub OptimizationDetailToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OptimizationDetailToolStripMenuItem.Click
        ManifestReportToolStripMenuItem.Checked = False
        SimulationSummaryToolStripMenuItem.Checked = False
        OptimizationSummaryToolStripMenuItem.Checked = False
        SimulationDetailToolStripMenuItem.Checked = False
        OptimizationDetailToolStripMenuItem.Checked = True
        DataDetailToolStripMenuItem.Checked = False
        DataSummaryToolStripMenuItem.Checked = False
        ' When mCurrentSolution is 8, the first two branches settle the choice on
        ' RoutingOptimizationON alone. For any other value, And is evaluated before Or in the
        ' third test, so a True RateOptimization still selects LS_OptRoutes.txt. Every other case
        ' falls through to LS_OptDesign.txt.
        If (mCurrentSolution = 8) And (RoutingOptimizationON) Then
            SummaryReports("LS_OptRoutes.txt")
        ElseIf (mCurrentSolution = 8) And (Not (RoutingOptimizationON)) Then
            SummaryReports("LS_OptDesign.txt")
        ElseIf (mCurrentSolution = 8) And (OptRoutingOn) Or (RateOptimization) Then
            SummaryReports("LS_OptRoutes.txt")
        ElseIf (mCurrentSolution = 8) And (HubandSpokeOn = True) Then
            SummaryReports("LS_OptRoutes.txt")
        Else
            SummaryReports("LS_OptDesign.txt")
        End If
    End Sub
    ''' <summary>
    ''' Opens a report that has already been written to LSFileFolder, so a report produced by an
    ''' earlier run is what the user sees.
    ''' </summary>
    Private Sub SummaryReports(ByVal strFile As String)
        Try
            Dim oApp As New ProcessStartInfo()
            ' The existence check uses the full path, and strFile is only widened to that path
            ' inside this branch. The not-found messages therefore name the bare file name.
            If My.Computer.FileSystem.FileExists(LSFileFolder & strFile) Then
                strFile = LSFileFolder & strFile
                oApp.WindowStyle = ProcessWindowStyle.Normal
                oApp.ErrorDialog = False
                oApp.FileName = "Notepad.exe"
                oApp.Arguments = strFile
                ' With UseShellExecute set to False, Notepad is started directly and given the
                ' path as its command-line argument, rather than the path being opened through a
                ' file association.
                oApp.UseShellExecute = False
                Process.Start(oApp)
            Else
                tsCurrentSolutionText("Msg", "                                                  Msg:  Can not open " & strFile & ".  Go to the c:/LSTemp/ folder and open " & strFile & " using MicroSoft Notepad.")
                MessageBox.Show("Can not open " & strFile)
            End If
        Catch ex As Exception
            ' Any exception from Process.Start ends here and only reaches the status text; no
            ' dialog is shown on this path.
            tsCurrentSolutionText("Msg", "                                                  Msg:  Can not find the file you are trying to open.")

        End Try
    End Sub
    ''' <summary>
    ''' Copies the checkbox state into the flag that the optimisation code reads. The same pattern
    ''' is used for the vehicle-type and fixed-ship-date flags below.
    ''' </summary>
    Private Sub cbxCommodityRestrictions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxCommodityRestrictions.CheckedChanged
        If cbxCommodityRestrictions.Checked = True Then
            mCommodityTypeRestrictionsON = True
        Else
            mCommodityTypeRestrictionsON = False
        End If
    End Sub
    Private Sub cbxVehicleTypeRestrictions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbxVehicleTypeRestrictions.CheckedChanged
        If cbxVehicleTypeRestrictions.Checked = True Then
            mVehicleTypeRestrictionsON = True
        Else
            mVehicleTypeRestrictionsON = False
        End If
    End Sub
    Private Sub chbFixedShipDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbFixedShipDate.CheckedChanged
        If chbFixedShipDate.Checked = True Then
            mFixedShipDateON = True
        Else
            mFixedShipDateON = False
        End If
    End Sub
    ''' <summary>
    ''' Clears the route fields of every row in site categories 32 and 33, whether or not the row is
    ''' dispatched, and turns dispatched markers back into plain stop types. The other clear-routes
    ''' handler calls it through PerformClick when nothing is selected in modes 7 and 8.
    ''' </summary>
    Private Sub ClearALLRoutesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearALLRoutesToolStripMenuItem1.Click
        Dim cCategory As Integer
        Dim SiteEntities As Database1DataSetTableAdapters.SiteLocationTableAdapter = New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSitesLocations As Database1DataSet.SiteLocationDataTable = New Database1DataSet.SiteLocationDataTable
        Dim intCount As Integer = 0
        ' The whole SiteLocation table is loaded into memory, and all edits below are applied to
        ' this copy until the single Update at the end.
        SiteEntities.Fill(dtSitesLocations)
        For Each drSiteLocation As Database1DataSet.SiteLocationRow In dtSitesLocations.Rows

            ' The category comes from ReadSiteCategory, not from the raw SiteCategories value, so
            ' only rows that it maps to 32 or 33 are touched.
            cCategory = ReadSiteCategory(drSiteLocation.SiteCategories, "SiteCategories")
            If cCategory = 32 Or cCategory = 33 Then
                ' SiteName1 to SiteName5 hold the route assignment for the stop, and blanking all
                ' five removes it from any route.
                drSiteLocation.SiteName1 = ""
                drSiteLocation.SiteName2 = ""
                drSiteLocation.SiteName3 = ""
                drSiteLocation.SiteName4 = ""
                drSiteLocation.SiteName5 = ""

                ' Each dispatched marker is mapped back to a plain type: DX to Delivery, PX to
                ' Pickup, BX to Backhaul and XX to Transfer. Each test runs on the already
                ' rewritten NewSiteName2, so a value holding two markers is rewritten only by the
                ' first one checked.
                If drSiteLocation.NewSiteName2.Contains("Dispatched-DX") Then
                    drSiteLocation.NewSiteName2 = "Delivery"
                    drSiteLocation.Address = "Delivery"
                    ' The first character of NewSiteName5 is replaced with the type digit and the
                    ' rest is kept; "7ABC" becomes "1ABC". A value of one character or less is
                    ' left as it is.
                    If drSiteLocation.NewSiteName5.Length > 1 Then
                        drSiteLocation.NewSiteName5 = "1" & Mid(drSiteLocation.NewSiteName5, 2)
                    End If
                    drSiteLocation.AddSiteName1 = ""
                    drSiteLocation.AddSiteName2 = ""
                    drSiteLocation.AddSiteName4 = ""
                End If
                If drSiteLocation.NewSiteName2.Contains("Dispatched-BX") Then
                    drSiteLocation.NewSiteName2 = "Backhaul"
                    drSiteLocation.Address = "Backhaul"
                    If drSiteLocation.NewSiteName5.Length > 1 Then
                        drSiteLocation.NewSiteName5 = "3" & Mid(drSiteLocation.NewSiteName5, 2)
                    End If
                    drSiteLocation.AddSiteName1 = ""
                    drSiteLocation.AddSiteName2 = ""
                    drSiteLocation.AddSiteName4 = ""
                End If
                If drSiteLocation.NewSiteName2.Contains("Dispatched-PX") Then
                    drSiteLocation.NewSiteName2 = "Pickup"
                    drSiteLocation.Address = "Pickup"
                    If drSiteLocation.NewSiteName5.Length > 1 Then
                        drSiteLocation.NewSiteName5 = "2" & Mid(drSiteLocation.NewSiteName5, 2)
                    End If
                    drSiteLocation.AddSiteName1 = ""
                    drSiteLocation.AddSiteName2 = ""
                    drSiteLocation.AddSiteName4 = ""
                End If
                If drSiteLocation.NewSiteName2.Contains("Dispatched-XX") Then
                    drSiteLocation.NewSiteName2 = "Transfer"
                    drSiteLocation.Address = "Transfer"
                    If drSiteLocation.NewSiteName5.Length > 1 Then
                        drSiteLocation.NewSiteName5 = "4" & Mid(drSiteLocation.NewSiteName5, 2)
                    End If
                    drSiteLocation.AddSiteName1 = ""
                    drSiteLocation.AddSiteName2 = ""
                    drSiteLocation.AddSiteName4 = ""
                End If
                ' The count covers every row in category 32 or 33, not only the rows whose fields
                ' actually changed.
                intCount = intCount + 1
            End If

        Next
        ' Writes the modified rows back to the database in one batch.
        SiteEntities.Update(dtSitesLocations)
        MessageBox.Show("Updated " & intCount.ToString & " records.")
    End Sub
    ''' <summary>
    ''' One handler serves both Clear All Routes and Clear Selected Routes. The path it takes
    ''' depends on ClearAllRoutes, mCurrentSolution and how many stops are selected in objSiteList.
    ''' The MessageBox results are compared as integers: 6 is Yes, 7 is No and 2 is Cancel.
    ''' </summary>
    Private Sub ClearAllRoutesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        ClearAllRoutesToolStripMenuItem.Click, ClearSelectedRoutesToolStripMenuItem.Click
        ' Result starts at 0. If no branch below assigns it, none of the clearing branches match
        ' and no rows change.
        Dim Result As Integer
        Dim cCategory As Integer
        'first clear the Data Sec Data here
        Dim SiteEntities1 As Database1DataSetTableAdapters.SiteLocationTableAdapter = New Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' Every edit in this handler is made on dtSitesLocations1 and saved through SiteEntities1.
        Dim dtSitesLocations1 As Database1DataSet.SiteLocationDataTable = New Database1DataSet.SiteLocationDataTable

        Dim SiteEntities As Database1DataSetTableAdapters.SiteLocationTableAdapter = New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSitesLocations As Database1DataSet.SiteLocationDataTable = New Database1DataSet.SiteLocationDataTable
        Dim intCount As Integer = 0
        Dim MessageTitle As String = ""
        Dim iStartID As Integer = 0
        Dim iStopID As Integer = 0
        SiteEntities1.Fill(dtSitesLocations1)
        SiteEntities.Fill(dtSitesLocations)
        ' All clearing, and the rebuild of the list, happens only while the site list control is
        ' on pnlMain, because the selection is read from it.
        If pnlMain.Controls.Contains(objSiteList) = True Then
            MessageTitle = "CLEAR ROUTES ... Transportation Optimization"
            ' A True ClearAllRoutes skips the prompt and acts as a Yes answer. It is reset at the
            ' end of this handler.
            If ClearAllRoutes = True Then
                Result = 6
            ElseIf (objSiteList.lstSites.SelectedItems.Count >= 1) And mCurrentSolution = 0 Then
                ' In mode 0 with stops highlighted: Yes clears the highlighted ID range, No clears
                ' every category 33 row, and Cancel changes nothing.
                Result = MessageBox.Show("  YES - Clear routes for highlighted stops?" & vbCrLf & _
                 "  No -  Clear only 'Selected' stops? " & vbCrLf & _
                 "  Cancel?", MessageTitle, _
                 MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            ElseIf (objSiteList.lstSites.SelectedItems.Count = 0) And mCurrentSolution = 0 Then
                ' In mode 0 with nothing highlighted, Yes clears only rows that are not
                ' dispatched, and No takes the same category 33 path as above.
                Result = MessageBox.Show("  YES - Clear ALL 'non-dispatched' routes?" & vbCrLf & "  NO - Clear only 'Selected' stops" & vbCrLf & _
                                         "  Cancel?", MessageTitle, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button3)
            ElseIf objSiteList.lstSites.SelectedItems.Count = 1 And (mCurrentSolution = 7 Or mCurrentSolution = 8) Then
                ' In modes 7 and 8, exactly one highlighted stop can be cleared after this
                ' warning. A Yes answer takes the ID-range path with the start and stop equal.
                Result = MessageBox.Show("  YES - Clear routes for 'Selected' stop?" & vbCrLf & _
                                         "   NO - Cancel", MessageTitle & "Warning ...", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            ElseIf objSiteList.lstSites.SelectedItems.Count > 1 And (mCurrentSolution = 7 Or mCurrentSolution = 8) Then
                Result = MessageBox.Show("  Clear routes for a single stop only OR go to Show Listing to clear multiple routes.", "Warning ...", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
                ' Forcing 7 here means no clearing branch runs: the No path needs mode 0, and both
                ' Yes paths need 6.
                Result = 7
            ElseIf objSiteList.lstSites.SelectedItems.Count = 0 And (mCurrentSolution = 7 Or mCurrentSolution = 8) Then
                ' With nothing highlighted in modes 7 or 8, the whole job goes to the other
                ' handler, which saves and reports its own count. Setting 2 keeps this handler
                ' from clearing anything more, so it later reports 0 records unless ClearAllRoutes
                ' was set.
                ClearALLRoutesToolStripMenuItem1.PerformClick()
                Result = 2
            End If

            ' The "No" path for mode 0 clears only category 33 rows, but does so regardless of
            ' whether they are dispatched, and reverts any dispatched markers. Category 32 rows
            ' stay as they are.
            If (Result = 7 And mCurrentSolution = 0) Then
                For Each drSiteLocation As Database1DataSet.SiteLocationRow In dtSitesLocations1.Rows
                    cCategory = ReadSiteCategory(drSiteLocation.SiteCategories, "SiteCategories")
                    If cCategory = 33 Then
                        drSiteLocation.SiteName1 = ""
                        drSiteLocation.SiteName2 = ""
                        drSiteLocation.SiteName3 = ""
                        drSiteLocation.SiteName4 = ""
                        drSiteLocation.SiteName5 = ""
                        If drSiteLocation.NewSiteName2.Contains("Dispatched-DX") Then
                            drSiteLocation.NewSiteName2 = "Delivery"
                            drSiteLocation.Address = "Delivery"
                            If drSiteLocation.NewSiteName5.Length > 1 Then
                                drSiteLocation.NewSiteName5 = "1" & Mid(drSiteLocation.NewSiteName5, 2)
                            End If
                            drSiteLocation.AddSiteName1 = ""
                            drSiteLocation.AddSiteName2 = ""
                            drSiteLocation.AddSiteName4 = ""
                        End If
                        If drSiteLocation.NewSiteName2.Contains("Dispatched-BX") Then
                            drSiteLocation.NewSiteName2 = "Backhaul"
                            drSiteLocation.Address = "Backhaul"
                            If drSiteLocation.NewSiteName5.Length > 1 Then
                                drSiteLocation.NewSiteName5 = "3" & Mid(drSiteLocation.NewSiteName5, 2)
                            End If
                            drSiteLocation.AddSiteName1 = ""
                            drSiteLocation.AddSiteName2 = ""
                            drSiteLocation.AddSiteName4 = ""
                        End If
                        If drSiteLocation.NewSiteName2.Contains("Dispatched-PX") Then
                            drSiteLocation.NewSiteName2 = "Pickup"
                            drSiteLocation.Address = "Pickup"
                            If drSiteLocation.NewSiteName5.Length > 1 Then
                                drSiteLocation.NewSiteName5 = "2" & Mid(drSiteLocation.NewSiteName5, 2)
                            End If
                            drSiteLocation.AddSiteName1 = ""
                            drSiteLocation.AddSiteName2 = ""
                            drSiteLocation.AddSiteName4 = ""
                        End If
                        If drSiteLocation.NewSiteName2.Contains("Dispatched-XX") Then
                            drSiteLocation.NewSiteName2 = "Transfer"
                            drSiteLocation.Address = "Transfer"
                            If drSiteLocation.NewSiteName5.Length > 1 Then
                                drSiteLocation.NewSiteName5 = "4" & Mid(drSiteLocation.NewSiteName5, 2)
                            End If
                            drSiteLocation.AddSiteName1 = ""
                            drSiteLocation.AddSiteName2 = ""
                            drSiteLocation.AddSiteName4 = ""
                        End If
                        intCount = intCount + 1
                    End If
                Next
                SiteEntities1.Update(dtSitesLocations1)
            ElseIf Result = 6 And objSiteList.lstSites.SelectedItems.Count = 0 Then
                ' The Yes path with no selection leaves dispatched rows alone. A row is cleared
                ' only if its NewSiteName2 does not contain "dispatched" in any letter case, and
                ' no markers are reverted here.
                For Each drSiteLocation As Database1DataSet.SiteLocationRow In dtSitesLocations1.Rows
                    cCategory = ReadSiteCategory(drSiteLocation.SiteCategories, "SiteCategories")
                    If cCategory = 32 Or cCategory = 33 Then
                        If drSiteLocation.NewSiteName2.ToLower.Contains("dispatched") = False Then
                            drSiteLocation.SiteName1 = ""
                            drSiteLocation.SiteName2 = ""
                            drSiteLocation.SiteName3 = ""
                            drSiteLocation.SiteName4 = ""
                            drSiteLocation.SiteName5 = ""
                            intCount = intCount + 1
                        End If
                    End If
                Next
                SiteEntities1.Update(dtSitesLocations1)
            ElseIf Result = 6 Then
                ' Reduces the highlighted items to one ID range. The first item sets iStartID, and
                ' each later item overwrites iStopID, so the last item in SelectedItems order
                ' wins. Selecting IDs 12, 15 and 9 gives start 12 and stop 9, and the reverse
                ' branch then clears IDs 9 through 12.
                For Each selectedItem As Sites In objSiteList.lstSites.SelectedItems
                    ' This check comes before the assignment below, so the item that sets iStartID
                    ' is not also used as the stop. An item with ID 0 leaves iStartID at 0, and
                    ' the next item is taken as the start.
                    If iStartID <> 0 Then
                        iStopID = selectedItem.ID
                    End If
                    If iStartID = 0 Then
                        iStartID = selectedItem.ID
                        ReadSiteCategory(selectedItem.SiteCategories, "SiteCategories")
                        ' With a single highlighted item, the loop is left straight away and the
                        ' range is that one ID.
                        If objSiteList.lstSites.SelectedItems.Count = 1 Then
                            iStopID = iStartID
                            GoTo jmpSelectedStop
                        End If
                    End If
                Next
jmpSelectedStop:
                ' Every row is scanned, and the ID range, not the list of selected items, decides
                ' which rows change. Rows that fall between the two ends are cleared even if they
                ' were not highlighted.
                For Each drSiteLocation As Database1DataSet.SiteLocationRow In dtSitesLocations1.Rows
                    cCategory = ReadSiteCategory(drSiteLocation.SiteCategories, "SiteCategories")
                    ' The range is inclusive at both ends. The else branch below handles a start
                    ' ID greater than the stop ID by testing the bounds the other way round.
                    If iStartID <= iStopID Then
                        If drSiteLocation.ID >= iStartID And drSiteLocation.ID <= iStopID Then
                            If cCategory = 32 Or cCategory = 33 Then
                                If drSiteLocation.NewSiteName2.Contains("Dispatched-DX") Then
                                    drSiteLocation.NewSiteName2 = "Delivery"
                                    drSiteLocation.Address = "Delivery"
                                    If drSiteLocation.NewSiteName5.Length > 1 Then
                                        drSiteLocation.NewSiteName5 = "1" & Mid(drSiteLocation.NewSiteName5, 2)
                                    End If
                                    drSiteLocation.AddSiteName1 = ""
                                    drSiteLocation.AddSiteName2 = ""
                                    drSiteLocation.AddSiteName4 = ""
                                End If
                                If drSiteLocation.NewSiteName2.Contains("Dispatched-BX") Then
                                    drSiteLocation.NewSiteName2 = "Backhaul"
                                    drSiteLocation.Address = "Backhaul"
                                    If drSiteLocation.NewSiteName5.Length > 1 Then
                                        drSiteLocation.NewSiteName5 = "3" & Mid(drSiteLocation.NewSiteName5, 2)
                                    End If
                                    drSiteLocation.AddSiteName1 = ""
                                    drSiteLocation.AddSiteName2 = ""
                                    drSiteLocation.AddSiteName4 = ""
                                End If
                                If drSiteLocation.NewSiteName2.Contains("Dispatched-PX") Then
                                    drSiteLocation.NewSiteName2 = "Pickup"
                                    drSiteLocation.Address = "Pickup"
                                    If drSiteLocation.NewSiteName5.Length > 1 Then
                                        drSiteLocation.NewSiteName5 = "2" & Mid(drSiteLocation.NewSiteName5, 2)
                                    End If
                                    drSiteLocation.AddSiteName1 = ""
                                    drSiteLocation.AddSiteName2 = ""
                                    drSiteLocation.AddSiteName4 = ""
                                End If
                                If drSiteLocation.NewSiteName2.Contains("Dispatched-XX") Then
                                    drSiteLocation.NewSiteName2 = "Transfer"
                                    drSiteLocation.Address = "Transfer"
                                    If drSiteLocation.NewSiteName5.Length > 1 Then
                                        drSiteLocation.NewSiteName5 = "4" & Mid(drSiteLocation.NewSiteName5, 2)
                                    End If
                                    drSiteLocation.AddSiteName1 = ""
                                    drSiteLocation.AddSiteName2 = ""
                                    drSiteLocation.AddSiteName4 = ""
                                End If

                                ' Unlike the handler above, the range path reverts markers first
                                ' and then blanks the route fields. Both paths end with the same
                                ' row values.
                                drSiteLocation.SiteName1 = ""
                                drSiteLocation.SiteName2 = ""
                                drSiteLocation.SiteName3 = ""
                                drSiteLocation.SiteName4 = ""
                                drSiteLocation.SiteName5 = ""
                                intCount = intCount + 1
                            End If
                        End If
                        'clear backwards
                    Else
                        ' This is the mirror of the forward range test, used when the first
                        ' selected ID is greater than the last one, for example start 12 and stop
                        ' 9.
                        If drSiteLocation.ID <= iStartID And drSiteLocation.ID >= iStopID Then
                            If cCategory = 32 Or cCategory = 33 Then
                                If drSiteLocation.NewSiteName2.Contains("Dispatched-DX") Then
                                    drSiteLocation.NewSiteName2 = "Delivery"
                                    drSiteLocation.Address = "Delivery"
                                    If drSiteLocation.NewSiteName5.Length > 1 Then
                                        drSiteLocation.NewSiteName5 = "1" & Mid(drSiteLocation.NewSiteName5, 2)
                                    End If
                                    drSiteLocation.AddSiteName1 = ""
                                    drSiteLocation.AddSiteName2 = ""
                                    drSiteLocation.AddSiteName4 = ""
                                End If
                                If drSiteLocation.NewSiteName2.Contains("Dispatched-BX") Then
                                    drSiteLocation.NewSiteName2 = "Backhaul"
                                    drSiteLocation.Address = "Backhaul"
                                    If drSiteLocation.NewSiteName5.Length > 1 Then
                                        drSiteLocation.NewSiteName5 = "3" & Mid(drSiteLocation.NewSiteName5, 2)
                                    End If
                                    drSiteLocation.AddSiteName1 = ""
                                    drSiteLocation.AddSiteName2 = ""
                                    drSiteLocation.AddSiteName4 = ""
                                End If
                                If drSiteLocation.NewSiteName2.Contains("Dispatched-PX") Then
                                    drSiteLocation.NewSiteName2 = "Pickup"
                                    drSiteLocation.Address = "Pickup"
                                    If drSiteLocation.NewSiteName5.Length > 1 Then
                                        drSiteLocation.NewSiteName5 = "2" & Mid(drSiteLocation.NewSiteName5, 2)
                                    End If
                                    drSiteLocation.AddSiteName1 = ""
                                    drSiteLocation.AddSiteName2 = ""
                                    drSiteLocation.AddSiteName4 = ""
                                End If
                                If drSiteLocation.NewSiteName2.Contains("Dispatched-XX") Then
                                    drSiteLocation.NewSiteName2 = "Transfer"
                                    drSiteLocation.Address = "Transfer"
                                    If drSiteLocation.NewSiteName5.Length > 1 Then
                                        drSiteLocation.NewSiteName5 = "4" & Mid(drSiteLocation.NewSiteName5, 2)
                                    End If
                                    drSiteLocation.AddSiteName1 = ""
                                    drSiteLocation.AddSiteName2 = ""
                                    drSiteLocation.AddSiteName4 = ""
                                End If

                                drSiteLocation.SiteName1 = ""
                                drSiteLocation.SiteName2 = ""
                                drSiteLocation.SiteName3 = ""
                                drSiteLocation.SiteName4 = ""
                                drSiteLocation.SiteName5 = ""
                                intCount = intCount + 1
                            End If
                        End If
                    End If
                Next
                ' One Update saves every row changed by whichever branch ran. If no branch ran,
                ' nothing was modified, so there is nothing to write.
                SiteEntities1.Update(dtSitesLocations1)
            End If

            ' After a manual clear in modes 0, 7 or 8, the site list is thrown away and built
            ' again so that it shows the cleared routes.
            If ClearAllRoutes = False And (mCurrentSolution = 0 Or mCurrentSolution = 7 Or mCurrentSolution = 8) Then
                radDataMgmt.Checked = True
                If pnlMain.Controls.Contains(objSiteList) = True Then
                    pnlMain.Controls.Remove(objSiteList)
                    ' objSiteList is set to Nothing so that the btnShowList handler builds a new
                    ' list.
                    objSiteList = Nothing
                    ' Button.PerformClick only raises Click when the button can be selected, which
                    ' requires it to be visible. A hidden btnShowList is therefore shown for the
                    ' call and hidden again afterwards.
                    If Not btnShowList.Visible = True Then
                        btnShowList.Visible = True
                        btnShowList.PerformClick()
                        btnShowList.Visible = False
                    Else
                        btnShowList.PerformClick()
                    End If
                End If
            End If
        End If
        ' A run triggered through ClearAllRoutes clears the flag and shows no count, so the next
        ' menu click prompts again.
        If ClearAllRoutes = True Then
            ClearAllRoutes = False
        Else
            MessageBox.Show("Updated " & intCount.ToString & " records.")
        End If
        ' Releases the second adapter and its table when the handler ends.
        If Not SiteEntities Is Nothing Then
            SiteEntities.Dispose()
            SiteEntities.Connection.Close()
            SiteEntities = Nothing
            dtSitesLocations = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Shows the display-parameter panel at its stored size and position, moves its close button to
    ''' a fixed spot and opens tab index 2. lblSelected below does the same but opens tab index 0.
    ''' </summary>
    Private Sub lblFTorLTL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblFTorLTL.Click
        pnlDisplayParameters.Visible = True
        ' DisplayParameterSizeX and the related values are set by the display-size handlers
        ' further down, so the size used here follows the current scale.
        Dim ShipDateParameterSize As Size = New Size(DisplayParameterSizeX, DisplayParameterSizeY)
        Dim ShipDateParameterLoc As Point = New Point(DisplayParameterLocX, DisplayParameterLocY)
        Dim btnDisplayParameterLoc As Point = New Point(565, 2)
        btnDisplayParametersX.Location = btnDisplayParameterLoc
        pnlDisplayParameters.Size = ShipDateParameterSize
        pnlDisplayParameters.Location = ShipDateParameterLoc
        DisplayParameters.SelectTab(2)
    End Sub
    Private Sub lblSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSelected.Click
        pnlDisplayParameters.Visible = True
        Dim ShipDateParameterSize As Size = New Size(DisplayParameterSizeX, DisplayParameterSizeY)
        Dim ShipDateParameterLoc As Point = New Point(DisplayParameterLocX, DisplayParameterLocY)
        Dim btnDisplayParameterLoc As Point = New Point(565, 2)
        btnDisplayParametersX.Location = btnDisplayParameterLoc
        pnlDisplayParameters.Size = ShipDateParameterSize
        pnlDisplayParameters.Location = ShipDateParameterLoc
        DisplayParameters.SelectTab(0)
    End Sub
    ''' <summary>
    ''' Runs the optimise list with mCurrentSolution set to 23 only while btnShowList's click
    ''' handler runs. The mode is then set back to 0 and the view is refreshed through TSBShow.
    ''' </summary>
    Private Sub Demand3DigitPostalCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Demand3DigitPostalCodeToolStripMenuItem.Click
        btnShowList.Text = "Optimize"
        ' These two radio clicks put the form into optimisation mode before the list button is
        ' clicked.
        radTryAnotherSolution.PerformClick()
        radOptimize.PerformClick()
        mCurrentSolution = 23
        ' Same visibility toggle as in the clear-routes handler, so that PerformClick actually
        ' raises Click on a hidden button.
        If Not btnShowList.Visible = True Then
            btnShowList.Visible = True
            btnShowList.PerformClick()
            btnShowList.Visible = False
        Else
            btnShowList.PerformClick()
        End If
        ' Resetting to 0 means code that runs later, including the TSBShow handler, sees mode 0
        ' and not 23.
        mCurrentSolution = 0
        TSBShow.PerformClick()
    End Sub
    ''' <summary>
    ''' Same sequence as the 3-digit version, but with mCurrentSolution set to 25 for the list
    ''' click.
    ''' </summary>
    Private Sub Demand5DigitPostalCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        Demand5DigitPostalCodeToolStripMenuItem.Click
        btnShowList.Text = "Optimize"
        radTryAnotherSolution.PerformClick()
        radOptimize.PerformClick()
        mCurrentSolution = 25
        If Not btnShowList.Visible = True Then
            btnShowList.Visible = True
            btnShowList.PerformClick()
            btnShowList.Visible = False
        Else
            btnShowList.PerformClick()
        End If
        mCurrentSolution = 0
        TSBShow.PerformClick()
    End Sub
    ''' <summary>
    ''' Double-clicking the panel switches to the enlarged scale (1.33 wide, 1.23 high) and resizes
    ''' the parameter panel.
    ''' </summary>
    Private Sub Panel5_DoubleClick(sender As Object, e As System.EventArgs) Handles Panel5.DoubleClick
        DisplaySizeX = 1.33
        DisplaySizeY = 1.23
        ' Selects item 8 in the display-options list, the same item the display-size handler
        ' checks to choose the enlarged scale.
        Me.cbxDisplayOptions.SetSelected(8, True)
        ' The widths are always computed from the fixed bases 595, 280 and 530, so repeated
        ' double-clicks do not grow the panels further. 595 × 1.33 gives 791.35, which becomes 791
        ' pixels when it is turned into a Size.
        DisplayParameterSizeX = 595 * DisplaySizeX
        ' Only the local height is scaled; DisplayParameterSizeY itself keeps its base value. With
        ' a base of 400, for example, the height is 492.
        Dim heightY As Integer = DisplayParameterSizeY * DisplaySizeY
        pnlmodelerSizeX = 280 * DisplaySizeX
        pnlmodelerSizeY = 530 * DisplaySizeY
        Dim ShipDateParameterSize As Size = New Size(DisplayParameterSizeX, heightY)
        pnlDisplayParameters.Size = ShipDateParameterSize
    End Sub

    ''' <summary>
    ''' Applies the same enlarged scale as the panel double-click and resizes the modeler panel to
    ''' 280 × 1.33 by 530 × 1.23. After rounding that is 372 by 652 pixels.
    ''' </summary>
    Private Sub pnlmodeler_DoubleClick(sender As Object, e As System.EventArgs) Handles pnlModeler.DoubleClick, lblModeler.DoubleClick, Panel3.DoubleClick
        DisplaySizeX = 1.33
        DisplaySizeY = 1.23
        Me.cbxDisplayOptions.SetSelected(8, True)
        pnlmodelerSizeX = 280 * DisplaySizeX
        pnlmodelerSizeY = 530 * DisplaySizeY
        DisplayParameterSizeX = 595 * DisplaySizeX
        Dim ShipDateParameterSize As Size = New Size(pnlmodelerSizeX, pnlmodelerSizeY)
        pnlModeler.Size = ShipDateParameterSize
    End Sub
    ''' <summary>
    ''' Reads item 8 of cbxDisplayOptions. If it is selected, the enlarged 1.33 × 1.23 scale is
    ''' applied; otherwise the scale is set back to 1 × 1. The panel sizes, the Panel8 offset and
    ''' the spacing of the product-filter label are updated to match.
    ''' </summary>
    Private Sub cbxDisplaySize_CheckedChanged(ByVal sender As System.Object, _
            ByVal e As System.EventArgs)
        ' DisplaySizeON records which scale is active, for code that reads it elsewhere.
        If cbxDisplayOptions.GetSelected(8) = True Then
            DisplaySizeX = 1.33
            DisplaySizeY = 1.23
            DisplaySizeON = True
            DisplayParameterSizeX = 595 * DisplaySizeX
            Dim heightY As Integer = DisplayParameterSizeY * DisplaySizeY
            pnlmodelerSizeX = 280 * DisplaySizeX
            pnlmodelerSizeY = 530 * DisplaySizeY
            ' At the larger scale Panel8 sits 6 pixels down instead of 1. The filter letters get
            ' four spaces between them instead of three, so they keep lining up with the wider
            ' controls.
            Dim panelDisplayParameterLocneLoc As Point = New Point(-4, 6)
            Panel8.Location = panelDisplayParameterLocneLoc
            Dim ShipDateParameterSize As Size = New Size(DisplayParameterSizeX, heightY)
            pnlDisplayParameters.Size = ShipDateParameterSize
            lblProductFilter.Text = "A    B    C    D    E"

        Else
            ' Both branches use the same formulas, so at scale 1 every size equals its base: 595,
            ' 280, 530 and DisplayParameterSizeY.
            DisplaySizeX = 1
            DisplaySizeY = 1
            DisplaySizeON = False
            DisplayParameterSizeX = 595 * DisplaySizeX
            Dim heightY As Integer = DisplayParameterSizeY * DisplaySizeY
            pnlmodelerSizeX = 280 * DisplaySizeX
            pnlmodelerSizeY = 530 * DisplaySizeY
            Dim panelDisplayParameterLocneLoc As Point = New Point(-4, 1)
            Panel8.Location = panelDisplayParameterLocneLoc
            Dim ShipDateParameterSize As Size = New Size(DisplayParameterSizeX, heightY)
            pnlDisplayParameters.Size = ShipDateParameterSize
            lblProductFilter.Text = "A   B   C   D   E"
        End If
    End Sub

    ''' <summary>
    ''' Recolours the model-settings text, runs the tsbLogixDesignCenter click handler and then
    ''' hides the solution and project controls.
    ''' </summary>
    Private Sub Label20_Click(sender As System.Object, e As System.EventArgs) Handles Label20.Click
        gbxModelSettings.ForeColor = Color.Black
        lblMaxSrvRadius.ForeColor = Color.White

        ' The toolbar button is shown only for the PerformClick call and hidden again straight
        ' after, the same pattern used for btnShowList.
        tsbLogixDesignCenter.Visible = True
        tsbLogixDesignCenter.PerformClick()
        tsbLogixDesignCenter.Visible = False
        grpSolution.Visible = False
        lbxProjects.Visible = False
    End Sub
    ''' <summary>
    ''' Shows the registered company and user taken from the SiteLocation rows with SiteCategories
    ''' 27. If the project title box holds a real name, that name is saved as the company.
    ''' </summary>
    Private Sub RegisteredUserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    RegisteredUserToolStripMenuItem.Click, lblProjectTitle.Click
        Dim SiteEntities As Database1DataSetTableAdapters.SiteLocationTableAdapter = New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSitesLocations As Database1DataSet.SiteLocationDataTable = New Database1DataSet.SiteLocationDataTable

        SiteEntities.Fill(dtSitesLocations)

        Dim blnText As Boolean = False
        For Each drSiteLocation As Database1DataSet.SiteLocationRow In dtSitesLocations.Rows
            ' Here the raw SiteCategories value is compared with 27 directly; ReadSiteCategory is
            ' not used.
            If drSiteLocation.SiteCategories = 27 Then
                ' A blank name, or the "Company Name" placeholder, counts as not registered. If
                ' several category 27 rows exist, the last one processed sets the message and the
                ' Login fields.
                If (Not drSiteLocation.SiteName = "") And (Not drSiteLocation.SiteName = "Company Name") Then
                    tsCurrentSolutionText("Msg", "                                                  Msg   ...   Company Name:  " & drSiteLocation.SiteName & "      User:  " & drSiteLocation.NewSiteName)

                    blnText = True
                    ' The row's SiteName, Address and NewSiteName are copied into the Login form's
                    ' company, project and install-folder boxes.
                    Login.txtCompanyName.Text = drSiteLocation.SiteName
                    Login.txtProjectName.Text = drSiteLocation.Address
                    Login.txtInstallFolder.Text = drSiteLocation.NewSiteName
                Else
                    tsCurrentSolutionText("Msg", "                                                  Msg   ...   Please Register on your next Login")
                End If
            End If
        Next
        ' If no usable category 27 row was found, the values already in the Login form are used.
        ' strInstallFolder and strProjectName are set from them as well.
        If blnText = False Then
            Dim strCompanyName As String = Login.txtCompanyName.Text
            strInstallFolder = Login.txtInstallFolder.Text
            strProjectName = Login.txtProjectName.Text
            If strCompanyName = "" Then
                tsCurrentSolutionText("Msg", "                                                  Msg   ...   Please Register on your next Login")
            Else
                tsCurrentSolutionText("Msg", "                                                  Msg   ...   Company Name:  " & strCompanyName & "      User:  " & strInstallFolder)
            End If
        End If


        ' The default prompt text and an empty box are both ignored, so only a typed title
        ' replaces the stored company name.
        If (Not tbxProjectTitle.Text = "-- Enter Project or Company Name --") And (Not tbxProjectTitle.Text = "") Then
            Dim strCompanyName As String = tbxProjectTitle.Text
            ' Only the first category 27 row is written. Exit Sub comes right after its Update,
            ' and if no such row exists, nothing is saved.
            For Each drSiteLocation As Database1DataSet.SiteLocationRow In dtSitesLocations.Rows
                If drSiteLocation.SiteCategories = 27 Then
                    If Not strCompanyName = "" Then
                        drSiteLocation.SiteName = strCompanyName
                        tsCurrentSolutionText("Msg", "                                                  Msg   ...   Company Name:  " & drSiteLocation.SiteName & "      User:  " & drSiteLocation.NewSiteName)

                        blnText = True
                        Login.txtCompanyName.Text = drSiteLocation.SiteName
                    Else
                        tsCurrentSolutionText("Msg", "                                                  Msg   ...   Please Register on your next Login")
                    End If
                    ' Update sends only the changed SiteName back to the database.
                    SiteEntities.Update(dtSitesLocations)
                    Exit Sub
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Picks import category 88 when ImportExtendedData is set and 24 otherwise, runs importList
    ''' with ID 0, and then refreshes the display through TSBShow.
    ''' </summary>
    Private Sub VehiclesCarriersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim iID As Integer = 0
        If ImportExtendedData = True Then
            intCategory = 88
        Else
            intCategory = 24
        End If
        importList(iID)

        TSBShow.PerformClick()

    End Sub
    ''' <summary>
    ''' Passes the fixed label "All Dispatched Orders" to DeleteOrdersToolStripMenuItem. The handler
    ''' below passes "All Demand/Orders" in the same way.
    ''' </summary>
    Private Sub DeleteDispatchedOrdersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        DeleteALLDispatchedOrdersToolStripMenuItem1.Click
        Dim strSelected As String = "All Dispatched Orders"
        DeleteOrdersToolStripMenuItem(strSelected)
    End Sub
    Private Sub DeleteAllOrdersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        DeleteAllCustomerOrderRecordsToolStripMenuItem.Click
        Dim strSelected As String = "All Demand/Orders"
        DeleteOrdersToolStripMenuItem(strSelected)
    End Sub
#End Region

End Class
