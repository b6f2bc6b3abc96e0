' Stand-in for the two catalogue services the program asks (Rakuten Books' BooksBookSearch and
' Amazon's ItemLookup), serving on 127.0.0.1 what the program reads of them, looked up in books.csv
' beside this program. Usage: StandInServer.exe [port] (8089 when none is given).
Imports System.Net

Public Class StandInServer
    Private Const RakutenNS As String = "http://api.rakuten.co.jp/rws/rest/BooksBookSearch/2011-12-01"
    Private Shared ReadOnly AmazonNS As XNamespace = "http://webservices.amazon.com/AWSECommerceService/2011-08-01"

    Private ReadOnly Listener As New HttpListener
    Private ReadOnly Books As New Dictionary(Of String, String())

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
