' Works out how many optimization iterations to run and the tolerance factor Delta, from the
' confidence level and the site counts. It also shows infeasibility warnings and splits
' three-digit category codes into a product part and a site part. It checks whether two product
' categories may be paired under the active version flags, and reads a link number from a demand
' string. These methods share class fields rather than parameters: OptIterations, Delta, tfactor,
' minGreenfieldDistance, CurrentTestCategory, intStopProcessing, StopNow and DisplayOn. When a
' category pairing is not allowed, testCategory stops processing through those shared flags.
Option Explicit On

Imports System.Math

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    '2/2/15

    '1/4/16

    '6/24/16

    '7/5/16

    '3/25/19

    '4/28/20

    '2/11/21

    '9/15/21

    '7/13/22

    '3/1/24
    Private Function OptIterations_Calculation(ByVal txtOptIterations As String, ByVal IntIterations As Integer, ByVal intViableSites As Integer, ByVal intViableGreenfieldSites As Integer, ByVal intNumberofSelectedDCs As Integer, ByVal tempNumberSites As Integer, ByVal seeddist As Decimal) As Integer

        '1/22/15
        '9/12/15
        If tempNumberSites = 1 Then
            ' Sets the shared minGreenfieldDistance before the iteration count is worked out. A
            ' single site gets a fixed 99, and a site count of zero leaves the previous value in
            ' place.
            minGreenfieldDistance = 99
        ElseIf tempNumberSites <> 0 Then

            ' For example, seeddist = 10000 and tempNumberSites = 10 give 10000 / 10 = 1000, then
            ' 1000 / PI ≈ 318.3, then / 10 ≈ 31.83, then the square root ≈ 5.64, then / PI ≈ 1.80,
            ' and CInt rounds that to 2.
            minGreenfieldDistance = CInt(Sqrt(CDbl(seeddist / tempNumberSites) / PI / tempNumberSites) / PI)

        End If

        '5/24/11
        If txtOptIterations = "auto" Or txtOptIterations = "Auto" Or IntIterations = 9999 Then

            '9/20/21
            If mConfidenceLevel > 100 Then
                ' Delta grows with mConfidenceLevel in four bands. Level 101 gives 1.5 + 7 * 0.5 =
                ' 5.0, level 95 gives 1.75 and level 99 gives 3.75. Level 90 gives 1.5 and level
                ' 94 gives 1.7. Level 85 gives 1.375 and level 80 gives 1.25.
                Delta = 1.5 + (mConfidenceLevel - 94) * 0.5
            ElseIf mConfidenceLevel >= 95 Then
                Delta = 1.25 + (mConfidenceLevel - 94) * 0.5
            ElseIf mConfidenceLevel >= 90 And mConfidenceLevel < 95 Then
                Delta = 1.5 + (mConfidenceLevel - 90) * 0.05
            Else
                Delta = 1.25 + (mConfidenceLevel - 80) * 0.025
            End If

            'Use t-Distribution for smaller sample sizes . . .
            tfactor = tDistribution()

            '5/18/13
            If mGreenfield = True Then
                ' With greenfield on, greenfield candidates count as viable sites in every formula
                ' below.
                intViableSites = intViableSites + intViableGreenfieldSites
            End If

            '4/23/14
            If UseSelectedSitesAsCandidateDCs = True Then
                ' intNumberofSelectedDCs is passed ByVal, so zeroing it here only changes the
                ' formulas in this call. Every site then counts as free to choose.
                intNumberofSelectedDCs = 0
            End If

            '9/20/21
            'Demand-Based Approach (based upon Demand at each Site . . .)
            If tempNumberSites = 1 And tempNumberSites > intNumberofSelectedDCs Then

                '9/29/21
                'removed upper limit using factor applied to "intViableSites" 
                If (intViableSites - intNumberofSelectedDCs) * Sqrt(tempNumberSites - intNumberofSelectedDCs) > 99 Then
                    ' With one site and no selected DCs, the square-root term is 1, so the count
                    ' is simply the number of viable sites. For example, 150 viable sites give 150
                    ' iterations, and anything at or below 99 is raised to 99.
                    OptIterations = CInt((intViableSites - intNumberofSelectedDCs) * Sqrt(tempNumberSites - intNumberofSelectedDCs))
                Else
                    OptIterations = 99
                End If

            ElseIf tempNumberSites >= 1 And tempNumberSites > intNumberofSelectedDCs Then

                ' The divisor is the square root of the sites still to be chosen beyond one. It is
                ' only used when some DCs are already selected. Otherwise it is 1, so the count
                ' scales linearly with the sites to choose.
                If tempNumberSites - intNumberofSelectedDCs - 1 > 0 And intNumberofSelectedDCs > 0 Then
                    decDummy = Sqrt(tempNumberSites - intNumberofSelectedDCs - 1)
                Else
                    decDummy = 1.0000000000000000
                End If

                'if more than 99 points avail . . .
                If CInt((intViableSites - intNumberofSelectedDCs) * (CDec(tempNumberSites - intNumberofSelectedDCs) / decDummy) * Delta * tfactor) > 99 Then
                    ' Example with tfactor = 1: 50 viable sites, no selected DCs, 5 sites and
                    ' Delta 1.75 give 50 * 5 * 1.75 = 437.5, which rounds to 438. The cap here
                    ' would be 999 * 1.75 = 1748.25, so 438 stands.
                    OptIterations = CInt((intViableSites - intNumberofSelectedDCs) * (CDec(tempNumberSites - intNumberofSelectedDCs) / decDummy) * Delta * tfactor)
                    If CDec(OptIterations) > 999 * Delta Then OptIterations = CInt(999 * Delta)
                Else
                    OptIterations = 99
                End If

            Else

                ' Reached when the site count is zero or not above the number of selected DCs, so
                ' a 99-iteration floor is used.
                OptIterations = 99

            End If

            ' Every count is capped at 9999 in both OptIterations and IntIterations. The capped
            ' IntIterations feeds the permutation check below.
            If OptIterations < 9999 Then
                IntIterations = OptIterations
            Else
                OptIterations = 9999
                IntIterations = 9999
            End If

            ' When fewer distinct permutations exist than the planned iterations, the count drops
            ' to the permutation count. Values of 1 or less are ignored.
            If sPermutations > 1 And sPermutations < IntIterations Then
                IntIterations = CInt(sPermutations)
                OptIterations = CInt(sPermutations)
            End If

        Else

            '3/17/12
            If IsNumeric(txtOptIterations) Then
                ' A numeric entry is taken as given, up to the 9999 cap. A non-numeric entry other
                ' than auto leaves both OptIterations and Delta as they were.
                OptIterations = CInt(txtOptIterations)

                If OptIterations < 9999 Then
                    IntIterations = OptIterations
                Else
                    OptIterations = 9999
                    IntIterations = 9999
                End If

                '9/20/21
                If mConfidenceLevel > 100 Then
                    ' In manual mode a level above 100 gives a fixed Delta of 4.5 instead of the
                    ' growing value used in auto mode. The other bands match auto mode.
                    Delta = 4.5
                ElseIf mConfidenceLevel >= 95 Then
                    Delta = 1.25 + (mConfidenceLevel - 94) * 0.5
                ElseIf mConfidenceLevel >= 90 And mConfidenceLevel < 95 Then
                    Delta = 1.5 + (mConfidenceLevel - 90) * 0.05
                Else
                    Delta = 1.25 + (mConfidenceLevel - 80) * 0.025
                End If

            End If

        End If

        ' IntIterations is passed ByVal, so the caller sees only this returned value and the
        ' shared fields set above.
        OptIterations_Calculation = OptIterations

    End Function


    '4/23/20
    Private Sub MessageCode(ByRef errorCode As Integer, ByVal errorRef As Integer)

        ' Codes 1 and 2 each show one warning and then set errorCode to -1 through ByRef, so the
        ' caller can tell the message was shown. Any other code is left unchanged and shows
        ' nothing.
        If errorCode = 1 Then

            ' Reference 24 adds the check for simultaneous inbound and outbound optimization. It
            ' leaves out the locked-region hint that the other references show.
            If errorRef = 24 Then

                MessageBox.Show("Check:" & vbNewLine & vbNewLine & _
                                "  o Make sure that 'Optimize Inbound and Outbound Simultaneously' is turned OFF." & vbNewLine & " " & vbNewLine & _
                                "  o 'Number of Sites' entered may exceed number of selected or candidate Distribution Sites." & vbNewLine & " " & vbNewLine & _
                                "  o Distance to Customer Sites may exceed the Service Radius when using Svc Radius 'Strict Limits' option." & vbNewLine & " " & vbNewLine & _
                                "  o Turn on 'Greenfield Solution' to expand the number of possible Distribution Sites." & vbNewLine & " " & vbNewLine & _
                                "  o Select Capacity Limits OFF in Display Parameters/Network Optimization if demand exceeds DC capacity" & vbNewLine & " " & vbNewLine & _
                                "  o When using Supplier/Lnks make sure links are feasible or turn ON 'Optimize SKU-Level Inbound Assignments'" & vbNewLine & " " & vbNewLine & _
                                "  o Select appropriate number of Distribution Sites for 'Selected Site' option." & vbNewLine & " " & vbNewLine & _
                                "  o Solution may be bounded.  Try turning PreSort OFF under Display Parameters/Network Optimization." & vbNewLine & " " & vbNewLine & _
                                "  o Make sure that Sources with Mode 'Sea', 'Air' or 'Port' have a Corresponding and Feasible Port of Entry ", (" Solution is InFeasible (ref# v00" & errorRef.ToString & ") . . ."), MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Else

                MessageBox.Show("Check:" & vbNewLine & vbNewLine & _
                                "  o 'Number of Sites' entered may exceed number of selected or candidate Distribution Sites." & vbNewLine & " " & vbNewLine & _
                                "  o Distance to Customer Sites may exceed the Service Radius when using Svc Radius 'Strict Limits' option." & vbNewLine & " " & vbNewLine & _
                                "  o Turn on 'Greenfield Solution' to expand the number of possible Distribution Sites." & vbNewLine & " " & vbNewLine & _
                                "  o Select Capacity Limits OFF in Display Parameters/Network Optimization if demand exceeds DC capacity" & vbNewLine & " " & vbNewLine & _
                                "  o When using Supplier/Lnks make sure links are feasible or turn ON 'Optimize SKU-Level Inbound Assignments'" & vbNewLine & " " & vbNewLine & _
                                "  o Select appropriate number of Distribution Sites for 'Selected Site' option." & vbNewLine & " " & vbNewLine & _
                                "  o Solution may be bounded.  Try turning PreSort OFF under Display Parameters/Network Optimization." & vbNewLine & " " & vbNewLine & _
                                "  o Can't find matching Region.  If Customer Sites are 'Locked', make sure there is a matching DC and 'Region' ID." & vbNewLine & " " & vbNewLine & _
                                "  o Make sure that Sources with Mode 'Sea', 'Air' or 'Port' have a Corresponding and Feasible Port of Entry ", (" Solution is InFeasible (ref# v00" & errorRef.ToString & ") . . ."), MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End If

            ' Marks the error as reported so the caller does not warn again for the same code.
            errorCode = -1

        ElseIf errorCode = 2 Then

            MessageBox.Show("Check:" & vbNewLine & vbNewLine & _
                            "  o 'Number of Sites' entered may exceed selected or candidate Distribution Sites." & vbNewLine & " " & vbNewLine & _
                            "  o Fleet Optimization options only use 'Selected' Distribution Sites and Cross Dock Sites." & vbNewLine & " " & vbNewLine & _
                            "  o Route Optimization requires Stop 'Region' ID to match appropriate Distribution or Cross Dock Site 'Region' ID" & vbNewLine & " " & vbNewLine & _
                            "    Validate Regions or Check 'Optimize Depot Assignments'" & vbNewLine & _
                            "    in Display Parameters/Transportation Optimization. " & vbNewLine & " " & vbNewLine & _
                            "  o Select appropriate Distribution Site(s) with sufficient facility capacity for Fleet/Route Optimization options." & vbNewLine & " " & vbNewLine & _
                            "  o Select appropriate number of Customer Sites or turn OFF 'Include Only Selected Customers in the Model'" & vbNewLine & " " & vbNewLine & _
                            "  o Number of 'Vehicles' entered may be 0 or may not match Distribution Site 'Vehicle Type'.", (" Solution is InFeasible (ref# v00" & errorRef.ToString & ") . . ."), MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' Same reset as code 1. Code 2 covers fleet and route optimization rather than network
            ' optimization.
            errorCode = -1

        End If

    End Sub

    '2/4/24
    '11/30/23
    Private Function ReadSiteCategory(ByVal SiteCategory As Integer, ByVal Category As String) As Integer

        ' A category code holds the product group in its hundreds digit and the site category in
        ' the last two digits. For "SiteCategories", 305 returns 5, and values below 100,
        ' negatives included, are returned as they are.
        If Category = "SiteCategories" Then

            If SiteCategory < 100 Then
                ReadSiteCategory = SiteCategory
            ElseIf SiteCategory >= 800 And SiteCategory < 900 Then
                ' The 800 band is tested before the others, but each band is disjoint, so the
                ' order does not change the result. Codes of 900 or more match no branch and
                ' return the Integer default of 0.
                ReadSiteCategory = SiteCategory - 800
            ElseIf SiteCategory >= 100 And SiteCategory < 200 Then
                ReadSiteCategory = SiteCategory - 100
            ElseIf SiteCategory >= 200 And SiteCategory < 300 Then
                ReadSiteCategory = SiteCategory - 200
            ElseIf SiteCategory >= 300 And SiteCategory < 400 Then
                ReadSiteCategory = SiteCategory - 300
            ElseIf SiteCategory >= 400 And SiteCategory < 500 Then
                ReadSiteCategory = SiteCategory - 400
                '11/30/23
            ElseIf SiteCategory >= 500 And SiteCategory < 600 Then
                ReadSiteCategory = SiteCategory - 500
            ElseIf SiteCategory >= 600 And SiteCategory < 700 Then
                ReadSiteCategory = SiteCategory - 600
            ElseIf SiteCategory >= 700 And SiteCategory < 800 Then
                ReadSiteCategory = SiteCategory - 700
            End If

        ElseIf Category = "ProductCategory" Then

            ' For "ProductCategory", the result is the hundreds digit, so 305 returns 3 and
            ' anything below 100 returns 0. Any other Category string returns 0.
            If SiteCategory < 100 Then
                ReadSiteCategory = 0
            ElseIf SiteCategory >= 800 And SiteCategory < 900 Then
                ReadSiteCategory = 8
            ElseIf SiteCategory >= 100 And SiteCategory < 200 Then
                ReadSiteCategory = 1
            ElseIf SiteCategory >= 200 And SiteCategory < 300 Then
                ReadSiteCategory = 2
            ElseIf SiteCategory >= 300 And SiteCategory < 400 Then
                ReadSiteCategory = 3
            ElseIf SiteCategory >= 400 And SiteCategory < 500 Then
                ReadSiteCategory = 4
                '11/30/23
            ElseIf SiteCategory >= 500 And SiteCategory < 600 Then
                ReadSiteCategory = 5
            ElseIf SiteCategory >= 600 And SiteCategory < 700 Then
                ReadSiteCategory = 6
            ElseIf SiteCategory >= 700 And SiteCategory < 800 Then
                ReadSiteCategory = 7
            End If

        End If


    End Function

    '1/15/18
    '7/13/22
    'Basic Logix Version is based on Product Category 1 (Car & Light Trucks) and 2 (Heavy Trucks) Processing . . .
    Private Function testCategory(ByVal fromCategory As Integer, ByVal toCategory As Integer) As Integer

        'Initialize value
        CurrentTestCategory = -1

        '7/5/16
        '4/8/20
        If GeneralFunctions.mDemo = 1 Or GeneralFunctions.mDemo = 3 Then

            '6/4/23
            If (toCategory = 0 Or toCategory = 8 Or toCategory = 1) And (fromCategory = 0 Or fromCategory = 8 Or fromCategory = 1) Then
                ' testCategory returns 1 when one side is the catch-all category 0 or 8, and 2 for
                ' a specific match. It returns 0 for no match and -1 when processing must stop.
                ' CurrentTestCategory receives the matched category, is 0 for a catch-all match,
                ' and stays -1 otherwise. Demo modes 1 and 3 accept only pairs drawn from 0, 8 and
                ' 1.
                CurrentTestCategory = 0
                testCategory = 1
            Else
                'Demo Version limited to Product Category = 1 Only . . .
                If intStopProcessing <> -1 Then
                    ' intStopProcessing is set to -1 right after, so the message appears only once
                    ' however many pairs fail.
                    MessageBox.Show("Demo and Basic Plan Versions only support Product Group 1", "Processing Error")
                End If
                intStopProcessing = -1

                ' StopNow = 2, the disabled display and the terminate summary together end the
                ' current run.
                StopNow = 2

                '4/28/20
                DisplayOn = False
                Call DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")

                '2/11/20
                '7/16/23
                testCategory = -1
            End If

            '11/30/23
        ElseIf PremiumVersionOn Or ProLogixVersion = 1 Or ProLogixVersion = 9 Then

            ' Categories 0 and 8 pair with anything. Equal categories pair, 6 pairs with 1 or 2,
            ' and 7 pairs with 3, 4 or 5.
            If toCategory = 0 Or toCategory = 8 Or fromCategory = 0 Or fromCategory = 8 Then
                CurrentTestCategory = 0
                testCategory = 1
            ElseIf toCategory = fromCategory Then
                CurrentTestCategory = toCategory
                testCategory = 2
            ElseIf (toCategory = 1 Or toCategory = 2) And fromCategory = 6 Then
                ' In a pairing with the group category 6 or 7, CurrentTestCategory is set to the
                ' more specific side. For example, from 6 to 2 gives 2, and from 7 to 4 gives 4.
                CurrentTestCategory = toCategory
                testCategory = 2
            ElseIf (fromCategory = 1 Or fromCategory = 2) And toCategory = 6 Then
                CurrentTestCategory = fromCategory
                testCategory = 2
            ElseIf (toCategory = 3 Or toCategory = 4 Or toCategory = 5) And fromCategory = 7 Then
                CurrentTestCategory = toCategory
                testCategory = 2
            ElseIf (fromCategory = 3 Or fromCategory = 4 Or fromCategory = 5) And toCategory = 7 Then
                CurrentTestCategory = fromCategory
                testCategory = 2
            Else
                testCategory = 0
            End If

        Else
            '10/26/23
            If toCategory = 0 Or toCategory = 8 Or fromCategory = 0 Or fromCategory = 8 Then
                ' The remaining version follows the same rules, except that categories 3, 4 and 5
                ' never pair with themselves. Pairing them with 7 stops processing instead of
                ' returning 0.
                CurrentTestCategory = 0
                testCategory = 1
            ElseIf toCategory = fromCategory And toCategory <> 3 And toCategory <> 4 And toCategory <> 5 Then
                ' Equal categories 3, 4 or 5 skip this branch. They also match none of the
                ' branches below, so they end in testCategory = 0.
                CurrentTestCategory = toCategory
                testCategory = 2
            ElseIf (toCategory = 1 Or toCategory = 2) And fromCategory = 6 Then
                CurrentTestCategory = toCategory
                testCategory = 2
            ElseIf (fromCategory = 1 Or fromCategory = 2) And toCategory = 6 Then
                CurrentTestCategory = fromCategory
                testCategory = 2
            ElseIf (toCategory = 3 Or toCategory = 4 Or toCategory = 5) And fromCategory = 7 Then
                'Basic Logix Version . . .
                If intStopProcessing <> -1 Then
                    ' Uses the same once-only message guard and stop sequence as the demo branch.
                    MessageBox.Show("Basic Logix only supports Product Groups 1 and 2. Upgrade to ProLogix.", "Processing Error")
                End If
                intStopProcessing = -1

                StopNow = 2

                '4/28/20
                DisplayOn = False
                Call DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")

                '2/11/20
                '7/16/23
                testCategory = -1
            ElseIf (fromCategory = 3 Or fromCategory = 4 Or fromCategory = 5) And toCategory = 7 Then
                ' This mirror case, with 3, 4 or 5 as the source and 7 as the target, stops
                ' processing the same way. It also resets CurrentTestCategory explicitly.
                If intStopProcessing <> -1 Then
                    MessageBox.Show("Basic Logix only supports Product Groups 1 and 2. Upgrade to ProLogix.", "Processing Error")
                End If
                intStopProcessing = -1

                StopNow = 2

                '4/28/20
                DisplayOn = False
                Call DisplaySummary("Terminate Procedure", "   ", "   ", "   ", "   ", "   ", "   ")

                '2/11/20
                '7/16/23
                CurrentTestCategory = -1

                testCategory = -1
            Else
                testCategory = 0
            End If

        End If

    End Function

    '3/7/13
    Friend Shared Function parsLink(ByVal counter As Integer, ByVal link As String, ByVal strDemand As String) As Long

        ' parsLink reads entries of the form counter(link) or counter[link], separated by commas.
        ' It returns the link as a Long when counter has an entry whose bracketed text equals
        ' link. It returns -1 when counter has a bracket but none matches, and 0 when counter has
        ' no bracket at all.
        Dim i As Integer, j As Integer, temp As String
        Dim indexpointer As Integer = 0

        temp = ""

        If String.IsNullOrEmpty(strDemand) Then

            parsLink = 0

        Else

            'Demand missing
            If strDemand.Length = 0 Or strDemand.Length = 1 Then

                parsLink = 0

            Else

                ' temp collects the text since the last comma, so at an opening bracket it holds
                ' that entry's counter. After a counter that does not match, the bracket is not
                ' added and temp keeps growing until the next comma clears it.
                For i = 0 To strDemand.Length - 1
                    'Skip character if a comma, open or closed square bracket . . .
                    If strDemand.Substring(0)(i) = "," Then
                        temp = ""
                    ElseIf strDemand.Substring(0)(i) = "(" Or strDemand.Substring(0)(i) = "[" Then
                        ' For example, counter 3, link "12" and demand "2(7),3(12)" skip the "2"
                        ' entry. They then match "3" and read "12" up to the closing bracket.
                        If temp = CStr(counter) Then
                            indexpointer = i
                            temp = ""
                            For j = indexpointer + 1 To strDemand.Length - 1
                                'Skip character if a comma or open square bracket . . .                   *** allow for embedded Links
                                If strDemand.Substring(0)(j) = "," Or strDemand.Substring(0)(j) = "(" Or strDemand.Substring(0)(j) = "[" Then
                                    temp = ""
                                    Exit For
                                    'else add character to temp until closing square bracket is encountered . . .
                                ElseIf strDemand.Substring(0)(j) = ")" Or strDemand.Substring(0)(j) = "]" Then

                                    'Find supply value . . .                                          *** allow for embedded Links
                                    If temp = link Then
                                    Else
                                        Continue For
                                    End If

                                    ' The returned value is the matched link text turned into a
                                    ' Long, so in the example above the result is 12.
                                    parsLink = CLng(temp)
                                    '3/22/17
                                    Exit Function

                                Else

                                    temp = temp & strDemand.Substring(0)(j)

                                End If

                            Next

                        End If

                    Else

                        ' Closing brackets outside a matched entry are added to temp here. A later
                        ' comma clears them.
                        temp = temp & strDemand.Substring(0)(i)

                    End If

                Next

                ' indexpointer is only set when a counter matched an opening bracket. It is never
                ' 0 in that case, since the counter text is never empty. For example, "3(5)" with
                ' link "12" returns -1.
                If indexpointer = 0 Then
                    'no link
                    parsLink = 0
                Else
                    'link out
                    parsLink = -1
                End If

            End If

        End If

    End Function

End Class
