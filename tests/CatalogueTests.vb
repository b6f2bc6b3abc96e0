Public Class CatalogueTests

    Private Function Lookup(ByVal ISBN As String) As IntegretedRequestClass
        Dim r As New IntegretedRequestClass
        r.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, ISBN)
        Return r
    End Function

    <Fact>
    Public Sub MergesTheTwoServicesAnswers()
        Using New TestFolder
            TestFolder.UseStandIn()
            Dim both = Lookup("9784101092058")
            Assert.Equal(Enum_REQUEST_RESULT.Success, both.Result)
            Assert.Equal("坊っちゃん", both.ProductDetails.Title)
            Assert.Equal("ボッチャン", both.ProductDetails.TitleKana)
            Assert.Equal(TestFolder.StandInSite & "/dp/9784101092058", both.ProductDetails.DetailURL)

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
            Assert.Equal(New Date(1997, 12, 24), r.ProductDetails.ReleasedDate)
            Assert.Equal(TestFolder.StandInSite & "/images/9784088725093.jpg", r.ProductDetails.CoverImageURL)

            Dim missing As New RakutenBooksSearchClass
            missing.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, "9784003101018")
            Assert.Equal(Enum_REQUEST_RESULT.NotFound, missing.Result)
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
            Assert.Equal("", a.ProductDetails.TitleKana)
            Assert.Equal("岩波書店", a.ProductDetails.Publisher)
            Assert.Equal(572, a.ProductDetails.Price)
            Assert.Equal(New Date(1989, 4, 17), a.ProductDetails.ReleasedDate)

            Dim missing As New AmazonProductSearchClass
            missing.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, "9784088725260")
            Assert.Equal(Enum_REQUEST_RESULT.AmazonError, missing.Result)
        End Using
    End Sub

    <Fact>
    Public Sub TenDigitISBNBecomesThirteen()
        Assert.Equal(9784101092058UL, ToISBN13("4101092052"))
        Assert.Equal(9784041000007UL, ToISBN13("404100000X"))
    End Sub

End Class
