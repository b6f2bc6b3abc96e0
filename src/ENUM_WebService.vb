''' <summary>
''' Three service choices, AMAZON, RAKUTEN and Integrated, implicitly valued 0 to 2.
''' </summary>
Public Enum ENUM_WebService
  AMAZON
  RAKUTEN
  Integrated
End Enum
