''' <summary>
''' Combines two book lookups. GetProductDetails runs the Rakuten search first and then the Amazon
''' search, with the same operation and parameter, and merges what they return. When both succeed,
''' the Amazon details are used, but their title and title reading are replaced by Rakuten's. When
''' only one search succeeds, its details are used unchanged. When neither succeeds, Result becomes
''' NotFound, even if a search reported a client, server or maintenance error, and ProductDetails
''' keeps whatever it held before. CanGetCoverImage is not stored here; it reads and writes the
''' Amazon searcher's own setting.
''' </summary>
Public Class IntegretedRequestClass
    Implements IRequest
    Private AmazonRequest As AmazonProductSearchClass = New AmazonProductSearchClass
    Private RakutenRequest As RakutenBooksSearchClass = New RakutenBooksSearchClass
    Public Property Result As Enum_REQUEST_RESULT Implements IRequest.Result
    Public Property DestinatedURL As String Implements IRequest.DestinatedURL
    Public Property ProductDetails As BookClass Implements IRequest.ProductDetails
    Public Property ProductDetailsSet As BookShelfClass Implements IRequest.ProductDetailsSet
    Public Property CanGetCoverImage As Boolean
        Get
            Return Me.AmazonRequest.CanGetCoverImage
        End Get
        Set(value As Boolean)
            Me.AmazonRequest.CanGetCoverImage = value
        End Set
    End Property
    Public Sub GetProductDetails(ByVal Operation As ENUM_WebAPI_Product_OPERATION, ByVal Parameter As String) Implements IRequest.GetProductDetails
        Me.RakutenRequest.GetProductDetails(Operation, Parameter)
        Me.AmazonRequest.GetProductDetails(Operation, Parameter)
        If Me.RakutenRequest.Result = Enum_REQUEST_RESULT.Success And Me.AmazonRequest.Result = Enum_REQUEST_RESULT.Success Then
            Me.ProductDetails = Me.AmazonRequest.ProductDetails
            Me.ProductDetails.Title = Me.RakutenRequest.ProductDetails.Title
            Me.ProductDetails.TitleKana = Me.RakutenRequest.ProductDetails.TitleKana
            Me.Result = Enum_REQUEST_RESULT.Success
        ElseIf Me.RakutenRequest.Result = Enum_REQUEST_RESULT.Success And Me.AmazonRequest.Result <> Enum_REQUEST_RESULT.Success Then
            Me.ProductDetails = Me.RakutenRequest.ProductDetails
            Me.Result = Enum_REQUEST_RESULT.Success
        ElseIf Me.RakutenRequest.Result <> Enum_REQUEST_RESULT.Success And Me.AmazonRequest.Result = Enum_REQUEST_RESULT.Success Then
            Me.ProductDetails = Me.AmazonRequest.ProductDetails
            Me.Result = Enum_REQUEST_RESULT.Success
        Else
            Me.Result = Enum_REQUEST_RESULT.NotFound
        End If
    End Sub
    Public Sub GetProductDetailsSet(ByVal Operation As ENUM_WebAPI_Product_OPERATION, ByVal Parameter As String) Implements IRequest.GetProductDetailsSet

    End Sub
End Class
