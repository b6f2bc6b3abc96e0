''' <summary>
''' Drives frmRentBooks and frmRentedBooksSearch over a two-book shelf written into a TestFolder,
''' and checks that the user list survives a save and a reload. The lending screen finds users
''' through the global UserData, so a user is added there before the screen searches for it.
''' </summary>
Public Class LendingTests

    Private ReadOnly Shelf As String() = {TestFolder.BookLine(0, 9784101092058UL, "坊っちゃん", "ボッチャン", 440, "夏目漱石", "新潮社"),
                                          TestFolder.BookLine(1, 9784088725093UL, "ワンピース(1)", "ワンピース", 460, "尾田栄一郎", "集英社")}

    <Fact>
    Public Sub LendsABookToAUser()
        Using New TestFolder(Shelf)
            UserData.AddUserData(New UserClass("1002", "佐藤花子"))
            Dim rent As New frmRentBooks
            rent.Show()
            rent.txtUserIDNumber.Text = "1002"
            rent.cmdSearchUserData.PerformClick()
            Assert.Equal("佐藤花子", rent.lblUserNameResult.Text)

            ' An ISBN that is not on the shelf must leave the register button hidden.
            rent.txtISBNCode.Text = "9784000000009"
            rent.SearchBooksDetails.PerformClick()
            Assert.False(rent.cmdRegister.Visible)

            rent.txtISBNCode.Text = "9784088725093"
            rent.SearchBooksDetails.PerformClick()
            Assert.Equal("ワンピース(1)", rent.lblBookTitle.Text)
            Assert.True(rent.cmdRegister.Visible)
            rent.cmdRegister.PerformClick()

            Assert.Equal("佐藤花子", rent.dgvResult.Rows(0).Cells("UserName").Value)
            Dim saved As New BookShelfClass
            saved.LoadBooksData()
            ' Only the second book, serial 1, is expected as rented.
            Assert.Equal({False, True}, saved.BookSet.Select(Function(b) b.IsRented).ToArray)
            ' The history file is read as Shift-JIS and must hold one line: ISBN, title, borrower
            ' and today's short date.
            Assert.Equal({"9784088725093,ワンピース(1),佐藤花子," & Today.ToShortDateString},
                         File.ReadAllLines(SystemConfig.FilePath.RentedHistoryCSVPath, Text.Encoding.GetEncoding("Shift-JIS")))
            rent.Close()
        End Using
    End Sub

    <Fact>
    Public Sub KeywordSearchShowsEachValueUnderItsHeader()
        Using New TestFolder(Shelf)
            Dim search As New frmRentedBooksSearch
            search.Show()
            search.txtKeyword.Text = "ワンピース"
            search.cmdSearchBooks.PerformClick()
            Assert.Equal(1, search.dgvBookShelf.Rows.Count)
            Assert.Equal("ワンピース(1)", search.dgvBookShelf.Rows(0).Cells("strTitle").Value)
            Assert.Equal("尾田栄一郎", search.dgvBookShelf.Rows(0).Cells("strAuthor").Value)
            ' Assert.Equal compares against the boxed cell value, so the price must be held as the
            ' Integer 460, not the text "460".
            Assert.Equal(460, search.dgvBookShelf.Rows(0).Cells("intPrice").Value)

            ' An empty keyword is expected to list the whole shelf, both books.
            search.txtKeyword.Text = ""
            search.cmdSearchBooks.PerformClick()
            Assert.Equal(2, search.dgvBookShelf.Rows.Count)
            search.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UserListIsSavedAndLoadedAgain()
        Using New TestFolder
            UserData.AddUserData(New UserClass("1001", "山田太郎"))
            UserData.AddUserData(New UserClass("1002", "佐藤花子"))
            UserData.SaveCSVs(SystemConfig.FilePath.UserDataCSVPath)
            Dim loaded As New UserDatasClass(SystemConfig.FilePath.UserDataCSVPath)
            ' IDs are expected back in the order they were added.
            Assert.Equal({"1001", "1002"}, loaded.UserDatas.Select(Function(u) u.UserID).ToArray)
            Assert.Equal("佐藤花子", loaded.SearchUserData("1002"))
            ' An unknown ID gives the text NoUserData rather than Nothing.
            Assert.Equal("NoUserData", loaded.SearchUserData("9999"))
        End Using
    End Sub

End Class
