' Holds the state of a site-listing Windows Forms user control as class-level fields. Child
' controls are declared WithEvents so that methods bound with Handles clauses follow whichever
' control instance is assigned to each field. A public event lets a host react to a site-details
' request. The rest are settings, switches, counters and cost or distance accumulators. All are
' instance fields, so each method of the control reads and writes the same values, and whatever
' one call leaves behind is what the next call sees unless it is reset. Option Explicit On forces
' every variable to be declared. The type imports of Convert, Decimal, Math and File let their
' shared members be called without a type prefix.
Option Explicit On
Imports System.Data.OleDb
Imports System.Threading
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.IO
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports System.Convert
Imports System.Decimal
Imports System.Math
Imports System.IO.File
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control field from here on is Friend WithEvents. Friend exposes it to any code in the
    ''' same assembly. WithEvents means that reassigning the field detaches every Handles-bound
    ''' method from the old control and attaches it to the new one, and setting the field to Nothing
    ''' detaches them all.
    ''' </summary>
    Friend WithEvents pnlMetrics As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents lblUtil5 As System.Windows.Forms.Label
    Friend WithEvents lblUtil4 As System.Windows.Forms.Label
    Friend WithEvents lblUtil3 As System.Windows.Forms.Label
    Friend WithEvents lblUtil2 As System.Windows.Forms.Label
    Friend WithEvents lblUtil1 As System.Windows.Forms.Label
    Friend WithEvents lblUtilTotal As System.Windows.Forms.Label
    Friend WithEvents Label85 As System.Windows.Forms.Label
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Label103 As System.Windows.Forms.Label
    Friend WithEvents Label102 As System.Windows.Forms.Label
    Friend WithEvents Label101 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents Label96 As System.Windows.Forms.Label
    Friend WithEvents Label95 As System.Windows.Forms.Label
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents Label93 As System.Windows.Forms.Label
    Friend WithEvents Label92 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label87 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents Label118 As System.Windows.Forms.Label
    Friend WithEvents Label117 As System.Windows.Forms.Label
    Friend WithEvents Label116 As System.Windows.Forms.Label
    Friend WithEvents Label115 As System.Windows.Forms.Label
    Friend WithEvents Label114 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label112 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents Label110 As System.Windows.Forms.Label
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Label107 As System.Windows.Forms.Label
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents Label105 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    ''' <summary>
    ''' tbScale is a TextBox, so the scale it supplies always arrives as a string and must be
    ''' validated and converted before it can take part in any arithmetic.
    ''' </summary>
    Friend WithEvents tbScale As System.Windows.Forms.TextBox
    Friend WithEvents btnGraphRefresh As System.Windows.Forms.Button
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents Label120 As System.Windows.Forms.Label
    Friend WithEvents btnGraphClose As System.Windows.Forms.Button
    Friend WithEvents grpStats As System.Windows.Forms.GroupBox
    Friend WithEvents Label148 As System.Windows.Forms.Label
    Friend WithEvents Label147 As System.Windows.Forms.Label
    Friend WithEvents Label142 As System.Windows.Forms.Label
    Friend WithEvents Label143 As System.Windows.Forms.Label
    Friend WithEvents Label144 As System.Windows.Forms.Label
    Friend WithEvents Label145 As System.Windows.Forms.Label
    Friend WithEvents Label146 As System.Windows.Forms.Label
    Friend WithEvents Label150 As System.Windows.Forms.Label
    Friend WithEvents Label149 As System.Windows.Forms.Label
    Friend WithEvents btnClearSelected As System.Windows.Forms.Button
    Friend WithEvents lblSelected As System.Windows.Forms.Label
    Friend WithEvents lblLatLong As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label161 As System.Windows.Forms.Label
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents lblChartMetricsXAxis As System.Windows.Forms.Label
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents Label170 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents btnDownMetric As System.Windows.Forms.Button
    Friend WithEvents btnUpMetric As System.Windows.Forms.Button
    Friend WithEvents DownMetrics As System.Windows.Forms.Button
    Friend WithEvents UpMetrics As System.Windows.Forms.Button
    Friend WithEvents btnCreateNewRoute As System.Windows.Forms.Button
    Friend WithEvents lblCreateNewRoute As System.Windows.Forms.Label
    Friend WithEvents Panel23 As System.Windows.Forms.Panel
    Friend WithEvents btnEditDetails As System.Windows.Forms.Button
    Friend WithEvents txtEditSiteName5 As System.Windows.Forms.TextBox
    Friend WithEvents txtEditSiteName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtEditSiteName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtEditSiteName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtEditSiteName1 As System.Windows.Forms.TextBox
    Friend WithEvents lblEditSiteName As System.Windows.Forms.Label
    Friend WithEvents Label171 As System.Windows.Forms.Label
    Friend WithEvents btnLockSelected As System.Windows.Forms.Button
    Friend WithEvents moveEditDemand As System.Windows.Forms.Button
    Friend WithEvents pbRefreshMaps As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' EventLog1 and EventLog2 are System.Diagnostics.EventLog components, not visual controls.
    ''' Being WithEvents, they can deliver EntryWritten to a Handles-bound method once
    ''' EnableRaisingEvents is set on them.
    ''' </summary>
    Friend WithEvents EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents EventLog2 As System.Diagnostics.EventLog
    ''' <summary>
    ''' Chart fields come from System.Windows.Forms.DataVisualization.Charting, so the control
    ''' depends on that assembly, and each chart keeps its plotted data in its own Series
    ''' collection.
    ''' </summary>
    Friend WithEvents DriverScheduleChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Drivers As System.Windows.Forms.Label
    Friend WithEvents Label135 As System.Windows.Forms.Label
    Friend WithEvents tbxEditDemandSiteName As System.Windows.Forms.TextBox
    Friend WithEvents pbPlotRoute As System.Windows.Forms.PictureBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents pbChangeCarrier As System.Windows.Forms.PictureBox
    Friend WithEvents PBxSites As System.Windows.Forms.PictureBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label173 As System.Windows.Forms.Label
    Friend WithEvents Label172 As System.Windows.Forms.Label
    Friend WithEvents pnlAnalyticsVerticalMask As System.Windows.Forms.Panel
    Friend WithEvents pnlAnalyticsHorizontalMask As System.Windows.Forms.Panel
    Friend WithEvents SiteStatistics As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label174 As System.Windows.Forms.Label
    ''' <summary>
    ''' tbxSCSQuantity2 and tbxSCSSize2 are text boxes, so a quantity or size typed into them stays
    ''' a string until it is converted.
    ''' </summary>
    Friend WithEvents tbxSCSQuantity2 As System.Windows.Forms.TextBox
    Friend WithEvents lblTotalCost As System.Windows.Forms.Label
    Friend WithEvents lblSiteCost As System.Windows.Forms.Label
    Friend WithEvents Label175 As System.Windows.Forms.Label
    Friend WithEvents Label176 As System.Windows.Forms.Label
    Friend WithEvents Label177 As System.Windows.Forms.Label
    Friend WithEvents Label178 As System.Windows.Forms.Label
    Friend WithEvents Label179 As System.Windows.Forms.Label
    Friend WithEvents lblTotalService As System.Windows.Forms.Label
    Friend WithEvents lblSiteService As System.Windows.Forms.Label
    Friend WithEvents tbxSCSSize2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents gbxEditMore As System.Windows.Forms.GroupBox
    Friend WithEvents OptAlternativeSolutionsChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents SimAlternativeSolutionsChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents lblSimCapMaximum As System.Windows.Forms.Label
    Friend WithEvents lblOptCapMaximum As System.Windows.Forms.Label

    ''' <summary>
    ''' Handlers must match the ShowSiteDetailsEventHandler delegate. RaiseEvent with no subscriber
    ''' does nothing, and with subscribers each handler runs synchronously on the raising thread
    ''' before RaiseEvent returns.
    ''' </summary>
    Public Event ShowSiteDetails As ShowSiteDetailsEventHandler

    'LS data objects
    Dim mUserID As Integer
    ''' <summary>
    ''' A Dim at class level is Private to SiteList and lives as long as the instance. None of these
    ''' fields is Shared, so two SiteList instances never see each other's values.
    ''' </summary>
    Dim mRegionID As String
    Dim mProductID As String
    Dim mProductGrp As String
    ''' <summary>
    ''' mInvRate is a String rather than a number, so arithmetic on it needs an explicit conversion,
    ''' and until assigned it is Nothing, not zero.
    ''' </summary>
    Dim mInvRate As String
    Dim mSrvRadius As Decimal
    Dim mCurrentSolutionID As Integer
    Dim mCurrentNumberSites As Integer
    Dim mWhsFixedRateBreak As Decimal
    Dim mWhsFixedRate1 As Decimal
    Dim mWhsFixedRate2 As Decimal
    ''' <summary>
    ''' The three confidence-level Integers all start at 0 and are independent fields, so setting
    ''' one never changes the others.
    ''' </summary>
    Dim mConfidenceLevel As Integer
    Dim initialConfidenceLevel As Integer
    Dim CurrentConfidenceLevel As Integer
    ''' <summary>
    ''' Every Boolean field starts as False, so each On switch below is off until some method sets
    ''' it.
    ''' </summary>
    Dim mShowDetailsClicked As Boolean
    Dim mShowDistanceOn As Boolean
    Dim mShowTimeOn As Boolean
    Dim mShowConnectionsOn As Boolean
    Dim mShowStemOn As Boolean
    Dim mIgnoreTmViolationsOn As Boolean
    Dim mCommTypeRestrictionsON As Boolean
    Dim mVehTypeRestrictionsON As Boolean
    Dim sFixedShipDateON As Boolean
    Dim mNewSite As Integer
    Dim intRowPosition As Integer
    Dim AnalyticsType As Integer
    Dim ClickSelect As Boolean
    Dim intMaxPrdts As Integer
    ''' <summary>
    ''' If one of these sizes is used as an upper bound in Dim or ReDim, VB creates size + 1
    ''' elements, indexed 0 through size. For example, ReDim a(4) gives five slots.
    ''' </summary>
    Dim SvcStd As String                    'FTL Optimization Variable
    Dim GetRateArraySize As Integer         'FTL Optimization Variable
    Dim GetDistanceArraySize As Integer     'FTL Optimization Variable
    Dim maxSiteCount As Integer             'FTL Optimization Variable

    'Trial Version Variables

    Dim lastUserSelectedSite As Integer
    ''' <summary>
    ''' firstUserSelectedSite and lastUserSelectedSite both start at 0, so until they are set they
    ''' describe a range holding the single index 0.
    ''' </summary>
    Dim firstUserSelectedSite As Integer
    Dim CurrentSolutionInfeasible As Integer
    Dim DisplayOn As Boolean
    Dim Displayon8 As Boolean
    Dim mDisplayOutbound As Boolean
    Dim mDisplayInbound As Boolean
    Dim maxDist As Decimal
    ''' <summary>
    ''' MileageFactor and mLoadFactor further down are Strings, while decLoadFactor is Decimal. A
    ''' factor held in text form must be converted before it can scale a distance or a load.
    ''' </summary>
    Dim MileageFactor As String

    Dim mLoadFactor As String

    ''' <summary>
    ''' Switches such as mShowLoadsOn, mTLFleetOn and BoundedAreaOn are Integers, not Booleans, so
    ''' they can carry more than two states. If one is ever compared with True, note that True
    ''' converts to -1, not 1.
    ''' </summary>
    Dim mShowLoadsOn As Integer
    Dim mAllSitesOn As Boolean              'turn off show all sites

    Dim mTLFleetOn As Integer
    Dim tempTLFleeton As Integer
    Dim multistop As Boolean
    Dim LogixExtendedOn As Integer
    'License restrictions
    Dim PremiumVersionOn As Boolean
    Dim btnTextRightOn As Boolean

    Dim mProLogixVersion As Integer
    Dim sourceViolation As Boolean
    Dim capacityViolation As Boolean
    Dim defaultdemandcycle As Integer
    Dim originaldemandcycle As Integer
    ''' <summary>
    ''' beginTime, endtime and lasttime are 64-bit Longs, so they hold values past Integer's limit
    ''' of 2,147,483,647 without overflowing.
    ''' </summary>
    Dim beginTime As Long
    Dim endtime As Long
    Dim lasttime As Long
    Dim sCapLimitsOn As Boolean
    Dim sCapLimitOverload As Integer
    Dim minGreenfield As Integer
    Dim mOutofRouteMileagePercentage As Integer
    Dim mTimeWindowAllowance As Integer
    Dim mPupDeliveryAllowance As Integer
    Dim mShowRatesOn As Boolean
    Dim mShowVehiclesOn As Boolean

    ''' <summary>
    ''' Quantity here is Double while the costs are Decimal. In VB, an operation mixing Decimal and
    ''' Double yields Double, so a cost multiplied by this quantity loses Decimal's exact decimal
    ''' fractions unless it is converted back.
    ''' </summary>
    Dim CurrentSourceOptTotalQuantity As Double
    Dim CurrentSourceOptTransCost As Decimal
    Dim CurrentSourceOptTotalCost As Decimal
    Dim CurrentSourceOptPrdtCost As Decimal
    Dim CurrentTransCost As Decimal

    Dim sUnit1Label As String               'Set to hold unit1 variable name set in initialization file
    Dim sUnit2Label As String               'Set to hold unit2 variable name set in initialization file
    Dim sUnit3Label As String               'Set to hold unit3 variable name set in initialization file
    ''' <summary>
    ''' SvcMethod, sRatesMatch and sMaxMatch are Integers, so any mode they select is a numeric code
    ''' that starts at 0 until assigned.
    ''' </summary>
    Dim SvcMethod As Integer
    Dim sRatesMatch As Integer               'Set to hold ratematch type set in initialization file
    Dim sMaxMatch As Integer
    Dim sRLSOn As Boolean                   'Set to determine if Rate Level selction values are to be used  
    Dim sRndTrip As Boolean                     'switch add return trips to calculation 
    Dim sHideDCsWithNoDemand As Boolean     'switch to hide non-load receiving DCs in Database Subset
    Dim DriverVehicleScheduleOn As Boolean
    Dim ModelOnlySelectedSitesOn As Boolean
    Dim UseSelectedSitesAsCandidateDCsOn As Boolean
    ''' <summary>
    ''' StopNow is an Integer flag shared by every method of the instance, so a value set in one
    ''' place is seen by every later check until it is cleared.
    ''' </summary>
    Dim StopNow As Integer
    Dim mGreenfield As Boolean
    Dim mGreenfieldRates As Boolean
    Dim sGreenfield As Boolean   'Set to determine if Greenfield optimization is enabled
    Dim sGetExternalRatesOn As Boolean
    Dim sItemMasterOn As Boolean
    Dim ProductCostOn As Boolean
    Dim TotalNetworkON As Boolean
    Dim UpdateRouteDataOn As Boolean
    Dim ProximitySearchOn As Boolean
    Dim OptimizeDepotsOn As Boolean
    Dim MixPickupsandDeliveriesOn As Boolean
    Dim InsertStopsOptimizationOn As Boolean
    Dim InsertStopsOnExistingRtesOnly As Boolean
    Dim USDateFormatOn As Boolean
    Dim sMaxWaittime As Integer
    Dim sMaxLayoverdays As Integer
    Dim sMaxWaittimeperRoute As Integer
    Dim sMaxWorkHours As Integer
    Dim sMaxDriveHours As Integer
    Dim sOffDutyHrs As Integer
    Dim sRestBreakMn As Integer
    Dim sRestBreakAfterHrs As Integer
    Dim tempRestBreakMn As Integer
    ''' <summary>
    ''' An unassigned Date equals Date.MinValue, so CurrentOptDate and targetDate compare as earlier
    ''' than any real date until they are set.
    ''' </summary>
    Dim CurrentOptDate As Date
    Dim targetDate As Date
    Dim intVehCap As Integer
    Dim sMatchCaseOn As Boolean
    Dim sTargetSvcLvl As String
    Dim sFacilityMasterDataFile As String
    Dim mCurrentSolutionCost As Double
    Dim sRefreshListingON As Boolean
    ''' <summary>
    ''' sPermutations is Double, so it can hold counts beyond Long's range at reduced precision. For
    ''' example, 21 factorial is about 5.1e19, above Long's maximum of about 9.22e18, yet it fits in
    ''' a Double approximately.
    ''' </summary>
    Dim sPermutations As Double
    ''' <summary>
    ''' These bounded-area coordinates and radius are Strings. Converting them with Convert or CDec
    ''' uses the current culture, so a value written with a period as the decimal separator can
    ''' parse differently under a culture that uses a comma.
    ''' </summary>
    Dim BoundedAreaLat As String            'Geography Latitude for Bounded Area Center Point
    Dim BoundedAreaLong As String           'Geography Longitude for Bounded Area Center Point
    Dim BoundedAreaCity As String               'City for Bounded Area Center Point
    Dim BoundedAreaState As String          'State for Bounded Area Center Point
    Dim BoundedAreaRadius As String         'Distance or Rate radius for Bounded Area Center Point
    Dim radBoundedAreaNone As Boolean       'Reset Bounded Area radio button to None
    Dim radBoundedAreaOn As Boolean         'Set Bounded Area radio button to Off
    Dim BoundedAreaOn As Integer            'Turn Bounded Area On for Multistop Optimization    
    Dim tempBoundedAreaLat As String
    Dim tempBoundedAreaLong As String
    'Custom Monitoring Values 
    Dim mPad1 As String         'Right Margin Spacing
    Dim mPad2 As String         'Left Margin Spacing

    Dim OptX As Integer
    Dim OptY As Integer
    Dim CurrentOptDistance As Decimal
    ''' <summary>
    ''' CurrentOptQuantity and CurrentOptPrdt are Longs, while the matching totals nearby are
    ''' Doubles. An implicit Double-to-Long conversion rounds half to even, so 2.5 becomes 2 and 3.5
    ''' becomes 4.
    ''' </summary>
    Dim CurrentOptQuantity As Long
    Dim CurrentOptPrdt As Long
    Dim DefCapacity As Long
    Dim WhsMinValue As Long
    Dim TotalUnloadedQuantity As Double
    Dim TotalUnloadedCube As Double
    Dim _SubTotalInboundCount As Double
    Dim CurrentTotalQuantity As Double      'Network Simulation Summary Quantity
    Dim CurrentTotalPrdt As Double          'Network Simulation Summary Quantity Alias
    Dim DisplayTotalQuantity As Double      'Network Distribution Center selected
    Dim SummaryTotalQuantity As Double      'Network Distribution Center Quantity
    Dim SummaryTotalPrdt As Double          'Network Distribution Center Quantity Alias
    Dim SummaryTotalCount As Double

    ''' <summary>
    ''' Decimal accumulators add decimal fractions exactly: ten additions of 0.1 give 1.0, whereas
    ''' in Double they give 0.9999999999999999. A Decimal that exceeds about 7.9e28 throws
    ''' OverflowException, where a Double would become Infinity.
    ''' </summary>
    Dim CurrentTempDistance As Decimal      'Network Temporary Distance Accumulator
    Dim CurrentWhsOptCost As Decimal
    Dim CurrentWhsCost As Decimal           'Location inventory cost plus handling cost
    Dim CurrentInventoryCost As Decimal     'Location cost (Inventory Cost plus Carrying Cost plus Cost of Capital)
    Dim CurrentTotalInventoryCost As Decimal  'Whs total cost (inventory plus handling cost)
    Dim CurrentSummaryInventoryCost As Decimal  'Whs total cost (inventory plus handling cost)
    Dim CurrentWhsTotalCost As Decimal      'Current location total cost
    Dim CurrentWhsVarCost As Decimal
    Dim CurrentWhsFixedCost As Decimal
    Dim CurrentWhsTempCost As Decimal
    ''' <summary>
    ''' TotalWhsFixedCost is a Double among Decimal cost fields, so adding one to the other produces
    ''' a Double result.
    ''' </summary>
    Dim TotalWhsFixedCost As Double
    Dim CurrentTempTrueCost As Decimal
    Dim CurrentTrueCost As Decimal
    Dim CurrentTotalTrueCost As Decimal
    Dim CurrentRndTripCost As Decimal
    Dim SummaryTotalSourceDistance As Decimal
    Dim CurrentTotalDistance As Decimal
    Dim SummaryTotalDistance As Decimal
    Dim CurrentDistance As Decimal
    Dim ActualDistance As Decimal
    Dim OutboundTotalDistance As Decimal
    Dim OutboundLoadedDistance As Decimal
    Dim TotalSingleLoadDistance As Decimal

    Dim CurrentGrangeFactor As Decimal
    ''' <summary>
    ''' The coordinates appear twice, as Strings (strOptX, strRowX) and as Decimals (lstOptX,
    ''' lstRowX). The text form has to be converted before any distance arithmetic, and the two
    ''' copies stay in step only if both are assigned.
    ''' </summary>
    Dim strOptX As String
    Dim strOptY As String
    Dim strRowX As String
    Dim strRowY As String
    Dim lstX As Decimal
    Dim lstY As Decimal
    Dim lstOptX As Decimal
    Dim lstOptY As Decimal
    Dim lstRowX As Decimal
    Dim lstRowY As Decimal

    Dim CurrentOptSolution As String
    Dim strNotes As String
    Dim strFileName As String
    Dim strCompanyName As String
    Dim intNotes As Integer
    Dim intVeh As Integer
    Dim maxConfidenceLevel As Integer
    'Monitor Counters 
    Dim StopCount As Integer                'Stores route-level Stop Count per day
    Dim TotalStopCount As Integer           'Current number of total daily stop
    Dim supplierCount As Integer
    Dim vehicleCount As Integer
    ''' <summary>
    ''' CurrentTotalVeh and CurrentOptVeh are Decimal, so vehicle counts can carry fractions, for
    ''' example 2.5 when a load is split between vehicles.
    ''' </summary>
    Dim CurrentTotalVeh As Decimal      'Temporary variables in the simulation solution
    Dim CurrentOptVeh As Decimal
    Dim Selected As Boolean
    Dim SelectedCount As Boolean
    Dim SourcesSelected As Boolean
    Dim WhsesSelected As Boolean
    Dim XDocksSelected As Boolean
    Dim LinksSelected As Boolean
    Dim WhsesON As Boolean
    Dim XDocksON As Boolean
    ''' <summary>
    ''' intNumberUserSelectedSites is the only non-control field declared Friend, so other classes
    ''' in the assembly can read and change it directly. The Dim fields around it are Private.
    ''' </summary>
    Friend intNumberUserSelectedSites As Integer
    Dim optSourceFound As Integer
    Dim thisoptSourceFound As Integer
    Dim intOptSites As Integer
    Dim intNumberUserSelectedDCs As Integer
    Dim intCurrentSolutionUserSelectedDCCount As Integer
    Dim intSelectedDCCount As Integer
    Dim intNumberDCs As Integer
    Dim intStartSites As Integer
    Dim mSourcingSolutionClicked As Boolean
    Dim mDeselectedClicked As Boolean
    Dim mHubandSpokeClicked As Boolean
    Dim badCombo As Boolean
    Dim badService As Boolean

    ''' <summary>
    ''' pnlProgress is a ToolStripProgressBar, not a Panel, and it is not created here. It stays
    ''' Nothing until a method assigns it, and using it before then raises NullReferenceException.
    ''' </summary>
    Dim pnlProgress As ToolStripProgressBar

    ''' <summary>
    ''' The latitude and longitude extremes are Strings. Comparing strings works character by
    ''' character, so "10" sorts before "9", and the values must be converted to numbers before a
    ''' true minimum or maximum can be found.
    ''' </summary>
    Dim strMaxLat As String
    Dim strMinLat As String
    Dim strMaxLong As String
    Dim strMinLong As String

    Dim strMaxNorthLat As String
    Dim strMaxSouthLat As String
    Dim strMaxWestLat As String
    Dim strMaxEastLat As String
    Dim strMaxNorthLong As String
    Dim strMaxSouthLong As String
    Dim strMaxWestLong As String
    Dim strMaxEastLong As String

    Dim strCenLat As String
    Dim strCenLong As String
    ''' <summary>
    ''' lngCenLat and lngCenLong are Longs. Storing a fractional coordinate in them drops its
    ''' fraction by rounding, so 41.88 becomes 42.
    ''' </summary>
    Dim lngCenLat As Long
    Dim lngCenLong As Long
    Dim Delta As Decimal
    Dim decDummy As Decimal
    Dim initDelta As Decimal
    Dim tempDelta As Decimal
    ''' <summary>
    ''' Demo, Basic and Trial are three separate Booleans, so nothing in their declarations stops
    ''' more than one of them being True at the same time.
    ''' </summary>
    Dim Demo As Boolean
    Dim Basic As Boolean
    Dim Trial As Boolean

    ''' <summary>
    ''' TotalRateRecords is an Integer, so a count past 2,147,483,647 records would overflow it.
    ''' </summary>
    Dim TotalRateRecords As Integer 'FTL Optimization Variable
    Dim mOptInbound As Boolean      'FTL Optimization Variable
    Dim mProximity As Boolean       'FTL Optimization Variable
    Dim mLogixExtendedDetailOn As Boolean 'FTL Optimization Variable
    Dim mInbProximity As Boolean    'FTL Optimization Variable
    Dim mProximityLimit As Integer    'FTL Optimization Variable
    Dim mRouteDisplay As Boolean
    Dim mInsertedRoutesDisplay As Boolean
    Dim mRouting As Boolean
    Dim mDiagnostics As Boolean
    Dim mTaskMonitor As Boolean
    Dim OptimizeSplitLoadsOn As Boolean
    Dim mRoutingEdit As Boolean
    Dim mDisplayDetail As Boolean
    Dim CrossDockON As Boolean
    Dim mOptimizeOutboundANDInboundSimultaneously As Boolean

    Dim mSrvRadiusConstraint As Integer 'Values 0 Distance(Mi/Km) & 1 Rate($)

    'FTL Optimization Arrays
    Dim SiteCount As Integer
    Dim customerCount As Integer 'Number of Customer sites to be serviced
    Dim routeCount As Integer   'Number of default (non-routed customers) customer routes to be used in solution
    Dim routeLimit As Integer   'Limit for the total number of trucks used to service customers    
    Dim DriverNumber As Integer
    Dim maxDriverNumber As Integer
    Dim RouteNumber As Integer
    ''' <summary>
    ''' RndTripDelta and decLoadFactor are Decimal, so a factor such as 1.15 multiplies a Decimal
    ''' distance without any binary rounding.
    ''' </summary>
    Dim decLoadFactor As Decimal
    Dim RndTripDelta As Decimal 'Delta for Round Trip Miles
    'Public Monitoring Counters 

    Dim origMaxSites As Integer
    Dim lstRoute As Integer
    Dim startMaxSites As Integer
    Dim nOptSites As Integer         'Memory Model Variables
    Dim intdummy As Integer
    Dim strdummy As String
    Dim intSwitch As Integer         'Memory Model Switch
    Dim txtDisplaySolution As String  'Solution detail custom report
    Dim txtDiagnostics As String   'Create diagnostic report
    Dim txtManifestReport As String      'Create Pro Forma Manifest Report
    Dim txtSimSummaryReport As String
    Dim txtOptSummaryReport As String
    Dim txtDriverSolution As String
    ''' <summary>
    ''' CurrentTotalRtes is a Long, unlike the Integer route counters above, so totals summed from
    ''' them cannot overflow at the Integer limit.
    ''' </summary>
    Dim CurrentTotalRtes As Long
    Dim mOpt100Pt As Integer

    ''' <summary>
    ''' The first and last boundary indexes all start at 0. A loop written as For i = first To last
    ''' runs once when both are 0, and does not run at all when last is less than first.
    ''' </summary>
    Dim lastRowBoundary As Integer
    Dim firstRowBoundary As Integer
    Dim lastDC As Integer
    Dim firstDC As Integer
    Dim firstCustomer As Integer
    Dim lastCustomer As Integer
    Dim lastSource As Integer
    Dim firstsource As Integer
    Dim lastLink As Integer
    Dim firstLink As Integer
    Dim lastCrossDock As Integer
    Dim firstMaxRate As Integer
    Dim lastMaxRate As Integer
    Dim intDCs As Integer
    Dim intresult As Integer

    ''' <summary>
    ''' errorcode and intStopProcessing are Integers shared across the instance, so a code left from
    ''' one run remains set until it is cleared.
    ''' </summary>
    Dim errorcode As Integer
    Dim intStopProcessing As Integer
    Dim checkTimeEvery As Integer
    Dim dSiteName As String
    Dim sName As String
    Dim CurrentTempCost As Decimal
    Dim CurrentCost As Decimal
    Dim CurrentOptCost As Decimal
    Dim FleetOptCost As Decimal
    Dim CurrentTotalCost As Decimal
    Dim FleetTotalCost As Decimal
    Dim CurrentAveCost As Decimal
    ''' <summary>
    ''' CurrentTestCost is Double while CurrentCost, CurrentOptCost and the fleet costs are Decimal,
    ''' so comparing or combining them works in Double precision.
    ''' </summary>
    Dim CurrentTestCost As Double
    Dim speed As Integer
    Dim CurrentOptSpeed As Integer
    Dim CurrentSourceSpeed As Integer
    Dim CurrentLinkSpeed As Integer
    Dim dblDummy As Double
    ''' <summary>
    ''' The emission factors are Decimal, but OptCO2 and SimCO2 are Longs, so a total stored into
    ''' them is rounded half to even to a whole number.
    ''' </summary>
    Dim dAirCO2 As Decimal
    Dim dSeaCO2 As Decimal
    Dim dRailCO2 As Decimal
    Dim TempRoadCO2 As Decimal

    Dim dIndBldgCO2 As Decimal
    Dim strRndTrip As String
    Dim strTLFleet As String
    Dim strORM As String
    Dim OptCO2 As Long
    Dim SimCO2 As Long
    Dim mbtnSrv As Boolean
    Dim mbtnCost As Boolean
    Dim mbtnCO2 As Boolean
    Dim sSelectedDC As String
    Dim sTargetDC As String

    'FTL Optimization OD Cost Values
    Dim StartRateArray As Integer
    Dim StartDistanceArray As Integer
    Dim LatLongOn As Boolean
    Dim SplitLoadOn As Boolean
    ''' <summary>
    ''' SplitLoadON_Qu_OR_Size is a String, so the choice it records is matched as text, and a
    ''' Nothing value matches no literal in an equality test.
    ''' </summary>
    Dim SplitLoadON_Qu_OR_Size As String 'Splitting Load based on Quantity or Size switch
    Dim ShipDirect As Boolean
    Dim CrossDockForcedOn As Boolean    'Force Cross-docks modelig on
    Dim InboundForcedOn As Boolean    'Force modeling inbound loads
    Dim tempNewSiteName As String 'variable to hold edited duplicate newsitenames   
    Dim tempSiteName As String
    Dim maxMatch As Boolean
    Dim DeliveryTimeOnly As Boolean  'Deliver the load using the Consignment Method - no lead time allowed at the DC (rates are still calculated).
    ''' <summary>
    ''' minCWSavings is a Single with about seven significant digits. For example, 16,777,217 cannot
    ''' be stored exactly and becomes 16,777,216.
    ''' </summary>
    Dim minCWSavings As Single
    Dim sSelectedLat As String
    Dim sSelectedLong As String


    ''' <summary>
    ''' Dividing these two Longs with / yields a Double, so 3 hits in 4 searches gives 0.75, while \
    ''' would give 0. With zero searches, 0 / 0 produces NaN instead of raising an exception.
    ''' </summary>
    Dim lngAvgRatesHits As Long
    Dim lngAvgRatesSearches As Long

    'Proximity Variables for Data Grid
    Dim proxRowSiteName As String
    Dim proxRowLatitude As String
    Dim proxRowLongitude As String
    Dim proxRow_Region As String
    Dim proxRowCity As String
    Dim proxRowState As String
    Dim proxRowCityState As String
    Dim proxRowZipCode As String
    Dim proxRowCost As String
    Dim proxRowNotes As String
    Dim proxRowNewSiteName1 As String
    Dim proxRowNewSiteName2 As String
    Dim proxRowNewSiteName3 As String
    Dim proxRowNewSiteName4 As String
    Dim proxRowNewSiteName5 As String
    Dim proxRowSiteName1 As String
    Dim proxRowSiteName2 As String
    Dim proxRowSiteName3 As String
    Dim proxRowSiteName4 As String
    Dim proxRowSiteName5 As String
    Dim proxRowQuantity1 As String
    Dim proxRowQuantity2 As String
    Dim proxRowQuantity3 As String
    Dim proxRowQuantity4 As String
    Dim proxRowQuantity5 As String
    Dim proxRowCount1 As String
    Dim proxRowCount2 As String
    Dim proxRowCount3 As String
    Dim proxRowCount4 As String
    Dim proxRowCount5 As String
    Dim proxRowPrdt1 As String
    Dim proxRowPrdt2 As String
    Dim proxRowPrdt3 As String
    Dim proxRowPrdt4 As String
    Dim proxRowPrdt5 As String

    ''' <summary>
    ''' sMapKey is an Integer that starts at 0 until it is assigned.
    ''' </summary>
    Dim sMapKey As Integer

    Dim TotalLayoverdays As Integer
    Dim ClockDrvTime As Integer
    Dim ClockHrsTime As Integer
    Dim ClockTotalTime As Integer
    ''' <summary>
    ''' The CWTime, Clock and RestBreak time fields are Integers, so any fractional time stored in
    ''' them is rounded half to even.
    ''' </summary>
    Dim CWTime3i As Integer
    Dim CWTime3j As Integer
    Dim CWTime4i As Integer
    Dim CWTime4j As Integer
    Dim RestBreak As Integer
    Dim ClockBreakTime As Integer
    Dim DoNotCountThisWaitTime As Integer
    Dim targetRoute As String
    Dim targetSeq As String
    Dim selectedRoute As String
    Dim selectedSeq As String
    Dim intSelectedID As Integer
    Dim intTargetID As Integer
    Dim MapPalette As Integer
    Dim PopUpWindow As Integer
    Dim PopUpMap As Boolean
    ''' <summary>
    ''' minTimebtwnStops is a String while the other time limits are Integers, so it has to be
    ''' converted before it can be compared with them.
    ''' </summary>
    Dim minTimebtwnStops As String
    Dim intIcon As Integer
    Dim intFreqPerWeek As Integer
    Dim tempFreqPerWeek As Integer
    Dim intSelectedFirstID As Integer
    Dim sMaxMilesStops As Integer
    Dim sMaxHoursRte As Integer
    Dim sMaxStopsRte As Integer

    'Optimization array parameters
    Dim PresortB As Boolean 'Switch to order destinations differently in each array variable
    ''' <summary>
    ''' OptIterations is an Integer that starts at 0, so a loop bounded by it runs zero times until
    ''' it is set.
    ''' </summary>
    Dim OptIterations As Integer
    'variables added November 2010 for function Function FreightCost(ByVal MileR As Decimal) 
    Dim sOneWayAdjustment As String
    Dim sRushHourFactor As String
    ''' <summary>
    ''' The customer and service-standard totals are Doubles. Their temp counterparts let a running
    ''' value be kept separately from the committed one, and each pair stays consistent only if both
    ''' are updated.
    ''' </summary>
    Dim dblTotalCustomers As Double
    Dim tempTotalCustomers As Double
    Dim tempInbCustomers As Double
    Dim dblInbCustomers As Double
    Dim dblTotalSvcStd As Double
    Dim tempTotalSvcStd As Double
    Dim dblInbSvcStd As Double
    Dim tempInbSvcStd As Double
    Dim SiteDisplayON As Boolean
    Dim TimeDiagnostics As Boolean
    Dim maxGroup As Integer
    Dim SourcingOption_est As String
    Dim mTimerON As Boolean
    Dim tempTimerON As Boolean
    Dim mTimer As Integer
    Dim mSelectedWhsesOnly As Boolean
    Dim mSelectedIntermodalOnly As Boolean
    Dim RouteName As String
    Dim StepName As String
    Dim strInstallFolder As String
    Dim mSelectedVehiclesOnly As Boolean
    ''' <summary>
    ''' The search counters are Doubles, which count exactly up to 9,007,199,254,740,992, well past
    ''' Integer's range.
    ''' </summary>
    Dim totalSearchCount As Double
    Dim totalFoundCount As Double
    Dim totalNotFoundCount As Double
    Dim totalSkippedCount As Double
    Dim Current_OptTasks As Integer
    Dim Current_nTasks As Integer
    Dim intSourcesExist As Integer
    Dim proximityValue As Decimal
    Dim intTextRight As Integer
    Dim sCityStateFillON As Boolean

    ''' <summary>
    ''' The CurrentOptSolution fields mix types: the Total and route total cost are Double and the
    ''' counter is Integer, but the baseline, FSC, linehaul and load costs are Strings, so totals
    ''' cannot be added to them without conversion.
    ''' </summary>
    Dim CurrentOptSolution_Total As Double
    Dim CurrentOptSolution_route_total_cost As Double
    Dim CurrentOptSolution_baseline_total_cost As String
    Dim CurrentOptSolution_FSC As String
    Dim CurrentOptSolution_linehaul As String
    Dim CurrentOptSolution_Mode As String
    Dim CurrentOptSolution_Sitename As String
    Dim CurrentOptSolution_City As String
    Dim CurrentOptSolution_State As String
    Dim CurrentOptSolution_Region As String
    Dim CurrentOptSolution_Country As String
    Dim CurrentOptSolution_Postal As String
    Dim CurrentOptSolution_RouteID As String
    Dim CurrentOptSolution_optimized_mode As String
    Dim CurrentOptSolution_optimized_type As String
    Dim CurrentOptSolution_counter As Integer
    Dim CurrentOptSolution_load_total_cost As String

    ''' <summary>
    ''' The rate-lookup timing fields are Doubles, so elapsed-time differences between the start and
    ''' end values can keep fractional parts.
    ''' </summary>
    Dim checkTimeRateLookup As Double
    Dim checkTimeRateLookupStart As Double
    Dim checkTimeRateLookupEnd As Double
    Dim sRateOptimization As Boolean
    Dim sRateID As String
    Dim tfactor As Decimal
    Dim intPhase As Integer
    ''' <summary>
    ''' OriginalSrvRadius is an Integer while mSrvRadius is a Decimal. Copying a Decimal into it
    ''' rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4, and a round trip back does not
    ''' restore the original fraction.
    ''' </summary>
    Dim OriginalSrvRadius As Integer
    Dim TransitCity As String        'Transit Analysis Variable
    Dim TransitState As String       'Transit Analysis Variable
    Dim TransitZipCode As String     'Transit Analysis Variable
    Dim TransitSitePosition As Integer  'Transit Analysis Array Element
    ''' <summary>
    ''' The break, ship and end date-time fields are Integers rather than Date values, so any
    ''' arithmetic on them is plain integer arithmetic with no calendar rollover.
    ''' </summary>
    Dim intBreaks As Integer
    Dim intTotalBreaks As Integer
    Dim intShipDate As Integer
    Dim intShipTime As Integer
    Dim intEndDate As Integer
    Dim intEndTime As Integer
    Dim BreakAddedAlready As Integer
    Dim SummaryTotalSvcStd As Double
    ''' <summary>
    ''' The two rush-hour windows are held as separate Integer start and end pairs, each starting at
    ''' 0 until assigned.
    ''' </summary>
    Dim boolShapesON As Boolean
    Dim intRushHourStart As Integer
    Dim intRushHourEnd As Integer
    Dim intRushHourStart2 As Integer
    Dim intRushHourEnd2 As Integer
    Dim sContinuousMoveOptimizationON As Boolean
    Dim cwTime1 As Integer
    Dim cwTime2 As Integer
    Dim cwtime3 As Integer
    Dim cwtime4 As Integer

    'Map Display Variables
    Dim sZoom As Integer
    ''' <summary>
    ''' The map and chart switches are Booleans starting at False, and sZoom starts at 0 until it is
    ''' assigned.
    ''' </summary>
    Dim sLeastCostMatch As Boolean
    Dim scapviolation As Boolean
    Dim ColorAnalyticsChart1 As Boolean
    Dim ColorAnalyticsChart2 As Boolean
    Dim ColorAnalyticsChart3 As Boolean
    Dim sProLogix_AI_0 As Integer
    Dim decTimetoDepot As Decimal
    Dim mSelectedSite_SiteName As String
    Dim mSelectedCustomerSiteName As String
    Dim maxNSites As Integer
    'FTL Optimization MapDisplay Variable
    Dim sMapDisplay_Outbound As Boolean
    ''' <summary>
    ''' sOpt_nTasks and LayoverDaysExceeded are Integers, and sRefresh is a Boolean, all starting at
    ''' their zero or False defaults.
    ''' </summary>
    Dim sOpt_nTasks As Integer
    Dim LayoverDaysExceeded As Integer
    Dim sRefresh As Boolean

    Dim sSupplierRegionLinkON As Boolean
    ''' <summary>
    ''' sFileFolderPath is Nothing until assigned. Passing Nothing to Path.Combine raises
    ''' ArgumentNullException, so the path must be set before any file path is built from it.
    ''' </summary>
    Dim sFileFolderPath As String
End Class
