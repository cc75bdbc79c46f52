' STAND-IN, shared by the Access engine (stubs/OleDb) and SQL Server (stubs/SqlClient) stand-ins,
' compiled into SMSDeliverer only off Windows: the connection, command, parameter, transaction and
' data adapter that hand the project's SQL to SQLite through Mono.Data.Sqlite, with the Jet and
' T-SQL constructs that the project sends rewritten for SQLite.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.SqliteBridge

    Public Module JetSql
        ''' <summary>
        ''' Rewrites for SQLite: "delete * from", "select top N", right(x,n), format(x,'yyyy-MM-dd'),
        ''' cast(x as date), Jet's cdate(...) (in Jet SQL alone) and true/false. Dates are stored as
        ''' ISO text, so a day is its first ten characters.
        ''' </summary>
        Public Function Rewrite(ByVal Sql As String, ByVal Jet As Boolean) As String
            Const I As RegexOptions = RegexOptions.IgnoreCase
            Sql = Regex.Replace(Sql, "^\s*delete\s+\*\s+from\b", "delete from", I)
            Dim Top As Match = Regex.Match(Sql, "^(\s*select\s+)top\s+(\d+)\s", I)
            If Top.Success Then Sql = Top.Groups(1).Value & Sql.Substring(Top.Length) & " limit " & Top.Groups(2).Value
            Sql = Regex.Replace(Sql, "\bright\(([^,()]+),\s*(\d+)\)", "substr($1,-$2)", I)
            Sql = Regex.Replace(Sql, "\bformat\(([^,()]+),\s*'yyyy-MM-dd'\)", "substr($1,1,10)", I)
            Sql = Regex.Replace(Sql, "\bcast\(([^()]+?)\s+as\s+date\)", "substr($1,1,10)", I)
            If Jet Then Sql = Regex.Replace(Sql, "\bcdate\(((?:[^()]|\([^()]*\))*)\)", "$1", I)
            Return Regex.Replace(Sql, "'[^']*'|\btrue\b|\bfalse\b", _
                Function(m) If(m.Value.StartsWith("'"), m.Value, If(m.Value.ToLower = "true", "1", "0")), I)
        End Function
    End Module

    ''' <summary>
    ''' A connection to the SQLite file that a subclass names from its own connection string.
    ''' </summary>
    Public MustInherit Class BridgeConnection
        Implements IDbConnection
        Friend Inner As SqliteConnection

        Public Sub New(ByVal ConStr As String)
            ConnectionString = ConStr
        End Sub

        ''' <summary>
        ''' The Mono.Data.Sqlite connection string; throws when no database can be had.
        ''' </summary>
        Protected MustOverride Function SqliteConnectionString() As String
        Protected MustOverride Function NewTransaction(ByVal Trans As SqliteTransaction) As IDbTransaction

        Public Property ConnectionString As String Implements IDbConnection.ConnectionString

        Public Sub Open() Implements IDbConnection.Open
            If Inner Is Nothing Then Inner = New SqliteConnection(SqliteConnectionString())
            Inner.Open()
        End Sub

        Public Sub Close() Implements IDbConnection.Close
            If Inner IsNot Nothing Then Inner.Close()
        End Sub

        Public ReadOnly Property State As ConnectionState Implements IDbConnection.State
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, Inner.State)
            End Get
        End Property

        Public Function BeginTransaction() As IDbTransaction Implements IDbConnection.BeginTransaction
            Return NewTransaction(Inner.BeginTransaction())
        End Function

        Public Function BeginTransaction(ByVal il As IsolationLevel) As IDbTransaction Implements IDbConnection.BeginTransaction
            Return NewTransaction(Inner.BeginTransaction(il))
        End Function

        Public Sub ChangeDatabase(ByVal databaseName As String) Implements IDbConnection.ChangeDatabase
            ' Unlike the framework's SqlConnection, which switches to the named catalog,
            ' ChangeDatabase here always throws NotSupportedException.
            Throw New NotSupportedException()
        End Sub

        Public Function CreateCommand() As IDbCommand Implements IDbConnection.CreateCommand
            ' CreateCommand always throws here, whereas SqlConnection and OleDbConnection return a
            ' new command already bound to themselves.
            Throw New NotSupportedException()
        End Function

        Public ReadOnly Property ConnectionTimeout As Integer Implements IDbConnection.ConnectionTimeout
            Get
                ' Fixed at 15 whatever the connection string says, whereas SqlConnection reports
                ' its Connect Timeout value, which is 15 only by default.
                Return 15
            End Get
        End Property

        Public ReadOnly Property Database As String Implements IDbConnection.Database
            Get
                ' Always empty here, whereas SqlConnection reports the name of the current
                ' catalog.
                Return ""
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            If Inner IsNot Nothing Then Inner.Dispose()
        End Sub
    End Class

    Public MustInherit Class BridgeTransaction
        Implements IDbTransaction
        Friend Inner As SqliteTransaction
        Private _Connection As IDbConnection

        Protected Sub New(ByVal Conn As IDbConnection, ByVal Trans As SqliteTransaction)
            _Connection = Conn
            Inner = Trans
        End Sub

        Public Sub Commit() Implements IDbTransaction.Commit
            Inner.Commit()
        End Sub

        Public Sub Rollback() Implements IDbTransaction.Rollback
            Inner.Rollback()
        End Sub

        Public ReadOnly Property Connection As IDbConnection Implements IDbTransaction.Connection
            Get
                Return _Connection
            End Get
        End Property

        Public ReadOnly Property IsolationLevel As IsolationLevel Implements IDbTransaction.IsolationLevel
            Get
                Return Inner.IsolationLevel
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Inner.Dispose()
        End Sub
    End Class

    Public Class BridgeParameter
        Implements IDataParameter
        Public Property ParameterName As String Implements IDataParameter.ParameterName
        Public Property Value As Object Implements IDataParameter.Value
        Public Property DbType As DbType Implements IDataParameter.DbType
        Public Property Direction As ParameterDirection = ParameterDirection.Input Implements IDataParameter.Direction
        Public Property SourceColumn As String Implements IDataParameter.SourceColumn
        Public Property SourceVersion As DataRowVersion = DataRowVersion.Current Implements IDataParameter.SourceVersion
        ''' <summary>
        ''' A longer string value is cut to Size characters when it is sent; 0 leaves it whole.
        ''' </summary>
        Public Property Size As Integer

        Public ReadOnly Property IsNullable As Boolean Implements IDataParameter.IsNullable
            Get
                ' Fixed True here, whereas SqlParameter and OleDbParameter have a settable
                ' IsNullable that defaults to False.
                Return True
            End Get
        End Property
    End Class

    Public Class BridgeParameters
        Inherits ArrayList
        Implements IDataParameterCollection

        Default Public Overloads Property Item(ByVal parameterName As String) As Object Implements IDataParameterCollection.Item
            Get
                Return MyBase.Item(IndexOfName(parameterName))
            End Get
            Set(ByVal value As Object)
                MyBase.Item(IndexOfName(parameterName)) = value
            End Set
        End Property

        Public Function ContainsName(ByVal parameterName As String) As Boolean Implements IDataParameterCollection.Contains
            Return IndexOfName(parameterName) >= 0
        End Function

        Public Function IndexOfName(ByVal parameterName As String) As Integer Implements IDataParameterCollection.IndexOf
            For i As Integer = 0 To Count - 1
                If String.Compare(CType(MyBase.Item(i), IDataParameter).ParameterName, parameterName, True) = 0 Then Return i
            Next
            Return -1
        End Function

        Public Sub RemoveName(ByVal parameterName As String) Implements IDataParameterCollection.RemoveAt
            RemoveAt(IndexOfName(parameterName))
        End Sub
    End Class

    ''' <summary>
    ''' A command whose SQL is rewritten and bound when it runs. Parameters bind by name, or by
    ''' position when BindsByPosition (OLE DB): the n-th placeholder takes the n-th parameter.
    ''' </summary>
    Public MustInherit Class BridgeCommand
        Implements IDbCommand

        Protected MustOverride ReadOnly Property BindsByPosition As Boolean

        Public Property CommandText As String Implements IDbCommand.CommandText
        Public Property CommandTimeout As Integer Implements IDbCommand.CommandTimeout
        ''' <summary>
        ''' CommandTimeout and CommandType are only stored: Prepared never reads them. A stored
        ''' procedure type or a timeout therefore has no effect here, and CommandTimeout starts at 0
        ''' rather than SqlCommand's 30.
        ''' </summary>
        Public Property CommandType As CommandType = CommandType.Text Implements IDbCommand.CommandType
        Public Property Connection As IDbConnection Implements IDbCommand.Connection
        Public Property Transaction As IDbTransaction Implements IDbCommand.Transaction
        Public Property UpdatedRowSource As UpdateRowSource Implements IDbCommand.UpdatedRowSource
        Public ReadOnly Property Parameters As New BridgeParameters

        Private ReadOnly Property ParameterCollection As IDataParameterCollection Implements IDbCommand.Parameters
            Get
                Return Parameters
            End Get
        End Property

        Friend Function Prepared() As SqliteCommand
            Dim n As Integer = -1
            ' OLE DB, the one that binds by position, is the one that speaks Jet SQL.
            Dim Sql As String = JetSql.Rewrite(CommandText, BindsByPosition)
            If BindsByPosition Then Sql = Regex.Replace(Sql, "@\w+", Function(m)
                                                                         n += 1
                                                                         Return "@p" & n
                                                                     End Function)
            Dim Cmd As New SqliteCommand(Sql, CType(Connection, BridgeConnection).Inner)
            If Transaction IsNot Nothing Then Cmd.Transaction = CType(Transaction, BridgeTransaction).Inner
            For i As Integer = 0 To Parameters.Count - 1
                Dim p As BridgeParameter = Parameters(i)
                Dim Name As String = If(BindsByPosition, "@p" & i, If(p.ParameterName.StartsWith("@"), "", "@") & p.ParameterName)
                Dim Value As Object = If(p.Value, DBNull.Value)
                If TypeOf Value Is String AndAlso p.Size > 0 AndAlso Value.Length > p.Size Then Value = Value.Substring(0, p.Size)
                Cmd.Parameters.Add(New SqliteParameter(Name, Value))
            Next
            Return Cmd
        End Function

        Public Function ExecuteNonQuery() As Integer Implements IDbCommand.ExecuteNonQuery
            Using Cmd = Prepared()
                Return Cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object Implements IDbCommand.ExecuteScalar
            Using Cmd = Prepared()
                Return Cmd.ExecuteScalar()
            End Using
        End Function

        Public Function ExecuteReader() As IDataReader Implements IDbCommand.ExecuteReader
            Return Prepared().ExecuteReader()
        End Function

        Public Function ExecuteReader(ByVal behavior As CommandBehavior) As IDataReader Implements IDbCommand.ExecuteReader
            Return Prepared().ExecuteReader(behavior)
        End Function

        Public Function CreateParameter() As IDbDataParameter Implements IDbCommand.CreateParameter
            ' CreateParameter throws here, whereas SqlCommand returns a new SqlParameter, so
            ' callers must construct their parameters directly.
            Throw New NotSupportedException()
        End Function

        ''' <summary>
        ''' Cancel and Prepare do nothing here, unlike the framework commands, which try to stop or
        ''' to prepare the statement on the server.
        ''' </summary>
        Public Sub Cancel() Implements IDbCommand.Cancel
        End Sub

        Public Sub Prepare() Implements IDbCommand.Prepare
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>
    ''' Fills and updates through a SqliteDataAdapter whose select command is the bridge command,
    ''' opening the connection for the call when it is closed.
    ''' </summary>
    Public MustInherit Class BridgeAdapter
        Friend Inner As New SqliteDataAdapter
        Private _Select As BridgeCommand

        Protected Sub New(ByVal SelectCommand As BridgeCommand)
            _Select = SelectCommand
        End Sub

        Public Property MissingSchemaAction As MissingSchemaAction
            Get
                Return Inner.MissingSchemaAction
            End Get
            Set(ByVal value As MissingSchemaAction)
                Inner.MissingSchemaAction = value
            End Set
        End Property

        Public Function Fill(ByVal ds As DataSet) As Integer
            Return Run(Function() Inner.Fill(ds))
        End Function

        Public Function Fill(ByVal ds As DataSet, ByVal srcTable As String) As Integer
            Return Run(Function() Inner.Fill(ds, srcTable))
        End Function

        Public Function Update(ByVal ds As DataSet, ByVal srcTable As String) As Integer
            Return Run(Function() Inner.Update(ds, srcTable))
        End Function

        Private Function Run(ByVal f As Func(Of Integer)) As Integer
            Dim Opened As Boolean = _Select.Connection.State <> ConnectionState.Open
            If Opened Then _Select.Connection.Open()
            Try
                If Inner.SelectCommand Is Nothing Then Inner.SelectCommand = _Select.Prepared()
                Return f()
            Finally
                If Opened Then _Select.Connection.Close()
            End Try
        End Function
    End Class
End Namespace
