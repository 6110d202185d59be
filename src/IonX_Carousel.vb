' Edits one flowsheet block's settings through indexed arrays of combo boxes, check boxes and text
' boxes, where each control's Tag names a property resolved under ControlContext.GetPath.
' UserControl_Show reads the significant-figure preference, LoadValues fills every control from
' the flowsheet, and EnableControls decides which fields are usable. The change handlers write
' edits straight back to the resolved properties. Text boxes commit only on Enter or on losing
' focus, and Escape restores the stored value. Option Compare Text makes every Like test below
' case-insensitive, so "paused" matches "Paused".
Option Compare Text

Imports Microsoft.Win32
<System.Drawing.ToolboxBitmap(GetType(IonX_Carousel), "IonX_Carousel.ToolboxBitmap")> _
<System.Runtime.InteropServices.ProgId("VALDETOR380.IonX_Carousel")> _
Partial Public Class IonX_Carousel
    Inherits UserControlBase
    '   Managed UserControl Template

    Private Const sAspenRegKey As String = "Software\AspenTech\AMSystem\"

    ''' <summary>
    ''' The bounds for text box 3 are 1 to 50. lIndexMin is also the lower bound for text box 5.
    ''' </summary>
    Private Const lIndexMin As Integer = 1
    Private Const lMaxColumns As Integer = 50

    ''' <summary>
    ''' True only while LoadValues runs. Every change handler and the key handler return early when
    ''' it is set, so filling the controls does not push values back to the flowsheet.
    ''' </summary>
    Private bLoading As Boolean
    ''' <summary>
    ''' Number of significant figures passed to SigFigFormat when non-parameter values are
    ''' displayed.
    ''' </summary>
    Private lSigFigs As Integer

    ''' <summary>
    ''' Upper bound for text box 5. It is copied from text box 3 on show and again whenever a new
    ''' valid value is committed there.
    ''' </summary>
    Private lIndexMax As Integer
    ''' <summary>
    ''' Set while a validation message box is shown and the text is reset. txtOpt_Leave checks it,
    ''' so focus moving to the message box does not start a second validation of the same box.
    ''' </summary>
    Private txtCurIndexLeft As Boolean

    ''' <summary>
    ''' Returns False when not hosted in a block. Otherwise it returns True for any state except
    ''' Paused or Ready, so a state such as "Running" blocks the valve reset.
    ''' </summary>
    Private Function SimRunning() As Boolean
        ' Check to see if we can run
        If ControlContext Is Nothing Then Return False
        Return Not (Simulation.state Like "Paused" Or Simulation.state Like "Ready")
    End Function

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            Return 35
        End Get
    End Property

    Protected Overrides Sub UserControl_Show()
        ' ***** WARNING DON'T CHANGE THIS METHOD NAME ****
        Dim sAspenRelease, sAspenVersion As String
        Dim vVersion As Object

        ' Without a host block there are no properties to resolve, so nothing is loaded.
        If ControlContext Is Nothing Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Only the first two dot-separated fields of the application version are used, joined as
        ' "first.second" to pick the versioned preferences key.
        vVersion = Split(Application.Version, ".")
        sAspenRelease = vVersion(0) : sAspenVersion = vVersion(1)
        lSigFigs = ChromShared.General.ReadRegistryValue(Registry.CurrentUser, sAspenRegKey & sAspenRelease & "." & sAspenVersion & "\Settings\Preferences\", "SigFig")
        ' A missing or non-positive preference (any result below 1) falls back to six significant
        ' figures.
        If lSigFigs < 1 Then lSigFigs = 6
        ' Called before LoadValues reads the properties.
        ControlContext.UpdateVariables()

        LoadValues()
        EnableControls()

        ' lIndexMax must be read after LoadValues has filled text box 3. Reading it earlier would
        ' take the designer text instead of the flowsheet value.
        With txtOpt(3)
            lIndexMax = .Text
        End With
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills all controls from the flowsheet, then decides which block owns cycle-time setting. It
    ''' runs entirely with bLoading set.
    ''' </summary>
    Private Sub LoadValues()
        ' ***** WARNING DON'T CHANGE THIS METHOD NAME ****
        Dim vParam As Object
        Dim cboTemp As System.Windows.Forms.ComboBox
        Dim chkTemp As System.Windows.Forms.CheckBox
        Dim txtTemp As System.Windows.Forms.TextBox
        Dim bOldCyclic, bNewCyclic As Boolean
        Dim vBlock As Object

        ' Disable activate command events
        bLoading = True

        ' Load the Option valid values
        For Each cboTemp In cboOpt
            ' Each combo box's Tag is a property name, and the list is filled with that property's
            ' valid values.
            vParam = Flowsheet.Resolve(ControlContext.GetPath & "." & cboTemp.Tag)
            ChromShared.General.LoadValidValues(cboTemp, vParam)
        Next cboTemp
        ' Pumping messages between groups can raise change events. These exit immediately because
        ' bLoading is still True.
        System.Windows.Forms.Application.DoEvents()

        For Each cboTemp In cboOptUOM
            vParam = Flowsheet.Resolve(ControlContext.GetPath & "." & cboTemp.Tag)
            ChromShared.General.LoadValidUOMs(cboTemp, vParam)
        Next cboTemp
        System.Windows.Forms.Application.DoEvents()

        ' Load CheckBoxes
        For Each chkTemp In chkOpt
            vParam = Flowsheet.Resolve(ControlContext.GetPath & "." & chkTemp.Tag)
            ' The box is checked when the property value is true and unchecked otherwise.
            chkTemp.CheckState = IIf(vParam.Value, CheckState.Checked, CheckState.Unchecked)
        Next chkTemp
        System.Windows.Forms.Application.DoEvents()

        ' Load Text boxes
        For Each txtTemp In txtOpt
            vParam = Flowsheet.Resolve(ControlContext.GetPath & "." & txtTemp.Tag)
            ' Parameters are shown as they are stored. Other values are read in their own units
            ' and rounded to lSigFigs significant figures.
            If ChromShared.General.IsParam(vParam) Then txtTemp.Text = vParam.Value _
            Else txtTemp.Text = ChromShared.General.SigFigFormat(lSigFigs, vParam.Value(vParam.Units))
        Next txtTemp
        System.Windows.Forms.Application.DoEvents()

        ' Turn off solution cycle time setting in the dynamic loading function
        ' first time the control point is instantiated within the simulation
        If Not Flowsheet.Global.Cyclic.Value Then Flowsheet.Global.Cyclic.Value = True
        ' bOldCyclic records that any Cycle_Organizer block exists. bNewCyclic records that
        ' another carousel or separator block already sets cycle time.
        bOldCyclic = False
        bNewCyclic = False
        For Each vBlock In Flowsheet.Blocks
            If vBlock.TypeName Like "Cycle_Organizer" Then
                bOldCyclic = True
                Exit For
            End If
        Next vBlock
        ' Only other carousel or separator blocks are examined, never this one. If an organizer
        ' exists, their SetCycleTime is switched off.
        For Each vBlock In Flowsheet.Blocks
            If (vBlock.TypeName Like "*CCC_Separator*" Or vBlock.TypeName Like "*_r_Carousel") _
            And vBlock.GetPath <> ControlContext.GetPath Then
                If vBlock.SetCycleTime.Value And bOldCyclic Then vBlock.SetCycleTime.Value = False
                If vBlock.SetCycleTime.Value And Not bOldCyclic Then bNewCyclic = True
            End If
        Next vBlock
        ' This block sets cycle time only when no organizer exists and no other matching block
        ' does. For example, with two carousels and no organizer, the first one loaded keeps the
        ' setting and the second finds it on and turns its own off.
        If ControlContext.SetCycleTime.Value <> (Not bOldCyclic And Not bNewCyclic) Then _
        ControlContext.SetCycleTime.Value = (Not bOldCyclic And Not bNewCyclic)
        System.Windows.Forms.Application.DoEvents()

        vParam = Nothing

        bLoading = False
    End Sub

    Private Sub EnableControls()
        ' A mode in combo box 2 beginning with "man" enables field 5 and disables field 6 with its
        ' unit box; any other mode does the reverse. Check box 4 alone controls field 7.
        lblOpt(5).Enabled = cboOpt(2).Text Like "man*"
        txtOpt(5).Enabled = lblOpt(5).Enabled
        lblOpt(6).Enabled = Not lblOpt(5).Enabled
        txtOpt(6).Enabled = lblOpt(6).Enabled
        cboOptUOM(6).Enabled = lblOpt(6).Enabled
        lblOpt(7).Enabled = chkOpt(4).CheckState = CheckState.Checked
        txtOpt(7).Enabled = lblOpt(7).Enabled
        cboOptUOM(7).Enabled = lblOpt(7).Enabled
    End Sub

    Private Sub cboOpt_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboOpt.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = cboOpt.GetIndex(eventSender)
        ' ***** WARNING DON'T CHANGE THIS METHOD NAME ****

        ' Set the value of the property
        If ControlContext Is Nothing Or bLoading Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' The selected item's text is written directly as the property value.
        With Flowsheet.Resolve(ControlContext.GetPath & "." & cboOpt(Index).Tag)
            .Value = cboOpt(Index).Text
        End With

        ' Update self after setting
        If Index = 0 Then
            ' Switching combo box 0 to an SMB mode converts the block's rate-initial settings to
            ' initial ones and switches to dynamic runs. Any other mode does the reverse and
            ' switches to steady state.
            If cboOpt(0).Text Like "*SMB*" Then
                ControlContext.RateInitial_2_Initial()
                Simulation.RunMode = "Dynamic"
            Else
                ControlContext.Initial_2_RateInitial()
                Simulation.RunMode = "Steady State"
            End If
        End If
        System.Windows.Forms.Application.DoEvents()

        EnableControls()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cboOptUOM_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cboOptUOM.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = cboOptUOM.GetIndex(eventSender)
        ' ***** WARNING DON'T CHANGE THIS METHOD NAME ****

        ' Set the value of the property
        If ControlContext Is Nothing Or bLoading Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Unit boxes share their index with the text box whose property they convert. The units
        ' are changed first, then the value is redisplayed in the newly chosen units.
        With Flowsheet.Resolve(ControlContext.GetPath & "." & txtOpt(Index).Tag)
            .Units = cboOptUOM(Index).Text
            txtOpt(Index).Text = ChromShared.General.SigFigFormat(lSigFigs, .Value(cboOptUOM(Index).Text))
        End With

        ' Update self after setting
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub chkOpt_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkOpt.CheckStateChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = chkOpt.GetIndex(eventSender)
        ' ***** WARNING DON'T CHANGE THIS METHOD NAME ****

        ' Set the value of the property
        If ControlContext Is Nothing Or bLoading Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        With Flowsheet.Resolve(ControlContext.GetPath & "." & chkOpt(Index).Tag)
            ' Writes True when checked and False otherwise, then refreshes enabling because check
            ' box 4 controls field 7.
            .Value = chkOpt(Index).CheckState = CheckState.Checked
        End With

        ' Update self after setting
        EnableControls()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdMain_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdMain.Click
        Dim Index As Short = cmdMain.GetIndex(eventSender)

        ' Button 0 opens the Specify form, button 1 opens help and button 2 resets the rotary
        ' valve.
        Select Case Index
            Case 0
                Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
            Case 1
                OpenHelp()
            Case 2
                ' The reset is refused unless the simulation is paused or ready, and it otherwise
                ' needs a Yes answer.
                If SimRunning() Then
                    MsgBox("Simulation is running!" & vbNewLine & "Pause befre resetting.", _
                    MsgBoxStyle.Information, "Reset Rotary Valve")
                ElseIf MsgBox("Do you really want to reset" & vbNewLine & _
                "the rotary valve position?", _
                MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Question Or _
                MsgBoxStyle.YesNo, "Reset Rotary Valve") = MsgBoxResult.Yes Then
                    ' Reset the rotary valve
                    Dim iPort, iCol As Integer
                    Me.Cursor = Cursors.WaitCursor
                    ' Restores the identity layout: each port maps to its own number and IndexMap
                    ' becomes an identity matrix. With 3 columns, IndexMap(2,2) is 1 while
                    ' IndexMap(2,1) and IndexMap(2,3) are 0.
                    For iPort = 1 To ControlContext.Number_Columns.Value
                        ControlContext.Rotary_Valve_.PortMap(iPort).Value = iPort
                        For iCol = 1 To ControlContext.Number_Columns.Value
                            If iPort = iCol Then _
                            ControlContext.Rotary_Valve_.IndexMap(iPort, iCol).Value = 1 _
                            Else ControlContext.Rotary_Valve_.IndexMap(iPort, iCol).Value = 0
                        Next iCol
                    Next iPort
                    Me.Cursor = Cursors.Default
                    MsgBox("Rotary valve has been reset.", _
                    MsgBoxStyle.Information, "Reset Rotary Valve")
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Escape (27) restores the stored value, and Enter (13) validates and commits the text. Other
    ''' keys pass through unchanged.
    ''' </summary>
    Private Sub txtOpt_KeyPress(ByVal eventSender As Object, ByVal eventArgs As KeyPressEventArgs) Handles txtOpt.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtOpt.GetIndex(eventSender)
        If ControlContext Is Nothing Or bLoading Then GoTo EventExitSub
        ' ***** WARNING DON'T CHANGE THIS METHOD NAME ****

        Select Case KeyAscii
            Case 27
                With Flowsheet.Resolve(ControlContext.GetPath & "." & txtOpt(Index).Tag)
                    ' Reset the values on the Form
                    If .TypeName Like "*Parameter" Then txtOpt(Index).Text = .Value Else _
                    txtOpt(Index).Text = ChromShared.General.SigFigFormat(lSigFigs, .Value(.Units))
                    txtOpt(Index).SelectionStart = Len(txtOpt(Index).Text)
                End With

            Case 13
                With Flowsheet.Resolve(ControlContext.GetPath & "." & txtOpt(Index).Tag)
                    ' Non-numeric text is rejected with a message, and the box shows the stored
                    ' value again with the caret at its end.
                    If Not IsNumeric(txtOpt(Index).Text) Then
                        txtCurIndexLeft = True
                        MsgBox("The value you have entered is not numeric", _
                        MsgBoxStyle.Exclamation, lblOpt(Index).Text)
                        If .TypeName Like "*Parameter" Then txtOpt(Index).Text = .Value Else _
                        txtOpt(Index).Text = ChromShared.General.SigFigFormat(lSigFigs, .Value(.Units))
                        txtOpt(Index).SelectionStart = Len(txtOpt(Index).Text)
                        txtCurIndexLeft = False

                    ElseIf Index = 3 Then
                        ' Text box 3 must hold a whole number from 1 to 50. Comparing CInt with
                        ' CDbl rejects fractions, so "2.5" fails because CInt gives 2.
                        If CDbl(txtOpt(Index).Text) < lIndexMin OrElse CDbl(txtOpt(Index).Text) > lMaxColumns OrElse _
                        CInt(txtOpt(Index).Text) <> CDbl(txtOpt(Index).Text) Then
                            txtCurIndexLeft = True
                            MsgBox("The value you have entered is not" & vbNewLine & _
                            "an integer or in the range 1 to 50", _
                            MsgBoxStyle.Exclamation, lblOpt(Index).Text)
                            txtOpt(Index).Text = .Value
                            txtOpt(Index).SelectionStart = Len(txtOpt(Index).Text)
                            txtCurIndexLeft = False

                        ' The value is written only when it changes, and it becomes the new
                        ' lIndexMax. If field 5 then exceeds it, both the form and the property
                        ' are clamped; for example, a max lowered from 8 to 5 turns a stored 7
                        ' into 5.
                        ElseIf .Value <> CInt(txtOpt(Index).Text) Then
                            Me.Cursor = Cursors.WaitCursor
                            .Value = CInt(txtOpt(Index).Text)
                            lIndexMax = CInt(txtOpt(Index).Text)
                            If CInt(txtOpt(5).Text) > lIndexMax Then _
                            txtOpt(5).Text = txtOpt(Index).Text : _
                            Flowsheet.Resolve(ControlContext.GetPath & "." & txtOpt(5).Tag).Value = lIndexMax
                            Me.Cursor = Cursors.Default
                        End If

                    ElseIf Index = 5 Then
                        ' Text box 5 must be a whole number from 1 to the current lIndexMax.
                        If CDbl(txtOpt(Index).Text) < lIndexMin OrElse CDbl(txtOpt(Index).Text) > lIndexMax OrElse _
                        CInt(txtOpt(Index).Text) <> CDbl(txtOpt(Index).Text) Then
                            txtCurIndexLeft = True
                            MsgBox("The value you have entered is not" & vbNewLine & _
                            "an integer or in the range 1 to " & CStr(lIndexMax), _
                            MsgBoxStyle.Exclamation, lblOpt(Index).Text)
                            txtOpt(Index).Text = .Value
                            txtOpt(Index).SelectionStart = Len(txtOpt(Index).Text)
                            txtCurIndexLeft = False

                        ElseIf .Value <> CInt(txtOpt(Index).Text) Then
                            Me.Cursor = Cursors.WaitCursor
                            .Value = CInt(txtOpt(Index).Text)
                            Me.Cursor = Cursors.Default
                        End If

                    ElseIf ((Index = 6) Or (Index = 7)) Then
                        ' Fields 6 and 7 must lie strictly above the lower bound and at or below
                        ' the upper bound, both taken in current units.
                        If CDbl(txtOpt(Index).Text) > .Lower("CurrentUnits") And _
                        CDbl(txtOpt(Index).Text) <= .Upper("CurrentUnits") Then
                            If .Value("CurrentUnits") <> CDbl(txtOpt(Index).Text) Then
                                fraMain.Cursor = Cursors.WaitCursor
                                .Value("CurrentUnits") = CDbl(txtOpt(Index).Text)

                                ' Update the communication interval
                                If ControlContext.SetCycleTime.Value AndAlso txtOpt(Index).Tag Like "Index_Time" Then
                                    If Simulation.CommunicationInterval <> .Value("BaseUnits") / 6 Then
                                        Application.Msg("!!!Communication interval automatically changed to " & _
                                        CStr(.Value("BaseUnits") / 6))
                                        Simulation.CommunicationInterval = .Value("BaseUnits") / 6
                                    End If
                                End If
                                fraMain.Cursor = Cursors.Default
                            End If
                        Else
                            txtCurIndexLeft = True
                            MsgBox("The value you have entered is invalid. " & _
                            "Please enter a value greater than " & CStr(.Lower("CurrentUnits")) & _
                            " and less than or equal to " & CStr(.Upper("CurrentUnits")), _
                            MsgBoxStyle.Exclamation, lblOpt(Index).Text)
                            txtOpt(Index).Text = .Value("CurrentUnits")
                            txtOpt(Index).SelectionStart = Len(txtOpt(Index).Text)
                            txtCurIndexLeft = False
                        End If
                    End If
                End With
        End Select

EventExitSub:
        ' The key character is written back unchanged, and the event is marked handled only when
        ' KeyAscii is zero.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    ''' <summary>
    ''' Losing focus on boxes 3, 5, 6 or 7 is replayed as an Enter key press, so leaving a field
    ''' commits or rejects its text just as Enter does.
    ''' </summary>
    Private Sub txtOpt_Leave(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles _
    _txtOpt_3.LostFocus, _txtOpt_5.LostFocus, _txtOpt_6.LostFocus, _txtOpt_7.LostFocus
        If txtCurIndexLeft Then Exit Sub
        txtOpt_KeyPress(eventSender, New KeyPressEventArgs(Chr(13)))
    End Sub

End Class
