' STAND-IN for a SQL Server, which can't be had here: the System.Data.SqlClient members that
' SQLServer_Helper, Sql_DataSaver and AllContacts_SQL call, compiled into SMSDeliverer only off
' Windows. A Data Source naming this machine (".", "(local)", "localhost", "127.0.0.1", each
' optionally with \instance) opens one SQLite file per Initial Catalog, <catalog>.db, in the folder
' that the environment variable SMSDELIVERER_SQLDATA names (default: SMSDeliverer\SqlServer under
' the user's local application data); any other Data Source fails to connect. The SQL goes to it
' through stubs/SqliteBridge.vb, bound by name. SqlDbType is the framework's own enum.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite
Imports SqliteBridge

Namespace Global.System.Data.SqlClient

    Public NotInheritable Class SqlConnection
        Inherits BridgeConnection

        Public Sub New(ByVal ConStr As String)
            MyBase.New(ConStr)
        End Sub

        Protected Overrides Function SqliteConnectionString() As String
            Dim b As New DbConnectionStringBuilder()
            b.ConnectionString = ConnectionString
            Dim Server As String = If(b.ContainsKey("Data Source"), b("Data Source").ToString, "")
            If Array.IndexOf(New String() {".", "(local)", "localhost", "127.0.0.1"}, Server.Split("\"c)(0).Trim.ToLower) < 0 Then
                Throw New InvalidOperationException("A network-related error occurred while establishing a connection to SQL Server: server '" & Server & "' was not found.")
            End If
            Dim Folder As String = Environment.GetEnvironmentVariable("SMSDELIVERER_SQLDATA")
            If String.IsNullOrEmpty(Folder) Then
                Folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "SMSDeliverer", "SqlServer")
            End If
            Directory.CreateDirectory(Folder)
            Dim Catalog As String = If(b.ContainsKey("Initial Catalog"), b("Initial Catalog").ToString, "master")
            Return "Data Source=" & Path.Combine(Folder, Catalog & ".db")
        End Function

        Protected Overrides Function NewTransaction(ByVal Trans As SqliteTransaction) As IDbTransaction
            Return New SqlTransaction(Me, Trans)
        End Function
    End Class

    Public NotInheritable Class SqlTransaction
        Inherits BridgeTransaction

        Friend Sub New(ByVal Conn As IDbConnection, ByVal Trans As SqliteTransaction)
            MyBase.New(Conn, Trans)
        End Sub
    End Class

    Public NotInheritable Class SqlCommand
        Inherits BridgeCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal Sql As String, ByVal Conn As SqlConnection)
            CommandText = Sql
            Connection = Conn
        End Sub

        Protected Overrides ReadOnly Property BindsByPosition As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public NotInheritable Class SqlParameter
        Inherits BridgeParameter

        Public Sub New()
        End Sub

        Public Sub New(ByVal Name As String, ByVal Value As Object)
            ParameterName = Name
            Me.Value = Value
        End Sub

        Public Sub New(ByVal Name As String, ByVal Type As SqlDbType)
            ParameterName = Name
            SqlDbType = Type
        End Sub

        Public Sub New(ByVal Name As String, ByVal Type As SqlDbType, ByVal Size As Integer)
            Me.New(Name, Type)
            Me.Size = Size
        End Sub

        Public Property SqlDbType As SqlDbType
    End Class

    Public NotInheritable Class SqlDataAdapter
        Inherits BridgeAdapter

        Public Sub New(ByVal SelectCommand As SqlCommand)
            MyBase.New(SelectCommand)
        End Sub

        Public Sub New(ByVal Sql As String, ByVal ConStr As String)
            MyBase.New(New SqlCommand(Sql, New SqlConnection(ConStr)))
        End Sub
    End Class

    ''' <summary>
    ''' Gives the adapter the insert, update and delete commands of its table's primary key.
    ''' </summary>
    Public NotInheritable Class SqlCommandBuilder
        Private _Inner As SqliteCommandBuilder

        Public Sub New(ByVal Adapter As SqlDataAdapter)
            _Inner = New SqliteCommandBuilder(Adapter.Inner)
        End Sub
    End Class
End Namespace
