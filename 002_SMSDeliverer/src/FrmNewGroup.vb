''' <summary>
''' Runs a dialog that either creates a contact group or edits an existing one, depending on which
''' constructor runs, since each wires the save button to a different handler. The left grid lists
''' either the contacts that belong to no group or all contacts, as chosen in the combo box. The
''' right grid holds the members being built and, when editing, starts from the stored membership.
''' On save, CalMembers compares the right grid with LocalDB.AllContacts.GrpCons to build add and
''' delete lists, which go to the store's AddGroup or EditGroup. On success the owning form, cast to
''' FrmAddress, is told of the new or changed group, and any error thrown along the way is shown in
''' a message box.
''' </summary>
Public Class FrmNewGroup
    ''' <summary>
    ''' Set only by the edit constructor, so it stays Nothing in add mode and only the edit path
    ''' (FillData, SaveGroup) reads it.
    ''' </summary>
    Private CurGroup As Group
    Private CurRow As DataGridViewRow

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The click handler is attached in code rather than with Handles so that each constructor
        ' can give the same button its own add or save behaviour.
        AddHandler BtnSave.Click, AddressOf BtnSave_Add_Click
    End Sub

    Public Sub New(ByVal SrcGrp As Group, ByRef pRow As DataGridViewRow)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        AddHandler BtnSave.Click, AddressOf BtnSave_Save_Click
        Me.BtnSave.Text = "Save"
        Me.Text = "Edit Group"
        Me.CurGroup = SrcGrp
        Me.CurRow = pRow
        ' Must run after CurGroup is assigned, because FillData reads its id, name and memo.
        FillData()
    End Sub

    Private Sub FillData()
        'fill group name
        Me.TxtName.Text = CurGroup.GroupName
        'fill group memo
        Me.TxtMemo.Text = CurGroup.Memo

        'fill group membership
        Dim rows As New List(Of DataGridViewRow)
        Dim strCid As String = ""

        ' A group with no membership entry leaves the member grid empty.
        If Not LocalDB.AllContacts.GrpCons.ContainsKey(CurGroup.GroupId) Then
            Exit Sub
        End If

        With Me.DGridGrpMembers

            ' For each stored member id, the loop scans all contacts for the one with a matching
            ' ContractID. Rows keep the stored member order, and an id with no matching contact
            ' gets no row.
            For index As Integer = 0 To LocalDB.AllContacts.GrpCons(CurGroup.GroupId).Count - 1
                strCid = LocalDB.AllContacts.GrpCons(CurGroup.GroupId).Item(index)
                For Each ctt As Contact In LocalDB.AllContacts.Contacts.Values
                    If strCid = ctt.ContractID Then
                        rows.Add(New DataGridViewRow())
                        ' Cells are id, name and phone in that order, matching the destid and
                        ' destname columns that CalMembers and BtnAddall_Click read.
                        rows(rows.Count - 1).CreateCells(Me.DGridGrpMembers, _
                                    ctt.ContractID, ctt.Name, ctt.PhoneNo)
                        Exit For
                    End If
                Next
            Next
            Me.DGridGrpMembers.Rows.AddRange(rows.ToArray)
        End With
    End Sub

    Private Sub FrmNewGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setting the index raises SelectedIndexChanged, which fills the left grid with ungrouped
        ' contacts when the form opens.
        Me.CmbMembers.SelectedIndex = 0
    End Sub

    Private Sub CmbMembers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbMembers.SelectedIndexChanged
        ' Index 0 is the ungrouped view, and any other index shows every contact.
        If Me.CmbMembers.SelectedIndex = 0 Then
            FillDataNoneGroup()
        Else
            FillDataAllContacts()
        End If
    End Sub

    Private Sub FillDataNoneGroup()
        Dim index As Integer
        ' With no memberships at all, every contact is ungrouped, so the full list is the same
        ' result.
        If LocalDB.AllContacts.GrpCons.Count() = 0 Then
            FillDataAllContacts()
            Exit Sub
        End If

        Dim rows As New List(Of DataGridViewRow)
        For Each ctt As Contact In LocalDB.AllContacts.Contacts.Values
            ' If the loop ends without Exit For, index equals Count, which means the contact is in
            ' no group. For example, with 3 groups and the contact in none, index ends at 3 and a
            ' row is added; if the contact is in the second group, index stops at 1 and the
            ' contact is skipped.
            For index = 0 To LocalDB.AllContacts.GrpCons.Count - 1
                If LocalDB.AllContacts.GrpCons.Values(index).Contains(ctt.ContractID) Then
                    Exit For
                End If
            Next
            If index = LocalDB.AllContacts.GrpCons.Count Then
                rows.Add(New DataGridViewRow())
                rows(rows.Count - 1).CreateCells(Me.DGridAllMembers, ctt.ContractID, ctt.Name, ctt.PhoneNo)
            End If
        Next
        ' Clearing first makes each combo change replace the list instead of appending to it.
        Me.DGridAllMembers.Rows.Clear()
        Me.DGridAllMembers.Rows.AddRange(rows.ToArray)
    End Sub

    Private Sub FillDataAllContacts()
        Dim rows As New List(Of DataGridViewRow)
        For Each ctt As Contact In LocalDB.AllContacts.Contacts.Values
            rows.Add(New DataGridViewRow())
            rows(rows.Count - 1).CreateCells(Me.DGridAllMembers, ctt.ContractID, ctt.Name, ctt.PhoneNo)
        Next
        Me.DGridAllMembers.Rows.Clear()
        Me.DGridAllMembers.Rows.AddRange(rows.ToArray)
    End Sub

    Private Sub BtnSave_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AddGroup()
    End Sub

    Private Sub BtnSave_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveGroup()
    End Sub

    Private Sub AddGroup()
        Try
            ' A whitespace-only name is rejected, but the untrimmed text is what gets stored.
            If Me.TxtName.Text.Trim.Length = 0 Then
                Throw New Exception("Invalid group name!")
            End If
            ' The lookup uses the lower-cased text as the key into Groups.
            If LocalDB.AllContacts.Groups.ContainsKey(Me.TxtName.Text.ToLower) Then
                Throw New Exception("Already exists same name group!")
            End If
            Dim SrcGrp As New Group()
            With SrcGrp
                ' A fresh GUID has no GrpCons entry, so CalMembers puts every grid row in AddMem
                ' and leaves DelMem empty.
                .GroupId = Guid.NewGuid.ToString
                .GroupName = Me.TxtName.Text
                .Memo = Me.TxtMemo.Text
            End With
            Dim errInfo As String = ""
            Dim AddMem As New List(Of String)
            Dim DelMem As New List(Of String)
            CalMembers(SrcGrp.GroupId, AddMem, DelMem)
            ' On failure the store returns its message in errInfo, which is then shown to the
            ' user.
            If LocalDB.AllContacts.AddGroup(SrcGrp, AddMem, DelMem, errInfo) Then
                ' Owner must be an FrmAddress; otherwise the cast throws and the error is shown.
                ' The dialog stays open after adding, so several groups can be added in turn.
                CType(Owner, FrmAddress).addGroup(SrcGrp)
                MessageBox.Show("Add group success!", "Add Group", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                Throw New Exception(errInfo)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub SaveGroup()
        Try
            If Me.TxtName.Text.Trim.Length = 0 Then
                Throw New Exception("Invalid group name!")
            End If
            ' A name unchanged but for case skips the duplicate check, so an edited group can keep
            ' its own name.
            If Not Me.TxtName.Text.ToLower = Me.CurGroup.GroupName.ToLower AndAlso LocalDB.AllContacts.Groups.ContainsKey(Me.TxtName.Text.ToLower) Then
                Throw New Exception("Already exists same name group!")
            End If

            Dim DestGrp As New Group()
            With DestGrp
                ' Keeping the existing id lets CalMembers compare the grid against the stored
                ' membership.
                .GroupId = Me.CurGroup.GroupId
                .GroupName = Me.TxtName.Text
                .Memo = Me.TxtMemo.Text
            End With
            Dim errInfo As String = ""
            Dim AddMem As New List(Of String)
            Dim DelMem As New List(Of String)
            CalMembers(DestGrp.GroupId, AddMem, DelMem)
            ' The store receives both the old and the new group, so it can handle a renamed group.
            If LocalDB.AllContacts.EditGroup(Me.CurGroup, DestGrp, AddMem, DelMem, errInfo) Then
                DirectCast(Owner, FrmAddress).EditGroup(DestGrp)
                MessageBox.Show("Group save success!", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Setting DialogResult closes the modal dialog, which the add path does not do.
                DialogResult = DialogResult.OK
            Else
                Throw New Exception(errInfo)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Two passes run here: grid ids missing from the stored list go to AddMem, and stored ids
    ''' missing from the grid go to DelMem. For example, with stored members {a,b} and grid rows
    ''' {b,c}, AddMem becomes {c} and DelMem becomes {a}. The lists are filled in place.
    ''' </summary>
    Private Sub CalMembers(ByVal GrpID As String, ByRef AddMem As List(Of String), ByRef DelMem As List(Of String))
        Dim strCid As String = ""
        For index As Integer = 0 To Me.DGridGrpMembers.Rows.Count - 1
            strCid = DGridGrpMembers.Rows(index).Cells("destid").Value
            If LocalDB.AllContacts.GrpCons.ContainsKey(GrpID) Then
                If Not LocalDB.AllContacts.GrpCons(GrpID).Contains(strCid) Then
                    AddMem.Add(strCid)
                End If
            Else
                AddMem.Add(strCid)
            End If
        Next
        If Not LocalDB.AllContacts.GrpCons.ContainsKey(GrpID) Then
            Exit Sub
        End If
        For index As Integer = 0 To LocalDB.AllContacts.GrpCons(GrpID).Count - 1
            strCid = LocalDB.AllContacts.GrpCons(GrpID).Item(index)
            Dim index1 As Integer
            For index1 = 0 To DGridGrpMembers.Rows.Count - 1
                If DGridGrpMembers.Rows(index1).Cells("destid").Value = strCid Then
                    Exit For
                End If
            Next
            ' As with the other search loops, index1 equal to Rows.Count means the stored id was
            ' not found in the grid.
            If index1 = Me.DGridGrpMembers.Rows.Count Then
                DelMem.Add(strCid)
            End If
        Next
    End Sub

    Private Sub BtnAddall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddall.Click
        Dim rows As New List(Of DataGridViewRow)
        Dim strText As String = ""
        ' Rows are matched by name (srcname against destname), not by id, so a contact whose name
        ' equals an existing member's name is not added.
        For nRow As Integer = 0 To Me.DGridAllMembers.Rows.Count - 1
            strText = DGridAllMembers.Rows(nRow).Cells("srcname").Value

            Dim index As Integer
            For index = 0 To Me.DGridGrpMembers.Rows.Count - 1
                If strText = DGridGrpMembers.Rows(index).Cells("destname").Value Then
                    Exit For
                End If
            Next

            If index = Me.DGridGrpMembers.Rows.Count Then
                rows.Add(New DataGridViewRow())
                ' Rows are built with DGridAllMembers as the template even though they go into
                ' DGridGrpMembers, which relies on both grids having the same column layout.
                rows(rows.Count - 1).CreateCells(Me.DGridAllMembers, Me.DGridAllMembers.Rows(nRow).Cells(0).Value, Me.DGridAllMembers.Rows(nRow).Cells(1).Value, Me.DGridAllMembers.Rows(nRow).Cells(2).Value)
            End If
        Next
        If rows.Count > 0 Then
            Me.DGridGrpMembers.Rows.AddRange(rows.ToArray)
        End If
    End Sub

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim CurMembers As New List(Of String)
        For nRow As Integer = 0 To Me.DGridGrpMembers.Rows.Count - 1
            ' Column 1 holds the name, so duplicates here are also detected by name.
            CurMembers.Add(Me.DGridGrpMembers.Rows(nRow).Cells(1).Value)
        Next

        Dim rows As New List(Of DataGridViewRow)
        ' Only the selected rows in the left grid are copied across.
        For nRow As Integer = 0 To Me.DGridAllMembers.SelectedRows.Count - 1
            If CurMembers.Contains(Me.DGridAllMembers.SelectedRows(nRow).Cells(1).Value) Then
                Continue For
            End If
            rows.Add(New DataGridViewRow())
            rows(rows.Count - 1).CreateCells(Me.DGridAllMembers, Me.DGridAllMembers.SelectedRows(nRow).Cells(0).Value, Me.DGridAllMembers.SelectedRows(nRow).Cells(1).Value, Me.DGridAllMembers.SelectedRows(nRow).Cells(2).Value)
        Next
        If rows.Count > 0 Then
            Me.DGridGrpMembers.Rows.AddRange(rows.ToArray)
        End If
    End Sub

    Private Sub BtnCacel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCacel.Click
        ' Cancelling discards pending grid changes but does not undo groups already added in this
        ' dialog.
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub DGridAllMembers_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DGridAllMembers.RowPostPaint, DGridGrpMembers.RowPostPaint
        Dim row_number As String
        ' Draws a 1-based row number in the row header of both grids, using the header's fore
        ' colour; the brush is disposed after each row.
        Dim myBrush As New SolidBrush(DirectCast(sender, DataGridView).RowHeadersDefaultCellStyle.ForeColor)
        row_number = (e.RowIndex + 1).ToString
        ' Mono's inherited row style carries no font; the grid's own font stands in.
        e.Graphics.DrawString(row_number, If(e.InheritedRowStyle.Font, CType(sender, DataGridView).Font), myBrush, e.RowBounds.Location.X + 13, e.RowBounds.Location.Y + 5)
        myBrush.Dispose()
    End Sub

    Private Sub BtnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemove.Click
        ' Removal only changes the grid; the store is updated on save through DelMem.
        For Each row As DataGridViewRow In Me.DGridGrpMembers.SelectedRows
            Me.DGridGrpMembers.Rows.Remove(row)
        Next
    End Sub

    Private Sub BtnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveAll.Click
        ' Clearing the grid means every stored member goes into DelMem on the next save.
        Me.DGridGrpMembers.Rows.Clear()
    End Sub

    Private Sub TxtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtName.KeyPress
        ' Setting Handled discards these characters as they are typed into the name box.
        If e.KeyChar = "\" Or e.KeyChar = "/" Or e.KeyChar = """" _
       Or e.KeyChar = ":" Or e.KeyChar = "*" Or e.KeyChar = "?" Then
            e.Handled = True
        End If
    End Sub


End Class
