Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Builds MapFile.html and MapPoint.txt in LSFileFolder for the current solution. intvalue
    ''' picks the mode: 11 is 1 with round-trip icons; 1 adds nearby facilities and the proximity
    ''' grid; 2 marks the chosen route's stops as dispatched and saves them; 3 copies tbxTargetStop
    ''' into the chosen route's stops and saves them; 5 writes a directions page from the stop
    ''' places; 7 writes the map without the triangle overlay.
    ''' </summary>
    Private Sub createroutemap(ByVal intvalue As Integer)
        ' tempint7 holds the 1-based table position of the row found as a stop's previous stop.
        ' That position then indexes sRouteSeq6 to look up an extra stop. It is cleared at the
        ' start of each route slot, so on the path where a line starts at the depot it is still 0
        ' when sRouteSeq6 is read.
        Dim tempint7 As Integer
        ' tempint3 does several unrelated jobs. It is the start index of the name scan in both
        ' label parses, the facility search radius, the grid step, and, after the per-row reset to
        ' 0, the guard that lets a depot's offset be applied. Before reading it anywhere, check
        ' which of these jobs last wrote it.
        Dim tempint3 As Integer
        ' tdec1 and tdec2 hold the longitude and latitude offsets. They are read from sTransCost6
        ' and sTransCost7, or passed to testOptimum2. The shift formulas divide them by 1.15
        ' before adding them to a coordinate in minutes.
        Dim tdec1 As Decimal
        Dim tdec2 As Decimal
        ' new_bounds starts False and only RLS can set it. When it is set, Greenfield demand rows
        ' stay out of the row pass. Demand rows that share the depot's non-empty region then count
        ' as its customers even when none of their site slots names the depot.
        Dim new_bounds As Boolean
        ' tempint6 is the stop's sequence within its route for the current slot. It numbers the
        ' stop marker (sequence plus 1) and selects the ssrs_output slot. A non-zero tempint6 with
        ' an intSeq of 0 marks the stop for a return leg.
        Dim tempint6 As Integer
        ' A fresh table is filled on every call. Row edits reach the database only through the
        ' Update calls for intvalue 2 and 3 at the end.
        Dim SiteLocationTableAdapter As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        ' All the row loops below walk this one table. Positions counted in separate loops (c4,
        ' counter9, tempint7, tempint5) therefore refer to the same rows, and a position found in
        ' one loop can be matched in another.
        Dim SiteLocationTable As New Database1DataSet.SiteLocationDataTable
        SiteLocationTableAdapter.Fill(SiteLocationTable)
        Dim rowcount As Integer = SiteLocationTable.Count
        ' MapStringStart is a scratch buffer. It briefly holds single marker blocks for depots,
        ' facilities and grid points. During a depot's customer pass it collects that depot's
        ' customer markers, which are added together with the depot icon once the pass ends.
        Dim MapStringStart As String
        ' MapStringCustom collects markers for the extra stops found through sRouteSeq6 and the
        ' AddSiteName fields. In the page it comes right after the route lines and before the
        ' depot groups.
        Dim MapStringCustom As String
        ' MapStringTargetedStop collects every route polyline, both from routed sequences and from
        ' the plain depot-to-customer lines. It is the first part placed after the page header.
        Dim MapStringTargetedStop As String
        Dim tempstring7 As String
        Dim DisplayLocation As String
        Dim DisplayPoints As String
        ' MapStringDCs holds markers that each follow a WebOptTextInsert icon switch. These are
        ' the depot markers, nearby facilities, proximity grid points and the MapKey 32 target.
        Dim MapStringDCs As String
        ' MapStringDCsOpt holds blocks that begin with WebRowTextInsert. The main ones are
        ' per-depot blocks, each a depot icon followed by that depot's customer markers. The
        ' ID-chosen row and the MapKey 32 point also land here.
        Dim MapStringDCsOpt As String
        Dim mapping As String
        ' MapStringDCList and MapStringCustList hold the CSV rows of the current depot and of its
        ' customers. Both are emptied for each candidate row. They reach MapStringTarget only when
        ' the depot got at least one customer.
        Dim MapStringDCList As String
        Dim MapStringCustList As String
        ' MapStringTarget accumulates the CSV body for MapPoint.txt. The header is put in front
        ' only at the end of the solution branch, so outside that branch the point file is written
        ' empty.
        Dim MapStringTarget As String
        ' Besides the counter5 colors, MapString(1) marks a row chosen by ID and MapString(2) the
        ' MapKey 32 target. Indexes 1 to 9 are the ones counter5 can reach after its first
        ' increment.
        Dim MapString(9) As String
        ' strNewSiteName is empty unless the current row was accepted as a depot. When it is
        ' non-empty, it is the name a demand row must carry in one of its site slots to count as
        ' that depot's customer.
        Dim strNewSiteName As String
        Dim tempstring1 As String
        Dim tempstring11 As String
        Dim tempstring10 As String
        Dim counter5 As Integer
        Dim counter6 As Integer
        Dim counter7 As Integer
        Dim jcounter As Integer
        Dim tempint8 As Integer
        Dim i As Integer
        Dim counter4 As Integer
        Dim tempint1 As Integer
        Dim strRouteColor As String
        Dim c4 As Integer
        Dim counter9 As Integer
        Dim tempint5 As Integer
        ' ssrs_output has 25 slots: 0 is the start, 1 to 23 hold stops by sequence, and 24 is the
        ' end.
        Dim ssrs_output(24) As String
        ' StrOptMarker and StrOptLngMarker hold the depot marker position as text. They start as
        ' the stored coordinates and may be shifted by the offsets for the first customer. Every
        ' route line that starts at the depot or returns to it uses them.
        Dim StrOptMarker As String
        Dim StrOptLngMarker As String
        Dim strLatitude As String
        Dim strLongitude As String
        Dim tempstring13 As String
        Dim tempstring14 As String
        Dim tempstring2 As String
        ' maxQuantity is how many route slots, from 1 to 5, each customer is checked for. It is
        ' found in a first pass over all demand rows before any customer is handled.
        Dim maxQuantity As Integer
        Dim v_new As Integer
        Dim SelectedDCLat(5) As String
        Dim SelectedDCLong(5) As String
        Dim text_output As Boolean = False
        ' intSeq holds the encoded route sequence of a customer slot, taken from sRouteSeq1 to 5.
        ' A negative value marks a reversed stop. A value above 1000000000 carries a previous-stop
        ' position in its remainder after division by 10000 and a route number in the part above
        ' 100000.
        Dim intSeq As Integer
        Dim tempint4 As Integer
        Dim SiteCategory As Integer
        Dim SiteCategory2 As Integer
        Dim LastLocationProcessed As String
        Dim dc_Name1 As String
        Dim tempstring8 As String
        ' strStopType is the lower-cased NewSiteName2 of the current customer, read once before
        ' any dispatch edit. Every slot of that customer therefore tests the original stop type,
        ' even after an earlier slot has rewritten NewSiteName2.
        Dim strStopType As String
        ' RndTripText is passed as text to WebHeaderInsert for the map pages. The directions page
        ' built for intvalue 5 does not use it.
        Dim RndTripText As String
        ' strRegion is the region used by the region filter and written to the customer CSV row.
        ' It is set for each candidate row in the customer pass and can be replaced by
        ' RegionDefault during dispatch.
        Dim strRegion As String = ""
        ' rdate is taken once, so every stop dispatched in this call gets the same time.
        Dim rdate As Date = Now
        ' countOpt numbers every optimized marker in the page. It goes up before each use and is
        ' never reset, so numbers do not repeat within a call.
        Dim countOpt As Integer = 0
        ' tempint2 is shared between steps. The label parses use it for the index of the last code
        ' character. From the facility block on, 1 means the facility file has already been read
        ' in this call.
        Dim tempint2 As Integer = 0
        Dim LocationName As String

        'Selecting proper icons for routes
        If intvalue = 11 Then
            ' 11 asks for the round-trip icon set. From here on the call runs as intvalue 1, so
            ' every intvalue = 1 branch below applies to it too.
            RndTripText = "true"
            intvalue = 1
        Else
            ' Every other intvalue, including a plain 1, gets the standard icon set.
            RndTripText = "false"
        End If

        ' Depot icons by color index; counter5 picks one for each depot.
        MapString(0) = "black.png"
        MapString(1) = "red.png"
        MapString(2) = "yellow.png"
        MapString(3) = "blue.png"
        MapString(4) = "brown.png"
        MapString(5) = "green.png"
        MapString(6) = "purple.png"
        MapString(7) = "orange.png"
        MapString(8) = "white.png"
        MapString(9) = "gray.png"

        ' Every output buffer starts empty on each call, so no markup from an earlier map carries
        ' over. State kept in fields, such as proximityLat(0) and BoundedAreaLat, is not reset
        ' here.
        MapStringDCs = ""
        MapStringDCsOpt = ""
        MapStringDCList = ""
        MapStringCustList = ""
        MapStringTarget = ""
        MapStringCustom = ""
        MapStringTargetedStop = ""
        strNewSiteName = ""
        StrOptMarker = ""
        StrOptLngMarker = ""
        tempstring13 = ""
        tempstring14 = ""
        strLatitude = ""
        strLongitude = ""
        tempstring10 = ""
        intIcon = 0
        ' With PopUpWindow at 2 or more only sMapKey changes and MapKey stays as it is. Otherwise
        ' the popup state is cleared and MapKey takes sMapKey.
        If PopUpWindow >= 2 Then
            sMapKey = 16
        Else
            ' Below 2, PopUpWindow is set to 0, so a later call takes the 16 branch only if
            ' something sets PopUpWindow again in between.
            PopUpWindow = 0
            MapKey = sMapKey
        End If

        tempstring2 = ""
        tempstring1 = ""
        tempstring7 = ""
        ' targetRoute is a field that the target parse appends to one character at a time, so it
        ' must start empty on each call. tempstring7 and tempstring11 are built the same way,
        ' which is why they are cleared too.
        targetRoute = ""
        tempstring11 = ""
        ' tempint1 counts spaces during the label walk. At 1 the walk is inside the route code. At
        ' 2 a hyphen or a second space has ended the code. At 3 the walk stops.
        tempint1 = 0
        ' sSelectedDC and sTargetDC are rewritten by the parse below and put back at the end of
        ' the method.
        LastLocationProcessed = sSelectedDC
        dc_Name1 = sTargetDC
        tempstring8 = ""
        ' LorRPad is the prefix of the route labels built below. A chosen label only matches a
        ' built one when both use the same prefix.
        If (dSiteName = "Rating" Or dSiteName = "Rates" Or dSiteName = "Rate" Or sUnit3Label.Contains("Linehaul") Or sUnit3Label.Contains("LTL") Or sUnit3Label.Contains("Rating") Or sUnit3Label.Contains("Rates") Or sUnit3Label.Contains("Rate")) And mShowLoadsOn = 2 And Not sRndTrip Then
            ' "R/TL" is chosen only when the unit or site name points to rating or linehaul, loads
            ' are shown in mode 2 and sRndTrip is off. All three conditions must hold, because the
            ' Or tests sit inside their own parentheses.
            LorRPad = "R/TL"
        Else
            LorRPad = "Rte"
        End If

        ' Clearing all 25 slots matters because the later trip-end rules treat an empty start slot
        ' or end slot as not yet set.
        For i = 0 To 24
            ssrs_output(i) = ""
        Next

        ' Proximity records per grid arm: 1 east, 2 south, 3 west, 4 north. They are cleared once
        ' per call, not once per depot.
        For i = 1 To 4
            proximityLat(i) = 0
            proximityLong(i) = 0
            proximityLat0(i) = 0
            proximityLong0(i) = 0
        Next

        SelectedDCLat(1) = ""
        SelectedDCLat(2) = ""
        SelectedDCLat(3) = ""
        SelectedDCLat(4) = ""
        SelectedDCLat(5) = ""
        SelectedDCLong(1) = ""
        SelectedDCLong(2) = ""
        SelectedDCLong(3) = ""
        SelectedDCLong(4) = ""
        SelectedDCLong(5) = ""

        ' An empty name becomes the text "not a match", which every later test compares against.
        If String.IsNullOrEmpty(sSelectedDC) Then
            sSelectedDC = "not a match"
        Else
            ' Only text containing "Rte" or "R/TL" is parsed as a route label; any other text is
            ' kept as a site name.
            If CBool(sSelectedDC.Contains("Rte")) Or CBool(sSelectedDC.Contains("R/TL")) Then
                ' jcounter works as a latch during the walk. Once the first "R" is found, every
                ' later character is handled, so later "R" letters change nothing.
                jcounter = 0
                ' A route label clears MapKey; the choice further down may set it again.
                MapKey = 0
                ' Walks the label from the first "R"; text before it is ignored. Spaces are
                ' counted as the walk goes. After the first space the code text goes into
                ' tempstring1 until a hyphen, and the loop stops at the third space. Example: "Rte
                ' AB3-12 North Depot   " gives tempstring7 = "Rte AB3-12" and tempstring1 = "AB3",
                ' and leaves i on the space before "North".
                For i = 0 To sSelectedDC.Length - 1
                    ' Substring(0) is the whole string, so this indexing reads character i itself.
                    If sSelectedDC.Substring(0)(i) = "R" Or jcounter = 1 Then
                        jcounter = 1
                        ' Code characters are collected only while exactly one space has been seen
                        ' since the "R".
                        If tempint1 = 1 Then
                            If Not sSelectedDC.Substring(0)(i) = "-" Then
                                tempstring1 = tempstring1 & sSelectedDC.Substring(0)(i) 'tempstring1 is the actual string to pass the proper value
                                tempint2 = i
                            Else
                                ' A hyphen ends the code. Setting tempint2 back to 0 records that
                                ' a hyphen was found. tempint1 moves to 2, so the next space
                                ' raises it to 3 and ends the walk.
                                tempint2 = 0
                                tempint1 = 2
                            End If
                        End If
                        ' The space test runs after the code test. The space that ends a code with
                        ' no hyphen is therefore itself added to tempstring1, and its index is
                        ' kept in tempint2. The Trim below removes that space again.
                        If sSelectedDC.Substring(0)(i) = " " Then tempint1 = tempint1 + 1
                        If Not tempint1 = 3 Then
                            ' The label gets every walked character up to the space that raises
                            ' the count to 3; that space is left out.
                            tempstring7 = tempstring7 & sSelectedDC.Substring(0)(i)
                        Else
                            Exit For
                        End If
                    End If
                Next
                ' Any exception while matching falls back to "not a match".
                Try
                    If Not String.IsNullOrEmpty(tempstring1) Then
                        ' From here tempint1 counts consecutive spaces in the name scan.
                        tempint1 = 0
                        tempstring10 = "" 'actual site name
                        ' From here jcounter holds the index of the matching sNewSiteName0 entry,
                        ' and 0 means no match.
                        jcounter = 0
                        ' tempint2 is above 0 only when no hyphen followed the code. In that case
                        ' it holds the index of the space after the code, the label is rebuilt as
                        ' "Rte " plus the trimmed code, and the name scan starts at that space.
                        ' Example: "Rte 5 North Depot" gives tempstring7 = "Rte 5" and a name scan
                        ' from " North". When a hyphen was found, tempint2 was reset to 0 and the
                        ' scan starts just after the space where the walk stopped.
                        If tempint2 > 0 Then
                            tempint3 = tempint2
                            tempstring7 = "Rte " & tempstring1.Trim
                        Else
                            ' If the walk ran to the end without Exit For, i equals the string
                            ' length. The name scan below then has an empty range, tempstring10
                            ' stays empty, and nothing can match.
                            tempint3 = i + 1
                        End If
                        ' Reads at most 36 characters of the name and stops at three spaces in a
                        ' row, which is how the padded names in the label end. A single space
                        ' inside the name resets the count. The name is trimmed only when the
                        ' three spaces are found; the comparisons below trim again.
                        For i = tempint3 To Math.Min(tempint3 + 35, sSelectedDC.Length - 1) 'displays the location name.
                            ' Characters, spaces included, are appended before the space test, so
                            ' the three closing spaces stay part of tempstring10 until the Trim.
                            tempstring10 = tempstring10 & sSelectedDC.Substring(0)(i)
                            If sSelectedDC.Substring(0)(i) = " " Then
                                tempint1 = tempint1 + 1
                            End If
                            If Not sSelectedDC.Substring(0)(i) = " " Then tempint1 = 0
                            If tempint1 = 3 Then
                                tempstring10 = tempstring10.Trim
                                Exit For
                            End If
                        Next i
                        ' Matches the parsed name against sNewSiteName0(1..intmaxStops), with each
                        ' entry cut to 35 characters before comparing. Empty entries are skipped,
                        ' and an entry of "0" or "zzz" ends the scan. When several entries match,
                        ' the last one before the end wins, because an exact match jumps to
                        ' compare_site and the loop goes on.
                        For i = 1 To intmaxStops
                            ' With an empty parsed name every entry fails this test. jcounter then
                            ' stays 0 and the name resolves to "not a match".
                            If Not String.IsNullOrEmpty(tempstring10) And Not String.IsNullOrEmpty(sNewSiteName0(i)) Then
                                If sNewSiteName0(i).Length > 35 Then
                                    tempstring2 = sNewSiteName0(i).Remove(35)
                                Else
                                    tempstring2 = sNewSiteName0(i)
                                End If
                                If tempstring10.Trim = tempstring2.Trim Then
                                    jcounter = i
                                    ' An exact match with a real entry jumps to compare_site and
                                    ' the scan goes on. An exact match whose entry is itself an
                                    ' end marker stops the scan with jcounter pointing at that
                                    ' marker.
                                    If Not (sNewSiteName0(i) = "" Or sNewSiteName0(i) = "0" Or sNewSiteName0(i) = "zzz") Then GoTo compare_site
                                    Exit For
                                ElseIf tempstring10.Substring(tempstring10.Length - 1) = chrDots And sNewSiteName0(i).Trim.Length >= tempstring10.Trim.Length Then
                                    If tempstring10.Substring(0).Remove(tempstring10.LastIndexOf(chrDots)) = sNewSiteName0(i).Remove(tempstring10.LastIndexOf(chrDots)) Then
                                        ' A prefix match records the index but does not jump. The
                                        ' scan continues, so a later exact match or prefix match
                                        ' replaces it.
                                        jcounter = i
                                        If sNewSiteName0(i) = "" Or sNewSiteName0(i) = "0" Or sNewSiteName0(i) = "zzz" Then Exit For
                                    End If
                                End If
' Every entry that passed the empty check reaches this test, whether it matched or not. An entry
' of "0" or "zzz" ends the scan; otherwise it runs up to intmaxStops.
compare_site:
                                If sNewSiteName0(i) = "" Or sNewSiteName0(i) = "0" Or sNewSiteName0(i) = "zzz" Then
                                    Exit For
                                End If
                            End If
                        Next i
                        ' The variable now holds the full stored name, so later comparisons with
                        ' row.SiteName.Trim see the site name, not the label.
                        If jcounter > 0 Then
                            sSelectedDC = sNewSiteName0(jcounter)
                        Else
                            sSelectedDC = "not a match"
                        End If
                    Else
                        sSelectedDC = "not a match"
                    End If
                Catch ex As Exception
                    sSelectedDC = "not a match"
                End Try
            Else
                ' A plain site name is kept as it is. Later code compares it directly with
                ' row.SiteName.Trim.
                sSelectedDC = sSelectedDC
            End If
        End If

        ' tempint1 and tempint2 still hold values from the selected-site parse and must be cleared
        ' before the target is parsed.
        tempint1 = 0
        tempint2 = 0
        If String.IsNullOrEmpty(sTargetDC) Then
            sTargetDC = "not a match"
        Else
            ' Same parse as for sSelectedDC. The label goes to targetRoute, the code to
            ' tempstring11, and the name is matched against the same stop list.
            If CBool(sTargetDC.Contains("Rte")) Or CBool(sTargetDC.Contains("R/TL")) Then
                jcounter = 0
                MapKey = 0
                For i = 0 To sTargetDC.Length - 1
                    If sTargetDC.Substring(0)(i) = "R" Or jcounter = 1 Then
                        jcounter = 1
                        If tempint1 = 1 Then
                            If Not sTargetDC.Substring(0)(i) = "-" Then
                                tempstring11 = tempstring11 & sTargetDC.Substring(0)(i)
                                tempint2 = i
                            Else
                                tempint1 = 2
                                tempint2 = 0
                            End If
                        End If
                        If sTargetDC.Substring(0)(i) = " " Then tempint1 = tempint1 + 1
                        If Not tempint1 = 3 Then
                            targetRoute = targetRoute & sTargetDC.Substring(0)(i)
                        Else
                            Exit For
                        End If
                    End If
                Next
                Try
                    If Not String.IsNullOrEmpty(tempstring11) Then
                        tempint1 = 0
                        tempstring10 = "" 'actual site name
                        jcounter = 0
                        If tempint2 > 0 Then
                            tempint3 = tempint2
                            targetRoute = "Rte " & tempstring11.Trim
                        Else
                            tempint3 = i + 1
                        End If
                        For i = tempint3 To Math.Min(tempint3 + 35, sTargetDC.Length - 1) 'displays the location name.
                            tempstring10 = tempstring10 & sTargetDC.Substring(0)(i)
                            If sTargetDC.Substring(0)(i) = " " Then
                                tempint1 = tempint1 + 1
                            End If
                            If Not sTargetDC.Substring(0)(i) = " " Then tempint1 = 0
                            If tempint1 = 3 Then
                                tempstring10 = tempstring10.Trim
                                Exit For
                            End If
                        Next i
                        For i = 1 To intmaxStops
                            If Not String.IsNullOrEmpty(tempstring10) And Not String.IsNullOrEmpty(sNewSiteName0(i)) Then
                                If sNewSiteName0(i).Length > 35 Then
                                    tempstring2 = sNewSiteName0(i).Remove(35)
                                Else
                                    tempstring2 = sNewSiteName0(i)
                                End If
                                If tempstring10.Trim() = tempstring2.Trim() Then
                                    jcounter = i
                                    If Not (sNewSiteName0(i) = "" Or sNewSiteName0(i) = "0" Or sNewSiteName0(i) = "zzz") Then GoTo compare_site1
                                    Exit For
                                ElseIf tempstring10.Substring(tempstring10.Trim.Length - 1) = chrDots And sNewSiteName0(i).Trim.Length >= tempstring10.Trim.Length Then
                                    If tempstring10.Substring(0).Remove(tempstring10.LastIndexOf(chrDots)) = sNewSiteName0(i).Remove(tempstring10.LastIndexOf(chrDots)) Then
                                        jcounter = i
                                        If sNewSiteName0(i) = "" Or sNewSiteName0(i) = "0" Or sNewSiteName0(i) = "zzz" Then Exit For
                                    End If
                                End If
' Visual Basic labels must be unique within a procedure, so the target scan needs its own label
' name.
compare_site1:
                                If sNewSiteName0(i) = "" Or sNewSiteName0(i) = "0" Or sNewSiteName0(i) = "zzz" Then
                                    Exit For
                                End If
                            End If
                        Next i
                        If jcounter > 0 Then
                            ' Like sSelectedDC, sTargetDC now holds the full stored entry, which
                            ' may carry trailing padding. That is why the row comparisons below
                            ' trim both sides.
                            sTargetDC = sNewSiteName0(jcounter)
                        Else
                            sTargetDC = "not a match"
                        End If
                    Else
                        sTargetDC = "not a match"
                    End If
                Catch ex As Exception
                    sTargetDC = "not a match"
                End Try
            Else
                sTargetDC = sTargetDC
            End If
        End If
        ' RLS can only switch new_bounds on. Nothing in this method clears it, and it starts False
        ' on each call.
        If RLS = True Then new_bounds = True
        ' The branches are tried in order and the first one that fits sets MapKey. A chosen ID
        ' with nothing resolved, or an open demand editor, gives 32. A plain site name that is not
        ' a route label gives 16. Otherwise, optimized routing keeps sMapKey, turns on text_output
        ' and takes the current route sequences. If no branch fits, MapKey keeps its earlier
        ' value.
        If sSelectedDC = "not a match" And sTargetDC = "not a match" _
        And (tempstring7 = "" And targetRoute = "") _
        And (intSelectedID <> 0 Or intTargetID <> 0) Then
            MapKey = 32
        ElseIf pnlEditDemand.Visible = True Then
            MapKey = 32
        ElseIf sSelectedDC <> "not a match" And (Not tempstring7.Contains("Rte") And Not tempstring7.Contains("R/TL")) And sSelectedDC <> "" Or sTargetDC <> "not a match" And (Not targetRoute.Contains("Rte") And Not targetRoute.Contains("R/TL")) And sTargetDC <> "" Then
            ' And binds tighter than Or, so this reads as two groups. The first is a resolved
            ' selected name whose parsed label has no route prefix; the second is a resolved
            ' target name whose label has none. A plain name skips the label parse, which leaves
            ' its label empty.
            MapKey = 16
        ElseIf OptRouting Then
            ' sMapKey was forced to 16 at the start when PopUpWindow was 2 or more, so in that
            ' case optimized routing keeps 16 as well.
            If sMapKey <> 0 Then
                MapKey = sMapKey
            Else
                MapKey = 0
            End If
            ' text_output is set only here. Route lines by sequence are therefore drawn only under
            ' optimized routing; otherwise each customer gets a straight line from its depot.
            text_output = True
            ' The sRouteSeq arrays are set from RouteSeq1 to 5 only on this branch. On every other
            ' branch they keep whatever they held before this call.
            sRouteSeq1 = RouteSeq1
            sRouteSeq2 = RouteSeq2
            sRouteSeq3 = RouteSeq3
            sRouteSeq4 = RouteSeq4
            sRouteSeq5 = RouteSeq5
        End If
        ' Runs when a name or route label is set and exactly one of intSelectedID and intTargetID
        ' is nonzero. The row with that ID gets the red.png icon, and BoundedAreaLat and
        ' BoundedAreaLong take its coordinates. Later code moves them only while both IDs are 0.
        If (sSelectedDC <> "not a match" Or sTargetDC <> "not a match" Or (tempstring7 <> "" Or targetRoute <> "")) And (intSelectedID <> 0 And intTargetID = 0 Or intSelectedID = 0 And intTargetID <> 0) Then
            For Each row As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                ' And binds tighter than Or, so a row matches when it carries the non-zero
                ' selected ID or the non-zero target ID.
                If intSelectedID = row.ID And intSelectedID <> 0 Or intTargetID = row.ID And intTargetID <> 0 Then
                    ' The marker block is built first and then placed after the icon switch text
                    ' chosen below.
                    MapStringStart = WebRowImageInsert(row.Latitude, row.Longitude, 0, 0)
                    BoundedAreaLat = row.Latitude
                    BoundedAreaLong = row.Longitude
                    ' A demand row goes into MapStringDCsOpt with the routing flag, and any other
                    ' row goes into MapStringDCs behind a plain icon switch.
                    If ReadSiteCategory(row.SiteCategories, "SiteCategories") >= SiteType.Demand Then
                        MapStringDCsOpt = MapStringDCsOpt & WebRowTextInsert(MapString(1), OptRouting) & MapStringStart
                    Else
                        MapStringDCs = MapStringDCs & WebOptTextInsert(MapString(1)) & MapStringStart
                    End If
                    ' Only the first row with a matching ID is drawn.
                    Exit For
                End If
            Next
        End If
        ' The per-row pass needs a loaded solution. MapKey 32 instead draws a single point in the
        ' branch below.
        If mCurrentSolutionID > 0 And MapKey <> 32 Then
            MapStringStart = ""
            MapStringCustom = ""
            MapStringTargetedStop = ""
            counter5 = MapPalette 'number of colors that have to be displayed
            counter6 = 1 'counter6 is color that is picked
            counter7 = 0
            c4 = 0
            ' c4 is the 1-based position of row in the table. sTransCost6, sTransCost7 and
            ' sNewSiteName0 are read at that position, so they must follow the same row order as
            ' this Fill.
            For Each row As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                ' The category is read once per row and tested many times below. A few conditions
                ' call ReadSiteCategory inline again on the same row, with the same result.
                SiteCategory = ReadSiteCategory(row.SiteCategories, "SiteCategories")
                c4 = c4 + 1
                counter6 = counter6 + 1
                If counter6 > 9 Then
                    counter6 = 1
                End If

                strNewSiteName = "" 'select only those matching this variable
                tempint3 = 0
                ' jcounter is cleared per row. The customer pass sets it again for each customer
                ' it handles.
                jcounter = 0
                SelectedDCLat(1) = ""
                SelectedDCLat(2) = ""
                SelectedDCLat(3) = ""
                SelectedDCLat(4) = ""
                SelectedDCLat(5) = ""
                SelectedDCLong(1) = ""
                SelectedDCLong(2) = ""
                SelectedDCLong(3) = ""
                SelectedDCLong(4) = ""
                SelectedDCLong(5) = ""

                ' A row takes part only if it has coordinates and one of two cases holds. In the
                ' first case MapKey is not 1 and the category is 16 or 17, 3 with ShipDirect, 32
                ' or above with Greenfield unless new_bounds, or 5, 14 or 15 with hub-and-spoke.
                ' In the second case MapKey is 1 or 17 and the category is 17, or 5 with
                ' hub-and-spoke. Latitude and Longitude must also parse as decimals for the CDec
                ' calls below.
                If ((SiteCategory = 16 Or SiteCategory = 17 Or SiteCategory = 3 And ShipDirect Or SiteCategory >= 32 And Greenfield And Not new_bounds Or (SiteCategory = 5 Or SiteCategory = 14 Or SiteCategory = 15) And mHubandSpokeClicked) And Not CBool(MapKey = 1) Or (SiteCategory = 17 Or SiteCategory = 5 And mHubandSpokeClicked) And CBool(MapKey = 1 Or MapKey = 17)) _
                    And (Not String.IsNullOrWhiteSpace(row.Latitude) And Not String.IsNullOrWhiteSpace(row.Longitude)) Then

                    ' Depot-like rows keep their own name; demand rows are named in the next
                    ' branch.
                    If SiteCategory = 16 Or SiteCategory = 17 Or SiteCategory = 3 And ShipDirect Or SiteCategory = 5 Or SiteCategory = 14 Or SiteCategory = 15 Then
                        strNewSiteName = row.SiteName.Trim
                    ElseIf ReadSiteCategory(row.SiteCategories, "SiteCategories") >= 32 And Not ModelOnlySelectedSitesOn Or ReadSiteCategory(row.SiteCategories, "SiteCategories") >= 33 And ModelOnlySelectedSitesOn Then
                        ' Demand rows are named by place and row position, for example "Reno NV
                        ' 89501 #7" for the seventh row, so two demand rows in one ZIP still get
                        ' different names. With ModelOnlySelectedSitesOn a category 32 row gets no
                        ' name and is skipped by the customer pass.
                        strNewSiteName = row.City.Trim & " " & row.State.Trim & " " & row.ZipCode & " #" & c4.ToString
                    End If
                    ' rowcount is reused here: 0 means no customer of this depot has been handled
                    ' yet. The first customer places the depot marker and picks its color.
                    rowcount = 0
                    ' The per-depot buffers are emptied for every candidate row. A row that ends
                    ' up with no customers therefore leaves nothing in MapStringTarget or
                    ' MapStringDCsOpt.
                    MapStringStart = ""
                    MapStringDCList = ""
                    MapStringCustList = ""
                    ' proximityValue is a field that is cleared for each candidate row. A row that
                    ' draws no grid leaves it at 0.
                    proximityValue = 0
                    ' Index 0 of proximityLat0 and proximityLong0 takes the row's stored
                    ' coordinates, before any Greenfield shift is applied.
                    proximityLat0(0) = CDec(row.Latitude)
                    proximityLong0(0) = CDec(row.Longitude)

                    ' And binds tighter than Or. The first half draws depots, cross-docks (5 with
                    ' CrossDockON), demand sites under Greenfield and ship-direct sites when
                    ' MapKey is 16, 21, 1 or 0 or a name was resolved. The second half draws the
                    ' same set without cross-docks when a name was resolved.
                    If (CBool(MapKey = 16) Or CBool(MapKey = 21) Or CBool(MapKey = 1) Or CBool(MapKey = 0) Or (sSelectedDC <> "not a match" Or sTargetDC <> "not a match")) _
                        And (SiteCategory = 16 Or SiteCategory = 17 Or SiteCategory = 5 And CrossDockON Or (SiteCategory = 32 Or SiteCategory >= 33) And Greenfield Or SiteCategory = 3 And ShipDirect) _
                        Or (SiteCategory = 16 Or SiteCategory = 17 Or (SiteCategory = 32 Or SiteCategory >= 33) And Greenfield Or SiteCategory = 3 And ShipDirect) _
                        And (sSelectedDC <> "not a match" Or sTargetDC <> "not a match") Then

                        ' Once a site or target name has been resolved, only the row whose trimmed
                        ' name equals it is used. Every other row gets an empty strNewSiteName and
                        ' so no customers.
                        If sSelectedDC <> "not a match" Or sTargetDC <> "not a match" Then
                            If row.SiteName.Trim = sSelectedDC.Trim Or row.SiteName.Trim = sTargetDC.Trim Then
                                ' Under Greenfield (for rows that are not 33 or 17), or with an
                                ' active proximity limit, the marker is drawn later. By then the
                                ' depot position has been shifted by the offsets taken for its
                                ' first customer.
                                If Greenfield And (Not CBool(SiteCategory = 33) And Not CBool(SiteCategory = 17)) Or mProximity And mProximityLimit <> 0 Then
                                    ' Both branches start from the stored coordinates. In this
                                    ' first branch they stay unshifted until the customer pass,
                                    ' which may move them for the first customer.
                                    StrOptMarker = row.Latitude
                                    StrOptLngMarker = row.Longitude
                                Else
                                    StrOptMarker = row.Latitude
                                    StrOptLngMarker = row.Longitude
                                    ' BoundedAreaLat and BoundedAreaLong follow the depot only
                                    ' while no ID was chosen; a chosen ID keeps the position set
                                    ' from its row.
                                    If intSelectedID = 0 And intTargetID = 0 Then
                                        BoundedAreaLat = StrOptMarker
                                    End If
                                    If intSelectedID = 0 And intTargetID = 0 Then
                                        BoundedAreaLong = StrOptLngMarker
                                    End If
                                    countOpt = countOpt + 1
                                    ' countOpt gives this marker its own number, and the info
                                    ' window call below is passed that same number.
                                    MapStringStart = MapStringStart & WebOptImageInsert(StrOptMarker, StrOptLngMarker, countOpt)
                                    ' Info windows are added only when sSiteInformation is 1 or 3.
                                    If sSiteInformation = 1 Or sSiteInformation = 3 Then
                                        MapStringStart = MapStringStart & WebInfoWindowInsert("DC", countOpt, row.SiteName, row.City, row.State, row.ZipCode, row.Notes, "")
                                    End If
                                    ' intvalue 1, including a round trip, adds the nearby
                                    ' facilities and the proximity grid around the resolved site.
                                    If CBool(intvalue = 1) Then
                                        ' The depot marker, with its info window if any, goes into
                                        ' MapStringDCs behind a yellow-small icon switch.
                                        MapStringDCs = MapStringDCs & WebOptTextInsert("yellow-small") & MapStringStart
                                        'Finding nearby facilities to route to location
                                        If tempint2 = 0 Then
                                            ' This block runs only while tempint2 is 0. Setting it
                                            ' to 1 after the read keeps the facility file from
                                            ' being read again in this call.
                                            Dim tempdatatable1 As GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
                                            ' The table is created new here, so the read below
                                            ' fills an empty table.
                                            tempdatatable1 = New GarlaNex_Excel_Data_CustomersDataSet.Sheet1DataTable
                                            ' Needs a path that exists. The XML is read into the
                                            ' typed Sheet1 table, so it must match that table's
                                            ' columns.
                                            If sFacilityMasterDataFile <> "" AndAlso My.Computer.FileSystem.FileExists(sFacilityMasterDataFile) Then
                                                ' If the path check fails, the facility block is
                                                ' skipped and tempint2 stays 0, so a later depot in
                                                ' this call tries the file again. Only a successful
                                                ' path check sets the flag.
                                                tempdatatable1.ReadXml(sFacilityMasterDataFile)
                                                tempint2 = 1
                                                ' tbScale gives the search radius. Non-numeric text
                                                ' makes it 0, so only facilities at distance 0 or
                                                ' less are drawn.
                                                If IsNumeric(tbScale.Text) Then tempint3 = CInt(tbScale.Text) Else tempint3 = 0

                                                ' Each sheet row is checked on its own. The header
                                                ' row, rows with a non-numeric position and every
                                                ' row under a non-numeric ProximityLimit are passed
                                                ' over without stopping the loop.
                                                For Each row3 As GarlaNex_Excel_Data_CustomersDataSet.Sheet1Row In tempdatatable1
                                                    ' The row whose SiteName is "Sitename" is a header
                                                    ' and is skipped. A and B hold the facility
                                                    ' position, and a row where either is not numeric is
                                                    ' skipped. All rows are skipped when ProximityLimit
                                                    ' is not numeric.
                                                    If row3.SiteName <> "Sitename" AndAlso (IsNumeric(row3.A) And IsNumeric(row3.B) And IsNumeric(ProximityLimit)) Then
                                                        ' Distance gets the depot marker and the facility
                                                        ' position, and its other arguments are blanks and
                                                        ' zeros. A result at or below the radius draws the
                                                        ' facility. With tbScale at "50", every facility
                                                        ' whose distance comes out at 50 or less gets a
                                                        ' marker.
                                                        If CDec(Distance(0, 0, StrOptMarker, StrOptLngMarker, row3.A, row3.B, "", "", "", "", "", "", "", "", 0, 0)) <= tempint3 Then
                                                            countOpt = countOpt + 1
                                                            ' MapStringStart is replaced here, not appended to,
                                                            ' so each facility adds exactly one marker block.
                                                            MapStringStart = WebOptImageInsert(row3.A, row3.B, countOpt)
                                                            If sSiteInformation = 1 Or sSiteInformation = 3 Then
                                                                MapStringStart = MapStringStart & WebInfoWindowInsert("DC", countOpt, row3.SiteName, row3.City, row3.State, row3.ZipCode, row3.C, row3.E)
                                                            End If
                                                            ' Each facility block goes behind its own blue-small
                                                            ' icon switch, so it keeps that icon whatever is
                                                            ' appended after it.
                                                            MapStringDCs = MapStringDCs & WebOptTextInsert("blue-small.png") & MapStringStart
                                                        End If
                                                    End If
                                                Next
                                            End If
                                        End If
                                        ' The reset at the start covers indexes 1 to 4 only, so
                                        ' proximityLat(0) and proximityLong(0) keep whatever they
                                        ' held before this call.
                                        countOpt = countOpt + 1
                                        MapStringDCs = MapStringDCs & WebOptTextInsert("black-small.png") & WebOptImageInsert(CStr(proximityLat(0)), CStr(proximityLong(0)), countOpt)
                                        ' The grid step is a quarter of tbScale, and CInt rounds a
                                        ' tie to the even integer: 10 gives 2.5 and then 2, 6
                                        ' gives 1.5 and then 2, 12 gives 3. Non-numeric text gives
                                        ' a step of 0, so every grid point sits on the depot.
                                        If IsNumeric(tbScale.Text) Then tempint3 = CInt(CInt(tbScale.Text) / 4) Else tempint3 = 0
                                        ' Only the four arms of this 9 by 9 sweep are used. i = 0
                                        ' with counter4 1 to 4 is east (E1 to E4), i from -1 to -4
                                        ' with counter4 = 0 is south, counter4 from -1 to -4 with
                                        ' i = 0 is west, and i 1 to 4 is north. The points are
                                        ' visited in the order S4 to S1, W4 to W1, E1 to E4, then
                                        ' N1 to N4.
                                        For i = -4 To 4
                                            ' Of the 81 index pairs in this sweep, only the 16
                                            ' that lie on an arm draw a point. The centre and the
                                            ' 64 off-axis pairs add nothing here.
                                            For counter4 = -4 To 4
                                                ' proximityValue restarts at 0.1 at the first point
                                                ' visited on each arm, so each arm looks for its own
                                                ' lowest label value not above 0.1. Results go to
                                                ' index 1 for east, 2 for south, 3 for west and 4
                                                ' for north.
                                                If i = 0 And counter4 > 0 Then
                                                    ' E1 is the first east point visited, so the east
                                                    ' search starts again from 0.1 here.
                                                    If i = 0 And counter4 = 1 Then proximityValue = 0.1
                                                    ' The coordinate is converted to minutes, shifted by
                                                    ' step times arm index, and converted back. The step
                                                    ' is divided by 1.1515 for longitude and by 1.1515
                                                    ' twice for latitude. Example with step 2: latitude
                                                    ' 40.0 at north 1 gives (2400 + 2 / 1.32595) / 60,
                                                    ' about 40.02514. Longitude -100.0 at east 1 gives
                                                    ' (-6000 + 2 / 1.1515) / 60, about -99.97105.
                                                    strLatitude = CStr(((CDec(row.Latitude.Trim) * 60) + ((tempint3 * 0) / 1.1515 / 1.1515)) / 60)
                                                    ' On the east arm only the longitude moves. The
                                                    ' latitude step term is multiplied by 0, so
                                                    ' strLatitude is the stored latitude as text.
                                                    strLongitude = CStr(((CDec(row.Longitude.Trim) * 60) + ((tempint3 * counter4) / 1.1515)) / 60)
                                                    If counter4 = 1 Then
                                                        'this is color for E1-E4 leg
                                                        If lblGraphE1.ForeColor = Color.Red Then
                                                            ' A red E1 label puts icon2 at the point and leaves
                                                            ' the east record untouched.
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            ' A red label gives the point icon2 and keeps it out
                                                            ' of the search. Otherwise the label text without
                                                            ' its last character must parse as a decimal. A
                                                            ' value at or below proximityValue replaces it and
                                                            ' records this point, so on a tie the later point
                                                            ' wins.
                                                            If CDec(lblGraphE1.Text.Remove(lblGraphE1.Text.Length - 1)) <= proximityValue Then
                                                                ' Example: labels E1 0.08, E2 0.05 and E4 0.05, each
                                                                ' with one trailing character, and a red E3. The
                                                                ' east record passes 0.08 and then 0.05, skips E3,
                                                                ' and ends at E4 because E4's tie wins. If every
                                                                ' label is above 0.1, proximityLat(1) keeps whatever
                                                                ' it held before.
                                                                proximityValue = CDec(lblGraphE1.Text.Remove(lblGraphE1.Text.Length - 1))
                                                                proximityLat(1) = strLatitude
                                                                proximityLong(1) = strLongitude
                                                            End If
                                                            ' On the east and north arms proximityLat0 is
                                                            ' overwritten at every non-red point, so it ends at
                                                            ' the outermost non-red one.
                                                            proximityLat0(1) = strLatitude
                                                            proximityLong0(1) = strLongitude
                                                        End If
                                                    End If
                                                    ' With a step of 2 on a depot at longitude -100.0,
                                                    ' E2 sits two steps east at about -99.94210.
                                                    If counter4 = 2 Then
                                                        If lblGraphE2.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphE2.Text.Remove(lblGraphE2.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphE2.Text.Remove(lblGraphE2.Text.Length - 1))
                                                                proximityLat(1) = strLatitude
                                                                proximityLong(1) = strLongitude
                                                            End If
                                                            proximityLat0(1) = strLatitude
                                                            proximityLong0(1) = strLongitude
                                                        End If
                                                    End If
                                                    ' With a step of 2 from longitude -100.0, E3 sits at
                                                    ' about -99.91316.
                                                    If counter4 = 3 Then
                                                        If lblGraphE3.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphE3.Text.Remove(lblGraphE3.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphE3.Text.Remove(lblGraphE3.Text.Length - 1))
                                                                proximityLat(1) = strLatitude
                                                                proximityLong(1) = strLongitude
                                                            End If
                                                            proximityLat0(1) = strLatitude
                                                            proximityLong0(1) = strLongitude
                                                        End If
                                                    End If
                                                    ' With a step of 2 from longitude -100.0, E4 is the
                                                    ' outermost east point at about -99.88421. A non-red
                                                    ' E4 therefore ends as the east entry of
                                                    ' proximityLat0.
                                                    If counter4 = 4 Then
                                                        If lblGraphE4.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphE4.Text.Remove(lblGraphE4.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphE4.Text.Remove(lblGraphE4.Text.Length - 1))
                                                                proximityLat(1) = strLatitude
                                                                proximityLong(1) = strLongitude
                                                            End If
                                                            proximityLat0(1) = strLatitude
                                                            proximityLong0(1) = strLongitude
                                                        End If
                                                    End If
                                                    ' Each arm point adds exactly one marker block to
                                                    ' MapStringDCs, whether its label is red or not.
                                                    MapStringDCs = MapStringDCs & MapStringStart
                                                ElseIf i < 0 And counter4 = 0 Then
                                                    ' S4 is visited first on this arm because i counts
                                                    ' up from -4, so the south search restarts at 0.1
                                                    ' there.
                                                    If counter4 = 0 And i = -4 Then proximityValue = 0.1
                                                    ' South points move only the latitude. With a step
                                                    ' of 2 from latitude 40.0, S4 lands at about
                                                    ' 39.89944.
                                                    strLatitude = CStr(((CDec(row.Latitude.Trim) * 60) + ((tempint3 * i) / 1.1515 / 1.1515)) / 60)
                                                    strLongitude = CStr(((CDec(row.Longitude.Trim) * 60) + ((tempint3 * 0) / 1.1515)) / 60)
                                                    ' With a step of 2 from latitude 40.0, S1 is the
                                                    ' point closest to the depot, at about 39.97486, and
                                                    ' it is the last south point visited.
                                                    If i = -1 Then
                                                        If lblGraphS1.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphS1.Text.Remove(lblGraphS1.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphS1.Text.Remove(lblGraphS1.Text.Length - 1))
                                                                proximityLat(2) = strLatitude
                                                                proximityLong(2) = strLongitude
                                                            End If
                                                            ' The south and west arms are walked from the
                                                            ' outside in and keep the first non-red point, which
                                                            ' is again the outermost. These entries are cleared
                                                            ' only once per call, so once a depot has set them,
                                                            ' later depots leave them as they are.
                                                            If proximityLat0(2) = 0 And proximityLong0(2) = 0 Then
                                                                proximityLat0(2) = strLatitude
                                                                proximityLong0(2) = strLongitude
                                                            End If
                                                        End If
                                                    End If
                                                    ' With a step of 2 from latitude 40.0, S2 sits at
                                                    ' about 39.94972.
                                                    If i = -2 Then
                                                        If lblGraphS2.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphS2.Text.Remove(lblGraphS2.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphS2.Text.Remove(lblGraphS2.Text.Length - 1))
                                                                proximityLat(2) = strLatitude
                                                                proximityLong(2) = strLongitude
                                                            End If
                                                            If proximityLat0(2) = 0 And proximityLong0(2) = 0 Then
                                                                proximityLat0(2) = strLatitude
                                                                proximityLong0(2) = strLongitude
                                                            End If
                                                        End If
                                                    End If
                                                    ' With a step of 2 from latitude 40.0, S3 sits at
                                                    ' about 39.92458.
                                                    If i = -3 Then
                                                        If lblGraphS3.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphS3.Text.Remove(lblGraphS3.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphS3.Text.Remove(lblGraphS3.Text.Length - 1))
                                                                proximityLat(2) = strLatitude
                                                                proximityLong(2) = strLongitude
                                                            End If
                                                            If proximityLat0(2) = 0 And proximityLong0(2) = 0 Then
                                                                proximityLat0(2) = strLatitude
                                                                proximityLong0(2) = strLongitude
                                                            End If
                                                        End If
                                                    End If
                                                    ' S4 is visited first on this arm. With a red S4 and
                                                    ' a non-red S3, S3 becomes the recorded outermost
                                                    ' south point, provided no earlier depot has already
                                                    ' set it.
                                                    If i = -4 Then
                                                        If lblGraphS4.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphS4.Text.Remove(lblGraphS4.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphS4.Text.Remove(lblGraphS4.Text.Length - 1))
                                                                proximityLat(2) = strLatitude
                                                                proximityLong(2) = strLongitude
                                                            End If
                                                            If proximityLat0(2) = 0 And proximityLong0(2) = 0 Then
                                                                proximityLat0(2) = strLatitude
                                                                proximityLong0(2) = strLongitude
                                                            End If
                                                        End If
                                                    End If
                                                    ' The south block just built is added, one per south
                                                    ' point.
                                                    MapStringDCs = MapStringDCs & MapStringStart
                                                ElseIf i = 0 And counter4 < 0 Then
                                                    ' W4 is the first west point because counter4 counts
                                                    ' up from -4, so the west search restarts at 0.1
                                                    ' there.
                                                    If i = 0 And counter4 = -4 Then proximityValue = 0.1
                                                    strLatitude = CStr(((CDec(row.Latitude.Trim) * 60) + ((tempint3 * 0) / 1.1515 / 1.1515)) / 60)
                                                    ' West points move the longitude by a negative
                                                    ' multiple of the step. With a step of 2 from
                                                    ' longitude -100.0, W4 lands at about -100.11579.
                                                    strLongitude = CStr(((CDec(row.Longitude.Trim) * 60) + ((tempint3 * counter4) / 1.1515)) / 60)
                                                    ' With a step of 2 from longitude -100.0, W1 sits at
                                                    ' about -100.02895 and is the last west point
                                                    ' visited.
                                                    If counter4 = -1 Then
                                                        'this is color for W1-W4 leg
                                                        If lblGraphW1.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            ' W1 to W3 use a strict comparison, so on a tie the
                                                            ' point seen earlier on this arm stays recorded. W4
                                                            ' and the other arms use <=.
                                                            If CDec(lblGraphW1.Text.Remove(lblGraphW1.Text.Length - 1)) < proximityValue Then
                                                                proximityValue = CDec(lblGraphW1.Text.Remove(lblGraphW1.Text.Length - 1))
                                                                proximityLat(3) = strLatitude
                                                                proximityLong(3) = strLongitude
                                                            End If
                                                            If proximityLat0(3) = 0 And proximityLong0(3) = 0 Then
                                                                proximityLat0(3) = strLatitude
                                                                proximityLong0(3) = strLongitude
                                                            End If
                                                        End If
                                                    End If
                                                    ' With a step of 2 from longitude -100.0, W2 sits at
                                                    ' about -100.05790.
                                                    If counter4 = -2 Then
                                                        If lblGraphW2.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphW2.Text.Remove(lblGraphW2.Text.Length - 1)) < proximityValue Then
                                                                proximityValue = CDec(lblGraphW2.Text.Remove(lblGraphW2.Text.Length - 1))
                                                                proximityLat(3) = strLatitude
                                                                proximityLong(3) = strLongitude
                                                            End If
                                                            If proximityLat0(3) = 0 And proximityLong0(3) = 0 Then
                                                                proximityLat0(3) = strLatitude
                                                                proximityLong0(3) = strLongitude
                                                            End If
                                                        End If
                                                    End If
                                                    ' With a step of 2 from longitude -100.0, W3 sits at
                                                    ' about -100.08684.
                                                    If counter4 = -3 Then
                                                        If lblGraphW3.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphW3.Text.Remove(lblGraphW3.Text.Length - 1)) < proximityValue Then
                                                                proximityValue = CDec(lblGraphW3.Text.Remove(lblGraphW3.Text.Length - 1))
                                                                proximityLat(3) = strLatitude
                                                                proximityLong(3) = strLongitude
                                                            End If
                                                            If proximityLat0(3) = 0 And proximityLong0(3) = 0 Then
                                                                proximityLat0(3) = strLatitude
                                                                proximityLong0(3) = strLongitude
                                                            End If
                                                        End If
                                                    End If
                                                    ' W4 is visited first and compared with <=. With
                                                    ' labels W4 0.05 and W3 0.05, W4 is recorded, and
                                                    ' W3's tie does not replace it because W3 uses the
                                                    ' strict test.
                                                    If counter4 = -4 Then
                                                        If lblGraphW4.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphW4.Text.Remove(lblGraphW4.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphW4.Text.Remove(lblGraphW4.Text.Length - 1))
                                                                proximityLat(3) = strLatitude
                                                                proximityLong(3) = strLongitude
                                                            End If
                                                            If proximityLat0(3) = 0 And proximityLong0(3) = 0 Then
                                                                proximityLat0(3) = strLatitude
                                                                proximityLong0(3) = strLongitude
                                                            End If
                                                        End If
                                                    End If
                                                    ' The west block just built is added, one per west
                                                    ' point.
                                                    MapStringDCs = MapStringDCs & MapStringStart
                                                ElseIf i > 0 And counter4 = 0 Then
                                                    ' N1 is the first north point because i counts up
                                                    ' from 1, so the north search restarts at 0.1 there.
                                                    If counter4 = 0 And i = 1 Then proximityValue = 0.1
                                                    ' North points raise the latitude by i steps, each
                                                    ' divided by 1.1515 twice. The longitude term is
                                                    ' multiplied by 0 and stays as stored.
                                                    strLatitude = CStr(((CDec(row.Latitude.Trim) * 60) + ((tempint3 * i) / 1.1515 / 1.1515)) / 60)
                                                    strLongitude = CStr(((CDec(row.Longitude.Trim) * 60) + ((tempint3 * 0) / 1.1515)) / 60)
                                                    If i = 1 Then
                                                        If lblGraphN1.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphN1.Text.Remove(lblGraphN1.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphN1.Text.Remove(lblGraphN1.Text.Length - 1))
                                                                proximityLat(4) = strLatitude
                                                                proximityLong(4) = strLongitude
                                                            End If
                                                            proximityLat0(4) = strLatitude
                                                            proximityLong0(4) = strLongitude
                                                        End If
                                                    End If
                                                    ' With a step of 2 from latitude 40.0, N2 sits at
                                                    ' about 40.05028.
                                                    If i = 2 Then
                                                        If lblGraphN2.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphN2.Text.Remove(lblGraphN2.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphN2.Text.Remove(lblGraphN2.Text.Length - 1))
                                                                proximityLat(4) = strLatitude
                                                                proximityLong(4) = strLongitude
                                                            End If
                                                            proximityLat0(4) = strLatitude
                                                            proximityLong0(4) = strLongitude
                                                        End If
                                                    End If
                                                    ' With a step of 2 from latitude 40.0, N3 sits at
                                                    ' about 40.07542.
                                                    If i = 3 Then
                                                        If lblGraphN3.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphN3.Text.Remove(lblGraphN3.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphN3.Text.Remove(lblGraphN3.Text.Length - 1))
                                                                proximityLat(4) = strLatitude
                                                                proximityLong(4) = strLongitude
                                                            End If
                                                            proximityLat0(4) = strLatitude
                                                            proximityLong0(4) = strLongitude
                                                        End If
                                                    End If
                                                    ' With a step of 2 from latitude 40.0, N4 sits at
                                                    ' about 40.10056. As the last north point visited, a
                                                    ' non-red N4 ends as the north entry of
                                                    ' proximityLat0.
                                                    If i = 4 Then
                                                        If lblGraphN4.ForeColor = Color.Red Then
                                                            MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        Else
                                                            MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            If CDec(lblGraphN4.Text.Remove(lblGraphN4.Text.Length - 1)) <= proximityValue Then
                                                                proximityValue = CDec(lblGraphN4.Text.Remove(lblGraphN4.Text.Length - 1))
                                                                proximityLat(4) = strLatitude
                                                                proximityLong(4) = strLongitude
                                                            End If
                                                            proximityLat0(4) = strLatitude
                                                            proximityLong0(4) = strLongitude
                                                        End If
                                                    End If
                                                    ' The north block just built is added, one per north
                                                    ' point.
                                                    MapStringDCs = MapStringDCs & MapStringStart
                                                End If
                                            Next 'counter4
                                        Next 'i
                                    Else
                                        ' Outside intvalue 1 the depot gets only the small marker,
                                        ' with no facilities and no grid.
                                        MapStringDCs = MapStringDCs & WebOptTextInsert("yellow-small") & MapStringStart
                                    End If 'intvalue =1

                                    ' One CSV row per depot, in the column order of the header
                                    ' that is added after the loop. Type, color and the category
                                    ' column are fixed text here ("DC", "blue", "17"), whatever
                                    ' the row's own category. Fields are written as they are, with
                                    ' no quoting.
                                    MapStringDCList = MapStringDCList & row.SiteName.Trim & mapSeparator & row.City.Trim & mapSeparator & row.State.Trim & mapSeparator & row.ZipCode.Trim & mapSeparator & row._Region.Trim & mapSeparator & "DC" & mapSeparator & "blue" & mapSeparator & StrOptMarker & mapSeparator & StrOptLngMarker & mapSeparator & "17" & mapSeparator & row.Quantity1.Trim() & mapSeparator & row.Quantity2.Trim() & mapSeparator & row.Quantity3.Trim() & mapSeparator & row.Quantity4.Trim() & mapSeparator & row.Quantity5.Trim() & vbNewLine
                                    ' From here strNewSiteName holds the depot name, which the
                                    ' customer pass compares with each demand row's assigned site
                                    ' names.
                                    strNewSiteName = row.SiteName.Trim
                                    ' Only intSelectedID is tested here, while the updates above
                                    ' require both IDs to be 0. A chosen target ID alone therefore
                                    ' still lets the resolved depot set BoundedAreaLat and
                                    ' BoundedAreaLong.
                                    If intSelectedID = 0 Then
                                        BoundedAreaLat = row.Latitude
                                        BoundedAreaLong = row.Longitude
                                    End If
                                End If
                            Else
                                strNewSiteName = ""
                            End If
                        ElseIf sSelectedDC = "" And sTargetDC = "" Then
                            countOpt = countOpt + 1
                            MapStringStart = MapStringStart & WebOptImageInsert(row.Latitude, row.Longitude, countOpt)
                            MapStringDCs = MapStringDCs & WebOptTextInsert(MapString(0)) & MapStringStart
                            MapStringDCList = MapStringDCList & row.SiteName.Trim & mapSeparator & row.City.Trim & mapSeparator & row.State.Trim & mapSeparator & row.ZipCode.Trim & mapSeparator & row._Region.Trim & mapSeparator & "DC" & mapSeparator & "blue" & mapSeparator & StrOptMarker & mapSeparator & StrOptLngMarker & mapSeparator & "17" & mapSeparator & row.Quantity1.Trim() & mapSeparator & row.Quantity2.Trim() & mapSeparator & row.Quantity3.Trim() & mapSeparator & row.Quantity4.Trim() & mapSeparator & row.Quantity5.Trim() & vbNewLine
                        End If
                    End If

                    ' Customers are collected only for a row that got a name above.
                    If strNewSiteName <> "" Then
                        'finding the number of quantity columns in use and the route prefix
                        maxQuantity = 0
                        ' First pass over all rows. maxQuantity becomes the highest of Quantity1
                        ' to Quantity5 that is above 0 on any demand row, and it sets how many
                        ' route slots each customer is checked for. Every Quantity column of a
                        ' demand row must parse as a decimal.
                        counter9 = 0
                        For Each row2 As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                            SiteCategory2 = ReadSiteCategory(row2.SiteCategories, "SiteCategories")
                            counter9 = counter9 + 1
                            If SiteCategory2 >= 32 And Not ModelOnlySelectedSitesOn Or SiteCategory2 >= 33 And ModelOnlySelectedSitesOn Then
                                ' Each test can only raise maxQuantity, so the result is the
                                ' highest slot with any positive quantity. If one demand row has
                                ' Quantity4 at 2 and every other row uses only Quantity1,
                                ' maxQuantity becomes 4.
                                If CDec(row2.Quantity1.Trim) > 0 And maxQuantity < 1 Then
                                    maxQuantity = 1
                                End If
                                If CDec(row2.Quantity2.Trim) > 0 And maxQuantity < 2 Then
                                    maxQuantity = 2
                                End If
                                If CDec(row2.Quantity3.Trim) > 0 And maxQuantity < 3 Then
                                    maxQuantity = 3
                                End If
                                If CDec(row2.Quantity4.Trim) > 0 And maxQuantity < 4 Then
                                    maxQuantity = 4
                                End If
                                If CDec(row2.Quantity5.Trim) > 0 And maxQuantity < 5 Then
                                    maxQuantity = 5
                                End If
                            ElseIf SiteCategory2 = 16 Or SiteCategory2 = 17 Then
                                ' For depot rows, finds this depot in sNewSiteName0. counter7
                                ' becomes its position and tempstring8 its first two characters,
                                ' and together they prefix the route labels ("Bo" and 3 give
                                ' "Bo3"). When no entry matches, both keep the previous depot's
                                ' values. An entry of exactly "0" ends the search.
                                For i = 1 To intmaxStops
                                    ' Both sides are trimmed because an entry can carry padding to
                                    ' 255 characters. The search depends only on strNewSiteName,
                                    ' so it gives the same result for every depot row met in this
                                    ' pass.
                                    If strNewSiteName.Trim = sNewSiteName0(i).Trim Then
                                        counter7 = i
                                        If Len(strNewSiteName.Trim) > 2 Then
                                            tempstring8 = strNewSiteName.Remove(2)
                                        Else
                                            tempstring8 = strNewSiteName
                                        End If
                                        Exit For
                                    End If
                                    ' An entry of exactly "0" stops the search, so a depot listed
                                    ' after such an entry is not found. In that case counter7 and
                                    ' tempstring8 keep their earlier values.
                                    If sNewSiteName0(i) = "0" Then Exit For
                                Next
                            End If
                        Next

                        ' Second pass. counter9 is the 1-based position of row2 and is used to
                        ' read sNewSiteName1 to 5 and sRouteSeq1 to 5, which must follow the
                        ' table's row order.
                        counter9 = 0
                        For Each row2 As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                            SiteCategory2 = ReadSiteCategory(row2.SiteCategories, "SiteCategories")
                            counter9 = counter9 + 1
                            ' A non-empty mRegionDefault replaces the region of every demand row,
                            ' both for the filter and for the CSV.
                            If SiteCategory2 = 32 Or SiteCategory2 >= 33 Then
                                If mRegionDefault <> "" Then
                                    strRegion = mRegionDefault
                                Else
                                    strRegion = row2._Region
                                End If
                            Else
                                strRegion = row2._Region
                            End If
                            ' Region filter from txtDisplayRegion. With trailing asterisks
                            ' removed, the region must start with the filter, so "NE*" or "NE"
                            ' match both "NE" and "NEW". A filter that starts with an asterisk
                            ' matches any region containing the rest, so "*east" matches
                            ' "Northeast". An empty filter matches every region. The row must also
                            ' be a demand row with coordinates and be assigned to this depot in
                            ' one of its five site slots, or, with new_bounds, share the depot's
                            ' non-empty region.
                            If (strRegion.Trim.TrimEnd("*"c).StartsWith(frmMainForm.txtDisplayRegion.Text.Trim.TrimEnd("*"c)) Or (frmMainForm.txtDisplayRegion.Text.Trim.StartsWith("*") And strRegion.Trim.Contains(frmMainForm.txtDisplayRegion.Text.Trim.TrimStart("*"c)))) _
                                AndAlso ((SiteCategory2 >= 32 And Not ModelOnlySelectedSitesOn Or SiteCategory2 >= 33 And ModelOnlySelectedSitesOn) And (Not String.IsNullOrWhiteSpace(row2.Latitude) And Not String.IsNullOrWhiteSpace(row2.Longitude))) _
                                AndAlso (Not String.IsNullOrWhiteSpace(checkSitename(sNewSiteName1(counter9))) And checkSitename(sNewSiteName1(counter9)).Trim = strNewSiteName.Trim _
                                    Or Not String.IsNullOrWhiteSpace(checkSitename(sNewSiteName2(counter9))) And checkSitename(sNewSiteName2(counter9)).Trim = strNewSiteName.Trim _
                                    Or Not String.IsNullOrWhiteSpace(checkSitename(sNewSiteName3(counter9))) And checkSitename(sNewSiteName3(counter9)).Trim = strNewSiteName.Trim _
                                    Or Not String.IsNullOrWhiteSpace(checkSitename(sNewSiteName4(counter9))) And checkSitename(sNewSiteName4(counter9)).Trim = strNewSiteName.Trim _
                                    Or Not String.IsNullOrWhiteSpace(checkSitename(sNewSiteName5(counter9))) And checkSitename(sNewSiteName5(counter9)).Trim = strNewSiteName.Trim _
                                    Or new_bounds And strRegion.Trim = row._Region.Trim And row._Region.Trim <> "" And strNewSiteName <> "") Then
                                ' NewSiteName2 holds the stop type. Dispatch overwrites it with a
                                ' Dispatched- value, which none of the stop type tests match, so a
                                ' later dispatch run leaves a dispatched stop as it is.
                                strStopType = row2.NewSiteName2.Trim.ToLower

                                ' The first customer of a depot sets the depot marker position,
                                ' draws the depot and its grid, and picks the route color. Later
                                ' customers go to the Else branch.
                                If rowcount = 0 Then
                                    ' This test uses SiteCategory, which belongs to the depot row,
                                    ' not to the customer row2.
                                    If Greenfield And (Not CBool(SiteCategory = 33) And Not CBool(SiteCategory = 17)) Or mProximity And mProximityLimit <> 0 Then
                                        ' tempint3 was cleared for this row, so on this path the
                                        ' offset is applied; it is set again below as the grid
                                        ' step.
                                        If tempint3 = 0 Then
                                            If InbProximity Then
                                                ' With InbProximity the offsets are assigned without
                                                ' a conversion. Otherwise each one goes through
                                                ' CDec, which turns numeric text into a Decimal.
                                                tdec1 = sTransCost6(c4)
                                                tdec2 = sTransCost7(c4)
                                            Else
                                                tdec1 = CDec(sTransCost6(c4))
                                                tdec2 = CDec(sTransCost7(c4))
                                            End If
                                            ' Offsets are in minutes scaled by 1.15: sTransCost7
                                            ' moves the latitude and sTransCost6 the longitude.
                                            ' Example: latitude 40.0 with an offset of 2.3 gives
                                            ' (2400 + 2) / 60 = 40.0333.
                                            StrOptMarker = CStr((CDec(row.Latitude.Trim) * 60 + tdec2 / 1.15) / 60)
                                            ' For longitude, -100.0 with an offset of 2.3 gives
                                            ' (-6000 + 2) / 60, about -99.96667.
                                            StrOptLngMarker = CStr((CDec(row.Longitude.Trim) * 60 + tdec1 / 1.15) / 60)
                                            If intSelectedID = 0 And intTargetID = 0 Then
                                                BoundedAreaLat = StrOptMarker
                                            End If
                                            If intSelectedID = 0 And intTargetID = 0 Then
                                                BoundedAreaLong = StrOptLngMarker
                                            End If
                                        End If
                                    ElseIf SiteCategory = 17 Then
                                        ' A category 17 depot outside the Greenfield test is
                                        ' shifted by the same formulas. Here there is no tempint3
                                        ' guard and no CDec on the offsets.
                                        tdec1 = sTransCost6(c4)
                                        tdec2 = sTransCost7(c4)
                                        StrOptMarker = CStr((CDec(row.Latitude.Trim) * 60 + tdec2 / 1.15) / 60)
                                        StrOptLngMarker = CStr((CDec(row.Longitude.Trim) * 60 + tdec1 / 1.15) / 60)
                                        If intSelectedID = 0 And intTargetID = 0 Then
                                            BoundedAreaLat = StrOptMarker
                                        End If
                                        If intSelectedID = 0 And intTargetID = 0 Then
                                            BoundedAreaLong = StrOptLngMarker
                                        End If
                                    Else
                                        ' Any other depot keeps its stored coordinates as the
                                        ' marker position, and BoundedArea follows them while no
                                        ' ID is chosen.
                                        StrOptMarker = row.Latitude
                                        StrOptLngMarker = row.Longitude
                                        If intSelectedID = 0 And intTargetID = 0 Then
                                            BoundedAreaLat = StrOptMarker
                                        End If
                                        If intSelectedID = 0 And intTargetID = 0 Then
                                            BoundedAreaLong = StrOptLngMarker
                                        End If
                                    End If
                                    ' The entry for this row is padded to 255 characters, and an
                                    ' empty entry becomes a padded "0".
                                    If String.IsNullOrEmpty(sNewSiteName0(c4)) Then
                                        sNewSiteName0(c4) = "0".PadRight(255)
                                    Else
                                        sNewSiteName0(c4) = sNewSiteName0(c4).PadRight(255)
                                    End If
                                    ' strLatitude and strLongitude start at the marker position.
                                    ' Each route slot below sets them to it again before drawing.
                                    strLatitude = StrOptMarker
                                    strLongitude = StrOptLngMarker

                                    ' A depot marker is added under MapKey 16, or when this row is
                                    ' the resolved site or target.
                                    If CBool(MapKey = 16) Or (CBool(row.SiteName.Trim = sSelectedDC.Trim) Or CBool(row.SiteName.Trim = sTargetDC.Trim)) Then
                                        countOpt = countOpt + 1
                                        MapStringStart = MapStringStart & WebOptImageInsert(StrOptMarker, StrOptLngMarker, countOpt)
                                    End If
                                    ' counter5 steps once for each depot that gets a customer,
                                    ' starting from MapPalette, and wraps from 9 to 1. It indexes
                                    ' MapString for the depot icon, so it stays within 1 to 9 as
                                    ' long as MapPalette starts between 0 and 9.
                                    counter5 = counter5 + 1
                                    If counter5 > 9 Then counter5 = 1
                                    ' Same cross-shaped grid and proximity records as for a
                                    ' resolved site, plus an icon0 marker at the depot itself.
                                    If Greenfield And (Not CBool(SiteCategory = 33) And Not CBool(SiteCategory = 17)) Or mProximity And mProximityLimit <> 0 Then
                                        ' Only intvalue 1 draws the grid for this depot. Any other
                                        ' value gives the depot only the yellow-small icon switch
                                        ' in the Else below.
                                        If CBool(intvalue = 1) Then
                                            'Default symbol is black for projected work location.
                                            MapStringDCs = MapStringDCs & WebOptTextInsert("black-small") & MapStringStart
                                            ' From here tempint3 holds the grid step for the rest
                                            ' of this depot.
                                            If IsNumeric(tbScale.Text) Then tempint3 = CInt(CInt(tbScale.Text) / 4) Else tempint3 = 0
                                            For i = -4 To 4
                                                For counter4 = -4 To 4
                                                    ' Unlike the resolved-site grid, this sweep also
                                                    ' handles the centre pair. It puts icon0 at the
                                                    ' depot's stored position, before any shift, because
                                                    ' both step terms are multiplied by 0.
                                                    If i = 0 And counter4 = 0 Then
                                                        strLatitude = CStr(((CDec(row.Latitude.Trim) * 60) + ((tempint3 * 0) / 1.1515 / 1.1515)) / 60)
                                                        strLongitude = CStr(((CDec(row.Longitude.Trim) * 60) + ((tempint3 * 0) / 1.1515)) / 60)
                                                        MapStringStart = WebOptTextInsert("icon0.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                        MapStringDCs = MapStringDCs & MapStringStart
                                                    End If
                                                    ' This grid writes the same proximity fields as the
                                                    ' resolved-site grid. With several depots in one
                                                    ' call, the east and north outermost entries end
                                                    ' with the last depot that drew a non-red point
                                                    ' there.
                                                    If i = 0 And counter4 > 0 Then
                                                        If i = 0 And counter4 = 1 Then proximityValue = 0.1
                                                        strLatitude = CStr(((CDec(row.Latitude.Trim) * 60) + ((tempint3 * 0) / 1.1515 / 1.1515)) / 60)
                                                        ' Worked numbers with a step of 3 on a depot at
                                                        ' latitude 35.0 and longitude -90.0: E1 sits at
                                                        ' about -89.95658 and E4 at about -89.82631.
                                                        strLongitude = CStr(((CDec(row.Longitude.Trim) * 60) + ((tempint3 * counter4) / 1.1515)) / 60)
                                                        If counter4 = 1 Then
                                                            If lblGraphE1.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                ' Each non-red label must hold a decimal followed by
                                                                ' exactly one character, because the last character
                                                                ' is removed before CDec. No exception handler
                                                                ' surrounds this grid.
                                                                If CDec(lblGraphE1.Text.Remove(lblGraphE1.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphE1.Text.Remove(lblGraphE1.Text.Length - 1))
                                                                    proximityLat(1) = strLatitude
                                                                    proximityLong(1) = strLongitude
                                                                End If
                                                                proximityLat0(1) = strLatitude
                                                                proximityLong0(1) = strLongitude
                                                            End If
                                                        End If
                                                        ' With a step of 3 from longitude -90.0, E2 sits at
                                                        ' about -89.91316.
                                                        If counter4 = 2 Then
                                                            If lblGraphE2.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphE2.Text.Remove(lblGraphE2.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphE2.Text.Remove(lblGraphE2.Text.Length - 1))
                                                                    proximityLat(1) = strLatitude
                                                                    proximityLong(1) = strLongitude
                                                                End If
                                                                proximityLat0(1) = strLatitude
                                                                proximityLong0(1) = strLongitude
                                                            End If
                                                        End If
                                                        ' With a step of 3 from longitude -90.0, E3 sits at
                                                        ' about -89.86973.
                                                        If counter4 = 3 Then
                                                            If lblGraphE3.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphE3.Text.Remove(lblGraphE3.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphE3.Text.Remove(lblGraphE3.Text.Length - 1))
                                                                    proximityLat(1) = strLatitude
                                                                    proximityLong(1) = strLongitude
                                                                End If
                                                                proximityLat0(1) = strLatitude
                                                                proximityLong0(1) = strLongitude
                                                            End If
                                                        End If
                                                        ' E4 is the last east point visited. On a tie its
                                                        ' value replaces any earlier one, because the east
                                                        ' arm compares with <=.
                                                        If counter4 = 4 Then
                                                            If lblGraphE4.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphE4.Text.Remove(lblGraphE4.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphE4.Text.Remove(lblGraphE4.Text.Length - 1))
                                                                    proximityLat(1) = strLatitude
                                                                    proximityLong(1) = strLongitude
                                                                End If
                                                                proximityLat0(1) = strLatitude
                                                                proximityLong0(1) = strLongitude
                                                            End If
                                                        End If
                                                        MapStringDCs = MapStringDCs & MapStringStart
                                                    ElseIf i < 0 And counter4 = 0 Then
                                                        ' S4 comes first on this arm, so the south search
                                                        ' restarts at 0.1 before any south label is read.
                                                        If counter4 = 0 And i = -4 Then proximityValue = 0.1
                                                        ' With a step of 3 from latitude 35.0, S1 to S4 sit
                                                        ' at about 34.96229, 34.92458, 34.88687 and
                                                        ' 34.84916.
                                                        strLatitude = CStr(((CDec(row.Latitude.Trim) * 60) + ((tempint3 * i) / 1.1515 / 1.1515)) / 60)
                                                        strLongitude = CStr(((CDec(row.Longitude.Trim) * 60) + ((tempint3 * 0) / 1.1515)) / 60)
                                                        If i = -1 Then
                                                            If lblGraphS1.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphS1.Text.Remove(lblGraphS1.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphS1.Text.Remove(lblGraphS1.Text.Length - 1))
                                                                    proximityLat(2) = strLatitude
                                                                    proximityLong(2) = strLongitude
                                                                End If
                                                                If proximityLat0(2) = 0 And proximityLong0(2) = 0 Then
                                                                    proximityLat0(2) = strLatitude
                                                                    proximityLong0(2) = strLongitude
                                                                End If
                                                            End If
                                                        End If
                                                        If i = -2 Then
                                                            If lblGraphS2.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphS2.Text.Remove(lblGraphS2.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphS2.Text.Remove(lblGraphS2.Text.Length - 1))
                                                                    proximityLat(2) = strLatitude
                                                                    proximityLong(2) = strLongitude
                                                                End If
                                                                If proximityLat0(2) = 0 And proximityLong0(2) = 0 Then
                                                                    proximityLat0(2) = strLatitude
                                                                    proximityLong0(2) = strLongitude
                                                                End If
                                                            End If
                                                        End If
                                                        If i = -3 Then
                                                            If lblGraphS3.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphS3.Text.Remove(lblGraphS3.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphS3.Text.Remove(lblGraphS3.Text.Length - 1))
                                                                    proximityLat(2) = strLatitude
                                                                    proximityLong(2) = strLongitude
                                                                End If
                                                                If proximityLat0(2) = 0 And proximityLong0(2) = 0 Then
                                                                    proximityLat0(2) = strLatitude
                                                                    proximityLong0(2) = strLongitude
                                                                End If
                                                            End If
                                                        End If
                                                        If i = -4 Then
                                                            If lblGraphS4.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphS4.Text.Remove(lblGraphS4.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphS4.Text.Remove(lblGraphS4.Text.Length - 1))
                                                                    proximityLat(2) = strLatitude
                                                                    proximityLong(2) = strLongitude
                                                                End If
                                                                If proximityLat0(2) = 0 And proximityLong0(2) = 0 Then
                                                                    proximityLat0(2) = strLatitude
                                                                    proximityLong0(2) = strLongitude
                                                                End If
                                                            End If
                                                        End If
                                                        MapStringDCs = MapStringDCs & MapStringStart
                                                    ElseIf i = 0 And counter4 < 0 Then
                                                        ' W4 comes first on this arm, so the west search
                                                        ' restarts at 0.1 there.
                                                        If i = 0 And counter4 = -4 Then proximityValue = 0.1
                                                        strLatitude = CStr(((CDec(row.Latitude.Trim) * 60) + ((tempint3 * 0) / 1.1515 / 1.1515)) / 60)
                                                        ' With a step of 3 from longitude -90.0, W1 to W4
                                                        ' sit at about -90.04342, -90.08684, -90.13027 and
                                                        ' -90.17369.
                                                        strLongitude = CStr(((CDec(row.Longitude.Trim) * 60) + ((tempint3 * counter4) / 1.1515)) / 60)
                                                        If counter4 = -1 Then
                                                            If lblGraphW1.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                ' Example with labels W4 0.07, W3 0.04, W2 0.04 and
                                                                ' W1 0.03. W4 is recorded first, W3 replaces it, W2
                                                                ' ties and does not, and W1 replaces W3, so the west
                                                                ' record ends at W1.
                                                                If CDec(lblGraphW1.Text.Remove(lblGraphW1.Text.Length - 1)) < proximityValue Then
                                                                    proximityValue = CDec(lblGraphW1.Text.Remove(lblGraphW1.Text.Length - 1))
                                                                    proximityLat(3) = strLatitude
                                                                    proximityLong(3) = strLongitude
                                                                End If
                                                                If proximityLat0(3) = 0 And proximityLong0(3) = 0 Then
                                                                    proximityLat0(3) = strLatitude
                                                                    proximityLong0(3) = strLongitude
                                                                End If
                                                            End If
                                                        End If
                                                        If counter4 = -2 Then
                                                            If lblGraphW2.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphW2.Text.Remove(lblGraphW2.Text.Length - 1)) < proximityValue Then
                                                                    proximityValue = CDec(lblGraphW2.Text.Remove(lblGraphW2.Text.Length - 1))
                                                                    proximityLat(3) = strLatitude
                                                                    proximityLong(3) = strLongitude
                                                                End If
                                                                If proximityLat0(3) = 0 And proximityLong0(3) = 0 Then
                                                                    proximityLat0(3) = strLatitude
                                                                    proximityLong0(3) = strLongitude
                                                                End If
                                                            End If
                                                        End If
                                                        If counter4 = -3 Then
                                                            If lblGraphW3.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphW3.Text.Remove(lblGraphW3.Text.Length - 1)) < proximityValue Then
                                                                    proximityValue = CDec(lblGraphW3.Text.Remove(lblGraphW3.Text.Length - 1))
                                                                    proximityLat(3) = strLatitude
                                                                    proximityLong(3) = strLongitude
                                                                End If
                                                                If proximityLat0(3) = 0 And proximityLong0(3) = 0 Then
                                                                    proximityLat0(3) = strLatitude
                                                                    proximityLong0(3) = strLongitude
                                                                End If
                                                            End If
                                                        End If
                                                        If counter4 = -4 Then
                                                            If lblGraphW4.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphW4.Text.Remove(lblGraphW4.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphW4.Text.Remove(lblGraphW4.Text.Length - 1))
                                                                    proximityLat(3) = strLatitude
                                                                    proximityLong(3) = strLongitude
                                                                End If
                                                                If proximityLat0(3) = 0 And proximityLong0(3) = 0 Then
                                                                    proximityLat0(3) = strLatitude
                                                                    proximityLong0(3) = strLongitude
                                                                End If
                                                            End If
                                                        End If
                                                        MapStringDCs = MapStringDCs & MapStringStart
                                                    ElseIf i > 0 And counter4 = 0 Then
                                                        If counter4 = 0 And i = 1 Then proximityValue = 0.1
                                                        ' With a step of 3 from latitude 35.0, N1 sits at
                                                        ' about 35.03771 and N4 at about 35.15084.
                                                        strLatitude = CStr(((CDec(row.Latitude.Trim) * 60) + ((tempint3 * i) / 1.1515 / 1.1515)) / 60)
                                                        strLongitude = CStr(((CDec(row.Longitude.Trim) * 60) + ((tempint3 * 0) / 1.1515)) / 60)
                                                        If i = 1 Then
                                                            If lblGraphN1.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                ' If all four north labels read 0.2, none is at or
                                                                ' below 0.1 and the north record keeps its earlier
                                                                ' value. The outermost north entry still ends at N4
                                                                ' unless N4 is red.
                                                                If CDec(lblGraphN1.Text.Remove(lblGraphN1.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphN1.Text.Remove(lblGraphN1.Text.Length - 1))
                                                                    proximityLat(4) = strLatitude
                                                                    proximityLong(4) = strLongitude
                                                                End If
                                                                proximityLat0(4) = strLatitude
                                                                proximityLong0(4) = strLongitude
                                                            End If
                                                        End If
                                                        If i = 2 Then
                                                            If lblGraphN2.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphN2.Text.Remove(lblGraphN2.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphN2.Text.Remove(lblGraphN2.Text.Length - 1))
                                                                    proximityLat(4) = strLatitude
                                                                    proximityLong(4) = strLongitude
                                                                End If
                                                                proximityLat0(4) = strLatitude
                                                                proximityLong0(4) = strLongitude
                                                            End If
                                                        End If
                                                        If i = 3 Then
                                                            If lblGraphN3.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphN3.Text.Remove(lblGraphN3.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphN3.Text.Remove(lblGraphN3.Text.Length - 1))
                                                                    proximityLat(4) = strLatitude
                                                                    proximityLong(4) = strLongitude
                                                                End If
                                                                proximityLat0(4) = strLatitude
                                                                proximityLong0(4) = strLongitude
                                                            End If
                                                        End If
                                                        If i = 4 Then
                                                            If lblGraphN4.ForeColor = Color.Red Then
                                                                MapStringStart = WebOptTextInsert("icon2.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                            Else
                                                                MapStringStart = WebOptTextInsert("icon1.png") & WebRowImageInsert(strLatitude, strLongitude, 0, -1)
                                                                If CDec(lblGraphN4.Text.Remove(lblGraphN4.Text.Length - 1)) <= proximityValue Then
                                                                    proximityValue = CDec(lblGraphN4.Text.Remove(lblGraphN4.Text.Length - 1))
                                                                    proximityLat(4) = strLatitude
                                                                    proximityLong(4) = strLongitude
                                                                End If
                                                                proximityLat0(4) = strLatitude
                                                                proximityLong0(4) = strLongitude
                                                            End If
                                                        End If
                                                        MapStringDCs = MapStringDCs & MapStringStart
                                                    End If
                                                Next 'counter4
                                            Next 'i
                                        Else
                                            ' Without the grid, the depot marker goes behind a
                                            ' yellow-small icon switch.
                                            MapStringDCs = MapStringDCs & WebOptTextInsert("yellow-small") & MapStringStart
                                        End If 'intvalue =1
                                    End If
                                    ' The flag is set before the customer itself is handled. Even
                                    ' when the MapKey test below adds no customer marker, the
                                    ' depot counts as having a customer and is written out after
                                    ' the pass.
                                    rowcount = 1
                                    ' Route color from counter5. Some values repeat in this list,
                                    ' so one color can mark two depots.
                                    strRouteColor = "006400"
                                    ' tempint8 is cleared here and set again only when a route
                                    ' line's color is shifted.
                                    tempint8 = 0
                                    If counter5 = 9 Then
                                        strRouteColor = "008080"
                                    End If
                                    If counter5 = 8 Then
                                        strRouteColor = "990000"
                                    End If
                                    If counter5 = 7 Then
                                        strRouteColor = "660000"
                                    End If
                                    If counter5 = 6 Then
                                        strRouteColor = "800080"
                                    End If
                                    If counter5 = 5 Then
                                        strRouteColor = "008000"
                                    End If
                                    If counter5 = 4 Then
                                        strRouteColor = "660000"
                                    End If
                                    If counter5 = 3 Then
                                        strRouteColor = "333399"
                                    End If
                                    If counter5 = 2 Then
                                        strRouteColor = "008080"
                                    End If
                                    If counter5 = 1 Then
                                        strRouteColor = "990000"
                                    End If
                                    If counter5 = 0 Then
                                        strRouteColor = "964B00"
                                    End If
                                    ' From here the buffer collects this depot's customer markers,
                                    ' which are added to MapStringDCsOpt with the depot icon after
                                    ' the pass.
                                    MapStringStart = ""
                                    ' tempint6 is cleared so a customer handled without routing
                                    ' keeps no sequence from an earlier row.
                                    tempint6 = 0

                                    ' No customer markers or lines for MapKey 2, 16, 21, 7 or 32;
                                    ' the depot is still placed after the pass.
                                    If Not CBool(MapKey = 2) And Not CBool(MapKey = 16) And Not CBool(MapKey = 21) And Not CBool(MapKey = 7) And Not CBool(MapKey = 32) Then
                                        ' A customer is listed here when not routing, when no
                                        ' route label was chosen, or when one was chosen and the
                                        ' all-sites box is ticked. With a chosen route and the box
                                        ' clear, only stops on that route are listed, further
                                        ' down.
                                        If text_output And (tempstring7 = "" And targetRoute = "" Or Not String.IsNullOrWhiteSpace(tempstring7) And frmMainForm.cbxAllSites_Routing.Checked) _
                                            Or text_output And (tempstring7 = "" And targetRoute = "" Or Not String.IsNullOrWhiteSpace(targetRoute) And frmMainForm.cbxAllSites_Routing.Checked) _
                                            Or Not text_output Then
                                            LocationName = row2.City.Trim & ", " & row2.State.Trim
                                            ' A listed customer without a route sequence gets a
                                            ' plain marker with index 0.
                                            MapStringStart = MapStringStart & WebRowImageInsert(row2.Latitude, row2.Longitude, 0, 0)
                                            ' The customer CSV row always writes "customer",
                                            ' "yellow" and "32" in the type, color and category
                                            ' columns, whatever the row's own category.
                                            MapStringCustList = MapStringCustList & row2.SiteName.Trim & mapSeparator & row2.City.Trim & mapSeparator & row2.State.Trim & mapSeparator & row2.ZipCode.Trim & mapSeparator & strRegion.Trim & mapSeparator & "customer" & mapSeparator & "yellow" & mapSeparator & row2.Latitude.Trim & mapSeparator & row2.Longitude.Trim & mapSeparator & "32" & mapSeparator & row2.Quantity1.Trim() & mapSeparator & row2.Quantity2.Trim() & mapSeparator & row2.Quantity3.Trim() & mapSeparator & row2.Quantity4.Trim() & mapSeparator & row2.Quantity5.Trim() & vbNewLine
                                        End If
                                        ' Lines need both the outbound display and the connections
                                        ' switch.
                                        If sMapDisplay_Outbound And mShowConnectionsOn Then
                                            ' text_output is True only under optimized routing.
                                            ' Without it, each customer gets one straight line
                                            ' from the depot in the Else below.
                                            If text_output Then
                                                'routing segment
                                                jcounter = 0
                                                ' jcounter (cleared just above), intSeq and tempint4
                                                ' start fresh once per customer, not once per slot.
                                                intSeq = 0
                                                ' tempint4 starts at 0 for each customer and is set
                                                ' again in every slot.
                                                tempint4 = 0
                                                ' One pass per quantity slot in use; slot v_new
                                                ' reads sRouteSeqN and SiteNameN with N equal to
                                                ' v_new.
                                                For v_new = 1 To maxQuantity
                                                    tempint6 = 0
                                                    ' tempint7 is cleared in every slot, while jcounter
                                                    ' is not. Once an earlier slot has found a start,
                                                    ' later slots look up sRouteSeq6 at position 0.
                                                    tempint7 = 0
                                                    ' Each slot starts its lines from the depot marker.
                                                    strLatitude = StrOptMarker
                                                    strLongitude = StrOptLngMarker
                                                    If v_new = 1 Then
                                                        ' tempint6 is the stop's sequence in its route. It
                                                        ' numbers the stop's marker and picks its slot in
                                                        ' ssrs_output.
                                                        intSeq = sRouteSeq1(counter9)
                                                        tempint6 = RouteSequence(row2.SiteName1)
                                                    ElseIf v_new = 2 Then
                                                        intSeq = sRouteSeq2(counter9)
                                                        tempint6 = RouteSequence(row2.SiteName2)
                                                    ElseIf v_new = 3 Then
                                                        intSeq = sRouteSeq3(counter9)
                                                        tempint6 = RouteSequence(row2.SiteName3)
                                                    ElseIf v_new = 4 Then
                                                        intSeq = sRouteSeq4(counter9)
                                                        tempint6 = RouteSequence(row2.SiteName4)
                                                    ElseIf v_new = 5 Then
                                                        intSeq = sRouteSeq5(counter9)
                                                        tempint6 = RouteSequence(row2.SiteName5)
                                                    End If

                                                    ' Solution 7 under routing takes the label from the
                                                    ' slot's SiteName, with the part from the last
                                                    ' hyphen removed: "AB3-12-4" gives "Rte AB3-12".
                                                    If mCurrentSolutionID = 7 And mRouting Then
                                                        tempstring2 = ""
                                                        If v_new = 1 Then tempstring2 = row2.SiteName1
                                                        If v_new = 2 Then tempstring2 = row2.SiteName2
                                                        If v_new = 3 Then tempstring2 = row2.SiteName3
                                                        If v_new = 4 Then tempstring2 = row2.SiteName4
                                                        If v_new = 5 Then tempstring2 = row2.SiteName5
                                                        ' A slot name without a hyphen is used whole, and an
                                                        ' empty slot name gives LorRPad followed by a single
                                                        ' space.
                                                        If tempstring2 <> "" AndAlso tempstring2.Contains("-") Then
                                                            ' intdummy is a field, not a local, and it is
                                                            ' overwritten here. The directions build for
                                                            ' intvalue 5 writes it again.
                                                            intdummy = tempstring2.LastIndexOf("-")
                                                            If tempstring2.Length > intdummy Then tempstring2 = tempstring2.Remove(intdummy)
                                                        End If
                                                        tempstring2 = LorRPad & " " & tempstring2
                                                    Else
                                                        ' Int drops the fraction after the division. intSeq
                                                        ' 1000760003 gives 10007.6, Int gives 10007, and
                                                        ' minus 10000 leaves 7. With tempstring8 "Bo",
                                                        ' counter7 3 and LorRPad "Rte" the label is "Rte
                                                        ' Bo3-7". It must equal tempstring7 or targetRoute
                                                        ' for this slot to count as the chosen route. When
                                                        ' intSeq is 0, the suffix is -10000.
                                                        tempstring2 = LorRPad & " " & tempstring8 & counter7.ToString & "-" & (Int(Math.Abs(intSeq) / 100000) - 10000).ToString
                                                    End If
                                                    'This code surrounds the option for being in reverse routing sequence
                                                    If intSeq < 0 Then
                                                        ' tempint4 = 1 later adds the leg from the stop back
                                                        ' to the depot.
                                                        tempint4 = 1
                                                        intSeq = Math.Abs(intSeq)
                                                    ElseIf intSeq = 0 And tempint6 <> 0 Then
                                                        tempint4 = 1
                                                        intSeq = Math.Abs(intSeq)
                                                    Else
                                                        tempint4 = 0
                                                    End If

                                                    ' Goes on when no route label was chosen, or when
                                                    ' the label built for this slot equals the chosen
                                                    ' one.
                                                    If tempstring7 = "" And targetRoute = "" Or Not String.IsNullOrWhiteSpace(tempstring7) And tempstring7 = tempstring2 Or (tempstring7 = "" And targetRoute = "" Or Not String.IsNullOrWhiteSpace(targetRoute) And targetRoute = tempstring2) Then
                                                        ' Stop edits apply only to the chosen route, and
                                                        ' only while the all-sites box is clear.
                                                        If Not String.IsNullOrWhiteSpace(tempstring7) And tempstring7 = tempstring2 And Not frmMainForm.cbxAllSites_Routing.Checked Or Not String.IsNullOrWhiteSpace(targetRoute) And targetRoute = tempstring2 And Not frmMainForm.cbxAllSites_Routing.Checked Then
                                                            ' intvalue 2 dispatches. The stop's status, code and
                                                            ' route data change in the table and are saved after
                                                            ' the loop.
                                                            If CBool(intvalue = 2) Then
                                                                ' Once the label has matched, tempstring2 is free
                                                                ' and holds the stop's own name from here.
                                                                tempstring2 = row2.SiteName
                                                                ' The stop type tests run in order and the first
                                                                ' match wins. "pu" is a plain substring test, so any
                                                                ' type text containing it counts as a pickup.
                                                                If strStopType.Contains("delivery") Or strStopType.Contains("del") Then
                                                                    ' "Dispatched-DX" still contains "dx". The trip-end
                                                                    ' rules below, which read NewSiteName2 rather than
                                                                    ' strStopType, therefore keep treating this stop as
                                                                    ' a delivery.
                                                                    row2.NewSiteName2 = "Dispatched-DX"
                                                                    ' A NewSiteName5 of 19 to 21 characters gets its
                                                                    ' first character replaced by the digit for this
                                                                    ' stop type: 5 here, 6 for pickup, 0 for cpu, 7 for
                                                                    ' backhaul, 8 for transfer. Other lengths are left
                                                                    ' alone, and the length never changes.
                                                                    If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                                                        row2.NewSiteName5 = "5" & row2.NewSiteName5.Remove(0, 1)
                                                                    End If
                                                                    ' Every filled SiteName slot other than "0" gets the
                                                                    ' time taken once at the start of the method.
                                                                    If UpdateRouteDataOn Then
                                                                        ' RegionDefault is a separate field from the
                                                                        ' mRegionDefault used by the region filter.
                                                                        strRegion = RegionDefault
                                                                        ' Each call passes the slot's SiteName and the
                                                                        ' month, day, year, hour, minute and second of
                                                                        ' rdate.
                                                                        If Not row2.SiteName1 = "" And Not row2.SiteName1 = "0" Then UpdateDispatchedRouteData(row2.SiteName1, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName2 = "" And Not row2.SiteName2 = "0" Then UpdateDispatchedRouteData(row2.SiteName2, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName3 = "" And Not row2.SiteName3 = "0" Then UpdateDispatchedRouteData(row2.SiteName3, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName4 = "" And Not row2.SiteName4 = "0" Then UpdateDispatchedRouteData(row2.SiteName4, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName5 = "" And Not row2.SiteName5 = "0" Then UpdateDispatchedRouteData(row2.SiteName5, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        ' strRegion changes here, so the CSV row for this
                                                                        ' stop carries RegionDefault.
                                                                        If Not strRegion = "" Then row2._Region = strRegion
                                                                    End If
                                                                ElseIf strStopType.Contains("pickup") Or strStopType.Contains("pkup") Or strStopType.Contains("pu") Then
                                                                    ' "Dispatched-PX" contains none of the delivery or
                                                                    ' transfer markers, so after dispatch this stop
                                                                    ' stays outside the depot-start rule below.
                                                                    row2.NewSiteName2 = "Dispatched-PX"
                                                                    If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                                                        row2.NewSiteName5 = "6" & row2.NewSiteName5.Remove(0, 1)
                                                                    End If
                                                                    If UpdateRouteDataOn Then
                                                                        strRegion = RegionDefault
                                                                        If Not row2.SiteName1 = "" And Not row2.SiteName1 = "0" Then UpdateDispatchedRouteData(row2.SiteName1, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName2 = "" And Not row2.SiteName2 = "0" Then UpdateDispatchedRouteData(row2.SiteName2, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName3 = "" And Not row2.SiteName3 = "0" Then UpdateDispatchedRouteData(row2.SiteName3, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName4 = "" And Not row2.SiteName4 = "0" Then UpdateDispatchedRouteData(row2.SiteName4, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName5 = "" And Not row2.SiteName5 = "0" Then UpdateDispatchedRouteData(row2.SiteName5, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not strRegion = "" Then row2._Region = strRegion
                                                                    End If
                                                                ElseIf strStopType.Contains("cpu") Then
                                                                    ' "Dispatched-CX" also contains none of the delivery
                                                                    ' or transfer markers tested by the trip-end rules.
                                                                    row2.NewSiteName2 = "Dispatched-CX"
                                                                    If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                                                        row2.NewSiteName5 = "0" & row2.NewSiteName5.Remove(0, 1)
                                                                    End If
                                                                    If UpdateRouteDataOn Then
                                                                        strRegion = RegionDefault
                                                                        If Not row2.SiteName1 = "" And Not row2.SiteName1 = "0" Then UpdateDispatchedRouteData(row2.SiteName1, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName2 = "" And Not row2.SiteName2 = "0" Then UpdateDispatchedRouteData(row2.SiteName2, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName3 = "" And Not row2.SiteName3 = "0" Then UpdateDispatchedRouteData(row2.SiteName3, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName4 = "" And Not row2.SiteName4 = "0" Then UpdateDispatchedRouteData(row2.SiteName4, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName5 = "" And Not row2.SiteName5 = "0" Then UpdateDispatchedRouteData(row2.SiteName5, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not strRegion = "" Then row2._Region = strRegion
                                                                    End If
                                                                ElseIf strStopType.Contains("backhaul") Or strStopType.Contains("bh") Then
                                                                    ' "Dispatched-BX" contains none of the delivery or
                                                                    ' transfer markers. The backhaul marker offset below
                                                                    ' still applies, because it reads strStopType.
                                                                    row2.NewSiteName2 = "Dispatched-BX"
                                                                    If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                                                        row2.NewSiteName5 = "7" & row2.NewSiteName5.Remove(0, 1)
                                                                    End If
                                                                    If UpdateRouteDataOn Then
                                                                        strRegion = RegionDefault
                                                                        If Not row2.SiteName1 = "" And Not row2.SiteName1 = "0" Then UpdateDispatchedRouteData(row2.SiteName1, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName2 = "" And Not row2.SiteName2 = "0" Then UpdateDispatchedRouteData(row2.SiteName2, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName3 = "" And Not row2.SiteName3 = "0" Then UpdateDispatchedRouteData(row2.SiteName3, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName4 = "" And Not row2.SiteName4 = "0" Then UpdateDispatchedRouteData(row2.SiteName4, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName5 = "" And Not row2.SiteName5 = "0" Then UpdateDispatchedRouteData(row2.SiteName5, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not strRegion = "" Then row2._Region = strRegion
                                                                    End If
                                                                ElseIf strStopType.Contains("transfer") Or strStopType.Contains("xd") Then
                                                                    ' "Dispatched-XX" contains "xx", so after dispatch a
                                                                    ' transfer stop is still treated as one by the
                                                                    ' trip-end rules and the return-leg test.
                                                                    row2.NewSiteName2 = "Dispatched-XX"
                                                                    If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                                                        row2.NewSiteName5 = "8" & row2.NewSiteName5.Remove(0, 1)
                                                                    End If
                                                                    If UpdateRouteDataOn Then
                                                                        strRegion = RegionDefault
                                                                        If Not row2.SiteName1 = "" And Not row2.SiteName1 = "0" Then UpdateDispatchedRouteData(row2.SiteName1, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName2 = "" And Not row2.SiteName2 = "0" Then UpdateDispatchedRouteData(row2.SiteName2, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName3 = "" And Not row2.SiteName3 = "0" Then UpdateDispatchedRouteData(row2.SiteName3, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName4 = "" And Not row2.SiteName4 = "0" Then UpdateDispatchedRouteData(row2.SiteName4, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName5 = "" And Not row2.SiteName5 = "0" Then UpdateDispatchedRouteData(row2.SiteName5, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not strRegion = "" Then row2._Region = strRegion
                                                                    End If
                                                                End If
                                                                ' A non-empty tbxTargetStop is copied into
                                                                ' NewSiteName3 for each stop on the route.
                                                                If Not tbxTargetStop.Text = "" Then
                                                                    ' In dispatch mode this copy happens even for a stop
                                                                    ' type that matched none of the branches above.
                                                                    row2.NewSiteName3 = tbxTargetStop.Text
                                                                End If
                                                            ElseIf CBool(intvalue = 3) Then
                                                                ' intvalue 3 changes only NewSiteName3 and leaves
                                                                ' the stop type, NewSiteName5 and the region as they
                                                                ' are.
                                                                If Not tbxTargetStop.Text = "" Then row2.NewSiteName3 = tbxTargetStop.Text
                                                            End If

                                                            ' This test reads the stop type as it was before any
                                                            ' dispatch change above. Backhaul stops use a marker index 36
                                                            ' higher than other stops with the same sequence.
                                                            If strStopType = "backhaul" Or strStopType = "bh" Then
                                                                ' Marker numbers are the sequence plus 1. A stop at
                                                                ' sequence 2 gets 3, or 39 when it is a backhaul.
                                                                MapStringStart = MapStringStart & WebRowImageInsert(row2.Latitude, row2.Longitude, 0, tempint6 + 1 + 36)
                                                            Else
                                                                MapStringStart = MapStringStart & WebRowImageInsert(row2.Latitude, row2.Longitude, 0, tempint6 + 1)
                                                            End If

                                                            ' Sequences 1 to 23 fill the matching waypoint slot,
                                                            ' a sequence of 0 writes the start slot, and higher
                                                            ' sequences are left out.
                                                            If tempint6 <= 23 Then ssrs_output(tempint6) = row2.City & ", " & row2.State
                                                            ' On one-way routes, a delivery or transfer stop
                                                            ' makes the depot the start. Any other stop with
                                                            ' sequence 1 becomes the start when none is set yet,
                                                            ' with the depot as the end. Otherwise the depot
                                                            ' becomes the end when none is set. Round trips set
                                                            ' both ends to the depot after the pass.
                                                            If Not RndTrip Then
                                                                ' This test reads row2.NewSiteName2, which the
                                                                ' dispatch step may have just rewritten. strStopType
                                                                ' still holds the type from before the edit.
                                                                If row2.NewSiteName2.ToLower.Contains("dl") Or row2.NewSiteName2.ToLower.Contains("del") Or row2.NewSiteName2.ToLower.Contains("dx") Or row2.NewSiteName2.ToLower.Contains("transfer") Or row2.NewSiteName2.ToLower.Contains("xd") Or row2.NewSiteName2.ToLower.Contains("xx") Then
                                                                    ssrs_output(0) = row.City & ", " & row.State
                                                                ElseIf tempint6 = 1 And ssrs_output(0) = "" And (Not row2.NewSiteName2.ToLower.Contains("del") And Not row2.NewSiteName2.ToLower.Contains("dx") And Not row2.NewSiteName2.ToLower.Contains("transfer") And Not row2.NewSiteName2.ToLower.Contains("xd") And Not row2.NewSiteName2.ToLower.Contains("xx")) Then
                                                                    ssrs_output(0) = row2.City & ", " & row2.State
                                                                    ssrs_output(24) = row.City & ", " & row.State
                                                                ElseIf ssrs_output(24) = "" And (Not row2.NewSiteName2.ToLower.Contains("del") And Not row2.NewSiteName2.ToLower.Contains("dx") And Not row2.NewSiteName2.ToLower.Contains("transfer") And Not row2.NewSiteName2.ToLower.Contains("xd") And Not row2.NewSiteName2.ToLower.Contains("xx")) Then
                                                                    ssrs_output(24) = row.City & ", " & row.State
                                                                End If
                                                            End If
                                                            ' The routed stop's CSV row carries strRegion, which
                                                            ' is RegionDefault when a dispatch with
                                                            ' UpdateRouteDataOn changed it.
                                                            MapStringCustList = MapStringCustList & row2.SiteName.Trim & mapSeparator & row2.City.Trim & mapSeparator & row2.State.Trim & mapSeparator & row2.ZipCode.Trim & mapSeparator & strRegion.Trim & mapSeparator & "customer" & mapSeparator & "yellow" & mapSeparator & row2.Latitude.Trim & mapSeparator & row2.Longitude.Trim & mapSeparator & "32" & mapSeparator & row2.Quantity1.Trim() & mapSeparator & row2.Quantity2.Trim() & mapSeparator & row2.Quantity3.Trim() & mapSeparator & row2.Quantity4.Trim() & mapSeparator & row2.Quantity5.Trim() & vbNewLine
                                                        End If
                                                        ' Only an intSeq above 1000000000 carries a
                                                        ' previous-stop position, so smaller values start no
                                                        ' line here. jcounter is cleared once per customer,
                                                        ' not once per slot. After one slot finds a start
                                                        ' point, later slots skip this search and draw from
                                                        ' the depot marker set at the top of each slot.
                                                        If intSeq > 1000000000 And jcounter = 0 Then
                                                            ' intSeq - CInt(intSeq / 10000) * 10000 works as
                                                            ' intSeq Mod 10000 only while the remainder is below
                                                            ' 5000, because CInt rounds to the nearest integer.
                                                            ' Example: 1000700003 / 10000 = 100070.0003, CInt
                                                            ' gives 100070, and the remainder is 3. A remainder
                                                            ' of 6000 comes out as -4000 and matches no row
                                                            ' position, so row positions used here must stay
                                                            ' below 5000.
                                                            If intSeq - CInt(intSeq / 10000) * 10000 = 0 Then
                                                                ' Reads as RndTrip Or (Not RndTrip And not a
                                                                ' delivery or transfer stop). A zero remainder
                                                                ' starts the line at the depot marker.
                                                                If RndTrip Or Not RndTrip And Not row2.NewSiteName2.ToLower.Contains("del") And Not row2.NewSiteName2.ToLower.Contains("dx") And Not row2.NewSiteName2.ToLower.Contains("transfer") And Not row2.NewSiteName2.ToLower.Contains("xd") And Not row2.NewSiteName2.ToLower.Contains("xx") Then
                                                                    jcounter = 1
                                                                    strLatitude = StrOptMarker
                                                                    strLongitude = StrOptLngMarker
                                                                End If
                                                            Else
                                                                tempint7 = 0
                                                                ' The walk compares the decoded remainder with each
                                                                ' position in turn and stops at the first match. A
                                                                ' remainder that matches no position leaves jcounter
                                                                ' at 0 and draws no leg for this slot.
                                                                For Each row3 As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                                                                    tempint7 = tempint7 + 1
                                                                    ' The remainder is a 1-based row position in
                                                                    ' SiteLocationTable, counted the same way as c4 and
                                                                    ' counter9. The row found there is taken as the stop
                                                                    ' before row2, and the line starts from it.
                                                                    If intSeq - CInt(intSeq / 10000) * 10000 = tempint7 Then
                                                                        ' When the previous stop is the depot row itself,
                                                                        ' the shifted Greenfield marker is used instead of
                                                                        ' the stored coordinates.
                                                                        If tempint7 = c4 Then
                                                                            ' Since tempint7 equals c4 here, row3 is the depot
                                                                            ' row itself, so this test decides the same way as
                                                                            ' the depot's own Greenfield test.
                                                                            If Greenfield And (Not CBool(ReadSiteCategory(row3.SiteCategories, "SiteCategories") = 33) And Not CBool(ReadSiteCategory(row3.SiteCategories, "SiteCategories") = 17)) Or mProximity And mProximityLimit <> 0 Then
                                                                                strLatitude = StrOptMarker
                                                                                strLongitude = StrOptLngMarker
                                                                            Else
                                                                                strLatitude = row3.Latitude
                                                                                strLongitude = row3.Longitude
                                                                            End If
                                                                        Else
                                                                            strLatitude = row3.Latitude
                                                                            strLongitude = row3.Longitude
                                                                        End If
                                                                        tempstring2 = row3.SiteName
                                                                        jcounter = 1
                                                                        Exit For
                                                                    End If
                                                                Next
                                                            End If
                                                        End If
                                                        If jcounter = 1 Then
                                                            ' tempint5 counts positions in this walk, and each
                                                            ' one is compared with the row number stored in
                                                            ' sRouteSeq6.
                                                            tempint5 = 0
                                                            For Each row3 As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                                                                tempint5 = tempint5 + 1
                                                                ' sRouteSeq6 at the found position gives the row of
                                                                ' an extra stop. If that row is one of row2's
                                                                ' AddSiteName1 to 5, it gets a marker and a line
                                                                ' from the start point, and then becomes the new
                                                                ' start. For a reversed sequence at a depot with
                                                                ' LSZipLocID 11 or 111, it only gets a marker and is
                                                                ' used for the return legs below. On the depot-start
                                                                ' path tempint7 is 0.
                                                                If sRouteSeq6(tempint7) <> 0 And tempint5 = sRouteSeq6(tempint7) Then
                                                                    If row2.AddSiteName1 = row3.SiteName Or row2.AddSiteName2 = row3.SiteName Or row2.AddSiteName3 = row3.SiteName Or row2.AddSiteName4 = row3.SiteName Or row2.AddSiteName5 = row3.SiteName Then
                                                                        tempstring13 = row3.Latitude
                                                                        tempstring14 = row3.Longitude
                                                                        countOpt = countOpt + 1
                                                                        MapStringCustom = MapStringCustom & WebOptImageInsert(tempstring13, tempstring14, countOpt)
                                                                        ' The leg to the extra stop uses the fixed color
                                                                        ' argument "990000", not the depot color.
                                                                        MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(strLatitude, strLongitude, tempstring13, tempstring14, "990000")
                                                                        ' The extra stop becomes the start of the main leg,
                                                                        ' so the path runs from the start point through the
                                                                        ' extra stop to the customer.
                                                                        strLatitude = tempstring13
                                                                        strLongitude = tempstring14
                                                                        Exit For
                                                                    ElseIf tempint4 = 1 And (row.LSZipLocID = 11 Or row.LSZipLocID = 111) Then
                                                                        tempstring13 = row3.Latitude
                                                                        tempstring14 = row3.Longitude
                                                                        countOpt = countOpt + 1
                                                                        ' On the return-only path the extra stop gets a
                                                                        ' marker but no leg here. Its position stays in
                                                                        ' tempstring13 and tempstring14 for the return legs.
                                                                        MapStringCustom = MapStringCustom & WebOptImageInsert(tempstring13, tempstring14, countOpt)
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            Next
                                                        End If
                                                        ' The color shift applies only to lines whose intSeq
                                                        ' carried a position; otherwise the depot color
                                                        ' stays.
                                                        If jcounter = 1 Then
                                                            If intSeq > 1000000000 Then
                                                                ' Keeps the upper part of intSeq: 1000700003 /
                                                                ' 100000 = 10007.00003, and CInt gives 10007. The
                                                                ' last digit of that value shifts the route color
                                                                ' below.
                                                                intSeq = CInt(intSeq / 100000)
                                                                ' The line is set back to the base color before the
                                                                ' shift is worked out, so a digit whose sum falls
                                                                ' outside 0 to 9 keeps "006400".
                                                                strRouteColor = "006400"
                                                                ' intSeq - CInt(intSeq / 10) * 10 also rounds. For
                                                                ' 10003 it gives 3, but for 10007 CInt(1000.7) is
                                                                ' 1001 and the result is -3. Digits 0 to 4 come
                                                                ' through unchanged; digits 6 to 9 come out as the
                                                                ' digit minus 10. With counter5 = 4 and digit 3 the
                                                                ' sum is 7 and the line gets 660000. A sum of 10 or
                                                                ' more wraps down by 10, and any tempint8 outside 0
                                                                ' to 9 keeps 006400.
                                                                If counter5 + (intSeq - CInt(intSeq / 10) * 10) >= 10 Then
                                                                    tempint8 = counter5 + (intSeq - CInt(intSeq / 10) * 10) - 10
                                                                Else
                                                                    tempint8 = counter5 + (intSeq - CInt(intSeq / 10) * 10)
                                                                End If
                                                                If tempint8 = 9 Then
                                                                    strRouteColor = "008080"
                                                                End If
                                                                If tempint8 = 8 Then
                                                                    strRouteColor = "990000"
                                                                End If
                                                                If tempint8 = 7 Then
                                                                    strRouteColor = "660000"
                                                                End If
                                                                If tempint8 = 6 Then
                                                                    strRouteColor = "800080"
                                                                End If
                                                                If tempint8 = 5 Then
                                                                    strRouteColor = "008000"
                                                                End If
                                                                If tempint8 = 4 Then
                                                                    strRouteColor = "660000"
                                                                End If
                                                                If tempint8 = 3 Then
                                                                    strRouteColor = "333399"
                                                                End If
                                                                If tempint8 = 2 Then
                                                                    strRouteColor = "008080"
                                                                End If
                                                                If tempint8 = 1 Then
                                                                    strRouteColor = "990000"
                                                                End If
                                                                If tempint8 = 0 Then
                                                                    strRouteColor = "964B00"
                                                                End If
                                                            End If
                                                            ' The main leg runs from the start point (the depot,
                                                            ' a previous stop or an extra stop) to this
                                                            ' customer.
                                                            MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(strLatitude, strLongitude, row2.Latitude, row2.Longitude, strRouteColor.ToString)
                                                            ' Reversed sequences also draw the way back: always
                                                            ' on a round trip, and one-way only for delivery or
                                                            ' transfer stops. At a depot with LSZipLocID 11 or
                                                            ' 111 the way back goes through the extra stop as
                                                            ' two legs.
                                                            If tempint4 = 1 And (RndTrip Or Not RndTrip And (row2.NewSiteName2.ToLower.Contains("del") Or row2.NewSiteName2.ToLower.Contains("dx") Or row2.NewSiteName2.ToLower.Contains("transfer") Or row2.NewSiteName2.ToLower.Contains("xd") Or row2.NewSiteName2.ToLower.Contains("xx"))) Then
                                                                If row.LSZipLocID = 11 Or row.LSZipLocID = 111 Then
                                                                    ' tempstring13 and tempstring14 are set only when an
                                                                    ' extra stop is found, so these legs use the last
                                                                    ' extra stop found in this call. Before any has been
                                                                    ' found, both are empty strings.
                                                                    MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(StrOptMarker, StrOptLngMarker, tempstring13, tempstring14, "990000")
                                                                    MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(row2.Latitude, row2.Longitude, tempstring13, tempstring14, "990000")
                                                                Else
                                                                    ' At any other depot the way back is one leg from
                                                                    ' the depot marker to the stop, in the route color.
                                                                    MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(StrOptMarker, StrOptLngMarker, row2.Latitude, row2.Longitude, strRouteColor.ToString)
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            Else
                                                ' Without routing, each customer gets one straight
                                                ' line from its depot in the depot color.
                                                MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(StrOptMarker, StrOptLngMarker, row2.Latitude, row2.Longitude, strRouteColor.ToString)
                                            End If
                                        End If
                                    End If
                                    ' For these keys the first matching customer is enough to
                                    ' place the depot.
                                    If MapKey = 16 Or MapKey = 7 Or MapKey = 21 Or MapKey = 32 Then Exit For
                                Else
                                    ' Later customers of the same depot follow the same rules as
                                    ' the first, without the depot setup. tempint7 is cleared per
                                    ' slot in this branch.
                                    If Not CBool(MapKey = 2) And Not CBool(MapKey = 16) And Not CBool(MapKey = 21) And Not CBool(MapKey = 7) And Not CBool(MapKey = 32) Then
                                        If text_output And (tempstring7 = "" And targetRoute = "" Or Not String.IsNullOrWhiteSpace(tempstring7) And frmMainForm.cbxAllSites_Routing.Checked) _
                                            Or text_output And (tempstring7 = "" And targetRoute = "" Or Not String.IsNullOrWhiteSpace(targetRoute) And frmMainForm.cbxAllSites_Routing.Checked) _
                                            Or Not text_output Then
                                            MapStringStart = MapStringStart & WebRowImageInsert(row2.Latitude, row2.Longitude, 0, 0)
                                            MapStringCustList = MapStringCustList & row2.SiteName.Trim & mapSeparator & row2.City.Trim & mapSeparator & row2.State.Trim & mapSeparator & row2.ZipCode.Trim & mapSeparator & strRegion.Trim & mapSeparator & "customer" & mapSeparator & "yellow" & mapSeparator & row2.Latitude.Trim & mapSeparator & row2.Longitude.Trim & mapSeparator & "32" & mapSeparator & row2.Quantity1.Trim() & mapSeparator & row2.Quantity2.Trim() & mapSeparator & row2.Quantity3.Trim() & mapSeparator & row2.Quantity4.Trim() & mapSeparator & row2.Quantity5.Trim() & vbNewLine
                                        End If
                                        ' The previous customer's route lines may have shifted
                                        ' strRouteColor, so the depot color is taken from counter5
                                        ' again for each later customer.
                                        strRouteColor = "006400"
                                        If counter5 = 9 Then
                                            strRouteColor = "008080"
                                        End If
                                        If counter5 = 8 Then
                                            strRouteColor = "990000"
                                        End If
                                        If counter5 = 7 Then
                                            strRouteColor = "660000"
                                        End If
                                        If counter5 = 6 Then
                                            strRouteColor = "800080"
                                        End If
                                        If counter5 = 5 Then
                                            strRouteColor = "008000"
                                        End If
                                        If counter5 = 4 Then
                                            strRouteColor = "660000"
                                        End If
                                        If counter5 = 3 Then
                                            strRouteColor = "333399"
                                        End If
                                        If counter5 = 2 Then
                                            strRouteColor = "008080"
                                        End If
                                        If counter5 = 1 Then
                                            strRouteColor = "990000"
                                        End If
                                        If counter5 = 0 Then
                                            strRouteColor = "964B00"
                                        End If
                                        If sMapDisplay_Outbound And mShowConnectionsOn Then
                                            If text_output Then
                                                ' jcounter, intSeq and tempint4 start fresh for each
                                                ' later customer, as they do for the first.
                                                jcounter = 0
                                                intSeq = 0
                                                tempint4 = 0
                                                For v_new = 1 To maxQuantity
                                                    ' Here tempint7 is cleared per slot, but tempint6 is
                                                    ' not cleared before RouteSequence sets it.
                                                    tempint7 = 0
                                                    strLatitude = StrOptMarker
                                                    strLongitude = StrOptLngMarker
                                                    If v_new = 1 Then
                                                        intSeq = sRouteSeq1(counter9)
                                                        tempint6 = RouteSequence(row2.SiteName1)
                                                    ElseIf v_new = 2 Then
                                                        intSeq = sRouteSeq2(counter9)
                                                        tempint6 = RouteSequence(row2.SiteName2)
                                                    ElseIf v_new = 3 Then
                                                        intSeq = sRouteSeq3(counter9)
                                                        tempint6 = RouteSequence(row2.SiteName3)
                                                    ElseIf v_new = 4 Then
                                                        intSeq = sRouteSeq4(counter9)
                                                        tempint6 = RouteSequence(row2.SiteName4)
                                                    ElseIf v_new = 5 Then
                                                        intSeq = sRouteSeq5(counter9)
                                                        tempint6 = RouteSequence(row2.SiteName5)
                                                    End If
                                                    ' Here intSeq is made non-negative before the label
                                                    ' is built.
                                                    If intSeq < 0 Then
                                                        tempint4 = 1
                                                        intSeq = Math.Abs(intSeq)
                                                    ElseIf intSeq = 0 And tempint6 <> 0 Then
                                                        tempint4 = 1
                                                        intSeq = Math.Abs(intSeq)
                                                    Else
                                                        tempint4 = 0
                                                    End If
                                                    If mCurrentSolutionID = 7 And mRouting Then
                                                        tempstring2 = ""
                                                        If v_new = 1 Then tempstring2 = row2.SiteName1
                                                        If v_new = 2 Then tempstring2 = row2.SiteName2
                                                        If v_new = 3 Then tempstring2 = row2.SiteName3
                                                        If v_new = 4 Then tempstring2 = row2.SiteName4
                                                        If v_new = 5 Then tempstring2 = row2.SiteName5
                                                        If tempstring2 <> "" AndAlso tempstring2.Contains("-") Then
                                                            intdummy = tempstring2.LastIndexOf("-")
                                                            If tempstring2.Length > intdummy Then tempstring2 = tempstring2.Remove(intdummy)
                                                        End If
                                                        tempstring2 = LorRPad & " " & tempstring2
                                                    Else
                                                        ' Int drops the fraction here: 1000760003 / 100000 = 10007.6
                                                        ' becomes 10007, so the suffix is -7. This label is
                                                        ' built for every intSeq, including 0, which gives
                                                        ' Int(0) - 10000 = -10000.
                                                        tempstring2 = LorRPad & " " & tempstring8 & counter7.ToString & "-" & (Int(intSeq / 100000) - 10000).ToString
                                                    End If
                                                    If tempstring7 = "" And targetRoute = "" Or Not String.IsNullOrWhiteSpace(tempstring7) And tempstring7 = tempstring2 Or (tempstring7 = "" And targetRoute = "" Or Not String.IsNullOrWhiteSpace(targetRoute) And targetRoute = tempstring2) Then
                                                        If Not String.IsNullOrWhiteSpace(tempstring7) And tempstring7 = tempstring2 And Not frmMainForm.cbxAllSites_Routing.Checked Or Not String.IsNullOrWhiteSpace(targetRoute) And targetRoute = tempstring2 And Not frmMainForm.cbxAllSites_Routing.Checked Then
                                                            If CBool(intvalue = 2) Then
                                                                If strStopType.Contains("delivery") Or strStopType.Contains("del") Then
                                                                    ' These dispatch edits are the same as for the first
                                                                    ' customer and are saved only by the Update after
                                                                    ' the pass.
                                                                    row2.NewSiteName2 = "Dispatched-DX"
                                                                    If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                                                        row2.NewSiteName5 = "5" & row2.NewSiteName5.Remove(0, 1)
                                                                    End If
                                                                    If UpdateRouteDataOn Then
                                                                        strRegion = RegionDefault
                                                                        If Not row2.SiteName1 = "" And Not row2.SiteName1 = "0" Then UpdateDispatchedRouteData(row2.SiteName1, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName2 = "" And Not row2.SiteName2 = "0" Then UpdateDispatchedRouteData(row2.SiteName2, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName3 = "" And Not row2.SiteName3 = "0" Then UpdateDispatchedRouteData(row2.SiteName3, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName4 = "" And Not row2.SiteName4 = "0" Then UpdateDispatchedRouteData(row2.SiteName4, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName5 = "" And Not row2.SiteName5 = "0" Then UpdateDispatchedRouteData(row2.SiteName5, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not strRegion = "" Then row2._Region = strRegion
                                                                    End If
                                                                ElseIf strStopType.Contains("pickup") Or strStopType.Contains("pkup") Or strStopType.Contains("pu") Then
                                                                    row2.NewSiteName2 = "Dispatched-PX"
                                                                    If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                                                        row2.NewSiteName5 = "6" & row2.NewSiteName5.Remove(0, 1)
                                                                    End If
                                                                    If UpdateRouteDataOn Then
                                                                        strRegion = RegionDefault
                                                                        If Not row2.SiteName1 = "" And Not row2.SiteName1 = "0" Then UpdateDispatchedRouteData(row2.SiteName1, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName2 = "" And Not row2.SiteName2 = "0" Then UpdateDispatchedRouteData(row2.SiteName2, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName3 = "" And Not row2.SiteName3 = "0" Then UpdateDispatchedRouteData(row2.SiteName3, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName4 = "" And Not row2.SiteName4 = "0" Then UpdateDispatchedRouteData(row2.SiteName4, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName5 = "" And Not row2.SiteName5 = "0" Then UpdateDispatchedRouteData(row2.SiteName5, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not strRegion = "" Then row2._Region = strRegion
                                                                    End If
                                                                ElseIf strStopType.Contains("cpu") Then
                                                                    row2.NewSiteName2 = "Dispatched-CX"
                                                                    If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                                                        row2.NewSiteName5 = "0" & row2.NewSiteName5.Remove(0, 1)
                                                                    End If
                                                                    If UpdateRouteDataOn Then
                                                                        strRegion = RegionDefault
                                                                        If Not row2.SiteName1 = "" And Not row2.SiteName1 = "0" Then UpdateDispatchedRouteData(row2.SiteName1, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName2 = "" And Not row2.SiteName2 = "0" Then UpdateDispatchedRouteData(row2.SiteName2, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName3 = "" And Not row2.SiteName3 = "0" Then UpdateDispatchedRouteData(row2.SiteName3, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName4 = "" And Not row2.SiteName4 = "0" Then UpdateDispatchedRouteData(row2.SiteName4, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName5 = "" And Not row2.SiteName5 = "0" Then UpdateDispatchedRouteData(row2.SiteName5, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not strRegion = "" Then row2._Region = strRegion
                                                                    End If
                                                                ElseIf strStopType.Contains("backhaul") Or strStopType.Contains("bh") Then
                                                                    row2.NewSiteName2 = "Dispatched-BX"
                                                                    If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                                                        row2.NewSiteName5 = "7" & row2.NewSiteName5.Remove(0, 1)
                                                                    End If
                                                                    If UpdateRouteDataOn Then
                                                                        strRegion = RegionDefault
                                                                        If Not row2.SiteName1 = "" And Not row2.SiteName1 = "0" Then UpdateDispatchedRouteData(row2.SiteName1, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName2 = "" And Not row2.SiteName2 = "0" Then UpdateDispatchedRouteData(row2.SiteName2, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName3 = "" And Not row2.SiteName3 = "0" Then UpdateDispatchedRouteData(row2.SiteName3, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName4 = "" And Not row2.SiteName4 = "0" Then UpdateDispatchedRouteData(row2.SiteName4, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName5 = "" And Not row2.SiteName5 = "0" Then UpdateDispatchedRouteData(row2.SiteName5, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not strRegion = "" Then row2._Region = strRegion
                                                                    End If
                                                                ElseIf strStopType.Contains("transfer") Or strStopType.Contains("xd") Then
                                                                    row2.NewSiteName2 = "Dispatched-XX"
                                                                    If row2.NewSiteName5.Length = 19 Or row2.NewSiteName5.Length = 20 Or row2.NewSiteName5.Length = 21 Then
                                                                        row2.NewSiteName5 = "8" & row2.NewSiteName5.Remove(0, 1)
                                                                    End If
                                                                    If UpdateRouteDataOn Then
                                                                        strRegion = RegionDefault
                                                                        If Not row2.SiteName1 = "" And Not row2.SiteName1 = "0" Then UpdateDispatchedRouteData(row2.SiteName1, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName2 = "" And Not row2.SiteName2 = "0" Then UpdateDispatchedRouteData(row2.SiteName2, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName3 = "" And Not row2.SiteName3 = "0" Then UpdateDispatchedRouteData(row2.SiteName3, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName4 = "" And Not row2.SiteName4 = "0" Then UpdateDispatchedRouteData(row2.SiteName4, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not row2.SiteName5 = "" And Not row2.SiteName5 = "0" Then UpdateDispatchedRouteData(row2.SiteName5, rdate.Month, rdate.Day, rdate.Year, rdate.Hour, rdate.Minute, rdate.Second)
                                                                        If Not strRegion = "" Then row2._Region = strRegion
                                                                    End If
                                                                End If
                                                                ' As for the first customer, the copy to
                                                                ' NewSiteName3 runs after the stop-type chain,
                                                                ' whatever that chain matched.
                                                                If Not tbxTargetStop.Text = "" Then
                                                                    row2.NewSiteName3 = tbxTargetStop.Text
                                                                End If
                                                            ElseIf CBool(intvalue = 3) Then
                                                                If Not tbxTargetStop.Text = "" Then row2.NewSiteName3 = tbxTargetStop.Text
                                                            End If

                                                            ' This backhaul test reads the stop type as it was
                                                            ' before any dispatch change, and matches only the
                                                            ' exact texts.
                                                            If strStopType = "backhaul" Or strStopType = "bh" Then
                                                                MapStringStart = MapStringStart & WebRowImageInsert(row2.Latitude, row2.Longitude, 0, tempint6 + 1 + 36)
                                                            Else
                                                                MapStringStart = MapStringStart & WebRowImageInsert(row2.Latitude, row2.Longitude, 0, tempint6 + 1)
                                                            End If

                                                            ' Waypoint slots are shared by all customers of all
                                                            ' depots in this call, so a later stop with the same
                                                            ' sequence overwrites an earlier one.
                                                            If tempint6 <= 23 Then ssrs_output(tempint6) = row2.City & ", " & row2.State
                                                            If Not RndTrip Then
                                                                If row2.NewSiteName2.ToLower.Contains("dl") Or row2.NewSiteName2.ToLower.Contains("del") Or row2.NewSiteName2.ToLower.Contains("dx") Or row2.NewSiteName2.ToLower.Contains("transfer") Or row2.NewSiteName2.ToLower.Contains("xd") Or row2.NewSiteName2.ToLower.Contains("xx") Then
                                                                    ssrs_output(0) = row.City & ", " & row.State
                                                                ElseIf tempint6 = 1 And ssrs_output(0) = "" And (Not row2.NewSiteName2.ToLower.Contains("del") And Not row2.NewSiteName2.ToLower.Contains("dx") And Not row2.NewSiteName2.ToLower.Contains("transfer") And Not row2.NewSiteName2.ToLower.Contains("xd") And Not row2.NewSiteName2.ToLower.Contains("xx")) Then
                                                                    ssrs_output(0) = row2.City & ", " & row2.State
                                                                    ssrs_output(24) = row.City & ", " & row.State
                                                                ElseIf ssrs_output(24) = "" And (Not row2.NewSiteName2.ToLower.Contains("del") And Not row2.NewSiteName2.ToLower.Contains("dx") And Not row2.NewSiteName2.ToLower.Contains("transfer") And Not row2.NewSiteName2.ToLower.Contains("xd") And Not row2.NewSiteName2.ToLower.Contains("xx")) Then
                                                                    ssrs_output(24) = row.City & ", " & row.State
                                                                End If
                                                            End If
                                                            MapStringCustList = MapStringCustList & row2.SiteName.Trim & mapSeparator & row2.City.Trim & mapSeparator & row2.State.Trim & mapSeparator & row2.ZipCode.Trim & mapSeparator & strRegion.Trim & mapSeparator & "customer" & mapSeparator & "yellow" & mapSeparator & row2.Latitude.Trim & mapSeparator & row2.Longitude.Trim & mapSeparator & "32" & mapSeparator & row2.Quantity1.Trim() & mapSeparator & row2.Quantity2.Trim() & mapSeparator & row2.Quantity3.Trim() & mapSeparator & row2.Quantity4.Trim() & mapSeparator & row2.Quantity5.Trim() & vbNewLine
                                                        End If
                                                        ' Same position decoding and the same 5000 limit as
                                                        ' for the first customer.
                                                        If intSeq > 1000000000 And jcounter = 0 Then
                                                            If intSeq - CInt(intSeq / 10000) * 10000 = 0 Then
                                                                If RndTrip Or Not RndTrip And Not row2.NewSiteName2.ToLower.Contains("del") And Not row2.NewSiteName2.ToLower.Contains("dx") And Not row2.NewSiteName2.ToLower.Contains("transfer") And Not row2.NewSiteName2.ToLower.Contains("xd") And Not row2.NewSiteName2.ToLower.Contains("xx") Then
                                                                    jcounter = 1
                                                                    strLatitude = StrOptMarker
                                                                    strLongitude = StrOptLngMarker
                                                                    ' With jcounter set, the leg at the end of the slot
                                                                    ' is drawn from this depot point.
                                                                End If
                                                            Else
                                                                ' On this path the previous stop's stored
                                                                ' coordinates are used even when it is the depot
                                                                ' row. The first-customer branch uses the shifted
                                                                ' marker in that case.
                                                                tempint7 = 0
                                                                For Each row3 As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                                                                    tempint7 = tempint7 + 1
                                                                    If intSeq - CInt(intSeq / 10000) * 10000 = tempint7 Then
                                                                        strLatitude = row3.Latitude
                                                                        strLongitude = row3.Longitude
                                                                        tempstring2 = row3.SiteName
                                                                        jcounter = 1
                                                                        Exit For
                                                                    End If
                                                                Next
                                                            End If
                                                        End If
                                                        If jcounter = 1 Then
                                                            tempint5 = 0
                                                            For Each row3 As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                                                                tempint5 = tempint5 + 1
                                                                ' tempint7 here is the position found just above, or
                                                                ' 0 when the line starts at the depot or when an
                                                                ' earlier slot found the start.
                                                                If sRouteSeq6(tempint7) <> 0 And tempint5 = sRouteSeq6(tempint7) Then
                                                                    If row2.AddSiteName1 = row3.SiteName Or row2.AddSiteName2 = row3.SiteName Or row2.AddSiteName3 = row3.SiteName Or row2.AddSiteName4 = row3.SiteName Or row2.AddSiteName5 = row3.SiteName Then
                                                                        tempstring13 = row3.Latitude
                                                                        tempstring14 = row3.Longitude
                                                                        countOpt = countOpt + 1
                                                                        MapStringCustom = MapStringCustom & WebOptImageInsert(tempstring13, tempstring14, countOpt)
                                                                        MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(strLatitude, strLongitude, tempstring13, tempstring14, "990000")
                                                                        strLatitude = tempstring13
                                                                        strLongitude = tempstring14
                                                                        Exit For
                                                                    ElseIf tempint4 = 1 And (row.LSZipLocID = 11 Or row.LSZipLocID = 111) Then
                                                                        tempstring13 = row3.Latitude
                                                                        tempstring14 = row3.Longitude
                                                                        countOpt = countOpt + 1
                                                                        MapStringCustom = MapStringCustom & WebOptImageInsert(tempstring13, tempstring14, countOpt)
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            Next
                                                        End If
                                                        If jcounter = 1 Then
                                                            If intSeq > 1000000000 Then
                                                                ' CInt rounds to the nearest integer, so 1000760003
                                                                ' / 100000 = 10007.60003 becomes 10008 here, and the
                                                                ' digit used for the color is 8.
                                                                intSeq = CInt(intSeq / 100000)
                                                                strRouteColor = "006400"
                                                                If counter5 + (intSeq - CInt(intSeq / 10) * 10) >= 10 Then
                                                                    tempint8 = counter5 + (intSeq - CInt(intSeq / 10) * 10) - 10
                                                                Else
                                                                    tempint8 = counter5 + (intSeq - CInt(intSeq / 10) * 10)
                                                                End If
                                                                If tempint8 = 9 Then
                                                                    strRouteColor = "008080"
                                                                End If
                                                                If tempint8 = 8 Then
                                                                    strRouteColor = "990000"
                                                                End If
                                                                If tempint8 = 7 Then
                                                                    strRouteColor = "660000"
                                                                End If
                                                                If tempint8 = 6 Then
                                                                    strRouteColor = "800080"
                                                                End If
                                                                If tempint8 = 5 Then
                                                                    strRouteColor = "008000"
                                                                End If
                                                                If tempint8 = 4 Then
                                                                    strRouteColor = "660000"
                                                                End If
                                                                If tempint8 = 3 Then
                                                                    strRouteColor = "333399"
                                                                End If
                                                                If tempint8 = 2 Then
                                                                    strRouteColor = "008080"
                                                                End If
                                                                If tempint8 = 1 Then
                                                                    strRouteColor = "990000"
                                                                End If
                                                                If tempint8 = 0 Then
                                                                    strRouteColor = "964B00"
                                                                End If
                                                            End If
                                                            ' The main leg runs from the start point found for
                                                            ' this slot to the later customer, in the color
                                                            ' worked out just above.
                                                            MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(strLatitude, strLongitude, row2.Latitude, row2.Longitude, strRouteColor.ToString)
                                                            If tempint4 = 1 And (RndTrip Or Not RndTrip And (row2.NewSiteName2.ToLower.Contains("del") Or row2.NewSiteName2.ToLower.Contains("dx") Or row2.NewSiteName2.ToLower.Contains("transfer") Or row2.NewSiteName2.ToLower.Contains("xd") Or row2.NewSiteName2.ToLower.Contains("xx"))) Then
                                                                If row.LSZipLocID = 11 Or row.LSZipLocID = 111 Then
                                                                    MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(StrOptMarker, StrOptLngMarker, tempstring13, tempstring14, "990000")
                                                                    MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(row2.Latitude, row2.Longitude, tempstring13, tempstring14, "990000")
                                                                Else
                                                                    MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(StrOptMarker, StrOptLngMarker, row2.Latitude, row2.Longitude, strRouteColor.ToString)
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Next
                                            Else
                                                ' Without routing, each later customer also gets one
                                                ' straight line from the depot marker in the depot
                                                ' color.
                                                MapStringTargetedStop = MapStringTargetedStop & WebPolyLineInsert(StrOptMarker, StrOptLngMarker, row2.Latitude, row2.Longitude, strRouteColor.ToString)
                                            End If
                                        End If
                                    End If
                                    ' Unlike the first-customer case, MapKey 32 is not listed
                                    ' here.
                                    If MapKey = 16 Or MapKey = 7 Or MapKey = 21 Then Exit For
                                End If
                            End If
                        Next 'row2
                        ' After the customer pass, a depot that got at least one customer adds its
                        ' icon block, its CSV row and its customers' rows.
                        If rowcount = 1 Then
                            ' counter5 picks the depot icon. With MapPalette at 2, the first depot
                            ' with customers gets MapString(3) and the next MapString(4); after
                            ' index 9 the sequence wraps to 1.
                            MapStringDCsOpt = MapStringDCsOpt & WebRowTextInsert(MapString(counter5), OptRouting) & MapStringStart
                            ' The depot row is written before the rows of its customers.
                            MapStringTarget = MapStringTarget & MapStringDCList & MapStringCustList
                            ' Round-trip routing starts and ends the directions at the depot and
                            ' adds a final depot row to the point list. Otherwise the depot
                            ' becomes the start if no stop set one.
                            If text_output And RndTrip Then
                                ' On a round trip the depot's place fills both the start slot and
                                ' the end slot, overwriting any trip ends set by its stops.
                                ssrs_output(0) = row.City & ", " & row.State
                                ssrs_output(24) = row.City & ", " & row.State
                                'for the last point
                                MapStringTarget = MapStringTarget & row.SiteName.Trim & " (depot)" & mapSeparator & row.City.Trim & mapSeparator & row.State.Trim & mapSeparator & row.ZipCode.Trim & mapSeparator & row._Region.Trim & mapSeparator & "DC" & mapSeparator & "blue" & mapSeparator & StrOptMarker & mapSeparator & StrOptLngMarker & mapSeparator & "17" & mapSeparator & row.Quantity1.Trim() & mapSeparator & row.Quantity2.Trim() & mapSeparator & row.Quantity3.Trim() & mapSeparator & row.Quantity4.Trim() & mapSeparator & row.Quantity5.Trim() & vbNewLine
                            ElseIf ssrs_output(0) = "" Then
                                ' Without a round trip, the depot becomes the start only when no
                                ' stop has set one.
                                ssrs_output(0) = row.City & ", " & row.State
                            End If
                        End If
                        ' For intvalue 1, 5 and 7 the row loop ends at the first named row once
                        ' MapStringDCs holds any markup, so those outputs show one depot.
                        If (intvalue = 1 Or intvalue = 5 Or intvalue = 7) And MapStringDCs <> "" Then
                            ' For intvalue 2 and 3 the loop always goes on, so every depot's
                            ' chosen-route stops can be edited in one call.
                            Exit For
                        End If
                    End If
                End If
            Next 'row

            ' The 15 header columns match the fields of the depot rows.
            MapStringTarget = "Name, City, State, ZipCode, Region, Display_Type, Map_Color, Latitude, Longitude, SiteCategory, Quantity1, Quantity2, Quantity3, Quantity4, Quantity5" & vbNewLine & MapStringTarget
        ElseIf MapKey = 32 Then
            ' MapKey 32 shows one point at BoundedAreaLat and BoundedAreaLong. intvalue 1 uses
            ' strFileName as its icon; every other value uses yellow.png.
            MapStringStart = WebRowImageInsert(BoundedAreaLat, BoundedAreaLong, 0, -1)
            ' strFileName is a field used here as the icon name for this single point.
            If intvalue = 1 Then
                MapStringDCsOpt = MapStringDCsOpt & WebRowTextInsert(strFileName, False) & MapStringStart
            Else
                MapStringDCsOpt = MapStringDCsOpt & WebRowTextInsert("yellow.png", False) & MapStringStart
            End If
            ' Only a target ID adds a second marker. A selected ID alone shows just the point
            ' above.
            If intTargetID <> 0 Then
                ' c4 counts positions again so that testOptimum2 receives the target row's
                ' position.
                c4 = 0
                For Each row As Database1DataSet.SiteLocationRow In SiteLocationTable.Rows
                    c4 = c4 + 1
                    If intTargetID = row.ID Then
                        ' A demand target gets a yellow marker at its stored coordinates, behind a
                        ' WebRowTextInsert switch.
                        If ReadSiteCategory(row.SiteCategories, "SiteCategories") >= 32 And Not ModelOnlySelectedSitesOn _
                            Or ReadSiteCategory(row.SiteCategories, "SiteCategories") >= 33 And ModelOnlySelectedSitesOn Then
                            ' mapSeparator also sits between the two coordinates of this script
                            ' call, so the point list and the map script share one separator.
                            MapStringStart = "var point = new GLatLng(" & row.Latitude.Trim & mapSeparator & row.Longitude.Trim & ");" & vbNewLine & "map.addOverlay(new GMarker(point, icon));" & vbNewLine
                            ' This marker goes into MapStringDCsOpt, after the point drawn at
                            ' BoundedAreaLat.
                            MapStringDCsOpt = MapStringDCsOpt & WebRowTextInsert("yellow.png", False) & MapStringStart
                        Else
                            'for drops and delivery at the demand location
                            If Greenfield And (Not CBool(ReadSiteCategory(row.SiteCategories, "SiteCategories") = 33) And Not CBool(ReadSiteCategory(row.SiteCategories, "SiteCategories") = 17)) Or mProximity And mProximityLimit <> 0 Then
                                ' The shift and the testOptimum2 call happen only while tempint3
                                ' is 0. The position moves by tdec2 in latitude and tdec1 in
                                ' longitude, as they stand after the call, in minutes scaled by
                                ' 1.15.
                                If tempint3 = 0 Then
                                    tempint3 = testOptimum2(mUserID, frmMainForm.txtDisplayProduct.Text, _
                                        1, 5, c4, tdec2, tdec1, _
                                        sNewSiteName1, sNewSiteName2, sNewSiteName3, sNewSiteName4, sNewSiteName5, _
                                        sLSZipLocID, OptRouting, frmMainForm.tbxLoadFactor.Text, mOpt100Pt, _
                                        sTransCost1, sTransCost2, sTransCost3, sTransCost4, sTransCost5)
                                    ' Example: latitude 40.0 with tdec2 at 1.15 gives (2400 + 1) /
                                    ' 60, about 40.01667.
                                    StrOptMarker = CStr((CDec(row.Latitude.Trim) * 60 + tdec2 / 1.15) / 60)
                                    StrOptLngMarker = CStr((CDec(row.Longitude.Trim) * 60 + tdec1 / 1.15) / 60)
                                End If
                            Else
                                StrOptMarker = row.Latitude
                                StrOptLngMarker = row.Longitude
                            End If
                            MapStringStart = "var point = new GLatLng(" & StrOptMarker.Trim & mapSeparator & StrOptLngMarker.Trim & ");" & vbNewLine & "map.addOverlay(new GMarker(point, icon));" & vbNewLine
                            ' Any other category goes into MapStringDCs behind the MapString(2)
                            ' icon switch.
                            MapStringDCs = MapStringDCs & WebOptTextInsert(MapString(2)) & MapStringStart
                        End If
                        ' Only the first row with the target ID is drawn.
                        Exit For
                    End If
                Next
            End If
        End If

        'intvalue indicates the selection of 7, 5 and 1 (i.e. Excel Map, Excel Directions and Excel Optimal Map respectively.  2 is select current route to dispatch.
        If intvalue = 7 Then
            ' intvalue 7 never adds the triangle overlay. The parts are joined as lines, extra
            ' stop markers, MapStringDCs, then MapStringDCsOpt.
            mapping = WebHeaderInsert(RndTripText) & MapStringTargetedStop & MapStringCustom & MapStringDCs & MapStringDCsOpt & WebFooterInsert1()
            ' The footer is added in two parts, the same as for the other map pages.
            mapping = mapping & WebFooterInsert2()
        ElseIf intvalue = 5 Then
            'Placing information in string used for Tab strings
            tempstring2 = ""
            ' intdummy ends as the index of the last filled waypoint, or 0 when none is filled.
            intdummy = 0
            ' Example: with slots 1, 2 and 5 filled, the list holds three location entries
            ' separated by ", ", and intdummy ends at 5.
            For i = 1 To 23
                If Not ssrs_output(i) = "" Then
                    intdummy = i
                    ' The separator is skipped only for slot 1, so a list whose first filled slot
                    ' is 2 begins with ", ".
                    If i = 1 Then
                        ' Apostrophes are escaped because each place goes into a single-quoted
                        ' script string: "St. John's, NL" becomes "St. John\'s, NL".
                        tempstring2 = tempstring2 & "{location: '" & ssrs_output(i).Replace("'", "\'") & "'}"
                    Else
                        ' Every later filled slot is preceded by ", ".
                        tempstring2 = tempstring2 & ", {location: '" & ssrs_output(i).Replace("'", "\'") & "'}"
                    End If
                End If
            Next
            If RndTrip Then
                ' On a round trip the start and end are the places set for the depot after the
                ' customer pass.
                mapping = WebHeaderInsert1("'" & ssrs_output(0).Replace("'", "\'") & "'", " '" & ssrs_output(24).Replace("'", "\'") & "'", tempstring2)
            Else
                ' A one-way route with no end set ends at the last waypoint. With no waypoints
                ' intdummy is 0, and the end equals the start.
                If ssrs_output(24) = "" Then ssrs_output(24) = ssrs_output(intdummy)
                ' The start and end are escaped in the same way as the waypoints and passed with
                ' the waypoint list.
                mapping = WebHeaderInsert1("'" & ssrs_output(0).Replace("'", "\'") & "'", " '" & ssrs_output(24).Replace("'", "\'") & "'", tempstring2)
            End If
        Else
            ' boolShapesON adds the triangle overlay between the depot blocks and the first footer
            ' part. intvalue 7 never reaches this branch.
            If boolShapesON Then
                mapping = WebHeaderInsert(RndTripText) & MapStringTargetedStop & MapStringCustom & MapStringDCs & MapStringDCsOpt & WebDrawTriangle() & WebFooterInsert1()
            Else
                mapping = WebHeaderInsert(RndTripText) & MapStringTargetedStop & MapStringCustom & MapStringDCs & MapStringDCsOpt & WebFooterInsert1()
            End If
            ' As with intvalue 7, the second footer part closes the page.
            mapping = mapping & WebFooterInsert2()
        End If
        If intvalue = 2 Then
            ' The chosen route label is shown so the dispatched route can be read back.
            lblTargetStop.Text = "Dispatch:"
            ' A later intvalue 3 call copies whatever this box holds into each chosen stop's
            ' NewSiteName3. Unless the box is edited first, the route label shown here becomes
            ' that text.
            tbxTargetStop.Text = tempstring7
            ' Dispatch edits exist only in SiteLocationTable until this Update writes them back.
            SiteLocationTableAdapter.Update(SiteLocationTable)
        ElseIf intvalue = 3 Then
            ' Rows were edited only when tbxTargetStop has text, so only then is there anything to
            ' save.
            If Not tbxTargetStop.Text = "" Then
                'Show to change location as most likely a carrier has been assigned.
                lblTargetStop.Text = "Changed:"
                SiteLocationTableAdapter.Update(SiteLocationTable)
            Else
                ' With an empty box no row was changed, so nothing is saved.
                lblTargetStop.Text = "Carrier?"
            End If
        End If
        ' Both files are written fresh. Where the output file or a template in one of the install
        ' folders exists, it is copied or deleted first. Any exception here is swallowed.
        Try
            ' LSFileFolder is used as a plain prefix, so it must end with a path separator.
            DisplayLocation = LSFileFolder & "MapFile.html"
            With My.Computer.FileSystem
                ' WriteAllText is called with append set to True. The file was just deleted or
                ' never existed, so it ends up holding only the new text.
                If .FileExists(DisplayLocation) Then
                    .DeleteFile(DisplayLocation)
                    .WriteAllText(DisplayLocation, mapping, True)
                ' The install-folder template is copied to the output path and then deleted right
                ' away, so the written page comes only from mapping.
                ElseIf .FileExists("C:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/MapFile.html") Then
                    .CopyFile("C:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/MapFile.html", DisplayLocation)
                    .DeleteFile(DisplayLocation)
                    .WriteAllText(DisplayLocation, mapping, True)
                ElseIf .FileExists("C:/Program Files/Lanlerix" & FilePathFolder & "Data/MapFile.html") Then
                    .CopyFile("C:/Program Files/Lanlerix" & FilePathFolder & "Data/MapFile.html", DisplayLocation)
                    .DeleteFile(DisplayLocation)
                    .WriteAllText(DisplayLocation, mapping, True)
                ' The test names Mapfile.html while the copy reads MapFile.html. On a
                ' case-insensitive file system both name the same file.
                ElseIf .FileExists(strInstallFolder & "Data/Mapfile.html") Then
                    .CopyFile(strInstallFolder & "Data/MapFile.html", DisplayLocation)
                    .DeleteFile(DisplayLocation)
                    .WriteAllText(DisplayLocation, mapping, True)
                Else
                    ' When neither the output file nor a template exists, the page is written
                    ' directly.
                    .WriteAllText(DisplayLocation, mapping, True)
                End If
            End With

            ' MapPoint.txt receives the CSV text, which is empty outside the solution branch.
            DisplayPoints = LSFileFolder & "MapPoint.txt"
            With My.Computer.FileSystem
                ' The point file follows the same delete-then-write order as the page, with the
                ' same template checks.
                If .FileExists(DisplayPoints) Then
                    .DeleteFile(DisplayPoints)
                    .WriteAllText(DisplayPoints, MapStringTarget, True)
                ElseIf .FileExists("C:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/MapPoint.txt") Then
                    .CopyFile("C:/Program Files (x86)/Lanlerix" & FilePathFolder & "Data/MapPoint.txt", DisplayPoints)
                    .DeleteFile(DisplayPoints)
                    .WriteAllText(DisplayPoints, MapStringTarget, True)
                ElseIf .FileExists("C:/Program Files/Lanlerix" & FilePathFolder & "Data/MapPoint.txt") Then
                    .CopyFile("C:/Program Files/Lanlerix" & FilePathFolder & "Data/MapPoint.txt", DisplayPoints)
                    .DeleteFile(DisplayPoints)
                    .WriteAllText(DisplayPoints, MapStringTarget, True)
                ElseIf .FileExists(strInstallFolder & "Data/MapPoint.txt") Then
                    .CopyFile(strInstallFolder & "Data/MapPoint.txt", DisplayPoints)
                    .DeleteFile(DisplayPoints)
                    .WriteAllText(DisplayPoints, MapStringTarget, True)
                Else
                    .WriteAllText(DisplayPoints, MapStringTarget, True)
                End If
            End With
        Catch ex As Exception
        End Try
        ' Restores the names saved at the start, so the caller's selection is unchanged after the
        ' parse. This also runs when writing the files failed.
        sSelectedDC = LastLocationProcessed
        sTargetDC = dc_Name1
        ' The adapter and table were created in this call and are released here.
        If Not SiteLocationTableAdapter Is Nothing Then
            ' Only the adapter is released explicitly. The table is simply dropped when the
            ' variables are set to Nothing.
            SiteLocationTableAdapter.Dispose()
            SiteLocationTableAdapter.Connection.Close()
            SiteLocationTableAdapter = Nothing
            SiteLocationTable = Nothing
        End If
    End Sub

End Class
