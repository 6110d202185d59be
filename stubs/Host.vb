' Stand-in for the flowsheet host program that loads VALDETOR as a plug-in (not to be had here).
' It holds the blocks, streams, ports and variables of a plain text flowsheet file in memory and
' answers from them; names match without regard to case. It simulates nothing: what a real host
' would do beyond holding values (open a view, show help, log a message, run) is written as one
' line to standard output and kept in Application.Calls, so that a run shows what was asked.
Option Strict Off

Imports System.Dynamic
Imports System.IO
Imports System.Text.RegularExpressions

Namespace FlowsheetHost

    ''' <summary>The host's application object: the root that every block reaches as .Application.</summary>
    Public Class HostApplication
        Public ReadOnly Calls As New List(Of String)
        Public Property Name As String = "FlowsheetHost"
        Public Property Version As String = "38.0"
        Public ReadOnly Property Simulation As HostSimulation

        Public Sub New()
            Simulation = New HostSimulation(Me)
        End Sub

        ''' <summary>Reads a flowsheet file into a new application.</summary>
        Public Shared Function Load(ByVal file As String) As HostApplication
            Dim app As New HostApplication
            app.Simulation.Flowsheet.Read(file)
            Return app
        End Function

        Public Sub Report(ByVal text As String)
            Calls.Add(text)
            Console.WriteLine("host: " & text)
        End Sub

        Public Sub Msg(ByVal text As Object)
            Report("Msg " & CStr(text))
        End Sub

        Public Sub DoEvents()
            System.Windows.Forms.Application.DoEvents()
        End Sub
    End Class

    Public Class HostSimulation
        Public ReadOnly Property Application As HostApplication
        Public ReadOnly Property Flowsheet As HostFlowsheet
        Public Property State As String = "Ready"
        Public Property RunMode As String = "Dynamic"
        Public Property Time As Double = 0
        Public Property CommunicationInterval As Double = 0.1

        Public Sub New(ByVal app As HostApplication)
            Application = app
            Flowsheet = New HostFlowsheet(app)
        End Sub

        Public Sub LaunchFormView(ByVal path As String)
            Application.Report("LaunchFormView " & path)
        End Sub

        Public Sub ShowContextHelp(ByVal fileAndWindow As String, ByVal id As Object)
            Application.Report("ShowContextHelp " & fileAndWindow & " " & CStr(id))
        End Sub

        Public Sub Restart()
            Application.Report("Restart")
        End Sub
    End Class

    ''' <summary>
    ''' A block, stream, port, the Global block or a sub-model such as Column_(1): its variables
    ''' and sub-models are reached as late-bound members, e.g. B1.Nodes or B1.Column_(1).C(2,"A").
    ''' </summary>
    Public Class HostModel
        Inherits DynamicObject

        Protected ReadOnly Sheet As HostFlowsheet
        Public ReadOnly Property GetPath As String
        Public Property TypeName As String

        Public Sub New(ByVal fs As HostFlowsheet, ByVal path As String, ByVal type As String)
            Sheet = fs
            GetPath = path
            TypeName = type
            ComponentList = New HostComponentList(fs)
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return GetPath
            End Get
        End Property

        Public Overridable ReadOnly Property Application As HostApplication
            Get
                Return Sheet.Application
            End Get
        End Property

        ''' <summary>The component list this model works with, one of the flowsheet's lists.</summary>
        Public ReadOnly Property ComponentList As HostComponentList

        Public Function Resolve(ByVal relPath As String) As HostVariable
            Return Sheet.Resolve(GetPath & "." & relPath)
        End Function

        Public Function FindMatchingVariables(ByVal pattern As String) As List(Of HostVariable)
            Return Sheet.FindMatchingVariables(GetPath & "." & pattern)
        End Function

        Public Sub UpdateVariables(Optional ByVal path As String = "")
        End Sub

        Public Function NewStringSet() As StringSet
            Return New StringSet
        End Function

        Public Sub CopyVariablesToClipboard(ByVal paths As Object)
            Application.Report("CopyVariablesToClipboard " & String.Join(";", CType(paths, Object()).Select(Function(p) CStr(p))))
        End Sub

        ' Block methods of the real host; the stand-in only tells that they were asked for.
        Public Sub Initialize_Unit()
            Application.Report(GetPath & ".Initialize_Unit")
        End Sub

        Public Sub SetZones()
            Application.Report(GetPath & ".SetZones")
        End Sub

        Public Sub RestoreIdentical()
            Application.Report(GetPath & ".RestoreIdentical")
        End Sub

        Public Sub ReplicateIdentical()
            Application.Report(GetPath & ".ReplicateIdentical")
        End Sub

        Public Sub RateInitial_2_Initial()
            Application.Report(GetPath & ".RateInitial_2_Initial")
        End Sub

        Public Sub Initial_2_RateInitial()
            Application.Report(GetPath & ".Initial_2_RateInitial")
        End Sub

        ''' <summary>A variable or sub-model named <c>member(args)</c> under this model, or Nothing.</summary>
        Public Function Member(ByVal name As String, ByVal args() As Object) As Object
            Dim path As String = GetPath & "." & name
            ' A variable called with units alone, as B1.Ei("BaseUnits"), is the variable itself.
            If args IsNot Nothing AndAlso args.Length = 1 AndAlso {"BaseUnits", "CurrentUnits"}.Contains(CStr(args(0)), StringComparer.OrdinalIgnoreCase) Then
                Dim v As HostVariable = TryCast(Sheet.Find(path), HostVariable)
                If v IsNot Nothing Then Return v
            End If
            If args IsNot Nothing AndAlso args.Length > 0 Then
                path &= "(" & String.Join(",", args.Select(Function(a) CStr(a))) & ")"
            End If
            Return Sheet.Find(path)
        End Function

        Public Overrides Function TryInvokeMember(ByVal binder As InvokeMemberBinder, ByVal args() As Object, ByRef result As Object) As Boolean
            result = Member(binder.Name, args)
            Return result IsNot Nothing
        End Function

        Public Overrides Function TryGetMember(ByVal binder As GetMemberBinder, ByRef result As Object) As Boolean
            result = Member(binder.Name, Nothing)
            Return result IsNot Nothing
        End Function

        Public Overrides Function TrySetMember(ByVal binder As SetMemberBinder, ByVal value As Object) As Boolean
            Dim v As HostVariable = TryCast(Member(binder.Name, Nothing), HostVariable)
            If v IsNot Nothing Then v.Value = value
            Return v IsNot Nothing
        End Function

        Public Overrides Function ToString() As String
            Return GetPath
        End Function
    End Class

    ''' <summary>A stream: a model with the ports it joins.</summary>
    Public Class HostStream
        Inherits HostModel

        Public FromPort As HostPort
        Public ToPort As HostPort

        Public Sub New(ByVal fs As HostFlowsheet, ByVal path As String, ByVal type As String)
            MyBase.New(fs, path, type)
        End Sub

        Public ReadOnly Property InputConnected As Boolean
            Get
                Return FromPort IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property OutputConnected As Boolean
            Get
                Return ToPort IsNot Nothing
            End Get
        End Property

        ''' <summary>The name of the block at the stream's source end, "" when that end is open.</summary>
        Public ReadOnly Property InputBlockName As String
            Get
                Return If(FromPort Is Nothing, "", FromPort.GetPath.Split("."c)(0))
            End Get
        End Property

        ''' <summary>The name of the block at the stream's destination end, "" when that end is open.</summary>
        Public ReadOnly Property OutputBlockName As String
            Get
                Return If(ToPort Is Nothing, "", ToPort.GetPath.Split("."c)(0))
            End Get
        End Property
    End Class

    ''' <summary>A block's port, e.g. B1.Process_In, with the streams connected to it.</summary>
    Public Class HostPort
        Inherits HostModel

        Public ReadOnly Connection As New List(Of HostStream)

        Public Sub New(ByVal fs As HostFlowsheet, ByVal path As String)
            MyBase.New(fs, path, "Port")
        End Sub

        ''' <summary>The names of the connected streams, as the set-valued variable ConnectionSet.</summary>
        Public ReadOnly Property ConnectionSet As HostVariable
            Get
                Dim names As New StringSet
                names.AddRange(Connection.Select(Function(s) s.Name))
                Return New HostVariable(Sheet, GetPath & ".ConnectionSet", names)
            End Get
        End Property
    End Class

    ''' <summary>A set of strings, as the host's set-valued variables hold.</summary>
    Public Class StringSet
        Inherits List(Of String)

        Public Sub AddValues(ByVal ParamArray values() As Object)
            For Each v As Object In values
                If Not Contains(CStr(v)) Then Add(CStr(v))
            Next
        End Sub
    End Class

    ''' <summary>
    ''' The component list of a block or of the flowsheet: Value names one of the flowsheet's lists,
    ''' the first declared until it is set; ValidValues names them all.
    ''' </summary>
    Public Class HostComponentList
        Private ReadOnly Sheet As HostFlowsheet
        Private listName As String

        Public Sub New(ByVal fs As HostFlowsheet)
            Sheet = fs
        End Sub

        Public Property Value As String
            Get
                Return If(listName, Sheet.ComponentLists.Keys.FirstOrDefault())
            End Get
            Set(ByVal name As String)
                If Not Sheet.ComponentLists.ContainsKey(name) Then Throw New ArgumentException("No component list named " & name)
                listName = name
            End Set
        End Property

        Public ReadOnly Property Components As List(Of String)
            Get
                Dim list As List(Of String) = Nothing
                If Value IsNot Nothing Then Sheet.ComponentLists.TryGetValue(Value, list)
                Return If(list, New List(Of String))
            End Get
        End Property

        Public ReadOnly Property ValidValues As List(Of String)
            Get
                Return Sheet.ComponentLists.Keys.ToList()
            End Get
        End Property
    End Class

    Public Class HostCollection(Of T As HostModel)
        Implements IEnumerable(Of T)

        Private ReadOnly items As New List(Of T)

        Public Sub Add(ByVal item As T)
            items.Add(item)
        End Sub

        ''' <summary>The member named by its path, or by its position from 1; an unknown name throws, as the host does.</summary>
        Default Public ReadOnly Property Item(ByVal key As Object) As T
            Get
                If TypeOf key Is String Then
                    Dim found As T = items.FirstOrDefault(Function(o) String.Equals(o.GetPath, CStr(key), StringComparison.OrdinalIgnoreCase))
                    If found Is Nothing Then Throw New ArgumentException("No object named " & CStr(key))
                    Return found
                End If
                Return items(CInt(key) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return items.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.GetEnumerator()
        End Function
    End Class

    Public Class HostFlowsheet
        Public ReadOnly Property Application As HostApplication
        Public ReadOnly Blocks As New HostCollection(Of HostModel)
        Public ReadOnly Streams As New HostCollection(Of HostStream)
        Public ReadOnly ComponentLists As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly ComponentList As HostComponentList
        Public ReadOnly Property [Global] As HostModel

        Private ReadOnly variables As New Dictionary(Of String, HostVariable)
        Private ReadOnly models As New Dictionary(Of String, HostModel)

        Public Sub New(ByVal app As HostApplication)
            Application = app
            ComponentList = New HostComponentList(Me)
            [Global] = New HostModel(Me, "Global", "Global")
        End Sub

        Public ReadOnly Property TypeName As String
            Get
                Return "Flowsheet"
            End Get
        End Property

        Public ReadOnly Property GetPath As String
            Get
                Return "Flowsheet"
            End Get
        End Property

        Friend Shared Function Key(ByVal path As String) As String
            Return path.Replace("""", "").Replace(" ", "").ToLowerInvariant()
        End Function

        ''' <summary>The variable at a path such as B1.Initial_Inlet_Port("F1"), or Nothing.</summary>
        Public Function Resolve(ByVal path As String) As HostVariable
            Dim v As HostVariable = Nothing
            variables.TryGetValue(Key(path), v)
            Return v
        End Function

        ''' <summary>The variable, port or sub-model at a path, or Nothing when there is none.</summary>
        Friend Function Find(ByVal path As String) As Object
            Dim k As String = Key(path)
            Dim v As HostVariable = Nothing
            If variables.TryGetValue(k, v) Then Return v
            Dim m As HostModel = Nothing
            If models.TryGetValue(k, m) Then Return m
            If variables.Keys.Any(Function(p) p.StartsWith(k & ".")) Then Return New HostModel(Me, path, "SubModel")
            Return Nothing
        End Function

        ''' <summary>The variables whose path matches: ~ stands for any text, * for any text within one name.</summary>
        Public Function FindMatchingVariables(ByVal pattern As String) As List(Of HostVariable)
            Dim re As New Regex("^" & Regex.Escape(Key(pattern)).Replace("~", ".*").Replace("\*", "[^.]*") & "$")
            Return variables.Where(Function(p) re.IsMatch(p.Key)).Select(Function(p) p.Value).ToList()
        End Function

        Public Sub UpdateVariables(Optional ByVal path As String = "")
        End Sub

        Public Sub DisableIncrementalUpdate()
        End Sub

        Public Sub EnableIncrementalUpdate()
        End Sub

        Private Function Port(ByVal path As String) As HostPort
            If path = "-" Then Return Nothing
            Dim m As HostModel = Nothing
            If Not models.TryGetValue(Key(path), m) Then
                m = New HostPort(Me, path)
                models(Key(path)) = m
            End If
            Return CType(m, HostPort)
        End Function

        ''' <summary>
        ''' Reads a flowsheet file (format in the README): components, blocks, streams, ports with no
        ''' stream yet and variables, one a line.
        ''' </summary>
        Public Sub Read(ByVal file As String)
            For Each raw As String In System.IO.File.ReadAllLines(file)
                Dim line As String = raw.Trim()
                If line = "" OrElse line.StartsWith("#") Then Continue For
                Dim words() As String = line.Split({" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                Select Case words(0).ToLowerInvariant()
                    Case "components"
                        ' components [<list name>:] A B C; a list with no name is "Default"
                        Dim named As Boolean = words.Length > 1 AndAlso words(1).EndsWith(":")
                        ComponentLists(If(named, words(1).TrimEnd(":"c), "Default")) = words.Skip(If(named, 2, 1)).ToList()
                    Case "block"
                        Dim b As New HostModel(Me, words(1), words(2))
                        If words.Length > 3 Then b.ComponentList.Value = words(3)
                        Blocks.Add(b)
                        models(Key(words(1))) = b
                    Case "stream"
                        Dim s As New HostStream(Me, words(1), words(2))
                        s.FromPort = Port(words(3))
                        s.ToPort = Port(words(4))
                        If s.FromPort IsNot Nothing Then s.FromPort.Connection.Add(s)
                        If s.ToPort IsNot Nothing Then s.ToPort.Connection.Add(s)
                        Streams.Add(s)
                        models(Key(words(1))) = s
                    Case "port"
                        Port(words(1))
                    Case Else
                        AddVariable(line)
                End Select
            Next
            ' A port's variables are matched once a stream is connected to the port.
            For Each p As HostPort In models.Values.OfType(Of HostPort)()
                For Each v As HostVariable In FindMatchingVariables(p.GetPath & ".~")
                    v.IsMatched = p.Connection.Count > 0
                Next
            Next
        End Sub

        ' path = value | units=cm | spec=Fixed | valid=a,b | lower=0 | upper=1 | kind=parameter
        Private Sub AddVariable(ByVal line As String)
            Dim parts() As String = line.Split("|"c)
            Dim eq As Integer = parts(0).IndexOf("="c)
            Dim path As String = parts(0).Substring(0, eq).Trim()
            Dim v As New HostVariable(Me, path, HostVariable.Parse(parts(0).Substring(eq + 1).Trim()))
            For Each part As String In parts.Skip(1)
                Dim i As Integer = part.IndexOf("="c)
                Dim value As String = part.Substring(i + 1).Trim()
                Select Case part.Substring(0, i).Trim().ToLowerInvariant()
                    Case "units" : v.SetUnits(value)
                    Case "spec" : v.Spec = value
                    Case "valid" : v.ValidValues.AddRange(value.Split(","c).Select(Function(s) s.Trim()))
                    Case "lower" : v.LowerBase = CDbl(value)
                    Case "upper" : v.UpperBase = CDbl(value)
                    Case "kind" : v.Kind = value
                End Select
            Next
            ' Values and bounds in the file are in the variable's units.
            v.Value(v.Units) = v.Value
            v.LowerBase = Units.ToBase(v.LowerBase, v.Units)
            v.UpperBase = Units.ToBase(v.UpperBase, v.Units)
            variables(Key(path)) = v
        End Sub
    End Class

End Namespace
