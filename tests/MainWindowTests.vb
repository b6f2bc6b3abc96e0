''' <summary>
''' Checks frmMain against shelves written into a TestFolder: what the grid and status line show at
''' start, what the settings dialog changes and saves, and that clicking a title hands its detail
''' page to the browser.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub StartListsTheShelfAndItsTotal()
        Using folder As New TestFolder({TestFolder.BookLine(0, 9784101092058UL, "坊っちゃん", "ボッチャン", 440, "夏目漱石", "新潮社,新潮文庫"),
                                        TestFolder.BookLine(1, 9784088725093UL, "ワンピース(1)", "ワンピース", 460, "尾田栄一郎", "集英社")})
            Dim main As New frmMain
            main.Show()
            Assert.Equal(2, main.dgveBookShelf.Rows.Count)
            Assert.Equal("坊っちゃん", main.dgveBookShelf.Rows(0).Cells("ColumnTitle").Value)
            ' The comma inside the publisher is expected back as a period, and the next check ties
            ' the CSV field count to FieldName's header.
            Assert.Equal("新潮社.新潮文庫", main.dgveBookShelf.Rows(0).Cells("ColumnPublisher").Value)
            Assert.Equal(BookShelfClass.FieldName.Split(","c).Length, BookShelf.TheNumberOfCSVField)
            Assert.False(main.dgveBookShelf.Columns("ColumnISBNCode").Visible)
            ' 440 + 460 = 900, formatted with "C" as RefreshShelf writes it.
            Assert.Equal("書籍数：2冊  総価格:" & 900.ToString("C"), main.tslStatus.Text)
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SettingsDialogHidesAColumnAndSavesIt()
        Using New TestFolder
            SystemConfig.IsConfirmOverwriteAddBooksImage = True
            SystemConfig.intBackupInterval = 60
            SystemConfig.SaveSattings()
            Dim main As frmMain = BookShelfApplication.My.MyProject.Forms.frmMain
            main.Show()
            Dim config As New frmConfig
            config.Show()
            config.Config_chkPrice.Checked = False
            config.Config_cmdOK.PerformClick()
            Assert.False(main.dgveBookShelf.Columns("ColumnPrice").Visible)
            ' The 60 minutes saved before main loads become 60 × 60000 = 3,600,000 ms through
            ' frmMain_Load's Math.Max(…, 1) × 60000.
            Assert.Equal(60 * 60000, main.CheckBackupTimeTimer.Interval)
            Dim saved As New SettingsClass
            saved.LoadSetiings()
            Assert.False(saved.IsVisiblePrice)
            ' A setting left alone in the dialog must survive its save.
            Assert.True(saved.IsConfirmOverwriteAddBooksImage)
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TitleClickHandsTheDetailPageToTheBrowser()
        Dim url As String = TestFolder.StandInSite & "/dp/9784101092058"
        Using folder As New TestFolder({TestFolder.BookLine(0, 9784101092058UL, "坊っちゃん", "ボッチャン", 440, "夏目漱石", "新潮社", url)})
            Dim clicked As String = Path.Combine(folder.Path, "clicked.txt")
            ' The script is written to the working folder, which the test takes to be folder.Path,
            ' and it writes its first argument, the address, to clicked.txt.
            File.WriteAllText("browser.sh", "echo ""$1"" > " & clicked)
            Environment.SetEnvironmentVariable("BROWSER", "sh " & Path.Combine(folder.Path, "browser.sh"))
            Dim main As New frmMain
            main.Show()
            ' OnCellContentClick is protected, so it is called through reflection to act as a
            ' click on row 0's title cell.
            GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(
                main.dgveBookShelf, {New DataGridViewCellEventArgs(main.dgveBookShelf.Columns("ColumnTitle").Index, 0)})
            ' The browser runs in its own process, so the file is polled for up to 100 × 100 ms.
            For i As Integer = 1 To 100
                If File.Exists(clicked) AndAlso File.ReadAllText(clicked) <> "" Then Exit For
                Threading.Thread.Sleep(100)
            Next
            ' Trim drops the newline that echo adds.
            Assert.Equal(url, File.ReadAllText(clicked).Trim)
            main.Close()
        End Using
    End Sub

End Class
