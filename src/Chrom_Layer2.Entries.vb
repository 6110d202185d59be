' Handles edits on the control's options panel: it copies the selected profile names to the
' clipboard, records a help topic ID for the active tab or focused box, and commits typed values
' to flowsheet variables. Enter commits a value, Escape restores the stored one, and losing focus
' replays Enter. The flags txtGlobalTempLeft and txtBoxLeaveHandled are raised around each warning
' message box so that the focus-loss handlers skip the replay while that box is open.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports ChromShared.General
Partial Public Class Chrom_Layer2
	Inherits UserControlBase
	''' <summary>
	''' Each char array is marshalled as a fixed block one element longer than its VBFixedString
	''' length, for example 37 and 38 for Name_Renamed.
	''' </summary>
	Private Structure VarInfo
		<VBFixedString(37), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=38)> Public Name_Renamed() As Char
		Public IsParameter As Boolean
		Public NumericValue As Double
		<VBFixedString(20), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=21)> Public UOM() As Char
		'Must be large enough to hold the string in the largest target language (i.e. Japanese)
		'Currently:  twice the size of longest string in English
		<VBFixedString(75), System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst:=76)> Public StringValue() As Char
	End Structure

	''' <summary>
	''' Gathers the second-column text of every selected profile row and keeps only the part after
	''' the first period. For example, "Layer.Temp" gives InStr = 6 and Right(10 - 6) = "Temp". Text
	''' with no period gives InStr = 0 and is kept whole. If no row is selected, the array is never
	''' ReDim'd and is passed as Nothing.
	''' </summary>
	Private Sub CopyProfiles()

		Dim astrData() As Object
		Dim iDataIndex As Short
		Dim iIndex As Short
		Dim item As System.Windows.Forms.ListViewItem
		Dim strValue As String
		Dim iPosition As Short

		iDataIndex = 0
		For iIndex = 0 To CShort(lstvProfiles.Items.Count - 1)
			item = lstvProfiles.Items(iIndex)
			If item.Selected Then
				ReDim Preserve astrData(iDataIndex)
				strValue = item.SubItems(1).Text
				iPosition = CShort(InStr(1, strValue, "."))
				strValue = VB.Right(strValue, Len(strValue) - iPosition)
				astrData(iDataIndex) = strValue
				iDataIndex = iDataIndex + 1
			End If
		Next iIndex

		ControlContext.CopyVariablesToClipboard(astrData)

	End Sub

	Private Sub stbOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles stbOption.SelectedIndexChanged
		Static PrevIndex As Short = stbOption.SelectedIndex

		With stbOption
			' Maps each tab index to its help topic. Any index outside 0 to 5 leaves lLastHelpID
			' as it was.
			Select Case .SelectedIndex
				Case 0
					lLastHelpID = 253
				Case 1
					lLastHelpID = 258
				Case 2
					lLastHelpID = 271
				Case 3
					lLastHelpID = 282
				Case 4
					lLastHelpID = 1004
				Case 5
					lLastHelpID = 1
			End Select
		End With

		PrevIndex = stbOption.SelectedIndex

	End Sub

	Private Sub txtGlobalTemp_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGlobalTemp.Enter
		lLastHelpID = 1005
	End Sub

	Private Sub txtGlobalTemp_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtGlobalTemp.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

		Dim vars As Object

		On Error GoTo ErrHand

		fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

		' get the variables object from the flowsheet
		vars = Flowsheet.[Global].Resolve("Tprocess")

		' Only Escape (27) and Enter (13) are acted on. Any other key falls through and is typed
		' normally.
		Select Case KeyAscii
			Case 27
				' escape - put in original value
				txtGlobalTemp.Text = VB6.Format(vars.Value("CurrentUnits"), "###0.00")
				KeyAscii = 0
			' The bounds are inclusive and read in "CurrentUnits", the same units used to write
			' the value.
			Case 13
				' get variable value
				If IsNumeric(txtGlobalTemp.Text) Then
					' if number entered - check for bounds
					If (CDbl(txtGlobalTemp.Text) >= vars.Lower("CurrentUnits") _
					 And CDbl(txtGlobalTemp.Text) <= vars.Upper("CurrentUnits")) Then
						' inside bounds - check if value has changed
						If vars.Value("CurrentUnits") <> CDbl(txtGlobalTemp.Text) Then
							' value has changed - send to COM object
							vars.Value("CurrentUnits") = CDbl(txtGlobalTemp.Text)
						End If
					Else
						' number entered is outside the set bounds
						txtGlobalTempLeft = True
						' Showing the box moves focus and would fire LostFocus, which replays
						' Enter; the flag stops that second validation until the text has been
						' restored.
						MsgBox("The value you have entered is not within bounds", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, fraMain.Text)
						txtGlobalTemp.Text = VB6.Format(vars.Value("CurrentUnits"), "###0.00")
						txtGlobalTempLeft = False
					End If
				Else
					' no numeric value entered - restore value
					txtGlobalTempLeft = True
					MsgBox("The value you have entered is not numeric", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, fraMain.Text)
					txtGlobalTemp.Text = VB6.Format(vars.Value("CurrentUnits"), "###0.00")
					txtGlobalTempLeft = False
				End If
				KeyAscii = 0
		End Select

		' release FS object
		vars = Nothing

		fraMain.Cursor = System.Windows.Forms.Cursors.Default
		GoTo EventExitSub

' After an error the key keeps whatever code it had, so an Enter or Escape that failed before
' being cleared is passed on to the text box.
ErrHand: 
		MsgBox("Error during value change." & vbCrLf & Err.Description & vbCrLf & "Number: " & CStr(Err.Number), MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, fraMain.Text)
		fraMain.Cursor = System.Windows.Forms.Cursors.Default

EventExitSub: 
		' Writing 0 back and setting Handled stops the consumed key from reaching the text box.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Leaving the box commits its text as if Enter had been pressed, unless a message box raised
	''' by that commit is what took the focus.
	''' </summary>
	Private Sub txtGlobalTemp_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtGlobalTemp.LostFocus
		If Not txtGlobalTempLeft Then
			txtGlobalTemp_KeyPress(txtGlobalTemp, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
		End If
	End Sub

	Private Sub txtOptions_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOptions.Enter
		' Only boxes 1 and 11 have their own help topics. Focus on any other box keeps the
		' previous ID.
		Select Case txtOptions.GetIndex(eventSender)
			Case 1
				lLastHelpID = 255
			Case 11
				lLastHelpID = 553

		End Select

	End Sub

	Private Sub txtOptions_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtOptions.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short = txtOptions.GetIndex(eventSender)

		Dim varCurr As Object

		On Error GoTo ErrCode

		fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor

		With txtOptions(Index)
			' The variable path is strName joined with the box's Tag, so each box's Tag must name
			' its flowsheet variable.
			varCurr = Flowsheet.Resolve(strName & "." & .Tag)
			Select Case KeyAscii
				Case 27
					' escape - put in original value
					'UPGRADE_WARNING: Couldn't resolve default property of object varCurr.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					.Text = varCurr.Value
					KeyAscii = 0
				Case 13
					' get variable value
					If IsNumeric(.Text) Then
						Select Case Index
							Case 1
								' Both checks run because And does not short-circuit. "0.4" fails,
								' since 0.4 < 1 and CShort gives 0. "1.4" passes and is stored as
								' typed. "40000" overflows CShort and jumps to ErrCode.
								If CDbl(.Text) >= 1 And CShort(.Text) >= 1 Then
									If varCurr.Value <> .Text Then
										varCurr.Value = .Text
									End If
								Else
									txtBoxLeaveHandled = True
									MsgBox("There must be 1 or more" & vbCrLf & "elements in a layer", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Column Nodes")
									'UPGRADE_WARNING: Couldn't resolve default property of object varCurr.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
									.Text = varCurr.Value
									txtBoxLeaveHandled = False
								End If
							Case 11
								If CDbl(.Text) >= 1 And CShort(.Text) >= 1 Then
									If varCurr.Value <> .Text Then
										varCurr.Value = .Text
									End If
								Else
									txtBoxLeaveHandled = True
									MsgBox("There must be 1 or more" & vbCrLf & "elements in a particle", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Particle Nodes")
									.Text = varCurr.Value
									txtBoxLeaveHandled = False
								End If
							' Other indices accept any numeric text with no range check. The text
							' is assigned as a string and is only written when it differs from the
							' stored value.
							Case Else
								If varCurr.Value <> .Text Then
									varCurr.Value = .Text
								End If
						End Select

					Else
						txtBoxLeaveHandled = True
						MsgBox("The value you have entered is not numeric", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, fraMain.Text)
						.Text = varCurr.Value
						txtBoxLeaveHandled = False
					End If
					KeyAscii = 0
			End Select
		End With

		varCurr = Nothing

		fraMain.Cursor = System.Windows.Forms.Cursors.Default
		GoTo EventExitSub

' The text can only be restored if the variable was resolved before the error. The key is still
' passed back at EventExitSub.
ErrCode:
		txtBoxLeaveHandled = True
		MsgBox("Error during value change." & vbCrLf & Err.Description & vbCrLf & "Number: " & CStr(Err.Number), MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, fraMain.Text)
		If varCurr IsNot Nothing Then txtOptions(Index).Text = varCurr.Value
		txtBoxLeaveHandled = False
		fraMain.Cursor = System.Windows.Forms.Cursors.Default

EventExitSub:
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If

	End Sub

	''' <summary>
	''' Only boxes 1 and 11 commit on focus loss. The other option boxes commit only through Enter.
	''' </summary>
	Private Sub txtOptions_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _txtOptions_1.LostFocus, _txtOptions_11.LostFocus
		If Not txtBoxLeaveHandled Then
			txtOptions_KeyPress(eventSender, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
		End If
	End Sub
	''' <summary>
	''' Opens the help file at the page given by HelpID in the configured window. Any failure is
	''' reported through DisplayError under the title "OpenHelp".
	''' </summary>
	Public Overrides Sub OpenHelp()

		Dim strFile As String
		Dim lPage As Integer
		Dim strTitle As String

		Try
			strFile = strHelpFile
			lPage = HelpID
			strTitle = strHelpWin
			CallHelp2(ControlContext, strFile, lPage, strTitle)
		Catch
			strTitle = "OpenHelp"
			DisplayError(strTitle)
		End Try

	End Sub

	Public Delegate Sub ControlContextChangeEventHandler()

End Class
