' Holds the module-wide state for site and rate work, and provides GetSite to look up one site
' record by its numeric ID. The private fields hold per-session settings, running cost and
' distance totals, and fixed-size rate and distance tables. Those tables are sized once, when the
' module is first used, from the limit fields declared just before them. GetSite uses none of this
' shared state: each call builds its own table adapter, reads the whole SiteLocation table, and
' returns either a filled Sites object or Nothing.
Option Explicit On

Imports Fendavik._0.FrmSiteStop
Imports Fendavik._0.FrmEditStop
Imports Fendavik._0.Database1DataSet
Imports Fendavik._0.modExtensions
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Math
Imports System.Data.OleDb

Partial Module GeneralFunctions

#Region "- Local Variables -"

    Public mDemo As Integer
    ''' <summary>
    ''' In VB a single As clause applies to every name in the list, so all three of these fields are
    ''' Decimal, not just the last one.
    ''' </summary>
    Private mWhsFixedRateBreak, mWhsFixedRate1, mWhsFixedRate2 As Decimal
    ''' <summary>
    ''' WithEvents lets this module handle events raised by whatever SiteList instance is assigned
    ''' here; the field starts as Nothing, so no events arrive until something assigns it.
    ''' </summary>
    Private WithEvents objSiteList As SiteList
    Private GetRateArraySize As Integer
    Private GetDistanceArraySize As Integer
    Private SvcStd As String
    Private gInvRate As String
    Private mHubandSpokeClicked As Boolean
    Private mSourcingClicked As Boolean
    Private SourcesSelected As Boolean
    Private WhsesSelected As Boolean
    Private LinksSelected As Boolean
    Public mCurrentSolutionID As Integer
    Public intNumberUserSelectedSites As Integer
    Public mRegionID As String
    Public mProductID As String
    Private MileageFactor As String
    Private gdemandCycle As Integer
    Private gDefCapacity As Long
    Private strA As String
    Private strB As String
    Private strC As String
    Private strD As String
    Private strE As String
    Private gRatesMatch As Integer
    Private gMatchCaseOn As Boolean
    Private gGreenfieldRates As Boolean
    Private gGetExternalRatesON As Boolean
    Private sRndTrip As Boolean
    Private gTmBtwnStops As String
    Private startRateArray As Integer
    Private startDistanceArray As Integer
    Private startRatePosition As Integer
    Private CurrentSitePosition As Integer
    Private intdummy As Integer
    Private strdummy As String
    Private mrouting As Boolean
    Private mLoadFactor As String
    Private CurrentDistance As Long
    Private ActualDistance As Long
    Private CurrentCost As Double
    Private CurrentRndTripCost As Double
    Private CurrentWhsCost As Double
    Private CurrentTransCost As Double
    Private CityStateFill As Boolean
    Private TLFleet As Integer
    Private VehCap As Integer
    Private proxRowSiteName As String
    Private proxRowLatitude As String
    Private proxRowLongitude As String
    Private proxRow_Region As String
    Private proxRowCity As String
    Private proxRowState As String
    Private proxRowCityState As String
    Private proxRowZipCode As String
    Private proxRowCost As String
    Private proxRowNotes As String
    Private proxRowNewSiteName1 As String
    Private proxRowNewSiteName2 As String
    Private proxRowNewSiteName3 As String
    Private proxRowNewSiteName4 As String
    Private proxRowNewSiteName5 As String
    Private proxRowQuantity1 As String
    Private proxRowQuantity2 As String
    Private proxRowQuantity3 As String
    Private proxRowQuantity4 As String
    Private proxRowQuantity5 As String
    Private proxRowPrdt1 As String
    Private proxRowPrdt2 As String
    Private proxRowPrdt3 As String
    Private proxRowPrdt4 As String
    Private proxRowPrdt5 As String
    Private proxRowTrans1 As String
    Private proxRowTrans2 As String
    Private proxRowTrans3 As String
    Private proxRowTrans4 As String
    Private proxRowTrans5 As String
    Private mViolations As Integer
    Private sViolations As Integer
    Private iViolations As Integer
    Private nViolations As Integer
    Private nullViolations As Integer

    Public mZipLoc5 As Boolean = False
    Public mZipLocDB As String = "ZipLoc5.xml"

    ''' <summary>
    ''' VB array bounds are inclusive upper indices, so each of these rate arrays holds six
    ''' Decimals, indices 0 through 5.
    ''' </summary>
    Private mInTransRate(5) As Decimal
    Private mOutTransRate(5) As Decimal
    Private mInvCCRate(5) As Decimal
    Private mPrdtRate(5) As Decimal
    Private mWhsCbSF(5) As Decimal
    Private mTransWtUnit(5) As Decimal
    Private mTransFixedRate(5) As Decimal
    Private mMinCost(5) As Decimal
    Private mDefaultCountFactor(5) As Decimal
    ''' <summary>
    ''' These limits are read by the array declarations below. Module field initializers run in
    ''' textual order, so they must stay above those arrays. Changing these fields later does not
    ''' resize arrays that are already allocated.
    ''' </summary>
    Private intmaxstops As Integer = 2500
    Private intmaxrates As Integer = 2500
    Private intmaxdemosites As Integer = 250
    ''' <summary>
    ''' With intmaxrates = 2500, this table is 4 by 2501 strings: first index 0..3, second index
    ''' 0..2500.
    ''' </summary>
    Private RateArray(3, intmaxrates) As String
    ''' <summary>
    ''' This table is 34 by 2501 Decimals; the first dimension runs 0..33.
    ''' </summary>
    Private Rates(33, intmaxrates) As Decimal
    ''' <summary>
    ''' Both distance tables take their second bound from intmaxrates, not intmaxstops. A change to
    ''' one limit alone leaves them out of step.
    ''' </summary>
    Private DistanceArray(4, intmaxrates) As String
    Private DistanceRates(2, intmaxrates) As Decimal
    ''' <summary>
    ''' This array has intmaxstops + 1 entries, 0..2500, one Integer per slot.
    ''' </summary>
    Private sLSZipLocID(intmaxstops) As Integer
    Private optDistance As Boolean = False
    Private mDiagnostics As Boolean = False
    ''' <summary>
    ''' The distance labels start as miles, and the Boolean flags beside them start False.
    ''' </summary>
    Private hdrMiKm As String = "Miles"
    Private dotMiKm As String = "mi."
    Private varDistance As Boolean = False
    Private mSelectedWhsesOnly As Boolean = False
    Private mSelectedIntermodalOnly As Boolean = False
    ''' <summary>
    ''' strGet holds eleven strings, indices 0..10.
    ''' </summary>
    Private strGet(10) As String
    Private maxSitenameLength As Integer = 60

    ''' <summary>
    ''' These folder paths are fixed strings. FilePathFolder ends in a forward slash, unlike the
    ''' backslash paths above it.
    ''' </summary>
    Private FilePath_64bit As String = "C:\Program Files (x86)\Lanlerix"
    Private FilePath_32bit As String = "C:\Program Files\Lanlerix"
    Private FilePath As String = "C:\Lanlerix"
    Private FilePathFolder As String = "9.0/"

#End Region

#Region " - GetSite -"

    ''' <summary>
    ''' Each call fills a fresh SiteLocationDataTable with every row, then narrows it in memory
    ''' through the DataView filter. The cost therefore grows with table size, not with the number
    ''' of matches.
    ''' </summary>
    Public Function GetSite(ByVal SiteID As Integer) As Sites

        Dim thisSite As Sites

        Dim da As New Database1DataSetTableAdapters.SiteLocationTableAdapter
        Dim dt As New Database1DataSet.SiteLocationDataTable

        da.Fill(dt)
        Dim dv As DataView = dt.DefaultView
        ' The filter text comes from an Integer, so it is always a numeric comparison. For
        ' example, SiteID 42 gives "ID = 42", and negative IDs also form valid expressions.
        dv.RowFilter = "ID = " & SiteID.ToString
        Dim mySites As DataView = dv
        ' When more than one row passes the filter, only the first row in the view's order is
        ' copied; the others are ignored.
        If mySites.Count > 0 Then
            thisSite = New Sites
            With mySites.Item(0)
                ' ID, LSZipLocID and SiteCategories go through CInt, which throws on a DBNull
                ' value. The text columns instead use ToString, which turns DBNull into an empty
                ' string before Trim.
                thisSite.ID = CInt(.Item("ID"))
                thisSite.LSZipLocID = CInt(.Item("LSZipLocID"))
                thisSite.SiteName = .Item("SiteName").ToString.Trim
                thisSite.City = .Item("City").ToString.Trim
                thisSite.State = .Item("State").ToString.Trim
                thisSite.Zip = .Item("ZipCode").ToString.Trim
                thisSite.Region = .Item("Region").ToString.Trim
                thisSite.Latitude = .Item("Latitude").ToString.Trim
                thisSite.Longitude = .Item("Longitude").ToString.Trim
                thisSite.Cost = .Item("Address").ToString.Trim

                thisSite.SiteCategories = CInt(.Item("SiteCategories"))
                thisSite.Notes = .Item("Notes").ToString.Trim
                thisSite.NewSiteName = .Item("NewSiteName").ToString.Trim
                ' Each numbered group of Quantity, Trans, Prdt and NewSiteName columns is copied
                ' as trimmed text. No numeric conversion happens here, so callers must parse the
                ' quantities themselves.
                thisSite.Quantity1 = .Item("Quantity1").ToString.Trim
                thisSite.Trans1 = .Item("Trans1").ToString.Trim
                thisSite.Prdt1 = .Item("Prdt1").ToString.Trim
                thisSite.NewSiteName1 = .Item("NewSiteName1").ToString.Trim
                thisSite.Quantity2 = .Item("Quantity2").ToString.Trim
                thisSite.Trans2 = .Item("Trans2").ToString.Trim
                thisSite.Prdt2 = .Item("Prdt2").ToString.Trim
                thisSite.NewSiteName2 = .Item("NewSiteName2").ToString.Trim
                thisSite.Quantity3 = .Item("Quantity3").ToString.Trim
                thisSite.Trans3 = .Item("Trans3").ToString.Trim
                thisSite.Prdt3 = .Item("Prdt3").ToString.Trim
                thisSite.NewSiteName3 = .Item("NewSiteName3").ToString.Trim
                thisSite.Quantity4 = .Item("Quantity4").ToString.Trim
                thisSite.Trans4 = .Item("Trans4").ToString.Trim
                thisSite.Prdt4 = .Item("Prdt4").ToString.Trim
                thisSite.NewSiteName4 = .Item("NewSiteName4").ToString.Trim
                thisSite.Quantity5 = .Item("Quantity5").ToString.Trim
                thisSite.Trans5 = .Item("Trans5").ToString.Trim
                thisSite.Prdt5 = .Item("Prdt5").ToString.Trim
                thisSite.NewSiteName5 = .Item("NewSiteName5").ToString.Trim
                thisSite.SiteName1 = .Item("SiteName1").ToString.Trim
                thisSite.SiteName2 = .Item("SiteName2").ToString.Trim
                thisSite.SiteName3 = .Item("SiteName3").ToString.Trim
                thisSite.SiteName4 = .Item("SiteName4").ToString.Trim
                thisSite.SiteName5 = .Item("SiteName5").ToString.Trim
                thisSite.AddSiteName1 = .Item("AddSiteName1").ToString.Trim
                thisSite.AddSiteName2 = .Item("AddSiteName2").ToString.Trim
                thisSite.AddSiteName3 = .Item("AddSiteName3").ToString.Trim
                thisSite.AddSiteName4 = .Item("AddSiteName4").ToString.Trim
                thisSite.AddSiteName5 = .Item("AddSiteName5").ToString.Trim
                thisSite.Notes = .Item("Notes").ToString.Trim
                thisSite.Country = .Item("Country").ToString.Trim

            End With
            ' The adapter and table cleanup sits only on the path where a row was found, and it
            ' runs before the site is returned.
            If Not da Is Nothing Then
                da.Dispose()
                da.Connection.Close()
                da = Nothing
                dt = Nothing
            End If
            Return thisSite
        Else
            ' Callers get Nothing when no row has the given ID, so they must test the result
            ' before reading any member.
            Return Nothing
        End If

    End Function

#End Region

End Module
