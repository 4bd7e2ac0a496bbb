''' <summary>
''' Modes of WhatifAnalysis.MoveOrCopyDemand: Copy keeps the source slot, replace moves the demand
''' (clears the source slot), eraseonlyfromX only clears the source slot.
''' </summary>
Public Class clsGeoWhatIf
    Public Enum MoveOrCopy
        Copy = 1
        replace = 2
        eraseonlyfromX = 3
    End Enum
End Class

Partial Public Class WhatifAnalysis

    ''' <summary>What the host shows after the panel raised ButtonClicked.</summary>
    Public Enum TemporaryButtonForm
        Customer
        SiteSelectionOptions
    End Enum

    Public Delegate Sub ButtonClickedEventHandler(ByVal ButtonForm As TemporaryButtonForm)

End Class

Partial Public Class WhatifAnalysis

#Region "Values the main form hands over before it shows the panel"

    ''' <summary>Service-radius text of the main form (hours "h:mm"), read by the vehicle-speed tools.</summary>
    Public Property SrvMiles() As String
        Get
            Return wSrvMiles
        End Get
        Set(ByVal value As String)
            wSrvMiles = value
        End Set
    End Property

    Public WriteOnly Property setInstallFolder() As String
        Set(ByVal value As String)
            strInstallFolder = value
        End Set
    End Property

    Public Property AddMode() As Boolean
        Get
            Return mAddMode
        End Get
        Set(ByVal value As Boolean)
            mAddMode = value
        End Set
    End Property

    Public WriteOnly Property setPopUpWindow() As Integer
        Set(ByVal value As Integer)
            PopUpWindow = value
        End Set
    End Property

    ''' <summary>The main form's solution values (0 to 10) that the AI chart plots.</summary>
    Public Property ModelResults() As Long()
        Get
            Return wModelResults
        End Get
        Set(ByVal value As Long())
            wModelResults = value
        End Set
    End Property

    Public Property ConfidenceInterval() As Integer
        Get
            Return wConfidenceLevel
        End Get
        Set(ByVal value As Integer)
            wConfidenceLevel = value
        End Set
    End Property

    ''' <summary>ID of the first site highlighted in the site list; 0 means no range.</summary>
    Public Property SelectedItems_Start() As Integer
        Get
            Return intStart
        End Get
        Set(ByVal value As Integer)
            intStart = value
        End Set
    End Property

    ''' <summary>ID of the last site highlighted in the site list; 0 means no range.</summary>
    Public Property SelectedItems_Finish() As Integer
        Get
            Return intFinish
        End Get
        Set(ByVal value As Integer)
            intFinish = value
        End Set
    End Property

#End Region

    Private Sub WhatifAnalysis_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' setInstallFolder runs after the field initialisers, so the marker lookups of
        ' FilePath_Definition take the install folder from here.
        FilePath_Folder = strInstallFolder
        ' Shows the view of the mode option checked at start.
        TSBAnalysis(sender, e)
    End Sub

    ''' <summary>
    ''' The Update button applies the adjustments of the current mode: rates in the rate view,
    ''' demand (percentage, multi-period or EOQ) otherwise.
    ''' </summary>
    Private Sub btnUpdateDemand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateDemand.Click
        If radRateAnalysis.Checked Then
            UpdateRates()
        Else
            UpdateDemand()
        End If
    End Sub

    ''' <summary>
    ''' Shows the reference data of DC marker index (the Top_DC_Data column of the same number) in the
    ''' facility fields: US markers (0 to 60) in Panel12, European markers (200 to 265) in Panel14.
    ''' </summary>
    Private Sub FacilityMapping(ByVal index As Integer)
        If index < 200 Then
            tbxFacilityName.Text = Top_DC_Data(0, index)
            tbxCity.Text = Top_DC_Data(1, index)
            tbxState.Text = Top_DC_Data(2, index)
            tbxLatitude.Text = Top_DC_Data(3, index)
            tbxLongitude.Text = Top_DC_Data(4, index)
            tbxLaborRate.Text = Top_DC_Data(5, index)
            tbxCapacity.Text = Top_DC_Data(6, index)
            tbxVariableRate.Text = Top_DC_Data(7, index)
            tbxFixedCost.Text = Top_DC_Data(8, index)
            btnAddSite.Text = "Save Site"
        Else
            tbxFacilityName_EU.Text = Top_DC_Data(0, index)
            tbxCity_EU.Text = Top_DC_Data(1, index)
            tbxState_EU.Text = Top_DC_Data(2, index)
            tbxLatitude_EU.Text = Top_DC_Data(3, index)
            tbxLongitude_EU.Text = Top_DC_Data(4, index)
            tbxLaborRate_EU.Text = Top_DC_Data(5, index)
            tbxCapacity_EU.Text = Top_DC_Data(6, index)
            tbxVariableRate_EU.Text = Top_DC_Data(7, index)
            tbxFixedCost_EU.Text = Top_DC_Data(8, index)
            btnAddSite_EU.Text = "Save Site"
        End If
    End Sub

    ''' <summary>
    ''' The DC reference list (US or European file) is checked against the company sites by the main
    ''' form that hosts the panel. The panel keeps each listed DC in the Top_DC_Data column of the
    ''' marker whose box names it ("City State" or the city alone): name, city, state, latitude
    ''' (Distance), longitude (Mode), then the labor rate, capacity, variable rate and fixed cost
    ''' that AddDCs starts from.
    ''' </summary>
    Private Sub Top_DC_Data_Load(ByVal AliasFieldFileName As String)
        Dim Host As frmMainForm = TryCast(FindForm(), frmMainForm)
        If Host IsNot Nothing Then Host.Top_DC_Data_Load(AliasFieldFileName)

        Dim FileName As String = AliasFieldFileName
        If My.Computer.FileSystem.FileExists(strInstallFolder & "Data\" & AliasFieldFileName) Then FileName = strInstallFolder & "Data\" & AliasFieldFileName
        If Not My.Computer.FileSystem.FileExists(FileName) Then Exit Sub
        Dim Top_Data_Table As New Database1DataSet1.Sheet1DataTable
        Top_Data_Table.ReadXml(FileName)
        For Each Marker As Integer In Enumerable.Range(1, 60).Concat(Enumerable.Range(201, 65))
            Dim Box As Control() = Controls.Find("CheckBox" & Marker.ToString, True)
            If Box.Length = 0 Then Continue For
            For Each Row As Database1DataSet1.Sheet1Row In Top_Data_Table
                If Box(0).Text = Row.City.Trim & " " & Row.State.Trim Or Box(0).Text = Row.City.Trim Then
                    Top_DC_Data(0, Marker) = Row.Sitename.Trim
                    Top_DC_Data(1, Marker) = Row.City.Trim
                    Top_DC_Data(2, Marker) = Row.State.Trim
                    Top_DC_Data(3, Marker) = Row.Distance.Trim
                    Top_DC_Data(4, Marker) = Row.Mode.Trim
                    Top_DC_Data(5, Marker) = "0"
                    Top_DC_Data(6, Marker) = "Unlimited"
                    Top_DC_Data(7, Marker) = "0"
                    Top_DC_Data(8, Marker) = "0"
                    Exit For
                End If
            Next
        Next
    End Sub

End Class
