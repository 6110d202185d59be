' Binds a unit-operation page to the object held in ControlContext. Two combo boxes mirror its
' Include_Dead_Volume and Pressure_Constraint values, and a button array opens related form views
' or help. IsInitializing is set while InitializeComponent runs so the combo handlers ignore
' changes made during setup. Option Compare Text makes every Like test here case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Partial Public Class Chrom_Mixer
	Inherits UserControlBase
	
	Public Event ControlContextChange()
	
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		IsInitializing = True
		InitializeComponent()
		IsInitializing = False
	End Sub
	
	Protected Overrides ReadOnly Property HelpID() As Integer
		Get
			
			' Patterns ignore case, so names starting with "Chrom" or "IONX" match too; any other
			' type falls back to the base help ID.
			If ControlContext.TypeName Like "chrom*" Then
				Return 360
			ElseIf ControlContext.TypeName Like "ionx*" Then 
				Return 368
            Else
                Return MyBase.HelpID
			End If
			
		End Get
	End Property
	
	Protected Overrides Sub UserControl_Show()
		
		' The page stays unchanged until a context has been assigned.
		If ControlContext Is Nothing Then Exit Sub
		
		System.Windows.Forms.Application.DoEvents()
		
		Call BaseGlobalCheck(ControlContext.Application.Simulation.Flowsheet)
		
		With ControlContext
			cboMain.Text = (.Include_Dead_Volume.Value)
			' Buttons 0 (Specify) and 3 (Initials) are enabled only while dead volume is set to
			' "yes".
			cmdButtons(0).Enabled = cboMain.Text Like "yes"
			cmdButtons(3).Enabled = cmdButtons(0).Enabled
			
			cboOpt.Text = .Pressure_Constraint.Value
			
		End With
		
	End Sub
	
	
	Public Overrides Property ControlContext() As Object
		Set(ByVal Value As Object)
			
			MyBase.ControlContext = (Value)
			
			'Raise the ControlContext change event
			RaiseEvent ControlContextChange()
			
		End Set
		Get
			'The user control host will want to access the control context to set the context
			'to other UnitOp pages.
			
			ControlContext = MyBase.ControlContext
			
		End Get
	End Property
	
	Private Sub cboMain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMain.SelectedIndexChanged
		
		If (IsInitializing) Then Exit Sub
		
		With ControlContext
			' Comparing first means a change that only repeats the stored value, such as the load
			' in UserControl_Show, writes nothing back.
			If Not .Include_Dead_Volume.Value Like cboMain.Text Then
				.Include_Dead_Volume.Value = cboMain.Text
				cmdButtons(0).Enabled = cboMain.Text Like "yes"
				cmdButtons(3).Enabled = cmdButtons(0).Enabled
				
			End If
		End With
		
	End Sub
	
	Private Sub cboOpt_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOpt.SelectedIndexChanged
		
		If (IsInitializing) Then Exit Sub
		
		With ControlContext
			If Not .Pressure_Constraint.Value Like cboOpt.Text Then
				.Pressure_Constraint.Value = cboOpt.Text
				
			End If
		End With
		
	End Sub
	
	Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
		Dim Index As Short = cmdButtons.GetIndex(eventSender)
		
		Dim GetView As String
		
		GetView = String.Empty
		
		fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		Select Case Index
			Case 0 : GetView = "Specify"
			Case 1 : GetView = "Results"
			Case 2 : Call OpenHelp()
			Case 3 : GetView = "Initials"
		End Select
		
		' Only indices 0, 1 and 3 launch a view. For index 2, (False Or True) And True is True,
		' and Not makes it False, so only help opens.
		If Not ((Index < 0 Or Index > 1) And Index <> 3) Then 'For Help and Optional switches
			Simulation.LaunchFormView((ControlContext.GetPath & "." & GetView))
		End If
		
		fraMain.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
End Class
