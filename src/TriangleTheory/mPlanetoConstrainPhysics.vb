Option Strict Off
Option Explicit On
Namespace TriangleTheory
''' <summary>
''' Non-linear case. The solver carries eight unknowns: w (m2, m3, c), the pair cBa and cBb, and r
''' (m2, m3, c).
''' </summary>
Public Class PlaneNonLinear
    Inherits PlaneSolution
    Public r As New PlaneSolution.PlanePoint(-1, -1, -1)
    Dim eta1 As Double = 0, eta2 As Double = 0, Intercept As Double = 0
    Dim cBa As Double = 1, cBb As Double = 1

    Sub New()
        MyBase.New()
        ' n must match the eight x and f entries used in PreCall, GetValues and Evaluate.
        n = 8
    End Sub
    Public Overrides Sub PreCall()
        Dim theConcentrations As New ArrayList
        'First determine the origin and terminii of the tie line(s)
        a.m2 = theIsotherm.Henry(0)
        a.m3 = a.m2
        b.m2 = theIsotherm.Henry(1)
        b.m3 = b.m2
        'Second the direction of the tie line
        theConcentrations.Add(cFa)
        theConcentrations.Add(cFb)
        ' eta1 and eta2 are the two roots of the quadratic built from the isotherm gradients at
        ' the feed concentrations; eta1 takes the + square root. A zero Gradient(1, 0) makes both
        ' slopes non-finite.
        eta1 = (theIsotherm.Gradient(0, 0, theConcentrations) - theIsotherm.Gradient(1, 1, theConcentrations) + System.Math.Sqrt((theIsotherm.Gradient(0, 0, theConcentrations) - theIsotherm.Gradient(1, 1, theConcentrations)) ^ 2 + 4 * theIsotherm.Gradient(0, 1, theConcentrations) * theIsotherm.Gradient(1, 0, theConcentrations))) / (2 * theIsotherm.Gradient(1, 0, theConcentrations))
        eta2 = (theIsotherm.Gradient(0, 0, theConcentrations) - theIsotherm.Gradient(1, 1, theConcentrations) - System.Math.Sqrt((theIsotherm.Gradient(0, 0, theConcentrations) - theIsotherm.Gradient(1, 1, theConcentrations)) ^ 2 + 4 * theIsotherm.Gradient(0, 1, theConcentrations) * theIsotherm.Gradient(1, 0, theConcentrations))) / (2 * theIsotherm.Gradient(1, 0, theConcentrations))
        'Initial values for the iteration
        x(1) = theIsotherm.Henry(1)
        x(2) = theIsotherm.Henry(0)
        x(3) = cFa
        x(4) = cFa
        x(5) = cFb
        x(6) = x(2)
        x(7) = x(6)
        x(8) = 0
    End Sub
    ''' <summary>
    ''' The order here must mirror PreCall. Evaluate calls this first so every equation reads the
    ''' current iterate.
    ''' </summary>
    Sub GetValues()
        w.m2 = x(1)
        w.m3 = x(2)
        w.c = x(3)
        cBa = x(4)
        cBb = x(5)
        r.m2 = x(6)
        r.m3 = x(7)
        r.c = x(8)
    End Sub
    Public Overrides Sub Evaluate()
        Dim theConcentrations As New ArrayList

        'Get the variables into meaningful names
        GetValues()
        ' Equation for w
        '     1 - element 'extract' concentration, which is cFa, constant
        theConcentrations.Clear()
        theConcentrations.Add(w.c)
        theConcentrations.Add(0)
        f(1) = theIsotherm.Gradient(1, 1, theConcentrations) - w.m2
        f(2) = theIsotherm.Equilibrium(0, theConcentrations) - w.m2 * w.c - (w.m3 - w.m2) * cFa

        ' Equation for b
        theConcentrations.Clear()
        theConcentrations.Add(cBa)
        theConcentrations.Add(cBb)
        f(3) = theIsotherm.Equilibrium(0, theConcentrations) - w.m3 * cBa
        ' Keeps cBa/cBb in the feed ratio cFa/cFb, so cFa and cFb must be nonzero; with the
        ' defaults 5 and 5 this forces cBb = cBa.
        f(4) = cBa * cFb / cFa - cBb
        f(5) = w.m3 + (theIsotherm.Equilibrium(1, theConcentrations) - w.m3 * cBb) / cFb - w.m2

        ' Equation for r
        Intercept = w.m3 - Math.Max(eta1, eta2) * w.m2
        f(6) = Math.Max(eta1, eta2) * r.m2 + Intercept - r.m3

        ' Equation for a
        '      1 - element 'extract' concentration, which is cFa, constant
        theConcentrations.Clear()
        theConcentrations.Add(r.c)
        theConcentrations.Add(0)
        f(7) = theIsotherm.Gradient(0, 0, theConcentrations) - r.m2
        f(8) = theIsotherm.Equilibrium(0, theConcentrations) - r.m2 * r.c - (r.m3 - r.m2) * cFa

        'Indicates that Evaluate subroutine has been called since the last Norm calc: either Norm(x) or FDJac(x).
        IsEvaluated = True
    End Sub
    Public Overrides Sub PostCall()
        Dim theConcentrations As New ArrayList
        Dim i As Integer, theArray As ArrayList, apoint As PlaneSolution.PlanePoint

        ' Set up the array of x-y points which are used for plotting the solution.
        xMin = System.Math.Min(w.m2, b.m2) - PlanePadFactor * (System.Math.Max(a.m2, w.m3) - System.Math.Min(w.m2, b.m2))
        yMin = xMin ' set up for a square space
        xMax = System.Math.Max(a.m2, w.m3) + PlanePadFactor * (System.Math.Max(a.m2, w.m3) - System.Math.Min(w.m2, b.m2))
        yMax = xMax ' set up for a square space

        PlotPoints = New ArrayList
        With PlotPoints
            'First, control the extract and raffinate coordinates
            .Add(a)
            .Add(b)
            ' Next, slide the second ordered concentrations in from the countercurrent equilibrium section
            For i = 1 To 10
                apoint.c = (i / 10) * w.c
                ' theArray refers to the same list as theConcentrations, so the isotherm calls
                ' below see the new values; setting theArray to Nothing leaves the list intact.
                theArray = theConcentrations : theArray.Clear() : theArray.Add(apoint.c) : theArray.Add(0) : theArray = Nothing
                apoint.m2 = theIsotherm.Gradient(1, 1, theConcentrations)
                apoint.m3 = (theIsotherm.Equilibrium(0, theConcentrations) + apoint.m2 * (cFa - apoint.c)) / cFa
                .Add(apoint)
            Next i
            'Last slide from the mean concentration of the countercurrent equilbrium section through the first ordered locus
            For i = 10 To 1 Step -1
                apoint.c = (i / 10) * r.c
                theArray = theConcentrations : theArray.Clear() : theArray.Add(apoint.c) : theArray.Add(0) : theArray = Nothing
                apoint.m2 = theIsotherm.Gradient(0, 0, theConcentrations)
                apoint.m3 = (theIsotherm.Equilibrium(0, theConcentrations) + apoint.m2 * (cFa - apoint.c)) / cFa
                .Add(apoint)
            Next i
        End With
    End Sub
    Public Overrides Sub EvaluateBounds(ByVal thePoint As PlaneSolution.PlanePoint)
        m1min = theIsotherm.Henry(0)
        ' With ep = 0.21 this is about -0.266.
        m4min = -ep / (1 - ep)
        Dim theSolver As New GlobalConvergeNewton
        Dim theFunc As New NonLinearM4
        With theFunc
            .theIsotherm = theIsotherm
            .m2 = thePoint.m2
            .m3 = thePoint.m3
            .cFb = cFb
        End With

        With theSolver
            ' A True result from Solve is treated as failure, and m4max falls back to 0.
            If .Solve(theFunc) Then
                'Failure to solve
                m4max = 0
            Else
                'Solution successful
                m4max = theFunc.m4
            End If
        End With
        theFunc = Nothing
        theSolver = Nothing

        m1opt = m1min
        m2opt = w.m2
        m3opt = w.m3
        m4opt = m4max
    End Sub
End Class
''' <summary>
''' Two unknowns, cRb and m4, at a fixed (m2, m3). f(1) ties m4 to the isotherm ratio at cRb, and
''' f(2) is the balance between the m3-m4 and m3-m2 flows.
''' </summary>
Public Class NonLinearM4
    Inherits VecFunc
    Public theIsotherm As IsothermForm
    Public m2 As Double = 0
    Public m3 As Double = 0
    Public m4 As Double = 0
    Public cFb As Double = 0
    Public cRb As Double = 0

    Public Sub New()
        MyBase.New()
        n = 2
    End Sub
    Public Overrides Sub PreCall()
        x(1) = cFb
        x(2) = m3
    End Sub
    Public Overrides Sub Evaluate()
        Dim theConcentrations As New ArrayList
        'Get the variables into meaningful names
        cRb = x(1)
        m4 = x(2)
        ' Equation for w
        theConcentrations.Add(0)
        theConcentrations.Add(cRb)
        ' A cRb of zero divides by zero here.
        f(1) = theIsotherm.Equilibrium(1, theConcentrations) / cRb - m4
        f(2) = (m3 - m4) * cRb - (m3 - m2) * cFb
    End Sub
    Public Overrides Sub PostCall()

    End Sub
End Class
End Namespace
