''' <summary>
''' Three product fields, ID, name and price, implicitly valued 0 to 2.
''' </summary>
Public Enum ENUM_ParseType
  ProductID
  ProductName
  ProductPrice
End Enum
