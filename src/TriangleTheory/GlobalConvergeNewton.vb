Option Strict On
Namespace TriangleTheory
#Region "Solver object"
''' <summary>
''' This function solves a system of nonlinear equations by using the Globally Convergent Newton method  from Numerical Recipes
''' </summary>
''' <remarks></remarks>
Public Class GlobalConvergeNewton
    ''' <summary>
    ''' The solver's loops run over indices 1 To Func.n, so index 0 of each array is left out of the
    ''' arithmetic.
    ''' </summary>
    Dim Func As VecFunc
    ''' <summary>
    ''' LUDCMP puts this in place of an exact zero pivot, so a singular Jacobian still gives a
    ''' finite, if huge, step instead of a division by zero.
    ''' </summary>
    Public TINY As Double = 10 ^ -20 'Routine for LU Decomposition
    ''' <summary>
    ''' New overwrites this, so this starting value is never used by a constructed instance.
    ''' </summary>
    Public EPS As Double = 10 ^ -4 'Found in initialization
    Public MaximumIterations As Integer = 200
    Public VariableTolerance As Double = 10 ^ -7
    Public FunctionTolerance As Double = 10 ^ -4
    Public FalseConvergenceTolerance As Double = 10 ^ -6
    ''' <summary>
    ''' Scales the step cap used by the line search; see c2 in NEWT.
    ''' </summary>
    Public MaximumVariableStep As Double = 100
    Public ShowMessages As Boolean = False
    ''' <summary>
    ''' Initializes the class.  Detects the precision of the computer for the EPS variable.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Halve until adding EPS no longer changes 1.0, then take the square root. With doubles
        ' this ends near 1e-8, which sets the step size for the forward-difference Jacobian.
        EPS = 1.0#
        Do While Not (EPS + 1.0 <= 1.0)
            EPS /= 2
        Loop
        EPS = Math.Sqrt(EPS)
    End Sub
    ''' <summary>
    ''' Solves the system of nonlinear equations
    ''' </summary>
    ''' <param name="UserFunc">The user object containing the functions to solve</param>
    ''' <returns>False on convergence, True on false convergence to a local minimum.</returns>
    ''' <remarks></remarks>
    Public Function Solve(ByRef UserFunc As VecFunc) As Boolean
        If UserFunc IsNot Nothing Then
            Func = UserFunc
            Func.ShowMessages = Me.ShowMessages
            Func.PreCall()
            If ShowMessages Then
                Console.WriteLine("Solver: TINY = " & TINY.ToString)
                Console.WriteLine("Solver: Epsilon = " & EPS.ToString)
                Console.WriteLine("Solver: Maximum iterations = " & MaximumIterations.ToString)
                Console.WriteLine("Solver: Variable convergence tolerance = " & VariableTolerance.ToString)
                Console.WriteLine("Solver: Function convergence tolerance = " & FunctionTolerance.ToString)
                Console.WriteLine("Solver: False convergence tolerance = " & FalseConvergenceTolerance.ToString)
                Console.WriteLine("Solver: Maximum variable step = " & MaximumVariableStep.ToString)
                Console.WriteLine("Solver: System size = " & UserFunc.n.ToString)
            End If
            Try
                Solve = NEWT()
            Catch ex As Exception
                Throw ex
            End Try
            If Not Solve Then Func.PostCall()
            Func = Nothing
            Return Solve
        Else
            If ShowMessages Then Console.WriteLine("Solve: User function passed is empty")
            Throw New Exception("User function = Nothing")
        End If
    End Function
    'Solver Functions
    Private Function NEWT() As Boolean
        'Newton's Method'
        Dim Check As Boolean = False
        Dim i, j, k, l, indx(Func.n) As Integer
        Dim c1, c2, d, fold As Double, errf, errx As Double
        Dim fvec, g, xold As Double()
        Dim Fjac(,) As Double
        ReDim Fjac(Func.n, Func.n), fvec(Func.n), xold(Func.n), g(Func.n)
        ' FMIN evaluates the user function at the starting x, so Func.f is current before the
        ' first residual test and before FDJAC copies it.
        c1 = FMIN()
        errf = 0
        For i = 1 To Func.n 'Find the largest equation residual
            If Math.Abs(Func.f(i)) > errf Then errf = Math.Abs(Func.f(i))
        Next
        ' A start already within 1% of FunctionTolerance counts as converged without any
        ' iteration, and PostCall still runs.
        If errf < 0.01 * FunctionTolerance Then Return False
        d = 0
        For i = 1 To Func.n 'Calculate the sum of squares of the variables 
            d += Func.x(i) ^ 2
        Next
        ' stpmax = MaximumVariableStep * max(|x|, n). For x = (3, 4) and n = 2 this is max(5, 2) =
        ' 5, so 100 * 5 = 500.
        c2 = MaximumVariableStep * System.Math.Max(Math.Sqrt(d), CDbl(Func.n))
        For i = 1 To MaximumIterations
            If ShowMessages Then Console.WriteLine("NEWT: Iteration " & i.ToString)
            FDJAC(Fjac) 'Calculate the Jacobian, F'(xn)
            For j = 1 To Func.n
                fvec(j) = 0.0#
                For k = 1 To Func.n
                    ' Fjac(k, j) is df_k/dx_j, so this builds the gradient J^T f of 0.5*|f|^2. It
                    ' must be formed before LUDCMP overwrites Fjac with its factors.
                    fvec(j) += Fjac(k, j) * Func.f(k) 'Calculate df*F
                Next
                xold(j) = Func.x(j)
                ' Right-hand side -f. After LUBKSB, g holds the Newton step p that solves J p =
                ' -f.
                g(j) = -Func.f(j)
            Next
            ' c1 is fmin at the current x. LNSRCH replaces it with fmin at the accepted point.
            fold = c1
            LUDCMP(Fjac, indx, d)
            LUBKSB(Fjac, indx, g)
            LNSRCH(xold, fold, fvec, g, c1, c2, Check) 'Line search
            errf = 0
            For k = 1 To Func.n
                If Math.Abs(Func.f(k)) > errf Then
                    errf = Math.Abs(Func.f(k))
                    l = k
                End If
            Next
            If ShowMessages Then Console.WriteLine("NEWT: Largest function: " & l.ToString & " value: " & errf.ToString)
            If errf < FunctionTolerance Then Return False
            ' The line search could not make enough progress. A tiny scaled gradient means a local
            ' minimum of fmin that is not a root (True). Either way the iteration stops here.
            If Check Then 'Check is True
                errf = 0.0#
                ' The denominator is at least n/2, so a near-zero fmin cannot inflate the test.
                d = System.Math.Max(c1, 0.5 * Func.n)
                For k = 1 To Func.n
                    If Math.Abs(fvec(k)) * Math.Max(Math.Abs(Func.x(k)), 1.0#) / d > errf Then errf = Math.Abs(fvec(k)) * Math.Max(Math.Abs(Func.x(k)), 1.0#) / d
                Next
                If errf < FalseConvergenceTolerance Then Return True Else Return False
            Else 'Full convergence... check for convergence in variables.
                errx = 0.0#
                For k = 1 To Func.n
                    If Math.Abs(Func.x(k) - xold(k)) / Math.Max(Math.Abs(Func.x(k)), 1.0#) > errx Then errx = Math.Abs(Func.x(k) - xold(k)) / Math.Max(Math.Abs(Func.x(k)), 1.0#)
                Next
                ' Check is False on this branch, so this return is ordinary convergence.
                If errx < VariableTolerance Then Return Check
            End If
        Next
        Throw New Exception("MaximumIterations exceeded in NEWT")
    End Function
    ''' <summary>
    ''' Calls Evaluate at the current x, which leaves Func.f updated, and returns 0.5 * the sum of f
    ''' squared.
    ''' </summary>
    Private Function FMIN() As Double
        Func.Evaluate()
        FMIN = 0.0#
        For i As Integer = 1 To Func.n
            FMIN += 0.5 * Func.f(i) ^ 2
        Next
    End Function
    ''' <summary>
    ''' Solves A x = b in place using the factors and row order from LUDCMP, overwriting b with the
    ''' solution. ii marks the first nonzero entry of b so that forward substitution skips the
    ''' leading zeros.
    ''' </summary>
    Private Sub LUBKSB(ByRef a As Double(,), ByRef indx As Integer(), ByRef b As Double())
        Dim ii As Integer = 0, i, j, ll As Integer
        Dim sum As Double
        If ShowMessages Then Console.WriteLine("Solver: Entered LUBSKB")
        For i = 1 To Func.n
            ll = indx(i)
            sum = b(ll)
            b(ll) = b(i)
            If ii <> 0 Then
                For j = ii To i - 1
                    sum -= a(i, j) * b(j)
                Next j
            ElseIf sum <> 0.0 Then
                ii = i
            End If
            b(i) = sum
        Next i
        For i = Func.n To 1 Step -1
            For j = i + 1 To Func.n
                b(i) -= a(i, j) * b(j)
            Next j
            b(i) /= a(i, i)
        Next i
    End Sub
    ''' <summary>
    ''' Crout LU decomposition with partial pivoting, scaled by each row's largest entry. On exit, a
    ''' holds L below the diagonal (unit diagonal implied) and U on and above it. indx records the
    ''' row swaps, and d is +1 or -1 for an even or odd number of swaps.
    ''' </summary>
    Private Sub LUDCMP(ByRef a As Double(,), ByRef indx As Integer(), ByRef d As Double)
        Dim i, j, k, imax As Integer
        Dim sum, dum, aamax As Double
        Dim vv(Func.n) As Double
        If ShowMessages Then Console.WriteLine("Solver: Entered LUDCMP")
        d = 1.0
        For i = 1 To Func.n
            aamax = 0.0
            For j = 1 To Func.n
                If (Math.Abs(a(i, j)) > aamax) Then aamax = Math.Abs(a(i, j))
            Next
            ' A row of all zeros cannot be scaled, so the matrix is rejected outright.
            If (aamax = 0.0) Then Throw New Exception("LUDCMP: Singular matrix")
            vv(i) = 1 / aamax
        Next
        For j = 1 To Func.n
            For i = 1 To j - 1
                sum = a(i, j)
                For k = 1 To i - 1
                    sum -= a(i, k) * a(k, j)
                Next
                a(i, j) = sum
            Next
            aamax = 0.0
            For i = j To Func.n
                sum = a(i, j)
                For k = 1 To j - 1
                    sum -= a(i, k) * a(k, j)
                Next
                a(i, j) = sum
                dum = vv(i) * Math.Abs(a(i, j))
                ' Because the test is >=, ties go to the later row.
                If (dum >= aamax) Then
                    imax = i
                    aamax = dum
                End If
            Next
            If (j <> imax) Then
                For k = 1 To Func.n
                    Swap(a(imax, k), a(j, k))
                Next
                d *= -1.0
                vv(imax) = vv(j)
            End If
            indx(j) = imax
            If (a(j, j) = 0.0) Then a(j, j) = TINY
            If (j <> Func.n) Then
                dum = 1.0 / (a(j, j))
                For i = j + 1 To Func.n
                    a(i, j) *= dum
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Forward-difference Jacobian: column j is (f(x + delta e_j) - f(x)) / delta. Func.f must
    ''' already match Func.x on entry.
    ''' </summary>
    Private Sub FDJAC(ByRef df As Double(,))
        'Calculate the jacobian numerically
        Dim i, j As Integer
        Dim delta, temp As Double
        Dim FunctionStore As Double()
        ReDim FunctionStore(Func.n)
        If ShowMessages Then Console.WriteLine("Solver: Entered FDJAC")
        Func.f.CopyTo(FunctionStore, Func.f.GetLowerBound(0)) 'Shouldn't need to do this since F is up-to-date
        For j = 1 To Func.n
            temp = Func.x(j)
            ' A relative step with an absolute floor. With EPS near 1e-8, x = 1000 gives delta
            ' near 1e-5, and x = 0 still gives delta = EPS.
            delta = System.Math.Max(EPS * Math.Abs(temp), EPS)
            Func.x(j) = temp + delta
            Func.Evaluate()
            For i = 1 To Func.n
                df(i, j) = (Func.f(i) - FunctionStore(i)) / delta
            Next
            Func.x(j) = temp
        Next
        ' The last Evaluate left f at a perturbed point, so restore the values at the unperturbed
        ' x.
        FunctionStore.CopyTo(Func.f, FunctionStore.GetLowerBound(0))
    End Sub
    ''' <summary>
    ''' g is the gradient and p the step; p is shortened in place to length stpmax if it is longer.
    ''' On normal exit Func.x holds the accepted point and f its fmin. When check is True, Func.x is
    ''' reset to xold.
    ''' </summary>
    Private Sub LNSRCH(ByRef xold As Double(), ByRef fold As Double, ByRef g As Double(), ByRef p As Double(), ByRef f As Double, ByRef stpmax As Double, ByRef check As Boolean)
        ' xold The initial point, The argument x is replaced by the new point
        ' fold Specifies the value of the function at xold
        ' g Specifies the gradient at xold
        ' p Specifies the search direction dimensioned the same as xold
        ' f Is the function evaluated at x=xold + alam*p
        ' stpmax Is a positive scalar giving the maximum allowed step
        ' check Is a output parameter of a logic value. 
        'Returns 'false' on normal exit
        'returns 'true' if the new x is too close to the old x (conv reached)
        Dim i As Integer
        Dim a, b, d, alam, alam2, almii, fold2, rhs1, rhs2, slope, sum, temp, tmplam As Double
        If ShowMessages Then Console.WriteLine("Solver: Entered LNSRCH")
        check = False
        sum = 0
        For i = 1 To Func.n
            sum += p(i) ^ 2
        Next
        sum = Math.Sqrt(sum)
        If sum > stpmax Then
            For i = 1 To Func.n
                p(i) *= stpmax / sum
            Next
        End If
        slope = 0.0
        For i = 1 To Func.n  'Compute the first derivative
            '(p = direction of descent)
            slope += g(i) * p(i)
        Next
        ' This test must come before almii. A zero step gives slope 0 and throws here, so temp
        ' below is never zero.
        If slope >= 0.0 Then Throw New Exception("LNSRCH: Roundoff problem")  'p must be a descent direction
        temp = 0
        For i = 1 To Func.n
            If (Math.Abs(p(i)) / Math.Max(Math.Abs(xold(i)), 1.0#) > temp) Then temp = Math.Abs(p(i)) / Math.Max(Math.Abs(xold(i)), 1.0#)
        Next
        almii = VariableTolerance / temp
        alam = 1.0
        Do
            For i = 1 To Func.n
                Func.x(i) = xold(i) + alam * p(i)
            Next
            f = FMIN()
            If alam < almii Then 'Convergence in x
                xold.CopyTo(Func.x, xold.GetLowerBound(0))
                check = True
                Exit Do
            End If
            ' Sufficient-decrease test, using FunctionTolerance as the fraction of the predicted
            ' decrease that is required.
            If f <= fold + FunctionTolerance * alam * slope Then Exit Sub  'Not time to check oscillating behavior.  Instead, go to next iteration
            If alam = 1.0 Then
                ' The first backtrack minimizes a quadratic through fold, slope and f. For
                ' example, fold = 1, slope = -2 and f = 3 give tmplam = 2 / (2 * 4) = 0.25.
                tmplam = -slope / (2.0 * (f - fold - slope))
            Else 'Backtrack, but don't let it be to small
                rhs1 = f - fold - alam * slope
                rhs2 = fold2 - fold - alam2 * slope
                ' Later backtracks fit a cubic through the last two trial points.
                a = (rhs1 / alam ^ 2 - rhs2 / alam2 ^ 2) / (alam - alam2)
                b = (-alam2 * rhs1 / alam ^ 2 + alam * rhs2 / alam2 ^ 2) / (alam - alam2)
                If a = 0.0 Then
                    tmplam = -slope / (2.0 * b)
                Else
                    d = b ^ 2 - 3.0 * a * slope
                    If d < 0.0 Then
                        tmplam = 0.5 * alam
                    ElseIf b <= 0.0 Then
                        ' Both branches give the same root; the form is chosen by the sign of b to
                        ' avoid cancellation.
                        tmplam = (-b + Math.Sqrt(d)) / (3.0 * a)
                    Else
                        tmplam = -slope / (b + Math.Sqrt(d))
                    End If
                End If
                ' Together with the floor below, each later lambda stays between 0.1 and 0.5 of
                ' the previous one.
                If tmplam > 0.5 * alam Then tmplam = 0.5 * alam
            End If
            alam2 = alam
            fold2 = f
            alam = System.Math.Max(tmplam, 0.1 * alam)
        Loop
    End Sub
    'Corresponding utility functions
    Private Sub Swap(ByRef x As Double, ByRef y As Double)
        Dim d As Double
        d = x
        x = y
        y = d
    End Sub
End Class
#End Region
End Namespace
