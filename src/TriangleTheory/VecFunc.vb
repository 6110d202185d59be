' Base class for a vector function. Subclasses override Evaluate, PreCall and PostCall, which are
' empty here, to work on the public x and f arrays, used from index 1 to n.
Namespace TriangleTheory

    Public MustInherit Class VecFunc
        Private mn As Integer = 1
        Public x(1), f(1) As Double
        Public ShowMessages As Boolean = False

        Public Property n() As Integer
            Set(ByVal Value As Integer)
                mn = Value
                ' Preserve keeps the existing entries when n changes.
                ReDim Preserve x(mn), f(mn)
            End Set
            Get
                Return mn
            End Get
        End Property

        Public Sub Initialise(ByRef Value As Double)
            Dim i As Integer
            For i = 1 To mn
                x(i) = Value
            Next
        End Sub

        Public Overridable Sub Evaluate()
        End Sub

        Public Overridable Sub PreCall()
        End Sub

        Public Overridable Sub PostCall()
        End Sub
    End Class

End Namespace
