' Grows the per-site working arrays and appends a new stop slot as orders are split into extra
' sites. OrderSplitting and OrderSplitting5 raise the site count by one, record which grid row the
' new slot came from, and move the shared boundary counters to it. ReDim_Preserve resizes chosen
' groups of arrays to a given upper bound while keeping their contents. The write into CWDistance
' needs its second bound already at least the new count, which ReDim_Preserve with type 0
' provides.
Imports System.Data.SqlClient
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl


#Region "ReDim_Array"

    Public Sub OrderSplitting(ByVal rowindex As Integer, ByRef optmaxsites As Integer)
        ' The count is passed ByRef, so the caller's variable becomes the new upper index and
        ' matches lastRowBoundary, intMaxOrders and lastCustomer.
        optmaxsites = optmaxsites + 1
        tsProgress.Maximum += 1
        ' Row 0 of CWDistance holds the source row index for each site column.
        CWDistance(0, optmaxsites) = rowindex
        lastRowBoundary = optmaxsites
        intMaxOrders = optmaxsites
        lastCustomer = optmaxsites
    End Sub

    Public Sub OrderSplitting5(ByVal rowindex As Integer, ByRef optmaxsites As Integer)
        ' The check runs before the increment, so a count equal to maxRouteLimit still passes.
        ' With a limit of 50, a count of 50 becomes 51.
        If optmaxsites <= maxRouteLimit Then
            optmaxsites = optmaxsites + 1
            tsProgress.Maximum += 1
            CWDistance(0, optmaxsites) = rowindex
            lastRowBoundary = optmaxsites
            intMaxOrders = optmaxsites
            lastCustomer = optmaxsites
        Else
            ' Past the limit nothing changes and only a message is shown.
            MessageBox.Show("Maximum Stop Limit exceeded")
        End If

    End Sub

    ''' <summary>
    ''' The type value picks which array group is resized. Values other than 0, 1, 2, 4, 5 and 6
    ''' leave every array unchanged.
    ''' </summary>
    Public Sub ReDim_Preserve(ByVal type As Integer, ByVal optmaxsites As Integer)
        If type = 0 Then

            ReDim Preserve swhsCost1(optmaxsites)
            ReDim Preserve swhsCost2(optmaxsites)
            ReDim Preserve swhsCost3(optmaxsites)
            ReDim Preserve swhsCost4(optmaxsites)
            ReDim Preserve swhsCost5(optmaxsites)

            ReDim Preserve sRouteSeq1(optmaxsites)
            ReDim Preserve sRouteSeq2(optmaxsites)
            ReDim Preserve sRouteSeq3(optmaxsites)
            ReDim Preserve sRouteSeq4(optmaxsites)
            ReDim Preserve sRouteSeq5(optmaxsites)
            ReDim Preserve sRouteSeq6(optmaxsites)

            ReDim Preserve sTransCost1(optmaxsites)
            ReDim Preserve sTransCost2(optmaxsites)
            ReDim Preserve sTransCost3(optmaxsites)
            ReDim Preserve sTransCost4(optmaxsites)
            ReDim Preserve sTransCost5(optmaxsites)
            ReDim Preserve sTransCost6(optmaxsites)
            ReDim Preserve sTransCost7(optmaxsites)
            ReDim Preserve sTransCost8(optmaxsites)
            ReDim Preserve sTransCost9(optmaxsites)
            ReDim Preserve sTransCost10(optmaxsites)

            ReDim Preserve sNewSiteName0(optmaxsites)
            ReDim Preserve sNewSiteName1(optmaxsites)
            ReDim Preserve sNewSiteName2(optmaxsites)
            ReDim Preserve sNewSiteName3(optmaxsites)
            ReDim Preserve sNewSiteName4(optmaxsites)
            ReDim Preserve sNewSiteName5(optmaxsites)

            ' ReDim Preserve can only change the last dimension of a multi-dimensional array, so
            ' sites sit in the second index and the first bound must stay the same as the existing
            ' one.
            ReDim Preserve CWDistance(10, optmaxsites)
            ReDim Preserve CWDepot(5, optmaxsites)
            ReDim Preserve CWTime(4, optmaxsites)
            ReDim Preserve CWNotes(7, optmaxsites)
            ReDim Preserve CWVehCap(10, optmaxsites)

            ReDim Preserve RteCommType(optmaxsites)
            ReDim Preserve StopCommType(optmaxsites)
            ReDim Preserve RteVehType(optmaxsites)
            ReDim Preserve StopVehType(optmaxsites)
            ReDim Preserve StopShipDate(optmaxsites)

            ReDim Preserve sNewSiteName(optmaxsites)

            ReDim Preserve sLSRateLevel(optmaxsites)
            ReDim Preserve sLSZipLocID(optmaxsites)
            ReDim Preserve intVeh_DC(optmaxsites)
            ReDim Preserve intStopTest(optmaxsites)

            ' CWRoutes only grows, so a smaller count keeps its current size.
            If optmaxsites > intmaxRoutes Then
                ReDim Preserve CWRoutes(10, optmaxsites)
            End If

            ReDim Preserve CWQuantity(7, optmaxsites)

            ' Counts above maxRouteLimit leave CWSavings and CWPathway at their previous size, and
            ' their first dimension stays fixed at maxRouteLimit.
            If optmaxsites <= maxRouteLimit Then
                ReDim Preserve CWSavings(maxRouteLimit, optmaxsites)
                ReDim Preserve CWPathway(maxRouteLimit, optmaxsites)
            End If

            ReDim Preserve CWStopCheck(1, optmaxsites)

        ElseIf type = 1 Then
            ReDim Preserve sNewSiteName(optmaxsites)

            ReDim Preserve sNewSiteName0(optmaxsites)
            ReDim Preserve sNewSiteName1(optmaxsites)
            ReDim Preserve sNewSiteName2(optmaxsites)

            ReDim Preserve sNewSiteName3(optmaxsites)
            ReDim Preserve sNewSiteName4(optmaxsites)
            ReDim Preserve sNewSiteName5(optmaxsites)

        ElseIf type = 2 Then
            ReDim Preserve sLSZipLocID(optmaxsites)
            ReDim Preserve sLSRateLevel(optmaxsites)
        ElseIf type = 4 Then
            ' These rate tables are grown separately from the site arrays, using the same bound
            ' argument.
            ReDim Preserve RateArray(4, optmaxsites)
            ReDim Preserve Rates(35, optmaxsites)
        ElseIf type = 5 Then
            ReDim Preserve sLSZipLocID(optmaxsites)
        ElseIf type = 6 Then
            ReDim Preserve DistanceArray(4, optmaxsites)
            ReDim Preserve DistanceRates(2, optmaxsites)
        End If
    End Sub

#End Region

End Class
