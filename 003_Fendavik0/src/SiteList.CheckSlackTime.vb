Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Partial Public Class SiteList
    Inherits System.Windows.Forms.UserControl

    'chuyen checkdayslack vao day de chay nhanh hon
    Public Function checkSlackTime(ByVal stepCW As String, ByVal cwi As Integer, ByVal cwj As Integer, ByVal Ei As Integer, ByVal Li As Integer, ByVal Ej As Integer, ByVal Lj As Integer, ByVal checkNewDay As Integer) As Integer
        ' routing mode
        ' check if end date of a load is larger than the maximum date of a customer in TW
        ' based on the sum of travel times from the customer to Depot, assuming that leaves today
        ' this routine only performs backward check, it DOES NOT incorporate the slack time of the load in the check.
        ' The result is a conservative estimate

        'check time-window
        Dim iPointer As Integer
        Dim i As Integer
        Dim nxtLoc As Integer
        Dim k As Integer
        Dim StartLoad As Integer
        Dim UpdateFromTime As Integer

        UpdateFromTime = cwj
        ' CWDepot(0, x) holds the index of the next linked location, and 0 ends the chain, so the
        ' walk starts from whatever cwj points to.
        iPointer = CInt(CWDepot(0, UpdateFromTime))

        'checkNewDay: change to negative if new day is required.
        'theory: new day is required in cross dock mode - loaction crossing schedule is end cycle but no lastsolution add to that location, 
        'instead, it add to new day cross docking with shift-1 cycle date
        If CrossDockON And sFixedShipDateON And mCurrentSolutionID = 7 And mRouting = True Then
            'cwi loading cwj cross docking cwh, when optimization from cwk to cwi, if cwi optimizaiton is limit cycle date=> checkNewDay = 0
            'checknexcrossdock to check if cwj capacity is < capacity + checknewday => checknew = 0.
            'that why we need set cwi to cwh=0 7=loading
            'if cwi reach the limit in the loading cross docking, add new date depend on shift from the cwh->cwj, if for loop reach cycle date, checknewday=0
            If CInt(CWDepot(0, cwi)) = 0 Then 'set CWi to last sameloading
                ' If this location's window (end minus start) can absorb the requested shift, no
                ' new day is needed and the shift is cleared.
                If CWTime(4, cwi) - CWTime(3, cwi) >= checkNewDay Then
                    checkNewDay = 0
                End If
            ElseIf CInt(CWDepot(0, cwj)) = 0 Then 'set CWi to last sameloading
                If CWTime(4, cwj) - CWTime(3, cwj) >= checkNewDay Then
                    checkNewDay = 0
                End If
            End If
        End If

        'initialisation of variables and starting time of schedule
        Dim wto As Integer
        If stepCW = "During Optimization" Then
            ' The load starts at the later of Ei and Ej, but falls back to Ej when Li ends before
            ' Ej. Example: Ei=5, Ej=3, Li=8 gives StartLoad=5, adding a shift of 2.
            If Ei < Ej Then
                StartLoad = Ej
            Else
                StartLoad = Ei
            End If
            If Li < Ej Then
                StartLoad = Ej
            End If
            checkNewDay = checkNewDay + StartLoad - Ej
            ' The total shift is kept in errorcode after the call.
            errorcode = checkNewDay

        End If


        'do the check through pointing from location from to Load (0)

        If stepCW = "During Optimization" Then
            ' At most 99 links are followed; a longer chain stops without further checks and still
            ' returns 1.
            For i = 1 To 99
                nxtLoc = 0
                If iPointer <> 0 Then
                    ' A pointer is followed only when it lies between 1 and intMaxOrders.
                    For k = 1 To intMaxOrders
                        nxtLoc = nxtLoc + 1
                        If nxtLoc = iPointer Then
                            UpdateFromTime = iPointer
                            ' The shifted start must not pass the window end. Example: start 4,
                            ' shift 2, end 5 fails because 6 > 5.
                            If CWTime(3, UpdateFromTime) + checkNewDay > CWTime(4, UpdateFromTime) Then
                                wto = -1
                            Else
                                wto = CWTime(4, UpdateFromTime) - (CWTime(3, UpdateFromTime) + checkNewDay)
                            End If
                            If wto = -1 Then
                                ' The first failing location ends the check; later links are not
                                ' examined.
                                checkSlackTime = -1
                                Exit Function
                            Else
                                iPointer = CInt(CWDepot(0, UpdateFromTime))
                                Exit For
                            End If
                        End If
                    Next k
                End If
                If iPointer = 0 Then Exit For 'reached last location pointing to load
            Next i
            checkSlackTime = 1
        ElseIf stepCW = "After Optimization" Then
            For i = 1 To 99
                nxtLoc = 0
                If iPointer <> 0 Then
                    For k = 1 To intMaxOrders
                        nxtLoc = nxtLoc + 1
                        If nxtLoc = iPointer Then
                            'CW transfer cw to next CW (CW with same code, same shipto)
                            If CWTime(3, UpdateFromTime) > CWTime(3, iPointer) Then
                                CWTime(3, iPointer) = CWTime(3, UpdateFromTime)
                            End If
                            'terminate if no more last same loading is found: iPointer=0
                            UpdateFromTime = iPointer
                            iPointer = CInt(CWDepot(0, UpdateFromTime))
                            Exit For
                        End If
                    Next k
                End If
                If iPointer = 0 Then Exit For
            Next i
            ' Any other stepCW value leaves the result at 0.
            checkSlackTime = 1
        End If
    End Function


End Class
