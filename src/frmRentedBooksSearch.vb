Public Class frmRentedBooksSearch

    ''' <summary>
    ''' 検索ボタンクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSearchBooks_Click(sender As Object, e As EventArgs) Handles cmdSearchBooks.Click
        ' A new instance per click; the form keeps no search state.
        Dim obj = New BookShelfClass
        ' Keyword text is passed unchanged, even when empty.
        obj.BookSet = BookShelf.SearchBookData(ENUM_SEARCH_OPERATION.Keyword, Me.txtKeyword.Text)
        ' This grid has its own columns (a check box first, no kana reading, depository or rented
        ' flag), so each book is written in their order rather than by ENUM_COLUMNINDEX.
        Me.dgvBookShelf.Rows.Clear()
        For Each b As BookClass In obj.BookSet
            Me.dgvBookShelf.Rows.Add(False, b.SerialNumber, b.ISBNCode, b.Title, b.Price, b.Author, b.Publisher, b.ReleasedDate, b.FirstRegisteredDate, b.LastRegisteredDate, b.DetailURL, b.CoverImageURL, b.PossessionNumber, b.Category, "", b.Tag1, b.Tag2, b.Tag3)
        Next
    End Sub

End Class
