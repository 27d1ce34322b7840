''' <summary>
''' Tree ImageList index of each item type's icon; the selected icon is the next index.
''' </summary>
Public Enum tImageIndex
    Item = 3
    WebItem = 5
    Img = 7
    App = 9
    Note = 11
    Email = 17
End Enum
