' Stand-in for the flowsheet host's variables and units of measurement (part of the host stand-in
' in Host.vb). A variable keeps its value in base units; Value(units) converts.
Option Strict Off

Namespace FlowsheetHost

    ''' <summary>The host's units: each unit has a quantity, a factor and an offset to the quantity's base unit (the first listed).</summary>
    Public Module Units
        Private Const Table As String =
            "time:s=1,min=60,hr=3600;length:m=1,cm=0.01,mm=0.001;" &
            "flow:m3/s=1,l/s=0.001,l/min=1.66666666666667E-05,ml/min=1.66666666666667E-08,ml/s=1E-06,m3/hr=2.77777777777778E-04;" &
            "volume:m3=1,l=0.001,ml=1E-06;conc:kg/m3=1,g/l=1,mg/ml=1,g/cm3=1000;temperature:K=1,C=1@273.15;" &
            "pressure:bar=1,Pa=1E-05,atm=1.01325;fraction:-=1,%=0.01"

        Private ReadOnly known As New Dictionary(Of String, String())(StringComparer.OrdinalIgnoreCase)

        Sub New()
            For Each q As String In Table.Split(";"c)
                Dim quantity As String = q.Split(":"c)(0)
                For Each u As String In q.Split(":"c)(1).Split(","c)
                    Dim f() As String = u.Split("="c)(1).Split("@"c)
                    known(u.Split("="c)(0)) = {quantity, u.Split("="c)(0), f(0), If(f.Length > 1, f(1), "0")}
                Next
            Next
        End Sub

        Private Function Entry(ByVal unit As String) As String()
            If Not known.ContainsKey(unit) Then Throw New ArgumentException("Unknown units " & unit)
            Return known(unit)
        End Function

        Public Function ToBase(ByVal value As Double, ByVal unit As String) As Double
            If unit = "" Then Return value
            Return value * CDbl(Entry(unit)(2)) + CDbl(Entry(unit)(3))
        End Function

        Public Function FromBase(ByVal value As Double, ByVal unit As String) As Double
            If unit = "" Then Return value
            Return (value - CDbl(Entry(unit)(3))) / CDbl(Entry(unit)(2))
        End Function

        ''' <summary>The units of the same quantity as unit, the base unit first.</summary>
        Public Function Alike(ByVal unit As String) As List(Of String)
            If unit = "" Then Return New List(Of String)
            Return known.Values.Where(Function(e) e(0) = Entry(unit)(0)).Select(Function(e) e(1)).ToList()
        End Function
    End Module

    Public Class HostVariable
        Implements IConvertible

        Private ReadOnly Sheet As HostFlowsheet
        Private stored As Object
        Private currentUnits As String = ""
        Public ReadOnly Property Name As String
        Public Property Spec As String = "Free"
        Public Property Kind As String = "variable"
        Public Property IsMatched As Boolean
        Public ReadOnly ValidValues As New List(Of String)
        Friend LowerBase As Double = -1.0E+20
        Friend UpperBase As Double = 1.0E+20

        Public Sub New(ByVal fs As HostFlowsheet, ByVal path As String, ByVal value As Object)
            Sheet = fs
            Name = path
            stored = value
        End Sub

        ''' <summary>A value as the flowsheet file writes it: True/False, a number, {a,b} for a set, else text.</summary>
        Friend Shared Function Parse(ByVal text As String) As Object
            Dim d As Double
            If text.Equals("True", StringComparison.OrdinalIgnoreCase) OrElse text.Equals("False", StringComparison.OrdinalIgnoreCase) Then Return CBool(text)
            If text.StartsWith("{") Then
                Dim s As New StringSet
                s.AddValues(text.Trim("{"c, "}"c).Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) x.Trim()).ToArray())
                Return s
            End If
            If Double.TryParse(text, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then
                If Not text.Contains(".") AndAlso Not text.ToLower.Contains("e") AndAlso Math.Abs(d) < Integer.MaxValue Then Return CInt(d)
                Return d
            End If
            Return text
        End Function

        Private Function Unit(ByVal units As String) As String
            If units Is Nothing OrElse units = "" OrElse currentUnits = "" OrElse units.Equals("BaseUnits", StringComparison.OrdinalIgnoreCase) Then Return ""
            If units.Equals("CurrentUnits", StringComparison.OrdinalIgnoreCase) Then Return currentUnits
            Return units
        End Function

        ''' <summary>The value in base units, or in the units named (CurrentUnits, BaseUnits or a unit).</summary>
        Public Property Value(Optional ByVal units As String = Nothing) As Object
            Get
                If TypeOf stored Is Double OrElse TypeOf stored Is Integer Then
                    If Unit(units) <> "" Then Return FromBase(CDbl(stored), Unit(units))
                End If
                Return stored
            End Get
            Set(ByVal v As Object)
                If TypeOf stored Is Boolean Then
                    stored = CBool(v)
                ElseIf TypeOf stored Is Integer AndAlso Unit(units) = "" Then
                    stored = CInt(v)
                ElseIf TypeOf stored Is Double OrElse TypeOf stored Is Integer Then
                    stored = ToBase(CDbl(v), Unit(units))
                ElseIf TypeOf stored Is StringSet Then
                    stored = New StringSet()
                    CType(stored, StringSet).AddValues(CType(v, IEnumerable).Cast(Of Object)().ToArray())
                Else
                    stored = CStr(v)
                End If
            End Set
        End Property

        ''' <summary>The current units; set to another unit of the same quantity.</summary>
        Public Property Units As String
            Get
                Return currentUnits
            End Get
            Set(ByVal u As String)
                If currentUnits <> "" AndAlso Not Alike(currentUnits).Contains(u) Then Throw New ArgumentException(u & " is not a unit of " & Name)
                currentUnits = Alike(u).FirstOrDefault(Function(x) x.Equals(u, StringComparison.OrdinalIgnoreCase))
            End Set
        End Property

        Friend Sub SetUnits(ByVal u As String)
            Units = u
        End Sub

        Public ReadOnly Property BaseUnits As String
            Get
                Return Alike(currentUnits).FirstOrDefault()
            End Get
        End Property

        ''' <summary>The units this variable may be shown in.</summary>
        Public ReadOnly Property ValidUOMs As List(Of String)
            Get
                Return Alike(currentUnits)
            End Get
        End Property

        Public ReadOnly Property Lower(Optional ByVal units As String = Nothing) As Double
            Get
                Return FromBase(LowerBase, Unit(units))
            End Get
        End Property

        Public ReadOnly Property Upper(Optional ByVal units As String = Nothing) As Double
            Get
                Return FromBase(UpperBase, Unit(units))
            End Get
        End Property

        Public ReadOnly Property IsParameter As Boolean
            Get
                Return Kind.StartsWith("parameter", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public ReadOnly Property IsStateVariable As Boolean
            Get
                Return Kind.Equals("state", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public ReadOnly Property IsAlgebraicVariable As Boolean
            Get
                Return Not IsParameter AndAlso Not IsStateVariable
            End Get
        End Property

        Public ReadOnly Property IsHidden As Boolean
            Get
                Return Kind.EndsWith("hidden", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        Public ReadOnly Property TypeName As String
            Get
                If Not IsParameter Then Return "RealVariable"
                If TypeOf stored Is String Then Return "StringParameter"
                If TypeOf stored Is Boolean Then Return "LogicalParameter"
                If TypeOf stored Is Integer Then Return "IntegerParameter"
                Return "RealParameter"
            End Get
        End Property

        Public Function GetPath() As String
            Return Name
        End Function

        ''' <summary>The path, which the host's UpdateVariables takes.</summary>
        Public Overrides Function ToString() As String
            Return Name
        End Function

        ' A variable used where a plain value is wanted converts as its value.
        Private Function Conv() As IConvertible
            Return CType(stored, IConvertible)
        End Function

        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return Conv.GetTypeCode()
        End Function
        Public Function ToBoolean(ByVal p As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Conv.ToBoolean(p)
        End Function
        Public Function ToChar(ByVal p As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Conv.ToChar(p)
        End Function
        Public Function ToSByte(ByVal p As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Conv.ToSByte(p)
        End Function
        Public Function ToByte(ByVal p As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Conv.ToByte(p)
        End Function
        Public Function ToInt16(ByVal p As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Conv.ToInt16(p)
        End Function
        Public Function ToUInt16(ByVal p As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Conv.ToUInt16(p)
        End Function
        Public Function ToInt32(ByVal p As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Conv.ToInt32(p)
        End Function
        Public Function ToUInt32(ByVal p As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Conv.ToUInt32(p)
        End Function
        Public Function ToInt64(ByVal p As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Conv.ToInt64(p)
        End Function
        Public Function ToUInt64(ByVal p As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Conv.ToUInt64(p)
        End Function
        Public Function ToSingle(ByVal p As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Conv.ToSingle(p)
        End Function
        Public Function ToDouble(ByVal p As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Conv.ToDouble(p)
        End Function
        Public Function ToDecimal(ByVal p As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Conv.ToDecimal(p)
        End Function
        Public Function ToDateTime(ByVal p As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Conv.ToDateTime(p)
        End Function
        Public Overloads Function ToString(ByVal p As IFormatProvider) As String Implements IConvertible.ToString
            Return Conv.ToString(p)
        End Function
        Public Function ToType(ByVal t As Type, ByVal p As IFormatProvider) As Object Implements IConvertible.ToType
            Return Conv.ToType(t, p)
        End Function
    End Class

End Namespace
