' Shows and edits two settings of the bound context object, Include_Dead_Volume and
' Pressure_Constraint, through two combo boxes, and opens named dialogs from a button array.
' UserControl_Show runs a flowsheet check, then copies both values into the boxes. The change
' handlers write them back unless IsInitializing is set. Setting ControlContext raises
' ControlContextChange. Option Compare Text makes every Like test here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On

<System.Drawing.ToolboxBitmap(GetType(Chrom_Node), "Chrom_Node.ToolboxBitmap")> _
<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_Node")> _
Partial Public Class Chrom_Node
	Inherits VALDETOR.UserControlBase
	
	Public Event ControlContextChange()
	
	Protected Overrides ReadOnly Property HelpID() As Integer
		Get
			' A type name such as "Chromatograph" matches "chrom*" and gets help ID 1515. Other
			' type names fall to the base ID.
			If ControlContext.TypeName Like "chrom*" Then
				Return 1515
			ElseIf ControlContext.TypeName Like "ionx*" Then
				Return 1546
			Else
				Return MyBase.HelpID
			End If
		End Get
	End Property
	
	Protected Overrides Sub UserControl_Show()
		
		If ControlContext Is Nothing Then Exit Sub
		
		System.Windows.Forms.Application.DoEvents()
		
		Call BaseGlobalCheck(ControlContext.Application.Simulation.Flowsheet)
		
		' Buttons 0 (Specify) and 3 (Initials) are enabled only while dead volume is "yes", in any
		' letter case.
		cboMain.Text = ControlContext.Include_Dead_Volume.Value
		cmdButtons(0).Enabled = cboMain.Text Like "yes"
		cmdButtons(3).Enabled = cmdButtons(0).Enabled
		cboOpt.Text = ControlContext.Pressure_Constraint.Value

	End Sub
	
	'---- Methods ----
	
	Public Overrides Property ControlContext() As Object
		Get
			ControlContext = MyBase.ControlContext
		End Get
		Set(ByVal Value As Object)
			MyBase.ControlContext = Value
			RaiseEvent ControlContextChange()
		End Set
	End Property
	
	Private Sub cboMain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMain.SelectedIndexChanged
		' This is enbeded to a graphic, so should disable during initiallization
		If IsInitializing Then Exit Sub
		
		' Text is written back only when it differs from the stored value, so re-selecting the
		' same entry changes nothing.
		If Not (ControlContext.Include_Dead_Volume.Value Like cboMain.Text) Then
			ControlContext.Include_Dead_Volume.Value = cboMain.Text
			cmdButtons(0).Enabled = cboMain.Text Like "yes"
			cmdButtons(3).Enabled = cmdButtons(0).Enabled
		End If
	End Sub
	
	Private Sub cboOpt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOpt.SelectedIndexChanged
		' This is enbeded to a graphic, so should disable during initiallization
		If IsInitializing Then Exit Sub
		
		If Not (ControlContext.Pressure_Constraint.Value Like cboOpt.Text) Then
			ControlContext.Pressure_Constraint.Value = cboOpt.Text
		End If
	End Sub
	
	Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
		
		'--- Launch a dialog --
		
		Dim Index As Short = cmdButtons.GetIndex(eventSender)
		Dim DialogName As String = String.Empty
		
		fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		' Index 2 opens help and launches no dialog.
		Select Case Index
			Case 0 : DialogName = "Specify"
			Case 1 : DialogName = "Results"
			Case 2 : OpenHelp()
			Case 3 : DialogName = "Initials"
		End Select
		
		If Index = 0 Or Index = 1 Or Index = 3 Then
			' For a context path "A.B", index 0 opens the view "A.B.Specify".
			Simulation.LaunchFormView(ControlContext.GetPath & "." & DialogName)
		End If
		
		fraMain.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
End Class
