' Two-component competitive Langmuir isotherm giving loading, its partial derivatives and the
' low-concentration Henry slope, each multiplied by thePlane.rhop when MassBasedIsotherm is set.
' Components are indexed 0 and 1, and theFluid holds their concentrations in that order.
Namespace TriangleTheory
    Public Class IsothermLangmuir
        Inherits IsothermForm
        Public qm() As Double = {165.0, 220.0} 'm3/m3
        Public b() As Double = {0.0321, 0.0175}

        Public Overrides Function Equilibrium(ByVal theComp As Integer, ByVal theFluid As System.Collections.ArrayList) As Double
            Dim Denom As Double = 1.0
            ' Denom = 1 + b0*c0 + b1*c1, and only the first two fluid entries count; with c = {10,
            ' 20}, Denom = 1.671 and component 0 loads 165*0.0321*10/1.671 ≈ 31.70.
            For i As Integer = 0 To 1
                Denom += b(i) * theFluid(i)
            Next
            If thePlane.MassBasedIsotherm Then
                Return thePlane.rhop * qm(theComp) * b(theComp) * theFluid(theComp) / Denom
            Else
                Return qm(theComp) * b(theComp) * theFluid(theComp) / Denom
            End If
        End Function
        Public Overrides Function Gradient(ByVal theComp As Integer, ByVal wrtComp As Integer, ByVal theFluid As System.Collections.ArrayList) As Double
            Dim Denom As Double = 1.0
            For i As Integer = 0 To 1
                Denom += b(i) * theFluid(i)
            Next
            ' Diagonal term: differentiating qm*b*c/Denom gives qm*b*(Denom - b*c)/Denom^2, and
            ' Numer equals Denom minus that component's own term.
            If theComp = wrtComp Then
                Dim Numer As Double = 1.0
                For j As Integer = 0 To 1
                    If j <> theComp Then Numer += b(j) * theFluid(j)
                Next
                If thePlane.MassBasedIsotherm Then
                    Return thePlane.rhop * qm(theComp) * b(theComp) * Numer / Denom ^ 2
                Else 'Volume
                    Return qm(theComp) * b(theComp) * Numer / Denom ^ 2
                End If
            Else
                ' Cross term is negative because raising the other component's concentration only
                ' enlarges Denom.
                If thePlane.MassBasedIsotherm Then
                    Return -thePlane.rhop * qm(theComp) * b(theComp) * theFluid(theComp) * b(wrtComp) / (Denom ^ 2)
                Else 'Volume
                    Return -qm(theComp) * b(theComp) * theFluid(theComp) * b(wrtComp) / (Denom ^ 2)
                End If
            End If
        End Function
        ''' <summary>
        ''' Henry value is qm*b, the loading/concentration ratio as concentrations approach zero;
        ''' other indexes return -10^20 rather than raising an error.
        ''' </summary>
        Public Overrides Function Henry(ByVal theComp As Integer) As Double
            Select Case theComp
                Case 0, 1
                    If thePlane.MassBasedIsotherm Then
                        Return thePlane.rhop * qm(theComp) * b(theComp)
                    Else 'Volume    
                        Return qm(theComp) * b(theComp)
                    End If
            End Select
            Return -10 ^ 20
        End Function
    End Class
End Namespace
