' Holds the working state of the SiteList user control: limit counters, rate and distance tables,
' route-building (CW) work arrays, per-site and per-DC totals, padding and label strings, and
' default file paths. All are class-level Dim fields, so they are private to SiteList but shared
' by every partial file of the class. Instance field initializers run in textual order before the
' body of New, so each array sized from a limit field gets a real bound only because that limit is
' declared above it. Every array bound is an upper index, so Dim x(5) holds six elements, 0
' through 5. The constructor then builds the designer controls, and Dispose releases the
' designer's component container before handing off to the base control.
Imports Fendavik._0.Logix_UserControlPlus.Baseline
Imports Fendavik._0.Logix_UserControlPlus

Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Directory
Imports Microsoft.VisualBasic.Collection
Imports System.Math



Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer

    'Public Property Diagnostics() As Boolean  ' duplicate: the full property is in the Properties region

    Dim mRegionBlank As Boolean = True
    Dim mProductBlank As Boolean = True
    Dim mGroupBlank As Boolean = True
    ''' <summary>
    ''' Each of these (5) arrays has six slots, indices 0 to 5.
    ''' </summary>
    Dim mPrdtRate(5) As Decimal
    Dim mInvCCRate(5) As Decimal
    Dim mShipUnit0(5) As Decimal
    Dim mShipUnit1(5) As Decimal
    Dim mDefaultSizeFactor(5) As Decimal
    Dim mDefaultShipUnit(5) As Decimal
    Dim mDefaultCountFactor(5) As Decimal
    Dim mDefaultMinCost(5) As Decimal
    Dim mOutTransRate(5) As Decimal
    Dim mInTransRate(5) As Decimal
    Dim mTransFixedRate(5) As Decimal
    Dim mQuantity(5) As String
    ''' <summary>
    ''' maxRouteLimit is the first bound of CWSavings and CWPathway below, so it must stay declared
    ''' above them or those arrays would be sized with 0.
    ''' </summary>
    Dim maxRouteLimit As Integer = 10000
    Dim intMaxDemoSites As Integer = 125
    Dim intMaxDemoProducts As Integer = 1
    Dim intMaxDemoDCs As Integer = 16
    Dim intMaxDemoRates As Integer = 5
    Dim intMaxDemoCustomers As Integer = 100
    Dim intMaxTrial As Integer = 1000

    ''' <summary>
    ''' These limits size arrays only when the control is constructed; assigning a new value later
    ''' does not resize arrays that already exist.
    ''' </summary>
    Dim intmaxStops As Integer = 5000
    Dim intmaxArraySize As Integer = 5000
    Dim intmaxRates As Integer = 5000
    Dim intmaxRates_Logix As Integer = 5000
    Dim intMaxOrdersPerRoute As Integer = 100
    Dim intmaxDCs As Integer = 500
    Dim intmaxRoutes As Integer = 5000
    Dim intMaxOrders As Integer = 5000
    Dim nDepot As Integer = 5

    ''' <summary>
    ''' With intmaxRates = 5000, each table actually has 5001 rows, indices 0 to 5000.
    ''' </summary>
    Dim RateArray(4, intmaxRates) As String '5 colums by intmaxRates rows from rate file
    Dim Rates(35, intmaxRates) As Decimal '36 columns by intmaxRates rows of rate data

    Dim DistanceArray(4, intmaxRates) As String '5 colums by intmaxRates rows from rate file
    Dim DistanceRates(2, intmaxRates) As Decimal '3 columns by intmaxRates rows of rate data

    Dim ModeSpeed(5) As Integer
    Dim OptPieChartSrv(3) As Long
    Dim SimPieChartSrv(3) As Long

    ''' <summary>
    ''' CWSavings and CWPathway are each 10001 by 5001 Singles, about 50 million elements or roughly
    ''' 200 MB apiece, allocated whenever a SiteList is constructed.
    ''' </summary>
    Dim CWSavings(maxRouteLimit, intMaxOrders) As Single
    Dim CWPathway(maxRouteLimit, intMaxOrders) As Single
    ''' <summary>
    ''' The first bound is 5 + nDepot = 10, giving eleven rows, 0 to 10; this relies on nDepot being
    ''' initialized above.
    ''' </summary>
    Dim CWDistance(5 + nDepot, intmaxStops) As Decimal
    Dim CWDepot(5, intmaxStops) As String
    Dim CWRoutes(10, intmaxStops) As Integer
    Dim CWQuantity(7, intmaxStops) As Double

    Dim CWTime(4, intmaxStops) As Integer
    Dim CWNotes(7, intmaxStops) As String

    Dim CWVehCap(10, intmaxStops) As Decimal

    Dim CWStopCheck(1, intmaxStops) As Single

    Dim RteCommType(intmaxStops) As String
    Dim StopCommType(intmaxStops) As String

    Dim RteVehType(intmaxStops) As String
    Dim StopVehType(intmaxStops) As String

    Dim StopShipDate(intmaxStops) As String

    Dim intdemandcycle(5) As Integer

    ''' <summary>
    ''' The numbered per-stop arrays here and below are each intmaxStops + 1 = 5001 entries long, so
    ''' a stop index valid for one is valid for all of them.
    ''' </summary>
    Dim swhsCost1(intmaxStops) As Double
    Dim swhsCost2(intmaxStops) As Double
    Dim swhsCost3(intmaxStops) As Double
    Dim swhsCost4(intmaxStops) As Double
    Dim swhsCost5(intmaxStops) As Double

    Dim sRouteSeq1(intmaxStops) As Integer
    Dim sRouteSeq2(intmaxStops) As Integer
    Dim sRouteSeq3(intmaxStops) As Integer
    Dim sRouteSeq4(intmaxStops) As Integer
    Dim sRouteSeq5(intmaxStops) As Integer
    Dim sRouteSeq6(intmaxStops) As Integer

    Dim sTransCost1(intmaxStops) As Double
    Dim sTransCost2(intmaxStops) As Double
    Dim sTransCost3(intmaxStops) As Double
    Dim sTransCost4(intmaxStops) As Double
    Dim sTransCost5(intmaxStops) As Double
    Dim sTransCost6(intmaxStops) As Double
    Dim sTransCost7(intmaxStops) As Double
    Dim sTransCost8(intmaxStops) As Double
    Dim sTransCost9(intmaxStops) As Double
    Dim sTransCost10(intmaxStops) As Double

    Dim sNewSiteName(intmaxStops) As String
    Dim sNewSiteName0(intmaxStops) As String
    Dim sNewSiteName1(intmaxStops) As String
    Dim sNewSiteName2(intmaxStops) As String
    Dim sNewSiteName3(intmaxStops) As String
    Dim sNewSiteName4(intmaxStops) As String
    Dim sNewSiteName5(intmaxStops) As String

    Dim sLSRateLevel(intmaxStops) As Integer
    Dim sLSZipLocID(intmaxStops) As Integer
    Dim intVeh_DC(intmaxStops) As Integer

    Dim defVehCap(5) As Integer
    ''' <summary>
    ''' Windows file APIs accept forward slashes as separators, so this path still resolves.
    ''' </summary>
    Dim LSFileFolder As String = "c:/LSTemp/"
    Dim sItemMasterDataFile As String = ""
    Dim BestServiceSolution As Boolean = False
    Dim strGet(15) As String

    Dim sPin As Boolean = True
    Dim maxRegion As String = "zzz"
    ''' <summary>
    ''' grpRegion copies maxRegion's "zzz" only because maxRegion is initialized first; later
    ''' assignments to maxRegion do not carry over into grpRegion.
    ''' </summary>
    Dim grpRegion As String = maxRegion
    Dim nxtRegion As String = "zzz"

    Dim Pad As String = " " '1 space character to improve alphanumeric filename sort
    Dim sPad As String = ""
    Dim oPad As String = ""
    Dim vPad As String = ""
    ''' <summary>
    ''' LorRPad is ten spaces and mPad two; these are literal padding strings, unlike the integer
    ''' pad fields further down.
    ''' </summary>
    Dim LorRPad As String = "          "
    Dim mPad As String = "  "
    Dim mSpace As String = ""
    Dim hdrMiKm As String = "Miles"
    Dim dotMiKm As String = "mi."

    Dim lstSiteCategories As Integer = 999

    Dim minGreenfieldDistance As Integer = 0

    Dim TotalCount(5) As Long
    Dim CurrentTotalLoads(5) As Double
    Dim TotalQuantity(5) As Double
    Dim TotalCube(5) As Double

    Dim TotalInboundQuantity(5) As Double
    Dim TotalInboundSize(5) As Double
    Dim TotalInboundCount(5) As Double

    Dim CurrentTotalQuantityAtoE(5) As Double
    Dim CurrentTotalPrdtAtoE(5) As Double
    Dim CurrentTotalWhsVarCost(5) As Decimal

    Dim ModeDistance(10) As Long
    Dim ModeQuantity(10) As Long
    Dim SourceCategories As Integer = 8

    Dim intViolations(5) As Integer
    Dim decProx As Decimal = 1.1515D

    Dim tripCount(6) As Integer
    Dim TTripHrs(5) As Decimal

    ''' <summary>
    ''' Each entry defaults to 0 until assigned.
    ''' </summary>
    Dim intStopTest(intmaxStops) As Integer

    ''' <summary>
    ''' Fleet is 12 by 6 strings; iFleet is 6 by 6 integers.
    ''' </summary>
    Dim Fleet(11, 5) As String
    Dim iFleet(5, 5) As Integer

    Dim decVeh(5) As Decimal
    Dim decRtes(5) As Decimal
    ''' <summary>
    ''' Two rows (0 and 1) by six columns.
    ''' </summary>
    Dim CurrentOptLoad(1, 5) As Long

    Dim CurrentTotalTransCost(5) As Decimal
    Dim CurrentTotalSourcingCost(5) As Decimal
    Dim CurrentTotalProductCost(5) As Decimal

    Dim dRoadCO2(5) As Decimal
    Dim tonsCO2 As Integer = 2000

    ''' <summary>
    ''' Ten flags, indices 0 to 9, all False until set.
    ''' </summary>
    Dim ShowDetail(9) As Boolean

    Dim RateMatch As Integer = 1

    Dim FilePath_64bit As String = "C:\Program Files (x86)\Logix"
    Dim FilePath_32bit As String = "C:\Program Files\Logix"

    Dim FilePath As String = "C:\Logix"

    ''' <summary>
    ''' Per-DC arrays hold intmaxDCs + 1 = 501 entries and depend on intmaxDCs being declared above.
    ''' </summary>
    Dim TotalMetricperDC(intmaxDCs) As Double
    Dim TotalQuantityperDC(intmaxDCs) As Double
    Dim TotalSvcperDC(intmaxDCs) As Double
    Dim TotalPrdtperDC(intmaxDCs) As Double
    Dim TotalInvperDC(intmaxDCs) As Double
    Dim TotalCapacityperDC(intmaxDCs) As Double
    Dim TotalDistanceperDC(intmaxDCs) As Decimal

    Dim TotalSitename(intmaxDCs) As String

    ''' <summary>
    ''' Ten alternate-site entries, indices 0 to 9, with names and values kept in matching
    ''' positions.
    ''' </summary>
    Dim txtAltSites(9) As String
    Dim dblAltSites(9) As Double
    Dim unrtd As Boolean = False
    Dim varDistance As Boolean = False
    Dim dblCustomers(2, 5) As Double
    Dim intDC As Integer = 1
    Dim TodaysMetric(5) As String
    Dim mlblGraph0 As Boolean = True

    ''' <summary>
    ''' ChrW(&amp;H221A) is the Unicode square root sign; CChar keeps it a single Char, which is
    ''' then stored as a one-character String.
    ''' </summary>
    Dim CheckMark As String = CChar(ChrW(&H221A))

    Dim SimCostperMile(5) As String
    Dim OptCostperMile(5) As String
    Dim SimAWD(5) As String
    Dim OptAWD(5) As String
    Dim SimSvcStd(5) As String
    Dim OptSvcStd(5) As String

    Dim decSvc(5) As Decimal
    Dim CurrentDefLaborRate(5) As String
    Dim Logix_ExtendedTemp As Integer = 1

    Dim sUnit3Label_test As Boolean = False

    Dim intMoveEditDemand As Integer = 0
    Dim intMoveEditResults As Integer = 0

    ''' <summary>
    ''' A bound of 4 gives five entries, 0 to 4; the 0-suffixed pair has the same shape as the first
    ''' pair.
    ''' </summary>
    Dim proximityLat(4) As Decimal
    Dim proximityLong(4) As Decimal
    Dim proximityLat0(4) As Decimal
    Dim proximityLong0(4) As Decimal
    Dim ModelOnlySelectedSitesOn_Reset As Boolean = False

    ''' <summary>
    ''' iVehType is 2 by 11 and TotalCostComparison is 2 by 2.
    ''' </summary>
    Dim iVehType(1, 10) As Integer
    Dim TotalCostComparison(1, 1) As Double
    ''' <summary>
    ''' The second bound follows intMaxOrdersPerRoute, giving 2 by 101 strings; sngl_RouteType uses
    ''' intMaxOrders instead, giving 5001 entries.
    ''' </summary>
    Dim CurrentOptSolution_text(1, intMaxOrdersPerRoute) As String
    Dim sngl_RouteType(intMaxOrders) As Single
    Dim mRegionDefault As String = ""

    Dim sSiteInformation As Integer = 0

    Dim boolFindAnyOne As Boolean = True
    Dim strUtilization1 As String = " "
    Dim strUtilization2 As String = " "

    ''' <summary>
    ''' These marker strings start as a single space, while chrDay starts as Chr(39), the
    ''' apostrophe.
    ''' </summary>
    Dim chrDC As String = " "
    Dim chrHeader As String = " "
    Dim chrSuppliers As String = " "
    Dim chrWhses_CrossDocks As String = " "
    Dim chrClickHere As String = " "
    Dim chrSeparator As String = " "
    Dim mapSeparator As String = " "
    Dim chrPort As String = " "
    Dim chrDots As String = " "
    Dim chrX As String = " "
    Dim chrDay As String = Chr(39)

    Dim ppad As String = ""
    Dim jjj As Integer = 100
    Dim txtpad As Integer = 42
    Dim linkpad As Integer = 24
    Dim tmpad As Integer = 7
    Dim pad7 As Integer = 7
    ''' <summary>
    ''' fpad is a numeric format pattern rather than a width: formatting 1234567 with it gives
    ''' $1,234,567, and because # suppresses zero digits, a value of 0 gives just "$".
    ''' </summary>
    Dim fpad As String = "$###,###"
    ''' <summary>
    ''' Unlike fpad and ppad, these pad fields are Integers, not strings.
    ''' </summary>
    Dim trpad As Integer = 8
    Dim pad12 As Integer = 12
    Dim pad50 As Integer = 50
    Dim pad25 As Integer = 25
    Dim pad20 As Integer = 20
    Dim pad15 As Integer = 15
    Dim padSummary As Integer = 60
    Dim invpad As Integer = 12

    Dim inventoryON As String = "Whse/Prdt$"
    Dim mInvTurns(5) As Decimal
    Dim boolEditSeeMore As Boolean = False

    Dim CurrentTestCategory As Integer = 0

    Dim intProgress As Integer = 10

    Dim initialSelectedSites_StartingSolution As Boolean = False
    Dim RouteCostBreakdown(5) As Decimal

    Dim startCostBreakdown As Boolean = False
    Dim mroutestops As Boolean = False
    Dim sRoutingRefresh As Boolean = False
    Dim lstSitesMargin As Integer = 80
    Dim pnlProximityMargin As Integer = -5
    Dim pnlEditMargin As Integer = 0
    Dim pnlEditDemandWidthMargin As Integer = 25
    Dim FilePathFolder As String = "9.0/"

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components can be Nothing if no container was created, so the check avoids a null
        ' reference; managed components are disposed only when disposing is True, not on the
        ' finalizer path, where they may already have been finalized.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs in every case and last, so the base UserControl releases its own resources
        ' after the designer components are gone.
        MyBase.Dispose(disposing)
    End Sub
End Class
