''' <summary>
''' Declares a provider-neutral database access contract on the System.Data interfaces. Callers pass
''' command text with an object array of parameters and get back a DataSet, reader, scalar or
''' affected-row count. PrepareCommand accepts an optional transaction, and one ExecuteNonQuery
''' overload takes lists of command texts and parameter arrays.
''' </summary>
Public Interface DBHelper
    Function GetDbConnection() As IDbConnection
    Sub PrepareCommand(ByVal cmd As IDbCommand, ByVal conn As IDbConnection, ByVal cmdText As String, ByVal p() As Object, Optional ByVal trans As IDbTransaction = Nothing)
    Function ExecuteDataset(ByVal cmdText As String, ByVal p() As Object) As System.Data.DataSet
    Function ExecuteNonQuery(ByVal cmdText As String, ByVal p() As Object) As Integer
    Sub ExecuteNonQuery(ByVal cmdText As List(Of String), ByVal p As List(Of Object()))
    Function ExecuteReader(ByVal cmdText As String, ByVal p() As Object) As IDataReader
    Function ExecuteScalar(ByVal cmdText As String, ByVal p() As Object) As Object
    Function CreateParmeter(ByVal ParName As String, ByVal value As Object) As IDataParameter
    Function CreateParmeter(ByVal ParName As String, ByVal type As DbType) As IDataParameter
End Interface
