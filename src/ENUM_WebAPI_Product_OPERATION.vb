''' <summary>
''' Lookup kinds taken by both IRequest subs, valued Keyword 0 to ASIN 2.
''' </summary>
Public Enum ENUM_WebAPI_Product_OPERATION
  Keyword
  ISBN
  ASIN
End Enum
