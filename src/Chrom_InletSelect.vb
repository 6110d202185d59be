Option Compare Text
Option Strict Off
Option Explicit On

<System.Runtime.InteropServices.ProgId("VALDETOR380.Chrom_InletSelect"), _
 System.Drawing.ToolboxBitmap(GetType(Chrom_InletSelect), "Chrom_InletSelect.ToolboxBitmap")> _
 Partial Public Class Chrom_InletSelect
	Inherits UserControlBase

	Public Event ControlContextChange()

	Protected Overrides ReadOnly Property HelpID() As Integer
		Get
			' Option Compare Text makes Like case-insensitive. The "chrom*" test runs first, so it
			' wins when both patterns match.
			If ControlContext.TypeName Like "chrom*" Then
				HelpID = 358
			ElseIf ControlContext.TypeName Like "ionx*" Then 
				HelpID = 366
			Else
				HelpID = MyBase.HelpID
			End If
		End Get
	End Property
	
	
	Protected Overrides Sub UserControl_Show()
		
		If ControlContext Is Nothing Then Exit Sub
		
		System.Windows.Forms.Application.DoEvents()
		
		'Initialize
		Misc.BaseGlobalCheck(ControlContext.Application.Simulation.Flowsheet)
		
		'UPGRADE_WARNING: Couldn't resolve default property of object ControlContext.Include_Dead_Volume.Value. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
		cboMain.Text = ControlContext.Include_Dead_Volume.Value
		
		' Initials only applies when dead volume is included, so the button follows the combo.
		cmdButtons(3).Enabled = (cboMain.Text Like "yes")
			
		Dim I As Short
		Dim cntDV As Short
		Dim cntFV As Short
		cntFV = 0
		cntDV = 0
		I = 0
        Dim a As Object
        ' cntFV sums 1 to n and cntDV sums the stored indexes, so three streams should total 6.
        ' Any other total triggers renumbering.
        For Each a In ControlContext.Process_In.ConnectionSet.Value
            I = I + 1
            cntFV = cntFV + I
            cntDV += ControlContext.Stream_Index(a).Value
        Next a

        If cntDV <> cntFV Then
            Application.Msg("Stream indexes for " & ControlContext.GetPath & " will be automatically reindexed.")
            I = 0
            ' Renumbers 1, 2, 3… in connection-set order, overwriting every stream's existing
            ' index.
            For Each a In ControlContext.Process_In.ConnectionSet.Value
                I = I + 1
                ControlContext.Stream_Index(a).Value = I
            Next a
        End If

    End Sub
	
	Public Overrides Property ControlContext() As Object
		Get
			ControlContext = MyBase.ControlContext
		End Get
		Set(ByVal NewValue As Object)
			MyBase.ControlContext = NewValue
			' Raised after the base is set, so handlers see the new context.
			RaiseEvent ControlContextChange()
		End Set
	End Property
	
	Private Sub cboMain_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMain.SelectedIndexChanged
		
		' Skips events raised while the designer builds the controls.
		If IsInitializing Then Exit Sub  'If things aren't set up yet, exit sub
		
		'Place the user selection into the MainObject, which is the Include_Dead_Volume
		'variable object

		With ControlContext
			' Writes only on a real change, so reselecting the same value leaves the model
			' untouched.
			If Not (.Include_Dead_Volume.Value Like cboMain.Text) Then
				.Include_Dead_Volume.Value = cboMain.Text
				cmdButtons(3).Enabled = (cboMain.Text Like "yes")
			End If
		End With
	End Sub
	
	Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
		
		'Respond to the button push that launches another form
		
		Dim Index As Short
		Index = cmdButtons.GetIndex(eventSender)
		Dim tlab As String
		tlab = String.Empty
		
		'Set the cursor and reset to normal after execution within Mouse block
		'UPGRADE_WARNING: Screen property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Select Case Index
			Case 0
				tlab = "Specify"
			Case 1
				tlab = "Results"
			Case 3
				tlab = "Initials"
			Case 2
				OpenHelp()
		End Select
		' Help (index 2) opens no form view.
		If Index = 0 OrElse Index = 1 OrElse Index = 3 Then
			Simulation.LaunchFormView(ControlContext.GetPath & "." & tlab)
		End If
		'UPGRADE_WARNING: Screen property has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
		fraMain.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
End Class
