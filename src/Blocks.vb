' Keeps Block objects in a keyed Visual Basic Collection and answers lookups and counts over the
' blocks and their streams. Option Compare Text makes every Like test below case-insensitive.
Option Compare Text

Friend Class Blocks
    Implements System.Collections.IEnumerable

    Private mCol As Collection

    ''' <summary>
    ''' Type names that AccumCount searches for as substrings.
    ''' </summary>
    Private mvarAccumTypes As String

    ''' <summary>
    ''' Only stored and returned in this class.
    ''' </summary>
    Private mvarExternalTypes As String


    ''' <summary>
    ''' Name is a Like pattern, so wildcards such as * and ? match; the result stays False when no
    ''' stream of any block matches.
    ''' </summary>
    Public Function StreamExist(ByVal Name As String) As Boolean

        Dim ObjBlk As Block
        Dim ObjStrm As Stream

        For Each ObjBlk In mCol
            For Each ObjStrm In ObjBlk.Streams

                If ObjStrm.Name Like Name Then
                    StreamExist = True
                    Exit Function
                End If
            Next
        Next
    End Function

    Public Property ExternalTypes() As String
        Get

            ExternalTypes = mvarExternalTypes
        End Get
        Set(value As String)

            mvarExternalTypes = value
        End Set
    End Property


    Public Property AccumTypes() As String
        Get

            AccumTypes = mvarAccumTypes
        End Get
        Set(value As String)

            mvarAccumTypes = value
        End Set
    End Property


    ''' <summary>
    ''' The key may be a 1-based position or a string key given to Add.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal vntIndexKey As Object) As Block
        Get
            '05/18/99

            Item = mCol.Item(vntIndexKey)
        End Get
    End Property


    Public ReadOnly Property Count() As Integer
        Get

            Count = mCol.Count()
        End Get
    End Property


    Public Function GetEnumerator() As IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return mCol.GetEnumerator()
    End Function
    '27-Dec-2013: added functions AccumCount StreamCount

    Public Function AccumCount() As Short

        Dim Blk As Block
        Dim iCnt As Short

        For Each Blk In mCol
            ' The type name is wrapped in wildcards, so AccumTypes "TANK,SILO" matches a block of
            ' type "SILO". And does not short-circuit, so Streams is always read, which creates an
            ' empty collection on any block that lacks one.
            If mvarAccumTypes Like "*" & Blk.TypeName_Renamed & "*" _
                And Blk.Streams.Count > 0 Then

                iCnt = iCnt + 1
            End If
        Next

        AccumCount = iCnt
    End Function

    '09/05/98
    '11-sep-2013: made Key a String

    Public Function Exist(ByVal Name As String) As Boolean

        Dim Blk As Block

        ' Matches against each block's Name, not its collection key, which can differ when Add was
        ' given sKey.
        For Each Blk In mCol
            If Blk.Name Like Name Then Exist = True : Exit Function
        Next
    End Function

    Public Function StreamCount() As Short

        Dim Blk As Block
        Dim iCnt As Short

        For Each Blk In mCol

            Dim Strm As Stream
            For Each Strm In Blk.Streams
                ' Short overflows beyond 32767 streams in total.
                iCnt = iCnt + 1

            Next Strm

        Next Blk

        StreamCount = iCnt
    End Function
    '05/18/99
    '11-sep-2013: changed param "sKey" from Short to String

    Public Function Add(ByRef Name As String, ByRef TypeName_Renamed As String, ByRef FlowSpec As String, ByRef PressSpec As String, Optional ByRef sKey As String = "") As Block

        'create a new object
        Dim ObjNewMember As New Block


        'set the properties passed into the method
        ObjNewMember.Name = Name
        ObjNewMember.TypeName_Renamed = TypeName_Renamed
        ObjNewMember.FlowSpec = FlowSpec
        ObjNewMember.PressSpec = PressSpec


        ' Without an explicit key the block name becomes the key; a duplicate key makes
        ' Collection.Add raise an error.
        If Len(sKey) = 0 Then
            mCol.Add(ObjNewMember, Name)
        Else
            mCol.Add(ObjNewMember, sKey)
        End If


        Add = ObjNewMember
        ObjNewMember = Nothing
    End Function


    Public Sub Clear()
        Dim Obj As Block

        For Each Obj In mCol
            '05/18/99
            mCol.Remove(1)

        Next
    End Sub

    '04/05/99

    Public Function CountTypes(ByRef TypeName_Renamed As String) As Short
        Dim Obj As Block

        Dim iCount As Short

        For Each Obj In mCol
            ' The roles are reversed here: each block's type name is the pattern, so a block of
            ' type "PUMP*" is counted for the argument "PUMP2".
            If TypeName_Renamed Like Obj.TypeName_Renamed Then
                iCount = iCount + 1
            End If
        Next


        CountTypes = iCount
    End Function

    Public Sub Remove(ByRef vntIndexKey As Object)

        mCol.Remove(vntIndexKey)
    End Sub


    Private Sub Class_Initialize_Renamed()

        mCol = New Collection
    End Sub


    Public Sub New()
        MyBase.New()
        ' Creates mCol so every other member can use it from the start.
        Class_Initialize_Renamed()
    End Sub


    Private Sub Class_Terminate_Renamed()

        mCol = Nothing
    End Sub
End Class
