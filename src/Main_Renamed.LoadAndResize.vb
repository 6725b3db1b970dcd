Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports DDC264_Evaluation.DataManagement
Imports NationalInstruments.NI4882
Imports System.IO

Partial Friend Class Main_Renamed
    Inherits System.Windows.Forms.Form

    Public WithEvents WriteRegsGoNonCont As System.Windows.Forms.Button
    Public WithEvents NonContSel As System.Windows.Forms.ComboBox
    Public WithEvents CONVLowWait As System.Windows.Forms.TextBox
    Public WithEvents CONVHighWait As System.Windows.Forms.TextBox
    Public WithEvents ConvHighWaitLbl As System.Windows.Forms.Label
    Public WithEvents ConvLowWaitLbl As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents TakeSave As System.Windows.Forms.Button

    Private Sub Main_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        FirstLoad = False

        ' This one assignment decides which of the two setup blocks below runs. With True, only
        ' the customer block runs, and the internal daughter cards, test menu and advanced config
        ' stay hidden.
        CustomerBoard = True

        ConfigCount = 0

        FirmwareVersion = "-1"
        ' ProductVersion comes from the assembly's version attribute and is shown in every window
        ' title set below.
        VersionText = "v" + System.Windows.Forms.Application.ProductVersion

        RxOn = False

        ' global variables initialization
        Spotfire.NewSpotfireFile = False
        ' This path is fixed and does not follow the working folder chosen below.
        Spotfire.SpotfireFileString = "C:\Temp\SFFile.csv"
        Spotfire.SpotfireFileActive = False
        PointDataAvailable = False
        OVEN_LOOP_ACTIVE = False

        ' Initialize the working and starting dir to the "My Documents" directory
        Dim x As String = Environ("USERPROFILE") + "\My Documents"

        ' The working and starting folders begin as the same path built from USERPROFILE.
        InitialWorkingDir = x
        StartingDir = x
        WorkingDirText.Text = InitialWorkingDir


        ' Initialize the rest of the stuff!

        DDCRegsOk = False
        FPGARegsOk = False

        ' DoEvents lets queued UI messages run here, before the instrument objects below are given
        ' their initial state.
        System.Windows.Forms.Application.DoEvents()

        ' ------ Target Monitoring Variables ------------------
        With OvenObj
            .Initialized = False
            ' TempDouble and TempStr hold the same reading in two forms; change them together.
            .TempDouble = 25.0
            .TempStr = "25.0 C"
        End With

        With Calvirel01Obj
            .Initialized = False
        End With

        With Calvirel02Obj
            .Initialized = False
        End With

        With HP3458A01Obj
            .Initialized = False
            .Selection = HP3458A_select.DCV
        End With

        With HPE3631A01Obj
            .Initialized = False

            ' All three rails start with outputs off, the same 5.0 current limit, and zero set and
            ' measured values.
            .OutputsOnOff = False

            .p6VILim = 5.0
            .p6VImeas = 0.0
            .p6Vset = 0.0
            .p6Vmeas = 0.0

            .p25VILim = 5.0
            .p25VImeas = 0.0
            .p25Vset = 0.0
            .p25Vmeas = 0.0

            .n25VILim = 5.0
            .n25VImeas = 0.0
            .n25Vset = 0.0
            .n25Vmeas = 0.0
        End With


        If Not CustomerBoard Then
            Me.Text = "DDC Evaluation " & VersionText & " (NOT CUSTOMER SAFE!!!)"
            Me.AdvancedConfigGroupBox.Visible = True
            ' Item(2) needs at least three tab pages; with fewer it throws
            ' ArgumentOutOfRangeException.
            Me.MainTab.TabPages.Item(2).Text = "Advanced Config (Internal)"
            Me.SummaryList3.Visible = False
            Me.Test.Visible = True

            Me.Text = "DDC232 / DDC264" + " Evaluation " & VersionText & " (NOT CUSTOMER SAFE!!!)"

            ' In the internal block, the second title assignment replaces the first, so the saved
            ' caption is the DDC232 / DDC264 text.
            Static_Main_Caption = Me.Text

            ' The default index set below counts from zero in this Add order: "No Card" is 0 and
            ' index 10 is the internal DDC264 card. Inserting or removing an entry shifts the
            ' default card.
            DaughterCardCombo.Items.Clear()
            DaughterCardCombo.Items.Add("No Card")
            DaughterCardCombo.Items.Add("DDC216 (revB die) TQFP Daughter Card (Internal)")
            DaughterCardCombo.Items.Add("DDC232-1 Daughter Card")
            DaughterCardCombo.Items.Add("DDC232 Full Grade (revB die) Daughter Card (Internal)")
            DaughterCardCombo.Items.Add("DDC232 Full Grade Daughter Card")
            DaughterCardCombo.Items.Add("DDC216 (revE/2322 die) TQFP Daughter Card (Internal)")
            DaughterCardCombo.Items.Add("DDC232-2 Daughter Card")
            DaughterCardCombo.Items.Add("DDC232 Full Grade (revE/2322 die) Daughter Card (Internal)")
            DaughterCardCombo.Items.Add("DDC232 Full Grade Daughter Card (2)")
            DaughterCardCombo.Items.Add("DDC264 Single Die TQFP Daughter Card (Internal)")
            DaughterCardCombo.Items.Add("DDC264 Daughter Card (internal)")
            DaughterCardCombo.Items.Add("DDC264 Daughter Card")

            ' sets the combo to read DDC264 Daughter Card (internal)
            DaughterCardCombo.SelectedIndex = 10

            Call DisplayAppropriateFeatures()

        End If

        If CustomerBoard Then
            Me.Text = "DDC264 Evaluation " & VersionText
            Me.AdvancedConfigGroupBox.Visible = False
            Me.MainTab.TabPages.Item(2).Text = "Grouped Summary Data"
            Me.SummaryList3.Visible = True

            Static_Main_Caption = Me.Text

            ' Data taking starts disabled in customer mode; nothing in this handler enables it
            ' again.
            Me.TakeAndPlotDataButton.Enabled = False


            ' hides the die id button
            Me.DieIDLabel.Visible = False
            Me.DieIDText.Visible = False

            ' disable Long Form Summary
            _ScaleOption_4.Enabled = False
            _ScaleOption_4.Visible = False

            DaughterCardCombo.Items.Clear()
            ' The customer list has a single entry, so index 0 is the only valid selection.
            DaughterCardCombo.Items.Insert(0, "DDC264 Daughter Card")
            DaughterCardCombo.SelectedIndex = 0

            Call DisplayAppropriateFeatures()

            ' forces customer safe features of import and visibility of the test menu
            Me.Test.Visible = False
            ' These run after DisplayAppropriateFeatures, so they override whatever it set for
            ' these controls. The call at the end of Load runs after them again.
            Me.controlwindows.Visible = False
            Me.DataLoad.Enabled = True
            Me.SaveSummaryData.Enabled = True

            Me.CalvirelFrame.Visible = False

            Me.SpecialMenu.Visible = False
            Me.OutputPatternsMenu.Visible = False

            Me.CLKCONVSkewBox.Visible = False

            Me.DataGenRand.Visible = False

            Me.LoopDataCheck.Visible = False

            Me.DDC264BGASREG_WriteCFG.Visible = False
            Me.WriteVerfCFG.Visible = False

            'Register Box
            Me.InputRelayBox.Visible = False
            ' The working folder was already set to My Documents above. Hiding the box leaves that
            ' path in use; the user just cannot see or change it.
            Me.WorkingDirBox.Visible = False

            Me.SimData.Visible = False

            Me.DCLKGapBox.Visible = False

            Me.SaveSetupAsToolStripMenuItem.Visible = False

            Me.LoadSetupToolStripMenuItem.Visible = False
        End If


        ' sets the most initial parameters; selects 0 or the "global bus" if you are in customer safe mode
        Me.MotherboardCombo.Items.Clear()
        ' Only bus 0 is offered. With the combo and scan button disabled and USBdev set to 0, the
        ' form stays on a single motherboard.
        Me.MotherboardCombo.Items.Add("0")
        Me.MotherboardCombo.SelectedIndex = 0

        ' modified 06-11-03 -- changed to make Preferences not seen by customers
        Me.UsingMultipleMotherboards.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.MotherboardCombo.Enabled = False
        Me.ScanForMotherboards.Enabled = False
        USBdev = 0

        ' --- surely need more work, but it last the label has to be changed according to the customer number of channel
        With CB2
            ' Only one plot mode is listed, so index 0 is the only valid choice.
            .Items.Clear()
            .Items.Add((("Time Domain, X is sample number")))
            .SelectedIndex = 0
        End With

        Stopable = False
        StopFlag = False
        AskBeforeTrim = True
        ' --- data acquisition
        ' Define the classes to use for implementing particular GUI tasks

        ' ---- choice of the number of points to acquire

        With ChannelCount
            ' Index n holds 2^n for n from 0 to 10, e.g. index 8 holds 256 and index 10 holds
            ' 1024. Index 11 holds "0". Keep this order if SelectedIndex is converted to a count.
            .Items.Clear()
            .Items.Insert(0, "1")
            .Items.Insert(1, "2")
            .Items.Insert(2, "4")
            .Items.Insert(3, "8")
            .Items.Insert(4, "16")
            .Items.Insert(5, "32")
            .Items.Insert(6, "64")
            .Items.Insert(7, "128")
            .Items.Insert(8, "256")
            .Items.Insert(9, "512")
            .Items.Insert(10, "1024")
            .Items.Insert(11, "0")
            .SelectedIndex = 8  ' = 256
        End With


        ' ---- defines the possible configuration of the CONV line for frame synch during data acq
        With ConvConfigCombo
            ' Indices 0 and 1 show the same text, so a selection can only be told apart by its
            ' index.
            .Items.Clear()
            .Items.Insert(0, "Free Run")
            .Items.Insert(1, "Free Run")
            .Items.Insert(2, "Low")
            .Items.Insert(3, "High")
            .SelectedIndex = 0
        End With

        ' ---- choice of the possible configs for the DDCCLK line
        With DDCCLKConfigCombo
            .Items.Clear()
            .Items.Insert(0, "Low")
            .Items.Insert(1, "Running")
            .SelectedIndex = 1
        End With

        ' ---- choice of the possible configs for the DCLK lines
        '  DCLK
        With DCLKConfigCombo
            .Items.Clear()
            .Items.Insert(0, "Low")
            .Items.Insert(1, "Running")
            .SelectedIndex = 1
        End With

        ' ---- choice of the possible configs for the format lines
        With FormatCombo
            .Items.Clear()
            .Items.Insert(0, "16 bit")
            .Items.Insert(1, "20 bit")
            ' Index 1 makes 20 bit the default data format.
            .SelectedIndex = 1
        End With

        ' --- new hardware trigger
        With HardwareTriggerCombo
            .Items.Clear()
            .Items.Insert(0, "Disabled")
            .Items.Insert(1, "Enabled")
            .SelectedIndex = 0
        End With

        ' --- new non-continuous button

        With NonContSel
            .Items.Clear()
            .Items.Insert(0, "Continuous")
            .Items.Insert(1, "Non-Cont")
            .SelectedIndex = 0
        End With

        ' --- parameters for the skew regs - for now frame synch is implemented just as a selector and the
        ' only cmd is a double shot intitiated with the conv line of the motherboard

        ' setting the default values for the dclk counters
        DclkHigh.Text = "0"
        DclkLow.Text = "0"
        DclkWait.Text = "13000"

        ' setting the default value for the data taking boolean flag
        TakingData = False

        'global variable initialization
        QuitAllVar = 0
        GraphableData = False
        ' The graph is cleared and GraphableData is False, so the first plot starts from an empty
        ' pane.
        ZedGCtrl.ClearAllCurves(zg1)
        System.Windows.Forms.Application.DoEvents()

        ' FirstLoad turns True only after every combo and default above is filled in.
        ' EvaluateDerivedParameters and the final DisplayAppropriateFeatures call run after it.
        FirstLoad = True

        ' Sets up working directory
        EvaluateDerivedParameters(eventSender, eventArgs)

        ' And customer-safe mode display options
        Call DisplayAppropriateFeatures()

        ' --- needed to initiate the FPGA signals
        PlotFPGASignalsMain_Click(eventSender, eventArgs)

    End Sub
    Private Sub Main_Renamed_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ' Tab that was selected before the resize layout ran.
    Private SavedTabIndex As Integer = 0

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        SavedTabIndex = MainTab.SelectedIndex
        MyBase.OnResize(e)
    End Sub

    Public Sub Main_Resize(ByVal eventSender As System.Object, ByVal eventArgs As EventArgs) Handles Me.Resize
        '
        ' For some reason when the main window is resized, the tab control auto
        '   selects the first tab.  This code will override that action and keep
        '   the correct tab selected.
        '
        MainTab.SelectedIndex = SavedTabIndex
    End Sub

    ''' <summary>
    ''' Each timer disables itself on its first Tick, so it fires once every time it is enabled.
    ''' </summary>
    Private Sub TimeOutTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimeOutTimer.Tick
        TimeOutTimer.Enabled = False

    End Sub

    Private Sub WaitTimerOnly_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles WaitTimerOnly.Tick
        WaitTimerOnly.Enabled = False
    End Sub

    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False

    End Sub

End Class
