Imports System.Windows.Forms
Imports VALDETOR
Imports Xunit

''' <summary>
''' Each test opens CCCSep.flowsheet in a FarmWindow and drives the Chrom_CCCSep page only through
''' its controls, timers and dialog answers. It then checks the page's controls and the simulation
''' variables read back through w.Var.
''' </summary>
Public Class CCCSepTests

    ''' <summary>Points at port n of the vessel picture and clicks it, as the user does.</summary>
    Private Shared Sub ClickPort(ByVal p As Chrom_CCCSep, ByVal n As Integer, ByVal ports As Integer)
        p.pbxSMB.Refresh()
        Dim r As Drawing.Rectangle = p.pbxSMB.ClientRectangle
        ' The ports are spread evenly down the picture between margins of a quarter of (width - 1)
        ' at the top and bottom. For a 101 by 250 picture with 4 ports and n = 3: startY = 25, the
        ' span is 250 - 50 = 200, the step is 200 / 4 = 50, and y = 25 + 50 * 2 = 125.
        Dim startY As Single = (r.Width - 1) / 4.0F
        Dim y As Single = startY + (r.Height - (r.Width - 1) / 2.0F) / ports * (n - 1)
        ' The click carries no position, so which port is picked depends on the mouse-move raised
        ' just before it, at x = 20 and the computed y.
        Raise(p.pbxSMB, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 20, CInt(y), 0))
        Raise(p.pbxSMB, "OnClick", EventArgs.Empty)
    End Sub

    Private Shared Function Cells(ByVal g As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal row As Integer) As String()
        ' Gives one row's cell values as strings in column order, across every column of the first
        ' band, so a whole grid row can be compared at once.
        Return Enumerable.Range(0, g.DisplayLayout.Bands(0).Columns.Count).Select(Function(c) CStr(g.Rows(row).Cells(c).Value)).ToArray()
    End Function

    <Fact>
    Public Sub OpensAsTheDefaultPageOwningTheCycleTimeAndShowsTheOptions()
        Using w As New FarmWindow("CCCSep.flowsheet", "CCC1")
            Dim p = w.Page(Of Chrom_CCCSep)()
            Assert.True(p.Visible)
            Assert.Equal("Visible", w.Farm.Chrom_Layer.Tag)
            Assert.Equal(True, w.Var("CCC1.SetCycleTime").Value)
            ' The six option combos are sorted by their array index so their texts line up with
            ' the expected list.
            Assert.Equal({"Dynamic", "min", "ml/min", "Simulated Moving Bed", "Closed", "ml"}, p.cboOption.Cast(Of ComboBox).OrderBy(Function(c) p.cboOption.GetIndex(c)).Select(Function(c) c.Text))
            Assert.Equal({"Simulated Moving Bed", "True Moving Bed"}, p.cboOption(3).Items.Cast(Of String)())
            Assert.Equal({"2", "10", "5"}, {p.txtOption(0).Text, p.txtOption(1).Text, p.txtOption(2).Text})
            Assert.Equal({"4", "(3 to 30 only)"}, {p.txtNumLayers.Text, p.lblLimitLayers.Text})
        End Using
    End Sub

    <Fact>
    Public Sub TheCycleTimeStaysWithAnotherOwnerOrWithAnOrganizer()
        ' Runs twice: first with RC1 owning the cycle time, then again with V1 turned into a
        ' Cycle_Organizer. In neither case does CCC1 take the cycle time, and RC1 keeps it only
        ' when there is no organizer.
        For Each organizer As Boolean In {False, True}
            Using w As New FarmWindow("CCCSep.flowsheet")
                w.Var("RC1.SetCycleTime").Value = True
                If organizer Then w.App.Simulation.Flowsheet.Blocks("V1").TypeName = "Cycle_Organizer"
                Dialogs(Sub() w.OpenFromChooser(0, "CCC1"))
                Assert.True(w.Page(Of Chrom_CCCSep)().Visible)
                Assert.Equal(False, w.Var("CCC1.SetCycleTime").Value)
                Assert.Equal(Not organizer, w.Var("RC1.SetCycleTime").Value)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub TheColumnCountRunsFromTheStreamCountTo30AndMovesPortsBeyondIt()
        Using w As New FarmWindow("CCCSep.flowsheet", "CCC1")
            Dim p = w.Page(Of Chrom_CCCSep)()
            ' The cases are one below the minimum, one above the maximum, a value far out and
            ' non-numeric text. Each must give exactly one message and leave the box at its
            ' previous 4.
            For Each bad In {"2", "31", "40000", "x"}
                Dim texts = TypeIn(p.txtNumLayers, bad)
                Assert.Equal(If(bad = "x", "The value you have entered is not numeric", "You must have 3 to 30 columns in the unit"), texts.Single())
                Assert.Equal("4", p.txtNumLayers.Text)
            Next
            ' Port 4 of D1 lies beyond 3 columns: it moves to the highest free port.
            Dim moved = TypeIn(p.txtNumLayers, "3")
            Assert.Equal(3, w.Var("CCC1.Number_Ports").Value)
            Assert.StartsWith("Invalid port assignments where found.", moved.Single())
            ' D1's inlet moves from port 4 to port 3, the highest port that still exists.
            Assert.Equal(3, w.Var("CCC1.Initial_Inlet_Port(""D1"")").Value)
        End Using
    End Sub

    <Fact>
    Public Sub TwoInletsBothUnconnectedAreNoClash()
        Using w As New FarmWindow("CCCSep.flowsheet")
            ' A port value of 0 means unconnected, so two inlets both at 0 must not be reported as
            ' sharing a port when the page opens.
            w.Var("CCC1.Initial_Inlet_Port(""F1"")").Value = 0
            w.Var("CCC1.Initial_Inlet_Port(""D1"")").Value = 0
            Dim texts = Dialogs(Sub() w.OpenFromChooser(0, "CCC1"))
            Assert.DoesNotContain(texts, Function(t) t.StartsWith("Invalid port assignments"))
        End Using
    End Sub

    <Fact>
    Public Sub OptionsAreWrittenInTheirUnitsWithinTheirBounds()
        Using w As New FarmWindow("CCCSep.flowsheet", "CCC1")
            Dim p = w.Page(Of Chrom_CCCSep)()
            Dim texts = TypeIn(p.txtOption(1), "500")
            ' Line breaks are normalised to vbLf so the message compares whatever line ending it
            ' uses.
            Assert.Equal("The value you have provided for" & vbLf & "Port switching intervalis beyond" & vbLf & "the bounds of 1 to 100", texts.Single().Replace(vbCrLf, vbLf))
            Assert.Equal("10", p.txtOption(1).Text)
            p.cboOption(1).SelectedIndex = p.cboOption(1).Items.IndexOf("s")
            ' Changing the units from min to s converts the shown value as well: 10 min becomes
            ' 600 s.
            Assert.Equal({"s", "600"}, {w.Var("CCC1.Switch_Time").Units, p.txtOption(1).Text})
            TypeIn(p.txtOption(1), "1200")
            ' 1200 typed in seconds is stored as 20 minutes.
            Assert.Equal(20.0, w.Var("CCC1.Switch_Time").Value("min"))
            p.cboOption(0).SelectedIndex = 1
            Assert.Equal("Instantaneous", w.Var("CCC1.Port_Material_Balance").Value)
            Assert.False(p.txtOption(0).Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TheVesselPictureAssignsAStreamToAPortAndShowsTheCurrentPorts()
        Using w As New FarmWindow("CCCSep.flowsheet", "CCC1")
            Dim p = w.Page(Of Chrom_CCCSep)()
            ClickPort(p, 4, 4)
            Assert.True(p.cboPort.Visible)
            Assert.Equal({"Unconnected", "FEED - In", "PUMP - In", "PROD - Out"}, p.cboPort.Items.Cast(Of String)())
            ' Index 3 is "PROD - Out". The confirmation is answered Yes, so P1's outlet moves to
            ' port 4 and the grid's PROD row shows 4 in its second column.
            Dim texts = Dialogs(Sub() p.cboPort.SelectedIndex = 3, DialogResult.Yes)
            Assert.StartsWith("Do you really want to change", texts.Single())
            Assert.Equal(4, w.Var("CCC1.Initial_Outlet_Port(""P1"")").Value)
            Assert.Equal("4", Cells(p.UltraGridPort, 2)(1))
            ' Running, the grid shows the port maps and the picture is locked.
            w.App.Simulation.State = "Running"
            w.App.Simulation.Time = 5
            ' The timer tick is raised directly once the state is Running at time 5. This refills
            ' the port grid and disables the picture so no port can be picked during the run.
            Raise(p.tmrRunMode, "OnTick", EventArgs.Empty)
            Assert.Equal({"FEED - In", "1", "2"}, Cells(p.UltraGridPort, 0))
            Assert.Equal({"PROD - Out", "4", "3"}, Cells(p.UltraGridPort, 2))
            Assert.False(p.pbxSMB.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub APortTakesOneStreamEachWayAndPort1NeedsAnInlet()
        Using w As New FarmWindow("CCCSep.flowsheet", "CCC1")
            Dim p = w.Page(Of Chrom_CCCSep)()
            ClickPort(p, 1, 4)
            ' Answering No to the confirmation leaves D1 on its port 4.
            Dialogs(Sub() p.cboPort.SelectedIndex = 2, DialogResult.No)
            Assert.Equal(4, w.Var("CCC1.Initial_Inlet_Port(""D1"")").Value)
            ClickPort(p, 1, 4)
            Assert.Single(Dialogs(Sub() p.cboPort.SelectedIndex = 2, DialogResult.Yes))
            ' With Yes, D1 takes port 1 and F1, the inlet that was on port 1, becomes unconnected
            ' (0), because a port takes one inlet.
            Assert.Equal({1, 0}, {CInt(w.Var("CCC1.Initial_Inlet_Port(""D1"")").Value), CInt(w.Var("CCC1.Initial_Inlet_Port(""F1"")").Value)})
            ClickPort(p, 1, 4)
            Dim texts = Dialogs(Sub() p.cboPort.SelectedIndex = 0, DialogResult.Yes)
            ' Two or more dialogs appear here, the confirmation and then the error, so only the
            ' last is checked. The unconnect still goes through, leaving D1 at 0.
            Assert.Equal("No inlet stream is" & vbLf & "connected to port 1!" & vbLf & vbLf & "Please correct.", texts.Last().Replace(vbCrLf, vbLf))
            Assert.Equal(0, w.Var("CCC1.Initial_Inlet_Port(""D1"")").Value)
        End Using
    End Sub

    <Fact>
    Public Sub TheSpecsTabSetsFlowAndPressureSpecs()
        Using w As New FarmWindow("CCCSep.flowsheet", "CCC1")
            Dim p = w.Page(Of Chrom_CCCSep)()
            p.stbMain.SelectedIndex = 1
            ' Only visible check boxes are counted, one per stream, in array index order.
            Assert.Equal({"FEED", "PUMP", "PROD"}, p.chkFSpec.Cast(Of CheckBox).Where(Function(c) c.Visible).OrderBy(Function(c) p.chkFSpec.GetIndex(c)).Select(Function(c) c.Text))
            Assert.Equal({True, False, False}, {p.chkFSpec(0).Checked, p.chkFSpec(1).Checked, p.chkFSpec(2).Checked})
            Assert.Equal({False, True, False, True}, {p.chkPSpec(0).Checked, p.chkPSpec(1).Checked, p.chkPSpec(2).Checked, p.chkPSpec(20).Checked})
            p.chkFSpec(1).CheckState = CheckState.Checked
            p.chkPSpec(0).CheckState = CheckState.Checked
            p.chkPSpec(20).CheckState = CheckState.Unchecked
            ' The check boxes map to specs as follows: chkFSpec(1) to PUMP.flowrate, chkPSpec(0)
            ' to FEED.Pressure, and chkPSpec(20) to CCC1.Recycle_Pressure.
            Assert.Equal({"Fixed", "Fixed", "Free"}, {w.Var("PUMP.flowrate").Spec, w.Var("FEED.Pressure").Spec, w.Var("CCC1.Recycle_Pressure").Spec})
        End Using
    End Sub

    <Fact>
    Public Sub TheReportTabTogglesReportingFillsTheGridsAndResets()
        Using w As New FarmWindow("CCCSep.flowsheet", "CCC1")
            Dim p = w.Page(Of Chrom_CCCSep)()
            p.stbMain.SelectedIndex = 2
            p.chkReport.CheckState = CheckState.Checked
            Assert.Equal(True, w.Var("Global.Reporting").Value)
            Assert.Equal({"FEED", "1.2000e1", "ml", "2.5000e-1", ""}, Cells(p.UltraGridRepTotal, 0))
            Assert.Equal({"FEED", "2.0000e0", "3.0000e0", "g/l"}, Cells(p.UltraGridRepComp, 0))
            p.optRepTotal(1).Checked = True
            p.optRepComp(1).Checked = True
            Assert.Equal({"PROD", "1.0000e0", "ml", "1.0000e-1", ""}, Cells(p.UltraGridRepTotal, 1))
            Assert.Equal({"FEED", "5.0000e-1", "7.5000e-1", "g/l"}, Cells(p.UltraGridRepComp, 0))
            p.optRepType(1).Checked = True
            Assert.Equal({"FEED", "45.0000%", "55.0000%", "%"}, Cells(p.UltraGridRepComp, 0))
            p.optRepComp(0).Checked = True
            ' In percent mode each component is a share of the row's sum: FEED's 2.0 and 3.0 g/l
            ' out of 5.0 give 40% and 60%.
            Assert.Equal({"FEED", "40.0000%", "60.0000%", "%"}, Cells(p.UltraGridRepComp, 0))
            p.cmdReset.PerformClick()
            ' Reset sets the accumulated totals and compositions back to zero.
            Assert.Equal({0, 0, 0}, {CInt(w.Var("FEED.Total_Material").Value), CInt(w.Var("PROD.CTotal_Component(""B"")").Value), CInt(w.Var("PROD.CAverage_Composition(""A"")").Value)})
            p.chkReport.CheckState = CheckState.Unchecked
            ' Both values are compared as strings so one array can hold the variable value and the
            ' button's Enabled state. Turning reporting off also disables the accumulation button.
            Assert.Equal({"False", "False"}, {CStr(w.Var("Global.Reporting").Value), CStr(p.cmdAccum.Enabled)})
        End Using
    End Sub

    <Fact>
    Public Sub TheComponentListComboSwitchesTheUnitsListAndTheReportColumns()
        Using w As New FarmWindow("CCCSep.flowsheet", "CCC1")
            Dim p = w.Page(Of Chrom_CCCSep)()
            Assert.Equal({"Default", "Salts"}, p.cboCompList.Items.Cast(Of String)())
            Assert.Equal("Default", p.cboCompList.Text)
            p.cboCompList.SelectedIndex = 1
            Dim block = w.App.Simulation.Flowsheet.Blocks("CCC1")
            Assert.Equal({"Salts", "Na", "Cl", "Water"}, {block.ComponentList.Value}.Concat(block.ComponentList.Components))
            ' Choosing another list changes the block's component list. The composition grid is
            ' rebuilt as Block, one column per component, then Units.
            Assert.Equal({"Block", "Na", "Cl", "Water", "Units"}, p.UltraGridRepComp.DisplayLayout.Bands(0).Columns.Cast(Of Infragistics.Win.UltraWinGrid.UltraGridColumn).Select(Function(c) c.Key))
        End Using
    End Sub

    <Fact>
    Public Sub TheButtonsAskTheHostForTheViewsAndHelp()
        Using w As New FarmWindow("CCCSep.flowsheet", "CCC1")
            Dim p = w.Page(Of Chrom_CCCSep)()
            p.cmdHelp(0).PerformClick()
            p.stbMain.SelectedIndex = 1
            p.cmdFPSepc.PerformClick()
            p.stbMain.SelectedIndex = 2
            p.chkReport.CheckState = CheckState.Checked
            p.cmdAccum.PerformClick()
            ' w.App.Calls records each request the page makes to the host, in order. The flow and
            ' pressure button opens Specify for every stream and block, and CCC1's Specify_SMB
            ' form. Accumulation opens views only for FEED and PROD.
            Assert.Equal({"ShowContextHelp chmlibref>ref 127",
                          "LaunchFormView FEED.Specify", "LaunchFormView PUMP.Specify", "LaunchFormView PROD.Specify",
                          "LaunchFormView V1.Specify", "LaunchFormView RC1.Specify", "LaunchFormView CCC1.Specify_SMB",
                          "LaunchFormView FEED.Accumulation", "LaunchFormView PROD.Accumulation"}, w.App.Calls)
        End Using
    End Sub
End Class
