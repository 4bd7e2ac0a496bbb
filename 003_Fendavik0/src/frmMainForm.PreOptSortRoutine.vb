' Loads the SiteLocation rows and counts them by category code and region. It then sets search
' margins, an iteration estimate and display cues from the form's radio buttons, check boxes and
' iteration text box, and returns the iteration count through the ByRef argument. Only when called
' with zero iterations does it rewrite the table, in two phases. The first phase ranks rows of
' selected categories by distance, swapping field values between rows of the first loaded table
' and raising the stored category value of rows it picks. The second copies those rows, in a fixed
' sequence of category groups, into a second freshly loaded table and saves it. Many loops stop at
' the last row position recorded for a category, so both phases rely on the row order of the
' loaded tables staying fixed while they run.
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    'Pre-optimization sort that reads the SiteLocation table, ranks the candidate sites by their distance to the other sites
    'and rewrites the site records grouped by site category.
    '
    Private Sub PreOpt_Sort_Routine(ByRef IntIterations As Integer)
        '
        'For every qualifying site, calculate which candidate sites are the closest to each qualifying site.
        '
        Dim MinMaxNextMinLaunch As Boolean
        ' One-based position of the row picked in a ranking round. Zero means no row was picked;
        ' the swap loop further down runs only while it is nonzero.
        Dim ClosestSiteID As Integer
        ' Reference-point mode used when no candidate lies near a tested row: 1 for the north-west
        ' corner of the box, 2 for its center. It stays 0 when neither radio button is checked,
        ' and then no reference distance is computed.
        Dim MinDistBetween As Integer
        ' Category code handled by the current step of either step table. Paired with LogsMethodX,
        ' which is 0 or 1, a step matches LogsMethodNum alone or both LogsMethodNum and
        ' LogsMethodNum + 1.
        Dim LogsMethodNum As Integer
        Dim LogsMethodX As Integer
        ' Best score of the current ranking round. It starts at zero in each round, so the first
        ' positive distance beats it and larger distances replace it.
        Dim CurrMinCandEa As Decimal
        Dim CurrMinCandCat As Integer
        ' Position of the last row read as category 32 or 33 in the counting loop; the NextMin
        ' scoring loop stops after it.
        Dim CurrRow As Integer
        ' Position of the last row read as category 16 or 17 (17 only when mDeselected is False).
        ' Several later scans stop after this row, so rows past it are never scored or ranked.
        Dim candSite As Integer
        ' Count of combinations derived from the candidate totals. It caps the automatic iteration
        ' count when it is above 1 and below the estimate.
        Dim FNPermutations As Double
        ' True only when the caller passed zero iterations; it alone decides whether the two
        ' rewrite phases run and save anything.
        Dim PurgeData As Boolean
        ' Weight applied to each distance in the ranking round: the summed quantities for rows
        ' read as 32 or higher, otherwise 1.
        Dim UseQuantity As Long
        ' Row-position counter reused by many loops. After the counting loop it holds the total
        ' row count, which sizes NextMinArray before later loops reset it.
        Dim x As Integer
        Dim x1 As Integer
        Dim x2 As Integer
        ' Position of the candidate nearest the facility being scored; it is the NextMinArray
        ' index that receives that facility's contribution.
        Dim CurLocationID As Integer
        Dim MinSortMethod As Integer
        ' Number of category 16/17 rows inside the box. In automatic mode it grows by the
        ' greenfield facility count and then acts as the candidate total in the combination and
        ' iteration formulas.
        Dim CandidateRegionNWBox As Integer
        Dim GreenfieldFacilities As Integer
        Dim LogsMethodLaunch As Integer
        Dim FromLocRows As Integer
        Dim FromLocation As Integer
        ' Number of rows read as category 33 in the counting loop. Zero and nonzero select
        ' different calls to ModelSelectedSitesOnly. The copy pass reuses it as a per-step match
        ' count.
        Dim SelectedCount As Integer
        Dim ToLocation As Integer
        Dim CurFromLoc As Integer
        Dim NumOrigins As Integer
        ' Origin count taken from NumOrigins, or zero when selected sites serve as candidate DCs.
        ' It is subtracted from both the site and candidate totals in the iteration formulas.
        Dim Distribution_Suppliers As Integer
        Dim MinSortCategory As Integer
        Dim Supplier_Sites As Integer
        ' Running count of rows tagged during the ranking rounds.
        Dim LocationsSelected As Integer
        Dim CurMinRow As Integer
        ' Shared flag with two uses. In a ranking round it turns 1 once any candidate is found
        ' near a tested row. In the swap loop it turns 1 once the first category-16 row has been
        ' exchanged.
        Dim CurrMinSiteYes As Integer
        ' Holds the CandidateSites result used as the fallback greenfield distance. Later it is
        ' reused as an integer scratch value in the swaps.
        Dim CurrLeg As Integer
        ' Number of ranking rounds, one row tagged per round at most. It is derived from
        ' mNumberSites.
        Dim MinSortSites As Integer
        Dim BoundBoxFound As Integer
        Dim BoundBoxNotFound As Integer
        ' Group1 to Group15 record, during copy step 0, the last position of each category group.
        ' SupplierID and FacilityID fill the fourth and sixth slots. Each later copy step stops
        ' scanning once it passes its group's marker.
        Dim Group1 As Integer
        Dim Group2 As Integer
        Dim Group3 As Integer
        Dim SupplierID As Integer
        Dim Group5 As Integer
        Dim FacilityID As Integer
        Dim Group7 As Integer
        Dim Group8 As Integer
        Dim Group9 As Integer
        Dim Group10 As Integer
        Dim Group11 As Integer
        Dim Group12 As Integer
        Dim Group13 As Integer
        Dim Group14 As Integer
        Dim Group15 As Integer
        ' Counts category 16/17 rows in the counting loop, then is overwritten with the
        ' NextMinArray upper bound.
        Dim NumberNextMinSites As Integer
        Dim FacilityRows As Integer
        Dim CurrMinCandLg As Decimal
        ' Per-scan minimum distance. It starts at the sentinel 9999999999999999 so the first real
        ' distance replaces it.
        Dim LowestDist As Decimal
        ' Gap between the second-nearest and nearest candidate found for a facility, accumulated
        ' in Center mode.
        Dim NextMinDist As Decimal
        ' Second-nearest candidate distance. It is kept at the sentinel until a candidate at or
        ' beyond the current nearest has been seen.
        Dim CloseMinDist As Decimal
        ' Confidence multiplier applied to the automatic iteration estimate; it is derived from
        ' mConfidenceLevel in the branches below.
        Dim MultipleConfidenceLevel As Decimal
        ' Square-root divisor that dampens growth of the estimate as the number of sites to locate
        ' rises.
        Dim CDivisor As Decimal
        Dim SiteRowID As Integer
        Dim CandRowID As Integer
        Dim BoundBoxTest As Integer
        Dim CurrMinCandID As Integer
        Dim CurrMinCandZipLocID As Integer
        ' CurrMinCand* and the SiteName/AddSiteName holders keep every field of the row picked in
        ' a swap pass. They are exchanged field by field with the first category-16 row and then
        ' written back.
        Dim CurrMinCandNm As String
        Dim CurrMinCandCty As String
        Dim CurrMinCandSt As String
        Dim CurrMinCandZip As String
        Dim CurrMinCandRgn As String
        Dim CurrMinCandLat As String
        Dim CurrMinCandLng As String
        Dim CurrMinCandAddr As String
        Dim CurrMinCandNote As String
        Dim CurrMinCandNmNew As String
        Dim CurrMinCandQty As String
        Dim CurrMinCandTrans As String
        Dim CurrMinCandProd As String
        Dim CurrMinCandNmNm As String
        Dim CurrMinCandQty2 As String
        Dim CurrMinCandTrans2 As String
        Dim CurrMinCandProd2 As String
        Dim CurrMinCandNmNm2 As String
        Dim CurrMinCandQty3 As String
        Dim CurrMinCandTrans3 As String
        Dim CurrMinCandProd3 As String
        Dim CurrMinCandNmNm3 As String
        Dim CurrMinCandQty4 As String
        Dim CurrMinCandTrans4 As String
        Dim CurrMinCandProd4 As String
        Dim CurrMinCandNmNm4 As String
        Dim CurrMinCandQty5 As String
        Dim CurrMinCandTrans5 As String
        Dim CurrMinCandProd5 As String
        Dim CurrMinCandNmNm5 As String
        Dim SiteName1 As String
        Dim SiteName2 As String
        Dim SiteName3 As String
        Dim SiteName4 As String
        Dim SiteName5 As String
        Dim AddSiteName1 As String
        Dim AddSiteName2 As String
        Dim AddSiteName3 As String
        Dim AddSiteName4 As String
        Dim AddSiteName5 As String
        Dim CurrMinCandCountry As String
        Dim CurrMinCandNmx As String
        ' Scratch string for the field-by-field exchanges in the swap loop.
        Dim CurrMinCandNmNewx As String
        Dim CandidateName As String
        Dim FNMX As Double
        Dim fnx As Double
        Dim Index As Double
        ' Accumulated NextMin score per row position, indexed by the nearest candidate's position.
        ' It is read in ranking rounds 5 and later to pick the category-16 row with the largest
        ' total.
        Dim NextMinArray() As Double
        ' Margin in degrees added around the working box in every box test. It is assigned only
        ' after the counting loop, so inside that loop it still holds Decimal's default of zero.
        Dim NewMinLaunchCandLatlng As Decimal
        ' First loaded copy of the table: the ranking rounds and swaps edit its rows, and the copy
        ' pass reads from it in category order.
        Dim accessData As New Database1DataSetTableAdapters.SiteLocationTableAdapter() 'declare instance of site user db
        Dim userDataModel As New Database1DataSet.SiteLocationDataTable 'declare instance of a site model user db data table
        '----------------------------------------------------------------------------------------------------------------

        accessData.Fill(userDataModel)

        ' Set per facility in the NextMin scoring when its names or region qualify; it gates the
        ' boundary test and the distance scan.
        Dim testFlag As Boolean = False
        ' Starts at 1 and is replaced by tDistribution only in automatic iteration mode.
        Dim StudentTDistribution As Decimal = 1
        ' Box limits are held as text and converted with CDec wherever they are compared. They are
        ' passed to CandidateSites before any comparison uses them.
        Dim WkLatMax As String = "000000"
        Dim WkLatMin As String = "000000"
        Dim WkLongMax As String = "0000000"
        Dim WkLongMin As String = "0000000"
        ' Distance scale: one degree counts 60 * MileageFactor * 1.15 units, which is 84.87 at 1.23.
        ' The margin and every distance below use the same factor, so changing it rescales both
        ' together.
        Dim MileageFactor As Decimal = 1.23D
        ' IsVendor and IsFactoryPort turn True when any row reads as category 5 or 3. They choose
        ' which variant of each step table applies.
        Dim IsVendor As Boolean = False
        Dim IsFactoryPort As Boolean = False
        ' Region matching strings for the NextMin facility filter; only that filter's else branch
        ' fills them.
        Dim GetSelectRegion As String = ""
        Dim GetSelectSubRegion As String = ""
        Dim GetUseSelectedRegion As String = ""

        ' The test uses the value the caller passed in. The iteration count written back later
        ' does not change whether the rewrite phases run.
        If IntIterations = 0 Then PurgeData = True Else PurgeData = False

        ' Cleared so the list shows only this run's diagnostic lines, which are added when
        ' DiagnosticsOn is set and mcheckSiteName is "sort".
        Me.lstbxMasterData.Items.Clear()

        'Determine the maximum number of candidate facilities to locate
        If Me.mNumberSites > 1000 And Me.mNumberSites < 1999 Then
            ' Values from 1001 to 1998 carry the site count in their last three digits: 1005 gives
            ' 5 rounds.
            MinSortSites = Me.mNumberSites - 1000
        ElseIf Me.mNumberSites = 1999 Then
            ' 1999 is the one value in the 1000s that maps to a fixed 10 rounds.
            MinSortSites = 10
        Else
            ' Values up to 1000, and 2000 or more, are used as they are.
            MinSortSites = Me.mNumberSites
        End If

        ' Both are fixed here. With MinSortMethod 1 the swap loop keeps the largest distance, and
        ' with category 16 the ranking-round gate below depends only on the step and the check
        ' boxes.
        MinSortMethod = 1
        MinSortCategory = 16
        ' The result, truncated to Integer by CInt, serves as the greenfield distance when no
        ' distance radio button is checked.
        CurrLeg = CInt(CandidateSites(WkLatMax, WkLatMin, WkLongMax, WkLongMin, MileageFactor))
        intMaxSites = maxsites

        ' The checked button's caption becomes the minimum greenfield distance, so CInt needs each
        ' caption to be numeric text.
        If Me.radGMD_2.Checked Then
            Me.minGreenfieldDistance = CInt(Me.radGMD_2.Text)
        ElseIf Me.radGMD_5.Checked Then
            Me.minGreenfieldDistance = CInt(Me.radGMD_5.Text)
        ElseIf Me.radGMD_10.Checked Then
            Me.minGreenfieldDistance = CInt(Me.radGMD_10.Text)
        ElseIf Me.radGMD_25.Checked Then
            Me.minGreenfieldDistance = CInt(Me.radGMD_25.Text)
        ElseIf Me.radGMD_50.Checked Then
            Me.minGreenfieldDistance = CInt(Me.radGMD_50.Text)
        ElseIf Me.radGMD_100.Checked Then
            Me.minGreenfieldDistance = CInt(Me.radGMD_100.Text)
        ElseIf Me.radGMD_250.Checked Then
            Me.minGreenfieldDistance = CInt(Me.radGMD_250.Text)
        ElseIf Me.radGMD_500.Checked Then
            Me.minGreenfieldDistance = CInt(Me.radGMD_500.Text)
        Else
            ' No button checked: fall back to the CandidateSites result.
            Me.minGreenfieldDistance = CurrLeg
        End If
        ' Shows the distance in force so the user sees the value the margins below are based on.
        Me.lblGMD.Text = CStr(Me.minGreenfieldDistance)

        ' Counters are reset on every call because the class-level region counters would otherwise
        ' add up across runs.
        ToLocation = 0
        FromLocation = 0
        NumOrigins = 0
        Supplier_Sites = 0
        Distribution_Suppliers = 0
        LocationsSelected = 0
        NumberNextMinSites = 0
        FacilityRows = 0
        FacilityID = 0
        SupplierID = 0
        SelectedCount = 0
        CandidateRegionNWBox = 0
        GreenfieldFacilities = 0
        BoundBoxNotFound = 0
        BoundBoxFound = 0
        intRegionSuppliers = 0
        intRegionDCs = 0
        IntRegionPorts = 0
        x = 0
        ' Single counting pass: it tallies categories, regions and box membership, and records the
        ' last position of several categories for the loops that follow.
        For Each currentSite As Database1DataSet.SiteLocationRow In userDataModel.Rows
            ' x is the one-based position of the current row; every stored position below is this
            ' value.
            x += 1

            ' Every category test in the method uses the code returned by ReadSiteCategory, not
            ' the raw stored value.
            SiteRowID = ReadSiteCategory(currentSite.SiteCategories, "SiteCategories")

            ' Origins are category-17 rows counted only when mDeselected is False.
            If SiteRowID = 17 And Me.mDeselected = False Then NumOrigins += 1

            ' And binds tighter than Or in Visual Basic, so category 16 always qualifies and
            ' category 17 only when mDeselected is False; the same reading holds for the other
            ' mixed tests below.
            If SiteRowID = 16 Or SiteRowID = 17 And Me.mDeselected = False Then
                NumberNextMinSites += 1
                ' Overwritten on each qualifying row, so it ends as the last such position.
                candSite = x
                ' A region counts as set unless it is blank, "0", "*" or "all" in any letter case.
                If currentSite._Region <> "" And currentSite._Region <> "0" And currentSite._Region <> "*" _
                                               And currentSite._Region.ToLower <> "all" Then intRegionDCs += 1
            End If

            ' Rows read as 2 (or 3 when not deselected) are tallied as inside or outside the
            ' unexpanded box. CDec throws on non-numeric text, so these rows need numeric
            ' coordinates.
            If SiteRowID = 2 Or SiteRowID = 3 And Me.mDeselected = False Then
                ' Outside when either coordinate falls beyond its limit on either side; a
                ' coordinate exactly on a limit counts as inside.
                If CDec(currentSite.Latitude) > CDec(WkLatMax) Or
                   CDec(currentSite.Longitude) < CDec(WkLongMin) Or
                   CDec(currentSite.Latitude) < CDec(WkLatMin) Or
                   CDec(currentSite.Longitude) > CDec(WkLongMax) Then
                    BoundBoxNotFound += 1
                Else
                    BoundBoxFound += 1
                End If
                ' Region-tagged rows of these categories feed the Supplier/DC link check after the
                ' loop.
                If currentSite._Region <> "" And currentSite._Region <> "0" And currentSite._Region <> "*" _
                                               And currentSite._Region.ToLower <> "all" Then intRegionSuppliers += 1
            End If

            ' Categories 4 through 15 with a set region count toward IntRegionPorts.
            If SiteRowID >= 4 And SiteRowID <= 15 And Me.mDeselected = False Then
                If currentSite._Region <> "" And currentSite._Region <> "0" And currentSite._Region <> "*" _
                                               And currentSite._Region.ToLower <> "all" Then IntRegionPorts += 1
            End If

            ' Category 33 rows decide below which ModelSelectedSitesOnly path is taken.
            If SiteRowID = 33 Then SelectedCount += 1
            ' Box and greenfield counts need numeric, non-blank coordinates. Because And evaluates
            ' every operand, the whole test is computed even when IsNumeric fails.
            If IsNumeric(currentSite.Latitude) And IsNumeric(currentSite.Longitude) And
               Not String.IsNullOrWhiteSpace(currentSite.Latitude) And Not String.IsNullOrWhiteSpace(currentSite.Longitude) Then
                ' Counts qualifying rows inside the box widened by the margin, which is still zero
                ' at this point, so the count uses the plain box.
                If (SiteRowID = 16 Or SiteRowID = 17 And Me.mDeselected = False) And
                    (CDec(currentSite.Latitude.Trim) <= CDec(WkLatMax) + NewMinLaunchCandLatlng And CDec(currentSite.Latitude.Trim) >= CDec(WkLatMin) - NewMinLaunchCandLatlng And
                    (CDec(currentSite.Longitude.Trim) <= CDec(WkLongMax) + NewMinLaunchCandLatlng And CDec(currentSite.Longitude.Trim) >= CDec(WkLongMin) - NewMinLaunchCandLatlng)) Then
                    CandidateRegionNWBox += 1
                End If

                ' Greenfield facilities are rows read as 32 or 33 with valid coordinates while
                ' Greenfield is on.
                If (SiteRowID = 32 Or SiteRowID = 33) And Me.Greenfield Then
                    GreenfieldFacilities += 1
                End If
            End If

            ' CurrRow ends as the last 32/33 position, the stopping point for NextMin scoring.
            If SiteRowID = 32 Or SiteRowID = 33 Then
                FacilityRows += 1
                CurrRow = x
            End If

            ' FacilityID ends as the last category-32 position, the stopping point for category-32
            ' ranking.
            If SiteRowID = 32 Then
                FacilityID = x
            End If

            ' SupplierID ends as the last category-16 position; category-16 ranking and the swap
            ' loop stop after it.
            If SiteRowID = 16 Then
                Supplier_Sites += 1
                SupplierID = x
            End If

            ' One matching row anywhere in the table is enough to switch the step tables to their
            ' vendor variant.
            If SiteRowID = 5 Then
                IsVendor = True
            End If

            If SiteRowID = 3 Then
                IsFactoryPort = True
            End If
        Next

        ' Highlights in red the reference-point option that matches where most category 2/3 rows
        ' sit: Center when more lie inside the box than outside, NW corner otherwise, ties
        ' included.
        If BoundBoxFound > BoundBoxNotFound Then
            Me.radCenter.ForeColor = Color.Red
            Me.radNWCorner.ForeColor = Color.DimGray
        Else
            Me.radNWCorner.ForeColor = Color.Red
            Me.radCenter.ForeColor = Color.DimGray
        End If

        ' MinDistBetween keeps its previous value when neither option is checked; on a fresh call
        ' that is zero.
        If Me.radNWCorner.Checked = True Then
            MinDistBetween = 1
        ElseIf Me.radCenter.Checked = True Then
            MinDistBetween = 2
        End If

        ' With neither radio checked MinMaxNextMinLaunch stays False, so MinMax behaviour applies.
        If Me.radNextMin.Checked = True Then
            MinMaxNextMinLaunch = True
        ElseIf Me.radMinMax.Checked = True Then
            MinMaxNextMinLaunch = False
        End If

        ' Links matter only when region-tagged suppliers exist together with region-tagged DCs or
        ' ports; otherwise the link indicators are cleared.
        If intRegionSuppliers > 0 And (intRegionDCs > 0 Or IntRegionPorts > 0) Then
            If boolSupplierRegionLinks Then
                ' The alert and hidden panels apply only when links are switched on; with links
                ' off and tagged regions present nothing is changed here.
                btnSupplierRegionLink.BackColor = Background_Color_Lime_or_Cyan
                Me.lblSourcing.Visible = True
                Me.lblSourcing.Text = "Supply/DC"
                Me.tsCurrentSolutionText("Alert", "                                                  Alert:  Supplier/DC Region Links are ON.  If Links are NOT used to match Suppliers/Ports/DCs, go to Parameters/Network/Network Optimization Options to turn OFF.")
                ' Display option 6 controls whether the alert beeps.
                If Me.cbxDisplayOptions.GetItemChecked(6) Then My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Beep)
                Me.grpSolution.Visible = False
                Me.lbxProjects.Visible = False
                Me.grpDistModel.Visible = False
            End If
        Else
            ' No region-tagged combination exists, so the link button and sourcing label are
            ' reset.
            btnSupplierRegionLink.BackColor = Color.WhiteSmoke
            Me.lblSourcing.Text = ""
        End If

        ' NW corner with MinMax uses a 999999-degree margin, which in practice lifts the box
        ' limits from every box test.
        If Me.radNWCorner.Checked = True And MinMaxNextMinLaunch = False Then
            ' Any real latitude or longitude falls inside a box widened by this much.
            NewMinLaunchCandLatlng = 999999
        ElseIf Me.mSrvMiles <> 9999999 Then
            ' The smaller of the greenfield distance and mSrvMiles is turned into degrees with the
            ' same 84.87 factor: a greenfield distance of 100 and mSrvMiles of 50 give 50 / 84.87
            ' ≈ 0.589 degrees.
            NewMinLaunchCandLatlng = CDec(Math.Min(Me.minGreenfieldDistance, Me.mSrvMiles) / (60 * MileageFactor * 1.15))
        Else
            ' mSrvMiles equal to 9999999 means no service distance applies, so only the greenfield
            ' distance sets the margin: 250 gives about 2.946 degrees.
            NewMinLaunchCandLatlng = CDec(Me.minGreenfieldDistance / (60 * MileageFactor * 1.15))
        End If

        ' MinMax needs no per-row scores, so the array shrinks to two slots. NextMin sizes it by
        ' the total row count held in x from the counting loop.
        If MinMaxNextMinLaunch = False Then NumberNextMinSites = 1 Else NumberNextMinSites = x
        ' ReDim gives indexes 0 through NumberNextMinSites. Under NextMin every row position used
        ' as an index below is at most candSite, which fits.
        ReDim NextMinArray(NumberNextMinSites)

        ' With no category-33 rows the flag is cleared and ModelSelectedSitesOnly is called twice;
        ' with some it is set and called once.
        If SelectedCount = 0 Then
            Me.mModelOnlySelectedSites = False
            ModelSelectedSitesOnly()
            ModelSelectedSitesOnly()
        ElseIf SelectedCount > 0 Then
            Me.mModelOnlySelectedSites = True
            ModelSelectedSitesOnly()
        End If

        ' Automatic mode applies when the text is exactly "auto" or "Auto", or when the caller
        ' passed 9999; other casings fall through to the numeric test.
        If Me.txtOptIterations.Text = "auto" Or Me.txtOptIterations.Text = "Auto" Or IntIterations = 9999 Then

            ' Multiplier examples: 101 gives 1.5 + 7 × 0.5 = 5.0; 95 gives 1.25 + 0.5 = 1.75; 92
            ' gives 1.5 + 0.1 = 1.6; 85 gives 1.25 + 0.125 = 1.375.
            If Me.mConfidenceLevel > 100 Then
                MultipleConfidenceLevel = CDec(1.5 + ((Me.mConfidenceLevel - 94) * 0.5))
            ElseIf Me.mConfidenceLevel >= 95 Then
                MultipleConfidenceLevel = CDec(1.25 + ((Me.mConfidenceLevel - 94) * 0.5))
            ElseIf Me.mConfidenceLevel >= 90 And Me.mConfidenceLevel < 95 Then
                MultipleConfidenceLevel = CDec(1.5 + ((Me.mConfidenceLevel - 90) * 0.05))
            Else
                MultipleConfidenceLevel = CDec(1.25 + ((Me.mConfidenceLevel - 80) * 0.025))
            End If

            ' Replaces the default of 1 with the value from tDistribution, which scales the
            ' estimate directly.
            StudentTDistribution = tDistribution()

            ' Greenfield facilities join the candidate total used by every formula below.
            CandidateRegionNWBox = CandidateRegionNWBox + GreenfieldFacilities

            ' When selected sites act as candidate DCs, origins are not subtracted from the
            ' totals.
            If Me.UseSelectedSitesAsCandidateDCs = True Then
                Distribution_Suppliers = 0
            Else
                Distribution_Suppliers = NumOrigins
            End If

            ' With sites to locate M ≥ origins D > 0 and candidates N, the result is C(N − D, M −
            ' D). N = 10, D = 2 and M = 5 give fnx = 3! = 6 and FNMX = 6 × 7 × 8 = 336, so 56.
            If MinSortSites >= Distribution_Suppliers And Distribution_Suppliers > 0 And MinSortSites > 0 Then
                'Permutations
                ' n! / (r!(n - r)!)
                fnx = 1
                FNMX = 1
                For Index = 1 To (MinSortSites - Distribution_Suppliers)
                    fnx *= Index
                Next
                ' The upper factors run from N − M + 1 to N − D, which are the last M − D terms of
                ' (N − D)!.
                For Index = CandidateRegionNWBox - Distribution_Suppliers - (MinSortSites - Distribution_Suppliers) + 1 To (CandidateRegionNWBox - Distribution_Suppliers)
                    FNMX *= Index
                Next
                ' fnx starts at 1 and multiplies positive indexes, so it is at least 1 and the
                ' division runs. When M = D both loops are empty and the result is 1, which the
                ' cap below ignores.
                If fnx > 0 Then FNPermutations = FNMX / fnx
            ElseIf MinSortSites < Distribution_Suppliers And Distribution_Suppliers > 0 And MinSortSites > 0 Then
                fnx = 1
                FNMX = 1
                For Index = 1 To MinSortSites
                    fnx *= Index
                Next
                For Index = Distribution_Suppliers - MinSortSites + 1 To Distribution_Suppliers
                    FNMX *= Index
                Next
                If fnx > 0 Then FNPermutations = FNMX / fnx
            Else
                fnx = 1
                FNMX = 1
                For Index = 1 To MinSortSites
                    fnx *= Index
                Next
                For Index = CandidateRegionNWBox - MinSortSites + 1 To CandidateRegionNWBox
                    FNMX *= Index
                Next
                If fnx > 0 Then FNPermutations = FNMX / fnx
            End If

            ' A single site to locate with no origins: the estimate is the candidate count,
            ' floored at 99. 150 candidates give 150; 40 give 99.
            If MinSortSites = 1 And MinSortSites > Distribution_Suppliers Then
                If (CandidateRegionNWBox - Distribution_Suppliers) * Math.Sqrt(MinSortSites - Distribution_Suppliers) > 99 Then
                    optIterations = CInt((CandidateRegionNWBox - Distribution_Suppliers) * Math.Sqrt(MinSortSites - Distribution_Suppliers))
                Else
                    optIterations = 99
                End If
            ElseIf MinSortSites >= 1 And MinSortSites > Distribution_Suppliers Then
                ' The divisor is √(M − D − 1) only when that is positive and origins exist,
                ' otherwise 1. M = 7 and D = 2 give √4 = 2.
                If MinSortSites - Distribution_Suppliers - 1 > 0 And Distribution_Suppliers > 0 Then
                    CDivisor = CDec(Math.Sqrt((MinSortSites - Distribution_Suppliers - 1)))
                Else
                    CDivisor = 1
                End If

                ' (N − D) × (M − D) / divisor × multiplier × t. N = 50, D = 2, M = 7, multiplier
                ' 1.75 and t = 1 give 48 × 2.5 × 1.75 = 210, which is above 99 and kept.
                If CInt(((CandidateRegionNWBox - Distribution_Suppliers) * ((MinSortSites - Distribution_Suppliers) / CDivisor)) * MultipleConfidenceLevel * StudentTDistribution) > 99 Then
                    optIterations = CInt(((CandidateRegionNWBox - Distribution_Suppliers) * ((MinSortSites - Distribution_Suppliers) / CDivisor)) * MultipleConfidenceLevel * StudentTDistribution)
                    ' Capped at 999 times the multiplier: with 1.75 the cap is CInt(1748.25) =
                    ' 1748.
                    If CDec(optIterations) > 999 * MultipleConfidenceLevel Then optIterations = CInt(999 * MultipleConfidenceLevel)
                Else
                    optIterations = 99
                End If
            Else
                ' No more sites to locate than origins, or none at all: the floor of 99 is used.
                optIterations = 99
            End If

            ' The result goes back to the caller through the ByRef argument and is held to 9999 at
            ' most.
            If optIterations < 9999 Then
                IntIterations = optIterations
            Else
                optIterations = 9999
                IntIterations = 9999
            End If
            ' A smaller combination count replaces the estimate: an estimate of 210 with 56
            ' combinations gives 56. Counts of 1 or less are ignored.
            If FNPermutations > 1 And FNPermutations < IntIterations Then
                IntIterations = CInt(FNPermutations)
                optIterations = IntIterations
            End If
        ElseIf IsNumeric(Me.txtOptIterations.Text) Then
            ' A numeric entry is used directly, capped at 9999. Text that is neither "auto" nor
            ' numeric leaves the iteration count as passed in.
            optIterations = CInt(Me.txtOptIterations.Text)
            If optIterations < 9999 Then
                IntIterations = optIterations
            Else
                optIterations = 9999
                IntIterations = 9999
            End If
            ' In manual mode levels above 100 get a flat 4.5; the other bands use the same
            ' formulas as automatic mode.
            If Me.mConfidenceLevel > 100 Then
                MultipleConfidenceLevel = 4.5D
            ElseIf Me.mConfidenceLevel >= 95 Then
                MultipleConfidenceLevel = CDec(1.25 + ((Me.mConfidenceLevel - 94) * 0.5))
            ElseIf Me.mConfidenceLevel >= 90 And Me.mConfidenceLevel < 95 Then
                MultipleConfidenceLevel = CDec(1.5 + ((Me.mConfidenceLevel - 90) * 0.05))
            Else
                MultipleConfidenceLevel = CDec(1.25 + ((Me.mConfidenceLevel - 80) * 0.025))
            End If

        End If

        ' Both rewrite phases run only on a zero-iteration call. Otherwise the method only
        ' refreshes counts, settings and the iteration count, then releases the adapter.
        If PurgeData = True Then
            ' A second, separately loaded copy of the table receives the rows in category order
            ' and is the one saved.
            Dim accessDataA As New Database1DataSetTableAdapters.SiteLocationTableAdapter() 'declare instance of site user db
            Dim userDataModelA As New Database1DataSet.SiteLocationDataTable 'declare instance of a site model user db data table

            ' Filled before any change is made, so it starts as the stored table while the ranking
            ' edits only the first copy.
            accessDataA.Fill(userDataModelA)

            ' NextMin scoring runs only with NextMin selected and more than one site to locate. It
            ' gives each candidate a score from the facilities that have it as their nearest
            ' candidate.
            If MinMaxNextMinLaunch = True And MinSortSites > 1 Then
                x1 = 0
                x2 = 0
                ' Facility rows are scanned only up to CurrRow, the last 32/33 position.
                For Each FindSite As Database1DataSet.SiteLocationRow In userDataModel.Rows
                    x2 += 1
                    If x2 > CurrRow Then Exit For
                    CandRowID = ReadSiteCategory(FindSite.SiteCategories, "SiteCategories")
                    ' A facility qualifies as any row read as 32 or higher when
                    ' ModelOnlySelectedSites is False, or only rows read as 33 when it is True.
                    If (CandRowID >= 32 And ModelOnlySelectedSites = False) Or (CandRowID = 33 And ModelOnlySelectedSites = True) Then
                        testFlag = False

                        ' With And binding tighter than Or, the facility passes either when
                        ' NewSiteName1 is blank and its region or the display region is open, or
                        ' when any NewSiteName slot is "0" and the next slot is blank.
                        ' NewSiteName5 = "0" also passes.
                        If (FindSite._Region.Trim = "" Or FindSite._Region.Trim = "0" Or
                            (Me.mCurrentDisplayRegion = "" Or Me.mCurrentDisplayRegion = "*")) And
                        FindSite.NewSiteName1.Trim = "" Or (FindSite.NewSiteName1.Trim = "0" And FindSite.NewSiteName2.Trim = "") Or
                                                          (FindSite.NewSiteName2.Trim = "0" And FindSite.NewSiteName3.Trim = "") Or
                                                          (FindSite.NewSiteName3.Trim = "0" And FindSite.NewSiteName4.Trim = "") Or
                                                          (FindSite.NewSiteName4.Trim = "0" And FindSite.NewSiteName5.Trim = "") Or
                                                          (FindSite.NewSiteName5.Trim = "0") Then
                            testFlag = True
                        Else
                            ' Region with trailing stars removed, display region with trailing
                            ' stars removed, and display region with leading stars removed; these
                            ' feed the prefix and contains tests below.
                            GetSelectRegion = FindSite._Region.Trim.TrimEnd("*"c)
                            GetSelectSubRegion = Me.mCurrentDisplayRegion.Trim.TrimEnd("*"c)
                            GetUseSelectedRegion = Me.mCurrentDisplayRegion.Trim.TrimStart("*"c)
                            ' Examples: display "*East" matches region "NorthEast" by containment.
                            ' Display "West*" matches when a NewSiteName slot such as "West2"
                            ' starts with "West". Region "North*" matches display "NorthEast"
                            ' through the final clause. Open regions (blank, "*", "all") match
                            ' outright.
                            If (GetSelectSubRegion.Contains("*") And GetSelectRegion.StartsWith(GetSelectSubRegion)) Or FindSite._Region.Trim = Me.mCurrentDisplayRegion.Trim Or (Me.mCurrentDisplayRegion.Trim.StartsWith("*") And FindSite._Region.Trim.Contains(GetUseSelectedRegion)) Or
                                Me.mCurrentDisplayRegion.Trim = "*" Or
                                Me.mCurrentDisplayRegion.Trim = "" Or FindSite._Region.Trim = "" Or FindSite._Region.Trim = "*" Or
                                FindSite._Region.Trim.ToLower = "all" Or
                                ((FindSite.NewSiteName1.Trim <> "" And FindSite.NewSiteName1.Trim.TrimEnd("*"c).StartsWith(GetSelectSubRegion)) Or
                                (FindSite.NewSiteName2.Trim <> "" And FindSite.NewSiteName2.Trim.TrimEnd("*"c).StartsWith(GetSelectSubRegion)) Or
                                  (FindSite.NewSiteName3.Trim <> "" And FindSite.NewSiteName3.Trim.TrimEnd("*"c).StartsWith(GetSelectSubRegion)) Or
                                  (FindSite.NewSiteName4.Trim <> "" And FindSite.NewSiteName4.Trim.TrimEnd("*"c).StartsWith(GetSelectSubRegion)) Or
                                  (FindSite.NewSiteName5.Trim <> "" And FindSite.NewSiteName5.Trim.TrimEnd("*"c).StartsWith(GetSelectSubRegion)) Or
                                  Me.mCurrentDisplayRegion.Trim = "All" Or FindSite._Region.Trim = "*" Or
                                  FindSite._Region.Trim.ToLower = "all") Or
                                (Me.mCurrentDisplayRegion.Trim.StartsWith(GetSelectRegion) And FindSite._Region.Contains("*")) Then
                                testFlag = True
                            End If
                        End If

                        ' BoundBoxTest is reset per facility so a result from a previous facility
                        ' cannot carry over.
                        If testFlag = True Then
                            BoundBoxTest = 0
                            ' testBoundaryArea is called only when the boundary option is on; a
                            ' result of 1 admits the facility.
                            If Me.mradBoundaryOn = True Then
                                BoundBoxTest = testBoundaryArea(1, FindSite.Latitude, FindSite.Longitude, Me.mBoundaryLat, Me.mBoundaryLong, Me.mBoundaryRadius)
                            End If

                            ' Passes when no boundary is chosen, when neither boundary flag is
                            ' set, or when the boundary is on and the facility fell inside.
                            If Me.mradBoundaryNone = True Or (Me.mradBoundaryNone = False And Me.mradBoundaryOn = False) Or
                                (Me.mradBoundaryOn = True And BoundBoxTest = 1) Then
                                'If the site is a facility and that site is in the user selection region then resort the sites based upon closest next min to other sites.
                                x1 += 1
                                ' Each facility starts with no nearest or second-nearest candidate
                                ' and a zero gap.
                                CurrMinCandLg = 0
                                NextMinDist = 0
                                LowestDist = 9999999999999999D
                                CloseMinDist = 9999999999999999D
                                x = 0
                                ClosestSiteID = 0
                                CurLocationID = 0
                                ' Candidates are rows up to candSite read as 16 (or 17 when not
                                ' deselected) inside the box widened by the margin.
                                For Each TestedSite As Database1DataSet.SiteLocationRow In userDataModel.Rows
                                    ClosestSiteID += 1
                                    If ClosestSiteID > candSite Then Exit For
                                    SiteRowID = ReadSiteCategory(TestedSite.SiteCategories, "SiteCategories")
                                    ' AndAlso skips the CDec conversions for rows of other
                                    ' categories, so their coordinates are not parsed here.
                                    If (SiteRowID = 16 Or SiteRowID = 17 And Me.mDeselected = False) AndAlso
                                        (CDec(TestedSite.Latitude.Trim) <= CDec(WkLatMax) + NewMinLaunchCandLatlng And CDec(TestedSite.Latitude.Trim) >= CDec(WkLatMin) - NewMinLaunchCandLatlng And
                                        (CDec(TestedSite.Longitude.Trim) <= CDec(WkLongMax) + NewMinLaunchCandLatlng And CDec(TestedSite.Longitude.Trim) >= CDec(WkLongMin) - NewMinLaunchCandLatlng)) Then
                                        x += 1
                                        ' This scoring uses the Distance function from facility to
                                        ' candidate, not the inline degree formula used in the
                                        ' ranking rounds.
                                        CurrMinCandLg = CDec(Distance(0, 0, TestedSite.Latitude, TestedSite.Longitude, FindSite.Latitude, FindSite.Longitude))
                                        ' Trace for distances 5, 9, 7, 3: 5 becomes the nearest; 9
                                        ' sets the second and a gap of 4; 7 replaces the second,
                                        ' gap 2; 3 becomes the nearest, moving 5 to second, gap 2.
                                        If CurrMinCandLg < LowestDist Then
                                            If CloseMinDist <> 9999999999999999D Then
                                                If LowestDist <> 9999999999999999D Then
                                                    CloseMinDist = LowestDist
                                                End If
                                                NextMinDist = CloseMinDist - CurrMinCandLg
                                            End If
                                            CurrMinCandNm = TestedSite.SiteName
                                            LowestDist = CurrMinCandLg
                                            CurLocationID = ClosestSiteID
                                        ElseIf CurrMinCandLg < CloseMinDist Then
                                            ' A candidate between the nearest and the current
                                            ' second becomes the new second.
                                            CloseMinDist = CurrMinCandLg
                                            NextMinDist = CloseMinDist - LowestDist
                                        End If
                                    End If
                                Next
                                ' Under NextMin the NW corner mode adds the facility's nearest
                                ' distance to that candidate's total, and Center mode adds the
                                ' gap. A candidate nearest to several facilities therefore
                                ' collects a larger total; the MinMax branches store only the
                                ' latest distance.
                                If Me.radNWCorner.Checked And Me.radNextMin.Checked Then
                                    NextMinArray(CurLocationID) = LowestDist + NextMinArray(CurLocationID)
                                ElseIf Me.radNWCorner.Checked And Me.radMinMax.Checked Then
                                    NextMinArray(CurLocationID) = LowestDist
                                ElseIf Me.radCenter.Checked And Me.radNextMin.Checked Then
                                    NextMinArray(CurLocationID) = NextMinDist + NextMinArray(CurLocationID)
                                ElseIf Me.radCenter.Checked And Me.radMinMax.Checked Then
                                    NextMinArray(CurLocationID) = LowestDist
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            ' CurFromLoc carries the last matched position from one step to the next in the
            ' category-range scan below.
            CurFromLoc = 0

            ' First step table: each of 14 steps picks a category or category pair. Steps 1, 5, 6
            ' and 7 map to 17, 33, 16 and 32 in every variant; only the ranking gate below acts on
            ' steps 6 and 7.
            For LogsMethodLaunch = 1 To 14

                ' Variant chosen by the cross-dock and direct-ship settings and by whether any
                ' vendor (5) or factory-port (3) row exists; the variants differ in steps 2, 3 and
                ' 14.
                If Me.cbxCrossDock.Checked And Not Me.DirectshipOn Then
                    If IsVendor = True Then
                        If LogsMethodLaunch = 1 Then
                            LogsMethodX = 0 : LogsMethodNum = 17
                        End If
                        If LogsMethodLaunch = 2 Then
                            LogsMethodX = 0 : LogsMethodNum = 5
                        End If
                        If LogsMethodLaunch = 3 Then
                            LogsMethodX = 1 : LogsMethodNum = 2
                        End If
                        If LogsMethodLaunch = 5 Then
                            LogsMethodX = 0 : LogsMethodNum = 33
                        End If
                        If LogsMethodLaunch = 6 Then
                            LogsMethodX = 0 : LogsMethodNum = 16
                        End If
                        If LogsMethodLaunch = 7 Then
                            LogsMethodX = 0 : LogsMethodNum = 32
                        End If
                        If LogsMethodLaunch = 4 Then
                            LogsMethodX = 1 : LogsMethodNum = 8
                        End If
                        If LogsMethodLaunch = 8 Then
                            LogsMethodX = 1 : LogsMethodNum = 10
                        End If
                        If LogsMethodLaunch = 9 Then
                            LogsMethodX = 1 : LogsMethodNum = 14
                        End If
                        If LogsMethodLaunch = 10 Then
                            LogsMethodX = 1 : LogsMethodNum = 24
                        End If
                        If LogsMethodLaunch = 11 Then
                            LogsMethodX = 1 : LogsMethodNum = 0
                        End If
                        If LogsMethodLaunch = 12 Then
                            LogsMethodX = 1 : LogsMethodNum = 26
                        End If
                        If LogsMethodLaunch = 13 Then
                            LogsMethodX = 1 : LogsMethodNum = 28
                        End If
                        If LogsMethodLaunch = 14 Then
                            LogsMethodX = 0 : LogsMethodNum = 4
                        End If
                    Else
                        If LogsMethodLaunch = 1 Then
                            LogsMethodX = 0 : LogsMethodNum = 17
                        End If
                        If LogsMethodLaunch = 2 Then
                            LogsMethodX = 0 : LogsMethodNum = 4
                        End If
                        If LogsMethodLaunch = 3 Then
                            LogsMethodX = 1 : LogsMethodNum = 2
                        End If
                        If LogsMethodLaunch = 5 Then
                            LogsMethodX = 0 : LogsMethodNum = 33
                        End If
                        If LogsMethodLaunch = 6 Then
                            LogsMethodX = 0 : LogsMethodNum = 16
                        End If
                        If LogsMethodLaunch = 7 Then
                            LogsMethodX = 0 : LogsMethodNum = 32
                        End If
                        If LogsMethodLaunch = 4 Then
                            LogsMethodX = 1 : LogsMethodNum = 8
                        End If
                        If LogsMethodLaunch = 8 Then
                            LogsMethodX = 1 : LogsMethodNum = 10
                        End If
                        If LogsMethodLaunch = 9 Then
                            LogsMethodX = 1 : LogsMethodNum = 14
                        End If
                        If LogsMethodLaunch = 10 Then
                            LogsMethodX = 1 : LogsMethodNum = 24
                        End If
                        If LogsMethodLaunch = 11 Then
                            LogsMethodX = 1 : LogsMethodNum = 0
                        End If
                        If LogsMethodLaunch = 12 Then
                            LogsMethodX = 1 : LogsMethodNum = 26
                        End If
                        If LogsMethodLaunch = 13 Then
                            LogsMethodX = 1 : LogsMethodNum = 28
                        End If
                        If LogsMethodLaunch = 14 Then
                            LogsMethodX = 0 : LogsMethodNum = 5
                        End If
                    End If
                Else
                    ' Direct ship without cross-dock; the factory-port variant uses single
                    ' categories for steps 2 and 3.
                    If Not Me.cbxCrossDock.Checked And Me.DirectshipOn Then
                        If IsFactoryPort = True Then
                            If LogsMethodLaunch = 1 Then
                                LogsMethodX = 0 : LogsMethodNum = 17
                            End If
                            If LogsMethodLaunch = 2 Then
                                LogsMethodX = 0 : LogsMethodNum = 3
                            End If
                            If LogsMethodLaunch = 3 Then
                                LogsMethodX = 0 : LogsMethodNum = 2
                            End If
                            If LogsMethodLaunch = 5 Then
                                LogsMethodX = 0 : LogsMethodNum = 33
                            End If
                            If LogsMethodLaunch = 6 Then
                                LogsMethodX = 0 : LogsMethodNum = 16
                            End If
                            If LogsMethodLaunch = 7 Then
                                LogsMethodX = 0 : LogsMethodNum = 32
                            End If
                            If LogsMethodLaunch = 4 Then
                                LogsMethodX = 1 : LogsMethodNum = 8
                            End If
                            If LogsMethodLaunch = 8 Then
                                LogsMethodX = 1 : LogsMethodNum = 10
                            End If
                            If LogsMethodLaunch = 9 Then
                                LogsMethodX = 1 : LogsMethodNum = 14
                            End If
                            If LogsMethodLaunch = 10 Then
                                LogsMethodX = 1 : LogsMethodNum = 24
                            End If
                            If LogsMethodLaunch = 11 Then
                                LogsMethodX = 1 : LogsMethodNum = 0
                            End If
                            If LogsMethodLaunch = 12 Then
                                LogsMethodX = 1 : LogsMethodNum = 26
                            End If
                            If LogsMethodLaunch = 13 Then
                                LogsMethodX = 1 : LogsMethodNum = 28
                            End If
                            If LogsMethodLaunch = 14 Then
                                LogsMethodX = 1 : LogsMethodNum = 4
                            End If
                        Else
                            If LogsMethodLaunch = 1 Then
                                LogsMethodX = 0 : LogsMethodNum = 17
                            End If
                            If LogsMethodLaunch = 2 Then
                                LogsMethodX = 1 : LogsMethodNum = 2
                            End If
                            If LogsMethodLaunch = 3 Then
                                LogsMethodX = 1 : LogsMethodNum = 2
                            End If
                            If LogsMethodLaunch = 5 Then
                                LogsMethodX = 0 : LogsMethodNum = 33
                            End If
                            If LogsMethodLaunch = 6 Then
                                LogsMethodX = 0 : LogsMethodNum = 16
                            End If
                            If LogsMethodLaunch = 7 Then
                                LogsMethodX = 0 : LogsMethodNum = 32
                            End If
                            If LogsMethodLaunch = 4 Then
                                LogsMethodX = 1 : LogsMethodNum = 8
                            End If
                            If LogsMethodLaunch = 8 Then
                                LogsMethodX = 1 : LogsMethodNum = 10
                            End If
                            If LogsMethodLaunch = 9 Then
                                LogsMethodX = 1 : LogsMethodNum = 14
                            End If
                            If LogsMethodLaunch = 10 Then
                                LogsMethodX = 1 : LogsMethodNum = 24
                            End If
                            If LogsMethodLaunch = 11 Then
                                LogsMethodX = 1 : LogsMethodNum = 0
                            End If
                            If LogsMethodLaunch = 12 Then
                                LogsMethodX = 1 : LogsMethodNum = 26
                            End If
                            If LogsMethodLaunch = 13 Then
                                LogsMethodX = 1 : LogsMethodNum = 28
                            End If
                            If LogsMethodLaunch = 14 Then
                                LogsMethodX = 1 : LogsMethodNum = 4
                            End If
                        End If

                    Else
                        If LogsMethodLaunch = 1 Then
                            LogsMethodX = 0 : LogsMethodNum = 17
                        End If
                        If LogsMethodLaunch = 2 Then
                            LogsMethodX = 1 : LogsMethodNum = 4
                        End If
                        If LogsMethodLaunch = 3 Then
                            LogsMethodX = 1 : LogsMethodNum = 2
                        End If
                        If LogsMethodLaunch = 5 Then
                            LogsMethodX = 0 : LogsMethodNum = 33
                        End If
                        If LogsMethodLaunch = 6 Then
                            LogsMethodX = 0 : LogsMethodNum = 16
                        End If
                        If LogsMethodLaunch = 7 Then
                            LogsMethodX = 0 : LogsMethodNum = 32
                        End If
                        If LogsMethodLaunch = 4 Then
                            LogsMethodX = 1 : LogsMethodNum = 8
                        End If
                        If LogsMethodLaunch = 8 Then
                            LogsMethodX = 1 : LogsMethodNum = 10
                        End If
                        If LogsMethodLaunch = 9 Then
                            LogsMethodX = 1 : LogsMethodNum = 14
                        End If
                        If LogsMethodLaunch = 10 Then
                            LogsMethodX = 1 : LogsMethodNum = 24
                        End If
                        If LogsMethodLaunch = 11 Then
                            LogsMethodX = 1 : LogsMethodNum = 0
                        End If
                        If LogsMethodLaunch = 12 Then
                            LogsMethodX = 1 : LogsMethodNum = 26
                        End If
                        If LogsMethodLaunch = 13 Then
                            LogsMethodX = 1 : LogsMethodNum = 28
                        End If
                        If LogsMethodLaunch = 14 Then
                            LogsMethodX = 1 : LogsMethodNum = 4
                        End If
                    End If
                End If

                ' Steps skipped: step 2 when neither cross-dock nor direct ship is on, and step 6
                ' (category 16 ranking) when direct ship is on without cross-dock and no
                ' category-3 row exists.
                If Not ((Not Me.cbxCrossDock.Checked And Not DirectshipOn And LogsMethodLaunch = 2) Or (Not Me.cbxCrossDock.Checked And DirectshipOn And Not IsFactoryPort And LogsMethodLaunch = 6)) Then

                    ' Finds where the step's categories sit in the table. FromLocRows stays 0 in
                    ' this pass, so every match updates FromLocation.
                    FromLocRows = 0
                    x = 0
                    For Each FindSite As Database1DataSet.SiteLocationRow In userDataModel.Rows
                        x += 1
                        SiteRowID = ReadSiteCategory(FindSite.SiteCategories, "SiteCategories")
                        If (SiteRowID = LogsMethodNum) Or (SiteRowID = LogsMethodNum + LogsMethodX) Then

                            ' The scan stops at the first match positioned before CurFromLoc.
                            ' Otherwise ToLocation ends at the step's last matching position.
                            If FromLocRows = 0 Then
                                FromLocation = x
                                If FromLocation < CurFromLoc Then
                                    Exit For
                                End If
                            End If
                            ToLocation = x
                        End If
                    Next
                    ' A step with no matches leaves CurFromLoc unchanged.
                    If ToLocation <> 0 Then
                        CurFromLoc = ToLocation
                    End If

                    ' MinSortCategory is fixed at 16, so ranking runs for step 6 when a pre-sort
                    ' option is checked, and for step 7 when Greenfield is on.
                    If MinSortCategory = 16 AndAlso ((LogsMethodLaunch = 6 And (radPreSortA.Checked Or radPreSortB.Checked)) Or
                                (LogsMethodLaunch = 7 And Me.Greenfield = True)) Then
                        ' One round per site to locate; each round tags at most one row.
                        ' mNumberSites of 1005 gives five rounds.
                        For CurMinRow = 1 To MinSortSites
                            CurrMinCandEa = 0
                            ClosestSiteID = 0
                            CurrMinSiteYes = 0
                            ' Under NextMin, rounds 5 and later pick by accumulated score; rounds
                            ' 1 to 4 still use the distance scan.
                            If LogsMethodLaunch = 6 And MinMaxNextMinLaunch = True And CurMinRow >= 5 Then
                                x = 0
                                x2 = 0
                                For Each TestSited As Database1DataSet.SiteLocationRow In userDataModel.Rows
                                    x2 += 1
                                    If x2 > candSite Then Exit For
                                    SiteRowID = ReadSiteCategory(TestSited.SiteCategories, "SiteCategories")
                                    If (SiteRowID = 16 Or SiteRowID = 17) AndAlso
                                           (CDec(TestSited.Latitude.Trim) <= CDec(WkLatMax) + NewMinLaunchCandLatlng And CDec(TestSited.Latitude.Trim) >= CDec(WkLatMin) - NewMinLaunchCandLatlng And
                                           (CDec(TestSited.Longitude.Trim) <= CDec(WkLongMax) + NewMinLaunchCandLatlng And CDec(TestSited.Longitude.Trim) >= CDec(WkLongMin) - NewMinLaunchCandLatlng)) Then
                                        x += 1
                                        ' Picks the category-16 row with the largest NextMinArray
                                        ' total. Starting from zero with a strict comparison, a
                                        ' zero score is not picked and ties keep the earlier row.
                                        If SiteRowID = 16 And NextMinArray(x2) > CurrMinCandEa Then
                                            CurrMinCandEa = CDec(NextMinArray(x2))
                                            CandidateName = TestSited.SiteName
                                            ClosestSiteID = x2
                                            If DiagnosticsOn = True Then
                                                If mcheckSiteName.ToLower = "sort" Then lstbxMasterData.Items.Add(x2.ToString + "  " + TestSited.SiteName + "  " + CurrMinCandEa.ToString)
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            ' Distance scan: every round of step 6 under MinMax, rounds 1 to 4 of
                            ' step 6 under NextMin, and every round of step 7.
                            If (LogsMethodLaunch = 6 And (Not MinMaxNextMinLaunch Or (MinMaxNextMinLaunch And CurMinRow < 5))) Or LogsMethodLaunch = 7 Then
                                LowestDist = 9999999999999999D
                                x1 = 0
                                x2 = 0
                                For Each TestedSite As Database1DataSet.SiteLocationRow In userDataModel.Rows
                                    x2 += 1
                                    ' Step 6 stops after the last category-16 position and step 7
                                    ' after the last category-32 position, both recorded by the
                                    ' counting loop.
                                    If (LogsMethodLaunch = 6 And x2 > SupplierID) Or (LogsMethodLaunch = 7 And x2 > FacilityID) Then Exit For
                                    CandRowID = ReadSiteCategory(TestedSite.SiteCategories, "SiteCategories")
                                    x1 += 1

                                    CurrMinCandLg = 0
                                    ' Once a candidate has been found in this round, each later
                                    ' tested row starts its own minimum from the sentinel.
                                    If CurrMinSiteYes = 1 Then LowestDist = 9999999999999999D
                                    ' Tested rows must match the step's category (16 for step 6,
                                    ' 32 for step 7) and lie inside the widened box. AndAlso
                                    ' spares other rows the CDec conversions.
                                    If CandRowID = LogsMethodNum AndAlso (((LogsMethodLaunch = 6 And CandRowID = 16) Or LogsMethodLaunch = 7) And
                                        (CDec(TestedSite.Latitude.Trim) <= CDec(WkLatMax) + NewMinLaunchCandLatlng And CDec(TestedSite.Latitude.Trim) >= CDec(WkLatMin) - NewMinLaunchCandLatlng And
                                        (CDec(TestedSite.Longitude.Trim) <= CDec(WkLongMax) + NewMinLaunchCandLatlng And CDec(TestedSite.Longitude.Trim) >= CDec(WkLongMin) - NewMinLaunchCandLatlng))) Then
                                        ' Rows read as 32 or higher are weighted by the sum of
                                        ' their five quantities; CLng needs each quantity to be
                                        ' numeric text.
                                        If CandRowID >= 32 Then
                                            UseQuantity = CLng(TestedSite.Quantity1) + CLng(TestedSite.Quantity2) + CLng(TestedSite.Quantity3) + CLng(TestedSite.Quantity4) + CLng(TestedSite.Quantity5)
                                        ElseIf Not MinMaxNextMinLaunch And MinDistBetween = 3 Then
                                            ' A positive NextMin total replaces the weight; zero
                                            ' or less falls back to 1.
                                            If CLng(NextMinArray(x2)) > 0 Then
                                                UseQuantity = CLng(NextMinArray(x2))
                                                If DiagnosticsOn = True Then
                                                    If mcheckSiteName.ToLower = "sort" Then lstbxMasterData.Items.Add(x2.ToString + "  " + TestedSite.SiteName + "  " + UseQuantity.ToString)
                                                End If
                                            Else
                                                UseQuantity = 1
                                            End If
                                        Else
                                            ' Rows without quantities are unweighted, so their raw
                                            ' distance decides.
                                            UseQuantity = 1
                                        End If

                                        'Candidates - no matter if they are facilities or supply sites
                                        For Each FindCandidates As Database1DataSet.SiteLocationRow In userDataModel.Rows
                                            SiteRowID = ReadSiteCategory(FindCandidates.SiteCategories, "SiteCategories")
                                            ' Step 7 measures to rows read as 16, 17 or 18; step 6
                                            ' to rows read as 17 or 18. Either adds category 33
                                            ' when selected sites serve as candidate DCs. Step 6
                                            ' leaves out 16, so a tested row is not measured
                                            ' against itself.
                                            If (LogsMethodLaunch = 7 And (SiteRowID = 16 Or SiteRowID = 17 Or SiteRowID = 18 Or (SiteRowID = 33 And Me.UseSelectedSitesAsCandidateDCs))) Or
                                                (LogsMethodLaunch = 6 And (SiteRowID = 17 Or SiteRowID = 18 Or (SiteRowID = 33 And Me.UseSelectedSitesAsCandidateDCs))) Then
                                                ' Distance in the tool's units: each degree of
                                                ' latitude or longitude counts 60 * MileageFactor *
                                                ' 1.15. With the default 1.23 that is 84.87 per
                                                ' degree. So 1 degree of latitude plus 2 of
                                                ' longitude gives 3 * 84.87 = 254.61, before the
                                                ' quantity weight.
                                                CurrMinCandLg = CDec((Math.Abs(CDec(TestedSite.Latitude.Trim) - CDec(FindCandidates.Latitude.Trim)) * 60 * MileageFactor) * 1.15 +
                                                                (Math.Abs(CDec(TestedSite.Longitude.Trim) - CDec(FindCandidates.Longitude.Trim)) * 60 * MileageFactor) * 1.15)

                                                ' A 254.61 distance with quantities totalling 50
                                                ' scores 12730.5, so heavy rows rank as farther
                                                ' away.
                                                CurrMinCandLg = UseQuantity * CurrMinCandLg
                                                ' Keeps the smallest weighted distance to any
                                                ' candidate; ≤ lets a later candidate at equal
                                                ' distance still set the found flag.
                                                If CurrMinCandLg <= LowestDist Then
                                                    LowestDist = CurrMinCandLg
                                                    CurrMinSiteYes = 1
                                                End If
                                            End If
                                        Next

                                        ' No candidate found yet in this round: distance to the
                                        ' chosen reference point of the box is used instead.
                                        If CurrMinSiteYes = 0 Then
                                            If MinDistBetween = 1 Then
                                                ' The NW corner is (WkLatMax, WkLongMin); this
                                                ' distance is not multiplied by the quantity weight.
                                                CurrMinCandLg = CDec((Math.Abs(CDec(TestedSite.Latitude.Trim) - CDec(WkLatMax.Trim)) * 60 * MileageFactor) * 1.15 +
                                                                (Math.Abs(CDec(TestedSite.Longitude.Trim) - CDec(WkLongMin.Trim)) * 60 * MileageFactor) * 1.15)
                                                ' Keeps the tested row nearest the corner; ≤ hands
                                                ' ties to the later row.
                                                If CurrMinCandLg <= LowestDist Then LowestDist = CurrMinCandLg : ClosestSiteID = x1
                                            ElseIf MinDistBetween = 3 Then
                                                CurrMinCandLg = CDec((Math.Abs(CDec(TestedSite.Latitude.Trim) - CDec(WkLatMax.Trim)) * 60 * MileageFactor) * 1.15 +
                                                                (Math.Abs(CDec(TestedSite.Longitude.Trim) - CDec(WkLongMin.Trim)) * 60 * MileageFactor) * 1.15)
                                                CurrMinCandLg = UseQuantity * CurrMinCandLg
                                                If CurrMinCandLg <= LowestDist Then LowestDist = CurrMinCandLg : ClosestSiteID = x1
                                            ElseIf MinDistBetween = 2 Then
                                                ' Center is the box midpoint. Latitudes 40 to 42 and
                                                ' longitudes −90 to −86 give (41, −88). This
                                                ' distance is weighted.
                                                CurrMinCandLg = CDec((Math.Abs(CDec(TestedSite.Latitude.Trim) - (CDec(WkLatMax.Trim) - ((CDec(WkLatMax.Trim) - CDec(WkLatMin.Trim)) / 2))) * 60 * MileageFactor) * 1.15 +
                                                                (Math.Abs(CDec(TestedSite.Longitude.Trim) - (CDec(WkLongMax.Trim) - ((CDec(WkLongMax.Trim) - CDec(WkLongMin.Trim)) / 2))) * 60 * MileageFactor) * 1.15)
                                                CurrMinCandLg = UseQuantity * CurrMinCandLg
                                                If CurrMinCandLg <= LowestDist Then LowestDist = CurrMinCandLg : ClosestSiteID = x1
                                            End If
                                        End If

                                        ' Before any candidate is found, the score follows the
                                        ' running minimum reference distance, so the round picks
                                        ' the tested row nearest the reference point.
                                        If (MinDistBetween = 1 Or MinDistBetween = 2 Or MinDistBetween = 3) And CurrMinSiteYes = 0 Then
                                            'The current minimum candidate site to shortest distance/min per way.
                                            CurrMinCandEa = LowestDist
                                        Else
                                            'The current minimum candidate site to shortest distance/min per way.
                                            If LowestDist >= CurrMinCandEa Then
                                                ' Once candidates exist, the tested row whose
                                                ' nearest candidate is farthest wins; ≥ hands ties
                                                ' to the later row. Nearest distances of 120, 300
                                                ' and 80 pick the row at 300.
                                                CurrMinCandEa = LowestDist : ClosestSiteID = x1
                                            End If
                                        End If
                                    End If
                                Next
                            End If

                            ' Tags only when a row was picked with a positive score; otherwise the
                            ' round leaves the table unchanged.
                            If (ClosestSiteID > 0 And CurrMinCandEa > 0) Then
                                'Locate the closest site to the current site
                                x1 = 0
                                ' Walks to the picked position. CandidateName is overwritten on
                                ' every row, so after the walk it names the picked row.
                                For Each FindCandidates As Database1DataSet.SiteLocationRow In userDataModel.Rows
                                    CandRowID = ReadSiteCategory(FindCandidates.SiteCategories, "SiteCategories")
                                    x1 += 1
                                    CandidateName = FindCandidates.SiteName
                                    If x1 = ClosestSiteID Then
                                        ' The rows these rounds pick are read as 16 or 32, so each
                                        ' gains 2 on its stored category value. The copy pass
                                        ' later lowers rows read as 18 or 34 by 2.
                                        If CandRowID = 16 Then FindCandidates.SiteCategories = FindCandidates.SiteCategories + 2
                                        If CandRowID = 17 Then FindCandidates.SiteCategories = FindCandidates.SiteCategories + 0
                                        If CandRowID = 32 Then FindCandidates.SiteCategories = FindCandidates.SiteCategories + 2
                                        If CandRowID = 33 Then FindCandidates.SiteCategories = FindCandidates.SiteCategories + 1
                                        ' Counts tagged rows across all rounds and steps.
                                        LocationsSelected += 1
                                        If x1 = NumOrigins + Supplier_Sites + LocationsSelected Then Exit For
                                        Exit For
                                    End If
                                Next
                            End If
                        Next

                    End If

                    ' Selection-sort pass over category-16 rows. It runs while ClosestSiteID is
                    ' nonzero, whether left by the last ranking round or by its own previous pass,
                    ' and ends when a pass finds no row to pick.
                    Do While ClosestSiteID <> 0
                        ClosestSiteID = 0
                        ' MinSortMethod 1 starts the best score at zero and keeps the largest
                        ' distance.
                        If (MinSortMethod = 1) Then
                            CurrMinCandEa = 0
                        ElseIf (MinSortMethod = 2) Then
                            CurrMinCandEa = 999999999
                        End If

                        ' Holders are cleared each pass and filled only when a row is picked.
                        CurrMinCandID = 0
                        CurrMinCandZipLocID = 0
                        CurrMinCandNm = ""
                        CurrMinCandCty = ""
                        CurrMinCandSt = ""
                        CurrMinCandZip = ""
                        CurrMinCandRgn = ""
                        CurrMinCandLat = ""
                        CurrMinCandLng = ""
                        CurrMinCandAddr = ""
                        CurrMinCandNote = ""
                        CurrMinCandNmNew = ""
                        CurrMinCandQty = ""
                        CurrMinCandTrans = ""
                        CurrMinCandProd = ""
                        CurrMinCandNmNm = ""
                        CurrMinCandQty2 = ""
                        CurrMinCandTrans2 = ""
                        CurrMinCandProd2 = ""
                        CurrMinCandNmNm2 = ""
                        CurrMinCandQty3 = ""
                        CurrMinCandTrans3 = ""
                        CurrMinCandProd3 = ""
                        CurrMinCandNmNm3 = ""
                        CurrMinCandQty4 = ""
                        CurrMinCandTrans4 = ""
                        CurrMinCandProd4 = ""
                        CurrMinCandNmNm4 = ""
                        CurrMinCandQty5 = ""
                        CurrMinCandTrans5 = ""
                        CurrMinCandProd5 = ""
                        CurrMinCandNmNm5 = ""
                        SiteName1 = ""
                        SiteName2 = ""
                        SiteName3 = ""
                        SiteName4 = ""
                        SiteName5 = ""
                        AddSiteName1 = ""
                        AddSiteName2 = ""
                        AddSiteName3 = ""
                        AddSiteName4 = ""
                        AddSiteName5 = ""
                        CurrMinCandCountry = ""
                        x = 0
                        For Each FindSite As Database1DataSet.SiteLocationRow In userDataModel.Rows
                            x += 1
                            ' Only rows up to candSite are considered.
                            If x > candSite Then Exit For
                            ' Rows read as 16 inside the widened box are ranked. Rows already
                            ' moved in a previous pass carry a raised category value.
                            If ReadSiteCategory(FindSite.SiteCategories, "SiteCategories") = 16 AndAlso (CDec(FindSite.Latitude.Trim) <= CDec(WkLatMax) + NewMinLaunchCandLatlng And
                                                        CDec(FindSite.Latitude.Trim) >= CDec(WkLatMin) - NewMinLaunchCandLatlng And
                                                        (CDec(FindSite.Longitude.Trim) <= CDec(WkLongMax) + NewMinLaunchCandLatlng And
                                                        CDec(FindSite.Longitude.Trim) >= CDec(WkLongMin) - NewMinLaunchCandLatlng)) Then
                                ' Each row's nearest distance starts at 999999999; if no row reads
                                ' as 17, 18 or 19 it stays there and the row cannot be picked.
                                LowestDist = 999999999
                                For Each TestedSite As Database1DataSet.SiteLocationRow In userDataModel.Rows
                                    CandRowID = ReadSiteCategory(TestedSite.SiteCategories, "SiteCategories")
                                    ' Nearest row read as 17, 18 or 19 anywhere in the table,
                                    ' using the same unweighted degree formula as the ranking
                                    ' rounds.
                                    If CandRowID = 17 Or CandRowID = 18 Or CandRowID = 19 Then
                                        CurrMinCandLg = CDec((Math.Abs(CDec(FindSite.Latitude.Trim) - CDec(TestedSite.Latitude.Trim)) * 60 * MileageFactor) * 1.15 +
                                                   (Math.Abs(CDec(FindSite.Longitude.Trim) - CDec(TestedSite.Longitude.Trim)) * 60 * MileageFactor) * 1.15)

                                        If CurrMinCandLg < LowestDist Then LowestDist = CurrMinCandLg
                                    End If
                                Next
                                ' Picks the row whose nearest such site is farthest, ignoring zero
                                ' and the sentinel. Distances 40, 95, 95, 10 pick the first row at
                                ' 95, since a tie does not replace it.
                                If (MinSortMethod = 1 And LowestDist > CurrMinCandEa And LowestDist <> 0 And LowestDist <> 999999999) Or
                                    MinSortMethod = 2 And LowestDist < CurrMinCandEa And LowestDist <> 0 And LowestDist <> 999999999 Then
                                    ' Every field of the picked row is copied into the holders. ID
                                    ' is recorded for matching but not exchanged, so each row
                                    ' keeps its key while its contents move.
                                    CurrMinCandEa = LowestDist : ClosestSiteID = x : CurrMinCandID = FindSite.ID : CurrMinCandZipLocID = FindSite.LSZipLocID : CurrMinCandNm = FindSite.SiteName : CurrMinCandCty = FindSite.City : CurrMinCandSt = FindSite.State : CurrMinCandZip = FindSite.ZipCode : CurrMinCandRgn = FindSite._Region : CurrMinCandLat = FindSite.Latitude : CurrMinCandLng = FindSite.Longitude : CurrMinCandCat = FindSite.SiteCategories : CurrMinCandAddr = FindSite.Address : CurrMinCandNote = FindSite.Notes : CurrMinCandNmNew = FindSite.NewSiteName : CurrMinCandQty = FindSite.Quantity1 : CurrMinCandTrans = FindSite.Trans1 : CurrMinCandProd = FindSite.Prdt1 : CurrMinCandNmNm = FindSite.NewSiteName1 : CurrMinCandQty2 = FindSite.Quantity2 : CurrMinCandTrans2 = FindSite.Trans2 : CurrMinCandProd2 = FindSite.Prdt2 : CurrMinCandNmNm2 = FindSite.NewSiteName2 : CurrMinCandQty3 = FindSite.Quantity3 : CurrMinCandTrans3 = FindSite.Trans3 : CurrMinCandProd3 = FindSite.Prdt3 : CurrMinCandNmNm3 = FindSite.NewSiteName3 : CurrMinCandQty4 = FindSite.Quantity4 : CurrMinCandTrans4 = FindSite.Trans4 : CurrMinCandProd4 = FindSite.Prdt4 : CurrMinCandNmNm4 = FindSite.NewSiteName4 : CurrMinCandQty5 = FindSite.Quantity5 : CurrMinCandTrans5 = FindSite.Trans5 : CurrMinCandProd5 = FindSite.Prdt5 : CurrMinCandNmNm5 = FindSite.NewSiteName5 : SiteName1 = FindSite.SiteName1 : SiteName2 = FindSite.SiteName2 : SiteName3 = FindSite.SiteName3 : SiteName4 = FindSite.SiteName4 : SiteName5 = FindSite.SiteName5 : AddSiteName1 = FindSite.AddSiteName1 : AddSiteName2 = FindSite.AddSiteName2 : AddSiteName3 = FindSite.AddSiteName3 : AddSiteName4 = FindSite.AddSiteName4 : AddSiteName5 = FindSite.AddSiteName5 : CurrMinCandCountry = FindSite.Country
                                End If
                            End If
                        Next
                        ' Here the flag marks that the first category-16 row has already been
                        ' exchanged.
                        CurrMinSiteYes = 0
                        If ClosestSiteID <> 0 Then
                            x = 0
                            For Each FindSite As Database1DataSet.SiteLocationRow In userDataModel.Rows
                                x += 1
                                ' Stops after the last category-16 position recorded by the
                                ' counting loop.
                                If x > SupplierID Then Exit For
                                SiteRowID = ReadSiteCategory(FindSite.SiteCategories, "SiteCategories")
                                ' The first row read as 16 that is not the picked one receives the
                                ' picked row's contents, whether or not it lies inside the box.
                                ' Example: 16-rows at positions 3, 5 and 8 with 8 picked put 8's
                                ' data at 3 and 3's data at 8, leaving 5 untouched.
                                If SiteRowID = 16 And FindSite.ID <> CurrMinCandID And CurrMinSiteYes = 0 Then
                                    CurrMinSiteYes = 1
                                    'modify location to new data.
                                    CurrLeg = FindSite.LSZipLocID
                                    ' Exchange pattern used for every field: the row takes the
                                    ' held value and the holder takes the row's old value, so
                                    ' after this block the holders carry the displaced row's data.
                                    FindSite.LSZipLocID = CurrMinCandZipLocID
                                    CurrMinCandZipLocID = CurrLeg
                                    If DiagnosticsOn = True Then
                                        If mcheckSiteName.ToLower = "sort" Then lstbxMasterData.Items.Add("Found = 0 ... CurrentSite.SiteName = " + FindSite.SiteName + "  tempSiteName = " + CurrMinCandNm)
                                    End If
                                    ' String fields swap through CurrMinCandNmx and
                                    ' CurrMinCandNmNewx as temporaries.
                                    CurrMinCandNmx = FindSite.SiteName
                                    FindSite.SiteName = CurrMinCandNm
                                    CurrMinCandNm = CurrMinCandNmx
                                    CurrMinCandNmNewx = FindSite.City
                                    FindSite.City = CurrMinCandCty
                                    CurrMinCandCty = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.State
                                    FindSite.State = CurrMinCandSt
                                    CurrMinCandSt = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.ZipCode
                                    FindSite.ZipCode = CurrMinCandZip
                                    CurrMinCandZip = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite._Region
                                    FindSite._Region = CurrMinCandRgn
                                    CurrMinCandRgn = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Latitude
                                    FindSite.Latitude = CurrMinCandLat
                                    CurrMinCandLat = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Longitude
                                    FindSite.Longitude = CurrMinCandLng
                                    CurrMinCandLng = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Address
                                    FindSite.Address = CurrMinCandAddr
                                    CurrMinCandAddr = CurrMinCandNmNewx
                                    ' CurrLeg is reused as scratch here; its earlier
                                    ' CandidateSites value is no longer needed.
                                    CurrLeg = FindSite.SiteCategories
                                    ' The moved row gets the picked row's category value plus 3,
                                    ' taking that position out of the category-16 pool; the copy
                                    ' pass lowers rows read as 19 by 3.
                                    FindSite.SiteCategories = CurrMinCandCat + 3
                                    CurrMinCandCat = CurrLeg
                                    CurrMinCandNmNewx = FindSite.Notes
                                    FindSite.Notes = CurrMinCandNote
                                    CurrMinCandNote = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.NewSiteName
                                    FindSite.NewSiteName = CurrMinCandNmNew
                                    CurrMinCandNmNew = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Quantity1
                                    FindSite.Quantity1 = CurrMinCandQty
                                    CurrMinCandQty = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Trans1
                                    FindSite.Trans1 = CurrMinCandTrans
                                    CurrMinCandTrans = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Prdt1
                                    FindSite.Prdt1 = CurrMinCandProd
                                    CurrMinCandProd = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.NewSiteName1
                                    FindSite.NewSiteName1 = CurrMinCandNmNm
                                    CurrMinCandNmNm = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Quantity2
                                    FindSite.Quantity2 = CurrMinCandQty2
                                    CurrMinCandQty2 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Trans2
                                    FindSite.Trans2 = CurrMinCandTrans2
                                    CurrMinCandTrans2 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Prdt2
                                    FindSite.Prdt2 = CurrMinCandProd2
                                    CurrMinCandProd2 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.NewSiteName2
                                    FindSite.NewSiteName2 = CurrMinCandNmNm2
                                    CurrMinCandNmNm2 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Quantity3
                                    FindSite.Quantity3 = CurrMinCandQty3
                                    CurrMinCandQty3 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Trans3
                                    FindSite.Trans3 = CurrMinCandTrans3
                                    CurrMinCandTrans3 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Prdt3
                                    FindSite.Prdt3 = CurrMinCandProd3
                                    CurrMinCandProd3 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.NewSiteName3
                                    FindSite.NewSiteName3 = CurrMinCandNmNm3
                                    CurrMinCandNmNm3 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Quantity4
                                    FindSite.Quantity4 = CurrMinCandQty4
                                    CurrMinCandQty4 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Trans4
                                    FindSite.Trans4 = CurrMinCandTrans4
                                    CurrMinCandTrans4 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Prdt4
                                    FindSite.Prdt4 = CurrMinCandProd4
                                    CurrMinCandProd4 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.NewSiteName4
                                    FindSite.NewSiteName4 = CurrMinCandNmNm4
                                    CurrMinCandNmNm4 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Quantity5
                                    FindSite.Quantity5 = CurrMinCandQty5
                                    CurrMinCandQty5 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Trans5
                                    FindSite.Trans5 = CurrMinCandTrans5
                                    CurrMinCandTrans5 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Prdt5
                                    FindSite.Prdt5 = CurrMinCandProd5
                                    CurrMinCandProd5 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.NewSiteName5
                                    FindSite.NewSiteName5 = CurrMinCandNmNm5
                                    CurrMinCandNmNm5 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.SiteName1
                                    FindSite.SiteName1 = SiteName1
                                    SiteName1 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.SiteName2
                                    FindSite.SiteName2 = SiteName2
                                    SiteName2 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.SiteName3
                                    FindSite.SiteName3 = SiteName3
                                    SiteName3 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.SiteName4
                                    FindSite.SiteName4 = SiteName4
                                    SiteName4 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.SiteName5
                                    FindSite.SiteName5 = SiteName5
                                    SiteName5 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.AddSiteName1
                                    FindSite.AddSiteName1 = AddSiteName1
                                    AddSiteName1 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.AddSiteName2
                                    FindSite.AddSiteName2 = AddSiteName2
                                    AddSiteName2 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.AddSiteName3
                                    FindSite.AddSiteName3 = AddSiteName3
                                    AddSiteName3 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.AddSiteName4
                                    FindSite.AddSiteName4 = AddSiteName4
                                    AddSiteName4 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.AddSiteName5
                                    FindSite.AddSiteName5 = AddSiteName5
                                    AddSiteName5 = CurrMinCandNmNewx
                                    CurrMinCandNmNewx = FindSite.Country
                                    FindSite.Country = CurrMinCandCountry
                                    CurrMinCandCountry = CurrMinCandNmNewx
                                ElseIf SiteRowID = 16 And FindSite.ID = CurrMinCandID Then
                                    ' The picked row is itself the first 16-row: it is only tagged
                                    ' with +3 and nothing moves.
                                    If CurrMinSiteYes = 0 Then
                                        FindSite.SiteCategories = CurrMinCandCat + 3
                                        If DiagnosticsOn = True Then
                                            If mcheckSiteName.ToLower = "sort" Then lstbxMasterData.Items.Add("Found = " + CurrMinSiteYes.ToString + " ... CurrentSite.SiteName = " + FindSite.SiteName + "  tempSiteName = " + CurrMinCandNm)
                                        End If
                                        ' Stops at the picked row, so later 16-rows are left for
                                        ' the next pass.
                                        Exit For
                                    Else
                                        'set the original row data back to current row data in site location read table
                                        FindSite.LSZipLocID = CurrMinCandZipLocID
                                        If DiagnosticsOn = True Then
                                            If mcheckSiteName.ToLower = "sort" Then lstbxMasterData.Items.Add("Found = " + CurrMinSiteYes.ToString + " ... CurrentSite.SiteName = " + FindSite.SiteName + "  tempSiteName = " + CurrMinCandNm)
                                        End If
                                        ' The picked row's position now receives the displaced
                                        ' row's data, completing the exchange.
                                        FindSite.SiteName = CurrMinCandNm
                                        FindSite.City = CurrMinCandCty
                                        FindSite.State = CurrMinCandSt
                                        FindSite.ZipCode = CurrMinCandZip
                                        FindSite._Region = CurrMinCandRgn
                                        FindSite.Latitude = CurrMinCandLat
                                        FindSite.Longitude = CurrMinCandLng
                                        FindSite.Address = CurrMinCandAddr
                                        ' Restores the displaced row's own category value, so it
                                        ' stays in the pool and can be picked in a later pass.
                                        FindSite.SiteCategories = CurrMinCandCat
                                        FindSite.Notes = CurrMinCandNote
                                        FindSite.NewSiteName = CurrMinCandNmNew
                                        FindSite.Quantity1 = CurrMinCandQty
                                        FindSite.Trans1 = CurrMinCandTrans
                                        FindSite.Prdt1 = CurrMinCandProd
                                        FindSite.NewSiteName1 = CurrMinCandNmNm
                                        FindSite.Quantity2 = CurrMinCandQty2
                                        FindSite.Trans2 = CurrMinCandTrans2
                                        FindSite.Prdt2 = CurrMinCandProd2
                                        FindSite.NewSiteName2 = CurrMinCandNmNm2
                                        FindSite.Quantity3 = CurrMinCandQty3
                                        FindSite.Trans3 = CurrMinCandTrans3
                                        FindSite.Prdt3 = CurrMinCandProd3
                                        FindSite.NewSiteName3 = CurrMinCandNmNm3
                                        FindSite.Quantity4 = CurrMinCandQty4
                                        FindSite.Trans4 = CurrMinCandTrans4
                                        FindSite.Prdt4 = CurrMinCandProd4
                                        FindSite.NewSiteName4 = CurrMinCandNmNm4
                                        FindSite.Quantity5 = CurrMinCandQty5
                                        FindSite.Trans5 = CurrMinCandTrans5
                                        FindSite.Prdt5 = CurrMinCandProd5
                                        FindSite.NewSiteName5 = CurrMinCandNmNm5
                                        FindSite.SiteName1 = SiteName1
                                        FindSite.SiteName2 = SiteName2
                                        FindSite.SiteName3 = SiteName3
                                        FindSite.SiteName4 = SiteName4
                                        FindSite.SiteName5 = SiteName5
                                        FindSite.AddSiteName1 = AddSiteName1
                                        FindSite.AddSiteName2 = AddSiteName2
                                        FindSite.AddSiteName3 = AddSiteName3
                                        FindSite.AddSiteName4 = AddSiteName4
                                        FindSite.AddSiteName5 = AddSiteName5
                                        FindSite.Country = CurrMinCandCountry
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    Loop
                End If
            Next

            ' Saves the second table. The edits above were made on the first table's rows and
            ' reach the second table only through the copy pass below, which saves it again.
            accessDataA.Update(userDataModelA)

            ' FromLocRows is reset once here and then grows across every copy step, so it acts as
            ' the running destination row number.
            FromLocRows = 0
            LogsMethodX = 0
            Group1 = 0
            Group2 = 0
            Group3 = 0
            ' SupplierID and FacilityID are reused as group markers and reset with the others
            ' before step 0 refills them.
            SupplierID = 0
            Group5 = 0
            FacilityID = 0
            Group7 = 0
            Group8 = 0
            Group9 = 0
            Group10 = 0
            Group11 = 0
            Group12 = 0
            Group13 = 0
            Group14 = 0
            Group15 = 0
            ' Second step table, 17 steps: steps 0 and 3 to 15 map to the same categories in every
            ' variant. Step 0 is 17, 4 is 33, 5 is 18, 6 is 19, 7 is 16, 8 is 34 and 9 is 32. Only
            ' steps 1, 2 and 16 differ.
            For LogsMethodLaunch = 0 To 16

                ' Same variant selection as the first table, based on the cross-dock and
                ' direct-ship settings and on vendor and factory-port presence.
                If Me.cbxCrossDock.Checked And Not Me.DirectshipOn Then
                    If IsVendor = True Then
                        If LogsMethodLaunch = 0 Then
                            LogsMethodX = 0 : LogsMethodNum = 17
                        End If
                        If LogsMethodLaunch = 1 Then
                            LogsMethodX = 0 : LogsMethodNum = 5
                        End If
                        If LogsMethodLaunch = 2 Then
                            LogsMethodX = 1 : LogsMethodNum = 2
                        End If
                        If LogsMethodLaunch = 3 Then
                            LogsMethodX = 1 : LogsMethodNum = 8
                        End If
                        If LogsMethodLaunch = 4 Then
                            LogsMethodX = 0 : LogsMethodNum = 33
                        End If
                        If LogsMethodLaunch = 5 Then
                            LogsMethodX = 0 : LogsMethodNum = 18
                        End If
                        If LogsMethodLaunch = 6 Then
                            LogsMethodX = 0 : LogsMethodNum = 19
                        End If
                        If LogsMethodLaunch = 7 Then
                            LogsMethodX = 0 : LogsMethodNum = 16
                        End If
                        If LogsMethodLaunch = 8 Then
                            LogsMethodX = 0 : LogsMethodNum = 34
                        End If
                        If LogsMethodLaunch = 9 Then
                            LogsMethodX = 0 : LogsMethodNum = 32
                        End If
                        If LogsMethodLaunch = 10 Then
                            LogsMethodX = 1 : LogsMethodNum = 10
                        End If
                        If LogsMethodLaunch = 11 Then
                            LogsMethodX = 1 : LogsMethodNum = 14
                        End If
                        If LogsMethodLaunch = 12 Then
                            LogsMethodX = 1 : LogsMethodNum = 24
                        End If
                        If LogsMethodLaunch = 13 Then
                            LogsMethodX = 1 : LogsMethodNum = 0
                        End If
                        If LogsMethodLaunch = 14 Then
                            LogsMethodX = 1 : LogsMethodNum = 26
                        End If
                        If LogsMethodLaunch = 15 Then
                            LogsMethodX = 1 : LogsMethodNum = 28
                        End If
                        If LogsMethodLaunch = 16 Then
                            LogsMethodX = 0 : LogsMethodNum = 4
                        End If
                    Else
                        If LogsMethodLaunch = 0 Then
                            LogsMethodX = 0 : LogsMethodNum = 17
                        End If
                        If LogsMethodLaunch = 1 Then
                            LogsMethodX = 0 : LogsMethodNum = 4
                        End If
                        If LogsMethodLaunch = 2 Then
                            LogsMethodX = 1 : LogsMethodNum = 2
                        End If
                        If LogsMethodLaunch = 3 Then
                            LogsMethodX = 1 : LogsMethodNum = 8
                        End If
                        If LogsMethodLaunch = 4 Then
                            LogsMethodX = 0 : LogsMethodNum = 33
                        End If
                        If LogsMethodLaunch = 5 Then
                            LogsMethodX = 0 : LogsMethodNum = 18
                        End If
                        If LogsMethodLaunch = 6 Then
                            LogsMethodX = 0 : LogsMethodNum = 19
                        End If
                        If LogsMethodLaunch = 7 Then
                            LogsMethodX = 0 : LogsMethodNum = 16
                        End If
                        If LogsMethodLaunch = 8 Then
                            LogsMethodX = 0 : LogsMethodNum = 34
                        End If
                        If LogsMethodLaunch = 9 Then
                            LogsMethodX = 0 : LogsMethodNum = 32
                        End If
                        If LogsMethodLaunch = 10 Then
                            LogsMethodX = 1 : LogsMethodNum = 10
                        End If
                        If LogsMethodLaunch = 11 Then
                            LogsMethodX = 1 : LogsMethodNum = 14
                        End If
                        If LogsMethodLaunch = 12 Then
                            LogsMethodX = 1 : LogsMethodNum = 24
                        End If
                        If LogsMethodLaunch = 13 Then
                            LogsMethodX = 1 : LogsMethodNum = 0
                        End If
                        If LogsMethodLaunch = 14 Then
                            LogsMethodX = 1 : LogsMethodNum = 26
                        End If
                        If LogsMethodLaunch = 15 Then
                            LogsMethodX = 1 : LogsMethodNum = 28
                        End If
                        If LogsMethodLaunch = 16 Then
                            LogsMethodX = 0 : LogsMethodNum = 5
                        End If
                    End If
                Else
                    ' Direct ship without cross-dock; the factory-port variant copies single
                    ' categories in steps 1 and 2.
                    If Not Me.cbxCrossDock.Checked And Me.DirectshipOn Then
                        If IsFactoryPort = True Then
                            If LogsMethodLaunch = 0 Then
                                LogsMethodX = 0 : LogsMethodNum = 17
                            End If
                            If LogsMethodLaunch = 1 Then
                                LogsMethodX = 0 : LogsMethodNum = 3
                            End If
                            If LogsMethodLaunch = 2 Then
                                LogsMethodX = 0 : LogsMethodNum = 2
                            End If
                            If LogsMethodLaunch = 3 Then
                                LogsMethodX = 1 : LogsMethodNum = 8
                            End If
                            If LogsMethodLaunch = 4 Then
                                LogsMethodX = 0 : LogsMethodNum = 33
                            End If
                            If LogsMethodLaunch = 5 Then
                                LogsMethodX = 0 : LogsMethodNum = 18
                            End If
                            If LogsMethodLaunch = 6 Then
                                LogsMethodX = 0 : LogsMethodNum = 19
                            End If
                            If LogsMethodLaunch = 7 Then
                                LogsMethodX = 0 : LogsMethodNum = 16
                            End If
                            If LogsMethodLaunch = 8 Then
                                LogsMethodX = 0 : LogsMethodNum = 34
                            End If
                            If LogsMethodLaunch = 9 Then
                                LogsMethodX = 0 : LogsMethodNum = 32
                            End If
                            If LogsMethodLaunch = 10 Then
                                LogsMethodX = 1 : LogsMethodNum = 10
                            End If
                            If LogsMethodLaunch = 11 Then
                                LogsMethodX = 1 : LogsMethodNum = 14
                            End If
                            If LogsMethodLaunch = 12 Then
                                LogsMethodX = 1 : LogsMethodNum = 24
                            End If
                            If LogsMethodLaunch = 13 Then
                                LogsMethodX = 1 : LogsMethodNum = 0
                            End If
                            If LogsMethodLaunch = 14 Then
                                LogsMethodX = 1 : LogsMethodNum = 26
                            End If
                            If LogsMethodLaunch = 15 Then
                                LogsMethodX = 1 : LogsMethodNum = 28
                            End If
                            If LogsMethodLaunch = 16 Then
                                LogsMethodX = 1 : LogsMethodNum = 4
                            End If
                        Else
                            If LogsMethodLaunch = 0 Then
                                LogsMethodX = 0 : LogsMethodNum = 17
                            End If
                            If LogsMethodLaunch = 1 Then
                                LogsMethodX = 1 : LogsMethodNum = 2
                            End If
                            If LogsMethodLaunch = 2 Then
                                LogsMethodX = 1 : LogsMethodNum = 2
                            End If
                            If LogsMethodLaunch = 3 Then
                                LogsMethodX = 1 : LogsMethodNum = 8
                            End If
                            If LogsMethodLaunch = 4 Then
                                LogsMethodX = 0 : LogsMethodNum = 33
                            End If
                            If LogsMethodLaunch = 5 Then
                                LogsMethodX = 0 : LogsMethodNum = 18
                            End If
                            If LogsMethodLaunch = 6 Then
                                LogsMethodX = 0 : LogsMethodNum = 19
                            End If
                            If LogsMethodLaunch = 7 Then
                                LogsMethodX = 0 : LogsMethodNum = 16
                            End If
                            If LogsMethodLaunch = 8 Then
                                LogsMethodX = 0 : LogsMethodNum = 34
                            End If
                            If LogsMethodLaunch = 9 Then
                                LogsMethodX = 0 : LogsMethodNum = 32
                            End If
                            If LogsMethodLaunch = 10 Then
                                LogsMethodX = 1 : LogsMethodNum = 10
                            End If
                            If LogsMethodLaunch = 11 Then
                                LogsMethodX = 1 : LogsMethodNum = 14
                            End If
                            If LogsMethodLaunch = 12 Then
                                LogsMethodX = 1 : LogsMethodNum = 24
                            End If
                            If LogsMethodLaunch = 13 Then
                                LogsMethodX = 1 : LogsMethodNum = 0
                            End If
                            If LogsMethodLaunch = 14 Then
                                LogsMethodX = 1 : LogsMethodNum = 26
                            End If
                            If LogsMethodLaunch = 15 Then
                                LogsMethodX = 1 : LogsMethodNum = 28
                            End If
                            If LogsMethodLaunch = 16 Then
                                LogsMethodX = 1 : LogsMethodNum = 4
                            End If
                        End If
                    Else
                        If LogsMethodLaunch = 0 Then
                            LogsMethodX = 0 : LogsMethodNum = 17
                        End If
                        If LogsMethodLaunch = 1 Then
                            LogsMethodX = 1 : LogsMethodNum = 4
                        End If
                        If LogsMethodLaunch = 2 Then
                            LogsMethodX = 1 : LogsMethodNum = 2
                        End If
                        If LogsMethodLaunch = 3 Then
                            LogsMethodX = 1 : LogsMethodNum = 8
                        End If
                        If LogsMethodLaunch = 4 Then
                            LogsMethodX = 0 : LogsMethodNum = 33
                        End If
                        If LogsMethodLaunch = 5 Then
                            LogsMethodX = 0 : LogsMethodNum = 18
                        End If
                        If LogsMethodLaunch = 6 Then
                            LogsMethodX = 0 : LogsMethodNum = 19
                        End If
                        If LogsMethodLaunch = 7 Then
                            LogsMethodX = 0 : LogsMethodNum = 16
                        End If
                        If LogsMethodLaunch = 8 Then
                            LogsMethodX = 0 : LogsMethodNum = 34
                        End If
                        If LogsMethodLaunch = 9 Then
                            LogsMethodX = 0 : LogsMethodNum = 32
                        End If
                        If LogsMethodLaunch = 10 Then
                            LogsMethodX = 1 : LogsMethodNum = 10
                        End If
                        If LogsMethodLaunch = 11 Then
                            LogsMethodX = 1 : LogsMethodNum = 14
                        End If
                        If LogsMethodLaunch = 12 Then
                            LogsMethodX = 1 : LogsMethodNum = 24
                        End If
                        If LogsMethodLaunch = 13 Then
                            LogsMethodX = 1 : LogsMethodNum = 0
                        End If
                        If LogsMethodLaunch = 14 Then
                            LogsMethodX = 1 : LogsMethodNum = 26
                        End If
                        If LogsMethodLaunch = 15 Then
                            LogsMethodX = 1 : LogsMethodNum = 28
                        End If
                        If LogsMethodLaunch = 16 Then
                            LogsMethodX = 1 : LogsMethodNum = 4
                        End If
                    End If
                End If

                ' Per-step counters are reset; FromLocRows is deliberately left running.
                SelectedCount = 0
                FromLocation = 0

                ' Steps skipped: step 1 when neither cross-dock nor direct ship is on, and step 2
                ' when direct ship is on without cross-dock and no category-3 row exists.
                If (Not Me.cbxCrossDock.Checked And Not Me.DirectshipOn And LogsMethodLaunch = 1) Or (Not Me.cbxCrossDock.Checked And Me.DirectshipOn And Not IsFactoryPort And LogsMethodLaunch = 2) Then

                Else

                    ' Reads from the first table in row order, so rows of a category keep their
                    ' ranked order when copied.
                    x = 0
                    For Each FindSite As Database1DataSet.SiteLocationRow In userDataModel.Rows
                        x += 1
                        SiteRowID = ReadSiteCategory(FindSite.SiteCategories, "SiteCategories")

                        ' Step 0 scans the whole table to record each group's last position, read
                        ' after the ranking changed some category values. It also copies
                        ' category-17 rows through the test below.
                        If LogsMethodLaunch = 0 Then
                            If SiteRowID = 33 Then Group1 = x
                            If SiteRowID = 18 Then Group2 = x
                            If SiteRowID = 19 Then Group3 = x
                            If SiteRowID = 16 Then SupplierID = x
                            If SiteRowID = 34 Then Group5 = x
                            If SiteRowID = 32 Then FacilityID = x
                            If SiteRowID = 2 Or SiteRowID = 3 Then Group7 = x
                            If SiteRowID = 4 Or SiteRowID = 5 Then Group8 = x
                            If SiteRowID = 8 Or SiteRowID = 9 Then Group9 = x
                            If SiteRowID = 10 Or SiteRowID = 11 Then Group10 = x
                            If SiteRowID = 14 Or SiteRowID = 15 Then Group11 = x
                            If SiteRowID = 24 Or SiteRowID = 25 Then Group12 = x
                            If SiteRowID = 0 Or SiteRowID = 1 Then Group13 = x
                            If SiteRowID = 26 Or SiteRowID = 27 Then Group14 = x
                            If SiteRowID = 28 Or SiteRowID = 29 Then Group15 = x
                        Else

                            ' Each later step stops once past its group's last position. A group
                            ' with no rows has a marker of 0, so its scan stops at the first row.
                            If LogsMethodLaunch = 1 And cbxCrossDock.Checked = True Then
                                If x > Group8 Then Exit For
                            ElseIf LogsMethodLaunch = 1 And DirectshipOn = True Then
                                If x > Group7 Then Exit For
                            ElseIf LogsMethodLaunch = 1 And DirectshipOn = False And Me.cbxCrossDock.Checked = False Then
                                If x > Group7 Then Exit For
                            ElseIf LogsMethodLaunch = 1 And DirectshipOn = True And Me.cbxCrossDock.Checked = True Then
                                If x > Group7 Then Exit For
                            ElseIf LogsMethodLaunch = 2 Then
                                If x > Group7 Then Exit For
                            ElseIf LogsMethodLaunch = 3 Then
                                If x > Group9 Then Exit For
                            ElseIf LogsMethodLaunch = 4 Then
                                If x > Group1 Then Exit For
                            ElseIf LogsMethodLaunch = 5 Then
                                If x > Group2 Then Exit For
                            ElseIf LogsMethodLaunch = 6 Then
                                If x > Group3 Then Exit For
                            ElseIf LogsMethodLaunch = 7 Then
                                If x > SupplierID Then Exit For
                            ElseIf LogsMethodLaunch = 8 Then
                                If x > Group5 Then Exit For
                            ElseIf LogsMethodLaunch = 9 Then
                                If x > FacilityID Then Exit For
                            ElseIf LogsMethodLaunch = 10 Then
                                If x > Group10 Then Exit For
                            ElseIf LogsMethodLaunch = 11 Then
                                If x > Group11 Then Exit For
                            ElseIf LogsMethodLaunch = 12 Then
                                If x > Group12 Then Exit For
                            ElseIf LogsMethodLaunch = 13 Then
                                If x > Group13 Then Exit For
                            ElseIf LogsMethodLaunch = 14 Then
                                If x > Group14 Then Exit For
                            ElseIf LogsMethodLaunch = 15 Then
                                If x > Group15 Then Exit For
                            ElseIf LogsMethodLaunch = 16 Then
                                If x > Group8 Then Exit For

                            End If
                        End If

                        ' Rows of the step's category or pair are written to the next destination
                        ' position.
                        If SiteRowID = LogsMethodNum Or SiteRowID = LogsMethodNum + LogsMethodX Then
                            FromLocRows += 1
                            SelectedCount += 1
                            ' FromLocation records the step's first source position.
                            If FromLocation = 0 Then FromLocation = x
                            x2 = 0
                            ' Walks the second table to the row numbered FromLocRows. If that
                            ' number exceeds its row count, nothing is written for this source
                            ' row.
                            For Each DestinationSite As Database1DataSet.SiteLocationRow In userDataModelA.Rows
                                x2 += 1

                                If x2 = FromLocRows Then
                                    ' Every field except ID is copied, so the destination keeps
                                    ' its key while taking the source contents in sorted order.
                                    DestinationSite.LSZipLocID = FindSite.LSZipLocID
                                    DestinationSite.SiteName = FindSite.SiteName
                                    DestinationSite.City = FindSite.City
                                    DestinationSite.State = FindSite.State
                                    DestinationSite.ZipCode = FindSite.ZipCode
                                    DestinationSite._Region = FindSite._Region
                                    DestinationSite.Latitude = FindSite.Latitude
                                    DestinationSite.Longitude = FindSite.Longitude
                                    DestinationSite.Address = FindSite.Address
                                    DestinationSite.SiteCategories = FindSite.SiteCategories
                                    DestinationSite.Notes = FindSite.Notes
                                    DestinationSite.NewSiteName = FindSite.NewSiteName
                                    DestinationSite.Quantity1 = FindSite.Quantity1
                                    DestinationSite.Trans1 = FindSite.Trans1
                                    DestinationSite.Prdt1 = FindSite.Prdt1
                                    DestinationSite.NewSiteName1 = FindSite.NewSiteName1
                                    DestinationSite.Quantity2 = FindSite.Quantity2
                                    DestinationSite.Trans2 = FindSite.Trans2
                                    DestinationSite.Prdt2 = FindSite.Prdt2
                                    DestinationSite.NewSiteName2 = FindSite.NewSiteName2
                                    DestinationSite.Quantity3 = FindSite.Quantity3
                                    DestinationSite.Trans3 = FindSite.Trans3
                                    DestinationSite.Prdt3 = FindSite.Prdt3
                                    DestinationSite.NewSiteName3 = FindSite.NewSiteName3
                                    DestinationSite.Quantity4 = FindSite.Quantity4
                                    DestinationSite.Trans4 = FindSite.Trans4
                                    DestinationSite.Prdt4 = FindSite.Prdt4
                                    DestinationSite.NewSiteName4 = FindSite.NewSiteName4
                                    DestinationSite.Quantity5 = FindSite.Quantity5
                                    DestinationSite.Trans5 = FindSite.Trans5
                                    DestinationSite.Prdt5 = FindSite.Prdt5
                                    DestinationSite.NewSiteName5 = FindSite.NewSiteName5
                                    DestinationSite.SiteName1 = FindSite.SiteName1
                                    DestinationSite.SiteName2 = FindSite.SiteName2
                                    DestinationSite.SiteName3 = FindSite.SiteName3
                                    DestinationSite.SiteName4 = FindSite.SiteName4
                                    DestinationSite.SiteName5 = FindSite.SiteName5
                                    DestinationSite.AddSiteName1 = FindSite.AddSiteName1
                                    DestinationSite.AddSiteName2 = FindSite.AddSiteName2
                                    DestinationSite.AddSiteName3 = FindSite.AddSiteName3
                                    DestinationSite.AddSiteName4 = FindSite.AddSiteName4
                                    DestinationSite.AddSiteName5 = FindSite.AddSiteName5
                                    DestinationSite.Country = FindSite.Country
                                    ' After the plain copy, tagged values are lowered again: by 2
                                    ' for rows read as 34 or 18, and by 3 for rows read as 19,
                                    ' undoing the marks made during ranking.
                                    If SiteRowID = 34 Then DestinationSite.SiteCategories = FindSite.SiteCategories - 2
                                    If SiteRowID = 18 Then DestinationSite.SiteCategories = FindSite.SiteCategories - 2
                                    If SiteRowID = 19 Then DestinationSite.SiteCategories = FindSite.SiteCategories - 3
                                    Exit For
                                End If
                            Next

                        End If
                    Next
                End If
            Next

            ' Saves the reordered contents of the second table.
            accessDataA.Update(userDataModelA)

            ' Releases the first adapter and drops the references to it and its table.
            If accessData IsNot Nothing Then
                accessData.Dispose()
                accessData.Connection.Close()
                accessData = Nothing
                userDataModel = Nothing
            End If

            If accessDataA IsNot Nothing Then
                accessDataA.Dispose()
                accessDataA.Connection.Close()
                accessDataA = Nothing
                userDataModelA = Nothing
            End If

        ElseIf accessData IsNot Nothing Then
            ' On a call that does not rewrite, only the first adapter was created, so only it is
            ' released.
            accessData.Dispose()
            accessData.Connection.Close()
            accessData = Nothing
            userDataModel = Nothing
        End If
    End Sub

End Class
