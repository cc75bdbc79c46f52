''' <summary>
''' The phone book: the groups and contacts of LocalDB.AllContacts. A FrmNewGroup that this form
''' owns calls back addGroup or EditGroup once it has stored a group.
''' </summary>
Public Class FrmAddress

    Private Sub FrmAddress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FillGroups()
        DGridCont.Rows.Clear()
        For Each cont As Contact In LocalDB.AllContacts.Contacts.Values
            DGridCont.Rows.Add(ContRow(cont))
        Next
    End Sub

    Private Sub FillGroups()
        DGridGroup.Rows.Clear()
        For Each grp As Group In LocalDB.AllContacts.Groups.Values
            addGroup(grp)
        Next
    End Sub

    Public Sub addGroup(ByVal Grp As Group)
        Dim total As Integer = 0
        If LocalDB.AllContacts.GrpCons.ContainsKey(Grp.GroupId) Then total = LocalDB.AllContacts.GrpCons(Grp.GroupId).Count
        DGridGroup.Rows.Add(Grp.GroupId, Grp.GroupName, Grp.Memo, total.ToString)
    End Sub

    Public Sub EditGroup(ByVal Grp As Group)
        FillGroups()
    End Sub

    Private Function Boxes() As TextBox()
        Return New TextBox() {TxtName, TxtPhone, TxtMemo1, TxtMemo2, TxtMemo3, TxtMemo4, TxtMemo5}
    End Function

    Private Function ContValues(ByVal Cont As Contact) As Object()
        Return New Object() {Cont.ContractID, Cont.Name, Cont.PhoneNo, Cont.Memo1, Cont.Memo2, Cont.Memo3, Cont.Memo4, Cont.Memo5}
    End Function

    ''' <summary>
    ''' A row that holds its values before it is added: Mono's Rows.Add(values) raises
    ''' SelectionChanged for a first row while its cells are still empty.
    ''' </summary>
    Private Function ContRow(ByVal Cont As Contact) As DataGridViewRow
        Dim row As New DataGridViewRow
        row.CreateCells(DGridCont, ContValues(Cont))
        Return row
    End Function

    Private Sub DGridCont_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGridCont.SelectionChanged
        If DGridCont.CurrentRow Is Nothing Then Exit Sub
        For i As Integer = 0 To Boxes.Length - 1
            Boxes(i).Text = DGridCont.CurrentRow.Cells(i + 1).Value
        Next
    End Sub

    ''' <summary>
    ''' The reason a contact can't be stored under its name in place of the contact named OldName
    ''' ("" for a new one), or "" when it can: it needs a name that no other contact has, ignoring
    ''' case, and a phone number of digits only.
    ''' </summary>
    Friend Shared Function CheckContact(ByVal Cont As Contact, ByVal OldName As String) As String
        If Cont.Name = "" Then Return "Invalid contact name!"
        If Cont.PhoneNo = "" OrElse Cont.PhoneNo Like "*[!0-9]*" Then Return "Invalid phone number!"
        If Cont.Name.ToLower <> OldName.ToLower AndAlso LocalDB.AllContacts.Contacts.ContainsKey(Cont.Name.ToLower) Then Return "Already exists same name contact!"
        Return ""
    End Function

    ''' <summary>
    ''' Stores the contact in the text boxes as a new one (Row Nothing) or in place of the one in
    ''' Row. A refused change returns False with the reason in errInfo.
    ''' </summary>
    Friend Function SaveContact(ByVal Row As DataGridViewRow, ByRef errInfo As String) As Boolean
        Dim SrcCont As Contact = Nothing
        Dim DestCont As New Contact With {.ContractID = Guid.NewGuid.ToString, .Name = TxtName.Text.Trim, .PhoneNo = TxtPhone.Text.Trim, _
            .Memo1 = TxtMemo1.Text, .Memo2 = TxtMemo2.Text, .Memo3 = TxtMemo3.Text, .Memo4 = TxtMemo4.Text, .Memo5 = TxtMemo5.Text}
        If Row IsNot Nothing Then
            SrcCont = LocalDB.AllContacts.Contacts(Row.Cells(1).Value.ToString.ToLower)
            DestCont.ContractID = SrcCont.ContractID
        End If
        errInfo = CheckContact(DestCont, If(Row Is Nothing, "", SrcCont.Name))
        If errInfo <> "" Then Return False
        If Row Is Nothing Then
            If Not LocalDB.AllContacts.AddContact(DestCont, errInfo) Then Return False
            DGridCont.Rows.Add(ContRow(DestCont))
        Else
            If Not LocalDB.AllContacts.EditContact(SrcCont, DestCont, errInfo) Then Return False
            Row.SetValues(ContValues(DestCont))
        End If
        Return True
    End Function

    Private Sub BtnAddCont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddCont.Click, BtnSaveCont.Click
        If sender Is BtnSaveCont AndAlso DGridCont.CurrentRow Is Nothing Then Exit Sub
        Dim errInfo As String = ""
        If Not SaveContact(If(sender Is BtnSaveCont, DGridCont.CurrentRow, Nothing), errInfo) Then
            MessageBox.Show(errInfo, "Phone Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Deletes the contact in Row: DeleteContact removes only the contact's own row, so the contact
    ''' leaves its groups first through EditGroup, or they would count it again after a restart.
    ''' </summary>
    Friend Function DeleteContact(ByVal Row As DataGridViewRow, ByRef errInfo As String) As Boolean
        Dim ContId As String = Row.Cells(0).Value
        For Each grp As Group In LocalDB.AllContacts.Groups.Values
            If LocalDB.AllContacts.GrpCons.ContainsKey(grp.GroupId) AndAlso LocalDB.AllContacts.GrpCons(grp.GroupId).Contains(ContId) Then
                If Not LocalDB.AllContacts.EditGroup(grp, grp, New List(Of String), New List(Of String) From {ContId}, errInfo) Then Return False
            End If
        Next
        If Not LocalDB.AllContacts.DeleteContact(ContId, Row.Cells(1).Value, errInfo) Then Return False
        DGridCont.Rows.Remove(Row)
        ' The contact has left its groups, so their member counts change.
        FillGroups()
        Return True
    End Function

    Private Sub BtnDelCont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelCont.Click
        Dim row As DataGridViewRow = DGridCont.CurrentRow
        If row Is Nothing Then Exit Sub
        If MessageBox.Show("Delete selected contact?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim errInfo As String = ""
        If Not DeleteContact(row, errInfo) Then
            MessageBox.Show(errInfo, "Phone Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub BtnAddGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddGroup.Click
        Using frm As New FrmNewGroup()
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub BtnEditGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEditGroup.Click
        If DGridGroup.CurrentRow Is Nothing Then Exit Sub
        Using frm As New FrmNewGroup(LocalDB.AllContacts.Groups(DGridGroup.CurrentRow.Cells(1).Value.ToString.ToLower), DGridGroup.CurrentRow)
            frm.ShowDialog(Me)
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the group in Row with its members: DeleteGroup removes only the group's own row, so
    ''' the members go first through EditGroup, or their rows would name a group that is gone.
    ''' </summary>
    Friend Function DeleteGroup(ByVal Row As DataGridViewRow, ByRef errInfo As String) As Boolean
        Dim grp As Group = LocalDB.AllContacts.Groups(Row.Cells(1).Value.ToString.ToLower)
        Dim Members As New List(Of String)
        If LocalDB.AllContacts.GrpCons.ContainsKey(grp.GroupId) Then Members.AddRange(LocalDB.AllContacts.GrpCons(grp.GroupId))
        If Not LocalDB.AllContacts.EditGroup(grp, grp, New List(Of String), Members, errInfo) Then Return False
        If Not LocalDB.AllContacts.DeleteGroup(grp.GroupId, grp.GroupName, errInfo) Then Return False
        DGridGroup.Rows.Remove(Row)
        Return True
    End Function

    Private Sub BtnDelGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelGroup.Click
        If DGridGroup.CurrentRow Is Nothing Then Exit Sub
        If MessageBox.Show("Delete selected group?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        Dim errInfo As String = ""
        If Not DeleteGroup(DGridGroup.CurrentRow, errInfo) Then
            MessageBox.Show(errInfo, "Phone Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub BtnSendGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSendGroup.Click, BtnSendCont.Click
        Dim grid As DataGridView = If(sender Is BtnSendGroup, DGridGroup, DGridCont)
        If grid.CurrentRow Is Nothing Then Exit Sub
        Dim newsms As New FrmNewSMS("", grid.CurrentRow.Cells(1).Value, grid Is DGridGroup)
        newsms.Show()
    End Sub

End Class
