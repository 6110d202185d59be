' Keeps the port editor of this chromatography unit in step with the simulation and handles what
' the user types or points at on it. A timer tick compares the connected streams, run mode, state,
' connection counts, block count and isotherm form with cached values. When any of these differ it
' re-examines the flowsheet and rebuilds only the table of the selected tab, and each
' communication interval it refreshes the current ports. Key handlers check the layer count and
' option values against their limits before writing them to the control context. Their focus-loss
' handlers replay Enter through the same code, except while a warning box is up. Mouse handlers on
' the port picture track which port row is under the cursor, show its connections in a tooltip
' and, on click, place a port selector next to that row.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource
Imports ChromShared
Imports Infragistics.Shared.Serialization

Partial Public Class Chrom_CCCSep
    Inherits UserControlBase

    ''' <summary>
    ''' Each tick makes three separate checks: whether a connected stream is unknown to BlockInfo,
    ''' whether any cached setting has changed, and whether simulation time has passed the
    ''' communication interval. The first two rebuild the selected tab in full; the third only
    ''' refreshes port data.
    ''' </summary>
    Private Sub tmrRunMode_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRunMode.Tick

        Dim so As Object

        Try

            ' Streams are late bound. Only a stream connected at both ends counts, and Exit For
            ' makes the first unknown one trigger the rebuild at most once per tick.
            For Each so In Flowsheet.Streams
                If so.InputConnected And so.OutputConnected Then
                    If Not BlockInfo.StreamExist(so.Name) Then

                        Call Examine_Flowsheet()
                        Call Enable_Controls()
                        Select Case stbMain.SelectedIndex

                            Case 0
                                Call BuildPortTable()
                                pbxSMB.Refresh()
                            Case 1
                                bOpened = False
                                Call Display_External_Spec()
                                bOpened = True
                            Case 2
                                Call PrepareReportTable()
                                ' PrepareReportTable always runs for the report tab; the rows are
                                ' filled only while bReporting is set.
                                If bReporting Then Call BuildReportTable()
                        End Select

                        Exit For

                    End If
                End If
            Next so

            ' Under Option Compare Text these Like tests ignore case, with the cached string as
            ' the pattern. The block test expects BlockInfo to hold one fewer entry than the
            ' flowsheet: with 5 blocks, a change is seen unless BlockInfo.Count is 4. iNumIn and
            ' iNumOut are not assigned in this method.
            If Not Simulation.RunMode Like sLastMode _
            Or Not Simulation.state Like sLastState _
            Or ControlContext.Process_In.ConnectionSet.Value.Count <> iNumIn _
            Or ControlContext.Process_Out.ConnectionSet.Value.Count <> iNumOut _
            Or Flowsheet.Blocks.Count - 1 <> BlockInfo.Count _
            Or Not ControlContext.Isotherm_Form.Value Like sIsotherm _
            Then

                ' The caches are updated before the rebuild, so if Examine_Flowsheet raises an
                ' error, the same change is not retried on the next tick.
                sIsotherm = ControlContext.Isotherm_Form.Value
                sLastMode = Simulation.RunMode
                sLastState = Simulation.state
                Call Examine_Flowsheet()
                Call Enable_Controls()
                Select Case stbMain.SelectedIndex

                    Case 0
                        Call BuildPortTable()
                        pbxSMB.Refresh()
                    Case 1
                        bOpened = False
                        Call Display_External_Spec()
                        bOpened = True
                    Case 2
                        Call PrepareReportTable()
                        If bReporting Then Call BuildReportTable()
                End Select

            End If

            ' With dLastTime 10 and dComInt 0.5, the update runs once Time exceeds 10.5; a time of
            ' exactly 10.5 waits. The interval is re-read after each update, so a changed interval
            ' applies from the next cycle.
            If Simulation.Time > dLastTime + dComInt Then

                ' Lets pending window messages run before the port table is rebuilt.
                System.Windows.Forms.Application.DoEvents()
                Select Case stbMain.SelectedIndex

                    Case 0
                        Call Update_Current_Ports()
                        Call BuildPortTable()
                        pbxSMB.Refresh()
                    ' The spec tab is not refreshed by elapsed time, only by the change checks
                    ' above.
                    Case 1

                    Case 2
                        If bReporting Then Call BuildReportTable()
                End Select

                dLastTime = Simulation.Time
                dComInt = Simulation.CommunicationInterval

            End If

        Catch

            ' Any error ends this tick with a message. Nothing here stops the timer, so a lasting
            ' error is reported again on later ticks.
            MsgBox("Error occured during form update" + vbNewLine _
                        + Err.Description + vbNewLine _
                        + "Number: " + CStr(Err.Number) _
            , MsgBoxStyle.Critical, Me.fraMain.Text)
            Exit Sub

        End Try
    End Sub
    ''' <summary>
    ''' Escape puts back the last accepted iNumLayers. Return accepts a value whose rounded form
    ''' lies from BlockInfo.StreamCount() to 30 inclusive. With 4 streams, "3.6" rounds to 4 and is
    ''' stored as 4 by CShort, while "3.4" rounds to 3 and is refused.
    ''' </summary>
    Private Sub txtNumLayers_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNumLayers.KeyPress

        Dim iKeyAscii As Short = Asc(eventArgs.KeyChar)
        Select Case iKeyAscii

            Case System.Windows.Forms.Keys.Escape

                txtNumLayers.Text = CStr(iNumLayers)

            Case System.Windows.Forms.Keys.Return

                If IsNumeric(txtNumLayers.Text) Then
                    If Math.Round(CDbl(txtNumLayers.Text)) >= BlockInfo.StreamCount() And Math.Round(CDbl(txtNumLayers.Text)) <= 30 Then
                        ' Writing and re-checking the ports happens only when the count really
                        ' differs, so a focus-loss replay of an unchanged value does nothing.
                        If ControlContext.Number_Ports.Value <> CShort(txtNumLayers.Text) Then
                            Me.fraMain.Cursor = Cursors.WaitCursor
                            iNumLayers = CShort(txtNumLayers.Text)
                            ' iNumLayers and the context are set before Check_Port_Assignment, so
                            ' the check and the redraw both see the new count.
                            ControlContext.Number_Ports.Value = iNumLayers
                            Check_Port_Assignment()
                            Me.pbxSMB.Refresh()
                            Me.fraMain.Cursor = Cursors.Default
                        End If
                    Else
                        ' The flag is held True while the message box is open, because the box
                        ' taking focus raises LostFocus. Without the flag, that event would replay
                        ' Enter and show the message again.
                        txtNumLayersLeaveHandled = True
                        MsgBox("You must have " & CStr(BlockInfo.StreamCount()) & " to 30 columns in the unit", MsgBoxStyle.Exclamation, fraMain.Text)
                        ' The invalid text is replaced from the stored Number_Ports value, not
                        ' from iNumLayers as Escape does.
                        txtNumLayers.Text = ControlContext.Number_Ports.Value
                        txtNumLayersLeaveHandled = False
                    End If
                Else
                    txtNumLayersLeaveHandled = True
                    MsgBox("The value you have entered is not numeric", MsgBoxStyle.Exclamation, fraMain.Text)
                    txtNumLayers.Text = ControlContext.Number_Ports.Value
                    txtNumLayersLeaveHandled = False
                End If
        End Select

        eventArgs.KeyChar = ChrW(iKeyAscii)
        If iKeyAscii = 0 Then eventArgs.Handled = True

    End Sub
    ''' <summary>
    ''' Leaving the box commits its text exactly as Enter would, by sending a carriage return
    ''' through the key handler.
    ''' </summary>
    Private Sub txtNumLayers_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtNumLayers.LostFocus
        If txtNumLayersLeaveHandled = True Then

            Exit Sub

        Else

            Dim keyEventArgs As System.Windows.Forms.KeyPressEventArgs = New System.Windows.Forms.KeyPressEventArgs(Chr(13))
            Call txtNumLayers_KeyPress(txtNumLayers, keyEventArgs)

        End If
    End Sub
    ''' <summary>
    ''' One handler serves the whole txtOption array. Each box's Tag is the property name appended
    ''' to ControlContext.GetPath, and the value is read, bounded and written in "CurrentUnits".
    ''' </summary>
    Private Sub txtOption_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOption.KeyPress

        Dim iKeyAscii As Short = Asc(eventArgs.KeyChar)
        ' GetIndex runs before On Error is set, so a failure here is not caught by the handler
        ' below.
        Dim iIndex As Short = txtOption.GetIndex(eventSender)
        On Error GoTo ErrorHandler
        Dim oValue As Object

        'UPGRADE_WARNING: Couldn't resolve default property of object txtOption(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        With txtOption(iIndex)

            Select Case iKeyAscii

                ' Escape discards the typed text by reading the property again and showing its
                ' current value.
                Case System.Windows.Forms.Keys.Escape

                    'UPGRADE_WARNING: Couldn't resolve default property of object oValue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    oValue = Flowsheet.Resolve(ControlContext.GetPath & "." & CStr(.Tag))
                    'UPGRADE_WARNING: Couldn't resolve default property of object oValue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    'UPGRADE_WARNING: Couldn't resolve default property of object .Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    .Text = oValue.Value("CurrentUnits")
                    oValue = Nothing

                ' Bounds are inclusive. With Lower 0 and Upper 100, an entry of 150 brings the
                ' warning and the stored value back. A value equal to the stored one is not
                ' written again.
                Case System.Windows.Forms.Keys.Return

                    'UPGRADE_WARNING: Couldn't resolve default property of object oValue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    oValue = Flowsheet.Resolve(ControlContext.GetPath & "." & CStr(.Tag))
                    'UPGRADE_WARNING: Couldn't resolve default property of object .Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                    If IsNumeric(.Text) Then
                        'UPGRADE_WARNING: Couldn't resolve default property of object oValue.Lower. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object oValue.Upper. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object oValue.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        If CDbl(.Text) >= oValue.Lower("CurrentUnits") And CDbl(.Text) <= oValue.Upper("CurrentUnits") Then
                            'UPGRADE_WARNING: Couldn't resolve default property of object oValue.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            If oValue.Value("CurrentUnits") <> CDbl(.Text) Then
                                Me.fraMain.Cursor = Cursors.WaitCursor
                                'UPGRADE_WARNING: Couldn't resolve default property of object oValue.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                                oValue.Value("CurrentUnits") = CDbl(.Text)
                                Me.fraMain.Cursor = Cursors.Default
                            End If
                        Else
                            ' Plays the same role as txtNumLayersLeaveHandled: it stops the focus
                            ' change caused by the message box from re-entering this handler.
                            txtOptionLeft = True
                            'UPGRADE_WARNING: Couldn't resolve default property of object oValue.Lower. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            'UPGRADE_WARNING: Couldn't resolve default property of object oValue.Upper. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            MsgBox("The value you have provided for" & vbNewLine _
                                & Me.lblOption(iIndex).Text & "is beyond" & vbNewLine _
                                & "the bounds of " & CStr(oValue.Lower("CurrentUnits")) & " to " & CStr(oValue.Upper("CurrentUnits")) _
                                , MsgBoxStyle.Exclamation, Me.fraMain.Text)
                            'UPGRADE_WARNING: Couldn't resolve default property of object oValue.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            'UPGRADE_WARNING: Couldn't resolve default property of object .Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                            .Text = oValue.Value("CurrentUnits")
                            txtOptionLeft = False
                        End If
                    Else
                        txtOptionLeft = True
                        MsgBox("The value you have entered" & vbNewLine _
                            & Me.lblOption(iIndex).Text & vbNewLine _
                            & "is not numeric", MsgBoxStyle.Exclamation, Me.fraMain.Text)
                        'UPGRADE_WARNING: Couldn't resolve default property of object oValue.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        'UPGRADE_WARNING: Couldn't resolve default property of object .Text. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        txtOption(iIndex).Text = oValue.Value("CurrentUnits")
                        txtOptionLeft = False
                    End If
                    oValue = Nothing
                    ' Zeroing the key marks Enter as handled, so it does not reach the text box.
                    ' Escape is not zeroed and passes through.
                    iKeyAscii = 0

            End Select

        End With

        ' Both the normal path and the error path end at EventExitSub, so the key result is always
        ' written back.
        GoTo EventExitSub
ErrorHandler:
        MsgBox("Error occured during value transmit." & vbNewLine _
                    & Err.Description & vbNewLine _
                    & "Number: " & CStr(Err.Number) _
        , MsgBoxStyle.Critical, Me.fraMain.Text)
EventExitSub:

        eventArgs.KeyChar = ChrW(iKeyAscii)
        If iKeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub
    ''' <summary>
    ''' Only the three option boxes are wired here. Passing eventSender on lets GetIndex find which
    ''' box lost focus.
    ''' </summary>
    Private Sub txtOption_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtOption_1.LostFocus, _txtOption_0.LostFocus, _txtOption_2.LostFocus
        If txtOptionLeft = True Then

            Exit Sub

        Else

            Dim keyEventArgs As System.Windows.Forms.KeyPressEventArgs = New System.Windows.Forms.KeyPressEventArgs(Chr(13))
            Call txtOption_KeyPress(eventSender, keyEventArgs)

        End If
    End Sub
    ''' <summary>
    ''' Measures with the control's own font on a temporary Graphics that the Using block disposes.
    ''' </summary>
    Private Function TextWidth(ByVal Str As String) As Single
        Using g As System.Drawing.Graphics = Me.CreateGraphics
            TextWidth = g.MeasureString(Str, Me.Font).Width
        End Using
    End Function
    ''' <summary>
    ''' Layer cells hold a 1-based layer number: Layer 3 activates the second cell of row index 2.
    ''' This assumes rows are in layer order and the value is numeric.
    ''' </summary>
    Private Sub UltraGrid1_DoubleClickCell(ByVal sender As Object, ByVal e As DoubleClickCellEventArgs)
        If e.Cell.Column.Key = "Description" Then
            Call EnterGridEditMode()
        ElseIf e.Cell.Column.Key = "Layer" Then
            Me.UltraGridPort.ActiveCell = Me.UltraGridPort.Rows(CInt(e.Cell.Value.ToString) - 1).Cells(1)
            Call EnterGridEditMode()
        End If
    End Sub
    ''' <summary>
    ''' Puts the caret after the existing text instead of leaving it selected. With no active cell
    ''' or an empty value it does nothing further.
    ''' </summary>
    Private Sub EnterGridEditMode()

        If Not Me.UltraGridPort.ActiveCell Is Nothing Then
            Me.UltraGridPort.PerformAction(UltraGridAction.EnterEditMode)
            If Not Me.UltraGridPort.ActiveCell.Value Is Nothing Then
                If Me.UltraGridPort.ActiveCell.IsInEditMode Then
                    Me.UltraGridPort.ActiveCell.SelStart = Me.UltraGridPort.ActiveCell.Value.ToString.Length
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' While the simulation is running the selector only hides. Otherwise the port found by
    ''' MouseMove decides whether the selector opens or closes.
    ''' </summary>
    Private Sub pbxSMB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pbxSMB.Click

        Dim oBlock As Block
        Dim oStream As Stream

        If Simulation.state Like "running" Then
            If Me.cboPort.Visible Then Me.cboPort.Visible = False
        Else

            ' All three values are zeroed on mouse leave and focus loss, so a click without a
            ' fresh hover over a row closes the selector instead of opening it.
            If lMouseX <> 0 And lMouseY <> 0 And iPort <> 0 Then

                ' The flag is False while the selector's text, position and visibility are set
                ' here, and True again after.
                raiseCboPortSelectedIndexChanged = False
                With Me.cboPort

                    ' iPortS keeps the port this selector belongs to, because iPort is reset as
                    ' soon as the mouse moves off the row.
                    iPortS = iPort
                    .Text = sUnCon

                    ' The first block with a stream whose InitialPort matches wins. Unlike the
                    ' tooltip, only one connection is shown even when several share the port.
                    For Each oBlock In BlockInfo

                        For Each oStream In oBlock.Streams

                            If oStream.InitialPort = iPort Then
                                .Text = oBlock.Name & sSep & oStream.Direction
                                Exit For
                            End If

                        Next oStream
                        If Not .Text Like sUnCon Then
                            Exit For
                        End If

                    Next oBlock

                    ' The selector is centred on the cursor vertically, with its right edge at the
                    ' cursor. With picture Top 50, mouse Y 100 and height 20, the selector's Top
                    ' is 140.
                    .Top = Me.pbxSMB.Top + lMouseY - .Height / 2
                    .Left = Me.pbxSMB.Left + lMouseX - .Width
                    ToolTip1.SetToolTip(Me.cboPort, "Select connecting unit for column/port " & CStr(iPortS))
                    .Visible = True
                    .BringToFront()
                    .SelectAll()
                    Me.ActiveControl = Me.cboPort

                End With

                raiseCboPortSelectedIndexChanged = True

            Else
                ' Clicking away from any row sends Escape to the selector's key handler to close
                ' it.
                If Me.cboPort.Visible Then Call cboPort_KeyPress(Me.cboPort, New System.Windows.Forms.KeyPressEventArgs(Chr(System.Windows.Forms.Keys.Escape)))
            End If

        End If

    End Sub
    ''' <summary>
    ''' Row i is centred at StartY + IncY*(i-1) and hits within IncY/3 either side. With StartY 20
    ''' and IncY 30 the margin is 10, so row 2 covers Y 40 to 60 and Y 65 hits no row.
    ''' </summary>
    Private Sub pbxSMB_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pbxSMB.MouseMove

        'Define vars
        Dim i As Integer
        Dim oBlock As Block
        Dim oStream As Stream
        Dim sText As String = String.Empty
        Dim s As String
        Dim iMarginY As Integer

        ' A NaN IncY means no row layout yet; exiting here leaves iPort as it was.
        If Single.IsNaN(IncY) Then Exit Sub
        iMarginY = CInt(IncY / 3)
        iPort = 0

        For i = 1 To iNumLayers
            If eventArgs.Y >= StartY + IncY * (i - 1) - (iMarginY) And eventArgs.Y <= StartY + IncY * (i - 1) + (iMarginY) Then
                sText = sUnCon
                For Each oBlock In BlockInfo
                    For Each oStream In oBlock.Streams
                        ' While running, the tooltip shows CurrentPort matches, otherwise
                        ' InitialPort. Exit For takes one stream per block, and matches from
                        ' several blocks are joined with commas.
                        If Simulation.state Like "running" Then
                            If oStream.CurrentPort = i Then
                                If sText Like sUnCon Then
                                    sText = oBlock.Name & sSep & oStream.Direction
                                Else
                                    sText = sText & ", " & oBlock.Name & sSep & oStream.Direction
                                End If
                                Exit For
                            End If
                        Else
                            If oStream.InitialPort = i Then
                                If sText Like sUnCon Then
                                    sText = oBlock.Name & sSep & oStream.Direction
                                Else
                                    sText = sText & ", " & oBlock.Name & sSep & oStream.Direction
                                End If
                                Exit For
                            End If
                        End If
                    Next oStream
                Next oBlock
                iPort = CShort(i)
                s = "Column/Port " & CStr(i) & ": " & sText
                ' The tooltip is reset and the picture redrawn only when the text changes, not on
                ' every small move within a row.
                If String.Compare(Me.ToolTip1.GetToolTip(Me.pbxSMB), s) <> 0 Then
                    Me.ToolTip1.SetToolTip(Me.pbxSMB, s)
                    Me.pbxSMB.Refresh()
                End If
                ' The coordinates are kept only when a row is hit; pbxSMB_Click depends on them.
                lMouseX = eventArgs.X
                lMouseY = eventArgs.Y
                GoTo EventExitSub
            End If
        Next i
        If iPort = 0 Then Call pbxSMB.Refresh()

EventExitSub:
    End Sub
    ''' <summary>
    ''' Clears the hover state so a later click cannot open the selector for a stale row. It acts
    ''' only if a row was hovered.
    ''' </summary>
    Private Sub pbxSMB_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxSMB.MouseLeave
        If iPort <> 0 Then
            iPort = 0
            lMouseX = 0
            lMouseY = 0
            Me.ToolTip1.SetToolTip(Me.pbxSMB, String.Empty)
            Call Me.pbxSMB.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Same reset as on mouse leave, for when the picture loses focus.
    ''' </summary>
    Private Sub pbxSMB_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbxSMB.LostFocus
        If iPort <> 0 Then
            iPort = 0
            lMouseX = 0
            lMouseY = 0
            Me.ToolTip1.SetToolTip(Me.pbxSMB, String.Empty)
            Call Me.pbxSMB.Refresh()
        End If
    End Sub
End Class
