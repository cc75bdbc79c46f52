''' <summary>
''' Program-wide state. LocalDB is the data store that every folder, contact and auto-reply rule
''' goes through; MyApplication_Startup creates it before FrmMain loads.
''' </summary>
Public Module Modpublic
    Public LocalDB As DataSaver

    ''' <summary>
    ''' My.Settings.DBSelection "ACCESS" (the default) gives the db.mdb that MyApplication_Startup
    ''' writes into CurrentUserApplicationData; anything else gives SQL Server at SQLAddr with the
    ''' catalog smsdb.
    ''' </summary>
    Public Sub InitLocalDB()
        If My.Settings.DBSelection = "ACCESS" Then
            LocalDB = New Access_DataSaver("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\db.mdb;Persist Security Info=True")
        Else
            LocalDB = NewSqlSaver(My.Settings.SQLAddr, My.Settings.SQLUserName, My.Settings.SQLPwd)
        End If
    End Sub

    ''' <summary>
    ''' A saver on the SQL Server at Addr with the catalog smsdb, for InitLocalDB and Options.
    ''' </summary>
    Public Function NewSqlSaver(ByVal Addr As String, ByVal UserName As String, ByVal Pwd As String) As Sql_DataSaver
        Return New Sql_DataSaver("Data Source=" & Addr & ";Initial Catalog=smsdb;User ID=" & UserName & ";Password=" & Pwd)
    End Function
End Module
