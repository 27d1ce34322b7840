''' <summary>
''' Item types as stored in Fils.itemType.
''' </summary>
Public Enum tItemGroupType
    GeneralItem = 0
    WebAddressItem = 1
    Photo = 2
    App = 3
    NoteItem = 4
    ToDoItem = 5
    AccountItem = 6
    EmailItem = 7
End Enum
