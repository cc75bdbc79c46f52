''' <summary>
''' Declares a contact-book contract that holds groups and contacts in SortedLists keyed by string,
''' plus GrpCons, which maps a string key to a list of strings. Every add, edit and delete member
''' returns a Boolean, and all except the list DeleteContact overload report through a ByRef errInfo
''' string.
''' </summary>
Public Interface InterContacts

    Property Groups() As SortedList(Of String, Group)
    Property Contacts() As SortedList(Of String, Contact)
    Property GrpCons() As SortedList(Of String, List(Of String))
    Sub LoadFromDB()
    Sub AssignToGroup(ByVal GroupId As String, ByVal ConIdList As List(Of String))
    Function AddGroup(ByVal Grp As Group, ByVal AddMemberIDs As List(Of String), ByVal DelMemberIDs As List(Of String), ByRef errInfo As String) As Boolean
    ''' <summary>
    ''' Receives both the source and destination Group, along with the member ids to add and to
    ''' remove.
    ''' </summary>
    Function EditGroup(ByVal SrcGroup As Group, ByVal DestGroup As Group, ByVal AddMemberIDs As List(Of String), ByVal DelMemberIDs As List(Of String), ByRef errInfo As String) As Boolean
    Function DeleteGroup(ByVal GroupID As String, ByVal GroupName As String, ByRef errInfo As String) As Boolean
    Function AddContact(ByVal ContList As SortedList(Of String, Contact), ByRef errInfo As String) As Boolean
    Function AddContact(ByVal Cont As Contact, ByRef errInfo As String) As Boolean
    Function EditContact(ByVal SrcCont As Contact, ByVal DestCont As Contact, ByRef errInfo As String) As Boolean
    ''' <summary>
    ''' The list overload takes id and name lists side by side and has no errInfo.
    ''' </summary>
    Function DeleteContact(ByVal ConIDList As List(Of String), ByVal ConNameList As List(Of String)) As Boolean
    Function DeleteContact(ByVal ContId As String, ByVal ContName As String, ByRef errInfo As String) As Boolean
    Function GetContNamebyPhoneNo(ByVal PhoneNo As String) As String
    Function GetSendEmail(ByVal con As Contact) As Boolean
End Interface
