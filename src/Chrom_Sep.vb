' A user control that holds a context object and shows three buttons. Two open the context's
' "Specify" or "Results" form view through Simulation.LaunchFormView, and the third opens help.
' Showing the control runs BaseGlobalCheck only after a context has been assigned.
Option Explicit On

Imports System.Runtime.InteropServices

<ProgId("VALDETOR380.Chrom_Sep")> _
<ToolboxBitmap(GetType(Chrom_Sep), "Chrom_Sep.ToolboxBitmap")> _
Public Class Chrom_Sep
    Inherits UserControlBase

    Public Event ControlContextChange()
    Protected Overrides ReadOnly Property HelpID() As Integer
        Get
            Return 57
        End Get
    End Property
	
	Protected Overrides Sub UserControl_Show()
		If ControlContext Is Nothing Then Exit Sub
		System.Windows.Forms.Application.DoEvents()
        Call BaseGlobalCheck(Flowsheet)
	End Sub


    Public Overrides Property ControlContext() As Object
        Get
            Return MyBase.ControlContext
        End Get
        Set(ByVal value As Object)
            ' The base stores the value before the event is raised, so handlers already read the
            ' new context.
            MyBase.ControlContext = value
            RaiseEvent ControlContextChange()
        End Set
    End Property
    Private Sub cmdButtons_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdButtons.Click
		Dim Index As Short = cmdButtons.GetIndex(CType(eventSender, System.Windows.Forms.Button))
		Dim FormName As String = String.Empty
		
		fraMain.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		' Button 2 only opens help, so FormName stays empty and the second Select launches
		' nothing.
		Select Case Index
			Case 0
				FormName = "Specify"
			Case 1
				FormName = "Results"
			Case 2 'Help
				OpenHelp()
			Case Else
		End Select
		
		Select Case Index
			Case 0, 1
				' The view path is the context path plus the form name: button 1 gives the path
				' followed by ".Results".
				Call Simulation.LaunchFormView(ControlContext.GetPath() & "." & FormName)
			Case Else
		End Select
		
		fraMain.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub UserControl_ReadProperties(ByRef PropBag As Object)
		
	End Sub
	
	Private Sub UserControl_WriteProperties(ByRef PropBag As Object)
		
	End Sub
End Class
