Imports System.Runtime.InteropServices

<ProgId("VALDETOR380.TriTContainer"), _
 ToolboxBitmap(GetType(TriTContainer), "TriTContainer.ToolboxBitmap")> _
Public Class TriTContainer
    Inherits UserControlBase
    ''' <summary>
    ''' Hides the base help file name, so help from this control goes to "chmref" through the
    ''' widget.
    ''' </summary>
    Private Const strHelpFile As String = "chmref"
    Private TriTWidget As TriangleTheory.MainView

    Public Overrides Sub OpenHelp()
        If Not TriTWidget Is Nothing Then
            TriTWidget.OpenHelp(strHelpFile)
        End If
    End Sub

    Protected Overrides Sub UserControl_Show()
        ' The base calls this only on first show, so a context set after that never creates the
        ' widget.
        If TriTWidget Is Nothing And Not Me.ControlContext Is Nothing Then
            ' Create the new control and set its location relative to this container
            TriTWidget = New TriangleTheory.MainView
            Me.Controls.Add(TriTWidget)
            TriTWidget.Margin = New System.Windows.Forms.Padding(0)
            TriTWidget.Location = New System.Drawing.Point(6, 0)

            TriTWidget.ControlContext = Me.ControlContext
            TriTWidget.Visible = True
            TriTWidget.Focus()

            'Size the container to size of widget to hide the scroll bars
            Me.Width = TriTWidget.Width + 12
            Me.Height = TriTWidget.Height + 6

        End If
    End Sub

End Class
