' Base for isotherm models: every overridable member returns 0.0 unless a subclass replaces it.
' Subclasses read the mass-based flag and rhop from thePlane, so it must be set before their
' calls.
Namespace TriangleTheory
    Public MustInherit Class IsothermForm
        Public thePlane As PlaneSolution

        Public Overridable Function Gradient(ByVal theComp As Integer, ByVal wrtComp As Integer, ByVal theFluid As System.Collections.ArrayList) As Double
            Return 0.0
        End Function
        Public Overridable Function Equilibrium(ByVal theComp As Integer, ByVal theFluid As System.Collections.ArrayList) As Double
            Return 0.0
        End Function
        Public Overridable Function Henry(ByVal theComp As Integer) As Double
            Return 0.0
        End Function
    End Class
End Namespace
