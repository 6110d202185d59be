' Shows context help for the MainView control and wires its input controls to shared event
' handlers. OpenHelp picks a topic number from the selected tab of tabMain and passes it, with the
' window name in sHelpWin and the ControlContext property, to CallHelp2. CallHelp2 joins the file
' and window as "file>window" and asks the host simulation, reached through ControlContext, to
' show that topic. AddEventHandlers attaches each text box, unit combo and option button to one of
' a few shared handlers, so every handler receives events from many controls.
Namespace TriangleTheory
Partial Public Class MainView
    Inherits UserControl

#If False Then ' The full property in MainView.ContextAndPlane.vb is the one built.
    Public Property ControlContext As Object
#End If

    ''' <summary>
    ''' Declared WithEvents so any method with a Handles PlaneIsotherm clause follows whatever
    ''' object is assigned here; assigning a new object drops the handlers from the old one.
    ''' </summary>
    Private WithEvents PlaneIsotherm As DisplayIsotherm

    '-----------------------------------------------------------------
    'SUPPORTS CONTEXT HELP

    Public Sub CallHelp2(ByVal ControlContext As Object, _
            ByVal Help_File As String, _
            ByVal Help_ID As Long, _
            ByVal Help_Window As String)
        ' Any runtime error is skipped, for example when ControlContext is Nothing. Simulation
        ' then stays Nothing, the later ShowContextHelp call fails silently too, and no help or
        ' message appears.
        On Error Resume Next
        Dim sCombined As String
        Dim Simulation As Object


        ' The parameter hides the class property of the same name. Because it is typed Object,
        ' Application and Simulation are looked up by late binding at run time.
        Simulation = ControlContext.Application.Simulation

        ' Len is nonzero for any non-empty string, so a file name of only spaces passes this test
        ' but becomes empty after Trim. Nothing has length 0 and goes to the message box. Example:
        ' "topics.chm " with window "main" gives "topics.chm>main".
        If Len(Help_File) Then
            sCombined = Trim(Help_File)
            ' With no window name, only the trimmed file name is sent, without the ">" separator.
            If Len(Help_Window) Then
                sCombined = sCombined & ">" & Trim(Help_Window)
            End If
            Simulation.ShowContextHelp(sCombined, Help_ID)
        Else
            MsgBox("No help has been defined", MsgBoxStyle.Exclamation, "Call Help")
        End If
    End Sub

    Public Function OpenHelp(ByVal Help_File As String) As Boolean
        Dim Help_ID As Integer
        Dim Help_Window As String

        ' Tab 0 gives 1051, tab 1 gives 1052 and tab 2 gives 1053. Any other index, including -1
        ' when no tab is selected, falls through to 1054.
        Help_ID = 1051
        If tabMain.SelectedIndex = 0 Then
            Help_ID = 1051
        ElseIf tabMain.SelectedIndex = 1 Then
            Help_ID = 1052
        ElseIf tabMain.SelectedIndex = 2 Then
            Help_ID = 1053
        Else
            Help_ID = 1054
        End If
        Help_Window = sHelpWin

        ' Passes the class's ControlContext property. The Help_ID Integer widens to the Long
        ' parameter.
        CallHelp2(ControlContext, Help_File, Help_ID, Help_Window)
        ' The result only says whether a file name was supplied, including one of only spaces. It
        ' does not report whether help opened, because CallHelp2 ignores its own errors.
        Return Len(Help_File) > 0
    End Function

    ''' <summary>
    ''' Each call adds another subscription, so calling this twice makes every handler run twice per
    ''' event.
    ''' </summary>
    Private Sub AddEventHandlers()
        ' CheckedChanged fires when Checked changes in either direction, so the shared handler
        ' also runs for the control being unchecked.
        AddHandler optOPCondPoint.CheckedChanged, AddressOf optConstraintType_CheckedChanged
        AddHandler optOPCondCond.CheckedChanged, AddressOf optConstraintType_CheckedChanged

        ' All ten constraint options share one handler.
        AddHandler optDRate.CheckedChanged, AddressOf optConstraint_CheckedChanged
        AddHandler optERate.CheckedChanged, AddressOf optConstraint_CheckedChanged
        AddHandler optFRate.CheckedChanged, AddressOf optConstraint_CheckedChanged
        AddHandler optRRate.CheckedChanged, AddressOf optConstraint_CheckedChanged
        AddHandler optRecRate.CheckedChanged, AddressOf optConstraint_CheckedChanged
        AddHandler optSwitchTime.CheckedChanged, AddressOf optConstraint_CheckedChanged
        AddHandler optZoneFlow1.CheckedChanged, AddressOf optConstraint_CheckedChanged
        AddHandler optZoneFlow2.CheckedChanged, AddressOf optConstraint_CheckedChanged
        AddHandler optZoneFlow3.CheckedChanged, AddressOf optConstraint_CheckedChanged
        AddHandler optZoneFlow4.CheckedChanged, AddressOf optConstraint_CheckedChanged

        ' Each constraint value uses the same four hooks: KeyPress and LostFocus on the text box,
        ' and SelectedIndexChanged and DropDown on its unit combo. A new constraint row needs all
        ' four lines.
        AddHandler txtSwitchTime.KeyPress, AddressOf txtConstraint_KeyPress
        AddHandler txtSwitchTime.LostFocus, AddressOf txtConstraint_LostFocus
        AddHandler cboSwitchTimeUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        ' DropDown fires when the list opens, before any new item is chosen, while
        ' SelectedIndexChanged fires after the choice.
        AddHandler cboSwitchTimeUOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtDRate.KeyPress, AddressOf txtConstraint_KeyPress
        AddHandler txtDRate.LostFocus, AddressOf txtConstraint_LostFocus
        AddHandler cboDRateUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboDRateUOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtERate.KeyPress, AddressOf txtConstraint_KeyPress
        AddHandler txtERate.LostFocus, AddressOf txtConstraint_LostFocus
        AddHandler cboERateUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboERateUOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtFRate.KeyPress, AddressOf txtConstraint_KeyPress
        AddHandler txtFRate.LostFocus, AddressOf txtConstraint_LostFocus
        AddHandler cboFRateUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboFRateUOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtRRate.KeyPress, AddressOf txtConstraint_KeyPress
        AddHandler txtRRate.LostFocus, AddressOf txtConstraint_LostFocus
        AddHandler cboRRateUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboRRateUOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtRecRate.KeyPress, AddressOf txtConstraint_KeyPress
        AddHandler txtRecRate.LostFocus, AddressOf txtConstraint_LostFocus
        AddHandler cboRecRateUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboRecRateUOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtZoneFlow1.KeyPress, AddressOf txtConstraint_KeyPress
        AddHandler txtZoneFlow1.LostFocus, AddressOf txtConstraint_LostFocus
        AddHandler cboZoneFlow1UOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboZoneFlow1UOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtZoneFlow2.KeyPress, AddressOf txtConstraint_KeyPress
        AddHandler txtZoneFlow2.LostFocus, AddressOf txtConstraint_LostFocus
        AddHandler cboZoneFlow2UOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboZoneFlow2UOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtZoneFlow3.KeyPress, AddressOf txtConstraint_KeyPress
        AddHandler txtZoneFlow3.LostFocus, AddressOf txtConstraint_LostFocus
        AddHandler cboZoneFlow3UOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboZoneFlow3UOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtZoneFlow4.KeyPress, AddressOf txtConstraint_KeyPress
        AddHandler txtZoneFlow4.LostFocus, AddressOf txtConstraint_LostFocus
        AddHandler cboZoneFlow4UOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboZoneFlow4UOM.DropDown, AddressOf cboUOM_DropDown

        ' The four plane text boxes have key and focus handlers but no unit combo.
        AddHandler txtSolPlaneM1.KeyPress, AddressOf txtOpPoint_KeyPress
        AddHandler txtSolPlaneM2.KeyPress, AddressOf txtOpPoint_KeyPress
        AddHandler txtSolPlaneM3.KeyPress, AddressOf txtOpPoint_KeyPress
        AddHandler txtSolPlaneM4.KeyPress, AddressOf txtOpPoint_KeyPress
        AddHandler txtSolPlaneM1.LostFocus, AddressOf txtOpPoint_LostFocus
        AddHandler txtSolPlaneM2.LostFocus, AddressOf txtOpPoint_LostFocus
        AddHandler txtSolPlaneM3.LostFocus, AddressOf txtOpPoint_LostFocus
        AddHandler txtSolPlaneM4.LostFocus, AddressOf txtOpPoint_LostFocus

        ' Configuration text boxes use their own KeyPress and LostFocus handlers, separate from
        ' the constraint ones. Their unit combos still share the common unit handlers.
        AddHandler txtColumnL.KeyPress, AddressOf txtConfiguration_KeyPress
        AddHandler txtColumnL.LostFocus, AddressOf txtConfiguration_LostFocus
        AddHandler cboColumnLUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboColumnLUOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtColumnDia.KeyPress, AddressOf txtConfiguration_KeyPress
        AddHandler txtColumnDia.LostFocus, AddressOf txtConfiguration_LostFocus
        AddHandler cboColumnDiaUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboColumnDiaUOM.DropDown, AddressOf cboUOM_DropDown

        ' Ei and Ep have no unit combo, so only their text box events are hooked.
        AddHandler txtColumnEi.KeyPress, AddressOf txtConfiguration_KeyPress
        AddHandler txtColumnEi.LostFocus, AddressOf txtConfiguration_LostFocus

        AddHandler txtColumnEp.KeyPress, AddressOf txtConfiguration_KeyPress
        AddHandler txtColumnEp.LostFocus, AddressOf txtConfiguration_LostFocus

        AddHandler txtColumnRHOp.KeyPress, AddressOf txtConfiguration_KeyPress
        AddHandler txtColumnRHOp.LostFocus, AddressOf txtConfiguration_LostFocus
        AddHandler cboColumnRHOpUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboColumnRHOpUOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtHighKeyCompConc.KeyPress, AddressOf txtConfiguration_KeyPress
        AddHandler txtHighKeyCompConc.LostFocus, AddressOf txtConfiguration_LostFocus
        AddHandler cboHighKeyCompConcUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboHighKeyCompConcUOM.DropDown, AddressOf cboUOM_DropDown

        AddHandler txtLowKeyCompConc.KeyPress, AddressOf txtConfiguration_KeyPress
        AddHandler txtLowKeyCompConc.LostFocus, AddressOf txtConfiguration_LostFocus
        AddHandler cboLowKeyCompConcUOM.SelectedIndexChanged, AddressOf cboUOM_SelectedIndexChanged
        AddHandler cboLowKeyCompConcUOM.DropDown, AddressOf cboUOM_DropDown

        ' Both key component lists share one handler.
        AddHandler cboHighKeyComp.SelectedIndexChanged, AddressOf cboKeyComp_SelectedIndexChanged
        AddHandler cboLowKeyComp.SelectedIndexChanged, AddressOf cboKeyComp_SelectedIndexChanged
    End Sub


End Class

End Namespace
