' Picks a help topic from the pattern of its context's type name, and opens the context's
' "Specify" or "Results" form view from a button array. Setting ControlContext stores the object
' in the base class, then raises ControlContextChange. Showing the control runs a global flowsheet
' check once a context exists.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
<System.Drawing.ToolboxBitmap(GetType(Chrom_Pump), "Chrom_Pump.ToolboxBitmap"), System.Runtime.InteropServices.ProgIdAttribute("VALDETOR380.Chrom_Pump")> Public Class Chrom_Pump
	Inherits UserControlBase
	
	Public Event ControlContextChange()
	
	Protected Overrides ReadOnly Property HelpID() As Integer
		Get
			' Option Compare Text makes these Like tests ignore case. Narrower patterns come
			' first, since "chrom_tmb_a" would also match "chrom*" and get 181 instead of 422.
			If ControlContext.TypeName Like "chrom_tmb_*" Then
				HelpID = 422
			ElseIf ControlContext.TypeName Like "chrom_r_*" Then 
				HelpID = 1523
			ElseIf ControlContext.TypeName Like "chrom*" Then 
				HelpID = 181
			ElseIf ControlContext.TypeName Like "ionx_r_*" Then 
				HelpID = 1554
			ElseIf ControlContext.TypeName Like "ionx*" Then 
				HelpID = 372
			Else
				HelpID = MyBase.HelpID
			End If
		End Get
	End Property
	
	Protected Overrides Sub UserControl_Show()
        ' With no context yet, there is no flowsheet to reach for the check.
        If ControlContext Is Nothing Then Exit Sub

        System.Windows.Forms.Application.DoEvents()
        Misc.BaseGlobalCheck(ControlContext.Application.Simulation.Flowsheet)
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
	
	Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
		Dim Index As Short = cmdButtons.GetIndex(eventSender)
		Dim FormViewName As String = String.Empty
		
		fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
		Select Case Index
			Case 0
				FormViewName = "Specify"
			Case 1
				FormViewName = "Results"
			Case 2
				OpenHelp()
		End Select
		
		' Index 2 leaves FormViewName empty, so only 0 and 1 launch a view; for example, index 1
		' opens the context path plus ".Results".
		If Index >= 0 AndAlso Index <= 1 Then
            Simulation.LaunchFormView(ControlContext.GetPath & "." & FormViewName)
		End If
		
		fraMain.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
End Class
