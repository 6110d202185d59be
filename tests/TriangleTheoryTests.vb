Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports VALDETOR
Imports VALDETOR.TriangleTheory
Imports Xunit

''' <summary>
''' The Triangle Theory view (TriTContainer) on the chrom_ccc_separator2 block TT1 of
''' TriangleTheory.flowsheet: linear isotherm H = 3 (A) and 1 (B), column 50 cm x 2.546 cm,
''' ei 0.42, ep 0.21; the shown flows are in l/min and the switch time in min.
''' </summary>
Public Class TriangleTheoryTests

    ''' <summary>
    ''' Bed volume in ml, since cm³ equal ml: 50 · π · 1.273² ≈ 254.55 ml. Both Flow and the
    ''' mode-two check below rely on it.
    ''' </summary>
    Private Const BV As Double = 50 * Math.PI * (2.546 / 2) ^ 2 ' ml
    ''' <summary>
    ''' Total voidage ei + ep(1 − ei) = 0.42 + 0.21 · 0.58 = 0.5418. It is the et in m = (Q dt / BV
    ''' − et) / (1 − et).
    ''' </summary>
    Private Const et As Double = 0.42 + 0.21 * (1 - 0.42)

    <Fact>
    Public Sub UpdateSeparationPlaneGivesTheLinearTriangleWritesItToTriTAndAClickSetsThePoint()
        ' Using disposes the window at the end of each test, so every test starts from a freshly
        ' opened flowsheet.
        Using w As FarmWindow = Open()
            Dim v As MainView = View(w)
            v.tabMain.SelectedTab = v.tpgSepPlane
            ' Dialogs runs the click and returns the message texts it raised; an empty list means
            ' the plane solved without complaint.
            Assert.Empty(Dialogs(Sub() v.btnUpdatePlane.PerformClick()))

            ' By hand: m1 > HA = 3, -ep/(1-ep) < m4 < HB = 1, vertex w = (HB, HA) = (1, 3).
            Near(3, v.txtSolPlaneM1LimitL.Text)
            ' The lower bound of m4 is −0.21 / 0.79 ≈ −0.2658.
            Near(-0.21 / 0.79, v.txtSolPlaneM4LimitL.Text)
            Near(1, v.txtSolPlaneM4LimitH.Text)
            ' The point boxes show the vertex as plain text, with m1 and m4 at HA and HB: the same
            ' optimum that Solved relies on.
            Assert.Equal({"3", "1", "3", "1"}, {v.txtSolPlaneM1.Text, v.txtSolPlaneM2.Text, v.txtSolPlaneM3.Text, v.txtSolPlaneM4.Text})
            ' The same seven values are written to TriT. The order of the names matches the
            ' expected array one to one.
            Assert.Equal({3.0, 1.0, 3.0, 1.0, 3.0, -0.21 / (1 - 0.21), 1.0}, {"m1", "m2", "m3", "m4", "m1min", "m4min", "m4max"}.Select(Function(m) CDbl(w.Var("TT1.TriT." & m).Value)))

            ' The triangle is drawn: its side m2 = HB runs from b (1, 1) up to w (1, 3).
            Dim p As Panel = v.pnlDrawPlane
            ' DrawToBitmap renders the panel off screen, so the check reads the drawing itself and
            ' not the screen.
            Using shot As New Bitmap(p.Width, p.Height)
                p.DrawToBitmap(shot, New Rectangle(0, 0, p.Width, p.Height))
                Dim x As Integer = CInt(Math.Round(p.Width * (1 - 0.8) / 2.4))
                ' Half the height is m3 = 0.8 + 2.4 · 0.5 = 2.0, which lies on the side between b
                ' (m3 = 1) and w (m3 = 3). That pixel must be the dark blue line.
                Assert.Equal(Color.DarkBlue.ToArgb(), shot.GetPixel(x, p.Height \ 2).ToArgb())
            End Using

            ' A click inside the triangle sets the operating point (m2, m3) and its flows.
            MouseDown(p, p.Width \ 2, p.Height \ 4)
            ' Integer division reproduces the pixel actually passed. With an even width, x = W\2
            ' gives m2 = 0.8 + 1.2 = 2.0.
            Near(0.8 + 2.4 * (p.Width \ 2) / p.Width, v.txtSolPlaneM2.Text)
            ' The y axis grows downward, hence 1 − y/H: y = H\4 gives m3 = 0.8 + 2.4 · 0.75 = 2.6.
            ' The point (2, 2.6) lies inside the triangle.
            Near(0.8 + 2.4 * (1 - (p.Height \ 4) / p.Height), v.txtSolPlaneM3.Text)
            ' The zone-2 flow is recomputed from the shown m2 at the default switch time of 10
            ' min. For m2 = 2: 254.55 · (0.9164 + 0.5418) / 10 / 1000 ≈ 0.03712 l/min.
            Near(Flow(CDbl(v.txtSolPlaneM2.Text), 10), v.txtZoneFlow2.Text)
        End Using
    End Sub

    ' The other isotherm panels; the first test solves the linear one.
    <Theory>
    <InlineData("Extended Langmuir", 165 * 0.0321)>
    <InlineData("Linear with Extended Langmuir", 2.62 + 9.67 * 0.127)>
    <InlineData("Dual-Site Langmuir", 80 * 0.0466 + 0.1 * 3)>
    <InlineData("Stoichiometric Equilibrium", 2.67 / 2.21)>
    Public Sub EachIsothermPanelSolvesItsPlane(ByVal isotherm As String, ByVal m1min As Double)
        Using w As FarmWindow = Open()
            Dim v As MainView = View(w)
            v.tabMain.SelectedTab = v.tpgColumnConfig
            ' The isotherm type is chosen on the column tab, which swaps the panel, before the
            ' plane is solved on its own tab.
            v.cboIsothermType.SelectedItem = isotherm
            v.tabMain.SelectedTab = v.tpgSepPlane
            Assert.Empty(Dialogs(Sub() v.btnUpdatePlane.PerformClick()))

            ' TriT keeps the type under the same text the combo shows.
            Assert.Equal(isotherm, w.Var("TT1.TriT.IsothermType").Value)
            Near(m1min, v.txtSolPlaneM1LimitL.Text)
            Near(m1min, w.Var("TT1.TriT.m1min").Value)
            ' The optimum: m1 at its lower and m4 at its upper bound, (m2, m3) the vertex w above the diagonal.
            Assert.Equal(v.txtSolPlaneM1LimitL.Text, v.txtSolPlaneM1.Text)
            Assert.Equal(v.txtSolPlaneM4LimitH.Text, v.txtSolPlaneM4.Text)
            Assert.True(CDbl(v.txtSolPlaneM2.Text) < CDbl(v.txtSolPlaneM3.Text))
        End Using
    End Sub

    ' The panel of the chosen isotherm shows the values kept in TriT, on opening and after a change
    ' of type, and the plane is solved with them: m1 > HA, m4 < HB.
    <Fact>
    Public Sub TheIsothermPanelShowsTheStoredValuesAndThePlaneUsesThem()
        ' The window is built directly, not via Open, so the TriT values are in place before the
        ' page is first shown.
        Using w As New FarmWindow("TriangleTheory.flowsheet", "TT1")
            w.Var("TT1.TriT.HenryHigh").Value = 0.62
            w.Var("TT1.TriT.HenryLow").Value = 0.28
            w.Var("TT1.TriT.QmHigh").Value = 100.0
            w.Farm.TriTContainer.PerformClick()
            Dim v As MainView = Solved(w)
            Dim panel As DisplayLinear = v.pnlIsotherm.Controls.OfType(Of DisplayLinear)().Single()
            ' The stored Henry constants appear unchanged in the panel on opening.
            Assert.Equal({"0.62", "0.28"}, {panel.txtLinearHA.Text, panel.txtLinearHB.Text})
            Near(0.62, v.txtSolPlaneM1LimitL.Text)
            Near(0.28, v.txtSolPlaneM4LimitH.Text)

            v.cboIsothermType.SelectedItem = "Extended Langmuir"
            Assert.Equal("100", v.pnlIsotherm.Controls.OfType(Of DisplayLangmuir)().Single().txtqmA.Text)
        End Using
    End Sub

    ' An entry in the panel goes to the plane's isotherm: HA = 0.5 < HB is reported.
    <Fact>
    Public Sub AnIsothermEntryGoesToThePlane()
        Using w As FarmWindow = Open()
            Dim v As MainView = Solved(w)
            Dim panel As DisplayLinear = v.pnlIsotherm.Controls.OfType(Of DisplayLinear)().Single()
            ' HA = 0.5 below HB = 1 raises exactly one message.
            Assert.StartsWith("The component B has a", Assert.Single(StartEditingAndTypeIn(panel.txtLinearHA, "0.5")))
            ' Despite the message, the value still reaches the plane. Henry(0) holds component A.
            Assert.Equal(0.5, panel.SolutionPlane.theIsotherm.Henry(0))
        End Using
    End Sub

    ' Lambda loaded from the model is the mean of IP(1) of A and B (3 and 1), however often it is
    ' loaded; on a mass basis the plane's offset is lambda times the packing density.
    <Fact>
    Public Sub TheModifiedLangmuirLambdaIsTheModelsMeanAndScaledOnAMassBasis()
        Using w As FarmWindow = Open()
            w.Var("TT1.IP(2,A)").Value = 9.67
            w.Var("TT1.IP(3,A)").Value = 0.127
            w.Var("TT1.IP(2,B)").Value = 9.67
            w.Var("TT1.IP(3,B)").Value = 0.045
            ' The first load's panel is dropped. Its only purpose is the repeated load that the
            ' later assertions check against.
            LoadFromUnit(Of DisplayModifiedLangmuir)(w, "Linear with Extended Langmuir")
            Dim panel As DisplayModifiedLangmuir = LoadFromUnit(Of DisplayModifiedLangmuir)(w, "Linear with Extended Langmuir")
            Assert.Equal("2", panel.txtLambda.Text)
            Assert.Equal(2.0, w.Var("TT1.TriT.Lambda").Value)

            View(w).chkMassBased.Checked = True
            ' Exact equality: the offset is 2 · 1490 = 2980, with no rounding.
            Assert.Equal(2.0 * 1490, panel.SolutionPlane.Offset)
        End Using
    End Sub

    <Fact>
    Public Sub TheStoichiometricPanelStoresTheChosenDesorbent()
        Using w As FarmWindow = Open()
            w.Var("TT1.IP(2,A)").Value = 2.67
            w.Var("TT1.IP(2,B)").Value = 1.0
            ' Choosing a desorbent writes TriT at once; no commit button is pressed.
            LoadFromUnit(Of DisplayStiochiometric)(w, "Stoichiometric Equilibrium").cboDesorbComp.SelectedItem = "D"
            Assert.Equal("D", w.Var("TT1.TriT.Desorb").Value)
        End Using
    End Sub

    <Fact>
    Public Sub ModeOneGivesTheZoneAndExternalFlowsOfThePointAndOneFlow()
        Using w As FarmWindow = Open()
            Dim v As MainView = Solved(w)
            v.tabMain.SelectedTab = v.tpgOpCond
            ' This is entered on the operating-conditions tab with the point still at the optimum
            ' (3, 1, 3, 1).
            StartEditingAndTypeIn(v.txtSwitchTime, "5")

            ' Flow(3, 5) ≈ 0.097564 and Flow(1, 5) ≈ 0.050910 l/min. Because m1 = m3 and m2 = m4,
            ' the desorbent, extract, feed and raffinate flows all come to ≈ 0.046654 l/min.
            Dim q() As Double = {Flow(3, 5), Flow(1, 5), Flow(3, 5), Flow(1, 5)}
            Near(q(0), v.txtZoneFlow1.Text)
            Near(q(1), v.txtZoneFlow2.Text)
            Near(q(0) - q(3), v.txtDRate.Text)
            Near(q(0) - q(1), v.txtERate.Text)
            Near(q(2) - q(1), v.txtFRate.Text)
            Near(q(2) - q(3), v.txtRRate.Text)
            Near(q(3), v.txtRecRate.Text)
            Near(5, w.Var("TT1.TriT.SwitchInterval").Value)
            Near(q(0), w.Var("TT1.TriT.Zone1Flow").Value)
            ' Escape in a box not being edited leaves it alone.
            Raise(v.txtDRate, "OnKeyPress", New KeyPressEventArgs(ChrW(27)))
            Near(q(0) - q(3), v.txtDRate.Text)

            ' With the desorbent flow given instead, the switch time follows from it.
            v.optDRate.PerformClick()
            StartEditingAndTypeIn(v.txtDRate, "0.05")
            ' With dt = 1, Flow gives the zone volumes per switch. So dt = (0.48782 − 0.25455) /
            ' 0.05 ≈ 4.665 min.
            Near((Flow(3, 1) - Flow(1, 1)) / 0.05, v.txtSwitchTime.Text)
            ' The switch time is now derived, so its box stops taking input.
            Assert.True(v.txtSwitchTime.ReadOnly)
            Assert.Equal(True, w.Var("TT1.TriT.DesorbFlowSet").Value)
        End Using
    End Sub

    <Fact>
    Public Sub ModeTwoSolvesThePointFromTheSwitchTimeAndTheExternalFlows()
        Using w As FarmWindow = Open()
            Dim v As MainView = Solved(w)
            v.tabMain.SelectedTab = v.tpgOpCond
            ' Mode two forces the desorbent option and locks the m boxes, since the point is now
            ' solved from the flows.
            v.optOPCondCond.PerformClick()
            Assert.True(v.optDRate.Checked)
            Assert.True(v.txtSolPlaneM1.ReadOnly)
            ' The first three flows are assigned as plain text with no key press. The solve is
            ' expected after the Enter in the recycle box.
            v.txtERate.Text = "0.02"
            v.txtFRate.Text = "0.01"
            v.txtRRate.Text = "0.015"
            StartEditingAndTypeIn(v.txtRecRate, "0.025")

            ' Q4 = Qrec, Q3 = Q4 + Qr, Q2 = Q3 - Qf, Q1 = Q2 + Qe, Qd = Q1 - Q4; m = (Q dt / BV - et) / (1 - et)
            Dim q() As Double = {50, 30, 40, 25}
            Dim boxes() As TextBox = {v.txtSolPlaneM1, v.txtSolPlaneM2, v.txtSolPlaneM3, v.txtSolPlaneM4}
            For j As Integer = 0 To 3
                ' At dt = 10 min, m1 = (500 / 254.55 − 0.5418) / 0.4582 ≈ 3.104. The loop checks
                ' all four zones the same way.
                Near((q(j) * 10 / BV - et) / (1 - et), boxes(j).Text)
            Next
            Near(0.025, v.txtDRate.Text)
            ' Q3 = 40 ml/min appears in l/min as 0.04.
            Near(0.04, v.txtZoneFlow3.Text)
            Assert.Equal(True, w.Var("TT1.TriT.SetOpCond").Value)
            ' The two mode flags are exclusive: setting conditions clears the point flag.
            Assert.Equal(False, w.Var("TT1.TriT.SetOpPoint").Value)
        End Using
    End Sub

    <Fact>
    Public Sub AnOperatingPointOutsideTheLimitsShowsTheErrorMark()
        Using w As FarmWindow = Open()
            Dim v As MainView = Solved(w)
            ' m1 = 2 is below its lower limit of 3. The error sits on the label
            ' lblSolPlaneM1LimitH, and the tab icon turns on.
            StartEditingAndTypeIn(v.txtSolPlaneM1, "2")
            Assert.Equal("Current value of m1 is outside limits", ErrorOf(v, v.lblSolPlaneM1LimitH))
            Assert.Equal(0, v.tpgSepPlane.ImageIndex)

            StartEditingAndTypeIn(v.txtSolPlaneM1, "4")
            ' m4 = 1.5 lies above HB = 1.
            StartEditingAndTypeIn(v.txtSolPlaneM4, "1.5")
            Assert.Equal("", ErrorOf(v, v.lblSolPlaneM1LimitH))
            Assert.Equal("Current value of m4 is outside limits", ErrorOf(v, v.txtSolPlaneM4LimitH))

            ' m4 = 0.5 is inside (−0.266, 1). The error clears, and ImageIndex −1 removes the tab
            ' icon once no point error is left.
            StartEditingAndTypeIn(v.txtSolPlaneM4, "0.5")
            Assert.Equal("", ErrorOf(v, v.txtSolPlaneM4LimitH))
            Assert.Equal(-1, v.tpgSepPlane.ImageIndex)
        End Using
    End Sub

    <Fact>
    Public Sub EntriesThePageRefusesGiveAMessageAndTheLastValue()
        Using w As FarmWindow = Open()
            Dim v As MainView = Solved(w)
            v.tabMain.SelectedTab = v.tpgOpCond
            Assert.Equal({"Please enter a valid number > 0"}, StartEditingAndTypeIn(v.txtSwitchTime, "-1"))
            ' The refused entry restores the last valid switch time, the default of 10 min.
            Assert.Equal("10", v.txtSwitchTime.Text)
            Assert.Equal({"Non-numeric entry! Please enter a valid number"}, StartEditingAndTypeIn(v.txtSwitchTime, "ten"))
            Assert.Equal("10", v.txtSwitchTime.Text)

            v.tabMain.SelectedTab = v.tpgColumnConfig
            ' The length is switched to metres first, so the restored text is 0.5 and not 50.
            Choose(v.cboColumnLUOM, "m")
            Assert.Equal({"Please enter a valid number > 0"}, StartEditingAndTypeIn(v.txtColumnL, "0"))
            Assert.Equal("0.5", v.txtColumnL.Text)

            ' An isotherm parameter outside its bounds in the triangle data is refused.
            Dim panel As DisplayLinear = v.pnlIsotherm.Controls.OfType(Of DisplayLinear)().Single()
            Assert.Equal({"New value is above the upper bound"}, StartEditingAndTypeIn(panel.txtLinearHA, "2000"))
            Assert.Equal("3", panel.txtLinearHA.Text)
            ' The out-of-bound value is not stored: TriT still holds 3.
            Assert.Equal(3.0, w.Var("TT1.TriT.HenryHigh").Value)

            ' So is text Double.Parse refuses; the next valid entry is taken.
            v.cboIsothermType.SelectedItem = "Extended Langmuir"
            Dim langmuir As DisplayLangmuir = v.pnlIsotherm.Controls.OfType(Of DisplayLangmuir)().Single()
            Assert.Equal({"Non-numeric entry! Please enter a valid number"}, StartEditingAndTypeIn(langmuir.txtqmA, "5-"))
            Assert.Equal("165", langmuir.txtqmA.Text)
            StartEditingAndTypeIn(langmuir.txtqmA, "200")
            ' After the refused text, the next valid entry goes through. With the same factor as
            ' the Extended Langmuir theory case, Henry(0) = 200 · 0.0321 = 6.42.
            Near(200 * 0.0321, langmuir.SolutionPlane.theIsotherm.Henry(0))
        End Using
    End Sub

    ' Left with Tab, a concentration that is not a number ends as with Enter: the message, the last
    ' value back and TriT unchanged.
    <Fact>
    Public Sub ANonNumericConcentrationLeftWithTabGetsTheLastValueBack()
        Using w As FarmWindow = Open()
            Dim v As MainView = View(w)
            StartEditingAndTypeIn(v.txtHighKeyCompConc, "3")
            StartEditingAndTypeIn(v.txtLowKeyCompConc, "25")
            ' DoEvents lets the focus change be processed before the text is altered behind it.
            v.txtHighKeyCompConc.Focus()
            Application.DoEvents()
            ' The text is set directly, with no key press or Enter, so only leaving the box can
            ' validate it.
            v.txtHighKeyCompConc.Text = "abc"
            ' Moving focus to the other box is what triggers the check and its message.
            Assert.Equal({"Non-numeric entry! Please enter a valid number"}, Dialogs(Sub() v.txtLowKeyCompConc.Focus()))
            Assert.Equal("3", v.txtHighKeyCompConc.Text)
            Assert.Equal(3.0, w.Var("TT1.TriT.MostAdsorbedValue").Value)
        End Using
    End Sub

    <Fact>
    Public Sub LoadDataReadsTheUnitAndCommitDataWritesItBack()
        Using w As FarmWindow = Open()
            Dim v As MainView = View(w)
            ' The unit is given values that differ from the defaults, so the load visibly changes
            ' every box checked below.
            w.Var("TT1.Hb").Value("cm") = 40
            w.Var("TT1.Db").Value("cm") = 3
            w.Var("TT1.Ei").Value = 0.4
            w.Var("TT1.IP(1,A)").Value = 4.0
            w.Var("TT1.IP(1,B)").Value = 2.0
            v.tabMain.SelectedTab = v.tpgColumnConfig
            Assert.Empty(Dialogs(Sub() v.cmdLoadData.PerformClick()))

            Dim panel As DisplayLinear = v.pnlIsotherm.Controls.OfType(Of DisplayLinear)().Single()
            Assert.Equal({"40", "3", "0.4", "0.21"}, {v.txtColumnL.Text, v.txtColumnDia.Text, v.txtColumnEi.Text, v.txtColumnEp.Text})
            Assert.Equal({"4", "2"}, {panel.txtLinearHA.Text, panel.txtLinearHB.Text})
            Assert.Equal({40.0, 3.0, 4.0}, {"Clength", "CDiam", "HenryHigh"}.Select(Function(m) CDbl(w.Var("TT1.TriT." & m).Value)))
            ' The loaded HA = 4 already moves m1's lower limit, with no Update click in this test.
            Near(4, v.txtSolPlaneM1LimitL.Text)

            StartEditingAndTypeIn(v.txtColumnL, "60")
            v.chkMassBased.Checked = True
            v.txtColumnRHOp.Text = "1200"
            ' HA is typed without Enter, and btnUpdatePlane2 is clicked after it, before the
            ' commit.
            panel.txtLinearHA.Text = "5"
            v.btnUpdatePlane2.PerformClick()
            v.cmdCommitData.PerformClick()
            Assert.Equal(60.0, w.Var("TT1.Hb").Value("cm"))
            Assert.Equal(1200.0, w.Var("TT1.RHOs").Value("kg/m3"))
            Assert.Equal(5.0, w.Var("TT1.IP(1,A)").Value)
            ' Committing a linear isotherm writes 0 to the second parameter.
            Assert.Equal(0.0, w.Var("TT1.IP(2,A)").Value)
            ' The mass-based check box decides the loading base written to the unit.
            Assert.Equal("Mass Base g/g", w.Var("TT1.IsothermLoadingBase").Value)
        End Using
    End Sub

    <Fact>
    Public Sub NonIdenticalColumnsAreAveragedOnLoadAndEachWrittenOnCommit()
        Using w As FarmWindow = Open()
            Dim v As MainView = View(w)
            w.Var("TT1.Column_Assumption").Value = "Non-Identical"
            ' Column 1 keeps the summary's 50 cm, so the loaded length is the mean (50 + 70) / 2 =
            ' 60.
            w.Var("TT1.Hb_Column(2)").Value("cm") = 70
            w.Var("TT1.IP_Column(1,1,A)").Value = 2.0
            w.Var("TT1.IP_Column(2,1,A)").Value = 4.0
            v.tabMain.SelectedTab = v.tpgColumnConfig
            Dialogs(Sub() v.cmdLoadData.PerformClick())
            Assert.Equal("60", v.txtColumnL.Text)
            Assert.Equal({60.0, 0.42, 0.21}, {"Clength", "ExtVoidage", "IntVoidage"}.Select(Function(m) CDbl(w.Var("TT1.TriT." & m).Value)))
            ' HA is likewise the mean of the two columns' IP(1): (2 + 4) / 2 = 3.
            Assert.Equal("3", v.pnlIsotherm.Controls.OfType(Of DisplayLinear)().Single().txtLinearHA.Text)

            v.cmdCommitData.PerformClick()
            ' The commit writes the averaged 60 cm and HA = 3 into every column, replacing 50/70
            ' and 2/4.
            Assert.Equal({60.0, 60.0}, {1, 2}.Select(Function(i) CDbl(w.Var("TT1.Hb_Column(" & i & ")").Value("cm"))))
            Assert.Equal({3.0, 3.0}, {1, 2}.Select(Function(i) CDbl(w.Var("TT1.IP_Column(" & i & ",1,A)").Value)))
        End Using
    End Sub

    <Fact>
    Public Sub CommitToFlowsheetWritesSwitchTimeRecycleAndTheChosenStreams()
        Using w As FarmWindow = Open()
            Dim v As MainView = View(w)
            v.cboDesorbStream.SelectedItem = "D1"
            v.cboFeedStream.SelectedItem = "F1"
            v.cboRaffinateStream.SelectedItem = "R1"
            StartEditingAndTypeIn(v.txtHighKeyCompConc, "3")
            StartEditingAndTypeIn(v.txtLowKeyCompConc, "1")
            v.tabMain.SelectedTab = v.tpgOpCond
            ' The transfer runs at the optimum and the default 10 min switch time.
            Dialogs(Sub() v.btnTransfer.PerformClick())

            Near(10, w.Var("TT1.Switch_Time").Value("min"))
            ' The recycle is Q4 = Flow(1, 10) ≈ 25.455 ml/min.
            Near(Flow(1, 10) * 1000, w.Var("TT1.Recycle_Flowrate").Value("ml/min"))
            ' Both the desorbent and the feed come to Q1 − Q4 = Q3 − Q2 ≈ 48.782 − 25.455 = 23.327
            ' ml/min.
            Near((Flow(3, 10) - Flow(1, 10)) * 1000, w.Var("D1.Flowrate").Value("ml/min"))
            Near((Flow(3, 10) - Flow(1, 10)) * 1000, w.Var("F1.Flowrate").Value("ml/min"))
            Assert.Equal({3.0, 1.0}, {"A", "B"}.Select(Function(c) CDbl(w.Var("F1.Component_Concentration(" & c & ")").Value("g/l"))))
            ' No extract stream was chosen, so the host logs this message instead.
            Assert.Contains("Msg No extract flowrate information transfered", w.App.Calls)
            ' E1's flow is expected at 1.0 ml/min, not at the extract flow Q1 − Q2 ≈ 23.327.
            Assert.Equal(1.0, w.Var("E1.Flowrate").Value("ml/min"))

            ' A feed given as overall concentration gets the key components' sum and fractions.
            w.Var("F1.FeedSpec").Value = "Overall Concentration"
            Dialogs(Sub() v.btnTransfer.PerformClick())
            ' The key concentrations sum to 3 + 1 = 4 g/l, giving fractions of 3/4 = 75 % and 1/4
            ' = 25 %.
            Assert.Equal(4.0, w.Var("F1.Overall_Concentration").Value("g/l"))
            Assert.Equal({75.0, 25.0}, {"A", "B"}.Select(Function(c) CDbl(w.Var("F1.Material_Fraction(" & c & ")").Value("%"))))
        End Using
    End Sub

    <Fact>
    Public Sub IsothermsTheViewCannotSolveAndEqualKeyComponentsAreReported()
        Using w As FarmWindow = Open()
            Dim v As MainView = View(w)
            ' The high key is already A, so choosing A as the low key makes them equal. The error
            ' appears on the low key's unit combo and marks the external tab.
            v.cboLowKeyComp.SelectedItem = "A"
            Assert.Equal("High and low key components cannot be the same", ErrorOf(v, v.cboLowKeyCompConcUOM))
            Assert.Equal(0, v.tpgExternal.ImageIndex)

            ' The unsupported form is set on the unit; it is only noticed when Load Data reads it.
            w.Var("TT1.Isotherm_Form").Value = "Freundlich"
            v.tabMain.SelectedTab = v.tpgColumnConfig
            Dim texts = Dialogs(Sub() v.cmdLoadData.PerformClick())
            Assert.StartsWith("The currently defined isotherm is not supported!", Assert.Single(texts))
        End Using
    End Sub

    <Fact>
    Public Sub UnitsCombosConvertTheShownValueAndTheColumnBoxesGoToTriT()
        Using w As FarmWindow = Open()
            Dim v As MainView = View(w)
            v.tabMain.SelectedTab = v.tpgColumnConfig
            Choose(v.cboColumnLUOM, "m")
            ' The shown value is converted from the unit in use: 50 cm becomes 0.5 m, then 500 mm.
            Assert.Equal("0.5", v.txtColumnL.Text)
            Choose(v.cboColumnLUOM, "mm")
            Assert.Equal("500", v.txtColumnL.Text)

            v.txtColumnL.Focus()
            v.txtColumnL.Text = "400"
            v.txtColumnEp.Focus()
            Application.DoEvents()
            ' Leaving the box stores 400 mm in TriT as 40 cm.
            Assert.Equal(40.0, w.Var("TT1.TriT.Clength").Value)
            Assert.Equal("cm", w.Var("TT1.TriT.Clength").Units)
            ' Leaving the Ep box keeps the internal voidage at 0.21.
            Assert.Equal(0.21, w.Var("TT1.TriT.IntVoidage").Value)

            ' A flow in l/min shown in ft3/s and in Mft3/day.
            Dim q As Double = CDbl(v.txtDRate.Text)
            Choose(v.cboDRateUOM, "ft3/s")
            ' One ft³/s is 28.3168 l · 60 = 1699.01 l/min.
            Near(q / 1699.01, v.txtDRate.Text)
            Choose(v.cboDRateUOM, "Mft3/day")
            ' 19.6645 l/min is 1000 ft³ a day (28316.8 l / 1440 min), so M counts thousands here.
            Near(q / 19.6645, v.txtDRate.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HelpAsksTheHostForTheTopicOfTheTab()
        Using w As FarmWindow = Open()
            Dim v As MainView = View(w)
            For i As Integer = 0 To 3
                v.tabMain.SelectedIndex = i
                ' Each click should hand the host one ShowContextHelp call for the selected tab.
                w.Farm.Help.PerformClick()
            Next
            ' Topics run 1051 + tab index, in tab order.
            Assert.Equal({1051, 1052, 1053, 1054}.Select(Function(id) "ShowContextHelp chmref>ref " & id), w.App.Calls.Where(Function(c) c.StartsWith("ShowContextHelp")))
        End Using
    End Sub

    ' The zone flow in l/min of a ratio m at a switch time in min.
    Private Shared Function Flow(ByVal m As Double, ByVal dt As Double) As Double
        ' This inverts m = (Q dt / BV − et) / (1 − et). m = 1 gives BV / dt, for example 254.55 /
        ' 10 / 1000 ≈ 0.025455 l/min; m = 3 at 10 min gives ≈ 0.04878 l/min.
        Return BV * (m * (1 - et) + et) / dt / 1000
    End Function

    Private Shared Sub Near(ByVal expected As Double, ByVal actual As Object)
        ' The relative tolerance is 1e-4, and the added 1e-6 lets an expected 0 pass. CDbl accepts
        ' both box text and TriT values.
        Assert.True(Math.Abs(CDbl(actual) - expected) <= 0.0001 * Math.Abs(expected) + 0.000001, "expected " & expected & ", got " & CStr(actual))
    End Sub

    ''' <summary>
    ''' Opens TT1 in a FormFarm and shows the Triangle Theory page through the Forms menu.
    ''' </summary>
    Private Shared Function Open() As FarmWindow
        Dim w As New FarmWindow("TriangleTheory.flowsheet", "TT1")
        w.Farm.TriTContainer.PerformClick()
        Return w
    End Function

    Private Shared Function View(ByVal w As FarmWindow) As MainView
        ' Single fails the test if the page holds no MainView or more than one.
        Return w.Page(Of TriTContainer)().Controls.OfType(Of MainView)().Single()
    End Function

    ' The view with its plane updated: the optimum (3, 1, 3, 1).
    Private Shared Function Solved(ByVal w As FarmWindow) As MainView
        Dim v As MainView = View(w)
        v.tabMain.SelectedTab = v.tpgSepPlane
        ' Unlike the first test, any messages from this click are not checked.
        v.btnUpdatePlane.PerformClick()
        Return v
    End Function

    ' Loads the unit's data, with its isotherm of the given form, into the view on its column tab;
    ' returns the isotherm panel.
    Private Shared Function LoadFromUnit(Of T As Control)(ByVal w As FarmWindow, ByVal form As String) As T
        Dim v As MainView = View(w)
        w.Var("TT1.Isotherm_Form").Value = form
        v.tabMain.SelectedTab = v.tpgColumnConfig
        ' Any messages from the load are collected and dropped. The tests using this look only at
        ' the panel and TriT.
        Dialogs(Sub() v.cmdLoadData.PerformClick())
        Return v.pnlIsotherm.Controls.OfType(Of T)().Single()
    End Function

    ' Types text into a box as a user does: a first key starts the edit, then the text and Enter.
    Private Shared Function StartEditingAndTypeIn(ByVal box As TextBox, ByVal text As String) As List(Of String)
        ' The first key press opens the edit that TypeIn's text and Enter then complete. TypeIn's
        ' result is the messages raised.
        Raise(box, "OnKeyPress", New KeyPressEventArgs("0"c))
        Return TypeIn(box, text)
    End Function

    ' Opens a units combo and picks a unit.
    Private Shared Sub Choose(ByVal cbo As ComboBox, ByVal unit As String)
        ' The drop-down is raised before the new unit is set, as when a user opens the list.
        Raise(cbo, "OnDropDown", EventArgs.Empty)
        cbo.SelectedItem = unit
    End Sub

    Private Shared Sub MouseDown(ByVal c As Control, ByVal x As Integer, ByVal y As Integer)
        ' The event is a left button press, one click, at (x, y), with no wheel movement.
        Raise(c, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, x, y, 0))
    End Sub

    Private Shared Function ErrorOf(ByVal v As MainView, ByVal c As Control) As String
        ' The view's ErrorProvider is private, so reflection reads the _errDisp field. GetError
        ' returns "" for a control with no error.
        Dim errDisp As ErrorProvider = v.GetType().GetField("_errDisp", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(v)
        Return errDisp.GetError(c)
    End Function

End Class
