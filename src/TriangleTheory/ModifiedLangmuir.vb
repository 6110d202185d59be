Namespace TriangleTheory
    ''' <summary>
    ''' Competitive Langmuir plus a linear term lambda * c_i, with one lambda shared by both
    ''' components.
    ''' </summary>
    Public Class ModifiedLangmuir
        Inherits IsothermForm

        ''' <summary>
        ''' These are indexed by component (0 or 1). Both components share the same capacity, so
        ''' only b makes them compete unequally.
        ''' </summary>
        Public qm() As Double = {9.67, 9.67}
        Public b() As Double = {0.127, 0.045}
        ''' <summary>
        ''' One slope is used for both components. It is scaled by rhop on a mass basis in the same
        ''' way as the Langmuir part.
        ''' </summary>
        Public lambda As Double = 2.62

        ''' <summary>
        ''' Returns lambda*c plus the competitive Langmuir term. With both concentrations at 1 on a
        ''' volume basis, Denom = 1.172, so component 0 gives 2.62 + 1.22809/1.172 ≈ 2.62 + 1.0479 =
        ''' 3.6679.
        ''' </summary>
        Public Overrides Function Equilibrium(ByVal theComp As Integer, ByVal theFluid As System.Collections.ArrayList) As Double
            ' The denominator sums b*c over both components, so the Langmuir term of one component
            ' falls as the other's concentration rises.
            Dim Denom As Double = 1.0
            For i As Integer = 0 To 1
                Denom += b(i) * theFluid(i)
            Next
            If thePlane.MassBasedIsotherm Then
                Return thePlane.rhop * lambda * theFluid(theComp) + thePlane.rhop * qm(theComp) * b(theComp) * theFluid(theComp) / Denom
            Else
                Return lambda * theFluid(theComp) + qm(theComp) * b(theComp) * theFluid(theComp) / Denom
            End If
        End Function
        Public Overrides Function Gradient(ByVal theComp As Integer, ByVal wrtComp As Integer, ByVal theFluid As System.Collections.ArrayList) As Double
            Dim Denom As Double = 1.0
            For i As Integer = 0 To 1
                Denom += b(i) * theFluid(i)
            Next
            If theComp = wrtComp Then
                ' Numer is Denom minus theComp's own b*c term. It gives the quotient-rule
                ' numerator for the Langmuir part, to which the constant slope lambda is then
                ' added.
                Dim Numer As Double = 1.0
                For j As Integer = 0 To 1
                    If j <> theComp Then Numer += b(j) * theFluid(j)
                Next
                If thePlane.MassBasedIsotherm Then
                    Return thePlane.rhop * lambda + thePlane.rhop * qm(theComp) * b(theComp) * Numer / Denom ^ 2
                Else 'Volume
                    Return lambda + qm(theComp) * b(theComp) * Numer / Denom ^ 2
                End If
            Else
                ' The linear term depends only on the component's own concentration, so lambda
                ' drops out of the cross derivatives.
                If thePlane.MassBasedIsotherm Then
                    ' The sign is negative and it carries b(wrtComp), which measures how strongly
                    ' the other component competes for sites.
                    Return -thePlane.rhop * qm(theComp) * b(theComp) * theFluid(theComp) * b(wrtComp) / (Denom ^ 2)
                Else 'Volume
                    Return -qm(theComp) * b(theComp) * theFluid(theComp) * b(wrtComp) / (Denom ^ 2)
                End If
            End If
        End Function
        ''' <summary>
        ''' lambda + qm*b on a volume basis: 2.62 + 9.67 * 0.127 = 3.84809 for component 0, and 2.62
        ''' + 9.67 * 0.045 = 3.05515 for component 1.
        ''' </summary>
        Public Overrides Function Henry(ByVal theComp As Integer) As Double
            Select Case theComp
                Case 0, 1
                    If thePlane.MassBasedIsotherm Then
                        Return thePlane.rhop * lambda + thePlane.rhop * qm(theComp) * b(theComp)
                    Else 'Volume    
                        Return lambda + qm(theComp) * b(theComp)
                    End If
            End Select
            ' Any component index other than 0 or 1 returns -1E+20, because exponentiation binds
            ' tighter than unary minus.
            Return -10 ^ 20
        End Function
    End Class
End Namespace
