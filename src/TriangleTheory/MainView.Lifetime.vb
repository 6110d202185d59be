Imports VALDETOR.Physics
Imports ChemSepAddIns
Imports VALDETOR.Numerics
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win

Namespace TriangleTheory
Partial Public Class MainView
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' InitializeComponent must run first: AddEventHandlers and InitialiseForm work on controls
    ''' that exist only after it has run.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AddEventHandlers()
        ' This runs after AddEventHandlers, so any control value it sets will raise the handlers
        ' already attached.
        InitialiseForm()
    End Sub

    Private bLoading As Boolean = False
    Private bEditing As Boolean = False
    Private lastValue As Double = 1
    Private Henry1 As Double = 0
    Private Henry0 As Double = 0

    Private PlanePlotPoints As New ArrayList

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Other managed objects are released only on an explicit Dispose call, not from the
        ' finalizer, where they may already have been finalized.
        If disposing Then
            ' components stays Nothing when the designer created no components that need
            ' disposing.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call must always run, whatever the value of disposing, so the control's own
        ' resources are released.
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
