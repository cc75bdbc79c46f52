' Implements the same DBHelper contract for SQL Server. Each call opens its own SqlConnection from
' the stored string, prepares a SqlCommand through PrepareCommand and runs it. PrepareCommand
' handles opening the connection, resetting parameters, the timeout and the optional transaction
' in one place. ExecuteDataset, ExecuteNonQuery and ExecuteScalar close the connection before
' returning. ExecuteReader hands the connection to the reader, and the list overload commits or
' rolls back its statements together.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Data.SqlClient

Public Class SQLServer_Helper
    Implements DBHelper
    Private _ConStr As String
    Public Sub New(ByVal ConStr As String)
        _ConStr = ConStr
    End Sub
    Public Function GetDbConnection() As IDbConnection Implements DBHelper.GetDbConnection
        Return New SqlConnection(_ConStr)
    End Function

    Public Sub PrepareCommand(cmd As IDbCommand, conn As IDbConnection, cmdText As String, p As Object(), Optional trans As IDbTransaction = Nothing) Implements DBHelper.PrepareCommand
        If conn.State <> ConnectionState.Open Then
            conn.Open()
        End If
        cmd.Parameters.Clear()
        cmd.Connection = conn
        cmd.CommandType = CommandType.Text
        cmd.CommandText = cmdText
        ' 5 * 60 gives 300 seconds, replacing SqlCommand's default of 30.
        cmd.CommandTimeout = 5 * 60
        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        If p IsNot Nothing Then
            Dim i As Integer = 0
            For i = 0 To p.Length - 1
                cmd.Parameters.Add(p(i))
            Next
        End If
    End Sub

    Public Function ExecuteDataset(cmdText As String, p As Object()) As DataSet Implements DBHelper.ExecuteDataset
        Dim ds As New DataSet()
        Dim cmd As New SqlCommand()
        Using conn = GetDbConnection()
            PrepareCommand(cmd, conn, cmdText, p)
            Dim adp As New SqlDataAdapter(cmd)
            ' The connection is already open, so Fill leaves it open. The Using block closes it,
            ' and the filled DataSet stays usable afterward.
            adp.Fill(ds)
        End Using
        Return ds
    End Function

    Public Function ExecuteNonQuery(cmdText As String, p As Object()) As Integer Implements DBHelper.ExecuteNonQuery
        Dim cmd As New SqlCommand()
        Dim trans As SqlTransaction = Nothing
        Using conn = GetDbConnection()
            PrepareCommand(cmd, conn, cmdText, p, trans)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Sub ExecuteNonQuery(cmdText As List(Of String), p As List(Of Object())) Implements DBHelper.ExecuteNonQuery
        Dim cmd As New SqlCommand()
        Dim trans As SqlTransaction = Nothing
        Using conn = GetDbConnection()
            ' The connection is opened here because BeginTransaction needs an open connection;
            ' PrepareCommand then finds it open and leaves it as it is.
            conn.Open()
            trans = conn.BeginTransaction()
            Try
                For i As Integer = 0 To cmdText.Count - 1
                    PrepareCommand(cmd, conn, cmdText(i), p(i), trans)
                    cmd.ExecuteNonQuery()
                Next
                trans.Commit()
            Catch ex As Exception
                ' The failed statement's parameters are let go, so that a retried batch can add
                ' them to another command.
                cmd.Parameters.Clear()
                ' Rollback undoes the statements already run in this transaction, not just the one
                ' that failed.
                trans.Rollback()
                Throw ex
            End Try
        End Using
    End Sub

    Public Function ExecuteReader(cmdText As String, p As Object()) As IDataReader Implements DBHelper.ExecuteReader
        Dim cmd As New SqlCommand()
        Dim conn = GetDbConnection()
        Try
            PrepareCommand(cmd, conn, cmdText, p)
            Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Catch ex As Exception
            ' Closing here covers failures that happen before a reader exists, since only a
            ' returned reader can close the connection later.
            conn.Close()
            Throw
        End Try
    End Function

    Public Function ExecuteScalar(cmdText As String, p As Object()) As Object Implements DBHelper.ExecuteScalar
        Dim cmd As New SqlCommand()
        Using conn = GetDbConnection()
            PrepareCommand(cmd, conn, cmdText, p)
            ' Returns the first column of the first row, or Nothing when the query returns no
            ' rows.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function CreateParmeter(Name As String, value As Object) As IDataParameter Implements DBHelper.CreateParmeter
        ' This constructor lets SqlClient infer the parameter type from the value.
        Return New SqlParameter(Name, value)
    End Function

    Public Function CreateParmeter(Name As String, type As DbType) As IDataParameter Implements DBHelper.CreateParmeter
        Dim p As New SqlParameter()
        p.ParameterName = Name
        p.DbType = type
        Return p
    End Function
End Class
