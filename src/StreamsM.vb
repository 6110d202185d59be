''' <summary>
''' Stream holds a name, a direction string and an initial and a current port number as plain
''' values. Streams wraps a Visual Basic Collection of these. Add builds a Stream from its arguments
''' and stores it, with a key only when a non-empty key is given. Item, Remove, Count and
''' enumeration pass straight through to that collection. The constructor creates the collection, so
''' each of these members needs it to have run first.
''' </summary>
Friend Class Stream

    Private mvarName As String
    Private mvarInitialPort As Short

    Private mvarCurrentPort As Short

    Private mvarDirection As String

    Public Property Direction() As String
        Get
            Direction = mvarDirection
        End Get
        Set
            mvarDirection = Value
        End Set
    End Property

    Public Property CurrentPort() As Short
        Get
            CurrentPort = mvarCurrentPort
        End Get
        Set
            mvarCurrentPort = Value
        End Set
    End Property

    Public Property InitialPort() As Short
        Get
            InitialPort = mvarInitialPort
        End Get
        Set
            mvarInitialPort = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Name = mvarName
        End Get
        Set
            mvarName = Value
        End Set
    End Property

End Class

Friend Class Streams
    Implements System.Collections.IEnumerable

    Private mCol As Collection

    ''' <summary>
    ''' Returns the stored object, so the caller can change its ports later. A duplicate non-empty
    ''' key makes Collection.Add throw, and then nothing is stored.
    ''' </summary>
    Public Function Add(Name As String, Direction As String, InitialPort As Short, CurrentPort As Short, Optional sKey As String = "") As Stream
        Dim objNewMember As Stream
        objNewMember = New Stream

        objNewMember.Name = Name
        objNewMember.Direction = Direction
        objNewMember.InitialPort = InitialPort
        objNewMember.CurrentPort = CurrentPort

        If Len(sKey) = 0 Then
            mCol.Add(objNewMember)
        Else
            mCol.Add(objNewMember, sKey)
        End If

        Add = objNewMember
        objNewMember = Nothing
    End Function

    Public Function Exist(Name As String) As Boolean
        Dim objMember As Stream
        For Each objMember In mCol
            ' Like treats Name as a pattern, so "in*" matches "input". The first match ends the
            ' search, and an empty collection gives False.
            If objMember.Name Like Name Then
                Exist = True
                Exit Function
            End If
        Next objMember
        Exist = False
    End Function

    ''' <summary>
    ''' An Integer index is one-based, while a String looks up the key given to Add.
    ''' </summary>
    Default Public ReadOnly Property Item(vntIndexKey As Object) As Stream
        Get
            Item = mCol(vntIndexKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = mCol.Count()
        End Get
    End Property

    Public Sub Clear()
        ' Always removes index 1, because Collection indices start at 1, until the count reaches
        ' zero.
        Do While mCol.Count() > 0
            mCol.Remove(1)
        Loop
    End Sub

    Private Sub Class_Initialize_Renamed()
        mCol = New Collection
    End Sub

    Public Function GetEnumerator() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
        GetEnumerator = mCol.GetEnumerator
    End Function

    Public Sub Remove(ByRef vntIndexKey As Object)
        mCol.Remove(vntIndexKey)
    End Sub


    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        mCol = Nothing
    End Sub

End Class
