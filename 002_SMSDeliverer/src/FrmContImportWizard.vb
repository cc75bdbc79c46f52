''' <summary>
''' File > Import Contacts: adds the contacts of a CSV file, one a line (name, phone, memo1 to
''' memo5), to the phone book. The path is kept in My.Settings.importFilePath.
''' </summary>
Public Class FrmContImportWizard

    Private Sub FrmContImportWizard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TxtPath.Text = My.Settings.importFilePath
    End Sub

    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBrowse.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then TxtPath.Text = dlg.FileName
    End Sub

    Private Sub BtnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnImport.Click
        Try
            My.Settings.importFilePath = TxtPath.Text
            Dim Skipped As Integer = 0
            Dim Count As Integer = ImportFile(TxtPath.Text, Skipped)
            If Count = 0 Then Throw New Exception("No contact to import in this file.")
            MessageBox.Show(Count & " contacts imported, " & Skipped & " lines skipped.", "Import Contacts", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Import Contacts", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the file's contacts and returns how many. A line that FrmAddress.CheckContact refuses
    ''' (no name, a phone number that is not digits, a name already there) is counted in Skipped.
    ''' </summary>
    Friend Function ImportFile(ByVal FilePath As String, ByRef Skipped As Integer) As Integer
        Dim ContList As New SortedList(Of String, Contact)
        Using parser As New FileIO.TextFieldParser(FilePath)
            parser.SetDelimiters(",")
            parser.HasFieldsEnclosedInQuotes = True
            While Not parser.EndOfData
                Dim f() As String = parser.ReadFields()
                ReDim Preserve f(6)
                Dim cont As New Contact With {.ContractID = Guid.NewGuid.ToString, .Name = Trim(f(0)), .PhoneNo = Trim(f(1)), _
                    .Memo1 = f(2) & "", .Memo2 = f(3) & "", .Memo3 = f(4) & "", .Memo4 = f(5) & "", .Memo5 = f(6) & ""}
                If FrmAddress.CheckContact(cont, "") = "" AndAlso Not ContList.ContainsKey(cont.Name.ToLower) Then
                    ContList.Add(cont.Name.ToLower, cont)
                Else
                    Skipped += 1
                End If
            End While
        End Using
        If ContList.Count > 0 Then LocalDB.AllContacts.AddContact(ContList, "")
        Return ContList.Count
    End Function

    Private Sub BtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub

End Class
