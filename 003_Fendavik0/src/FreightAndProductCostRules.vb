' The freight and product cost rules. OutboundTransCost, OutboundRndTrip and the six-argument LTLCost
' are called both from GeneralFunctions.GetCost and from SiteList, so they
' live in the GeneralFunctions module, where both reach them; SiteList's own forms of the rules
' (InboundTransCost, PrdtCost and the sourcing LTLCost) hand on to them.
Partial Module GeneralFunctions

    ''' <summary>
    ''' Outbound freight of one lane. The quantity moves in shipments of ShipQuantity units (1 when
    ''' not positive); each shipment costs TransVar per mile plus TransFixed. With QuantityperStop
    ''' and StopDistance set, every stop after the first adds StopDistance miles. The charge is never
    ''' below MinCost for each started shipment, nor for fewer than WeeklyFreq shipments.
    ''' Example: 250 units, shipments of 100, 100 miles at 2.00 plus 50 fixed: 2.5 × 250 = 625, but
    ''' with a minimum of 300 three shipments cost at least 900.
    ''' </summary>
    Friend Function OutboundTransCost(ByVal Prdts As Integer, ByVal Quantity As String, ByVal Prdt As String, ByVal ShipQuantity As Decimal,
                                      ByVal Distance As Decimal, ByVal TransVar As String, ByVal TransFixed As String, ByVal SiteCategories As Integer,
                                      ByVal RateIndicator As Integer, ByVal StopDistance As Integer, ByVal QuantityperStop As Integer,
                                      ByVal Stops As Integer, ByVal WeeklyFreq As Integer, ByVal MinCost As String) As Double
        Dim qty As Double = Val(Quantity)
        If qty <= 0 Then Return 0
        Dim ship As Double = If(ShipQuantity > 0, CDbl(ShipQuantity), 1)
        Dim shipments As Double = qty / ship
        Dim rate As Double = Val(TransVar)
        Dim cost As Double = shipments * (rate * CDbl(Distance) + Val(TransFixed))
        If QuantityperStop > 0 And StopDistance > 0 Then
            cost += Math.Max(0, Math.Ceiling(qty / QuantityperStop) - 1) * StopDistance * rate
        End If
        Dim floor As Double = Math.Max(Math.Ceiling(shipments), WeeklyFreq) * Val(MinCost)
        Return Math.Max(cost, floor)
    End Function

    ''' <summary>
    ''' A round trip is priced as the outbound lane driven there and back: twice the distance.
    ''' </summary>
    Friend Function OutboundRndTrip(ByVal Prdts As Integer, ByVal CurrentOptPosition As Integer, ByVal Quantity As String, ByVal Prdt As String,
                                    ByVal ShipQuantity As Decimal, ByVal Distance As Decimal, ByVal TransVar As String, ByVal TransFixed As String,
                                    ByVal SiteCategories As Integer, ByVal StopDistance As Integer, ByVal QuantityperStop As Integer,
                                    ByVal Stops As Integer, ByVal WeeklyFreq As Integer, ByVal MinCost As String) As Double
        Return OutboundTransCost(Prdts, Quantity, Prdt, ShipQuantity, 2 * Distance, TransVar, TransFixed, SiteCategories, 0,
                                 StopDistance, QuantityperStop, Stops, WeeklyFreq, MinCost)
    End Function

    ''' <summary>
    ''' Less-than-truckload: one shipment priced per rate unit of ShipQuantity units (1 when not
    ''' positive), TransVar per unit-mile plus TransFixed per unit, and never below MinCost once.
    ''' Example: 500 units in rate units of 100, 200 miles at 0.10 plus 5: 5 × 25 = 125.
    ''' </summary>
    Friend Function LTLCost(ByVal Quantity As String, ByVal Distance As Decimal, ByVal TransVar As String, ByVal TransFixed As String,
                            ByVal MinCost As String, ByVal ShipQuantity As String) As Double
        Dim qty As Double = Val(Quantity)
        If qty <= 0 Then Return 0
        Dim unit As Double = If(Val(ShipQuantity) > 0, Val(ShipQuantity), 1)
        Return Math.Max(qty / unit * (Val(TransVar) * CDbl(Distance) + Val(TransFixed)), Val(MinCost))
    End Function

End Module

Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Inbound freight from a source to a DC: the outbound rule with the source's rates, shipments of
    ''' TransFactor units and the product's default minimum charge.
    ''' </summary>
    Private Function InboundTransCost(ByVal Prdts As Integer, ByVal Quantity As Decimal, ByVal Prdt As Double, ByVal TransFactor As String,
                                      ByVal Distance As Decimal, ByVal TransRate As String, ByVal TransFixed As String, ByVal OptNewSiteName As String,
                                      ByVal SimOrOpt As String, ByVal LSTransMode As String) As Double
        Return OutboundTransCost(Prdts, CStr(Quantity), CStr(Prdt), CDec(Val(TransFactor)), Distance, TransRate, TransFixed, 0, 0, 0, 0, 0, 0,
                                 CStr(mDefaultMinCost(Prdts)))
    End Function

    ''' <summary>The LTL rule for a sourcing leg, with the product's default minimum charge.</summary>
    Private Function LTLCost(ByVal Prdts As Integer, ByVal SourcePosition As Integer, ByVal Quantity As Decimal, ByVal Prdt As Double,
                             ByVal Distance As Decimal, ByVal TransRate As String, ByVal TransFixed As String, ByVal LSTransMode As String,
                             ByVal TransFactor As String, ByVal RateType As String) As Double
        Return GeneralFunctions.LTLCost(CStr(Quantity), Distance, TransRate, TransFixed, CStr(mDefaultMinCost(Prdts)), TransFactor)
    End Function

    ''' <summary>
    ''' Purchase cost at a supplier: quantity × product rate, plus the tariff as a percent of it.
    ''' Example: 100 units at 4.00 with a tariff of 25 give 500.
    ''' </summary>
    Private Function PrdtCost(ByVal Quantity As Decimal, ByVal PrdtRate As String, ByVal SiteCategories As Integer, ByVal TariffRate As String) As Double
        Return CDbl(Quantity) * Val(PrdtRate) * (1 + Val(TariffRate) / 100)
    End Function

End Class
