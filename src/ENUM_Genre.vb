''' <summary>
''' Four genres with implicit values, so BOOK is 0 and AV is 3.
''' </summary>
Public Enum ENUM_Genre
    BOOK
    GAME
    MUSIC
    AV
End Enum
