Imports System.IO

''' <summary>
''' The phone book (FrmAddress) and the contact import and export wizards, each on a fresh copy of
''' the blank database (or, for the stores, on new tables of the SQL Server stand-in).
''' </summary>
Public Class PhoneBookTests

    ''' <summary>
    ''' Copies the embedded blank Access database into a new temp file and points the global LocalDB
    ''' at it. The contacts are then loaded, so every test starts from an empty store with nothing
    ''' shared with earlier tests.
    ''' </summary>
    Private Shared Sub NewDb()
        Dim dbPath As String = Path.GetTempFileName()
        File.WriteAllBytes(dbPath, Global.SMSDeliverer.My.Resources.db)
        LocalDB = New Access_DataSaver("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & dbPath)
        LocalDB.AllContacts.LoadFromDB()
    End Sub

    ''' <summary>
    ''' The SQL Server stand-in after Options' Create tables, in a folder of its own.
    ''' </summary>
    Private Shared Sub NewSqlDb()
        ' The folder is named by a new GUID under the user's application data, so no two calls
        ' share the same data location.
        Environment.SetEnvironmentVariable("SMSDELIVERER_SQLDATA", Path.Combine(FileIO.SpecialDirectories.CurrentUserApplicationData, Guid.NewGuid.ToString))
        LocalDB = NewSqlSaver(".", "", "")
        ' Runs the smsdb.sql script that is copied to the test output's Database folder; if
        ' creating the tables fails, the assertion stops the test at this point.
        Assert.True(LocalDB.InitDatabase(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "smsdb.sql"))))
        LocalDB.AllContacts.LoadFromDB()
    End Sub

    ''' <summary>
    ''' What the next start of the program reads from the database.
    ''' </summary>
    Private Shared Function Reloaded() As InterContacts
        ' Builds a new store of the same kind as LocalDB's (Access unless LocalDB holds
        ' AllContacts_SQL) and loads it from the database. Assertions on it see only what was
        ' written to the database, never LocalDB's in-memory state.
        Dim contacts As InterContacts = New AllContacts_Access
        If TypeOf LocalDB.AllContacts Is AllContacts_SQL Then contacts = New AllContacts_SQL
        contacts.LoadFromDB()
        Return contacts
    End Function

    ''' <summary>
    ''' Fills the phone book's fields and calls SaveContact with no grid row, which adds a new
    ''' contact; returns whatever error text SaveContact left.
    ''' </summary>
    Private Shared Function AddContact(ByVal Book As FrmAddress, ByVal Name As String, ByVal Phone As String, ByVal Memo1 As String) As String
        Dim errInfo As String = ""
        Book.TxtName.Text = Name
        Book.TxtPhone.Text = Phone
        Book.TxtMemo1.Text = Memo1
        Book.SaveContact(Nothing, errInfo)
        Return errInfo
    End Function

    <Fact>
    Public Sub ExportedFileImportsIntoAnEmptyDatabaseWithTheSameContacts()
        NewDb()
        Dim book As New FrmAddress
        ' The memo holds quotes and a comma, so the export has to quote it for the round trip at
        ' the end of this test to restore it unchanged.
        AddContact(book, "Ann Lee", "0712345678", "says ""hi"", twice")
        AddContact(book, "Bob", "447911123456", "")
        Dim csv As String = Path.GetTempFileName()
        ' ExportFile returns the number of contacts written.
        Assert.Equal(2, New FrmContExportWizard().ExportFile(csv))

        NewDb()
        Dim skipped As Integer = 0
        Assert.Equal(2, New FrmContImportWizard().ImportFile(csv, skipped))
        Assert.Equal(0, skipped)
        Dim contacts As InterContacts = Reloaded()
        Assert.Equal(New String() {"ann lee", "bob"}, contacts.Contacts.Keys.ToArray())
        ' Keys are lower-cased ("Ann Lee" becomes "ann lee"), and "0712345678" comes back without
        ' its leading zero, while "447911123456" is unchanged.
        Assert.Equal("712345678", contacts.Contacts("ann lee").PhoneNo)
        Assert.Equal("says ""hi"", twice", contacts.Contacts("ann lee").Memo1)
        Assert.Equal("447911123456", contacts.Contacts("bob").PhoneNo)
    End Sub

    <Fact>
    Public Sub ImportSkipsLinesWithoutANameOrADigitsPhoneOrWithANameAlreadyThere()
        NewDb()
        AddContact(New FrmAddress, "Ann", "123", "")
        Dim csv As String = Path.GetTempFileName()
        ' Trace: "Cid,555,m1" is imported; ",556" has no name; "55a" is not all digits; "ANN"
        ' matches the existing Ann ignoring case; "cid" matches the Cid just imported; "Eve" has
        ' no phone. That is 1 imported and 5 skipped.
        File.WriteAllText(csv, "Cid,555,m1" & vbLf & ",556" & vbLf & "Dan,55a" & vbLf & "ANN,557" & vbLf & "cid,558" & vbLf & "Eve" & vbLf)
        Dim skipped As Integer = 0
        Assert.Equal(1, New FrmContImportWizard().ImportFile(csv, skipped))
        Assert.Equal(5, skipped)
        Assert.Equal("555", Reloaded().Contacts("cid").PhoneNo)

        ' A header line is not recognized as a header: "phone" is not digits, so the line is
        ' skipped and nothing is imported.
        File.WriteAllText(csv, "name,phone" & vbLf)
        Assert.Equal(0, New FrmContImportWizard().ImportFile(csv, skipped))
    End Sub

    <Fact>
    Public Sub RenamingAContactToAnotherContactsNameIsRefused()
        NewDb()
        Dim book As New FrmAddress
        AddContact(book, "Ann", "123", "")
        ' A name that differs only in case is refused when adding.
        Assert.Contains("same name", AddContact(book, "ann", "124", ""))
        AddContact(book, "Bob", "125", "")
        Dim errInfo As String = ""
        book.TxtName.Text = "ANN"
        ' The second row is Bob's, as the rename to Bobby below shows; renaming it to "ANN"
        ' clashes with Ann ignoring case and leaves the database unchanged.
        Assert.False(book.SaveContact(book.DGridCont.Rows(1), errInfo))
        Assert.Contains("same name", errInfo)
        Assert.Equal(New String() {"ann", "bob"}, Reloaded().Contacts.Keys.ToArray())

        book.TxtName.Text = "Bobby"
        ' A rename to a free name succeeds and keeps the phone; the key becomes "bobby".
        Assert.True(book.SaveContact(book.DGridCont.Rows(1), errInfo))
        Assert.Equal("125", Reloaded().Contacts("bobby").PhoneNo)
    End Sub

    <Fact>
    Public Sub ADeletedContactLeavesItsGroupsAndADeletedGroupTakesItsMembersAlong()
        NewDb()
        Dim book As New FrmAddress
        AddContact(book, "Ann", "123", "")
        AddContact(book, "Bob", "124", "")
        Dim grp As New Group With {.GroupId = Guid.NewGuid.ToString, .GroupName = "Friends"}
        Dim errInfo As String = ""
        ' Both contacts become members by ContractID; the second list is empty.
        Assert.True(LocalDB.AllContacts.AddGroup(grp, New List(Of String) From {LocalDB.AllContacts.Contacts("ann").ContractID, LocalDB.AllContacts.Contacts("bob").ContractID}, New List(Of String), errInfo))
        book.addGroup(grp)
        ' Deleting the second row (Bob) drops the member count shown for the group to "1" and the
        ' stored membership to one.
        Assert.True(book.DeleteContact(book.DGridCont.Rows(1), errInfo))
        Assert.Equal("1", book.DGridGroup.Rows(0).Cells(3).Value)
        Assert.Equal(1, Reloaded().GrpCons(grp.GroupId).Count)

        ' Deleting the group removes its row, its stored group and all its membership records.
        Assert.True(book.DeleteGroup(book.DGridGroup.Rows(0), errInfo))
        Dim contacts As InterContacts = Reloaded()
        Assert.Empty(contacts.Groups)
        Assert.Empty(contacts.GrpCons)
        Assert.Equal(0, book.DGridGroup.Rows.Count)
    End Sub

    ''' <summary>
    ''' Both stores refuse, ignoring case, another contact's name in a batch add or a rename and
    ''' another group's name in a rename, and keep memory and the database as they were.
    ''' </summary>
    <Theory, InlineData(False), InlineData(True)>
    Public Sub TheStoreKeepsBothWhenANameIsAnotherContactsOrGroups(ByVal Sql As Boolean)
        ' The same steps and assertions run once on the Access store and once on the SQL store.
        If Sql Then NewSqlDb() Else NewDb()
        Dim c As InterContacts = LocalDB.AllContacts, err As String = ""
        Dim Bob As New Contact With {.ContractID = "k2", .Name = "Bob", .PhoneNo = "0712345678"}
        Assert.True(c.AddContact(New Contact With {.ContractID = "k1", .Name = "Ann", .PhoneNo = "123"}, err))
        ' The return value is not checked; afterwards "bob" is present and "ann" keeps phone 123,
        ' so the clashing "ANN" was refused while Bob was added.
        c.AddContact(New SortedList(Of String, Contact) From {{"bob", Bob}, {"ann", New Contact With {.ContractID = "k3", .Name = "ANN", .PhoneNo = "124"}}}, err)
        Assert.False(c.EditContact(Bob, New Contact With {.ContractID = "k2", .Name = "ann", .PhoneNo = "125"}, err))
        Dim Friends As New Group With {.GroupId = "g1", .GroupName = "Friends"}
        Assert.True(c.AddGroup(Friends, New List(Of String) From {"k1"}, New List(Of String), err))
        Assert.True(c.AddGroup(New Group With {.GroupId = "g2", .GroupName = "Family"}, New List(Of String), New List(Of String), err))
        ' "FAMILY" equals the existing group "Family" ignoring case, so the rename is refused.
        Assert.False(c.EditGroup(Friends, New Group With {.GroupId = "g1", .GroupName = "FAMILY"}, New List(Of String), New List(Of String), err))

        ' Each check runs both on the live store and on a fresh load from the database, proving
        ' that memory and storage agree.
        For Each contacts As InterContacts In New InterContacts() {c, Reloaded()}
            Assert.Equal(New String() {"ann", "bob"}, contacts.Contacts.Keys.ToArray)
            Assert.Equal("123", contacts.Contacts("ann").PhoneNo)
            Assert.Equal("712345678", contacts.Contacts("bob").PhoneNo)
            Assert.Equal(New String() {"family", "friends"}, contacts.Groups.Keys.ToArray)
        Next
        ' Ann's number is too short to match by its last four digits.
        Assert.Equal("Bob", c.GetContNamebyPhoneNo("+41712345678"))
    End Sub

End Class
