''' <summary>
''' Looks up a book by ISBN through a web request, shows its details and cover, and stores it in the
''' shelf CSV and image folder. When SystemConfig.IsConfirmAddBooks is on, a search only fills the
''' form and enables Register, which then writes the same result; otherwise the search writes at
''' once. The tempRequest field carries the last search's details and cover flag between the search,
''' register and cover-click handlers. Closing the form clears its labels and depository list and
''' refreshes the main form's shelf.
''' </summary>
Public Class frmAddBooks

    Private Sub AddBooks_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Register's visibility is set only on load, so a change to the confirm setting while the
        ' form is open is not reflected.
        If SystemConfig.IsConfirmAddBooks = True Then
            AddBooks_cmdRegister.Visible = True
        ElseIf SystemConfig.IsConfirmAddBooks = False Then
            AddBooks_cmdRegister.Visible = False
        End If

        ' Items are added on every load; FormClosed clears the list so a second load on the same
        ' list does not show each box twice.
        Me.cbbDepository.Items.Add(ENUM_Depository.Unknown)
        Me.cbbDepository.Items.Add(ENUM_Depository.CardboardBox01)
        Me.cbbDepository.Items.Add(ENUM_Depository.CardboardBox02)
        Me.cbbDepository.Items.Add(ENUM_Depository.CardboardBox03)
        Me.cbbDepository.Items.Add(ENUM_Depository.CardboardBox04)
        Me.cbbDepository.Items.Add(ENUM_Depository.CardboardBox05)
        Me.cbbDepository.Items.Add(ENUM_Depository.CardboardBox06)
        Me.cbbDepository.Items.Add(ENUM_Depository.CardboardBox07)

        ' The default is Unknown, and this name text is what the search parses back into the enum.
        Me.cbbDepository.Text = ENUM_Depository.Unknown.ToString



    End Sub

    Private tempRequest As New IntegretedRequestClass
    Private Sub AddBooks_cmdSearch_Click(sender As Object, e As EventArgs) Handles AddBooks_cmdSearch.Click

        AddBooks_lblResultTitle.Text = ""
        AddBooks_lblResultAuthor.Text = ""
        AddBooks_lblResultPrice.Text = ""
        AddBooks_lblResultPublisher.Text = ""
        AddBooks_lblResultReleasedDate.Text = ""
        ' Results are cleared before validation so a rejected or failed search never leaves the
        ' previous book's data on screen, nor a Register button for it.
        AddBooks_ptbCoverImage.Image = My.Resources.noimage
        AddBooks_cmdRegister.Enabled = False


        Dim tempISBN_Code As String = AddBooks_txtISBNCode.Text
        ' Dashes are removed before trimming, so " 4-10-101001-X " becomes a 10-character code and
        ' is converted; any other length than 10 or 13 is rejected, and the characters themselves
        ' are not checked.
        tempISBN_Code = tempISBN_Code.Replace("-", "")
        tempISBN_Code = tempISBN_Code.Trim
        If tempISBN_Code.Length = 10 Then
            tempISBN_Code = ToISBN13(tempISBN_Code)
        End If
        If tempISBN_Code.Length <> 13 Then
            MsgBox("不適切なISBNコードです")
            Exit Sub
        End If

      
        ' A new request replaces the previous one, so Register and the cover click act on the
        ' latest search.
        tempRequest = New IntegretedRequestClass
        tempRequest.GetProductDetails(ENUM_WebAPI_Product_OPERATION.ISBN, tempISBN_Code)


        If tempRequest.Result <> Enum_REQUEST_RESULT.Success Then
            MsgBox("リクエストに失敗しました")
            Exit Sub
        End If

        AddBooks_lblResultTitle.Text = tempRequest.ProductDetails.Title
        AddBooks_lblResultAuthor.Text = tempRequest.ProductDetails.Author
        AddBooks_lblResultPrice.Text = "\" & tempRequest.ProductDetails.Price
        AddBooks_lblResultPublisher.Text = tempRequest.ProductDetails.Publisher
        AddBooks_lblResultReleasedDate.Text = tempRequest.ProductDetails.ReleasedDate


        Try
            ' Arguments show a progress dialog, allow 60 seconds to connect and overwrite the
            ' previous TempCover.jpg in the working directory.
            My.Computer.Network.DownloadFile(tempRequest.ProductDetails.CoverImageURL,
                                    "TempCover.jpg", "", "", True, 60000, True,
                                     Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
            AddBooks_ptbCoverImage.ImageLocation = "TempCover.jpg"
            ' Any failure to download marks the cover as unavailable; the book can still be registered.
            tempRequest.CanGetCoverImage = True
        Catch ex As Exception
            MsgBox("画像を取得できませんでした")
            tempRequest.CanGetCoverImage = False
        End Try



        ' The depository is captured at search time, so changing the combo before pressing
        ' Register has no effect on that book.
        tempRequest.ProductDetails.Depository = [Enum].Parse(GetType(ENUM_Depository), Me.cbbDepository.Text)


        If SystemConfig.IsConfirmAddBooks = True Then


            AddBooks_cmdRegister.Enabled = True

        Else


            ' Immediate mode does not refresh the main shelf here; that happens when the form
            ' closes.
            BookShelf.RegisterCSV(tempRequest.ProductDetails, SystemConfig.FilePath.BookShelfCSVPath, False)
            If tempRequest.CanGetCoverImage = True Then

                BookShelf.RegisterCoverImage(tempRequest.ProductDetails.ISBNCode,
                                SystemConfig.FilePath.StoreImagesFolderPath, True)
            End If

        End If

        AddBooks_txtISBNCode.Text = ""
        AddBooks_txtISBNCode.Focus()

    End Sub

    Private Sub AddBooks_cmdRegister_Click(sender As Object, e As EventArgs) Handles AddBooks_cmdRegister.Click

        BookShelf.RegisterCSV(tempRequest.ProductDetails, SystemConfig.FilePath.BookShelfCSVPath, False)
        ' A book is registered once per search.
        AddBooks_cmdRegister.Enabled = False

        If tempRequest.CanGetCoverImage = True Then
            BookShelf.RegisterCoverImage(tempRequest.ProductDetails.ISBNCode,
                            SystemConfig.FilePath.StoreImagesFolderPath, True)
        End If

        AddBooks_txtISBNCode.Text = ""
        AddBooks_txtISBNCode.Focus()


        frmMain.RefreshShelf()
    End Sub

    Private Sub AddBooks_ptbCoverImage_Click(sender As Object, e As EventArgs) Handles AddBooks_ptbCoverImage.Click

        ' An empty DetailURL means there is no page to open, so the click does nothing.
        If tempRequest.ProductDetails.DetailURL <> "" Then
            Process.Start(tempRequest.ProductDetails.DetailURL)

        End If
    End Sub

    Private Sub AddBooks_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        AddBooks_ptbCoverImage.Image = My.Resources.noimage
        AddBooks_lblISBNCode.Text = ""
        AddBooks_lblResultAuthor.Text = ""
        AddBooks_lblResultPrice.Text = ""
        AddBooks_lblResultPublisher.Text = ""
        AddBooks_lblResultReleasedDate.Text = ""
        AddBooks_lblResultTitle.Text = ""

        ' Clearing the list pairs with the Items.Add calls in load.
        Me.cbbDepository.Items.Clear()

        frmMain.RefreshShelf()
    End Sub


End Class
