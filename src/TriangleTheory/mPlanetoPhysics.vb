' Models the m2–m3 plane of a four-zone process and converts between m values and physical flow
' rates. PlaneSolution holds the shared state that subclasses fill in through the VecFunc PreCall,
' Evaluate and PostCall hooks: the isotherm, cFa and cFb, porosities, column size and the points
' a, b and w. EvaluateOperatingCondition turns UserOperatingPoint into zone and stream rates
' directly. EvaluateOperatingPoint goes the other way by handing a SolveOperatingPoint system to
' GlobalConvergeNewton. PlaneStiochiometric computes its points in closed form from three Henry
' constants and builds the plot path in PostCall.
Option Strict Off
Option Explicit On
Namespace TriangleTheory
Public Class PlaneSolution
    Inherits VecFunc

    'Structure definitions
    Public Structure PlanePoint
        Dim m2 As Double, m3 As Double, c As Double
        Public Sub New(ByVal m2Value As Double, ByVal m3Value As Double, ByVal cValue As Double)
            m2 = m2Value
            m3 = m3Value
            c = cValue
        End Sub
        ''' <summary>
        ''' Leaves c at 0 for points that only mark a position in the m2–m3 plane.
        ''' </summary>
        Public Sub New(ByVal m2Value As Double, ByVal m3Value As Double)
            m2 = m2Value : m3 = m3Value : c = 0
        End Sub
    End Structure
    Public Structure OperatingPoint
        Dim m1 As Double, m2 As Double, m3 As Double, m4 As Double
        Public Sub New(ByVal m1Value As Double, ByVal m2Value As Double, ByVal m3Value As Double, ByVal m4Value As Double)
            m1 = m1Value
            m2 = m2Value
            m3 = m3Value
            m4 = m4Value
        End Sub
    End Structure
    Public Structure OperatingCondition
        Dim Qd As Double, Qe As Double, Qf As Double, Qr As Double, Qrec As Double, dt As Double
        Dim Q1 As Double, Q2 As Double, Q3 As Double, Q4 As Double
        ''' <summary>
        ''' Only the six stream and time values are set here, so Q1 to Q4 start at zero; a Zone1 to
        ''' Zone4 constraint in EvaluateOperatingCondition needs them assigned first or it divides
        ''' by zero.
        ''' </summary>
        Public Sub New(ByVal QdValue As Double, ByVal QeValue As Double, ByVal QfValue As Double, ByVal QrValue As Double, ByVal QrecValue As Double, ByVal dtValue As Double)
            Qd = QdValue
            Qe = QeValue
            Qf = QfValue
            Qr = QrValue
            Qrec = QrecValue
            dt = dtValue
        End Sub
    End Structure

    Public theIsotherm As IsothermForm
    ''' <summary>
    ''' PlanePadFactor widens the plot window by 10% of its span on each side, as used in PostCall.
    ''' </summary>
    Public Const CurveSteps As Integer = 10, PlanePadFactor As Double = 0.1
    ''' <summary>
    ''' (-1, -1, -1) marks a point not yet computed; subclasses overwrite these in PreCall or from
    ''' the solved unknowns.
    ''' </summary>
    Public a As New PlanePoint(-1, -1, -1), b As New PlanePoint(-1, -1, -1)
    Public w As New PlanePoint(-1, -1, -1)
    Public PlotPoints As ArrayList
    Public xMin As Double = 0
    Public xMax As Double = 0
    Public yMin As Double = 0
    Public yMax As Double = 0
    Public m1min As Double = 0
    Public m4min As Double = 0, m4max As Double = 0
    Public m1opt As Double = 0
    Public m2opt As Double = 0
    Public m3opt As Double = 0, m4opt As Double = 0
    ''' <summary>
    ''' Offset is added to every m value before it becomes a flow rate, both in
    ''' EvaluateOperatingCondition and in SolveOperatingPoint.
    ''' </summary>
    Public IsEvaluated As Boolean = False, Offset As Double = 0
    Public cFa As Double = 5, cFb As Double = 5, ep As Double = 0.21, ei As Double = 0.42
    ''' <summary>
    ''' et and BV are computed once from the initial ei, ep, L and dia; both evaluate methods
    ''' recompute them so that later edits to those fields take effect.
    ''' </summary>
    Public et As Double = ei + (1 - ei) * ep
    Public rhop As Double = 1490
    Public rhof As Double = 7
    Public UserOperatingPoint As New OperatingPoint(-1, -1, -1, -1)
    ''' <summary>
    ''' With the defaults, BV = 50·π·1.273² ≈ 254.6 and et = 0.42 + 0.58·0.21 ≈ 0.5418.
    ''' </summary>
    Public L As Double = 50, dia As Double = 2.546, BV As Double = (L * Math.PI * (dia / 2) ^ 2), MassBasedIsotherm As Boolean = False
    ''' <summary>
    ''' Does nothing here; PlaneNonLinear overrides it to fill m1min, m4min, m4max and the optimum m
    ''' values.
    ''' </summary>
    Public Overridable Sub EvaluateBounds(ByVal thePoint As PlaneSolution.PlanePoint)

    End Sub
    Public Enum ConstraintType
        SwitchTime
        DesorbentRate
        ExtractRate
        FeedRate
        RaffinateRate
        RecycleRate
        Zone1
        Zone2
        Zone3
        Zone4
    End Enum
    ''' <summary>
    ''' Takes dt from the one rate named by theConstraint, then derives every zone and stream rate
    ''' from UserOperatingPoint and that dt, writing them back through theOperatingCondition. Each
    ''' zone rate is BV·((m+Offset)(1−et)+et)/dt, so each stream rate is the difference of two such
    ''' terms. Always returns True.
    ''' </summary>
    Public Function EvaluateOperatingCondition(ByRef theOperatingCondition As OperatingCondition, ByVal theConstraint As ConstraintType) As Boolean
        ' Evaluate the operating point conditions
        et = ei + ep * (1.0# - ei)
        BV = L * Math.PI * (dia / 2.0#) ^ 2
        'Evaluate all column flow rates, then evaluate any mode-specific flow rates
        With UserOperatingPoint
            ' SwitchTime keeps the caller's dt; the other cases invert the rate formula. Example
            ' with defaults, m1=3, m4=0, Offset=0 and Qd=10: dt = (487.8 − 137.9)/10 ≈ 35.0.
            Select Case theConstraint
                Case Is = ConstraintType.SwitchTime
                Case Is = ConstraintType.DesorbentRate
                    theOperatingCondition.dt = (BV * ((.m1 + Offset) * (1.0# - et) + et) - BV * ((.m4 + Offset) * (1.0# - et) + et)) / theOperatingCondition.Qd
                Case Is = ConstraintType.ExtractRate
                    theOperatingCondition.dt = (BV * ((.m1 + Offset) * (1.0# - et) + et) - BV * ((.m2 + Offset) * (1.0# - et) + et)) / theOperatingCondition.Qe
                Case Is = ConstraintType.FeedRate
                    theOperatingCondition.dt = (BV * ((.m3 + Offset) * (1.0# - et) + et) - BV * ((.m2 + Offset) * (1.0# - et) + et)) / theOperatingCondition.Qf
                Case Is = ConstraintType.RaffinateRate
                    theOperatingCondition.dt = (BV * ((.m3 + Offset) * (1.0# - et) + et) - BV * ((.m4 + Offset) * (1.0# - et) + et)) / theOperatingCondition.Qr
                Case Is = ConstraintType.RecycleRate
                    ' The recycle rate equals zone 4's rate, hence a single term.
                    theOperatingCondition.dt = (BV * ((.m4 + Offset) * (1.0# - et) + et)) / theOperatingCondition.Qrec
                Case Is = ConstraintType.Zone1
                    theOperatingCondition.dt = (BV * ((.m1 + Offset) * (1.0# - et) + et)) / theOperatingCondition.Q1
                Case Is = ConstraintType.Zone2
                    theOperatingCondition.dt = (BV * ((.m2 + Offset) * (1.0# - et) + et)) / theOperatingCondition.Q2
                Case Is = ConstraintType.Zone3
                    theOperatingCondition.dt = (BV * ((.m3 + Offset) * (1.0# - et) + et)) / theOperatingCondition.Q3
                Case Is = ConstraintType.Zone4
                    theOperatingCondition.dt = (BV * ((.m4 + Offset) * (1.0# - et) + et)) / theOperatingCondition.Q4
            End Select
            'Evaluate the zone mixture flow rates, then may specify almost any constraint
            theOperatingCondition.Q1 = (BV * ((.m1 + Offset) * (1.0# - et) + et)) / theOperatingCondition.dt
            theOperatingCondition.Q2 = (BV * ((.m2 + Offset) * (1.0# - et) + et)) / theOperatingCondition.dt
            theOperatingCondition.Q3 = (BV * ((.m3 + Offset) * (1.0# - et) + et)) / theOperatingCondition.dt
            theOperatingCondition.Q4 = (BV * ((.m4 + Offset) * (1.0# - et) + et)) / theOperatingCondition.dt
            'Evaluate the specific stream flow rates
            theOperatingCondition.Qd = theOperatingCondition.Q1 - theOperatingCondition.Q4
            theOperatingCondition.Qe = theOperatingCondition.Q1 - theOperatingCondition.Q2
            theOperatingCondition.Qf = theOperatingCondition.Q3 - theOperatingCondition.Q2
            theOperatingCondition.Qr = theOperatingCondition.Q3 - theOperatingCondition.Q4
            theOperatingCondition.Qrec = theOperatingCondition.Q4
        End With
        Return True
    End Function
    Public Enum FreeVariableType
        DesorbentRate
        ExtractRate
        FeedRate
        RaffinateRate
    End Enum
    ''' <summary>
    ''' Solves the nine-equation SolveOperatingPoint system with dt and the non-free stream rates
    ''' held at the caller's values, yielding m1 to m4, Q1 to Q4 and the chosen free stream rate. If
    ''' the solve reports failure, returns False and leaves UserOperatingPoint and
    ''' theOperatingCondition unchanged.
    ''' </summary>
    Public Function EvaluateOperatingPoint(ByRef theOperatingCondition As OperatingCondition, ByVal theFreeVariable As FreeVariableType) As Boolean
        ' The user inputs the operating conditions to meet the desired
        ' conditions, the d, e, f, r, q will be calculated accordingly.

        ' The model is evaluated here to determine d, e, f, r, q.  The operating
        ' points are dictated by the theory, so it is meaningless to allow
        ' the user to select d, e, f, r, q with the exception of initial values
        Dim theConditionSolver As New SolveOperatingPoint
        Dim AConvergeNewton As New GlobalConvergeNewton
        ' Evaluate the operating point conditions
        et = ei + ep * (1.0# - ei)
        BV = L * Math.PI * (dia / 2.0#) ^ 2
        With theConditionSolver
            .BV = BV
            .et = et
            .Offset = Offset
            ' OperatingCondition is a structure, so the solver works on its own copy; results
            ' reach the caller only through the assignment on success. UserOperatingPoint is not
            ' passed, so m1 to m4 start from the solver's default of 1 each.
            .UserOperatingCondition = theOperatingCondition
            .UserFreeVariable = theFreeVariable
        End With
        ' Solve returns True on failure, hence the inverted branch.
        If AConvergeNewton.Solve(theConditionSolver) Then
            Return False
        Else
            UserOperatingPoint = theConditionSolver.UserOperatingPoint : theOperatingCondition = theConditionSolver.UserOperatingCondition : Return True
        End If
    End Function

End Class
''' <summary>
''' Residual system for EvaluateOperatingPoint. Unknowns x(1..4) are m1..m4, x(5..8) are Q1..Q4, and
''' x(9) is whichever stream rate UserFreeVariable names. dt, Qrec and the other three stream rates
''' stay fixed.
''' </summary>
Public Class SolveOperatingPoint
    Inherits VecFunc
    Public BV As Double = 0, Offset As Double = 0, et As Double = 0
    Public UserOperatingPoint As New PlaneSolution.OperatingPoint(1, 1, 1, 1)
    Public UserOperatingCondition As New PlaneSolution.OperatingCondition(0, 0, 0, 0, 0, 0)
    Public UserFreeVariable As PlaneSolution.FreeVariableType = PlaneSolution.FreeVariableType.DesorbentRate
    Sub New()
        MyBase.New()
        n = 9
    End Sub
    ''' <summary>
    ''' Seeds the iteration from the stored point and condition; the Select covers every
    ''' FreeVariableType member, so x(9) is always set.
    ''' </summary>
    Public Overrides Sub PreCall()
        'These are the initial values for the iteration
        With UserOperatingPoint
            x(1) = .m1
            x(2) = .m2
            x(3) = .m3
            x(4) = .m4
        End With
        With UserOperatingCondition
            x(5) = .Q1
            x(6) = .Q2
            x(7) = .Q3
            x(8) = .Q4
            Select Case UserFreeVariable
                Case Is = PlaneSolution.FreeVariableType.DesorbentRate
                    x(9) = .Qd
                Case Is = PlaneSolution.FreeVariableType.ExtractRate
                    x(9) = .Qe
                Case Is = PlaneSolution.FreeVariableType.FeedRate
                    x(9) = .Qf
                Case Is = PlaneSolution.FreeVariableType.RaffinateRate
                    x(9) = .Qr
            End Select
        End With

    End Sub
    ''' <summary>
    ''' Copies x into the structures first so the residuals below read the current unknowns; stream
    ''' rates not chosen as free keep their input values and act as fixed targets.
    ''' </summary>
    Public Overrides Sub Evaluate()

        With UserOperatingPoint
            .m1 = x(1)
            .m2 = x(2)
            .m3 = x(3)
            .m4 = x(4)
        End With
        With UserOperatingCondition
            .Q1 = x(5)
            .Q2 = x(6)
            .Q3 = x(7)
            .Q4 = x(8)
            Select Case UserFreeVariable
                Case Is = PlaneSolution.FreeVariableType.DesorbentRate
                    .Qd = x(9)
                Case Is = PlaneSolution.FreeVariableType.ExtractRate
                    .Qe = x(9)
                Case Is = PlaneSolution.FreeVariableType.FeedRate
                    .Qf = x(9)
                Case Is = PlaneSolution.FreeVariableType.RaffinateRate
                    .Qr = x(9)
            End Select
        End With

        ' Evaluate the operating point conditions

        f(1) = BV * ((UserOperatingPoint.m1 + Offset) * (1 - et) + et) / UserOperatingCondition.dt - UserOperatingCondition.Q1
        ' Like f(1), each zone residual is zero when Qj equals the rate implied by mj at the fixed
        ' dt, the same formula EvaluateOperatingCondition uses.
        f(2) = BV * ((UserOperatingPoint.m2 + Offset) * (1 - et) + et) / UserOperatingCondition.dt - UserOperatingCondition.Q2
        f(3) = BV * ((UserOperatingPoint.m3 + Offset) * (1 - et) + et) / UserOperatingCondition.dt - UserOperatingCondition.Q3
        f(4) = BV * ((UserOperatingPoint.m4 + Offset) * (1 - et) + et) / UserOperatingCondition.dt - UserOperatingCondition.Q4
        ' Mass conservation at each node
        ' Assume that the feed is dilute, so no mass balance is needed at f(5)
        f(5) = UserOperatingCondition.Q1 - UserOperatingCondition.Q4 - UserOperatingCondition.Qd
        ' f(5) to f(9) are the node balances; with one stream rate free, the nine residuals match
        ' the nine unknowns.
        f(6) = UserOperatingCondition.Q1 - UserOperatingCondition.Q2 - UserOperatingCondition.Qe
        f(7) = UserOperatingCondition.Q3 - UserOperatingCondition.Q2 - UserOperatingCondition.Qf
        f(8) = UserOperatingCondition.Q3 - UserOperatingCondition.Q4 - UserOperatingCondition.Qr
        f(9) = UserOperatingCondition.Q4 - UserOperatingCondition.Qrec

        With UserOperatingCondition
            x(5) = .Q1
            x(6) = .Q2
            x(7) = .Q3
            x(8) = .Q4
            Select Case UserFreeVariable
                Case Is = PlaneSolution.FreeVariableType.DesorbentRate
                    x(9) = .Qd
                Case Is = PlaneSolution.FreeVariableType.ExtractRate
                    x(9) = .Qe
                Case Is = PlaneSolution.FreeVariableType.FeedRate
                    x(9) = .Qf
                Case Is = PlaneSolution.FreeVariableType.RaffinateRate
                    x(9) = .Qr
            End Select
        End With
        With UserOperatingPoint
            x(1) = .m1
            x(2) = .m2
            x(3) = .m3
            x(4) = .m4
        End With
    End Sub
    ''' <summary>
    ''' Leaves the converged unknowns in UserOperatingPoint and UserOperatingCondition, where
    ''' EvaluateOperatingPoint reads them.
    ''' </summary>
    Public Overrides Sub PostCall()
        With UserOperatingPoint
            .m1 = x(1)
            .m2 = x(2)
            .m3 = x(3)
            .m4 = x(4)
        End With
        With UserOperatingCondition
            .Q1 = x(5)
            .Q2 = x(6)
            .Q3 = x(7)
            .Q4 = x(8)
            Select Case UserFreeVariable
                Case Is = PlaneSolution.FreeVariableType.DesorbentRate
                    .Qd = x(9)
                Case Is = PlaneSolution.FreeVariableType.ExtractRate
                    .Qe = x(9)
                Case Is = PlaneSolution.FreeVariableType.FeedRate
                    .Qf = x(9)
                Case Is = PlaneSolution.FreeVariableType.RaffinateRate
                    .Qr = x(9)
            End Select
        End With
    End Sub
End Class
''' <summary>
''' Builds the plane only from Henry(0), Henry(1), Henry(2) and the feed fractions; PreCall computes
''' every point directly, and the one-unknown system only reproduces omegaF.
''' </summary>
Public Class PlaneStiochiometric
    Inherits PlaneSolution
    Public q As New PlanePoint(-1, -1, -1), r As New PlanePoint(-1, -1, -1)
    Public s As New PlanePoint(-1, -1, -1), t As New PlanePoint(-1, -1, -1)
    ''' <summary>
    ''' Evaluated once at construction from rhop's initial 1490, giving 201.15; changing rhop later
    ''' does not update qm.
    ''' </summary>
    Public qm As Double = 0.135 * rhop
    Private yF() As Double = {0.5, 0.5}, omegaF As Double
    Sub New()
        MyBase.New()
        n = 1
    End Sub
    Public Overrides Sub PreCall()
        ' Feed fractions: cFa = cFb = 5 gives yF = {0.5, 0.5}. cFa + cFb must be nonzero.
        yF = New Double() {cFa / (cFa + cFb), cFb / (cFa + cFb)}
        ' Example: Henry(0)=4, Henry(1)=2 and equal fractions give omegaF = 8/(2+1) ≈ 2.667.
        omegaF = theIsotherm.Henry(0) * theIsotherm.Henry(1) / (theIsotherm.Henry(0) * yF(0) + theIsotherm.Henry(1) * yF(1))

        'Determine the origin and terminii of the tie line(s)
        a.m2 = theIsotherm.Henry(0) / theIsotherm.Henry(2)
        a.m3 = a.m2
        b.m2 = theIsotherm.Henry(1) / theIsotherm.Henry(2)
        b.m3 = b.m2
        ' With that example, w = (0.667, 1.333), a = (1.333, 1.333) and b = (0.667, 0.667).
        w.m2 = omegaF / theIsotherm.Henry(0)
        w.m3 = omegaF / theIsotherm.Henry(1)
        ' omegaF at or below Henry(2) selects the q and r points, otherwise s and t; the unused
        ' pair is reset to (-1, -1, -1). With Henry(2)=3 the example takes the q, r branch, giving
        ' q.m2 = 0.75.
        If omegaF <= theIsotherm.Henry(2) Then
            q.m2 = theIsotherm.Henry(2) / theIsotherm.Henry(0)
            q.m3 = (omegaF * (theIsotherm.Henry(0) - theIsotherm.Henry(1)) - theIsotherm.Henry(2) * (omegaF - theIsotherm.Henry(1))) / (theIsotherm.Henry(1) * (theIsotherm.Henry(0) - omegaF))
            r.m2 = omegaF * (theIsotherm.Henry(2) * (theIsotherm.Henry(0) - theIsotherm.Henry(1)) - omegaF * (theIsotherm.Henry(0) - theIsotherm.Henry(2))) / (theIsotherm.Henry(0) * theIsotherm.Henry(2) * (theIsotherm.Henry(2) - theIsotherm.Henry(1)))
            r.m3 = omegaF ^ 2 / (theIsotherm.Henry(1) * theIsotherm.Henry(2))
            s = New PlanePoint(-1, -1, -1)
            t = New PlanePoint(-1, -1, -1)
        Else
            s.m2 = (omegaF * (theIsotherm.Henry(0) - theIsotherm.Henry(1)) - theIsotherm.Henry(2) * (theIsotherm.Henry(0) - omegaF)) / (theIsotherm.Henry(0) * (omegaF - theIsotherm.Henry(1)))
            s.m3 = theIsotherm.Henry(2) / theIsotherm.Henry(1)
            t.m2 = omegaF ^ 2 / (theIsotherm.Henry(0) * theIsotherm.Henry(2))
            t.m3 = omegaF * (theIsotherm.Henry(2) * (theIsotherm.Henry(0) - theIsotherm.Henry(1)) - omegaF * (theIsotherm.Henry(2) - theIsotherm.Henry(1))) / (theIsotherm.Henry(1) * theIsotherm.Henry(2) * (theIsotherm.Henry(0) - theIsotherm.Henry(2)))
            q = New PlanePoint(-1, -1, -1)
            r = New PlanePoint(-1, -1, -1)
        End If
    End Sub
    ''' <summary>
    ''' The single unknown just converges to omegaF, since every result is already fixed in PreCall.
    ''' </summary>
    Public Overrides Sub Evaluate()
        f(1) = omegaF - x(1)
    End Sub
    Public Overrides Sub PostCall()
        Dim i As Integer, apoint As PlaneSolution.PlanePoint
        ' The window runs from the lower of w.m2 and b.m2 to the higher of a.m2 and w.m3, padded
        ' 10% each side. The example gives a span of 0.667 and limits of 0.6 to 1.4 on both axes.
        xMin = System.Math.Min(w.m2, b.m2) - PlanePadFactor * (System.Math.Max(a.m2, w.m3) - System.Math.Min(w.m2, b.m2))
        yMin = xMin
        'set up for a square
        xMax = System.Math.Max(a.m2, w.m3) + PlanePadFactor * (System.Math.Max(a.m2, w.m3) - System.Math.Min(w.m2, b.m2))
        yMax = xMax
        'set up for a square space
        m1min = theIsotherm.Henry(0) / theIsotherm.Henry(2)
        ' Mass-based isotherms divide by rhop as well. Otherwise, with the defaults, m4min =
        ' −0.2658·7/201.15 ≈ −0.00925.
        If MassBasedIsotherm Then
            m4min = -ep / (1 - ep) * rhof / (rhop * qm)
        Else : m4min = -ep / (1 - ep) * rhof / qm : End If
        m4max = theIsotherm.Henry(1) / theIsotherm.Henry(2)

        m1opt = m1min : m2opt = w.m2 : m3opt = w.m3 : m4opt = m4max
        ' Set up the array of m2-m3 points which are used for plotting the solution.
        PlotPoints = New ArrayList
        ' The path holds 23 points: a, b, ten from b toward r or s, then w, then ten from q or t
        ' toward a. apoint is a structure, so each Add stores its current values, and its c stays
        ' 0.
        With PlotPoints
            'First, the plot starts with the two stable nodes for the system
            .Add(a) : .Add(b)
            '       Next, slide the first ordered concentrations in from the eigenvectors
            For i = 1 To 10
                If omegaF <= theIsotherm.Henry(2) Then
                    ' m3 steps in tenths from b.m3 and reaches r.m3 or s.m3 at i=10; m2 then
                    ' follows from the curve below.
                    apoint.m3 = b.m3 + (r.m3 - b.m3) * i / 10.0#
                Else : apoint.m3 = b.m3 + (s.m3 - b.m3) * i / 10.0# : End If
                apoint.m2 = apoint.m3 - ((System.Math.Sqrt(theIsotherm.Henry(1)) - System.Math.Sqrt(theIsotherm.Henry(2) * apoint.m3)) ^ 2) / (yF(1) * (theIsotherm.Henry(2) - theIsotherm.Henry(1)))
                .Add(apoint)
            Next i
            'Also, slide the last ordered concentrations in from the eigenvectors
            .Add(w)
            ' Counting down, i=10 starts at q.m2 or t.m2 and i=1 stops a tenth of the way short of
            ' a.m2, so this stretch runs toward a.
            For i = 10 To 1 Step -1
                If omegaF <= theIsotherm.Henry(2) Then
                    apoint.m2 = a.m2 - (a.m2 - q.m2) * i / 10.0#
                Else : apoint.m2 = a.m2 - (a.m2 - t.m2) * i / 10.0# : End If
                apoint.m3 = apoint.m2 + ((System.Math.Sqrt(theIsotherm.Henry(0)) - System.Math.Sqrt(theIsotherm.Henry(2) * apoint.m2)) ^ 2) / (yF(0) * (theIsotherm.Henry(0) - theIsotherm.Henry(2)))
                .Add(apoint)
            Next i
        End With
    End Sub
End Class
End Namespace
