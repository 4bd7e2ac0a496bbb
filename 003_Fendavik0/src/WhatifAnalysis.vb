' Declares the state of a Windows Forms user control used for what-if analysis. The control fields
' are declared WithEvents, so handler methods can attach to them through Handles clauses.
' Alongside them sit a public ButtonClicked event, a SiteList reference that is also declared
' WithEvents, and private working values for boundaries, simulation output, adjustments, geocoding
' and the last site added. No methods are declared here, so every field below starts at its type
' default: Nothing, False or zero.
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Array
Imports system.data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a new control to a WithEvents field detaches its Handles methods from the old
    ''' instance and attaches them to the new one.
    ''' </summary>
    Friend WithEvents tbxBaseFuelCost As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Global prefix makes the chart type resolve from the root namespace, so a project
    ''' namespace also named System cannot shadow it.
    ''' </summary>
    Friend WithEvents chartDemandAnalysis As Global.System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents pnlDemandVariance As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Four radio buttons share each suffix letter A to E. Radio buttons exclude one another only
    ''' within the same parent container, so the panel each one sits in decides which of them form
    ''' one choice.
    ''' </summary>
    Friend WithEvents radF_DemandVarianceE As System.Windows.Forms.RadioButton
    Friend WithEvents radL_DemandVarianceE As System.Windows.Forms.RadioButton
    Friend WithEvents radM_DemandVarianceE As System.Windows.Forms.RadioButton
    Friend WithEvents radH_DemandVarianceE As System.Windows.Forms.RadioButton
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents radF_DemandVarianceD As System.Windows.Forms.RadioButton
    Friend WithEvents radL_DemandVarianceD As System.Windows.Forms.RadioButton
    Friend WithEvents radM_DemandVarianceD As System.Windows.Forms.RadioButton
    Friend WithEvents radH_DemandVarianceD As System.Windows.Forms.RadioButton
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents radF_DemandVarianceC As System.Windows.Forms.RadioButton
    Friend WithEvents radL_DemandVarianceC As System.Windows.Forms.RadioButton
    Friend WithEvents radM_DemandVarianceC As System.Windows.Forms.RadioButton
    Friend WithEvents radH_DemandVarianceC As System.Windows.Forms.RadioButton
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents radF_DemandVarianceB As System.Windows.Forms.RadioButton
    Friend WithEvents radL_DemandVarianceB As System.Windows.Forms.RadioButton
    Friend WithEvents radM_DemandVarianceB As System.Windows.Forms.RadioButton
    Friend WithEvents radH_DemandVarianceB As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents radF_DemandVarianceA As System.Windows.Forms.RadioButton
    Friend WithEvents radL_DemandVarianceA As System.Windows.Forms.RadioButton
    Friend WithEvents radM_DemandVarianceA As System.Windows.Forms.RadioButton
    Friend WithEvents radH_DemandVarianceA As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents numMultiPeriodAnalysis As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbxTariffRate As System.Windows.Forms.CheckBox
    Friend WithEvents cbxLaborRate As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents radEOQ As System.Windows.Forms.RadioButton
    Friend WithEvents btnUndo As System.Windows.Forms.Button
    Friend WithEvents lblEOQ As System.Windows.Forms.Label
    Friend WithEvents lbxGeocodeData As System.Windows.Forms.ListBox
    Friend WithEvents btnGeocodeList As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents grpDataManagement As System.Windows.Forms.GroupBox
    Friend WithEvents radBackhaul As System.Windows.Forms.RadioButton
    Friend WithEvents radPickUp As System.Windows.Forms.RadioButton
    Friend WithEvents radDelivery As System.Windows.Forms.RadioButton
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnCopyStopType As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents btnCopyTimes As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents tbxLateDate As System.Windows.Forms.TextBox
    Friend WithEvents tbxEarlyDate As System.Windows.Forms.TextBox
    Friend WithEvents btnCopyDates As System.Windows.Forms.Button
    Friend WithEvents tbxCopyRegion As System.Windows.Forms.TextBox
    Friend WithEvents tbxLateTime As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As Button
    Friend WithEvents tbxTotalGeocodedSites As TextBox
    Friend WithEvents tbxTotalUngeocodedSites As TextBox
    Friend WithEvents tbxTotalSites As TextBox
    Friend WithEvents Label69 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents Label67 As Label
    Friend WithEvents btnShowUngeocodedSites As Button
    Friend WithEvents btnClear As Button
    Friend WithEvents tbxLTL_TL_NMFC_Code As TextBox
    Friend WithEvents btnCopyNMFCCode As Button
    Friend WithEvents Label70 As Label
    ''' <summary>
    ''' There are six To check boxes and six From check boxes, numbered 0 to 5. Each one keeps its
    ''' own checked state independently, unlike the radio buttons above.
    ''' </summary>
    Friend WithEvents cbxTo5 As CheckBox
    Friend WithEvents cbxTo4 As CheckBox
    Friend WithEvents cbxTo3 As CheckBox
    Friend WithEvents cbxTo2 As CheckBox
    Friend WithEvents cbxTo1 As CheckBox
    Friend WithEvents cbxFrom5 As CheckBox
    Friend WithEvents cbxFrom4 As CheckBox
    Friend WithEvents cbxFrom3 As CheckBox
    Friend WithEvents cbxFrom2 As CheckBox
    Friend WithEvents cbxFrom1 As CheckBox
    Friend WithEvents cbxTo0 As CheckBox
    Friend WithEvents cbxFrom0 As CheckBox
    Friend WithEvents txtCopyLong As TextBox
    Friend WithEvents txtCopyLat As TextBox
    Friend WithEvents Label71 As Label
    Friend WithEvents btnCopyLatLong As Button
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents PictureBox246 As PictureBox
    Friend WithEvents CheckBox246 As CheckBox
    Friend WithEvents PictureBox220 As PictureBox
    Friend WithEvents CheckBox249 As CheckBox
    Friend WithEvents PictureBox264 As PictureBox
    Friend WithEvents PictureBox253 As PictureBox
    Friend WithEvents CheckBox253 As CheckBox
    Friend WithEvents PictureBox238 As PictureBox
    Friend WithEvents CheckBox238 As CheckBox
    Friend WithEvents Label22 As Label
    Friend WithEvents CheckBox200 As CheckBox
    Friend WithEvents PictureBox211 As PictureBox
    Friend WithEvents btnClearSelectedDCs As Button
    Friend WithEvents PictureBox251 As PictureBox
    Friend WithEvents Button4 As Button
    Friend WithEvents CheckBox245 As CheckBox
    Friend WithEvents LoadEuropeanDCs As Button
    Friend WithEvents PictureBox225 As PictureBox
    Friend WithEvents CheckBox225 As CheckBox
    Friend WithEvents PictureBox223 As PictureBox
    Friend WithEvents CheckBox223 As CheckBox
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Label40 As Label
    Friend WithEvents PbxShowMyDCs As PictureBox
    Friend WithEvents Label27 As Label
    Friend WithEvents PbxClearAddDCs As PictureBox
    Friend WithEvents PbxShowSelectedDCs As PictureBox
    Friend WithEvents Label39 As Label
    Friend WithEvents Panel16 As Panel
    Friend WithEvents Label92 As Label
    Friend WithEvents PictureBox61 As PictureBox
    Friend WithEvents Label93 As Label
    Friend WithEvents PictureBox62 As PictureBox
    Friend WithEvents PictureBox63 As PictureBox
    Friend WithEvents Label94 As Label
    ''' <summary>
    ''' Text in these boxes is a String and must be parsed before it is used as a coordinate.
    ''' </summary>
    Friend WithEvents txtAdjLongitude As TextBox
    Friend WithEvents txtAdjLatitude As TextBox
    Friend WithEvents PictureBox200 As PictureBox

    ''' <summary>
    ''' RaiseEvent on this event does nothing when no handler is attached, so raising it does not
    ''' depend on any listener being present.
    ''' </summary>
    Public Event ButtonClicked As ButtonClickedEventHandler
    ''' <summary>
    ''' Dim at class level makes the field Private. WithEvents lets methods of this class handle the
    ''' SiteList events through Handles objSiteList clauses.
    ''' </summary>
    Dim WithEvents objSiteList As SiteList
    Private mSites As Sites
    Private strInstallFolder As String
    Private DisplayDetailON As Boolean
    Private DisplayDetailY As Decimal
    Private mAddMode As Boolean
    ''' <summary>
    ''' Like the other Dim fields in this class, this is Private and starts as False.
    ''' </summary>
    Dim Simulation_Clicked As Boolean
    ''' <summary>
    ''' The latitude, longitude and radius are held as text, so they must be converted before any
    ''' distance arithmetic.
    ''' </summary>
    Private mBoundaryLat As String
    Private mBoundaryLong As String
    Private mBoundaryRadius As String
    Private intStart As Integer
    Private intFinish As Integer
    Dim strFileName As String

    'Checking BOUNDARY DropPoint
    Private mradBoundaryNone As Boolean
    Private mradBoundaryOn As Boolean
    ''' <summary>
    ''' Unlike the two Boolean flags above it, this boundary setting is an Integer and starts at
    ''' zero.
    ''' </summary>
    Private BoundedAreaOn As Integer

    'Stores output from print to file command
    Private wSimResults As String
    Private wOptResults As String
    Private wConfidenceLevel As Integer
    'Confidence Level used during the statistical analysis of simulation results

    'One dimension array holding results from the Modelling code
    ''' <summary>
    ''' adjA to adjE are Private through Dim and start as False.
    ''' </summary>
    Dim adjA As Boolean
    Dim adjB As Boolean
    Dim adjC As Boolean
    Dim adjD As Boolean
    Dim adjE As Boolean
    ''' <summary>
    ''' These Doubles start at 0.0 until assigned. If any of them, or origTotal, is used as a
    ''' divisor while still zero, the result is Infinity or NaN rather than an exception.
    ''' </summary>
    Dim origA As Double
    Dim origB As Double
    Dim origC As Double
    Dim origD As Double
    Dim origE As Double
    Dim origTotal As Double
    ''' <summary>
    ''' These five strings start as Nothing, so any code that reads them before they are assigned
    ''' must allow for Nothing.
    ''' </summary>
    Private tempGeocodingCity As String
    Private tempGeocodingState As String
    Private tempGeocodingPostalCode As String
    Private tempGeocodingRegion As String
    Private tempGeocodingCountry As String
    Private intNext As Integer
    Private PopUpWindow As Integer
    ''' <summary>
    ''' Despite the txt prefix, these are plain String fields and not TextBox controls.
    ''' </summary>
    Private txtQuantity As String
    Private txtSize As String
    Private txtCount As String
    Private CurrentDCCount As Integer
    ''' <summary>
    ''' FilePath is a separate field from strFileName, so setting one leaves the other unchanged.
    ''' </summary>
    Private FilePath As String

    Private testVisible As Boolean
    ''' <summary>
    ''' Both names on this line are Integer, because in Visual Basic the As clause applies to every
    ''' name in the list.
    ''' </summary>
    Private xCursor, yCursor As Integer
    Private CurrentOptPosition As Integer
    ''' <summary>
    ''' The last added site keeps its latitude and longitude as text, like the boundary values,
    ''' while its category is an Integer that starts at zero.
    ''' </summary>
    Private wLastAddedSiteName As String
    Private wLastAddedSiteCity As String
    Private wLastAddedSiteState As String
    Private wLastAddedSiteLatitude As String
    Private wLastAddedSiteLongitude As String
    Private wLastAddedSiteCategory As Integer
    ''' <summary>
    ''' The miles value is stored as a String and needs conversion before it is used in arithmetic.
    ''' </summary>
    Private wSrvMiles As String

End Class
