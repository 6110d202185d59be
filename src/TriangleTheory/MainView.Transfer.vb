' Copies the operating point and the column and isotherm settings shown in this view into the
' model reached through mvarControlContext. The transfer handler writes the switch time, the
' recycle flowrate, the flowrate of each selected stream and the feed composition. It then calls
' the commit handler, so one click pushes both sets of data. The commit handler writes column
' geometry, porosities, particle density, isotherm form and loading basis from oPlane and the
' isotherm combo, then hands over to PlaneIsotherm.SubmitToModel. Most targets are looked up by
' name through resolve and written only when the lookup returns an object.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports ChromPlugin.ChromSharedUtility
Imports VALDETOR.PeakUtil
Imports VALDETOR.PeakUtil.CHM_OBJS
Imports VALDETOR.ModelSolver.CFFSolver
Imports VALDETOR.ModelSolver.DataStruct
Imports VALDETOR.Sugar.Sugar
Imports VALDETOR.ModelSolver.ModelSolver
Namespace TriangleTheory
''' <summary>
''' Triangle Theory View
''' </summary>
Partial Public Class MainView
    Inherits UserControl

    Private Sub btnTransfer_Click(sender As Object, e As EventArgs) Handles btnTransfer.Click
        ' lr is declared Object, so the calls below are late bound. Each write passes the same
        ' unit string to GetTextboxTextValue and to the Value indexer, which keeps the number read
        ' and the number stored in one unit.
        Dim lr As Object
        'set switch time
        lr = mvarControlContext.resolve("Switch_Time")
        ' A name that does not resolve leaves the setting unchanged with no message, unlike the
        ' stream blocks below, which report when no stream is picked.
        If lr IsNot Nothing Then
            lr.value("min") = GetTextboxTextValue(txtSwitchTime, "min")
        End If

        'set recycle flowrate
        lr = mvarControlContext.resolve("Recycle_Flowrate")
        If lr IsNot Nothing Then
            lr.value("ml/min") = GetTextboxTextValue(txtRecRate, "ml/min")
        End If

        'set desorbent flowrate
        If cboDesorbStream.Text.Equals(sUD) = False Then
            ' Stream variables are resolved on the flowsheet rather than the control context,
            ' addressed as "<stream>.Flowrate" with the combo text as the stream name.
            lr = mvarControlContext.application.simulation.flowsheet.resolve(cboDesorbStream.Text & ".Flowrate")
            If lr IsNot Nothing Then
                lr.value("ml/min") = GetTextboxTextValue(txtDRate, "ml/min")
            End If
        Else
            ' Only this flowrate is skipped; the remaining transfers still run.
            mvarControlContext.application.msg("No desorbent flowrate information transfered")
        End If

        'set extract flowrate
        If cboExtractStream.Text.Equals(sUD) = False Then
            lr = mvarControlContext.application.simulation.flowsheet.resolve(cboExtractStream.Text & ".Flowrate")
            If lr IsNot Nothing Then
                lr.value("ml/min") = GetTextboxTextValue(txtERate, "ml/min")
            End If
        Else
            mvarControlContext.application.msg("No extract flowrate information transfered")
        End If

        'set feed flowrate
        If cboFeedStream.Text.Equals(sUD) = False Then
            lr = mvarControlContext.application.simulation.flowsheet.resolve(cboFeedStream.Text & ".Flowrate")
            If lr IsNot Nothing Then
                lr.value("ml/min") = GetTextboxTextValue(txtFRate, "ml/min")
            End If
        Else
            mvarControlContext.application.msg("No main feed flowrate information transfered")
        End If
        ' The feed specification decides how composition is written. With "Component
        ' Concentrations", each key component's g/l is set directly. With any other value, an
        ' overall concentration and per-component percentages are set instead.
        lr = mvarControlContext.application.simulation.flowsheet.resolve(cboFeedStream.Text & ".FeedSpec")
        If lr IsNot Nothing Then
            If lr.value.ToString.Equals("Component Concentrations") Then
                'Sets Concentration
                If cboHighKeyComp.Text.Equals(sUD) = False Then
                    ' The component name is wrapped in doubled quotes to build an indexed name of
                    ' the form <feed>.Component_Concentration("<component>").
                    lr = mvarControlContext.application.simulation.flowsheet.resolve(cboFeedStream.Text & ".Component_Concentration(""" & cboHighKeyComp.Text & """)")
                    If lr IsNot Nothing Then
                        lr.value("g/l") = GetTextboxTextValue(txtHighKeyCompConc, "g/l")
                    End If
                End If

                If cboLowKeyComp.Text.Equals(sUD) = False Then
                    lr = mvarControlContext.application.simulation.flowsheet.resolve(cboFeedStream.Text & ".Component_Concentration(""" & cboLowKeyComp.Text & """)")
                    If lr IsNot Nothing Then
                        lr.value("g/l") = GetTextboxTextValue(txtLowKeyCompConc, "g/l")
                    End If
                End If
            Else
                Dim Ctotal As Double
                ' Ctotal counts only the two key components, e.g. 3 g/l and 1 g/l give 4 g/l. Both
                ' text boxes are added even when a key-component combo shows sUD.
                Ctotal = GetTextboxTextValue(txtHighKeyCompConc, "g/l") + GetTextboxTextValue(txtLowKeyCompConc, "g/l")
                lr = mvarControlContext.application.simulation.flowsheet.resolve(cboFeedStream.Text & ".Overall_Concentration")
                If lr IsNot Nothing Then
                    lr.value("g/l") = Ctotal
                End If
                If cboHighKeyComp.Text.Equals(sUD) = False Then
                    lr = mvarControlContext.application.simulation.flowsheet.resolve(cboFeedStream.Text & ".Material_Fraction(""" & cboHighKeyComp.Text & """)")
                    If lr IsNot Nothing Then
                        ' Fraction of the key-component total in %, e.g. 3 g/l and 1 g/l give 75
                        ' and 25. When both are zero the divisor floor of 1e-10 yields 0 instead of
                        ' NaN.
                        lr.value("%") = 100 * GetTextboxTextValue(txtHighKeyCompConc, "g/l") / Math.Max(0.0000000001, Ctotal)
                    End If
                End If


                ' Same percentage rule as above, so the two fractions sum to 100 when both
                ' components are selected and Ctotal is positive.
                If cboLowKeyComp.Text.Equals(sUD) = False Then
                    lr = mvarControlContext.application.simulation.flowsheet.resolve(cboFeedStream.Text & ".Material_Fraction(""" & cboLowKeyComp.Text & """)")
                    If lr IsNot Nothing Then
                        lr.value("%") = 100 * GetTextboxTextValue(txtLowKeyCompConc, "g/l") / Math.Max(0.0000000001, Ctotal)
                    End If
                End If
            End If
        End If

        'set raffinate flowrate
        If cboRaffinateStream.Text.Equals(sUD) = False Then
            lr = mvarControlContext.application.simulation.flowsheet.resolve(cboRaffinateStream.Text & ".Flowrate")
            If lr IsNot Nothing Then
                lr.value("ml/min") = GetTextboxTextValue(txtRRate, "ml/min")
            End If
        Else
            mvarControlContext.application.msg("No raffinate flowrate information transfered")
        End If

        ' Commit runs last, so every transfer also rewrites column and isotherm data; the Commit
        ' button on its own writes only that data.
        cmdCommitData_Click(sender, e)

    End Sub

    Private Sub cmdCommitData_Click(sender As Object, e As EventArgs) Handles cmdCommitData.Click
        ' Without a context nothing can be resolved, so the handler returns before touching any
        ' variable.
        If mvarControlContext Is Nothing Then Exit Sub
        Dim olr As Object
        Dim blnIdenticalColumnAssumption As Boolean
        blnIdenticalColumnAssumption = mvarControlContext.Column_Assumption.Value.Equals("Identical")
        Dim bMassBasedIsotherm As Boolean
        ' RHOs is written when the basis committed below, the plane's, is mass based.
        bMassBasedIsotherm = oPlane.MassBasedIsotherm
        'should use standardunits
        olr = mvarControlContext.Resolve("Db")
        ' Diameter is one value, written the same way under both column assumptions.
        If olr IsNot Nothing Then olr.Value("cm") = oPlane.dia
        ' With "Identical" columns, one shared length, porosity pair and density are written.
        ' Otherwise the same oPlane values are copied into each indexed column variable.
        If mvarControlContext.Resolve("Column_Assumption").Value.ToString.Equals("Identical") Then
            olr = mvarControlContext.Resolve("Hb")
            If olr IsNot Nothing Then olr.Value("cm") = oPlane.L
            olr = mvarControlContext.Resolve("Ei")
            If olr IsNot Nothing Then olr.Value = oPlane.ei
            olr = mvarControlContext.Resolve("Ep")
            If olr IsNot Nothing Then olr.Value = oPlane.ep
            If bMassBasedIsotherm = True Then
                olr = mvarControlContext.Resolve("RHOs")
                If olr IsNot Nothing Then olr.Value("kg/m3") = oPlane.rhop
            End If
        Else
            Dim i As Integer
            ' Columns are indexed from 1 up to the value of Number_Ports, one per port; a count
            ' below 1 writes nothing.
            For i = 1 To CInt(mvarControlContext.Resolve("Number_Ports").Value)
                olr = mvarControlContext.Resolve("Hb_Column(" & i.ToString & ")")
                If olr IsNot Nothing Then olr.Value("cm") = oPlane.L

                olr = mvarControlContext.Resolve("Ei_Column(" & i.ToString & ")")
                If olr IsNot Nothing Then olr.Value = oPlane.ei

                olr = mvarControlContext.Resolve("Ep_Column(" & i.ToString & ")")
                If olr IsNot Nothing Then olr.Value = oPlane.ep

                If bMassBasedIsotherm = True Then
                    olr = mvarControlContext.Resolve("RHOs_Column(" & i.ToString & ")")
                    If olr IsNot Nothing Then olr.Value("kg/m3") = oPlane.rhop
                End If
            Next
        End If

        olr = mvarControlContext.Resolve("Isotherm_Form")
        If olr IsNot Nothing Then
            ' Each case assigns only when the model's current form differs, so an unchanged form
            ' is not reassigned. Combo text matching no case leaves Isotherm_Form as it is.
            Select Case cboIsothermType.Text
                Case "Linear"
                    If Not olr.value.ToString.Equals("Linear") Then
                        olr.Value = "Linear"
                    End If
                Case "Extended Langmuir"
                    If Not olr.Value.ToString.Equals("Extended Langmuir") Then
                        olr.Value = "Extended Langmuir"
                    End If
                Case "Linear with Extended Langmuir"
                    If Not olr.Value.ToString.Equals("Linear with Extended Langmuir") Then
                        olr.Value = "Linear with Extended Langmuir"
                    End If
                Case "Dual-Site Langmuir"
                    If Not olr.Value.ToString.Equals("Dual-Site Langmuir") Then
                        olr.Value = "Dual-Site Langmuir"
                    End If
                Case "Stoichiometric Equilibrium"
                    If Not olr.Value.ToString.Equals("Stoichiometric Equilibrium") Then
                        olr.Value = "Stoichiometric Equilibrium"
                    End If
                Case Else
            End Select
            ' The loading basis follows oPlane.MassBasedIsotherm, the same flag that decided above
            ' whether RHOs was written, so density and basis agree.
            olr = mvarControlContext.Resolve("IsothermLoadingBase")
            If olr IsNot Nothing Then
                If oPlane.MassBasedIsotherm Then
                    If Not olr.value.ToString.Equals("Mass Base g/g") Then
                        olr.value = "Mass Base g/g"
                    End If
                Else
                    If Not olr.value.ToString.Equals("Volume Base g/l") Then
                        olr.value = "Volume Base g/l"
                    End If
                End If
            End If
            ' This call and the loading-basis step sit inside the Isotherm_Form check, so when
            ' that name does not resolve, no isotherm data reaches the model.
            If PlaneIsotherm IsNot Nothing Then PlaneIsotherm.SubmitToModel(mvarControlContext)
        End If
    End Sub
End Class
End Namespace
