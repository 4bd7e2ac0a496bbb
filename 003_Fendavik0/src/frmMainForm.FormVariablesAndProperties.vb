Imports System.Data.SqlServerCe
Imports System.ComponentModel

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form


    Public Shared Function ToDecimal(ByVal value As String) As Decimal

    End Function

    ''' <summary>
    ''' WithEvents lets methods in this class handle these objects' events with Handles clauses.
    ''' Assigning a new object to one of these fields moves the handlers from the old object to the
    ''' new one.
    ''' </summary>
    Private WithEvents objSiteList As SiteList
    Private WithEvents objSiteDetails As SiteDetails
    Private WithEvents objLSWebBrowser As LSWebBrowser
    Private WithEvents objWhatifAnalysis As WhatifAnalysis

    ''' <summary>
    ''' The designer call has to come first. The controls it creates do not exist until it returns,
    ''' so any setup that touches them belongs after it.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Runs on every Resize of the form. While firstTime is 0, each resize is undone and the form
    ''' goes back to 1037 x 690, so the user cannot size it in that state. Once firstTime is not 0,
    ''' the form keeps the size the user chose and only the two display-parameter heights are
    ''' recalculated.
    ''' </summary>
    Private Sub frmMainForm_FormSizing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim defFormHeight As Integer = 690
        Dim defFormWidth As Integer = 1037
        ' Assigning Size here raises Resize again only when the size actually changes. The second
        ' pass sets the same size, so it does not keep looping.
        If firstTime = 0 Then
            Me.Size = New System.Drawing.Size(defFormWidth, defFormHeight)
        Else
            Dim formwidth As Integer = Me.Width
            Dim formHeight As Integer = Me.Height
            Me.Size = New System.Drawing.Size(formwidth, formHeight)
            ' A pnlMain taller than 700 gives a display height 56 less than the panel. A panel of
            ' 700 or less falls back to 516. For example, 800 gives 744, 700 gives 516 and 701
            ' gives 645, so the height jumps at the threshold rather than shrinking smoothly.
            If pnlMain.Height > 700 Then
                Me.DisplayParameterSizeY_small = pnlMain.Height - 56
            Else
                Me.DisplayParameterSizeY_small = 516
            End If
            ' This is the same rule and value as DisplayParameterSizeY_small above. Keep both in
            ' step if the 700 threshold or the 56 offset changes.
            If pnlMain.Height > 700 Then
                Me.DisplayParameterSizeY = pnlMain.Height - 56
            Else
                Me.DisplayParameterSizeY = 516
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing from the title bar, Alt+F4 or the system menu runs the same Click handler as
    ''' choosing Exit from the menu. Nothing here sets e.Cancel, and e is not passed on, so the Exit
    ''' handler cannot cancel this close through it.
    ''' </summary>
    Private Sub frmMainForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call Me.ExitToolStripMenuItem.PerformClick()

    End Sub
    'Stores Last Updated
    Private LatestUpdate As String = "September 4, 2024"
    'Contains Current Selected Region for Display

    Private mCurrentDisplayRegion As String = "  "
    ''' <summary>
    ''' The display region, product and group start as two spaces rather than an empty string.
    ''' String.IsNullOrEmpty, or a comparison with "", will not treat them as unset.
    ''' </summary>
    Private mCurrentDisplayProduct As String = "  "
    Private mCurrentDisplayGroup As String = "  "
    'Stores Results of ToolStrip1 calculations

    ''' <summary>
    ''' An upper bound of 5 gives six elements, indexes 0 to 5, all starting at 0. CurrentWhsVr,
    ''' TransVr and IMRate pass their index straight to these arrays, so any index outside 0 to 5
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Private mWhsVr(5) As Decimal
    Private mTransVr(5) As Decimal
    Private mIMRate(5) As Decimal
    'Stores Results of Item Master calculations

    Private mShipUnit0() As Decimal = New Decimal(5) {}
    ''' <summary>
    ''' New Decimal(5) {} also gives six elements, indexes 0 to 5, starting at 0. The ShipUnit
    ''' setters replace the whole array, so after a set the length is whatever the caller supplied.
    ''' </summary>
    Private mShipUnit1() As Decimal = New Decimal(5) {}
    Private mDefaultSizeFactor() As Decimal = New Decimal(5) {}
    Private mDefaultCountFactor() As Decimal = New Decimal(5) {}

    Private mShowDistance As Boolean = True
    Private mShowTime As Boolean = False
    Private mStemDistance As Boolean = False
    Private mIgnoreTmViolationsON As Boolean = False
    Private GreenfieldOn As Boolean = False
    Private GreenfieldRatesOn As Boolean = False
    Private HubandSpokeOn As Boolean = False
    Private RLSOn As Boolean = False
    Private mHubandSpokeSolution As Boolean = False
    Private mCrossDockForced As Boolean = False
    Private mInboundForced As Boolean = False
    Private mLogix_ExtendedDetail As Boolean = True
    Private OptInboundOn As Boolean = False
    Private OptimizeOutboundANDInboundSimultaneouslyON As Boolean = True
    Private ProximityOn As Boolean = False
    Private TransportationOptimizationON As Boolean = False
    Private InbProximityOn As Boolean = False
    Private OptRoutingOn As Boolean = False
    Private OptRoutingEdit As Boolean = False
    Private OptRoutingPrint As Boolean = False
    Private DisplayDetailOn As Boolean = True
    Private GetDistanceMasterDataON As Boolean = False
    Private GetItemMasterON As Boolean = False
    Private mModelOnlySelectedSites As Boolean = False
    Private mUseSelectedSitesAsCandidateDCs As Boolean = False
    Private CopySite As Boolean = False
    Private SrvRadiusConstraint As Integer = 3
    Private mCurrentLoadFactor As String = "100"
    ''' <summary>
    ''' This must stay declared above the arrays that use it as a bound. Field initializers run in
    ''' the order written, and each array reads maxsites when it is created. A bound of 2500 gives
    ''' 2501 elements, indexes 0 to 2500. Changing maxsites later does not resize arrays already
    ''' created.
    ''' </summary>
    Private maxsites As Integer = 2500
    Private intmaxDemoSites As Integer = 125
    Private intmaxDemoCustomers As Integer = 100
    Private intmaxDemoDCs As Integer = 16
    Private intMaxDemoRates As Integer = 5
    Private mshowLoads As Integer = 1
    'Cost Map Variables
    Private mWhsCost1(maxsites) As Double
    ''' <summary>
    ''' Each cost array holds 2501 entries, indexes 0 to maxsites. Only mWhsCost1 is reachable
    ''' through the WhsCost property.
    ''' </summary>
    Private mWhsCost2(maxsites) As Double
    Private mWhsCost3(maxsites) As Double
    Private mWhsCost4(maxsites) As Double
    Private mWhsCost5(maxsites) As Double
    'Mileage Map Variables

    Private mRouteSeq1(maxsites) As Integer
    ''' <summary>
    ''' Each route sequence array holds 2501 Integer entries, indexes 0 to maxsites, all starting at
    ''' 0.
    ''' </summary>
    Private mRouteSeq2(maxsites) As Integer
    Private mRouteSeq3(maxsites) As Integer
    Private mRouteSeq4(maxsites) As Integer
    Private mRouteSeq5(maxsites) As Integer
    Private mRouteSeq6(maxsites) As Integer
    'Cost Map Variables

    Private mTransCost1(maxsites) As Double
    Private mTransCost2(maxsites) As Double
    Private mTransCost3(maxsites) As Double
    Private mTransCost4(maxsites) As Double
    Private mTransCost5(maxsites) As Double
    Private mTransCost6(maxsites) As Double
    Private mTransCost7(maxsites) As Double
    'Adding Sites
    Private mnewSiteName0(maxsites) As String
    ''' <summary>
    ''' Each site name array holds 2501 entries that start as Nothing, not as empty strings.
    ''' </summary>
    Private mnewSiteName1(maxsites) As String
    Private mnewSiteName2(maxsites) As String
    Private mnewSiteName3(maxsites) As String
    Private mnewSiteName4(maxsites) As String
    Private mnewSiteName5(maxsites) As String
    ''' <summary>
    ''' This uses the same 0 to maxsites range as the site name arrays above.
    ''' </summary>
    Private mLSZipLocID(maxsites) As Integer

    Private mLogix_ExtendedOn As Integer = 1
    Private MapKey As Integer = 0 'Indicates that LS User has not yet clicked on the key to display
    Private mSiteInformation As Integer = 0

    Private mPopUpMaps As Boolean = True
    Private mShowCustomersWithNoDemand As Boolean = True
    Private mHideDCwithNoDemand As Boolean = False
    Private m3DigitZipDefault As Boolean = True
    Private intOpt100Pt As Integer = 99
    Private DiagnosticsOn As Boolean = False
    Private ConnectionsOn As Boolean = True
    Private DirectshipOn As Boolean = False
    Private TaskMonitorOn As Boolean = False
    Private mtimecheck As Integer = 30
    ''' <summary>
    ''' This is the text "nothing", not the Nothing keyword, so an Is Nothing test on it is False.
    ''' </summary>
    Private mcheckSiteName As String = "nothing"
    Private mUnit1Label As String = "Quantity"
    Private mUnit2Label As String = "Size"
    Private mUnit3Label As String = "Count"
    Private CapLimitsOn As Boolean = True
    Private CapLimitOverload As Integer = 100
    Private ImportExtendedData As Boolean = True
    Private ImportExternalRatesData As Boolean = False
    Private ImportExternalItemMasterData As Boolean = False
    Private strItemMasterDataFile As String = ""
    Private strFacilityMasterDataFile As String = ""
    Private MergeData As Boolean = False
    Private HubandSpokeSwitch As Boolean = False
    Private mProductCostOn As Boolean = True
    Private mTotalNetwork As Boolean = False
    Private mRndTrip As Boolean = True
    Private mTLFleet As Integer = 1
    Private minGreenfieldDistance As Integer = 0
    Private mRatesMatch As Integer = 4
    Private mMaxMatch As Integer = 4
    Private mOutofRouteMileage As Integer = 0
    Private mMaxMilesStops As Integer = 9999
    Private mMaxHoursRte As Integer = 9999
    Private mTimeWindowAllowance As Integer = 0
    Private mPupDeliveryAllowance As Integer = 0
    Private defVehCap As Integer = 21
    Private mMatchCase As Boolean = False
    Private LSFileFolder As String = "c:/LSTemp/"
    Private NetworkDesign_On As Boolean = True
    Private LS_Filename As String = "Json.Json"
    ''' <summary>
    ''' Bound 10 gives 11 entries, indexes 0 to 10.
    ''' </summary>
    Private SolutionValue(10) As Long

    Private mHighlightedDC As Boolean = False
    Private RoutingOptimizationON As Boolean = False
    ''' <summary>
    ''' strOrigin and strDestination hold 101 entries each, indexes 0 to 100, starting as Nothing.
    ''' </summary>
    Private strOrigin(100) As String
    Private strDestination(100) As String
    Private addsiteClicked As Boolean = False
    Private addsiteType As Integer = 0
    Private displayAllDCs As Boolean = False
    Private DisplayOutboundOn As Boolean = True
    Private DisplayInboundOn As Boolean = True
    Private NavigationOn As Boolean = True
    Private MapPalette As Integer = 1
    ''' <summary>
    ''' This is the text "Nothing", not the Nothing keyword, so an Is Nothing test on it is False.
    ''' </summary>
    Private strFileName As String = "Nothing"
    Private NewProject As Boolean = False
    Private ShowRatesOn As Boolean = True
    Private mDeliveryTime As Boolean = False
    Private ShowVehiclesOn As Boolean = True

    Private mUpdateRouteDataOn As Boolean = False
    Private mOptimizeDepotAssignmentsOn As Boolean = False
    Private mInsertStopsOptimizationOn As Boolean = False
    Private mInsertStopsOnExistingRtesOnly As Boolean = True
    Private mMixPickupsandDeliveriesOn As Boolean = False
    Private mDriverVehicleScheduleOn As Boolean = True
    Private mVehicleTypeRestrictionsON As Boolean = True
    Private mCommodityTypeRestrictionsON As Boolean = True
    Private mFixedShipDateON As Boolean = False
    Private mInsertRoutingOn As Boolean = False
    Private mRouteDisplayON As Boolean = False
    Private Presort As Boolean = False
    Private USDateFormat As Boolean = True
    Private DisplayItemsOpen As Boolean = False
    Private AutoSaveON As Boolean = False
    Private varDistance As Boolean = False
    Private firstTime As Integer = 0
    ''' <summary>
    ''' Chr maps 153 through the current ANSI code page, so the character in this label can differ
    ''' between Windows language settings.
    ''' </summary>
    Private LogixVersion As String = "AI" & Chr(153) & "         "
    ''' <summary>
    ''' On 64-bit Windows, Program Files (x86) is where 32-bit programs are installed. These paths
    ''' are fixed text and are not read from the environment.
    ''' </summary>
    Private FilePath_64bit As String = "C:\Program Files (x86)\Logix"
    Private FilePath_32bit As String = "C:\Program Files\Logix"
    Private FilePath As String = "C:\Logix"
    Private DisplayParameterSizeX_small As Integer = 171
    Private DisplayParameterSizeY_small As Integer = 500
    Private DisplayParameterSizeX As Integer = 595
    Private DisplayParameterSizeY As Integer = 500
    Private DisplayParameterLocX As Integer = 2
    Private DisplayParameterLocY As Integer = 2
    Private pnlmodelerSizeX As Integer = 280
    Private pnlmodelerSizeY As Integer = 532
    Private pnlAdjustSizeX As Integer = 659
    Private pnlAdjustSizeY As Integer = 294
    Private DisplaySizeX As Decimal = 1
    Private DisplaySizeY As Decimal = 1
    Private DisplaySizeON As Boolean = False
    Private DisplayMaps As Integer = 1
    Private szpbxLogin As System.Drawing.Size = New Drawing.Size(540, 400)
    Private intMoveModeler As Integer = 0
    Private intDistanceTableIndex As Integer = 0
    Private DoHoverCount As Integer = 0
    Private lblShow_DesignCenter As String = "Service"
    Private intPreSortA_B As Integer = 2
    Private mRateOptimization As Boolean = False
    Private CurrentDemoProject As String = "Demo.per"
    Private sngDemoValue As Single = 1
    Private sngDesignCenterLabelLocation As Single = -1
    Private LogixDesignCenter_ProximityON As Boolean = False
    Private SelectDCsON As Boolean = False
    Private mDefaultRegion As String = ""
    Private LockCustomers_Checked As Boolean = False
    Private SupplierPricing_Checked As Boolean = False
    Private mRushHourPeriod As Integer = 9
    Private ContinuousMoveOptimizationON As Boolean = False
    Private mleastcostmatch As Boolean = False
    Private DefaultRecordID As Integer = 0
    Private adjDistributionModelResults_Y As Integer = 531
    Private lockDisplayON As Boolean = False
    Private mSelectDCsintheCurrentSolution As Boolean = False
    Private mProLogix_AI_0 As Integer = 1
    Private mMileagefactor As String = ""
    Private Background_Color_Lime_or_Cyan As Drawing.Color = Drawing.Color.Cyan
    Private Background_Color_Green_or_Cyan As Drawing.Color = Drawing.Color.Green
    Private SCM_Apply As Boolean = False
    Private intHeatMap As Integer = 0 '0 - Both; 1-Distribution; 2-Service
    Private mMapDisplay_Outbound As Boolean = True
    Private mTips(10) As Integer
    Private HeatMapON As Boolean = False
    Private ModelerVisible As Boolean = True
    Private boolSolidLine As Boolean = False
    Private boolDashedLine As Boolean = False
    Private intstopdata As Integer = 10
    Public mRefreshListingON As Boolean = True
    Private mRoutingRefresh As Boolean = False
    Private boolDesignCenter_6 As Boolean = False
    Private boolSupplierRegionLinks As Boolean = True
    ''' <summary>
    ''' This is a Public field, so any caller can change it directly without going through a
    ''' property.
    ''' </summary>
    Public ClearAllRoutes As Boolean = False
    Private mFileFolder As String = "9.0"

    Public Property sFileFolder() As String
        Get
            Return mFileFolder
        End Get
        Set(ByVal value As String)
            mFileFolder = value
        End Set
    End Property


#Region "Form Variables & Properties"
    Public Property DisplayName() As String
        Get
            Return mName
        End Get
        Set(ByVal value As String)
            ' The setter only stores the value. Nothing here touches the title bar.
            mName = value
        End Set
    End Property
    ''' <summary>
    ''' Determines if Distance (or transit time) Table is Displayed
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property GetExternalRates() As Boolean
        Get
            ' GetExternalRates reads and writes GetDistanceMasterDataON. The property and field
            ' names differ, so search for both when tracing this setting.
            Return GetDistanceMasterDataON
        End Get
        Set(ByVal value As Boolean)
            GetDistanceMasterDataON = value
        End Set
    End Property

    Public Property GetItemMaster() As Boolean
        Get
            Return GetItemMasterON
        End Get
        Set(ByVal value As Boolean)
            GetItemMasterON = value
        End Set
    End Property
    Public Property RatesMatch() As Integer
        Get
            Return mRatesMatch
        End Get
        Set(ByVal value As Integer)
            mRatesMatch = value
        End Set
    End Property
    Public Property RateOptimization() As Boolean
        Get
            Return mRateOptimization
        End Get
        Set(ByVal value As Boolean)
            mRateOptimization = value
        End Set
    End Property

    ''' <summary>
    ''' Stores array of decimal containing Unit1 data from Item Master file
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ShipUnit0() As Array
        Get
            ' This returns the form's own array, not a copy. Writing to elements of the returned
            ' array changes the form's data.
            Return mShipUnit0
        End Get
        Set(ByVal value As Array)
            ' The value must be a one-dimensional Decimal array; any other array type throws
            ' InvalidCastException here. Nothing is accepted and stored, and later element reads
            ' then throw NullReferenceException. The caller's array itself is kept, so later
            ' changes the caller makes to it show up here.
            mShipUnit0 = CType(value, Decimal())
        End Set
    End Property
    ''' <summary>
    ''' Stores array of decimal containing Unit1 data from Item Master file
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property ShipUnit1() As Array
        Get
            Return mShipUnit1
        End Get
        Set(ByVal value As Array)
            ' The rules are the same as for ShipUnit0: Decimal() only, and the array is kept by
            ' reference.
            mShipUnit1 = CType(value, Decimal())
        End Set
    End Property

    ''' <summary>
    ''' Stores array of names for new candidate sites
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property newsitename0() As Array
        Get
            Return mnewSiteName0
        End Get
        Set(ByVal value As Array)
            ' The value must be a one-dimensional String array, or InvalidCastException is thrown.
            ' The same holds for newsitename1 to newSiteName5. The getters return the stored array
            ' itself, not a copy.
            mnewSiteName0 = CType(value, String())
        End Set
    End Property
    ''' <summary>
    ''' Stores array of names for new candidate sites
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property newsitename1() As Array
        Get
            Return mnewSiteName1
        End Get
        Set(ByVal value As Array)
            mnewSiteName1 = CType(value, String())
        End Set
    End Property
    ''' <summary>
    ''' Stores array of names for new candidate sites
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property newsitename2() As Array
        Get
            Return mnewSiteName2
        End Get
        Set(ByVal value As Array)
            mnewSiteName2 = CType(value, String())
        End Set
    End Property
    ''' <summary>
    ''' Stores array of names for new candidate sites
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property newsitename3() As Array
        Get
            Return mnewSiteName3
        End Get
        Set(ByVal value As Array)
            mnewSiteName3 = CType(value, String())
        End Set
    End Property
    ''' <summary>
    ''' Stores array of names for new candidate sites
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property newSiteName4() As Array
        Get
            Return mnewSiteName4
        End Get
        Set(ByVal value As Array)
            mnewSiteName4 = CType(value, String())
        End Set
    End Property
    ''' <summary>
    ''' Stores array of names for new candidate sites
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property newSiteName5() As Array
        Get
            Return mnewSiteName5
        End Get
        Set(ByVal value As Array)
            mnewSiteName5 = CType(value, String())
        End Set
    End Property
    Public Property Opt100() As Integer
        Get
            Return intOpt100Pt
        End Get
        Set(ByVal value As Integer)
            intOpt100Pt = value
        End Set
    End Property

    Public Property NumberofIterations() As Integer
        Get
            Return optIterations
        End Get
        Set(ByVal value As Integer)
            optIterations = value
        End Set
    End Property
    Public Property TaskMonitorClicked() As Boolean
        Get
            Return TaskMonitorOn
        End Get
        Set(ByVal value As Boolean)
            TaskMonitorOn = value
        End Set
    End Property
    ''' <summary>
    ''' Stores status of DiagnosticsON used to print out status of programming variables. Used in modeler management to turn off and on modules
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property DiagnosticsClicked() As Boolean
        Get
            Return DiagnosticsOn
        End Get
        Set(ByVal value As Boolean)
            DiagnosticsOn = value
        End Set
    End Property

    ''' <summary>
    ''' Stores an array of warehouse operating costs for each customer designated by the index used in maps class module. Each map point has a location in
    ''' then array. Primarily used to draw rings around a city or dropline between city and warehouse.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property WhsCost() As Array
        Get
            ' This exposes only mWhsCost1. mWhsCost2 to mWhsCost5 have no accessor here.
            Return mWhsCost1
        End Get
        Set(ByVal value As Array)
            ' The value must be a one-dimensional Double array. It replaces the 2501-entry
            ' default, so the length becomes whatever the caller passed.
            mWhsCost1 = CType(value, Double())
        End Set
    End Property

    Public Property CurrentUserID() As Integer
        Get
            Return mCurrentUserID
        End Get
        Set(ByVal value As Integer)
            mCurrentUserID = value
        End Set
    End Property


    Public Property strfile() As String
        Get
            Return strFileName
        End Get
        Set(ByVal value As String)
            strFileName = value
        End Set
    End Property
    Public Property CurrentDisplayProduct() As String
        Get
            Return mCurrentDisplayProduct
        End Get
        Set(ByVal value As String)
            mCurrentDisplayProduct = value
        End Set
    End Property
    ''' <summary>
    ''' Stores Product group name of displayed Product selected by user.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property CurrentDisplayGroup() As String
        Get
            Return mCurrentDisplayGroup
        End Get
        Set(ByVal value As String)
            mCurrentDisplayGroup = value
        End Set
    End Property

    ''' <summary>
    ''' Stores solution number of solution currently displayed - obtained from solutions table
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property CurrentSolution() As Integer
        Get
            Return mCurrentSolution
        End Get
        Set(ByVal value As Integer)
            mCurrentSolution = value
        End Set
    End Property
    ''' <summary>
    ''' Stores Test Cost output in Milp Param variable - obtained from solutions table.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property CurrentTestCost() As Double
        Get
            Return mCurrentTestCost
        End Get
        Set(ByVal value As Double)
            mCurrentTestCost = value
        End Set
    End Property
    ''' <summary>
    ''' Stores Solution Value currently displayed - obtained from solutions table
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property CurrentSolutionValue() As Double
        Get
            Return mCurrentSolutionValue
        End Get
        Set(ByVal value As Double)
            mCurrentSolutionValue = value
        End Set
    End Property
    ''' <summary>
    ''' Stores number of sites in Solution Value displayed - obtained from solutions table
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property CurrentNumberSites() As Integer
        Get
            Return mNumberSites
        End Get
        Set(ByVal value As Integer)
            mNumberSites = value
        End Set
    End Property
    ''' <summary>
    ''' Stores fixed cost value for currently developed reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property CurrentWhsFx() As Decimal
        Get
            Return mWhsFx
        End Get
        Set(ByVal value As Decimal)
            mWhsFx = value
        End Set
    End Property
    ''' <summary>
    ''' Stores variable cost value currently developed reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Default Public Property CurrentWhsVr(ByVal index As Integer) As Decimal
        Get
            ' This is the Default property: for an instance f, f(2) reads CurrentWhsVr(2). Valid
            ' indexes are 0 to 5.
            Return mWhsVr(index)
        End Get
        Set(ByVal value As Decimal)
            mWhsVr(index) = value
        End Set
    End Property
    ''' <summary>
    ''' Stores transportation cost value currently developed reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property TransVr(ByVal index As Integer) As Decimal
        Get
            ' Valid indexes are 0 to 5, matching the bound of mTransVr.
            Return mTransVr(index)
        End Get
        Set(ByVal value As Decimal)
            mTransVr(index) = value
        End Set
    End Property
    ''' <summary>
    ''' Stores inventory rate (percent of inventory cost/carrying cost) value currently developed reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property IMRate(ByVal index As Integer) As Decimal
        Get
            ' Valid indexes are 0 to 5, matching the bound of mIMRate.
            Return mIMRate(index)
        End Get
        Set(ByVal value As Decimal)
            mIMRate(index) = value
        End Set
    End Property
    ''' <summary>
    ''' Stores total number of service miles in currently developed reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property ServiceMiles() As Decimal
        Get
            Return mSrvMiles
        End Get
        Set(ByVal value As Decimal)
            mSrvMiles = value
        End Set
    End Property

    ''' <summary>
    ''' Stores true or false depending on whether Show Details button on ToolStrip1 is active or not. Used to turn on routing data on ToolStrip1 menu
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property ShowDetailsButton() As Boolean
        Get
            Return mShowDetails
        End Get
        Set(ByVal value As Boolean)
            mShowDetails = value
        End Set
    End Property

#Region "Following added 21Feb07"
    ''' <summary>
    ''' Stores true or false depending on whether Copy button on ToolStrip1 is active or not. Used to duplicate a Warehouse Location on ToolStrip1 menu
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property CopyButton() As Boolean
        Get
            Return mCopy
        End Get
        Set(ByVal value As Boolean)
            mCopy = value
        End Set
    End Property

    ''' <summary>
    ''' Stores true or false depending on whether Paste button on ToolStrip1 is active or not. Used to duplicate a Warehouse Location on ToolStrip1 menu
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property PasteButton() As Boolean
        Get
            Return mPaste
        End Get
        Set(ByVal value As Boolean)
            mPaste = value
        End Set
    End Property
    'Stores selection of Sourcing Solution
    Public Property Sourcing() As Boolean
        Get
            Return mSourcingSolution
        End Get
        Set(ByVal value As Boolean)
            mSourcingSolution = value
        End Set
    End Property

    ''' <summary>
    ''' When this variable is true, when a reengineered model is developed the constraints are consistant with a hub-and-spoke model for consolidation
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property HubandSpoke() As Boolean
        Get
            Return mHubandSpokeSolution
        End Get
        Set(ByVal value As Boolean)
            mHubandSpokeSolution = value
        End Set
    End Property
    Public Property OptimizeDepotAssignments() As Boolean
        Get
            Return mOptimizeDepotAssignmentsOn
        End Get
        Set(ByVal value As Boolean)
            mOptimizeDepotAssignmentsOn = value
        End Set
    End Property
    Public Property MixPickupsandDeliveries() As Boolean
        Get
            Return mMixPickupsandDeliveriesOn
        End Get
        Set(ByVal value As Boolean)
            mMixPickupsandDeliveriesOn = value
        End Set
    End Property
    ''' <summary>
    ''' When this variable is true, driver availability scheduling (driver type, vehicle type, hazmat certification, and service type) are taken into consideration.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property DriverVehicleSchedule() As Boolean
        Get
            Return mDriverVehicleScheduleOn
        End Get
        Set(ByVal value As Boolean)
            mDriverVehicleScheduleOn = value
        End Set
    End Property


    ''' <summary>
    ''' When this variable is true, draws new routes
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property RouteDisplay() As Boolean
        Get
            Return mRouteDisplayON
        End Get
        Set(ByVal value As Boolean)
            mRouteDisplayON = value
        End Set
    End Property
    ''' <summary>
    ''' When this variable is true, US date format is used in maps
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property DateFormat() As Boolean
        Get
            Return USDateFormat
        End Get
        Set(ByVal value As Boolean)
            USDateFormat = value
        End Set
    End Property
    ''' <summary>
    ''' ON/OFF status of Insert Stops (Y/N)
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property InsertStopsOptimization() As Boolean
        Get
            Return mInsertStopsOptimizationOn
        End Get
        Set(ByVal value As Boolean)
            mInsertStopsOptimizationOn = value
        End Set
    End Property
    Public Property InsertStopsOnExistingRtes() As Boolean
        Get
            Return mInsertStopsOnExistingRtesOnly
        End Get
        Set(ByVal value As Boolean)
            mInsertStopsOnExistingRtesOnly = value
        End Set
    End Property


    Public Property UpdateRouteData() As Boolean
        Get
            Return mUpdateRouteDataOn
        End Get
        Set(ByVal value As Boolean)
            mUpdateRouteDataOn = value
        End Set
    End Property
    ''' <summary>
    ''' ON/OFF status of Unit Cost override in Item Master
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property ProductCost() As Boolean
        Get
            Return mProductCostOn
        End Get
        Set(ByVal value As Boolean)
            mProductCostOn = value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether Total Network optimization should be used when developing reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property TotalNetwork() As Boolean
        Get
            Return mTotalNetwork
        End Get
        Set(ByVal value As Boolean)
            mTotalNetwork = value
        End Set
    End Property

    'Determines if Cross-Dock button is clicked on ToolStrip1 menu
    ''' <summary>
    ''' if this variable is true, then a crossdock scenario for the final reengineered model is chosen.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property CrossDockForced() As Boolean
        Get
            Return mCrossDockForced
        End Get
        Set(ByVal value As Boolean)
            mCrossDockForced = value
        End Set
    End Property

    ''' <summary>
    ''' Determines if a warehouse on the map has been deselected
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property Deselecting() As Boolean
        Get
            Return mDeselected
        End Get
        Set(ByVal value As Boolean)
            mDeselected = value
        End Set
    End Property

    ''' <summary>
    ''' Determines criteria in developing the reengineered model - whether the model should be developed considering an optimization level ranging from 1 to 100,
    ''' :1 being low distance and higher warehouse operational and other costs and 100 being low operating costs and higher distance.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property Confidence() As Integer
        Get
            Return mConfidenceLevel
        End Get
        Set(ByVal value As Integer)
            mConfidenceLevel = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether optimization should go beyond the route to service customer within the route corridor in the final reengineered model
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property OutofRouteMileage() As Integer
        Get
            Return mOutofRouteMileage
        End Get
        Set(ByVal value As Integer)
            mOutofRouteMileage = value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether the final reengineered model should have limits on acceptable service times either with wait time or without
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property TimeWindowAllowance() As Integer
        Get
            Return mTimeWindowAllowance
        End Get
        Set(ByVal value As Integer)
            mTimeWindowAllowance = value
        End Set
    End Property
    ''' <summary>
    ''' Determines max allowance for pickup and delivery milage (for a truck-load)
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property PupDeliveryAllowance() As Integer
        Get
            Return mPupDeliveryAllowance
        End Get
        Set(ByVal value As Integer)
            mPupDeliveryAllowance = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether the reengineered model has restrictions on layover days when routing
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property MaxLayoverDays() As Integer
        Get
            Return mMaxLayoverDays
        End Get
        Set(ByVal value As Integer)
            mMaxLayoverDays = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether the reengineered model has restrictions on number of miles or stops before returning to a supply source.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property MaxMilesStops() As Integer
        Get
            Return mMaxMilesStops
        End Get
        Set(ByVal value As Integer)
            mMaxMilesStops = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether the reengineered model has restrictions on hours of a route before a trip is considered an overnight trip.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property MaxHoursRte() As Integer
        Get
            Return mMaxHoursRte
        End Get
        Set(ByVal value As Integer)
            mMaxHoursRte = value
        End Set
    End Property
    Public Property MaxStopsRT() As Integer
        Get
            Return mMaxStopsRT
        End Get
        Set(ByVal value As Integer)
            mMaxStopsRT = value
        End Set
    End Property
    Public Property MaxWaitTime() As Integer
        Get
            Return mMaxWaitTime
        End Get
        Set(ByVal value As Integer)
            mMaxWaitTime = value
        End Set
    End Property
    Public Property OffDutyHrs() As Integer
        Get
            Return mOffDutyHrs
        End Get
        Set(ByVal value As Integer)
            mOffDutyHrs = value
        End Set
    End Property
    Public Property RestBreakMn() As Integer
        Get
            Return mRestBreakMn
        End Get
        Set(ByVal value As Integer)
            mRestBreakMn = value
        End Set
    End Property
    Public Property MaxWorkHours() As Integer
        Get
            Return mMaxWorkHours
        End Get
        Set(ByVal value As Integer)
            mMaxWorkHours = value
        End Set
    End Property
    Public Property MaxDriveHours() As Integer
        Get
            Return mMaxDriveHours
        End Get
        Set(ByVal value As Integer)
            mMaxDriveHours = value
        End Set
    End Property
    Public Property RestBreakAfterHrs() As Integer
        Get
            Return mRestBreakAfterHrs
        End Get
        Set(ByVal value As Integer)
            mRestBreakAfterHrs = value
        End Set
    End Property
    Public Property ProximityLimit() As Integer
        Get
            Return mProximityLimit
        End Get
        Set(ByVal value As Integer)
            mProximityLimit = value
        End Set
    End Property
    Public Property MaxWaitTimeperRoute() As Integer
        Get
            Return mMaxWaitTimeperRoute
        End Get
        Set(ByVal value As Integer)
            mMaxWaitTimeperRoute = value
        End Set
    End Property
    Public Property Analytics() As Integer
        Get
            Return mAnalytics
        End Get
        Set(ByVal value As Integer)
            mAnalytics = value
        End Set
    End Property

    Public Property RLS() As Boolean
        Get
            Return RLSOn
        End Get
        Set(ByVal value As Boolean)
            RLSOn = value
        End Set
    End Property


    ''' <summary>
    ''' Add a plant site to the system. Location options include a specific site (known location), a specific zip code, or when a plant location is being considered.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property Greenfield() As Boolean
        Get
            Return GreenfieldOn
        End Get
        Set(ByVal value As Boolean)
            GreenfieldOn = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether an average local truckload transportation (and minimum charge) rate is used in the reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property GreenfieldRates() As Boolean
        Get
            Return GreenfieldRatesOn
        End Get
        Set(ByVal value As Boolean)
            GreenfieldRatesOn = value
        End Set
    End Property
    ''' <summary>
    ''' Restricts candidate DCs for the reengineered model to “X” miles from a designated marketing center (when plant location is being considered).
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property minGreenfield() As Integer
        Get
            Return minGreenfieldDistance
        End Get
        Set(ByVal value As Integer)
            minGreenfieldDistance = value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether the reengineered model will include the optimization of inbound flows to the DCs.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property OptInbound() As Boolean
        Get
            Return OptInboundOn
        End Get
        Set(ByVal value As Boolean)
            OptInboundOn = value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether the reengineered model develops a simultaneous solution to outbound and inbound flows.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property OptOutboundANDInboundSimultaneously() As Boolean
        Get
            Return OptimizeOutboundANDInboundSimultaneouslyON
        End Get
        Set(ByVal value As Boolean)
            OptimizeOutboundANDInboundSimultaneouslyON = value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether the reengineered model should be developed in Logix Extended detail (with Essbase detailed solution information) or Logix
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property Logix_ExtendedDetail() As Boolean
        Get
            Return mLogix_ExtendedDetail
        End Get
        Set(ByVal value As Boolean)
            mLogix_ExtendedDetail = value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether optimization should be done on only the subset of sites that have been selected by the user for the reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property ModelOnlySelectedSites() As Boolean
        Get
            Return mModelOnlySelectedSites
        End Get
        Set(ByVal value As Boolean)
            mModelOnlySelectedSites = value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether only selected sites can be candidate warehouses in the reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property UseSelectedSitesAsCandidateDCs() As Boolean
        Get
            Return mUseSelectedSitesAsCandidateDCs
        End Get
        Set(ByVal value As Boolean)
            mUseSelectedSitesAsCandidateDCs = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether an Proximity between plants and DCs should be forced in the reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property Proximity() As Boolean
        Get
            Return ProximityOn
        End Get
        Set(ByVal value As Boolean)
            ProximityOn = value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether an Inbound Proximity between vendors and DCs should be forced in the reengineered model.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property InbProximity() As Boolean
        Get
            Return InbProximityOn
        End Get
        Set(ByVal value As Boolean)
            InbProximityOn = value
        End Set
    End Property

    ''' <summary>
    ''' If this variable is true, only a route can be within minimum mileage from a DC if it is within “Z” miles from route.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property ShowConnections() As Boolean
        Get
            Return ConnectionsOn
        End Get
        Set(ByVal value As Boolean)
            ConnectionsOn = value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether routing will be included in the reengineered solution.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property Routing() As Boolean
        Get
            Return OptRoutingOn
        End Get
        Set(ByVal value As Boolean)
            OptRoutingOn = value
        End Set
    End Property
    Public Property RoutingEdit() As Boolean
        Get
            Return OptRoutingEdit
        End Get
        Set(ByVal value As Boolean)
            OptRoutingEdit = value
        End Set
    End Property


    ''' <summary>
    ''' Determines whether the distribution model results should be displayed in detail mode or full screen mode
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property DisplayDetail() As Boolean
        Get
            Return DisplayDetailOn
        End Get
        Set(ByVal value As Boolean)
            DisplayDetailOn = value
        End Set
    End Property

    Public Property ShowRates() As Boolean
        Get
            Return ShowRatesOn
        End Get
        Set(ByVal value As Boolean)
            ShowRatesOn = value
        End Set
    End Property
    Public Property ShowVehicles() As Boolean
        Get
            Return ShowVehiclesOn
        End Get
        Set(ByVal value As Boolean)
            ShowVehiclesOn = value
        End Set
    End Property

    ''' <summary>
    ''' Sets the number of miles a customer can be served from a warehouse.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property SvcRadiusConstraint() As Integer
        Get
            Return SrvRadiusConstraint
        End Get
        Set(ByVal value As Integer)
            SrvRadiusConstraint = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether distance or transit time will be used for cost and other calculations
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property DisplayDistance() As Boolean
        Get
            ' Setting this does not change mShowTime. The two flags are stored separately and are
            ' not kept in step here.
            Return mShowDistance
        End Get
        Set(ByVal value As Boolean)
            mShowDistance = value
        End Set
    End Property

    Public Property DeliveryTime() As Boolean
        Get
            Return mDeliveryTime
        End Get
        Set(ByVal value As Boolean)
            mDeliveryTime = value
        End Set
    End Property
    ''' <summary>
    ''' Determines whether to display Load Factor in final reengineered model
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property CurrentLoadFactor() As String
        Get
            ' The load factor is kept as text, starting at "100". Callers must convert it, and a
            ' non-numeric value is stored unchanged.
            Return mCurrentLoadFactor
        End Get
        Set(ByVal value As String)
            mCurrentLoadFactor = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether to display percent loads in final reengineered model
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property DisplayLoads() As Integer
        Get
            Return mshowLoads
        End Get
        Set(ByVal value As Integer)
            mshowLoads = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether to display customer locations with no demand
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property AllSites() As Boolean
        Get
            Return mShowCustomersWithNoDemand
        End Get
        Set(ByVal value As Boolean)
            mShowCustomersWithNoDemand = value
        End Set
    End Property


    ''' <summary>
    ''' Deltermines whether to display boundaries of route districts (with at least 5 sites with each site having a divert count of 3)
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property BoundaryNone() As Boolean
        Get
            ' BoundaryNone and BoundaryOn use separate fields. Setting one does not clear the
            ' other.
            Return mradBoundaryNone
        End Get
        Set(ByVal value As Boolean)
            mradBoundaryNone = value
        End Set
    End Property
    ''' <summary>
    ''' The rule is the same as for BoundaryNone: this setter leaves mradBoundaryNone as it is.
    ''' </summary>
    Public Property BoundaryOn() As Boolean
        Get
            Return mradBoundaryOn
        End Get
        Set(ByVal value As Boolean)
            mradBoundaryOn = value
        End Set
    End Property

    ''' <summary>
    ''' Determines whether to display mileage or fleet size for each route terminal
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property TLFleetOn() As Integer
        Get
            Return mTLFleet
        End Get
        Set(ByVal value As Integer)
            mTLFleet = value
        End Set
    End Property
    Public Property MatchCaseON() As Boolean
        Get
            Return mMatchCase
        End Get
        Set(ByVal value As Boolean)
            mMatchCase = value
        End Set
    End Property
    Public Property PresortON() As Boolean
        Get
            Return Presort
        End Get
        Set(ByVal value As Boolean)
            Presort = value
        End Set
    End Property
    ''' <summary>
    ''' Determines which palette to use to display following maps
    ''' multihue reds (=1) or green/yellow/red (=2)
    ''' multicolor blues (=3) or blue/green/yellow/orange/red (=4)
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public Property MapPaletteColor() As Integer
        Get
            Return MapPalette
        End Get
        Set(ByVal value As Integer)
            ' The value is stored as given. Nothing here limits it to the palette numbers 1 to 4
            ' listed above.
            MapPalette = value
        End Set
    End Property


    Public Property RefreshListingON() As Boolean
        Get
            ' mRefreshListingON is also a Public field, so it can change without going through
            ' this property.
            Return mRefreshListingON
        End Get
        Set(ByVal value As Boolean)
            mRefreshListingON = value
        End Set
    End Property

#End Region
#End Region

End Class
