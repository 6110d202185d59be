Option Strict Off
Option Explicit On
Namespace TriangleTheory
''' <summary>
''' Linear case. The region of complete separation is the triangle a = (HA, HA), b = (HB, HB) and
''' w = (HB, HA) in closed form, so there is nothing to iterate: the one equation is left at zero
''' and the solver takes the start as converged.
''' </summary>
Public Class PlaneLinear
    Inherits PlaneSolution

    Sub New()
        MyBase.New()
        n = 1
    End Sub
    Public Overrides Sub PreCall()
        'The origin and terminii of the tie line and the vertex of the triangle
        a.m2 = theIsotherm.Henry(0)
        a.m3 = a.m2
        b.m2 = theIsotherm.Henry(1)
        b.m3 = b.m2
        w.m2 = theIsotherm.Henry(1)
        w.m3 = theIsotherm.Henry(0)
    End Sub
    Public Overrides Sub PostCall()
        ' Set up the array of x-y points which are used for plotting the solution.
        xMin = System.Math.Min(w.m2, b.m2) - PlanePadFactor * (System.Math.Max(a.m2, w.m3) - System.Math.Min(w.m2, b.m2))
        yMin = xMin ' set up for a square space
        xMax = System.Math.Max(a.m2, w.m3) + PlanePadFactor * (System.Math.Max(a.m2, w.m3) - System.Math.Min(w.m2, b.m2))
        yMax = xMax ' set up for a square space

        PlotPoints = New ArrayList
        With PlotPoints
            .Add(a)
            .Add(b)
            .Add(w)
        End With
    End Sub
    ''' <summary>
    ''' With a linear isotherm the bounds do not depend on the point: m1 above HA, m4 between
    ''' -ep/(1-ep) and HB.
    ''' </summary>
    Public Overrides Sub EvaluateBounds(ByVal thePoint As PlaneSolution.PlanePoint)
        m1min = theIsotherm.Henry(0)
        m4min = -ep / (1 - ep)
        m4max = theIsotherm.Henry(1)

        m1opt = m1min
        m2opt = w.m2
        m3opt = w.m3
        m4opt = m4max
    End Sub
End Class
End Namespace
