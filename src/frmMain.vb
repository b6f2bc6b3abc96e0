''' <summary>
''' Main window: the book list, its menus and the status line.
''' </summary>
Public Class frmMain

    ''' <summary>How the tree groups the books.</summary>
    Private TreeElement As Enum_ElementOfBook = Enum_ElementOfBook.Series

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemConfig = New SettingsClass
        SystemConfig.LoadSetiings()
        BookShelf = New BookShelfClass
        BookShelf.LoadBooksData()
        UserData = New UserDatasClass(SystemConfig.FilePath.UserDataCSVPath)

        dgveBookShelf.CreateAllColumns()
        dgveBookShelf.ApplyCellStyleSetting()
        dgveBookShelf.ApplyColumnsSettings(SystemConfig)
        BookShelf.RegisterDGV(dgveBookShelf)
        ShowStatus()
        ShowTree()

        NotifyIcon.Visible = SystemConfig.IsDisplayNotifyIcon
    End Sub

    ''' <summary>Writes the number of books and their summed price to the status line.</summary>
    Public Sub ShowStatus()
        tsBottomMenue.Items(tslStatus.Name).Text = "書籍数：" & BookShelf.BookSet.Count.ToString & "冊  総価格:" & BookShelf.TheLumpSum.ToString("C")
    End Sub

    ''' <summary>Fills the tree again from the shelf.</summary>
    Public Sub ShowTree()
        tvBookShelf.Nodes.Clear()
        BookShelf.RegisterTreeView(tvBookShelf, TreeElement)
    End Sub

    Private Sub tsmiView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiViewSeries.Click, tsmiViewAuthor.Click, tsmiViewPublisher.Click
        If sender Is tsmiViewSeries Then TreeElement = Enum_ElementOfBook.Series
        If sender Is tsmiViewAuthor Then TreeElement = Enum_ElementOfBook.Author
        If sender Is tsmiViewPublisher Then TreeElement = Enum_ElementOfBook.Publisher
        ShowTree()
    End Sub

    Private Sub tsmiConfigSeries_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiConfigSeries.Click
        frmConfigSeries.Show()
    End Sub

    ''' <summary>Reads the items bought from the shop's order history and lists them, oldest first.</summary>
    Private Sub tsmiAmazonOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiAmazonOrder.Click
        Dim Order As New AmazonOrderClass
        Order.GetOrder()
        Order.SortItemList()
        Dim sb As New System.Text.StringBuilder
        For Each Item As AmazonItemDetailClass In Order.ItemList
            sb.AppendLine(Item.OrderDate.ToShortDateString & "  " & Item.OrderID & "  " & Item.Name & "  " & Item.Price.ToString("C"))
        Next
        MsgBox(sb.ToString)
    End Sub

    Private Sub tsmiAddBooks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiAddBooks.Click
        frmAddBooks.ShowDialog()
    End Sub

    Private Sub tsmiRentBooks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiRentBooks.Click
        frmRentBooks.ShowDialog()
    End Sub

    Private Sub tsmiConfigUsers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiConfigUsers.Click
        frmConfigUsers.ShowDialog()
    End Sub

    Private Sub tsmiConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiConfig.Click
        frmConfig.Show()
    End Sub

End Class
