' Handles the unit-of-measure plumbing and numeric entry for the MainView control. It moves values
' between textboxes and the plane model `oPlane`, converting between the units shown on screen and
' the fixed internal units. Each value textbox named "txtX" is paired with a combo named "cboXUOM"
' under the same parent, and the combo's Tag selects the `PhysicalQuantity` in `oUOM`. Handlers
' share several fields. `bLoading` makes event handlers ignore text and selection changes made by
' code. `bEditing` and `lastValue` remember the pre-edit number so Escape can restore it.
' `LastUnits` holds the units captured when a combo drops down, so the next selection change can
' convert the displayed number.
Imports System.Math
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinDataSource

Namespace TriangleTheory
Partial Public Class MainView
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Acts only on Enter, choosing the operating-point field (m1 to m4) from the sender's name. It
    ''' writes the parsed text into `oPlane.UserOperatingPoint`, then replays an Enter on
    ''' `txtSwitchTime` through `txtConstraint_KeyPress` for every branch.
    ''' </summary>
    Private Sub txtOpPoint_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = vbCr Then
            With oPlane.UserOperatingPoint
                ' `sender` is typed Object, so `.Name` is resolved late-bound at run time, and an
                ' unlisted name simply falls through to the shared tail.
                Select Case sender.Name.ToString
                    Case "txtSolPlaneM1"
                        If txtSolPlaneM1.Text = "" Then
                            If e.KeyChar = vbCr Then
                                ' `bLoading` brackets the programmatic text restore so handlers
                                ' that test the flag ignore the change this code makes.
                                bLoading = True
                                MsgBox("Non-numeric entry! Please enter a valid number", MsgBoxStyle.OkOnly, "Triangle Theory")
                                txtSolPlaneM1.Text = FormatValue(lastValue)
                                bLoading = False
                            Else
                                e.Handled = True
                            End If
                        End If
                        ' Assignment happens only when the number differs, so an unchanged Enter
                        ' does not run the setter again.
                        If .m1 <> Double.Parse(txtSolPlaneM1.Text) Then .m1 = Double.Parse(txtSolPlaneM1.Text)
                    Case "txtSolPlaneM2"
                        If txtSolPlaneM2.Text = "" Then
                            ' An empty box shows an error-provider message and sets m2 to 1
                            ' without changing the text or redrawing the panel.
                            errDisp.SetError(txtSolPlaneM2, "Current value of m2 is missing")
                            .m2 = Double.Parse("1")
                        Else
                            ' Passing an empty string to SetError clears any earlier error icon on
                            ' the box.
                            errDisp.SetError(txtSolPlaneM2, "")
                            If .m2 <> Double.Parse(txtSolPlaneM2.Text) Then
                                .m2 = Double.Parse(txtSolPlaneM2.Text)
                                ' Bounds are re-evaluated only while m2 <= m3. For example, m2 =
                                ' 0.8 with m3 = 1.2 evaluates, but m2 = 1.5 with m3 = 1.2 skips
                                ' evaluation. The panel is still invalidated in both cases.
                                If .m2 <= .m3 Then oPlane.EvaluateBounds(New PlaneSolution.PlanePoint(.m2, .m3))

                                pnlDrawPlane.Invalidate()
                            End If
                        End If
                    Case "txtSolPlaneM3"
                        If txtSolPlaneM3.Text = "" Then
                            errDisp.SetError(txtSolPlaneM3, "Current value of m3 is missing")
                            .m3 = Double.Parse("1")
                        Else
                            errDisp.SetError(txtSolPlaneM3, "")
                            If .m3 <> Double.Parse(txtSolPlaneM3.Text) Then
                                .m3 = Double.Parse(txtSolPlaneM3.Text)
                                ' Same rule as for m2: the (m2, m3) point is passed to
                                ' `EvaluateBounds` only when m2 does not exceed m3, and a repaint
                                ' is queued either way.
                                If .m2 <= .m3 Then oPlane.EvaluateBounds(New PlaneSolution.PlanePoint(.m2, .m3))
                                pnlDrawPlane.Invalidate()
                            End If
                        End If
                    Case "txtSolPlaneM4"
                        If txtSolPlaneM4.Text = "" Then
                            If e.KeyChar = vbCr Then
                                bLoading = True
                                MessageBox.Show("Non-numeric entry!", "Invalid Entry", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                txtSolPlaneM4.Text = FormatValue(lastValue)
                                bLoading = False
                            Else
                                e.Handled = True
                            End If
                        End If
                        If .m4 <> Double.Parse(txtSolPlaneM4.Text) Then .m4 = Double.Parse(txtSolPlaneM4.Text)
                End Select
            End With
            ' After any operating-point change, the switch-time constraint handler is run as if
            ' Enter had been pressed in `txtSwitchTime`.
            Me.txtConstraint_KeyPress(txtSwitchTime, New System.Windows.Forms.KeyPressEventArgs(vbCr))
            ' Marking Enter handled keeps the textbox from processing the carriage return itself.
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Stores the mass-based flag in the control context when one exists, and enables the
    ''' particle-density label, box and unit combo only in mass-based mode. Only after that does it
    ''' push the flag to the plane and refresh the isotherm display.
    ''' </summary>
    Private Sub chkMassBased_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkMassBased.CheckedChanged
        If bLoading Then Exit Sub
        If mvarControlContext IsNot Nothing Then mvarControlContext.TriT.MassBased.value = chkMassBased.Checked
        lblColumnRHOp.Enabled = chkMassBased.Checked
        txtColumnRHOp.Enabled = lblColumnRHOp.Enabled
        cboColumnRHOpUOM.Enabled = lblColumnRHOp.Enabled
        ' The controls are updated before this check, so the UI follows the checkbox even when the
        ' plane or isotherm objects are not yet created.
        If oPlane Is Nothing Or PlaneIsotherm Is Nothing Then Exit Sub
        oPlane.MassBasedIsotherm = chkMassBased.Checked
        PlaneIsotherm.UpdateDisplayParams()
    End Sub


    ''' <summary>
    ''' Fills each unit combo that is a direct child of `theRoot`, meaning any ComboBox whose name
    ''' ends in "UOM". Its Tag keys into `oUOM`, and the combo gets that quantity's valid units with
    ''' the base unit selected. Nested containers are not searched.
    ''' </summary>
    Private Sub LoadUOMCombos(ByVal theRoot As Control)
        Dim cCtrl As Control
        Dim uom As PhysicalQuantity
        Dim key As String
        For Each cCtrl In theRoot.Controls
            If TypeOf cCtrl Is ComboBox Then
                With CType(cCtrl, ComboBox)
                    If .Name.EndsWith("UOM") Then
                        key = .Tag
                        uom = oUOM(key)
                        ' The data source must be bound before `SelectedIndex` is set so that the
                        ' list has items. If the base unit is absent, IndexOf gives -1 and the
                        ' combo shows no selection.
                        .DataSource = uom.ValidUnits
                        .SelectedIndex = uom.ValidUnits.IndexOf(uom.BaseUnits)
                    End If
                End With
            End If
        Next cCtrl
    End Sub

    'Utility function
    Private Shared Function GetControl(ByVal theName As String, ByVal theRoot As Control) As Control
        ' Searches only the direct children of `theRoot` with an exact, case-sensitive name match
        ' and returns Nothing when none matches. Paired controls must therefore share a parent.
        Dim cCtrl As Control
        For Each cCtrl In theRoot.Controls
            If cCtrl.Name.Equals(theName) Then Return CType(cCtrl, Control)
        Next cCtrl
        Return Nothing
    End Function

    'Here we handle the textbox updating when we have both value and value UOM
    Private Sub SetTextboxText(theTextbox As TextBox, theValue As Double, theValueUOM As String)
        Dim uom As PhysicalQuantity
        Dim cboName As String
        Dim cbo As ComboBox

        With theTextbox
            uom = oUOM(.Tag)
            cboName = "cbo" & .Name.Substring(3, .Name.Length - 3) & "UOM"
            ' A missing combo throws rather than writing a number in unknown units.
            cbo = CType(GetControl(cboName, .Parent), ComboBox)
            If cbo IsNot Nothing Then
                theTextbox.Text = FormatValue(uom.Convert(theValue, theValueUOM, cbo.SelectedValue))
            Else
                Throw New System.Exception("Unable to update text for " & theTextbox.Name) 'programming error
            End If
        End With
    End Sub

    ''' <summary>
    ''' Parses the box and converts from the combo's selected units into `theValueUOM`, the reverse
    ''' of `SetTextboxText`. On unparsable text it rewrites the box from `oPlane.cFb`, shows a
    ''' message, and leaves the function result at its default of 0.
    ''' </summary>
    Private Function GetTextboxTextValue(theTextbox As TextBox, theValueUOM As String) As Double
        Dim dValue As Double
        Dim uom As PhysicalQuantity
        Dim cboName As String
        Dim cbo As ComboBox

        With theTextbox
            uom = oUOM(.Tag)
            cboName = "cbo" & .Name.Substring(3, .Name.Length - 3) & "UOM"
            cbo = CType(GetControl(cboName, .Parent), ComboBox)
            If Not (Double.TryParse(.Text, dValue)) Then
                .Text = FormatValue(uom.Convert(oPlane.cFb, cbo.SelectedValue, "g/l"))
                MsgBox("Non-numeric entry! Please enter a valid number", MsgBoxStyle.OkOnly, "Triangle Theory")
            Else
                dValue = Double.Parse(.Text)
                If cbo IsNot Nothing Then
                    GetTextboxTextValue = uom.Convert(dValue, cbo.SelectedValue, theValueUOM)
                Else
                    Throw New System.Exception("Unable to get text for " & theTextbox.Name) 'programming error
                End If
            End If
        End With
    End Function

    ''' <summary>
    ''' Records the currently selected units when the list opens, before the user picks new ones.
    ''' This gives `cboUOM_SelectedIndexChanged` the "from" units for its conversion. Within this
    ''' file `LastUnits` is set only here.
    ''' </summary>
    Private Sub cboUOM_DropDown(sender As Object, e As EventArgs)
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        If bLoading Then Exit Sub 'ignore events while in process of loading
        If cbo.Name.EndsWith("UOM") Then
            LastUnits = cbo.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Re-expresses the displayed number in the newly chosen units without touching the model. The
    ''' textbox name is derived by stripping "cbo" and "UOM": "cboColumnLUOM" (length 13) gives
    ''' Substring(3, 13 - 6) = "ColumnL", and so "txtColumnL".
    ''' </summary>
    Private Sub cboUOM_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        If bLoading Then Exit Sub 'ignore events while in process of loading
        If cbo.Name.EndsWith("UOM") Then
            ' Nothing is converted when the selection returns to the units held in `LastUnits`.
            If LastUnits = cbo.SelectedValue Then Exit Sub
            Dim txt As TextBox = CType(GetControl("txt" & (cbo.Name.Substring(3, cbo.Name.Length - 6)), cbo.Parent), TextBox)
            If txt IsNot Nothing Then
                If txt.Text = "" Then Exit Sub
                ' `bLoading` suppresses the text handlers while the converted value is written, so
                ' the rewrite is not treated as a user edit.
                bLoading = True
                Dim uom As PhysicalQuantity = oUOM(cbo.Tag)
                txt.Text = FormatValue(uom.Convert(Double.Parse(txt.Text), LastUnits, cbo.SelectedValue))
                bLoading = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps the high key component to name slot 0 and the low key component to slot 1. The
    ''' placeholder selection `sUD` is replaced with the generic labels "High" and "Low". It then
    ''' checks that the two selections differ.
    ''' </summary>
    Private Sub cboKeyComp_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim cbo As ComboBox = DirectCast(sender, ComboBox)
        If PlaneIsotherm IsNot Nothing Then
            Select Case cbo.Name
                Case "cboHighKeyComp"
                    If cbo.Text.Equals(sUD) Then
                        PlaneIsotherm.CompName(0) = "High"
                    Else
                        PlaneIsotherm.CompName(0) = cbo.Text
                    End If
                    PlaneIsotherm.UpdateDisplayParams()

                Case "cboLowKeyComp"
                    If cbo.Text.Equals(sUD) Then
                        PlaneIsotherm.CompName(1) = "Low"
                    Else
                        PlaneIsotherm.CompName(1) = cbo.Text
                    End If
                    PlaneIsotherm.UpdateDisplayParams()
            End Select
        End If
        ' The check runs even when `PlaneIsotherm` is Nothing. Two identical real component names
        ' mark both concentration unit combos with an error and put image 0 on the external tab.
        ' Any `sUD` selection clears the marks and sets ImageIndex -1, which removes the tab
        ' image.
        If cboHighKeyComp.Text.Equals(cboLowKeyComp.Text) And Not cboHighKeyComp.Text.Equals(sUD) And Not cboLowKeyComp.Text.Equals(sUD) Then
            errDisp.SetError(cboHighKeyCompConcUOM, "High and low key components cannot be the same")
            errDisp.SetError(cboLowKeyCompConcUOM, "High and low key components cannot be the same")
            tpgExternal.ImageIndex = 0
        Else
            errDisp.SetError(cboHighKeyCompConcUOM, "")
            errDisp.SetError(cboLowKeyCompConcUOM, "")
            tpgExternal.ImageIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' Has three branches. Escape restores the pre-edit number. Enter commits the box named by the
    ''' sender. Any other key starts an edit and captures `lastValue`. Dimensional entries are
    ''' converted from the displayed units into fixed internal units (cm, kg/m3, g/l) before being
    ''' stored on `oPlane`. A non-numeric or non-positive entry rewrites the box from the current
    ''' model value converted back to the displayed units.
    ''' </summary>
    Private Sub txtConfiguration_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim txt As System.Windows.Forms.TextBox = DirectCast(sender, System.Windows.Forms.TextBox)
        Dim cbo As ComboBox
        Dim uom As PhysicalQuantity
        Dim cboName As String
        Dim dValue As Double
        If bLoading Then Exit Sub 'ignore events while in process of loading
        ' Chr(27) is the Escape key.
        If e.KeyChar = Chr(27) Then 'handle escape characters by returning last value to textbox
            bLoading = True
            ' Restores only when an edit was started in this box, because `lastValue` is shared
            ' across boxes and is only captured at the start of an edit.
            If bEditing AndAlso Not txt.ReadOnly Then txt.Text = FormatValue(lastValue)
            bLoading = False
            bEditing = False
            e.Handled = True
            Exit Sub
        ElseIf e.KeyChar = vbCr Then 'take action if we have a valid (i.e. number) text entry
            With txt
                Select Case .Name 'process the text into whatever it tries to fill, in this case, update the combo selected index
                    Case "txtColumnL"
                        uom = oUOM(.Tag)
                        cboName = "cbo" & .Name.Substring(3, .Name.Length - 3) & "UOM"
                        cbo = CType(GetControl(cboName, .Parent), ComboBox)
                        If Not (Double.TryParse(.Text, dValue)) Then
                            ' The previous length, kept in cm on `oPlane`, is shown again in the
                            ' currently selected units. For example, a stored 25 cm reappears as
                            ' 25 when the combo shows "cm".
                            .Text = FormatValue(uom.Convert(oPlane.L, "cm", cbo.SelectedValue))
                            MsgBox("Non-numeric entry! Please enter a valid number", MsgBoxStyle.OkOnly, "Triangle Theory")
                        Else
                            dValue = Double.Parse(.Text)
                            If dValue > 0 Then
                                If cbo IsNot Nothing Then
                                    ' Column geometry is stored in cm whatever the display units,
                                    ' and `ClearPlane` follows every accepted geometry change.
                                    oPlane.L = uom.Convert(dValue, cbo.SelectedValue, "cm")
                                    Me.ClearPlane()
                                Else
                                    Throw New System.Exception("Unable to update text for " & .Name) 'programming error
                                End If
                            Else
                                .Text = FormatValue(uom.Convert(oPlane.L, "cm", cbo.SelectedValue))
                                MsgBox("Please enter a valid number > 0", MsgBoxStyle.OkOnly, "Triangle Theory")
                            End If
                        End If
                    Case "txtColumnDia"
                        uom = oUOM(.Tag)
                        cboName = "cbo" & .Name.Substring(3, .Name.Length - 3) & "UOM"
                        cbo = CType(GetControl(cboName, .Parent), ComboBox)
                        If Not (Double.TryParse(.Text, dValue)) Then
                            .Text = FormatValue(uom.Convert(oPlane.dia, "cm", cbo.SelectedValue))
                            MsgBox("Non-numeric entry! Please enter a valid number", MsgBoxStyle.OkOnly, "Triangle Theory")
                        Else
                            dValue = Double.Parse(.Text)
                            If dValue > 0 Then
                                If cbo IsNot Nothing Then
                                    oPlane.dia = uom.Convert(dValue, cbo.SelectedValue, "cm")
                                    Me.ClearPlane()
                                Else
                                    Throw New System.Exception("Unable to update text for " & .Name) 'programming error
                                End If
                            Else
                                .Text = FormatValue(uom.Convert(oPlane.dia, "cm", cbo.SelectedValue))
                                MsgBox("Please enter a valid number > 0", MsgBoxStyle.OkOnly, "Triangle Theory")
                            End If
                        End If
                    ' `ei` and `ep` have no unit combo and are parsed and stored directly.
                    Case "txtColumnEi"
                        dValue = Double.Parse(.Text)
                        oPlane.ei = dValue
                        Me.ClearPlane()
                    Case "txtColumnEp"
                        dValue = Double.Parse(.Text)
                        oPlane.ep = dValue
                        Me.ClearPlane()
                    Case "txtColumnRHOp"
                        uom = oUOM(.Tag)
                        cboName = "cbo" & .Name.Substring(3, .Name.Length - 3) & "UOM"
                        cbo = CType(GetControl(cboName, .Parent), ComboBox)
                        If Not (Double.TryParse(.Text, dValue)) Then
                            .Text = FormatValue(uom.Convert(oPlane.rhop, "kg/m3", cbo.SelectedValue))
                            MsgBox("Non-numeric entry! Please enter a valid number", MsgBoxStyle.OkOnly, "Triangle Theory")
                        Else
                            dValue = Double.Parse(.Text)
                            If dValue > 0 Then
                                If cbo IsNot Nothing Then
                                    ' Particle density is stored in kg/m3 and, like the geometry
                                    ' values, is followed by `ClearPlane`.
                                    oPlane.rhop = uom.Convert(dValue, cbo.SelectedValue, "kg/m3")
                                    Me.ClearPlane()
                                Else
                                    Throw New System.Exception("Unable to update text for " & .Name) 'programming error
                                End If
                            Else
                                .Text = FormatValue(uom.Convert(oPlane.rhop, "kg/m3", cbo.SelectedValue))
                                MsgBox("Please enter a valid number > 0", MsgBoxStyle.OkOnly, "Triangle Theory")
                            End If
                        End If
                    Case "txtHighKeyCompConc"
                        uom = oUOM(.Tag)
                        cboName = "cbo" & .Name.Substring(3, .Name.Length - 3) & "UOM"
                        cbo = CType(GetControl(cboName, .Parent), ComboBox)
                        If Not (Double.TryParse(.Text, dValue)) Then
                            .Text = FormatValue(uom.Convert(oPlane.cFa, "g/l", cbo.SelectedValue))
                            MsgBox("Non-numeric entry! Please enter a valid number", MsgBoxStyle.OkOnly, "Triangle Theory")
                        Else
                            dValue = Double.Parse(.Text)
                            If dValue > 0 Then
                                If cbo IsNot Nothing Then
                                    oPlane.cFa = uom.Convert(dValue, cbo.SelectedValue, "g/l")
                                    ' Concentration changes, stored in g/l, rerun the full plane
                                    ' update through the Update Plane button handler instead of
                                    ' only clearing the plane.
                                    Me.btnUpdatePlane_Click(btnUpdatePlane, e)
                                Else
                                    Throw New System.Exception("Unable to update text for " & .Name) 'programming error
                                End If
                            Else
                                .Text = FormatValue(uom.Convert(oPlane.cFa, "g/l", cbo.SelectedValue))
                                MsgBox("Please enter a valid number > 0", MsgBoxStyle.OkOnly, "Triangle Theory")
                            End If
                        End If
                    Case "txtLowKeyCompConc"
                        uom = oUOM(.Tag)
                        cboName = "cbo" & .Name.Substring(3, .Name.Length - 3) & "UOM"
                        cbo = CType(GetControl(cboName, .Parent), ComboBox)
                        If Not (Double.TryParse(.Text, dValue)) Then
                            .Text = FormatValue(uom.Convert(oPlane.cFb, "g/l", cbo.SelectedValue))
                            MsgBox("Non-numeric entry! Please enter a valid number", MsgBoxStyle.OkOnly, "Triangle Theory")
                        Else
                            dValue = Double.Parse(.Text)
                            If dValue > 0 Then
                                If cbo IsNot Nothing Then
                                    oPlane.cFb = uom.Convert(dValue, cbo.SelectedValue, "g/l")
                                    Me.btnUpdatePlane_Click(btnUpdatePlane, e)
                                Else
                                    Throw New System.Exception("Unable to update text for " & .Name) 'programming error
                                End If
                            Else
                                .Text = FormatValue(uom.Convert(oPlane.cFb, "g/l", cbo.SelectedValue))
                                MsgBox("Please enter a valid number > 0", MsgBoxStyle.OkOnly, "Triangle Theory")
                            End If
                        End If
                End Select
            End With
            ' Ending the edit here means the next ordinary keystroke captures a fresh `lastValue`
            ' for Escape.
            bEditing = False
            e.Handled = True
        Else
            If Not bEditing Then
                bEditing = True
                ' lastValue is captured on the first keystroke of an edit, before that key reaches
                ' the box, so Escape can restore the pre-edit value.
                Double.TryParse(txt.Text, lastValue)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Losing focus is treated as pressing Enter, so leaving a box commits it. Leaving an unchanged
    ''' box therefore re-applies its value and triggers `ClearPlane` or the plane update again.
    ''' </summary>
    Private Sub txtConfiguration_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Call txtConfiguration_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(vbCr))
    End Sub

End Class

End Namespace
