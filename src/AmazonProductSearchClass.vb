' Looks up one book through Amazon's signed product-advertising REST request and copies fields of
' the XML reply into ProductDetails. GetProductDetails stores the normalised ISBN.
' GetDestinatedURL then fills RequestDetail with the query parameters, signs their canonical form
' with HMAC-SHA256 and leaves the finished URL in DestinatedURL. GetXMLDetails downloads that URL
' and parses it. RequestDetail, DestinatedURL and ProductDetails are instance state that each
' lookup overwrites.
Imports System.Text
Imports System.Security.Cryptography
Imports System.Xml.Linq

Public Class AmazonProductSearchClass
    Implements IRequest

    Private Const AccessKeyID As String = "YOUR_ACCESS_KEY_ID"
    Private Const AssociateTag As String = "YOUR_ASSOCIATE_TAG"
    Private Const SecretAccessKey As String = "YOUR_SECRET_ACCESS_KEY"
    Private Const Version As String = "2011-08-01"
    Public Property DestinatedURL As String Implements IRequest.DestinatedURL
    Public Property ProductDetails As New BookClass(0UL) Implements IRequest.ProductDetails
    Public Property ProductDetailsSet As New BookShelfClass Implements IRequest.ProductDetailsSet
    Public Property Result As Enum_REQUEST_RESULT = Nothing Implements IRequest.Result
    ''' <summary>
    ''' The ordinal comparer sorts keys by character code, which is the order the canonical query is
    ''' built in; e.g. "AWSAccessKeyId" sorts before "AssociateTag" because 'W' (0x57) is below 's'
    ''' (0x73).
    ''' </summary>
    Protected _RequestDetail As SortedList(Of String, String) = New SortedList(Of String, String)(System.StringComparer.Ordinal)
    Public Property RequestDetail As SortedList(Of String, String)
        Get
            Return _RequestDetail
        End Get
        Set(ByVal value As SortedList(Of String, String))
            _RequestDetail = value
        End Set
    End Property
    Public Property CanGetCoverImage As Boolean

    Public Sub GetProductDetails(ByVal Operation As ENUM_WebAPI_Product_OPERATION, ByVal Parameter As String) Implements IRequest.GetProductDetails
        ' The parameter is stored as ISBNCode even for ASIN lookups, without hyphens, and an
        ' ISBN-10 (its check digit may be X) as its ISBN-13.
        Dim ISBN As String = Parameter.Replace("-", "")
        ProductDetails.ISBNCode = If(ISBN.Length = 10, ToISBN13(ISBN), CULng(ISBN))
        ' The unmodified Parameter, hyphens included, becomes ItemId; only the stored ISBNCode is
        ' normalised.
        GetDestinatedURL(Operation, Parameter)
        GetXMLDetails(DestinatedURL)
    End Sub

    Private Sub GetDestinatedURL(ByVal Operation As ENUM_WebAPI_Product_OPERATION, ByVal Parameter As String)
        ' The previous lookup's parameters are cleared first, as Add throws on a duplicate key.
        With RequestDetail
            .Clear()
            .Add("AWSAccessKeyId", AccessKeyID)
            .Add("AssociateTag", AssociateTag)
            .Add("Service", "AWSECommerceService")
            .Add("Version", Version)
            .Add("Timestamp", System.DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ssZ"))
            .Add("SearchIndex", "Books")
            .Add("ResponseGroup", "Medium")
            Select Case Operation
                Case ENUM_WebAPI_Product_OPERATION.ISBN
                    .Add("Operation", "ItemLookup")
                    .Add("IdType", "ISBN")
                    .Add("ItemId", Parameter)
                Case ENUM_WebAPI_Product_OPERATION.ASIN
                    .Add("Operation", "ItemLookup")
                    .Add("IdType", "ASIN")
                    .Add("ItemId", Parameter)
                Case ENUM_WebAPI_Product_OPERATION.Keyword
            End Select
        End With

        ' Builds the canonical query as key=value pairs joined by '&' in RequestDetail's sorted
        ' order; only values are percent-encoded, so keys must contain no reserved characters.
        Dim buf As New StringBuilder()
        Dim isFirst As Boolean = True
        For Each item In RequestDetail
            If isFirst Then
                isFirst = False
            Else
                buf.Append("&")
            End If
            buf.Append(item.Key + "=")
            buf.Append(EncodeRFC3986(item.Value))
        Next

        Dim APIURL As New Uri(SystemConfig.strAmazonAPIURL)
        ' Method, host, path and query are joined by bare line feeds, and the query must be the
        ' exact text appended to the URL below, or the signature will not match.
        Dim StringToSign As String = "GET" & vbLf + _
                                    APIURL.Authority & vbLf + _
                                    APIURL.AbsolutePath & vbLf + _
                                    buf.ToString

        Dim messageBuff As Byte() = System.Text.Encoding.UTF8.GetBytes(StringToSign)
        Dim keyBuff As Byte() = System.Text.Encoding.UTF8.GetBytes(SecretAccessKey)
        Dim hmac = New HMACSHA256(keyBuff)
        Dim hash = hmac.ComputeHash(messageBuff)
        ' Base64 output can contain '+', '/' and '=', so it is percent-encoded before going into
        ' the URL, e.g. '+' becomes %2B.
        Dim signature64 = Convert.ToBase64String(hash)
        Dim signatureSafe = EncodeRFC3986(signature64)

        DestinatedURL = SystemConfig.strAmazonAPIURL & "?" & _
                       buf.ToString & _
                       "&Signature=" & signatureSafe
    End Sub

    Private Sub GetXMLDetails(ByVal DestinatedURL As String)
        Dim element As XDocument

        ' Every element name is qualified with this namespace, so only elements in it are found;
        ' Publisher is read from the Manufacturer element.
        Dim ns As XNamespace = XNamespace.Get("http://webservices.amazon.com/AWSECommerceService/2011-08-01")
        Dim Title As XName = ns.GetName("Title")
        Dim Author As XName = ns.GetName("Author")
        Dim Publisher As XName = ns.GetName("Manufacturer")
        Dim Price As XName = ns.GetName("ListPrice")
        Dim Amount As XName = ns.GetName("Amount")
        Dim DetailURL As XName = ns.GetName("DetailPageURL")
        Dim LargeImage As XName = ns.GetName("LargeImage")
        Dim URL As XName = ns.GetName("URL")
        Dim ItemAttributes As XName = ns.GetName("ItemAttributes")
        Dim ReleasedDate As XName = ns.GetName("ReleasedDate")
        Dim PublicationDate As XName = ns.GetName("PublicationDate")

        ' Result starts as Success and is changed only when no Title is found; if the retried load
        ' also fails, the exception propagates instead.
        Result = Enum_REQUEST_RESULT.Success

        Try
            ' Waits briefly before the request; after any failure it waits five seconds and
            ' retries once.
            System.Threading.Thread.Sleep(300)
            element = XDocument.Load(DestinatedURL) '本/要素のすべての子孫の取得            
        Catch ex As Exception
            System.Threading.Thread.Sleep(5000)
            element = XDocument.Load(DestinatedURL) '本/要素のすべての子孫の取得            
        End Try

        Try
            ' If the reply has no Title, First throws and the method stops with AmazonError, so
            ' fields from an earlier lookup stay in ProductDetails.
            ProductDetails.Title = (From el In element.Root.Descendants(Title) Select el).First.Value
        Catch ex As Exception
            Result = Enum_REQUEST_RESULT.AmazonError
            Exit Sub
        End Try

        ProductDetails.TitleKana = ""

        ' Each optional field has its own Try, so a missing element leaves only that field
        ' unchanged.
        Try
            ProductDetails.Author = (From el In element.Root.Descendants(Author) Select el).First.Value
        Catch ex As Exception
        End Try

        Try
            ProductDetails.Publisher = (From el In element.Root.Descendants(Publisher) Select el).First.Value
        Catch ex As Exception

        End Try

        Try
            ProductDetails.Price = (From el In element.Root.Descendants(Price).Elements(Amount) Select el).First.Value
        Catch ex As Exception

        End Try

        Try
            ProductDetails.DetailURL = (From el In element.Root.Descendants(DetailURL) Select el).First.Value
        Catch ex As Exception

        End Try
        Try
            ProductDetails.CoverImageURL = (From el In element.Root.Descendants(LargeImage).Elements(URL) Select el).First.Value
        Catch ex As Exception

        End Try

        Try
            ' ReleasedDate is tried first, then PublicationDate; MinValue marks that neither was
            ' present or parseable by DateTime.Parse in the current culture.
            ProductDetails.ReleasedDate = DateTime.Parse((From el In element.Root.Descendants(ItemAttributes).Elements(ReleasedDate) Select el).First.Value)
        Catch ex As Exception
            Try
                ProductDetails.ReleasedDate = DateTime.Parse((From el In element.Root.Descendants(ItemAttributes).Elements(PublicationDate) Select el).First.Value)
            Catch ex2 As Exception
                ProductDetails.ReleasedDate = System.DateTime.MinValue
            End Try
        End Try

    End Sub

    ''' <summary>
    ''' Makes EscapeDataString output stricter: the characters it may leave bare (' ( ) * !) are
    ''' escaped, then hex letters in every escape are upper-cased, e.g. "a b*" gives "a%20b%2A".
    ''' </summary>
    Public Shared Function EncodeRFC3986(ByVal str As String) As String
        Dim s As String = System.Uri.EscapeDataString(str)
        s = s.Replace("'", "%27").Replace("(", "%28").Replace(")", "%29").Replace("*", "%2A").Replace("!", "%21").Replace("%7e", "~").Replace("+", "%20")
        Dim sb = New StringBuilder(s)
        ' Every '%' here starts an escape, because a literal '%' was already turned into %25, so
        ' positions i+1 and i+2 hold its two hex digits.
        For i As Integer = 0 To sb.Length - 1
            If sb(i) = "%" Then
                If [Char].IsLetter(sb(i + 1)) Then
                    sb(i + 1) = [Char].ToUpper(sb(i + 1))
                End If
                If [Char].IsLetter(sb(i + 2)) Then
                    sb(i + 2) = [Char].ToUpper(sb(i + 2))
                End If
            End If
        Next
        Return sb.ToString()
    End Function

    Public Sub GetProductDetailsSet(ByVal Operation As ENUM_WebAPI_Product_OPERATION, ByVal Parameter As String) Implements IRequest.GetProductDetailsSet
        MsgBox("GetProductDetailsは未実装です")
    End Sub

End Class
