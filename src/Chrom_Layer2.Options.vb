Option Compare Text

Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Imports Infragistics.Win
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class Chrom_Layer2
    Inherits UserControlBase

	'Required by the Windows Form Designer

	'This variable holds the last help ID needed for the context sensitive help
	' boolean flag to indicate whether we're loading the data from the
	' DOM into the GUI or not
	' If we don't set this flag when loading then a lot of irrelevant
	' events could be triggered which would be a complete waste of time

    Private Sub cboGlobalTemp_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboGlobalTemp.SelectedIndexChanged
        If IsInitializing Then
            Exit Sub
        End If
        ' Units are only written when they differ, so choosing the same unit again leaves the
        ' model alone.
        If Flowsheet.Global.Tprocess.Units <> cboGlobalTemp.Text Then
            Flowsheet.Global.Tprocess.Units = cboGlobalTemp.Text
            ' The stored temperature is shown in the new units with two decimals, e.g. 25 shows as
            ' "25.00".
            txtGlobalTemp.Text = VB6.Format(Flowsheet.Global.Tprocess.Value("CurrentUnits"), "###0.00")
        End If
    End Sub

    Private Sub cboOptions_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOptions.SelectedIndexChanged
		If IsInitializing Then
			Exit Sub
		End If
        ' The control array maps the sender back to its position, and that position is the key for
        ' the Select Case below.
        Dim Index As Short = cboOptions.GetIndex(eventSender)
        Dim o As Object
        Dim c As System.Windows.Forms.ComboBox

        Try 'Specifications Combo
            ' While bLoading is set, the combos are being filled from the model, so nothing is
            ' written back.
            If bLoading Then Exit Sub

            fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor


            'Here we set the values of the itens selected at the combo
            c = cboOptions.Item(Index)

            ' The Tag of each combo holds the property path relative to this unit, so strName must
            ' already hold the unit's path before any change is handled.
            o = Flowsheet.Resolve(strName & "." & c.Tag)


            ' If the text in the box is different from the value that
            ' exists, only then set it otherwise leave it as it stops events
            ' firing

            ' Use Like comparison to defend against slightly different
            ' units
            ' e.g. compare kg/s with kg/sec
            If Not o.Value Like c.Text Then
                ' Like treats c.Text as a pattern and, under Option Compare Text, ignores case, so
                ' the model is only written when the text really differs and no needless change
                ' events follow.
                o.Value = c.Text
            End If
            o = Nothing
            c = Nothing

            ' Indexes with an empty Case only store the value; just the ones below also refresh
            ' other combos, because their choices depend on this one.
            Select Case Index
                Case 0 'Resolve on Compound Mass
                Case 2 'Resolve on Compound Flow
                Case 3 'Resolve on Mass Purity
                Case 5 'Resolve on Flow Purity
                Case 9 'Resolve on Recovery
                Case 10
                Case 12 'Resolve on Recovery
                Case 15
                Case 16
                Case 17
                Case 19
                Case 20

                Case 4 'Component Flow type selection changed -> Change Purity Specifications comboboxes

                    Validate_Options()

                ' The temperature type limits the choices in combos 7, 8 and 10, so all three are
                ' rebuilt after validation.
                Case 6 'Temperature type changed

                    Validate_Options()

                    'Change the choices available at loadings profiles combobox

                    c = cboOptions.Item(7)
                    UpdateCombo(c)

                    c = cboOptions.Item(8)
                    UpdateCombo(c)

                    c = cboOptions.Item(10)
                    UpdateCombo(c)
                Case 7 'Temp. changes


                    Validate_Options()

                    c = cboOptions.Item(10)
                    UpdateCombo(c)

                Case 8

                    Validate_Options()
                    c = cboOptions.Item(19)
                    UpdateCombo(c)
                Case 21
                    Validate_Options()
            End Select

            fraMain.Cursor = System.Windows.Forms.Cursors.Default
            '-------------------------------------------------------------------------------------
        Catch
            fraMain.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Error during option change." & vbNewLine & Err.Description & vbNewLine & "Number: " & CStr(Err.Number), MsgBoxStyle.Critical, fraMain.Text)
            Exit Sub
        End Try
	End Sub

	Private Sub cboOptions_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cboOptions_0.GotFocus, _cboOptions_3.GotFocus, _cboOptions_5.GotFocus, _cboOptions_6.GotFocus, _cboOptions_7.GotFocus, _cboOptions_21.GotFocus, _cboOptions_20.GotFocus, _cboOptions_18.GotFocus, _cboOptions_10.GotFocus, _cboOptions_19.GotFocus, _cboOptions_12.GotFocus, _cboOptions_8.GotFocus, _cboOptions_17.GotFocus, _cboOptions_16.GotFocus, _cboOptions_15.GotFocus
		Dim Index As Short = cboOptions.GetIndex(eventSender)

		Select Case Index
			Case 0 'Compound Mass
				' lLastHelpID keeps the context help topic for whichever control last took focus.
				lLastHelpID = 254
			Case 3 'Mass Purity
				lLastHelpID = 259
			Case 4 'Flow Purity
				lLastHelpID = 268
            Case 2 'Flow comp
                lLastHelpID = 604
            Case 5 'Flow fraction
                lLastHelpID = 272
            Case 6 'Flow Type
                lLastHelpID = 273
            Case 10 : lLastHelpID = 553 'Recovery
            Case 18 : lLastHelpID = 553 'Non-Ads Comp
            Case 20 : lLastHelpID = 553 'Adsorbed Comp
            Case 21 : lLastHelpID = 553 'Resolve on 
            Case 7 'Temp. changes
                lLastHelpID = 278
            Case 8, 12, 19 'Components
                lLastHelpID = 283
            Case 9 'Componet mass and Flow fraction are global, change them everywhere
                lLastHelpID = 603
            Case 15
                lLastHelpID = 1009
            Case 16
                lLastHelpID = 1006
            Case 17
                lLastHelpID = 1014
        End Select
	End Sub

	Private Sub chkOpt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOpt.CheckStateChanged
		If IsInitializing Then
			Exit Sub
		End If
        Dim Index As Short = chkOpt.GetIndex(eventSender)
        Dim o As Object
        Dim c As System.Windows.Forms.CheckBox
        Dim cbo As System.Windows.Forms.ComboBox

        'Checked. Calculate stream with this spec
        If bLoading Then
            Exit Sub
        End If

        'Here, we need to set a new specification value
        c = chkOpt.Item(Index)

        ' A Tag of the form "global|Name" points to a flowsheet-wide property and is resolved on
        ' Flowsheet.Global with the text after the first "|"; any other Tag is resolved under this
        ' unit.
        If Not c.Tag Like "global|*" Then
            'Obtain the object that must be set
            o = Flowsheet.Resolve(strName & "." & c.Tag)
        Else
            'Obtain the object that must be set
            o = Flowsheet.Global.Resolve(Mid(c.Tag, InStr(1, c.Tag, "|") + 1))
        End If

        ' Only Unchecked gives False, so an Indeterminate box is stored as True.
        o.Value = IIf(c.CheckState = System.Windows.Forms.CheckState.Unchecked, False, True)
        o = Nothing
        c = Nothing

        Select Case Index
            Case 14 'Resolve on Recovery
                Validate_Options()

                ' Recovery changes which temperature types are allowed, so combo 6 is rebuilt
                ' after validation.
                cbo = cboOptions(6) : UpdateCombo(cbo)
            Case 27 'Resolve on component flow
                Validate_Options()
            Case Else
                'Do nothing
        End Select

    End Sub

    Private Sub chkOpt_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOpt.Enter
        Select Case chkOpt.GetIndex(eventSender)
            Case 13 'Recovery on
				lLastHelpID = 1002
			Case 14, 18 'Calculate Recovery
                lLastHelpID = 1005
            Case 22 'load on components
                lLastHelpID = 803
            Case 23 'load on mobile phase
                lLastHelpID = 802
            Case 24 'load on primary novel stat comp.
                lLastHelpID = 801
            Case 25 'load on secondary novel stat comp.
                lLastHelpID = 804
        Case 26, 27, 28 'RESOLVE ONS and load on
            lLastHelpID = 258
        End Select

    End Sub

	Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
        Dim Index As Short = cmdButtons.GetIndex(eventSender)

        Try
            fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

            Select Case Index
                Case 0
                    'Specify button
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
                Case 1
                    'Initials button
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Initials")
                Case 2
                    'Initials
                    ControlContext.Initialize_Unit()
                Case 3
                    'Results
                    Simulation.LaunchFormView(ControlContext.GetPath & ".Results")
                Case 6 'Help
                    OpenHelp()
                Case 4
                    Open_Spec()
                Case 5
                    Save_Spec()
                Case 7 'Copy profile
                    CopyProfiles()

            End Select
            fraMain.Cursor = System.Windows.Forms.Cursors.Default
        Catch
            fraMain.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Error during button click." & vbNewLine & Err.Description & " " & vbNewLine & "Number: " & CStr(Err.Number), MsgBoxStyle.Critical, fraMain.Text)

            Exit Sub
        End Try

    End Sub

	Private Sub cmdAds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAds.Click
		Dim Index As Short = cmdAds.GetIndex(eventSender)

		Dim iComp As Integer
		Dim oCS As Object
		Dim cbo As System.Windows.Forms.ComboBox 'ComboBox instance

		Cursor = System.Windows.Forms.Cursors.WaitCursor
		' Lets the wait cursor paint before the list work starts; pending UI events can also run
		' here.
		System.Windows.Forms.Application.DoEvents()

		'Help button
		lLastHelpID = 603

		Select Case Index
			Case 0 'Remove Comp from nonads
				If lstNAds.SelectedIndex >= 0 Then
					lstNAds.Items.RemoveAt(lstNAds.SelectedIndex)
					oCS = ControlContext.NewStringSet
					' The whole non-adsorbed set is rebuilt from the list box and replaces the old
					' value, so the list box contents become the model. The list is zero-based,
					' hence iComp - 1.
					For iComp = 1 To lstNAds.Items.Count
						oCS.AddValues(VB6.GetItemString(lstNAds, iComp - 1))
					Next
                    ControlContext.NonAdsComps.Value = oCS
                    Load_Values()
					'To update Comboboxes when a component is added -> Menos na mao
                    Validate_Options()
                    cbo = cboOptions.Item(19)
                    UpdateCombo(cbo)
                End If
            Case 1 'Clear NonAds list
                ' Only the model is emptied here; lstNAds itself is not touched in this branch.
                oCS = ControlContext.NewStringSet
                ControlContext.NonAdsComps.Value = oCS
                oCS = Nothing
                'To update Comboboxes when a component is added -> Menos na mao
                Load_Values()
                Validate_Options()
                cbo = cboOptions.Item(19)
                UpdateCombo(cbo)
			' The item is copied from lstAds, not moved, and no check is made for a name already
			' in lstNAds.
			Case 2 'Add to nonads
				If lstAds.SelectedIndex >= 0 Then
					lstNAds.Items.Add(VB6.GetItemString(lstAds, lstAds.SelectedIndex))
					oCS = ControlContext.NewStringSet
					For iComp = 1 To lstNAds.Items.Count
						oCS.AddValues(VB6.GetItemString(lstNAds, iComp - 1))
					Next
                    ControlContext.NonAdsComps.Value = oCS
                    Load_Values()
					'To update Comboboxes when a component is added -> Menos na mao
                    Validate_Options()
                    cbo = cboOptions.Item(19)
                    UpdateCombo(cbo)
                End If
			Case 3 'Add all to nonads
				' Every adsorbed entry is appended without a duplicate check, so running this
				' twice lists each name twice before the set is rebuilt.
				For iComp = 1 To lstAds.Items.Count
					lstNAds.Items.Add(VB6.GetItemString(lstAds, iComp - 1))
				Next

				oCS = ControlContext.NewStringSet
				For iComp = 1 To lstNAds.Items.Count
					oCS.AddValues(VB6.GetItemString(lstNAds, iComp - 1))
				Next
                ControlContext.NonAdsComps.Value = oCS
                oCS = Nothing
                Load_Values()
                'To update Comboboxes when a component is added -> Menos na mao
                Validate_Options()
                cbo = cboOptions.Item(19)
                UpdateCombo(cbo)
        End Select

		Cursor = System.Windows.Forms.Cursors.Default
	End Sub

	Private Sub lstAds_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstAds.GotFocus
		lLastHelpID = 603
    End Sub

    Private Sub lstNAds_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstNAds.SelectedIndexChanged
        If IsInitializing Then
            Exit Sub
        End If

        ' Remove stays disabled until something in the non-adsorbed list is selected.
        If Not cmdAds(0).Enabled Then
            cmdAds(0).Enabled = True
        End If
    End Sub

    Private Sub lstNAds_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstNAds.DoubleClick
        If lstNAds.SelectedIndex >= 0 Then
            ' Passing the Remove button as sender makes GetIndex return 0, so a double click
            ' follows the same path as a click on Remove.
            cmdAds_Click(cmdAds.Item(0), New System.EventArgs())
        End If
    End Sub

    Private Sub lstAds_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstAds.SelectedIndexChanged
        If IsInitializing Then
            Exit Sub
        End If

        If Not cmdAds(2).Enabled Then
            cmdAds(2).Enabled = True
        End If
    End Sub

    Private Sub lstAds_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstAds.DoubleClick
        If lstAds.SelectedIndex >= 0 Then
            ' Passing the Add button as sender makes GetIndex return 2, so a double click follows
            ' the Add path.
            cmdAds_Click(cmdAds.Item(2), New System.EventArgs())
        End If
    End Sub

	Private Sub lstNAds_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstNAds.GotFocus
		lLastHelpID = 603
    End Sub

    '------------------------------------------------------------------------
    'LoadListbox
    'Load the plotting profiles list
    Private Sub LoadListBox()
        Dim strObjName As String
        Dim sType As String
        Dim sPrefix As String
        Dim sTemp As String
        Dim i As Integer
        Dim iItemLagestWidth As Integer
        Dim iColumnLargestWidth As Integer
        Dim item As Object

        strObjName = Me.ControlContext.GetPath
        sType = Me.ControlContext.TypeName
        sPrefix = strObjName & "."
        ' Compound column types keep their profiles inside a Column_ array, so one more path level
        ' is inserted, e.g. "FS.B1." & "Column_(*)." & "Axial_Distance(*)". Without wildcards,
        ' Like here is a case-insensitive equality test.
        If LCase(Strings.Right(sType, 10)) Like "separator2" Or LCase(Strings.Right(sType, 8)) Like "carousel" Then
            sTemp = "Column_(*)."
        Else
            sTemp = ""
        End If
        With lstvProfiles
            ' The list is hidden while it is refilled so it does not repaint after every added
            ' row.
            .Visible = False
            .MultiSelect = False

            'Rows are removed and added to speed up refresh from
            .Items.Clear()

            '-------------------------------------------------------------------
            '(1) Axial Position (Axial_Distace)
            .Items.Add("AXPOS", "Axial position", "")
            ' Column widths follow the widest text met so far, for both the label column and the
            ' path column.
            i = MeasureText(.Items(0).Text)
            If iItemLagestWidth < i Then iItemLagestWidth = i
            .Items.Item(0).SubItems.Add(sPrefix & sTemp & "Axial_Distance(*)")
            i = MeasureText(.Items.Item(0).SubItems(1).Text)
            If iColumnLargestWidth < i Then iColumnLargestWidth = i

            '-------------------------------------------------------------------
            '(2) Fluid phase concentration (resolve to be added in buttons)
            '-------------------------------------------------------------------
            Dim j As Short
            ' j is one more than the index of the next row, because the axial position row already
            ' sits at index 0.
            j = 2 'start after the axial position

            For Each item In ControlContext.ComponentList.components
                ' The key is "C_" plus the component name; the empty string is the image key.
                .Items.Add(CStr("C_" & item), CStr(item & " concentration"), "")
                i = MeasureText(.Items(j - 1).Text)
                If iItemLagestWidth < i Then iItemLagestWidth = i
                ' Doubled quotes give a literal quote in the path, so component A in unit B1 gives
                ' B1.C(*,"A").
                .Items.Item(j - 1).SubItems.Add(sPrefix & sTemp & "C(*,""" & item & """)")
                i = MeasureText(.Items.Item(j - 1).SubItems(1).Text)
                If iColumnLargestWidth < i Then iColumnLargestWidth = i
                j = j + 1
            Next

            '-------------------------------------------------------------------
            '(3) Solid phase concentration
            If ControlContext.IsTd.Value Then
                ' Loading rows are added only when IsTd is set, and only for the adsorbed
                ' components.
                For Each item In ControlContext.AdsorbedComps.Value
                    .Items.Add(CStr("W_" & item), CStr(item & " loading"), "")
                    i = MeasureText(.Items.Item(j - 1).Text)
                    If iItemLagestWidth < i Then iItemLagestWidth = i
                    .Items.Item(j - 1).SubItems.Add(sPrefix & sTemp & "W(*,""" & item & """)")
                    i = MeasureText(.Items.Item(j - 1).SubItems(1).Text)
                    If iColumnLargestWidth < i Then iColumnLargestWidth = i
                    j = j + 1
                Next
            End If

            '-------------------------------------------------------------------
            '(4) Liquid speed (Vl)
            If Not ControlContext.Application.Simulation.Flowsheet.Global.IsTrace.Value Then
                ' Velocity and density are listed only when the flowsheet is not in trace mode.
                .Items.Add("Vl", "Superficial velocity", "")
                i = MeasureText(.Items.Item(j - 1).Text)
                If iItemLagestWidth < i Then iItemLagestWidth = i
                .Items.Item(j - 1).SubItems.Add(sPrefix & sTemp & "Vl(*)")
                i = MeasureText(.Items.Item(j - 1).SubItems(1).Text)
                If iColumnLargestWidth < i Then iColumnLargestWidth = i
                j = j + 1

                '-------------------------------------------------------------------
                '(5) Liquid phase density (RHOlpp)
                .Items.Add("RHOlpp", "Fluid density", "")
            i = MeasureText(.Items.Item(j - 1).Text)
            If iItemLagestWidth < i Then iItemLagestWidth = i
            .Items.Item(j - 1).SubItems.Add(sPrefix & sTemp & "RHOlpp(*)")
            i = MeasureText(.Items.Item(j - 1).SubItems(1).Text)
            If iColumnLargestWidth < i Then iColumnLargestWidth = i
            j = j + 1
        End If

            '-------------------------------------------------------------------
            '(6)pressure profile
            If Me.ControlContext.HavePDrop.Value Then
                ' The pressure profile is listed only when the unit has a pressure drop.
                .Items.Add("P", "Pressure", "")
                i = MeasureText(.Items.Item(j - 1).Text)
                If iItemLagestWidth < i Then iItemLagestWidth = i
                .Items.Item(j - 1).SubItems.Add(sPrefix & sTemp & "P(*)")
                i = MeasureText(.Items.Item(j - 1).SubItems(1).Text)
                If iColumnLargestWidth < i Then iColumnLargestWidth = i
                j = j + 1
            End If

            '--------------------------------------------------------------------
            '(7) Temperature - Conditional to these properties TP calculation

            If Not ControlContext.Application.Simulation.Flowsheet.Global.IsIsothermal.Value Then
            ' Both temperature rows are listed only for non-isothermal flowsheets.
            .Items.Add("Tl", "Fluid temperature", "")
            i = MeasureText(.Items.Item(j - 1).Text)
            If iItemLagestWidth < i Then iItemLagestWidth = i
            .Items.Item(j - 1).SubItems.Add(sPrefix & sTemp & "Tl(*)")
            i = MeasureText(.Items.Item(j - 1).SubItems(1).Text)
            If iColumnLargestWidth < i Then iColumnLargestWidth = i
            j = j + 1
            .Items.Add("Ts", "Solid temperature", "")
            i = MeasureText(.Items.Item(j - 1).Text)
            If iItemLagestWidth < i Then iItemLagestWidth = i
            .Items.Item(j - 1).SubItems.Add(sPrefix & sTemp & "Ts(*)")
            i = MeasureText(.Items.Item(j - 1).SubItems(1).Text)
            If iColumnLargestWidth < i Then iColumnLargestWidth = i
            j = j + 1
            End If

            'Set width back on the columns
            .Columns.Item(0).Width = iItemLagestWidth
            .Columns.Item(1).Width = iColumnLargestWidth

            '-------------------------------------------------------------------
            .MultiSelect = False
            .Visible = True

        End With

    End Sub

    '----------------------------------------------------------------------------
    'MeasureText
    'Measure the length of a string in the profile list
    'PARAMETERS: sValue (string) - the string whose length is to be measured
    Private Function MeasureText(ByVal sValue As String) As Short
        Dim info_graphics As Graphics
        ' picMeasure only supplies a Graphics surface for measuring text.
        info_graphics = picMeasure.CreateGraphics
        ' "WWW" adds about three wide characters of margin. The width is measured in DefaultFont
        ' and cut to a Short, so text wider than 32767 pixels raises an overflow.
        Try
            MeasureText = CShort(info_graphics.MeasureString(sValue & "WWW", System.Windows.Forms.Control.DefaultFont).Width)
        Finally
            info_graphics.Dispose()
        End Try
    End Function

End Class
