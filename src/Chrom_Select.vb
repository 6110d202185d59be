' Picks a help topic by whether its context's type name starts with "chrom" or "ionx". Its buttons
' open the context's "Specify" or "Results" form view, or help. Assigning ControlContext raises
' ControlContextChange after storing it. Showing the control runs the global check on Flowsheet
' once a context is set.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
<System.Drawing.ToolboxBitmap(GetType(Chrom_Select), "Chrom_Select.ToolboxBitmap"), System.Runtime.InteropServices.ProgIdAttribute("VALDETOR380.Chrom_Select")> Public Class Chrom_Select
	Inherits UserControlBase
	
	Public Event ControlContextChange()
	
	Protected Overrides ReadOnly Property HelpID() As Integer
		Get
			' Option Compare Text makes these matches case-insensitive, so "Chrom_X" gives 414;
			' any other name falls back to the base topic.
			If ControlContext.TypeName Like "chrom*" Then
				HelpID = 414
			ElseIf ControlContext.TypeName Like "ionx*" Then 
				HelpID = 452
			Else
				HelpID = MyBase.HelpID
			End If
		End Get
	End Property
	
	Protected Overrides Sub UserControl_Show()
        If ControlContext Is Nothing Then Exit Sub

        System.Windows.Forms.Application.DoEvents()
        Misc.BaseGlobalCheck(Flowsheet)
    End Sub
	
	Public Overrides Property ControlContext() As Object
		Get
			ControlContext = MyBase.ControlContext
		End Get
		Set(ByVal Value As Object)
			MyBase.ControlContext = Value 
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
		' Only indices 0 and 1 set a view name; index 2 has already opened help.
		If Index >= 0 AndAlso Index <= 1 Then
            Simulation.LaunchFormView(ControlContext.GetPath & "." & FormViewName)
		End If
		' Reached for every index, so the wait cursor is cleared after help or a launch.
		fraMain.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
End Class
