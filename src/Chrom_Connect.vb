' Binds a pipe-lag yes/no choice on the context object to a combo box, and opens its Specify or
' Results view or help from an indexed button array. Option Compare Text makes every Like test
' here case-insensitive, so "Yes" matches "yes". The Specify button stays enabled only while pipe
' lag is yes or the hydrostatic head flag is on, and both the show routine and the combo handler
' recompute that rule.
Option Compare Text

<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Connect"), ToolboxBitmap(GetType(Chrom_Connect), "Chrom_Connect.ToolboxBitmap")> Public Class Chrom_Connect
	Inherits UserControlBase

#Region "Base Class Objects and Classes"
	Public Event ControlContextChange()
	Public Overrides Property ControlContext() As Object
		Get
			Return MyBase.ControlContext
		End Get
		Set(ByVal Value As Object)
			MyBase.ControlContext = Value
			RaiseEvent ControlContextChange()
		End Set
	End Property
	Protected Overrides ReadOnly Property HelpID() As Integer
		Get
			' Type names containing "_r_" get their own help topics; for example "chrom_r_x"
			' returns 460, while a name matching neither prefix falls back to the base topic.
			If ControlContext.TypeName Like "*_r_*" Then
				If ControlContext.TypeName Like "chrom*" Then
					Return 460
				ElseIf ControlContext.TypeName Like "ionx*" Then
					Return 462
				End If
			Else
				If ControlContext.TypeName Like "chrom*" Then
					Return 377
				ElseIf ControlContext.TypeName Like "ionx*" Then
					Return 65
				End If
			End If
			Return MyBase.HelpID
		End Get
	End Property
#End Region

	Protected Overrides Sub UserControl_Show()
		If ControlContext Is Nothing Then Exit Sub

		Application.DoEvents()
		Misc.BaseGlobalCheck(Flowsheet)
		With ControlContext
			cboMain.Text = .Include_Pipe_Lag.Value
			cmdButtons(0).Enabled = cboMain.Text Like "yes" Or
																Flowsheet.Global.HydrostaticHead.Value = True
		End With
	End Sub

	Private Sub cboMain_SelectedIndexChanged(ByVal eventSender As System.Object,
																					 ByVal eventArgs As System.EventArgs) Handles cboMain.SelectedIndexChanged
		' Ignores events raised while the form loads; only a changed value is written back.
		If IsInitializing Then Exit Sub

		If Not ControlContext.Include_Pipe_Lag.Value Like cboMain.Text Then
			ControlContext.Include_Pipe_Lag.Value = cboMain.Text
			cmdButtons(0).Enabled = cboMain.Text Like "yes" Or Flowsheet.Global.HydrostaticHead.Value = True
		End If
	End Sub
	Private Sub cmdButtons_Click(ByVal eventSender As System.Object,
															 ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
		Dim Index As Short = cmdButtons.GetIndex(eventSender)
		Dim tab As String = String.Empty

		fraMain.Cursor = Cursors.WaitCursor

		Select Case Index
			Case 0 : tab = "Specify"
			Case 1 : tab = "Results"
			Case 2 : OpenHelp()
		End Select

		' Only indexes 0 and 1 open a view, with ".Specify" or ".Results" appended to the context
		' path, so the help button launches none.
		Select Case Index
			Case 0 To 1 : Simulation.LaunchFormView(ControlContext.GetPath & "." & tab)
		End Select

		fraMain.Cursor = Cursors.Default
	End Sub
End Class
