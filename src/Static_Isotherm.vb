Option Compare Text
Option Strict Off
Option Explicit On

Imports ChromShared.General
Partial Public Class Static_Isotherm
	Inherits UserControlBase
	
	Const sFormSubCaption As String = "Configure Static Isotherm Module"
	
	Private IsLoading As Boolean
	
	Public Event ControlContextChange()
	
	
	' *** Public Methods, Sub Routines and Functions ***
	
	
	Protected Overrides ReadOnly Property HelpID() As Integer
		Get
            Return 235
		End Get
	End Property
	
	Protected Overrides Sub UserControl_Show()
		
		' Without a context there is no path to resolve the option tags against.
		If ControlContext Is Nothing Then Exit Sub
		
		
		On Error GoTo ErrorHandler
		
		System.Windows.Forms.Application.DoEvents()
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		
		' LoadValues must run first because EnableControls reads the phase text it sets.
		LoadValues()
		EnableControls()
		
		BaseGlobalCheck(Flowsheet)
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		Exit Sub
		
ErrorHandler: 
		
		Call DisplayError("UserControl_Show")
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	' check if there is a counter-ion in the component list
	Private Sub Check_CounterIon()
		
		On Error GoTo ErrorHandler
		
		Dim component As Object
		Dim Found As Boolean
		
		Found = False
		For	Each component In ControlContext.ComponentList.components
			' Option Compare Text makes Like case-insensitive. With no wildcard, this matches only
			' a component named exactly "counterion" in any casing. An empty component list leaves
			' Found False, so the warning is shown.
			If component Like "counterion" Then
				Found = True
				Exit For
			End If
		Next component
		
		If Not Found Then
			MsgBox("There is no component named ""CounterIon"" in" & vbCrLf & "the current component list " & ControlContext.ComponentList.Value & "!" & vbCrLf & vbCrLf & "Please add this component to complete the specification.", MsgBoxStyle.Exclamation, "No Counter Ion")
		End If
		
		Exit Sub
		
ErrorHandler: 
		
		Call DisplayError("Check_CounterIon")
		
	End Sub
	
	''' <summary>
	''' Only the isotherm form combo that matches the chosen phase is enabled. A phase other than
	''' "chrom" or "ionx" disables both.
	''' </summary>
	Private Sub EnableControls()
		'UPGRADE_WARNING: Couldn't resolve default property of object cboOption(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		cboOption(1).Enabled = cboOption(0).Text Like "chrom"
		'UPGRADE_WARNING: Couldn't resolve default property of object lblOption(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		lblOption(1).Enabled = cboOption(1).Enabled
		'UPGRADE_WARNING: Couldn't resolve default property of object cboOption(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		cboOption(2).Enabled = cboOption(0).Text Like "ionx"
		'UPGRADE_WARNING: Couldn't resolve default property of object lblOption(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		lblOption(2).Enabled = cboOption(2).Enabled
		
	End Sub
	
	Private Sub LoadValues()
		
		On Error GoTo ErrorHandler
		
		Dim FlashOptions As ComboBox
		Dim item As Object
		
		' type option (multi0 and multi1)
		
		For	Each FlashOptions In cboOption
			With FlashOptions
				' Clearing first keeps repeated shows from duplicating entries.
				.Items.Clear()
				'UPGRADE_WARNING: Couldn't resolve default property of object Flowsheet.Resolve(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				With Flowsheet.Resolve(ControlContext.GetPath & "." & FlashOptions.Tag)
					
					' Keeps cboOption_SelectedIndexChanged from writing the loaded value back to
					' the flowsheet while the list and text are being set.
					IsLoading = True
					
					For	Each item In .ValidValues
						FlashOptions.Items.Add(item)
					Next item
					
					FlashOptions.Text = .Value
					IsLoading = False
					
					If FlashOptions.Tag Like "isotherm_phase" And FlashOptions.Text Like "ionx*" Then
						Call Check_CounterIon()
					End If
				End With
			End With
		Next FlashOptions
		
		Exit Sub
		
ErrorHandler: 
		
		IsLoading = False
		Call DisplayError("LoadValues")
		
	End Sub
	
	
	Public Overrides Property ControlContext() As Object
		Get
			ControlContext = MyBase.ControlContext
		End Get
		Set(ByVal Value As Object)
			MyBase.ControlContext = Value
			
			' Raised after the base stores the value, so handlers read the new context.
			RaiseEvent ControlContextChange()
			
		End Set
	End Property
	
	Private Sub cboOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOption.SelectedIndexChanged
		Dim Index As Short = cboOption.GetIndex(eventSender)
		
		On Error GoTo ErrorHandler
		
		' Selections made during InitializeComponent or LoadValues are not user edits and must not
		' write to the flowsheet.
		If IsInitializing Then Exit Sub
		If IsLoading Then Exit Sub
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		Dim itemOption As ComboBox
		Dim subject As Object
		
		' Index 0 is the phase, 1 the chrom form and 2 the ion exchange form. Each Tag is the
		' property name under the context path.
		itemOption = cboOption(Index)
		'UPGRADE_WARNING: Couldn't resolve default property of object Flowsheet.Resolve(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		subject = Flowsheet.Resolve(ControlContext.GetPath & "." & itemOption.Tag)
		'UPGRADE_WARNING: Couldn't resolve default property of object subject.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		If Not subject.Value Like itemOption.Text Then
			'UPGRADE_WARNING: Couldn't resolve default property of object subject.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
			subject.Value = itemOption.Text
			' Enable the necessary controls
			If Index = 0 Then Call EnableControls()
		End If
		
		' The phase tag matches combo 0, and "ionx*" matches the tag of combo 2. The check
		' therefore runs when an ion exchange phase is picked or the ion exchange form changes,
		' even when the stored value did not change.
		If (itemOption.Tag Like "isotherm_phase" And itemOption.Text Like "ionx*") Or (itemOption.Tag Like "ionx*") Then
			Call Check_CounterIon()
		End If
		'UPGRADE_NOTE: Object itemOption may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		itemOption = Nothing
		'UPGRADE_NOTE: Object subject may not be destroyed until it is garbage collected. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6E35BFF6-CD74-4B09-9689-3E1A43DF8969"'
		subject = Nothing
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		Exit Sub
		
ErrorHandler: 
		
		Call DisplayError("cboOption_SelectedIndexChanged")
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
	
	Private Sub cmdMain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMain.Click
		Dim Index As Short = cmdMain.GetIndex(eventSender)
		
		On Error GoTo ErrorHandler
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		' Indexes come from SetIndex in the designer: 0 Specify, 1 Results, 2 Help. The tab order
		' differs from this.
		Select Case Index
			Case 0
				'UPGRADE_WARNING: Couldn't resolve default property of object Simulation.LaunchFormView(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				Simulation.LaunchFormView(ControlContext.GetPath & ".Specify")
			Case 1
				'UPGRADE_WARNING: Couldn't resolve default property of object Simulation.LaunchFormView(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				Simulation.LaunchFormView(ControlContext.GetPath & ".Results")
			Case 2
				' Help System
				OpenHelp()
		End Select
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		Exit Sub
		
ErrorHandler: 
		
		Call DisplayError("cmdMain_Click")
		
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
	End Sub
End Class
