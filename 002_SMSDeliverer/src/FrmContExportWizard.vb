''' <summary>
''' File > Export Contacts: writes every contact to a CSV file, one a line (name, phone, memo1 to
''' memo5, each in double quotes), as FrmContImportWizard reads it. The path is kept in
''' My.Settings.ExportFilePath.
''' </summary>
Public Class FrmContExportWizard

    Private Sub FrmContExportWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Starts from the last path that was used.
        TxtPath.Text = My.Settings.ExportFilePath
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        Dim dlg As New SaveFileDialog
        dlg.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then TxtPath.Text = dlg.FileName
    End Sub

    Private Sub BtnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExport.Click
        Try
            ' The path is stored before the export, so it is kept even when the write fails.
            My.Settings.ExportFilePath = TxtPath.Text
            ' Any exception from the write is shown as a warning instead of a count.
            MessageBox.Show(ExportFile(TxtPath.Text) & " contacts exported.", "Export Contacts", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Export Contacts", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Friend Function ExportFile(ByVal FilePath As String) As Integer
        Dim sb As New System.Text.StringBuilder
        For Each cont As Contact In LocalDB.AllContacts.Contacts.Values
            Dim f() As String = {cont.Name, cont.PhoneNo, cont.Memo1, cont.Memo2, cont.Memo3, cont.Memo4, cont.Memo5}
            For i As Integer = 0 To f.Length - 1
                ' Appending "" turns a Nothing field into an empty one, and inner quotes are
                ' doubled, so He said "hi" becomes "He said ""hi""".
                f(i) = """" & (f(i) & "").Replace("""", """""") & """"
            Next
            sb.AppendLine(String.Join(",", f))
        Next
        ' False overwrites any existing file instead of appending to it.
        My.Computer.FileSystem.WriteAllText(FilePath, sb.ToString, False, System.Text.Encoding.UTF8)
        ' The count is the number of contacts, which is the number of lines written.
        Return LocalDB.AllContacts.Contacts.Count
    End Function

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

End Class
