Option Strict Off
Option Explicit On
Namespace TriangleTheory
''' <summary>
''' Registry of quantities keyed through a SortedList, so keys must be mutually comparable. Adding
''' an existing key returns Nothing and keeps the stored entry.
''' </summary>
Public Class UnitsOfMeasurement
    Private mPhysicalQuantities As System.Collections.SortedList
    Public Function Add(ByVal theQuantity As Object, ByVal theBaseUnits As String) As PhysicalQuantity
        If mPhysicalQuantities.ContainsKey(theQuantity) Then
            Return Nothing
        Else
            Dim nPQ As New PhysicalQuantity(theBaseUnits)
            mPhysicalQuantities.Add(theQuantity, nPQ) : Return nPQ
        End If
    End Function
    Sub New()
        mPhysicalQuantities = New System.Collections.SortedList
    End Sub
    ''' <summary>
    ''' Returns Nothing for an unknown name.
    ''' </summary>
    Default Public ReadOnly Property Quantity(ByVal theQuantity As String) As PhysicalQuantity
        Get
            If mPhysicalQuantities.ContainsKey(theQuantity) Then
                Return CType(mPhysicalQuantities.Item(theQuantity), PhysicalQuantity)
            Else
                Return Nothing
            End If
        End Get
    End Property
End Class
''' <summary>
''' The base unit is always the first valid unit. Each other unit stores factors to base: base =
''' Multiplier * value + Offset.
''' </summary>
Public Class PhysicalQuantity
    Private mBaseUnits As String
    Private mFactors As New System.Collections.SortedList
    Private mValidUnits As System.Collections.ArrayList
    Sub New(ByVal theBaseUnits As String)
        mBaseUnits = theBaseUnits
        mValidUnits = New System.Collections.ArrayList
        mValidUnits.Add(theBaseUnits)
    End Sub
    ''' <summary>
    ''' For a unit already present nothing is stored or added, and the default Factors value is
    ''' returned.
    ''' </summary>
    Public Function Add(ByVal theUnits As String, ByVal theFactors As ConversionFactor.Factors) As ConversionFactor.Factors
        If mFactors.ContainsKey(theUnits) Then
        Else
            mValidUnits.Add(theUnits)
            Dim cFactors As ConversionFactor.Factors
            cFactors = theFactors
            mFactors.Add(theUnits, cFactors) : Return cFactors
        End If
    End Function
    ''' <summary>
    ''' With old factors Multiplier 2 and Offset 3, a value of 5 becomes base 13. New factors
    ''' Multiplier 4 and Offset 1 then give (13 - 1) / 4 = 3.
    ''' </summary>
    Public Function Convert(ByVal theValue As Double, ByVal theOldUnits As String _
    , ByVal theNewUnits As String) As Double
        ' Since precision is an issue in using offset factors for conversions
        ' in a triangle diagram, first get the value to convert to the base units
        ' (the unit used in the equations) from the old units.  Once at the base
        ' units, then use the new units to pick up the offset that is needed.
        ' Of course, if one of the units is the base unit, there is no need for
        ' any conversion at all, because the conversion factors are=1,0 always.

        ' First check to see if the old units and new units are common to the
        ' valid units.  If not, return a very large negative number.
        ' (Really should raise an error for such conditions)
        Dim oldValidUnit As Boolean, newValidUnit As Boolean, BaseValue As Double
        Dim aFactors As ConversionFactor.Factors
        ' The literal "BaseUnits" is accepted as an alias for the base unit.
        oldValidUnit = (theOldUnits.Equals("BaseUnits") Or mValidUnits.Contains(theOldUnits))
        newValidUnit = (theNewUnits.Equals("BaseUnits") Or mValidUnits.Contains(theNewUnits))
        If Not (oldValidUnit And newValidUnit) Then
            ' Sentinel for unknown units, so callers must test for it.
            Return -9.0E+20
        Else
        End If

        ' This is converting from old units to basevalue
        If (theOldUnits.Equals("BaseUnits") Or theOldUnits.Equals(mBaseUnits)) Then
            ' Already has all of the parameters needed to convert directly to basevalue
            BaseValue = theValue
        Else
            ' Need to pick up the factors to use with the theOldUnits parameter
            aFactors = mFactors.Item(theOldUnits)
            BaseValue = aFactors.Multiplier * theValue + aFactors.Offset
        End If

        ' This is converting from basevalue to new units
        If (theNewUnits.Equals("BaseUnits") Or theNewUnits.Equals(mBaseUnits)) Then
            ' Already has all of the parameters needed to convert directly to basevalue
            Return BaseValue
        Else
            ' Need to pick up the offset value to use with the theNewUnits parameter
            aFactors = mFactors.Item(theNewUnits)
            ' The Multiplier of the new unit must be nonzero.
            Return (BaseValue - aFactors.Offset) / aFactors.Multiplier
        End If

    End Function
    Public ReadOnly Property ValidUnits() As System.Collections.ArrayList
        Get
            ' Returns a copy in the same order, so callers cannot change the internal list.
            Dim aFactors As New System.Collections.ArrayList, i As Integer
            If mValidUnits.Count > 0 Then
                With mValidUnits
                    For i = 0 To .Count - 1
                        aFactors.Add(.Item(i))
                    Next i
                End With
            End If
            Return aFactors
        End Get
    End Property
    Public ReadOnly Property BaseUnits() As String
        Get
            Return mBaseUnits
        End Get
    End Property
End Class
Public Class ConversionFactor
    Public Structure Factors
        Dim Multiplier As Double, Offset As Double
        Public Sub New(ByVal theMultiplier As Double, ByVal theOffset As Double)
            Multiplier = theMultiplier
            Offset = theOffset
        End Sub
    End Structure
    Private mFactors As Factors
    Sub New(ByVal theFactors As Factors)
        mFactors = theFactors
    End Sub
    Public ReadOnly Property ConversionFactors() As Factors
        Get
            Return mFactors
        End Get
    End Property
End Class
End Namespace
