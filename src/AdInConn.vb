' A Windows Forms user control for editing flowsheet-wide global settings: one combo box bound to
' GlobalPropMode and three check boxes bound to GlobalPDriven, GlobalRFlow and IsIsothermal. When
' shown, LoadValues copies the current global values into the controls, then EnableControls sets
' which check boxes can be used. User edits go through the change handlers straight back into
' Flowsheet.Global. The bUpdate flag is shared between loading and the check-box handler so that
' programmatic loads are not written back.
Option Compare Text
<System.Runtime.InteropServices.ProgId("VALDETOR380.AdInConn"), System.Drawing.ToolboxBitmap(GetType(AdInConn), "AdInConn.ToolboxBitmap")> Public Class AdInConn
    Inherits UserControlBase
    ''' <summary>
    ''' True only while LoadValues sets check states, so chkOpt_CheckStateChanged returns early
    ''' instead of echoing the loaded values back to Flowsheet.Global.
    ''' </summary>
    Private bUpdate As Boolean

    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            Return 19
        End Get
    End Property

    Protected Overrides Sub UserControl_Show()

        ' Reset first so that a load interrupted on an earlier show cannot leave the check-box
        ' handler muted.
        bUpdate = False

        'initialize
        If ControlContext Is Nothing Then Exit Sub

        Try
            System.Windows.Forms.Application.DoEvents()
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            '*****************************************************************
            'added items

            Call LoadValues()
            Call EnableControls()
            '*****************************************************************

            Call BaseGlobalCheck(Flowsheet)

            Me.Cursor = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            ChromShared.General.DisplayError("UserControl_Show")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End Try
    End Sub

    Private Sub EnableControls()

        ' The second check box is editable only when the first is fully Checked; Indeterminate
        ' counts as not checked.
        chkOpt(1).Enabled = chkOpt(0).CheckState = System.Windows.Forms.CheckState.Checked

    End Sub

    Private Sub LoadValues()

        Try
            bUpdate = True

            'load the values into the Connection object
            Call ChromShared.General.LoadValidValues(cboOpt(0), Flowsheet.Global.GlobalPropMode)

            ' IIf returns an Object holding the chosen CheckState, which is then assigned to the
            ' check box.
            chkOpt(0).CheckState = IIf(Flowsheet.Global.GlobalPDriven.Value, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
            chkOpt(1).CheckState = IIf(Flowsheet.Global.GlobalRFlow.Value, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
            chkOpt(2).CheckState = IIf(Flowsheet.Global.IsIsothermal.Value, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)

            bUpdate = False

        Catch ex As Exception
            ' Cleared in the handler too, so a failed load does not leave later user clicks
            ' ignored.
            bUpdate = False
            ChromShared.General.DisplayError("LoadValues")
            Exit Sub
        End Try
    End Sub

    Private Sub cboOpt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOpt.SelectedIndexChanged
        If Me.IsInitializing Then Exit Sub

        Dim Index As Short = cboOpt.GetIndex(eventSender)

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Select Case Index
                Case 0
                    ' Under Option Compare Text, Like ignores case. The global value is written
                    ' only when the selected text does not match it, so reselecting the current
                    ' value makes no change.
                    If Not Flowsheet.Global.GlobalPropMode.Value Like cboOpt(Index).Text Then Flowsheet.Global.GlobalPropMode.Value = cboOpt(Index).Text

                Case Else
            End Select

            Me.Cursor = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            ChromShared.General.DisplayError("cboOpt_SelectedIndexChanged")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End Try

    End Sub

    Private Sub chkOpt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOpt.CheckStateChanged
        If Me.IsInitializing Then Exit Sub

        Dim Index As Short = chkOpt.GetIndex(eventSender)

        Try
            ' Skips changes made by LoadValues, which sets bUpdate around its assignments.
            If bUpdate Then Exit Sub

            Select Case Index
                Case 0
                    Flowsheet.Global.GlobalPDriven.Value = IIf(chkOpt(Index).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                    ' Unchecking box 0 disables box 1 but leaves GlobalRFlow at its last value.
                    Call EnableControls()
                Case 1
                    Flowsheet.Global.GlobalRFlow.Value = IIf(chkOpt(Index).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
                Case 2
                    Flowsheet.Global.IsIsothermal.Value = IIf(chkOpt(Index).CheckState = System.Windows.Forms.CheckState.Checked, True, False)
            End Select

        Catch ex As Exception
            ChromShared.General.DisplayError("chkOpt_CheckStateChanged")
            Exit Sub
        End Try

    End Sub

    Private Sub cmdMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMain.Click

        Dim Index As Short = cmdMain.GetIndex(eventSender)

        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Select Case Index
                Case 0
                    ' Opens the view at this control's path with ".Specify" appended; for example,
                    ' the path "A.B" becomes "A.B.Specify".
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
                Case 1
                    Call OpenHelp()
                Case Else
            End Select

            Me.Cursor = System.Windows.Forms.Cursors.Default

        Catch ex As Exception
            ChromShared.General.DisplayError("cmdMain_Click")
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End Try

    End Sub

End Class
