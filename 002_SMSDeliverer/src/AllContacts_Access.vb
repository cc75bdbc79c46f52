''' <summary>
''' Keeps an in-memory copy of the groups, contacts and group memberships stored in a local
''' database, and applies changes to both. LoadFromDB fills three sorted lists: Groups keyed by
''' lower-cased group name, Contacts keyed by lower-cased contact name, and GrpCons mapping a group
''' id to the contact ids in that group. The add, edit and delete methods build parameterized
''' statements and pass them to LocalDB.LocalDbHelper.ExecuteNonQuery, and they update the cached
''' lists only after that call returns. LoadFromDB must run before the other methods, because the
''' lists start empty and the lookup helpers read only the cache.
''' </summary>
Public Class AllContacts_Access
    Implements SMSDeliverer.InterContacts

#Region ""
    ''' <summary>
    ''' Keyed by GroupName.ToLower, so names differing only in case share one key and a second Add
    ''' with that key throws ArgumentException.
    ''' </summary>
    Public Property Groups As New SortedList(Of String, Group) Implements InterContacts.Groups
    ''' <summary>
    ''' Keyed by Name.ToLower, with the same case-insensitive collision rule as Groups.
    ''' </summary>
    Public Property Contacts As New SortedList(Of String, Contact) Implements InterContacts.Contacts
    ''' <summary>
    ''' Group id to contact ids. AssignToGroup appends without checking, so a list can hold the same
    ''' id more than once.
    ''' </summary>
    Public Property GrpCons As New SortedList(Of String, List(Of String)) Implements InterContacts.GrpCons

#End Region


    ''' <summary>
    ''' Order matters: groups are read first so that each group id already has a list when the
    ''' groupcontact rows are added at the end. Calling this on lists that are already filled makes
    ''' Add throw on the first repeated key.
    ''' </summary>
    Public Sub LoadFromDB() Implements InterContacts.LoadFromDB
        Dim sql As String
        sql = "select groupid,groupname,memo,sendemail from groups "
        Dim ds As DataSet = LocalDB.LocalDbHelper.ExecuteDataset(sql, Nothing)
        Dim mydt As DataTable = ds.Tables(0)
        Dim mygroup As Group
        For i = 0 To mydt.Rows.Count - 1
            mygroup = New Group
            With mygroup
                .GroupId = mydt.Rows(i)("groupid")
                .GroupName = mydt.Rows(i)("groupname")
                .Memo = mydt.Rows(i)("memo")
                .SendEmail = mydt.Rows(i)("sendemail")
            End With
            ' Two group rows whose names differ only in case make this Add throw and stop the
            ' load.
            Groups.Add(mygroup.GroupName.ToLower, mygroup)
            ' Each group gets an empty list even when it has no members, so the indexer below can
            ' address it directly.
            GrpCons.Add(mygroup.GroupId, New List(Of String))
        Next

        Dim mycontact As Contact
        sql = " select conid,conname,phonenumber,memo1,memo2,memo3,memo4,memo5,sendemail from contacts"
        ds = LocalDB.LocalDbHelper.ExecuteDataset(sql, Nothing)
        mydt = ds.Tables(0)
        For i = 0 To mydt.Rows.Count - 1
            mycontact = New Contact
            With mycontact
                .ContractID = mydt.Rows(i)("conid")
                .Name = mydt.Rows(i)("conname")
                .PhoneNo = mydt.Rows(i)("phonenumber")
                .Memo1 = mydt.Rows(i)("memo1")
                .Memo2 = mydt.Rows(i)("memo2")
                .Memo3 = mydt.Rows(i)("memo3")
                .Memo4 = mydt.Rows(i)("memo4")
                .Memo5 = mydt.Rows(i)("memo5")
                .SendEmail = mydt.Rows(i)("sendemail")
            End With
            ' Two contacts whose names are equal ignoring case stop the load here.
            Contacts.Add(mycontact.Name.ToLower, mycontact)
        Next

        sql = "select groupid,conid from groupcontact"
        ds = LocalDB.LocalDbHelper.ExecuteDataset(sql, Nothing)
        mydt = ds.Tables(0)
        For i = 0 To mydt.Rows.Count - 1
            ' A groupcontact row whose groupid matches no loaded group makes the GrpCons indexer
            ' throw KeyNotFoundException.
            GrpCons(mydt.Rows(i)("groupid")).Add(mydt.Rows(i)("conid"))
        Next
    End Sub

    ''' <summary>
    ''' Builds one insert per contact id and runs them in one batch call, then appends the same ids
    ''' to the cached list. If a statement throws, the exception reaches the caller and the cache is
    ''' left unchanged.
    ''' </summary>
    Public Sub AssignToGroup(ByVal GroupId As String, ByVal ConIdList As System.Collections.Generic.List(Of String)) Implements InterContacts.AssignToGroup
        Dim mysql As List(Of String) = New List(Of String)
        Dim sql As String
        Dim paras() As OleDb.OleDbParameter
        Dim myarr As List(Of Object()) = New List(Of Object())
        For i = 0 To ConIdList.Count - 1
            sql = "insert into groupcontact (groupid,conid) values(@groupid,@conid)"
            ' ReDim gives a fresh array on each pass, so each entry in myarr keeps its own
            ' parameters instead of all pointing at the last pair.
            ReDim paras(1)
            paras(0) = New OleDb.OleDbParameter("@groupid", GroupId)
            paras(1) = New OleDb.OleDbParameter("@conid", ConIdList(i))
            mysql.Add(sql)
            myarr.Add(paras)
        Next

        ' An empty ConIdList skips the database call, but the group can still get an empty cached
        ' list below.
        If mysql.Count > 0 Then
            LocalDB.LocalDbHelper.ExecuteNonQuery(mysql, myarr)
        End If
        ' Creates the cache entry for a group id that LoadFromDB did not see.
        If Not GrpCons.ContainsKey(GroupId) Then
            GrpCons.Add(GroupId, New List(Of String))
        End If
        GrpCons(GroupId).AddRange(ConIdList)
    End Sub

    ''' <summary>
    ''' Rejects a name already cached, ignoring case, then queues the group insert, the member
    ''' inserts and the member deletes in that order as one batch. Failures come back as False with
    ''' the exception message in errInfo. SendEmail is not among the inserted columns.
    ''' </summary>
    Public Function AddGroup(ByVal Grp As Group, ByVal AddMemberIDs As System.Collections.Generic.List(Of String), ByVal DelMemberIDs As System.Collections.Generic.List(Of String), ByRef errInfo As String) As Boolean Implements InterContacts.AddGroup

        Try
            Dim mysql As List(Of String) = New List(Of String)
            Dim sql As String
            Dim paras() As OleDb.OleDbParameter
            Dim myarrpara As List(Of Object()) = New List(Of Object())
            ' For example, adding "Sales" when "sales" is cached throws here, before any statement
            ' is built.
            If Groups.ContainsKey(Grp.GroupName.ToLower) Then
                Throw New Exception("Already exists same group name")
            End If

            ' OleDb binds parameters by position, so paras must follow the placeholder order in
            ' the SQL text; the names do not select the slot.
            sql = "insert into groups (groupid,groupname,[memo]) values(@groupid,@groupname,@memo)"
            ReDim paras(2)
            paras(0) = New System.Data.OleDb.OleDbParameter("@groupid", Grp.GroupId)
            paras(1) = New System.Data.OleDb.OleDbParameter("@groupname", Grp.GroupName)
            paras(2) = New System.Data.OleDb.OleDbParameter("@memo", Grp.Memo)
            mysql.Add(sql)
            myarrpara.Add(paras)

            If AddMemberIDs.Count > 0 Then
                For i = 0 To AddMemberIDs.Count - 1
                    sql = "insert into groupcontact (groupid,conid) values(@groupid,@conid)"
                    ReDim paras(1)
                    paras(0) = New System.Data.OleDb.OleDbParameter("@groupid", Grp.GroupId)
                    paras(1) = New System.Data.OleDb.OleDbParameter("@conid", AddMemberIDs(i))
                    mysql.Add(sql)
                    myarrpara.Add(paras)
                Next
            End If

            If DelMemberIDs.Count > 0 Then
                For i = 0 To DelMemberIDs.Count - 1
                    sql = "delete * from groupcontact where groupid=@groupid and conid=@conid"
                    ReDim paras(1)
                    paras(0) = New System.Data.OleDb.OleDbParameter("@groupid", Grp.GroupId)
                    paras(1) = New System.Data.OleDb.OleDbParameter("@conid", DelMemberIDs(i))
                    mysql.Add(sql)
                    myarrpara.Add(paras)
                Next
            End If

            LocalDB.LocalDbHelper.ExecuteNonQuery(mysql, myarrpara)
            ' Added only after the batch has run. If it throws, the group and its members never
            ' reach Groups and GrpCons.
            ChangeMembers(Grp.GroupId, AddMemberIDs, DelMemberIDs)
            ' Added after ChangeMembers; a duplicate key here would still throw after the database
            ' rows were written.
            Groups.Add(Grp.GroupName.ToLower, Grp)
            Return True
        Catch ex As Exception
            errInfo = ex.Message
            Return False
        End Try
 
    End Function

    ''' <summary>
    ''' The group's cached member list after its batch has run: AddMemberIDs appended, DelMemberIDs removed.
    ''' </summary>
    Private Sub ChangeMembers(ByVal GroupId As String, ByVal AddMemberIDs As List(Of String), ByVal DelMemberIDs As List(Of String))
        ' The list is created only when there is an id to add. Remove drops only the first
        ' occurrence of an id, and ids that are absent are ignored.
        For i = 0 To AddMemberIDs.Count - 1
            If Not GrpCons.ContainsKey(GroupId) Then
                GrpCons.Add(GroupId, New List(Of String))
            End If
            GrpCons(GroupId).Add(AddMemberIDs(i))
        Next
        For i = 0 To DelMemberIDs.Count - 1
            If GrpCons.ContainsKey(GroupId) Then
                GrpCons(GroupId).Remove(DelMemberIDs(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rejects a new name already used by another group, runs the update and the member changes as
    ''' one batch, then refreshes the cache. The update targets DestGroup.GroupId, while the
    ''' membership rows and the cached members use SrcGroup.GroupId.
    ''' </summary>
    Public Function EditGroup(ByVal SrcGroup As Group, ByVal DestGroup As Group, ByVal AddMemberIDs As System.Collections.Generic.List(Of String), ByVal DelMemberIDs As System.Collections.Generic.List(Of String), ByRef errInfo As String) As Boolean Implements InterContacts.EditGroup
        Try
            Dim mysql As List(Of String) = New List(Of String)
            Dim sql As String
            Dim paras() As OleDb.OleDbParameter
            Dim myarrpara As List(Of Object()) = New List(Of Object())
            ' Case-insensitive check, matching how Groups is keyed; a case-only rename passes.
            If SrcGroup.GroupName.ToLower <> DestGroup.GroupName.ToLower AndAlso Groups.ContainsKey(DestGroup.GroupName.ToLower) Then
                Throw New Exception("Already exists same group name")
            End If

            ' Placeholders appear as groupname, memo, groupid, and paras is filled in that same
            ' order for positional binding.
            sql = "update groups set groupname=@groupname,[memo]=@memo where groupid=@groupid"
            ReDim paras(2)
            paras(0) = New System.Data.OleDb.OleDbParameter("@groupname", DestGroup.GroupName)
            paras(1) = New System.Data.OleDb.OleDbParameter("@memo", DestGroup.Memo)
            paras(2) = New System.Data.OleDb.OleDbParameter("@groupid", DestGroup.GroupId)

            mysql.Add(sql)
            myarrpara.Add(paras)

            If AddMemberIDs.Count > 0 Then
                For i = 0 To AddMemberIDs.Count - 1
                    sql = "insert into groupcontact (groupid,conid) values(@groupid,@conid)"
                    ReDim paras(1)
                    paras(0) = New System.Data.OleDb.OleDbParameter("@groupid", SrcGroup.GroupId)
                    paras(1) = New System.Data.OleDb.OleDbParameter("@conid", AddMemberIDs(i))
                    mysql.Add(sql)
                    myarrpara.Add(paras)
                Next
            End If

            If DelMemberIDs.Count > 0 Then
                For i = 0 To DelMemberIDs.Count - 1
                    sql = "delete * from groupcontact where groupid=@groupid and conid=@conid"
                    ReDim paras(1)
                    paras(0) = New System.Data.OleDb.OleDbParameter("@groupid", SrcGroup.GroupId)
                    paras(1) = New System.Data.OleDb.OleDbParameter("@conid", DelMemberIDs(i))
                    mysql.Add(sql)
                    myarrpara.Add(paras)
                Next
            End If

            LocalDB.LocalDbHelper.ExecuteNonQuery(mysql, myarrpara)

            ' Groups and GrpCons change only after the batch has run, so a failing batch leaves
            ' them as they were. Case-sensitive comparison. A case-only rename still takes this
            ' branch, and Remove then Add reuses the same lower-cased key.
            If SrcGroup.GroupName <> DestGroup.GroupName Then
                ' On rename, the cached object is replaced by DestGroup under its new lower-cased
                ' key.
                Groups.Remove(SrcGroup.GroupName.ToLower)
                Groups.Add(DestGroup.GroupName.ToLower, DestGroup)
            Else
                ' When the name is unchanged, the existing cached object is kept and only its Memo
                ' is copied from DestGroup.
                With Groups(SrcGroup.GroupName.ToLower)
                    .Memo = DestGroup.Memo
                End With
            End If
            ChangeMembers(SrcGroup.GroupId, AddMemberIDs, DelMemberIDs)
            Return True
        Catch ex As Exception
            errInfo = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Only the groups row is targeted by this statement. Removing the cache entries uses
    ''' SortedList.Remove, which returns False rather than throwing when a key is absent.
    ''' </summary>
    Public Function DeleteGroup(ByVal GroupID As String, ByVal GroupName As String, ByRef errInfo As String) As Boolean Implements InterContacts.DeleteGroup
        Try
            Dim paras() As OleDb.OleDbParameter
            Dim sql As String = "delete * from groups where groupid=@groupid"
            ReDim paras(0)
            ' The name lacks the @ used elsewhere. Binding is positional, so this single parameter
            ' still fills the one placeholder.
            paras(0) = New OleDb.OleDbParameter("groupid", GroupID)
            LocalDB.LocalDbHelper.ExecuteNonQuery(sql, paras)
            Groups.Remove(GroupName.ToLower)
            GrpCons.Remove(GroupID)
            Return True
        Catch ex As Exception
            errInfo = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Inserts every contact whose name is not already cached, ignoring case. There is no Try here,
    ''' so a database error reaches the caller, errInfo stays untouched, and True is the only value
    ''' returned. An empty or fully skipped ContList still calls ExecuteNonQuery with empty lists.
    ''' </summary>
    Public Function AddContact(ByVal ContList As SortedList(Of String, Contact), ByRef errInfo As String) As Boolean Implements InterContacts.AddContact
        Dim mysql As List(Of String) = New List(Of String)
        Dim sql As String
        Dim paras() As OleDb.OleDbParameter
        Dim myarrpara As List(Of Object()) = New List(Of Object())
        For i = 0 To ContList.Count - 1
            ' A name already in Contacts, ignoring case, is not inserted.
            If Contacts.ContainsKey(ContList.Values(i).Name.ToLower) Then
                Continue For
            End If
            ' With no column list, values go to the table's columns in their defined order, and
            ' the last column receives the literal false.
            sql = "insert into contacts values(@conid,@conname,@phonenumber,@memo1,@memo2,@memo3,@memo4,@memo5,false)"
            ReDim paras(7)
            paras(0) = New OleDb.OleDbParameter("@conid", ContList.Values(i).ContractID)
            paras(1) = New OleDb.OleDbParameter("@conname", ContList.Values(i).Name)
            paras(2) = New OleDb.OleDbParameter("@phonenumber", ContList.Values(i).PhoneNo)
            paras(3) = New OleDb.OleDbParameter("@memo1", ContList.Values(i).Memo1)
            paras(4) = New OleDb.OleDbParameter("@memo2", ContList.Values(i).Memo2)
            paras(5) = New OleDb.OleDbParameter("@memo3", ContList.Values(i).Memo3)
            paras(6) = New OleDb.OleDbParameter("@memo4", ContList.Values(i).Memo4)
            paras(7) = New OleDb.OleDbParameter("@memo5", ContList.Values(i).Memo5)
            mysql.Add(sql)
            myarrpara.Add(paras)
        Next

        LocalDB.LocalDbHelper.ExecuteNonQuery(mysql, myarrpara)
        ' The check is repeated so that two entries in ContList whose names lower to the same key
        ' add only the first one to the cache, even though both were sent to the database.
        For i = 0 To ContList.Count - 1
            ' A name already in Contacts is skipped in memory, as it was in the inserts above.
            If Not Contacts.ContainsKey(ContList.Values(i).Name.ToLower) Then
                Contacts.Add(ContList.Values(i).Name.ToLower, ContList.Values(i))
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Single-contact form: rejects a cached name, ignoring case, inserts the row, then caches the
    ''' contact. Errors come back through errInfo with False.
    ''' </summary>
    Public Function AddContact(ByVal Cont As Contact, ByRef errInfo As String) As Boolean Implements InterContacts.AddContact
        Try
            If Contacts.ContainsKey(Cont.Name.ToLower) Then
                Throw New Exception("Already exits same contact!")
            End If
            Dim paras() As OleDb.OleDbParameter
            Dim sql As String = "insert into contacts values(@conid,@conname,@phonenumber,@memo1,@memo2,@memo3,@memo4,@memo5,false)"
            ReDim paras(7)
            paras(0) = New OleDb.OleDbParameter("@conid", Cont.ContractID)
            paras(1) = New OleDb.OleDbParameter("@conname", Cont.Name)
            paras(2) = New OleDb.OleDbParameter("@phonenumber", Cont.PhoneNo)
            paras(3) = New OleDb.OleDbParameter("@memo1", Cont.Memo1)
            paras(4) = New OleDb.OleDbParameter("@memo2", Cont.Memo2)
            paras(5) = New OleDb.OleDbParameter("@memo3", Cont.Memo3)
            paras(6) = New OleDb.OleDbParameter("@memo4", Cont.Memo4)
            paras(7) = New OleDb.OleDbParameter("@memo5", Cont.Memo5)
            LocalDB.LocalDbHelper.ExecuteNonQuery(sql, paras)
            Contacts.Add(Cont.Name.ToLower, Cont)
            Return True
        Catch ex As Exception
            errInfo = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rejects a new name that already belongs to another contact, updates the row matched by
    ''' DestCont.ContractID, then refreshes the cache. The update statement does not touch
    ''' sendemail.
    ''' </summary>
    Public Function EditContact(ByVal SrcCont As Contact, ByVal DestCont As Contact, ByRef errInfo As String) As Boolean Implements InterContacts.EditContact
        Try
            If SrcCont.Name.ToLower <> DestCont.Name.ToLower AndAlso Contacts.ContainsKey(DestCont.Name.ToLower) Then
                Throw New Exception("Already exits same contact!")
            End If
            Dim sql As String = "update  contacts set conname=@conname,phonenumber=@phonenumber,memo1=@memo1,memo2=@memo2,memo3=@memo3,memo4=@memo4,memo5=@memo5 where conid=@conid"
            Dim paras() As OleDb.OleDbParameter
            ReDim paras(7)
            ' Filled in placeholder order, conname through memo5 and then conid, because binding
            ' is positional.
            paras(0) = New OleDb.OleDbParameter("@conname", DestCont.Name)
            paras(1) = New OleDb.OleDbParameter("@phonenumber", DestCont.PhoneNo)
            paras(2) = New OleDb.OleDbParameter("@memo1", DestCont.Memo1)
            paras(3) = New OleDb.OleDbParameter("@memo2", DestCont.Memo2)
            paras(4) = New OleDb.OleDbParameter("@memo3", DestCont.Memo3)
            paras(5) = New OleDb.OleDbParameter("@memo4", DestCont.Memo4)
            paras(6) = New OleDb.OleDbParameter("@memo5", DestCont.Memo5)
            paras(7) = New OleDb.OleDbParameter("@conid", DestCont.ContractID)
            LocalDB.LocalDbHelper.ExecuteNonQuery(sql, paras)

            ' Case-sensitive comparison. A rename from "bob" to "Bob" takes this branch, and
            ' Remove then Add reuse the same lower-cased key.
            If SrcCont.Name <> DestCont.Name Then
                Contacts.Remove(SrcCont.Name.ToLower)
                Contacts.Add(DestCont.Name.ToLower, DestCont)
            Else
                ' When the name is unchanged, fields are copied into the cached object. ContractID
                ' and SendEmail keep their cached values.
                With Contacts(DestCont.Name.ToLower)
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
    ''' Deletes each id in ConIDList in one batch. The cache loop pairs ConNameList(i) with
    ''' ConIDList(i), so ConNameList must not be longer than ConIDList. There is no Try, so errors
    ''' reach the caller.
    ''' </summary>
    Public Function DeleteContact(ByVal ConIDList As System.Collections.Generic.List(Of String), ByVal ConNameList As System.Collections.Generic.List(Of String)) As Boolean Implements InterContacts.DeleteContact
        Dim mysql As List(Of String) = New List(Of String)
        Dim sql As String
        Dim paras() As OleDb.OleDbParameter
        Dim myarrpara As List(Of Object()) = New List(Of Object())
        For i = 0 To ConIDList.Count - 1
            sql = "delete * from contacts where conid=@conid"
            ReDim paras(0)
            paras(0) = New OleDb.OleDbParameter("@conid", ConIDList(i))
            mysql.Add(sql)
            myarrpara.Add(paras)
        Next
        LocalDB.LocalDbHelper.ExecuteNonQuery(mysql, myarrpara)

        For i = 0 To ConNameList.Count - 1
            Contacts.Remove(ConNameList(i).ToLower)

            ' The id is dropped from every group's cached list, one occurrence per list.
            For Each mylst As List(Of String) In GrpCons.Values
                If mylst.Contains(ConIDList(i)) Then
                    mylst.Remove(ConIDList(i))
                End If
            Next
        Next

        Return True
    End Function

    ''' <summary>
    ''' Deletes one contact row and its cached entry, then removes its id from every cached group
    ''' list. Errors come back through errInfo with False.
    ''' </summary>
    Public Function DeleteContact(ByVal ContId As String, ByVal ContName As String, ByRef errInfo As String) As Boolean Implements InterContacts.DeleteContact
        Try
            Dim sql As String = "delete * from contacts where conid=@conid"
            Dim paras() As OleDb.OleDbParameter
            ReDim paras(0)
            paras(0) = New OleDb.OleDbParameter("@conid", ContId)
            LocalDB.LocalDbHelper.ExecuteNonQuery(sql, paras)
            Contacts.Remove(ContName.ToLower)

            For Each mylst As List(Of String) In GrpCons.Values
                If mylst.Contains(ContId) Then
                    mylst.Remove(ContId)
                End If
            Next

            Return True
        Catch ex As Exception
            errInfo = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Matches on the last four characters only and returns the first match in key order. For
    ''' example, with contacts "amy" at 5551234 and "bob" at 8881234, any number ending in 1234
    ''' returns "Amy" or however amy's name is stored, because "amy" sorts first. Input shorter than
    ''' four characters, or no match, gives "".
    ''' </summary>
    Public Function GetContNamebyPhoneNo(ByVal PhoneNo As String) As String Implements InterContacts.GetContNamebyPhoneNo
        Dim ContName As String = ""
        Dim myi As Integer
        If PhoneNo.Length < 4 Then
            Return ""
        End If
        For myi = 0 To Contacts.Count - 1
            ' The length check keeps Substring from getting a negative start index for stored
            ' numbers shorter than four characters.
            If Contacts.Values(myi).PhoneNo.Length >= 4 AndAlso PhoneNo.Substring(PhoneNo.Length - 4) = Contacts.Values(myi).PhoneNo.Substring(Contacts.Values(myi).PhoneNo.Length - 4) Then
                ContName = Contacts.Values(myi).Name
                Exit For
            End If
        Next

        Return ContName
    End Function

    ''' <summary>
    ''' The contact's own flag wins. Otherwise only the first group in GrpCons key order that lists
    ''' the contact's id decides. For example, a contact in groups "g1" (SendEmail False) and "g2"
    ''' (True) gets False.
    ''' </summary>
    Public Function GetSendEmail(ByVal con As Contact) As Boolean Implements InterContacts.GetSendEmail
        If con.SendEmail Then
            Return True
        End If

        Dim grpid As String = ""
        Dim myi As Integer
        For myi = 0 To GrpCons.Count - 1
            If GrpCons.Values(myi).Contains(con.ContractID) Then
                grpid = GrpCons.Keys(myi)
                Exit For
            End If
        Next

        If grpid = "" Then
            Return False
        End If

        ' Groups is keyed by name, so the group is found by scanning for its id. If no group has
        ' that id, the loop ends and the function returns the Boolean default, False.
        For myi = 0 To Groups.Count - 1
            If grpid = Groups.Values(myi).GroupId Then
                Return Groups.Values(myi).SendEmail
            End If
        Next
    End Function

End Class
