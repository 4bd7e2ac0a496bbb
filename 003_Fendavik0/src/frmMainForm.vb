' Holds the main form's private state and its designer-declared controls: class-level fields that
' every method of this form can read and write, followed by Friend WithEvents references to
' toolbar buttons, menu items, panels, text boxes, check boxes, radio buttons and track bars. No
' field here has an initializer, so each numeric field starts at 0, each Boolean at False and each
' String at Nothing until some method assigns it. Because this state is shared at class scope and
' not passed as arguments, the order in which handlers run decides which value another handler
' sees. The VB alias lets Microsoft.VisualBasic members be written as VB.Name, which avoids
' clashes with the form's own members such as Left, and importing System.IO.Directory lets its
' shared methods be called unqualified.
#Region "Imports"

Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Math 'For rounding function
Imports System.Drawing.Printing
Imports System.Globalization 'For capitalizing words
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Directory

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region "Variables Main_Declarations"

    ''' <summary>
    ''' Dim at class level makes a field Private, so this and the following fields are visible only
    ''' inside frmMainForm; Int32 is the same type as Integer.
    ''' </summary>
    Dim mCurrentUserID As Int32
    Dim ReportString As String
    Dim mCurrentSolution As Integer
    Dim mMaxPrdts As Integer
    Dim mSourcingSolution As Boolean
    Dim mDeselected As Boolean
    Dim mCopy As Boolean
    Dim mPaste As Boolean
    Dim mCurrentSolutionValue As Double
    Dim mCurrentTestCost As Double
    Dim mNumberSites As Integer
    ''' <summary>
    ''' mWhsFx, mSrvMiles and OptSrvMiles are Decimal and store base-10 values without binary
    ''' rounding; combining one with a Double field such as mCurrentSolutionValue yields a Double,
    ''' so the result can pick up small rounding differences.
    ''' </summary>
    Dim mWhsFx As Decimal
    Dim mSrvMiles As Decimal
    Dim OptSrvMiles As Decimal ' Option Service Radius Constraint

    Dim mShowDetails As Boolean
    Dim mConfidenceLevel As Integer
    Dim mAnalytics As Integer
    ''' <summary>
    ''' A local variable or parameter named index inside a method hides this field there, so code in
    ''' that method reads the local and not this value.
    ''' </summary>
    Dim index As Integer
    Dim CurrentFilename As String
    Dim intCategory As Integer
    Dim MapsSourceOn As Boolean
    Dim mPremiumVersion As Boolean
    Dim mProLogix As Integer
    Dim OptSplitLoads As Boolean
    Dim mPnlMargin As Integer
    Dim mRememberMe As Boolean
    ''' <summary>
    ''' The boundary latitude, longitude and radius are held as String, so any numeric use needs a
    ''' conversion, and each stays Nothing until assigned.
    ''' </summary>
    Dim mBoundaryLat As String
    Dim mBoundaryLong As String
    Dim mBoundaryRadius As String
    ''' <summary>
    ''' These are two separate flags; both start False, and nothing in their declarations keeps
    ''' exactly one of them True.
    ''' </summary>
    Dim mradBoundaryNone As Boolean
    Dim mradBoundaryOn As Boolean
    Dim mName As String
    Dim optIterations As Integer
    ''' <summary>
    ''' These limits are Integer, so fractional values cannot be stored; a Double assigned to one is
    ''' rounded to the nearest whole number with halves going to the even neighbour, so 2.5 becomes
    ''' 2 and 3.5 becomes 4.
    ''' </summary>
    Dim mMaxLayoverDays As Integer
    Dim mMaxWaitTime As Integer
    Dim mOffDutyHrs As Integer
    Dim mRestBreakMn As Integer
    Dim mMaxWorkHours As Integer
    Dim mMaxDriveHours As Integer
    Dim mRestBreakAfterHrs As Integer
    Dim mProximityLimit As Integer
    Dim mMaxWaitTimeperRoute As Integer
    Dim intFreqPerWeek As Integer
    ''' <summary>
    ''' Declared as String, unlike the TSB-prefixed fields further down, which are ToolStrip
    ''' controls.
    ''' </summary>
    Dim tsbSelectDeselect As String
    ''' <summary>
    ''' These three settings are also held as String, so they need converting before any calculation
    ''' and are Nothing until set.
    ''' </summary>
    Dim mTargetSvcLvl As String
    Dim mOneWayAdjustment As String
    Dim mRushHourFactor As String
    ''' <summary>
    ''' All three names are String, because in a Visual Basic declaration list the As clause applies
    ''' to every name before it.
    ''' </summary>
    Dim txtReport, txtString, txtOriginal As String
    ''' <summary>
    ''' By the same rule both marker1 and marker2 are Integer and start at 0.
    ''' </summary>
    Dim marker1, marker2 As Integer
    Dim webHeader_text As String
    Dim webFooter_text As String
    Dim webTable_text As String
    Dim webOrigins_text As String
    Dim webDestinations_text As String
    ''' <summary>
    ''' Held as String and not as Date, so a comparison or date arithmetic needs a parse first, and
    ''' a text comparison orders values by characters, not by time.
    ''' </summary>
    Dim mDateTime As String

    Dim adjA As Boolean
    Dim adjB As Boolean
    Dim adjC As Boolean
    Dim adjD As Boolean
    Dim adjE As Boolean
    ''' <summary>
    ''' All six are Long, 64-bit; a sum such as 2,000,000,000 + 500,000,000 fits here, while the
    ''' same sum in Integer exceeds 2,147,483,647 and raises OverflowException under default
    ''' overflow checking.
    ''' </summary>
    Dim origA, origB, origC, origD, origE, origTotal As Long
    ''' <summary>
    ''' Both intDataRecords and intNext are Integer and start at 0.
    ''' </summary>
    Dim intDataRecords, intNext As Integer
    ''' <summary>
    ''' Both are Double and start at 0, so dividing by AveQuantity before it is set does not throw:
    ''' 5 / 0 gives Infinity and 0 / 0 gives NaN, and those values then spread through later
    ''' arithmetic.
    ''' </summary>
    Dim MaxQuantity As Double
    Dim AveQuantity As Double

#End Region

#Region "Variables Main_DisplayParameters"

    ''' <summary>
    ''' These strings start as Nothing; concatenation with &amp; treats Nothing as an empty string,
    ''' but calling a method such as Trim on a field still holding Nothing throws
    ''' NullReferenceException.
    ''' </summary>
    Dim strCompanyName As String
    Dim strInstallFolder As String
    Dim strProjectName As String
    Dim altInstallFolder As String

    Dim mMinTimeBtwnStops As String

    ''' <summary>
    ''' The five geocoding strings are fields, not locals, so a value written by one method stays
    ''' visible to every later call until something overwrites it.
    ''' </summary>
    Dim tempGeocodingCity As String
    Dim tempGeocodingState As String
    Dim tempGeocodingPostalCode As String
    Dim tempGeocodingRegion As String
    Dim tempGeocodingCountry As String

    'Variables that hold panel dimensions


#End Region

#Region "Related to GarlaNex Display"

    Dim intMaxSites As Integer
    Dim mSearchName As String
    Dim mNoMin As Integer

    Dim strQuantityText As String
    Dim strSizeText As String
    Dim strCountText As String

    ''' <summary>
    ''' Repeated Double additions accumulate binary rounding; adding 0.1 ten times gives
    ''' 0.9999999999999999, not exactly 1, so totals built this way can differ slightly from a
    ''' figure computed in one step.
    ''' </summary>
    Dim TotalCustomerCost As Double

    Dim AveCost As Double
    Dim CurrentMapPosition As Integer

    ''' <summary>
    ''' MilesPerDay is Integer; dividing a distance by it with / gives a Double while \ truncates,
    ''' so 1000 / 450 is about 2.22 but 1000 \ 450 is 2.
    ''' </summary>
    Dim MilesPerDay As Integer

    Dim mCityStateFillON As Boolean

    Dim xSearchBox As Integer
    Dim ySearchBox As Integer
    Dim mMaxStopsRT As Integer

#End Region

#Region "Variables and Amigo DesignCenter_6"



#End Region

    Dim intValue1 As Integer
    Dim intValue2 As Integer
    ''' <summary>
    ''' The last-added site details keep name, city, state and coordinates as String and the
    ''' category as Int32; as fields they persist between calls until the next assignment replaces
    ''' them.
    ''' </summary>
    Dim mLastAddedSiteName As String
    Dim mLastAddedSiteCity As String
    Dim mLastAddedSiteState As String
    Dim mLastAddedSiteLatitude As String
    Dim mLastAddedSiteLongitude As String
    Dim mLastAddedSiteCategory As Int32

    Dim boolShapesON As Boolean

    Dim mZoom As Integer
    Dim PopUpON As Boolean


    Dim tempFileName As String
    Dim tempSrvRadius As String
    Dim tempTargetSvcLvl As String

    Dim mOpt_nTasks As Integer

    Dim FilePathFolder As String
    Dim FileFolder As String

    Dim DesignCenterLabel As String
    ''' <summary>
    ''' All three counters are Integer, since the As clause covers each name in the list, and each
    ''' starts at 0.
    ''' </summary>
    Dim intRegionSuppliers, intRegionDCs, IntRegionPorts As Integer

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach these controls; WithEvents lets methods
    ''' attach to their events with a Handles clause, and assigning a new object to the field moves
    ''' those handlers to the new object.
    ''' </summary>
    Friend WithEvents TSBMaps As System.Windows.Forms.ToolStripButton
    Friend WithEvents PBNew As System.Windows.Forms.PictureBox
    Friend WithEvents OptimizeGreenfieldOperationsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblGreenfieldOn As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PBGreenfield As System.Windows.Forms.PictureBox
    Friend WithEvents lblHubandSpoke As System.Windows.Forms.Label
    Friend WithEvents TSBOptInb As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblOptInbound As System.Windows.Forms.Label
    Friend WithEvents TSBCopySites As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBProximity As System.Windows.Forms.ToolStripButton
    Friend WithEvents ShowProximityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptimizeInboundToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClipboardSummaryReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A CheckBox reports its state through the Boolean Checked; CheckState adds an Indeterminate
    ''' value only when ThreeState is True.
    ''' </summary>
    Friend WithEvents cbxSvcRadius_Options As System.Windows.Forms.CheckBox
    Friend WithEvents cbxMainRememberMe As System.Windows.Forms.CheckBox
    Friend WithEvents lblUSerID As System.Windows.Forms.Label
    Friend WithEvents lblUserID2 As System.Windows.Forms.Label
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents TSBRouting As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblProductNames As System.Windows.Forms.Label
    Friend WithEvents PBProximity As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' With AutoCheck True, checking a RadioButton clears the others in the same parent container;
    ''' buttons in different containers do not affect each other.
    ''' </summary>
    Friend WithEvents RadRouteOpt As System.Windows.Forms.RadioButton
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MapsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuGeocode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DigitZipCodeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DigitZipCodeDefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RateOptimizationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlBoundedArea As System.Windows.Forms.Panel
    Friend WithEvents btnBoundedAreaClose As System.Windows.Forms.Button
    Friend WithEvents btnBoundedAreaSave As System.Windows.Forms.Button
    ''' <summary>
    ''' These text boxes return Text as String, so radius, latitude and longitude typed here need
    ''' converting before numeric use; Double.TryParse reports non-numeric input through its return
    ''' value instead of throwing.
    ''' </summary>
    Friend WithEvents txtBoundedAreaRadius As System.Windows.Forms.TextBox
    Friend WithEvents txtBoundedAreaState As System.Windows.Forms.TextBox
    Friend WithEvents txtBoundedAreaCity As System.Windows.Forms.TextBox
    Friend WithEvents txtBoundedAreaLong As System.Windows.Forms.TextBox
    Friend WithEvents txtBoundedAreaLat As System.Windows.Forms.TextBox
    Friend WithEvents lblBoundedAreaRadius As System.Windows.Forms.Label
    Friend WithEvents lblBoundedAreaState As System.Windows.Forms.Label
    Friend WithEvents radBoundedAreaRadius As System.Windows.Forms.RadioButton
    Friend WithEvents radBoundedAreaNone As System.Windows.Forms.RadioButton
    Friend WithEvents lblBoundedAreaCity As System.Windows.Forms.Label
    Friend WithEvents lblBoundedAreaLong As System.Windows.Forms.Label
    Friend WithEvents lblBoundedAreaLat As System.Windows.Forms.Label
    Friend WithEvents grpBoundary As System.Windows.Forms.GroupBox
    Friend WithEvents TSBRateOptimization As System.Windows.Forms.ToolStripButton
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnShowNavigator As System.Windows.Forms.Button
    Friend WithEvents WhatifAnalysisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnHide As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDisplayParameters As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents gbxObjects As System.Windows.Forms.GroupBox
    Friend WithEvents btnDisplayParametersX As System.Windows.Forms.Button
    Friend WithEvents gbxReports As System.Windows.Forms.GroupBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents radSize As System.Windows.Forms.RadioButton
    Friend WithEvents RadQuantity As System.Windows.Forms.RadioButton
    Friend WithEvents DisplayParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDisplayClose As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents radDetail As System.Windows.Forms.RadioButton
    Friend WithEvents radBrief As System.Windows.Forms.RadioButton
    Friend WithEvents tsSupplyChainModeler As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSize As System.Windows.Forms.TextBox
    Friend WithEvents DisplaySiteDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModelRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents ExportModelSolution As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DistributionModelSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SimulationModelSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FleetSimulationSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RouteOptimizationSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReverseLocationSelectionSolutionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbxModelOptions As System.Windows.Forms.GroupBox
    Friend WithEvents ExportMapPointSolution As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DispatchRoutesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Every30SecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Every60SecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Every120SecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripTextBox items sit on a tool strip but expose Text like an ordinary TextBox, so
    ''' anything typed into them arrives as a string.
    ''' </summary>
    Friend WithEvents TSBUserDefinedSec As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TSBShowCalculations As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents TSBNoStatusCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pnlBrief As System.Windows.Forms.Panel
    Friend WithEvents cbxShowInbound As System.Windows.Forms.CheckBox
    Friend WithEvents cbxShowOutbound As System.Windows.Forms.CheckBox
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents radOneWay As System.Windows.Forms.RadioButton
    Friend WithEvents radRndTrip As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_ORM As System.Windows.Forms.Label
    Friend WithEvents txtOutofRouteMileage As System.Windows.Forms.TextBox
    Friend WithEvents tbxLoadFactor As System.Windows.Forms.TextBox
    Friend WithEvents lblLoadFactor As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents tbxOptLoadFactor As System.Windows.Forms.TextBox
    Friend WithEvents gbxGeneralParameters As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents gbxOptimizationParameters As System.Windows.Forms.GroupBox
    Friend WithEvents gbxMasterAI_Database As System.Windows.Forms.GroupBox
    Friend WithEvents lblProjectTitle As System.Windows.Forms.Label
    Friend WithEvents tbxProjectTitle As System.Windows.Forms.TextBox
    Friend WithEvents tsmCopyLatLong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCopyProductData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCopyEntireSiteRecord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents RLS_Solve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSCModelerClose As System.Windows.Forms.Button
    Friend WithEvents btnSCModelerApply As System.Windows.Forms.Button
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    ''' <summary>
    ''' These geocoding choices exclude each other only when they share one parent container, under
    ''' the RadioButton rule noted above.
    ''' </summary>
    Friend WithEvents radGeocodeDB_Europe As System.Windows.Forms.RadioButton
    Friend WithEvents radGeocodeDB_China As System.Windows.Forms.RadioButton
    Friend WithEvents radGeocodeDB_OceaniaAus As System.Windows.Forms.RadioButton
    Friend WithEvents radGeocodeDB_Zip3 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The same container rule decides whether checking one of these two buttons clears the other.
    ''' </summary>
    Friend WithEvents radLTLFleet As System.Windows.Forms.RadioButton
    Friend WithEvents radFTLFleet As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_RoutingInstructions As System.Windows.Forms.Label
    Friend WithEvents radGeocodeDB_AusPostalCode As System.Windows.Forms.RadioButton
    Friend WithEvents gbxRoutingParameters As System.Windows.Forms.GroupBox
    Friend WithEvents lblMaxLayoverDays As System.Windows.Forms.Label
    Friend WithEvents tbxMaxLayoverDays As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxWaitTime As System.Windows.Forms.Label
    Friend WithEvents tbxMaxWaitTime As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxWaitTimeperRoute As System.Windows.Forms.Label
    Friend WithEvents tbxMaxWaitTimeperRoute As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SortByToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SiteNameToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DCDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbxItemMaster As System.Windows.Forms.CheckBox
    Friend WithEvents ImportItemMasterDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A TrackBar's Value is an Integer kept between Minimum and Maximum; assigning a value outside
    ''' that range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents lblRadiusofService As System.Windows.Forms.Label
    Friend WithEvents lblNumberofSites As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents pnlLogixDesign_Show As System.Windows.Forms.PictureBox
    Friend WithEvents pnlLogixDesign_Optimization As System.Windows.Forms.PictureBox
    Friend WithEvents tbxMaxStopsRT As System.Windows.Forms.TextBox
    Friend WithEvents lblMaxStopsRT As System.Windows.Forms.Label
    Friend WithEvents pbxOptions As System.Windows.Forms.PictureBox
    Friend WithEvents pbxSettings As System.Windows.Forms.PictureBox
    Friend WithEvents gbxModelSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblServiceLevelPercentage As System.Windows.Forms.Label
    Friend WithEvents lblServiceLevel As System.Windows.Forms.Label
    Friend WithEvents TrackBar4 As System.Windows.Forms.TrackBar
    Friend WithEvents NetworkDesignToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransportationOptimizationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ModelScenariosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SourcingOptimizationAndManufacturingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblRateOptimization As System.Windows.Forms.Label
    Friend WithEvents btnRateOptimization As System.Windows.Forms.Button
    Friend WithEvents btnNextDemo As System.Windows.Forms.Button
    Friend WithEvents btnPrevDemo As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnTaskMonitor As System.Windows.Forms.Button
    ''' <summary>
    ''' The five design-center buttons are declared here out of numeric order; declaration order
    ''' does not set tab order or layout, which come from properties set on each control.
    ''' </summary>
    Friend WithEvents radDesignCenter_3 As System.Windows.Forms.RadioButton
    Friend WithEvents radDesignCenter_2 As System.Windows.Forms.RadioButton
    Friend WithEvents radDesignCenter_1 As System.Windows.Forms.RadioButton
    Friend WithEvents radDesignCenter_5 As System.Windows.Forms.RadioButton
    Friend WithEvents radDesignCenter_4 As System.Windows.Forms.RadioButton
    Friend WithEvents tbxTargetSvcPerc As System.Windows.Forms.TextBox
    Friend WithEvents cbxGoogleDriverDirections As System.Windows.Forms.CheckBox
    Friend WithEvents cbxFacilityMasterFile As System.Windows.Forms.CheckBox
    Friend WithEvents cbxOptFleetSize As System.Windows.Forms.CheckBox
    Friend WithEvents radProLogix_AI_Service As System.Windows.Forms.RadioButton

#End Region

    Dim d As Integer

End Class
