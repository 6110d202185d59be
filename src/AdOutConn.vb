' Edits a flowsheet's global simulation options through one combo box and three check boxes, and
' can open a specify view or help. On show, LoadValues copies the global property mode and three
' Boolean flags into the controls. EnableControls then applies the rule linking the first two
' check boxes, and a global check runs. User edits go back through the change handlers into the
' same Flowsheet.Global values. bUpdate is set while loading so the check box handler does not
' write loaded values straight back.
Option Compare Text
Option Strict Off
Option Explicit On 

Imports Microsoft.VisualBasic.Compatibility
Imports ChromShared

Public Class AdOutConn
    Inherits VALDETOR.UserControlBase

    ''' <summary>
    ''' True only while LoadValues is setting control states. The check box handler returns early
    ''' when it is set, so programmatic changes are not written back.
    ''' </summary>
    Private bUpdate As Boolean

    ' context help id
    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            Return 10
        End Get
    End Property

    ' if control's context changed...
    Protected Overrides Sub UserControl_Show()

        ' default
        bUpdate = False

        ' if control context not set - exit
        If ControlContext Is Nothing Then Exit Sub

        ' setup cursor
        Try

            ' set cursor, update screen
            System.Windows.Forms.Application.DoEvents()
            MyBase.Cursor = Cursors.WaitCursor

            ' load values
            LoadValues()
            ' Runs after LoadValues so the enabled state matches the flags just loaded.
            EnableControls()

            ' perform global check
            BaseGlobalCheck(Flowsheet)

            ' restore cursor
            MyBase.Cursor = Cursors.Default

        Catch
            ' The cursor is restored here too, so a failed load does not leave the wait cursor
            ' showing.
            DisplayError("UserControl_Show")
            MyBase.Cursor = Cursors.Default
            Exit Sub
        End Try

    End Sub

    ' enable/disable controls
    Private Sub EnableControls()
        ' The second option can only be changed while the first is checked. For example, with
        ' GlobalPDriven false, the GlobalRFlow box is greyed out but still shows its stored value.
        chkOpt(1).Enabled = (chkOpt(0).CheckState = CheckState.Checked)
    End Sub

    ' load attr values
    Private Sub LoadValues()
        Try

            ' disable events
            bUpdate = True

            ' load from object
            LoadValidValues(cboOpt(0), Flowsheet.Global.GlobalPropMode)
            ' Each Boolean flag maps to Checked or Unchecked. The bUpdate guard keeps these
            ' assignments from raising writes through chkOpt_CheckStateChanged.
            chkOpt(0).CheckState = IIf(Flowsheet.Global.GlobalPDriven.Value, CheckState.Checked, CheckState.Unchecked)
            chkOpt(1).CheckState = IIf(Flowsheet.Global.GlobalRFlow.Value, CheckState.Checked, CheckState.Unchecked)
            chkOpt(2).CheckState = IIf(Flowsheet.Global.IsIsothermal.Value, CheckState.Checked, CheckState.Unchecked)

            ' enable events
            bUpdate = False

        Catch
            ' Cleared on failure as well, otherwise later user clicks on the check boxes would be
            ' ignored.
            bUpdate = False
            DisplayError("LoadValues")
            Exit Sub
        End Try
    End Sub

    ' option changed
    Private Sub cboOpt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOpt.SelectedIndexChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = cboOpt.GetIndex(eventSender)
        Try
            ' set cursor, update screen
            MyBase.Cursor = Cursors.WaitCursor
            Select Case Index
                Case 0
                    ' The property is assigned only when the text differs, which avoids redundant
                    ' writes. Under Option Compare Text the Like test ignores case, so "Ideal" and
                    ' "IDEAL" count as equal and nothing is written.
                    If Not Flowsheet.Global.GlobalPropMode.Value Like cboOpt(Index).Text Then Flowsheet.Global.GlobalPropMode.Value = cboOpt(Index).Text
            End Select
            MyBase.Cursor = Cursors.Default
        Catch
            DisplayError("cboOpt_SelectedIndexChanged")
            MyBase.Cursor = Cursors.Default
            Exit Sub
        End Try
    End Sub

    Private Sub chkOpt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOpt.CheckStateChanged
        If IsInitializing Then Exit Sub
        Dim Index As Short = chkOpt.GetIndex(eventSender)
        ' Changes caused by LoadValues leave before any value is written.
        Try
            ' check source
            If bUpdate Then Exit Sub

            ' convert to variable
            Select Case Index
                Case 0
                    ' A checked box becomes True. Changing this box also re-runs EnableControls,
                    ' since the second box depends on it.
                    Flowsheet.Global.GlobalPDriven.Value = IIf(chkOpt(Index).CheckState = CheckState.Checked, True, False)
                    EnableControls()
                Case 1
                    Flowsheet.Global.GlobalRFlow.Value = IIf(chkOpt(Index).CheckState = CheckState.Checked, True, False)
                Case 2
                    Flowsheet.Global.IsIsothermal.Value = IIf(chkOpt(Index).CheckState = CheckState.Checked, True, False)
                    EnableControls()
            End Select
        Catch
            DisplayError("chkOpt_CheckStateChanged")
            Exit Sub
        End Try
    End Sub

    ' call project commands
    Private Sub cmdMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMain.Click
        Dim Index As Short = cmdMain.GetIndex(eventSender)
        Try
            ' set cursor, update screen
            MyBase.Cursor = Cursors.WaitCursor
            Select Case Index
                Case 0 ' specify
                    ' The view path is the context path with ".Specify" appended. For example, a
                    ' path "Flow1.Global" opens "Flow1.Global.Specify".
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
                Case 1 ' help
                    OpenHelp()
            End Select
            MyBase.Cursor = Cursors.Default
        Catch
            DisplayError("cmdMain_Click")
            MyBase.Cursor = Cursors.Default
            Exit Sub
        End Try
    End Sub

End Class
