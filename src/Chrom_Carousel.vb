' A user control that edits the settings of the carousel block it is attached to (ControlContext)
' inside a flowsheet. Each combo, checkbox and text box carries a Tag naming a variable under the
' block's path. On show, LoadValues resolves each Tag to its variable and fills the control, and
' EnableControls then greys out fields that do not apply. Combo and checkbox changes are written
' back at once. Text boxes commit on Enter or when they lose focus, and Escape restores the stored
' value. bLoading stops the change handlers from writing back while controls are being filled, and
' Option Compare Text makes every Like test case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Imports ChromShared.General
Partial Public Class Chrom_Carousel
	Inherits UserControlBase
	
	''' <summary>
	''' Base registry path. UserControl_Show appends the first two parts of the application version
	''' and a preferences subkey to it.
	''' </summary>
	Const sAspenRegKey As String = "Software\BelneLia\AMSystem\"
	
	''' <summary>
	''' True only while LoadValues runs, so the change events fired by filling the controls do not
	''' write the same values back to the flowsheet.
	''' </summary>
	Private bLoading As Boolean
	''' <summary>
	''' Significant figures used to format non-parameter values. It falls back to 6 when the stored
	''' preference is below 1.
	''' </summary>
	Private lSigFigs As Integer
	''' <summary>
	''' Upper bound for text box 5. It is read from text box 3 after loading and updated whenever
	''' text box 3 is committed.
	''' </summary>
	Private lIndexMax As Integer
	
	''' <summary>
	''' Text box 3 must be a whole number from lIndexMin to lMaxColumns (1 to 50), and text box 5
	''' must be a whole number from lIndexMin to lIndexMax.
	''' </summary>
	Private Const lIndexMin As Integer = 1
    Private Const lMaxColumns As Integer = 50
	''' <summary>
	''' Set while a validation message box is open, so the focus loss caused by the dialog does not
	''' make txtOpt_Leave validate the same text again.
	''' </summary>
	Private txtCurIndexLeft As Boolean
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		' The handlers exit while IsInitializing is set, so designer initialization cannot write
		' to the flowsheet.
		IsInitializing = True
		InitializeComponent()
		IsInitializing = False
	End Sub
	
	''' <summary>
	''' Reports running for any state other than Paused or Ready. With no attached block it reports
	''' not running.
	''' </summary>
	Private Function SimRunning() As Boolean
		
		If ControlContext Is Nothing Then
			SimRunning = False
		Else
			SimRunning = Not (Simulation.state Like "Paused" Or Simulation.state Like "Ready")
		End If
		
	End Function
	
	Protected Overrides ReadOnly Property HelpID As Integer
		Get
			HelpID = 1
		End Get
	End Property
	
	''' <summary>
	''' Order matters here: the variables are refreshed before LoadValues reads them, and lIndexMax
	''' can only be taken from text box 3 after LoadValues has filled it.
	''' </summary>
	Protected Overrides Sub UserControl_Show()
		
		Dim sUserName As String
		Dim sUserGrp As String
		Dim vSplit As Object
		
		If ControlContext Is Nothing Then Exit Sub
		
		Cursor = Cursors.WaitCursor
		
		' Assumes the version string has at least one dot. For example, a version of "12.3.1"
		' selects the key segment "12.3".
		vSplit = Split(Application.Version, ".")
		sUserName = vSplit(0)
		sUserGrp = vSplit(1)
		
		lSigFigs = System.Convert.ToInt32(ReadRegistryValue(Microsoft.Win32.Registry.CurrentUser, sAspenRegKey & sUserName & "." & sUserGrp & "\Settings\Preferences\", "SigFig"))
		' A missing or zero preference that converts to 0 therefore gives 6 significant figures.
		If lSigFigs < 1 Then lSigFigs = 6
		
		ControlContext.UpdateVariables()
		
		LoadValues()
		
		EnableControls()
		
		lIndexMax = txtOpt.Item(3).Text
		
		Cursor = Cursors.Default
		
	End Sub
	
	''' <summary>
	''' Fills every option control from its tagged variable, forces the flowsheet into cyclic mode,
	''' and then decides which block owns the cycle time.
	''' </summary>
	Private Sub LoadValues()
		
		Dim cboLoad As ComboBox
		Dim txtLoad As TextBox
		Dim chkLoad As CheckBox
		Dim oTarget As Object
		Dim lCurSize As Boolean
		Dim lNewSize As Boolean
		Dim oBlock As Object
		
		bLoading = True
		
		For	Each cboLoad In cboOpt
			oTarget = Flowsheet.Resolve(ControlContext.GetPath & "." & cboLoad.Tag)
			Call LoadValidValues(cboLoad, oTarget)
		Next cboLoad
		' DoEvents after each group lets the form repaint during a long load.
		System.Windows.Forms.Application.DoEvents()
		
		For Each cboLoad In cboOptUOM
			oTarget = Flowsheet.Resolve(ControlContext.GetPath & "." & cboLoad.Tag)
			Call LoadValidUOMs(cboLoad, oTarget)
		Next cboLoad
		System.Windows.Forms.Application.DoEvents()
		
		For Each chkLoad In chkOpt
			oTarget = Flowsheet.Resolve(ControlContext.GetPath & "." & chkLoad.Tag)
			chkLoad.CheckState = IIf(oTarget.Value, System.Windows.Forms.CheckState.Checked, System.Windows.Forms.CheckState.Unchecked)
		Next chkLoad
		System.Windows.Forms.Application.DoEvents()
		
		For Each txtLoad In txtOpt
			oTarget = Flowsheet.Resolve(ControlContext.GetPath & "." & txtLoad.Tag)
			' Parameters are shown as stored. Other variables are formatted to lSigFigs in their
			' current units.
			If IsParam(oTarget) Then
				txtLoad.Text = oTarget.Value
			Else
				txtLoad.Text = SigFigFormat(lSigFigs, oTarget.Value(oTarget.Units))
			End If
		Next txtLoad
		System.Windows.Forms.Application.DoEvents()
		
		If Not Flowsheet.Global.Cyclic.Value Then _
			Flowsheet.Global.Cyclic.Value = True
		
		lCurSize = False
		lNewSize = False
		
		' lCurSize becomes true as soon as any Cycle_Organizer block exists.
		For Each oBlock In Flowsheet.Blocks
			If oBlock.TypeName Like "Cycle_Organizer" Then
				lCurSize = True
				Exit For
			End If
		Next oBlock
		
		' Only the other separator or carousel blocks are examined. If an organizer exists, their
		' SetCycleTime is cleared; otherwise lNewSize records that one of them already sets the
		' cycle time.
		For Each oBlock In Flowsheet.Blocks
			If (oBlock.TypeName Like "*CCC_Separator*" Or oBlock.TypeName Like "*_r_Carousel") And oBlock.GetPath <> ControlContext.GetPath Then
				If oBlock.SetCycleTime.Value And lCurSize Then _
					oBlock.SetCycleTime.Value = False
				If oBlock.SetCycleTime.Value And Not lCurSize Then _
					lNewSize = True
			End If
		Next oBlock
		
		' This block sets the cycle time only when there is no organizer and no other carousel
		' does. For example, with no organizer and one other separator that has SetCycleTime true,
		' lNewSize is true, so this block's flag becomes false. The flag is written only when it
		' differs.
		If ControlContext.SetCycleTime.Value <> (Not lCurSize And Not lNewSize) Then _
			ControlContext.SetCycleTime.Value = Not lCurSize And Not lNewSize
		
		System.Windows.Forms.Application.DoEvents()
		
		oTarget = Nothing
		bLoading = False
		
	End Sub
	
	''' <summary>
	''' Field 5 is enabled when combo 2 starts with "man", field 6 and its unit combo are enabled in
	''' the opposite case, and field 7 follows checkbox 4.
	''' </summary>
	Private Sub EnableControls()
		
		lblOpt.Item(5).Enabled = cboOpt.Item(2).Text Like "man*"
		txtOpt.Item(5).Enabled = lblOpt.Item(5).Enabled
		
		lblOpt.Item(6).Enabled = Not lblOpt.Item(5).Enabled
		txtOpt.Item(6).Enabled = lblOpt.Item(6).Enabled
		cboOptUOM.Item(6).Enabled = lblOpt.Item(6).Enabled
		
		lblOpt.Item(7).Enabled = chkOpt.Item(4).CheckState = System.Windows.Forms.CheckState.Checked
		txtOpt.Item(7).Enabled = lblOpt.Item(7).Enabled
		cboOptUOM.Item(7).Enabled = lblOpt.Item(7).Enabled
		
	End Sub
	
	Private Sub cboOpt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOpt.SelectedIndexChanged
		If IsInitializing Then Exit Sub
		Dim Index As Short = cboOpt.GetIndex(eventSender)
		
		Dim oTarget As Object
		
		If ControlContext Is Nothing Or bLoading Then Exit Sub
		Cursor = Cursors.WaitCursor
		
		' The selected text is written to the variable before any special action, so the block
		' methods called below see the new choice.
		oTarget = Flowsheet.Resolve(ControlContext.GetPath & "." & cboOpt(Index).Tag)
		oTarget.Value = cboOpt(Index).Text
		oTarget = Nothing

        ' Index 8 restores or replicates identical columns. For index 0, text containing SMB
        ' converts the initial values and switches to Dynamic mode; any other text converts back
        ' and switches to Steady State.
        Select Case Index
            Case 8 'column uniformity
                If cboOpt.Item(Index).Text Like "Identical" Then
                    ControlContext.RestoreIdentical()
                Else
                    ControlContext.ReplicateIdentical()
                End If
            Case 0
                If cboOpt.Item(0).Text Like "*SMB*" Then
                    ControlContext.RateInitial_2_Initial()
                    Simulation.RunMode = "Dynamic"
                Else
                    ControlContext.Initial_2_RateInitial()
                    Simulation.RunMode = "Steady State"
                End If
        End Select

        System.Windows.Forms.Application.DoEvents()
		
		EnableControls()
		Cursor = Cursors.Default

    End Sub
	
	''' <summary>
	''' Unit combos share their indices with the text boxes, so the variable switches units and the
	''' paired text box is reformatted in the new unit.
	''' </summary>
	Private Sub cboOptUOM_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOptUOM.SelectedIndexChanged
		If IsInitializing Then Exit Sub
		Dim Index As Short = cboOptUOM.GetIndex(eventSender)
		
		Dim oTarget As Object
		
		If ControlContext Is Nothing Or bLoading Then Exit Sub
		Cursor = Cursors.WaitCursor
		
		oTarget = Flowsheet.Resolve(ControlContext.GetPath & "." & txtOpt(Index).Tag)
		oTarget.Units = cboOptUOM(Index).Text
		txtOpt(Index).Text = SigFigFormat(lSigFigs, oTarget.Value(cboOptUOM(Index).Text))
		oTarget = Nothing
		
		Cursor = Cursors.Default
		
	End Sub
	
	Private Sub chkOpt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkOpt.CheckStateChanged
		If IsInitializing Then Exit Sub
		Dim Index As Short = chkOpt.GetIndex(eventSender)
		
		Dim oTarget As Object
		
		If ControlContext Is Nothing Or bLoading Then Exit Sub
		Cursor = Cursors.WaitCursor
		
		oTarget = Flowsheet.Resolve(ControlContext.GetPath & "." & chkOpt.Item(Index).Tag)
		' Stores true only for Checked, so an indeterminate state is stored as false.
		oTarget.Value = chkOpt.Item(Index).CheckState = System.Windows.Forms.CheckState.Checked
		
		EnableControls()
		
		oTarget = Nothing
		Cursor = Cursors.Default
		
	End Sub
	
	Private Sub cmdMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMain.Click
		Dim Index As Short = cmdMain.GetIndex(eventSender)
		' Button 0 opens the block's Specify form, 1 opens help, and 2 resets the rotary valve.
		Select Case Index
			Case 0 'specify
				Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
			Case 1 'help
				OpenHelp()
			Case 2 'reset
				If SimRunning() Then
					MsgBox("Simulation is running!" & vbNewLine & "Pause before resetting.", MsgBoxStyle.Information, "Reset Rotary Valve")
				ElseIf MsgBox("Do you really want to reset" & vbNewLine & "the rotary valve position?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Reset Rotary Valve") = MsgBoxResult.Yes Then
					Cursor = Cursors.WaitCursor
					Dim lPort As Integer
					Dim lColumn As Integer
					' Resets to the identity mapping. With 3 columns, PortMap becomes 1, 2, 3 and
					' IndexMap(2,2)=1 while IndexMap(2,1) and IndexMap(2,3) are 0.
					For lPort = 1 To ControlContext.Number_Columns.Value
						ControlContext.Rotary_Valve_.PortMap(lPort).Value = lPort
						For lColumn = 1 To ControlContext.Number_Columns.Value
							If lPort = lColumn Then
								ControlContext.Rotary_Valve_.IndexMap(lPort, lColumn).Value = 1
							Else
								ControlContext.Rotary_Valve_.IndexMap(lPort, lColumn).Value = 0
							End If
						Next lColumn
					Next lPort
					Cursor = Cursors.Default
					MsgBox("Rotary valve has been reset.", MsgBoxStyle.Information, "Reset Rotary Valve")
				End If
		End Select

    End Sub
	
	''' <summary>
	''' Escape reverts the text box to its stored value, Return validates and commits it, and all
	''' other keys pass through unchanged.
	''' </summary>
	Private Sub txtOpt_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOpt.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short = txtOpt.GetIndex(eventSender)
		
		Dim oTarget As Object
		
		' While loading, or when no block is attached, the key is passed through and is swallowed
		' only when it is character 0.
		If ControlContext Is Nothing OrElse bLoading Then
			eventArgs.KeyChar = Chr(KeyAscii)
			If KeyAscii = 0 Then eventArgs.Handled = True
			Exit Sub
		End If
		
		Select Case KeyAscii
			Case System.Windows.Forms.Keys.Escape
				
				oTarget = Flowsheet.Resolve(ControlContext.GetPath & "." & txtOpt(Index).Tag)
				' Here a parameter is recognised by its TypeName ending in "Parameter", whereas
				' LoadValues uses IsParam.
				If oTarget.TypeName Like "*Parameter" Then
					txtOpt(Index).Text = oTarget.Value
				Else
					txtOpt(Index).Text = SigFigFormat(lSigFigs, oTarget.Value(oTarget.Units))
				End If
				txtOpt(Index).SelectionStart = Len(txtOpt(Index).Text)
				oTarget = Nothing
				
			Case System.Windows.Forms.Keys.Return
				
				oTarget = Flowsheet.Resolve(ControlContext.GetPath & "." & txtOpt(Index).Tag)
				
				If Not IsNumeric(txtOpt(Index).Text) Then
					
					txtCurIndexLeft = True
					
					MsgBox("The value you have entered is not numeric", MsgBoxStyle.Exclamation, lblOpt.Item(Index).Text)
					
					txtCurIndexLeft = False
					
					If oTarget.TypeName Like "*Parameter" Then
						txtOpt(Index).Text = oTarget.Value
					Else
						txtOpt(Index).Text = SigFigFormat(lSigFigs, oTarget.Value(oTarget.Units))
					End If
					txtOpt(Index).SelectionStart = Len(txtOpt(Index).Text)
					
				Else
					
					' Comparing CInt with CDbl rejects fractions: "2.5" gives 2 from CInt and 2.5
					' from CDbl, so it is refused.
					If Index = 3 Then
						If CDbl(txtOpt.Item(Index).Text) < lIndexMin OrElse CDbl(txtOpt.Item(Index).Text) > lMaxColumns OrElse CInt(txtOpt.Item(Index).Text) <> CDbl(txtOpt.Item(Index).Text) Then
							
							txtCurIndexLeft = True
							
							MsgBox("The value you have entered is not" & vbNewLine & "an integer or in the range " & lIndexMin & " to " & lMaxColumns, MsgBoxStyle.Exclamation, lblOpt.Item(Index).Text)
							txtOpt.Item(Index).Text = oTarget.Value
							txtOpt.Item(Index).SelectionStart = Len(txtOpt.Item(Index).Text)
							
							txtCurIndexLeft = False
							
						Else
							If oTarget.Value <> CInt(txtOpt.Item(Index).Text) Then
								Cursor = Cursors.WaitCursor
								oTarget.Value = CInt(txtOpt.Item(Index).Text)
								' A smaller column count clamps field 5. For example, if field 5
								' holds 8 and the new count is 6, field 5 and its variable become
								' 6.
								lIndexMax = txtOpt.Item(Index).Text
								If CInt(txtOpt.Item(5).Text) > lIndexMax Then
									txtOpt.Item(5).Text = txtOpt.Item(Index).Text
									oTarget = Flowsheet.Resolve(ControlContext.GetPath & "." & txtOpt.Item(5).Tag)
									oTarget.Value = lIndexMax
								End If
								Cursor = Cursors.Default
							End If
							
						End If
					ElseIf Index = 5 Then
						If CDbl(txtOpt.Item(Index).Text) < lIndexMin OrElse CDbl(txtOpt.Item(Index).Text) > lIndexMax OrElse CInt(txtOpt.Item(Index).Text) <> CDbl(txtOpt.Item(Index).Text) Then
							
							txtCurIndexLeft = True
							
							MsgBox("The value you have entered is not" & vbNewLine & "an integer or in the range " & lIndexMin & " to " & lIndexMax, MsgBoxStyle.Exclamation, lblOpt.Item(Index).Text)
							
							txtCurIndexLeft = False
							
							txtOpt.Item(Index).Text = oTarget.Value
							txtOpt.Item(Index).SelectionStart = Len(txtOpt.Item(Index).Text)
						Else
							If oTarget.Value <> CInt(txtOpt.Item(Index).Text) Then
								Cursor = Cursors.WaitCursor
								oTarget.Value = CInt(txtOpt.Item(Index).Text)
								Cursor = Cursors.Default
							End If
							
						End If
					ElseIf Index = 6 Or Index = 7 Then
						' The bounds come from the variable in its current units: the lower bound
						' is exclusive and the upper bound is inclusive.
						If CDbl(txtOpt.Item(Index).Text) > oTarget.Lower("CurrentUnits") And CDbl(txtOpt.Item(Index).Text) <= oTarget.Upper("CurrentUnits") Then
							If oTarget.Value("CurrentUnits") <> CDbl(txtOpt.Item(Index).Text) Then
								fraMain.Cursor = Cursors.WaitCursor
								oTarget.Value("CurrentUnits") = CDbl(txtOpt.Item(Index).Text)
								' When this block owns the cycle time, changing Index_Time sets
								' the communication interval to one sixth of the time in base
								' units, so 60 gives 10.
								If ControlContext.SetCycleTime.Value Then
									If txtOpt.Item(Index).Tag Like "Index_Time" Then
										If Simulation.CommunicationInterval <> oTarget.Value("BaseUnits") / 6 Then
											Application.Msg("!!!Communication interval automatically changed to " & oTarget.Value("BaseUnits") / 6)
											Simulation.CommunicationInterval = oTarget.Value("BaseUnits") / 6
										End If
									End If
								End If
								fraMain.Cursor = Cursors.Default
							End If
						Else
							txtCurIndexLeft = True
							MsgBox("The value you have entered is invalid. Please enter an Indexing Time greater than " & oTarget.Lower("CurrentUnits") & " and less than or equal to " & oTarget.Upper("CurrentUnits"), MsgBoxStyle.Exclamation, lblOpt.Item(Index).Text)
							txtOpt.Item(Index).Text = oTarget.Value("CurrentUnits")
							txtOpt.Item(Index).SelectionStart = Len(txtOpt.Item(Index).Text)
							txtCurIndexLeft = False
						End If
					End If
				End If
				oTarget = Nothing
				
		End Select
		
	End Sub
	
	''' <summary>
	''' Leaving text box 3, 5, 6 or 7 replays an Enter key press so the typed value is validated and
	''' committed, except while a validation message is open.
	''' </summary>
	Private Sub txtOpt_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtOpt_7.LostFocus, _txtOpt_6.LostFocus, _txtOpt_5.LostFocus, _txtOpt_3.LostFocus
		Dim Index As Short = txtOpt.GetIndex(eventSender)
		If txtCurIndexLeft Then Exit Sub
		txtOpt_KeyPress(txtOpt.Item(Index), New System.Windows.Forms.KeyPressEventArgs(ChrW(13)))
		
	End Sub
End Class
