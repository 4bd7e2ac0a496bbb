Imports System.IO
Imports System.Xml.XPath
Imports System.Xml.Xsl

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " View XSLT file "

    ''' <summary>
    ''' Rebuilds lbFormat as a field list for the data type and file version picked with the radio
    ''' buttons. Each row holds a padded field label, a slot letter or number where the field
    ''' repeats, and the field width. Four spaces then separate it from the current mapping taken
    ''' from listboxDataMap. Arrays are used from index 1, and index 0 is never read or written
    ''' here.
    ''' </summary>
    Private Sub ViewXSLFile()
        ' counter is the row number for both arrays at once, so the list never reorders rows. Each
        ' loop adds rows in ascending order, so list position k, counted from zero, shows
        ' listboxDataItems(k + 1), which was built from listboxDataMap(k + 1). In the
        ' route-planning branch the same variable also drives a second loop that starts again at
        ' 10.
        Dim counter As Integer
        ' Only the Else branch gives strTemp text, the message it lists as its single row. The
        ' check after the branches compares strTemp with an empty string.
        Dim strTemp As String
        ' t holds spaces rather than a tab, so the gap is counted in characters. The padded labels
        ' and the mapping column line up only when lbFormat draws text in a fixed-width font.
        Dim t As String
        ' Four spaces separate the padded label from the mapping text in every row.
        t = "    "

        ' The list is shown and the file group hidden before any row exists. The two controls
        ' therefore swap even when the Try below fails on its first row.
        lbFormat.Visible = True
        ' The format list is shown in place of the file group.
        grpFiles.Visible = False
        ' Sizes are fixed in pixels. With cbxEditFormat checked the list takes 169 of the panel's
        ' 401, otherwise 367.
        gpboxData.Height = 427
        ' Only heights change here, and pnlData's visibility is left as it is. btnSMC3_Click and
        ' objLSWebBrowser_CloseRequested show and hide this panel, and a browser they dock in it
        ' with Fill follows the new height. The group box is 427 - 401 = 26 pixels taller than the
        ' panel.
        pnlData.Height = 401
        ' The checkbox is read only at this point, so ticking or clearing cbxEditFormat later
        ' leaves the list's size alone until ViewXSLFile runs again. With it checked, 401 - 169 =
        ' 232 pixels of the panel remain outside the list. Unchecked, 401 - 367 = 34 remain.
        If cbxEditFormat.Checked = True Then
            lbFormat.Height = 169
        Else
            lbFormat.Height = 367
        End If
        ' The vertical bar stays even for the short layouts that need no scrolling. The width left
        ' for text is then the same whatever layout is shown.
        lbFormat.ScrollAlwaysVisible = True
        ' With no horizontal scroll bar, text beyond the list's width is cut off, so the mapping
        ' column has to fit inside it.
        lbFormat.HorizontalScrollbar = False
        ' The list is cleared first so a repeat call replaces it instead of appending. An
        ' exception later leaves only the rows added up to that point.
        lbFormat.Items.Clear()

        ' Any failure is shown in a message box and not rethrown. This covers a Nothing entry in
        ' listboxDataMap reaching .ToString, or an index outside the arrays.
        Try
            ' strTemp stays empty on every path except the unsupported-combination message.
            strTemp = ""

            ' Branches are tried in order and the first match wins. rad90 and rad80 always share
            ' one layout. rad31 has its own layout only for the site-type data and for vehicles
            ' and stops.
            If radRates_LTL.Checked And (rad90.Checked Or rad80.Checked) Then

                ' Each label is padded so its width digits end in the same column for every row in
                ' this layout. Changing a label's length moves its mapping out of line with the
                ' rest.
                listboxDataItems(1) = "FROM Sitename, City ST or ZipCode   35" & t & listboxDataMap(1).ToString
                ' In this layout a padded row is 38 characters. The label runs to column 30, a
                ' slot number is right-aligned at column 31, and the two width digits sit at
                ' columns 37 and 38. After t, the mapping starts at column 43. For example, TO
                ' City is followed by spaces up to its width of 25.
                listboxDataItems(2) = "TO City                             25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "TO State                            20" & t & listboxDataMap(3).ToString
                ' A zip range is written as xxx-xxxxx, per the label.
                listboxDataItems(4) = "TO ZipCode or ZipRange (xxx-xxxxx)  10" & t & listboxDataMap(4).ToString
                ' Rows 5 to 8 describe the rate rather than a place: a description as wide as the
                ' origin field, a discount, optional actual miles and a mode. The mode label lists
                ' four accepted spellings and runs to column 35, leaving one space before its
                ' width.
                listboxDataItems(5) = "Rate Description                    35" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "LTL/TL Rate Discount                20" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Actual Miles (opt)                  10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Mode LTL/TL, LTL/LB, LTL/MI, LTL/LD 10" & t & listboxDataMap(8).ToString
                ' LTL rows pair a weight group with its rate, with one standalone field after
                ' every fourth row. These are NMFC/Class at 13, fuel surcharge % at 18, minimum
                ' charge at 23 and fuel surcharge per mile at 28. For example, group 7 is rows 24
                ' and 25.
                listboxDataItems(9) = "Weight Grp                    1     10" & t & listboxDataMap(9).ToString
                ' A group's weight row follows from its number n as 9 + 2(n - 1) + (n - 1) \ 2,
                ' with its rate on the next row. For n = 7 that is 9 + 12 + 3 = 24, with the rate
                ' at 25. For n = 10 it is 9 + 18 + 4 = 31, with the rate at 32. Adding or dropping
                ' a standalone field shifts every later group, and so changes which mapping each
                ' label reads.
                listboxDataItems(10) = "LTL Rate                      1     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "Weight Grp                    2     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "LTL Rate                      2     10" & t & listboxDataMap(12).ToString
                listboxDataItems(13) = "NMFC/Class                          10" & t & listboxDataMap(13).ToString
                listboxDataItems(14) = "Weight Grp                    3     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "LTL Rate                      3     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "Weight Grp                    4     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "LTL Rate                      4     10" & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "Fuel Surcharge% (LTL only)          10" & t & listboxDataMap(18).ToString
                listboxDataItems(19) = "Weight Grp                    5     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "LTL Rate                      5     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "Weight Grp                    6     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "LTL or TL Rate                6     10" & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "Minimum Charge$                     10" & t & listboxDataMap(23).ToString
                listboxDataItems(24) = "Weight Grp                    7     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "LTL or TL Rate                7     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "Weight Grp                    8     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "LTL or TL Rate                8     10" & t & listboxDataMap(27).ToString
                ' Fuel surcharge has two rows, per their labels: row 18 as a percentage for LTL
                ' only and row 28 per mile for TL only.
                listboxDataItems(28) = "Fuel Surcharge/mi (TL only)         10" & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "Weight Grp                    9     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "LTL or TL Rate                9     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "Weight Grp                   10     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "LTL or TL Rate               10     10" & t & listboxDataMap(32).ToString
                ' Rows 9 to 33 form five blocks of five, each holding two weight groups and one
                ' standalone field. This blank row fills the fifth block's standalone place. It is
                ' padded with spaces in place of a slot and width, so its mapping still starts at
                ' column 43.
                listboxDataItems(33) = "blank                                 " & t & listboxDataMap(33).ToString

                ' Flags and stop charges exist only for groups 6 to 10, the groups whose rate
                ' label reads LTL or TL. Groups 1 to 5 are LTL only.
                listboxDataItems(34) = "Flag   (0 - LTL, 1 - TL)      6     10" & t & listboxDataMap(34).ToString
                ' Group g's flag is row 34 + (g - 6) and its stop charge is row 39 + (g - 6).
                ' Group 8 therefore reads its flag from row 36 and its stop charge from row 41.
                listboxDataItems(35) = "Flag   (0 - LTL, 1 - TL)      7     10" & t & listboxDataMap(35).ToString
                listboxDataItems(36) = "Flag   (0 - LTL, 1 - TL)      8     10" & t & listboxDataMap(36).ToString
                listboxDataItems(37) = "Flag   (0 - LTL, 1 - TL)      9     10" & t & listboxDataMap(37).ToString
                listboxDataItems(38) = "Flag   (0 - LTL, 1 - TL)     10     10" & t & listboxDataMap(38).ToString

                listboxDataItems(39) = "Stop Charge (TL only)         6     10" & t & listboxDataMap(39).ToString
                listboxDataItems(40) = "Stop Charge (TL only)         7     10" & t & listboxDataMap(40).ToString
                listboxDataItems(41) = "Stop Charge (TL only)         8     10" & t & listboxDataMap(41).ToString
                listboxDataItems(42) = "Stop Charge (TL only)         9     10" & t & listboxDataMap(42).ToString
                listboxDataItems(43) = "Stop Charge (TL only)        10     10" & t & listboxDataMap(43).ToString

                ' This branch assigns rows 1 to 43, and maxCounter sets how many of them are
                ' listed.
                For counter = 1 To maxCounter
                    ' Rows are added as they stand in listboxDataItems. With maxCounter below 43,
                    ' the last rows are built but never listed. A maxCounter past the arrays'
                    ' upper bound raises an index error that lands in the Catch once the in-range
                    ' rows are added.
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radRates_nonLTL.Checked And (rad90.Checked Or rad80.Checked) Then

                ' Row 1 keeps the same label and width 35 as in the LTL layout, so one origin
                ' mapping, listboxDataMap(1), serves both layouts.
                listboxDataItems(1) = "FROM Sitename, City ST or ZipCode   35" & t & listboxDataMap(1).ToString
                ' Rows 2, 7 and 8 each have two readings in this layout. Either they hold a city,
                ' actual miles and a mode, or the word 'Mileage' with a from distance and a to
                ' distance.
                listboxDataItems(2) = "TO City OR 'Mileage'                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "TO State                            20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "TO ZipCode or ZipRange (xxx-xxxxx)  10" & t & listboxDataMap(4).ToString
                ' Row 5 here is a 35-wide country code, where the LTL layout has the 35-wide Rate
                ' Description. Row 6 is a destination region where LTL has a discount. Mappings
                ' are shared by index, so switching between these two layouts shows the same
                ' listboxDataMap value under the new label.
                listboxDataItems(5) = "Country Code                        35" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "TO Region                           20" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Actual Miles OR FROM Distance       10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Mode OR TO Distance                 10" & t & listboxDataMap(8).ToString

                ' Five slots, A to E, have five rows each: ship unit, transit days, cost per mile,
                ' fixed cost, and a flag. The flag says whether the rate is per pound (0) or per
                ' truckload (1).
                listboxDataItems(9) = "Ship Unit                     A     10" & t & listboxDataMap(9).ToString
                ' Counting A as 0, slot s fills rows 9 + 5s to 13 + 5s. The order is ship unit,
                ' transit days, cost per mile, fixed cost and flag. Slot D therefore has its ship
                ' unit at 24 and its flag at 28.
                listboxDataItems(10) = "Transit Days                  A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "Trans$/mi                     A     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "TransFx$                      A     10" & t & listboxDataMap(12).ToString
                listboxDataItems(13) = "Flag (0 - $/lb, 1 - $/TL)     A     10" & t & listboxDataMap(13).ToString

                listboxDataItems(14) = "Ship Unit                     B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "Transit Days                  B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "Trans$/mi                     B     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "TransFx$                      B     10" & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "Flag (0 - $/lb, 1 - $/TL)     B     10" & t & listboxDataMap(18).ToString

                listboxDataItems(19) = "Ship Unit                     C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "Transit Days                  C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "Trans$/mi                     C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "TransFx$                      C     10" & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "Flag (0 - $/lb, 1 - $/TL)     C     10" & t & listboxDataMap(23).ToString

                listboxDataItems(24) = "Ship Unit                     D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "Transit Days                  D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "Trans$/mi                     D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "TransFx$                      D     10" & t & listboxDataMap(27).ToString
                listboxDataItems(28) = "Flag (0 - $/lb, 1 - $/TL)     D     10" & t & listboxDataMap(28).ToString

                listboxDataItems(29) = "Ship Unit                     E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "Transit Days                  E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "Trans$/mi                     E     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "TransFx$                      E     10" & t & listboxDataMap(32).ToString
                listboxDataItems(33) = "Flag (0 - $/lb, 1 - $/TL)     E     10" & t & listboxDataMap(33).ToString

                ' Minimum cost sits outside the slot blocks, one row per slot at 34 + s. Slot C's
                ' minimum cost is row 36, not part of its rows 19 to 23.
                listboxDataItems(34) = "Minimum Cost (opt)            A     10" & t & listboxDataMap(34).ToString
                listboxDataItems(35) = "Minimum Cost (opt)            B     10" & t & listboxDataMap(35).ToString
                listboxDataItems(36) = "Minimum Cost (opt)            C     10" & t & listboxDataMap(36).ToString
                listboxDataItems(37) = "Minimum Cost (opt)            D     10" & t & listboxDataMap(37).ToString
                listboxDataItems(38) = "Minimum Cost (opt)            E     10" & t & listboxDataMap(38).ToString

                ' Rows 39 to 43 carry no field here but are still assigned. The layout then fills
                ' the same 43 rows as the LTL layout, and listing up to 43 shows no text left from
                ' another layout.
                listboxDataItems(39) = "Blank                                 " & t & listboxDataMap(39).ToString
                listboxDataItems(40) = "Blank                                 " & t & listboxDataMap(40).ToString
                listboxDataItems(41) = "Blank                                 " & t & listboxDataMap(41).ToString
                listboxDataItems(42) = "Blank                                 " & t & listboxDataMap(42).ToString
                listboxDataItems(43) = "Blank                                 " & t & listboxDataMap(43).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radPCMiler.Checked And (rad90.Checked Or rad80.Checked) Then
                ' Route Planning
                listboxDataItems(1) = "FROM - City ST or ZipCode           35" & t & listboxDataMap(1).ToString
                ' Row 1 takes the origin as a city with state, or a zip, in one 35-wide field. The
                ' destination is split over rows 2 to 4, and this layout has no slot blocks.
                listboxDataItems(2) = "TO City                             25" & t & listboxDataMap(2).ToString
                ' The leading spaces show that State belongs with TO City. ZipCode on the next row
                ' is the alternative to both.
                listboxDataItems(3) = "   State                            20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "OR ZipCode                          10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Region                     opt.     20" & t & listboxDataMap(5).ToString
                ' Per the labels, Actual Distance is the one required field in this layout, while
                ' region and time are optional.
                listboxDataItems(6) = "Actual Distance            req.     10" & t & listboxDataMap(6).ToString
                ' Per the label, time is entered as HH:MM such as 02:30 or as a one-decimal number
                ' such as 2.5.
                listboxDataItems(7) = "Time (HH:MM or x.x)        opt.     10" & t & listboxDataMap(7).ToString
                ' Rows 8 and 9 hold no field but are still listed, so this branch shows nine rows,
                ' two of them blank.
                listboxDataItems(8) = "blank                                 " & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "blank                                 " & t & listboxDataMap(9).ToString
                ' Rewriting rows 10 to 32 as blank replaces any labels an earlier layout left
                ' there. Rows 33 to 43 are not touched here and keep whatever they held.
                listboxDataItems(10) = "blank                                   " & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "blank                                   " & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "blank                                   " & t & listboxDataMap(12).ToString
                listboxDataItems(13) = "blank                                   " & t & listboxDataMap(13).ToString
                listboxDataItems(14) = "blank                                   " & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "blank                                   " & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "blank                                   " & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "blank                                   " & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "blank                                   " & t & listboxDataMap(18).ToString
                listboxDataItems(19) = "blank                                   " & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "blank                                   " & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "blank                                   " & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "blank                                   " & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "blank                                   " & t & listboxDataMap(23).ToString
                listboxDataItems(24) = "blank                                   " & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "blank                                   " & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "blank                                   " & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "blank                                   " & t & listboxDataMap(27).ToString
                listboxDataItems(28) = "blank                                   " & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "blank                                   " & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "blank                                   " & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "blank                                   " & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "blank                                   " & t & listboxDataMap(32).ToString
                ' Only rows 1 to 9 are listed for route planning. Rows 10 to 32 are assigned above
                ' but not shown.
                For counter = 1 To 9
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

                ' When maxCounter is below 10 this loop runs zero times and no mapping changes.
                ' With maxCounter at 43 it marks 43 - 10 + 1 = 34 rows.
                For counter = 10 To maxCounter
                    ' This is the one branch that writes to listboxDataMap. Mappings from 10
                    ' through maxCounter are set to "N" after the rows were built, so the rows
                    ' just listed show the values from before this loop. The change outlasts the
                    ' call, so a layout shown later reads "N" in those rows.
                    listboxDataMap(counter) = "N"
                Next

            ElseIf radSuppliersLL.Checked And rad31.Checked Then

                ' The 3.1 site layouts all share rows 1 to 7: site name, city, state, zip, region
                ' and optional latitude and longitude. None of them has a country row.
                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Region                              20" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Latitude  (opt)                     10" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Longitude (opt)                     10" & t & listboxDataMap(7).ToString
                ' Slot A's fields here are max throughput, cost per mile, a per-each product price
                ' and a fixed cost. The 90/80 supplier layout repeats the same four fields for
                ' slots B to E.
                listboxDataItems(8) = "Max Throughput                A     10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Trans$/mi                     A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Product Price ($ea)           A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "TransFx$                      A     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "Source%                             10" & t & listboxDataMap(12).ToString

                ' Slots B to E are listed as N/A in 3.1 but keep their rows. This keeps the
                ' standalone fields at 17, 22, 27 and 32, in line with the block pattern.
                listboxDataItems(13) = "N/A                           B     10" & t & listboxDataMap(13).ToString
                listboxDataItems(14) = "N/A                           B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "N/A                           B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "N/A                           B     10" & t & listboxDataMap(16).ToString
                ' The standalone rows read CO2psf, Transport Mode, Ship Unit and Product Group, in
                ' that order. The 90/80 supplier layout keeps this order and adds one to each
                ' position, so Ship Unit is 27 here and 28 there.
                listboxDataItems(17) = "CO2psf                              10" & t & listboxDataMap(17).ToString

                listboxDataItems(18) = "N/A                           C     10" & t & listboxDataMap(18).ToString
                listboxDataItems(19) = "N/A                           C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "N/A                           C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "N/A                           C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "Transport Mode                      10" & t & listboxDataMap(22).ToString

                listboxDataItems(23) = "N/A                           D     10" & t & listboxDataMap(23).ToString
                listboxDataItems(24) = "N/A                           D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "N/A                           D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "N/A                           D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "Ship Unit                           10" & t & listboxDataMap(27).ToString

                listboxDataItems(28) = "N/A                           E     10" & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "N/A                           E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "N/A                           E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "N/A                           E     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "Product Group                       10" & t & listboxDataMap(32).ToString

                ' The 3.1 layouts assign rows 1 to 32. Any row past that, up to maxCounter, is
                ' listed with whatever text the array already holds from an earlier call.
                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radSuppliersLL.Checked And (rad90.Checked Or rad80.Checked) Then

                ' The 90/80 site layouts add Country at row 5, so every later field sits one row
                ' below its 3.1 position. For example, Region moves from 5 to 6, the A block from
                ' 8–11 to 9–12, and Source% from 12 to 13.
                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                ' Country Code at row 5 takes width 35, as wide as Sitename and wider than the 20
                ' of Region below it.
                listboxDataItems(5) = "Country Code                        35" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Region                              20" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Latitude  (opt)                     10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Longitude (opt)                     10" & t & listboxDataMap(8).ToString

                ' In the 90/80 layouts, rows 9 to 33 form five blocks of five: four fields for one
                ' slot, then one standalone field. Blocks start at 9, 14, 19, 24 and 29, so slot
                ' C's third field is row 19 + 2 = 21. The standalone fields sit at 13, 18, 23, 28
                ' and 33. The 3.1 layouts follow the same pattern starting at 8.
                listboxDataItems(9) = "Max Throughput                A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Trans$/mi                     A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "Product Price ($ea)           A     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "TransFx$                      A     10" & t & listboxDataMap(12).ToString
                listboxDataItems(13) = "Source%                             10" & t & listboxDataMap(13).ToString

                listboxDataItems(14) = "Max Throughput                B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "Trans$/mi                     B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "Product Price ($ea)           B     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "TransFx$                      B     10" & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "CO2psf                              10" & t & listboxDataMap(18).ToString

                listboxDataItems(19) = "Max Throughput                C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "Trans$/mi                     C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "Product Price ($ea)           C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "TransFx$                      C     10" & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "Transport Mode                      10" & t & listboxDataMap(23).ToString

                listboxDataItems(24) = "Max Throughput                D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "Trans$/mi                     D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "Product Price ($ea)           D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "TransFx$                      D     10" & t & listboxDataMap(27).ToString
                listboxDataItems(28) = "Ship Unit                           10" & t & listboxDataMap(28).ToString

                listboxDataItems(29) = "Max Throughput                E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "Trans$/mi                     E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "Product Price ($ea)           E     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "TransFx$                      E     10" & t & listboxDataMap(32).ToString
                listboxDataItems(33) = "Product Group                       10" & t & listboxDataMap(33).ToString

                ' Rows 34 to 43 hold two runs of per-slot extras, A to E in each: 34–38 and 39–43.
                ' Only the 90/80 layouts fill them with fields.
                listboxDataItems(34) = "Supplier/Lnk (opt)            A     35" & t & listboxDataMap(34).ToString
                ' Slot s's optional supplier link is row 34 + s and its tariff rate is row 39 + s,
                ' both 35 wide. Slot D reads rows 37 and 42.
                listboxDataItems(35) = "Supplier/Lnk (opt)            B     35" & t & listboxDataMap(35).ToString
                listboxDataItems(36) = "Supplier/Lnk (opt)            C     35" & t & listboxDataMap(36).ToString
                listboxDataItems(37) = "Supplier/Lnk (opt)            D     35" & t & listboxDataMap(37).ToString
                listboxDataItems(38) = "Supplier/Lnk (opt)            E     35" & t & listboxDataMap(38).ToString

                listboxDataItems(39) = "Tariff Rate %                 A     35" & t & listboxDataMap(39).ToString
                listboxDataItems(40) = "Tariff Rate %                 B     35" & t & listboxDataMap(40).ToString
                listboxDataItems(41) = "Tariff Rate %                 C     35" & t & listboxDataMap(41).ToString
                listboxDataItems(42) = "Tariff Rate %                 D     35" & t & listboxDataMap(42).ToString
                listboxDataItems(43) = "Tariff Rate %                 E     35" & t & listboxDataMap(43).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radVehicles.Checked And rad31.Checked Then

                ' Rows without width digits are padded to the same 36 characters as the rows that
                ' have them, which keeps the mapping column aligned across both kinds.
                listboxDataItems(1) = "Veh Type/Carrier                    " & t & listboxDataMap(1).ToString
                ' Per their labels, Splits takes 0 or 1 and the two times use a 00:00 form. Rows 1
                ' to 7 carry no width digits and hold settings for the vehicle as a whole, not
                ' location fields.
                listboxDataItems(2) = "Splits (0,1)                        " & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "Earliest Departure (00:00)          " & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "Latest Return   (00:00)             " & t & listboxDataMap(4).ToString

                ' The vehicle layouts have no location rows. Cost per hour, speed and weekly
                ' frequency therefore take rows 5 to 7, which the 3.1 site layouts give to region
                ' and coordinates.
                listboxDataItems(5) = "Cost/Hr                             " & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Speed                               " & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Freq/wk                             " & t & listboxDataMap(7).ToString

                ' The four per-slot fields here are capacity by weight, capacity by size, and the
                ' fixed and variable stop times marked (mn). As in the other 3.1 layouts, slot A
                ' occupies rows 8 to 11.
                listboxDataItems(8) = "Capacity Weight             A     10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Capacity Size               A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "FxStop (mn)                 A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "VrStop (mn)                 A     10" & t & listboxDataMap(11).ToString
                ' Max Work Hrs/Day opens the standalone limits that close each block. The others
                ' are drive hours at 17, single or team drivers at 22, maximum stops at 27 and
                ' product group at 32.
                listboxDataItems(12) = "Max Work Hrs/Day                    " & t & listboxDataMap(12).ToString

                ' Slots B to E are N/A in the 3.1 vehicle layout, so only slot A's capacity and
                ' stop times appear as fields.
                listboxDataItems(13) = "N/A                         B     10" & t & listboxDataMap(13).ToString
                listboxDataItems(14) = "N/A                         B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "N/A                         B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "N/A                         B     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "Max Drive Hrs/Day                   " & t & listboxDataMap(17).ToString

                listboxDataItems(18) = "N/A                         C     10" & t & listboxDataMap(18).ToString
                listboxDataItems(19) = "N/A                         C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "N/A                         C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "N/A                         C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "Single OR Team Drivers              " & t & listboxDataMap(22).ToString

                listboxDataItems(23) = "N/A                         D     10" & t & listboxDataMap(23).ToString
                listboxDataItems(24) = "N/A                         D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "N/A                         D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "N/A                         D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "Maximum Stops/Rte                   " & t & listboxDataMap(27).ToString

                listboxDataItems(28) = "N/A                         E     10" & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "N/A                         E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "N/A                         E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "N/A                         E     10" & t & listboxDataMap(31).ToString
                ' Product Group is the only standalone row in this layout that carries a width.
                listboxDataItems(32) = "Product Group                     10" & t & listboxDataMap(32).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radVehicles.Checked And (rad90.Checked Or rad80.Checked) Then
                ' Rows 1 to 4 match the 3.1 vehicle layout. Because of the blank at 5, every row
                ' from 6 on sits one position later than in 3.1: Cost/Hr moves from 5 to 6 and
                ' Maximum Stops from 27 to 28.
                listboxDataItems(1) = "Veh Type/Carrier                    " & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "Splits (0,1)                        " & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "Earliest Departure (00:00)          " & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "Latest Return   (00:00)             " & t & listboxDataMap(4).ToString
                ' This Blank at row 5 takes the place Country has in the other 90/80 layouts, so
                ' the capacity blocks start at 9 as they do there.
                listboxDataItems(5) = "Blank                               " & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Cost/Hr                             " & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Speed                               " & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Freq/wk                             " & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Capacity Weight             A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Capacity Size               A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "FxStop (mn)                 A     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "VrStop (mn)                 A     10" & t & listboxDataMap(12).ToString
                listboxDataItems(13) = "Max Work Hrs/Day                    " & t & listboxDataMap(13).ToString

                ' In 90/80 all five slots carry capacity and stop-time fields. Slot s uses rows 9
                ' + 5s to 12 + 5s, so slot E's variable stop time is row 32.
                listboxDataItems(14) = "Capacity Weight             B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "Capacity Size               B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "FxStop (mn)                 B     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "VrStop (mn)                 B     10" & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "Max Drive Hrs/Day                   " & t & listboxDataMap(18).ToString

                listboxDataItems(19) = "Capacity Weight             C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "Capacity Size               C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "FxStop (mn)                 C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "VrStop (mn)                 C     10" & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "Single OR Team Drivers              " & t & listboxDataMap(23).ToString

                listboxDataItems(24) = "Capacity Weight             D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "Capacity Size               D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "FxStop (mn)                 D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "VrStop (mn)                 D     10" & t & listboxDataMap(27).ToString
                listboxDataItems(28) = "Maximum Stops/Rte                   " & t & listboxDataMap(28).ToString

                listboxDataItems(29) = "Capacity Weight             E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "Capacity Size               E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "FxStop (mn)                 E     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "VrStop (mn)                 E     10" & t & listboxDataMap(32).ToString
                listboxDataItems(33) = "Product Group                     10" & t & listboxDataMap(33).ToString

                ' Capacity Count adds a fifth per-slot measure outside the blocks, at 34 + s. Slot
                ' B's count is row 35, while its other fields sit at 14 to 17.
                listboxDataItems(34) = "Capacity Count              A     10" & t & listboxDataMap(34).ToString
                listboxDataItems(35) = "Capacity Count              B     10" & t & listboxDataMap(35).ToString
                listboxDataItems(36) = "Capacity Count              C     10" & t & listboxDataMap(36).ToString
                listboxDataItems(37) = "Capacity Count              D     10" & t & listboxDataMap(37).ToString
                listboxDataItems(38) = "Capacity Count              E     10" & t & listboxDataMap(38).ToString
                ' Rows 39 to 43 are Blank in this layout, so nothing follows the counts.
                listboxDataItems(39) = "Blank                               " & t & listboxDataMap(39).ToString
                listboxDataItems(40) = "Blank                               " & t & listboxDataMap(40).ToString
                listboxDataItems(41) = "Blank                               " & t & listboxDataMap(41).ToString
                listboxDataItems(42) = "Blank                               " & t & listboxDataMap(42).ToString
                listboxDataItems(43) = "Blank                               " & t & listboxDataMap(43).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radPortsLL.Checked And rad31.Checked Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Region                              20" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Latitude  (opt)                     10" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Longitude (opt)                     10" & t & listboxDataMap(7).ToString
                ' Ports use a ship unit and port fees or tariffs where suppliers have throughput
                ' and product price. Cost per mile and fixed cost stay in the second and fourth
                ' places of the block.
                listboxDataItems(8) = "Ship Unit                     A     10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Trans$/mi                     A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Port Fees/Tariffs$            A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "TransFx$                      A     10" & t & listboxDataMap(11).ToString
                ' Dwell Time in days is the first standalone row here, at 12, the place Source%
                ' takes for suppliers.
                listboxDataItems(12) = "Dwell Time (days)                   10" & t & listboxDataMap(12).ToString

                listboxDataItems(13) = "N/A                           B     10" & t & listboxDataMap(13).ToString
                listboxDataItems(14) = "N/A                           B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "N/A                           B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "N/A                           B     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "CO2psf                              10" & t & listboxDataMap(17).ToString


                listboxDataItems(18) = "N/A                           C     10" & t & listboxDataMap(18).ToString
                listboxDataItems(19) = "N/A                           C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "N/A                           C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "N/A                           C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "Transport Mode                      10" & t & listboxDataMap(22).ToString

                listboxDataItems(23) = "N/A                           D     10" & t & listboxDataMap(23).ToString
                listboxDataItems(24) = "N/A                           D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "N/A                           D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "TransFx$                      D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "Blank                                 " & t & listboxDataMap(27).ToString

                listboxDataItems(28) = "N/A                           E     10" & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "N/A                           E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "N/A                           E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "N/A                           E     10" & t & listboxDataMap(31).ToString
                ' Product Group closes the 3.1 ports layout at 32, as it does for suppliers.
                listboxDataItems(32) = "Product Group                       10" & t & listboxDataMap(32).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radPortsLL.Checked And (rad90.Checked Or rad80.Checked) Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                ' Row 5 is labeled Country here, not Country Code as in the supplier and rate
                ' layouts, at the same width of 35.
                listboxDataItems(5) = "Country                             35" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Region                              20" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Latitude  (opt)                     10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Longitude (opt)                     10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Ship Unit                     A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Trans$/mi                     A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "Port Fees/Tariffs$            A     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "TransFx$                      A     10" & t & listboxDataMap(12).ToString
                ' Dwell Time moves to 13 and CO2psf to 18, one row later than in 3.1. Slots B to E
                ' now carry the same four fields as slot A.
                listboxDataItems(13) = "Dwell Time (days)                   10" & t & listboxDataMap(13).ToString

                listboxDataItems(14) = "Ship Unit                     B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "Trans$/mi                     B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "Port Fees/Tariffs$            B     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "TransFx$                      B     10" & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "CO2psf                              10" & t & listboxDataMap(18).ToString

                listboxDataItems(19) = "Ship Unit                     C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "Trans$/mi                     C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "Port Fees/Tariffs$            C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "TransFx$                      C     10" & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "Transport Mode                      10" & t & listboxDataMap(23).ToString

                listboxDataItems(24) = "Ship Unit                     D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "Trans$/mi                     D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "Port Fees/Tariffs$            D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "TransFx$                      D     10" & t & listboxDataMap(27).ToString
                ' Here the standalone row 28 holds a numeric mode code, per its label. The 3.1
                ' ports layout has a Blank at row 27.
                listboxDataItems(28) = "1-Sea 2-Air 3-Transit/IntMod          " & t & listboxDataMap(28).ToString

                listboxDataItems(29) = "Ship Unit                     E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "Trans$/mi                     E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "Port Fees/Tariffs$            E     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "TransFx$                      E     10" & t & listboxDataMap(32).ToString
                listboxDataItems(33) = "Product Group                       10" & t & listboxDataMap(33).ToString

                ' Transit Link is a 35-wide per-slot field at 34 + s, so slot C's link is row 36.
                ' Rows 39 to 43 hold no field.
                listboxDataItems(34) = "Transit Link                  A     35" & t & listboxDataMap(34).ToString
                listboxDataItems(35) = "Transit Link                  B     35" & t & listboxDataMap(35).ToString
                listboxDataItems(36) = "Transit Link                  C     35" & t & listboxDataMap(36).ToString
                listboxDataItems(37) = "Transit Link                  D     35" & t & listboxDataMap(37).ToString
                listboxDataItems(38) = "Transit Link                  E     35" & t & listboxDataMap(38).ToString
                listboxDataItems(39) = "Blank                               35" & t & listboxDataMap(39).ToString
                listboxDataItems(40) = "Blank                                 " & t & listboxDataMap(40).ToString
                listboxDataItems(41) = "Blank                                 " & t & listboxDataMap(41).ToString
                listboxDataItems(42) = "Blank                                 " & t & listboxDataMap(42).ToString
                listboxDataItems(43) = "Blank                                 " & t & listboxDataMap(43).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radWhsesLL.Checked And rad31.Checked Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Region                              20" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Latitude  (opt)                     10" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Longitude (opt)                     10" & t & listboxDataMap(7).ToString
                ' Warehouses use capacity and handling fees where ports use ship unit and port
                ' fees. Ship Unit moves out to the standalone row 12.
                listboxDataItems(8) = "Capacity                      A     10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Trans$/mi                     A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Handling Fees$                A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "TransFx$                      A     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "Ship Unit                           10" & t & listboxDataMap(12).ToString

                listboxDataItems(13) = "N/A                           B     10" & t & listboxDataMap(13).ToString
                listboxDataItems(14) = "N/A                           B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "N/A                           B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "N/A                           B     10" & t & listboxDataMap(16).ToString
                ' Product Group is the first standalone field after the B block here, at 17.
                ' Transport Mode follows at 22 and the fixed type at 27.
                listboxDataItems(17) = "Product Group                       10" & t & listboxDataMap(17).ToString

                listboxDataItems(18) = "N/A                           C     10" & t & listboxDataMap(18).ToString
                listboxDataItems(19) = "N/A                           C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "N/A                           C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "N/A                           C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "Transport Mode                      10" & t & listboxDataMap(22).ToString

                listboxDataItems(23) = "N/A                           D     10" & t & listboxDataMap(23).ToString
                listboxDataItems(24) = "N/A                           D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "N/A                           D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "N/A                           D     10" & t & listboxDataMap(26).ToString
                ' The label fixes this row's value to 'Whse' for warehouse files.
                listboxDataItems(27) = "Type = 'Whse'                       10" & t & listboxDataMap(27).ToString

                listboxDataItems(28) = "N/A                           E     10" & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "N/A                           E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "N/A                           E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "N/A                           E     10" & t & listboxDataMap(31).ToString
                ' Total Capacity at 32 closes the 3.1 warehouse layout, as it does in the radDCsLL
                ' and radCrossDocksLL 3.1 layouts.
                listboxDataItems(32) = "Total Capacity                      10" & t & listboxDataMap(32).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radWhsesLL.Checked And (rad90.Checked Or rad80.Checked) Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Country                             35" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Region                              20" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Latitude  (opt)                     10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Longitude (opt)                     10" & t & listboxDataMap(8).ToString
                ' Slot s's capacity, cost per mile, handling fees and fixed cost take rows 9 + 5s
                ' to 12 + 5s, so slot C's handling fees are row 21.
                listboxDataItems(9) = "Capacity                      A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Trans$/mi                     A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "Handling Fees$                A     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "TransFx$                      A     10" & t & listboxDataMap(12).ToString
                ' Each standalone warehouse field sits one row later than in 3.1: Ship Unit moves
                ' from 12 to 13, Product Group from 17 to 18, Transport Mode from 22 to 23, Type
                ' from 27 to 28 and Total Capacity from 32 to 33.
                listboxDataItems(13) = "Ship Unit                           10" & t & listboxDataMap(13).ToString

                listboxDataItems(14) = "Capacity                      B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "Trans$/mi                     B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "Handling Fees$                B     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "TransFx$                      B     10" & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "Product Group                       10" & t & listboxDataMap(18).ToString

                listboxDataItems(19) = "Capacity                      C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "Trans$/mi                     C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "Handling Fees$                C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "TransFx$                      C     10" & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "Transport Mode                      10" & t & listboxDataMap(23).ToString

                listboxDataItems(24) = "Capacity                      D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "Trans$/mi                     D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "Handling Fees$                D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "TransFx$                      D     10" & t & listboxDataMap(27).ToString
                listboxDataItems(28) = "Type = 'Whse'                       10" & t & listboxDataMap(28).ToString

                listboxDataItems(29) = "Capacity                      E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "Trans$/mi                     E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "Handling Fees$                E     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "TransFx$                      E     10" & t & listboxDataMap(32).ToString
                listboxDataItems(33) = "Total Capacity                      10" & t & listboxDataMap(33).ToString

                ' All ten rows from 34 to 43 are Blank, so this warehouse layout has no per-slot
                ' extras beyond its five blocks.
                listboxDataItems(34) = "Blank                                 " & t & listboxDataMap(34).ToString
                listboxDataItems(35) = "Blank                                 " & t & listboxDataMap(35).ToString
                listboxDataItems(36) = "Blank                                 " & t & listboxDataMap(36).ToString
                listboxDataItems(37) = "Blank                                 " & t & listboxDataMap(37).ToString
                listboxDataItems(38) = "Blank                                 " & t & listboxDataMap(38).ToString

                listboxDataItems(39) = "Blank                                 " & t & listboxDataMap(39).ToString
                listboxDataItems(40) = "Blank                                 " & t & listboxDataMap(40).ToString
                listboxDataItems(41) = "Blank                                 " & t & listboxDataMap(41).ToString
                listboxDataItems(42) = "Blank                                 " & t & listboxDataMap(42).ToString
                listboxDataItems(43) = "Blank                                 " & t & listboxDataMap(43).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radDCsLL.Checked And rad31.Checked Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Region                              20" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Latitude  (opt)                     10" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Longitude (opt)                     10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Capacity                      A     10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Trans$/mi                     A     10" & t & listboxDataMap(9).ToString
                ' In the radDCsLL layouts the third per-slot field is a facility cost per square
                ' foot, where warehouses have handling fees.
                listboxDataItems(10) = "Facility $/SqFT               A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "TransFx$                      A     10" & t & listboxDataMap(11).ToString
                ' Facility $/Year at 12 carries no slot letter, so it is one value for the row and
                ' not one per slot.
                listboxDataItems(12) = "Facility $/Year                     10" & t & listboxDataMap(12).ToString

                listboxDataItems(13) = "N/A                           B     10" & t & listboxDataMap(13).ToString
                listboxDataItems(14) = "N/A                           B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "N/A                           B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "N/A                           B     10" & t & listboxDataMap(16).ToString
                ' The standalone order here is Vehicle Type at 17, Product Group at 22 and
                ' Transport Mode at 27. Warehouses instead put Product Group at 17 and Transport
                ' Mode at 22, so a mapping built for one layout shows under a different label in
                ' the other.
                listboxDataItems(17) = "Vehicle Type                        10" & t & listboxDataMap(17).ToString

                listboxDataItems(18) = "N/A                           C     10" & t & listboxDataMap(18).ToString
                listboxDataItems(19) = "N/A                           C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "N/A                           C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "N/A                           C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "Product Group                       10" & t & listboxDataMap(22).ToString

                listboxDataItems(23) = "N/A                           D     10" & t & listboxDataMap(23).ToString
                listboxDataItems(24) = "N/A                           D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "N/A                           D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "N/A                           D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "Transport Mode                      10" & t & listboxDataMap(27).ToString

                listboxDataItems(28) = "N/A                           E     10" & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "N/A                           E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "N/A                           E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "N/A                           E     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "Total Capacity                      10" & t & listboxDataMap(32).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radDCsLL.Checked And (rad90.Checked Or rad80.Checked) Then
                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Country                             35" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Region                              20" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Latitude  (opt)                     10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Longitude (opt)                     10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Capacity                      A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Trans$/mi                     A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "Facility $/SqFT               A     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "TransFx$                      A     10" & t & listboxDataMap(12).ToString
                ' Facility $/Year moves to 13, Vehicle Type to 18, Product Group to 23 and
                ' Transport Mode to 28, each one row past its 3.1 place.
                listboxDataItems(13) = "Facility $/Year                     10" & t & listboxDataMap(13).ToString

                listboxDataItems(14) = "Capacity                      B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "Trans$/mi                     B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "Facility $/SqFT               B     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "TransFx$                      B     10" & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "Vehicle Type                        10" & t & listboxDataMap(18).ToString

                listboxDataItems(19) = "Capacity                      C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "Trans$/mi                     C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "Facility $/SqFT               C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "TransFx$                      C     10" & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "Product Group                       10" & t & listboxDataMap(23).ToString

                listboxDataItems(24) = "Capacity                      D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "Trans$/mi                     D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "Facility $/SqFT               D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "TransFx$                      D     10" & t & listboxDataMap(27).ToString
                listboxDataItems(28) = "Transport Mode                      10" & t & listboxDataMap(28).ToString

                listboxDataItems(29) = "Capacity                      E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "Trans$/mi                     E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "Facility $/SqFT               E     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "TransFx$                      E     10" & t & listboxDataMap(32).ToString
                ' Row 33 here is Min-Max Capacity, whereas the 3.1 DC layout has Total Capacity at
                ' row 32.
                listboxDataItems(33) = "Min-Max Capacity                    10" & t & listboxDataMap(33).ToString

                ' Service radius is an optional per-slot value at 34 + s, so slot E's radius is
                ' row 38. The labor rates follow at 39 + s.
                listboxDataItems(34) = "Service Radius (opt)          A     10" & t & listboxDataMap(34).ToString
                listboxDataItems(35) = "Service Radius (opt)          B     10" & t & listboxDataMap(35).ToString
                listboxDataItems(36) = "Service Radius (opt)          C     10" & t & listboxDataMap(36).ToString
                listboxDataItems(37) = "Service Radius (opt)          D     10" & t & listboxDataMap(37).ToString
                listboxDataItems(38) = "Service Radius (opt)          E     10" & t & listboxDataMap(38).ToString

                ' Labor Rate rows take width 35, wider than the other per-slot fields in this
                ' layout.
                listboxDataItems(39) = "Labor Rate                    A     35" & t & listboxDataMap(39).ToString
                listboxDataItems(40) = "Labor Rate                    B     35" & t & listboxDataMap(40).ToString
                listboxDataItems(41) = "Labor Rate                    C     35" & t & listboxDataMap(41).ToString
                listboxDataItems(42) = "Labor Rate                    D     35" & t & listboxDataMap(42).ToString
                listboxDataItems(43) = "Labor Rate                    E     35" & t & listboxDataMap(43).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radCrossDocksLL.Checked And rad31.Checked Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Region                              20" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Latitude  (opt)                     10" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Longitude (opt)                     10" & t & listboxDataMap(7).ToString
                ' The 3.1 cross-dock block matches the 3.1 warehouse block field for field, with
                ' handling fees as the third slot A field.
                listboxDataItems(8) = "Capacity                      A     10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Trans$/mi                     A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Handling Fees$                A     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "TransFx$                      A     10" & t & listboxDataMap(11).ToString
                ' Fixed Facility $/yr at 12, Product Group at 17, Transport Mode at 22 and Vehicle
                ' Type at 27 give cross docks a standalone order unlike both the warehouse and the
                ' radDCsLL layouts.
                listboxDataItems(12) = "Fixed Facility $/yr                 10" & t & listboxDataMap(12).ToString

                listboxDataItems(13) = "N/A                           B     10" & t & listboxDataMap(13).ToString
                listboxDataItems(14) = "N/A                           B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "N/A                           B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "N/A                           B     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "Product Group                       10" & t & listboxDataMap(17).ToString

                listboxDataItems(18) = "N/A                           C     10" & t & listboxDataMap(18).ToString
                listboxDataItems(19) = "N/A                           C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "N/A                           C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "N/A                           C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "Transport Mode                      10" & t & listboxDataMap(22).ToString

                listboxDataItems(23) = "N/A                           D     10" & t & listboxDataMap(23).ToString
                listboxDataItems(24) = "N/A                           D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "N/A                           D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "N/A                           D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "Vehicle Type                        10" & t & listboxDataMap(27).ToString

                listboxDataItems(28) = "N/A                           E     10" & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "N/A                           E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "N/A                           E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "N/A                           E     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "Total Capacity                      10" & t & listboxDataMap(32).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radCrossDocksLL.Checked And (rad90.Checked Or rad80.Checked) Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Country                             35" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Region                              20" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Latitude  (opt)                     10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Longitude (opt)                     10" & t & listboxDataMap(8).ToString

                listboxDataItems(9) = "Capacity                      A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Trans$/mi                     A     10" & t & listboxDataMap(10).ToString
                ' In 90/80 the third slot field becomes Facility$/Size in place of the handling
                ' fees of the 3.1 cross-dock layout. Handling appears instead as a per-count
                ' charge at 34 + s.
                listboxDataItems(11) = "Facility$/Size                A     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "TransFx$                      A     10" & t & listboxDataMap(12).ToString
                listboxDataItems(13) = "Fixed Facility $/yr                 10" & t & listboxDataMap(13).ToString

                listboxDataItems(14) = "Capacity                      B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "Trans$/mi                     B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "Facility$/Size                B     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "TransFx$                      B     10" & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "Product Group                       10" & t & listboxDataMap(18).ToString

                listboxDataItems(19) = "Capacity                      C     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "Trans$/mi                     C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "Facility$/Size                C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "TransFx$                      C     10" & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "Transport Mode                      10" & t & listboxDataMap(23).ToString

                listboxDataItems(24) = "Capacity                      D     10" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "Trans$/mi                     D     10" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "Facility$/Size                D     10" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "TransFx$                      D     10" & t & listboxDataMap(27).ToString
                listboxDataItems(28) = "Vehicle Type                        10" & t & listboxDataMap(28).ToString

                listboxDataItems(29) = "Capacity                      E     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "Trans$/mi                     E     10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "Facility$/Size                E     10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "TransFx$                      E     10" & t & listboxDataMap(32).ToString
                listboxDataItems(33) = "Total Capacity                      10" & t & listboxDataMap(33).ToString

                listboxDataItems(34) = "Handling$/Count               A     10" & t & listboxDataMap(34).ToString
                listboxDataItems(35) = "Handling$/Count               B     10" & t & listboxDataMap(35).ToString
                listboxDataItems(36) = "Handling$/Count               C     10" & t & listboxDataMap(36).ToString
                listboxDataItems(37) = "Handling$/Count               D     10" & t & listboxDataMap(37).ToString
                listboxDataItems(38) = "Handling$/Count               E     10" & t & listboxDataMap(38).ToString

                ' DX-CX Link is 35 wide, one per slot at 39 + s, so slot A's link is row 39 and
                ' slot E's is row 43.
                listboxDataItems(39) = "DX-CX Link                    A     35" & t & listboxDataMap(39).ToString
                listboxDataItems(40) = "DX-CX Link                    B     35" & t & listboxDataMap(40).ToString
                listboxDataItems(41) = "DX-CX Link                    C     35" & t & listboxDataMap(41).ToString
                listboxDataItems(42) = "DX-CX Link                    D     35" & t & listboxDataMap(42).ToString
                listboxDataItems(43) = "DX-CX Link                    E     35" & t & listboxDataMap(43).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radCustomersLL.Checked And rad31.Checked Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Region                              20" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Latitude  (opt)                     10" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Longitude (opt)                     10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Quantity                      A     10" & t & listboxDataMap(8).ToString

                ' The 3.1 customer layout keeps the same measure runs, but only slot A is live:
                ' Quantity at 8, Shipments at 13, SqCbFT at 18 and Mode/SKU at 23. The B–E rows
                ' are N/A placeholders that hold their positions.
                listboxDataItems(9) = "N/A                           B     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "N/A                           C     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "N/A                           D     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "N/A                           E     10" & t & listboxDataMap(12).ToString

                listboxDataItems(13) = "Number of Shipments           A     10" & t & listboxDataMap(13).ToString
                listboxDataItems(14) = "N/A                           B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "N/A                           C     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "N/A                           D     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "N/A                           E     10" & t & listboxDataMap(17).ToString

                listboxDataItems(18) = "SqCbFT                        A     10" & t & listboxDataMap(18).ToString
                listboxDataItems(19) = "N/A                           B     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "N/A                           C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "N/A                           D     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "N/A                           E     10" & t & listboxDataMap(22).ToString

                ' Transport Mode/SKU is 20 wide, double the width of the other per-slot measures.
                listboxDataItems(23) = "Transport Mode/SKU            A     20" & t & listboxDataMap(23).ToString
                ' The width of 20 for Transport Mode/SKU also applies to the N/A rows 24 to 27 of
                ' its run.
                listboxDataItems(24) = "N/A                           B     20" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "N/A                           C     20" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "N/A                           D     20" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "N/A                           E     20" & t & listboxDataMap(27).ToString

                ' Per the labels, Locked takes 0 or 1 and Product Group takes a value from 1 to 5.
                listboxDataItems(28) = "Locked (0 or 1)                     10" & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "Product Group 1-5                   10" & t & listboxDataMap(29).ToString
                ' Rows 30 to 32 are Blank, so the 3.1 customer layout's last fields are Locked at
                ' 28 and Product Group at 29.
                listboxDataItems(30) = "Blank                                 " & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "Blank                                 " & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "Blank                                 " & t & listboxDataMap(32).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radCustomersLL.Checked And (rad90.Checked Or rad80.Checked) Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Country                             35" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Region                              20" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Latitude  (opt)                     10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Longitude (opt)                     10" & t & listboxDataMap(8).ToString

                ' The 90/80 customer layout groups rows by measure rather than by slot. Quantity
                ' is 9–13, Count 14–18, Size 19–23 and Transport Mode/SKU 24–28, each run covering
                ' slots A to E. Count for slot C is row 14 + 2 = 16.
                listboxDataItems(9) = "Quantity                      A     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Quantity                      B     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "Quantity                      C     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "Quantity                      D     10" & t & listboxDataMap(12).ToString
                listboxDataItems(13) = "Quantity                      E     10" & t & listboxDataMap(13).ToString

                listboxDataItems(14) = "Count - Shipments, Pallets    A     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "Count - Shipments, Pallets    B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "Count - Shipments, Pallets    C     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "Count - Shipments, Pallets    D     10" & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "Count - Shipments, Pallets    E     10" & t & listboxDataMap(18).ToString

                listboxDataItems(19) = "Size - SqCbFT, Cases, etc.    A     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "Size - SqCbFT, Cases, etc.    B     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "Size - SqCbFT, Cases, etc.    C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "Size - SqCbFT, Cases, etc.    D     10" & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "Size - SqCbFT, Cases, etc.    E     10" & t & listboxDataMap(23).ToString

                ' Slot s's Transport Mode/SKU is row 24 + s and keeps width 20, so slot D reads
                ' row 27.
                listboxDataItems(24) = "Transport Mode/SKU            A     20" & t & listboxDataMap(24).ToString
                listboxDataItems(25) = "Transport Mode/SKU            B     20" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "Transport Mode/SKU            C     20" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "Transport Mode/SKU            D     20" & t & listboxDataMap(27).ToString
                listboxDataItems(28) = "Transport Mode/SKU            E     20" & t & listboxDataMap(28).ToString

                ' Locked and Product Group sit one row later than in 3.1, at 29 and 30, and rows
                ' 31 to 33 are Blank.
                listboxDataItems(29) = "Locked (0 or 1)                     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "Product Group 1-5                   10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "Blank                                 " & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "Blank                                 " & t & listboxDataMap(32).ToString
                listboxDataItems(33) = "Blank                                 " & t & listboxDataMap(33).ToString

                ' The optional supplier or transit link for slot s is row 34 + s at width 35. Rows
                ' 39 to 43 after it are Blank.
                listboxDataItems(34) = "Supplier|Transit/Lnk (opt)    A     35" & t & listboxDataMap(34).ToString
                listboxDataItems(35) = "Supplier|Transit/Lnk (opt)    B     35" & t & listboxDataMap(35).ToString
                listboxDataItems(36) = "Supplier|Transit/Lnk (opt)    C     35" & t & listboxDataMap(36).ToString
                listboxDataItems(37) = "Supplier|Transit/Lnk (opt)    D     35" & t & listboxDataMap(37).ToString
                listboxDataItems(38) = "Supplier|Transit/Lnk (opt)    E     35" & t & listboxDataMap(38).ToString
                listboxDataItems(39) = "Blank                                 " & t & listboxDataMap(39).ToString
                listboxDataItems(40) = "Blank                                 " & t & listboxDataMap(40).ToString
                listboxDataItems(41) = "Blank                                 " & t & listboxDataMap(41).ToString
                listboxDataItems(42) = "Blank                                 " & t & listboxDataMap(42).ToString
                listboxDataItems(43) = "Blank                                 " & t & listboxDataMap(43).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radStops.Checked And rad31.Checked Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Region                              20" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Latitude  (opt)                     10" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Longitude (opt)                     10" & t & listboxDataMap(7).ToString
                ' Stops in 3.1 follow the customer pattern: runs of five from 8, 13 and 18, with
                ' only slot A live. Route-Stop A is row 13.
                listboxDataItems(8) = "Quantity                      A     10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "N/A                           B     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "N/A                           C     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "N/A                           D     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "N/A                           E     10" & t & listboxDataMap(12).ToString

                listboxDataItems(13) = "Route-Stop (opt)              A     10" & t & listboxDataMap(13).ToString
                listboxDataItems(14) = "N/A                           B     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "N/A                           C     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "N/A                           D     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "N/A                           E     10" & t & listboxDataMap(17).ToString

                listboxDataItems(18) = "SqCbFT, Cases, etc.           A     10" & t & listboxDataMap(18).ToString
                listboxDataItems(19) = "N/A                           B     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "N/A                           C     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "N/A                           D     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "N/A                           E     10" & t & listboxDataMap(22).ToString

                ' Stop type with comments takes 60 characters, the widest field in any layout, and
                ' the order number takes 30.
                listboxDataItems(23) = "Order//PO Number                    30" & t & listboxDataMap(23).ToString
                listboxDataItems(24) = "Stop Type (req) + comments          60" & t & listboxDataMap(24).ToString
                ' Rows 25 and 26 take a special vehicle or carrier and a commodity type, each 20
                ' wide.
                listboxDataItems(25) = "Special Vehicle or Carrier          20" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "Commodity Type                      20" & t & listboxDataMap(26).ToString
                ' Dates use dd-mm-yy and open/close times use hr:mn with AM/PM, per the labels.
                listboxDataItems(27) = "Early PUp/Dv Date (dd-mm-yy)        10" & t & listboxDataMap(27).ToString
                ' Locked and Product Group sit at 28 and 29, the same rows as in the 3.1 customer
                ' layout, so those two mappings line up between the two layouts.
                listboxDataItems(28) = "Locked (0 or 1)                     10" & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "Product Group 1-5                   10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "OpenTm (hr:mn AM/PM)                10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "CloseTm (hr:mn) AM/PM)              10" & t & listboxDataMap(31).ToString
                ' The pickup or delivery window spans two dates, early at 27 and late at 32. The
                ' open and close times sit between them at 30 and 31.
                listboxDataItems(32) = "Late PUp/Dv Date (dd-mm-yy)         10" & t & listboxDataMap(32).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radStops.Checked And (rad90.Checked Or rad80.Checked) Then

                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Country                             35" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Region                              20" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Latitude  (opt)                     10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Longitude (opt)                     10" & t & listboxDataMap(8).ToString

                listboxDataItems(9) = "Quantity                      A     10" & t & listboxDataMap(9).ToString
                ' Rows 9 to 23 follow the 90/80 customer grouping into quantity, count and size
                ' runs of five, so slot C's size is row 21.
                listboxDataItems(10) = "Quantity                      B     10" & t & listboxDataMap(10).ToString
                listboxDataItems(11) = "Quantity                      C     10" & t & listboxDataMap(11).ToString
                listboxDataItems(12) = "Quantity                      D     10" & t & listboxDataMap(12).ToString
                listboxDataItems(13) = "Quantity                      E     10" & t & listboxDataMap(13).ToString

                listboxDataItems(14) = "Count - Shipments, Pallets    A     10" & t & listboxDataMap(14).ToString
                listboxDataItems(15) = "Count - Shipments, Pallets    B     10" & t & listboxDataMap(15).ToString
                listboxDataItems(16) = "Count - Shipments, Pallets    C     10" & t & listboxDataMap(16).ToString
                listboxDataItems(17) = "Count - Shipments, Pallets    D     10" & t & listboxDataMap(17).ToString
                listboxDataItems(18) = "Count - Shipments, Pallets    E     10" & t & listboxDataMap(18).ToString

                listboxDataItems(19) = "Size - SqCbFT, Cases          A     10" & t & listboxDataMap(19).ToString
                listboxDataItems(20) = "Size - SqCbFT, Cases          B     10" & t & listboxDataMap(20).ToString
                listboxDataItems(21) = "Size - SqCbFT, Cases          C     10" & t & listboxDataMap(21).ToString
                listboxDataItems(22) = "Size - SqCbFT, Cases          D     10" & t & listboxDataMap(22).ToString
                listboxDataItems(23) = "Size - SqCbFT, Cases          E     10" & t & listboxDataMap(23).ToString

                ' The order fields start at 24, one row later than in 3.1, and run through Late
                ' PUp/Dv Date at 33.
                listboxDataItems(24) = "Order//PO Number                    30" & t & listboxDataMap(24).ToString
                ' Here the 60-wide stop type label drops '+ comments', and a separate 35-wide
                ' Comments field sits at row 42.
                listboxDataItems(25) = "Stop Type (required)                60" & t & listboxDataMap(25).ToString
                listboxDataItems(26) = "Special Vehicle or Carrier          20" & t & listboxDataMap(26).ToString
                listboxDataItems(27) = "Commodity Type                      20" & t & listboxDataMap(27).ToString
                listboxDataItems(28) = "Early PUp/Dv Date (dd-mm-yy)        10" & t & listboxDataMap(28).ToString
                listboxDataItems(29) = "Locked (0 or 1)                     10" & t & listboxDataMap(29).ToString
                listboxDataItems(30) = "Product Group 1-5                   10" & t & listboxDataMap(30).ToString
                listboxDataItems(31) = "OpenTm (hr:mn AM/PM)                10" & t & listboxDataMap(31).ToString
                listboxDataItems(32) = "CloseTm (hr:mn) AM/PM)              10" & t & listboxDataMap(32).ToString
                listboxDataItems(33) = "Late PUp/Dv Date (dd-mm-yy)         10" & t & listboxDataMap(33).ToString

                ' In 90/80, Route-Stop becomes a per-slot field at rows 34–38, where 3.1 has a
                ' single one at row 13.
                listboxDataItems(34) = "Route-Stop (opt)              A     10" & t & listboxDataMap(34).ToString
                listboxDataItems(35) = "Route-Stop (opt)              B     10" & t & listboxDataMap(35).ToString
                listboxDataItems(36) = "Route-Stop (opt)              C     10" & t & listboxDataMap(36).ToString
                listboxDataItems(37) = "Route-Stop (opt)              D     10" & t & listboxDataMap(37).ToString
                listboxDataItems(38) = "Route-Stop (opt)              E     10" & t & listboxDataMap(38).ToString
                listboxDataItems(39) = "Blank                                 " & t & listboxDataMap(39).ToString
                ' Transit Link at row 40 and Comments at row 42 are separated by blank rows 39, 41
                ' and 43.
                listboxDataItems(40) = "Transit Link                        35" & t & listboxDataMap(40).ToString
                listboxDataItems(41) = "Blank                                 " & t & listboxDataMap(41).ToString
                listboxDataItems(42) = "Comments                            35" & t & listboxDataMap(42).ToString
                listboxDataItems(43) = "Blank                                 " & t & listboxDataMap(43).ToString

                For counter = 1 To maxCounter
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radGeocodes.Checked And (rad90.Checked Or rad80.Checked) Then
                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                ' Per the labels, rows 3 and 5 each accept two kinds of value: a state or a
                ' three-digit country code, and a region or a country.
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State or CountryCode (3-digit)      20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "ZipCode                             10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Region or Country                   20" & t & listboxDataMap(5).ToString
                ' Population sits between Latitude and Longitude. Since row n shows
                ' listboxDataMap(n), reordering labels here changes which mapping each label
                ' displays.
                listboxDataItems(6) = "Latitude                            10" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Population                          10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Longitude                           10" & t & listboxDataMap(8).ToString
                ' Row 9 is labeled DataBase, and row 10 takes a two-digit country code alongside
                ' the three-digit one that row 3 may hold.
                listboxDataItems(9) = "DataBase                            10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "CountryCode (2-digit)               10" & t & listboxDataMap(10).ToString

                ' Geocodes, item master and facility master list a fixed ten rows rather than
                ' maxCounter, and only rows 1 to 10 are rewritten.
                For counter = 1 To 10
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radItemMaster.Checked And (rad90.Checked Or rad80.Checked) Then
                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                ' Row 2 takes either an item ID or a supplier link, per the label.
                listboxDataItems(2) = "Item ID or Supplier/Lnk             25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "Description                         20" & t & listboxDataMap(3).ToString
                listboxDataItems(4) = "Price                               10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Region                              20" & t & listboxDataMap(5).ToString
                ' Source Percentage for slot s is row 6 + s, so slot D is row 9.
                listboxDataItems(6) = "Source Percentage             A     10" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Source Percentage             B     10" & t & listboxDataMap(7).ToString
                listboxDataItems(8) = "Source Percentage             C     10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Source Percentage             D     10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Source Percentage             E     10" & t & listboxDataMap(10).ToString

                For counter = 1 To 10
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            ElseIf radFacilityMaster.Checked And (rad90.Checked Or rad80.Checked) Then
                ' Facility master is the only layout with an address and a date. Like geocodes, it
                ' lists latitude and longitude without the (opt) mark.
                listboxDataItems(1) = "Sitename                            35" & t & listboxDataMap(1).ToString
                listboxDataItems(2) = "City                                25" & t & listboxDataMap(2).ToString
                listboxDataItems(3) = "State                               20" & t & listboxDataMap(3).ToString
                ' Row 4 is labeled Zip rather than ZipCode, with the same width of 10.
                listboxDataItems(4) = "Zip                                 10" & t & listboxDataMap(4).ToString
                listboxDataItems(5) = "Address                             20" & t & listboxDataMap(5).ToString
                listboxDataItems(6) = "Latitude                            10" & t & listboxDataMap(6).ToString
                listboxDataItems(7) = "Longitude                           10" & t & listboxDataMap(7).ToString
                ' Rows 8 to 10 take capacity, price and a date, each 10 wide, and no row in this
                ' layout carries a slot letter.
                listboxDataItems(8) = "Capacity                            10" & t & listboxDataMap(8).ToString
                listboxDataItems(9) = "Price                               10" & t & listboxDataMap(9).ToString
                listboxDataItems(10) = "Date                                10" & t & listboxDataMap(10).ToString

                For counter = 1 To 10
                    lbFormat.Items.Add(listboxDataItems(counter))
                Next

            Else
                ' Every combination without a branch lands here. This includes route planning,
                ' freight rates, geocodes, item master and facility master under rad31, and the
                ' case where no data type button is checked.
                strTemp = "This feature is not available in Demo/Basic Version."
                ' The message is the only row listed. listboxDataItems keeps its earlier contents,
                ' and the next supported layout overwrites them row by row.
                lbFormat.Items.Add(strTemp)

            End If

            If strTemp = "" Then
            End If

        Catch ex As Exception
            ' The list keeps the rows added before the failure; nothing is restored.
            MessageBox.Show(ex.Message, "Unable to View File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try
    End Sub
#End Region

End Class
