' Handles the main form's map display options, the rate optimization toggle and the closing of
' embedded views. Toolbar and menu clicks flip the shared mRateOptimization flag and restyle the
' rates label, checkbox and button, reading mMaxMatch to pick the OFF-state label. Map option
' handlers turn checked items of cbxMapDisplay into the mSiteInformation code and the
' displayAllDCs flag. The menu handler toggles rate optimization only when mProLogix is 9 or 1;
' otherwise it shows or hides the bounded-area boundary controls. Closing the browser or what-if
' view disposes whichever of them exists and docks the site list back into pnlMain.
Imports System.Math
Imports System.Web
Imports System.Drawing.Image
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Data.SqlServerCe

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region " Event Handlers and Subroutines "

#Region " Global Variables "

    ' Declare global variables for managing user controls and search

#End Region

#Region " Child Controls "

#End Region

    ''' <summary>
    ''' Forwards the menu click to the toolbar button, so the menu runs whatever TSBMaps does on its
    ''' own Click.
    ''' </summary>
    Private Sub MapsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MapsToolStripMenuItem.Click
        TSBMaps.PerformClick()
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Maps()

    End Sub

    ''' <summary>
    ''' Builds the label mode from list items 1 (customer) and 7 (DC), with customer counting 1 and
    ''' DC counting 2. For example, both checked gives 3, and only item 7 checked gives 2.
    ''' </summary>
    Private Sub SiteInformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cbxMapDisplay.GetItemChecked(1) Then
            If cbxMapDisplay.GetItemChecked(7) Then
                mSiteInformation = 3 'DC and Customer labels
            Else
                mSiteInformation = 1 'Customer labels only
            End If
        Else
            If cbxMapDisplay.GetItemChecked(7) Then
                mSiteInformation = 2 'DC labels only
            Else
                mSiteInformation = 0 'No DC or Customer labels
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the checked state of item 6 into displayAllDCs each time this runs.
    ''' </summary>
    Private Sub AllCandidateDCsOnOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If cbxMapDisplay.GetItemChecked(6) Then
            displayAllDCs = True
        Else
            displayAllDCs = False
        End If

    End Sub

    ''' <summary>
    ''' Toggles mRateOptimization on each toolbar click and restyles to match. ON always shows
    ''' "Rates+" in orange. OFF keeps the rate checkbox visible and checked and picks the label from
    ''' mMaxMatch.
    ''' </summary>
    Private Sub RateOptimization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRateOptimization.Click

        If Not mRateOptimization Then
            lblRateOptimization.Text = "Rate Optimization ON"
            RateOptimizationToolStripMenuItem.Text = "Rate Optimization ON"

            mRateOptimization = True
            lblRates.Text = "Rates+"
            cbxRatesDistances.Visible = True
            cbxRatesDistances.Checked = True
            cbxRatesDistances.BackColor = Color.Orange
            btnRateOptimization.BackColor = Background_Color_Lime_or_Cyan
            tsCurrentSolutionText("Msg", "                                                  Msg: Rate Optimization is turned ON  . . . . . Select a Distribution Model  (i.e., Supply Chain Network Optimization or Transport/Route Optimization) and Optimize. ")

        Else
            lblRateOptimization.Text = "Rate Optimization OFF"
            RateOptimizationToolStripMenuItem.Text = "Rate Optimization OFF"
            mRateOptimization = False
            cbxRatesDistances.Checked = True
            cbxRatesDistances.Visible = True
            cbxRatesDistances.Checked = True

            btnRateOptimization.BackColor = Color.WhiteSmoke
            ' Picks the OFF label from mMaxMatch: 999 gives "Rates0" in red, 4 or 5 gives
            ' "Rates>", 6 or 7 gives "Rates<" in yellow, and 8 gives "Rates=" in yellow. For
            ' example, mMaxMatch 7 shows "Rates<". Any other value keeps the text and colour set
            ' before, such as "Rates+" left from the ON state.
            If mMaxMatch = 999 Then
                lblRates.Text = "Rates0"
                cbxRatesDistances.BackColor = Color.Red
            End If

            If mMaxMatch = 4 Or mMaxMatch = 5 Then
                lblRates.Text = "Rates>"
                cbxRatesDistances.BackColor = Background_Color_Green_or_Cyan
            End If

            If mMaxMatch = 6 Or mMaxMatch = 7 Then
                lblRates.Text = "Rates<"
                cbxRatesDistances.BackColor = Color.Yellow
            End If

            If mMaxMatch = 8 Then
                lblRates.Text = "Rates="
                cbxRatesDistances.BackColor = Color.Yellow
            End If

            tsCurrentSolutionText("Msg", "                                                  Msg: Rate Optimization is turned OFF")
        End If

    End Sub


    ''' <summary>
    ''' Handles the menu item's click. For mProLogix 9 or 1 it repeats the toolbar toggle line for
    ''' line, so the two handlers must be changed together. For any other value it opens or closes
    ''' the bounded-area controls instead.
    ''' </summary>
    Private Sub TSBRateOptimization_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RateOptimizationToolStripMenuItem.Click

        If mProLogix = 9 Or mProLogix = 1 Then
            If Not mRateOptimization Then
                lblRateOptimization.Text = "Rate Optimization ON"
                RateOptimizationToolStripMenuItem.Text = "Rate Optimization ON"

                mRateOptimization = True
                lblRates.Text = "Rates+"
                cbxRatesDistances.Visible = True
                cbxRatesDistances.Checked = True
                cbxRatesDistances.BackColor = Color.Orange
                btnRateOptimization.BackColor = Background_Color_Lime_or_Cyan
                tsCurrentSolutionText("Msg", "                                                  Msg: Rate Optimization is turned ON  . . . . . Select a Distribution Model  (i.e., Supply Chain Network Optimization or Transport/Route Optimization) and Optimize. ")

            Else
                lblRateOptimization.Text = "Rate Optimization OFF"
                RateOptimizationToolStripMenuItem.Text = "Rate Optimization OFF"
                mRateOptimization = False
                cbxRatesDistances.Checked = True
                cbxRatesDistances.Visible = True
                cbxRatesDistances.Checked = True

                btnRateOptimization.BackColor = Color.WhiteSmoke
                If mMaxMatch = 999 Then
                    lblRates.Text = "Rates0"
                    cbxRatesDistances.BackColor = Color.Red
                End If

                If mMaxMatch = 4 Or mMaxMatch = 5 Then
                    lblRates.Text = "Rates>"
                    cbxRatesDistances.BackColor = Background_Color_Green_or_Cyan
                End If

                If mMaxMatch = 6 Or mMaxMatch = 7 Then
                    lblRates.Text = "Rates<"
                    cbxRatesDistances.BackColor = Color.Yellow
                End If

                If mMaxMatch = 8 Then
                    lblRates.Text = "Rates="
                    cbxRatesDistances.BackColor = Color.Yellow
                End If

                tsCurrentSolutionText("Msg", "                                                  Msg: Rate Optimization is turned OFF")
            End If
        Else
            ' Flips the visibility of grpBoundary and pnlBoundedArea first. When the radius option
            ' was already checked, the branch below hides both again regardless.
            If grpBoundary.Visible Then
                grpBoundary.Visible = False

            Else

                grpBoundary.Visible = True


            End If

            If pnlBoundedArea.Visible Then
                pnlBoundedArea.Visible = False
            Else
                pnlBoundedArea.Visible = True


            End If

            ' An unchecked radius option means the panel is being opened: select radius mode, turn
            ' the boundary checkbox on and highlight Save in red.
            If Not radBoundedAreaRadius.Checked Then
                radBoundedAreaRadius.Checked = True

                TSBRateOptimization.CheckOnClick = True
                lblBoundary.Visible = True
                cbxBoundary.Checked = True
                cbxBoundary.BackColor = Background_Color_Green_or_Cyan
                lblBoundedAreaRadius.ForeColor = Color.WhiteSmoke
                btnBoundedAreaSave.ForeColor = Color.Red
                btnBoundedAreaClose.ForeColor = Color.Black
                btnBoundedAreaClose.Text = "Close"

            Else
                ' Closing returns to no bounded area, restores the default colours and shows the
                ' parameters group. It then replays clicks so the solution, data-management view
                ' and list refresh through their own handlers.
                radBoundedAreaRadius.Checked = False
                radBoundedAreaNone.Checked = True
                pnlBoundedArea.Visible = False
                TSBRateOptimization.CheckOnClick = False
                lblBoundary.Visible = False
                cbxBoundary.Checked = False
                cbxBoundary.BackColor = Color.Silver
                grpBoundary.Visible = False
                grpParameters.Visible = True
                lblBoundedAreaRadius.ForeColor = Color.WhiteSmoke
                btnBoundedAreaSave.ForeColor = Color.Black
                btnBoundedAreaClose.ForeColor = Color.Black
                btnBoundedAreaClose.Text = "Close"

                radTryAnotherSolution.PerformClick()
                radDataMgmt.PerformClick()

                ' PerformClick raises Click only when the button can be selected, which needs it
                ' visible. A hidden btnShowList is therefore shown for the click and hidden again
                ' afterwards.
                If Not btnShowList.Visible Then
                    btnShowList.Visible = True
                    btnShowList.PerformClick()
                    btnShowList.Visible = False
                Else
                    btnShowList.PerformClick()
                End If

            End If
        End If

    End Sub

#End Region



    ''' <summary>
    ''' Runs for either event, and each run removes and disposes both views if present. The fields
    ''' are set to Nothing so the IsNot Nothing checks skip them on a later call.
    ''' </summary>
    Private Sub objLSWebBrowser_Closerequested() Handles objLSWebBrowser.Closerequested, objWhatifAnalysis.ButtonClicked

        If objLSWebBrowser IsNot Nothing Then
            pnlMain.Controls.Remove(objLSWebBrowser)
            objLSWebBrowser.Dispose()
            objLSWebBrowser = Nothing
        End If

        If objWhatifAnalysis IsNot Nothing Then
            pnlMain.Controls.Remove(objWhatifAnalysis)
            objWhatifAnalysis.Dispose()
            objWhatifAnalysis = Nothing
        End If


        ' Adds the site list back with Fill docking, so it takes the space the removed views used.
        If objSiteList IsNot Nothing Then
            pnlMain.Controls.Add(objSiteList)
            objSiteList.Dock = DockStyle.Fill
        End If


    End Sub

End Class
