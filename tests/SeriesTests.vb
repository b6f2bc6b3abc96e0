''' <summary>
''' Checks how books on a shelf are grouped: into tree views by series, author and publisher, and
''' into series by SeriesSetClass. It also checks that the series configuration screen keeps its
''' collecting flag. Each test builds the same Shelf lines into a fresh TestFolder, so the global
''' BookShelf is reloaded and SeriesSet is cleared before use. Tree registers a new frmTreeViewEX
''' against the global BookShelf for one element. Texts turns a node collection into its captions so
''' whole levels can be compared at once.
''' </summary>
Public Class SeriesTests

    ''' <summary>
    ''' Two volumes share a kana reading, author and publisher, so grouping shows up; the fourth
    ''' book has an empty reading and serials run 0 to 3.
    ''' </summary>
    Private ReadOnly Shelf As String() = {TestFolder.BookLine(0, 9784088725093UL, "ワンピース(1)", "ワンピース", 460, "尾田栄一郎", "集英社"),
                                          TestFolder.BookLine(1, 9784101092058UL, "坊っちゃん", "ボッチャン", 440, "夏目漱石", "新潮社"),
                                          TestFolder.BookLine(2, 9784088725260UL, "ワンピース(2)", "ワンピース", 460, "尾田栄一郎", "集英社"),
                                          TestFolder.BookLine(3, 9784000000009UL, "名前のない本", "", 1000, "無名", "無名社")}

    Private Function Tree(ByVal Element As Enum_ElementOfBook) As frmTreeViewEX
        Dim tv As New frmTreeViewEX
        BookShelf.RegisterTreeView(tv, Element)
        Return tv
    End Function

    Private Function Texts(ByVal Nodes As TreeNodeCollection) As String()
        Return Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray
    End Function

    <Fact>
    Public Sub SeriesTreeGroupsVolumesUnderTheFirstKana()
        Using New TestFolder(Shelf)
            Dim tv = Tree(Enum_ElementOfBook.Series)
            ' Top nodes are keyed and captioned by the reading's first kana without its voicing
            ' mark: ボッチャン goes under ホ, and the book with no reading gets no top node here.
            Assert.Equal({"ホ", "ワ"}, Texts(tv.Nodes))
            Assert.Equal({"坊っちゃん"}, Texts(tv.Nodes("ホ").Nodes))
            ' A series with one volume has no child nodes beneath its series node.
            Assert.Empty(tv.Nodes("ホ").Nodes(0).Nodes)
            Assert.Equal({"ワンピース"}, Texts(tv.Nodes("ワ").Nodes))
            Assert.Equal({"ワンピース(1)", "ワンピース(2)"}, Texts(tv.Nodes("ワ").Nodes(0).Nodes))
        End Using
    End Sub

    <Fact>
    Public Sub AuthorTreeGroupsBooksUnderTheirAuthors()
        Using New TestFolder(Shelf)
            Dim tv = Tree(Enum_ElementOfBook.Author)
            ' Three distinct authors give three top nodes, and each node can be looked up by the
            ' author's name as its key.
            Assert.Equal(3, tv.Nodes.Count)
            Assert.Equal({"ワンピース(1)", "ワンピース(2)"}, Texts(tv.Nodes("尾田栄一郎").Nodes))
            Assert.Equal({"坊っちゃん"}, Texts(tv.Nodes("夏目漱石").Nodes))
        End Using
    End Sub

    <Fact>
    Public Sub PublisherTreeGroupsBooksUnderTheirPublishers()
        Using New TestFolder(Shelf)
            Dim tv = Tree(Enum_ElementOfBook.Publisher)
            ' The publisher tree follows the same rule: one top node per distinct publisher, keyed
            ' by its name.
            Assert.Equal(3, tv.Nodes.Count)
            Assert.Equal({"ワンピース(1)", "ワンピース(2)"}, Texts(tv.Nodes("集英社").Nodes))
            Assert.Equal({"名前のない本"}, Texts(tv.Nodes("無名社").Nodes))
        End Using
    End Sub

    <Fact>
    Public Sub SeriesAreMadeOnePerKanaReading()
        Using New TestFolder(Shelf)
            Dim set1 As New SeriesSetClass
            set1.CreateSeriesSet(BookShelf)
            ' The book with an empty reading still forms a series, titled 名無し and listed first,
            ' while the two volumes of one reading collapse into one series.
            Assert.Equal({"名無し", "坊っちゃん", "ワンピース"}, set1.SeriesSet.Select(Function(s) s.SeriesTitle).ToArray)
            Assert.Equal("尾田栄一郎", set1.SeriesSet(2).Author)
            Assert.Equal("無名", set1.SeriesSet(0).Author)
            ' Each volume of the merged series adds one release date, so two volumes give two.
            Assert.Equal(2, set1.SeriesSet(2).ReleaseDate.ReleasedDates.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SeriesScreenKeepsTheFlagsWrittenBack()
        Using New TestFolder(Shelf)
            Dim screen As New frmConfigSeries
            screen.Show()
            ' Grid rows follow SeriesSet order, so row 2 is the same series as SeriesSet(2).
            Assert.Equal("ワンピース", screen.DataGridView1.Rows(2).Cells("strSeries").Value)
            screen.DataGridView1.Rows(2).Cells("IsEnableCollecting").Value = False
            screen.Button2.PerformClick()
            screen.Button3.PerformClick()
            ' After Button2 then Button3, the cleared flag must have reached the global SeriesSet.
            Assert.False(SeriesSet.SeriesSet(2).EnableCollecting)

            ' A second screen reads the flags again; the cleared row stays off while an untouched
            ' row stays on.
            Dim again As New frmConfigSeries
            again.Show()
            Assert.False(CBool(again.DataGridView1.Rows(2).Cells("IsEnableCollecting").Value))
            Assert.True(CBool(again.DataGridView1.Rows(1).Cells("IsEnableCollecting").Value))
            again.Close()
        End Using
    End Sub

End Class
