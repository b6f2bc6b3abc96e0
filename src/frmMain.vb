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
        RefreshShelf()

        NotifyIcon.Visible = SystemConfig.IsDisplayNotifyIcon
        CheckBackupTimeTimer.Interval = Math.Max(SystemConfig.intBackupInterval, 1) * 60000
        CheckBackupTimeTimer.Start()
    End Sub

    ''' <summary>
    ''' Shows the shelf again in the grid, the status line (number of books and their summed
    ''' price) and the tree.
    ''' </summary>
    Public Sub RefreshShelf()
        dgveBookShelf.Rows.Clear()
        BookShelf.RegisterDGV(dgveBookShelf)
        tsBottomMenue.Items(tslStatus.Name).Text = "書籍数：" & BookShelf.BookSet.Count.ToString & "冊  総価格:" & BookShelf.TheLumpSum.ToString("C")
        ShowTree()
    End Sub

    ''' <summary>Makes a backup each intBackupInterval minutes (0: never).</summary>
    Private Sub CheckBackupTimeTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBackupTimeTimer.Tick
        If SystemConfig.intBackupInterval > 0 Then SystemConfig.MakeBackup()
    End Sub

    ''' <summary>Deletes the books of the selected rows and saves the shelf.</summary>
    Private Sub tsmiDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiDelete.Click
        For Each Row As DataGridViewRow In dgveBookShelf.SelectedRows
            BookShelf.DeleteBook(CInt(Row.Cells("ColumnSerialNumber").Value))
        Next
        BookShelf.RegisterCSVs()
        RefreshShelf()
    End Sub

    ''' <summary>Replaces the shelf with the books as the catalogue services now give them.</summary>
    Private Sub tsmiUpdateShelf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiUpdateShelf.Click
        BookShelf = BookShelf.ConvertToLatestCSVField()
        BookShelf.RegisterCSVs()
        RefreshShelf()
    End Sub

    ''' <summary>Fills the tree again from the shelf.</summary>
    Private Sub ShowTree()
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
