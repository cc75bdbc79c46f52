Imports System.IO

''' <summary>
''' The folders of FrmMain on a fresh database, the form not shown.
''' </summary>
Public Class FoldersTests

    <Fact>
    Public Sub DraftPreviewShowsTheWholeMessage()
        Dim DbPath As String = Path.GetTempFileName
        File.WriteAllBytes(DbPath, SMSDeliverer.My.Resources.db)
        LocalDB = New Access_DataSaver("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DbPath)
        Using Frm As New FrmMain
            ' The subject slot holds the country index, as FrmNewSMS saves a draft.
            Frm.AddOutSMSToDraftBox("d1", "", "Ann;", "1", "Hi", "me")
            Frm.SaveSMStoDraftBox("d1", "", "Ann;", "1", "Hello", "me")
            Assert.Equal("Hello", Frm.Txtdetail.Text)
        End Using
    End Sub
End Class
