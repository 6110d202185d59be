' Handles edits to the switch-time and flow-rate boxes of a two-mode constraint panel, and keeps
' the displayed values, the plane solver oPlane and an optional context object in step. In point
' mode every flow box goes into an OperatingCondition, one checked quantity is named as the
' constraint, and EvaluateOperatingCondition fills in the rest. In condition mode six inputs and a
' free variable go to EvaluateOperatingPoint and then EvaluateBounds, which produce m1 to m4 and
' their limits. Enter or loss of focus commits an entry, Escape restores the value captured on the
' first keystroke, and the shared flags bLoading and bEditing gate both. The mode handlers switch
' which options, labels and boxes are shown or read-only, and record the selection in
' mvarControlContext.TriT.
Namespace TriangleTheory

    Partial Public Class MainView
        Inherits System.Windows.Forms.UserControl

#Region "Supporting Event Process"

        ''' <summary>
        ''' Shared KeyPress handler for the constraint text boxes, also reached from
        ''' txtConstraint_LostFocus. Escape restores lastValue. Enter validates the text, runs the
        ''' solver for the active mode, writes the results back to every box and pushes them to the
        ''' context. Any other key only starts an edit by capturing the current value.
        ''' </summary>
        Private Sub txtConstraint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

            Dim oTextBox As TextBox
            Dim NewValue As Double
            Dim oCombobox As ComboBox
            Dim defaultUOM As PhysicalQuantity
            Dim sCombobox As String
            Dim oConstraintType As PlaneSolution.ConstraintType

            Dim ozone1type As PlaneSolution.FreeVariableType
            Dim oOpFlows As PlaneSolution.OperatingCondition

            ' Don't do anything if we are loading
            If bLoading Then Exit Sub

            ' The sender is assumed to be a TextBox; the implicit conversion fails for any other
            ' control.
            oTextBox = sender
            ' Undo this value if the ESCape key has been pressed
            If e.KeyChar = Chr(27) Then

                ' bLoading is raised around the restore so that handlers watching for loading do
                ' not treat the reset text as a user edit.
                bLoading = True
                ' The value is restored only when an edit is in progress and the box accepts
                ' input, so Escape on a read-only box leaves it unchanged.
                If bEditing AndAlso Not oTextBox.ReadOnly Then oTextBox.Text = FormatValue(lastValue)
                bLoading = False
                bEditing = False
                ' Marking the key handled stops the Escape character from reaching the text box.
                e.Handled = True
                ' Otherwise process the value
            ElseIf e.KeyChar = Chr(13) Then

                ' The edit ends here whatever the outcome, so the next ordinary keystroke captures
                ' a fresh lastValue.
                bEditing = False
                ' Convert from the UOM to our base UOM (M,cm,s)
                defaultUOM = oUOM.Quantity(CStr(oTextBox.Tag))
                ' Get the relevent UOM combo
                sCombobox = "cbo" & oTextBox.Name.Substring(3, oTextBox.Name.Length - 3) & "UOM"
                oCombobox = GetControl(sCombobox, oTextBox.Parent)

                ' On the non-numeric path e.Handled is not set, so the Enter key still reaches the
                ' box after the text has been reset.
                If Not Double.TryParse(oTextBox.Text, NewValue) Then
                    ' Non-numeric! Don't convert, just reset to sensible value
                    oTextBox.Text = FormatValue(lastValue)
                    MsgBox("Non-numeric entry! Please enter a valid number", , "Triangle Theory")
                Else

                    ' Test for NewValue <= 0
                    NewValue = Double.Parse(oTextBox.Text)
                    ' Zero and negative entries are rejected the same way as non-numeric ones: the
                    ' text goes back to lastValue and nothing is evaluated.
                    If NewValue <= 0 Then
                        ' Undefined! Don't convert, just reset to sensible value
                        oTextBox.Text = FormatValue(lastValue)
                        MsgBox("Please enter a valid number > 0", , "Triangle Theory")
                    Else

                        ' Do the keypress process
                        e.Handled = True
                        ' e.Handled was already set, so leaving early before any solver exists
                        ' still swallows the Enter key, but it skips the bEditing reset and the
                        ' context update below.
                        If PlaneIsotherm Is Nothing _
                            Or oPlane Is Nothing Then Exit Sub

                        ' Select case based on type of entry constraint
                        If optOPCondPoint.Checked Then

                            ' In point mode all ten quantities are read, including the four zone
                            ' flows, because any one of them can be the constraint that
                            ' EvaluateOperatingCondition holds fixed.
                            oOpFlows = New PlaneSolution.OperatingCondition
                            With oOpFlows
                                .dt = GetTextboxTextValue(txtSwitchTime, "min")
                                .Qd = GetTextboxTextValue(txtDRate, "ml/min")
                                .Qe = GetTextboxTextValue(txtERate, "ml/min")
                                .Qf = GetTextboxTextValue(txtFRate, "ml/min")
                                .Qr = GetTextboxTextValue(txtRRate, "ml/min")
                                .Qrec = GetTextboxTextValue(txtRecRate, "ml/min")
                                .Q1 = GetTextboxTextValue(txtZoneFlow1, "ml/min")
                                .Q2 = GetTextboxTextValue(txtZoneFlow2, "ml/min")
                                .Q3 = GetTextboxTextValue(txtZoneFlow3, "ml/min")
                                .Q4 = GetTextboxTextValue(txtZoneFlow4, "ml/min")
                            End With

                            ' Determine the "free variable"
                            If optSwitchTime.Checked Then
                                ' The radio buttons are tested in a fixed order. If none of the
                                ' ten is checked, oConstraintType keeps its default enum value.
                                oConstraintType = PlaneSolution.ConstraintType.SwitchTime
                            ElseIf optDRate.Checked Then
                                oConstraintType = PlaneSolution.ConstraintType.DesorbentRate
                            ElseIf optERate.Checked Then
                                oConstraintType = PlaneSolution.ConstraintType.ExtractRate
                            ElseIf optFRate.Checked Then
                                oConstraintType = PlaneSolution.ConstraintType.FeedRate
                            ElseIf optRRate.Checked Then
                                oConstraintType = PlaneSolution.ConstraintType.RaffinateRate
                            ElseIf optRecRate.Checked Then
                                oConstraintType = PlaneSolution.ConstraintType.RecycleRate
                            ElseIf optZoneFlow1.Checked Then
                                oConstraintType = PlaneSolution.ConstraintType.Zone1
                            ElseIf optZoneFlow2.Checked Then
                                oConstraintType = PlaneSolution.ConstraintType.Zone2
                            ElseIf optZoneFlow3.Checked Then
                                oConstraintType = PlaneSolution.ConstraintType.Zone3
                            ElseIf optZoneFlow4.Checked Then
                                oConstraintType = PlaneSolution.ConstraintType.Zone4
                            End If

                            ' Evaluate the constraint
                            oPlane.EvaluateOperatingCondition(oOpFlows, oConstraintType)

                            ' Set the set values
                            With oOpFlows
                                ' Every box is rewritten from oOpFlows after evaluation, so the
                                ' values derived from the constraint replace what the user typed
                                ' in the read-only boxes.
                                SetTextboxText(txtSwitchTime, .dt, "min")
                                SetTextboxText(txtDRate, .Qd, "ml/min")
                                SetTextboxText(txtERate, .Qe, "ml/min")
                                SetTextboxText(txtFRate, .Qf, "ml/min")
                                SetTextboxText(txtRRate, .Qr, "ml/min")
                                SetTextboxText(txtRecRate, .Qrec, "ml/min")
                                SetTextboxText(txtZoneFlow1, .Q1, "ml/min")
                                SetTextboxText(txtZoneFlow2, .Q2, "ml/min")
                                SetTextboxText(txtZoneFlow3, .Q3, "ml/min")
                                SetTextboxText(txtZoneFlow4, .Q4, "ml/min")
                            End With

                            ' Tests for out-of-range
                            If txtSolPlaneM1.Text = "" _
                                OrElse Double.Parse(txtSolPlaneM1.Text) < oPlane.m1min * valTol Then
                                ' OrElse lets an empty m1 box count as out of range without
                                ' reaching Double.Parse. With valTol = 0.98, for instance, and
                                ' m1min = 2.0, an m1 below 1.96 sets the marker.
                                errDisp.SetError(lblSolPlaneM1LimitH, "Current value of m1 is outside limits")
                            Else
                                errDisp.SetError(lblSolPlaneM1LimitH, "")
                            End If
                            ' m4 is checked on both sides. With valTol = 0.98, m4min = 0.2 and
                            ' m4max = 0.5, values below 0.196 or above 0.51 are flagged, because
                            ' (2 - valTol) widens the upper bound by the same fraction that valTol
                            ' lowers the lower bound.
                            If txtSolPlaneM4.Text = "" _
                            OrElse Double.Parse(txtSolPlaneM4.Text) < oPlane.m4min * valTol _
                            OrElse Double.Parse(txtSolPlaneM4.Text) > oPlane.m4max * (2 - valTol) Then
                                errDisp.SetError(txtSolPlaneM4LimitH, "Current value of m4 is outside limits")
                            Else
                                errDisp.SetError(txtSolPlaneM4LimitH, "")
                            End If

                            ' Update the tab page icon for out-of-range flags

                            If txtSolPlaneM1.Text = "" _
                                OrElse Double.Parse(txtSolPlaneM1.Text) < oPlane.m1min * valTol _
                                OrElse txtSolPlaneM4.Text = "" _
                                OrElse Double.Parse(txtSolPlaneM4.Text) < oPlane.m4min * valTol _
                                OrElse Double.Parse(txtSolPlaneM4.Text) > oPlane.m4max * (2 - valTol) Then
                                ' ImageIndex 0 puts the warning image on the tab page, and -1
                                ' removes it. The test repeats both limit checks so the icon
                                ' matches the two error markers.
                                tpgSepPlane.ImageIndex = 0
                            Else
                                tpgSepPlane.ImageIndex = -1
                            End If


                        ElseIf optOPCondCond.Checked Then

                            ' selecting one free variable from oplanes makes it return m2,m3
                            ' To minimise change to the code I set flow rates from the sepplane form then
                            ' let the plane calculate m2,m3 and push values back out to the sepPlane form
                            oOpFlows = New PlaneSolution.OperatingCondition
                            ' Only switch time, the four external flows and recycle are read. The
                            ' zone flows are left for the solver to fill from the operating point.
                            With oOpFlows
                                .dt = GetTextboxTextValue(txtSwitchTime, "min")
                                .Qd = GetTextboxTextValue(txtDRate, "ml/min")
                                .Qe = GetTextboxTextValue(txtERate, "ml/min")
                                .Qf = GetTextboxTextValue(txtFRate, "ml/min")
                                .Qr = GetTextboxTextValue(txtRRate, "ml/min")
                                .Qrec = GetTextboxTextValue(txtRecRate, "ml/min")
                            End With

                            ' Determine the "free variable"
                            If optDRate.Checked Then
                                ' Only the four external flows can be the free variable in this
                                ' mode. optConstraintType_CheckedChanged checks optDRate when none
                                ' of them is selected, so one of these branches normally applies.
                                ozone1type = PlaneSolution.FreeVariableType.DesorbentRate
                            ElseIf optERate.Checked Then
                                ozone1type = PlaneSolution.FreeVariableType.ExtractRate
                            ElseIf optFRate.Checked Then
                                ozone1type = PlaneSolution.FreeVariableType.FeedRate
                            ElseIf optRRate.Checked Then
                                ozone1type = PlaneSolution.FreeVariableType.RaffinateRate
                            End If

                            ' Evaluate the constraint
                            oPlane.EvaluateOperatingPoint(oOpFlows, ozone1type)
                            ' feed rotate m2,m3 so they are applied in the coming steps
                            oPlane.EvaluateBounds(New PlaneSolution.PlanePoint(oPlane.w.m2, oPlane.w.m3))
                            ' list limits in table
                            txtSolPlaneM1LimitL.Text = FormatValue(oPlane.m1min.ToString())
                            ' EvaluateBounds must run first, since it works from the m2 and m3
                            ' just produced by EvaluateOperatingPoint, and these limit fields are
                            ' read after it.
                            txtSolPlaneM4LimitL.Text = FormatValue(oPlane.m4min.ToString())
                            txtSolPlaneM4LimitH.Text = FormatValue(oPlane.m4max.ToString())

                            ' Set the set values
                            txtSolPlaneM1.Text = FormatValue(oPlane.UserOperatingPoint.m1.ToString)
                            ' In this mode the m values come from the solver's UserOperatingPoint
                            ' and not from the flow boxes. These boxes are read-only, so the user
                            ' cannot override them.
                            txtSolPlaneM2.Text = FormatValue(oPlane.UserOperatingPoint.m2.ToString)
                            txtSolPlaneM3.Text = FormatValue(oPlane.UserOperatingPoint.m3.ToString)
                            txtSolPlaneM4.Text = FormatValue(oPlane.UserOperatingPoint.m4.ToString)

                            ' Tests for out-of-range
                            If txtSolPlaneM1.Text = "" _
                                Or oPlane.UserOperatingPoint.m1 < oPlane.m1min * valTol Then
                                ' line ruling out the SMB point as to the left of Langmuir one
                                ' To the left means lower x.
                                ' So the code below means a failure/error condition
                                errDisp.SetError(lblSolPlaneM1LimitH, "Current value of m1 is outside limits")
                            Else

                                ' An empty message clears the error icon that errDisp shows beside
                                ' the label.
                                errDisp.SetError(lblSolPlaneM1LimitH, "")

                            End If
                            ' The m4 test uses the same widened band as in point mode, valTol
                            ' below m4min and (2 - valTol) above m4max.
                            If txtSolPlaneM4.Text = "" _
                            Or oPlane.UserOperatingPoint.m4 < oPlane.m4min * valTol _
                            Or oPlane.UserOperatingPoint.m4 > oPlane.m4max * (2 - valTol) Then
                                ' limit stops the point solution being too high up the triangle
                                ' Means governing line is low down in the triangle
                                errDisp.SetError(txtSolPlaneM4LimitH, "Current value of m4 is outside limits")
                            Else

                                ' Clearing the marker here keeps an earlier out-of-range warning
                                ' from remaining once m4 is back inside its limits.
                                errDisp.SetError(txtSolPlaneM4LimitH, "")

                            End If

                            ' Update the tab page icon for out-of-range flags
                            If txtSolPlaneM1.Text = "" _
                                Or oPlane.UserOperatingPoint.m1 < oPlane.m1min * valTol _
                                Or txtSolPlaneM4.Text = "" _
                                Or oPlane.UserOperatingPoint.m4 < oPlane.m4min * valTol _
                                Or oPlane.UserOperatingPoint.m4 > oPlane.m4max * (2 - valTol) Then
                                ' The tab icon combines both tests, so it stays set while either
                                ' m1 or m4 is outside its band.
                                tpgSepPlane.ImageIndex = 0
                            Else
                                tpgSepPlane.ImageIndex = -1
                            End If
                            ' The plane panel is repainted so that its drawing reflects the new
                            ' operating point and limits.
                            pnlDrawPlane.Invalidate()
                            ' Set the corresponding flows as calculated
                            SetTextboxText(txtSwitchTime, oOpFlows.dt, "min")
                            ' All ten boxes are written back, including the zone flows and the
                            ' free variable that the solver calculated.
                            SetTextboxText(txtDRate, oOpFlows.Qd, "ml/min")
                            SetTextboxText(txtERate, oOpFlows.Qe, "ml/min")
                            SetTextboxText(txtFRate, oOpFlows.Qf, "ml/min")
                            SetTextboxText(txtRRate, oOpFlows.Qr, "ml/min")
                            SetTextboxText(txtRecRate, oOpFlows.Qrec, "ml/min")
                            SetTextboxText(txtZoneFlow1, oOpFlows.Q1, "ml/min")
                            SetTextboxText(txtZoneFlow2, oOpFlows.Q2, "ml/min")
                            SetTextboxText(txtZoneFlow3, oOpFlows.Q3, "ml/min")
                            SetTextboxText(txtZoneFlow4, oOpFlows.Q4, "ml/min")


                        End If

                        ' Fire control context update if in use
                        If mvarControlContext IsNot Nothing Then
                            ' The context is filled from the box text as displayed after
                            ' formatting, not from oOpFlows. NewValue is reused as scratch, and a
                            ' box that does not parse leaves its context value unchanged.
                            With mvarControlContext.TriT

                                ' Each assignment is independent, so one unparseable box does not
                                ' stop the others from being copied.
                                If Double.TryParse(txtSwitchTime.Text, NewValue) Then .SwitchInterval.value = NewValue
                                If Double.TryParse(txtDRate.Text, NewValue) Then .DesorbFlow.value = NewValue
                                If Double.TryParse(txtERate.Text, NewValue) Then .ExtractFlow.value = NewValue
                                If Double.TryParse(txtFRate.Text, NewValue) Then .FeedFlow.value = NewValue
                                If Double.TryParse(txtRRate.Text, NewValue) Then .RaffinateFlow.value = NewValue
                                If Double.TryParse(txtRecRate.Text, NewValue) Then .RecycleFlow.value = NewValue

                                ' The zone flows are copied in both modes: user-set in point mode,
                                ' solver-calculated in condition mode.
                                If Double.TryParse(txtZoneFlow1.Text, NewValue) Then .Zone1Flow.value = NewValue
                                If Double.TryParse(txtZoneFlow2.Text, NewValue) Then .Zone2Flow.value = NewValue
                                If Double.TryParse(txtZoneFlow3.Text, NewValue) Then .Zone3Flow.value = NewValue
                                If Double.TryParse(txtZoneFlow4.Text, NewValue) Then .Zone4Flow.value = NewValue

                            End With
                        End If

                    End If
                    ' Reached only after a numeric entry, including one rejected as zero or
                    ' negative. It ends the edit and swallows the Enter key.
                    bEditing = False
                    e.Handled = True
                End If
            Else

                ' Capture the last value of the entry in the box
                If bEditing = False Then
                    ' KeyPress fires before the character is inserted, so this records the text as
                    ' it was before the edit. If that text is not numeric, TryParse leaves
                    ' lastValue at 0, and a later Escape restores 0.
                    bEditing = True
                    Double.TryParse(oTextBox.Text, lastValue)
                End If

            End If
        End Sub

        Private Sub txtConstraint_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)

            ' Losing focus is treated as pressing Enter, so leaving a box commits or rejects its
            ' value with the same messages. The bLoading check in the handler makes this a no-op
            ' during loading.
            txtConstraint_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))


        End Sub

#End Region

#Region "Control for Setup Mode"

        ''' <summary>
        ''' Changing which quantity is checked only changes which boxes accept input. No solve
        ''' happens until a value is committed.
        ''' </summary>
        Private Sub optConstraint_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            EnableConstraints()

        End Sub

        ''' <summary>
        ''' Switches the panel between point and condition mode. In condition mode the switch-time,
        ''' recycle and zone options give way to plain labels, the m boxes become read-only, and
        ''' optDRate is checked when none of the four external flows is selected, so that a free
        ''' variable always exists.
        ''' </summary>
        Private Sub optConstraintType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            ' Control display bits here

            ' Operating condition radio clicked
            If optOPCondPoint.Checked Then

                ' Make only free variable options available
                optSwitchTime.Visible = True
                ' In point mode each of these quantities can be chosen as the constraint, so its
                ' option button is shown and the matching static label is hidden.
                optRecRate.Visible = True
                optZoneFlow1.Visible = True
                optZoneFlow2.Visible = True
                optZoneFlow3.Visible = True
                optZoneFlow4.Visible = True
                lblSwitchTime.Visible = False
                lblRecRate.Visible = False
                lblZoneFlow1.Visible = False
                lblZoneFlow2.Visible = False
                lblZoneFlow3.Visible = False
                lblZoneFlow4.Visible = False
                ' Make suggested values editable
                txtSolPlaneM1.ReadOnly = False
                ' The m values are editable in this mode.
                txtSolPlaneM2.ReadOnly = False
                txtSolPlaneM3.ReadOnly = False
                txtSolPlaneM4.ReadOnly = False

            ElseIf optOPCondCond.Checked Then

                ' Make only superficial velocity options available
                optSwitchTime.Visible = False
                ' In condition mode these quantities cannot be the free variable, so the option
                ' buttons are hidden and labels take their place.
                optRecRate.Visible = False
                optZoneFlow1.Visible = False
                optZoneFlow2.Visible = False
                optZoneFlow3.Visible = False
                optZoneFlow4.Visible = False
                lblSwitchTime.Visible = True
                lblRecRate.Visible = True
                lblZoneFlow1.Visible = True
                lblZoneFlow2.Visible = True
                lblZoneFlow3.Visible = True
                lblZoneFlow4.Visible = True
                ' Do not allow manual entry of superficial velocities
                txtSolPlaneM1.ReadOnly = True
                ' The m values are calculated by the solver in this mode, so typing into them is
                ' blocked.
                txtSolPlaneM2.ReadOnly = True
                txtSolPlaneM3.ReadOnly = True
                txtSolPlaneM4.ReadOnly = True
                ' Grab a free variable if necessary
                If Not ( _
                    optDRate.Checked _
                    Or optERate.Checked _
                    Or optFRate.Checked _
                    Or optRRate.Checked) Then optDRate.Checked = True
            End If

            ' The next bit is just here to avoid duplication of code
            EnableConstraints()

        End Sub

        ''' <summary>
        ''' Applies the ReadOnly state of each flow box for the current mode and selection, and
        ''' records the selection flags in the context unless loading is in progress. It is called
        ''' from both option handlers.
        ''' </summary>
        Private Sub EnableConstraints()

            If optOPCondPoint.Checked Then

                ' Make the relevent flow rate editable
                txtSwitchTime.ReadOnly = Not optSwitchTime.Checked
                ' In point mode only the box of the checked constraint is editable, and every
                ' other box displays a derived value.
                txtDRate.ReadOnly = Not optDRate.Checked
                txtERate.ReadOnly = Not optERate.Checked
                txtFRate.ReadOnly = Not optFRate.Checked
                txtRRate.ReadOnly = Not optRRate.Checked
                txtRecRate.ReadOnly = Not optRecRate.Checked
                txtZoneFlow1.ReadOnly = Not optZoneFlow1.Checked
                txtZoneFlow2.ReadOnly = Not optZoneFlow2.Checked
                txtZoneFlow3.ReadOnly = Not optZoneFlow3.Checked
                txtZoneFlow4.ReadOnly = Not optZoneFlow4.Checked

                ' catch the values wanted of the solution plane form and add to context class
                If Not bLoading Then
                    ' The Set flags mirror the checked options, so the context records which
                    ' quantity the user fixed.
                    If mvarControlContext IsNot Nothing Then
                        mvarControlContext.TriT.SwitchIntSet.value = optSwitchTime.Checked
                        mvarControlContext.TriT.RecycleFlowSet.value = optRecRate.Checked
                        mvarControlContext.TriT.Zone1FlowSet.value = optZoneFlow1.Checked
                        mvarControlContext.TriT.Zone2FlowSet.value = optZoneFlow2.Checked
                        mvarControlContext.TriT.Zone3FlowSet.value = optZoneFlow3.Checked
                        mvarControlContext.TriT.Zone4FlowSet.value = optZoneFlow4.Checked
                    End If
                End If

            ElseIf optOPCondCond.Checked Then

                ' Make flow rates editable
                txtSwitchTime.ReadOnly = False

                ' The logic is reversed from point mode: the checked external flow is the one the
                ' solver computes, so it is locked and the other three stay editable.
                txtDRate.ReadOnly = optDRate.Checked
                txtERate.ReadOnly = optERate.Checked
                txtFRate.ReadOnly = optFRate.Checked
                txtRRate.ReadOnly = optRRate.Checked

                ' Recycle and switch time are always inputs in this mode, while the zone flows are
                ' always derived.
                txtRecRate.ReadOnly = False
                txtZoneFlow1.ReadOnly = True
                txtZoneFlow2.ReadOnly = True
                txtZoneFlow3.ReadOnly = True
                txtZoneFlow4.ReadOnly = True

                ' catch the values wanted of the solution plane form and add to context class
                If Not bLoading Then
                    If mvarControlContext IsNot Nothing Then
                        ' None of these quantities can be chosen in condition mode, so their flags
                        ' are cleared even if an option was left checked from point mode.
                        mvarControlContext.TriT.SwitchIntSet.value = False
                        mvarControlContext.TriT.RecycleFlowSet.value = False
                        mvarControlContext.TriT.Zone1FlowSet.value = False
                        mvarControlContext.TriT.Zone2FlowSet.value = False
                        mvarControlContext.TriT.Zone3FlowSet.value = False
                        mvarControlContext.TriT.Zone4FlowSet.value = False
                    End If
                End If

            End If

            ' These mode and external-flow flags are written in both modes, after the
            ' mode-specific flags above.
            If Not bLoading Then
                If mvarControlContext IsNot Nothing Then
                    mvarControlContext.TriT.SetOpCond.value = optOPCondCond.Checked
                    mvarControlContext.Trit.SetOpPoint.value = optOPCondPoint.Checked
                    mvarControlContext.TriT.DesorbFlowSet.value = optDRate.Checked
                    mvarControlContext.TriT.ExtractFlowSet.value = optERate.Checked
                    mvarControlContext.TriT.FeedFlowSet.value = optFRate.Checked
                    mvarControlContext.TriT.RaffinateFlowSet.Value = optRRate.Checked
                End If
            End If

        End Sub

#End Region

    End Class

End Namespace
