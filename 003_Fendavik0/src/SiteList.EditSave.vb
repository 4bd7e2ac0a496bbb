' Saves the edits from the demand-edit panel back to one SiteLocation row when btnEditSave is
' clicked. The handler fills a fresh SiteLocation table through its table adapter and walks it to
' the row whose 1-based position equals intRowPosition. It then runs two validation passes: a
' quick length check on the text boxes that can abort the whole handler, then a fuller pass on the
' row's copied values that sets intErrorFlag. The integer returned by ReadSiteCategory decides
' which extra fields (Region, Address, Notes, LSZipLocID) are written, and how chboxSelectDemand
' moves the category within its pair. Only a zero flag leads to daSites.Update; afterwards the
' site list is reloaded at its previous scroll position when sRefreshListingON is set, and the
' adapter is released.
Imports System.Math
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Every path through the matched row ends in Exit For or Exit Sub, so at most one row is
    ''' edited per click. If no row's position equals intRowPosition, nothing is changed or saved
    ''' and control goes straight to the list refresh after the loop.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditSave.Click
        ' A new adapter and table are built on every click, so the edit works on a freshly loaded
        ' copy of SiteLocation. Changes reach the database only through daSites.Update further
        ' down.
        Dim daSites As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dsSites As New Database1DataSet.SiteLocationDataTable
        ' Error code shared by both validation passes: 1 quantity, 2 Trans, 3 NewSiteName for
        ' categories below 32, 4 Prdt, 6, 9 and 10 name lengths for categories 32 and up, 8
        ' non-numeric. Each failing check overwrites it, so the last failing check in code order
        ' decides which message is shown.
        Dim intErrorFlag As Integer = 0

        daSites.Fill(dsSites)
        Dim row As Database1DataSet.SiteLocationRow
        Dim rownum As Integer = 0
        ' rownum counts from 1 in the order Fill returns rows, so intRowPosition must follow the
        ' same 1-based ordering. A value of 0, or one beyond the row count, matches nothing.
        For Each row In dsSites.Rows
            rownum += 1
            If rownum = intRowPosition Then
                ' The category is read once from the row's original SiteCategories value and
                ' reused for every branch below, even after SiteCategories is raised or lowered
                ' later in this handler.
                Dim intSiteCategory As Integer = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                Try
                    ' First pass checks the raw text box lengths before anything is written to the
                    ' row. The limit is ten characters, counting signs, decimal points and commas,
                    ' so "1,234,567.8" (11 characters) fails. NewSiteName boxes are held to this
                    ' limit only for categories below 32.
                    If txtEditQuantity1.Text.Length > 10 Then
                        intErrorFlag = 1
                    End If
                    If txtEditQuantity2.Text.Length > 10 Then
                        intErrorFlag = 1
                    End If
                    If txtEditQuantity3.Text.Length > 10 Then
                        intErrorFlag = 1
                    End If
                    If txtEditQuantity4.Text.Length > 10 Then
                        intErrorFlag = 1
                    End If
                    If txtEditQuantity5.Text.Length > 10 Then
                        intErrorFlag = 1
                    End If
                    If txtEditTrans1.Text.Length > 10 Then
                        intErrorFlag = 2
                    End If
                    If txtEditTrans2.Text.Length > 10 Then
                        intErrorFlag = 2
                    End If
                    If txtEditTrans3.Text.Length > 10 Then
                        intErrorFlag = 2
                    End If
                    If txtEditTrans4.Text.Length > 10 Then
                        intErrorFlag = 2
                    End If
                    If txtEditTrans5.Text.Length > 10 Then
                        intErrorFlag = 2
                    End If
                    If txtEditNewSiteName1.Text.Length > 10 And intSiteCategory < 32 Then
                        intErrorFlag = 3
                    End If
                    If txtEditNewSiteName2.Text.Length > 10 And intSiteCategory < 32 Then
                        intErrorFlag = 3
                    End If
                    If txtEditNewSiteName3.Text.Length > 10 And intSiteCategory < 32 Then
                        intErrorFlag = 3
                    End If
                    If txtEditNewSiteName4.Text.Length > 10 And intSiteCategory < 32 Then
                        intErrorFlag = 3
                    End If
                    If txtEditNewSiteName5.Text.Length > 10 And intSiteCategory < 32 Then
                        intErrorFlag = 3
                    End If
                    If txtEditPrdt1.Text.Length > 10 Then
                        intErrorFlag = 4
                    End If
                    If txtEditPrdt2.Text.Length > 10 Then
                        intErrorFlag = 4
                    End If
                    If txtEditPrdt3.Text.Length > 10 Then
                        intErrorFlag = 4
                    End If
                    If txtEditPrdt4.Text.Length > 10 Then
                        intErrorFlag = 4
                    End If
                    If txtEditPrdt5.Text.Length > 10 Then
                        intErrorFlag = 4
                    End If
                    ' Exit Sub returns before the list refresh and the adapter disposal at the end
                    ' of the handler. The panel therefore stays open with the user's text intact,
                    ' so it can be corrected and saved again.
                    If intErrorFlag > 0 Then
                        MessageBox.Show("Entry is greater than 10 digits including any decimal points or commas.", "Please reenter.")
                        Exit Sub
                    End If
                Catch err As Exception
                    MessageBox.Show("Data Entry Error.  Please correct and reenter.")
                    Exit Sub
                End Try

                ' All twenty-five text boxes are copied onto the row unconditionally. The row is
                ' only an in-memory copy until Update, so values that later fail validation are
                ' discarded with the table.
                row.Quantity1 = txtEditQuantity1.Text
                row.Quantity2 = txtEditQuantity2.Text
                row.Quantity3 = txtEditQuantity3.Text
                row.Quantity4 = txtEditQuantity4.Text
                row.Quantity5 = txtEditQuantity5.Text
                row.Prdt1 = txtEditPrdt1.Text
                row.Prdt2 = txtEditPrdt2.Text
                row.Prdt3 = txtEditPrdt3.Text
                row.Prdt4 = txtEditPrdt4.Text
                row.Prdt5 = txtEditPrdt5.Text
                row.Trans1 = txtEditTrans1.Text
                row.Trans2 = txtEditTrans2.Text
                row.Trans3 = txtEditTrans3.Text
                row.Trans4 = txtEditTrans4.Text
                row.Trans5 = txtEditTrans5.Text
                row.NewSiteName1 = txtEditNewSiteName1.Text
                row.NewSiteName2 = txtEditNewSiteName2.Text
                row.NewSiteName3 = txtEditNewSiteName3.Text
                row.NewSiteName4 = txtEditNewSiteName4.Text
                row.NewSiteName5 = txtEditNewSiteName5.Text
                row.SiteName1 = txtEditSiteName1.Text
                row.SiteName2 = txtEditSiteName2.Text
                row.SiteName3 = txtEditSiteName3.Text
                row.SiteName4 = txtEditSiteName4.Text
                row.SiteName5 = txtEditSiteName5.Text

                ' Region handling depends on category. 24 and 25 take the box text as is.
                ' Categories 1, 26 and 27 leave Region untouched here, though category 1 may still
                ' get it in the non-DEFAULTS branch further down. Every other category stores the
                ' text, or an empty string when the box is empty.
                If intSiteCategory <> 1 And intSiteCategory <> 24 And intSiteCategory <> 25 And intSiteCategory <> 26 And intSiteCategory <> 27 Then
                    If String.IsNullOrEmpty(tbxEditDemandRegion.Text) = False Then
                        row._Region = tbxEditDemandRegion.Text
                    Else
                        row._Region = ""
                    End If
                ElseIf intSiteCategory = 24 Or intSiteCategory = 25 Then
                    row._Region = tbxEditDemandRegion.Text
                End If

                ' An empty site-name box leaves SiteName unchanged. For category 1, a name
                ' containing DEFAULT is not stored; instead btnEditMore's Click handlers are
                ' raised through PerformClick, and the rest of this save then continues.
                If String.IsNullOrEmpty(tbxEditDemandSiteName.Text) = False Then
                    If intSiteCategory = 1 And tbxEditDemandSiteName.Text.Contains("DEFAULT") Then
                        btnEditMore.PerformClick()
                    Else
                        row.SiteName = tbxEditDemandSiteName.Text
                    End If
                End If

                ' This is the same test as intSiteCategory >= 32. It runs before the stop-type block
                ' below, so it sees NewSiteName2 as typed, not the normalised name. Only when
                ' neither that name nor cbxStopType names a stop type is the mode text copied into
                ' Address and into each NewSiteNameN whose quantity is in use.
                If intSiteCategory = 32 Or intSiteCategory >= 33 Then
                    If Not (row.NewSiteName2.ToLower.Contains("cpu") _
                        Or row.NewSiteName2.ToLower.Contains("delivery") _
                        Or row.NewSiteName2.ToLower.Contains("pickup") _
                        Or row.NewSiteName2.ToLower.Contains("dispatch") _
                        Or row.NewSiteName2.ToLower.Contains("backhaul") _
                        Or row.NewSiteName2.ToLower.Contains("del") _
                        Or row.NewSiteName2.ToLower.Contains("pkup") _
                        Or row.NewSiteName2.ToLower.Contains("transfer") _
                        Or row.NewSiteName2.ToLower.Contains("xd") _
                        Or row.NewSiteName2.ToLower.Contains("bh") _
                        Or row.NewSiteName2.ToLower.Contains("dis") _
                        Or row.NewSiteName2.Contains("XX") _
                        Or row.NewSiteName2.Contains("DX") _
                        Or row.NewSiteName2.Contains("PX") _
                        Or row.NewSiteName2.Contains("BX") _
                        Or row.NewSiteName2.ToLower.Contains("no routes") _
                        Or cbxStopType.Text = "Delivery" _
                        Or cbxStopType.Text = "Pickup" _
                        Or cbxStopType.Text = "Backhaul" _
                        Or cbxStopType.Text = "Dispatch" _
                        Or cbxStopType.Text = "Transfer" _
                        Or cbxStopType.Text = "CPU" _
                        Or cbxStopType.Text = "No Routes" _
                        Or cbxStopType.Text = "None") Then
                        ' Quantities are tested here as raw box text, before blanks are turned
                        ' into "0" below. With quantities "5", "0", "", "3" and "0", only
                        ' NewSiteName1 and NewSiteName4 receive the mode text.
                        If Not String.IsNullOrEmpty(txtEditDemandMode.Text) Then
                            row.Address = txtEditDemandMode.Text
                            If (row.Quantity1 <> "" And row.Quantity1 <> "0") Then
                                row.NewSiteName1 = txtEditDemandMode.Text
                            End If
                            If (row.Quantity2 <> "" And row.Quantity2 <> "0") Then
                                row.NewSiteName2 = txtEditDemandMode.Text
                            End If
                            If (row.Quantity3 <> "" And row.Quantity3 <> "0") Then
                                row.NewSiteName3 = txtEditDemandMode.Text
                            End If
                            If (row.Quantity4 <> "" And row.Quantity4 <> "0") Then
                                row.NewSiteName4 = txtEditDemandMode.Text
                            End If
                            If (row.Quantity5 <> "" And row.Quantity5 <> "0") Then
                                row.NewSiteName5 = txtEditDemandMode.Text
                            End If
                        End If
                    End If
                End If

                ' For categories 16 and 17 the mode text is turned into a numeric code in
                ' LSZipLocID, keeping any 100 offset the row already carries. A row holding 104
                ' edited to "Rail" becomes 103, while a row holding exactly 100 is not above 100,
                ' gets no offset and becomes 3. Sea, LCL and FCL all give 2, and text matching
                ' none of the listed modes leaves LSZipLocID as it was.
                If intSiteCategory = 16 Or intSiteCategory = 17 Then
                    If Not String.IsNullOrEmpty(txtEditDemandMode.Text) Then
                        If row.LSZipLocID > 100 Then
                            intdummy = 100
                        Else
                            intdummy = 0
                        End If
                        If txtEditDemandMode.Text = "Air" Then
                            row.LSZipLocID = 1 + intdummy
                        End If
                        If txtEditDemandMode.Text = "Sea" Then
                            row.LSZipLocID = 2 + intdummy
                        End If
                        If txtEditDemandMode.Text = "LCL" Then
                            row.LSZipLocID = 2 + intdummy
                        End If
                        If txtEditDemandMode.Text = "FCL" Then
                            row.LSZipLocID = 2 + intdummy
                        End If
                        If txtEditDemandMode.Text = "Rail" Then
                            row.LSZipLocID = 3 + intdummy
                        End If
                        If txtEditDemandMode.Text = "Road" Then
                            row.LSZipLocID = 4 + intdummy
                        End If
                        If txtEditDemandMode.Text = "Rnd Trip" Then
                            row.LSZipLocID = 5 + intdummy
                        End If
                        If txtEditDemandMode.Text = "Intermodal" Then
                            row.LSZipLocID = 7 + intdummy
                        End If
                        If txtEditDemandMode.Text = "Transit" Then
                            row.LSZipLocID = 11 + intdummy
                        End If
                        If txtEditDemandMode.Text = "LTL/TL" Then
                            row.LSZipLocID = 6 + intdummy
                        End If
                        If txtEditDemandMode.Text = "LTL/MI" Then
                            row.LSZipLocID = 8 + intdummy
                        End If
                        If txtEditDemandMode.Text = "LTL/LB" Then
                            row.LSZipLocID = 9 + intdummy
                        End If
                        If txtEditDemandMode.Text = "LTL/LD" Then
                            row.LSZipLocID = 10 + intdummy
                        End If
                    End If
                End If

                With row
                    ' Stop-type normalisation runs for every category. sitetest is the lower-cased
                    ' NewSiteName2 as it now stands, so the word tokens match in any case, while
                    ' DX, PX, BX and XX are matched case-sensitively on the original. This list
                    ' also includes "pick", which the category-32 test above lacks. When no token
                    ' matches, cbxStopType is ignored entirely and NewSiteName2 is kept as typed.
                    Dim mode As String
                    Dim sitetest As String = .NewSiteName2.ToLower
                    If sitetest.Contains("cpu") Or sitetest.Contains("pickup") Or sitetest.Contains("delivery") _
                        Or sitetest.Contains("backhaul") Or sitetest.Contains("dispatch") Or sitetest.Contains("pick") Or sitetest.Contains("del") _
                        Or sitetest.Contains("bh") Or sitetest.Contains("transfer") Or sitetest.Contains("xd") Or sitetest.Contains("dis") Or .NewSiteName2.Contains("DX") _
                        Or .NewSiteName2.Contains("PX") Or .NewSiteName2.Contains("BX") Or .NewSiteName2.Contains("XX") Or sitetest.Contains("no routes") Then
                        ' Each stop type yields a one-character mode digit and a fixed name for
                        ' NewSiteName2. Every branch assigns mode, so it is defined when spliced
                        ' into NewSiteName5 below. The fixed names contain the tokens themselves
                        ' ("Dispatched-DX" contains "dis" and "DX"), so a later save of the same
                        ' row enters this block again.
                        If cbxStopType.Text = "Pickup" Then
                            mode = "2"
                            .NewSiteName2 = "Pickup"
                        ElseIf cbxStopType.Text = "Backhaul" Then
                            mode = "3"
                            .NewSiteName2 = "Backhaul"
                        ElseIf cbxStopType.Text = "Delivery" Then
                            mode = "1"
                            .NewSiteName2 = "Delivery"
                        ElseIf cbxStopType.Text = "Transfer" Then
                            mode = "4"
                            .NewSiteName2 = "Transfer"
                        ElseIf cbxStopType.Text = "CPU" Then
                            mode = "0"
                            .NewSiteName2 = "CPU"
                        ElseIf cbxStopType.Text = "Dispatch" Then
                            ' The Dispatch subtype comes from the first character of NewSiteName5
                            ' when that field has at least two characters. Leading 1 to 4 select
                            ' modes 5 to 8 with suffixes DX, PX, BX and XX. Any other leading
                            ' character, or a shorter field, falls back to mode 5 and
                            ' Dispatched-DX. For example, NewSiteName5 starting "3" gives mode 7
                            ' and Dispatched-BX.
                            If Len(.NewSiteName5) > 1 Then
                                If .NewSiteName5(0) = "1" Then
                                    mode = "5"
                                    .NewSiteName2 = "Dispatched-DX"
                                ElseIf .NewSiteName5(0) = "2" Then
                                    mode = "6"
                                    .NewSiteName2 = "Dispatched-PX"
                                ElseIf .NewSiteName5(0) = "3" Then
                                    mode = "7"
                                    .NewSiteName2 = "Dispatched-BX"
                                ElseIf .NewSiteName5(0) = "4" Then
                                    mode = "8"
                                    .NewSiteName2 = "Dispatched-XX"
                                Else
                                    mode = "5"
                                    .NewSiteName2 = "Dispatched-DX"
                                End If
                            Else
                                mode = "5"
                                .NewSiteName2 = "Dispatched-DX"
                            End If
                        ElseIf cbxStopType.Text = "No Routes" Then
                            mode = "9"
                            .NewSiteName2 = "No Routes"
                        ElseIf cbxStopType.Text = "None" Then
                            ' None clears both NewSiteName2 and NewSiteName5, so the length test
                            ' below sees an empty string and no mode digit is written.
                            mode = "0"
                            .NewSiteName2 = ""
                            .NewSiteName5 = ""
                        Else
                            ' An empty or unrecognised stop type gives mode 0. It blanks
                            ' NewSiteName2 only if that already holds one of the fixed names, so
                            ' free text that merely contains a token is kept.
                            mode = "0"
                            If .NewSiteName2 = "Pickup" Or .NewSiteName2 = "Backhaul" _
                                Or .NewSiteName2 = "Delivery" Or .NewSiteName2 = "Transfer" _
                                Or .NewSiteName2 = "CPU" Or .NewSiteName2.Contains("Dispatched") Or .NewSiteName2 = "No Routes" Then
                                .NewSiteName2 = ""
                            End If
                        End If
                        ' A NewSiteName5 of 19 or more characters carries the mode in its first
                        ' character: that character is dropped and the new digit prepended,
                        ' leaving the length unchanged. A 19-character value starting "1" with
                        ' stop type Backhaul becomes "3" followed by the same 18 characters.
                        ' Shorter values are left alone.
                        If .NewSiteName5.Length >= 19 Then
                            .NewSiteName5 = .NewSiteName5.Remove(0, 1)
                            .NewSiteName5 = mode & .NewSiteName5
                        End If
                    End If
                    ' Second pass works on the row's copied values after normalisation. Oversized
                    ' or invalid fields are reset to "0" and flagged. Update only runs when
                    ' intErrorFlag is 0, so these resets never reach the database; they only
                    ' affect the later checks in this block.
                    If .Quantity1.Length > 10 Then
                        intErrorFlag = 1
                        .Quantity1 = "0"
                    End If
                    If .Quantity2.Length > 10 Then
                        intErrorFlag = 1
                        .Quantity2 = "0"
                    End If
                    If .Quantity3.Length > 10 Then
                        intErrorFlag = 1
                        .Quantity3 = "0"
                    End If
                    If .Quantity4.Length > 10 Then
                        intErrorFlag = 1
                        .Quantity4 = "0"
                    End If
                    If .Quantity5.Length > 10 Then
                        intErrorFlag = 1
                        .Quantity5 = "0"
                    End If
                    ' Empty quantities become "0" before the numeric test. A blank box is
                    ' therefore accepted as zero rather than flagged as non-numeric, and the CDec
                    ' calls in the capacity branch always receive text.
                    If .Quantity1 = "" Then
                        .Quantity1 = "0"
                    End If
                    If .Quantity2 = "" Then
                        .Quantity2 = "0"
                    End If
                    If .Quantity3 = "" Then
                        .Quantity3 = "0"
                    End If
                    If .Quantity4 = "" Then
                        .Quantity4 = "0"
                    End If
                    If .Quantity5 = "" Then
                        .Quantity5 = "0"
                    End If
                    ' IsNumeric applies VB's culture-aware conversion rules rather than a strict
                    ' digit check. Anything it rejects sets flag 8, reported as "Entry must be
                    ' numeric" unless a later check overwrites the flag.
                    If Not IsNumeric(.Quantity1) And .Quantity1 <> "" Then
                        intErrorFlag = 8
                        .Quantity1 = "0"
                    End If
                    If Not IsNumeric(.Quantity2) And .Quantity2 <> "" Then
                        intErrorFlag = 8
                        .Quantity2 = "0"
                    End If
                    If Not IsNumeric(.Quantity3) And .Quantity3 <> "" Then
                        intErrorFlag = 8
                        .Quantity3 = "0"
                    End If
                    If Not IsNumeric(.Quantity4) And .Quantity4 <> "" Then
                        intErrorFlag = 8
                        .Quantity4 = "0"
                    End If
                    If Not IsNumeric(.Quantity5) And .Quantity5 <> "" Then
                        intErrorFlag = 8
                        .Quantity5 = "0"
                    End If
                    ' The total is checked only when longer than 10 characters. For categories 16
                    ' and 17 it may carry extra text. With both brackets, only the part before the
                    ' first "[" is limited, so "1234567890[abc]" passes. Otherwise, with a dash,
                    ' only the part after the first dash is limited, so "AB-1234567890" passes.
                    ' Any other long total sets flag 1. Unlike the row fields, resetting
                    ' txtEditTotal changes what the user sees.
                    If txtEditTotal.Text.Length > 10 Then
                        If intSiteCategory = 16 Or intSiteCategory = 17 Then
                            If txtEditTotal.Text.Contains("[") And txtEditTotal.Text.Contains("]") Then
                                If txtEditTotal.Text.Remove(txtEditTotal.Text.IndexOf("[")).Length > 10 Then
                                    intErrorFlag = 1
                                    txtEditTotal.Text = "0"
                                End If
                            ElseIf txtEditTotal.Text.Contains("-") Then
                                If txtEditTotal.Text.Substring(txtEditTotal.Text.IndexOf("-") + 1).Length > 10 Then
                                    intErrorFlag = 1
                                    txtEditTotal.Text = "0"
                                End If
                            Else
                                intErrorFlag = 1
                                txtEditTotal.Text = "0"
                            End If
                        Else
                            intErrorFlag = 1
                            txtEditTotal.Text = "0"
                        End If
                    End If
                    If .Trans1.Length > 10 Then
                        intErrorFlag = 2
                        .Trans1 = "0"
                    End If
                    If .Trans2.Length > 10 Then
                        intErrorFlag = 2
                        .Trans2 = "0"
                    End If
                    If .Trans3.Length > 10 Then
                        intErrorFlag = 2
                        .Trans3 = "0"
                    End If
                    If .Trans4.Length > 10 Then
                        intErrorFlag = 2
                        .Trans4 = "0"
                    End If
                    If .Trans5.Length > 10 Then
                        intErrorFlag = 2
                        .Trans5 = "0"
                    End If
                    ' For categories below 32, all five NewSiteName values share the 10-character
                    ' limit (flag 3), and an empty one becomes "0". Categories 32 and up skip both
                    ' steps, so their empty names stay empty.
                    If .NewSiteName1.Length > 10 And intSiteCategory < 32 Then
                        intErrorFlag = 3
                        .NewSiteName1 = "0"
                    End If
                    If .NewSiteName2.Length > 10 And intSiteCategory < 32 Then
                        intErrorFlag = 3
                        .NewSiteName2 = "0"
                    End If
                    If .NewSiteName3.Length > 10 And intSiteCategory < 32 Then
                        intErrorFlag = 3
                        .NewSiteName3 = "0"
                    End If
                    If .NewSiteName4.Length > 10 And intSiteCategory < 32 Then
                        intErrorFlag = 3
                        .NewSiteName4 = "0"
                    End If
                    If .NewSiteName5.Length > 10 And intSiteCategory < 32 Then
                        intErrorFlag = 3
                        .NewSiteName5 = "0"
                    End If
                    If .NewSiteName1 = "" And intSiteCategory < 32 Then
                        .NewSiteName1 = "0"
                    End If
                    If .NewSiteName2 = "" And intSiteCategory < 32 Then
                        .NewSiteName2 = "0"
                    End If
                    If .NewSiteName3 = "" And intSiteCategory < 32 Then
                        .NewSiteName3 = "0"
                    End If
                    If .NewSiteName4 = "" And intSiteCategory < 32 Then
                        .NewSiteName4 = "0"
                    End If
                    If .NewSiteName5 = "" And intSiteCategory < 32 Then
                        .NewSiteName5 = "0"
                    End If
                    ' Categories 32 and up use limits keyed on whether the normalised NewSiteName2
                    ' holds a stop-type token; the match is case-sensitive, and "Dispatch" also
                    ' matches the Dispatched names. Without a token, NewSiteName1, 3, 4 and 5 may
                    ' have at most 20 characters (flag 6); with one, they may reach 35 (flags 9
                    ' and 10). NewSiteName2 itself is always held to 20, which every fixed name
                    ' fits.
                    If .NewSiteName1.Length > 20 And intSiteCategory >= 32 _
                        And Not .NewSiteName2.Contains("CPU") And Not .NewSiteName2.Contains("Backhaul") And Not .NewSiteName2.Contains("Transfer") _
                        And Not .NewSiteName2.Contains("Delivery") And Not .NewSiteName2.Contains("Dispatch") And Not .NewSiteName2.Contains("Pickup") _
                        And Not .NewSiteName2.Contains("XX") And Not .NewSiteName2.Contains("DX") And Not .NewSiteName2.Contains("PX") And Not .NewSiteName2.Contains("BX") _
                        And Not .NewSiteName2.Contains("No Routes") Then
                        intErrorFlag = 6
                        .NewSiteName1 = "0"
                    End If
                    ' Example: with NewSiteName2 = "Pickup", a 30-character NewSiteName1 passes
                    ' and a 36-character one sets flag 9. With NewSiteName2 = "Air", the same 30
                    ' characters set flag 6 in the check above.
                    If .NewSiteName1.Length > 35 And intSiteCategory >= 32 _
                        And (.NewSiteName2.Contains("CPU") Or .NewSiteName2.Contains("Backhaul") Or .NewSiteName2.Contains("Transfer") _
                        Or .NewSiteName2.Contains("Delivery") Or .NewSiteName2.Contains("Dispatch") Or .NewSiteName2.Contains("Pickup") _
                        Or .NewSiteName2.Contains("DX") Or .NewSiteName2.Contains("PX") Or .NewSiteName2.Contains("BX") Or .NewSiteName2.Contains("XX") _
                        Or .NewSiteName2.Contains("No Routes")) Then
                        intErrorFlag = 9
                        .NewSiteName1 = "0"
                    End If
                    If .NewSiteName2.Length > 20 And intSiteCategory >= 32 Then
                        intErrorFlag = 6
                        .NewSiteName2 = "0"
                    End If
                    If .NewSiteName3.Length > 20 And intSiteCategory >= 32 _
                        And Not .NewSiteName2.Contains("CPU") And Not .NewSiteName2.Contains("Backhaul") And Not .NewSiteName2.Contains("Transfer") _
                        And Not .NewSiteName2.Contains("Delivery") And Not .NewSiteName2.Contains("Dispatch") And Not .NewSiteName2.Contains("Pickup") _
                        And Not .NewSiteName2.Contains("XX") And Not .NewSiteName2.Contains("DX") And Not .NewSiteName2.Contains("PX") And Not .NewSiteName2.Contains("BX") _
                        And Not .NewSiteName2.Contains("No Routes") Then
                        intErrorFlag = 6
                        .NewSiteName3 = "0"
                    End If
                    If .NewSiteName4.Length > 20 And intSiteCategory >= 32 _
                        And Not .NewSiteName2.Contains("CPU") And Not .NewSiteName2.Contains("Backhaul") And Not .NewSiteName2.Contains("Transfer") _
                        And Not .NewSiteName2.Contains("Delivery") And Not .NewSiteName2.Contains("Dispatch") And Not .NewSiteName2.Contains("Pickup") _
                        And Not .NewSiteName2.Contains("XX") And Not .NewSiteName2.Contains("DX") And Not .NewSiteName2.Contains("PX") And Not .NewSiteName2.Contains("BX") _
                        And Not .NewSiteName2.Contains("No Routes") Then
                        intErrorFlag = 6
                        .NewSiteName4 = "0"
                    End If
                    If .NewSiteName5.Length > 20 And intSiteCategory >= 32 _
                        And Not .NewSiteName2.Contains("CPU") And Not .NewSiteName2.Contains("Backhaul") And Not .NewSiteName2.Contains("Transfer") _
                        And Not .NewSiteName2.Contains("Delivery") And Not .NewSiteName2.Contains("Dispatch") And Not .NewSiteName2.Contains("Pickup") _
                        And Not .NewSiteName2.Contains("XX") And Not .NewSiteName2.Contains("DX") And Not .NewSiteName2.Contains("PX") And Not .NewSiteName2.Contains("BX") _
                        And Not .NewSiteName2.Contains("No Routes") Then
                        intErrorFlag = 6
                        .NewSiteName5 = "0"
                    End If
                    If .NewSiteName3.Length > 35 And intSiteCategory >= 32 _
                    And (.NewSiteName2.Contains("CPU") Or .NewSiteName2.Contains("Backhaul") Or .NewSiteName2.Contains("Transfer") _
                    Or .NewSiteName2.Contains("Delivery") Or .NewSiteName2.Contains("Dispatch") Or .NewSiteName2.Contains("Pickup") _
                    Or .NewSiteName2.Contains("DX") Or .NewSiteName2.Contains("PX") Or .NewSiteName2.Contains("BX") Or .NewSiteName2.Contains("XX") _
                    Or .NewSiteName2.Contains("No Routes")) Then
                        intErrorFlag = 10
                        .NewSiteName3 = "0"
                    End If

                    If .NewSiteName4.Length > 35 And intSiteCategory >= 32 _
               And (.NewSiteName2.Contains("CPU") Or .NewSiteName2.Contains("Backhaul") Or .NewSiteName2.Contains("Transfer") _
               Or .NewSiteName2.Contains("Delivery") Or .NewSiteName2.Contains("Dispatch") Or .NewSiteName2.Contains("Pickup") _
                    Or .NewSiteName2.Contains("DX") Or .NewSiteName2.Contains("PX") Or .NewSiteName2.Contains("BX") Or .NewSiteName2.Contains("XX") _
                    Or .NewSiteName2.Contains("No Routes")) Then
                        intErrorFlag = 10
                        .NewSiteName4 = "0"
                    End If
                    If .NewSiteName5.Length > 35 And intSiteCategory >= 32 _
                   And (.NewSiteName2.Contains("CPU") Or .NewSiteName2.Contains("Backhaul") Or .NewSiteName2.Contains("Transfer") _
                   Or .NewSiteName2.Contains("Delivery") Or .NewSiteName2.Contains("Dispatch") Or .NewSiteName2.Contains("Pickup") _
                        Or .NewSiteName2.Contains("DX") Or .NewSiteName2.Contains("PX") Or .NewSiteName2.Contains("BX") Or .NewSiteName2.Contains("XX") _
                        Or .NewSiteName2.Contains("No Routes")) Then
                        intErrorFlag = 10
                        .NewSiteName5 = "0"
                    End If
                    ' Prdt fields are treated like the quantities: over 10 characters sets flag 4,
                    ' empty becomes "0", non-numeric sets flag 8. These checks run last, so a Prdt
                    ' failure decides the message even when an earlier field also failed. A
                    ' non-numeric Quantity1 plus an 11-character Prdt2 shows the too-large
                    ' message.
                    If .Prdt1.Length > 10 Then
                        intErrorFlag = 4
                        .Prdt1 = "0"
                    End If
                    If .Prdt2.Length > 10 Then
                        intErrorFlag = 4
                        .Prdt2 = "0"
                    End If
                    If .Prdt3.Length > 10 Then
                        intErrorFlag = 4
                        .Prdt3 = "0"
                    End If
                    If .Prdt4.Length > 10 Then
                        intErrorFlag = 4
                        .Prdt4 = "0"
                    End If
                    If .Prdt5.Length > 10 Then
                        intErrorFlag = 4
                        .Prdt5 = "0"
                    End If
                    If .Prdt1 = "" Then
                        .Prdt1 = "0"
                    End If
                    If .Prdt2 = "" Then
                        .Prdt2 = "0"
                    End If
                    If .Prdt3 = "" Then
                        .Prdt3 = "0"
                    End If
                    If .Prdt4 = "" Then
                        .Prdt4 = "0"
                    End If
                    If .Prdt5 = "" Then
                        .Prdt5 = "0"
                    End If
                    If Not IsNumeric(.Prdt1) And .Prdt1 <> "" Then
                        intErrorFlag = 8
                        .Prdt1 = "0"
                    End If
                    If Not IsNumeric(.Prdt2) And .Prdt2 <> "" Then
                        intErrorFlag = 8
                        .Prdt2 = "0"
                    End If
                    If Not IsNumeric(.Prdt3) And .Prdt3 <> "" Then
                        intErrorFlag = 8
                        .Prdt3 = "0"
                    End If
                    If Not IsNumeric(.Prdt4) And .Prdt4 <> "" Then
                        intErrorFlag = 8
                        .Prdt4 = "0"
                    End If
                    If Not IsNumeric(.Prdt5) And .Prdt5 <> "" Then
                        intErrorFlag = 8
                        .Prdt5 = "0"
                    End If
                End With

                ' From here each category writes its own extra fields, toggles its category and
                ' saves. A checked box moves the category to the odd member of its pair, and an
                ' unchecked box moves it back to the even member; a category already in the
                ' requested state is left as is. The DEFAULTS case below is the exception and only
                ' moves 0 to 1.
                If intErrorFlag = 0 Then

                    ' Categories 32 and above save here and leave the loop, skipping every
                    ' lower-category branch. Checked moves only 32 to 33; unchecked lowers any
                    ' value of 33 or more by one, so 34 unchecked becomes 33.
                    If intSiteCategory >= 32 Then
                        If chboxSelectDemand.Checked = True Then
                            If intSiteCategory = 32 Then
                                row.SiteCategories = row.SiteCategories + 1
                            End If
                        Else
                            If intSiteCategory >= 33 Then
                                row.SiteCategories = row.SiteCategories - 1
                            End If
                        End If
                        ' Update writes the row's changes back through the adapter. The UI reset
                        ' that follows clears the selection, hides the edit panel and the
                        ' selection controls, and sets the two buttons' text back to black.
                        daSites.Update(dsSites)
                        lstSites.ClearSelected()
                        pnlEditDemand.Visible = False
                        btnSelect.Visible = False
                        btnShowDetails.Visible = False
                        btnDeleteSelected.Visible = False
                        btnClearSelected.Visible = False
                        lblSelected.Visible = False
                        btnShowDetails.ForeColor = Color.Black
                        btnClearSelected.ForeColor = Color.Black
                        Exit For
                    End If
                    ' For capacity categories, the total box supplies the value stored in Address.
                    ' A zero total while some quantity is positive triggers an offer to use the
                    ' largest quantity instead.
                    If intSiteCategory = 4 Or intSiteCategory = 5 _
                    Or intSiteCategory = 14 Or intSiteCategory = 15 Or intSiteCategory = 16 Or intSiteCategory = 17 Then

                        Try
                            Dim sQty As String
                            If String.IsNullOrEmpty(txtEditTotal.Text.Trim) Then
                                txtEditTotal.Text = "0"
                            End If
                            ' sQty is only the numeric part used for the zero test: for 16 and 17,
                            ' the text before the first "[" or after the first dash. Address later
                            ' receives the full box text, so "0[abc]" tests as 0 but is stored
                            ' whole unless the prompt replaces it.
                            If intSiteCategory = 16 Or intSiteCategory = 17 Then
                                If txtEditTotal.Text.Contains("[") And txtEditTotal.Text.Contains("]") Then
                                    sQty = txtEditTotal.Text.Remove(txtEditTotal.Text.IndexOf("["))
                                ElseIf txtEditTotal.Text.Contains("-") Then
                                    sQty = txtEditTotal.Text.Substring(txtEditTotal.Text.IndexOf("-") + 1)
                                Else
                                    sQty = txtEditTotal.Text
                                End If
                            Else
                                sQty = txtEditTotal.Text
                            End If
                            ' Every quantity is numeric text by now, so CDec can fail only on
                            ' sQty. Non-numeric total text such as "abc" lands in the Catch, shows
                            ' the capacity message and leaves the loop without saving.
                            If (CDec(sQty) = 0 And CDec(row.Quantity1.Trim) > 0) _
                                Or (CDec(sQty) = 0 And CDec(row.Quantity2.Trim) > 0) _
                                Or (CDec(sQty) = 0 And CDec(row.Quantity3.Trim) > 0) _
                                Or (CDec(sQty) = 0 And CDec(row.Quantity4.Trim) > 0) _
                                Or (CDec(sQty) = 0 And CDec(row.Quantity5.Trim) > 0) Then
                                ' Nothing for a Decimal is 0, so sMax starts at zero and ends as
                                ' the largest quantity. With quantities 0, 5, 12.5, 0 and 0 it
                                ' becomes 12.5.
                                Dim sMax As Decimal = Nothing
                                If CDec(row.Quantity1.Trim) > sMax Then
                                    sMax = row.Quantity1.Trim
                                End If
                                If CDec(row.Quantity2.Trim) > sMax Then
                                    sMax = row.Quantity2.Trim
                                End If
                                If CDec(row.Quantity3.Trim) > sMax Then
                                    sMax = row.Quantity3.Trim
                                End If
                                If CDec(row.Quantity4.Trim) > sMax Then
                                    sMax = row.Quantity4.Trim
                                End If
                                If CDec(row.Quantity5.Trim) > sMax Then
                                    sMax = row.Quantity5.Trim
                                End If

                                ' Yes writes the maximum into the box; No and Cancel both set it
                                ' to "0", and the save goes ahead in every case. Continuing the
                                ' example, Yes leads to 12.5 being stored in Address.
                                Dim myResult As Integer = MessageBox.Show("Set Total Capacity to " & CDbl(sMax) & "?", "Maximum or Total Capacity is equal to zero.", _
                             MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                                If myResult = DialogResult.Yes Then
                                    txtEditTotal.Text = CDbl(sMax)
                                Else
                                    txtEditTotal.Text = "0"
                                End If
                            Else
                                intErrorFlag = 0
                            End If
                            If intErrorFlag = 0 Then
                                row.Address = txtEditTotal.Text
                                ' Each capacity pair (4/5, 14/15, 16/17) toggles with the
                                ' checkbox. Only the test matching the category can change it,
                                ' since the three ranges do not overlap.
                                If intSiteCategory >= 16 And intSiteCategory <= 17 Then
                                    If chboxSelectDemand.Checked = True Then
                                        If intSiteCategory = 16 Then
                                            row.SiteCategories = row.SiteCategories + 1
                                        End If
                                    Else
                                        If intSiteCategory = 17 Then
                                            row.SiteCategories = row.SiteCategories - 1
                                        End If
                                    End If
                                End If
                                If intSiteCategory >= 4 And intSiteCategory <= 5 Then
                                    If chboxSelectDemand.Checked = True Then
                                        If intSiteCategory = 4 Then
                                            row.SiteCategories = row.SiteCategories + 1
                                        End If
                                    Else
                                        If intSiteCategory = 5 Then
                                            row.SiteCategories = row.SiteCategories - 1
                                        End If
                                    End If
                                End If
                                If intSiteCategory >= 14 And intSiteCategory <= 15 Then
                                    If chboxSelectDemand.Checked = True Then
                                        If intSiteCategory = 14 Then
                                            row.SiteCategories = row.SiteCategories + 1
                                        End If
                                    Else
                                        If intSiteCategory = 15 Then
                                            row.SiteCategories = row.SiteCategories - 1
                                        End If
                                    End If
                                End If

                                daSites.Update(dsSites)
                                lstSites.ClearSelected()
                                pnlEditDemand.Visible = False
                                btnSelect.Visible = False
                                btnShowDetails.Visible = False
                                btnDeleteSelected.Visible = False
                                btnClearSelected.Visible = False
                                lblSelected.Visible = False
                                btnShowDetails.ForeColor = Color.Black
                                btnClearSelected.ForeColor = Color.Black
                            End If
                        Catch err As Exception
                            MessageBox.Show("Maximum Capacity can not be null if any single product Capacity is greater than zero.")
                        End Try
                        ' Exit For runs whether or not the Try succeeded. A failed capacity edit
                        ' therefore skips both the save and the UI reset, but still reaches the
                        ' list refresh after the loop.
                        Exit For

                    End If
                    ' Categories 24 and 25 store Region and, when the total is numeric, copy it
                    ' into LSZipLocID by implicit conversion; a failing conversion reaches this
                    ' Catch. There is no Exit For, so control falls through the remaining category
                    ' tests to the shared save below.
                    If intSiteCategory = 24 Or intSiteCategory = 25 Then
                        Try
                            row._Region = tbxEditDemandRegion.Text
                            If IsNumeric(txtEditTotal.Text) Then
                                row.LSZipLocID = txtEditTotal.Text
                            End If
                        Catch err As Exception
                            MessageBox.Show("Minimum Delivery must be a numeric value.")
                        End Try
                        If chboxSelectDemand.Checked = True Then
                            If intSiteCategory = 24 Then
                                row.SiteCategories = row.SiteCategories + 1
                            End If
                        Else
                            If intSiteCategory = 25 Then
                                row.SiteCategories = row.SiteCategories - 1
                            End If
                        End If
                    End If
                    ' Categories 8 and 9 keep a mode code in Notes: Sea gives "1" and Air gives
                    ' "2". Any other mode keeps an existing 1, 2 or 3. Otherwise the code is
                    ' derived from SiteName: "2" when it contains airport in any case, else "1".
                    If intSiteCategory >= 8 And intSiteCategory <= 9 Then
                        If txtEditDemandMode.Text = "Sea" Then
                            row.Notes = "1"
                        ElseIf txtEditDemandMode.Text = "Air" Then
                            row.Notes = "2"
                        Else
                            If row.Notes <> "1" _
                            And row.Notes <> "2" _
                            And row.Notes <> "3" Then
                                If row.SiteName.ToLower.Contains("airport") Then
                                    row.Notes = "2"
                                Else
                                    row.Notes = "1"
                                End If
                            End If
                        End If
                        ' Address takes the total only when it converts to an integer from 0 to
                        ' 999. CInt rounds, so "12.6" passes and the original text is stored.
                        ' Out-of-range or non-numeric totals store "0". A 10-digit total that
                        ' overflows CInt lands in the Catch and leaves Address unchanged.
                        Try
                            If IsNumeric(txtEditTotal.Text) Then
                                If CInt(txtEditTotal.Text) >= 0 And CInt(txtEditTotal.Text) <= 999 Then
                                    row.Address = txtEditTotal.Text
                                Else
                                    MessageBox.Show("Dwell Time must be between 0 and 999.")
                                    row.Address = "0"
                                End If
                            Else
                                row.Address = "0"
                            End If
                        Catch err As Exception
                            MessageBox.Show("Dwell Time must be between 0 and 999.")
                        End Try
                        If chboxSelectDemand.Checked = True Then
                            If intSiteCategory = 8 Then
                                row.SiteCategories = row.SiteCategories + 1
                            End If
                        Else
                            If intSiteCategory = 9 Then
                                row.SiteCategories = row.SiteCategories - 1
                            End If
                        End If
                    End If
                    ' Categories 10 and 11 only toggle; their fields were already copied from the
                    ' text boxes above.
                    If intSiteCategory >= 10 And intSiteCategory <= 11 Then
                        If chboxSelectDemand.Checked = True Then
                            If intSiteCategory = 10 Then
                                row.SiteCategories = row.SiteCategories + 1
                            End If
                        Else
                            If intSiteCategory = 11 Then
                                row.SiteCategories = row.SiteCategories - 1
                            End If
                        End If
                    End If
                    ' Categories 2 and 3 keep the total text in Notes, with no check beyond the
                    ' 10-character limit applied earlier.
                    If intSiteCategory >= 2 And intSiteCategory <= 3 Then
                        row.Notes = txtEditTotal.Text
                        If chboxSelectDemand.Checked = True Then
                            If intSiteCategory = 2 Then
                                row.SiteCategories = row.SiteCategories + 1
                            End If
                        Else
                            If intSiteCategory = 3 Then
                                row.SiteCategories = row.SiteCategories - 1
                            End If
                        End If
                    End If
                    ' Category 0 and 1 rows split on whether NewSiteName contains DEFAULTS,
                    ' matched case-sensitively. Ordinary rows store the total in Notes and the
                    ' region box in Region, and toggle like the other pairs.
                    If intSiteCategory >= 0 And intSiteCategory <= 1 And row.NewSiteName.Contains("DEFAULTS") = False Then
                        row.Notes = txtEditTotal.Text
                        row._Region = tbxEditDemandRegion.Text
                        If chboxSelectDemand.Checked = True Then
                            If intSiteCategory = 0 Then
                                row.SiteCategories = row.SiteCategories + 1
                            End If
                        Else
                            If intSiteCategory = 1 Then
                                row.SiteCategories = row.SiteCategories - 1
                            End If
                        End If
                    End If
                    ' DEFAULTS rows store the region and, when it is numeric, the total in
                    ' LSZipLocID. Only 0 moves to 1 here and the checkbox is not read, so this
                    ' handler never moves a category 1 DEFAULTS row back to 0.
                    If intSiteCategory >= 0 And intSiteCategory <= 1 And row.NewSiteName.Contains("DEFAULTS") = True Then
                        Try
                            row._Region = tbxEditDemandRegion.Text
                            If IsNumeric(txtEditTotal.Text) Then
                                row.LSZipLocID = txtEditTotal.Text
                            End If
                        Catch err As Exception
                            MessageBox.Show(sUnit2Label & " Capacity must be a numeric value.")
                        End Try
                        If intSiteCategory = 0 Then
                            row.SiteCategories = row.SiteCategories + 1
                        End If
                    End If
                    ' Shared save for every category below 32 except 4, 5 and 14 to 17. Categories
                    ' matched by no branch above, such as 6 or 12, are still saved with the values
                    ' copied from the text boxes.
                    daSites.Update(dsSites)
                    lstSites.ClearSelected()
                    pnlEditDemand.Visible = False
                    btnSelect.Visible = False
                    btnShowDetails.Visible = False
                    btnDeleteSelected.Visible = False
                    btnClearSelected.Visible = False
                    lblSelected.Visible = False

                    btnShowDetails.ForeColor = Color.Black
                    btnClearSelected.ForeColor = Color.Black
                    Exit For
                Else
                    ' Flags 1 to 4 all share the too-large message, so the user is not told which
                    ' field failed. Nothing is saved on this path and the edit panel is left as it
                    ' is. Only txtEditTotal may already have been reset to "0" above.
                    If intErrorFlag > 0 And intErrorFlag < 5 Then
                        MessageBox.Show("Entry is too large.  Limit is 9999999999.  Please reenter.")
                        Exit For
                    End If
                    If intErrorFlag = 6 Then
                        MessageBox.Show("Mode/SKU code is limited to 20 characters. Please reenter")
                        Exit For
                    End If
                    If intErrorFlag = 8 Then
                        MessageBox.Show("Entry must be numeric. Please reenter")
                        Exit For
                    End If
                    If intErrorFlag = 9 Then
                        MessageBox.Show("Order # + Purchase # limited to 33 characters. Please reenter")
                        Exit For
                    End If
                    If intErrorFlag = 10 Then
                        MessageBox.Show("Entry is limited to 35 characters. Please reenter")
                        Exit For
                    End If
                    Exit For
                End If
            End If
        Next

        ' The item at the list's TopIndex is remembered by display name and index before the list
        ' is cleared, so LoadListbox can be told where the view was. lstSites must hold at least
        ' one item, since this read is unconditional.
        Dim sgn As Sites = DirectCast(lstSites.Items(lstSites.TopIndex), Sites)
        AnalyticsType = 3
        Dim mySite As String = sgn.DisplayName
        Dim myIndex As Integer = lstSites.TopIndex

        ' AnalyticsType, intOptSites and mCurrentSolutionID are set on every path that reaches
        ' here, whether or not the row was saved; only the first-pass Exit Sub skips them.
        intOptSites = 0
        mCurrentSolutionID = 0
        ' With sRefreshListingON false, the list keeps its old entries, so edits saved above do
        ' not appear until a later reload.
        If sRefreshListingON = True Then
            lstSites.Items.Clear()
            LoadListbox(mySite, myIndex)
        Else
            MessageBox.Show("Refresh Listing is OFF")
        End If
        ' Releases the adapter, closes its connection and drops the local references to the
        ' adapter and the table.
        If daSites IsNot Nothing Then
            daSites.Dispose()

            daSites.Connection.Close()
            daSites = Nothing
            dsSites = Nothing
        End If
    End Sub

End Class
