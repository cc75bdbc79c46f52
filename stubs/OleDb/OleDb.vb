' STAND-IN for the Access database engine (Jet OLE DB), which Mono does not implement: the
' System.Data.OleDb members that Access_Helper, Access_DataSaver and AllContacts_Access call,
' compiled into SMSDeliverer only off Windows. The connection string's Data Source file is a SQLite
' database; the SQL goes to it through stubs/SqliteBridge.vb, bound by position as OLE DB binds.
' OleDbType is the framework's own enum.
Imports System.Data.Common
Imports Mono.Data.Sqlite
Imports SqliteBridge

Namespace Global.System.Data.OleDb

    Public NotInheritable Class OleDbConnection
        Inherits BridgeConnection

        Public Sub New(ByVal ConStr As String)
            MyBase.New(ConStr)
        End Sub

        ''' <summary>
        ''' The Data Source file must exist, as Jet wants it; backslashes become slashes.
        ''' </summary>
        Protected Overrides Function SqliteConnectionString() As String
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = ConnectionString
            Return "Data Source=" & b("Data Source").ToString.Replace("\", "/") & ";FailIfMissing=True"
        End Function

        Protected Overrides Function NewTransaction(ByVal Trans As SqliteTransaction) As IDbTransaction
            Return New OleDbTransaction(Me, Trans)
        End Function
    End Class

    Public NotInheritable Class OleDbTransaction
        Inherits BridgeTransaction

        Friend Sub New(ByVal Conn As IDbConnection, ByVal Trans As SqliteTransaction)
            MyBase.New(Conn, Trans)
        End Sub
    End Class

    Public NotInheritable Class OleDbCommand
        Inherits BridgeCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal Sql As String, ByVal Conn As OleDbConnection)
            CommandText = Sql
            Connection = Conn
        End Sub

        Protected Overrides ReadOnly Property BindsByPosition As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    Public NotInheritable Class OleDbParameter
        Inherits BridgeParameter

        Public Sub New()
        End Sub

        Public Sub New(ByVal Name As String, ByVal Value As Object)
            ParameterName = Name
            Me.Value = Value
        End Sub

        Public Sub New(ByVal Name As String, ByVal Type As OleDbType)
            ParameterName = Name
            OleDbType = Type
        End Sub

        Public Sub New(ByVal Name As String, ByVal Type As OleDbType, ByVal Size As Integer)
            Me.New(Name, Type)
            Me.Size = Size
        End Sub

        Public Property OleDbType As OleDbType
    End Class

    Public NotInheritable Class OleDbDataAdapter
        Inherits BridgeAdapter

        Public Sub New(ByVal SelectCommand As OleDbCommand)
            MyBase.New(SelectCommand)
        End Sub

        Public Sub New(ByVal Sql As String, ByVal ConStr As String)
            MyBase.New(New OleDbCommand(Sql, New OleDbConnection(ConStr)))
        End Sub
    End Class

    ''' <summary>
    ''' Gives the adapter the insert, update and delete commands of its table's primary key.
    ''' </summary>
    Public NotInheritable Class OleDbCommandBuilder
        Private _Inner As SqliteCommandBuilder

        Public Sub New(ByVal Adapter As OleDbDataAdapter)
            _Inner = New SqliteCommandBuilder(Adapter.Inner)
        End Sub
    End Class
End Namespace
