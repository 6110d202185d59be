' Stand-in for the maker's shared library ChromShared (not to be had here): only the members that
' the pages call. Window helpers work with Windows Forms on the window that holds a control, as
' there is no user32 under Mono; host calls go through the late-bound host objects.
Option Strict Off

Imports System.Drawing
Imports System.Windows.Forms

Namespace ChromShared

    Public Module General

        Private Function ControlOf(ByVal hWnd As Integer) As Control
            If hWnd = 0 Then Return Nothing
            Return Control.FromHandle(New IntPtr(hWnd))
        End Function

        Private Function HandleOf(ByVal c As Control) As Integer
            If c Is Nothing Then Return 0
            Return c.Handle.ToInt32()
        End Function

        Public Function GetParent(ByVal hWnd As Integer) As Integer
            Dim c As Control = ControlOf(hWnd)
            Return If(c Is Nothing, 0, HandleOf(c.Parent))
        End Function

        ''' <summary>1 when hWnd is a maximized window, else 0.</summary>
        Public Function IsZoomed(ByVal hWnd As Integer) As Integer
            Dim f As Form = TryCast(ControlOf(hWnd), Form)
            Return If(f IsNot Nothing AndAlso f.WindowState = FormWindowState.Maximized, 1, 0)
        End Function

        Public Sub SetWindowText(ByVal hWnd As Integer, ByVal text As String)
            Dim c As Control = ControlOf(hWnd)
            If c IsNot Nothing Then c.Text = text
        End Sub

        ''' <summary>The window that holds the control.</summary>
        Public Function GetOCXWhWnd(ByVal hWnd As Integer) As Integer
            Dim c As Control = ControlOf(hWnd)
            Return If(c Is Nothing, 0, HandleOf(c.FindForm()))
        End Function

        ''' <summary>Sizes the window's client area to hold a page of the given size.</summary>
        Public Sub FitOCXWin(ByVal hWnd As Integer, ByVal width As Integer, ByVal height As Integer)
            Dim c As Control = ControlOf(hWnd)
            If c IsNot Nothing Then c.ClientSize = New Size(width, height)
        End Sub

        Friend Function WindowImage(ByVal hWnd As Integer) As Bitmap
            Dim c As Control = ControlOf(hWnd)
            Dim bmp As New Bitmap(Math.Max(c.Width, 1), Math.Max(c.Height, 1))
            c.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
            Return bmp
        End Function

        ''' <summary>Puts the window's image on the clipboard.</summary>
        Public Sub CopyWindow(ByVal hWnd As Integer)
            Clipboard.SetImage(WindowImage(hWnd))
        End Sub

        ''' <summary>Asks the host to open the help topic, as "file>window" and the id.</summary>
        Public Sub CallHelp2(ByVal ControlContext As Object, ByVal helpFile As String, ByVal helpID As Integer, ByVal helpWindow As String)
            ControlContext.Application.Simulation.ShowContextHelp(Trim(helpFile) & ">" & Trim(helpWindow), helpID)
        End Sub

        ''' <summary>Reports the pending error of the named procedure.</summary>
        Public Sub DisplayError(ByVal procName As String)
            Console.Error.WriteLine("Error in " & procName & ": " & Err.Description)
        End Sub

        ''' <summary>Fills the combo with the variable's valid values and shows its value.</summary>
        Public Sub LoadValidValues(ByVal combo As ComboBox, ByVal variable As Object)
            combo.Items.Clear()
            For Each s As Object In variable.ValidValues
                combo.Items.Add(CStr(s))
            Next
            combo.Text = CStr(variable.Value)
        End Sub

        ''' <summary>Fills the combo with the units the variable may be shown in and shows its units.</summary>
        Public Sub LoadValidUOMs(ByVal combo As ComboBox, ByVal variable As Object)
            combo.Items.Clear()
            For Each s As Object In variable.ValidUOMs
                combo.Items.Add(CStr(s))
            Next
            combo.Text = CStr(variable.Units)
        End Sub

        Public Function ValidOption(ByVal variable As Object, ByVal text As String) As Boolean
            For Each s As Object In variable.ValidValues
                If String.Equals(CStr(s), text, StringComparison.OrdinalIgnoreCase) Then Return True
            Next
            Return False
        End Function

        Public Function IsParam(ByVal variable As Object) As Boolean
            Return CBool(variable.IsParameter)
        End Function

        Public Function CountBlockTypes(ByVal flowsheet As Object, ByVal typeName As String) As Integer
            Dim n As Integer = 0
            For Each b As Object In flowsheet.Blocks
                If String.Equals(CStr(b.TypeName), typeName, StringComparison.OrdinalIgnoreCase) Then n += 1
            Next
            Return n
        End Function

        Public Function IsBlockTypePresent(ByVal flowsheet As Object, ByVal typeName As String) As Boolean
            Return CountBlockTypes(flowsheet, typeName) > 0
        End Function

        ''' <summary>The value with sigFigs significant figures.</summary>
        Public Function SigFigFormat(ByVal sigFigs As Integer, ByVal value As Object) As String
            Return CDbl(value).ToString("G" & Math.Max(sigFigs, 1))
        End Function

        ''' <summary>A registry value, or Nothing when the key or value is missing.</summary>
        Public Function ReadRegistryValue(ByVal root As Microsoft.Win32.RegistryKey, ByVal keyPath As String, ByVal name As String) As Object
            Using key As Microsoft.Win32.RegistryKey = root.OpenSubKey(keyPath.TrimEnd("\"c))
                Return If(key Is Nothing, Nothing, key.GetValue(name))
            End Using
        End Function
    End Module

    Public Class PrintHelper
        ''' <summary>Prints the window's image on the default printer.</summary>
        Public Shared Sub PrintWindow(ByVal hWnd As Integer)
            Dim img As Bitmap = WindowImage(hWnd)
            Using doc As New Printing.PrintDocument
                AddHandler doc.PrintPage, Sub(s, e) e.Graphics.DrawImage(img, e.MarginBounds.Location)
                doc.Print()
            End Using
        End Sub
    End Class

End Namespace
