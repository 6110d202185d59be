' These MainView handlers move operating-point data from mvarControlContext into the on-screen
' fields and into the TriT triangle data object, and keep TriT in step as the user edits. Loading
' reads column length, diameter, voidages, an optional solid density and the isotherm form, either
' from single fields or averaged over the ports, then recalculates the plane through
' btnUpdatePlane_Click. Each stream, component, concentration, column and isotherm control writes
' its value into the matching TriT property, and does nothing while mvarControlContext is Nothing.
' The tab change and the operating point button rerun the plane update only once PlaneIsotherm and
' oPlane both exist.
Imports System.Math
Imports VALDETOR.TriangleTheory
Namespace TriangleTheory
Partial Public Class MainView
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Loads the column dimensions, voidages, solid density and isotherm form from the
    ''' operating point into the view and the triangle data.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdLoadData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadData.Click
        ' Update from the triangle specific to the operating point / process specific calculations for the triangle
        Dim oNewField As Object
        Dim i As Integer
        Dim iNPorts As Integer
        ' The accumulators start at zero so the per-port averages can be summed; a port count of
        ' zero skips the loop and leaves all of them at zero.
        Dim VoidFrac As Double = 0
        Dim IntEp As Double = 0
        Dim TotalIntHold As Double = 0
        Dim SolDens As Double = 0
        Dim IsothForm As String = String.Empty

        ' Without a context there is nothing to read, so the view and TriT are left as they are.
        If mvarControlContext Is Nothing Then Exit Sub

        Dim oTriT As Object = mvarControlContext.TriT
        bLoading = True
        ' UpdateVariables is called before any field is read, so every value below comes after
        ' that refresh.
        mvarControlContext.UpdateVariables()
        ' bMassBase is True only for the exact text "Identical"; it chooses between reading single
        ' fields and averaging the per-port fields.
        Dim bMassBase As Boolean = (mvarControlContext.Column_Assumption.Value.Equals("Identical"))

        ' bSingleComponent is True only for "Mass Base g/g"; it gates the solid density in both
        ' branches and later drives the density controls and the mass-based flag.
        Dim bSingleComponent As Boolean = (mvarControlContext.IsothermLoadingBase.Value.equals("Mass Base g/g"))
        If bMassBase Then
            oNewField = mvarControlContext.Hb
            ' The value is taken in "CurrentUnits", and the field's units are copied to both the
            ' combo and TriT so that text, unit and stored value agree.
            txtColumnL.Text = FormatValue(oNewField.Value("CurrentUnits"))
            oTriT.Clength.value = oNewField.Value("CurrentUnits")
            oTriT.Clength.units = oNewField.Units
            cboColumnLUOM.SelectedItem = oNewField.Units
            ' For the two voidages only the value is copied into TriT, with no units, unlike
            ' length and density.
            oNewField = mvarControlContext.Ei("BaseUnits")
            txtColumnEi.Text = FormatValue(oNewField.Value("CurrentUnits"))
            oTriT.ExtVoidage.value = oNewField.Value("CurrentUnits")
            oNewField = mvarControlContext.Ep("BaseUnits")
            txtColumnEp.Text = FormatValue(oNewField.Value("CurrentUnits"))
            oTriT.IntVoidage.value = oNewField.Value("CurrentUnits")

            If bSingleComponent Then
                oNewField = mvarControlContext.RHOs
                txtColumnRHOp.Text = FormatValue(oNewField.Value("CurrentUnits"))
                cboColumnRHOpUOM.SelectedItem = oNewField.Units
                oTriT.SolidDensity.value = oNewField.Value("CurrentUnits")
                oTriT.SolidDensity.units = oNewField.Units
            End If
        Else
            iNPorts = mvarControlContext.Number_Ports.Value
            For i = 1 To iNPorts
                ' Every port is read in the units of port 1 and divided by iNPorts before adding,
                ' giving a plain mean; for example, 4 ports holding 10, 10, 12 and 12 sum to 2.5 +
                ' 2.5 + 3 + 3 = 11.
                VoidFrac = VoidFrac + mvarControlContext.Hb_Column(i).Value(mvarControlContext.Hb_Column(1).Units) / iNPorts
                IntEp = IntEp + mvarControlContext.Ei_Column(i).Value(mvarControlContext.Ei_Column(1).Units) / iNPorts
                TotalIntHold = TotalIntHold + mvarControlContext.Ep_Column(i).Value(mvarControlContext.Ep_Column(1).Units) / iNPorts
                If bSingleComponent Then
                    SolDens = SolDens + mvarControlContext.RHOs_Column(i).Value(mvarControlContext.RHOs_Column(1).Units) / iNPorts
                End If
            Next
            txtColumnL.Text = FormatValue(VoidFrac)
            ' The units shown and stored are those of port 1, the units in which every port was
            ' read above.
            cboColumnLUOM.SelectedItem = mvarControlContext.Hb_Column(1).units
            oTriT.Clength.value = VoidFrac
            oTriT.Clength.units = mvarControlContext.Hb_Column(1).units
            txtColumnEi.Text = FormatValue(IntEp)
            oTriT.ExtVoidage.value = IntEp
            txtColumnEp.Text = FormatValue(TotalIntHold)
            oTriT.IntVoidage.value = TotalIntHold
            If bSingleComponent Then
                txtColumnRHOp.Text = FormatValue(SolDens)
                cboColumnRHOpUOM.SelectedItem = mvarControlContext.RHOs_Column(1).units
                oTriT.SolidDensity.value = SolDens
                oTriT.SolidDensity.units = mvarControlContext.RHOs_Column(1).units
            End If
        End If

        ' The diameter always comes from the single Db field, whichever branch ran above.
        oNewField = mvarControlContext.Db
        txtColumnDia.Text = FormatValue(oNewField.value("CurrentUnits"))
        cboColumnDiaUOM.selectedItem = oNewField.units
        oTriT.CDiam.value = oNewField.Value("CurrentUnits")
        oTriT.CDiam.units = oNewField.Units

        ' Enable density if single component on mass base...
        lblColumnRHOp.Enabled = bSingleComponent
        txtColumnRHOp.Enabled = bSingleComponent
        cboColumnRHOpUOM.Enabled = bSingleComponent
        chkMassBased.Checked = bSingleComponent
        oTriT.MassBased.Value = bSingleComponent
        ' IsothermType is set from the model before the support check, so an unsupported form is
        ' still written into TriT.
        oTriT.IsothermType.Value = mvarControlContext.Isotherm_Form.Value

        ' Only these five exact texts are accepted; any other text, such as "Langmuir", leaves
        ' IsothForm empty, so the combo and PlaneIsotherm are not updated and the warning is shown
        ' instead.
        Select Case mvarControlContext.Isotherm_Form.Value
            Case "Linear"
                IsothForm = "Linear"
            Case "Extended Langmuir"
                IsothForm = "Extended Langmuir"
            Case "Linear with Extended Langmuir"
                IsothForm = "Linear with Extended Langmuir"
            Case "Dual-Site Langmuir"
                IsothForm = "Dual-Site Langmuir"
            Case "Stoichiometric Equilibrium"
                IsothForm = "Stoichiometric Equilibrium"
            Case Else
                IsothForm = ""
        End Select
        If Not IsothForm.Equals("") Then
            Me.cboIsothermType.SelectedItem = IsothForm
            Me.PlaneIsotherm.GetFromModel(mvarControlContext)
        Else
            System.Windows.Forms.MessageBox.Show("The currently defined isotherm is not supported!" & vbNewLine & _
                          "You may make use of one of the supported isotherms" & vbNewLine & _
                          "to generate an approximate operating point", _
                          "Unsupported Isotherm", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' The plane is recalculated while bLoading is still True; bLoading is cleared only after
        ' every assignment and this update have run.
        Me.btnUpdatePlane_Click(btnUpdatePlane, e)
        bLoading = False

    End Sub
    ''' <summary>
    ''' The second update button reuses the first button's handler and passes its own sender.
    ''' </summary>
    Private Sub btnUpdatePlane2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdatePlane2.Click
        Me.btnUpdatePlane_Click(sender, e)
    End Sub


    Private Sub tabMain_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        ' Only selecting the tab at index 4 triggers a plane update; other tabs do nothing here.
        If tabMain.SelectedIndex = 4 Then
            ' Both objects are needed before the update can run; if either is Nothing, the tab
            ' still opens, but with a warning.
            If Me.PlaneIsotherm Is Nothing Or Me.oPlane Is Nothing Then
                'Dont Update Triangle (you cant update a null value but you can go to it)
                System.Windows.Forms.MessageBox.Show("No Isotherm or Separation Plane defined",
                    "Please enter required data and Update Separation Plane",
                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Me.btnUpdatePlane_Click(sender, e)
            End If
        End If
    End Sub


    Private Sub BtnCalcOpPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCalcOpPoint.Click

        ' The same guard as the tab change applies: with no isotherm or plane a warning is shown,
        ' and otherwise the calculation is delegated to the plane update handler.
        If Me.PlaneIsotherm Is Nothing Or Me.oPlane Is Nothing Then
            'Dont run gauss jordan routine!
            System.Windows.Forms.MessageBox.Show("No Isotherm defined", _
                "Please enter required data", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Me.btnUpdatePlane_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' An empty string removes the error mark from a control, so these six controls lose any
    ''' earlier calculation error.
    ''' </summary>
    Private Sub ClearCalculationErrors()
        errDisp.SetError(txtSolPlaneM1, "")
        errDisp.SetError(txtSolPlaneM2, "")
        errDisp.SetError(txtSolPlaneM3, "")
        errDisp.SetError(txtSolPlaneM4, "")
        errDisp.SetError(lblSolPlaneM1LimitH, "")
        errDisp.SetError(txtSolPlaneM4LimitH, "")
    End Sub
    Private Sub cboDesorbStream_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDesorbStream.SelectedValueChanged
        ' The combo's Text is copied as entered, so the stream name stored in TriT is whatever
        ' text the combo shows.
        If Not mvarControlContext Is Nothing Then
            mvarControlContext.TriT.DesorbentStream.value = Me.cboDesorbStream.Text
        End If
    End Sub

    Private Sub cboExtractStream_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboExtractStream.SelectedValueChanged
        If Not mvarControlContext Is Nothing Then
            mvarControlContext.TriT.ExtractStream.value = Me.cboExtractStream.Text
        End If
    End Sub

    Private Sub cboFeedStream_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFeedStream.SelectedValueChanged
        If Not mvarControlContext Is Nothing Then
            mvarControlContext.TriT.MainStream.value = Me.cboFeedStream.Text
        End If
    End Sub

    Private Sub cboRaffinateStream_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRaffinateStream.SelectedValueChanged
        If Not mvarControlContext Is Nothing Then
            mvarControlContext.TriT.RaffinateStream.value = Me.cboRaffinateStream.Text
        End If
    End Sub

    Private Sub cboHighKeyComp_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboHighKeyComp.SelectedValueChanged
        If Not mvarControlContext Is Nothing Then
            mvarControlContext.TriT.MostAdsorbedComp.value = Me.cboHighKeyComp.Text
        End If
    End Sub

    Private Sub cboLowKeyComp_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLowKeyComp.SelectedValueChanged
        If Not mvarControlContext Is Nothing Then
            mvarControlContext.TriT.LeastAdsorbedComp.value = Me.cboLowKeyComp.Text
        End If
    End Sub

    ''' <summary>
    ''' The concentration is read in g/l when the box gains and when it loses focus, so it holds the
    ''' text present at that moment; text that is not a number is left to the key handlers, which
    ''' put the last value back.
    ''' </summary>
    Private Sub txtHighKeyCompConc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHighKeyCompConc.Enter, txtHighKeyCompConc.Leave
        ' TryParse here only tests that the text is numeric; the stored number comes from
        ' GetTextboxTextValue, converted to g/l.
        If Not mvarControlContext Is Nothing And Double.TryParse(txtHighKeyCompConc.Text, Nothing) Then
            mvarControlContext.TriT.MostAdsorbedValue.value = Me.GetTextboxTextValue(txtHighKeyCompConc, "g/l")
        End If
    End Sub

    ''' <summary>
    ''' The same rule as the high key concentration applies: numeric text only, read in g/l on both
    ''' entering and leaving.
    ''' </summary>
    Private Sub txtLowKeyCompConc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLowKeyCompConc.Enter, txtLowKeyCompConc.Leave
        If Not mvarControlContext Is Nothing And Double.TryParse(txtLowKeyCompConc.Text, Nothing) Then
            mvarControlContext.TriT.LeastAdsorbedValue.value = Me.GetTextboxTextValue(txtLowKeyCompConc, "g/l")
        End If
    End Sub

    ''' <summary>
    ''' The column data go to the triangle data when a box gains and when it loses focus, length and
    ''' diameter in cm and density in kg/m3 with their units; text that is not a number is left to
    ''' the key handlers.
    ''' </summary>
    Private Sub txtColumn_EnterLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtColumnL.Enter, txtColumnL.Leave, _
            txtColumnDia.Enter, txtColumnDia.Leave, txtColumnEi.Enter, txtColumnEi.Leave, txtColumnEp.Enter, txtColumnEp.Leave, txtColumnRHOp.Enter, txtColumnRHOp.Leave
        Dim dValue As Double
        ' dValue is filled by TryParse and used directly for the voidages; the other fields are
        ' read again through GetTextboxTextValue so they can be converted.
        If mvarControlContext Is Nothing Or Not Double.TryParse(sender.Text, dValue) Then Exit Sub
        With mvarControlContext.TriT
            ' The case is chosen by the control's Name, so a renamed text box matches no case and
            ' its value is not stored.
            Select Case sender.Name
                Case "txtColumnL"
                    .Clength.value = Me.GetTextboxTextValue(txtColumnL, "cm")
                    .Clength.units = "cm"
                Case "txtColumnDia"
                    .CDiam.value = Me.GetTextboxTextValue(txtColumnDia, "cm")
                    .CDiam.units = "cm"
                Case "txtColumnEi"
                    ' Voidages are stored as the plain parsed number, with no unit conversion.
                    .ExtVoidage.value = dValue
                Case "txtColumnEp"
                    .IntVoidage.value = dValue
                Case "txtColumnRHOp"
                    ' The density is converted to kg/m3, and the unit is stored alongside it so
                    ' the value and unit in TriT agree.
                    .SolidDensity.value = Me.GetTextboxTextValue(txtColumnRHOp, "kg/m3")
                    .SolidDensity.units = "kg/m3"
            End Select
        End With
    End Sub

    ''' <summary>
    ''' The isotherm type follows the combo's Text, so a selection made during loading also passes
    ''' through here into TriT.
    ''' </summary>
    Private Sub cboIsothermType_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboIsothermType.SelectedValueChanged
        If Not mvarControlContext Is Nothing Then
            mvarControlContext.TriT.IsothermType.value = Me.cboIsothermType.Text
        End If
    End Sub

End Class
End Namespace
