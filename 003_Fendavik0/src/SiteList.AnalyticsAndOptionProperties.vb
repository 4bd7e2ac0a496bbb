' Handles clicks on the analytics screen, exposes the control's option flags and settings as
' public properties, and provides numeric helpers for demand strings, rates and confidence tables.
' The click handlers either swap the positions of the three metric group boxes or forward the
' click to another button. Each property reads and writes one backing field, and other code in the
' class acts on those fields. parsString sums the bracketed values of matching entries in a demand
' string. tDistribution turns mOpt100Pt and mConfidenceLevel into a factor, and
' tDistribution_inverse maps a factor back to a confidence figure inside the same bracket.
Imports System
Imports System.Data.SqlClient
Imports System.Data.Common
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

#Region "Move Analytics Screen"
    ''' <summary>
    ''' Shared by the button, its label and its panel, so a click on any of them does the same
    ''' thing.
    ''' </summary>
    Private Sub btnMoveAnalytics_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMoveAnalytics.Click, Label75.Click, Panel10.Click
        ' On TabPage0 the three group boxes rotate one slot. If Optimum, Sim and Data sit at X 0,
        ' 300 and 600, one click puts Optimum at 300, Sim at 600 and Data at 0. Three clicks bring
        ' back the starting layout.
        If AnalyticsScreen.SelectedTab Is TabPage0 Then
            ' All three X values and the panel Y are read before any control moves, because each
            ' assignment below overwrites a location that a later line still needs.
            Dim OptX As Integer = grpOptimum.Location.X
            Dim SimX As Integer = grpSimSolution.Location.X
            Dim DataX As Integer = grpDataSetComponents.Location.X
            Dim PanelDataY As Integer = pnlOptimizationMetrics.Location.Y

            ' The groups are pinned to Y 0, so any earlier vertical offset is lost.
            grpOptimum.Location = New Point(SimX, 0)
            grpSimSolution.Location = New Point(DataX, 0)
            grpDataSetComponents.Location = New Point(OptX, 0)

            ' Each metric panel follows its group to the group's new X plus 2 and keeps the Y it
            ' shared with the others before the move.
            pnlOptimizationMetrics.Location = New Point(SimX + 2, PanelDataY)
            pnlSimulationMetrics.Location = New Point(DataX + 2, PanelDataY)
            pnlDataMetrics.Location = New Point(OptX + 2, PanelDataY)
        ElseIf AnalyticsScreen.SelectedTab Is TabPage2 Then
            ' On every tab except TabPage0, both branches delegate to btnUpMetric, so that
            ' button's handler decides what happens there.
            btnUpMetric.PerformClick()
        Else
            btnUpMetric.PerformClick()
        End If
    End Sub

    Private Sub Label139_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label139.Click

    End Sub

    ''' <summary>
    ''' Clicks on the CO2 labels and rich text boxes are forwarded to btnCO2, so the whole area acts
    ''' as one button.
    ''' </summary>
    Private Sub btnCO2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblOptCO2.Click, lblSimCO2.Click, RTBOptCO2.Click, RTBSimCO2.Click, Label141.Click, Label140.Click
        btnCO2.PerformClick()
    End Sub
#End Region

#Region "Variables"
    ''' <summary>
    ''' Indexed access to mInTransRate with no range check. An index outside the collection fails in
    ''' the collection itself, not here.
    ''' </summary>
    Public Property InTransRate(ByVal index As Integer) As Decimal
        Get
            Return mInTransRate(index)
        End Get
        Set(ByVal value As Decimal)
            mInTransRate(index) = value
        End Set
    End Property

#End Region

#Region "Read / Write PROPERTY SPECIFICATION"
    ''' <summary>
    ''' This property and every one below it stores and returns its field directly, with no
    ''' validation, conversion or side effect. Any reaction to a change must come from the code that
    ''' reads the field.
    ''' </summary>
    Public Property SrvRadius() As Decimal
        Set(ByVal value As Decimal)
            mSrvRadius = value
        End Set
        Get
            Return mSrvRadius
        End Get
    End Property
    Public Property ShowDetailsButtonClicked() As Boolean
        Set(ByVal value As Boolean)
            mShowDetailsClicked = value
        End Set
        Get
            Return mShowDetailsClicked
        End Get
    End Property
    Public Property HubandSpokeButtonClicked() As Boolean
        Set(ByVal value As Boolean)
            mHubandSpokeClicked = value
        End Set
        Get
            Return mHubandSpokeClicked
        End Get
    End Property
    ''' <summary>
    ''' The public name differs from the field it reads and writes (CrossDockForcedOn), which
    ''' matters when searching for uses.
    ''' </summary>
    Public Property CrossDockForcedClicked() As Boolean
        Set(ByVal value As Boolean)
            CrossDockForcedOn = value
        End Set
        Get
            Return CrossDockForcedOn
        End Get
    End Property
    Public Property UpdateRouteData() As Boolean
        Set(ByVal value As Boolean)
            UpdateRouteDataOn = value
        End Set
        Get
            Return UpdateRouteDataOn
        End Get
    End Property
    ''' <summary>
    ''' Despite its name, this property stores only the Boolean USDateFormatOn and never holds a
    ''' format string.
    ''' </summary>
    Public Property DateFormat() As Boolean
        Set(ByVal value As Boolean)
            USDateFormatOn = value
        End Set
        Get
            Return USDateFormatOn
        End Get
    End Property
    Public Property OptimizeDepots() As Boolean
        Set(ByVal value As Boolean)
            OptimizeDepotsOn = value
        End Set
        Get
            Return OptimizeDepotsOn
        End Get
    End Property
    Public Property MixPickupsandDeliveries() As Boolean
        Set(ByVal value As Boolean)
            MixPickupsandDeliveriesOn = value
        End Set
        Get
            Return MixPickupsandDeliveriesOn
        End Get
    End Property
    Public Property DriverVehicleSchedule() As Boolean
        Set(ByVal value As Boolean)
            DriverVehicleScheduleOn = value
        End Set
        Get
            Return DriverVehicleScheduleOn
        End Get
    End Property
    Public Property InsertStopsOptimization() As Boolean
        Set(ByVal value As Boolean)
            InsertStopsOptimizationOn = value
        End Set
        Get
            Return InsertStopsOptimizationOn
        End Get
    End Property
    Public Property InsertStopsOnExistingRtes() As Boolean
        Set(ByVal value As Boolean)
            InsertStopsOnExistingRtesOnly = value
        End Set
        Get
            Return InsertStopsOnExistingRtesOnly
        End Get
    End Property
    Public Property ProductCost() As Boolean
        Set(ByVal value As Boolean)
            ProductCostOn = value
        End Set
        Get
            Return ProductCostOn
        End Get
    End Property
    Public Property TotalNetwork() As Boolean
        Set(ByVal value As Boolean)
            TotalNetworkON = value
        End Set
        Get
            Return TotalNetworkON
        End Get
    End Property
    Public Property InboundForcedClicked() As Boolean
        Set(ByVal value As Boolean)
            InboundForcedOn = value
        End Set
        Get
            Return InboundForcedOn
        End Get
    End Property
    Public Property OptimizeOutboundANDInboundSimultaneously() As Boolean
        Set(ByVal value As Boolean)
            mOptimizeOutboundANDInboundSimultaneously = value
        End Set
        Get
            Return mOptimizeOutboundANDInboundSimultaneously
        End Get
    End Property
    Public Property SourcingButtonClicked() As Boolean
        Set(ByVal value As Boolean)
            mSourcingSolutionClicked = value
        End Set
        Get
            Return mSourcingSolutionClicked
        End Get
    End Property
    Public Property DeselectedButtonClicked() As Boolean
        Set(ByVal value As Boolean)
            mDeselectedClicked = value
        End Set
        Get
            Return mDeselectedClicked
        End Get
    End Property
    ''' <summary>
    ''' The stored value is what tDistribution compares against its brackets. Values above 100 and
    ''' the single value 80 are handled there.
    ''' </summary>
    Public Property Confidence() As Integer
        Set(ByVal value As Integer)
            mConfidenceLevel = value
        End Set
        Get
            Return mConfidenceLevel
        End Get
    End Property
    Public Property OutofRouteMileage() As Integer
        Set(ByVal value As Integer)
            mOutofRouteMileagePercentage = value
        End Set
        Get
            Return mOutofRouteMileagePercentage
        End Get
    End Property
    Public Property TimeWindowAllowance() As Integer
        Set(ByVal value As Integer)
            mTimeWindowAllowance = value
        End Set
        Get
            Return mTimeWindowAllowance
        End Get
    End Property
    Public Property PupDeliveryAllowance() As Integer
        Set(ByVal value As Integer)
            mPupDeliveryAllowance = value
        End Set
        Get
            Return mPupDeliveryAllowance
        End Get
    End Property
    Public Property Analytics() As Integer
        Set(ByVal value As Integer)
            AnalyticsType = value
        End Set
        Get
            Return AnalyticsType
        End Get
    End Property
    Public Property Greenfield() As Boolean
        Set(ByVal value As Boolean)
            mGreenfield = value
        End Set
        Get
            Return mGreenfield
        End Get
    End Property
    Public Property GreenfieldRates() As Boolean
        Set(ByVal value As Boolean)
            mGreenfieldRates = value
        End Set
        Get
            Return mGreenfieldRates
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes minGreenfield, so searches for the field will not show this property's
    ''' name.
    ''' </summary>
    Public Property GreenfieldDistance() As Integer
        Set(ByVal value As Integer)
            minGreenfield = value
        End Set
        Get
            Return minGreenfield
        End Get
    End Property
    Public Property ModelOnlySelectedSites() As Boolean
        Set(ByVal value As Boolean)
            ModelOnlySelectedSitesOn = value
        End Set
        Get
            Return ModelOnlySelectedSitesOn
        End Get
    End Property
    Public Property UseSelectedSitesAsCandidateDCs() As Boolean
        Set(ByVal value As Boolean)
            UseSelectedSitesAsCandidateDCsOn = value
        End Set
        Get
            Return UseSelectedSitesAsCandidateDCsOn
        End Get
    End Property
    Public Property selectedGreenfield() As Boolean
        Set(ByVal value As Boolean)
            sGreenfield = value
        End Set
        Get
            Return sGreenfield
        End Get
    End Property
    Public Property OptInbound() As Boolean
        Set(ByVal value As Boolean)
            mOptInbound = value
        End Set
        Get
            Return mOptInbound
        End Get
    End Property
    Public Property LogixExtendedDetail() As Boolean
        Set(ByVal value As Boolean)
            mLogixExtendedDetailOn = value
        End Set
        Get
            Return mLogixExtendedDetailOn
        End Get
    End Property
    Public Property Proximity() As Boolean
        Set(ByVal value As Boolean)
            mProximity = value
        End Set
        Get
            Return mProximity
        End Get
    End Property
    Public Property InbProximity() As Boolean
        Set(ByVal value As Boolean)
            mInbProximity = value
        End Set
        Get
            Return mInbProximity
        End Get
    End Property
    Public Property ShowConnections() As Boolean
        Set(ByVal value As Boolean)
            mShowConnectionsOn = value
        End Set
        Get
            Return mShowConnectionsOn
        End Get
    End Property
    Public Property RouteDisplay() As Boolean
        Set(ByVal value As Boolean)
            mRouteDisplay = value
        End Set
        Get
            Return mRouteDisplay
        End Get
    End Property
    Public Property ShowSourceViolation() As Boolean
        Set(ByVal value As Boolean)
            sourceViolation = value
        End Set
        Get
            Return sourceViolation
        End Get
    End Property
    Public Property ShowCapacityViolation() As Boolean
        Set(ByVal value As Boolean)
            capacityViolation = value
        End Set
        Get
            Return capacityViolation
        End Get
    End Property
    Public Property scapViolationON() As Boolean
        Set(ByVal value As Boolean)
            scapviolation = value
        End Set
        Get
            Return scapviolation
        End Get
    End Property
    Public Property ShowRates() As Boolean
        Set(ByVal value As Boolean)
            mShowRatesOn = value
        End Set
        Get
            Return mShowRatesOn
        End Get
    End Property
    Public Property ShowVehicles() As Boolean
        Set(ByVal value As Boolean)
            mShowVehiclesOn = value
        End Set
        Get
            Return mShowVehiclesOn
        End Get
    End Property
    Public Property VehCap() As Integer
        Set(ByVal value As Integer)
            intVehCap = value
        End Set
        Get
            Return intVehCap
        End Get
    End Property
    Public Property OptRouting() As Boolean
        Set(ByVal value As Boolean)
            mRouting = value
        End Set
        Get
            Return mRouting
        End Get
    End Property
    Public Property OptimizeSplitLoads() As Boolean
        Set(ByVal value As Boolean)
            OptimizeSplitLoadsOn = value
        End Set
        Get
            Return OptimizeSplitLoadsOn
        End Get
    End Property
    Public Property OptRoutingEdit() As Boolean
        Set(ByVal value As Boolean)
            mRoutingEdit = value
        End Set
        Get
            Return mRoutingEdit
        End Get
    End Property
    Public Property RoutingRefresh() As Boolean
        Set(ByVal value As Boolean)
            sRoutingRefresh = value
        End Set
        Get
            Return sRoutingRefresh
        End Get
    End Property
    Public Property RndTrip() As Boolean
        Set(ByVal value As Boolean)
            sRndTrip = value
        End Set
        Get
            Return sRndTrip
        End Get
    End Property
    ''' <summary>
    ''' Integer rather than Boolean, so callers can store values other than 0 and 1.
    ''' </summary>
    Public Property FleetOn() As Integer
        Set(ByVal value As Integer)
            mTLFleetOn = value
        End Set
        Get
            Return mTLFleetOn
        End Get
    End Property
    Public Property DisplayOutbound() As Boolean
        Set(ByVal value As Boolean)
            mDisplayOutbound = value
        End Set
        Get
            Return mDisplayOutbound
        End Get
    End Property
    Public Property DisplayInbound() As Boolean
        Set(ByVal value As Boolean)
            mDisplayInbound = value
        End Set
        Get
            Return mDisplayInbound
        End Get
    End Property
    Public Property MapDisplay_Outbound() As Boolean
        Set(ByVal value As Boolean)
            sMapDisplay_Outbound = value
        End Set
        Get
            Return sMapDisplay_Outbound
        End Get
    End Property
    Public Property DisplayDetail() As Boolean
        Set(ByVal value As Boolean)
            mDisplayDetail = value
        End Set
        Get
            Return mDisplayDetail
        End Get
    End Property
    ''' <summary>
    ''' An Integer stored in mSrvRadiusConstraint, even though the name reads like a click flag.
    ''' </summary>
    Public Property SrvRadiusConstraintClicked() As Integer
        Set(ByVal value As Integer)
            mSrvRadiusConstraint = value
        End Set
        Get
            Return mSrvRadiusConstraint
        End Get
    End Property
    Public Property ShowDistanceClicked() As Boolean
        Set(ByVal value As Boolean)
            mShowDistanceOn = value
        End Set
        Get
            Return mShowDistanceOn
        End Get
    End Property
    Public Property DeliveryTime() As Boolean
        Set(ByVal value As Boolean)
            DeliveryTimeOnly = value
        End Set
        Get
            Return DeliveryTimeOnly
        End Get
    End Property
    Public Property ShowTimeClicked() As Boolean
        Set(ByVal value As Boolean)
            mShowTimeOn = value
        End Set
        Get
            Return mShowTimeOn
        End Get
    End Property
    Public Property ShowStemClicked() As Boolean
        Set(ByVal value As Boolean)
            mShowStemOn = value
        End Set
        Get
            Return mShowStemOn
        End Get
    End Property
    Public Property LoadFactor() As String
        Set(ByVal value As String)
            mLoadFactor = value
        End Set
        Get
            Return mLoadFactor
        End Get
    End Property
    ''' <summary>
    ''' Integer, unlike the other Show…Clicked properties, which are Boolean.
    ''' </summary>
    Public Property ShowLoadsClicked() As Integer
        Set(ByVal value As Integer)
            mShowLoadsOn = value
        End Set
        Get
            Return mShowLoadsOn
        End Get
    End Property
    Public Property AllSitesOn() As Boolean
        Set(ByVal value As Boolean)
            mAllSitesOn = value
        End Set
        Get
            Return mAllSitesOn
        End Get
    End Property
    ''' <summary>
    ''' Returns sHideDCsWithNoDemand exactly as stored, so the public name and the field name
    ''' describe the flag differently.
    ''' </summary>
    Public Property ShowAllDCsOn() As Boolean
        Set(ByVal value As Boolean)
            sHideDCsWithNoDemand = value
        End Set
        Get
            Return sHideDCsWithNoDemand
        End Get
    End Property
    Public Property SelectedDC() As String
        Set(ByVal value As String)
            sSelectedDC = value
        End Set
        Get
            Return sSelectedDC
        End Get
    End Property
    Public Property InstallFolder() As String
        Set(ByVal value As String)
            strInstallFolder = value
        End Set
        Get
            Return strInstallFolder
        End Get
    End Property
    ''' <summary>
    ''' Reads and writes the string field txtDisplaySolution; nothing is printed here.
    ''' </summary>
    Public Property PrintSolution() As String
        Set(ByVal value As String)
            txtDisplaySolution = value
        End Set
        Get
            Return txtDisplaySolution
        End Get
    End Property
    Public Property ItemMasterDataFile() As String
        Set(ByVal value As String)
            sItemMasterDataFile = value
        End Set
        Get
            Return sItemMasterDataFile
        End Get
    End Property
    Public Property sFileFolder() As String
        Set(ByVal value As String)
            sFileFolderPath = value
        End Set
        Get
            Return sFileFolderPath
        End Get
    End Property
    ''' <summary>
    ''' Private, so only code in this class can change the inbound subtotal through it.
    ''' </summary>
    Private Property SubTotalInboundCount() As Double
        Set(ByVal value As Double)
            _SubTotalInboundCount = value
        End Set
        Get
            Return _SubTotalInboundCount
        End Get
    End Property
#End Region

#Region "Parse String and string comma count"
    ''' <summary>
    ''' This routine returns the sum of the demands listed for the counter parameter
    ''' Entries are separated by commas; the demand of an entry starts at the [ or ( and ends at the ] or ), ex: 1(25),2[10],1(5)
    ''' </summary>
    Private Function parsString(ByVal counter As String, ByVal strDemand As String, ByRef Link As Integer) As Double
        ' dblSum holds the running total, iPos holds the index of the opening bracket of the
        ' current match, and itemp holds the index where the next scan starts.
        Dim dblSum As Double = 0
        Dim iPos As Integer = 0
        Dim itemp As Integer = 0
        Dim i As Integer = 0
        Dim strItem As String = ""

        ' Link is a ByRef counter of matching entries, reset so each call counts from zero.
        Link = 0

        ' Null, empty, whitespace-only and one-character strings return 0 before any scan, with
        ' Link left at 0.
        If String.IsNullOrEmpty(strDemand) Then
            Return 0
        ElseIf String.IsNullOrWhiteSpace(strDemand) Or strDemand.Length = 1 Then
            Return 0
        End If

        ' Each pass of this loop finds the next entry whose key equals counter exactly and adds
        ' its value. Key comparison is case- and space-sensitive, so " 1" does not match "1".
        While i <= (strDemand.Length - 1)
            ' The key text builds up character by character, and a comma clears it. For counter
            ' "1" and "1(25),2[10],1(5)", the first pass stops at index 1 and the second at index
            ' 13.
            For i = itemp To strDemand.Length - 1
                If CStr(strDemand.Substring(0)(i)) = "," Then
                    strItem = ""
                ElseIf CStr(strDemand.Substring(0)(i)) = "(" Then
                    ' For a non-matching key the scan keeps going, and that entry's value
                    ' characters pile onto strItem until the next comma clears them.
                    If strItem <> counter Then Continue For
                    Link += 1
                    iPos = i
                    Exit For
                ElseIf CStr(strDemand.Substring(0)(i)) = "[" Then
                    If strItem <> counter Then Continue For
                    Link += 1
                    iPos = i
                    Exit For
                Else
                    strItem = strItem & CStr(strDemand.Substring(0)(i))
                End If
            Next i

            ' An iPos of 0 means the scan found no further match, so the running sum is returned,
            ' or -1 when it is negative. A bracket at index 0 could only follow an empty key.
            If iPos = 0 And dblSum = 0 Then
                Return 0
            ElseIf iPos = 0 And dblSum >= 0 Then
                Return dblSum
            ElseIf iPos = 0 Then
                Exit While
            End If

            ' Collects the characters between the opening bracket and the first closing ) or ].
            ' The closing bracket does not have to match the opening one.
            strItem = ""
            For i = (iPos + 1) To strDemand.Length - 1
                If CStr(strDemand.Substring(0)(i)) = ")" Then
                    ' The next scan resumes just past the closing bracket. In the example the
                    ' first entry sets itemp to 5, and the last sets it to 16, one past the final
                    ' index.
                    itemp = i + 1
                    Exit For
                ElseIf CStr(strDemand.Substring(0)(i)) = "]" Then
                    itemp = i + 1
                    Exit For
                Else
                    ' Without a closing bracket the value runs to the end of the string, i ends
                    ' past the last index, and the While exits after this value is added.
                    strItem = strItem & CStr(strDemand.Substring(0)(i))
                End If
            Next i

            ' A non-numeric value adds nothing to the sum, but Link has already counted its entry.
            Dim temp1 As Decimal
            If IsNumeric(strItem) Then
                temp1 = CDec(strItem)
            Else
                temp1 = 0
            End If

            If IsNumeric(strItem) Then
                dblSum = CDec(dblSum) + temp1
            End If
            dblSum = CDec(dblSum)

            ' Clearing iPos lets the next pass tell "no further match" apart from a found bracket.
            ' Worked result for the example: 25 + 5 = 30, Link = 2.
            iPos = 0
            strItem = ""

        End While

        ' Reached when the scan runs off the end of the string or exits on a negative sum. A
        ' negative total is reported as -1.
        If dblSum >= 0 Then
            Return dblSum
        Else
            Return -1
        End If

    End Function
    ''' <summary>
    ''' Carries one reference rate through repeated calls. The first positive numeric testValue
    ''' replaces a testRate of "0", and any later positive value that differs clears testProximity.
    ''' For example, "0" with "12" returns "12". Then "12" with "15" returns "12" and sets
    ''' testProximity to False.
    ''' </summary>
    Private Function testOptRates(ByVal index As Integer, ByVal testValue As String, ByVal testRate As String, ByRef testProximity As Boolean) As String
        ' In Visual Basic a string compared with Nothing treats Nothing as "", so empty strings
        ' are skipped as well as null ones.
        If testValue <> Nothing Then
            If IsNumeric(testValue) = True Then
                ' Zero and negative values never change the rate or the flag.
                If CDec(testValue.Trim) > 0 Then
                    ' Differences are judged on trimmed text, so "12" and "12.0" count as
                    ' different rates.
                    If testRate <> "0" And testValue.Trim <> testRate.Trim Then
                        testProximity = False
                    End If
                    If testRate.Trim = "0" Then testRate = testValue.Trim
                End If
            End If
        End If
        Return testRate
    End Function
    ''' <summary>
    ''' Returns 2.807 unless mOpt100Pt is 100, which always gives 3.291, or 99, which picks a value
    ''' from mConfidenceLevel. Any other mOpt100Pt value keeps the default.
    ''' </summary>
    Private Function tDistribution() As Decimal
        Dim input_range As Decimal = 2.807D
        'UPPER TAIL = TRUE
        If Me.mOpt100Pt = 100 Then
            input_range = 3.291D
        ElseIf Me.mOpt100Pt = 99 Then
            ' Brackets are checked from the top down. For example, a confidence of 92 falls in
            ' (90, 93] and yields 1.96. Above 100 yields 3.09.
            If Me.mConfidenceLevel > 100 Then
                input_range = 3.09D
            ElseIf Me.mConfidenceLevel > 99 And Me.mConfidenceLevel <= 100 Then
                input_range = 2.807D
            ElseIf Me.mConfidenceLevel > 95 And Me.mConfidenceLevel <= 99 Then
                input_range = 2.576D
            ElseIf Me.mConfidenceLevel > 93 And Me.mConfidenceLevel <= 95 Then
                input_range = 2.326D
            ElseIf Me.mConfidenceLevel > 90 And Me.mConfidenceLevel <= 93 Then
                input_range = 1.96D
            ElseIf Me.mConfidenceLevel > 85 And Me.mConfidenceLevel <= 90 Then
                input_range = 1.645D
            ElseIf Me.mConfidenceLevel > 80 And Me.mConfidenceLevel <= 85 Then
                input_range = 1.282D
            ElseIf Me.mConfidenceLevel = 80 Then
                input_range = 1.036D
            End If
        End If
        Return input_range
    End Function
    ''' <summary>
    ''' Maps a factor back to a point inside the tDistribution bracket that produces it. For
    ''' example, 1.96 gives 91.5, which lies in (90, 93], so tDistribution(92) followed by this
    ''' function gives 91.5.
    ''' </summary>
    Private Function tDistribution_inverse(ByVal decValue As Decimal) As Decimal
        Dim test As Decimal = 100
        'UPPER TAIL = TRUE
        If CDbl(decValue) > 3.291 Then
            test = 9999
        ElseIf CDbl(decValue) >= 3.09 Then
            test = 100
        ElseIf CDbl(decValue) >= 2.807 Then
            ' 2.807 maps to 99.9, inside (99, 100], the bracket tDistribution gives 2.807 for when
            ' mOpt100Pt is 99.
            test = 99.9D
        ElseIf CDbl(decValue) >= 2.576 Then
            test = 97
        ElseIf CDbl(decValue) >= 2.326 Then
            test = 94
        ElseIf CDbl(decValue) >= 1.96 Then
            ' The midpoint-style results 97, 94, 91.5, 87.5 and 82.5 each lie inside the matching
            ' confidence bracket, so feeding them back gives the same factor.
            test = 91.5D
        ElseIf CDbl(decValue) >= 1.645 Then
            test = 87.5D
        ElseIf CDbl(decValue) >= 1.282 Then
            test = 82.5D
        ElseIf CDbl(decValue) >= 1.036 Then
            test = 80
        Else
            ' Values below 1.036, including zero and negatives, fall back to 80, the lowest
            ' bracket.
            test = 80
        End If

        Return test
    End Function
#End Region

End Class
