Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports VALDETOR
Imports Xunit

''' <summary>
''' Checks the option pages of the simpler blocks. Each combo or check box must write its host
''' variable and enable or disable the buttons that depend on it. Typed values are validated and
''' restored when refused, and the buttons launch views, ask the block to initialize or show help.
''' DeadVolumeAndPressure and GlobalOptions run one sequence against pages of different types that
''' hold the same controls. Values are read back through FarmWindow.Var, so each check sees the
''' flowsheet and not only the control.
''' </summary>
Public Class OptionPagesTests

    ''' <summary>
    ''' Node and Mixer pages share this sequence; cmd(0) and cmd(3) both follow the dead volume
    ''' choice, while the pressure constraint has no effect on them.
    ''' </summary>
    Private Shared Sub DeadVolumeAndPressure(ByVal w As FarmWindow, ByVal path As String, ByVal cboMain As ComboBox, ByVal cboOpt As ComboBox, ByVal cmd As ButtonArray)
        Assert.Equal("No", cboMain.Text)
        ' Or over Booleans is False only when both buttons are disabled; the And below is True
        ' only when both are enabled.
        Assert.False(cmd(0).Enabled Or cmd(3).Enabled)
        cboMain.SelectedItem = "Yes"
        cboOpt.SelectedItem = "Minimum inlet"
        ' The selections must have reached the host variables, not just the combos.
        Assert.Equal("Yes", w.Var(path & ".Include_Dead_Volume").Value)
        Assert.Equal("Minimum inlet", w.Var(path & ".Pressure_Constraint").Value)
        Assert.True(cmd(0).Enabled And cmd(3).Enabled)
        cboMain.SelectedItem = "No"
        Assert.False(cmd(0).Enabled Or cmd(3).Enabled)
    End Sub

    <Fact>
    Public Sub NodeAndMixerSetDeadVolumeAndPressureConstraintWithSpecifyAndInitialsFollowing()
        Using w As New FarmWindow("OptionPages.flowsheet", "N1")
            Dim p As Chrom_Node = w.Page(Of Chrom_Node)()
            DeadVolumeAndPressure(w, "N1", p.cboMain, p.cboOpt, p.cmdButtons)
        End Using
        Using w As New FarmWindow("OptionPages.flowsheet", "M1")
            Dim p As Chrom_Mixer = w.Page(Of Chrom_Mixer)()
            DeadVolumeAndPressure(w, "M1", p.cboMain, p.cboOpt, p.cmdButtons)
        End Using
    End Sub

    <Fact>
    Public Sub SplitSetsTypeAndDeadVolumeAndSpecifyNeedsEitherWhileInitialsNeedsDeadVolume()
        Using w As New FarmWindow("OptionPages.flowsheet", "SP1")
            Dim p As Chrom_Split = w.Page(Of Chrom_Split)()
            ' The item order is fixed; nothing is selected at first, so both dependent buttons
            ' start disabled.
            Assert.Equal({"Split fractions", "Equal composition"}, p.cboMain(0).Items.Cast(Of String)())
            Assert.False(p.cmdButtons(0).Enabled Or p.cmdButtons(3).Enabled)

            ' Split fractions enables cmdButtons(0) alone; cmdButtons(3) waits for dead volume,
            ' which Equal composition plus Yes supplies below.
            p.cboMain(0).SelectedItem = "Split fractions"
            Assert.Equal("Split fractions", w.Var("SP1.Split_Type").Value)
            Assert.True(p.cmdButtons(0).Enabled)
            Assert.False(p.cmdButtons(3).Enabled)

            p.cboMain(0).SelectedItem = "Equal composition"
            p.cboMain(1).SelectedItem = "Yes"
            Assert.Equal("Yes", w.Var("SP1.Include_Dead_Volume").Value)
            Assert.True(p.cmdButtons(0).Enabled And p.cmdButtons(3).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub InletSelectRenumbersBadStreamIndexesWithTheHostMessageAndSetsDeadVolume()
        Using w As New FarmWindow("OptionPages.flowsheet", "IS1")
            ' The renumbering to 1, 2 and 3 has already happened while the page opened, and the
            ' one host message in Calls records it.
            Assert.Equal({1, 2, 3}, {"C2", "C3", "C4"}.Select(Function(s) CInt(w.Var("IS1.Stream_Index(""" & s & """)").Value)))
            Assert.Equal({"Msg Stream indexes for IS1 will be automatically reindexed."}, w.App.Calls)
            Dim p As Chrom_InletSelect = w.Page(Of Chrom_InletSelect)()
            Assert.False(p.cmdButtons(3).Enabled)
            p.cboMain.SelectedItem = "Yes"
            Assert.Equal("Yes", w.Var("IS1.Include_Dead_Volume").Value)
            Assert.True(p.cmdButtons(3).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OutletSelectLeavesIndexesThatSumToOneToNAndSetsDeadVolume()
        Using w As New FarmWindow("OptionPages.flowsheet", "OS1")
            ' OS1's indexes need no renumbering, so opening it records no call.
            Assert.Equal(2, w.Var("OS1.Stream_Index(""X1"")").Value)
            Assert.Empty(w.App.Calls)
            Dim p As Chrom_OutletSelect = w.Page(Of Chrom_OutletSelect)()
            p.cboMain.SelectedItem = "Yes"
            Assert.Equal("Yes", w.Var("OS1.Include_Dead_Volume").Value)
            Assert.True(p.cmdButtons(3).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectSetsPipeLagAndSpecifyFollowsIt()
        Using w As New FarmWindow("OptionPages.flowsheet", "X1")
            Dim p As Chrom_Connect = w.Page(Of Chrom_Connect)()
            Assert.False(p.cmdButtons(0).Enabled)
            p.cboMain.SelectedItem = "Yes"
            Assert.Equal("Yes", w.Var("X1.Include_Pipe_Lag").Value)
            Assert.True(p.cmdButtons(0).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ConnectKeepsSpecifyWithHydrostaticHeadWhateverThePipeLag()
        Using w As New FarmWindow("OptionPages.flowsheet")
            ' Hydrostatic head is set before X2 is opened through the chooser, so the page sees it
            ' while loading; cmdButtons(0) then stays enabled with pipe lag Yes or No.
            w.Var("Global.HydrostaticHead").Value = True
            w.OpenFromChooser(1, "X2")
            Dim p As Chrom_Connect = w.Page(Of Chrom_Connect)()
            Assert.True(p.cmdButtons(0).Enabled)
            p.cboMain.SelectedItem = "Yes"
            p.cboMain.SelectedItem = "No"
            Assert.True(p.cmdButtons(0).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Connect2SetsHoldupFormDelayLagAndNodesAndInitializeAsksTheBlock()
        Using w As New FarmWindow("OptionPages.flowsheet", "C1")
            Dim p As Chrom_Connect2 = w.Page(Of Chrom_Connect2)()
            Assert.Equal("None", p.cboMain(0).Text)
            ' With HoldupForm None, the nodes box and buttons 3 and 4 are off and the delay lag
            ' box is on; Pipe swaps all of these.
            Assert.False(p.txtMain(2).Enabled Or p.cmdButtons(3).Enabled Or p.cmdButtons(4).Enabled)
            Assert.True(p.chkMain(3).Enabled)
            p.chkMain(3).CheckState = CheckState.Checked
            Assert.Equal(True, w.Var("C1.UseDelayLag").Value)

            p.cboMain(0).SelectedItem = "Pipe"
            Assert.Equal("Pipe", w.Var("C1.HoldupForm").Value)
            Assert.True(p.txtMain(2).Enabled And p.cmdButtons(3).Enabled And p.cmdButtons(4).Enabled)
            Assert.False(p.chkMain(3).Enabled)

            ' TypeIn sets the text and then presses Enter, which is what makes the page commit the
            ' value.
            TypeIn(p.txtMain(2), "12")
            Assert.Equal(12, w.Var("C1.Nodes").Value)

            p.cmdButtons(4).PerformClick()
            ' Initialize asks the block to run Initialize_Unit instead of opening a view.
            Assert.Equal({"C1.Initialize_Unit"}, w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub Connect2RefusesNodesUnderThreeAndNonNumbersAndRestoresTheValue()
        Using w As New FarmWindow("OptionPages.flowsheet", "C1")
            Dim box As TextBox = w.Page(Of Chrom_Connect2)().txtMain(2)
            Dim texts As New List(Of String)
            ' Each refused entry shows exactly one message and puts back "4", the stored value;
            ' "0" and "2" get different messages.
            For Each typed As String In {"2", "0", "x"}
                texts.AddRange(TypeIn(box, typed))
                Assert.Equal("4", box.Text)
            Next
            Assert.Equal({"You must have a minimum of 3 nodes!", "There must be 1 or more" & vbNewLine & "nodes in a layer", "The value you have entered is not numeric"}, texts)
            ' Pipe enables the box; 40000 passes the page's own checks, but the host refuses it,
            ' so the page reports the error and restores 4 in both box and variable.
            w.Page(Of Chrom_Connect2)().cboMain(0).SelectedItem = "Pipe"
            box.Focus()
            Assert.StartsWith("Error during value change.", Assert.Single(TypeIn(box, "40000")))
            Assert.Equal("4", box.Text)
            Assert.Equal(4, w.Var("C1.Nodes").Value)
        End Using
    End Sub

    <Fact>
    Public Sub Connect2AsksToRaiseNodesToTheMethodMinimum()
        Using w As New FarmWindow("OptionPages.flowsheet", "C1")
            Dim p As Chrom_Connect2 = w.Page(Of Chrom_Connect2)()
            ' The method list is hidden on the page; fill it as Load_Values does a shown one.
            p.cboMain(1).Items.AddRange({"UDS1", "QDS"})
            p.cboMain(0).SelectedItem = "Pipe"
            ' Answering No keeps QDS as the method but leaves nodes at 4.
            Dim texts As List(Of String) = Dialogs(Sub() p.cboMain(1).SelectedItem = "QDS", DialogResult.No)
            Assert.Contains("minimum of" & vbNewLine & "5 nodes when using QDS!", Assert.Single(texts))
            Assert.Equal("QDS", w.Var("C1.PDE_Method").Value)
            Assert.Equal("4", p.txtMain(2).Text)

            ' UDS1 raises no prompt at 4 nodes.
            Assert.Empty(Dialogs(Sub() p.cboMain(1).SelectedItem = "UDS1"))
            ' Answering Yes raises the box to 5 and focuses it, ready for the Enter that commits
            ' it.
            Dialogs(Sub() p.cboMain(1).SelectedItem = "QDS", DialogResult.Yes)
            Assert.Equal("5", p.txtMain(2).Text)
            Assert.True(p.txtMain(2).Focused)
            ' The page sends Enter to the box; under Xvfb no window is active to take it, so press it.
            Raise(p.txtMain(2), "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
            Assert.Equal(5, w.Var("C1.Nodes").Value)
        End Using
    End Sub

    <Fact>
    Public Sub Connect2OfAnRTypeNeitherLoadsNorEnablesTheDelayLag()
        Using w As New FarmWindow("OptionPages.flowsheet", "C2")
            Dim p As Chrom_Connect2 = w.Page(Of Chrom_Connect2)()
            ' For C2, the delay lag box is neither enabled nor loaded as checked.
            Assert.False(p.chkMain(3).Enabled)
            Assert.False(p.chkMain(3).Checked)
        End Using
    End Sub

    ''' <summary>
    ''' AdInConn and AdOutConn share these controls; chkOpt(1) is enabled only while chkOpt(0) is
    ''' checked.
    ''' </summary>
    Private Shared Sub GlobalOptions(ByVal w As FarmWindow, ByVal cboOpt As ComboBoxArray, ByVal chkOpt As CheckBoxArray)
        Assert.Equal({"Local", "Global"}, cboOpt(0).Items.Cast(Of String)())
        Assert.False(chkOpt(1).Enabled)
        cboOpt(0).SelectedItem = "Global"
        chkOpt(0).CheckState = CheckState.Checked
        Assert.True(chkOpt(1).Enabled)
        chkOpt(1).CheckState = CheckState.Checked
        chkOpt(2).CheckState = CheckState.Unchecked
        Assert.Equal("Global", w.Var("Global.GlobalPropMode").Value)
        ' The expected values follow the order in which chkOpt(0), (1) and (2) were set just
        ' above.
        Assert.Equal({True, True, False}, {"GlobalPDriven", "GlobalRFlow", "IsIsothermal"}.Select(Function(n) CBool(w.Var("Global." & n).Value)))
        ' Unchecking chkOpt(0) must disable chkOpt(1) again.
        chkOpt(0).CheckState = CheckState.Unchecked
        Assert.False(chkOpt(1).Enabled)
    End Sub

    <Fact>
    Public Sub AdInAndAdOutConnSetTheGlobalsWithReverseFlowOnlyWhenPressureDriven()
        Using w As New FarmWindow("OptionPages.flowsheet", "AI1")
            Dim p As AdInConn = w.Page(Of AdInConn)()
            GlobalOptions(w, p.cboOpt, p.chkOpt)
        End Using
        Using w As New FarmWindow("OptionPages.flowsheet", "AO1")
            Dim p As AdOutConn = w.Page(Of AdOutConn)()
            GlobalOptions(w, p.cboOpt, p.chkOpt)
        End Using
    End Sub

    <Fact>
    Public Sub AdInAndAdOutConnStillWriteTheGlobalsAfterFailingToLoadOne()
        For Each path As String In {"AI1", "AO1"}
            ' The load failure is only reported on standard error, so it is captured; the real
            ' writer is restored as soon as the window exists, before any assertion can fail.
            Dim errors As New IO.StringWriter, stderr As IO.TextWriter = Console.Error
            Console.SetError(errors)
            Using w As New FarmWindow("OptionPagesNoIsothermal.flowsheet", path)
                Console.SetError(stderr)
                Assert.Contains("Error in LoadValues", errors.ToString())
                ' The two page types hold the same check box array under different classes.
                Dim chkOpt As CheckBoxArray = If(path = "AI1", w.Page(Of AdInConn)().chkOpt, w.Page(Of AdOutConn)().chkOpt)
                ' After the failed load, the page must still write this global when the box
                ' changes.
                chkOpt(0).CheckState = CheckState.Checked
                Assert.Equal(True, w.Var("Global.GlobalPDriven").Value)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub StaticIsothermSetsPhaseAndTheFormOfThatPhaseAndWarnsWithoutCounterIon()
        Using w As New FarmWindow("OptionPages.flowsheet", "SI1")
            Dim p As Static_Isotherm = w.Page(Of Static_Isotherm)()
            Assert.True(p.cboOption(1).Enabled)
            Assert.False(p.cboOption(2).Enabled)
            p.cboOption(1).SelectedItem = "Langmuir"
            Assert.Equal("Langmuir", w.Var("SI1.Chrom_Isotherm_Form").Value)

            ' Changing the phase to IonX warns because the component list has no CounterIon; the
            ' phase is still written, and the isotherm form combos swap.
            Dim texts As List(Of String) = Dialogs(Sub() p.cboOption(0).SelectedItem = "IonX")
            Assert.StartsWith("There is no component named ""CounterIon""", Assert.Single(texts))
            Assert.Equal("IonX", w.Var("SI1.Isotherm_Phase").Value)
            Assert.False(p.cboOption(1).Enabled)
            Assert.True(p.cboOption(2).Enabled)

            ' Once the component exists, the next change shows no warning.
            w.App.Simulation.Flowsheet.ComponentList.Components.Add("CounterIon")
            Assert.Empty(Dialogs(Sub() p.cboOption(2).SelectedItem = "Langmuir"))
            Assert.Equal("Langmuir", w.Var("SI1.IonX_Isotherm_Form").Value)
        End Using
    End Sub

    <Fact>
    Public Sub StaticIsothermWarnsOnOpeningWithAnIonXPhaseAndNoCounterIon()
        Using w As New FarmWindow("OptionPages.flowsheet")
            ' The page is opened through the chooser inside Dialogs, so a warning raised while it
            ' loads is captured.
            Dim texts As List(Of String) = Dialogs(Sub() w.OpenFromChooser(0, "SI2"))
            Assert.StartsWith("There is no component named ""CounterIon""", Assert.Single(texts))
        End Using
    End Sub

    <Theory>
    <InlineData("N1", 1515)>
    <InlineData("M1", 368)>
    <InlineData("SP1", 364)>
    <InlineData("IS1", 358)>
    <InlineData("OS1", 370)>
    <InlineData("X1", 65)>
    <InlineData("C1", 377)>
    <InlineData("C2", 460)>
    <InlineData("AI1", 19)>
    <InlineData("AO1", 10)>
    <InlineData("SI1", 235)>
    Public Sub ButtonsOpenTheViewsInitializeAndHelp(ByVal path As String, ByVal helpID As Integer)
        Using w As New FarmWindow("OptionPages.flowsheet", path)
            ' Calls is cleared because opening a page can itself record calls, as IS1's renumber
            ' message does.
            Dim p As Control = w.Farm.Controls.OfType(Of UserControlBase)().Single()
            w.App.Calls.Clear()
            Dim expected As New List(Of String)
            For Each b As Button In p.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)()).OfType(Of Button)().OrderBy(Function(c) c.Name)
                ' Buttons are enabled by hand because some start disabled until their options are
                ' set.
                b.Enabled = True
                b.PerformClick()
                ' Three kinds of call are expected: Help gives the topic, Initialize gives
                ' Initialize_Unit, and any other button gives a view named after its text.
                expected.Add(If(b.Text = "Help", "ShowContextHelp chmlibref>ref " & helpID, If(b.Text = "Initialize", path & ".Initialize_Unit", "LaunchFormView " & path & "." & b.Text)))
            Next
            Assert.Equal(expected, w.App.Calls)
        End Using
    End Sub

End Class
