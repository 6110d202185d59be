' Edits a flowsheet unit's connection options through combo boxes, text boxes and a check box.
' Each control's Tag names a property that is resolved under the ControlContext path. Showing the
' control loads the stored values and then sets which controls are enabled. User edits are written
' back to the resolved properties, and the buttons open related form views, initialize the unit or
' open help. Option Compare Text makes every Like and string comparison here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports ChromShared

<ProgId("VALDETOR380.Chrom_Connect2"), _
 ToolboxBitmap(GetType(VALDETOR.Chrom_Connect2), "Chrom_Connect2.ToolboxBitmap")> _
Partial Public Class Chrom_Connect2
    Inherits UserControlBase
    ''' <summary>
    ''' Raised each time ControlContext is assigned, after the base class stores the new value.
    ''' </summary>
    Public Event ControlContextChange()

    ''' <summary>
    ''' True while Load_Values fills the controls, so cboMain_SelectedIndexChanged does not write
    ''' loaded values back to the flowsheet.
    ''' </summary>
    Dim bLoading As Boolean
    ''' <summary>
    ''' True while a message box from the key handler is open, so the LostFocus commit does not run
    ''' again when focus moves to the box.
    ''' </summary>
    Dim txtMainLeft As Boolean

    ''' <summary>
    ''' Each visible combo and text box reads "&lt;path&gt;.&lt;Tag&gt;", where path is the
    ''' context's GetPath. Combos get their valid-value list and text boxes get the current value.
    ''' </summary>
    Private Sub Load_Values()
        Try
            Dim oTmp As Object
            Dim cboControl As ComboBox
            Dim txtControl As TextBox
            Dim chkControl As CheckBox

            bLoading = True

            For Each cboControl In cboMain
                With cboControl
                    If .Visible Then
                        oTmp = Flowsheet.[Resolve]((ControlContext.GetPath & ".") & .Tag)
                        LoadValidValues(cboControl, oTmp)
                    End If
                End With
            Next cboControl

            For Each txtControl In txtMain
                With txtControl
                    If .Visible Then
                        oTmp = Flowsheet.[Resolve]((ControlContext.GetPath & ".") & .Tag)
                        .Text = oTmp.Value
                    End If
                End With
            Next txtControl

            For Each chkControl In chkMain
                With chkControl
                    ' Only the UseDelayLag box is loaded, and only when the type name lacks "_r_".
                    ' InStr returning 0 means no match, and visibility is not checked.
                    If ((.Tag = "UseDelayLag") And (InStr(1, ControlContext.TypeName, "_r_", CompareMethod.Text) = 0)) Then
                        oTmp = Flowsheet.[Resolve]((ControlContext.GetPath & ".") & .Tag)
                        .CheckState = IIf(oTmp.Value, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
                    End If
                End With
            Next chkControl
            oTmp = Nothing
            bLoading = False
        Catch
            ' Reset here too, otherwise a failed load would leave later combo changes ignored.
            bLoading = False
            MsgBox("Error occured during value load." & vbNewLine _
                & Err.Description & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Must run after Load_Values, because it reads the combo texts. Like with no wildcard acts as
    ''' case-insensitive equality, so "Pipe" enables combo 1, its two labels and the node box.
    ''' </summary>
    Private Sub Enable_Controls()
        cboMain(1).Enabled = cboMain(0).Text Like "pipe"
        lblMain(1).Enabled = cboMain(1).Enabled
        lblMain(2).Enabled = cboMain(1).Enabled
        txtMain(2).Enabled = cboMain(1).Enabled

        ' The delay/lag check box is enabled only with no connection type ("none") on a type name
        ' without "_r_".
        chkMain(3).Enabled = ((cboMain(0).Text Like "none") And _
            (InStr(1, ControlContext.TypeName, "_r_", CompareMethod.Text) = 0))

        cmdButtons(0).Enabled = True

        ' Initials and initialize are enabled unless the type is "none" and the global
        ' HydrostaticHead is False. For example, "none" with HydrostaticHead True keeps both
        ' enabled.
        cmdButtons(3).Enabled = ((Not cboMain(0).Text Like "none") Or (Flowsheet.[Global].HydrostaticHead.Value = True))
        cmdButtons(4).Enabled = cmdButtons(3).Enabled
    End Sub

    ''' <summary>
    ''' Type names containing "_r_" map to submodel topics, and the rest map to form topics. A name
    ''' matching neither chrom* nor ionx* reaches no Return, so the property yields 0.
    ''' </summary>
    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            If ControlContext.TypeName Like "*_r_*" Then
                If ControlContext.TypeName Like "chrom*" Then
                    Return 460 'Chrom Vessel SubModel
                ElseIf ControlContext.TypeName Like "ionx*" Then
                    Return 462 'Ion Exchange SubModel
                End If
            Else
                If ControlContext.TypeName Like "chrom*" Then
                    Return 377 'Chromatography Form
                ElseIf ControlContext.TypeName Like "ionx*" Then
                    Return 65 'Ion Exchange Form
                End If
            End If
        End Get
    End Property

    Protected Overrides Sub UserControl_Show()
        If (ControlContext Is Nothing) Then Exit Sub
        ' Pending window messages are processed, and the global check runs on Flowsheet, before
        ' values are read.
        Application.DoEvents()
        Misc.BaseGlobalCheck(Flowsheet)

        Load_Values()
        Enable_Controls()
    End Sub

    Public Overrides Property ControlContext() As Object
        Get
            Return MyBase.ControlContext
        End Get
        Set(ByVal Value As Object)
            MyBase.ControlContext = Value
            'fire control context change
            RaiseEvent ControlContextChange()
        End Set
    End Property

    Private Sub cboMain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMain.SelectedIndexChanged
        ' Changes made during designer initialization or during Load_Values are ignored.
        If IsInitializing Then Exit Sub
        Dim Index As Short = cboMain.GetIndex(eventSender)
        Try
            If bLoading Then Exit Sub
            fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim oTmp As Object
            Dim iCheck As Integer
            With cboMain(Index)
                oTmp = Flowsheet.[Resolve]((ControlContext.GetPath & ".") & .Tag)
                ' The property is written only when it differs, compared case-insensitively.
                If Not (oTmp.Value Like .Text) Then oTmp.Value = .Text
                oTmp = Nothing
                Select Case Index
                    Case 0
                        ' The type combo decides which other controls are usable, so enabling is
                        ' recomputed.
                        Enable_Controls()
                    Case 1
                        ' The chosen scheme sets a minimum node count: "ocfe…" needs 1, uds1 needs
                        ' 2, cds1/uds2 need 4, fromm/lds/qds/mixed need 5, and any other scheme
                        ' needs 6. For example, "uds2" with 3 nodes triggers the prompt.
                        If cboMain(1).Text Like "ocfe*" Then
                            iCheck = 1
                        ElseIf cboMain(1).Text Like "uds1" Then
                            iCheck = 2
                        ElseIf (cboMain(1).Text Like "cds1") Or _
                            (cboMain(1).Text Like "uds2") Then
                            iCheck = 4
                        ElseIf (cboMain(1).Text Like "fromm") Or _
                            (cboMain(1).Text Like "lds") Or _
                            (cboMain(1).Text Like "qds") Or _
                            (cboMain(1).Text Like "mixed") Then
                            iCheck = 5
                        Else
                            iCheck = 6
                        End If
                        ' Non-numeric node text makes CInt throw, which lands in the Catch block.
                        If CInt(txtMain(2).Text) < iCheck Then
                            If MsgBox("You must have a minimum of" & vbNewLine _
                                    & iCheck & " nodes when using " & cboMain(1).Text & "!" _
                                    & vbNewLine & vbNewLine & "Do you wish to correct?", _
                                    MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, _
                                    "Number of Elements") = MsgBoxResult.Yes Then
                                txtMain(2).Text = iCheck
                                txtMain(2).Focus()
                                ' The Enter sent to the focused node box runs txtMain_KeyPress,
                                ' which validates and stores the corrected count.
                                SendKeys.Send(Chr(13))
                            End If
                        End If
                End Select
            End With
            fraMain.Cursor = System.Windows.Forms.Cursors.Default
        Catch
            fraMain.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Error during option change." & vbNewLine & _
                Err.Description & vbNewLine & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)
        End Try
    End Sub

    ''' <summary>
    ''' This has no bLoading guard, so Load_Values setting the box also lands here. The inequality
    ''' test then avoids a redundant write.
    ''' </summary>
    Private Sub chkMain_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMain.CheckStateChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = chkMain.GetIndex(eventSender)
        Select Case Index
            Case 3
                Dim oTmp As Object
                Dim bState As Boolean
                With chkMain(Index)
                    oTmp = Flowsheet.[Resolve]((ControlContext.GetPath & ".") & .Tag)
                    bState = IIf(.CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                    If oTmp.Value <> bState Then _
                        oTmp.Value = bState
                    oTmp = Nothing
                End With
        End Select
    End Sub

    ''' <summary>
    ''' Buttons 0, 1 and 3 open the Specify, Results or Initials form view under the unit's path.
    ''' Button 4 initializes the unit and button 2 opens help.
    ''' </summary>
    Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
        Dim Index As Short = cmdButtons.GetIndex(eventSender)
        Dim cChoice As String = String.Empty
        fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Select Case Index
            Case 0 'specify
                cChoice = "Specify"
            Case 1 'results
                cChoice = "Results"
            Case 3 'initials
                cChoice = "Initials"
            Case 4
                ControlContext.Initialize_Unit()
            Case 2 'help
                OpenHelp()
        End Select
        If ((Index = 0) Or (Index = 1) Or (Index = 3)) Then Simulation.LaunchFormView(ControlContext.GetPath & "." & cChoice)
        fraMain.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Escape restores the stored value. Enter validates numeric text, and only box 2 (nodes)
    ''' writes it back. Either key is consumed by setting KeyAscii to 0.
    ''' </summary>
    Private Sub txtMain_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMain.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtMain.GetIndex(eventSender)
        On Error GoTo Err_Handl
        Dim oTmp As Object
        With txtMain(Index)
            oTmp = Flowsheet.[Resolve]((ControlContext.GetPath & ".") & .Tag)
            ' The Keys.Escape and Keys.Enter values equal the ASCII codes 27 and 13, so they
            ' compare directly with KeyAscii.
            Select Case KeyAscii
                Case Keys.Escape
                    .Text = oTmp.Value
                    KeyAscii = 0
                Case Keys.Enter
                    If IsNumeric(.Text) Then
                        Select Case Index
                            Case 2 'nodes
                                ' For example, "2" is rejected against the minimum of 3 and "0" is
                                ' rejected as below 1, and both restore the stored value. Text
                                ' beyond Short range overflows CShort and goes to Err_Handl.
                                If (0 < CShort(.Text)) Then
                                    If CDbl(.Text) < 3 Then
                                        txtMainLeft = True
                                        MsgBox("You must have a minimum of 3 nodes!", _
                                            MsgBoxStyle.Exclamation, "Number of Elements")
                                        .Text = oTmp.Value
                                        txtMainLeft = False
                                        GoTo EventExitSub
                                    Else
                                        fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
                                        If oTmp.Value <> .Text Then _
                                            oTmp.Value = .Text
                                        fraMain.Cursor = System.Windows.Forms.Cursors.Default
                                    End If
                                Else
                                    txtMainLeft = True
                                    MsgBox("There must be 1 or more" & vbNewLine & "nodes in a layer", _
                                        MsgBoxStyle.Exclamation, fraMain.Text)
                                    .Text = oTmp.Value
                                    txtMainLeft = False
                                End If
                        End Select
                    Else
                        txtMainLeft = True
                        MsgBox("The value you have entered is not numeric", _
                            MsgBoxStyle.Exclamation, fraMain.Text)
                        .Text = oTmp.Value
                        txtMainLeft = False
                    End If
                    KeyAscii = 0
            End Select
        End With
        oTmp = Nothing
        GoTo EventExitSub

' The text is restored only if the property was resolved before the failure.
Err_Handl:
        txtMainLeft = True
        MsgBox("Error during value change." & vbNewLine & _
            Err.Description & vbNewLine & "Number: " & Err.Number, _
            MsgBoxStyle.Critical, fraMain.Text)
        If oTmp IsNot Nothing Then txtMain(Index).Text = oTmp.Value
        txtMainLeft = False
        fraMain.Cursor = System.Windows.Forms.Cursors.Default

EventExitSub:
        ' The possibly zeroed key is written back, and a zero marks the keystroke handled so it is
        ' not inserted.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Wired only to the node box's LostFocus. Leaving it commits the text as if Enter were
    ''' pressed, except while a message box from the key handler holds focus.
    ''' </summary>
    Private Sub txtMain_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _txtMain_2.LostFocus
        If Not txtMainLeft Then
            txtMain_KeyPress(eventSender, New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Enter)))
        End If
    End Sub
End Class
