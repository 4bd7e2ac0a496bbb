' Sets up the main form when it loads: it lays out panels, buttons, track bars and the toolbar,
' and copies company, project and install-folder text from the Login form into shared fields. It
' makes sure the signed-in user has an LSUser row. It then calls Menu_Items, check_state,
' translation and ModelParameters("Read") in that order, and derives edition flags, the window
' title and the data folder from menu item captions. Next it turns the parameter text boxes into
' module-level cost and routing variables, mostly falling back to fixed defaults when a box is
' blank or not numeric. It ends by coloring option buttons and pre-checking display lists to match
' the loaded settings.
Imports System.Math
Imports System.IO
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Net.Mail

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per Load event. Later steps read controls and shared fields set by earlier steps,
    ''' so the order of the blocks matters. Examples are the install folder before its placeholder,
    ''' Menu_Items before the toolbar overrides, and the edition flags before the title and
    ''' backdrop.
    ''' </summary>
    Private Sub frmMainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Fixed pixel layout values, applied further down to pnlMain, gbxModelOptions,
        ' grpParameters and btnSvcRadius_Options.
        Dim sz_Main_size800 As Size = New Size(894, 572)
        Dim pt_Main_Start800 As Point = New Point(130, 49)

        Dim szModelOptions800 As Size = New Size(128, 140)
        Dim szModelParam800 As Size = New Size(128, 370)

        Dim sz_btn_Start800 As Size = New Size(6, 6)

        SearchBox.Visible = True
        ' Pins the search box near the top of the form at a fixed 182-pixel width.
        Dim pt_SearchBox_Start800 As Point = New Point(446, 3)
        SearchBox.Location = pt_SearchBox_Start800
        SearchBox.Width = 182

        ' TrackBar1 spans 80 to 101. Further down, position 100 is shown as 99.9 and position 101
        ' as 100, so the two top positions stand for 99.9 and 100 percent confidence.
        TrackBar1.Maximum = 101
        TrackBar1.Minimum = 80
        TrackBar3.Maximum = 50
        TrackBar3.Minimum = 0
        ' TrackBar2 runs 0 to 3600 with a tick every 300, which gives 12 intervals (13 marks).
        ' Arrow keys move it in steps of 25.
        TrackBar2.Maximum = 3600
        TrackBar2.Minimum = 0
        TrackBar2.TickFrequency = 300
        TrackBar2.Visible = True
        TrackBar3.Visible = True
        TrackBar3.SmallChange = 1
        TrackBar2.SmallChange = 25
        lblRadiusofService.Text = "0"
        lblNumberofSites.Visible = True
        lblRadiusofService.Visible = True

        Label26.Visible = True
        Label27.Visible = True

        TrackBar4.Maximum = 100
        TrackBar4.Minimum = 0
        TrackBar4.Visible = True
        lblServiceLevelPercentage.Visible = True
        lblServiceLevel.Visible = True

        lblNumberofSites.Cursor = Cursors.Hand
        lblRadiusofService.Cursor = Cursors.Hand
        lblServiceLevelPercentage.Cursor = Cursors.Hand

        ' The company name is always copied. The project name is copied only when the Login box
        ' has text, so a project name already held in strProjectName survives a blank box. Blank
        ' values are replaced by placeholder text further down.
        strCompanyName = Login.txtCompanyName.Text
        If Not String.IsNullOrEmpty(Login.txtProjectName.Text) Then strProjectName = Login.txtProjectName.Text

        ' The signed-in user (lblUserID2, lblUserName, lblPassword) is the current user, who owns the
        ' sites that are added, imported and saved. A database without that user gets its LSUser row.
        mCurrentUserID = CInt(lblUserID2.Text)
        ' Loads every LSUser row into memory so the current ID can be searched with a DataTable
        ' filter expression.
        Dim taUsers As New Database1DataSetTableAdapters.LSUserTableAdapter
        Dim dtUsers As New Database1DataSet.LSUserDataTable
        taUsers.Fill(dtUsers)
        ' Select with "ID = n" returns the matching rows. Only when none match is a row added,
        ' with the user name in two columns and the current time in two columns. For example, ID 7
        ' absent gives one inserted row; ID 7 present leaves the table unchanged.
        If dtUsers.Select("ID = " & mCurrentUserID.ToString).Length = 0 Then
            dtUsers.Rows.Add(mCurrentUserID, lblUserName.Text, lblPassword.Text, lblUserName.Text, Now, Now, 0)
            ' Update writes the added row back to the database; without it the new user would
            ' exist only in memory.
            taUsers.Update(dtUsers)
        End If
        taUsers.Dispose()

        radSmallIcons.Checked = True
        Label26.Cursor = Cursors.Hand


        ToolStripButton1.Visible = False
        OptimizeInboundToolStripMenuItem.Text = "Sourcing Optimization"


        ' ---------------------------------'
        ' INSTALLATION DIRECTORY
        ' --------------------------------'

        If Login.txtInstallFolder.Text <> "" Then

            ' The outer check guarantees the text is non-empty, so Substring(Len - 1) reads the
            ' last character safely. A folder lacking a trailing separator gets "/", for example
            ' "C:\Apps" becomes "C:\Apps/". The change is written back into the Login text box as
            ' well.
            If Login.txtInstallFolder.Text.Substring(Len(Login.txtInstallFolder.Text) - 1) <> "/" And Login.txtInstallFolder.Text.Substring(Len(Login.txtInstallFolder.Text) - 1) <> "\" Then
                Login.txtInstallFolder.Text = Login.txtInstallFolder.Text & "/"
            End If

            ' The length limit is checked after the separator is appended, so 59 characters pass
            ' and 60 do not. A rejected folder leaves strInstallFolder as it was, and the
            ' placeholder further down may then fill it in.
            If Login.txtInstallFolder.Text.Length < 60 Then
                strInstallFolder = Login.txtInstallFolder.Text
                altInstallFolder = Login.txtInstallFolder.Text
            Else
                MessageBox.Show("Folder Name ... " & Login.txtInstallFolder.Text & "  is too long.")
            End If
        End If

        '######
        ModelParameters_Color(Color.LightSteelBlue, Color.Black)
        '######


        ' Main Parent Panel
        pnlMain.Size = sz_Main_size800
        ' The main panel sits at a fixed offset, leaving room on the left for the option and
        ' parameter group boxes sized below.
        pnlMain.Location = pt_Main_Start800

        'Design
        gbxModelOptions.Size = szModelOptions800


        'Parameter
        grpParameters.Size = szModelParam800


        ' The service-radius options button is shrunk to 6 by 6 pixels and, with its combo box,
        ' given a white background.
        btnSvcRadius_Options.Size = sz_btn_Start800
        btnSvcRadius_Options.BackColor = Color.White
        cbxSvcRadius_Options.BackColor = Color.White
        tbxTargetSvcPerc.ForeColor = Color.White

        tbxTargetSvcPerc.BackColor = Color.SteelBlue

        tbxTargetSvcPerc.BorderStyle = BorderStyle.FixedSingle
        tbxTargetSvcPerc.Font = New System.Drawing.Font("Microsoft Sans Sarif", 7, FontStyle.Regular)

        Label20.Font = New System.Drawing.Font("Lucida Sans", 9.5, FontStyle.Bold)
        Label20.ForeColor = Color.White
        lblNoSites.Cursor = Cursors.Hand

        '######
        ModelParameters_Color(Color.LightSteelBlue, Color.Black)
        '######
        If Not String.IsNullOrEmpty(Login.txtProjectName.Text) Then strProjectName = Login.txtProjectName.Text
        ' Placeholder texts stand in for blank company, install folder and project values, so
        ' later code never sees these fields empty.
        If String.IsNullOrEmpty(strCompanyName) Then strCompanyName = "Company Name"
        If String.IsNullOrEmpty(strInstallFolder) Then
            strInstallFolder = "Install Folder"
        End If

        If String.IsNullOrEmpty(strProjectName) Then strProjectName = "Project Name"


        ' The five adjustment flags and their original values are cleared on every load, so no
        ' pending adjustment carries over.
        adjA = False
        adjB = False
        adjC = False
        adjD = False
        adjE = False
        origA = 0
        origB = 0
        origC = 0
        origD = 0
        origE = 0
        '###########################
        '  MENU and TOOLBAR'
        '##########################
        Menu_Items()  ' shows and hides menu items

        ' These assignments run after Menu_Items, so for these toolbar buttons they override any
        ' visibility it set.
        TSBNew.Visible = False
        tsbSaveWork.Visible = False
        TSBSave.Visible = False
        TSBOpen.Visible = False
        TSBShow.Visible = False
        WizardToolStripButton.Visible = False


        ' Some buttons are set more than once here. The final state is tsbLogixDesignCenter shown
        ' and tsbDisplayParameters, TSBOpen, TSBSave and TSBMaps hidden.
        tsbDisplayParameters.Visible = True
        tsbLogixDesignCenter.Visible = True
        TSBOpen.Visible = False
        TSBSave.Visible = False
        TSBMaps.Visible = False
        tsbLogixDesignCenter.Visible = True
        tsbDisplayParameters.Visible = False


        ' The display-parameters panel takes its size from the shared DisplayParameterSizeX and
        ' DisplayParameterSizeY values.
        Dim sz_pnlDisplayHeader As Size = New Size(DisplayParameterSizeX, DisplayParameterSizeY)
        pnlDisplayParameters.Size = sz_pnlDisplayHeader


        '###################################
        '  Blank Image
        '##################################
        TSBSupplyChainOptimization.Image = Nothing
        ' Along with the preceding line, these toolbar buttons lose their icons and show only
        ' their text or tooltip.
        tsbDistributionOptimization.Image = Nothing
        TSBSimulation.Image = Nothing
        tsbDisplayParameters.Image = Nothing
        TSBService.Image = Nothing
        TSBSelected.Image = Nothing
        TSBDelete.Image = Nothing
        TSBFleetDeploy.Image = Nothing
        TSBFleetSimulation.Image = Nothing
        TSBRouting.Image = Nothing
        TSBGreenfield.Image = Nothing
        TSBProximity.Image = Nothing
        TSBMaps.Image = Nothing
        tsbDriverSchedule.Image = Nothing
        tsbInsertRouter.Image = Nothing
        TSBCrossDock.Image = Nothing
        TSBOptInb.Image = Nothing
        TSBGeocode.Image = Nothing
        tsbAnalytics.Image = Nothing


        '###################################################
        '#####  LAUNCH or OPEN WORK
        '###################################################

        check_state()

        '###################################################
        '###  Set up Translation Menu
        '##################################################
        translation()

        ' These positions are set after check_state and translation run, so they take precedence
        ' over any placement made there. The buttons line up at y = 0 from left to right: btnNew,
        ' btnShowList, btnAddSites, btnCopySites, btnMaps.
        Dim xPoint As New Point(26, 0)
        btnNew.Location = xPoint


        Dim xPoint1 As New Point(85, 0)
        btnShowList.Location = xPoint1

        Dim xPoint2 As New Point(151, 0)
        btnAddSites.Location = xPoint2

        Dim xPoint4 As New Point(281, 0)
        btnMaps.Location = xPoint4

        Dim xPoint3 As New Point(216, 0)
        btnCopySites.Location = xPoint3
        '#########################################
        radGeocodeDB_Other.Text = "CANADA"
        ' mRndTrip mirrors the round-trip radio button as it stands before ModelParameters("Read")
        ' runs.
        If radRndTrip.Checked Then
            mRndTrip = True
        Else
            mRndTrip = False
        End If

        ' Fleet mode code: 3 for consolidated LTL/FTL, 2 for prorated, and 1 for anything else,
        ' including when no radio is checked.
        If radFT_LTLFleet.Checked Then
            mTLFleet = 3
        ElseIf radLTLFleet.Checked Then
            mTLFleet = 2
        Else
            mTLFleet = 1
        End If

        radLTLFleet.Text = "Prorated (LTL/FTL)"
        radFTLFleet.Text = "NonProrated (TL)"
        radFT_LTLFleet.Text = "Consolidate LTL/FTL"

        ' Reads saved model parameters. The parameter text boxes parsed further down are read
        ' after this call.
        ModelParameters("Read")

        '#########################################################################
        ' to unlock the main features in Logix
        '#########################################################################

        If Not (Logix_ExtendedToolStripMenuItem.Enabled) Then
            ' A disabled menu item forces mode 0. An enabled one upgrades 0 or 1 to 1 but keeps an
            ' existing 2; for example, 2 stays 2 and 0 becomes 1.
            mLogix_ExtendedOn = 0
        Else
            If mLogix_ExtendedOn <> 2 Then
                mLogix_ExtendedOn = 1
            End If
        End If


        '###################################
        ' SET DISPLAY OB AND IB to check
        '###################################
        pnlDisplayParameters.Visible = True

        ' Item 0 of cbxDisplayObjects is selected while its panel is shown, and the panel is then
        ' hidden again.
        cbxDisplayObjects.SetSelected(0, True)
        pnlDisplayParameters.Visible = False


        '#####################################################
        '  EDITION
        '#####################################################


        If Not PremiumToolStripMenuItem.Enabled Then
            ' When the menu item is disabled, the edition starts from mProLogix = 0 and not
            ' premium. The caption then picks a level: 1, 2, 3 or 4 for the single-feature
            ' editions, or 9 for all features. Only the "Premium Version" caption sets
            ' mPremiumVersion to True. An unrecognized caption keeps level 0.
            mPremiumVersion = False
            mProLogix = 0

            PbxLogin.Size = szpbxLogin

            ' Caption comparisons are exact and case-sensitive, so a caption that differs only in
            ' letter case matches nothing.
            If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Modeling" Or PremiumToolStripMenuItem.Text = "ProLogix Food Beverage And 3PLs" Then
                mProLogix = 1
                mPremiumVersion = False
            End If
            If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Service" Or PremiumToolStripMenuItem.Text = "ProLogix Parcel and Express Carrier" Then
                mProLogix = 2
                mPremiumVersion = False
            End If

            If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Analytics" Or PremiumToolStripMenuItem.Text = "ProLogix Real Estate and eCommerce" Then
                mProLogix = 3
                mPremiumVersion = False
            End If

            If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Sourcing" Or PremiumToolStripMenuItem.Text = "ProLogix Manufacturing and Sourcing" Then
                mProLogix = 4
                mPremiumVersion = False
            End If

            If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced All Features" Or PremiumToolStripMenuItem.Text = "ProLogix All Features" Then
                mProLogix = 9
                mPremiumVersion = False
            End If
            If PremiumToolStripMenuItem.Text = "Premium Version" Then
                mProLogix = 9
                mPremiumVersion = True
            End If
        Else
            ' ProLogix Active
            If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Modeling" Or PremiumToolStripMenuItem.Text = "ProLogix Food Beverage and 3PLs" Then
                mProLogix = 1
                mPremiumVersion = False
            End If
            If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Service" Or PremiumToolStripMenuItem.Text = "ProLogix Parcel and Express Carrier" Then
                mProLogix = 2
                mPremiumVersion = False
            End If
            If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Analytics" Or PremiumToolStripMenuItem.Text = "ProLogix Real Estate and eCommerce" Then
                mProLogix = 3
                mPremiumVersion = False
            End If
            If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced Sourcing" Or PremiumToolStripMenuItem.Text = "ProLogix Manufacturing and Sourcing" Then
                mProLogix = 4
                mPremiumVersion = False
            End If

            If PremiumToolStripMenuItem.Text = "Logix(+) Enhanced All Features" Or PremiumToolStripMenuItem.Text = "ProLogix All Features" Then
                mProLogix = 9
                mPremiumVersion = False
            End If
            If PremiumToolStripMenuItem.Text = "Premium Version" Then
                mProLogix = 9
                mPremiumVersion = True
            End If
            PbxLogin.Size = szpbxLogin
        End If


        '###########################
        '  DESIGN CENTER
        '##########################

        radDesignCenter(boolDesignCenter_6) ' Network Modeling
        ' For this caption, radDesignCenter_2 is forced on and clicked so its Click handler runs.
        ' RadioButton.PerformClick only raises Click when the control can be selected, which is
        ' why it is first made enabled and, if needed, visible.
        If RegisteredUserToolStripMenuItem.Text = "TransOpt Only" Then
            If radDesignCenter_2.Visible Then
                radDesignCenter_2.Enabled = True
                radDesignCenter_2.Checked = True
                radDesignCenter_2.PerformClick()
            Else
                radDesignCenter_2.Enabled = True
                radDesignCenter_2.Visible = True
                radDesignCenter_2.Checked = True
                radDesignCenter_2.PerformClick()
            End If

        End If

        '##########################
        ToolStripSeparator27.Visible = False
        ' The continuous-move optimization menu entry is always shown, while the separator above
        ' it is hidden.
        ContinuousMoveOptimizationToolStripMenuItem.Visible = True


        ' The title is set in steps and later steps overwrite earlier ones. When mDemo is 0 or 3,
        ' one of the two following edition checks always matches, because mPremiumVersion is
        ' either False or True. So the demo title stays only for mDemo = 1, and the basic title
        ' set here for mDemo = 3 is always replaced.
        If mDemo = 1 Then
            Me.Text = "Logix " & LogixVersion & " Demo Version" & " (c) Copyright 2024" & " Telvaren Solutions LLC . " & "  Latest Update: " & LatestUpdate
        End If

        If mDemo = 3 Then
            Me.Text = "Logix " & LogixVersion & " Basic Version" & " (c) Copyright 2024" & " Telvaren Solutions LLC." & "  Latest Update: " & LatestUpdate
        End If

        ' When both edition conditions hold, for example mPremiumVersion False with mProLogix 2,
        ' this title is set and then immediately replaced by the premium title below.
        If (mPremiumVersion = False Or mProLogix = 0) And (mDemo = 0 Or mDemo = 3) Then

            Me.Text = "Logix " & LogixVersion & " (c) Copyright 2024" & " Telvaren Solutions LLC. " & "  Latest Update: " & LatestUpdate
        End If

        If (mPremiumVersion = True Or mProLogix > 0) And (mDemo = 0 Or mDemo = 3) Then

            Me.Text = "ProLogix " & LogixVersion & " (c) Copyright 2024" & " Telvaren Solutions LLC.  " & "  Latest Update: " & LatestUpdate
        End If

        ' Only the exact v8.2 caption selects the "8.0" folder. Every other caption, including an
        ' unrecognized one, falls back to "9.0". FilePathFolder and mFileFolder carry a trailing
        ' "/", and FileFolder does not.
        If (ToolbarToolStripMenuItem.Text = "ProLogix v8.2") Then
            FilePathFolder = "8.0" & "/"
            FileFolder = "8.0"
            mFileFolder = "8.0" & "/"
        ElseIf (ToolbarToolStripMenuItem.Text = "ProLogix v9.2") Then
            FilePathFolder = "9.0" & "/"
            FileFolder = "9.0"
            mFileFolder = "9.0" & "/"
        Else
            FilePathFolder = "9.0" & "/"
            FileFolder = "9.0"
            mFileFolder = "9.0" & "/"
        End If

        mMaxPrdts = 0  ' don't cut off products import to optimization

        '####################################################
        ' BACKDROP PICTURE
        '####################################################
        If firstTime = 0 Then

            ' firstTime = 0 marks the first load. The splash picture is shown once, and the flag
            ' is set to 1 at the end so later loads hide it. Demo and basic editions also click
            ' the design-center button.
            PictureBox2.Visible = True
            If mDemo = 3 Then
                strfile = "About Logix Basic Version.jpg"
                tsbLogixDesignCenter.PerformClick()
            ElseIf mDemo = 1 Then
                strfile = "About Logix Demo Version.jpg"
                tsbLogixDesignCenter.PerformClick()
            ElseIf mPremiumVersion = True Or mProLogix > 0 Then
                strfile = "About ProLogix AI.jpg"
            Else
                strfile = "About Logix8.2 a.jpg"
            End If

            ' The picture is looked for under the 32-bit base path, then the 64-bit base path,
            ' then the LSLogo3.jpg logo under the 64-bit path, and finally the edition picture
            ' under FilePath. If none exists, the image is left unchanged. Image.FromFile keeps
            ' the file open while the image is in use.
            If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
                PictureBox2.Image = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile)

            ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
                PictureBox2.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile)
            Else
                If My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & "LSLogo3.jpg") Then
                    PictureBox2.Image = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & "LSLogo3.jpg")
                ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
                    PictureBox2.Image = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile)
                End If
            End If

            ' Only the data-management link is shown; the modeler panel and embedded browser stay
            ' hidden on both first and later loads.
            llblDataMgmtNext.Visible = True
            pnlModeler.Visible = False
            WebBrowserSCM.Visible = False
            firstTime = 1
        Else
            PictureBox2.Visible = False

            pnlModeler.Visible = False
            WebBrowserSCM.Visible = False
        End If

        lblShowOrHide.Text = "111111111"

        Label20.BackColor = Color.RoyalBlue

        Dim intDCIBTransactNum As Integer
        Dim strDCIBTransactCost As String
        ' The transaction number comes from txtOptCost, defaulting to "1" when blank. It is the
        ' index into mTransVr, mIMRate and mWhsVr below, so txtOptCost "2" fills slot 2. CInt
        ' rounds fractional text to the nearest integer (halves to even, so "2.5" gives 2) and
        ' throws on non-numeric text.
        If Not String.IsNullOrWhiteSpace(txtOptCost.Text) Then
            strDCIBTransactCost = txtOptCost.Text
        Else
            strDCIBTransactCost = "1"
        End If


        intDCIBTransactNum = CInt(strDCIBTransactCost.Trim.Substring(0))

        '###################################################
        '  CAP LIMIT OVERLOAD variable
        '###################################################
        If rad0_Overload.Checked = True Then
            ' With no radio checked, or the custom option chosen with non-numeric text,
            ' CapLimitOverload keeps its previous value. The custom text is converted implicitly
            ' to the field's type.
            CapLimitOverload = 0
        ElseIf rad10_Overload.Checked = True Then
            CapLimitOverload = 10
        ElseIf rad20_Overload.Checked = True Then
            CapLimitOverload = 20
        ElseIf rad_CapLimit.Checked = True And IsNumeric(tbxCapOverload.Text) Then
            CapLimitOverload = tbxCapOverload.Text
        End If
        '###################################
        'DEFAULT VEHICLE CAPACITY variable ' - Not Used
        '###################################
        defVehCap = 21

        ' Convert.ToInt32 rounds the up-down control's decimal value to the nearest integer.
        intFreqPerWeek = Convert.ToInt32(nudFreq.Value)

        '############################
        'VARIABLE COST PER TRIP ' cost per trip
        '#############################
        Dim CostperTrip As String
        ' Blank boxes store 0 at the transaction index. Non-blank text goes through
        ' Convert.ToDecimal, which uses the current culture and throws on text that is not a
        ' number.
        If Not String.IsNullOrWhiteSpace(txtOptTransCost.Text) Then
            CostperTrip = txtOptTransCost.Text
            mTransVr(intDCIBTransactNum) = Convert.ToDecimal(CostperTrip)
        Else
            mTransVr(intDCIBTransactNum) = 0
        End If

        '##########################################################
        ' COST PER POD
        '##########################################################
        Dim CostperPoD As String
        If Not String.IsNullOrWhiteSpace(txtOptPrdtCost.Text) Then
            CostperPoD = txtOptPrdtCost.Text
            mIMRate(intDCIBTransactNum) = Convert.ToDecimal(CostperPoD)
        Else
            mIMRate(intDCIBTransactNum) = 0
        End If

        '################################
        ' FIXED COST PER DC
        '################################
        Dim strFixed2 As String
        ' The fixed cost per DC is a single value, not indexed by the transaction number as the
        ' other three costs are.
        If Not String.IsNullOrWhiteSpace(txtOptWhsFx.Text) Then
            strFixed2 = txtOptWhsFx.Text
            mWhsFx = Convert.ToDecimal(strFixed2)
        Else
            mWhsFx = 0
        End If

        '##########################################################################
        ' VARIABLE COST PER HUNDRED WEIGHT  (handling/storage of volume/weight)
        '######################
        Dim strVariable2 As String
        If Not String.IsNullOrWhiteSpace(txtOptWhsVr.Text) Then
            strVariable2 = txtOptWhsVr.Text
            mWhsVr(intDCIBTransactNum) = Convert.ToDecimal(strVariable2)
        Else
            mWhsVr(intDCIBTransactNum) = 0
        End If


        '###################################################
        ' SERVICE RADIUS
        '###################################################

        Dim strRadius As String

        ' The service radius accepts three forms: a plain number taken as miles, an "h:mm" drive
        ' time, or anything else, which gives the 9999999 no-radius value. Blank text, a zero
        ' time, or a colon form whose parts are not both numeric also give 9999999.
        If Not String.IsNullOrWhiteSpace(txtSrvRadius.Text) Then
            If txtSrvRadius.Text.Length > 0 Then
                strRadius = txtSrvRadius.Text
                If IsNumeric(strRadius) Then
                    mSrvMiles = Convert.ToDecimal(strRadius.ToString)

                ElseIf strRadius.Contains(":") Then
                    If IsNumeric((strRadius.Trim.Remove(strRadius.Trim.IndexOf(":"c)))) And IsNumeric(strRadius.Trim.Substring(strRadius.Trim.IndexOf(":") + 1)) Then
                        ' The drive time is first converted to minutes, for example "2:30" becomes
                        ' 2 × 60 + 30 = 150. Text with a second colon, such as "1:2:3", fails the
                        ' numeric test on the right part and falls to the no-radius value.
                        mSrvMiles = CInt(strRadius.Trim.Remove(strRadius.Trim.IndexOf(":"c))) * 60 + CInt(strRadius.Trim.Substring(strRadius.Trim.IndexOf(":") + 1))
                        If mSrvMiles > 0 Then

                            ' When the implied speed is at most 55, the time limit becomes
                            ' mMaxDriveHours and the radius becomes MilesPerDay. For example, 150
                            ' minutes with MilesPerDay 100 gives 100 / 2.5 = 40, so the hours
                            ' become 2.5 and the radius 100.
                            If MilesPerDay <> 0 AndAlso (MilesPerDay / (mSrvMiles / 60)) <= 55 Then

                                mMaxDriveHours = mSrvMiles / 60
                                mSrvMiles = MilesPerDay

                            Else
                                ' Otherwise the minutes are scaled by MilesPerDay per drive hour.
                                ' For example, 150 minutes, MilesPerDay 600 and mMaxDriveHours 11
                                ' give 150 × 600 / 11 / 60 ≈ 136.4, and CInt stores 136.
                                ' mMaxDriveHours is assigned again further down in this method, so
                                ' this calculation uses the value it held before.
                                If mMaxDriveHours <> 0 And MilesPerDay <> 0 Then
                                    mSrvMiles = CInt(((mSrvMiles * MilesPerDay) / mMaxDriveHours) * 1 / 60)
                                Else
                                    mSrvMiles = 9999999  'no Service Radius
                                End If
                            End If

                        Else
                            mSrvMiles = 9999999  'no Service Radius
                        End If

                    Else
                        mSrvMiles = 9999999  'no Service Radius
                    End If

                Else
                    mSrvMiles = 9999999  'no Service Radius
                End If

            Else
                mSrvMiles = 9999999  'no Service Radius
            End If
        Else
            mSrvMiles = 9999999  'no Service Radius
        End If

        '#################################################
        'BOUNDARY LAT, LONG, and RADIUS
        '#################################################

        If Not String.IsNullOrWhiteSpace(txtBoundedAreaLat.Text) Then
            ' Boundary latitude, longitude and radius are kept as text, with "9999" as the value
            ' for a blank box.
            mBoundaryLat = txtBoundedAreaLat.Text
        Else
            mBoundaryLat = "9999"
        End If

        If Not String.IsNullOrWhiteSpace(txtBoundedAreaLong.Text) Then
            mBoundaryLong = txtBoundedAreaLong.Text
        Else
            mBoundaryLong = "9999"
        End If

        If Not String.IsNullOrWhiteSpace(txtBoundedAreaRadius.Text) Then
            mBoundaryRadius = txtBoundedAreaRadius.Text
        Else
            mBoundaryRadius = "9999"
        End If

        '#######################################################################################
        ' VEHICLE LAYOVER DAYS
        '#########################################################################################
        If IsNumeric(tbxMaxLayoverDays.Text) Then
            ' Non-numeric layover days and non-numeric max miles between stops keep the values
            ' already held, rather than taking a default.
            mMaxLayoverDays = tbxMaxLayoverDays.Text
        End If

        If IsNumeric(tbxMaxMilesStops.Text) Then
            mMaxMilesStops = tbxMaxMilesStops.Text   ' max miles between stops
        End If

        '##########################################################################################
        'MAXIMUM CUMULATIVE DRIVE HOURS
        '########################################################################################

        If IsNumeric(tbxMaxHoursRte.Text) Then
            ' A non-numeric max hours per route also keeps the previous value; numeric text is
            ' rounded by CInt.
            mMaxHoursRte = CInt(tbxMaxHoursRte.Text)  ' max cumulative drive hours per route
        End If

        '##########################################################################################
        ' OFF DUTY HOURS
        '##############################################################################################
        If IsNumeric(tbxOffDutyHrs.Text) Then
            ' From here on, each non-numeric box falls back to a fixed default: 10 off-duty hours,
            ' target service "100.0", mileage adjustment "0.05", rush-hour factor "0.00", and 30
            ' rest-break minutes.
            mOffDutyHrs = CInt(tbxOffDutyHrs.Text)  ' min hours off duty per route
        Else
            mOffDutyHrs = 10
        End If

        '########################################################
        'Target Service Level
        '##########################################################
        If IsNumeric(txtTargetSvcLvl.Text) Then
            mTargetSvcLvl = txtTargetSvcLvl.Text
        Else
            mTargetSvcLvl = "100.0"    ' minimum acceptable level of service for customer orders
        End If

        '##########################################################
        ' ADJUSTMENT TO ORIGIN / DESTINATION MILEAGES
        '##########################################################
        If IsNumeric(txtAdjustmentFactor.Text) Then
            mOneWayAdjustment = txtAdjustmentFactor.Text ' Adjustment to mileage from Orig to First Cust and from Last Cust to Dest
        Else
            mOneWayAdjustment = "0.05"
        End If
        '#####################################################
        ' RUSH HOUR FACTOR
        '#####################################################
        If IsNumeric(tbxRushHourFactor.Text) Then
            mRushHourFactor = tbxRushHourFactor.Text
        Else
            mRushHourFactor = "0.00"
        End If
        '#####################################################
        ' REST BREAK MINUTES
        '#################################################
        If IsNumeric(tbxRestBreakMn.Text) Then
            mRestBreakMn = tbxRestBreakMn.Text   ' rest break minutes per route
        Else
            mRestBreakMn = 30
        End If

        '###################################################################
        'MAXIMUM WORK HOURS
        '###################################################################
        If IsNumeric(tbxMaxWorkHours.Text) Then
            ' More defaults: 14 work hours and 11 drive hours. This always overwrites any
            ' mMaxDriveHours set by the service-radius step above.
            mMaxWorkHours = CInt(tbxMaxWorkHours.Text)    ' max driver work hours per route
        Else
            mMaxWorkHours = 14
        End If

        '##########################################################
        'MAXIMUM DRIVE HOURS (MaxDrvHrs)
        '#########################################################
        If IsNumeric(tbxMaxDriveHours.Text) Then
            mMaxDriveHours = CInt(tbxMaxDriveHours.Text)  ' max drive hours per route - single driver
        Else
            mMaxDriveHours = 11
        End If

        '####################################################################
        'MAXIMUM STOPS PER ROUTE
        '#####################################################################
        If IsNumeric(tbxMaxStopsRT.Text) Then
            ' The large values 9999 stops and 99999 minutes of waiting act as no limit, as does a
            ' 0 rest-break-after value.
            mMaxStopsRT = CInt(tbxMaxStopsRT.Text)
        Else
            mMaxStopsRT = 9999
        End If

        '#######################################################
        'REST BREAK AFTER HOURS TIME
        '######################################################
        If IsNumeric(tbxRestBreakAfterHrs.Text) Then
            mRestBreakAfterHrs = CInt(tbxRestBreakAfterHrs.Text)
        Else
            mRestBreakAfterHrs = 0
        End If

        '#########################################################'
        ' MAXIMUM WAIT TIME
        '########################################################
        If IsNumeric(tbxMaxWaitTime.Text) Then
            mMaxWaitTime = CInt(tbxMaxWaitTime.Text)
        Else
            mMaxWaitTime = 99999
        End If

        '###########################################################
        ' PROXIMITY LIMIT
        '##########################################################
        If IsNumeric(tbxProximityLimit.Text) Then
            ' A proximity limit below 99999 marks cbxProximity yellow. When the box is unchecked,
            ' the "Prox Limit" label is also shown. A non-numeric box gives 99999, the no-limit
            ' value.
            mProximityLimit = CInt(tbxProximityLimit.Text)
            If mProximityLimit < 99999 Then
                If cbxProximity.Checked Then
                    cbxProximity.BackColor = Color.Yellow
                Else
                    cbxProximity.BackColor = Color.Yellow
                    lblProximity.Text = "Prox Limit"
                    lblProximity.Visible = True
                End If
            End If

        Else
            mProximityLimit = 99999
        End If

        '###############################################################
        ' TIME BETWEEN CUSTOMER STOPS (not shown)
        '###############################################################
        If IsNumeric(txtMinTimeBtwnStops.Text) Then
            ' The minimum time between stops stays text, defaulting to "1" minute.
            mMinTimeBtwnStops = txtMinTimeBtwnStops.Text
        Else
            mMinTimeBtwnStops = "1" ' minimum time in minutes between customer stops
        End If

        '#################################################################
        ' MAXIMUM WAIT TIME per ROUTE
        '###################################################################'
        If IsNumeric(tbxMaxWaitTimeperRoute.Text) Then
            ' The wait time per route defaults to 99999 when the box is not numeric.
            mMaxWaitTimeperRoute = CInt(tbxMaxWaitTimeperRoute.Text)
        Else
            mMaxWaitTimeperRoute = 99999
        End If

        ' The three track bars are reset on every load: confidence to position 100, TrackBar3 to 0
        ' and TrackBar4 to 100.
        TrackBar1.Value = 100
        TrackBar3.Value = 0
        TrackBar4.Value = 100

        ' Because TrackBar1 was just set to 100, the label reads 99.9 here. Position 101 would
        ' read 100, and any other position shows its own number.
        If TrackBar1.Value = 100 Then
            lblConfidenceLevel.Text = "99.9"
        ElseIf TrackBar1.Value = 101 Then
            lblConfidenceLevel.Text = "100"

        Else
            lblConfidenceLevel.Text = TrackBar1.Value.ToString
        End If

        ' A position at or above Minimum (80) is copied into mConfidenceLevel, giving 100 on this
        ' load. Otherwise the bar is clamped to its minimum and the level set to 80.
        If TrackBar1.Value > 0 And TrackBar1.Value >= TrackBar1.Minimum Then
            Dim strConfLevel As String
            Dim nmConfidenceLevel As Integer

            strConfLevel = CStr(TrackBar1.Value)
            nmConfidenceLevel = strConfLevel.ToString
            mConfidenceLevel = nmConfidenceLevel

        Else
            TrackBar1.Value = TrackBar1.Minimum
            mConfidenceLevel = 80
        End If

        If mleastcostmatch Then
            radLeastCostMatch.Checked = True
        End If

        '######################################################
        ' Optimization Iterations
        '##########################################################
        If IsNumeric(txtOptIterations.Text) Then
            ' The iteration count defaults to 99 when the box is not numeric.
            optIterations = txtOptIterations.Text  'optimization Iterations Parameter 
        Else
            optIterations = 99  'optimization Iterations Parameter 
        End If

        ToolStripSeparator8.Visible = False


        '##################################################
        '  TOOLTIP
        '###################################################
        tsbLogixDesignCenter.ToolTipText = "Design Center" & vbNewLine & _
            "click 1: Network Design" & vbNewLine & _
            "click 2: Transportation Optimization" & vbNewLine & _
            "click 3: Model Scenarios" & vbNewLine & _
            "click 4: Reports and Analytics" & vbNewLine & _
            "click 5: Settings and Options"


        '##################################################
        '   Set up Configuration   
        '###################################################

        If (ToolbarToolStripMenuItem.Text = "ProLogix v8.2") Then

            ' The caption check is repeated here to set FilePathFolder and FileFolder and size the
            ' two group boxes. mFileFolder is not touched, so it keeps the value chosen earlier.
            ' Both branches uncheck item 6 of cbxDisplayOptions and use 128 by 243 group boxes.
            FilePathFolder = "8.0" & "/"
            FileFolder = "8.0"

            cbxDisplayOptions.SetItemChecked(6, False)

            Dim sz_grpDistModel8002 As Size = New Size(128, 243)
            Dim sz_grpSolution8002 As Size = New Size(128, 243)

            grpDistModel.Size = sz_grpDistModel8002
            grpSolution.Size = sz_grpSolution8002
        Else
            cbxDisplayOptions.SetItemChecked(6, False)

            FilePathFolder = "9.0" & "/"
            FileFolder = "9.0"

            Dim sz_grpDistModel800 As Size = New Size(128, 243)
            Dim sz_grpSolution800 As Size = New Size(128, 243)

            grpDistModel.Size = sz_grpDistModel800
            grpSolution.Size = sz_grpSolution800
        End If

        ' These captions are set after translation runs, so they replace any translated text for
        ' these controls.
        cbxSplitORConsolidateLoads.Text = "Consolidate OR Split Loads"
        lblSourcing.Text = "Pricing On"
        radDefVehicles.Text = "Default Vehicle Size"
        lblRushHourFactor.Text = "Rush Hour Factor %"
        ' When sourcing optimization is on, the label reads SourceOpt and the checkbox and button
        ' use the shared highlight colors. Otherwise they use silver and white-smoke.
        If OptInboundOn = True Then
            lblOptInbound.Text = "SourceOpt"

            cbxInbound.BackColor = Background_Color_Green_or_Cyan
            btnSourcingOptimization.BackColor = Background_Color_Lime_or_Cyan

        Else
            cbxInbound.BackColor = Color.Silver
            btnSourcingOptimization.BackColor = Color.WhiteSmoke
        End If
        LS_Filename = "rate optimization.png"
        ' Only levels 9 and 1 relabel the rate-optimization tooltip and menu text and show the
        ' display-group label.
        If mProLogix = 9 Or mProLogix = 1 Then
            TSBRateOptimization.ToolTipText = "Rate Optimization"
            RateOptimizationToolStripMenuItem.Text = "Rate Optimization ..."
            lblDisplayGroup.Visible = True
        End If

        btnTaskMonitor.BackColor = Color.Transparent


        '###################################################
        '#####    SCREEN LAYOUT
        '#####################################################
        strfile = "Best Service.png"
        ' Each screen image is looked for under the 32-bit path, then the 64-bit path, then
        ' FilePath. Unlike the splash picture, there is no logo fallback, so a missing file leaves
        ' the background unchanged.
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
            pnlLogixDesign_Maps.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
            pnlLogixDesign_Maps.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
            pnlLogixDesign_Maps.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile)
        End If

        strfile = "Save Work.png"
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
            pbModelRefresh.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
            pbModelRefresh.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
            pbModelRefresh.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile)
        End If

        ' The palette picks the image variant: MapPalette 1 or any value of 6 and up, such as 7,
        ' uses the "- Copy" file, while 2 to 5 use "Analysis2.png".
        If MapPalette = 1 Or MapPalette >= 6 Then
            strfile = "Analysis2 - Copy.png"
        Else
            strfile = "Analysis2.png"
        End If
        If My.Computer.FileSystem.FileExists(FilePath_32bit & FilePathFolder & "Data\" & strfile) Then
            pnlLogixDesign_Analytics.BackgroundImage = Image.FromFile(FilePath_32bit & FilePathFolder & "Data\" & strfile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath_64bit & FilePathFolder & "Data\" & strfile) Then
            pnlLogixDesign_Analytics.BackgroundImage = Image.FromFile(FilePath_64bit & FilePathFolder & "Data\" & strfile)
        ElseIf My.Computer.FileSystem.FileExists(FilePath & FilePathFolder & "Data\" & strfile) Then
            pnlLogixDesign_Analytics.BackgroundImage = Image.FromFile(FilePath & FilePathFolder & "Data\" & strfile)
        End If

        ' CAPACITY LIMITS SETTING
        If cbxCapLimits.Checked Then
            ' Button colors mirror the flags: the highlight color when a feature is on,
            ' white-smoke when off.
            btnDCCapacityLimits.BackColor = Background_Color_Lime_or_Cyan
        Else
            btnDCCapacityLimits.BackColor = Color.WhiteSmoke
        End If

        '###############################################
        '    OB IB SIMULTANEOUSLY
        '##############################################
        If OptimizeOutboundANDInboundSimultaneouslyON Then
            ' Simultaneous inbound/outbound combined with the inbound checkbox is reported as a
            ' warning: the button turns yellow and a message goes to tsCurrentSolutionText.
            If cbxInbound.Checked Then
                btnSimultaneousInbOutb.BackColor = Color.Yellow
                lblOptInbound.Text = "Warning"
                tsCurrentSolutionText("Msg", "                                                  Simultaneous Inbound and Outbound Optimization and Sourcing Optimization is not available")
            Else
                btnSimultaneousInbOutb.BackColor = Background_Color_Lime_or_Cyan
                lblOptInbound.Text = "Inb+Outb"
            End If
        Else
            btnSimultaneousInbOutb.BackColor = Color.WhiteSmoke
            lblOptInbound.Text = ""
        End If

        ' DIRECT SHIP SETTING
        If DirectshipOn Then
            ' cbxBoundary is checked in both branches; only its color and the Drop Ship label text
            ' depend on DirectshipOn.
            btnDropShip.BackColor = Background_Color_Lime_or_Cyan
            cbxBoundary.Checked = True
            cbxBoundary.BackColor = Background_Color_Green_or_Cyan
            lblBoundary.Visible = True
            lblBoundary.Text = "Drop Ship"
        Else
            btnDropShip.BackColor = Color.WhiteSmoke
            cbxBoundary.Checked = True
            cbxBoundary.BackColor = Color.Silver
            lblBoundary.Visible = True
            lblBoundary.Text = ""
        End If

        ' GREENFIELD SETTING
        If GreenfieldOn Then
            btnGreenfieldAnalysis.BackColor = Background_Color_Lime_or_Cyan
        Else
            btnGreenfieldAnalysis.BackColor = Color.WhiteSmoke
        End If

        ' PROXIMITY SETTING

        If ProximityOn Then
            ' The test uses the text box, not mProximityLimit, so blank or non-numeric text also
            ' counts as a set limit here. In the 99999 branch the checkbox's last color
            ' assignment, Silver, is the one that shows.
            If tbxProximityLimit.Text <> "99999" Then ' so the highlight incorrectly won't be on
                btnProximityAnalysis.BackColor = Color.Yellow
                cbxProximity.BackColor = Color.Yellow
            Else
                btnProximityAnalysis.BackColor = Background_Color_Lime_or_Cyan
                cbxProximity.BackColor = Background_Color_Green_or_Cyan
                cbxProximity.Checked = True
                cbxProximity.BackColor = Color.Silver
            End If
        Else
            If tbxProximityLimit.Text <> "99999" Then ' so the highlight incorrectly won't be on
                ' With proximity off but a limit entered, the button stays white-smoke while the
                ' "Prox Limit" label is still shown.
                btnProximityAnalysis.BackColor = Color.WhiteSmoke
                lblProximity.Text = "Prox Limit"
                lblProximity.Visible = True
            Else
                btnProximityAnalysis.BackColor = Color.WhiteSmoke
                cbxProximity.BackColor = Color.Silver
            End If
        End If

        ' SELECTED SITES AS CANDIDATE DCS
        If mUseSelectedSitesAsCandidateDCs Then
            ' Highlights the starting-points button when selected sites are used as candidate DCs.
            btnSelectedSitesAreStartingPoints.BackColor = Background_Color_Lime_or_Cyan
        Else
            btnSelectedSitesAreStartingPoints.BackColor = Color.WhiteSmoke
        End If

        ' Keeps a copy of the design-center label text in DesignCenterLabel for use outside this
        ' method.
        DesignCenterLabel = lblLogixDesignCenter.Text

        'Consolidate Split Loads
        If cbxSplitORConsolidateLoads.Checked Then
            btnConsolidateSplitLoads.BackColor = Background_Color_Lime_or_Cyan
        Else
            btnConsolidateSplitLoads.BackColor = Color.WhiteSmoke
        End If

        ' Existing map-display selections are cleared, then items 0 to 5 are checked and selected,
        ' with index 0 selected last. Each index must exist in the list, or SetItemChecked and
        ' SetSelected throw ArgumentOutOfRangeException.
        cbxMapDisplay.SelectedIndices.Clear()

        cbxDisplayObjects.SetItemChecked(0, True)
        cbxDisplayObjects.SetSelected(0, True)

        cbxMapDisplay.SetItemChecked(1, True)
        cbxMapDisplay.SetItemChecked(2, True)
        cbxMapDisplay.SetItemChecked(3, True)
        cbxMapDisplay.SetItemChecked(4, True)
        cbxMapDisplay.SetItemChecked(5, True)

        cbxMapDisplay.SetItemChecked(0, True)
        cbxMapDisplay.SetSelected(1, True)
        cbxMapDisplay.SetSelected(2, True)
        cbxMapDisplay.SetSelected(3, True)
        cbxMapDisplay.SetSelected(4, True)
        cbxMapDisplay.SetSelected(5, True)
        cbxMapDisplay.SetSelected(0, True)

        ' Items 3, 4, 7 and 9 of cbxDisplayOptions end up checked and selected, while item 6 was
        ' unchecked earlier in this method.
        cbxDisplayOptions.SetItemChecked(4, True)
        cbxDisplayOptions.SetItemChecked(7, True)
        cbxDisplayOptions.SetItemChecked(3, True)
        cbxDisplayOptions.SetItemChecked(9, True)

        cbxDisplayOptions.SetSelected(4, True)
        cbxDisplayOptions.SetSelected(7, True)
        cbxDisplayOptions.SetSelected(3, True)
        cbxDisplayOptions.SetSelected(9, True)

    End Sub


End Class
