Imports System.Windows.Forms
Imports VALDETOR
Imports Xunit

''' <summary>
''' Checks the frame that FormFarm shows around each page. It covers the two chooser lists on the
''' flowsheet page, opening a block's page from them, the no-form label for names or types that get
''' no page, and the toolbar buttons. Each test builds a FarmWindow over a test flowsheet, either at
''' the flowsheet or at a block path. It then drives controls with PerformClick and compares
''' App.Calls, in order, with what the host should have been asked to do.
''' </summary>
Public Class FrameTests

    <Fact>
    Public Sub ChooserListsThePathsAndOpensThePageOfTheChosenOne()
        Using w As New FarmWindow("Frame.flowsheet")
            Dim f As FormFarm = w.Farm
            ' The items are in alphabetical order, so index 5 below picks "T1".
            Assert.Equal({"H1", "I1", "P1", "SEL1", "SEP1", "T1", "V1", "X1"}, f.cboBlock(0).Items.Cast(Of String)())
            Assert.Equal({"S1"}, f.cboBlock(1).Items.Cast(Of String)())
            Assert.True(f.fraMain.Visible)

            f.cboBlock(0).SelectedIndex = 5
            f.cmdBlock(0).PerformClick()

            Assert.True(w.Page(Of Chrom_Tank)().Visible)
            Assert.Equal("T1", f.NameLabel.Text)
            Assert.Equal("chrom_r_tank", f.Type.Text)
            ' Once a page is shown, the no-form label is hidden.
            Assert.False(f.lblMain.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ANameNotInTheFlowsheetOrAnUnservedTypeLeavesTheNoFormLabel()
        Using w As New FarmWindow("Frame.flowsheet")
            ' As typed by the user: no item selected.
            w.Farm.cboBlock(0).SelectedIndex = -1
            ' Text alone is set after clearing the selection, so the click sees a typed name that
            ' matches no item.
            w.Farm.cboBlock(0).Text = "Nowhere"
            ' Dialogs answers any message box the click opens, so a modal cannot stall the test.
            Dialogs(Sub() w.Farm.cmdBlock(0).PerformClick())
            Assert.True(w.Farm.lblMain.Visible)
            Assert.Empty(w.Farm.Controls.OfType(Of UserControlBase)())
        End Using
        ' X1 is in the flowsheet, but no page serves its type: the label stays and the chooser
        ' frame is hidden.
        Using w As New FarmWindow("Frame.flowsheet", "X1")
            Assert.True(w.Farm.lblMain.Visible)
            Assert.False(w.Farm.fraMain.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyListDisablesItsRow()
        ' This flowsheet has blocks but no streams, so all of row 1 is disabled while row 0 stays
        ' usable.
        Using w As New FarmWindow("Blocks.flowsheet")
            Assert.True(w.Farm.cmdBlock(0).Enabled)
            Assert.False(w.Farm.cboBlock(1).Enabled)
            Assert.False(w.Farm.cmdBlock(1).Enabled)
            Assert.False(w.Farm.lblBlock(1).Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ToolbarAsksTheHostForVariablesAndHelpAndCopiesTheWindow()
        Using w As New FarmWindow("Frame.flowsheet")
            w.Farm.AllVar.PerformClick()
            w.Farm.Help.PerformClick()
            ' At the flowsheet, AllVar asks for the local variables and Help uses the flowsheet's
            ' topic; at a block, both use that block's path and topic.
            Assert.Equal({"LaunchFormView LocalVariables", "ShowContextHelp chmlibref>ref 17"}, w.App.Calls)
        End Using
        Using w As New FarmWindow("Frame.flowsheet", "P1")
            w.Farm.AllVar.PerformClick()
            w.Farm.Help.PerformClick()
            Assert.Equal({"LaunchFormView P1.AllVariables", "ShowContextHelp chmlibref>ref 1523"}, w.App.Calls)
            ' Clearing first means ContainsImage can only be true if Copy put the window's image
            ' there.
            Clipboard.Clear()
            w.Farm.Copy.PerformClick()
            Assert.True(Clipboard.ContainsImage())
        End Using
    End Sub

    <Theory>
    <InlineData("P1", GetType(Chrom_Pump), 1523)>
    <InlineData("T1", GetType(Chrom_Tank), 1531)>
    <InlineData("V1", GetType(Chrom_Valve), 374)>
    <InlineData("SEP1", GetType(Chrom_Sep), 57)>
    <InlineData("H1", GetType(Chrom_Heater), 1501)>
    <InlineData("I1", GetType(Chrom_Interaction), 367)>
    <InlineData("SEL1", GetType(Chrom_Select), 414)>
    Public Sub PlainPageButtonsOpenTheViewsAndHelp(ByVal path As String, ByVal page As Type, ByVal helpID As Integer)
        Using w As New FarmWindow("Frame.flowsheet", path)
            Dim p As Control = w.Farm.Controls.Cast(Of Control)().Single(Function(c) c.GetType() Is page)
            Assert.True(p.Visible)
            Dim expected As New List(Of String)
            ' The buttons sit one container below the page, hence the SelectMany over its
            ' children; ordering by Name fixes the click order that App.Calls must match.
            For Each b As Button In p.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)()).OfType(Of Button)().OrderBy(Function(c) c.Name)
                b.PerformClick()
                ' The Help button gives the page's topic; every other button launches the view
                ' named by path, a dot and the button text.
                expected.Add(If(b.Text = "Help", "ShowContextHelp chmlibref>ref " & helpID, "LaunchFormView " & path & "." & b.Text))
            Next
            Assert.Equal(expected, w.App.Calls)
        End Using
    End Sub

End Class
