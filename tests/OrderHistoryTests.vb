''' <summary>
''' Reads the shop pages that StandInServer serves once strAmazonURL points at its site, and checks
''' the HTML-stripping helper on small fragments.
''' </summary>
Public Class OrderHistoryTests

    <Fact>
    Public Sub ReadsEachBoughtItemOnceOldestFirst()
        Using New TestFolder
            TestFolder.UseStandIn()
            SystemConfig.strAmazonURL = TestFolder.StandInSite
            ' Sign-in is not rebuilt: the dialog is closed as soon as it shows.
            Dim closer As New Timer With {.Interval = 300}
            AddHandler closer.Tick, Sub() Application.OpenForms.OfType(Of frmCertification).ToList.ForEach(Sub(f) f.Close())
            closer.Start()
            Dim order As New AmazonOrderClass
            order.GetOrder()
            closer.Stop()
            order.SortItemList()
            ' The server lists orders newest first, so the oldest-first order here comes from
            ' SortItemList.
            Assert.Equal({"249-1000000-0000001", "249-1000000-0000002", "249-1000000-0000003"}, order.ItemList.Select(Function(i) i.OrderID).ToArray)
            Assert.Equal({"坊っちゃん (新潮文庫)", "ONE PIECE 1 (ジャンプコミックス)", "こころ (岩波文庫)"}, order.ItemList.Select(Function(i) i.Name).ToArray)
            ' The details page shows ￥ and a price formatted as #,0, so 440 must come back as a
            ' plain number.
            Assert.Equal({440, 460, 572}, order.ItemList.Select(Function(i) i.Price).ToArray)
            Assert.Equal(New Date(2012, 11, 2), order.ItemList(1).OrderDate)
        End Using
    End Sub

    <Fact>
    Public Sub HistoryPageCounterIsRead()
        Using New TestFolder
            TestFolder.UseStandIn()
            SystemConfig.strAmazonURL = TestFolder.StandInSite
            ' The counter gives the page and the last page, with last = (orders − 1) \ 7 + 1, so
            ' MaxPage 1 means 2012 holds one to seven orders.
            Dim withOrders As New AmazonOrderHistoryURLClass(1, "2012")
            Assert.Equal(1, withOrders.CurrentPage)
            Assert.Equal(1, withOrders.MaxPage)
            ' With no order in 2005 the server writes no counter, and MaxPage is expected to be 0.
            Assert.Equal(0, New AmazonOrderHistoryURLClass(1, "2005").MaxPage)
        End Using
    End Sub

    <Fact>
    Public Sub HtmlElementsAreRemovedForEachPart()
        Assert.Equal("249-1000000-0000001", RemoveNeedlessHtmlElement("注文番号：<span>249-1000000-0000001</span>", ENUM_ParseType.ProductID))
        ' Only the price text is kept: the tags and ￥ go, and the thousands comma stays.
        Assert.Equal("1,234", RemoveNeedlessHtmlElement("<table><tr><td align=""right"">￥1,234</td></tr></table>", ENUM_ParseType.ProductPrice))
        ' The line break inside the name is removed along with the tags.
        Assert.Equal("こころ", RemoveNeedlessHtmlElement("<a href=""/gp/product/4003101014"">こ" & vbCrLf & "ころ</a>", ENUM_ParseType.ProductName))
    End Sub

End Class
