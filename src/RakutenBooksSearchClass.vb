' Looks up a book by ISBN through the Rakuten Books search service and fills ProductDetails from
' the XML reply. GetProductDetails builds the request URL, loads the reply synchronously and maps
' its Status element to Result. Only on Success does it copy fields, each in its own Try, so one
' missing or unparsable value leaves the others intact. ProductDetails is created once and reused
' across calls, so any field that is not overwritten keeps its value from an earlier lookup.
Imports System.Text
Imports NTidy
Imports System.Xml.Linq

Public Class RakutenBooksSearchClass
    Implements IRequest

    ''' <summary>
    ''' Sent percent-encoded as the developerId and affiliateId query parameters of each request.
    ''' </summary>
    Public Const DeveloperID As String = "YOUR_RAKUTEN_DEVELOPER_ID"
    Public Const AffiliateID As String = "YOUR_RAKUTEN_AFFILIATE_ID"

    ''' <summary>
    ''' The last request's URL: GetProductDetails appends the query string to the base endpoint from
    ''' the settings.
    ''' </summary>
    Public Property DestinatedURL As String = SystemConfig.strRakutenAPIURL Implements IRequest.DestinatedURL
    Public Property ProductDetails As BookClass = New BookClass(0) Implements IRequest.ProductDetails
    Public Property ProductDetailsSet As BookShelfClass = New BookShelfClass Implements IRequest.ProductDetailsSet
    ''' <summary>
    ''' Nothing yields the enum's zero value. If Status matches none of the five handled strings,
    ''' Result keeps the value from the previous call.
    ''' </summary>
    Public Property Result As Enum_REQUEST_RESULT = Nothing Implements IRequest.Result

    Public Sub GetProductDetails(ByVal Operation As ENUM_WebAPI_Product_OPERATION, ByVal parameter As String) Implements IRequest.GetProductDetails
        Dim xe As XDocument
        ' Reply elements are matched with no namespace, except BooksBookSearch, which must carry
        ' the service's versioned namespace. A mismatch makes the chained Elements calls find
        ' nothing.
        Dim altNS As XNamespace = ""
        Dim Response As XName = altNS.GetName("Response")
        Dim Status As XName = altNS.GetName("Status")
        Dim Body As XName = altNS.GetName("Body")
        Dim BooksBookSearch As XName = XNamespace.Get("http://api.rakuten.co.jp/rws/rest/BooksBookSearch/2011-12-01").GetName("BooksBookSearch")
        Dim Items As XName = altNS.GetName("Items")
        Dim Item As XName = altNS.GetName("Item")
        Dim Title As XName = altNS.GetName("title")
        Dim titleKana As XName = altNS.GetName("titleKana")
        Dim author As XName = altNS.GetName("author")
        Dim publisherName As XName = altNS.GetName("publisherName")
        Dim itemPrice As XName = altNS.GetName("itemPrice")
        Dim itemUrl As XName = altNS.GetName("itemUrl")
        Dim largeImageUrl As XName = altNS.GetName("largeImageUrl")
        Dim salesDate As XName = altNS.GetName("salesDate")

        If Operation = ENUM_WebAPI_Product_OPERATION.ISBN Then
            ' The configured endpoint must already end with the query separator, because
            ' developerId is appended directly after it.
            Dim sb As New Text.StringBuilder(SystemConfig.strRakutenAPIURL)
            sb.Append("developerId=" & AmazonProductSearchClass.EncodeRFC3986(DeveloperID))
            sb.Append("&affiliateId=" & AmazonProductSearchClass.EncodeRFC3986(AffiliateID))
            sb.Append("&operation=BooksBookSearch")
            sb.Append("&version=2011-12-01")
            sb.Append("&outOfStockFlag=1")
            sb.Append("&isbn=" & AmazonProductSearchClass.EncodeRFC3986(parameter))
            Me.DestinatedURL = sb.ToString()

            ' Set before the request is made, so a failed lookup still keeps the ISBN. Hyphens
            ' are dropped, and an ISBN-10 (its check digit may be X) is kept as its ISBN-13.
            Dim ISBN As String = parameter.Replace("-", "")
            ' Any input that is not 10 characters long and not plain digits makes CULng throw
            ' before a request is sent.
            Me.ProductDetails.ISBNCode = If(ISBN.Length = 10, ToISBN13(ISBN), CULng(ISBN))

            ' A network failure or a malformed reply escapes this method and leaves Result
            ' unchanged.
            xe = XDocument.Load(Me.DestinatedURL)
            ' The Value extension on a sequence returns the first element's value, or Nothing when
            ' no Status element exists.
            Dim s As String = xe.Elements(Response).Descendants(Status).Value
            If s = "NotFound" Then
                Me.Result = Enum_REQUEST_RESULT.NotFound
            ElseIf s = "ClientError" Then
                Me.Result = Enum_REQUEST_RESULT.ClientError
            ElseIf s = "ServerError" Then
                Me.Result = Enum_REQUEST_RESULT.ServerError
            ElseIf s = "Maintenance" Then
                Me.Result = Enum_REQUEST_RESULT.Maintenance
            ElseIf s = "Success" Then
                Me.Result = Enum_REQUEST_RESULT.Success
            End If

            If Me.Result = Enum_REQUEST_RESULT.Success Then

                Try
                    ' Each path reads the first Item. Title and title reading also pass through
                    ' AdjustChonpu; if anything in that chain fails, the field is blanked rather
                    ' than keeping an older value.
                    Me.ProductDetails.Title = AdjustChonpu(RemoveWhiteSpace(xe.Elements(Response).Elements(Body).Elements(BooksBookSearch).Elements(Items).Elements(Item).Elements(Title).Value))
                Catch ex As Exception
                    Me.ProductDetails.Title = ""
                End Try
                Try
                    Me.ProductDetails.TitleKana = AdjustChonpu(RemoveWhiteSpace(xe.Elements(Response).Elements(Body).Elements(BooksBookSearch).Elements(Items).Elements(Item).Elements(titleKana).Value))
                Catch ex As Exception
                    Me.ProductDetails.TitleKana = ""
                End Try
                Try
                    Me.ProductDetails.Author = RemoveWhiteSpace(xe.Elements(Response).Elements(Body).Elements(BooksBookSearch).Elements(Items).Elements(Item).Elements(author).Value)
                Catch ex As Exception
                    Me.ProductDetails.Author = ""
                End Try
                Try
                    ' From here on, a failed read leaves the field unchanged, so it may carry a
                    ' value from a previous lookup.
                    Me.ProductDetails.Publisher = RemoveWhiteSpace(xe.Elements(Response).Elements(Body).Elements(BooksBookSearch).Elements(Items).Elements(Item).Elements(publisherName).Value)
                Catch ex As Exception
                End Try
                Try
                    Me.ProductDetails.Price = CInt(xe.Elements(Response).Elements(Body).Elements(BooksBookSearch).Elements(Items).Elements(Item).Elements(itemPrice).Value)
                Catch ex As Exception
                End Try
                Try
                    Me.ProductDetails.DetailURL = xe.Elements(Response).Elements(Body).Elements(BooksBookSearch).Elements(Items).Elements(Item).Elements(itemUrl).Value
                Catch ex As Exception

                End Try
                Try
                    Me.ProductDetails.CoverImageURL = xe.Elements(Response).Elements(Body).Elements(BooksBookSearch).Elements(Items).Elements(Item).Elements(largeImageUrl).Value
                Catch ex As Exception

                End Try
                Try
                    ' Date.Parse follows the current culture's date format.
                    Me.ProductDetails.ReleasedDate = Date.Parse(xe.Elements(Response).Elements(Body).Elements(BooksBookSearch).Elements(Items).Elements(Item).Elements(salesDate).Value)
                Catch ex As Exception

                End Try

            End If
        Else
            ' Other operations only show a message and leave Result and ProductDetails untouched.
            MsgBox("未実装")
        End If
    End Sub

    Public Sub GetProductDetailsSet(ByVal Operation As ENUM_WebAPI_Product_OPERATION, ByVal Parameter As String) Implements IRequest.GetProductDetailsSet
        MsgBox("未実装")
    End Sub


End Class
