Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports VALDETOR
Imports Xunit

''' <summary>
''' Checks the cyclic separator pages (Chrom_CCCSep2 and IonX_CCCSep2) and the carousel pages
''' (Chrom_Carousel and IonX_Carousel). Each test opens one of the SeparatorPages flowsheets at a
''' block path. It then edits text boxes, combos, the port grid or the port picture, and checks the
''' host variables, run mode, communication interval and recorded calls. Edit, Column and Tags drive
''' and read the grid and the port labels, ClickPort stands in for the mouse on the picture, and
''' PortMap and IndexMap read the rotary valve arrays. Tests that read App.Calls after opening a
''' page first clear it when loading records calls of its own.
''' </summary>
Public Class SeparatorPagesTests

    ''' <summary>Edits a cell of the grid as the page's own Enter key does: enter edit mode, type, exit; with escape, presses Escape instead of exiting.</summary>
    Private Shared Function Edit(ByVal g As UltraGrid, ByVal row As Integer, ByVal column As String, ByVal text As String, Optional ByVal escape As Boolean = False) As List(Of String)
        ' The edit runs inside Dialogs, so any message box the page raises is answered and its
        ' text returned.
        Return Dialogs(Sub()
                           g.ActiveCell = g.Rows(row).Cells(column)
                           g.PerformAction(UltraGridAction.EnterEditMode)
                           ' The grid's first child is taken to be a DataGridView; its editing
                           ' control holds the typed text while in edit mode.
                           CType(g.Controls(0), DataGridView).EditingControl.Text = text
                           ' Escape goes through OnKeyDown so the page's own key handling sees the
                           ' cancel; otherwise ExitEditMode commits the edit as Enter would.
                           If escape Then Raise(g, "OnKeyDown", New KeyEventArgs(Keys.Escape)) Else g.PerformAction(UltraGridAction.ExitEditMode)
                       End Sub)
    End Function

    Private Shared Function Column(ByVal g As UltraGrid, ByVal key As String) As String()
        ' Rows are read top to bottom, and each test's rows follow the page's stream order.
        Return Enumerable.Range(0, g.Rows.Count).Select(Function(r) CStr(g.Rows(r).Cells(key).Value)).ToArray()
    End Function

    Private Shared Function Tags(ByVal ports As Microsoft.VisualBasic.Compatibility.VB6.LabelArray) As String()
        ' Tags are read in port order: index 0 is port 1, and each holds the stream text or
        ' "Unconnected".
        Return ports.Select(Function(l) CStr(l.Tag)).ToArray()
    End Function

    ''' <summary>Moves the mouse onto the picture at the height of the port's number and clicks there.</summary>
    Private Shared Sub ClickPort(ByVal picture As PictureBox, ByVal portLabel As Label)
        ' The label's centre is moved into picture coordinates; for example, label Top 130 and
        ' Height 20 with picture Top 100 give y = 130 + 10 - 100 = 40.
        Dim y As Integer = portLabel.Top + portLabel.Height \ 2 - picture.Top
        ' The click carries no position, so the mouse move must come first for the page to know
        ' which port is under the pointer.
        Raise(picture, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, picture.Width \ 2, y, 0))
        Raise(picture, "OnClick", EventArgs.Empty)
    End Sub

    ' ---- Chrom_CCCSep2 ----

    <Fact>
    Public Sub ChromSeparatorTakesTheCycleTimeAndShowsItsOptionsPortsAndPicture()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            Assert.True(p.Visible)
            ' With no other owner in this flowsheet, opening the page makes the run cyclic and
            ' hands the cycle time to CS.
            Assert.True(CBool(w.Var("Global.Cyclic").Value))
            Assert.True(CBool(w.Var("CS.SetCycleTime").Value))
            ' Nine values are compared in this order: switch time, recycle flow, the six option
            ' combos and the number of columns.
            Assert.Equal({"5", "10", "Simulated moving bed (SMB)", "Closed loop", "Port valves", "Identical", "Synchronous", "Series", "8"},
                         {p.txtOption(1).Text, p.txtOption(2).Text, p.cboOption(3).Text, p.cboOption(4).Text, p.cboOption(5).Text, p.cboOption(6).Text, p.cboOption(7).Text, p.cboOption(8).Text, p.txtNumLayers.Text})
            Assert.Equal({"min", "ml/min"}, {p.cboOption(1).Text, p.cboOption(2).Text})
            Assert.Equal({"D - In", "F - In", "E - Out", "R - Out"}, Column(p.UltraGrid1, "External Stream"))
            ' D, F, E and R start at ports 1, 5, 3 and 7, which the tags below show on the picture
            ' with the even ports unconnected.
            Assert.Equal({"1", "5", "3", "7"}, Column(p.UltraGrid1, "Initial Port"))
            Assert.Equal({"D - In", "Unconnected", "E - Out", "Unconnected", "F - In", "Unconnected", "R - Out", "Unconnected"}, Tags(p.lblPort))
            ' Loading records a single SetZones; the Specify and Help buttons add their calls
            ' after it.
            Assert.Equal({"CS.SetZones"}, w.App.Calls)
            p.cmdSpec.PerformClick()
            p.cmdHelp.PerformClick()
            Assert.Equal({"CS.SetZones", "LaunchFormView CS.Specify", "ShowContextHelp chmref>ref 507"}, w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub AnotherOwnerKeepsTheCycleTimeSoTheIntervalIsLeftAlone()
        ' In this flowsheet CR owns the cycle time, so CS does not.
        Using w As New FarmWindow("SeparatorPagesOwned.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            Assert.False(CBool(w.Var("CS.SetCycleTime").Value))
            Assert.True(CBool(w.Var("CR.SetCycleTime").Value))
            TypeIn(p.txtOption(1), "2")
            ' Typing 2 in minutes stores 120, but the communication interval keeps its value
            ' because CS does not set the cycle time.
            Assert.Equal(120.0, w.Var("CS.Switch_Time").Value)
            Assert.Equal(0.1, w.App.Simulation.CommunicationInterval)
        End Using
    End Sub

    <Fact>
    Public Sub ACycleOrganizerTakesTheCycleTimeFromEverySeparator()
        ' With a cycle organizer present, neither separator takes the cycle time.
        Using w As New FarmWindow("SeparatorPagesOrganizer.flowsheet", "CS")
            Assert.False(CBool(w.Var("CS.SetCycleTime").Value))
            Assert.False(CBool(w.Var("CR.SetCycleTime").Value))
        End Using
    End Sub

    <Fact>
    Public Sub SwitchTimeIsTypedInItsUnitsAndSetsTheCommunicationInterval()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            ' Switching the unit to seconds converts the shown 5 minutes to 300.
            p.cboOption(1).Text = "s"
            Assert.Equal("300", p.txtOption(1).Text)
            Assert.Empty(TypeIn(p.txtOption(1), "120"))
            Assert.Equal(120.0, w.Var("CS.Switch_Time").Value)
            Assert.Equal("s", w.Var("CS.Switch_Time").Units)
            ' In each case here the interval becomes one sixth of the time in seconds: 120 s gives
            ' 20.
            Assert.Equal(20.0, w.App.Simulation.CommunicationInterval)
            Assert.Contains("Msg !!!Communication interval automatically changed to 20", w.App.Calls)
            ' A recycle flow change leaves the interval where the switch time set it.
            p.cboOption(2).Text = "l/min"
            Assert.Empty(TypeIn(p.txtOption(2), "0.5"))
            ' The stored flow is read back in l/min and compared to 9 decimal places.
            Assert.Equal(0.5, CDbl(w.Var("CS.Recycle_Flowrate").Value("l/min")), 9)
            Assert.Equal(20.0, w.App.Simulation.CommunicationInterval)
        End Using
    End Sub

    <Fact>
    Public Sub ASwitchTimeOutOfBoundsOrNotNumericIsRefused()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            ' Zero is refused with the bounds message and "x" with the not-numeric one; both leave
            ' the box at 5.
            Assert.Equal({"The value you have entered is invalid. Please enter a value greater than 0 and less than or equal to 100"}, TypeIn(p.txtOption(1), "0"))
            Assert.Equal({"The value you have entered" & vbCrLf & "Port switching interval" & vbCrLf & "is not numeric"}, TypeIn(p.txtOption(1), "x"))
            Assert.Equal("5", p.txtOption(1).Text)
            ' The upper bound of 100 minutes is accepted and stored as 6000.
            Assert.Empty(TypeIn(p.txtOption(1), "100"))
            Assert.Equal(6000.0, w.Var("CS.Switch_Time").Value)
        End Using
    End Sub

    <Fact>
    Public Sub ChromSeparatorOptionsWriteTheirVariablesAndDoWhatEachAsks()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            w.App.Calls.Clear()
            ' TMB switches the simulation to Steady State and SMB back to Dynamic; going to TMB
            ' and back also records the first two calls checked below.
            p.cboOption(3).Text = "True moving bed (TMB)"
            Assert.Equal("Steady State", w.App.Simulation.RunMode)
            p.cboOption(3).Text = "Simulated moving bed (SMB)"
            Assert.Equal("Dynamic", w.App.Simulation.RunMode)
            ' Individual and then Identical add the last two calls in the list below.
            p.cboOption(6).Text = "Individual"
            p.cboOption(6).Text = "Identical"
            Assert.Equal({"CS.Initial_2_RateInitial", "CS.RateInitial_2_Initial", "CS.ReplicateIdentical", "CS.RestoreIdentical"}, w.App.Calls)
            p.cboOption(8).Text = "Parallel"
            Assert.Equal("Parallel", w.Var("CS.Column_Layout").Value)

            ' Asynchronous switching adds the shift column, and Bed_Type is then locked.
            p.cboOption(7).Text = "Asynchronous"
            Assert.Equal("Asynchronous", w.Var("CS.SwitchControl").Value)
            ' One zero shift appears per stream in the new column.
            Assert.Equal({"0", "0", "0", "0"}, Column(p.UltraGrid1, "Async Shift"))
            Assert.False(p.cboOption(3).Enabled)

            ' An open loop has no outlet on the last port: the page says so.
            Assert.Equal({"No outlet stream is" & vbNewLine & "connected to port 9!" & vbNewLine & vbNewLine & "Please correct."},
                         Dialogs(Sub() p.cboOption(4).Text = "Open loop"))
            Assert.Equal("Open loop", w.Var("CS.Recycle_Type").Value)
            ' The open loop adds a ninth port label.
            Assert.Equal(9, p.lblPort.Count)

            ' A rotary valve needs the recycle: the page closes the loop again.
            Dim texts As List(Of String) = Dialogs(Sub() p.cboOption(5).Text = "Rotary valve")
            Assert.Equal("With the rotary valve assumption" & vbCrLf & "a recycle must be present!" & vbCrLf & vbCrLf & "This will be automatically enabled.", texts(0))
            Assert.Equal("Rotary valve", w.Var("CS.Valve_Type").Value)
            Assert.Equal("Closed loop", w.Var("CS.Recycle_Type").Value)
            ' Once the loop is forced closed, its combo is locked and the port count goes back to
            ' 8.
            Assert.False(p.cboOption(4).Enabled)
            Assert.Equal(8, p.lblPort.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NumberOfColumnsIsFromTheStreamCountTo40()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            ' Numbers outside the range are refused, and so are non-numbers; both leave 8 in the
            ' box and the variable.
            Assert.Equal("(2 to 40 only)", p.lblLimitLayers.Text)
            Assert.Equal({"You must have 2 to 40 columns in the unit"}, TypeIn(p.txtNumLayers, "41"))
            Assert.Equal({"The value you have entered is not numeric"}, TypeIn(p.txtNumLayers, "x"))
            Assert.Equal(8, w.Var("CS.Number_Ports").Value)
            Assert.Equal("8", p.txtNumLayers.Text)
            Assert.Empty(TypeIn(p.txtNumLayers, "6"))
            Assert.Equal(6, w.Var("CS.Number_Ports").Value)
            ' The picture is relabelled for the new six ports.
            Assert.Equal(6, p.lblPort.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ThePortGridSetsEachStreamsPortAndShiftAndThePictureFollows()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            w.App.Calls.Clear()
            ' Row 1 is F; moving it from 5 to 4 updates the variable and the grid, and lblPort(3),
            ' which is port 4, and records SetZones.
            Assert.Empty(Edit(p.UltraGrid1, 1, "Initial Port", "4"))
            Assert.Equal(4, w.Var("CS.Initial_Inlet_Port(F)").Value)
            Assert.Equal({"1", "4", "3", "7"}, Column(p.UltraGrid1, "Initial Port"))
            Assert.Equal("F - In", p.lblPort(3).Tag)
            Assert.Equal({"CS.SetZones"}, w.App.Calls)
            p.cboOption(7).Text = "Asynchronous"
            ' Row 3 is R, so its shift is an outlet shift; the cell keeps the text as typed.
            Assert.Empty(Edit(p.UltraGrid1, 3, "Async Shift", "0.25"))
            Assert.Equal(0.25, w.Var("CS.Outlet_Port_Shift(R)").Value)
            Assert.Equal("0.25", p.UltraGrid1.Rows(3).Cells("Async Shift").Value)
        End Using
    End Sub

    <Fact>
    Public Sub TheGridRefusesAPortInUseOutOfRangeOrNotAnIntegerAndAShiftOutside0To1()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            ' Port 1 already holds D, so F cannot move there.
            Assert.Equal({"Port 1 is already in use" & vbCrLf & "by inlet stream D!"}, Edit(p.UltraGrid1, 1, "Initial Port", "1"))
            ' Integers outside 1 to 8 get the range message naming the port count.
            Assert.Equal({"Please enter an integer" & vbCrLf & "between 1 and 8!"}, Edit(p.UltraGrid1, 1, "Initial Port", "9"))
            Assert.Equal({"Please enter an integer" & vbCrLf & "between 1 and 8!"}, Edit(p.UltraGrid1, 3, "Initial Port", "0"))
            ' A non-integer, a non-number and a very large number each get this message with 2 and
            ' 40 in it.
            Assert.Equal({"Please enter an integer" & vbCrLf & "between 2 and 40!"}, Edit(p.UltraGrid1, 1, "Initial Port", "2.5"))
            Assert.Equal({"Please enter an integer" & vbCrLf & "between 2 and 40!"}, Edit(p.UltraGrid1, 1, "Initial Port", "x"))
            Assert.Equal({"Please enter an integer" & vbCrLf & "between 2 and 40!"}, Edit(p.UltraGrid1, 1, "Initial Port", "99999"))
            ' None of the refused edits moved F from port 5.
            Assert.Equal(5, w.Var("CS.Initial_Inlet_Port(F)").Value)
            Assert.Equal("5", p.UltraGrid1.Rows(1).Cells("Initial Port").Value)
            p.cboOption(7).Text = "Asynchronous"
            ' A shift above 1 is refused, and D's shift stays 0.
            Assert.Equal({"Please enter a value" & vbCrLf & "between 0 and 1!"}, Edit(p.UltraGrid1, 0, "Async Shift", "1.5"))
            Assert.Equal(0.0, w.Var("CS.Inlet_Port_Shift(D)").Value)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingAPortOfThePictureOffersTheStreamsAndConnectsTheChosenOne()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            ' lblPort(4) is port 5, where F comes in; with an inlet already there, only the two
            ' outlets are offered.
            ClickPort(p.pbxSMB, p.lblPort(4))
            Assert.True(p.cboPort.Visible)
            ' The port has an inlet: only outlets are offered.
            Assert.Equal("F - In", p.cboPort.Text)
            Assert.Equal({"E - Out", "R - Out"}, p.cboPort.Items.Cast(Of String)())
            ClickPort(p.pbxSMB, p.lblPort(5))
            ' Port 6 is empty, so all four streams are offered.
            Assert.Equal("Unconnected", p.cboPort.Text)
            Assert.Equal({"D - In", "F - In", "E - Out", "R - Out"}, p.cboPort.Items.Cast(Of String)())
            w.App.Calls.Clear()
            ' Index 3 is "R - Out", so choosing it moves R to port 6 without any message.
            Assert.Empty(Dialogs(Sub() p.cboPort.SelectedIndex = 3))
            Assert.Equal(6, w.Var("CS.Initial_Outlet_Port(R)").Value)
            Assert.Equal("R - Out", p.lblPort(5).Tag)
            Assert.Equal("6", p.UltraGrid1.Rows(3).Cells("Initial Port").Value)
            ' The move updates the variable, the port tag and grid row 3, and records SetZones.
            Assert.Equal({"CS.SetZones"}, w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub WhileRunningTheGridAndPictureShowTheCurrentPortsAndTheLayoutIsLocked()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            w.App.Simulation.State = "Running"
            ' The page picks up the running state on its own events or timers, so events are
            ' pumped until the column count locks, and then once more before the grid is read.
            w.App.Simulation.Time = 10
            WaitUntil(Function() Not p.txtNumLayers.Enabled)
            Application.DoEvents()
            Assert.False(p.txtNumLayers.Enabled)
            Assert.False(p.UltraGrid1.Enabled)
            ' D stays at port 1 while F, E and R each show one port past their initial ones.
            Assert.Equal({"1", "6", "4", "8"}, Column(p.UltraGrid1, "Current Port"))
            Assert.Equal({"D - In", "Unconnected", "Unconnected", "E - Out", "Unconnected", "F - In", "Unconnected", "R - Out"}, Tags(p.lblPort))
        End Using
    End Sub

    <Fact>
    Public Sub AShiftEditCancelledWithEscapeIsNotStoredAndTheNextEditIs()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CS")
            Dim p As Chrom_CCCSep2 = w.Page(Of Chrom_CCCSep2)()
            p.cboOption(7).Text = "Asynchronous"
            ' Escape cancels the shift edit, so the shift stays 0, yet a later port edit on the
            ' same row still commits; both separator types behave alike.
            Edit(p.UltraGrid1, 1, "Async Shift", "0.5", escape:=True)
            Assert.Equal(0.0, w.Var("CS.Inlet_Port_Shift(F)").Value)
            Assert.Empty(Edit(p.UltraGrid1, 1, "Initial Port", "4"))
            Assert.Equal(4, w.Var("CS.Initial_Inlet_Port(F)").Value)
        End Using
        Using w As New FarmWindow("SeparatorPages.flowsheet", "IX")
            Dim p As IonX_CCCSep2 = w.Page(Of IonX_CCCSep2)()
            p.cboOption(7).Text = "Asynchronous"
            Edit(p.UltraGrid1, 1, "Async Shift", "0.5", escape:=True)
            Assert.Equal(0.0, w.Var("IX.Inlet_Port_Shift(IG)").Value)
            Assert.Empty(Edit(p.UltraGrid1, 1, "Initial Port", "3"))
            Assert.Equal(3, w.Var("IX.Initial_Inlet_Port(IG)").Value)
        End Using
    End Sub

    <Fact>
    Public Sub TwoOutletsOnTheLastPortOfAClosedLoopKeepTheSecondOnIt()
        Using w As New FarmWindow("SeparatorPages.flowsheet")
            ' Both outlets are put on port 8 before CS opens, so the page meets the clash while
            ' loading; R is left on port 8.
            w.Var("CS.Initial_Outlet_Port(E)").Value = 8
            w.Var("CS.Initial_Outlet_Port(R)").Value = 8
            Dialogs(Sub() w.OpenFromChooser(0, "CS"))
            Assert.Equal(8, w.Var("CS.Initial_Outlet_Port(R)").Value)
        End Using
    End Sub

    ' ---- IonX_CCCSep2 ----

    <Fact>
    Public Sub IonXSeparatorShowsItsOptionsPortsAndPictureWithoutZones()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "IX")
            Dim p As IonX_CCCSep2 = w.Page(Of IonX_CCCSep2)()
            Assert.True(p.Visible)
            Assert.True(CBool(w.Var("IX.SetCycleTime").Value))
            Assert.Equal({"10", "2", "Simulated moving bed (SMB)", "Open loop", "Synchronous", "6"},
                         {p.txtOption(1).Text, p.txtOption(2).Text, p.cboOption(3).Text, p.cboOption(4).Text, p.cboOption(7).Text, p.txtNumLayers.Text})
            ' The recycle flow box is disabled with this open loop.
            Assert.False(p.txtOption(2).Enabled)
            ' Without recycle the outlet on port 1 leaves at the bottom, port 7.
            Assert.Equal({"1", "4", "7", "4"}, Column(p.UltraGrid1, "Initial Port"))
            ' Port 4 carries both an inlet and an outlet, so its tag lists both, separated by a
            ' comma.
            Assert.Equal({"IF - In", "Unconnected", "Unconnected", "IG - In, IW - Out", "Unconnected", "Unconnected", "IP - Out"}, Tags(p.lblPort))
            p.cboOption(3).Text = "True moving bed (TMB)"
            Assert.Equal("Steady State", w.App.Simulation.RunMode)
            p.cmdSpec.PerformClick()
            p.cmdHelp.PerformClick()
            ' The mode change records Initial_2_RateInitial, and unlike the Chrom page no SetZones
            ' appears.
            Assert.Equal({"IX.Initial_2_RateInitial", "LaunchFormView IX.Specify", "ShowContextHelp chmlibref>ref 27"}, w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub IonXSwitchTimeSetsTheIntervalAndRefusesZeroAndValuesOutOfBounds()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "IX")
            Dim p As IonX_CCCSep2 = w.Page(Of IonX_CCCSep2)()
            ' Zero and 101 are refused with different messages, and the stored 600 stays.
            Assert.Equal({"The value you have entered is invalid. Please enter a value greater than 0"}, TypeIn(p.txtOption(1), "0"))
            Assert.Equal({"The value you have provided for" & vbCrLf & "Port switching intervalis beyond" & vbCrLf & "the bounds of 0 to 100"}, TypeIn(p.txtOption(1), "101"))
            Assert.Equal(600.0, w.Var("IX.Switch_Time").Value)
            ' Typing 3 minutes stores 180 and sets the interval to 30, one sixth again.
            Assert.Empty(TypeIn(p.txtOption(1), "3"))
            Assert.Equal(180.0, w.Var("IX.Switch_Time").Value)
            Assert.Equal(30.0, w.App.Simulation.CommunicationInterval)
        End Using
    End Sub

    <Fact>
    Public Sub IonXGridMovesAnInletOfTheOpenLoopButKeepsOutletsOffPort1()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "IX")
            Dim p As IonX_CCCSep2 = w.Page(Of IonX_CCCSep2)()
            ' IG moves to port 3, shown on lblPort(2).
            Assert.Empty(Edit(p.UltraGrid1, 1, "Initial Port", "3"))
            Assert.Equal(3, w.Var("IX.Initial_Inlet_Port(IG)").Value)
            Assert.Equal("IG - In", p.lblPort(2).Tag)
            ' Outlets may not go to port 1 here, so the range offered starts at 2; IW stays on
            ' port 4 and nothing is recorded in Calls.
            Assert.Equal({"Please enter an integer" & vbCrLf & "between 2 and 7!"}, Edit(p.UltraGrid1, 3, "Initial Port", "1"))
            Assert.Equal(4, w.Var("IX.Initial_Outlet_Port(IW)").Value)
            Assert.Empty(w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub IonXWithInletsButNoOutletsTagsTheInletPorts()
        Using w As New FarmWindow("SeparatorPages.flowsheet")
            ' Clearing IP's outlet connection leaves the unit with inlets only before the page is
            ' opened.
            w.App.Simulation.Flowsheet.Streams("IP").FromPort.Connection.Clear()
            Dialogs(Sub() w.OpenFromChooser(0, "IX"))
            Dim p As IonX_CCCSep2 = w.Page(Of IonX_CCCSep2)()
            ' The picture is repainted before the tags are read.
            p.pbxSMB.Refresh()
            Assert.Equal({"IF - In", "Unconnected", "Unconnected", "IG - In", "Unconnected", "Unconnected", "Unconnected"}, Tags(p.lblPort))
        End Using
    End Sub

    ' ---- Chrom_Carousel and IonX_Carousel ----

    Private Shared Function PortMap(ByVal w As FarmWindow, ByVal block As String, ByVal n As Integer) As Integer()
        ' PortMap is read as elements 1 to n.
        Return Enumerable.Range(1, n).Select(Function(i) CInt(w.Var(block & ".Rotary_Valve_.PortMap(" & i & ")").Value)).ToArray()
    End Function

    Private Shared Function IndexMap(ByVal w As FarmWindow, ByVal block As String, ByVal n As Integer) As Integer()
        ' The n by n matrix is read row by row: for n = 4, k = 6 gives row 6 \ 4 + 1 = 2 and
        ' column 6 Mod 4 + 1 = 3.
        Return Enumerable.Range(0, n * n).Select(Function(k) CInt(w.Var(block & ".Rotary_Valve_.IndexMap(" & (k \ n + 1) & "," & (k Mod n + 1) & ")").Value)).ToArray()
    End Function

    <Fact>
    Public Sub ChromCarouselTakesTheCycleTimeAndItsOptionsSetTheModeAndWhatIsEditable()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CR")
            Dim p As Chrom_Carousel = w.Page(Of Chrom_Carousel)()
            Assert.True(p.Visible)
            Assert.True(CBool(w.Var("Global.Cyclic").Value))
            Assert.True(CBool(w.Var("CR.SetCycleTime").Value))
            Assert.Equal({"Simulated moving bed (SMB)", "Clockwise", "Timed", "Identical", "4", "4", "6", "5", "min", "ml/min"},
                         {p.cboOpt(0).Text, p.cboOpt(1).Text, p.cboOpt(2).Text, p.cboOpt(8).Text, p.txtOpt(3).Text, p.txtOpt(5).Text, p.txtOpt(6).Text, p.txtOpt(7).Text, p.cboOptUOM(6).Text, p.cboOptUOM(7).Text})
            ' With Timed index control, the index box is off while the index time and recycle flow
            ' boxes are on.
            Assert.Equal({False, True, True}, {p.txtOpt(5).Enabled, p.txtOpt(6).Enabled, p.txtOpt(7).Enabled})

            p.cboOpt(0).Text = "True moving bed (TMB)"
            Assert.Equal("Steady State", w.App.Simulation.RunMode)
            p.cboOpt(0).Text = "Simulated moving bed (SMB)"
            Assert.Equal("Dynamic", w.App.Simulation.RunMode)
            p.cboOpt(1).Text = "Counterclockwise"
            Assert.Equal("Counterclockwise", w.Var("CR.Rotation_Direction").Value)
            p.cboOpt(2).Text = "Manual"
            Assert.Equal("Manual", w.Var("CR.Index_Control").Value)
            ' Manual swaps which of the index and time boxes is enabled.
            Assert.Equal({True, False}, {p.txtOpt(5).Enabled, p.txtOpt(6).Enabled})
            p.cboOpt(8).Text = "Individual"
            p.cboOpt(8).Text = "Identical"
            ' Clicking the check box through OnClick turns the recycle flow option off and
            ' disables its box.
            Raise(p.chkOpt(4), "OnClick", EventArgs.Empty)
            Assert.False(CBool(w.Var("CR.Provide_Recycle_Flowrate").Value))
            Assert.False(p.txtOpt(7).Enabled)
            Assert.Equal({"CR.Initial_2_RateInitial", "CR.RateInitial_2_Initial", "CR.ReplicateIdentical", "CR.RestoreIdentical"}, w.App.Calls)
            p.cmdMain(0).PerformClick()
            p.cmdMain(1).PerformClick()
            ' The first four calls come from the mode and Identical changes, so only the two
            ' button calls are compared.
            Assert.Equal({"LaunchFormView CR.Specify", "ShowContextHelp chmlibref>ref 1"}, w.App.Calls.Skip(4))
        End Using
    End Sub

    <Fact>
    Public Sub ColumnsAre1To50AndTheIndexFollowsThem()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CR")
            Dim p As Chrom_Carousel = w.Page(Of Chrom_Carousel)()
            ' The column count must be an integer from 1 to 50; 2.5 also gets a single message,
            ' and a number such as 1e10 gets the range message.
            Assert.Equal({"The value you have entered is not" & vbNewLine & "an integer or in the range 1 to 50"}, TypeIn(p.txtOpt(3), "51"))
            Assert.Single(TypeIn(p.txtOpt(3), "2.5"))
            Assert.Equal({"The value you have entered is not numeric"}, TypeIn(p.txtOpt(3), "x"))
            Assert.Equal({"The value you have entered is not" & vbNewLine & "an integer or in the range 1 to 50"}, TypeIn(p.txtOpt(3), "1e10"))
            Assert.Equal(4, w.Var("CR.Number_Columns").Value)
            ' Fewer columns than the index: the index comes down with them.
            Assert.Empty(TypeIn(p.txtOpt(3), "3"))
            ' Three columns pull the index from 4 down to 3.
            Assert.Equal({3, 3}, {w.Var("CR.Number_Columns").Value, w.Var("CR.Index").Value})
            Assert.Equal("3", p.txtOpt(5).Text)
            ' The index range now ends at the new column count.
            Assert.Equal({"The value you have entered is not" & vbNewLine & "an integer or in the range 1 to 3"}, TypeIn(p.txtOpt(5), "4"))
            Assert.Equal({"The value you have entered is not" & vbNewLine & "an integer or in the range 1 to 3"}, TypeIn(p.txtOpt(5), "1e10"))
            Assert.Empty(TypeIn(p.txtOpt(5), "2"))
            Assert.Equal(2, w.Var("CR.Index").Value)
        End Using
    End Sub

    <Fact>
    Public Sub IndexTimeSetsTheIntervalAndIsRefusedOutOfBounds()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CR")
            Dim p As Chrom_Carousel = w.Page(Of Chrom_Carousel)()
            ' In seconds, the 6 minutes shown become 360.
            p.cboOptUOM(6).Text = "s"
            Assert.Equal("360", p.txtOpt(6).Text)
            Assert.Empty(TypeIn(p.txtOpt(6), "60"))
            Assert.Equal(60.0, w.Var("CR.Index_Time").Value)
            ' An index time of 60 s sets the interval to 10, one sixth again.
            Assert.Equal(10.0, w.App.Simulation.CommunicationInterval)
            Assert.Equal({"The value you have entered is invalid. Please enter an Indexing Time greater than 0 and less than or equal to 6000"}, TypeIn(p.txtOpt(6), "0"))
            Assert.Empty(TypeIn(p.txtOpt(7), "7"))
            Assert.Equal(7.0, CDbl(w.Var("CR.Qrfsmb").Value("ml/min")), 9)
            ' The recycle flow change leaves the interval unchanged.
            Assert.Equal(10.0, w.App.Simulation.CommunicationInterval)
        End Using
    End Sub

    <Fact>
    Public Sub ResetSetsTheValveToIdentityOnlyWhenReadyOrPausedAndConfirmed()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "CR")
            Dim p As Chrom_Carousel = w.Page(Of Chrom_Carousel)()
            w.App.Simulation.State = "Running"
            ' A running simulation refuses the reset outright; in Ready, the page asks for
            ' confirmation first.
            Assert.Equal({"Simulation is running!" & vbNewLine & "Pause before resetting."}, Dialogs(Sub() p.cmdMain(2).PerformClick()))
            w.App.Simulation.State = "Ready"
            Assert.Equal({"Do you really want to reset" & vbNewLine & "the rotary valve position?"}, Dialogs(Sub() p.cmdMain(2).PerformClick(), DialogResult.No))
            ' Answering No leaves the valve as loaded.
            Assert.Equal({2, 3, 4, 1}, PortMap(w, "CR", 4))
            ' Confirming shows two message boxes, and the valve ends at identity.
            Assert.Equal(2, Dialogs(Sub() p.cmdMain(2).PerformClick(), DialogResult.Yes).Count)
            Assert.Equal({1, 2, 3, 4}, PortMap(w, "CR", 4))
            ' The index map becomes the identity matrix, read row by row.
            Assert.Equal({1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1}, IndexMap(w, "CR", 4))
        End Using
    End Sub

    <Fact>
    Public Sub IonXCarouselSetsItsOptionsAndResetsTheValveWhenPaused()
        Using w As New FarmWindow("SeparatorPages.flowsheet", "IR")
            Dim p As IonX_Carousel = w.Page(Of IonX_Carousel)()
            Assert.True(p.Visible)
            Assert.True(CBool(w.Var("IR.SetCycleTime").Value))
            Assert.Equal({"Manual", "3", "3", "6"}, {p.cboOpt(2).Text, p.txtOpt(3).Text, p.txtOpt(5).Text, p.txtOpt(6).Text})
            ' With Manual index control, the index box is on and the time and flow boxes are off.
            Assert.Equal({True, False, False}, {p.txtOpt(5).Enabled, p.txtOpt(6).Enabled, p.txtOpt(7).Enabled})
            p.cboOpt(2).Text = "Timed"
            Assert.Equal({False, True}, {p.txtOpt(5).Enabled, p.txtOpt(6).Enabled})
            ' Here the recycle flow option starts off, so the click turns it on and enables its
            ' box.
            Raise(p.chkOpt(4), "OnClick", EventArgs.Empty)
            Assert.True(CBool(w.Var("IR.Provide_Recycle_Flowrate").Value))
            Assert.True(p.txtOpt(7).Enabled)
            p.cboOpt(0).Text = "True moving bed (TMB)"
            Assert.Equal("Steady State", w.App.Simulation.RunMode)
            ' Two minutes give an interval of 20, one sixth of 120 s.
            Assert.Empty(TypeIn(p.txtOpt(6), "2"))
            Assert.Equal(20.0, w.App.Simulation.CommunicationInterval)
            Assert.Equal({"The value you have entered is not" & vbNewLine & "an integer or in the range 1 to 50"}, TypeIn(p.txtOpt(3), "51"))
            Assert.Equal({"The value you have entered is not" & vbNewLine & "an integer or in the range 1 to 50"}, TypeIn(p.txtOpt(3), "1e10"))
            Assert.Equal(3, w.Var("IR.Number_Columns").Value)
            w.App.Simulation.State = "Paused"
            ' In Paused the reset is allowed, and confirming shows two message boxes.
            Assert.Equal(2, Dialogs(Sub() p.cmdMain(2).PerformClick(), DialogResult.Yes).Count)
            Assert.Equal({1, 2, 3}, PortMap(w, "IR", 3))
            ' The 3 by 3 index map is read row by row and must be the identity matrix.
            Assert.Equal({1, 0, 0, 0, 1, 0, 0, 0, 1}, IndexMap(w, "IR", 3))
        End Using
    End Sub

End Class
