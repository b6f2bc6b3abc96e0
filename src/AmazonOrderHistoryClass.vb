' Collects a shop's order history into a list of purchased items. AmazonOrderClass.GetOrder drives
' it: it loads the base history page and flags which period filters appear there. For each filter
' it then walks every history page through AmazonOrderHistoryURLClass, collecting order IDs and
' dates. It loads each order's detail page through AmazonOrderDetailsURLClass to read item names
' and prices. Every page is downloaded as Shift-JIS text and repaired by NTidy before its node
' tree is walked recursively, and the ID, date and detail lists are matched by position.
Imports System.Net
Imports NTidy

''' <summary>
''' The shop's addresses, made from its address in the settings when the class is first used.
''' </summary>
Public Class AmazonURLClass
    ''' <summary>
    ''' These are computed once, when the class is first used, so later changes to
    ''' SystemConfig.strAmazonURL are not picked up.
    ''' </summary>
    Public Shared DefaultCertificationURL As String = SystemConfig.strAmazonURL & "/gp/sign-in.html"
    ''' <summary>
    ''' Both query URLs end in ? so callers append name=value pairs straight after it.
    ''' </summary>
    Public Shared DefaultOrderHistoryURL As String = SystemConfig.strAmazonURL & "/gp/css/order-history?"
    Public Shared DefaultOrderDetailsURL As String = SystemConfig.strAmazonURL & "/gp/css/summary/edit.html?"

End Class

Public Class AmazonOrderHistoryURLClass
    Inherits AmazonURLClass

    ''' <summary>
    ''' Every page load for this object goes into this one document, so Doc always reflects the most
    ''' recently loaded page.
    ''' </summary>
    Private _Doc As New TidyDocument
    Private _DocStatus As New TidyStatus
    ''' <summary>
    ''' The client decodes downloads as Shift-JIS, matching the shiftjis encoding given to Tidy
    ''' before each load.
    ''' </summary>
    Private wc As New WebClient With {.Encoding = System.Text.Encoding.GetEncoding("Shift-JIS")}
    Private _CurrentPage As Integer
    Private _MaxPage As Integer
    ''' <summary>
    ''' Orders shown per history page; the CurrentPage setter multiplies by it to get StartIndex.
    ''' </summary>
    Public Const ItemCountPerPage As Integer = 7
    Private _OrderSpan As String
    Private _StartIndex As Integer

    ''' <summary>
    ''' Loads the history page for the given page and span, then reads its page counter so MaxPage
    ''' is known before GetOrderIDs starts paging.
    ''' </summary>
    Sub New(Optional page As Integer = 1, Optional span As String = "last30")
        CurrentPage = page
        OrderSpan = span
        Doc.SetCharEncoding("shiftjis")
        DocStatus = Doc.LoadString(wc.DownloadString(OrderHistoryURL))
        Doc.CleanAndRepair()
        ' Reading the counter sets the current and last page numbers without downloading again.
        GetMaxAndCurrentPage(Doc.Body)
    End Sub

    Sub New(URL As String)
        MessageBox.Show("未実装")
    End Sub

    Public ReadOnly Property OrderHistoryURL As String
        Get
            ' With span last30 and StartIndex 7 this yields the base URL followed by
            ' orderFilter=last30&startIndex=7.
            Return DefaultOrderHistoryURL & "orderFilter=" & OrderSpan & "&startIndex=" & StartIndex.ToString
        End Get
    End Property

    Public Property Doc As TidyDocument
        Get
            Return _Doc
        End Get
        Set(value As TidyDocument)
            _Doc = value
        End Set
    End Property

    Public Property DocStatus As TidyStatus
        Get
            Return _DocStatus
        End Get
        Set(value As TidyStatus)
            _DocStatus = value
        End Set
    End Property

    Public Property CurrentPage As Integer
        Get
            Return _CurrentPage
        End Get
        Set(value As Integer)
            ' Setting a page also fetches it: StartIndex becomes (page - 1) * 7, so page 3 starts
            ' at 14, and the downloaded page is loaded into Doc. MaxPage is not re-read here.
            _CurrentPage = value
            StartIndex = (_CurrentPage - 1) * ItemCountPerPage 'ページが飛んだ時用
            Doc.SetCharEncoding("shiftjis")
            DocStatus = Doc.LoadString(wc.DownloadString(OrderHistoryURL))
            Doc.CleanAndRepair()

        End Set
    End Property

    'このメソッドであれこれしたもに対して、setすることで対応する
    Public Property MaxPage As Integer
        Get
            Return _MaxPage
        End Get
        Set(value As Integer)
            _MaxPage = value
        End Set
    End Property

    Private Property OrderSpan As String
        Get
            Return _OrderSpan
        End Get
        Set(value As String)
            _OrderSpan = value
        End Set
    End Property

    Private Property StartIndex As Integer
        Get
            Return _StartIndex
        End Get
        Set(value As Integer)
            _StartIndex = value
        End Set
    End Property

    Public Sub GetParametersFromURL(URL As String)
    End Sub

    'max page と current pageを取得  
    Public Sub GetMaxAndCurrentPage(Node As TidyNode)
        ' The whole tree is searched, so if several strong nodes carry the label, the last one
        ' visited sets the values.
        If Node.IsStrong And Node.Value.Contains("ページ：") Then
            Dim Tmp As String = Node.Value.Replace("ページ：", "")
            Tmp = RemoveWhiteSpace(Tmp)
            Dim MaxAndCurrentPage() As String = Tmp.Split("/"c)
            ' "2/5" gives current page 2 and max page 5. The field is set, not CurrentPage, whose
            ' setter would load another page into Doc while its tree is walked here.
            _CurrentPage = CInt(MaxAndCurrentPage(0))
            MaxPage = CInt(MaxAndCurrentPage(1))
        End If
        For Each ChildNode As TidyNode In Node.ChildNodes
            GetMaxAndCurrentPage(ChildNode)
        Next
    End Sub
End Class

Public Class AmazonOrderDetailsURLClass
    Inherits AmazonURLClass

    ''' <summary>
    ''' Public so AmazonOrderClass can walk Doc.Body of each loaded order.
    ''' </summary>
    Public Doc As New TidyDocument
    Public DocStatus As TidyStatus
    Private wc As New WebClient With {.Encoding = System.Text.Encoding.GetEncoding("Shift-JIS")}

    Private _OrderID As String

    Public Sub New(ID As String)
        ' Assigning OrderID fetches the detail page through its setter; the following lines load
        ' the same URL again into Doc.
        OrderID = ID
        Doc.SetCharEncoding("shiftjis")
        DocStatus = Doc.LoadString(wc.DownloadString(OrderDetailsURL))
        Doc.CleanAndRepair()
    End Sub

    Public ReadOnly Property OrderDetailsURL As String
        Get
            ' The ID is appended exactly as given.
            Return DefaultOrderDetailsURL & "orderID=" & OrderID
        End Get
    End Property

    Public Property OrderID As String
        Get
            Return _OrderID
        End Get
        Set(value As String)
            ' Each assignment downloads and reparses the detail page for the new ID.
            _OrderID = value
            Doc.SetCharEncoding("shiftjis")
            DocStatus = Doc.LoadString(wc.DownloadString(OrderDetailsURL))
            Doc.CleanAndRepair()
        End Set
    End Property

End Class

'オーダーヒストリーより上手くやる
Public Class AmazonItemDetailClass
    ''' <summary>
    ''' GetOrder fills only Name, Price, OrderDate and OrderID; the other fields keep their defaults
    ''' there.
    ''' </summary>
    Public Name As String
    Public Price As Integer
    Public ASIN As String
    Public URL As String
    Public ImageURL As String
    Public OrderDate As New Date
    Public OrderID As String
    Public Genre As ENUM_Genre
End Class

Public Class AmazonOrderClass
    Inherits AmazonURLClass
    Public Const TestURL As String = "TestHistoryHTML2.htm"
    Public Const TestURL2 As String = "TestAllHistoryHTML.htm"
    ''' <summary>
    ''' GetOrder appends items here order by order, in the sequence the detail pages were collected,
    ''' until SortItemList reorders them.
    ''' </summary>
    Public ItemList As New List(Of AmazonItemDetailClass)
    ''' <summary>
    ''' ItemName and ItemPrice hold one order's items at a time and are paired by index.
    ''' </summary>
    Private ItemName As New List(Of String)
    Private ItemPrice As New List(Of Integer)
    ''' <summary>
    ''' OrderDate and OrderID grow alongside OrderDetailsURLList as history pages are walked, and
    ''' GetOrder pairs them by position.
    ''' </summary>
    Private OrderDate As New List(Of Date)
    Private OrderID As New List(Of String)
    Private wc As New WebClient With {.Encoding = System.Text.Encoding.GetEncoding("Shift-JIS")}

    ''' <summary>
    ''' Keys are order-filter values for the history URL; each value flags whether that filter text
    ''' was seen on the base history page.
    ''' </summary>
    Public Span As New Hashtable
    Private OrderDetailsURLList As New List(Of AmazonOrderDetailsURLClass)

    Public ReadOnly Property OrderHistoryURLList As List(Of AmazonOrderHistoryURLClass)
        Get
            ' Each read builds fresh objects, so every key in Span, flagged or not, causes
            ' downloads. Hashtable enumeration does not follow the insertion order used in New.
            Dim Tmp As New List(Of AmazonOrderHistoryURLClass)
            Dim sp As String
            For Each sp In Span.Keys
                Dim O As New AmazonOrderHistoryURLClass(1, sp)
                Tmp.Add(O)
            Next
            Return Tmp
        End Get
    End Property

    Public Sub New()
        ' All flags start False; GetPulldownMenue sets them later.
        Span.Add("last30", False)
        Span.Add("months-6", False)
        Span.Add("2013", False)
        Span.Add("2012", False)
        Span.Add("2011", False)
        Span.Add("2010", False)
        Span.Add("2009", False)
        Span.Add("2008", False)
        Span.Add("2007", False)
        Span.Add("2006", False)
        Span.Add("2005", False)
        Span.Add("2004", False)
        Span.Add("2003", False)
        Span.Add("2002", False)
        Span.Add("2001", False)
        Span.Add("2000", False)
    End Sub

    Public Sub SortItemList()
        ' Sorts ascending by OrderDate, earliest first. List.Sort is not stable, so items with
        ' equal dates may change their relative order.
        ItemList.Sort(AddressOf ComparerForOrderDate)
    End Sub

    Private Shared Function ComparerForOrderDate(X As AmazonItemDetailClass, Y As AmazonItemDetailClass) As Integer
        Return Date.Compare(X.OrderDate, Y.OrderDate)
    End Function


    Public Sub GetOrder()
        frmCertification.ShowDialog()
        Dim H As New TidyDocument
        H.SetCharEncoding("shiftjis")
        H.LoadString(wc.DownloadString(DefaultOrderHistoryURL))
        H.CleanAndRepair()

        ' GetPulldownMenue sets the Span flags. GetOrderIDs then fills OrderDetailsURLList,
        ' OrderID and OrderDate, which the loop below reads.
        GetPulldownMenue(H.Body)
        GetOrderIDs()
        'まず、すべてのオーダーID、商品名、値段、日付をとる。
        For Each OD As AmazonOrderDetailsURLClass In OrderDetailsURLList
            ' Each order's names and prices are read afresh and paired with that order's date and
            ' ID. Only the name and price counts are compared, and a mismatch adds nothing for that
            ' order.
            ItemName.Clear() : ItemPrice.Clear()
            GetProductDetails(OD.Doc.Body)
            If ItemPrice.Count = ItemName.Count Then
                For i As Integer = 0 To (ItemName.Count - 1)
                    Dim Tmp As New AmazonItemDetailClass
                    Tmp.Name = ItemName.Item(i)
                    Tmp.Price = ItemPrice.Item(i)
                    ' IndexOf returns this detail object's position, which indexes its date and
                    ' ID. For example, the third order collected takes OrderDate(2) and
                    ' OrderID(2). Each object is a new instance, so reference equality finds
                    ' exactly this one.
                    Tmp.OrderDate = OrderDate.Item(OrderDetailsURLList.IndexOf(OD))
                    Tmp.OrderID = OrderID.Item(OrderDetailsURLList.IndexOf(OD))
                    ItemList.Add(Tmp)
                Next
            Else
                MessageBox.Show("数が合わない、何かがおかしい")
            End If

        Next

    End Sub

    Private Sub GetOrderHistoryURL()
    End Sub

    Private Sub GetProductDetails(Node As TidyNode)

        ' A b element whose text contains product yields one item name, cleaned by
        ' RemoveNeedlessHtmlElement.
        If Node.IsB = True And Node.Value.Contains("product") Then
            If Node.Value <> "" Then
                ItemName.Add(RemoveNeedlessHtmlElement(Node.Value, ENUM_ParseType.ProductName))
            End If
        End If

        ' Prices are found by matching this literal td markup with a yen sign in the node's value.
        ' Cells that also contain 注文商品 are excluded.
        Dim SelectNode = "<td valign=""top"" colspan=""2"" align=""right"">￥"
        If Node.IsTd = True And Node.Value.Contains(SelectNode) And Node.Value.Contains("注文商品") = False Then
            ItemPrice.Add(RemoveNeedlessHtmlElement(Node.Value, ENUM_ParseType.ProductPrice))
        End If

        ' The walk is depth-first in document order, so the nth name found pairs with the nth
        ' price found.
        For Each ChildNode As TidyNode In Node.ChildNodes
            GetProductDetails(ChildNode)
        Next
    End Sub

    Private Sub GetPulldownMenue(Node As TidyNode)

        ' A copy is walked, as setting a flag changes the Hashtable itself.
        For Each SpanElement As DictionaryEntry In New Hashtable(Span)
            ' This is a plain substring test: any node whose text contains the key, such as 2012
            ' anywhere in it, flags that span.
            If Node.Value.Contains(SpanElement.Key.ToString()) = True Then
                Span(SpanElement.Key) = True
            End If
        Next

        For Each ChildNode As TidyNode In Node.ChildNodes
            GetPulldownMenue(ChildNode)
        Next
    End Sub

    Public Sub GetOrderIDs()

        Dim BookHistoryURL As AmazonOrderHistoryURLClass

        For Each BookHistoryURL In OrderHistoryURLList

            ' Incrementing CurrentPage downloads the next page before the loop test, so with
            ' MaxPage 3 the pages 1, 2 and 3 are parsed. If no counter was found, MaxPage stays 0
            ' and that span adds nothing.
            While BookHistoryURL.CurrentPage <= BookHistoryURL.MaxPage
                GetOrderID(BookHistoryURL.Doc.Body)
                BookHistoryURL.CurrentPage += 1
            End While

        Next
    End Sub

    Private Sub GetOrderID(Node As TidyNode)

        If Node.IsLi = True Then
            If Node.Value.Contains("注文番号：") Then
                ' The same ID text goes into a new detail object, which downloads its page at
                ' once, and into OrderID, keeping the two lists aligned.
                Dim BookDetailsURL As New AmazonOrderDetailsURLClass(RemoveNeedlessHtmlElement(Node.Value, ENUM_ParseType.ProductID))
                OrderDetailsURLList.Add(BookDetailsURL)
                OrderID.Add(RemoveNeedlessHtmlElement(Node.Value, ENUM_ParseType.ProductID))
            End If
        End If

        ' The date text is taken from the h2 that follows the label node; a node with no next
        ' sibling is passed over. CDate parses it with the current culture.
        If Node.Value.Contains("注文日：") AndAlso Node.NextSibling IsNot Nothing AndAlso Node.NextSibling.IsH2 Then
            OrderDate.Add(CDate(Node.NextSibling.Value))
        End If


        For Each ChildNode As TidyNode In Node.ChildNodes
            GetOrderID(ChildNode)
        Next
    End Sub
End Class
