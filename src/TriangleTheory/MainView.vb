' A Windows Forms user control exposed to COM through the ComClass attribute. It holds a
' unit-of-measure object, a Newton solver, a plane solution and that solution's operating
' condition as private state, and declares Win32 functions for device contexts, device
' capabilities and HTML Help.
#Region "Imports"
Imports System.Math
Imports System.Convert
#End Region

Namespace TriangleTheory
<ComClass(MainView.ClassId, MainView.InterfaceId, MainView.EventsId)>
Partial Public Class MainView
    Inherits System.Windows.Forms.UserControl

#Region " COM Class Implementation "
    ''' <summary>
    ''' These three GUIDs feed the ComClass attribute and fix the class, interface and event
    ''' identities COM clients bind to, so changing one breaks existing registrations.
    ''' </summary>
    Public Const ClassId As String = "330848A1-CE6B-48cb-B9D3-D0EE459863A9"
    Public Const InterfaceId As String = "54471DCA-AE3C-4598-9584-7C686317DAF6"
    Public Const EventsId As String = "73194AAD-ED94-4ba0-9CA3-D017C86323DC"
#End Region

    Public mvarControlContext As Object

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer

#End Region

    Private oUOM As UnitsOfMeasurement
    Private LastUnits As String
    Private oSolver As GlobalConvergeNewton
    Private oPlane As PlaneSolution
    ''' <summary>
    ''' Typed as a nested type of PlaneSolution, so it follows that class's definition.
    ''' </summary>
    Private OpFlows As PlaneSolution.OperatingCondition

    Private Const XHairSize As Integer = 5
    Private Const sUD As String = "-UNDEFINED-"
    Private Const valTol As Double = 0.999
    Private Const LOGPIXELSX As Short = 88
    Private Const LOGPIXELSY As Short = 90
    Private Const sHelpFile As String = "chmref"
    Private Const sHelpWin As String = "ref"
    ''' <summary>
    ''' Public command codes of the HTML Help API, usable as the wCommand argument of HtmlHelp.
    ''' </summary>
    Public Const HH_HELP_CONTEXT As Short = 15
    Public Const HH_DISPLAY_TOPIC As Short = 0
    Public Const HH_DISPLAY_INDEX As Short = 2

    Private Declare Function GetDC Lib "user32" (ByVal hwnd As Integer) As Integer
    Private Declare Function GetDeviceCaps Lib "gdi32" (ByVal hdc As Integer, ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' The alias binds to the ANSI export HtmlHelpA, so strings are marshalled as ANSI.
    ''' </summary>
    Private Declare Function HtmlHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hwnd As Integer, ByVal lpHelpFile As String, ByVal wCommand As Integer, ByVal dwData As Integer) As Integer

#Region " Windows Form Designer Methods "

#End Region

End Class
End Namespace
