''' <summary>
''' Four search modes, Keyword through Serial, implicitly valued 0 to 3.
''' </summary>
Public Enum ENUM_SEARCH_OPERATION
  Keyword
  ISBN
  Price
  Serial
End Enum
