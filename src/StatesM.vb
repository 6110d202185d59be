''' <summary>
''' One stored model state: the variable's name and its value in current units.
''' </summary>
Friend Class StateInfo

    Private mvarName As String
    Private mvarValue As Double

    Public Property Value() As Double
        Get
            Value = mvarValue
        End Get
        Set
            mvarValue = Value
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

Friend Class StatesInfo
    Implements System.Collections.IEnumerable

    Private mCol As Collection

    Public Function Add(Name As String, Value As Double, Optional sKey As String = "") As StateInfo
        Dim objNewMember As StateInfo
        objNewMember = New StateInfo

        objNewMember.Name = Name
        objNewMember.Value = Value

        ' An empty key adds the state unkeyed, so it can then be reached only by index.
        If Len(sKey) = 0 Then
            mCol.Add(objNewMember)
        Else
            mCol.Add(objNewMember, sKey)
        End If

        Add = objNewMember
        objNewMember = Nothing
    End Function

    Public Function GetEnumerator() As Collections.IEnumerator Implements Collections.IEnumerable.GetEnumerator
        GetEnumerator = mCol.GetEnumerator
    End Function

    Public Sub New()
        MyBase.New()
        mCol = New Collection
    End Sub

End Class
