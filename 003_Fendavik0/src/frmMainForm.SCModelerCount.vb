' Summarizes supply-chain model data in the txtModeler text box and responds to the entity check
' boxes and the modeler radio button on the main form. SCModelerCount reads every SiteLocation
' row. It keeps the rows that fall inside the ID span of the selected sites, share their category
' pair and pass the current region filter, then sums five quantity slots into a count-and-totals
' text limited by the current product letters. With nothing selected, it lists entity counts taken
' from the trailing digits of labels such as lblSuppliers. The check-box handlers write those
' labels as underscores followed by an SCMCounter count, so the summary shows whatever those
' labels last held.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Net.NetworkCredential
Imports System.io.TextWriter
Imports system.IO.Stream
Imports System.Windows
Imports System.Object

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form
#Region "  Code Change Log   "



#End Region


#Region "   Form Main Counters   "



#End Region

#Region "    Global Form Variables    "


#End Region

''' <summary>
''' Builds the txtModeler summary for the sites selected in objSiteList.lstSites, or the model-wide
''' entity list when none are selected. SitesSelected is passed ByRef and comes back True whenever
''' at least one site is selected, so the caller can branch on it.
''' </summary>
Private Sub SCModelerCount(ByRef SitesSelected As Boolean)
        Dim taSiteLocation As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dtSiteLocation As New Database1DataSet.SiteLocationDataTable
        ' Loads the whole SiteLocation table; the loops below filter it in memory rather than by
        ' query.
        taSiteLocation.Fill(dtSiteLocation)
        ' sslnextID holds the first selected item's ID and sslastID the last one's; together they
        ' bound the inclusive ID span that is summed.
        Dim sslastID As Integer
        Dim sslnextID As Integer
        ' Category code of the first selected site; every row counted must carry this code or this
        ' code plus one.
        Dim ssliCurrentCat = 0
        Dim siCurrentCat As Integer
        Dim sdblQuantity1 As Double = 0
        Dim sdblQuantity2 As Double = 0
        Dim sdblQuantity3 As Double = 0
        Dim sdblQuantity4 As Double = 0
        Dim sdblQuantity5 As Double = 0
        Dim siCatCount As Integer = 0
        Dim sdblQuantity As Double = 0
        ' Five blanks is the product mask used when every product is included, so the TOTAL line
        ' keeps a fixed width.
        Dim sProduct As String = "     "
        SitesSelected = False

        ' Multiple selection: the first and last selected IDs define a span, and every row between
        ' them that passes the filters is counted, not only the selected ones.
        If objSiteList.lstSites.SelectedItems.Count > 1 Then
            ssliCurrentCat = 0
            SitesSelected = True
            For Each itm As Sites In objSiteList.lstSites.SelectedItems
                ' Each item after the first overwrites sslastID, so it ends as the last selected
                ' item's ID in list order. Items in between only matter through the span.
                If sslnextID <> 0 Then
                    sslastID = itm.ID
                End If
                If sslnextID = 0 Then
                    sslnextID = itm.ID
                    ssliCurrentCat = ReadSiteCategory(itm.SiteCategories, "SiteCategories")
                End If
                If objSiteList.lstSites.SelectedItems.Count = 1 Then
                    sslastID = sslnextID
                    Exit For
                End If
            Next

            ' Rounds an odd category down to even so the pair test below accepts both codes, e.g.
            ' 33 becomes 32 and rows with 32 or 33 match. Zero stays zero.
            If ssliCurrentCat > 0 And ssliCurrentCat Mod 2 <> 0 Then
                ssliCurrentCat = ssliCurrentCat - 1
            End If
            For Each row As Database1DataSet.SiteLocationRow In dtSiteLocation.Rows
                siCurrentCat = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                ' The span can run either way, because list order need not follow ID order; this
                ' branch handles first ID <= last ID and the Else branch the reverse.
                If sslnextID <= sslastID Then
                    ' Region test: And binds tighter than Or, so a row passes if any of these
                    ' holds. The filter has a trailing "*" and the row region starts with the
                    ' filter's stem. The regions are equal. The filter starts with "*" and the row
                    ' region contains the rest. The filter is "*" or blank. The row region is
                    ' blank, "*" or "all", which matches any filter.
                    If (mCurrentDisplayRegion.Contains("*") And row._Region.Trim().TrimEnd("*").StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*")) Or _
                        row._Region.Trim() = mCurrentDisplayRegion.Trim() Or _
                      mCurrentDisplayRegion.Trim().StartsWith("*") And row._Region.Trim().Contains(mCurrentDisplayRegion.Trim().TrimStart("*")) Or _
                      mCurrentDisplayRegion.Trim() = "*" Or mCurrentDisplayRegion.Trim() = "" Or (row._Region.Trim = "" Or row._Region.Trim = "*" Or row._Region.Trim.ToLower() = "all")) _
                      AndAlso (row.ID >= sslnextID And _
                      row.ID <= sslastID) AndAlso _
                      (siCurrentCat = ssliCurrentCat Or siCurrentCat = ssliCurrentCat + 1) _
                      Then


                        ' Customer (32/33) and distribution-center (16/17) rows add their five
                        ' quantities directly; the 2/3 rows are handled differently below.
                        If siCurrentCat = 32 Or siCurrentCat = 33 Then
                            sdblQuantity1 = sdblQuantity1 + row.Quantity1
                            sdblQuantity2 = sdblQuantity2 + row.Quantity2
                            sdblQuantity3 = sdblQuantity3 + row.Quantity3
                            sdblQuantity4 = sdblQuantity4 + row.Quantity4
                            sdblQuantity5 = sdblQuantity5 + row.Quantity5
                        ElseIf siCurrentCat = 2 Or siCurrentCat = 3 Then
                            ' For 2/3 rows, each slot whose quantity is positive receives the
                            ' row's Notes value, not the quantity itself. A row with Quantity1=5,
                            ' Quantity2=0 and Notes=40 adds 40 to slot 1 only.
                            If row.Quantity1 > 0 Then
                                sdblQuantity1 = sdblQuantity1 + row.Notes
                            End If
                            If row.Quantity2 > 0 Then
                                sdblQuantity2 = sdblQuantity2 + row.Notes
                            End If
                            If row.Quantity3 > 0 Then
                                sdblQuantity3 = sdblQuantity3 + row.Notes
                            End If
                            If row.Quantity4 > 0 Then
                                sdblQuantity4 = sdblQuantity4 + row.Notes
                            End If
                            If row.Quantity5 > 0 Then
                                sdblQuantity5 = sdblQuantity5 + row.Notes
                            End If
                        ElseIf siCurrentCat = 16 Or siCurrentCat = 17 Then
                            sdblQuantity1 = sdblQuantity1 + row.Quantity1
                            sdblQuantity2 = sdblQuantity2 + row.Quantity2
                            sdblQuantity3 = sdblQuantity3 + row.Quantity3
                            sdblQuantity4 = sdblQuantity4 + row.Quantity4
                            sdblQuantity5 = sdblQuantity5 + row.Quantity5
                        End If


                        ' Counts every row that passed the filters, including rows whose category
                        ' is 0 or another pair that adds no quantities.
                        siCatCount = siCatCount + 1

                    End If

                    ' Stops at the first row past the span, which assumes the table's rows come in
                    ' ascending ID order. Rows after that point are never examined.
                    If row.ID > sslastID Then
                        Exit For
                    End If

                Else
                    ' Reversed span: the last selected ID is the lower bound and the first
                    ' selected ID the upper bound, with the same region and category tests.
                    If (row.ID <= sslnextID And row.ID >= sslastID) AndAlso (mCurrentDisplayRegion.Contains("*") And row._Region.Trim().TrimEnd("*").StartsWith(mCurrentDisplayRegion.Trim.TrimEnd("*")) Or _
                        row._Region.Trim() = mCurrentDisplayRegion.Trim() Or _
                      mCurrentDisplayRegion.Trim().StartsWith("*") And row._Region.Trim().Contains(mCurrentDisplayRegion.Trim().TrimStart("*")) Or _
                      mCurrentDisplayRegion.Trim() = "*" Or mCurrentDisplayRegion.Trim() = "" Or (row._Region.Trim = "" Or row._Region.Trim = "*" Or row._Region.Trim.ToLower() = "all")) AndAlso _
                      (siCurrentCat = ssliCurrentCat Or _
                      siCurrentCat = ssliCurrentCat + 1) _
                        Then

                     If siCurrentCat = 32 Or siCurrentCat = 33 Then
                        sdblQuantity1 = sdblQuantity1 + row.Quantity1
                        sdblQuantity2 = sdblQuantity2 + row.Quantity2
                        sdblQuantity3 = sdblQuantity3 + row.Quantity3
                        sdblQuantity4 = sdblQuantity4 + row.Quantity4
                        sdblQuantity5 = sdblQuantity5 + row.Quantity5
                     ElseIf siCurrentCat = 2 Or siCurrentCat = 3 Then
                        If row.Quantity1 > 0 Then
                            sdblQuantity1 = sdblQuantity1 + row.Notes
                        End If
                        If row.Quantity2 > 0 Then
                            sdblQuantity2 = sdblQuantity2 + row.Notes
                        End If
                        If row.Quantity3 > 0 Then
                            sdblQuantity3 = sdblQuantity3 + row.Notes
                        End If
                        If row.Quantity4 > 0 Then
                            sdblQuantity4 = sdblQuantity4 + row.Notes
                        End If
                        If row.Quantity5 > 0 Then
                            sdblQuantity5 = sdblQuantity5 + row.Notes
                        End If
                     ElseIf siCurrentCat = 16 Or siCurrentCat = 17 Then
                        sdblQuantity1 = sdblQuantity1 + row.Quantity1
                        sdblQuantity2 = sdblQuantity2 + row.Quantity2
                        sdblQuantity3 = sdblQuantity3 + row.Quantity3
                        sdblQuantity4 = sdblQuantity4 + row.Quantity4
                        sdblQuantity5 = sdblQuantity5 + row.Quantity5
                     End If


                        siCatCount = siCatCount + 1
                    End If
                    ' Same early exit as above, against the upper bound, which here is sslnextID.
                    If row.ID > sslnextID Then
                        Exit For
                    End If

                End If
            Next
        ElseIf objSiteList.lstSites.SelectedItems.Count = 1 Then
            ' Single selection: only the row whose ID equals the selected item's ID is summed.
            ssliCurrentCat = 0
            SitesSelected = True
            For Each itm As Sites In objSiteList.lstSites.SelectedItems
                sslnextID = itm.ID
                ' Unlike the multi-select path, the category is not rounded down here. An odd code
                ' such as 33 therefore reaches the generic "SELECTED SITES" text below.
                ssliCurrentCat = ReadSiteCategory(itm.SiteCategories, "SiteCategories")
            Next

            For Each row As Database1DataSet.SiteLocationRow In dtSiteLocation.Rows
                siCurrentCat = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                ' The row.ID <> 0 guard keeps a zero ID from matching. After the first match the
                ' loop exits, so siCatCount is at most 1.
                If sslnextID = row.ID And row.ID <> 0 Then
                    If siCurrentCat = 32 Or siCurrentCat = 33 Then
                        sdblQuantity1 = sdblQuantity1 + row.Quantity1
                        sdblQuantity2 = sdblQuantity2 + row.Quantity2
                        sdblQuantity3 = sdblQuantity3 + row.Quantity3
                        sdblQuantity4 = sdblQuantity4 + row.Quantity4
                        sdblQuantity5 = sdblQuantity5 + row.Quantity5
                    ElseIf siCurrentCat = 2 Or siCurrentCat = 3 Then
                        If row.Quantity1 > 0 Then
                            sdblQuantity1 = sdblQuantity1 + row.Notes
                        End If
                        If row.Quantity2 > 0 Then
                            sdblQuantity2 = sdblQuantity2 + row.Notes
                        End If
                        If row.Quantity3 > 0 Then
                            sdblQuantity3 = sdblQuantity3 + row.Notes
                        End If
                        If row.Quantity4 > 0 Then
                            sdblQuantity4 = sdblQuantity4 + row.Notes
                        End If
                        If row.Quantity5 > 0 Then
                            sdblQuantity5 = sdblQuantity5 + row.Notes
                        End If
                    ElseIf siCurrentCat = 16 Or siCurrentCat = 17 Then
                        sdblQuantity1 = sdblQuantity1 + row.Quantity1
                        sdblQuantity2 = sdblQuantity2 + row.Quantity2
                        sdblQuantity3 = sdblQuantity3 + row.Quantity3
                        sdblQuantity4 = sdblQuantity4 + row.Quantity4
                        sdblQuantity5 = sdblQuantity5 + row.Quantity5
                    End If
                    siCatCount = siCatCount + 1
                    Exit For
                End If
            Next

        End If

        ' A blank product filter includes all five slots; otherwise each letter A to E present in
        ' the filter adds its slot to the total and its letter to the mask. For example, filter
        ' "AC" gives sdblQuantity = sdblQuantity1 + sdblQuantity3 and sProduct "A_C__".
        If mCurrentDisplayProduct.Trim() = "" Or mCurrentDisplayProduct.Trim().Contains("A") Then
            sdblQuantity += sdblQuantity1
            sProduct = "A"
        Else
            sProduct = "_"
        End If
        If mCurrentDisplayProduct.Trim() = "" Or mCurrentDisplayProduct.Trim().Contains("B") Then
            sdblQuantity += sdblQuantity2
            sProduct += "B"
        Else
            sProduct += "_"
        End If
        If mCurrentDisplayProduct.Trim() = "" Or mCurrentDisplayProduct.Trim().Contains("C") Then
            sdblQuantity += sdblQuantity3
            sProduct += "C"
        Else
            sProduct += "_"
        End If
        If mCurrentDisplayProduct.Trim() = "" Or mCurrentDisplayProduct.Trim().Contains("D") Then
            sdblQuantity += sdblQuantity4
            sProduct += "D"
        Else
            sProduct += "_"
        End If
        If mCurrentDisplayProduct.Trim() = "" Or mCurrentDisplayProduct.Trim().Contains("E") Then
            sdblQuantity += sdblQuantity5
            sProduct += "E"
        Else
            sProduct += "_"
        End If
        ' With all five products included, the mask is replaced by blanks so the TOTAL line shows
        ' no letters.
        If sProduct = "ABCDE" Then
            sProduct = "     "
        End If
        ' The text format is chosen by the even category code of the first selected site; the
        ' per-slot lines always show all five slots, whatever the product filter.
        If SitesSelected Then
            If ssliCurrentCat = 32 Then
                txtModeler.Visible = True
                btnPrevDemo.Visible = True
                btnNextDemo.Visible = True
                ' The "###,###" pattern has only optional digit placeholders, so a zero amount
                ' prints as empty text rather than "0".
                txtModeler.Text = "SELECTED CUSTOMER SITES:      " + siCatCount.ToString() + vbCrLf + "  o Quantity A:   " + sdblQuantity1.ToString("###,###") + vbCrLf + "  o Quantity B:   " + sdblQuantity2.ToString("###,###") + vbCrLf + "  o Quantity C:   " + sdblQuantity3.ToString("###,###") + vbCrLf + "  o Quantity D:   " + sdblQuantity4.ToString("###,###") + vbCrLf + "  o Quantity E:   " + sdblQuantity5.ToString("###,###") + vbCrLf + vbCrLf + "  TOTAL " + sProduct + ":     " + sdblQuantity.ToString("###,###")

            ElseIf ssliCurrentCat = 2 Then
                txtModeler.Visible = True
                btnPrevDemo.Visible = True
                btnNextDemo.Visible = True
                ' Supplier values are shown as percentages with up to three decimals; "###.###"
                ' also prints nothing for zero.
                txtModeler.Text = "SELECTED SUPPLIERS:      " + siCatCount.ToString() + vbCrLf + "  o Sourcing A:   " + sdblQuantity1.ToString("###.###") + "%" + vbCrLf + "  o Sourcing B:   " + sdblQuantity2.ToString("###.###") + "%" + vbCrLf + "  o Sourcing C:   " + sdblQuantity3.ToString("###.###") + "%" + vbCrLf + "  o Sourcing D:   " + sdblQuantity4.ToString("###.###") + "%" + vbCrLf + "  o Sourcing E:   " + sdblQuantity5.ToString("###.###") + "%" + vbCrLf + vbCrLf + "  TOTAL " + sProduct + ":     " + sdblQuantity.ToString("###.###") + "%"
            ElseIf ssliCurrentCat = 16 Then
                txtModeler.Visible = True
                btnPrevDemo.Visible = True
                btnNextDemo.Visible = True
                txtModeler.Text = "SELECTED DISTRIBUTION CENTERS:      " + siCatCount.ToString() + vbCrLf + "  o Capacity A:   " + sdblQuantity1.ToString("###,###") + vbCrLf + "  o Capacity B:   " + sdblQuantity2.ToString("###,###") + vbCrLf + "  o Capacity C:   " + sdblQuantity3.ToString("###,###") + vbCrLf + "  o Capacity D:   " + sdblQuantity4.ToString("###,###") + vbCrLf + "  o Capacity E:   " + sdblQuantity5.ToString("###,###") + vbCrLf + vbCrLf + "  TOTAL " + sProduct + ":     " + sdblQuantity.ToString("###,###")
            Else
                txtModeler.Visible = True
                btnPrevDemo.Visible = True
                btnNextDemo.Visible = True
                ' Any other category only reports how many rows were counted.
                txtModeler.Text = "SELECTED SITES:      " + siCatCount.ToString()
            End If
        Else
            ' With no selection, each entity count is the text after the last underscore of its
            ' label, e.g. "_______12" yields "12". A label without an underscore is shown whole,
            ' since LastIndexOf gives -1 and the substring starts at 0.
            If SCM_Apply Then
                txtModeler.Text = "SUPPLY CHAIN MODEL ENTITIES:      " + vbCrLf + "  o Suppliers: " + lblSuppliers.Text.Substring(lblSuppliers.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Ports and Terminals: " + lblPorts.Text.Substring(lblPorts.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Whses/Pooling Centers: " + lblWhses.Text.Substring(lblWhses.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Distribution Centers: " + lblDCs.Text.Substring(lblDCs.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Cross Docks: " + lblCrossDocks.Text.Substring(lblCrossDocks.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Intermodal Facilities: " + lblIntermodals.Text.Substring(lblIntermodals.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Vehicles: " + lblVehicles.Text.Substring(lblVehicles.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Customers/Stops: " + lblCustomers.Text.Substring(lblCustomers.Text.LastIndexOf("_") + 1)
            Else
                ' Without SCM_Apply, the list is written only into an empty box, so existing text
                ' such as a how-to message is kept.
                If txtModeler.Text = "" Then
                    txtModeler.Text = "SUPPLY CHAIN MODEL ENTITIES:      " + vbCrLf + "  o Suppliers: " + lblSuppliers.Text.Substring(lblSuppliers.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Ports and Terminals: " + lblPorts.Text.Substring(lblPorts.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Whses/Pooling Centers: " + lblWhses.Text.Substring(lblWhses.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Distribution Centers: " + lblDCs.Text.Substring(lblDCs.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Cross Docks: " + lblCrossDocks.Text.Substring(lblCrossDocks.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Intermodal Facilities: " + lblIntermodals.Text.Substring(lblIntermodals.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Vehicles: " + lblVehicles.Text.Substring(lblVehicles.Text.LastIndexOf("_") + 1) + vbCrLf + "  o Customers/Stops: " + lblCustomers.Text.Substring(lblCustomers.Text.LastIndexOf("_") + 1)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Checking shows the supplier how-to text and refreshes the supplier count label; unchecking
    ''' only hides that label and leaves txtModeler as it is.
    ''' </summary>
    Private Sub cbxSuppliers_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbxSuppliers.CheckedChanged
        If cbxSuppliers.Checked Then
            ' 2 is also the supplier category code that SCModelerCount sums.
            pbModelDisplay(2)
            ' Turns on the inbound optimization toolbar option together with suppliers.
            TSBOptInb.CheckState = CheckState.Checked
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
            txtModeler.Text = "HOW TO ADD SUPPLIERS" & vbCrLf & "  o Enter Suppliers including Source %, Ship Unit, Mode ..." & vbCrLf & "  o Enter Max Quantity to Optimize Inbound or '999999999'" & vbCrLf & "  o Enter any Ports or Intermodal Facilities (optional)" & vbCrLf & "  o Select 'Inbound Optimization' option to Optimize Sourcing" & vbCrLf & "      otherwise, Logix will use Source % to calculate sourcing." & vbCrLf & "  o Run Network Optimization."
            ' The count follows the underscores, so SCModelerCount can read it back after the last
            ' "_".
            lblSuppliers.Text = "_______" & SCMCounter("Suppliers")
        Else
            lblSuppliers.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Checking turns on the cross-dock toolbar option and clears both cross-dock radio buttons;
    ''' unchecking clears that option, empties and hides txtModeler and hides the demo navigation
    ''' buttons.
    ''' </summary>
    Private Sub cbxWhses_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbxWhses.CheckedChanged
        If cbxWhses.Checked Then
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
            RadInbXDock.Checked = False
            RadOutbXDock.Checked = False
            pbModelDisplay(14)
            TSBCrossDock.CheckState = CheckState.Checked
            txtModeler.Text = "HOW TO MODEL WHSES/POOLING CTRs" & vbCrLf & "  o Enter DCs and Candidate/Selected Whse/Pooling CTRs" & vbCrLf & "  o Select Cross Dock Optimization Option" & vbCrLf & "  o Enter 'Number of Sites' = Number of DCs" & vbCrLf & "  o Run Network Optimization for POOLING or DCDirect" & vbCrLf & "  o Check 'Solve/Cross Dock/Forced' for All WHSES"
            ' Two underscores of padding; only the digits after the last underscore are read back.
            lblWhses.Text = "__" & SCMCounter("Whses")
        Else
            lblWhses.Visible = False
            ' Cleared unconditionally here, whereas cbxXdock only clears it when cbxWhses is
            ' unchecked.
            TSBCrossDock.CheckState = CheckState.Unchecked
            txtModeler.Text = ""
            txtModeler.Visible = False
            btnPrevDemo.Visible = False
            btnNextDemo.Visible = False
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
            RadInbXDock.Checked = False
            RadOutbXDock.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Checking shows DC instructions that quote the current txtSize units; unchecking hides the
    ''' label and the modeler text.
    ''' </summary>
    Private Sub cbxDCs_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbxDCs.CheckedChanged
        If cbxDCs.Checked Then
            ' 16 is also the distribution-center category code that SCModelerCount sums.
            pbModelDisplay(16)
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
            ' txtSize.Text is read when the box is checked, so later edits to the units do not
            ' update this text.
            txtModeler.Text = "HOW TO ADD DCs" & vbCrLf & "  o Enter Any Existing and Candidate Distribution Centers" & vbCrLf & "  o Enter DC Capacity by Product in '" & txtSize.Text & "' Units" & vbCrLf & "  o 'Select' Any DCs you want in the solution or model" & vbCrLf & "  o Enter Number of Sites OR Optimize Number AND Location" & vbCrLf & "  o Link DCs/Customers using Region Codes (Sim only)" & vbCrLf & "  o Run Any Optimization or Simulation Model." & vbCrLf & "  o Use Greenfield or Proximity Option to Fine Tune Solution."
            lblDCs.Text = "____" & SCMCounter("DCs")
        Else
            lblDCs.Visible = False
            txtModeler.Text = ""
            txtModeler.Visible = False
            btnPrevDemo.Visible = False
            btnNextDemo.Visible = False
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Checking sets the cross-dock toolbar option to Unchecked, the opposite of cbxWhses.
    ''' Unchecking keeps it on while cbxWhses is still checked, because warehouses share that
    ''' option.
    ''' </summary>
    Private Sub cbxXdock_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbxXdock.CheckedChanged
        If cbxXdock.Checked Then
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
            RadInbXDock.Checked = False
            RadOutbXDock.Checked = False
            pbModelDisplay(4)
            TSBCrossDock.CheckState = CheckState.Unchecked
            txtModeler.Text = "HOW TO MODEL CROSS DOCKS" & vbCrLf & "  o Enter DCs and Candidate/Selected Cross Docks" & vbCrLf & "  o Select Cross Dock Optimization Option" & vbCrLf & "  o Enter 'Number of Sites' = DCs + Selected Cross Docks" & vbCrLf & "  o Run Network Optimization for XDOCK or DC/Direct" & vbCrLf & "  o Check 'Solve/Cross Dock/Forced' for All XDOCK"
            ' Four underscores of padding; the count is read back after the last "_".
            lblCrossDocks.Text = "____" & SCMCounter("Cross Docks")
        Else
            lblCrossDocks.Visible = False
            If Not cbxWhses.Checked = True Then
                TSBCrossDock.CheckState = CheckState.Unchecked
            End If
            txtModeler.Text = ""
            txtModeler.Visible = False
            btnPrevDemo.Visible = False
            btnNextDemo.Visible = False
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
            RadInbXDock.Checked = False
            RadOutbXDock.Checked = False
        End If
    End Sub


''' <summary>
''' Checking shows vehicle setup instructions and the vehicle count; unchecking hides the label, the
''' modeler text and the demo buttons.
''' </summary>
Private Sub cbxVehicles_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbxVehicles.CheckedChanged
    If cbxVehicles.Checked Then
        pbModelDisplay(1)
        RadInbXDock.Visible = False
        RadOutbXDock.Visible = False
        txtModeler.Text = "HOW TO ADD VEHICLE DATA" & vbCrLf & "  o Enter Vehicle Types, Times, Capacities, Speeds ..." & vbCrLf & "  o Enter AND 'Select' Distribution Centers/Depots" & vbCrLf & "  o Link Vehicle Type and DC/Depot Vehicle Type codes." & vbCrLf & "  o Follow all other Transport Optimization Rules" & vbCrLf & "  o Run Transport Simulation or Transport/Route Optimization"
        lblVehicles.Text = "_______" & SCMCounter("Vehicles")
    Else
        lblVehicles.Visible = False
        txtModeler.Text = ""
        txtModeler.Visible = False
        btnPrevDemo.Visible = False
        btnNextDemo.Visible = False
        RadInbXDock.Visible = False
        RadOutbXDock.Visible = False
    End If
End Sub

    ''' <summary>
    ''' Checking shows customer instructions, which tell the user to use the greenfield option when
    ''' no DCs are checked. Unchecking hides the customer label and the modeler text.
    ''' </summary>
    Private Sub cbxCustomers_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbxCustomers.CheckedChanged
        If cbxCustomers.Checked Then
            ' 32 is also the customer category code that SCModelerCount sums.
            pbModelDisplay(32)
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
            ' The two texts differ only in the optimization step, which depends on whether DCs are
            ' part of the model.
            If cbxDCs.Checked Then
                txtModeler.Text = "HOW TO ADD CUSTOMERS" & vbCrLf & "  o Enter Customers, Demand, Size and Count by Product" & vbCrLf & "  o Enter 'Size' Data in '" & txtSize.Text & "' Units" & vbCrLf & "  o Filter data by Region, Product, Boundary or Group" & vbCrLf & "  o Run Optimization Option" & vbCrLf & "  o 'Select' only those Customers you want in the model" & vbCrLf & "       otherwise, all Customers will be included."
            Else
                txtModeler.Text = "HOW TO ADD CUSTOMERS" & vbCrLf & "  o Enter Customers, Demand, Size and Count by Product" & vbCrLf & "  o Enter 'Size' Data in '" & txtSize.Text & "' Units" & vbCrLf & "  o Filter data by Region, Product, Boundary or Group" & vbCrLf & "  o Run Optimization Option - USE GREENFIELD OPTION" & vbCrLf & "  o 'Select' only those Customers you want in the model" & vbCrLf & "       otherwise, all Customers will be included."
            End If
            ' Counts above 9999 have at least five digits and get one padding underscore instead
            ' of two, e.g. 12345 gives "_12345" and 123 gives "__123".
            If SCMCounter("Customers") > 9999 Then
                lblCustomers.Text = "_" & SCMCounter("Customers")
            Else
                lblCustomers.Text = "__" & SCMCounter("Customers")
            End If
        Else
            lblCustomers.Visible = False
            txtModeler.Text = ""
            txtModeler.Visible = False
            btnPrevDemo.Visible = False
            btnNextDemo.Visible = False
            RadInbXDock.Visible = False
            RadOutbXDock.Visible = False
        End If
    End Sub
''' <summary>
''' CheckedChanged fires on both check and uncheck. When another radio takes the check, this handler
''' still runs, and the later branches use that radio's state.
''' </summary>
Private Sub radSCModeler_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles radSCModeler.CheckedChanged
    If radSCModeler.Checked Then
        tsbLogixDesignCenter.Visible = True
        ' The design-center toolbar button is shown only while PerformClick runs and then hidden
        ' again, so its Click handler executes without the button staying visible.
        tsbLogixDesignCenter.PerformClick()
        tsbLogixDesignCenter.Visible = False
        grpSolution.Visible = False
        grpDistModel.Visible = False
        Exit Sub
    ElseIf radOptimize.Checked Then
        btnManageMyData_info.Visible = False
        pnlResults.Visible = False
        grpSolution.Visible = False
        If pnlLogixDesign.Visible = True Then
            grpDistModel.Visible = False
        Else
            grpDistModel.Visible = True
        End If
        If pnlLogixDesign.Visible = True Then
            ' The second test decides the final visibility and position, overriding the first.
            locgrpdistmodel_location(1, adjDistributionModelResults_Y)
            grpDistModel.Visible = False
        Else
            locgrpdistmodel_location(2, 97)
            grpDistModel.Visible = True
        End If
        ' These lblZip values select the Spanish caption for the options group.
        If lblZip.Text = "SPA" Or lblZip.Text = "MEX" Or lblZip.Text = "SAM" Then
            grpDistModel.Text = "Opciones"
        Else
            grpDistModel.Text = "Model Options"
        End If
        Exit Sub
    Else
        ' Any other mode hides grpDistModel. grpSolution is shown unless the design panel is
        ' visible with lblShow_DesignCenter set to "Settings".
        btnManageMyData_info.Visible = True
        pnlResults.Visible = False
        If pnlLogixDesign.Visible = False Then
            grpSolution.Visible = True
            grpDistModel.Visible = False
        Else
            If lblShow_DesignCenter = "Settings" Then
                grpSolution.Visible = False
                grpDistModel.Visible = False
            Else
                grpSolution.Visible = True
                grpDistModel.Visible = False
            End If
        End If
    End If
End Sub

End Class
