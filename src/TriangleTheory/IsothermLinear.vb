' Linear two-component isotherm with fixed Henry constants in H. Only Henry is overridden, so
' Equilibrium and Gradient keep the base's 0.0.
Namespace TriangleTheory
    Public Class IsothermLinear
        Inherits IsothermForm

        Public H() As Double = {3.0, 1.0}
        Public Overrides Function Henry(ByVal theComp As Integer) As Double
            Select Case theComp
                Case 0, 1
                    If thePlane.MassBasedIsotherm Then
                        Return thePlane.rhop * H(theComp)
                    Else 'Volume    
                        Return H(theComp)
                    End If
            End Select
            ' Indexes other than 0 and 1 return -10^20 instead of an error.
            Return -10 ^ 20
        End Function
    End Class
End Namespace
