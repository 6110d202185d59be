' Writes the option selections and numeric entries on a separation unit's panel back to flowsheet
' variables and then refreshes the panel. Each handler finds its variable by joining
' ControlContext.GetPath with the control's Tag, then calls EnableControls, BuildTable and
' pbxSMB.Refresh to redraw. Module-level flags such as bRecycle, iLayerOS, iNumLayers and bUpdate
' carry state between these handlers and a timer that polls the simulation. The Leave handlers
' send a synthetic Return key through the KeyPress handlers. Option Compare Text makes every Like
' and string comparison here case-insensitive, so "dynamic" matches a RunMode of "Dynamic".
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports ChromShared

Partial Public Class Chrom_CCCSep2
	Inherits UserControlBase

#Region "Windows Form Designer generated code "
#End Region 

Private Sub cboOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOption.SelectedIndexChanged
        ' Returns at once while the form is being set up or a combo is being filled, so values
        ' loaded into the controls are not written straight back to the flowsheet.
        If IsInitializing Then Exit Sub
        If IsLoadingCmbValue Then Exit Sub
        Dim Index As Short = cboOption.GetIndex(eventSender)

        ' Radial flow value has been chosen !
        Dim X As Object
        Dim bUpdateVal As Boolean
        Dim I, J As Integer
        Dim cboTemp As System.Windows.Forms.ComboBox
        Dim bIncrDisabled As Boolean

        On Error GoTo ErrHandler

        fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

        cboTemp = cboOption.Item(Index)
        ' The combo's Tag holds the variable name relative to this unit's path; X is late-bound,
        ' which Option Strict Off allows.
        X = Flowsheet.Resolve(ControlContext.GetPath & "." & cboTemp.Tag)

        bUpdateVal = False

        ' Combos 1 and 2 choose units. Changing the units redisplays the paired text box's value
        ' in the new units, formatted to lSigFigs significant figures.
        If Index = 1 Or Index = 2 Then
            If Not X.Units Like cboTemp.Text Then
                X.Units = cboTemp.Text
                txtOption.Item(Index).Text = General.SigFigFormat(lSigFigs, X.Value(X.Units))
                bUpdateVal = True
            End If
        ElseIf Index = 5 Then
            ' With no wildcards, Like acts as a case-insensitive equality test, so the write
            ' happens only when the selection differs from the stored value.
            If Not X.Value Like cboTemp.Text Then
                'Explicitly update the variables
                'to reload the existing value
                ControlContext.UpdateVariables()
                ' Incremental updates stay off while this value and any forced recycle change are
                ' applied; bIncrDisabled tells ErrHandler whether it must switch them back on.
                Flowsheet.DisableIncrementalUpdate()
                bIncrDisabled = True
                X.Value = cboTemp.Text
                bUpdateVal = True
                System.Windows.Forms.Application.DoEvents()
                ' IF Controlerpanel had just changed to Rotary valve
                '    and controlerpanel no longer has the recycled option
                '    the Change to rotary flow !
                If cboOption(5).Text Like "rotary*" And Not cboOption(4).Text Like "closed*" Then
                    Dim index1 As Integer
                    MsgBox("With the rotary valve assumption" & vbCrLf & "a recycle must be present!" & vbCrLf & vbCrLf & "This will be automatically enabled.", MsgBoxStyle.Exclamation, "Recyle & Rotary Valve")
                    index1 = -1
                    For I = 0 To cboOption(4).Items.Count - 1
                        If VB6.GetItemString(cboOption(4), I) Like "closed*" Then
                            index1 = I
                            Exit For
                        End If
                    Next
                    If index1 >= 0 Then
                        cboOption(4).SelectedIndex = index1
                        cboOption(4).Text = VB6.GetItemString(cboOption(4), index1)
                        Call cboOption_SelectedIndexChanged(cboOption(4), New System.EventArgs())
                    End If
                End If
                Flowsheet.EnableIncrementalUpdate()
                bIncrDisabled = False
                EnableControls()
            End If
        Else
            If Not X.Value Like cboTemp.Text Then
                X.Value = cboTemp.Text
                bUpdateVal = True
            End If
        End If

        ' Runs on every option 4 selection, even an unchanged one: a closed loop gives iLayerOS 0
        ' and bRecycle True, anything else gives 1 and False.
        If Index = 4 Then
            If cboOption.Item(Index).Text Like "closed*" Then
                iLayerOS = 0
                bRecycle = True
            Else
                iLayerOS = 1
                bRecycle = False
            End If
        End If

        ' Runs on every option 6 selection, whether or not the value changed.
        If Index = 6 Then
            If cboOption.Item(Index).Text Like "Identical" Then
                System.Diagnostics.Debug.Print("IDENT")
                ControlContext.RestoreIdentical()
            Else
                System.Diagnostics.Debug.Print("NO ID")
                ControlContext.ReplicateIdentical()
            End If
        End If

        ' Follow-up work runs only when a value was actually written above.
        If bUpdateVal = True Then
            Select Case Index
                Case 3
                    EnableControls()
                    ' An SMB choice copies the rate-based initial values into the initial set and
                    ' switches to a dynamic run; any other choice copies the other way and
                    ' switches to steady state.
                    If cboOption.Item(3).Text Like "*SMB*" Then
                        ControlContext.RateInitial_2_Initial()
                        Simulation.RunMode = "Dynamic"
                    Else
                        ControlContext.Initial_2_RateInitial()
                        Simulation.RunMode = "Steady State"
                    End If
                Case 4
                    System.Windows.Forms.Application.DoEvents()
                    EnableControls()
                    CheckInitialPorts()
                    CheckPort1()
                    BuildTable()
                    pbxSMB.Refresh()
                Case 7
                    System.Windows.Forms.Application.DoEvents()
                    EnableControls()
                    BuildTable()
            End Select
        End If

        X = Nothing

        ' The timer does nothing while bUpdate is True, so clearing it lets polling resume.
        bUpdate = False

        cboTemp = Nothing

        fraMain.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub

' Shows the error and switches incremental updates back on only if this call turned them off.
' EnableControls is not rerun on this path.
ErrHandler: 
        Call General.DisplayError("cboOption_SelectedIndexChanged")
        If bIncrDisabled Then Flowsheet.EnableIncrementalUpdate()
        fraMain.Cursor = System.Windows.Forms.Cursors.Default
End Sub


Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
    OpenHelp()
End Sub


Private Sub cmdSpec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpec.Click
    Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
End Sub

Private Sub lblArrowUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblArrowUp.Click
        ' Does anything only when a recycle is present. It moves focus to text box 2 and selects
        ' all of its text so it can be typed over.
        If bRecycle Then
            With txtOption.Item(2)
                .Focus()
                .SelectionStart = 0
                .SelectionLength = Len(.Text)
            End With
        End If

    End Sub


Private Sub tmrRunMode_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRunMode.Tick
        ' The Static locals keep the last seen state and time between ticks; both start empty, so
        ' the first tick always runs EnableControls.
        Static m As String
        Static l As Double
        On Error Resume Next
        If bUpdate Then Exit Sub

        If Not m Like Simulation.state Then
            m = Simulation.state
            EnableControls()
        End If

        ' Redraws only in a dynamic run after time has moved on. With Time at 0, or unchanged
        ' since the last tick, the table is left as it is.
        If Simulation.Time > 0 And l <> Simulation.Time And Simulation.RunMode Like "dynamic" Then
            l = Simulation.Time
            BuildTable()
            pbxSMB.Refresh()
        End If

    End Sub

Private Sub txtNumLayers_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNumLayers.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        With txtNumLayers
            ' Escape restores the last accepted count. Return falls through to validation, and any
            ' other key returns without being marked handled, so it is typed normally.
            Select Case KeyAscii
                Case System.Windows.Forms.Keys.Escape
                    .Text = iNumLayers
                    Exit Sub
                Case System.Windows.Forms.Keys.Return
                Case Else
                    Exit Sub
            End Select

            If IsNumeric(.Text) Then
                ' The rounded entry must lie between the larger of iNumOut and iNumIn and 40. For
                ' example, with iNumOut 3 and iNumIn 5, "4.4" rounds to 4 and is rejected, while 5
                ' to 40 are accepted.
                If Math.Round(CDbl(.Text)) >= IIf(iNumOut >= iNumIn, iNumOut, iNumIn) And Math.Round(CDbl(.Text)) <= 40 Then
                    ' Port checks and the table rebuild run only when the count really changes.
                    If ControlContext.Number_Ports.Value <> CShort(.Text) Then
                        fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
                        iNumLayers = CShort(.Text)
                        ControlContext.Number_Ports.Value = iNumLayers
                        CheckInitialPorts()
                        CheckPort1()
                        BuildTable()
                        pbxSMB.Refresh()
                        fraMain.Cursor = System.Windows.Forms.Cursors.Default
                    End If
                Else
                    ' The message box takes focus and raises LostFocus; the flag stops
                    ' txtNumLayers_Leave from sending Return again while the box is shown.
                    txtNumLayersLeaveHandled = True
                    MsgBox("You must have " & IIf(iNumOut >= iNumIn, iNumOut, iNumIn) & " to 40 columns in the unit", MsgBoxStyle.Exclamation, fraMain.Text)
                    .Text = ControlContext.Number_Ports.Value
                    txtNumLayersLeaveHandled = False
                End If
            Else
                txtNumLayersLeaveHandled = True
                MsgBox("The value you have entered is not numeric", MsgBoxStyle.Exclamation, fraMain.Text)
                .Text = ControlContext.Number_Ports.Value
                txtNumLayersLeaveHandled = False
            End If
        End With
    End Sub

Private Sub txtNumLayers_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNumLayers.LostFocus
        ' Losing focus acts like pressing Return, so leaving the box commits or rejects the typed
        ' value.
        If txtNumLayersLeaveHandled Then Exit Sub
        txtNumLayers_KeyPress(txtNumLayers, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
    End Sub

Private Sub txtOption_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOption.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = txtOption.GetIndex(eventSender)
        Dim X As Object
        Dim txtTemp As System.Windows.Forms.TextBox
        On Error GoTo ErrHandler

        txtTemp = txtOption.Item(Index)

        Select Case KeyAscii
            Case System.Windows.Forms.Keys.Escape
                X = Flowsheet.Resolve(ControlContext.GetPath & "." & txtTemp.Tag)
                ' Escape reloads the stored value in the units currently displayed.
                txtTemp.Text = X.Value("CurrentUnits")
                X = Nothing

            Case System.Windows.Forms.Keys.Return
                X = Flowsheet.Resolve(ControlContext.GetPath & "." & txtTemp.Tag)
                If IsNumeric(txtTemp.Text) Then
                    ' The lower bound is exclusive and the upper bound inclusive, both in the
                    ' displayed units.
                    If CDbl(txtTemp.Text) > X.Lower("CurrentUnits") And CDbl(txtTemp.Text) <= X.Upper("CurrentUnits") Then
                        If X.Value("CurrentUnits") <> CDbl(txtTemp.Text) Then
                            fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
                            X.Value("CurrentUnits") = CDbl(txtTemp.Text)
                            ' When the cycle time is being set, a new Switch_Time changes the
                            ' communication interval to one sixth of it in base units; a switch
                            ' time of 60 gives an interval of 10.
                            If ControlContext.SetCycleTime.Value Then
                                If txtTemp.Tag Like "Switch_Time" Then
                                    If Simulation.CommunicationInterval <> (X.Value("BaseUnits") / 6) Then
                                        Application.Msg("!!!Communication interval automatically changed to " & _
                                        X.Value("BaseUnits") / 6)
                                        Simulation.CommunicationInterval = (X.Value("BaseUnits") / 6)
                                    End If
                                End If
                            End If
                            fraMain.Cursor = System.Windows.Forms.Cursors.Default
                        End If
                    Else
                        ' txtOptionLeft stops txtOption_Leave from sending Return again while the
                        ' message box holds focus.
                        txtOptionLeft = True
                        MsgBox("The value you have entered is invalid. Please enter a value greater than " & X.Lower("CurrentUnits") & " and less than or equal to " & X.Upper("CurrentUnits"), MsgBoxStyle.Exclamation, lblOption.Item(Index).Text)
                        txtTemp.Text = X.Value("CurrentUnits")
                        txtOptionLeft = False
                    End If
                Else
                    txtOptionLeft = True
                    MsgBox("The value you have entered" & vbCrLf & lblOption.Item(Index).Text & vbCrLf & "is not numeric", MsgBoxStyle.Exclamation, fraMain.Text)
                    txtOption.Item(Index).Text = X.Value("CurrentUnits")
                    txtOptionLeft = False
                End If
                X = Nothing
                ' Zeroing the key marks Return as handled at EventExitSub, so the text box does
                ' not process the Enter key itself.
                KeyAscii = 0
        End Select
        txtTemp = Nothing
        GoTo EventExitSub

ErrHandler:
        ' After an error, control falls through to EventExitSub, which still copies KeyAscii back
        ' to the event.
        MsgBox("Error occured during value transmit." & vbCrLf & Err.Description & vbCrLf & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)

        GoTo EventExitSub
EventExitSub:
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Only elements 1 and 2 of the text box array commit their value when they lose focus.
    ''' </summary>
    Private Sub txtOption_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtOption_2.LostFocus, _txtOption_1.LostFocus
        If txtOptionLeft Then Exit Sub
        txtOption_KeyPress(eventSender, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
    End Sub

Public Overrides Sub OpenHelp()
        Try
            ' Any failure while opening help is reported through General.DisplayError instead of
            ' being raised to the caller.
            General.CallHelp2(ControlContext, strHelpFile, HelpID, strHelpWin)
        Catch
            Call General.DisplayError("OpenHelp")
        End Try
    End Sub

    Private Function TextWidth(ByVal Str As String) As Single
        ' Measures the string in the control's current font; the Using block disposes the Graphics
        ' object after the measurement.
        Using g As System.Drawing.Graphics = CreateGraphics()
            Return g.MeasureString(Str, Font).Width
        End Using
    End Function
End Class
