''' <summary>
''' Product lookup contract: two subs take an operation and parameter and return nothing, while
''' properties hold URL, status, one book or a shelf.
''' </summary>
Public Interface IRequest
  Property DestinatedURL As String
  Property Result As Enum_REQUEST_RESULT
  Property ProductDetails As BookClass
  Property ProductDetailsSet As BookShelfClass
  Sub GetProductDetails(ByVal Operation As ENUM_WebAPI_Product_OPERATION, ByVal Parameter As String)
  Sub GetProductDetailsSet(ByVal Operation As ENUM_WebAPI_Product_OPERATION, ByVal Parameter As String)
End Interface
