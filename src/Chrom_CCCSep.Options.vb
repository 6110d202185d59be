' Event handlers for a chromatography separation unit's options control. They let the user
' reassign streams to column ports, change unit options and their units of measure, switch block
' flow and pressure specs between Free and Fixed, and turn reporting on or off. Every handler
' writes its change both to the BlockInfo cache and to the Flowsheet or ControlContext object,
' then redraws the affected table or panel. Most handlers do nothing while IsInitializing is set,
' and several also require bOpened, which the tab handler turns off briefly. Option Compare Text
' makes every string comparison and Like test here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Infragistics.Win.UltraWinGrid
Imports ChromShared
Partial Public Class Chrom_CCCSep
    Inherits UserControlBase

#Region "Attributes"

#End Region

#Region "Form & Control Events"

    ''' <summary>
    ''' Reassigns port iPortS to the stream chosen in the combo. The text is either sUnCon, compared
    ''' in lower case, or a block name, then sSep, then text containing " - In" or " - Out". A port
    ''' change can reset the simulation, restart a dynamic run, reset accumulation and rebuild the
    ''' port table.
    ''' </summary>
    Private Sub cboPort_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPort.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        'Use raiseCboPortSelectedIndexChanged so that UserChange flag in
        'stbMain control will prevent raise of event when SelectedIndex
        'is changed programatically.
        If raiseCboPortSelectedIndexChanged Then
            Dim blk As Block
            Dim blk2 As Block
            Dim str As Stream
            Dim str2 As Stream
            Dim iResponse As Short
            Dim boAT As Boolean
            With cboPort
                ' The combo is hidden before the confirmation. Answering No leaves it hidden, and
                ' no stream has been changed yet.
                .Visible = False

                ' The prompt is skipped only while RunMode matches "initialization", so port edits
                ' made during setup never ask for confirmation.
                If Not Simulation.RunMode Like "initialization" Then
                    iResponse = MsgBox("Do you really want to change" _
                    & vbCrLf & "this column/port assignment?" _
                    & vbCrLf & vbCrLf & "WARNING: This action will" _
                    & vbCrLf & "reset the simulation.", _
                    MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, _
                    fraMain.Text)
                    If iResponse = MsgBoxResult.No Then Exit Sub
                End If

                fraMain.Cursor = Cursors.WaitCursor
                ' boAT records that a stream was changed. It ends the outer loop as well, so at
                ' most one stream is reassigned per selection.
                boAT = False

                For Each blk In BlockInfo
                    For Each str In blk.Streams
                        ' This branch applies when the stream currently on this port is being set
                        ' to unconnected. Releasing it means setting InitialPort to 0.
                        If str.InitialPort = iPortS And VB.LCase(.Text) = sUnCon Then
                            'Port assignment changed to Unconnected
                            str.InitialPort = 0
                            boAT = True
                            Transmit_Port_Positions()
                            Exit For
                        Else
                            If VB.LCase(.Text) <> sUnCon Then
                                ' And binds tighter than Or, so the direction test reads as (" -
                                ' In" in the text and an In stream) or (" - Out" in the text and
                                ' an Out stream). The stream must also belong to the named block
                                ' and not already sit on iPortS.
                                If blk.Name = VB.Left(.Text, InStr(.Text, sSep) - 1) _
                                And str.InitialPort <> iPortS And _
                                (InStr(.Text, " - In") > 0 _
                                And str.Direction Like "In" _
                                Or InStr(.Text, " - Out") > 0 _
                                And str.Direction Like "Out") Then
                                    'Port assignment changed
                                    str.InitialPort = iPortS
                                    boAT = True

                                    ' This frees iPortS from every other stream of the same
                                    ' direction whose block name and stream name both differ from
                                    ' the new one. Without it, two streams could claim the same
                                    ' port. A stream with the same name on another block is left
                                    ' alone.
                                    For Each blk2 In BlockInfo
                                        For Each str2 In blk2.Streams
                                            If Not blk.Name Like blk2.Name And _
                                            Not str.Name Like str2.Name _
                                            And str2.InitialPort = iPortS _
                                            And str2.Direction = str.Direction Then
                                                str2.InitialPort = 0
                                            End If
                                        Next
                                    Next

                                    ' The diagram is redrawn before the new positions are sent
                                    ' out, so the picture matches the assignment.
                                    pbxSMB.Refresh()

                                    Transmit_Port_Positions()

                                    Exit For
                                End If
                            End If
                        End If
                    Next
                    If boAT Then Exit For
                Next
            End With

            ' A running dynamic simulation is restarted only once its time is above zero.
            ' Otherwise the new assignment takes effect without a restart.
            If Simulation.Time > 0 _
            And Simulation.RunMode Like "dynamic" Then
                Simulation.Restart()
            End If

            ' Accumulated report totals are cleared only while the report checkbox is enabled.
            ' Totals gathered under the old ports would no longer match.
            If chkReport.Enabled Then
                Reset_Accumulation()
            End If

            ' The run mode, state, time and communication interval are stored as they stand after
            ' the change.
            sLastMode = Simulation.RunMode
            sLastState = Simulation.state
            dLastTime = Simulation.Time
            dComInt = Simulation.CommunicationInterval

            ' Check_For_Port_1 runs before the table rebuild, so the rebuilt port table reflects
            ' its result. The wait cursor is restored only after both calls.
            Call Check_For_Port_1()

            Call BuildPortTable()
            fraMain.Cursor = Cursors.Default
        End If 'raiseCboPortSelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Escape (27) cancels editing: the combo is hidden and the key is swallowed by setting it to
    ''' Chr(0) and Handled. Every other key passes through unchanged.
    ''' </summary>
    Private Sub cboPort_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboPort.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 27 Then
            KeyAscii = 0
            cboPort.Visible = False
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Handling both Leave and LostFocus hides the combo whenever focus moves anywhere else.
    ''' </summary>
    Private Sub cboPort_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboPort.Leave, cboPort.LostFocus
        cboPort.Visible = False
    End Sub
    ''' <summary>
    ''' Writing only when the value differs avoids rebuilding the report table when the same list is
    ''' chosen again.
    ''' </summary>
    Private Sub cboCompList_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboCompList.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        ' The chosen list becomes the unit's component list, which sets the report's columns
        If bOpened And ControlContext.ComponentList.Value <> cboCompList.Text Then
            ControlContext.ComponentList.Value = cboCompList.Text
            Call PrepareReportTable()
        End If
    End Sub
    Private Sub cboOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOption.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        ' cboOption is a control array, and Index says which option combo fired. Index 0 is volume
        ' control, 1 and 2 are flow rate and spec value, 4 is PI control, and 5 is the volume's
        ' units.
        Dim Index As Short = cboOption.GetIndex(eventSender)

        Try

            fraMain.Cursor = Cursors.WaitCursor

            With cboOption(Index)

                ' Tag holds the name of the variable under the unit's path. It is resolved and
                ' used late-bound, since Option Strict is Off.
                Dim o1 As Object = Flowsheet.Resolve(ControlContext.GetPath & "." & .Tag)
                Dim SetOption As Boolean = False

                ' For indexes 1, 2 and 5 the combo picks units, so the matching text box is
                ' refilled with the value converted to them. Index 5 writes to txtOption(0), the
                ' volume box. Every other index sets the variable's value directly.
                Select Case Index
                    Case 1, 2 'Flow rate or Spec value
                        ' Like uses .Text as a pattern, so the units are rewritten only when the
                        ' current units fail to match it.
                        If Not CStr(o1.Units) Like .Text Then
                            o1.Units = .Text
                            Dim varUnits As Object = o1.Units
                            txtOption(Index).Text = General.SigFigFormat(lSigFigs, _
                            o1.Value(varUnits))
                            SetOption = True
                        End If
                    Case 5
                        If Not CStr(o1.Units) Like .Text Then
                            o1.Units = .Text
                            Dim varUnits As Object = o1.Units
                            txtOption(0).Text = General.SigFigFormat(lSigFigs, _
                            o1.Value(varUnits))
                            SetOption = True
                        End If
                    Case Else
                        If Not CStr(o1.Value) Like .Text Then
                            o1.Value = .Text
                            SetOption = True
                        End If
                End Select
                ' Follow-up work runs only if something was actually written. A combo set to its
                ' current value therefore costs nothing.
                If SetOption Then
                    Select Case Index
                        Case 0 'Volume Constrol
                            ' A volume control choice starting with "dynamic" shows the volume
                            ' label, value, units label and units combo 5. Any other choice hides
                            ' all four.
                            If VB.Left(.Text, 7) = "dynamic" Then
                                lblOption(0).Visible = True
                                txtOption(0).Text = _
                                ControlContext.Port_Volume.Value("CurrentUnits")
                                txtOption(0).Visible = True
                                lblOptionUOM(0).Text = _
                                ControlContext.Port_Volume.Units
                                lblOptionUOM(0).Visible = True
                                cboOption(5).Visible = True
                            Else
                                lblOption(0).Visible = False
                                txtOption(0).Visible = False
                                lblOptionUOM(0).Visible = False
                                cboOption(5).Visible = False
                            End If
                        Case 4 'PI Control
                            ' A change to PI control alters which controls apply, so their enabled
                            ' state is recomputed.
                            Enable_Controls()
                    End Select
                End If 'SetOption
            End With 'cboOption(Index)

            fraMain.Cursor = Cursors.Default

        Catch exc As System.Exception
            ' The cursor is reset before the message box, so an error never leaves the wait cursor
            ' showing. Err holds the description of the caught exception.
            fraMain.Cursor = Cursors.Default
            MsgBox("Error occured during option transfer." & vbCrLf & Err.Description & vbCrLf & "Number: " & Err.Number, MsgBoxStyle.Critical, fraMain.Text)
            Exit Sub
        End Try
        Exit Sub

    End Sub
    ''' <summary>
    ''' The checkbox's Text is the BlockInfo key. Unchecked stores "Free" and checked stores
    ''' "Fixed", both in the cache and in the flowsheet block's flow rate spec, and then the spec
    ''' panel is redrawn.
    ''' </summary>
    Private Sub chkFSpec_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkFSpec.CheckStateChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = chkFSpec.GetIndex(eventSender)
        Dim sFlowSpec As String

        If bOpened Then

            fraMain.Cursor = Cursors.WaitCursor

            If chkFSpec(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
                sFlowSpec = "Free"
            Else
                sFlowSpec = "Fixed"
            End If

            BlockInfo.Item(chkFSpec(Index).Text).FlowSpec = sFlowSpec
            Flowsheet.Blocks(BlockInfo.Item(chkFSpec(Index).Text).Name).flowrate.Spec = sFlowSpec

            fraMain.Cursor = Cursors.Default
            Display_External_Spec()
        End If

    End Sub
    Private Sub chkPSpec_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkPSpec.CheckStateChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = chkPSpec.GetIndex(eventSender)
        Dim sPressSpec As String

        If bOpened Then

            fraMain.Cursor = Cursors.WaitCursor

            If chkPSpec(Index).CheckState = System.Windows.Forms.CheckState.Unchecked Then
                sPressSpec = "Free"
            Else
                sPressSpec = "Fixed"
            End If

            ' Checkbox 20 is the unit's recycle pressure rather than a block's pressure, so its
            ' Text is not used as a BlockInfo key.
            If Index <> 20 Then
                BlockInfo.Item(chkPSpec(Index).Text).PressSpec = sPressSpec
                Flowsheet.Blocks(BlockInfo.Item(chkPSpec(Index).Text).Name).Pressure.Spec = sPressSpec
            Else
                'control master recycle pressure
                ControlContext.Recycle_Pressure.Spec = sPressSpec
            End If

            fraMain.Cursor = Cursors.Default

            Display_External_Spec()

        End If
    End Sub
    Private Sub chkReport_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkReport.CheckStateChanged
        If IsInitializing Then Exit Sub
        If bOpened Then
            fraMain.Cursor = Cursors.WaitCursor

            ' Turning reporting off or on keeps the global Reporting flag and bReporting in step
            ' with the checkbox. The table is built only when reporting is turned on.
            If chkReport.CheckState = System.Windows.Forms.CheckState.Unchecked Then
                ' the user doesn't want to do any reporting,
                ' so disable all reporting options and
                ' reset the appropriate variables
                cmdReset.Enabled = False
                cmdAccum.Enabled = False
                fraRepTotal.Visible = False
                fraRepComp.Visible = False
                Flowsheet.Global.Reporting.Value = False

                bReporting = False
            Else
                ' desired option has been selected
                cmdReset.Enabled = True
                cmdAccum.Enabled = True
                fraRepTotal.Visible = True
                fraRepComp.Visible = True
                Flowsheet.Global.Reporting.Value = True

                bReporting = True

                Call BuildReportTable()
            End If

            fraMain.Cursor = Cursors.Default
        End If

    End Sub
    Private Sub cmdAccum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccum.Click
        ' The Like pattern "*name*" matches when the block's type name appears anywhere within
        ' AccumTypes. Only those blocks get an Accumulation form.
        For Each blk As Block In BlockInfo
            If BlockInfo.AccumTypes Like "*" & blk.TypeName_Renamed & "*" Then
                Simulation.LaunchFormView(blk.Name & ".Accumulation")
            End If
        Next
    End Sub
    Private Sub cmdFPSepc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFPSepc.Click
        ' Each block's Specify form is opened first, then the unit's own Specify_SMB form.
        For Each blk As Block In BlockInfo
            Simulation.LaunchFormView(blk.Name & ".Specify")
        Next
        'Open model specific to CCC (External_Specify)
        Simulation.LaunchFormView(ControlContext.GetPath & ".Specify_SMB")
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        OpenHelp()
    End Sub
    Private Sub cmdOpt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        fraMain.Cursor = Cursors.WaitCursor
        'Open model specific to CCC (Optimizer)
        Simulation.LaunchFormView(ControlContext.GetPath & ".Optimizer")
        fraMain.Cursor = Cursors.Default
    End Sub
    Private Sub cmdOpt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub cmdReset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReset.Click
        ' Totals are cleared before the table is rebuilt, so the rebuilt table shows the reset
        ' values.
        Reset_Accumulation()
        Call BuildReportTable()
    End Sub
    Private Sub lblArrowUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblArrowUp.Click
        ' The arrow sends focus only when PI control starts with "closed". It then selects all of
        ' the spec value box so typing replaces it.
        If cboOption(4).Text Like "closed*" Then
            With txtOption(2)
                .Focus()
                .SelectionStart = 0
                .SelectionLength = Len(.Text)
            End With
        End If
    End Sub
    Private Sub optRepComp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRepComp.CheckedChanged
        If IsInitializing Then Exit Sub
        ' CheckedChanged fires for both the button being cleared and the one being set. Testing
        ' Checked rebuilds the table once per choice.
        If eventSender.Checked Then
            Call BuildReportTable()
        End If
    End Sub
    Private Sub optRepTotal_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRepTotal.CheckedChanged
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            Call BuildReportTable()
        End If
    End Sub
    Private Sub optRepType_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optRepType.CheckedChanged
        If IsInitializing Then Exit Sub
        If eventSender.Checked Then
            Call BuildReportTable()
        End If
    End Sub
    Private Sub stbMain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles stbMain.SelectedIndexChanged
        Static jLast As Short = stbMain.SelectedIndex

        ' Nothing is refreshed until the control has been opened.
        If Not bOpened Then Exit Sub

        Select Case stbMain.SelectedIndex
            Case 0 'Port Assignments
                'Refresh to clear cell highlighting
                Call BuildPortTable()
                pbxSMB.Refresh()
            Case 1 'External Set Point Values
                ' bOpened is cleared while the spec panel is refilled. Any checkbox or combo
                ' change this causes is then ignored by the handlers above, which write to the
                ' flowsheet only when bOpened is True.
                bOpened = False
                Call Display_External_Spec()
                bOpened = True

            Case 2 'Reporting Table
                ' The reporting tab rebuilds its table only while reporting is checked, so a
                ' disabled report is never recomputed.
                If chkReport.CheckState = System.Windows.Forms.CheckState.Checked Then
                    Call BuildReportTable()
                End If
        End Select

        jLast = stbMain.SelectedIndex
    End Sub
    Private Sub stbMain_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles stbMain.DoubleClick
        ' Double-clicking a tab reruns the refresh for the tab already selected, since no
        ' selection change event fires in that case.
        stbMain_SelectedIndexChanged(stbMain, New System.EventArgs())
    End Sub
    Private Sub stbMain_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles stbMain.MouseMove
    End Sub

#End Region

End Class
