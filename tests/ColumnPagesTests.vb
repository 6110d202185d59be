Imports System.Windows.Forms
Imports VALDETOR
Imports Xunit

Public Class ColumnPagesTests

    ''' <summary>
    ''' Every test loads this flowsheet. Most open a FarmWindow straight on one named block; the
    ''' CCC1 tests instead pick the block through the farm's block combo.
    ''' </summary>
    Private Const Sheet As String = "ColumnPages.flowsheet"

    ''' <summary>
    ''' Runs the action as Dialogs does, but answers a file dialog as a user would: the file name
    ''' typed into its name box, then its Open/Save button. Message boxes are answered OK.
    ''' </summary>
    Private Shared Function FileDialog(ByVal file As String, ByVal action As Action) As List(Of String)
        ' The lambda is given each dialog form that comes up, and each value it returns joins the
        ' list FileDialog passes back. A test can therefore assert on the dialog titles and
        ' message texts it met, in order.
        Return Answering(action, Function(f)
                                     ' A file dialog is told apart by its editable name box, a
                                     ' DropDown-style combo. A form without one, or without an
                                     ' AcceptButton, falls through to the message-box answer.
                                     Dim name As ComboBox = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                                     If name Is Nothing OrElse f.AcceptButton Is Nothing Then Return AnswerMessageBox(f, DialogResult.OK)
                                     ' The title is read before the click, because pressing the
                                     ' accept button closes the form.
                                     Dim title As String = f.Text
                                     name.Text = file
                                     ' The accept button commits the typed name the way a user
                                     ' would, so the page's own open or save code runs on it.
                                     CType(f.AcceptButton, Button).PerformClick()
                                     Return title
                                 End Function)
    End Function

    ''' <summary>
    ''' Each test gets a fixed .crs path in the temp folder. Deleting any leftover first means an
    ''' open reads only what this test's own save wrote.
    ''' </summary>
    Private Shared Function TempFile(ByVal name As String) As String
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), name & ".crs")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Return file
    End Function

    ' --- Chrom_Layer ---

    <Fact>
    Public Sub LayerShowsTheColumnOptionsAndEnablesThemByMethodAndModel()
        Using w As New FarmWindow(Sheet, "C1")
            Dim p As Chrom_Layer = w.Page(Of Chrom_Layer)()
            ' Index 0 is the PDE method combo. C1 starts on OCFE, which enables the collocation
            ' box (index 2), while option 9 and the kinetic frame stay off.
            Assert.Equal({"UDS1", "OCFE"}, p.cboOptions(0).Items.Cast(Of String)())
            Assert.Equal("OCFE", p.cboOptions(0).Text)
            Assert.Equal("20", p.txtOptions(1).Text)
            Assert.True(p.txtOptions(2).Enabled)
            Assert.False(p.cboOptions(9).Visible)
            Assert.False(p.fraKinetic.Enabled)

            ' The kinetic model is set before the method. Each change writes straight through to
            ' the block variable, as the asserts below check.
            p.cboOptions(6).Text = "Particle Material Balance"
            p.cboOptions(0).Text = "UDS1"

            Assert.Equal("Particle Material Balance", w.Var("C1.Kinetic_Model").Value)
            Assert.Equal("UDS1", w.Var("C1.PDE_Method").Value)
            ' With UDS1 the collocation box greys out. Particle Material Balance enables the
            ' kinetic frame but disables options 5 and 7.
            Assert.False(p.txtOptions(2).Enabled)
            Assert.True(p.fraKinetic.Enabled)
            Assert.False(p.cboOptions(5).Enabled)
            Assert.False(p.cboOptions(7).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NodeCountsOutOfTheirRangesAreRefusedWithAMessage()
        Using w As New FarmWindow(Sheet, "C1")
            Dim p As Chrom_Layer = w.Page(Of Chrom_Layer)()
            ' TypeIn returns the message texts shown for the typed value; each refusal here gives
            ' exactly one. The limits are at least 4 layer nodes, 3 to 7 collocation points and at
            ' least 4 particle nodes.
            Assert.Equal({"You must be 4 or more" & vbCrLf & "nodes in a layer"}, TypeIn(p.txtOptions(1), "3"))
            Assert.Equal({"You must have between 3 and 7" & vbCrLf & "collocation points"}, TypeIn(p.txtOptions(2), "8"))
            Assert.Equal({"You must be 4 or more" & vbCrLf & "nodes in a particle"}, TypeIn(p.txtOptions(11), "3"))
            ' Non-numeric text is refused as well, and the box reverts to the stored 20.
            Assert.Equal({"The value you have entered is not numeric"}, TypeIn(p.txtOptions(1), "many"))
            Assert.Equal("20", p.txtOptions(1).Text)
            ' None of the refused entries reached the block: Nodes, NumOCFE and Npart still hold
            ' 20, 5 and 5.
            Assert.Equal({20, 5, 5}, {w.Var("C1.Nodes").Value, w.Var("C1.NumOCFE").Value, w.Var("C1.Npart").Value})

            ' The boundary values 4 and 7 pass with no message and are written through.
            Assert.Empty(TypeIn(p.txtOptions(1), "4"))
            Assert.Empty(TypeIn(p.txtOptions(2), "7"))
            Assert.Equal({4, 7}, {w.Var("C1.Nodes").Value, w.Var("C1.NumOCFE").Value})
        End Using
        Using w As New FarmWindow(Sheet, "R1")
            ' Chrom_Layer2 counts elements and needs at least 1. The next line shows 0.6 is
            ' refused too, so a fraction is not rounded into range.
            Assert.Equal({"There must be 1 or more" & vbCrLf & "elements in a layer"}, TypeIn(w.Page(Of Chrom_Layer2)().txtOptions(1), "0"))
            Assert.Equal({"There must be 1 or more" & vbCrLf & "elements in a layer"}, TypeIn(w.Page(Of Chrom_Layer2)().txtOptions(1), "0.6"))
            Assert.Equal(20, w.Var("R1.Nodes").Value)
        End Using
        Using w As New FarmWindow(Sheet, "X1")
            Dim p As IonX_Layer2 = w.Page(Of IonX_Layer2)()
            Assert.Equal({"You must be 4 or more" & vbNewLine & "nodes in a layer"}, TypeIn(p.txtOptions(1), "3"))
            p.txtOptions(1).Focus()
            ' The value 40000 gets past the four-node message, but the change still fails with one
            ' message starting "Error during value change.". Afterwards the box shows 20 again,
            ' the frame cursor is back to default and Nodes is unchanged.
            Assert.StartsWith("Error during value change.", Assert.Single(TypeIn(p.txtOptions(1), "40000")))
            Assert.Equal("20", p.txtOptions(1).Text)
            Assert.Equal(Cursors.Default, p.fraMain.Cursor)
            Assert.Equal(20, w.Var("X1.Nodes").Value)
        End Using
    End Sub

    <Fact>
    Public Sub LayerButtonsOpenTheViewsAndInitializeTheUnit()
        Using w As New FarmWindow(Sheet, "C1")
            Dim p As Chrom_Layer = w.Page(Of Chrom_Layer)()
            ' The buttons are clicked in order, skipping 5 and 6, which are Open and Save on this
            ' page. The five left map to Specify, Initials, Initialize, Results and Help, one host
            ' call each.
            For i As Short = 1 To 7
                If i <> 5 AndAlso i <> 6 Then p.cmdButtons(i).PerformClick()
            Next
            Assert.Equal({"LaunchFormView C1.Specify", "LaunchFormView C1.Initials_WC", "C1.Initialize_Unit",
                          "LaunchFormView C1.Results", "ShowContextHelp chmref>ref 253"}, w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub LayerPresetsOfACccSeparatorSetTheFirstNodeSpecsAndOpenItsInitials()
        ' No block is given here: CCC1 is chosen in the farm's block combo, then the Chrom_Layer
        ' page is opened from the farm with any dialogs answered.
        Using w As New FarmWindow(Sheet)
            w.Farm.cboBlock(0).Text = "CCC1"
            Dialogs(Sub() w.Farm.cmdBlock(0).PerformClick())
            Dialogs(Sub() w.Farm.Chrom_Layer.PerformClick())
            Dim p As Chrom_Layer = w.Page(Of Chrom_Layer)()
            Assert.True(p.Visible)
            ' On a CCC separator the second button reads Presets/Initials and there is no Results
            ' button. Open and Save therefore sit at 4 and 5 here, not 5 and 6 as on C1.
            Assert.Equal({"Specify", "Presets/Initials", "Initialize", "Open", "Save", "Help"}, p.cmdButtons.Select(Function(b) b.Text))
            ' Calls made while loading are cleared so that only the preset click's calls are
            ' compared.
            w.App.Calls.Clear()

            p.cmdButtons(2).PerformClick()

            ' Presets set specs on node 2 of the first column. C is Initial for A and Counterion
            ' but Rateinitial for B; w is Initial for all three. The FCWP initials view then
            ' opens.
            Assert.Equal({"Initial", "Rateinitial", "Initial"}, {"A", "B", "Counterion"}.Select(Function(c) w.Var("CCC1.Column_(1).C(2,""" & c & """)").Spec))
            Assert.Equal({"Initial", "Initial", "Initial"}, {"A", "B", "Counterion"}.Select(Function(c) w.Var("CCC1.Column_(1).w(2,""" & c & """)").Spec))
            Assert.Equal({"LaunchFormView CCC1.Initials_FCWP"}, w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub LayerPresetsOfACccSeparatorOpenTheInitialsOfThePortBalanceThatOpenRead()
        Dim file As String = TempFile("layer-ccc")
        Using w As New FarmWindow(Sheet)
            w.Farm.cboBlock(0).Text = "CCC1"
            Dialogs(Sub() w.Farm.cmdBlock(0).PerformClick())
            Dialogs(Sub() w.Farm.Chrom_Layer.PerformClick())
            Dim p As Chrom_Layer = w.Page(Of Chrom_Layer)()
            ' Port_Material_Balance picks which initials view the presets open: with the sheet's
            ' value it is Initials_FCWP (previous test), with Instantaneous it is Initials_FCW.
            Dim balance = w.Var("CCC1.Port_Material_Balance")
            balance.Value = "Instantaneous"
            ' Saving captures Instantaneous. The value is then set to Dynamic, and Open must bring
            ' Instantaneous back, so the preset click below sees a value that came through the
            ' file.
            FileDialog(file, Sub() p.cmdButtons(5).PerformClick())
            balance.Value = "Dynamic"
            FileDialog(file, Sub() p.cmdButtons(4).PerformClick())
            Assert.Equal("Instantaneous", balance.Value)
            w.App.Calls.Clear()

            p.cmdButtons(2).PerformClick()
            Assert.Equal({"LaunchFormView CCC1.Initials_FCW"}, w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub LayerSavesTheFixedVariablesAndStringParametersThatOpenReadsIntoAnotherBlock()
        Dim file As String = TempFile("layer")
        Using w As New FarmWindow(Sheet, "C1")
            ' Save shows only its own dialog, with no message box after it.
            Assert.Equal({"Save Configuration"}, FileDialog(file, Sub() w.Page(Of Chrom_Layer)().cmdButtons(6).PerformClick()))
        End Using
        Using w As New FarmWindow(Sheet, "C2")
            Dim p As Chrom_Layer = w.Page(Of Chrom_Layer)()
            ' C2 starts on UDS1, as the refusal cases show, so reading OCFE back proves C1's file
            ' was applied.
            Assert.Equal({"Open Configuration"}, FileDialog(file, Sub() p.cmdButtons(5).PerformClick()))

            Assert.Equal({"OCFE", "Convection Only", "Constant Pressure", "Langmuir"}, {"PDE_Method", "Material_Balance_Assumption", "Momentum_Balance_Type", "Isotherm_Form"}.Select(Function(n) w.Var("C2." & n).Value))
            ' Hb is compared in cm to six digits, whatever units C2 displays it in.
            Assert.Equal(30.0, w.Var("C2.Hb").Value("cm"), 6)
            Assert.Equal({0.35, 0.6}, {w.Var("C2.Ei").Value, w.Var("C2.Ep").Value})
            Assert.Equal("OCFE", p.cboOptions(0).Text)
            Assert.True(p.txtOptions(2).Enabled)
            ' The host gets one message per resolved modified variable; Hb arrives as 30 cm.
            Assert.Contains("Msg Resolved modified variable Hb is: C2.Hb / Value: 30 cm", w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub LayerOpenRefusesAFileOfAnotherApplicationOrComponentList()
        ' Each case spoils the saving side in its own way: a different application name, an extra
        ' component, or the first component renamed to Z. The expected text is the start of the
        ' last message shown on Open.
        Dim cases = {("other", "The Saved information was created" & vbCrLf & "by a different application." & vbCrLf & vbCrLf & "Open terminated!"),
                     ("count", "The Saved information has a" & vbCrLf & "different number of components." & vbCrLf & vbCrLf & "Open terminated!"),
                     ("name", "The current component list does" & vbCrLf & "not contain: Z")}
        For Each c In cases
            ' Each case has its own temp file and a fresh pair of windows, so one case's save
            ' cannot reach the next.
            Dim file As String = TempFile("layer-" & c.Item1)
            Using w As New FarmWindow(Sheet, "C1")
                Dim comps = w.App.Simulation.Flowsheet.ComponentList.Components
                Select Case c.Item1
                    Case "other" : w.App.Name = "Other"
                    Case "count" : comps.Add("Z")
                    Case "name" : comps(0) = "Z"
                End Select
                ' Save runs from C1 with the altered setup; Open then runs from an unaltered C2.
                FileDialog(file, Sub() w.Page(Of Chrom_Layer)().cmdButtons(6).PerformClick())
            End Using
            Using w As New FarmWindow(Sheet, "C2")
                Dim texts = FileDialog(file, Sub() w.Page(Of Chrom_Layer)().cmdButtons(5).PerformClick())
                ' Only the last dialog text is checked. A refused Open leaves C2 on UDS1 and makes
                ' no host calls at all.
                Assert.StartsWith(c.Item2, texts.Last())
                Assert.Equal("UDS1", w.Var("C2.PDE_Method").Value)
                Assert.Empty(w.App.Calls)
            End Using
        Next
    End Sub

    ' --- Chrom_Layer2 ---

    <Fact>
    Public Sub Layer2WritesOptionsAndCheckBoxesIncludingTheGlobalOnes()
        Using w As New FarmWindow(Sheet, "R1")
            Dim p As Chrom_Layer2 = w.Page(Of Chrom_Layer2)()
            ' R1 starts on UDS2 with check 23 ticked; the writes below show that 23 drives
            ' R1.HavePDrop.
            Assert.Equal("UDS2", p.cboOptions(0).Text)
            Assert.True(p.chkOpt(23).Checked)
            Assert.False(p.fraKinetic.Enabled)
            Assert.False(p.txtGlobalTemp.Enabled)

            p.cboOptions(6).Text = "Particle Material Balance"
            ' Unticking 23 clears HavePDrop on the block, while 22 and 14 set
            ' Global.HydrostaticHead and Global.IsIsothermal. The page thus writes both block and
            ' global variables.
            p.chkOpt(23).CheckState = CheckState.Unchecked
            p.chkOpt(22).CheckState = CheckState.Checked
            p.chkOpt(14).CheckState = CheckState.Checked

            Assert.Equal("Particle Material Balance", w.Var("R1.Kinetic_Model").Value)
            Assert.Equal({False, True, True}, {w.Var("R1.HavePDrop").Value, w.Var("Global.HydrostaticHead").Value, w.Var("Global.IsIsothermal").Value})
            Assert.True(p.fraKinetic.Enabled)
            Assert.False(p.cboOptions(5).Enabled)
            ' Isothermal enables the global temperature box, while check 18 and combo 15 end up
            ' disabled.
            Assert.True(p.txtGlobalTemp.Enabled)
            Assert.False(p.chkOpt(18).Enabled)
            Assert.False(p.cboOptions(15).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Layer2SetsTheSchemeFromThePortsAndOffersTheBedDeadVolumeOnlyUnidirectional()
        ' Each tuple gives the block, its expected scheme and whether the bed dead volume box
        ' (check 26) shows.
        For Each c In {("R1", "Unidirectional", True), ("R2", "Bidirectional", False)}
            Using w As New FarmWindow(Sheet, c.Item1)
                Dim p As Chrom_Layer2 = w.Page(Of Chrom_Layer2)()
                ' Selecting the second tab sets the scheme from the block's ports. The label names
                ' it in lower case, and only the unidirectional R1 shows check 26.
                p.stbOption.SelectedIndex = 1
                Assert.Equal(c.Item2, w.Var(c.Item1 & ".z.Scheme").Value)
                Assert.Equal("The column is currently configured for " & LCase(c.Item2) & " operation", p.lblType.Text)
                Assert.Equal(c.Item3, p.chkOpt(26).Visible)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Layer2MovesComponentsBetweenTheNonAdsorbedAndAdsorbedLists()
        Using w As New FarmWindow(Sheet, "R1")
            Dim p As Chrom_Layer2 = w.Page(Of Chrom_Layer2)()
            ' R1 starts with Counterion non-adsorbed and A and B adsorbed.
            Assert.Equal({"Counterion"}, p.lstNAds.Items.Cast(Of String)())
            Assert.Equal({"A", "B"}, p.lstAds.Items.Cast(Of String)())

            ' Selecting B (index 1) and pressing cmdAds(2) moves it over; NonAdsComps becomes B
            ' then Counterion, in that order.
            p.lstAds.SelectedIndex = 1
            p.cmdAds(2).PerformClick()
            Assert.Equal({"B", "Counterion"}, w.Var("R1.NonAdsComps").Value)

            ' Index 1 of the non-adsorbed list is now Counterion, and cmdAds(0) moves it out,
            ' leaving B alone there.
            p.lstNAds.SelectedIndex = 1
            p.cmdAds(0).PerformClick()
            Assert.Equal({"B"}, w.Var("R1.NonAdsComps").Value)
            Assert.Equal({"B"}, p.lstNAds.Items.Cast(Of String)())
            Assert.Equal({"A", "B"}, w.Var("R1.AdsorbedComps").Value)
        End Using
    End Sub

    <Fact>
    Public Sub Layer2TakesTheProcessTemperatureInItsUnitsAndWithinItsBounds()
        Using w As New FarmWindow(Sheet, "R1")
            Dim p As Chrom_Layer2 = w.Page(Of Chrom_Layer2)()
            ' Global.Tprocess is Fixed and shown in C with two decimals. A typed value is
            ' converted to the variable's own units before it is stored.
            Dim t = w.Var("Global.Tprocess")
            Assert.Equal("Fixed", t.Spec)
            Assert.Equal({"K", "C"}, p.cboGlobalTemp.Items.Cast(Of String)())
            Assert.Equal("C", p.cboGlobalTemp.Text)
            Assert.Equal("25.00", p.txtGlobalTemp.Text)

            ' Typing 30 in C stores 303.15 (30 + 273.15), compared to six digits.
            Assert.Empty(TypeIn(p.txtGlobalTemp, "30"))
            Assert.Equal(303.15, t.Value, 6)
            ' 160 C is outside the bounds: the message appears and the box goes back to 30.00.
            Assert.Equal({"The value you have entered is not within bounds"}, TypeIn(p.txtGlobalTemp, "160"))
            Assert.Equal("30.00", p.txtGlobalTemp.Text)

            ' Switching the unit combo to K changes the variable's units and redisplays the same
            ' temperature as 303.15.
            p.cboGlobalTemp.Text = "K"
            Assert.Equal("K", t.Units)
            Assert.Equal("303.15", p.txtGlobalTemp.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Layer2SavesASpecFileThatOpenReadsIntoAnotherBlock()
        Dim file As String = TempFile("layer2")
        Using w As New FarmWindow(Sheet, "R1")
            ' On Chrom_Layer2 Save is button 5 and Open is button 4.
            FileDialog(file, Sub() w.Page(Of Chrom_Layer2)().cmdButtons(5).PerformClick())
        End Using
        Using w As New FarmWindow(Sheet, "R2")
            Dim p As Chrom_Layer2 = w.Page(Of Chrom_Layer2)()
            Assert.Equal({"Open Configuration"}, FileDialog(file, Sub() p.cmdButtons(4).PerformClick()))

            ' R2 reads the method, the isotherm and the HavePDrop flag from R1's file; Boolean and
            ' numeric values come through alongside strings.
            Assert.Equal({"UDS2", "Extended Langmuir", True}, {w.Var("R2.PDE_Method").Value, w.Var("R2.Isotherm_Form").Value, w.Var("R2.HavePDrop").Value})
            Assert.Equal("cm", w.Var("R2.Hb").Units)
            Assert.Equal(30.0, w.Var("R2.Hb").Value("cm"), 6)
            Assert.Equal(1, w.Var("R2.Secret").Value)
            Assert.Equal("UDS2", p.cboOptions(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub Layer2CopyProfileHandsTheSelectedProfilePathsToTheHost()
        Using w As New FarmWindow(Sheet, "R1")
            Dim p As Chrom_Layer2 = w.Page(Of Chrom_Layer2)()
            ' Each row's second column holds one profile path with (*) as the distance index. C is
            ' listed for all three components, W only for A and B.
            Assert.Equal({"R1.Axial_Distance(*)", "R1.C(*,""A"")", "R1.C(*,""B"")", "R1.C(*,""Counterion"")", "R1.W(*,""A"")", "R1.W(*,""B"")",
                          "R1.Vl(*)", "R1.RHOlpp(*)", "R1.P(*)", "R1.Tl(*)", "R1.Ts(*)"}, p.lstvProfiles.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(1).Text))
            ' Tab 5 holds the profile list. MultiSelect is turned on so that two rows can be
            ' chosen.
            p.stbOption.SelectedIndex = 5
            p.lstvProfiles.MultiSelect = True
            p.lstvProfiles.Items(1).Selected = True
            p.lstvProfiles.Items(8).Selected = True

            ' Copy makes a single CopyVariablesToClipboard call: the selected paths, without the
            ' R1 prefix, joined by a semicolon in row order.
            p.cmdButtons(7).PerformClick()

            Assert.Equal({"CopyVariablesToClipboard C(*,""A"");P(*)"}, w.App.Calls)
        End Using
    End Sub

    ' --- IonX_Layer2 ---

    <Fact>
    Public Sub IonXWritesTheOptionsAndHaveReaction()
        Using w As New FarmWindow(Sheet, "X1")
            Dim p As IonX_Layer2 = w.Page(Of IonX_Layer2)()
            ' X1 starts on UDS2 with Counterion as the counter ion and option 5 enabled.
            Assert.Equal("UDS2", p.cboOptions(0).Text)
            Assert.Equal("Counterion", p.cboOptions(2).Text)
            Assert.True(p.cboOptions(5).Enabled)

            ' User Submodel keeps option 5 enabled but greys option 7 and the kinetic frame; check
            ' 12 writes HaveReaction.
            p.cboOptions(6).Text = "User Submodel"
            p.chkOpt(12).CheckState = CheckState.Checked

            Assert.Equal("User Submodel", w.Var("X1.Kinetic_Model").Value)
            Assert.True(w.Var("X1.HaveReaction").Value)
            Assert.True(p.cboOptions(5).Enabled)
            Assert.False(p.cboOptions(7).Enabled)
            Assert.False(p.fraKinetic.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub IonXListsTheExchangedIonsLessTheCounterIon()
        Using w As New FarmWindow(Sheet, "X1")
            Dim p As IonX_Layer2 = w.Page(Of IonX_Layer2)()
            ' With Counterion as counter ion, A is exchanged and B is not; the counter ion itself
            ' appears in neither list.
            Assert.Equal({"A"}, p.lstExch.Items.Cast(Of String)())
            Assert.Equal({"A"}, w.Var("X1.Exchanged_Ions").Value)
            Assert.Equal({"B"}, p.lstNExch.Items.Cast(Of String)())

            p.lstNExch.SelectedIndex = 0
            ' Moving B over with cmdIon(0) makes both A and B exchanged.
            p.cmdIon(0).PerformClick()
            Assert.Equal({"A", "B"}, w.Var("X1.Exchanged_Ions").Value)

            ' Choosing A as the counter ion removes A from Exchanged_Ions and from the list,
            ' leaving B.
            p.cboOptions(2).Text = "A"
            Assert.Equal("A", w.Var("X1.Counter_Ion").Value)
            Assert.Equal({"B"}, w.Var("X1.Exchanged_Ions").Value)
            Assert.Equal({"B"}, p.lstExch.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub IonXInitialsOpenTheViewOfTheKineticModel()
        Using w As New FarmWindow(Sheet, "X1")
            Dim p As IonX_Layer2 = w.Page(Of IonX_Layer2)()
            ' The initials button opens a view chosen by the kinetic model: Initials_WC before the
            ' change, Initials_qC after Particle Material Balance.
            p.cmdButtons(1).PerformClick()
            p.cboOptions(6).Text = "Particle Material Balance"
            p.cmdButtons(1).PerformClick()
            Assert.Equal({"LaunchFormView X1.Initials_WC", "LaunchFormView X1.Initials_qC"}, w.App.Calls)
        End Using
    End Sub

    <Fact>
    Public Sub IonXSavesASpecFileThatOpenReadsIntoAnotherBlock()
        Dim file As String = TempFile("ionx")
        Using w As New FarmWindow(Sheet, "X1")
            FileDialog(file, Sub() w.Page(Of IonX_Layer2)().cmdButtons(5).PerformClick())
        End Using
        Using w As New FarmWindow(Sheet, "X2")
            Dim p As IonX_Layer2 = w.Page(Of IonX_Layer2)()
            Assert.Equal({"Open Configuration"}, FileDialog(file, Sub() p.cmdButtons(4).PerformClick()))

            ' X2 reads the method, the isotherm and Hb from X1's file, and its combo shows UDS2.
            Assert.Equal({"UDS2", "Langmuir"}, {w.Var("X2.PDE_Method").Value, w.Var("X2.Isotherm_Form").Value})
            Assert.Equal(30.0, w.Var("X2.Hb").Value("cm"), 6)
            Assert.Equal("UDS2", p.cboOptions(0).Text)
        End Using
    End Sub

End Class
