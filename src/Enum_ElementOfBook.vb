''' <summary>
''' Five book fields plus All, numbered 0 to 5 in declared order.
''' </summary>
Public Enum Enum_ElementOfBook
  Title
  Author
  Series
  Publisher
  Price
  All
End Enum
