' Stand-in for the two catalogue services the program asks (Rakuten Books' BooksBookSearch and
' Amazon's ItemLookup) and for the online shop's sign-in, order-history and order-details pages,
' serving on 127.0.0.1 what the program reads of them, made from books.csv and orders.csv beside
' this program. Usage: StandInServer.exe [port] (8089 when none is given).
Imports System.Net

Public Class StandInServer
    Private Const RakutenNS As String = "http://api.rakuten.co.jp/rws/rest/BooksBookSearch/2011-12-01"
    Private Shared ReadOnly AmazonNS As XNamespace = "http://webservices.amazon.com/AWSECommerceService/2011-08-01"

    Private ReadOnly Listener As New HttpListener
    Private ReadOnly Books As New Dictionary(Of String, String())
    Private ReadOnly Orders As New List(Of String())
    Private Const OrdersPerPage As Integer = 7

    Public Shared Sub Main(ByVal Args As String())
        Dim Port As Integer = If(Args.Length > 0, CInt(Args(0)), 8089)
        Dim Server As New StandInServer(Port)
        Console.WriteLine("Stand-in server on http://127.0.0.1:" & Port & "/")
        Server.Serve()
    End Sub

    Public Sub New(ByVal Port As Integer)
        Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
        For Each Line As String In File.ReadAllLines(Path.Combine(Folder, "books.csv"))
            If Not Line.StartsWith("#") AndAlso Line.Contains(",") Then Books(Line.Split(","c)(0)) = Line.Split(","c)
        Next
        For Each Line As String In File.ReadAllLines(Path.Combine(Folder, "orders.csv"))
            If Not Line.StartsWith("#") AndAlso Line.Contains(",") Then Orders.Add(Line.Split(","c))
        Next
        ' Newest first, as the shop lists them.
        Orders.Sort(Function(x, y) Date.Parse(y(1)).CompareTo(Date.Parse(x(1))))
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
    End Sub

    ''' <summary>Serves on a background thread, for a caller that goes on.</summary>
    Public Sub Start()
        Dim t As New Threading.Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start()
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Serve()
        While Listener.IsListening
            Dim Context As HttpListenerContext
            Try
                Context = Listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            Try
                Answer(Context)
            Catch ex As Exception
                Console.WriteLine(ex.ToString)
                Context.Response.StatusCode = 500
            End Try
            Context.Response.Close()
        End While
    End Sub

    Private Sub Answer(ByVal Context As HttpListenerContext)
        Dim Query As Specialized.NameValueCollection = Context.Request.QueryString
        Dim Site As String = "http://" & Context.Request.Url.Authority
        Dim Request As String = Context.Request.Url.AbsolutePath
        If Request = "/rws/3.0/rest" Then
            Send(Context, "text/xml", Text.Encoding.UTF8.GetBytes(Rakuten(Query("isbn"), Site).ToString))
        ElseIf Request = "/onca/xml" Then
            Send(Context, "text/xml", Text.Encoding.UTF8.GetBytes(Amazon(Query("ItemId"), Site).ToString))
        ElseIf Request = "/gp/sign-in.html" Then
            SendPage(Context, "<form method=""post"" action=""/gp/sign-in.html""><input name=""email""><input name=""password"" type=""password""><input type=""submit"" value=""ログイン""></form>")
        ElseIf Request = "/gp/css/order-history" Then
            SendPage(Context, History(If(Query("orderFilter"), "last30"), CInt(If(Query("startIndex"), "0"))))
        ElseIf Request = "/gp/css/summary/edit.html" Then
            SendPage(Context, Details(Query("orderID")))
        ElseIf Request.StartsWith("/images/") AndAlso Books.ContainsKey(Path.GetFileNameWithoutExtension(Request)) Then
            Send(Context, "image/jpeg", Cover())
        Else
            Context.Response.StatusCode = 404
        End If
    End Sub

    Private Sub Send(ByVal Context As HttpListenerContext, ByVal ContentType As String, ByVal Body As Byte())
        Context.Response.ContentType = ContentType
        Context.Response.OutputStream.Write(Body, 0, Body.Length)
    End Sub

    ''' <summary>
    ''' A page of the shop, in Shift-JIS as the shop sends it. Mono's Shift-JIS encoder has no ￥
    ''' (it reads it back from 81 8F), so those two bytes are written here.
    ''' </summary>
    Private Sub SendPage(ByVal Context As HttpListenerContext, ByVal Body As String)
        Dim ShiftJIS As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")
        Dim Parts As String() = ("<html><head><title>Amazon</title></head><body>" & Body & "</body></html>").Split("￥"c)
        Dim Page As New List(Of Byte)
        For i As Integer = 0 To Parts.Length - 1
            If i > 0 Then Page.AddRange(New Byte() {&H81, &H8F})
            Page.AddRange(ShiftJIS.GetBytes(Parts(i)))
        Next
        Send(Context, "text/html; charset=Shift_JIS", Page.ToArray)
    End Sub

    ''' <summary>Whether an order lies in a span of the history's pull-down: a year, the last 30 days or 6 months.</summary>
    Private Function InSpan(ByVal Order As String(), ByVal Span As String) As Boolean
        Dim Ordered As Date = Date.Parse(Order(1))
        If Span = "last30" Then Return Ordered >= Today.AddDays(-30)
        If Span = "months-6" Then Return Ordered >= Today.AddMonths(-6)
        Return Ordered.Year.ToString = Span
    End Function

    ''' <summary>
    ''' One page of the order history: the span pull-down, the page counter and, for each order on
    ''' the page, its ID and its date.
    ''' </summary>
    Private Function History(ByVal Span As String, ByVal StartIndex As Integer) As String
        Dim Page As New Text.StringBuilder("<form><select name=""orderFilter""><option value=""last30"">過去30日</option><option value=""months-6"">過去6か月</option>")
        For Year As Integer = Date.Parse(Orders.Last()(1)).Year To Date.Parse(Orders.First()(1)).Year
            Page.Append("<option value=""" & Year & """>" & Year & "年</option>")
        Next
        Page.Append("</select></form>")
        Dim Listed As List(Of String()) = Orders.Where(Function(o) InSpan(o, Span)).ToList
        If Listed.Count > 0 Then
            Page.Append("<div><strong>ページ： " & (StartIndex \ OrdersPerPage + 1) & " / " & ((Listed.Count - 1) \ OrdersPerPage + 1) & "</strong></div>")
        End If
        For Each Order As String() In Listed.Skip(StartIndex).Take(OrdersPerPage)
            Page.Append("<div class=""order""><ul><li>注文番号：<span>" & Order(0) & "</span></li></ul><span>注文日：</span><h2>" & Order(1) & "</h2></div>")
        Next
        Return Page.ToString
    End Function

    ''' <summary>An order's details page: the item's name in a b holding its product link, its price in a right-aligned td.</summary>
    Private Function Details(ByVal OrderID As String) As String
        Dim Order As String() = Orders.FirstOrDefault(Function(o) o(0) = OrderID)
        If Order Is Nothing Then Return "<p>注文が見つかりません</p>"
        Return "<table><tr><td><b><a href=""/gp/product/" & Order(4) & """>" & Order(2) & "</a></b></td>" &
               "<td><table><tr><td valign=""top"" colspan=""2"" align=""right"">￥" & CInt(Order(3)).ToString("#,0") & "</td></tr></table></td></tr></table>"
    End Function

    Private Function Known(ByVal ISBN As String, ByVal Service As String) As String()
        If ISBN IsNot Nothing AndAlso Books.ContainsKey(ISBN) AndAlso (Books(ISBN)(1) = "both" Or Books(ISBN)(1) = Service) Then Return Books(ISBN)
        Return Nothing
    End Function

    ''' <summary>The answer to BooksBookSearch: Status NotFound, or Success with the book's Item.</summary>
    Private Function Rakuten(ByVal ISBN As String, ByVal Site As String) As XDocument
        Dim b As String() = Known(ISBN, "rakuten")
        Dim Search As XNamespace = RakutenNS
        Dim Body As New XElement("Body")
        If b IsNot Nothing Then
            Body.Add(New XElement(Search + "BooksBookSearch", New XAttribute(XNamespace.Xmlns + "booksBookSearch", RakutenNS),
                New XElement("Items", New XElement("Item",
                    New XElement("title", b(2)), New XElement("titleKana", b(4)), New XElement("author", b(5)),
                    New XElement("publisherName", b(6)), New XElement("itemPrice", b(7)),
                    New XElement("itemUrl", Site & "/rb/" & ISBN), New XElement("largeImageUrl", Site & "/images/" & ISBN & ".jpg"),
                    New XElement("salesDate", Date.Parse(b(8)).ToString("yyyy年MM月dd日"))))))
        End If
        Return New XDocument(New XElement("Response",
            New XElement("header", New XElement("Status", If(b Is Nothing, "NotFound", "Success"))), Body))
    End Function

    ''' <summary>The answer to ItemLookup: the book's Item, or an error with no Title.</summary>
    Private Function Amazon(ByVal ISBN As String, ByVal Site As String) As XDocument
        Dim b As String() = Known(ISBN, "amazon")
        Dim Items As New XElement(AmazonNS + "Items")
        If b Is Nothing Then
            Items.Add(New XElement(AmazonNS + "Request", New XElement(AmazonNS + "Errors", New XElement(AmazonNS + "Error",
                New XElement(AmazonNS + "Code", "AWS.InvalidParameterValue")))))
        Else
            Items.Add(New XElement(AmazonNS + "Item",
                New XElement(AmazonNS + "DetailPageURL", Site & "/dp/" & ISBN),
                New XElement(AmazonNS + "LargeImage", New XElement(AmazonNS + "URL", Site & "/images/" & ISBN & ".jpg")),
                New XElement(AmazonNS + "ItemAttributes",
                    New XElement(AmazonNS + "Author", b(5)), New XElement(AmazonNS + "Manufacturer", b(6)),
                    New XElement(AmazonNS + "ListPrice", New XElement(AmazonNS + "Amount", b(7))),
                    New XElement(AmazonNS + "PublicationDate", b(8)), New XElement(AmazonNS + "Title", b(3)))))
        End If
        Return New XDocument(New XElement(AmazonNS + "ItemLookupResponse", Items))
    End Function

    ''' <summary>A blank cover picture.</summary>
    Private Function Cover() As Byte()
        Using Picture As New Drawing.Bitmap(120, 170), Stream As New MemoryStream
            Drawing.Graphics.FromImage(Picture).Clear(Drawing.Color.White)
            Picture.Save(Stream, Drawing.Imaging.ImageFormat.Jpeg)
            Return Stream.ToArray
        End Using
    End Function
End Class
