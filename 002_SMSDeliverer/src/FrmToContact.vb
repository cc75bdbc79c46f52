''' <summary>
''' A dialog for picking either contacts or groups from LocalDB.AllContacts and appending their
''' names to a caller's TextBox as semicolon-terminated entries. The constructor chooses the mode
''' and fills the source grid DGrid with id, name and a third column holding a phone number or a
''' member count. The add and remove buttons move rows into the destination grid DGridDest, and
''' TxtName adds a single typed name. BtnAddName is enabled only when the lowercased text is a key
''' in the dictionary for the current mode. OK writes the DGridDest names into CurTxt, while Cancel
''' empties CurTxt.
''' </summary>
Public Class FrmToContact
    ''' <summary>
    ''' Chooses which dictionary, Groups or Contacts, the name lookups read, and what the third grid
    ''' column holds.
    ''' </summary>
    Private IsSelectGroup As Boolean = False
    ''' <summary>
    ''' The caller's TextBox is written directly, so OK and Cancel change the caller's control in
    ''' place.
    ''' </summary>
    Private CurTxt As TextBox
    Public Sub New(ByVal isGroup As Boolean, ByRef Txt As TextBox)
        ' This call is required by the designer
        InitializeComponent()
        IsSelectGroup = isGroup
        CurTxt = Txt
        If (IsSelectGroup = True) Then
            Me.Text = "Select groups"
            ' In group mode the third column holds a member count instead of a phone number, so
            ' both headers are relabelled before filling.
            DGrid.Columns(2).HeaderText = "Members"
            DGridDest.Columns(2).HeaderText = "Members"
            FillGridByGroup()
        Else
            Me.Text = "Select contacts"
            FillGridByCont()
        End If
    End Sub
    Private Sub FillGridByGroup()
        DGrid.Rows.Clear()
        Dim acsc As New System.Windows.Forms.AutoCompleteStringCollection
        For Each grp As Group In LocalDB.AllContacts.Groups.Values
            AddGroup(grp)
            acsc.Add(grp.GroupName)
        Next
        TxtName.AutoCompleteCustomSource = acsc
    End Sub
    Public Sub AddGroup(ByVal Grp As Group)
        Dim total As Integer
        Dim row As New List(Of DataGridViewRow)()
        ' A group with no GrpCons entry is shown with 0 members instead of failing the lookup.
        If LocalDB.AllContacts.GrpCons.ContainsKey(Grp.GroupId) Then
            total = LocalDB.AllContacts.GrpCons(Grp.GroupId).Count
        Else
            total = 0
        End If
        row.Add(New DataGridViewRow())

        ' CreateCells takes the values in column order: id, name, then the count as text.
        row(row.Count - 1).CreateCells(DGrid, Grp.GroupId, Grp.GroupName, total.ToString)
        If row.Count > 0 Then DGrid.Rows.AddRange(row.ToArray)
    End Sub
    Private Sub FillGridByCont()
        DGrid.Rows.Clear()
        Dim acsc As New System.Windows.Forms.AutoCompleteStringCollection
        For Each cont As Contact In LocalDB.AllContacts.Contacts.Values
            acsc.Add(cont.Name)
            AddCont(cont)
        Next
        TxtName.AutoCompleteCustomSource = acsc
    End Sub
    Public Sub AddCont(ByVal Cont As Contact)
        Dim row As New List(Of DataGridViewRow)()

        row.Add(New DataGridViewRow())

        row(row.Count - 1).CreateCells(DGrid, Cont.ContractID, Cont.Name, Cont.PhoneNo)
        If row.Count > 0 Then DGrid.Rows.AddRange(row.ToArray)
    End Sub
    Private Sub BtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCancel.Click
        ' Cancel clears the caller's box entirely, including any entries it held before the dialog
        ' opened.
        CurTxt.Text = ""
        Me.Close()
    End Sub
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Try
            ' The exception is caught below and shown as an information message, so an empty
            ' selection leaves the form open.
            If DGridDest.Rows.Count = 0 Then Throw New Exception("Please select at least one item.")
            If CurTxt.Text.Trim() <> "" Then
                ' Adds a separator so the next name becomes its own entry. For example, "Ann"
                ' becomes "Ann;" before "Bob;" is appended, giving "Ann;Bob;".
                If CurTxt.Text.Substring(CurTxt.Text.Length - 1, 1) <> ";" Then CurTxt.Text &= ";"
            End If
            For Each dr As DataGridViewRow In DGridDest.Rows
                ' Skips a name already present as a whole entry, so repeated OK clicks add nothing
                ' twice.
                If (";" & CurTxt.Text).IndexOf(";" & dr.Cells(1).Value & ";") < 0 Then CurTxt.Text &= dr.Cells(1).Value & ";"
            Next
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    Private Sub DGrid_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGrid.CellDoubleClick
    End Sub
    Private Sub DGrid_RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs) Handles DGrid.RowPostPaint

        Dim sb As New SolidBrush(CType(sender, DataGridView).RowHeadersDefaultCellStyle.ForeColor)
        ' Draws a 1-based row number in the row header, offset 13 px right and 5 px down from the
        ' row's corner.
        Dim str As String = (e.RowIndex + 1).ToString()

        ' Mono's inherited row style carries no font; the grid's own font stands in.
        e.Graphics.DrawString(str, If(e.InheritedRowStyle.Font, CType(sender, DataGridView).Font), sb, e.RowBounds.Location.X + 13, e.RowBounds.Location.Y + 5)
        ' The brush is created on every paint, so it is disposed here each time.
        sb.Dispose()

    End Sub
    Private Sub BtnAddOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddOne.Click
        ' Collects the names already chosen so that rows with the same name are not added twice.
        Dim lstCurRows As New List(Of String)
        For i As Integer = 0 To DGridDest.Rows.Count - 1
            lstCurRows.Add(DGridDest.Rows(i).Cells(1).Value)
        Next
        Dim row As New List(Of DataGridViewRow)()
        For i As Integer = 0 To DGrid.SelectedRows.Count - 1
            ' This is an exact, case-sensitive match on the name cell, unlike the case-insensitive
            ' check in BtnAddName_Click.
            If lstCurRows.Contains(DGrid.SelectedRows(i).Cells(1).Value) Then Continue For
            row.Add(New DataGridViewRow())
            row(row.Count - 1).CreateCells(DGridDest, DGrid.SelectedRows(i).Cells(0).Value, DGrid.SelectedRows(i).Cells(1).Value, DGrid.SelectedRows(i).Cells(2).Value)
        Next
        If row.Count > 0 Then DGridDest.Rows.AddRange(row.ToArray)
    End Sub
    Private Sub BtnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddAll.Click
        Dim row As New List(Of DataGridViewRow)()
        ' Clearing first makes the destination an exact copy of every source row, with no
        ' duplicates left from earlier adds.
        DGridDest.Rows.Clear()
        For i As Integer = 0 To DGrid.Rows.Count - 1
            row.Add(New DataGridViewRow())
            row(row.Count - 1).CreateCells(DGridDest, DGrid.Rows(i).Cells(0).Value, DGrid.Rows(i).Cells(1).Value, DGrid.Rows(i).Cells(2).Value)
        Next
        If row.Count > 0 Then DGridDest.Rows.AddRange(row.ToArray)
    End Sub
    Private Sub BtnRemoveOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveOne.Click
        For Each row As DataGridViewRow In DGridDest.SelectedRows
            DGridDest.Rows.Remove(row)
        Next
    End Sub
    Private Sub BtnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemoveAll.Click
        DGridDest.Rows.Clear()
    End Sub
    Private Sub TxtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtName.TextChanged
        If TxtName.Text <> "" Then
            If IsSelectGroup Then
                ' Only the typed text is lowercased, so a name matches only if its key is held in
                ' lower case. For example, typing "Ann" finds the key "ann".
                If LocalDB.AllContacts.Groups.ContainsKey(TxtName.Text.ToLower) Then
                    BtnAddName.Enabled = True
                Else
                    BtnAddName.Enabled = False
                End If
            Else
                If LocalDB.AllContacts.Contacts.ContainsKey(TxtName.Text.ToLower) Then
                    BtnAddName.Enabled = True
                Else
                    BtnAddName.Enabled = False
                End If
            End If
        Else
            BtnAddName.Enabled = False
        End If
    End Sub

    Private Sub BtnAddName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddName.Click
        Dim strCompare As String = TxtName.Text
        For i As Integer = 0 To DGridDest.Rows.Count - 1
            ' Stops without adding anything if the name is already chosen, ignoring case.
            If DGridDest.Rows(i).Cells(1).Value.ToString.ToLower = strCompare.ToLower Then Exit Sub
        Next
        Dim crow As New DataGridViewRow
        If IsSelectGroup Then
            ' The indexer depends on BtnAddName being enabled only after TxtName_TextChanged found
            ' this same lowercased key.
            Dim GrpInfo As Group = LocalDB.AllContacts.Groups(strCompare.ToLower)
            Dim memberCount As Integer = 0
            ' As in AddGroup, a group with no GrpCons entry shows 0 members.
            If LocalDB.AllContacts.GrpCons.ContainsKey(GrpInfo.GroupId) Then memberCount = LocalDB.AllContacts.GrpCons(GrpInfo.GroupId).Count
            crow.CreateCells(DGridDest, GrpInfo.GroupId, GrpInfo.GroupName, memberCount.ToString)
        Else
            Dim ContInfo As Contact = LocalDB.AllContacts.Contacts(strCompare.ToLower)
            crow.CreateCells(DGridDest, ContInfo.ContractID, ContInfo.Name, ContInfo.PhoneNo)
        End If
        DGridDest.Rows.Add(crow)
    End Sub

End Class
