' Three-component model supplying only Henry values from K, with no mass-based scaling; indexes
' outside 0–2 return -10^20.
Namespace TriangleTheory
    Public Class IsothermStiochiometric
        Inherits IsothermForm

        Public K() As Double = {2.67, 1.0, 2.21}

        Public Overrides Function Henry(ByVal theComp As Integer) As Double
            Select Case theComp
                Case 0, 1, 2
                    Return K(theComp)
            End Select
            Return -10 ^ 20
        End Function
    End Class
End Namespace
