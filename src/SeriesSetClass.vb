''' <summary>
''' Groups a bookshelf's books into series keyed by title reading. CreateSeriesSet collects the
''' distinct readings, sorts them and creates one SeriesClass per reading, turning an empty reading
''' into a placeholder series. It then assigns each book to its series, merging authors and
''' publishers through AddDifference and collecting release dates. GetSeries instead sorts the shelf
''' itself with CompareForSeries: by reading, then author, then release date, using Japanese culture
''' rules that ignore diacritics and symbols.
''' </summary>
Public Class SeriesClass
    Public Property SeriesTitle As String = ""
    Public Property SeriesTitleKana As String
    Public Property Author As String = ""
    Public Property Publisher As String = ""
    Public Property ReleaseDate() As New ReleasedDateClass
    Public Property EnableCheckNewRelease As Boolean = True

    Public Property EnableCollecting As Boolean = True
    Public Property EnableCombineAmountPrice As Boolean = True
End Class

''' <summary>
''' Release dates are added in BookSet order, not sorted; the interval fields stay at zero by
''' default.
''' </summary>
Public Class ReleasedDateClass
    Private _NewReleasedDates As Date
    Public Property ReleasedDates As New List(Of Date)
    Public Property MinimunInterval As Integer = 0
    Public Property AverageInterval As Integer = 0
    Public Property MaximumInterval As Integer = 0
End Class


Public Class SeriesSetClass
    ''' <summary>
    ''' CreateSeriesSet appends without clearing, so a second call on the same instance adds every
    ''' series again.
    ''' </summary>
    Public SeriesSet As List(Of SeriesClass) = New List(Of SeriesClass)
    Public Sub CreateSeriesSet(ByVal BookShelf As BookShelfClass)
        '初期ソート
        Dim ListOfSeries As List(Of String) = New List(Of String)
        For Each BOOK In BookShelf.BookSet
            If ListOfSeries.Contains(BOOK.TitleKana) = False Then
                ListOfSeries.Add(BOOK.TitleKana)
            End If
        Next
        ' Uses the default culture-sensitive string order, not CompareForSeries's options, so
        ' series order can differ from the order GetSeries produces.
        ListOfSeries.Sort()

        For Each SERIES In ListOfSeries
            Dim NS = New SeriesClass
            NS.SeriesTitle = SERIES
            NS.SeriesTitleKana = SERIES
            ' Books with an empty reading are looked up under NANASHI below, so the empty-reading
            ' series must take that key.
            If SERIES = "" Then
                NS.SeriesTitle = "名無し"
                NS.SeriesTitleKana = "NANASHI"
            End If
            Me.SeriesSet.Add(NS)
        Next

        For Each BOOK In BookShelf.BookSet
            ' A real reading of NANASHI alongside an empty one produces two series with the same
            ' key, and books with either reading join both.
            For Each SERIES In Me.SeriesSet
                ' A book without a reading belongs to the placeholder series.
                If SERIES.SeriesTitleKana = If(BOOK.TitleKana = "", "NANASHI", BOOK.TitleKana) Then
                    ' Each matching book with a reading overwrites the title, so the last book in
                    ' BookSet decides the series title; the placeholder keeps its name.
                    If BOOK.TitleKana <> "" Then SERIES.SeriesTitle = RemoveVolumeAndSubtitleLabel(BOOK.Title, False)
                    SERIES.Author = AddDifference(SERIES.Author, BOOK.Author, True)
                    SERIES.Publisher = AddDifference(SERIES.Publisher, BOOK.Publisher, True)
                    SERIES.ReleaseDate.ReleasedDates.Add(BOOK.ReleasedDate)
                End If
            Next
        Next

    End Sub

    Public Shared Function CompareForSeries(ByVal X As BookClass, ByVal Y As BookClass) As Integer
        Dim cul As System.Globalization.CultureInfo = New System.Globalization.CultureInfo("ja-JP")
        Dim CompareSeries As Integer = System.String.Compare(X.TitleKana, Y.TitleKana, cul, System.Globalization.CompareOptions.IgnoreNonSpace Or System.Globalization.CompareOptions.IgnoreSymbols)
        If CompareSeries <> 0 Then
            Return System.String.Compare(X.TitleKana, Y.TitleKana, cul, System.Globalization.CompareOptions.IgnoreNonSpace Or System.Globalization.CompareOptions.IgnoreSymbols)
        ElseIf CompareSeries = 0 Then
            Dim CompareAuthor As Integer = System.String.Compare(X.Author, Y.Author, cul, System.Globalization.CompareOptions.IgnoreNonSpace Or System.Globalization.CompareOptions.IgnoreSymbols)
            If CompareAuthor <> 0 Then
                Return System.String.Compare(X.Author, Y.Author, cul, System.Globalization.CompareOptions.IgnoreNonSpace Or System.Globalization.CompareOptions.IgnoreSymbols)
            ElseIf CompareAuthor = 0 Then
                ' Example: two volumes with the same reading and author sort by date, so the
                ' earlier release comes first.
                Return DateTime.Compare(X.ReleasedDate, Y.ReleasedDate)
            End If
        End If

        MsgBox("何かがおかしい")
        Return 0
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            Return Me.SeriesSet.Count
        End Get
    End Property

    Public Shared Sub GetSeries(ByRef BOOKSHELF As BookShelfClass)
        ' List.Sort is not stable, so books equal in reading, author and date may change order.
        If BOOKSHELF.TheNumberOfBooks >= 2 Then
            BOOKSHELF.BookSet.Sort(AddressOf CompareForSeries)
        End If
    End Sub

End Class
