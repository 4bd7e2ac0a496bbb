' Declares the what-if analysis control's shared state: layout sizes, lookup arrays, marker image
' names, install path strings and map offsets, all set as field initializers. The constructor
' builds the designer controls through InitializeComponent. Dispose releases them, detaching the
' geocoding browser first under Mono.
Imports System
Imports System.Data.SqlServerCe
Imports Fendavik._0.LogisticsPostalCodeDistance
Imports System.Math

Partial Public Class WhatifAnalysis
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer

    Dim pnlAdjustSizeX As Integer = 659
    Dim pnlAdjustSizeY As Integer = 294

    Dim DisplayParameterLocX As Integer = 2
    Dim DisplayParameterLocY As Integer = 2

    Dim mCurrentDisplayRegion As String = "  "

    ''' <summary>
    ''' VB array bounds are upper indexes, so each of these holds six values, indexes 0 through 5.
    ''' </summary>
    Dim mShipUnit0(5) As Decimal
    Dim mShipUnit1(5) As Decimal

    Dim LSFileFolder As String = "c:/LSTemp/"
    Dim wModelResults(10) As Long

    ''' <summary>
    ''' Each of these three grids has 10001 rows by 6 columns, indexes 0 to 10000 and 0 to 5.
    ''' </summary>
    Dim strQuantity(10000, 5) As String
    Dim strSize(10000, 5) As String
    Dim strCount(10000, 5) As String

    Dim CheckBox_Checked As Boolean = False
    Dim GoogleGeocode As Boolean = False
    Dim foundCityState(270) As Boolean
    Dim GreenColor As String = "green-small.png"
    Dim YellowColor As String = "yellow-small.png"
    Dim BlueColor As String = "blue-small.png"
    Dim GrayColor As String = "gray-small.png"

    Dim FilePathFolder As String = "9.0/"
    ''' <summary>
    ''' With FilePathFolder as 9.0/, this yields c:/Program Files (x86)/Logix9.0/; FilePathFolder
    ''' must stay declared above, since initializers run in order.
    ''' </summary>
    Dim FilePath_64bit As String = "c:/Program Files (x86)/Logix" & FilePathFolder
    Dim FilePath_32bit As String = "c:/Program Files/Logix" & FilePathFolder
    Dim FilePath_Folder As String = strInstallFolder

    Dim Top_DC_Data(8, 270) As String
    Dim adjLongitudeX As Decimal = 11.8097303D
    Dim adjLatitudeY As Decimal = -15.35853929D
    Dim DCsLoaded As Integer = 0
    Dim intStopCount As Integer = 4

    Dim strStreetAddressGeocodeFile As String = ""
    Dim chrSeparator As String = vbTab
    Dim intShowWhat As Integer = 0
    Dim mileageScaleFactor As String = "1.23"

    Public Sub New()
        InitializeComponent()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Under Mono, disposing a WebBrowser stops the engine of the window's other browsers; this one is taken out and left undisposed.
            If disposing AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then WBGeocoding.Parent = Nothing : GC.SuppressFinalize(WBGeocoding)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base control is disposed even if the steps above throw.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
