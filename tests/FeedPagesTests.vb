Imports System.Windows.Forms
Imports VALDETOR
Imports Xunit

Public Class FeedPagesTests

    ''' <summary>
    ''' A FarmWindow on a block of FeedPagesStreams.flowsheet showing the stream page T, chosen in
    ''' the Forms menu. FormFarm loads the block's other pages too, and those may show message boxes
    ''' (on CAR1 the Chrom_Carousel page misses the options this file does not give): they are answered.
    ''' </summary>
    Private Shared Function StreamPage(Of T As Control)(ByVal path As String) As FarmWindow
        ' w is set inside the lambda so that the window outlives the Dialogs call. Both the load
        ' and the menu click run there, so message boxes from either are answered.
        Dim w As FarmWindow = Nothing
        Dialogs(Sub()
                    w = New FarmWindow("FeedPagesStreams.flowsheet", path)
                    ' The Forms menu item keyed by the page type's name brings that page up.
                    w.Farm.Form.DropDownItems(GetType(T).Name).PerformClick()
                End Sub)
        Return w
    End Function

    Private Shared Function Items(ByVal combo As ComboBox) As IEnumerable(Of String)
        ' Items are converted with CStr so the combos compare as string sequences.
        Return combo.Items.Cast(Of Object)().Select(Function(o) CStr(o))
    End Function

    <Fact>
    Public Sub InjectFeedEditsTheFeedSpecAndOffersAccumulationOnlyWhileReporting()
        Using w As New FarmWindow("FeedPages.flowsheet", "INJ")
            Dim p As Chrom_InjectFeed = w.Page(Of Chrom_InjectFeed)()
            Assert.Equal({"Component Concentrations", "Overall Concentration and Fractions"}, Items(p.cboFeedSpec))
            Assert.Equal("Component Concentrations", p.cboFeedSpec.Text)
            ' Reporting starts off, so the accumulation button is disabled.
            Assert.False(p.cmdOpenAcc.Enabled)

            ' Index 1 selects Overall Concentration and Fractions, written to INJ.FeedSpec; the
            ' Specify button then launches INJ.Specify.
            p.cboFeedSpec.SelectedIndex = 1
            p.cmdOpenSpecify.PerformClick()
            Assert.Equal("Overall Concentration and Fractions", w.Var("INJ.FeedSpec").Value)
            Assert.Equal({"LaunchFormView INJ.Specify"}, w.App.Calls)
        End Using
    End Sub

    ''' <summary>More than two streams is no batch injection flowsheet: the page says so and stops reporting; two joined streams pass.</summary>
    <Theory>
    <InlineData("FeedPagesInjection.flowsheet", True)>
    <InlineData("FeedPagesOrganizer.flowsheet", False)>
    Public Sub InjectFeedStopsReportingOnAFlowsheetOfMoreThanTwoStreams(ByVal file As String, ByVal warned As Boolean)
        Dim w As FarmWindow = Nothing
        ' The texts shown while the window loads are what Dialogs returns: one warning on an
        ' unsuitable sheet, none otherwise.
        Dim texts As List(Of String) = Dialogs(Sub() w = New FarmWindow(file, "INJ"))
        Using w
            Assert.Equal(If(warned, {"This flowsheet is not suitable for" & vbCrLf & "batch injection chromatography"}, New String() {}), texts)
            ' Global.Reporting ends up off exactly when the warning was shown.
            Assert.Equal(Not warned, w.Var("Global.Reporting").Value)
        End Using
    End Sub

    <Fact>
    Public Sub FeedProdEditsTheFeedSpecAndItsAccumulationButtonFollowsReporting()
        Using w As New FarmWindow("FeedPages.flowsheet", "F1")
            Dim p As Chrom_FeedProd = w.Page(Of Chrom_FeedProd)()
            ' The multi-injector's continuous outlet flowrate makes the flowsheet periodic.
            Assert.Equal({"Chromatogram", "Results", "Accumulation", "Help"}, p.cmdButtons.Select(Function(b) b.Text))
            Assert.True(p.fraSpec.Visible)
            Assert.Equal("Component Concentrations", p.cboSpec.Text)

            p.cboSpec.SelectedIndex = 1
            Assert.Equal("Overall Concentration and Fractions", w.Var("F1.FeedSpec").Value)

            ' Accumulation is the fourth button (index 3) on this page.
            Dim acc As Button = p.cmdButtons(3)
            Assert.False(acc.Enabled)
            ' Setting Global.Reporting from outside the page does not enable the button at once,
            ' so the test waits for it before asserting and clicking.
            w.Var("Global.Reporting").Value = True
            WaitUntil(Function() acc.Enabled)
            Assert.True(acc.Enabled)
            acc.PerformClick()
            Assert.Equal("LaunchFormView F1.Accumulation", w.App.Calls.Last())
        End Using
    End Sub

    <Fact>
    Public Sub FeedProdShowsTheFeedSpecOnlyForFeedAndRecycleTypes()
        Using w As New FarmWindow("FeedPages.flowsheet", "P1")
            ' P1 hides the feed spec frame, while RP1 shows it starting on Component
            ' Concentrations.
            Assert.False(w.Page(Of Chrom_FeedProd)().fraSpec.Visible)
        End Using
        Using w As New FarmWindow("FeedPages.flowsheet", "RP1")
            Assert.True(w.Page(Of Chrom_FeedProd)().fraSpec.Visible)
            Assert.Equal("Component Concentrations", w.Page(Of Chrom_FeedProd)().cboSpec.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The block scan: a cycle creator alone makes the flowsheet cyclic, an injection feed does not,
    ''' and multi-injectors override both by their outlet flowrate mode; only a continuous one makes
    ''' the first button Chromatogram.
    ''' </summary>
    <Theory>
    <InlineData("FeedPagesStreams.flowsheet", True, "Specify")>
    <InlineData("FeedPages.flowsheet", True, "Chromatogram")>
    <InlineData("FeedPagesOrganizer.flowsheet", False, "Specify")>
    Public Sub FeedProdSetsCyclicFromTheTopologyAndTheMultiInjectModes(ByVal file As String, ByVal cyclic As Boolean, ByVal first As String)
        ' Each row gives the sheet, the expected Global.Cyclic value and the first button's text.
        Using w As New FarmWindow(file, "F1")
            Assert.Equal(cyclic, w.Var("Global.Cyclic").Value)
            Assert.Equal(first, w.Page(Of Chrom_FeedProd)().cmdButtons(1).Text)
        End Using
    End Sub

    <Fact>
    Public Sub MultiInjectEditsItsOptionsSetsCyclicByModeAndOwnsTheCycleTime()
        Using w As New FarmWindow("FeedPages.flowsheet", "MI1")
            Dim p As Chrom_MultiInject = w.Page(Of Chrom_MultiInject)()
            Assert.Equal({"Single", "Continuous"}, Items(p.cboOption(0)))
            Assert.Equal("Rectangular", p.cboOption(1).Text)
            Assert.Equal("Continuous", p.cboOption(4).Text)
            ' No inlet stream: no outlet flowrate; no reporting: no accumulation.
            Assert.False(p.cboOption(4).Enabled)
            Assert.False(p.lblOption(4).Enabled)
            Assert.False(p.cmdMain(2).Enabled)
            ' With no cycle organizer present, MI1 sets the cycle time itself.
            Assert.True(w.Var("MI1.Set_Cycle_Time").Value)
            ' A tick with nothing changed on the block reloads nothing, so the cyclic flag that
            ' another page set stays.
            w.Var("Global.Cyclic").Value = True
            ' The update timer's OnTick is raised directly instead of waiting for the timer.
            Raise(p.tmrUpdate, "OnTick", EventArgs.Empty)
            Assert.True(w.Var("Global.Cyclic").Value)
            Assert.Equal({"Single", "Continuous"}, Items(p.cboOption(0)))

            ' Continuous mode turns Global.Cyclic on; Single turns it off on this sheet.
            p.cboOption(0).SelectedIndex = 1
            Assert.Equal("Continuous", w.Var("MI1.Injection_Mode").Value)
            Assert.True(w.Var("Global.Cyclic").Value)
            p.cboOption(0).SelectedIndex = 0
            Assert.False(w.Var("Global.Cyclic").Value)
            ' Shape index 1 writes Gaussian to Injection_Shape.
            p.cboOption(1).SelectedIndex = 1
            Assert.Equal("Gaussian", w.Var("MI1.Injection_Shape").Value)
        End Using
    End Sub

    <Fact>
    Public Sub MultiInjectLeavesCyclicAndTheCycleTimeToACycleOrganizer()
        Using w As New FarmWindow("FeedPagesOrganizer.flowsheet", "MI1")
            Dim p As Chrom_MultiInject = w.Page(Of Chrom_MultiInject)()
            ' Beside a cycle organizer, Cyclic is on and MI1 does not set the cycle time. The
            ' outlet flowrate combo and the accumulation button are enabled here.
            Assert.True(w.Var("Global.Cyclic").Value)
            Assert.False(w.Var("MI1.Set_Cycle_Time").Value)
            Assert.True(p.cboOption(4).Enabled)
            Assert.True(p.cmdMain(2).Enabled)

            ' Going to Continuous and back to Single leaves Cyclic on, unlike on the sheet without
            ' an organizer.
            p.cboOption(0).SelectedIndex = 1
            p.cboOption(0).SelectedIndex = 0
            Assert.True(w.Var("Global.Cyclic").Value)
            p.cboOption(4).SelectedIndex = 1
            Assert.Equal("Continuous", w.Var("MI1.Injection_Flowrate").Value)
        End Using
    End Sub

    <Fact>
    Public Sub MultiInjectGivesUpTheCycleTimeBesideAnotherMultiInjector()
        Using w As New FarmWindow("FeedPagesTwoInjectors.flowsheet", "MI1")
            ' With a second multi-injector on the sheet, MI1 leaves Set_Cycle_Time off while
            ' Cyclic is still on.
            Assert.False(w.Var("MI1.Set_Cycle_Time").Value)
            Assert.True(w.Var("Global.Cyclic").Value)
        End Using
    End Sub

    <Fact>
    Public Sub FractionatorEditsTheFractionModeAndOffersAccumulationOnlyWhileReporting()
        Using w As New FarmWindow("FeedPages.flowsheet", "FR1")
            Dim p As Chrom_Fractionator = w.Page(Of Chrom_Fractionator)()
            Assert.Equal({"Yes", "No"}, Items(p.cboMain(0)))
            Assert.Equal("Yes", p.cboMain(0).Text)
            ' Accumulation (button 2) starts disabled since reporting is off.
            Assert.False(p.cmdButtons(2).Enabled)

            ' Index 1 writes No to Fraction_Mode, and button 1 launches the Results view.
            p.cboMain(0).SelectedIndex = 1
            p.cmdButtons(1).PerformClick()
            Assert.Equal("No", w.Var("FR1.Fraction_Mode").Value)
            Assert.Equal({"LaunchFormView FR1.Results"}, w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub CarouselStreamOpensTheStreamsOfTheChosenColumn()
        Using w As FarmWindow = StreamPage(Of Chrom_CarouselStream)("CAR1")
            Dim p As Chrom_CarouselStream = w.Page(Of Chrom_CarouselStream)()
            Assert.True(p.Visible)
            ' Both column combos list the carousel's three columns.
            Assert.Equal({"1", "2", "3"}, Items(p.cboColumn(0)))
            Assert.Equal({"1", "2", "3"}, Items(p.cboColumn(1)))

            w.App.Calls.Clear()
            ' Combo 0 stays on column 1 and combo 1 picks column 3. The two buttons then open the
            ' valve-to-column stream of column 1 and the column-to-valve stream of column 3.
            p.cboColumn(1).SelectedIndex = 2
            p.cmdColumn(0).PerformClick()
            p.cmdColumn(1).PerformClick()
            Assert.Equal({"LaunchFormView CAR1.S_RotaryValve_Column(1).Configure", "LaunchFormView CAR1.S_Column_RotaryValve(3).Configure"}, w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub CCCSep2StreamOpensThePortStreamsAndTheRotaryOnesOfARotaryValve()
        Using w As FarmWindow = StreamPage(Of Chrom_CCCSep2Stream)("SEP2")
            Dim p As Chrom_CCCSep2Stream = w.Page(Of Chrom_CCCSep2Stream)()
            Assert.True(p.Visible)
            Assert.Equal({"1", "2", "3", "4"}, Items(p.cboColumn(0)))
            Assert.Equal({"1", "2", "3", "4"}, Items(p.cboRotary(0)))
            Assert.True(p.cmdRotary(0).Enabled)

            w.App.Calls.Clear()
            ' Column 2 is picked for the port-to-column stream, combo 1 stays on 1 for
            ' column-to-port, and rotary port 4 is chosen.
            p.cboColumn(0).SelectedIndex = 1
            p.cboRotary(0).SelectedIndex = 3
            p.cmdColumn(0).PerformClick()
            p.cmdColumn(1).PerformClick()
            p.cmdRotary(0).PerformClick()
            Assert.Equal({"LaunchFormView SEP2.Port_Column(2).Configure", "LaunchFormView SEP2.Column_Port(1).Configure", "LaunchFormView SEP2.Rotary_Port(4).Configure"}, w.App.Calls)
        End Using
        Using w As FarmWindow = StreamPage(Of Chrom_CCCSep2Stream)("SEP3")
            Dim p As Chrom_CCCSep2Stream = w.Page(Of Chrom_CCCSep2Stream)()
            ' SEP3 has two columns and no rotary ports, so the rotary combo is empty and its frame
            ' and button are disabled.
            Assert.Equal({"1", "2"}, Items(p.cboColumn(1)))
            Assert.Empty(Items(p.cboRotary(0)))
            Assert.False(p.fraRotary.Enabled)
            Assert.False(p.cmdRotary(0).Enabled)
        End Using
    End Sub

End Class
