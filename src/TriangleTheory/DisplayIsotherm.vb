' A base user control for isotherm parameters that holds a plane solution, units and a context
' object, and offers empty overridable hooks for loading from and submitting to a model object.
' RaiseIsoParamChanged lets derived code raise IsoParamChanged, and safe_SetTTVal checks a value
' against a variable object's bounds before storing it.
Option Explicit On

Namespace TriangleTheory
Public Class DisplayIsotherm

    Inherits System.Windows.Forms.UserControl

    Friend SolutionPlane As PlaneSolution
    Friend CompName() As String = {"High", "Low"}

    Friend UOM As UnitsOfMeasurement

    Public Overridable Property ControlContext() As Object
      Set(ByVal value As Object)
        mvarControlContext = value
      End Set
      Get
        Return mvarControlContext
      End Get
    End Property
    Friend mvarControlContext As Object
    Friend lastValue As Double = 0
    Friend isEditing As Boolean = False ' flag to protect against event looping (when value is being)
    Friend isChanging As Boolean = False ' flag to protect against event looping (when others's value is being changed globally)
    Public txtKeyPress_NoEvent As Boolean = False

    Public Sub New()
      MyBase.New()

      'This call is required by the Windows Form Designer.
      InitializeComponent()

      'Add any initialization after the InitializeComponent() call
      Initialise()
    End Sub

    Public Event IsoParamChanged()

    Public Overridable Sub Initialise()
    End Sub
    Public Overridable Sub UpdateDisplayParams()
    End Sub
    Public Overridable Sub UpdatePlaneParams()
    End Sub
    Public Overridable Sub UpdateParams()
    End Sub
    Public Overridable Sub InitialiseFromModel(ByVal theModel As Object)
    End Sub
    Public Overridable Sub GetFromModel(ByVal theModel As Object)
    End Sub
    Public Overridable Sub SubmitToModel(ByVal theModel As Object)
    End Sub

    Friend Sub RaiseIsoParamChanged()
      RaiseEvent IsoParamChanged()
    End Sub

    ''' <summary>
    ''' ACMVar and sender are late-bound, so they must expose Upper, Lower and value, and Text. Both
    ''' bounds are inclusive: with Lower 0 and Upper 1, 1 is stored and True returned, while 1.5
    ''' shows a warning and returns False.
    ''' </summary>
    Protected Function safe_SetTTVal(ByVal sender As Object, ByVal newVal As Double, ByVal ACMVar As Object) As Boolean

      Dim MaxVal As Double = CDbl(ACMVar.Upper)
      Dim MinVal As Double = CDbl(ACMVar.Lower)

      If (newVal > MaxVal Or newVal < MinVal) Then
        If (newVal > MaxVal) Then
          MessageBox.Show("New value is above the upper bound", _
             "Isotherm Parameters", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        ElseIf (newVal < MinVal) Then
          MessageBox.Show("New value is below the lower bound", _
             "Isotherm Parameters", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
        ' On rejection the sender's text is reset to the variable's unchanged value.
        sender.Text = FormatValue(CDbl(ACMVar.value))
        Return False
      Else
        ACMVar.value = newVal
        Return True
      End If
    End Function
End Class
End Namespace
