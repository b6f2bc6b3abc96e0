''' <summary>
''' Main window: the book list, its menus and the status line.
''' </summary>
Public Class frmMain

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

        NotifyIcon.Visible = SystemConfig.IsDisplayNotifyIcon
    End Sub

    ''' <summary>Writes the number of books and their summed price to the status line.</summary>
    Public Sub ShowStatus()
        tsBottomMenue.Items(tslStatus.Name).Text = "書籍数：" & BookShelf.BookSet.Count.ToString & "冊  総価格:" & BookShelf.TheLumpSum.ToString("C")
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
