''' <summary>
''' Checks the catalogue lookups against the XML that StandInServer builds from books.csv, where
''' Known gives a book only to the service its second column names, or to both.
''' RakutenBooksSearchClass and AmazonProductSearchClass are each parsed on their own,
''' IntegretedRequestClass is expected to take whichever service knows a book, and the add-books
''' screen is driven through to the saved shelf and main's status line. Every test but the last sets
''' up a TestFolder and calls UseStandIn first.
''' </summary>
Public Class CatalogueTests

    Private Function Lookup(ByVal ISBN As String) As IntegretedRequestClass
        Dim r As New IntegretedRequestClass
        r.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, ISBN)
        Return r
    End Function

    <Fact>
    Public Sub AddsABookThroughItsScreen()
        Using New TestFolder
            TestFolder.UseStandIn()
            ' frmMain_Load replaces SystemConfig with settings read from file, so the settings in
            ' force are saved first or main would load without them.
            SystemConfig.SaveSattings()
            Dim main As frmMain = BookShelfApplication.My.MyProject.Forms.frmMain
            main.Show()
            Dim add As New frmAddBooks
            add.Show()
            add.AddBooks_txtISBNCode.Text = "978-4-10-109205-8"
            add.AddBooks_cmdSearch.PerformClick()
            add.AddBooks_cmdRegister.PerformClick()
            Assert.False(add.AddBooks_cmdRegister.Enabled)

            Dim saved As New BookShelfClass
            saved.LoadBooksData()
            Dim book As BookClass = saved.BookSet.Single
            Assert.Equal(9784101092058UL, book.ISBNCode)
            ' Both services know it: Rakuten's title and kana, Amazon's record.
            Assert.Equal("坊っちゃん", book.Title)
            Assert.Equal("ボッチャン", book.TitleKana)
            ' Amazon's answer gives the /dp/ address and Rakuten's the /rb/ one, so this shows
            ' whose detail URL is kept.
            Assert.Equal(TestFolder.StandInSite & "/dp/9784101092058", book.DetailURL)
            ' The server answers /images/ with a blank JPEG only for ISBNs in books.csv, and the
            ' cover is expected under its ISBN-13 name.
            Assert.True(File.Exists(Path.Combine(SystemConfig.FilePath.StoreImagesFolderPath, "9784101092058.jpg")))
            Assert.Equal("書籍数：1冊  総価格:" & 440.ToString("C"), main.tslStatus.Text)
            add.Close()
            main.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TakesTheAnswerOfTheOneServiceThatKnowsTheBook()
        Using New TestFolder
            TestFolder.UseStandIn()
            Dim rakutenOnly = Lookup("9784088725260")
            Assert.Equal(Enum_REQUEST_RESULT.Success, rakutenOnly.Result)
            Assert.Equal("ワンピース(2)", rakutenOnly.ProductDetails.Title)

            Dim amazonOnly = Lookup("9784003101018")
            Assert.Equal(Enum_REQUEST_RESULT.Success, amazonOnly.Result)
            Assert.Equal("こころ (岩波文庫)", amazonOnly.ProductDetails.Title)

            Assert.Equal(Enum_REQUEST_RESULT.NotFound, Lookup("9784000000001").Result)
        End Using
    End Sub

    <Fact>
    Public Sub RakutenAnswerIsParsed()
        Using New TestFolder
            TestFolder.UseStandIn()
            Dim r As New RakutenBooksSearchClass
            r.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, "9784088725093")
            Assert.Equal(Enum_REQUEST_RESULT.Success, r.Result)
            Assert.Equal(9784088725093UL, r.ProductDetails.ISBNCode)
            Assert.Equal("ワンピース(1)", r.ProductDetails.Title)
            Assert.Equal("尾田栄一郎", r.ProductDetails.Author)
            Assert.Equal("集英社", r.ProductDetails.Publisher)
            Assert.Equal(460, r.ProductDetails.Price)
            ' The server sends salesDate in the form 1997年12月24日, so this checks that form is read
            ' back into a Date.
            Assert.Equal(New Date(1997, 12, 24), r.ProductDetails.ReleasedDate)
            Assert.Equal(TestFolder.StandInSite & "/images/9784088725093.jpg", r.ProductDetails.CoverImageURL)
            r.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, "9784101092058")
            Assert.Equal("坊っちゃん", r.ProductDetails.Title)

            Dim missing As New RakutenBooksSearchClass
            ' A hyphenated ten-digit ISBN is still expected as its ISBN-13 in ProductDetails, even
            ' when the answer is NotFound.
            missing.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, "4-00-310101-4")
            Assert.Equal(Enum_REQUEST_RESULT.NotFound, missing.Result)
            Assert.Equal(9784003101018UL, missing.ProductDetails.ISBNCode)
        End Using
    End Sub

    <Fact>
    Public Sub AmazonAnswerIsParsed()
        Using New TestFolder
            TestFolder.UseStandIn()
            Dim a As New AmazonProductSearchClass
            a.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, "9784003101018")
            Assert.Equal(Enum_REQUEST_RESULT.Success, a.Result)
            Assert.StartsWith(TestFolder.StandInSite & "/onca/xml?AWSAccessKeyId=", a.DestinatedURL)
            Assert.Equal("こころ (岩波文庫)", a.ProductDetails.Title)
            ' Amazon's answer carries no kana element, so TitleKana is expected empty.
            Assert.Equal("", a.ProductDetails.TitleKana)
            Assert.Equal("岩波書店", a.ProductDetails.Publisher)
            Assert.Equal(572, a.ProductDetails.Price)
            Assert.Equal(New Date(1989, 4, 17), a.ProductDetails.ReleasedDate)

            a.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, "4-08-872526-3")
            ' Known gives Amazon nothing for a Rakuten-only book, so the server sends an Errors
            ' element and no Item.
            Assert.Equal(Enum_REQUEST_RESULT.AmazonError, a.Result)
            Assert.Equal(9784088725260UL, a.ProductDetails.ISBNCode)
        End Using
    End Sub

    <Fact>
    Public Sub TenDigitISBNBecomesThirteen()
        ' The expected values drop the old check digit, X included, and compute a new one from 978
        ' and the nine digits: for 978410109205 the sum with alternating weights 1 and 3 is 82,
        ' giving 10 − 2 = 8.
        Assert.Equal(9784101092058UL, ToISBN13("4101092052"))
        Assert.Equal(9784041000007UL, ToISBN13("404100000X"))
    End Sub

End Class
