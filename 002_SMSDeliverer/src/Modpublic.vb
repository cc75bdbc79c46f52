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
            LocalDB = New Sql_DataSaver("Data Source=" & My.Settings.SQLAddr & ";Initial Catalog=smsdb;User ID=" & _
                My.Settings.SQLUserName & ";Password=" & My.Settings.SQLPwd)
        End If
    End Sub
End Module
