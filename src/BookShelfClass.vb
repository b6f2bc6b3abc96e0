''' <summary>
''' Keeps the shelf's books in an in-memory list and moves them between that list, a Shift-JIS CSV
''' file, grid rows and tree nodes. Books come in through LoadBooksData, which parses each row with
''' ConvertCSVLineToBookClass, or through AppendBook, which asks before raising the held count of a
''' duplicate ISBN and otherwise gives the book the next serial. RegisterCSVs writes the header and
''' all books back through ConvertBookClassToCSVLine, the inverse of that parser. SearchBookData2
''' returns positions in BookSet, so its results hold only until the list is changed or re-sorted,
''' as RegisterTreeView does. ConvertToRakuten and ConvertToLatestCSVField build a fresh shelf by
''' looking each ISBN up again.
''' </summary>
Public Class BookShelfClass
    ''' <summary>本の総数が変更された際に呼び出されます</summary>
    Public Event TheNumberOfBooksChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>CSVファイルのフィールド名称</summary>
    Public Const FieldName As String = "通し番号,ISBNCode,タイトル,タイトルカナ,価格,著者,出版社,発売日,初期登録日,最終登録日,詳細URL,カバーイメージURL,保管場所,所持数,レンタル中,カテゴリ－,タグ１,タグ２,タグ３"
    ''' <summary>CSVファイルのフィールドの数</summary>
    Public TheNumberOfCSVField As Integer = BookClass.TheNumberOfFields
    ''' <summary>登録ずみの本</summary>
    Public Property BookSet As New List(Of BookClass)
    ''' <summary>現在登録されている本の総数</summary>
    Public ReadOnly Property TheNumberOfBooks As Integer
        Get
            ' Counts list entries, not copies, so a book whose PossessionNumber is 3 still adds
            ' only 1 here.
            Return Me.BookSet.Count
        End Get
    End Property
    ''' <summary>登録中の本の総額</summary>
    Public ReadOnly Property TheLumpSum As Integer
        Get
            ' Adds Price once per entry and ignores PossessionNumber. For example, prices 500 and
            ' 1200 give 1700 even if the first book is held twice. An empty shelf gives 0.
            Dim L As Integer = 0
            For Each itm As BookClass In Me.BookSet
                L += itm.Price
            Next
            Return L
        End Get
    End Property
    ''' <summary>本を追加します</summary>
    ''' <param name="Book">追加する本のオブジェクト</param>
    Private Sub AppendBook(ByVal Book As BookClass)
        ' A duplicate ISBN never becomes a second entry; the user may only raise the held count of
        ' the book already on the shelf.
        If CheckRedundant(Book.ISBNCode) = True Then
            Dim L As Integer = MsgBox("すでにその本は登録されています" & vbCrLf & "所持数を１増やしますか？", MsgBoxStyle.YesNoCancel)
            Select Case L
                Case MsgBoxResult.Yes
                    ' CheckRedundant has just found this ISBN, so SearchBookData2 returns a real
                    ' index here rather than its -1 marker, and the first match is the one bumped.
                    Dim B As BookClass = BookSet.Item(SearchBookData2(ENUM_SEARCH_OPERATION.ISBN, Book.ISBNCode)(0))
                    B.PossessionNumber += 1
                    ' The event is raised although the list size is unchanged, because the held
                    ' count has changed.
                    RaiseEvent TheNumberOfBooksChanged(Me, New System.EventArgs)
                ' No and Cancel both leave the shelf as it was and raise no event.
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
            End Select
            Exit Sub
        End If
        ' The new serial is one past the highest serial on the shelf, so a serial left by a
        ' deleted book is not given again. For example, with serials 0 and 2 the new one gets 3,
        ' and the first book in an empty set gets 0.
        Book.SerialNumber = GetLatestNumberOfBook()
        ' Listeners are told only after the book is in the list, so a handler reading
        ' TheNumberOfBooks sees the new total.
        Me.BookSet.Add(Book) : RaiseEvent TheNumberOfBooksChanged(Me, New System.EventArgs)
    End Sub
    ''' <summary>中型画像をコピー登録します</summary>
    ''' <param name="ISBNCode">登録する本れいのISBNコード</param>
    ''' <param name="ImageFilePath">登録するカバーイメージPATH</param>
    ''' <param name="OverWrite">上書きするかどうか</param>
    Public Sub RegisterCoverImage(ByVal ISBNCode As ULong, ByVal ImageFilePath As String, Optional ByVal OverWrite As Boolean = False)
        ' Copies the fixed file TempCover.jpg from the working directory into ImageFilePath, named
        ' by ISBN. For example, ISBN 123 and folder Covers give Covers\123.jpg. With OverWrite
        ' False the copy throws if that file already exists.
        System.IO.File.Copy("TempCover.jpg", ImageFilePath & "\" & ISBNCode & ".jpg", OverWrite)
    End Sub
    ''' <summary>指定した本の情報をCSVファイルに登録します</summary>
    ''' <param name="Book">登録対象の本のオブジェクト</param>
    ''' <param name="CSVFilePath">登録先CSVファイルのPATH</param>
    ''' <param name="Append">追記するかどうか</param>
    Public Sub RegisterCSV(ByVal Book As BookClass, ByVal CSVFilePath As String, Optional ByVal Append As Boolean = False)
        ' The book first goes through AppendBook, so a duplicate may only bump a count or change
        ' nothing. Then the whole shelf, not just this book, is written out.
        Me.AppendBook(Book) : Me.RegisterCSVs(CSVFilePath, Append)
    End Sub
    ''' <summary>すべてのデータをCSVファイルに登録します</summary>
    ''' <param name="CSVFilePath">登録先CSVファイルのPATH</param>
    ''' <param name="Append">追記するかどうか</param>
    Public Sub RegisterCSVs(Optional ByVal CSVFilePath As String = "Default", Optional ByVal Append As Boolean = False)
        ' The literal "Default" works as a marker for the configured shelf path, so a real file
        ' named Default cannot be passed.
        If CSVFilePath = "Default" Then CSVFilePath = SystemConfig.FilePath.BookShelfCSVPath
        ' With Append False the file is replaced. With True the header and every row are added
        ' after what the file already holds.
        Dim sw As IO.StreamWriter = New IO.StreamWriter(CSVFilePath, Append, System.Text.Encoding.GetEncoding("Shift-JIS"))
        ' LoadBooksData discards the first line unread, so the header has to stay the first line
        ' written.
        sw.WriteLine(FieldName)
        For Each itm As BookClass In Me.BookSet
            sw.WriteLine(ConvertBookClassToCSVLine(itm))
        Next
        ' Closing flushes the buffered rows. An exception in the loop leaves the writer open and
        ' the file may be incomplete.
        sw.Close()
    End Sub
    ''' <summary>本を削除します</summary>
    ''' <param name="Serial">削除対象の通し番号</param>
    ''' <param name="Confirm">削除前に確認するかどうか</param>
    Public Sub DeleteBook(ByVal Serial As Integer, Optional ByVal Confirm As Boolean = False)
        ' With Confirm False the book is removed without asking. A No answer returns before any
        ' change or event.
        If Confirm = True AndAlso MsgBox("この本を削除しますか？", MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
        ' Removes every book with this serial. If none has it, nothing is removed, but the event
        ' below is still raised.
        BookSet.RemoveAll(Function(s As BookClass) s.SerialNumber = Serial)
        RaiseEvent TheNumberOfBooksChanged(Me, New System.EventArgs)
    End Sub
    ''' <summary>CSVファイルの内容を読み込みます</summary>
    ''' <param name="CSVFilePath">CSVファイルのPATH</param>
    Public Sub LoadBooksData(Optional ByVal CSVFilePath As String = "Default")
        If CSVFilePath = "Default" Then CSVFilePath = SystemConfig.FilePath.BookShelfCSVPath
        Dim sr As IO.StreamReader
        Dim str() As String = New String(TheNumberOfCSVField) {}
        Try
            ' If the file is missing, an empty file is created and the method returns at once. No
            ' books are added and no event is raised.
            sr = New IO.StreamReader(CSVFilePath, System.Text.Encoding.GetEncoding("Shift-JIS"))
        Catch ex As IO.FileNotFoundException
            MsgBox("BookShelf.csvが見つかりません" & vbCrLf & "新しく生成します")
            Dim sw As New IO.StreamWriter(CSVFilePath, False, System.Text.Encoding.GetEncoding("Shift-JIS"))
            sw.Close()
            Exit Sub
        End Try
        ' Skips the header. On an empty file, EndOfStream is already True, so the loop below adds
        ' nothing.
        sr.ReadLine()
        ' A row that fails to parse stops the load, and the file is closed all the same.
        Try
            Do While sr.EndOfStream = False
                ' A plain comma split relies on the writer having turned commas in the text fields
                ' into periods. Each written row ends with a comma, so the split gives one empty
                ' element past Tag3, which is never read.
                str = Split(sr.ReadLine, ",")
                ' Books keep the serial stored in the file. BookSet is added to, not cleared, so
                ' loading twice holds every book twice.
                BookSet.Add(ConvertCSVLineToBookClass(str))
            Loop
        Finally
            sr.Close()
        End Try
        RaiseEvent TheNumberOfBooksChanged(Me, New System.EventArgs)
    End Sub
    ''' <summary>すべてのデータをDGVに登録します</summary>
    ''' <param name="dgveBookShelf">登録先DataGridViewEX</param>
    Public Sub RegisterDGV(ByRef dgveBookShelf As frmDataGridViewEX)
        ' Adds rows after any rows already in the grid. Each cell is placed by ENUM_COLUMNINDEX,
        ' the same index the CSV parser uses, so the grid's columns must follow the CSV field
        ' order.
        For Each itm As BookClass In Me.BookSet
            Dim r As New DataGridViewRow()
            ' CreateCells copies the grid's column templates, so the row has one cell per grid
            ' column before any value is set.
            r.CreateCells(dgveBookShelf)
            r.Cells(ENUM_COLUMNINDEX.SerialNumber).Value() = itm.SerialNumber
            r.Cells(ENUM_COLUMNINDEX.ISBNCode).Value() = itm.ISBNCode
            r.Cells(ENUM_COLUMNINDEX.Title).Value() = itm.Title
            r.Cells(ENUM_COLUMNINDEX.TitleKana).Value() = itm.TitleKana
            r.Cells(ENUM_COLUMNINDEX.Price).Value() = itm.Price
            r.Cells(ENUM_COLUMNINDEX.Author).Value() = itm.Author
            r.Cells(ENUM_COLUMNINDEX.Publisher).Value() = itm.Publisher
            r.Cells(ENUM_COLUMNINDEX.ReleasedDate).Value() = itm.ReleasedDate
            r.Cells(ENUM_COLUMNINDEX.FirstRegisteredDate).Value() = itm.FirstRegisteredDate
            r.Cells(ENUM_COLUMNINDEX.LastRegisteredDate).Value() = itm.LastRegisteredDate
            r.Cells(ENUM_COLUMNINDEX.DetailURL).Value() = itm.DetailURL
            r.Cells(ENUM_COLUMNINDEX.CoverImageURL).Value() = itm.CoverImageURL
            ' Depository and IsRented go in as their text forms, the same text the CSV writer
            ' stores.
            r.Cells(ENUM_COLUMNINDEX.Depository).Value() = itm.Depository.ToString
            r.Cells(ENUM_COLUMNINDEX.PossessionNumber).Value() = itm.PossessionNumber
            r.Cells(ENUM_COLUMNINDEX.IsRented).Value() = itm.IsRented.ToString
            r.Cells(ENUM_COLUMNINDEX.Category).Value() = itm.Category
            r.Cells(ENUM_COLUMNINDEX.Tag1).Value() = itm.Tag1
            r.Cells(ENUM_COLUMNINDEX.Tag2).Value() = itm.Tag2
            r.Cells(ENUM_COLUMNINDEX.Tag3).Value() = itm.Tag3
            dgveBookShelf.Rows.Add(r)
        Next
    End Sub
    ''' <summary>すべてのデータをDGVに登録します</summary>
    ''' <param name="dgvBookShelf">登録先DataGridView</param>
    Public Sub RegisterDGV(ByVal dgvBookShelf As DataGridView)
        ' Fills a plain DataGridView in the same way and in the same cell order as the
        ' frmDataGridViewEX overload above.
        For Each itm As BookClass In Me.BookSet
            Dim r As New DataGridViewRow()
            r.CreateCells(dgvBookShelf)
            r.Cells(ENUM_COLUMNINDEX.SerialNumber).Value() = itm.SerialNumber
            r.Cells(ENUM_COLUMNINDEX.ISBNCode).Value() = itm.ISBNCode
            r.Cells(ENUM_COLUMNINDEX.Title).Value() = itm.Title
            r.Cells(ENUM_COLUMNINDEX.TitleKana).Value() = itm.TitleKana
            r.Cells(ENUM_COLUMNINDEX.Price).Value() = itm.Price
            r.Cells(ENUM_COLUMNINDEX.Author).Value() = itm.Author
            r.Cells(ENUM_COLUMNINDEX.Publisher).Value() = itm.Publisher
            r.Cells(ENUM_COLUMNINDEX.ReleasedDate).Value() = itm.ReleasedDate
            r.Cells(ENUM_COLUMNINDEX.FirstRegisteredDate).Value() = itm.FirstRegisteredDate
            r.Cells(ENUM_COLUMNINDEX.LastRegisteredDate).Value() = itm.LastRegisteredDate
            r.Cells(ENUM_COLUMNINDEX.DetailURL).Value() = itm.DetailURL
            r.Cells(ENUM_COLUMNINDEX.CoverImageURL).Value() = itm.CoverImageURL
            r.Cells(ENUM_COLUMNINDEX.Depository).Value() = itm.Depository.ToString
            r.Cells(ENUM_COLUMNINDEX.PossessionNumber).Value() = itm.PossessionNumber
            r.Cells(ENUM_COLUMNINDEX.IsRented).Value() = itm.IsRented.ToString
            r.Cells(ENUM_COLUMNINDEX.Category).Value() = itm.Category
            r.Cells(ENUM_COLUMNINDEX.Tag1).Value() = itm.Tag1
            r.Cells(ENUM_COLUMNINDEX.Tag2).Value() = itm.Tag2
            r.Cells(ENUM_COLUMNINDEX.Tag3).Value() = itm.Tag3
            dgvBookShelf.Rows.Add(r)
        Next
    End Sub
    ''' <summary>すべてのデータをTreeViewに登録します</summary>
    ''' <param name="tvBookShelf">登録先TreeViewEX</param>
    Public Sub RegisterTreeView(ByRef tvBookShelf As frmTreeViewEX, Optional ByVal OperationType As Enum_ElementOfBook = Enum_ElementOfBook.All)
        ' Sorts the shared BookSet itself, so any index taken earlier from SearchBookData2 may now
        ' point to a different book.
        BookSet.Sort(AddressOf SeriesSetClass.CompareForSeries)
        ' Series mode builds three levels: the first character of the Seionka form of the kana
        ' title, then the title without volume and subtitle labels, then the full title.
        If OperationType = Enum_ElementOfBook.Series Then
            For Each Book As BookClass In Me.BookSet
                ' Books without a kana title are left out of the series tree.
                If Book.TitleKana <> "" Then
                    Dim b As Boolean = False
                    For Each n As TreeNode In tvBookShelf.Nodes
                        ' A letter node is matched by comparing the first character of its name
                        ' with the first character of the book's Seionka kana.
                        If Seionka(Book.TitleKana).First() = n.Name.First() Then
                            Dim bb As Boolean = False
                            For Each nn As TreeNode In tvBookShelf.Nodes(n.Name.First()).Nodes
                                ' Series nodes are keyed by the label-stripped title, so volumes
                                ' that strip to the same text share one node.
                                If RemoveVolumeAndSubtitleLabel(Book.Title, False) = RemoveVolumeAndSubtitleLabel(nn.Name, False) Then
                                    tvBookShelf.Nodes(n.Name.First()).Nodes(RemoveVolumeAndSubtitleLabel(Book.Title, False)).Nodes.Add(Book.Title, Book.Title)
                                    b = True : bb = True
                                    Exit For
                                End If
                            Next
                            ' bb means the book was placed under an existing series. Otherwise a
                            ' new series node is made under this letter, with the book beneath it.
                            If bb = True Then Exit For
                            tvBookShelf.Nodes(n.Name.First()).Nodes.Add(RemoveVolumeAndSubtitleLabel(Book.Title, False), RemoveVolumeAndSubtitleLabel(Book.Title, False)).Nodes.Add(Book.Title, Book.Title)
                            b = True : Exit For
                        End If
                    Next
                    ' No letter node matched, so the letter, the series and the book node are all
                    ' created in turn.
                    If b = False Then tvBookShelf.Nodes.Add(Seionka(Book.TitleKana).First(), Seionka(Book.TitleKana).First()) : _
                    tvBookShelf.Nodes(Seionka(Book.TitleKana).First()).Nodes.Add(RemoveVolumeAndSubtitleLabel(Book.Title, False), RemoveVolumeAndSubtitleLabel(Book.Title, False)) : _
                    tvBookShelf.Nodes(Seionka(Book.TitleKana).First()).Nodes(RemoveVolumeAndSubtitleLabel(Book.Title, False)).Nodes.Add(Book.Title, Book.Title)
                End If
            Next
        ElseIf OperationType = Enum_ElementOfBook.Author Then
            For Each Book As BookClass In Me.BookSet
                ' Books with no author or no title are skipped. The same label-stripping helper is
                ' applied to the author name to form the node key.
                If Book.Author = "" Or Book.Title = "" Then GoTo SkipProcess
                Dim b As Boolean = False
                For Each n As TreeNode In tvBookShelf.Nodes
                    If RemoveVolumeAndSubtitleLabel(Book.Author, False) = n.Name Then
                        tvBookShelf.Nodes(RemoveVolumeAndSubtitleLabel(Book.Author, False)).Nodes.Add(Book.Title, Book.Title)
                        b = True
                        Exit For
                    End If
                Next
                If b = False Then tvBookShelf.Nodes.Add(RemoveVolumeAndSubtitleLabel(Book.Author, False), RemoveVolumeAndSubtitleLabel(Book.Author, False)) : _
                tvBookShelf.Nodes(RemoveVolumeAndSubtitleLabel(Book.Author, False)).Nodes.Add(Book.Title, Book.Title)
SkipProcess:
            Next
        ElseIf OperationType = Enum_ElementOfBook.Publisher Then
            For Each Book As BookClass In Me.BookSet
                ' Publisher mode makes a two-level tree: publisher name, then titles. Books with
                ' no publisher are skipped.
                If Book.Publisher = "" Then GoTo SkipProcess_2
                Dim b As Boolean = False
                For Each n As TreeNode In tvBookShelf.Nodes
                    If Book.Publisher = n.Name Then
                        tvBookShelf.Nodes(Book.Publisher).Nodes.Add(Book.Title, Book.Title)
                        b = True
                        Exit For
                    End If
                Next
                If b = False Then tvBookShelf.Nodes.Add(Book.Publisher, Book.Publisher) : _
                tvBookShelf.Nodes(Book.Publisher).Nodes.Add(Book.Title, Book.Title)
SkipProcess_2:
            Next
        End If
        ' A series node with one book under it loses that child, so a single-volume series shows
        ' as one leaf. For example, a series holding one volume counts 1 and is trimmed, while one
        ' holding two counts 2 and is kept.
        If OperationType = Enum_ElementOfBook.Series Then
            For Each nn As TreeNode In tvBookShelf.Nodes
                For Each n As TreeNode In nn.Nodes
                    If n.GetNodeCount(True) = 1 And n.Level = 1 Then n.Nodes.RemoveAt(0)
                Next
            Next
        End If
        ' Sorts the nodes at every level by their text unless the tree has its own node sorter.
        tvBookShelf.Sort()
    End Sub
    ''' <summary>CSVの１行をBookClassオブジェクトに変換します</summary>
    ''' <param name="CSVLine">変換するCSVの１行</param>
    ''' <returns>変換されたBookClassオブジェクト</returns>
    Public Function ConvertCSVLineToBookClass(ByVal CSVLine() As String) As BookClass
        ' Fields are read by ENUM_COLUMNINDEX position. A row with too few elements, or text that
        ' will not convert to a number, date, Boolean or ENUM_Depository name, throws here.
        Dim b As New BookClass(0)
        With b
            .SerialNumber = CSVLine(ENUM_COLUMNINDEX.SerialNumber)
            .ISBNCode = Convert.ToUInt64(CSVLine(ENUM_COLUMNINDEX.ISBNCode))
            .Title = CSVLine(ENUM_COLUMNINDEX.Title)
            .TitleKana = CSVLine(ENUM_COLUMNINDEX.TitleKana)
            .Price = CSVLine(ENUM_COLUMNINDEX.Price)
            .Author = CSVLine(ENUM_COLUMNINDEX.Author)
            .Publisher = CSVLine(ENUM_COLUMNINDEX.Publisher)
            .ReleasedDate = Convert.ToDateTime(CSVLine(ENUM_COLUMNINDEX.ReleasedDate))
            .FirstRegisteredDate = Convert.ToDateTime(CSVLine(ENUM_COLUMNINDEX.FirstRegisteredDate))
            .LastRegisteredDate = Convert.ToDateTime(CSVLine(ENUM_COLUMNINDEX.LastRegisteredDate))
            .DetailURL = CSVLine(ENUM_COLUMNINDEX.DetailURL)
            .CoverImageURL = CSVLine(ENUM_COLUMNINDEX.CoverImageURL)
            ' Enum.Parse expects the member name that ConvertBookClassToCSVLine writes with
            ' Depository.ToString.
            .Depository = [Enum].Parse(GetType(ENUM_Depository), CSVLine(ENUM_COLUMNINDEX.Depository))
            .PossessionNumber = CSVLine(ENUM_COLUMNINDEX.PossessionNumber)
            ' The Boolean is read back from the "True" or "False" text that the writer produces by
            ' concatenation.
            .IsRented = CSVLine(ENUM_COLUMNINDEX.IsRented)
            .Category = CSVLine(ENUM_COLUMNINDEX.Category)
            .Tag1 = CSVLine(ENUM_COLUMNINDEX.Tag1)
            .Tag2 = CSVLine(ENUM_COLUMNINDEX.Tag2)
            .Tag3 = CSVLine(ENUM_COLUMNINDEX.Tag3)
        End With
        Return b
    End Function
    ''' <summary>BookClassオブジェクトをCSVの１行に変換します</summary>
    ''' <param name="Book">変換するBookClassオブジェクト</param>
    ''' <returns>変換されたCSVの１行</returns>
    Public Function ConvertBookClassToCSVLine(ByVal Book As BookClass) As String
        ' SBBuffer sets only the starting capacity; the builder grows if a row is longer.
        Dim sb As New System.Text.StringBuilder(SBBuffer)
        With Book
            ' Every field, including Tag3, is followed by a comma, so each row ends with one.
            sb.Append(.SerialNumber & ",")
            sb.Append(.ISBNCode & ",")
            ' Commas in the text fields become periods so that splitting on "," keeps the columns
            ' in place. For example, "A, B" is stored as "A. B".
            sb.Append(.Title.Replace(",", ".") & ",")
            sb.Append(.TitleKana.Replace(",", ".") & ",")
            sb.Append(.Price & ",")
            sb.Append(.Author.Replace(",", ".") & ",")
            sb.Append(.Publisher.Replace(",", ".") & ",")
            ' Dates are written in the current culture's default text form and read back with
            ' Convert.ToDateTime, so reading relies on the same culture settings.
            sb.Append(.ReleasedDate & ",")
            sb.Append(.FirstRegisteredDate & ",")
            sb.Append(.LastRegisteredDate & ",")
            sb.Append(.DetailURL & ",")
            sb.Append(.CoverImageURL & ",")
            sb.Append(.Depository.ToString & ",")
            sb.Append(.PossessionNumber & ",")
            sb.Append(.IsRented & ",")
            sb.Append(.Category.Replace(",", ".") & ",")
            sb.Append(.Tag1.Replace(",", ".") & ",")
            sb.Append(.Tag2.Replace(",", ".") & ",")
            sb.Append(.Tag3.Replace(",", ".") & ",")
        End With
        Return sb.ToString
    End Function
    ''' <summary>ISBNコードの重複をチェックします</summary>
    ''' <param name="ISBNCode">チェックしたいISBNコード</param>
    ''' <returns>すでに登録されていればTrue</returns>
    Public Function CheckRedundant(ByVal ISBNCode As ULong) As Boolean
        ' Scans the whole list and returns True if any book has this ISBN; an empty shelf gives
        ' False.
        Dim r As Boolean = False
        For Each Book As BookClass In Me.BookSet
            If Book.ISBNCode = ISBNCode Then
                r = True
            End If
        Next
        Return r
    End Function
    ''' <summary>今登録する時の新しいナンバーを取得します</summary>
    ''' <returns>新しいナンバー</returns>
    Public Function GetLatestNumberOfBook() As Integer
        ' Max throws on an empty sequence, so the empty case must return before it.
        If Me.BookSet.Count = 0 Then Return 0
        Return Me.BookSet.Max(Function(b) b.SerialNumber) + 1
    End Function
    ''' <summary>本を検索します</summary>
    ''' <param name="Operation">検索の種類</param>
    ''' <param name="Para">検索キーワード</param>
    ''' <returns>検索結果の本オブジェクトリスト</returns>
    Public Function SearchBookData(ByVal Operation As ENUM_SEARCH_OPERATION, ByVal Para As String) As List(Of BookClass)
        ' Returns the matching book objects. A Serial operation matches no case here and gives an
        ' empty list.
        Dim result As New List(Of BookClass)
        Select Case Operation
            Case ENUM_SEARCH_OPERATION.ISBN
                For Each itm As BookClass In Me.BookSet
                    ' Para is converted once per book, so non-numeric text throws unless the shelf
                    ' is empty.
                    If Convert.ToUInt64(Para) = itm.ISBNCode Then
                        result.Add(itm)
                    End If
                Next
            Case ENUM_SEARCH_OPERATION.Keyword
                For Each itm As BookClass In Me.BookSet
                    ' Para is placed inside a Like pattern, so characters such as ?, # or [ in it
                    ' act as wildcards. TitleKana is not searched.
                    If itm.Author Like "*" & Para & "*" Or itm.Category Like "*" & Para & "*" Or itm.Title Like "*" & Para & "*" Or itm.Publisher Like "*" & Para & "*" Or itm.Tag1 Like "*" & Para & "*" Or itm.Tag2 Like "*" & Para & "*" Or itm.Tag3 Like "*" & Para & "*" Then
                        result.Add(itm)
                    End If
                Next
            Case ENUM_SEARCH_OPERATION.Price
                For Each itm As BookClass In Me.BookSet
                    If itm.Price = CInt(Para) Then
                        result.Add(itm)
                    End If
                Next
        End Select
        Return result
    End Function
    ''' <summary>本を検索します</summary>
    ''' <param name="Operation">検索の種類</param>
    ''' <param name="Para">検索キーワード</param>
    ''' <returns>検索結果の本オブジェクトのインデックスリスト</returns>
    Public Function SearchBookData2(ByVal Operation As ENUM_SEARCH_OPERATION, ByVal Para As String) As List(Of Integer)
        ' Returns list indexes instead of books. When nothing matches, the list holds just -1, so
        ' callers must check for -1 rather than for an empty list. For example, with books A and B
        ' and a keyword found only in B, the result is {1}.
        Dim bResult As Boolean = False
        Dim result As New List(Of Integer)
        Select Case Operation
            Case ENUM_SEARCH_OPERATION.ISBN
                For Each itm As BookClass In Me.BookSet
                    If Convert.ToUInt64(Para) = itm.ISBNCode Then
                        ' IndexOf finds the position of the first item in BookSet that equals itm.
                        result.Add(Me.BookSet.IndexOf(itm))
                        bResult = True
                    End If
                Next
            Case ENUM_SEARCH_OPERATION.Keyword
                For Each itm As BookClass In Me.BookSet
                    If itm.Author Like "*" & Para & "*" Or itm.Category Like "*" & Para & "*" Or itm.Title Like "*" & Para & "*" Or itm.Publisher Like "*" & Para & "*" Or itm.Tag1 Like "*" & Para & "*" Or itm.Tag2 Like "*" & Para & "*" Or itm.Tag3 Like "*" & Para & "*" Then
                        result.Add(Me.BookSet.IndexOf(itm))
                        bResult = True
                    End If
                Next
            Case ENUM_SEARCH_OPERATION.Price
                For Each itm As BookClass In Me.BookSet
                    If itm.Price = CInt(Para) Then
                        bResult = True
                        result.Add(Me.BookSet.IndexOf(itm))
                    End If
                Next
            Case ENUM_SEARCH_OPERATION.Serial
                For Each itm As BookClass In Me.BookSet
                    If itm.SerialNumber = CInt(Para) Then
                        bResult = True
                        result.Add(Me.BookSet.IndexOf(itm))
                    End If
                Next
        End Select
        ' bResult records whether any case added an index; it stays False for an operation that
        ' matches no case.
        If bResult = False Then result.Add(-1)
        Return result
    End Function
    ''' <summary>楽天APIに準拠した本棚オブジェクトを作成します</summary>
    ''' <returns>本棚オブジェクト</returns>
    Public Function ConvertToRakuten() As BookShelfClass
        ' Each book is looked up again by ISBN, and only successful results go into a new shelf.
        ' AppendBook renumbers them from 0 and may ask about duplicates.
        Dim r As New BookShelfClass
        For Each Book As BookClass In Me.BookSet
            Dim RBS As New RakutenBooksSearchClass
            RBS.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, Book.ISBNCode.ToString)
            If RBS.Result = Enum_REQUEST_RESULT.Success Then r.AppendBook(RBS.ProductDetails)
        Next
        Return r
    End Function
    ''' <summary>最新のCSVフィールドに適合するよう調整します</summary>
    ''' <returns>最新のフィールドに適合する本棚オブジェクト</returns>
    Public Function ConvertToLatestCSVField() As BookShelfClass
        Dim r As New BookShelfClass
        ' co counts books from 1, so each console line pairs the book's position with the title
        ' that was found.
        Dim co As Integer = 1
        For Each Book As BookClass In Me.BookSet
            Dim ir As New IntegretedRequestClass
            ir.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, Book.ISBNCode.ToString)
            ' Only successful lookups are added. The console line uses ProductDetails whatever the
            ' Result, with no title when nothing was found.
            If ir.Result = Enum_REQUEST_RESULT.Success Then r.AppendBook(ir.ProductDetails)
            ' The ?. operator gives Nothing when no details came back, so the line is written with
            ' an empty title instead of throwing.
            Console.WriteLine(co & "," & ir.ProductDetails?.Title)
            co += 1
        Next
        Return r
    End Function
End Class
