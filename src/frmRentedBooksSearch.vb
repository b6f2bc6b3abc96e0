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
        obj.RegisterDGV(Me.dgvBookShelf)
    End Sub

End Class
