' Pushes edits from the option combo boxes, the option text boxes and the layer-count box into
' model variables resolved by path, then refreshes the dependent display with EnableControls,
' CheckInitialPorts, CheckPort1, BuildTable and a redraw of pbxSMB. A timer polls the simulation
' state and time so the controls and table follow a dynamic run. Leave handlers replay an Enter
' keypress so that leaving a box commits the edit, and flags raised while a message box is open
' stop that replay from validating twice. Option Compare Text makes every Like test here
' case-insensitive, which the "dynamic", "closed*" and "*SMB*" checks rely on.
Option Compare Text

Imports System.ComponentModel
Imports ChromShared
Imports VALDETOR.ChromatoFuncts

Partial Public Class IonX_CCCSep2
  Inherits UserControlBase

#Region "IDs and Variables"

#Region "Variables"
#End Region

#End Region

#Region "Control Event Handlers"
  Private Sub cboOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOption.SelectedIndexChanged
    ' Skips model writes while the form is still filling its combos.
    If IsInitializing Then Exit Sub
    Dim Index As Short = cboOption.GetIndex(eventSender)
    Try
      fraMain.Cursor = Cursors.WaitCursor
      Dim cb As ComboBox = cboOption.Item(Index)
      ' Each combo's Tag names the model variable under this unit's path.
      Dim oTemp As Object = Flowsheet.Resolve(ControlContext.GetPath & "." & cb.Tag)
      Dim bSet As Boolean = False
      ' Combos 1 and 2 pick units rather than values, so a change converts the number shown in the
      ' matching option text box, formatted to lSigFigs significant figures.
      If Index = 1 Or Index = 2 Then  'For the two Concentration Adjustments
        If Not oTemp.Units Like cb.Text Then
          oTemp.Units = cb.Text
          txtOption.Item(Index).Text = ChromShared.General.SigFigFormat(lSigFigs, oTemp.Value(oTemp.Units)) 'Make the adjustment
          bSet = True
        End If
      Else
        If Not oTemp.Value Like cb.Text Then
          oTemp.Value = cb.Text
          bSet = True
        End If
      End If
      'If the closed loop is on the 1st layer but is not on the first layer, handle it now
      If Index = 4 Then 'oldSite is IonExchange
        If cboOption(Index).Text Like "closed*" Then
          iLayerOS = 0
          bRecycle = True
        Else
          iLayerOS = 1
          bRecycle = False
        End If
      End If
      'If we just changed the mode, handle it now
      If bSet Then
        Select Case Index
          Case 3 'oldSite is Equilibrium 
            Call EnableControls()
            ' An SMB mode moves the initial conditions with RateInitial_2_Initial and switches the
            ' run to Dynamic; any other mode does the reverse conversion and sets Steady State.
            If cboOption(3).Text Like "*SMB*" Then
              ControlContext.RateInitial_2_Initial()
              Simulation.RunMode = "Dynamic"
            Else
              ControlContext.Initial_2_RateInitial()
              Simulation.RunMode = "Steady State"
            End If
          Case 4
            ' Lets pending UI events finish before the ports and table are rebuilt.
            System.Windows.Forms.Application.DoEvents()
            Call EnableControls()
            Call CheckInitialPorts()
            Call CheckPort1()
            Call BuildTable()
            pbxSMB.Refresh()
          Case 7 'oldSite is Multiple Column
            System.Windows.Forms.Application.DoEvents()
            Call EnableControls()
            Call BuildTable()
        End Select
      End If
      ' The Catch branch resets the cursor too, so an exception never leaves the wait cursor
      ' showing.
      oTemp = Nothing : cb = Nothing : fraMain.Cursor = Cursors.Default
    Catch
      fraMain.Cursor = Cursors.Default
      Call General.DisplayError("cboOption_SelectedIndexChanged")
    End Try
  End Sub

  Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
    Call OpenHelp()
  End Sub

  Private Sub cmdSpec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpec.Click
    Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
  End Sub

  Private Sub lblArrowUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblArrowUp.Click
    ' The arrow only acts in recycle mode, and it focuses txtOption(2) with its whole text
    ' selected.
    If bRecycle = True Then 'If Recycle_Raff participates in recycle
      With txtOption.Item(2)
        .Focus()
        .SelectionStart = 0 : .SelectionLength = Len(.Text)
      End With
    End If

  End Sub

  ''' <summary>
  ''' ac and ab hold the last seen simulation state and time, so each tick does work only when these
  ''' change.
  ''' </summary>
  Private ac As String    'Dynamic Run Mode variables
  Private ab As Double    'Dynamic Run Mode variables
  Private Sub tmrRunMode_Tick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tmrRunMode.Tick
    ' Any error in a tick is skipped and the next statement still runs.
    On Error Resume Next
    If Not ac Like Simulation.state Then
      ac = Simulation.state
      Call EnableControls()
    End If
    ' The table is rebuilt only while a dynamic run has a positive time that differs from the last
    ' one drawn.
    If Simulation.Time > 0 And ab <> Simulation.Time And Simulation.RunMode Like "dynamic" Then
      ab = Simulation.Time
      Call BuildTable()
      pbxSMB.Refresh()
    End If
  End Sub

  Private Sub txtNumLayers_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNumLayers.KeyPress
    Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
    Select Case KeyAscii
      Case System.Windows.Forms.Keys.Escape
        txtNumLayers.Text = CStr(iNumLayers)
      Case System.Windows.Forms.Keys.Return
        If IsNumeric(txtNumLayers.Text) Then
          ' The rounded entry must be at least the larger of iNumOut and iNumIn and at most 40;
          ' with iNumOut 3 and iNumIn 2, an entry of 2.6 rounds to 3 and passes, while 41 fails.
          If (Math.Round(CDbl(txtNumLayers.Text)) >= IIf(iNumOut >= iNumIn, iNumOut, iNumIn)) And Math.Round(CDbl(txtNumLayers.Text)) <= 40 Then
            'Update the Model if the Number of Layers has Changed
            If ControlContext.Number_Ports.Value <> CShort(txtNumLayers.Text) Then
              fraMain.Cursor = Cursors.WaitCursor
              ' The model's port count is updated first, so the port checks and the table rebuild
              ' that follow read the new count.
              iNumLayers = CShort(txtNumLayers.Text)
              ControlContext.Number_Ports.Value = iNumLayers
              Call CheckInitialPorts()
              Call CheckPort1()
              Call BuildTable()
              pbxSMB.Refresh()
              fraMain.Cursor = Cursors.Default
            End If
          Else
            ' The flag stays set while the message box holds focus, so the Leave handler does not
            ' validate a second time.
            txtNumLayersLeaveHandled = True
            MsgBox("You must have " & CStr(IIf(iNumOut >= iNumIn, iNumOut, iNumIn)) & " to " & "40 columns in the unit", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, fraMain.Text)
            txtNumLayers.Text = CStr(ControlContext.Number_Ports.Value)
            txtNumLayersLeaveHandled = False
          End If
        Else
          txtNumLayersLeaveHandled = True
          MsgBox("The value you have entered is not numeric", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, fraMain.Text)
          txtNumLayers.Text = CStr(ControlContext.Number_Ports.Value)
          txtNumLayersLeaveHandled = False
        End If
    End Select
    ' KeyAscii is never zeroed in this handler, so no key is marked handled.
    eventArgs.KeyChar = Chr(KeyAscii)
    If KeyAscii = 0 Then eventArgs.Handled = True
  End Sub

  Private Sub txtNumLayers_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNumLayers.LostFocus
    If txtNumLayersLeaveHandled Then Exit Sub
    ' Leaving the box acts like pressing Enter, so the entry is committed or rejected.
    Call txtNumLayers_KeyPress(txtNumLayers, New System.Windows.Forms.KeyPressEventArgs(ChrW(System.Windows.Forms.Keys.Return)))
  End Sub

  Private Sub txtOption_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOption.KeyPress
    Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
    Dim Index As Short = txtOption.GetIndex(eventSender)
    On Error GoTo ErrHandler
    Dim oTemp As Object
    With txtOption.Item(Index)
      Select Case KeyAscii
        Case System.Windows.Forms.Keys.Escape 'ESC Key - Reset Value
          oTemp = Flowsheet.Resolve(ControlContext.GetPath & "." & .Tag)
          ' Escape restores the text from the model's value in its current units.
          .Text = oTemp.Value("CurrentUnits")
          oTemp = Nothing
        Case System.Windows.Forms.Keys.Return 'ENTER Key - Set New Value
          oTemp = Flowsheet.Resolve(ControlContext.GetPath & "." & .Tag)
          If IsNumeric(.Text) Then
            ' Both bounds are inclusive and in current units; zero can pass them, so it is
            ' rejected separately below.
            If CDbl(.Text) >= oTemp.Lower("CurrentUnits") And CDbl(.Text) <= oTemp.Upper("CurrentUnits") Then
              If CDbl(.Text) = 0 Then
                txtOptionLeft = True
                MsgBox("The value you have entered is invalid. Please enter a value greater than 0", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, fraMain.Text)
                .Text = oTemp.Value("CurrentUnits")
                txtOptionLeft = False
                Exit Select
              ElseIf oTemp.Value("CurrentUnits") <> CDbl(.Text) Then
                fraMain.Cursor = Cursors.WaitCursor
                oTemp.Value("CurrentUnits") = CDbl(.Text)
                'Warn the user if they are messing with the numbers in the times.
                If ControlContext.SetCycleTime.Value Then
                  If .Tag Like "Switch_Time" Then
                    If Simulation.CommunicationInterval <> oTemp.Value("BaseUnits") / 6 Then
                      Application.Msg("!!!Communication interval automatically changed to " & oTemp.Value("BaseUnits") / 6)
                      Simulation.CommunicationInterval = oTemp.Value("BaseUnits") / 6
                    End If
                  End If
                End If
                fraMain.Cursor = Cursors.Default
              End If
            Else
              txtOptionLeft = True
              MsgBox("The value you have provided for" & vbCrLf & lblOption(Index).Text & "is beyond" & vbCrLf & _
                    "the bounds of " & oTemp.Lower("CurrentUnits") & " to " & oTemp.Upper("CurrentUnits"), MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, fraMain.Text)
              .Text = oTemp.Value("CurrentUnits")
              txtOptionLeft = False
            End If
          Else
            txtOptionLeft = True
            MsgBox("The value you have entered" & vbCrLf & lblOption(Index).Text & vbCrLf & "is not numeric", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, fraMain.Text)
            txtOption.Item(Index).Text = oTemp.Value("CurrentUnits")
            txtOptionLeft = False
          End If
          oTemp = Nothing
          ' Zeroing KeyAscii marks Enter handled, so the character is not passed on to the text
          ' box.
          KeyAscii = 0
      End Select
    End With
    GoTo GetOut
' The handler shows the error and resets the cursor, then falls through to GetOut.
ErrHandler:
    MsgBox("Error occured during value transmit." & vbCrLf & Err.Description & vbCrLf & "Number: " & Err.Number, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, fraMain.Text)
    fraMain.Cursor = Cursors.Default
GetOut:
    eventArgs.KeyChar = Chr(KeyAscii)
    If KeyAscii = 0 Then
      eventArgs.Handled = True
    End If
    ' Makes sure every exit path leaves the default cursor showing.
    If Not fraMain.Cursor = Cursors.Default Then fraMain.Cursor = Cursors.Default
  End Sub

  ''' <summary>
  ''' Only option boxes 1 and 2 commit their value on focus loss.
  ''' </summary>
  Private Sub txtOption_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtOption_2.LostFocus, _txtOption_1.LostFocus
    If txtOptionLeft Then Exit Sub
    Call txtOption_KeyPress(eventSender, New System.Windows.Forms.KeyPressEventArgs(ChrW(System.Windows.Forms.Keys.Return)))
  End Sub

#End Region

  ''' <summary>
  ''' Returns the string's width in the control's font; the Using block disposes the Graphics object
  ''' after measuring.
  ''' </summary>
  Private Function TextWidth(ByVal Str As String) As Single
    Using g As System.Drawing.Graphics = CreateGraphics()
      Return g.MeasureString(Str, Font).Width
    End Using
  End Function

End Class
