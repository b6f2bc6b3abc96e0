''' <summary>
''' Checks upkeep of the saved shelf through frmMain: deleting a book, numbering a new one, rotating
''' backups and refreshing book data from the web services. SelectSerial leaves exactly one grid row
''' selected, found by its serial, before a menu command runs. SavedSerials reloads the CSV into a
''' new BookShelfClass. This way assertions see what was written to disk rather than the in-memory
''' shelf.
''' </summary>
Public Class ShelfUpkeepTests

    Private ReadOnly Shelf As String() = {TestFolder.BookLine(0, 9784101092058UL, "坊っちゃん", "ボッチャン", 400, "漱石", "新潮社"),
                                          TestFolder.BookLine(1, 9784088725093UL, "ワンピース(1)", "ワンピース", 460, "尾田栄一郎", "集英社"),
                                          TestFolder.BookLine(2, 9784000000009UL, "名前のない本", "", 1000, "無名", "無名社")}

    Private Sub SelectSerial(ByVal Main As frmMain, ByVal Serial As Integer)
        Main.dgveBookShelf.ClearSelection()
        ' First throws when no row has the serial, so a missing row fails the test here.
        Main.dgveBookShelf.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("ColumnSerialNumber").Value) = Serial).Selected = True
    End Sub

    Private Function SavedSerials() As Integer()
        Dim saved As New BookShelfClass
        saved.LoadBooksData()
        Return saved.BookSet.Select(Function(b) b.SerialNumber).OrderBy(Function(n) n).ToArray
    End Function

    <Fact>
    Public Sub DeletedSerialIsNotGivenToANewBook()
        Using New TestFolder(Shelf)
            Dim main As New frmMain
            main.Show()
            SelectSerial(main, 1)
            main.tsmiDelete.PerformClick()
            ' Deleting serial 1 leaves 0 and 2 on disk and removes its grid row.
            Assert.Equal({0, 2}, SavedSerials())
            Assert.Equal(2, main.dgveBookShelf.Rows.Count)

            Dim added As New BookClass(9784003101018UL)
            added.Title = "こころ"
            BookShelf.RegisterCSV(added, SystemConfig.FilePath.BookShelfCSVPath)
            ' With 0 and 2 left, the new book gets 3 rather than the freed 1.
            Assert.Equal(3, added.SerialNumber)
            ' The grid must be reloaded to hold a row for serial 3 before it can be selected.
            main.RefreshShelf()
            SelectSerial(main, 3)
            main.tsmiDelete.PerformClick()
            ' Deleting the new book leaves the file as it was after the first deletion.
            Assert.Equal({0, 2}, SavedSerials())
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub BackupsAreKeptSevenAtMost()
        Using New TestFolder(Shelf)
            ' One call more than the limit, so the oldest backup must be dropped.
            For i As Integer = 1 To BackupNumber + 1
                SystemConfig.MakeBackup()
            Next
            Dim backups As String() = Directory.GetFiles(".", "BookShelf_Backup_*.csv")
            Assert.Equal(BackupNumber, backups.Length)
            ' The shelf is unchanged between calls, so any kept backup matches the current CSV
            ' byte for byte.
            Assert.Equal(File.ReadAllBytes(SystemConfig.FilePath.BookShelfCSVPath), File.ReadAllBytes(backups(0)))
        End Using
    End Sub

    <Fact>
    Public Sub RefreshTakesTheServicesValuesAndDropsUnknownBooks()
        Using New TestFolder(Shelf)
            TestFolder.UseStandIn()
            ' Saving writes the redirected API URLs into the settings file as well as the
            ' in-memory settings.
            SystemConfig.SaveSattings()
            Dim main As New frmMain
            main.Show()
            main.tsmiUpdateShelf.PerformClick()
            Dim saved As New BookShelfClass
            saved.LoadBooksData()
            ' Sorting by title length gives a fixed order; the book with no reading is gone after
            ' the refresh.
            Assert.Equal({"坊っちゃん", "ワンピース(1)"}, saved.BookSet.Select(Function(b) b.Title).OrderBy(Function(t) t.Length).ToArray)
            Assert.Equal("夏目漱石", saved.BookSet.First(Function(b) b.Title = "坊っちゃん").Author)
            ' Author and price now come from the service's reply, not the original line's 漱石 and
            ' 400.
            Assert.Equal(440, saved.BookSet.First(Function(b) b.Title = "坊っちゃん").Price)
            Assert.Equal(2, main.dgveBookShelf.Rows.Count)
            main.Close()
        End Using
    End Sub

End Class
