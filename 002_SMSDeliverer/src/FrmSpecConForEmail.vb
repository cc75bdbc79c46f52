''' <summary>
''' Lets the user choose which groups and contacts are flagged to receive email, keeping the
''' database, the in-memory dictionaries in LocalDB.AllContacts (keyed by lowercased name) and the
''' two list boxes in step. On load each list shows the entries whose SendEmail flag is already set.
''' The add buttons collect semicolon-separated names through a FrmToContact dialog, drop names
''' already flagged, and pass the rest to a save helper. The delete buttons pass the selected list
''' indices to a helper that clears the flags. Each helper writes to the database first and changes
''' the list box and dictionary only after the batch returns.
''' </summary>
Public Class FrmSpecConForEmail
    Private Sub FrmSpecConForEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each G As Group In LocalDB.AllContacts.Groups.Values
            If G.SendEmail Then
                LstGroup.Items.Add(G.GroupName)
            End If
        Next
        For Each C As Contact In LocalDB.AllContacts.Contacts.Values
            If C.SendEmail Then
                Lstcont.Items.Add(C.Name)
            End If
        Next
    End Sub

    Private Sub BtnAddGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddGroup.Click
        ' Scratch TextBox handed to the dialog; its Text is read after the dialog closes, and an
        ' empty Text skips all further work.
        Dim TxtTem As New TextBox
        Try
            Me.Cursor = Cursors.WaitCursor

            Using FrmTo As New FrmToContact(True, TxtTem)
                FrmTo.ShowDialog()
            End Using

            If TxtTem.Text <> "" Then
                ' Empty entries are discarded, so "a;;b;" yields just "a" and "b".
                Dim SplitedNames() As String = TxtTem.Text.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)

                Dim TmpList As New List(Of String)
                For i As Integer = 0 To SplitedNames.Length - 1
                    ' Skips groups already flagged, so they are not added to LstGroup a second
                    ' time.
                    If LocalDB.AllContacts.Groups(SplitedNames(i).ToLower).SendEmail = False Then
                        TmpList.Add(SplitedNames(i))
                    End If
                Next
                ' Runs even when every name was filtered out; the empty list then produces no
                ' statements and no list changes.
                SaveGrpForEmailtoDb(TmpList)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub SaveGrpForEmailtoDb(ByVal pList As List(Of String))
        Dim SqlL As New List(Of String)
        Dim ParameterL As New List(Of Object())
        For i As Integer = 0 To pList.Count - 1
            ' One update per group, each paired with a Nothing entry in ParameterL so the
            ' statement and parameter lists stay index-aligned.
            SqlL.Add("update groups set sendemail=true where groupid='" & LocalDB.AllContacts.Groups(pList(i).ToLower).GroupId & "'")
            ParameterL.Add(Nothing)
        Next
        ' The database is written before the list box and dictionary, so if this call throws,
        ' neither of them is changed.
        LocalDB.LocalDbHelper.ExecuteNonQuery(SqlL, ParameterL)
        For i As Integer = 0 To pList.Count - 1
            LstGroup.Items.Add(pList(i))
            LocalDB.AllContacts.Groups(pList(i).ToLower).SendEmail = True
        Next
    End Sub
    Private Sub BtnDeleteGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeleteGroup.Click
        Dim tmpindex As Integer
        Dim tmplist As New List(Of Integer)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The indices are copied into a separate list because the delete helper removes items,
            ' which renumbers the entries after them.
            For Each tmpindex In LstGroup.SelectedIndices
                tmplist.Add(tmpindex)
            Next
            DelGrpForEmailToDb(tmplist)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub DelGrpForEmailToDb(ByVal pList As List(Of Integer))
        Dim SqlL As New List(Of String)
        Dim ParameterL As New List(Of Object())
        For i As Integer = 0 To pList.Count - 1
            ' The dictionary key is the item's display text lowercased, matching how names were
            ' stored when added.
            SqlL.Add("update groups set sendemail=false where groupid='" & LocalDB.AllContacts.Groups(LstGroup.Items(pList(i)).ToLower).GroupId & "'")
            ParameterL.Add(Nothing)
        Next
        LocalDB.LocalDbHelper.ExecuteNonQuery(SqlL, ParameterL)
        ' Removes items from the highest index to the lowest. With indices 1 and 3 selected,
        ' removing 3 first leaves index 1 pointing at the right item. Removing 1 first would move
        ' the old item 3 to index 2.
        For i As Integer = pList.Count - 1 To 0 Step -1
            ' The flag is cleared before RemoveAt because the key is read from the item still at
            ' this index.
            LocalDB.AllContacts.Groups(LstGroup.Items(pList(i)).ToString.ToLower).SendEmail = False
            LstGroup.Items.RemoveAt(pList(i))
        Next
    End Sub

    Private Sub BtnAddCont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddCont.Click
        Dim TxtTem As New TextBox
        Try
            Me.Cursor = Cursors.WaitCursor

            Using FrmTo As New FrmToContact(False, TxtTem)
                FrmTo.ShowDialog()
            End Using

            If TxtTem.Text <> "" Then
                Dim SplitedNames() As String = TxtTem.Text.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)
                Dim TmpList As New List(Of String)
                For i As Integer = 0 To SplitedNames.Length - 1
                    ' Same filter as for groups: contacts already flagged are skipped so Lstcont
                    ' gets no duplicates.
                    If LocalDB.AllContacts.Contacts(SplitedNames(i).ToLower).SendEmail = False Then
                        TmpList.Add(SplitedNames(i))
                    End If
                Next
                SaveContForEmailtoDb(TmpList)
            End If
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub SaveContForEmailtoDb(ByVal pList As List(Of String))
        Dim SqlL As New List(Of String)
        Dim ParameterL As New List(Of Object())
        For i As Integer = 0 To pList.Count - 1
            ' Contacts are matched in the table by conid, using the ContractID from the in-memory
            ' contact.
            SqlL.Add("update contacts set sendemail=true where conid='" & LocalDB.AllContacts.Contacts(pList(i).ToLower).ContractID & "'")
            ParameterL.Add(Nothing)
        Next
        LocalDB.LocalDbHelper.ExecuteNonQuery(SqlL, ParameterL)
        For i As Integer = 0 To pList.Count - 1
            Lstcont.Items.Add(pList(i))
            LocalDB.AllContacts.Contacts(pList(i).ToLower).SendEmail = True
        Next
    End Sub
    Private Sub BtnDeleteCont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeleteCont.Click
        Dim tmpindex As Integer
        Dim tmplist As New List(Of Integer)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Indices are copied first for the same reason as in BtnDeleteGroup_Click.
            For Each tmpindex In Lstcont.SelectedIndices
                tmplist.Add(tmpindex)
            Next
            DelContForEmailToDb(tmplist)
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
    Private Sub DelContForEmailToDb(ByVal pList As List(Of Integer))
        Dim SqlL As New List(Of String)
        Dim ParameterL As New List(Of Object())
        For i As Integer = 0 To pList.Count - 1
            SqlL.Add("update contacts set sendemail=false where conid='" & LocalDB.AllContacts.Contacts(Lstcont.Items(pList(i)).ToLower).ContractID & "'")
            ParameterL.Add(Nothing)
        Next
        LocalDB.LocalDbHelper.ExecuteNonQuery(SqlL, ParameterL)
        ' Same reverse order and clear-then-remove sequence as DelGrpForEmailToDb.
        For i As Integer = pList.Count - 1 To 0 Step -1
            LocalDB.AllContacts.Contacts(Lstcont.Items(pList(i)).ToString.ToLower).SendEmail = False
            Lstcont.Items.RemoveAt(pList(i))
        Next
    End Sub
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Every change has already been written as it was made, so closing needs no further
        ' saving.
        Me.Close()
    End Sub
End Class
