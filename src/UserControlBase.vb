''' <summary>
''' Base class for hosted user controls. Setting ControlContext caches its Application, Simulation
''' and Flowsheet objects through late binding. The first time the control becomes visible, it calls
''' the overridable UserControl_Show once, so subclasses can build their content after a context has
''' been set. Both F1 and OpenHelp open a help topic chosen by HelpID.
''' </summary>
Public Class UserControlBase
    Protected Const strHelpFile As String = "chmlibref"
    Protected Const strHelpWin As String = "ref"

    Private m_ControlContext As Object
    Protected IsInitializing As Boolean
    Protected Simulation As Object
    Protected Application As Object
    Protected Flowsheet As Object
    Private bUserControl_Show_Done As Boolean = False

    Public Overridable Property ControlContext() As Object
        Get
            Return m_ControlContext
        End Get
        Set(ByVal value As Object)
            m_ControlContext = value
            If m_ControlContext IsNot Nothing Then
                ' This is a late-bound chain, so a context without these members throws from the
                ' setter.
                Application = ControlContext.Application
                Simulation = Application.Simulation
                Flowsheet = Simulation.Flowsheet
            Else
                Application = Nothing
                Simulation = Nothing
                Flowsheet = Nothing
            End If
        End Set
    End Property

    Protected Overridable ReadOnly Property HelpID() As Integer
        Get
            Return 17
        End Get
    End Property

    Protected Overridable Sub UserControl_Show()
    End Sub

    Protected Overridable Sub UserControl_Terminate()
        Flowsheet = Nothing
        Simulation = Nothing
        Application = Nothing
    End Sub

    Public Overridable Sub OpenHelp()
        Try
            ChromShared.General.CallHelp2(ControlContext, strHelpFile, HelpID, strHelpWin)
        Catch ex As Exception
            ChromShared.General.DisplayError("OpenHelp")
        End Try
    End Sub

    Private Sub UserControlBase_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            ' The flag means UserControl_Show runs only on the first time the control becomes
            ' visible, even if it is later hidden and shown again.
            If Not bUserControl_Show_Done Then
                UserControl_Show()
                bUserControl_Show_Done = True
            End If
        End If
    End Sub

    Private Sub F1_HelpHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        OpenHelp()
    End Sub

End Class
