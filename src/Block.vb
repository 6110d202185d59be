''' <summary>
''' Holds one block's name, type name, flow spec and pressure spec as plain strings, and owns a
''' Streams collection of its streams. The Streams getter builds an empty collection on first read,
''' so code such as Blocks can enumerate or count a block's streams without a null check. Assigning
''' Nothing through the setter only lasts until the next read, which creates a fresh empty
''' collection.
''' </summary>
Friend Class Block
    Private mvarName As String
    Private mvarTypeName As String
    Private mvarFlowSpec As String
    Private mvarPressSpec As String


    Private mvarStreams As Streams





    Public Property Streams() As Streams
        Get

            If mvarStreams Is Nothing Then
                mvarStreams = New Streams
            End If

            Streams = mvarStreams
        End Get
        Set(value As Streams)

            mvarStreams = value
        End Set
    End Property


    Public Property PressSpec() As String
        Get

            PressSpec = mvarPressSpec
        End Get
        Set(value As String)

            mvarPressSpec = value
        End Set
    End Property


    Public Property FlowSpec() As String
        Get

            FlowSpec = mvarFlowSpec
        End Get
        Set(value As String)

            mvarFlowSpec = value
        End Set
    End Property


    Public Property TypeName_Renamed() As String
        Get

            TypeName_Renamed = mvarTypeName
        End Get
        Set(value As String)

            mvarTypeName = value
        End Set
    End Property


    Public Property Name() As String
        Get

            Name = mvarName
        End Get
        Set(value As String)

            mvarName = value
        End Set
    End Property


    Private Sub Class_Terminate_Renamed()

        mvarStreams = Nothing
    End Sub
End Class
