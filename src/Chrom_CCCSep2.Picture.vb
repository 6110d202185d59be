' Draws a multi-layer column schematic in pbxSMB and places numbered port labels and inlet and
' outlet arrow labels beside it. It also lets the user choose which stream connects to a port.
' Paint computes the shared layout fields StartX, EndX, StartY, EndY and IncY. MouseMove uses them
' to find the port under the pointer, storing it in iPort and the position in lMouseX and lMouseY,
' and Click reads those to place and fill cboPort. Paint also writes each port's attached streams
' into that port label's Tag, which the tooltip shows and Click tests. Option Compare Text makes
' every Like test here case-insensitive.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports ChromShared

Partial Public Class Chrom_CCCSep2
    Inherits UserControlBase

    Private Sub pbxSMB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbxSMB.Paint
        If ControlContext Is Nothing Then Exit Sub

        ' The pens are created before the Try so that the Finally block can always dispose them,
        ' even when drawing fails.
        Dim HashPen As New Pen(Color.Black, 1)
        Dim SolidPen As New Pen(Color.Black, 1)
        Dim RedPen As New Pen(Color.Red, 2)
        Try

            Dim lbl As System.Windows.Forms.Label
            Dim i As Short
            Dim j As Short

            ' The dash pattern is in multiples of pen width: 4 units drawn, then 3 skipped.
            Dim pattern(1) As Single
            pattern(0) = 4
            pattern(1) = 3

            With e.Graphics
                HashPen.DashStyle = DashStyle.Dash
                HashPen.DashPattern = pattern
                SolidPen.DashStyle = DashStyle.Solid

                ' The layout is derived from the client size. For example, width 201 and height
                ' 300 give EndX 200, StartY 50 and EndY 250, and 4 layers give IncY 50. The caps
                ' are half-ellipses EndX/2 tall, so StartY is the centre line of the top cap.
                StartX = pbxSMB.ClientRectangle.Left
                EndX = StartX + pbxSMB.ClientRectangle.Width - 1
                StartY = pbxSMB.ClientRectangle.Top + (EndX / 4)
                EndY = StartY + pbxSMB.ClientRectangle.Height - (EndX / 2)
                ' The divisor is at least 1, so zero or negative layer counts do not divide by
                ' zero.
                IncY = (EndY - StartY) / IIf(iNumLayers < 1, 1, iNumLayers)

                ' The 0 to -180 sweep draws only the upper half of the top ellipse.
                .DrawArc(SolidPen, StartX, pbxSMB.ClientRectangle.Top, EndX, (EndX / 2), 0, -180)

                .DrawLine(SolidPen, StartX, EndX / 4, StartX, EndY)
                .DrawLine(SolidPen, EndX, EndX / 4, EndX, EndY)
                ' With the example numbers the ellipse spans y 199 to 299, so its drawn lower half
                ' starts at about EndY.
                .DrawArc(SolidPen, StartX, EndY - StartY - 1, EndX, (EndX / 2), 0, 180)

                ' Port 1 is the top line at StartY. It turns red when MouseMove has set iPort to
                ' 1.
                If iNumLayers > 0 Then
                    If iPort = 1 Then
                        .DrawLine(RedPen, StartX, StartY, EndX, StartY)
                    Else
                        .DrawLine(SolidPen, StartX, StartY, EndX, StartY)
                    End If
                End If

                ' Each layer i gets a dashed X between its top line and its bottom line, and its
                ' bottom line is port i+1.
                For i = 1 To iNumLayers
                    .DrawLine(HashPen, StartX, StartY + (IncY * (i - 1)), EndX, StartY + (i * IncY))
                    .DrawLine(HashPen, StartX, StartY + (i * IncY), EndX, StartY + (IncY * (i - 1)))

                    If iPort = i + 1 Then
                        .DrawLine(RedPen, StartX, StartY + (i * IncY), EndX, StartY + (i * IncY))
                    Else
                        .DrawLine(SolidPen, StartX, StartY + (i * IncY), EndX, StartY + (i * IncY))
                    End If
                Next i

                'get rid of any extra and make sure there is enough ports created
                If lblPort.Count() < (iNumLayers + iLayerOS) Then
                    ' This loads the missing indexes only. For example, 2 existing labels and 5
                    ' needed give i = 3 to 5, which loads indexes 2, 3 and 4.
                    For i = lblPort.Count() + 1 To iNumLayers + iLayerOS
                        lblPort.Load(CShort(i) - 1)
                    Next
                Else
                    If lblPort.Count() > (iNumLayers + iLayerOS) Then
                        ' Labels are removed from the highest index down. Index 0 is never
                        ' unloaded.
                        For i = lblPort.Count() To (iNumLayers + iLayerOS) + 1 Step -1
                            If i > 1 Then
                                lblPort.Unload(CShort(i) - 1)
                            End If
                        Next
                    End If
                End If

                ' Each port label gets a 1-based number and sits right of the box, centred on its
                ' port line. Index 2 with StartY 50 and IncY 50 is centred at pbxSMB.Top + 150.
                Dim LabelEnum As IEnumerator = lblPort.GetEnumerator()
                While LabelEnum.MoveNext()
                    lbl = CType(LabelEnum.Current, System.Windows.Forms.Label)
                    With lbl
                        .Text = CStr(lblPort.GetIndex(lbl) + 1)
                        .Left = pbxSMB.Left + pbxSMB.Width
                        .Top = pbxSMB.Top + StartY + (IncY * lblPort.GetIndex(lbl)) - (lbl.Height / 2)
                        ' Resetting the Tag on every paint lets the inlet and outlet loops below
                        ' rebuild each port's stream list from scratch.
                        .Tag = sUnConnected
                        .Visible = True
                    End With
                End While

                ' With neither inlets nor outlets, the arrow labels are left as they were.
                If iNumIn <= 0 And iNumOut <= 0 Then Exit Sub

                'get rid of any extra and make sure there is enough boxes created
                If lblIn.Count() < iNumIn Then
                    For i = lblIn.Count() + 1 To iNumIn
                        lblIn.Load(CShort(i) - 1)
                    Next
                Else
                    If lblIn.Count() > iNumIn Then
                        ' Index 0 cannot be unloaded here, so it is hidden instead when no inlets
                        ' remain.
                        For i = lblIn.Count() To iNumIn + 1 Step -1
                            If i > 1 Then
                                lblIn.Unload(CShort(i) - 1)
                            Else
                                lblIn(0).Visible = False
                            End If
                        Next
                    End If
                End If
                If lblOut.Count() < iNumOut Then
                    For i = lblOut.Count() + 1 To iNumOut
                        lblOut.Load(CShort(i) - 1)
                    Next
                Else
                    ' Same trimming as for inlets: index 0 is hidden rather than unloaded.
                    If lblOut.Count() > iNumOut Then
                        For i = lblOut.Count() To iNumOut + 1 Step -1
                            If i > 1 Then
                                lblOut.Unload(CShort(i) - 1)
                            Else
                                lblOut(0).Visible = False
                            End If
                        Next
                    End If
                End If

                ' While the simulation state is not "running", j is the stream's initial port.
                ' Otherwise j comes from the live port map.
                For i = 1 To iNumIn
                    With lblIn(CShort(i - 1))
                        'Get properties from control
                        Dim blnNoModel As Boolean = Not (Simulation.state Like "running")
                        If blnNoModel Then
                            'There is no model, so use default values.
                            j = ControlContext.Initial_Inlet_Port(sarrInletStreams(i))
                        Else
                            ' In this branch blnNoModel is False, so j becomes the mapped port
                            ' value.
                            j = IIf(blnNoModel, j, ControlContext.Inlet_Port_Map(sarrInletStreams(i)).Value)
                        End If

                        .Left = pbxSMB.Left + pbxSMB.Width
                        ' The arrow is centred vertically on port line j. The same formula as the
                        ' port labels is used, but with the 1-based j.
                        .Top = CInt(pbxSMB.Top + StartY + (IncY * (j - 1)) - (lblIn(CShort(i - 1)).Height / 2))
                        ' Exactly one of these two lines applies: magenta when running and not
                        ' bTMB, blue in every other case.
                        If Simulation.state Like "running" And Not bTMB Then .Image = My.Resources.Resources.Arrow_Left_Magenta
                        If Not (Simulation.state Like "running" And Not bTMB) Then .Image = My.Resources.Resources.Arrow_Left_Blue
                        ToolTip1.SetToolTip(lblIn(CShort(i - 1)), sarrInletStreams(i) & sSep & sIn)
                        ' A port outside 1 to lblPort.Count still gets its arrow drawn, but no
                        ' port Tag is updated.
                        If j <= lblPort.Count() And j >= 1 Then
                            ' The first stream replaces the unconnected marker, and later streams
                            ' are appended with a comma, so one port can list several streams.
                            If lblPort(CShort(j - 1)).Tag Like sUnConnected Then
                                lblPort(CShort(j - 1)).Tag = sarrInletStreams(i) & sSep & sIn
                            Else
                                lblPort(CShort(j - 1)).Tag = lblPort(CShort(j - 1)).Tag & "," & sarrInletStreams(i) & sSep & sIn
                            End If
                        End If
                        .Visible = True
                        .BringToFront()
                    End With
                Next i
                For i = 1 To iNumOut
                    With lblOut(CShort(i - 1))
                        'Get properties from control
                        Dim blnNoModel As Boolean = Not (Simulation.state Like "running")
                        If blnNoModel Then
                            'There is no model, so use default values.
                            j = ControlContext.Initial_Outlet_Port(sarrOutletStreams(i))
                        Else
                            j = IIf(blnNoModel, j, ControlContext.Outlet_Port_Map(sarrOutletStreams(i)).Value)
                        End If

                        'have to modify to account for the fact that top outlet normally goes to the top outlet of recycle
                        'but always is in the distillate line at port 1
                        If bRecycle = False And j = 1 Then
                            ' For example, with 4 layers an outlet mapped to port 1 is drawn at
                            ' port 5, the bottom line.
                            j = j + iNumLayers
                        End If

                        ' Outlet arrows sit left of the box, while inlet arrows sit right of it.
                        .Left = pbxSMB.Left - lblOut(CShort(i - 1)).Width
                        .Top = CInt(pbxSMB.Top + StartY + (IncY * (j - 1)) - (lblOut(CShort(i - 1)).Height / 2))
                        If Simulation.state Like "running" And Not bTMB Then .Image = My.Resources.Resources.Arrow_Left_Magenta
                        If Not (Simulation.state Like "running" And Not bTMB) Then .Image = My.Resources.Resources.Arrow_Left_Blue
                        ToolTip1.SetToolTip(lblOut(CShort(i - 1)), sarrOutletStreams(i) & sSep & sOut)
                        If j <= lblPort.Count() And j >= 1 Then
                            If lblPort(CShort(j - 1)).Tag Like sUnConnected Then
                                lblPort(CShort(j - 1)).Tag = sarrOutletStreams(i) & sSep & sOut
                            Else
                                lblPort(CShort(j - 1)).Tag = lblPort(CShort(j - 1)).Tag & "," & sarrOutletStreams(i) & sSep & sOut
                            End If
                        End If
                        .Visible = True
                    End With
                Next i
            End With

        Catch
            ' Any exception during drawing is reported through DisplayError, and the pens are
            ' still disposed.
            DisplayError("pbxSMB_Paint")

        Finally
            HashPen.Dispose()
            SolidPen.Dispose()
            RedPen.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Hit-tests the pointer against the port lines from the last Paint. It sets iPort, which Paint
    ''' highlights and Click uses.
    ''' </summary>
    Private Sub pbxSMB_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pbxSMB.MouseMove
        If Single.IsNaN(IncY) Then Exit Sub
        Dim lDelta As Integer
        ' The tolerance is one third of the spacing. With IncY 50, lDelta is CInt(16.67) = 17, so
        ' port 1 at y 50 matches y 33 to 67.
        lDelta = CInt(IncY / 3)
        ' Clearing iPort first means a pointer between ports leaves no port selected.
        iPort = 0

        ' Ports are scanned from the top, so when tolerance bands overlap the upper port wins.
        For i As Integer = 1 To CShort(iNumLayers + iLayerOS)
            If eventArgs.Y >= StartY + (IncY * (i - 1)) - lDelta And eventArgs.Y <= StartY + (IncY * (i - 1)) + lDelta Then
                iPort = CType(i, Short)
                Dim tmpTooltip As String = "Column/Port " & i & ": " & lblPort(i - 1).Tag
                'Update the ToolTip only if necessary.
                If String.Compare(ToolTip1.GetToolTip(pbxSMB), tmpTooltip, False) <> 0 Then
                    ToolTip1.SetToolTip(pbxSMB, tmpTooltip)
                    'Ensure that the updated ToolTip is displayed.
                    pbxSMB.Refresh()
                End If
                ' This position is where Click will place cboPort, and Click requires both
                ' coordinates to be nonzero.
                lMouseX = eventArgs.X
                lMouseY = eventArgs.Y
                Exit Sub
            End If
        Next
        ' Repainting on a miss removes any red highlight left from an earlier hover.
        If iPort = 0 Then pbxSMB.Refresh()
    End Sub

    ''' <summary>
    ''' Clears the hover state so that Click ignores the stale port, then repaints without the
    ''' highlight.
    ''' </summary>
    Private Sub pbxSMB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxSMB.LostFocus
        If iPort <> 0 Then
            iPort = 0
            lMouseX = 0
            lMouseY = 0
            ToolTip1.SetToolTip(pbxSMB, String.Empty)
            pbxSMB.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Same reset as LostFocus, for when the pointer leaves the box.
    ''' </summary>
    Private Sub pbxSMB_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbxSMB.MouseLeave
        If iPort <> 0 Then
            iPort = 0
            lMouseX = 0
            lMouseY = 0
            ToolTip1.SetToolTip(pbxSMB, String.Empty)
            pbxSMB.Refresh()
        End If
    End Sub

    Private Sub pbxSMB_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles pbxSMB.Click
        Dim i As Short

        ' Despite its name, this flag is True while the simulation state is "running". In that
        ' state a click only hides the picker, so connections can be edited only when not running.
        Dim blnNoModel As Boolean = Simulation.state Like "running"
        If blnNoModel Then
            If cboPort.Visible Then cboPort.Visible = False
        Else
            ' A port must have been hit by MouseMove, and the mouse position recorded, before the
            ' picker opens.
            If lMouseX <> 0 And lMouseY <> 0 And iPort <> 0 Then
                With cboPort
                    iPortS = iPort
                    .Items.Clear()

                    ' Inlets are offered when recycle is on or the port is not the last one, and
                    ' only when the port's Tag lists no inlet yet.
                    If (bRecycle Or iPortS < (iNumLayers + iLayerOS)) And Not lblPort(iPortS - 1).Tag Like "* - In*" Then
                        For i = 1 To iNumIn
                            .Items.Add(sarrInletStreams(i) & sSep & sIn)
                        Next
                    End If
                    ' And binds tighter than Or, so this reads as bRecycle Or iPortS > 1: without
                    ' recycle, port 1 takes no outlet. The port must also list no outlet yet.
                    If Not lblPort(iPortS - 1).Tag Like "* - Out*" And (bRecycle Or iPortS > 1 And Not bRecycle) Then
                        For i = 1 To iNumOut
                            .Items.Add(sarrOutletStreams(i) & sSep & sOut)
                        Next
                    End If

                    ' When both groups were excluded, the user is told so and the picker stays
                    ' hidden.
                    If .Items.Count = 0 Then
                        MsgBox("No other streams can be connected.", vbInformation, fraMain.Text)
                    Else
                        ' The preselected text comes from the initial port maps, not from the Tag.
                        If lblPort(iPortS - 1).Tag Like sUnConnected Then
                            .Text = sUnConnected
                        Else
                            ' An outlet on this port overrides an inlet match for the
                            ' preselected text.
                            If bRecycle Or iPortS < (iNumLayers + iLayerOS) Then
                                For i = 1 To iNumIn
                                    If ControlContext.Initial_Inlet_Port(sarrInletStreams(i)).Value = iPortS Then
                                        .Text = sarrInletStreams(i) & sSep & sIn
                                        Exit For
                                    End If
                                Next
                            End If
                            ' This loop runs after the inlet loop, so a matching outlet overwrites
                            ' a matching inlet.
                            If bRecycle Or iPortS > 1 And Not bRecycle Then
                                For i = 1 To iNumOut
                                    If ControlContext.Initial_Outlet_Port(sarrOutletStreams(i)).Value = iPortS Then
                                        .Text = sarrOutletStreams(i) & sSep & sOut
                                        Exit For
                                    End If
                                Next
                            End If
                        End If

                        ' The picker is centred vertically on the click point and placed so its
                        ' right edge meets the pointer.
                        .Top = CInt(pbxSMB.Top + lMouseY - (cboPort.Height / 2))
                        .Left = pbxSMB.Left + lMouseX - cboPort.Width
                        ToolTip1.SetToolTip(cboPort, "Select connecting stream for column/port " & CStr(iPortS))
                        .Visible = True
                        .BringToFront()
                        ' Selecting all text and giving cboPort focus lets the user type a choice
                        ' at once.
                        .SelectAll()
                        Me.ActiveControl = Me.cboPort
                    End If
                End With

            Else

                If cboPort.Visible Then
                    ' A click away from any port passes a synthetic Escape key press to
                    ' cboPort_KeyPress.
                    cboPort_KeyPress(cboPort, New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Escape)))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any mouse-capture change on these group boxes hides the picker and moves focus to cmdSpec.
    ''' </summary>
    Private Sub GroupBox_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraRecycle.MouseCaptureChanged, fraLayer.MouseCaptureChanged, fraFlow.MouseCaptureChanged, fraMain.MouseCaptureChanged
        If cboPort.Visible Then cboPort.Visible = False
        cmdSpec.Focus()
    End Sub

    ''' <summary>
    ''' With recycle on, a fixed-coordinate loop is drawn. It runs from (416,24) up to y 16, across
    ''' to x 504 and down the right side to y 472. It then passes a 33-pixel circle at (472,472) and
    ''' returns along y 488 to x 416. Without recycle, the frame is cleared to its back colour.
    ''' </summary>
    Private Sub fraMain_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles fraMain.Paint
        With e.Graphics()
            'since on fraMain not picture box, turned of transparency and changed picturebox control to groupbox

            If bRecycle Then
                Dim BlackPen As New Pen(Color.Black, 1)
                BlackPen.DashStyle = DashStyle.Solid
                .SmoothingMode = SmoothingMode.AntiAlias
                .DrawLine(BlackPen, 416, 24, 416, 16)
                .DrawLine(BlackPen, 504, 16, 416, 16)
                .DrawLine(BlackPen, 504, 472, 504, 16)
                .DrawLine(BlackPen, 488, 472, 504, 472)
                .DrawEllipse(BlackPen, 472, 472, 33, 33)
                .DrawLine(BlackPen, 488, 488, 416, 488)
                .DrawLine(BlackPen, 416, 480, 416, 488)
                ' This pen is created per paint and disposed here.
                BlackPen.Dispose()
            Else
                .Clear(fraMain.BackColor)
            End If
        End With
    End Sub


End Class
