Namespace TriangleTheory
    ''' <summary>
    ''' Sum of two competitive Langmuir sites. Each site has its own parameters and its own
    ''' denominator, D1 or D2, so the two sites saturate independently.
    ''' </summary>
    Public Class IsothermBiLangmuir
        Inherits IsothermForm
        ''' <summary>
        ''' Site 1 parameters, indexed by component (0 or 1). The loops below only read indices 0
        ''' and 1, so these arrays need at least two entries.
        ''' </summary>
        Public qm1() As Double = {80.0, 80.0}
        Public b1() As Double = {0.0466, 0.0336}
        ''' <summary>
        ''' Site 2 has a much smaller capacity than site 1 but far larger affinities. Its term is
        ''' therefore the one that saturates first as concentrations rise.
        ''' </summary>
        Public qm2() As Double = {0.1, 0.1}
        Public b2() As Double = {3.0, 1.0}


        ''' <summary>
        ''' Returns the loading of theComp as the sum of the two site terms, qm*b*c/D. With both
        ''' concentrations at 1 on a volume basis, D1 = 1.0802 and D2 = 5, so component 0 gives
        ''' 3.728/1.0802 + 0.3/5 ≈ 3.451 + 0.06 = 3.511.
        ''' </summary>
        Public Overrides Function Equilibrium(ByVal theComp As Integer, ByVal theFluid As System.Collections.ArrayList) As Double
            ' Both denominators start at 1 and then add b*c for every component, so each site has
            ' competitive uptake.
            Dim Denom1 As Double = 1.0
            Dim Denom2 As Double = 1.0
            For i As Integer = 0 To 1
                Denom1 += b1(i) * theFluid(i)
                Denom2 += b2(i) * theFluid(i)
            Next

            ' When the plane's MassBasedIsotherm flag is set, each term is scaled by its rhop.
            ' Otherwise the parameters are used directly.
            If thePlane.MassBasedIsotherm Then
                Return thePlane.rhop * qm1(theComp) * b1(theComp) * theFluid(theComp) / Denom1 + thePlane.rhop * qm2(theComp) * b2(theComp) * theFluid(theComp) / Denom2
            Else
                Return qm1(theComp) * b1(theComp) * theFluid(theComp) / Denom1 + qm2(theComp) * b2(theComp) * theFluid(theComp) / Denom2
            End If
        End Function
        ''' <summary>
        ''' Returns the partial derivative of Equilibrium(theComp) with respect to the concentration
        ''' of wrtComp. The denominators are rebuilt the same way Equilibrium builds them.
        ''' </summary>
        Public Overrides Function Gradient(ByVal theComp As Integer, ByVal wrtComp As Integer, ByVal theFluid As System.Collections.ArrayList) As Double
            Dim Denom1 As Double = 1.0
            Dim Denom2 As Double = 1.0
            For i As Integer = 0 To 1
                Denom1 += b1(i) * theFluid(i)
                Denom2 += b2(i) * theFluid(i)
            Next
            ' Each site contributes its own single-site Langmuir derivative, and the gradient is
            ' their sum.
            If theComp = wrtComp Then
                ' Numer is the denominator without theComp's own b*c term. This comes from the
                ' quotient rule: d/dc_i of c_i/D = (D - b_i*c_i)/D^2.
                Dim Numer1 As Double = 1.0
                Dim Numer2 As Double = 1.0
                For j As Integer = 0 To 1
                    If j <> theComp Then
                        Numer1 += b1(j) * theFluid(j)
                        Numer2 += b2(j) * theFluid(j)
                    End If
                Next
                If thePlane.MassBasedIsotherm Then
                    Return thePlane.rhop * qm1(theComp) * b1(theComp) * Numer1 / Denom1 ^ 2 + thePlane.rhop * qm2(theComp) * b2(theComp) * Numer2 / Denom2 ^ 2
                Else 'Volume
                    Return qm1(theComp) * b1(theComp) * Numer1 / Denom1 ^ 2 + qm2(theComp) * b2(theComp) * Numer2 / Denom2 ^ 2
                End If
            Else
                ' For a cross term, only the denominator depends on wrtComp. Each site then gives
                ' -qm*b_i*c_i*b_k/D^2, so raising the other component always lowers this one's
                ' loading.
                If thePlane.MassBasedIsotherm Then
                    Return -(thePlane.rhop * qm1(theComp) * b1(theComp) * theFluid(theComp) * b1(wrtComp)) / (Denom1 ^ 2) - (thePlane.rhop * qm2(theComp) * b2(theComp) * theFluid(theComp) * b2(wrtComp)) / (Denom2 ^ 2)
                Else 'Volume
                    Return -(qm1(theComp) * b1(theComp) * theFluid(theComp) * b1(wrtComp)) / (Denom1 ^ 2) - (qm2(theComp) * b2(theComp) * theFluid(theComp) * b2(wrtComp)) / (Denom2 ^ 2)
                End If
            End If
        End Function
        ''' <summary>
        ''' Henry = qm1*b1 + qm2*b2. On a volume basis, component 0 gives 80 * 0.0466 + 0.1 * 3.0 =
        ''' 4.028, and component 1 gives 80 * 0.0336 + 0.1 * 1.0 = 2.788.
        ''' </summary>
        Public Overrides Function Henry(ByVal theComp As Integer) As Double
            Select Case theComp
                Case 0, 1
                    If thePlane.MassBasedIsotherm Then
                        Return thePlane.rhop * qm1(theComp) * b1(theComp) + thePlane.rhop * qm2(theComp) * b2(theComp)
                    Else 'Volume    
                        Return qm1(theComp) * b1(theComp) + qm2(theComp) * b2(theComp)
                    End If
            End Select
            ' Any component index other than 0 or 1 falls through to -1E+20, because
            ' exponentiation binds tighter than unary minus.
            Return -10 ^ 20
        End Function
    End Class
End Namespace
