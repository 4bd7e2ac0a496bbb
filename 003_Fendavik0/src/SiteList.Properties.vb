' Exposes the SiteList control's settings, working results and user-profile values as public
' properties, and handles several clicks and mouse-overs on the control. Most properties pass a
' value straight to or from a backing field of the class, so other code sets options on the
' control and reads results back through these names. The three unit-label setters also fix the
' text length, using vPad and intSwitch as scratch variables. The event handlers flip flags such
' as PopUpMap or ColorAnalyticsChart1–3 and then raise other buttons' clicks with PerformClick, so
' the work runs in those buttons' handlers and sees the new flag. The proximity-map button builds
' a route map and then opens LSFileFolder & "MapFile.html" through Process.Start.
Imports System.IO.Path
Imports System
Imports System.Data.SqlServerCe
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

#Region "Properties"
    ''' <summary>
    ''' Stores a unit caption with a normalised width. Values shorter than 7 characters are
    ''' right-padded with spaces to 7. Values longer than 7 keep their first eight characters. A
    ''' value of exactly 7 characters is stored unchanged.
    ''' </summary>
    Public Property Unit1Label() As String
        Get
            Unit1Label = sUnit1Label
        End Get
        Set(ByVal Value As String)
            ' The raw value is stored first and the branches below overwrite it. If Value is
            ' Nothing, the field becomes Nothing and the Value.Length check that follows throws
            ' NullReferenceException.
            sUnit1Label = Value
            If Value.Length > 7 Then
                ' Substring(0) returns the whole string, and Chars(0) through Chars(7) join eight
                ' characters. For example, "Kilograms" (9 characters) is stored as "Kilogram". An
                ' 8-character value passes this test but comes out unchanged.
                sUnit1Label = sUnit1Label.Substring(0).Chars(0) & sUnit1Label.Substring(0).Chars(1) & sUnit1Label.Substring(0).Chars(2) & sUnit1Label.Substring(0).Chars(3) & sUnit1Label.Substring(0).Chars(4) & sUnit1Label.Substring(0).Chars(5) & sUnit1Label.Substring(0).Chars(6) & sUnit1Label.Substring(0).Chars(7)
            End If
            ' Builds one space per missing character up to 7. For example, "Cases" has length 5,
            ' so the loop runs twice and stores "Cases" followed by two spaces. An empty string
            ' becomes seven spaces.
            If Value.Length < 7 Then
                vPad = ""
                For intSwitch = 1 To (7 - Value.Length)
                    vPad = vPad & " "
                Next
                sUnit1Label = sUnit1Label & vPad
            End If
            ' vPad and intSwitch are not local to this setter, so they are cleared after every
            ' set. This stops padding or a loop counter from one call being seen by other code
            ' that uses the same variables.
            vPad = ""
            intSwitch = 0
        End Set
    End Property
    ''' <summary>
    ''' Same truncate-to-eight and pad-to-seven rules as Unit1Label, applied to sUnit2Label. For
    ''' example, "Box" is stored as "Box" followed by four spaces.
    ''' </summary>
    Public Property Unit2Label() As String
        Get
            Unit2Label = sUnit2Label
        End Get
        Set(ByVal Value As String)
            sUnit2Label = Value
            If Value.Length > 7 Then
                sUnit2Label = sUnit2Label.Substring(0).Chars(0) & sUnit2Label.Substring(0).Chars(1) & sUnit2Label.Substring(0).Chars(2) & sUnit2Label.Substring(0).Chars(3) & sUnit2Label.Substring(0).Chars(4) & sUnit2Label.Substring(0).Chars(5) & sUnit2Label.Substring(0).Chars(6) & sUnit2Label.Substring(0).Chars(7)
            End If
            If Value.Length < 7 Then
                vPad = ""
                For intSwitch = 1 To (7 - Value.Length)
                    vPad = vPad & " "
                Next
                sUnit2Label = sUnit2Label & vPad
            End If
            vPad = ""
            intSwitch = 0
        End Set
    End Property
    ''' <summary>
    ''' Same length rules as Unit1Label, applied to sUnit3Label. The rules are repeated in each
    ''' setter, so a change to the width must be made in all three.
    ''' </summary>
    Public Property Unit3Label() As String
        Get
            Unit3Label = sUnit3Label
        End Get
        Set(ByVal Value As String)
            sUnit3Label = Value
            If Value.Length > 7 Then
                sUnit3Label = sUnit3Label.Substring(0).Chars(0) & sUnit3Label.Substring(0).Chars(1) & sUnit3Label.Substring(0).Chars(2) & sUnit3Label.Substring(0).Chars(3) & sUnit3Label.Substring(0).Chars(4) & sUnit3Label.Substring(0).Chars(5) & sUnit3Label.Substring(0).Chars(6) & sUnit3Label.Substring(0).Chars(7)
            End If
            If Value.Length < 7 Then
                vPad = ""
                For intSwitch = 1 To (7 - Value.Length)
                    vPad = vPad & " "
                Next
                sUnit3Label = sUnit3Label & vPad
            End If
            vPad = ""
            intSwitch = 0
        End Set
    End Property
    ''' <summary>
    ''' Plain pass-through. No range or existence check is made on the key.
    ''' </summary>
    Public Property MapKey() As Integer
        Get
            MapKey = sMapKey
        End Get
        Set(ByVal Value As Integer)
            sMapKey = Value
        End Set
    End Property
    ''' <summary>
    ''' The backing field sProLogix_AI_0 is read directly by lblAverageCost_MouseHover. There, 1
    ''' selects the star legend for cost, 2 selects the star legend for service, and any other value
    ''' shows colour legends for both.
    ''' </summary>
    Public Property ProLogix_AI_0() As Integer
        Get
            ProLogix_AI_0 = sProLogix_AI_0
        End Get
        Set(ByVal value As Integer)
            sProLogix_AI_0 = value
        End Set
    End Property
    ''' <summary>
    ''' The Boolean options from here on store the flag exactly as given. Setting one does not
    ''' update any control by itself.
    ''' </summary>
    Public Property ContinuousMoveOptimization() As Boolean
        Get
            ContinuousMoveOptimization = sContinuousMoveOptimizationON
        End Get
        Set(ByVal Value As Boolean)
            sContinuousMoveOptimizationON = Value
        End Set
    End Property
    Public Property SiteRefresh() As Boolean
        Get
            SiteRefresh = sRefresh
        End Get
        Set(ByVal Value As Boolean)
            sRefresh = Value
        End Set
    End Property
    Public Property SupplierRegionLink() As Boolean
        Get
            SupplierRegionLink = sSupplierRegionLinkON
        End Get
        Set(ByVal Value As Boolean)
            sSupplierRegionLinkON = Value
        End Set
    End Property
    ''' <summary>
    ''' The property name differs from its field: RateMatchLevel reads and writes sLeastCostMatch.
    ''' </summary>
    Public Property RateMatchLevel() As Boolean
        Get
            RateMatchLevel = sLeastCostMatch
        End Get
        Set(ByVal Value As Boolean)
            sLeastCostMatch = Value
        End Set
    End Property
    ''' <summary>
    ''' Exposes boolShapesON under the name ShapeDisplay. No redraw is triggered here.
    ''' </summary>
    Public Property ShapeDisplay() As Boolean
        Get
            ShapeDisplay = boolShapesON
        End Get
        Set(ByVal Value As Boolean)
            boolShapesON = Value
        End Set
    End Property
    Public Property FreqPerWeek() As Integer
        Get
            FreqPerWeek = intFreqPerWeek
        End Get
        Set(ByVal Value As Integer)
            intFreqPerWeek = Value
        End Set
    End Property
    Public Property MapZoom() As Integer
        Get
            MapZoom = sZoom
        End Get
        Set(ByVal Value As Integer)
            sZoom = Value
        End Set
    End Property
    Public Property MapPaletteColor() As Integer
        Get
            MapPaletteColor = MapPalette
        End Get
        Set(ByVal Value As Integer)
            MapPalette = Value
        End Set
    End Property
    Public Property NumberofIterations() As Integer
        Get
            NumberofIterations = OptIterations
        End Get
        Set(ByVal Value As Integer)
            OptIterations = Value
        End Set
    End Property
    ''' <summary>
    ''' An Integer setting, unlike the Boolean PopUpMapDisplay below, so it can hold more than two
    ''' states. Its values are not checked here.
    ''' </summary>
    Public Property PopUpWindowDisplay() As Integer
        Get
            PopUpWindowDisplay = PopUpWindow
        End Get
        Set(ByVal Value As Integer)
            PopUpWindow = Value
        End Set
    End Property
    ''' <summary>
    ''' Shares the PopUpMap field with btnPopUpMaps_Click. A value set here is what that button
    ''' tests and flips on its next click.
    ''' </summary>
    Public Property PopUpMapDisplay() As Boolean
        Get
            PopUpMapDisplay = PopUpMap
        End Get
        Set(ByVal Value As Boolean)
            PopUpMap = Value
        End Set
    End Property
    Public Property CityStateFillON() As Boolean
        Get
            CityStateFillON = sCityStateFillON
        End Get
        Set(ByVal Value As Boolean)
            sCityStateFillON = Value
        End Set
    End Property
    ''' <summary>
    ''' The limit values here and below are stored as given, with no check against negative or zero
    ''' input.
    ''' </summary>
    Public Property CapLimitOverload() As Integer
        Get
            CapLimitOverload = sCapLimitOverload
        End Get
        Set(ByVal Value As Integer)
            sCapLimitOverload = Value
        End Set
    End Property
    Public Property MaxLayoverDays() As Integer
        Get
            MaxLayoverDays = sMaxLayoverdays
        End Get
        Set(ByVal Value As Integer)
            sMaxLayoverdays = Value
        End Set
    End Property
    Public Property MaxWaitTime() As Integer
        Get
            MaxWaitTime = sMaxWaittime
        End Get
        Set(ByVal Value As Integer)
            sMaxWaittime = Value
        End Set
    End Property
    Public Property MaxWorkHours() As Integer
        Get
            MaxWorkHours = sMaxWorkHours
        End Get
        Set(ByVal Value As Integer)
            sMaxWorkHours = Value
        End Set
    End Property
    Public Property MaxDriveHours() As Integer
        Get
            MaxDriveHours = sMaxDriveHours
        End Get
        Set(ByVal Value As Integer)
            sMaxDriveHours = Value
        End Set
    End Property
    ''' <summary>
    ''' TargetSvcLvl, OneWayAdjustment and RushHourFactor are held as strings. Nothing here parses
    ''' them, so callers must convert and validate numeric text themselves.
    ''' </summary>
    Public Property TargetSvcLvl() As String
        Get
            TargetSvcLvl = sTargetSvcLvl
        End Get
        Set(ByVal Value As String)
            sTargetSvcLvl = Value
        End Set
    End Property
    Public Property OneWayAdjustment() As String
        Get
            OneWayAdjustment = sOneWayAdjustment
        End Get
        Set(ByVal Value As String)
            sOneWayAdjustment = Value
        End Set
    End Property
    Public Property RushHourFactor() As String
        Get
            RushHourFactor = sRushHourFactor
        End Get
        Set(ByVal Value As String)
            sRushHourFactor = Value
        End Set
    End Property
    Public Property MaxMilesStops() As Integer
        Get
            MaxMilesStops = sMaxMilesStops
        End Get
        Set(ByVal Value As Integer)
            sMaxMilesStops = Value
        End Set
    End Property
    Public Property MaxHoursRte() As Integer
        Get
            MaxHoursRte = sMaxHoursRte
        End Get
        Set(ByVal Value As Integer)
            sMaxHoursRte = Value
        End Set
    End Property
    Public Property MaxStopsRte() As Integer
        Get
            MaxStopsRte = sMaxStopsRte
        End Get
        Set(ByVal Value As Integer)
            sMaxStopsRte = Value
        End Set
    End Property
    Public Property OffDutyHrs() As Integer
        Get
            OffDutyHrs = sOffDutyHrs
        End Get
        Set(ByVal Value As Integer)
            sOffDutyHrs = Value
        End Set
    End Property
    Public Property RestBreakMn() As Integer
        Get
            RestBreakMn = sRestBreakMn
        End Get
        Set(ByVal Value As Integer)
            sRestBreakMn = Value
        End Set
    End Property
    Public Property RestBreakAfterHrs() As Integer
        Get
            RestBreakAfterHrs = sRestBreakAfterHrs
        End Get
        Set(ByVal Value As Integer)
            sRestBreakAfterHrs = Value
        End Set
    End Property
    Public Property MaxWaitTimeperRoute() As Integer
        Get
            MaxWaitTimeperRoute = sMaxWaittimeperRoute
        End Get
        Set(ByVal Value As Integer)
            sMaxWaittimeperRoute = Value
        End Set
    End Property
    ''' <summary>
    ''' The name begins with s like the fields, but it is a public property whose field is
    ''' sGetExternalRatesOn.
    ''' </summary>
    Public Property sGetExternalRates() As Boolean
        Get
            sGetExternalRates = sGetExternalRatesOn
        End Get
        Set(ByVal Value As Boolean)
            sGetExternalRatesOn = Value
        End Set
    End Property
    ''' <summary>
    ''' Public property backed by sItemMasterOn, despite the field-style name.
    ''' </summary>
    Public Property sGetItemMaster() As Boolean
        Get
            sGetItemMaster = sItemMasterOn
        End Get
        Set(ByVal Value As Boolean)
            sItemMasterOn = Value
        End Set
    End Property

    Public Property SiteDisplay() As Boolean
        Get
            SiteDisplay = SiteDisplayON
        End Get
        Set(ByVal Value As Boolean)
            SiteDisplayON = Value
        End Set
    End Property
    Public Property MatchCaseOn() As Boolean
        Get
            MatchCaseOn = sMatchCaseOn
        End Get
        Set(ByVal Value As Boolean)
            sMatchCaseOn = Value
        End Set
    End Property

    ''' <summary>
    ''' PresortbOn stores into PresortB.
    ''' </summary>
    Public Property PresortbOn() As Boolean
        Get
            PresortbOn = PresortB
        End Get
        Set(ByVal Value As Boolean)
            PresortB = Value
        End Set
    End Property
    Public Property RLS() As Boolean
        Get
            RLS = sRLSOn
        End Get
        Set(ByVal Value As Boolean)
            sRLSOn = Value
        End Set
    End Property
    ''' <summary>
    ''' LogixExtended is an Integer stored in LogixExtendedOn, so despite the field name it is not
    ''' limited to on and off.
    ''' </summary>
    Public Property LogixExtended() As Integer
        Get
            LogixExtended = LogixExtendedOn
        End Get
        Set(ByVal Value As Integer)
            LogixExtendedOn = Value
        End Set
    End Property
    Public Property PremiumVersion() As Boolean
        Get
            PremiumVersion = PremiumVersionOn
        End Get
        Set(ByVal Value As Boolean)
            PremiumVersionOn = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored as given. Nothing here compares it with PremiumVersion or ProLogix_AI_0.
    ''' </summary>
    Public Property ProLogixVersion() As Integer
        Get
            ProLogixVersion = mProLogixVersion
        End Get
        Set(ByVal Value As Integer)
            mProLogixVersion = Value
        End Set
    End Property
    Public Property RatesMatch() As Integer
        Get
            RatesMatch = sRatesMatch
        End Get
        Set(ByVal Value As Integer)
            sRatesMatch = Value
        End Set
    End Property
    ''' <summary>
    ''' Backed by sMaxMatch. No relation to RatesMatch is enforced here.
    ''' </summary>
    Public Property maxMatchUserSetting() As Integer
        Get
            maxMatchUserSetting = sMaxMatch
        End Get
        Set(ByVal Value As Integer)
            sMaxMatch = Value
        End Set
    End Property
    Public Property RateOptimization() As Boolean
        Get
            RateOptimization = sRateOptimization
        End Get
        Set(ByVal Value As Boolean)
            sRateOptimization = Value
        End Set
    End Property

    Public Property CapLimits() As Boolean
        Get
            CapLimits = sCapLimitsOn
        End Get
        Set(ByVal Value As Boolean)
            sCapLimitsOn = Value
        End Set
    End Property
    Public Property DirectShip() As Boolean
        Get
            DirectShip = ShipDirect
        End Get
        Set(ByVal Value As Boolean)
            ShipDirect = Value
        End Set
    End Property
    ''' <summary>
    ''' mstops stores into multistop, and routestops below stores into mroutestops.
    ''' </summary>
    Public Property mstops() As Boolean
        Get
            mstops = multistop
        End Get
        Set(ByVal Value As Boolean)
            multistop = Value
        End Set
    End Property
    Public Property routestops() As Boolean
        Get
            routestops = mroutestops
        End Get
        Set(ByVal Value As Boolean)
            mroutestops = Value
        End Set
    End Property
    Public Property VehicleTypeRestrictions() As Boolean
        Get
            VehicleTypeRestrictions = mVehTypeRestrictionsON
        End Get
        Set(ByVal Value As Boolean)
            mVehTypeRestrictionsON = Value
        End Set
    End Property
    Public Property CommodityRestrictions() As Boolean
        Get
            CommodityRestrictions = mCommTypeRestrictionsON
        End Get
        Set(ByVal Value As Boolean)
            mCommTypeRestrictionsON = Value
        End Set
    End Property
    Public Property FixedShipDate() As Boolean
        Get
            FixedShipDate = sFixedShipDateON
        End Get
        Set(ByVal Value As Boolean)
            sFixedShipDateON = Value
        End Set
    End Property
    Public Property IgnoreTmViolations() As Boolean
        Get
            IgnoreTmViolations = mIgnoreTmViolationsOn
        End Get
        Set(ByVal Value As Boolean)
            mIgnoreTmViolationsOn = Value
        End Set
    End Property
    Public Property SearchName() As String
        Get
            SearchName = sName
        End Get
        Set(ByVal Value As String)
            sName = Value
        End Set
    End Property
    ''' <summary>
    ''' The property named time reads and writes checkTimeEvery.
    ''' </summary>
    Public Property time() As Integer
        Get
            time = checkTimeEvery
        End Get
        Set(ByVal value As Integer)
            checkTimeEvery = value
        End Set
    End Property
    Public Property DiagnosticSiteName() As String
        Get
            DiagnosticSiteName = dSiteName
        End Get
        Set(ByVal Value As String)
            dSiteName = Value
        End Set
    End Property
    Public Property TaskMonitor() As Boolean
        Get
            TaskMonitor = mTaskMonitor
        End Get
        Set(ByVal Value As Boolean)
            mTaskMonitor = Value
        End Set
    End Property
    Public Property Diagnostics() As Boolean
        Get
            Diagnostics = mDiagnostics
        End Get
        Set(ByVal Value As Boolean)
            mDiagnostics = Value
        End Set
    End Property
    Public Property Opt100Pt() As Integer
        Get
            Opt100Pt = mOpt100Pt
        End Get
        Set(ByVal Value As Integer)
            mOpt100Pt = Value
        End Set
    End Property
#Region "Secondary Sites"
    ''' <summary>
    ''' Vehicles is a Decimal and Routes is a Long, so fractional vehicle totals are kept as set.
    ''' </summary>
    Public Property Vehicles() As Decimal
        Get
            Vehicles = CurrentTotalVeh
        End Get
        Set(ByVal Value As Decimal)
            CurrentTotalVeh = Value
        End Set
    End Property
    Public Property Routes() As Long
        Get
            Routes = CurrentTotalRtes
        End Get
        Set(ByVal Value As Long)
            CurrentTotalRtes = Value
        End Set
    End Property
    ''' <summary>
    ''' Coordinates are kept as strings. No numeric parsing or range check happens here.
    ''' </summary>
    Public Property SelectedLat() As String
        Get
            SelectedLat = sSelectedLat
        End Get
        Set(ByVal Value As String)
            sSelectedLat = Value
        End Set
    End Property
    Public Property Selectedlong() As String
        Get
            Selectedlong = sSelectedLong
        End Get
        Set(ByVal Value As String)
            sSelectedLong = Value
        End Set
    End Property
    Public Property BoundaryLat() As String
        Get
            BoundaryLat = BoundedAreaLat
        End Get
        Set(ByVal Value As String)
            BoundedAreaLat = Value
        End Set
    End Property
    Public Property BoundaryLong() As String
        Get
            BoundaryLong = BoundedAreaLong
        End Get
        Set(ByVal Value As String)
            BoundedAreaLong = Value
        End Set
    End Property
    Public Property BoundaryRadius() As String
        Get
            BoundaryRadius = BoundedAreaRadius
        End Get
        Set(ByVal Value As String)
            BoundedAreaRadius = Value
        End Set
    End Property
    Public Property BoundaryCity() As String
        Get
            BoundaryCity = BoundedAreaCity
        End Get
        Set(ByVal Value As String)
            BoundedAreaCity = Value
        End Set
    End Property
    Public Property BoundaryState() As String
        Get
            BoundaryState = BoundedAreaState
        End Get
        Set(ByVal Value As String)
            BoundedAreaState = Value
        End Set
    End Property
    ''' <summary>
    ''' BoundaryAreaNone and BoundaryAreaOn are separate fields. Setting one does not clear the
    ''' other, so keeping them consistent is up to the caller.
    ''' </summary>
    Public Property BoundaryAreaNone() As Boolean
        Get
            BoundaryAreaNone = radBoundedAreaNone
        End Get
        Set(ByVal Value As Boolean)
            radBoundedAreaNone = Value
        End Set
    End Property
    Public Property BoundaryAreaOn() As Boolean
        Get
            BoundaryAreaOn = radBoundedAreaOn
        End Get
        Set(ByVal Value As Boolean)
            radBoundedAreaOn = Value
        End Set
    End Property

    ''' <summary>
    ''' The min and max bounds are independent strings. Nothing here checks that the minimum is
    ''' below the maximum.
    ''' </summary>
    Public Property LatMin() As String
        Get
            LatMin = strMinLat
        End Get
        Set(ByVal Value As String)
            strMinLat = Value
        End Set
    End Property
    Public Property LatMax() As String
        Get
            LatMax = strMaxLat
        End Get
        Set(ByVal Value As String)
            strMaxLat = Value
        End Set
    End Property
    Public Property LongMin() As String
        Get
            LongMin = strMinLong
        End Get
        Set(ByVal Value As String)
            strMinLong = Value
        End Set
    End Property
    Public Property LongMax() As String
        Get
            LongMax = strMaxLong
        End Get
        Set(ByVal Value As String)
            strMaxLong = Value
        End Set
    End Property
    ''' <summary>
    ''' The property strMinTime is backed by minTimebtwnStops and holds a string.
    ''' </summary>
    Public Property strMinTime() As String
        Get
            strMinTime = minTimebtwnStops
        End Get
        Set(ByVal Value As String)
            minTimebtwnStops = Value
        End Set
    End Property
    ''' <summary>
    ''' Flags stored as given for LatLongOn and SplitLoadOn.
    ''' </summary>
    Public Property LatLong() As Boolean
        Get
            LatLong = LatLongOn
        End Get
        Set(ByVal Value As Boolean)
            LatLongOn = Value
        End Set
    End Property
    Public Property SplitLoad() As Boolean
        Get
            SplitLoad = SplitLoadOn
        End Get
        Set(ByVal Value As Boolean)
            SplitLoadOn = Value
        End Set
    End Property
#End Region
#End Region

#Region "ToggleProperties"
    ''' <summary>
    ''' The Array properties hold a reference. The getter hands back the same array object the
    ''' setter received, so changes made through it show up for every other reader. The type is the
    ''' untyped Array, so element type and length are not enforced.
    ''' </summary>
    Public Property ShipUnit0() As Array
        Get
            ShipUnit0 = mShipUnit0
        End Get
        Set(ByVal Value As Array)
            mShipUnit0 = Value
        End Set
    End Property
    Public Property ShipUnit1() As Array
        Get
            ShipUnit1 = mShipUnit1
        End Get
        Set(ByVal Value As Array)
            mShipUnit1 = Value
        End Set
    End Property
    Public Property VehperDC() As Array
        Get
            VehperDC = intVeh_DC
        End Get
        Set(ByVal Value As Array)
            intVeh_DC = Value
        End Set
    End Property
    ''' <summary>
    ''' WhsCost1 through WhsCost5 each store their own array reference. Setting one does not affect
    ''' the others.
    ''' </summary>
    Public Property WhsCost1() As Array
        Get
            WhsCost1 = swhsCost1
        End Get
        Set(ByVal Value As Array)
            swhsCost1 = Value
        End Set
    End Property
    Public Property WhsCost2() As Array
        Get
            WhsCost2 = swhsCost2
        End Get
        Set(ByVal Value As Array)
            swhsCost2 = Value
        End Set
    End Property
    Public Property WhsCost3() As Array
        Get
            WhsCost3 = swhsCost3
        End Get
        Set(ByVal Value As Array)
            swhsCost3 = Value
        End Set
    End Property
    Public Property WhsCost4() As Array
        Get
            WhsCost4 = swhsCost4
        End Get
        Set(ByVal Value As Array)
            swhsCost4 = Value
        End Set
    End Property
    Public Property WhsCost5() As Array
        Get
            WhsCost5 = swhsCost5
        End Get
        Set(ByVal Value As Array)
            swhsCost5 = Value
        End Set
    End Property
    'OptRoutingResults Properties
    Public Property RouteSeq1() As Array
        Get
            ' RouteSeq1–6 and TransCost1–7 follow the same reference rule as the other Array
            ' properties.
            RouteSeq1 = sRouteSeq1
        End Get
        Set(ByVal Value As Array)
            sRouteSeq1 = Value
        End Set
    End Property
    Public Property RouteSeq2() As Array
        Get
            RouteSeq2 = sRouteSeq2
        End Get
        Set(ByVal Value As Array)
            sRouteSeq2 = Value
        End Set
    End Property
    Public Property RouteSeq3() As Array
        Get
            RouteSeq3 = sRouteSeq3
        End Get
        Set(ByVal Value As Array)
            sRouteSeq3 = Value
        End Set
    End Property
    Public Property RouteSeq4() As Array
        Get
            RouteSeq4 = sRouteSeq4
        End Get
        Set(ByVal Value As Array)
            sRouteSeq4 = Value
        End Set
    End Property
    Public Property RouteSeq5() As Array
        Get
            RouteSeq5 = sRouteSeq5
        End Get
        Set(ByVal Value As Array)
            sRouteSeq5 = Value
        End Set
    End Property
    Public Property RouteSeq6() As Array
        Get
            RouteSeq6 = sRouteSeq6
        End Get
        Set(ByVal Value As Array)
            sRouteSeq6 = Value
        End Set
    End Property
    Public Property TransCost1() As Array
        Get
            TransCost1 = sTransCost1
        End Get
        Set(ByVal Value As Array)
            sTransCost1 = Value
        End Set
    End Property
    Public Property TransCost2() As Array
        Get
            TransCost2 = sTransCost2
        End Get
        Set(ByVal Value As Array)
            sTransCost2 = Value
        End Set
    End Property
    Public Property TransCost3() As Array
        Get
            TransCost3 = sTransCost3
        End Get
        Set(ByVal Value As Array)
            sTransCost3 = Value
        End Set
    End Property
    Public Property TransCost4() As Array
        Get
            TransCost4 = sTransCost4
        End Get
        Set(ByVal Value As Array)
            sTransCost4 = Value
        End Set
    End Property
    Public Property TransCost5() As Array
        Get
            TransCost5 = sTransCost5
        End Get
        Set(ByVal Value As Array)
            sTransCost5 = Value
        End Set
    End Property
    Public Property TransCost6() As Array
        Get
            TransCost6 = sTransCost6
        End Get
        Set(ByVal Value As Array)
            sTransCost6 = Value
        End Set
    End Property
    Public Property TransCost7() As Array
        Get
            TransCost7 = sTransCost7
        End Get
        Set(ByVal Value As Array)
            sTransCost7 = Value
        End Set
    End Property
    ''' <summary>
    ''' newsitename0–3 and newSiteName4–5 differ only in capitalisation. Because Visual Basic names
    ''' are case-insensitive, callers may write them either way.
    ''' </summary>
    Public Property newsitename0() As Array
        Get
            newsitename0 = sNewSiteName0
        End Get
        Set(ByVal Value As Array)
            sNewSiteName0 = Value
        End Set
    End Property
    Public Property newsitename1() As Array
        Get
            newsitename1 = sNewSiteName1
        End Get
        Set(ByVal Value As Array)
            sNewSiteName1 = Value
        End Set
    End Property
    Public Property newsitename2() As Array
        Get
            newsitename2 = sNewSiteName2
        End Get
        Set(ByVal Value As Array)
            sNewSiteName2 = Value
        End Set
    End Property
    Public Property newsitename3() As Array
        Get
            newsitename3 = sNewSiteName3
        End Get
        Set(ByVal Value As Array)
            sNewSiteName3 = Value
        End Set
    End Property
    Public Property newSiteName4() As Array
        Get
            newSiteName4 = sNewSiteName4
        End Get
        Set(ByVal Value As Array)
            sNewSiteName4 = Value
        End Set
    End Property
    Public Property newSiteName5() As Array
        Get
            newSiteName5 = sNewSiteName5
        End Get
        Set(ByVal Value As Array)
            sNewSiteName5 = Value
        End Set
    End Property
    ''' <summary>
    ''' Stores the sLSZipLocID array reference unchanged.
    ''' </summary>
    Public Property LSZipLocid() As Array
        Get
            LSZipLocid = sLSZipLocID
        End Get
        Set(ByVal Value As Array)
            sLSZipLocID = Value
        End Set
    End Property
#End Region

#Region "User Profile & Default Properties"
    ''' <summary>
    ''' User profile values are plain pass-throughs. RegionID and RegionDefault are separate strings
    ''' and are not synchronised.
    ''' </summary>
    Public Property UserID() As Integer
        Get
            UserID = mUserID
        End Get
        Set(ByVal Value As Integer)
            mUserID = Value
        End Set
    End Property
    Public Property RegionID() As String
        Get
            RegionID = mRegionID
        End Get
        Set(ByVal Value As String)
            mRegionID = Value
        End Set
    End Property
    Public Property RegionDefault() As String
        Get
            RegionDefault = mRegionDefault
        End Get
        Set(ByVal Value As String)
            mRegionDefault = Value
        End Set
    End Property
    Public Property ProductID() As String
        Get
            ProductID = mProductID
        End Get
        Set(ByVal Value As String)
            mProductID = Value
        End Set
    End Property
    Public Property ProductGrp() As String
        Get
            ProductGrp = mProductGrp
        End Get
        Set(ByVal Value As String)
            mProductGrp = Value
        End Set
    End Property
    ''' <summary>
    ''' SolutionID stores in mCurrentSolutionID, and SolutionValue further down stores in
    ''' mCurrentSolutionCost.
    ''' </summary>
    Public Property SolutionID() As Integer
        Get
            SolutionID = mCurrentSolutionID
        End Get
        Set(ByVal Value As Integer)
            mCurrentSolutionID = Value
        End Set
    End Property
#End Region

#Region "User Level Properties"
    ''' <summary>
    ''' Stored as given, with no bounds check.
    ''' </summary>
    Public Property ProximityLimit() As Integer
        Get
            ProximityLimit = mProximityLimit
        End Get
        Set(ByVal Value As Integer)
            mProximityLimit = Value
        End Set
    End Property
    Public Property CurrentTestCostValue() As Double
        Get
            CurrentTestCostValue = CurrentTestCost
        End Get
        Set(ByVal Value As Double)
            CurrentTestCost = Value
        End Set
    End Property
    Public Property SelectedDCSiteName() As String
        Get
            SelectedDCSiteName = mSelectedSite_SiteName
        End Get
        Set(ByVal value As String)
            mSelectedSite_SiteName = value
        End Set
    End Property
    Public Property SelectedCustomerSiteName() As String
        Get
            SelectedCustomerSiteName = mSelectedCustomerSiteName
        End Get
        Set(ByVal value As String)
            mSelectedCustomerSiteName = value
        End Set
    End Property
    Public Property NumberSites() As Integer
        Get
            NumberSites = mCurrentNumberSites
        End Get
        Set(ByVal Value As Integer)
            mCurrentNumberSites = Value
        End Set
    End Property
    ''' <summary>
    ''' As the Default property, this lets callers write siteList(i) for PrdtRate(i). The index goes
    ''' straight into mPrdtRate, so an index outside that array's bounds throws
    ''' IndexOutOfRangeException, and a Nothing array throws NullReferenceException.
    ''' </summary>
    Default Public Property PrdtRate(ByVal index As Integer) As Decimal
        Get
            PrdtRate = mPrdtRate(index)
        End Get
        Set(ByVal Value As Decimal)
            mPrdtRate(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' The single WhsFixedRate property reads and writes mWhsFixedRate1.
    ''' </summary>
    Public Property WhsFixedRate() As Decimal
        Get
            WhsFixedRate = mWhsFixedRate1
        End Get
        Set(ByVal Value As Decimal)
            mWhsFixedRate1 = Value
        End Set
    End Property
    ''' <summary>
    ''' Same indexing rules as PrdtRate, against mOutTransRate, but this one is not the default
    ''' property and must be named.
    ''' </summary>
    Public Property OutTransRate(ByVal index As Integer) As Decimal
        Get
            OutTransRate = mOutTransRate(index)
        End Get
        Set(ByVal Value As Decimal)
            mOutTransRate(index) = Value
        End Set
    End Property
    ''' <summary>
    ''' A Double, like CurrentTestCostValue, unlike the Decimal rate properties.
    ''' </summary>
    Public Property SolutionValue() As Double
        Get
            SolutionValue = mCurrentSolutionCost
        End Get
        Set(ByVal Value As Double)
            mCurrentSolutionCost = Value
        End Set
    End Property

#End Region
#Region "Additional Properties"
	''' <summary>
	''' The path string is stored as given. Nothing here checks that the file exists.
	''' </summary>
	Public Property FacilityMasterDataFile() As String
		Get
			FacilityMasterDataFile = sFacilityMasterDataFile
		End Get
		Set(ByVal Value As String)
			sFacilityMasterDataFile = Value
		End Set
	End Property
    ''' <summary>
    ''' SiteInformation, Opt_nTasks and RefreshListingON are pass-throughs with no validation.
    ''' </summary>
    Public Property SiteInformation() As Integer
        Get
            SiteInformation = sSiteInformation
        End Get
        Set(ByVal Value As Integer)
            sSiteInformation = Value
        End Set
	End Property
    Public Property Opt_nTasks() As Integer
        Get
            Opt_nTasks = sOpt_nTasks
        End Get
        Set(ByVal value As Integer)
            sOpt_nTasks = value
        End Set
	End Property
    Public Property RefreshListingON() As Boolean
        Get
            RefreshListingON = sRefreshListingON
        End Get
        Set(ByVal value As Boolean)
            sRefreshListingON = value
        End Set
	End Property
#End Region

#Region "Sim / Opt Alternative Solutions Chart Click Events"
    ''' <summary>
    ''' Flips ColorAnalyticsChart1 and then raises btnUpMetric's and btnDownMetric's Click handlers,
    ''' in that order. Both branches raise the same two clicks, so the only difference is the new
    ''' flag value those handlers see.
    ''' </summary>
    Private Sub AnalyticsChart1_Click(sender As Object, e As EventArgs) Handles AnalyticsChart1.Click
        If ColorAnalyticsChart1 = True Then
            ColorAnalyticsChart1 = False
            btnUpMetric.PerformClick()
            btnDownMetric.PerformClick()
        Else
            ColorAnalyticsChart1 = True
            btnUpMetric.PerformClick()
            btnDownMetric.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Same pattern for the second chart, toggling ColorAnalyticsChart2.
    ''' </summary>
    Private Sub AnalyticsChart2_Click(sender As Object, e As EventArgs) Handles AnalyticsChart2.Click
        If ColorAnalyticsChart2 = True Then
            ColorAnalyticsChart2 = False
            btnUpMetric.PerformClick()
            btnDownMetric.PerformClick()
        Else
            ColorAnalyticsChart2 = True
            btnUpMetric.PerformClick()
            btnDownMetric.PerformClick()
        End If
	End Sub
    ''' <summary>
    ''' Same pattern for the third chart, toggling ColorAnalyticsChart3.
    ''' </summary>
    Private Sub AnalyticsChart3_Click(sender As Object, e As EventArgs) Handles AnalyticsChart3.Click
        If ColorAnalyticsChart3 = True Then
            ColorAnalyticsChart3 = False
            btnUpMetric.PerformClick()
            btnDownMetric.PerformClick()
        Else
            ColorAnalyticsChart3 = True
            btnUpMetric.PerformClick()
            btnDownMetric.PerformClick()
        End If
	End Sub
    ''' <summary>
    ''' Clicking the gbxEditMore group box hides it and sets boolEditSeeMore. Nothing in this
    ''' handler makes it visible again or resets the flag.
    ''' </summary>
    Private Sub GroupBox4_click(sender As Object, e As EventArgs) Handles gbxEditMore.Click
		gbxEditMore.Visible = False
		boolEditSeeMore = True
	End Sub

	''' <summary>
	''' One handler serves Label187, btnTextLeft and btnTextRight, but it always recolours Label187
	''' alone. Hovering either button therefore greys the label.
	''' </summary>
	Private Sub Label187_MouseHover(sender As Object, e As EventArgs) Handles Label187.MouseHover, btnTextLeft.MouseHover, btnTextRight.MouseHover
		Label187.ForeColor = Color.Gray
	End Sub
	''' <summary>
	''' Restores Label187 to light grey on leaving any of the same three controls.
	''' </summary>
	Private Sub Label187_MouseLeave(sender As Object, e As EventArgs) Handles Label187.MouseLeave, btnTextLeft.MouseLeave, btnTextRight.MouseLeave
		Label187.ForeColor = Color.LightGray
	End Sub
#End Region

#Region "Route Maps Pop-Up Window or DOS Window"
	''' <summary>
	''' Toggles between pop-up and in-window route maps. The arrow text and lblShowRoute caption are
	''' updated here so they match the new PopUpMap value, which the PopUpMapDisplay property also
	''' exposes.
	''' </summary>
	Private Sub btnPopUpMaps_Click(sender As Object, e As EventArgs) Handles btnPopUpMaps.Click
		If PopUpMap = False Then
			PopUpMap = True
			btnPopUpMaps.Text = "^"
			lblShowRoute.Text = "Map - Pop Up"
		Else
			PopUpMap = False
			btnPopUpMaps.Text = "v"
			lblShowRoute.Text = "Map - Window"
		End If
	End Sub
	''' <summary>
	''' On hover, shows the current map mode without changing it. The mouse-leave handler below then
	''' replaces the caption with the generic text.
	''' </summary>
	Private Sub btnPopUpMaps_MouseHover(sender As Object, e As EventArgs) Handles btnPopUpMaps.MouseHover
		If PopUpMap = False Then
			lblShowRoute.Text = "Map - Window"
		Else
			lblShowRoute.Text = "Map - Pop Up"
		End If
	End Sub
	''' <summary>
	''' Leaving the button always restores the generic caption, whatever the mode.
	''' </summary>
	Private Sub btnPopUpMaps_MouseLeave(sender As Object, e As EventArgs) Handles btnPopUpMaps.MouseLeave
		lblShowRoute.Text = "Map Routes/Stops"
	End Sub
#End Region

#Region "Chart Click Code"
	''' <summary>
	''' Both alternative-solution charts forward their click to btnAltSites, so that button's
	''' handler holds the work.
	''' </summary>
	Private Sub OptAlternativeSolutionsChart_Click(sender As Object, e As EventArgs) Handles OptAlternativeSolutionsChart.Click, SimAlternativeSolutionsChart.Click
        btnAltSites.PerformClick()
	End Sub

    ''' <summary>
    ''' One handler for both labels, so hovering either one rewrites both. Cost shows the star
    ''' legend only when sProLogix_AI_0 is 1, and service only when it is 2. Any other value,
    ''' including 0, shows colour legends on both.
    ''' </summary>
    Private Sub lblAverageCost_MouseHover(sender As Object, e As EventArgs) Handles lblAverageCost.MouseHover, lblService.MouseHover
        'Show Dot Definitions for both Cost & Svc Display
        If sProLogix_AI_0 = 1 Then
            ' The leading spaces roughly align the star rows within the label. vbCrLf puts each
            ' legend row on its own line.
            lblAverageCost.Text = "Cost" & vbCrLf & "         *  < 1/5" & vbCrLf & "       **  < 2/3" & vbCrLf & "     ***   Ave" & vbCrLf & "    **** < 9/5" & vbCrLf & "  ***** > 9/5"
        Else
            lblAverageCost.Text = "Cost" & vbCrLf & "   green   Ave" & vbCrLf & "  yellow < 9/5" & vbCrLf & "         red > 9/5"
        End If
        ' This check is separate from the one above, so a value of 1 gives a star cost legend
        ' beside a colour service legend.
        If sProLogix_AI_0 = 2 Then
            lblService.Text = "Service" & vbCrLf & "          * Ave" & vbCrLf & "        ** < 2'" & vbCrLf & "      *** < 3'" & vbCrLf & "    **** > 3'"
        Else
            lblService.Text = "Service" & vbCrLf & "   green   Ave" & vbCrLf & "  yellow < 9/5" & vbCrLf & "         red > 9/5"
        End If
    End Sub

    ''' <summary>
    ''' Leaving either label resets both to their one-word captions, undoing whichever legend the
    ''' hover handler chose.
    ''' </summary>
    Private Sub lblAverageCost_MouseLeave(sender As Object, e As EventArgs) Handles lblAverageCost.MouseLeave, lblService.MouseLeave
        'Restore to Cost or Svc Displays when mouse leaves area
        lblAverageCost.Text = "Cost"
        lblService.Text = "Service"
    End Sub
    ''' <summary>
    ''' Calls createroutemap(11) before the Try, so an exception there is not caught and the map
    ''' file is not opened. Only a failure while starting the file is turned into a status-bar
    ''' message.
    ''' </summary>
    Private Sub btnPopUpProximityMap_Click(sender As Object, e As EventArgs) Handles btnPopUpProximityMap.Click
		createroutemap(11)
		Try
			' LSFileFolder is joined by plain concatenation, so it must already end with a path
			' separator for the path to be correct.
			RunMaps(LSFileFolder & "MapFile.html")
		Catch ex As Exception
			' The message is written to frmMainForm's tsCurrentSolution status text instead of
			' being shown in a dialog. The leading spaces push it to the right within that text.
			frmMainForm.tsCurrentSolution.Text = "                                                  Msg:  Google Maps may not be available in your area or the Google Maps website may not be available at this time."
		End Try
	End Sub
	''' <summary>
	''' Starts the given file through Process.Start with a ProcessStartInfo, so the file is opened
	''' the way the system opens that file type. The method does not wait for the started process to
	''' finish.
	''' </summary>
	Private Sub RunMaps(ByVal strfile As String)
		Dim sInfo As New ProcessStartInfo
		' Requests a hidden window. A program that opens its own window may still show one.
		sInfo.WindowStyle = ProcessWindowStyle.Hidden
		' With ErrorDialog off, no system error dialog appears if the file cannot be opened. The
		' failure surfaces as an exception for the caller's Catch.
		sInfo.ErrorDialog = False
		sInfo.FileName = strfile
		sInfo.Arguments = ""
		System.Diagnostics.Process.Start(sInfo)
	End Sub
#End Region

    ''' <summary>
    ''' The four labels and both service-level rich text boxes all forward their click to btnSrv, so
    ''' the service view is reached by the same code path from any of these six controls.
    ''' </summary>
    Private Sub btnService_Click(sender As Object, e As EventArgs) Handles Label133.Click, Label134.Click, Label135.Click, Label136.Click, RTBOptSrvLevel.Click, RTBSimSrvLevel.Click
        btnSrv.PerformClick()
    End Sub
End Class
