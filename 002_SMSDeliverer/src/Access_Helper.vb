' Runs text SQL against an OLE DB data source through the DBHelper contract, building a new
' connection from the stored connection string on every call. Each execute method goes through
' PrepareCommand, which opens the connection if needed, clears old parameters, sets the timeout
' and an optional transaction, and then attaches caller-built parameter objects such as those from
' CreateParmeter. Using blocks close the connection before each method returns, except in
' ExecuteReader, where the returned reader owns it. The list overload of ExecuteNonQuery runs
' several statements as one transaction.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Common
Imports System.Data.OleDb

Public Class Access_Helper
    Implements DBHelper
    ''' <summary>
    ''' Only the connection string is kept, so no connection outlives a single call.
    ''' </summary>
    Private _ConStr As String
    Public Sub New(ByVal ConStr As String)
        _ConStr = ConStr
    End Sub
    Public Function GetDbConnection() As IDbConnection Implements DBHelper.GetDbConnection
        Return New OleDbConnection(_ConStr)
    End Function

    Public Sub PrepareCommand(cmd As IDbCommand, conn As IDbConnection, cmdText As String, p As Object(), Optional trans As IDbTransaction = Nothing) Implements DBHelper.PrepareCommand
        ' The connection is opened only when it is closed, so the batch method can open it and
        ' begin a transaction before calling this.
        If conn.State <> ConnectionState.Open Then
            conn.Open()
        End If
        ' Clearing first matters when one command object is reused across statements, as the batch
        ' method does; without it, the previous statement's parameters would pile up.
        cmd.Parameters.Clear()
        cmd.Connection = conn
        cmd.CommandText = cmdText
        cmd.CommandType = CommandType.Text
        cmd.CommandTimeout = 5 * 60

        If trans IsNot Nothing Then
            cmd.Transaction = trans
        End If

        If p IsNot Nothing Then
            Dim i As Integer = 0
            ' OLE DB binds parameters by position rather than by name, so p must list them in the
            ' same order as their placeholders in cmdText.
            For i = 0 To p.Length - 1
                cmd.Parameters.Add(p(i))
            Next
        End If
    End Sub

    Public Function ExecuteDataset(cmdText As String, p As Object()) As DataSet Implements DBHelper.ExecuteDataset
        Dim ds As New DataSet()
        Dim cmd As New OleDbCommand()
        Using conn = GetDbConnection()
            PrepareCommand(cmd, conn, cmdText, p)
            Dim adp As New OleDbDataAdapter(cmd)
            adp.Fill(ds)
        End Using
        Return ds
    End Function

    Public Function ExecuteNonQuery(cmdText As String, p As Object()) As Integer Implements DBHelper.ExecuteNonQuery
        Dim cmd As New OleDbCommand()
        Dim trans As OleDbTransaction = Nothing
        Using conn = GetDbConnection()
            PrepareCommand(cmd, conn, cmdText, p, trans)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Sub ExecuteNonQuery(cmdText As List(Of String), p As List(Of Object())) Implements DBHelper.ExecuteNonQuery
        Dim cmd As New OleDbCommand()
        Dim trans As OleDbTransaction = Nothing
        Using conn = GetDbConnection()
            conn.Open()
            trans = conn.BeginTransaction()
            Try
                ' cmdText and p are walked together by index, so p needs an entry for each
                ' statement, and a Nothing entry means that statement has no parameters.
                For i As Integer = 0 To cmdText.Count - 1
                    PrepareCommand(cmd, conn, cmdText(i), p(i), trans)
                    cmd.ExecuteNonQuery()
                Next
                trans.Commit()
            Catch ex As Exception
                ' The failed statement's parameters are let go, so that a retried batch can add
                ' them to another command.
                cmd.Parameters.Clear()
                trans.Rollback()
                Throw ex
            End Try
        End Using
    End Sub

    Public Function ExecuteReader(cmdText As String, p As Object()) As IDataReader Implements DBHelper.ExecuteReader
        Dim cmd As New OleDbCommand()
        Dim conn = GetDbConnection()
        Try
            PrepareCommand(cmd, conn, cmdText, p)
            ' With CloseConnection, closing the reader also closes the connection, so the caller
            ' must close or dispose the reader.
            Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
        Catch ex As Exception
            conn.Close()
            Throw
        End Try
    End Function

    Public Function ExecuteScalar(cmdText As String, p As Object()) As Object Implements DBHelper.ExecuteScalar
        Dim cmd As New OleDbCommand()
        Using conn = GetDbConnection()
            PrepareCommand(cmd, conn, cmdText, p)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function CreateParmeter(Name As String, ByVal value As Object) As IDataParameter Implements DBHelper.CreateParmeter
        Dim p As New OleDbParameter()
        With p
            .ParameterName = Name
            ' Every value is sent as a variable-length Unicode string, whatever its .NET type.
            .OleDbType = OleDbType.VarWChar
            .Value = value
        End With
        Return p
    End Function

    Public Function CreateParmeter(Name As String, type As DbType) As IDataParameter Implements DBHelper.CreateParmeter
        Dim p As New OleDbParameter()
        p.ParameterName = Name
        p.DbType = type
        Return p
    End Function
End Class
