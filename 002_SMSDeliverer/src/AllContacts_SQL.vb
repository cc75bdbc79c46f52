''' <summary>
''' Keeps an in-memory cache of contact groups, contacts and group membership, loaded from a local
''' database and kept in step with it by each edit. Each method that changes data first writes
''' through LocalDbHelper with parameterised commands, often as a batch of SQL strings with one
''' parameter array per string. The cache changes only after that call returns, so a write that
''' throws leaves it untouched. Groups and Contacts are keyed by lower-cased name, which makes every
''' name check ignore case. GrpCons is keyed by group id and holds contact ids. LoadFromDB fills all
''' three from a fresh instance before the other methods rely on them.
''' </summary>
Public Class AllContacts_SQL
    Implements InterContacts
    ''' <summary>
    ''' Keyed by lower-cased GroupName, so two names differing only in case share one key; GroupId
    ''' lives on the value, which is why lookups by id scan the values.
    ''' </summary>
    Public Property Groups() As SortedList(Of String, Group) Implements InterContacts.Groups
    ''' <summary>
    ''' Keyed by lower-cased contact Name; the sorted order of these keys is the order in which
    ''' GetContNamebyPhoneNo searches.
    ''' </summary>
    Public Property Contacts() As SortedList(Of String, Contact) Implements InterContacts.Contacts
    ''' <summary>
    ''' Maps each GroupId to the contact ids in that group; LoadFromDB gives every loaded group an
    ''' entry, even an empty one.
    ''' </summary>
    Public Property GrpCons() As SortedList(Of String, List(Of String)) Implements InterContacts.GrpCons
    ''' <summary>
    ''' All three lists start empty. LoadFromDB only adds to them, so on a second call the first
    ''' repeated key throws ArgumentException from SortedList.Add.
    ''' </summary>
    Public Sub New()
        Me.Groups = New SortedList(Of String, Group)
        Me.Contacts = New SortedList(Of String, Contact)
        Me.GrpCons = New SortedList(Of String, List(Of String))
    End Sub
    Public Sub LoadFromDB() Implements InterContacts.LoadFromDB
        Dim Sql As String
        Dim ds As DataSet
        Dim dt As DataTable
        Dim Grp As Group
        Dim Cont As Contact
        ' Groups are read before groupcontact so that every membership row finds its GroupId key
        ' already in GrpCons.
        Sql = "select groupid,groupname,memo,sendemail from groups "
        ds = Modpublic.LocalDB.LocalDbHelper.ExecuteDataset(Sql, Nothing)
        dt = ds.Tables(0)
        For i = 0 To dt.Rows.Count - 1
            Grp = New Group
            With Grp
                .GroupId = dt.Rows(i).Item("groupid")
                .GroupName = dt.Rows(i).Item("groupname")
                .Memo = dt.Rows(i).Item("memo")
                .SendEmail = dt.Rows(i).Item("sendemail")
            End With
            ' Two groups whose names match ignoring case throw ArgumentException here, ending the
            ' load part-way.
            Me.Groups.Add(Grp.GroupName.ToLower, Grp)
            Me.GrpCons.Add(Grp.GroupId, New List(Of String))
        Next
        Sql = " select conid,conname,phonenumber,memo1,memo2,memo3,memo4,memo5,sendemail from contacts"
        ds = Modpublic.LocalDB.LocalDbHelper.ExecuteDataset(Sql, Nothing)
        dt = ds.Tables(0)
        For i = 0 To dt.Rows.Count - 1
            Cont = New Contact
            With Cont
                .ContractID = dt.Rows(i).Item("conid")
                .Name = dt.Rows(i).Item("conname")
                .PhoneNo = dt.Rows(i).Item("phonenumber")
                .Memo1 = dt.Rows(i).Item("memo1")
                .Memo2 = dt.Rows(i).Item("memo2")
                .Memo3 = dt.Rows(i).Item("memo3")
                .Memo4 = dt.Rows(i).Item("memo4")
                .Memo5 = dt.Rows(i).Item("memo5")
                .SendEmail = dt.Rows(i).Item("sendemail")
            End With
            ' Contact names must likewise be unique ignoring case, or Add throws and the rest is
            ' not loaded.
            Me.Contacts.Add(Cont.Name.ToLower, Cont)
        Next

        Sql = "select groupid,conid from groupcontact"
        ds = Modpublic.LocalDB.LocalDbHelper.ExecuteDataset(Sql, Nothing)
        dt = ds.Tables(0)
        For i = 0 To dt.Rows.Count - 1
            ' A groupcontact row whose groupid has no groups row throws KeyNotFoundException from
            ' Item; conid is added without checking that it exists in Contacts.
            Me.GrpCons.Item(dt.Rows(i).Item("groupid")).Add(dt.Rows(i).Item("conid"))
        Next
    End Sub

    'Group Management
    Public Sub AssignToGroup(GroupId As String, ConIdList As List(Of String)) Implements InterContacts.AssignToGroup
        Dim sql As String
        Dim pars As List(Of Object())
        Dim cmds As New List(Of String)
        pars = New List(Of Object())
        ' One insert per id, each with its own parameter array, so cmds(i) and pars(i) belong
        ' together.
        For i = 0 To ConIdList.Count - 1
            sql = "insert into groupcontact (groupid,conid) values(@groupid,@conid)"
            Dim memberPars As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@groupid", GroupId), _
                                                          New SqlClient.SqlParameter("@conid", ConIdList(i))}
            cmds.Add(sql)
            pars.Add(memberPars)
        Next
        ' An empty list sends nothing to the database but still creates the cache entry below.
        If cmds.Count > 0 Then Modpublic.LocalDB.LocalDbHelper.ExecuteNonQuery(cmds, pars)
        If Not Me.GrpCons.ContainsKey(GroupId) Then Me.GrpCons.Add(GroupId, New List(Of String))
        ' Ids are appended as given, with no check against ids already in the list.
        Me.GrpCons.Item(GroupId).AddRange(ConIdList)
    End Sub
    Public Function AddGroup(Grp As Group, AddMemberIDs As List(Of String), DelMemberIDs As List(Of String), ByRef errInfo As String) As Boolean Implements InterContacts.AddGroup
        Try
            Dim cmds As New List(Of String)
            Dim pars As New List(Of Object())
            Dim cmd As String

            ' The check is against the cache only and ignores case: with "Sales" cached, "SALES"
            ' is refused before anything is written.
            If Me.Groups.ContainsKey(Grp.GroupName.ToLower) Then Throw New Exception("Already exists same group name")
            ' sendemail is always written as 0 here; Grp.SendEmail is not sent, though the cached
            ' Grp below keeps its own value.
            cmd = "insert into groups (groupid,groupname,[memo],sendemail) values(@groupid,@groupname,@memo,0)"
            Dim pars2 As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@groupid", Grp.GroupId), _
                                                     New SqlClient.SqlParameter("@groupname", Grp.GroupName), _
                                                     New SqlClient.SqlParameter("@memo", Grp.Memo)}
            cmds.Add(cmd)
            pars.Add(pars2)

            ' The batch runs the group insert, then member inserts, then member deletes, so member
            ' rows come after their group row.
            If AddMemberIDs.Count > 0 Then
                For i = 0 To AddMemberIDs.Count - 1
                    cmd = "insert into groupcontact (groupid,conid) values(@groupid,@conid)"
                    Dim memberPars As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@groupid", Grp.GroupId), _
                                                                  New SqlClient.SqlParameter("@conid", AddMemberIDs(i))}
                    cmds.Add(cmd)
                    pars.Add(memberPars)
                Next
            End If
            If DelMemberIDs.Count > 0 Then
                For i = 0 To DelMemberIDs.Count - 1
                    cmd = "delete from groupcontact where groupid=@groupid and conid=@conid"
                    Dim memberPars As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@groupid", Grp.GroupId), _
                                                                  New SqlClient.SqlParameter("@conid", DelMemberIDs(i))}
                    cmds.Add(cmd)
                    pars.Add(memberPars)
                Next
            End If
            Modpublic.LocalDB.LocalDbHelper.ExecuteNonQuery(cmds, pars)

            ' The group and its members are cached only after the batch call returned.
            ChangeMembers(Grp.GroupId, AddMemberIDs, DelMemberIDs)
            Me.Groups.Add(Grp.GroupName.ToLower, Grp)
            Return True
        Catch ex As Exception
            ' Any exception, the duplicate-name one included, ends here with its message in
            ' errInfo and False; on success errInfo is left as passed in.
            errInfo = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The group's cached member list after its batch has run: AddMemberIDs appended, DelMemberIDs removed.
    ''' </summary>
    Private Sub ChangeMembers(GroupId As String, AddMemberIDs As List(Of String), DelMemberIDs As List(Of String))
        For i = 0 To AddMemberIDs.Count - 1
            If Not Me.GrpCons.ContainsKey(GroupId) Then Me.GrpCons.Add(GroupId, New List(Of String))
            Me.GrpCons.Item(GroupId).Add(AddMemberIDs(i))
        Next
        For i = 0 To DelMemberIDs.Count - 1
            If Me.GrpCons.ContainsKey(GroupId) Then
                Me.GrpCons.Item(GroupId).Remove(DelMemberIDs(i))
            End If
        Next
    End Sub

    Public Function EditGroup(SrcGroup As Group, DestGroup As Group, AddMemberIDs As List(Of String), DelMemberIDs As List(Of String), ByRef errInfo As String) As Boolean Implements InterContacts.EditGroup
        Try
            Dim cmds As New List(Of String)
            Dim pars As New List(Of Object())
            Dim cmd As String
            ' A rename onto another group's name is refused; changing only the case of the group's
            ' own name passes because both sides are lower-cased.
            If Not SrcGroup.GroupName.ToLower = DestGroup.GroupName.ToLower AndAlso Me.Groups.ContainsKey(DestGroup.GroupName.ToLower) Then Throw New Exception("Already exists same group name")
            ' The row to update is chosen by DestGroup.GroupId, while the membership commands
            ' below and ChangeMembers use SrcGroup.GroupId.
            cmd = "update groups set groupname=@groupname,[memo]=@memo where groupid=@groupid"
            Dim pars2 As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@groupname", DestGroup.GroupName), _
                                                     New SqlClient.SqlParameter("@memo", DestGroup.Memo), _
                                                     New SqlClient.SqlParameter("@groupid", DestGroup.GroupId)}
            cmds.Add(cmd)
            pars.Add(pars2)

            If AddMemberIDs.Count > 0 Then
                For i = 0 To AddMemberIDs.Count - 1
                    cmd = "insert into groupcontact (groupid,conid) values(@groupid,@conid)"
                    Dim memberPars As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@groupid", SrcGroup.GroupId), _
                                                                  New SqlClient.SqlParameter("@conid", AddMemberIDs(i))}
                    cmds.Add(cmd)
                    pars.Add(memberPars)
                Next
            End If

            If DelMemberIDs.Count > 0 Then
                For i = 0 To DelMemberIDs.Count - 1
                    cmd = "delete from groupcontact where groupid=@groupid and conid=@conid"
                    Dim memberPars As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("@groupid", SrcGroup.GroupId), _
                                                                  New SqlClient.SqlParameter("@conid", DelMemberIDs(i))}
                    cmds.Add(cmd)
                    pars.Add(memberPars)
                Next
            End If

            Modpublic.LocalDB.LocalDbHelper.ExecuteNonQuery(cmds, pars)

            ' The cache changes only after the batch call returned. A renamed group is re-keyed
            ' and the cached object replaced by DestGroup; with the same name the cached object
            ' stays and only Memo is copied. The comparison sees case, so "Sales" to "sales" takes
            ' the re-key path, ending on the same key.
            If Not SrcGroup.GroupName = DestGroup.GroupName Then
                Me.Groups.Remove(SrcGroup.GroupName.ToLower)
                Me.Groups.Add(DestGroup.GroupName.ToLower, DestGroup)
            Else
                With Me.Groups.Item(SrcGroup.GroupName.ToLower)
                    .Memo = DestGroup.Memo
                End With
            End If
            ' Membership is changed in the cache under SrcGroup.GroupId whichever branch ran
            ' above.
            ChangeMembers(SrcGroup.GroupId, AddMemberIDs, DelMemberIDs)

            Return True
        Catch ex As Exception
            errInfo = ex.Message
            Return False
        End Try
    End Function
    Public Function DeleteGroup(GroupID As String, GroupName As String, ByRef errInfo As String) As Boolean Implements InterContacts.DeleteGroup
        Try
            Dim sql As String
            ' This call deletes only the groups row and no groupcontact rows, yet the cache drops
            ' the group's whole member list below.
            sql = "delete  from groups where groupid=@groupid"
            Dim pars As SqlClient.SqlParameter() = {New SqlClient.SqlParameter("groupid", GroupID)}
            Modpublic.LocalDB.LocalDbHelper.ExecuteNonQuery(sql, pars)
            ' SortedList.Remove on a missing key does nothing, so a name or id not in the cache
            ' raises no error.
            Me.Groups.Remove(GroupName.ToLower)
            Me.GrpCons.Remove(GroupID)
            Return True
        Catch ex As Exception
            errInfo = ex.Message
            Return False
        End Try
    End Function


    'Contact management
    Public Function AddContact(ContList As SortedList(Of String, Contact), ByRef errInfo As String) As Boolean Implements InterContacts.AddContact
        ' There is no Try here: an exception from the batch call reaches the caller, errInfo is
        ' never assigned, and True is returned whenever the method finishes.
        Dim cmds As New List(Of String)
        Dim cmd As String
        Dim pars As New List(Of Object())
        For i = 0 To ContList.Count - 1
            ' A name already cached, ignoring case, is not inserted.
            If Me.Contacts.ContainsKey(ContList.Values(i).Name.ToLower) Then Continue For
            ' The insert names no columns, so the nine values must match the table's column order;
            ' the last one is written as 0.
            cmd = "insert into contacts values(@conid,@conname,@phonenumber,@memo1,@memo2,@memo3,@memo4,@memo5,0)"
            Dim pars2() As SqlClient.SqlParameter = {New SqlClient.SqlParameter("@conid", ContList.Values(i).ContractID), _
                                                     New SqlClient.SqlParameter("@conname", ContList.Values(i).Name), _
                                                     New SqlClient.SqlParameter("@phonenumber", ContList.Values(i).PhoneNo), _
                                                     New SqlClient.SqlParameter("@memo1", ContList.Values(i).Memo1), _
                                                     New SqlClient.SqlParameter("@memo2", ContList.Values(i).Memo2), _
                                                     New SqlClient.SqlParameter("@memo3", ContList.Values(i).Memo3), _
                                                     New SqlClient.SqlParameter("@memo4", ContList.Values(i).Memo4), _
                                                     New SqlClient.SqlParameter("@memo5", ContList.Values(i).Memo5)}

            cmds.Add(cmd)
            pars.Add(pars2)
        Next
        ' Runs even when every contact was skipped, with empty cmds and pars.
        Modpublic.LocalDB.LocalDbHelper.ExecuteNonQuery(cmds, pars)

        ' A contact whose name is already cached, ignoring case, is not added again in memory.
        For i = 0 To ContList.Count - 1
            If Not Me.Contacts.ContainsKey(ContList.Values(i).Name.ToLower) Then
                ' If two entries in ContList have names that match ignoring case, both are
                ' inserted into the database, but only the first in ContList key order is cached.
                Me.Contacts.Add(ContList.Values(i).Name.ToLower, ContList.Values(i))
            End If
        Next
        Return True
    End Function
    Public Function AddContact(Cont As Contact, ByRef errInfo As String) As Boolean Implements InterContacts.AddContact
        Try
            ' Checked against the cache only, ignoring case, before the insert is sent.
            If Me.Contacts.ContainsKey(Cont.Name.ToLower) Then Throw New Exception("Already exits same contact!")
            Dim sql As String
            sql = "insert into contacts values(@conid,@conname,@phonenumber,@memo1,@memo2,@memo3,@memo4,@memo5,0)"
            Dim pars() As SqlClient.SqlParameter = {New SqlClient.SqlParameter("@conid", Cont.ContractID), _
                                                    New SqlClient.SqlParameter("@conname", Cont.Name), _
                                                    New SqlClient.SqlParameter("@phonenumber", Cont.PhoneNo), _
                                                    New SqlClient.SqlParameter("@memo1", Cont.Memo1), _
                                                    New SqlClient.SqlParameter("@memo2", Cont.Memo2), _
                                                    New SqlClient.SqlParameter("@memo3", Cont.Memo3), _
                                                    New SqlClient.SqlParameter("@memo4", Cont.Memo4), _
                                                    New SqlClient.SqlParameter("@memo5", Cont.Memo5)}
            Modpublic.LocalDB.LocalDbHelper.ExecuteNonQuery(sql, pars)

            Me.Contacts.Add(Cont.Name.ToLower, Cont)

            Return True
        Catch ex As Exception
            errInfo = ex.Message
            Return False
        End Try
    End Function
    Public Function EditContact(SrcCont As Contact, DestCont As Contact, ByRef errInfo As String) As Boolean Implements InterContacts.EditContact
        Try
            ' Same rule as EditGroup: a rename onto another contact's name is refused, while a
            ' case-only change of the contact's own name is allowed.
            If Not SrcCont.Name.ToLower = DestCont.Name.ToLower AndAlso Me.Contacts.ContainsKey(DestCont.Name.ToLower) Then Throw New Exception("Already exits same contact!")
            Dim sql As String
            ' The row is picked by DestCont.ContractID, and conid itself is never changed.
            sql = "update  contacts set conname=@conname,phonenumber=@phonenumber,memo1=@memo1,memo2=@memo2,memo3=@memo3,memo4=@memo4,memo5=@memo5 where conid=@conid"
            Dim pars() As SqlClient.SqlParameter = {New SqlClient.SqlParameter("@conname", DestCont.Name), _
                                                    New SqlClient.SqlParameter("@phonenumber", DestCont.PhoneNo), _
                                                    New SqlClient.SqlParameter("@memo1", DestCont.Memo1), _
                                                    New SqlClient.SqlParameter("@memo2", DestCont.Memo2), _
                                                    New SqlClient.SqlParameter("@memo3", DestCont.Memo3), _
                                                    New SqlClient.SqlParameter("@memo4", DestCont.Memo4), _
                                                    New SqlClient.SqlParameter("@memo5", DestCont.Memo5), _
                                                    New SqlClient.SqlParameter("@conid", DestCont.ContractID)}

            Modpublic.LocalDB.LocalDbHelper.ExecuteNonQuery(sql, pars)

            ' The comparison sees case, so "Bob" to "bob" removes and re-adds under the same key
            ' "bob", replacing the cached object with DestCont.
            If Not SrcCont.Name = DestCont.Name Then
                Me.Contacts.Remove(SrcCont.Name.ToLower)
                Me.Contacts.Add(DestCont.Name.ToLower, DestCont)
            Else
                ' Same name: the cached object stays and receives DestCont's name, phone and memo
                ' fields; SendEmail and ContractID are not copied.
                With Me.Contacts.Item(DestCont.Name.ToLower)
                    .Name = DestCont.Name
                    .PhoneNo = DestCont.PhoneNo
                    .Memo1 = DestCont.Memo1
                    .Memo2 = DestCont.Memo2
                    .Memo3 = DestCont.Memo3
                    .Memo4 = DestCont.Memo4
                    .Memo5 = DestCont.Memo5
                End With
            End If

            Return True
        Catch ex As Exception
            errInfo = ex.Message
            Return False
        End Try
    End Function
    ''' <summary>
    ''' There is no Try and no errInfo: an exception from the batch reaches the caller, and True is
    ''' returned otherwise.
    ''' </summary>
    Public Function DeleteContact(ConIDList As List(Of String), ConNameList As List(Of String)) As Boolean Implements InterContacts.DeleteContact
        Dim sql As String
        Dim cmds As New List(Of String)
        Dim pars As New List(Of Object())

        For i = 0 To ConIDList.Count - 1
            sql = "delete  from contacts where conid=@conid"
            Dim pars2() As SqlClient.SqlParameter = {New SqlClient.SqlParameter("@conid", ConIDList(i))}
            cmds.Add(sql)
            pars.Add(pars2)
        Next
        Modpublic.LocalDB.LocalDbHelper.ExecuteNonQuery(cmds, pars)

        ' The two lists are paired by index, so ConNameList(i) and ConIDList(i) must name the same
        ' contact. A ConIDList shorter than ConNameList throws ArgumentOutOfRangeException below.
        ' With a shorter ConNameList, the trailing ids are deleted in the database but stay in
        ' GrpCons.
        For i = 0 To ConNameList.Count - 1
            Me.Contacts.Remove(ConNameList(i).ToLower)
            For Each grpcon In Me.GrpCons.Values
                ' List.Remove drops only the first occurrence, so an id listed twice in one group
                ' keeps one entry.
                If grpcon.Contains(ConIDList(i)) Then grpcon.Remove(ConIDList(i))
            Next
        Next
        Return True
    End Function
    Public Function DeleteContact(ContId As String, ContName As String, ByRef errInfo As String) As Boolean Implements InterContacts.DeleteContact
        Try
            Dim sql As String
            sql = "delete  from contacts where conid=@conid"
            Dim pars() As SqlClient.SqlParameter = {New SqlClient.SqlParameter("@conid", ContId)}
            Modpublic.LocalDB.LocalDbHelper.ExecuteNonQuery(sql, pars)

            Me.Contacts.Remove(ContName.ToLower)
            ' Every group's list is scanned because GrpCons is keyed by group, not by contact.
            For Each grpcon In Me.GrpCons.Values
                If grpcon.Contains(ContId) Then grpcon.Remove(ContId)
            Next
            Return True
        Catch ex As Exception
            errInfo = ex.Message
            Return False
        End Try
    End Function

    'interface contact
    Public Function GetContNamebyPhoneNo(PhoneNo As String) As String Implements InterContacts.GetContNamebyPhoneNo
        Dim ContName As String
        ContName = ""

        ' Matching uses the last four characters only, e.g. "13812345678" and "0755-5678" both end
        ' in "5678". The first match in lower-cased name order wins and no match gives "". A
        ' cached PhoneNo shorter than four characters is skipped.
        If PhoneNo.Length < 4 Then Return ""
        For i = 0 To Me.Contacts.Count - 1
            If Me.Contacts.Values(i).PhoneNo.Length >= 4 AndAlso PhoneNo.Substring(PhoneNo.Length - 4) = Me.Contacts.Values(i).PhoneNo.Substring(Me.Contacts.Values(i).PhoneNo.Length - 4) Then
                ContName = Me.Contacts.Values(i).Name
                Exit For
            End If
        Next
        Return ContName
    End Function

    ''' <summary>
    ''' The contact's own flag wins. Otherwise the first group holding its ContractID, in GrpCons
    ''' key order (GroupId strings sorted), decides, even if later groups differ.
    ''' </summary>
    Public Function GetSendEmail(con As Contact) As Boolean Implements InterContacts.GetSendEmail
        If con.SendEmail = True Then Return True
        Dim GrpId As String = ""
        For i = 0 To Me.GrpCons.Count - 1
            If Me.GrpCons.Values(i).Contains(con.ContractID) Then
                GrpId = Me.GrpCons.Keys(i)
                Exit For
            End If
        Next
        If GrpId = "" Then Return False
        ' Groups is keyed by name, so the group is found by scanning the values for its id. If no
        ' entry has that id, the loop ends and the function returns the Boolean default, False.
        For i = 0 To Me.Groups.Count - 1
            If GrpId = Me.Groups.Values(i).GroupId Then
                Return Me.Groups.Values(i).SendEmail
            End If
        Next
    End Function

End Class
