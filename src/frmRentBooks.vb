''' <summary>
''' Controls live in the designer part; the form's Name property is RentBooks.
''' </summary>
Friend Class frmRentBooks

    ''' <summary>The shelf's book found by the last 検索.</summary>
    Private RentBook As BookClass

    Private Sub cmdSearchUserData_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearchUserData.Click
        lblUserNameResult.Text = UserData.SearchUserData(txtUserIDNumber.Text)
    End Sub

    ''' <summary>登録 is shown only while the ISBN names a book on the shelf.</summary>
    Private Sub SearchBooksDetails_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SearchBooksDetails.Click
        Dim Result As List(Of BookClass) = BookShelf.SearchBookData(ENUM_SEARCH_OPERATION.ISBN, txtISBNCode.Text)
        cmdRegister.Visible = (Result.Count > 0)
        lblBookTitle.Text = ""
        If Result.Count > 0 Then
            RentBook = Result(0)
            lblBookTitle.Text = RentBook.Title
        End If
    End Sub

    ''' <summary>Records the loan in the shelf, in the rent history file and in the grid.</summary>
    Private Sub cmdRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRegister.Click
        Dim UserName As String = UserData.SearchUserData(txtUserIDNumber.Text)
        RentBook.IsRented = True
        BookShelf.RegisterCSVs()

        Dim sw As New IO.StreamWriter(SystemConfig.FilePath.RentedHistoryCSVPath, True, System.Text.Encoding.GetEncoding("Shift-JIS"))
        sw.WriteLine(RentBook.ISBNCode & "," & RentBook.Title & "," & UserName & "," & Today.ToShortDateString)
        sw.Close()

        dgvResult.Rows.Add(RentBook.ISBNCode, RentBook.Title, UserName, Today.ToShortDateString)
        dgvResult.Visible = True
    End Sub

    Private Sub cmdKeywordSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdKeywordSearch.Click
        frmRentedBooksSearch.Show()
    End Sub

    Private Sub cmdFinished_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFinished.Click
        Me.Close()
    End Sub

End Class
