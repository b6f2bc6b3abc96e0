<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRentedBooksSearch
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtKeyword = New System.Windows.Forms.TextBox()
        Me.cmdSearchBooks = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strTag3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strTag2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strTag1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strSeries = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strCategory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intPossesionNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strImagesURL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strDetailsURL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dateLastRegisteredDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dateFirstRegisteredDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dateReleasedDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strPublisher = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strAuthor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.strTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intISBNCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.intSerialNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvBookShelf = New System.Windows.Forms.DataGridView()
        CType(Me.dgvBookShelf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "キーワード"
        '
        'txtKeyword
        '
        Me.txtKeyword.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtKeyword.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtKeyword.Location = New System.Drawing.Point(71, 7)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(303, 19)
        Me.txtKeyword.TabIndex = 19
        '
        'cmdSearchBooks
        '
        Me.cmdSearchBooks.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSearchBooks.Location = New System.Drawing.Point(380, 5)
        Me.cmdSearchBooks.Name = "cmdSearchBooks"
        Me.cmdSearchBooks.Size = New System.Drawing.Size(53, 23)
        Me.cmdSearchBooks.TabIndex = 18
        Me.cmdSearchBooks.Text = "検索"
        Me.cmdSearchBooks.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "検索結果"
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "通し番号"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "ISBNコード"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "タイトル"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "C0"
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn23.HeaderText = "価格"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "著者"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = "出版社"
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        DataGridViewCellStyle5.Format = "d"
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn26.HeaderText = "発売日"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        DataGridViewCellStyle6.Format = "d"
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn27.HeaderText = "最初の登録日"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        '
        'DataGridViewTextBoxColumn28
        '
        DataGridViewCellStyle7.Format = "d"
        Me.DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn28.HeaderText = "最終登録日"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.HeaderText = "詳細URL"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.HeaderText = "カバーイメージURL"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.HeaderText = "保管場所"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "所持数"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        '
        'DataGridViewTextBoxColumn33
        '
        Me.DataGridViewTextBoxColumn33.HeaderText = "レンタル中かどうか"
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        '
        'DataGridViewTextBoxColumn34
        '
        Me.DataGridViewTextBoxColumn34.HeaderText = "カテゴリー"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        '
        'DataGridViewTextBoxColumn35
        '
        Me.DataGridViewTextBoxColumn35.HeaderText = "シリーズ"
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        '
        'DataGridViewTextBoxColumn36
        '
        Me.DataGridViewTextBoxColumn36.HeaderText = "タグ1"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        '
        'DataGridViewTextBoxColumn37
        '
        Me.DataGridViewTextBoxColumn37.HeaderText = "タグ2"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        '
        'DataGridViewTextBoxColumn38
        '
        Me.DataGridViewTextBoxColumn38.HeaderText = "タグ3"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        '
        'strTag3
        '
        Me.strTag3.HeaderText = "タグ３"
        Me.strTag3.Name = "strTag3"
        Me.strTag3.Visible = False
        '
        'strTag2
        '
        Me.strTag2.HeaderText = "タグ２"
        Me.strTag2.Name = "strTag2"
        Me.strTag2.Visible = False
        '
        'strTag1
        '
        Me.strTag1.HeaderText = "タグ１"
        Me.strTag1.Name = "strTag1"
        Me.strTag1.Visible = False
        '
        'strSeries
        '
        Me.strSeries.HeaderText = "シリーズ名"
        Me.strSeries.Name = "strSeries"
        Me.strSeries.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.strSeries.Visible = False
        '
        'strCategory
        '
        Me.strCategory.HeaderText = "カテゴリ"
        Me.strCategory.Name = "strCategory"
        Me.strCategory.Visible = False
        '
        'intPossesionNumber
        '
        Me.intPossesionNumber.HeaderText = "所持数"
        Me.intPossesionNumber.Name = "intPossesionNumber"
        '
        'strImagesURL
        '
        Me.strImagesURL.HeaderText = "イメージ画像URL"
        Me.strImagesURL.Name = "strImagesURL"
        Me.strImagesURL.ReadOnly = True
        Me.strImagesURL.Visible = False
        '
        'strDetailsURL
        '
        Me.strDetailsURL.HeaderText = "URL"
        Me.strDetailsURL.Name = "strDetailsURL"
        Me.strDetailsURL.ReadOnly = True
        Me.strDetailsURL.Visible = False
        '
        'dateLastRegisteredDate
        '
        DataGridViewCellStyle8.Format = "d"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dateLastRegisteredDate.DefaultCellStyle = DataGridViewCellStyle8
        Me.dateLastRegisteredDate.HeaderText = "最終登録日"
        Me.dateLastRegisteredDate.Name = "dateLastRegisteredDate"
        Me.dateLastRegisteredDate.ReadOnly = True
        Me.dateLastRegisteredDate.Visible = False
        '
        'dateFirstRegisteredDate
        '
        DataGridViewCellStyle9.Format = "d"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.dateFirstRegisteredDate.DefaultCellStyle = DataGridViewCellStyle9
        Me.dateFirstRegisteredDate.HeaderText = "初期登録日"
        Me.dateFirstRegisteredDate.Name = "dateFirstRegisteredDate"
        Me.dateFirstRegisteredDate.ReadOnly = True
        Me.dateFirstRegisteredDate.Visible = False
        '
        'dateReleasedDate
        '
        DataGridViewCellStyle10.Format = "d"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.dateReleasedDate.DefaultCellStyle = DataGridViewCellStyle10
        Me.dateReleasedDate.HeaderText = "出版日"
        Me.dateReleasedDate.Name = "dateReleasedDate"
        Me.dateReleasedDate.ReadOnly = True
        Me.dateReleasedDate.Visible = False
        '
        'strPublisher
        '
        Me.strPublisher.HeaderText = "出版社"
        Me.strPublisher.Name = "strPublisher"
        Me.strPublisher.ReadOnly = True
        '
        'strAuthor
        '
        Me.strAuthor.HeaderText = "著者"
        Me.strAuthor.Name = "strAuthor"
        Me.strAuthor.ReadOnly = True
        '
        'intPrice
        '
        DataGridViewCellStyle11.Format = "C0"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.intPrice.DefaultCellStyle = DataGridViewCellStyle11
        Me.intPrice.HeaderText = "価格"
        Me.intPrice.Name = "intPrice"
        Me.intPrice.ReadOnly = True
        Me.intPrice.Visible = False
        '
        'strTitle
        '
        Me.strTitle.HeaderText = "タイトル"
        Me.strTitle.Name = "strTitle"
        Me.strTitle.ReadOnly = True
        '
        'intISBNCode
        '
        DataGridViewCellStyle1.NullValue = Nothing
        Me.intISBNCode.DefaultCellStyle = DataGridViewCellStyle1
        Me.intISBNCode.HeaderText = "ISBNコード"
        Me.intISBNCode.Name = "intISBNCode"
        Me.intISBNCode.ReadOnly = True
        Me.intISBNCode.Visible = False
        '
        'intSerialNumber
        '
        Me.intSerialNumber.HeaderText = "保存番号"
        Me.intSerialNumber.Name = "intSerialNumber"
        Me.intSerialNumber.ReadOnly = True
        Me.intSerialNumber.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        '
        'dgvBookShelf
        '
        Me.dgvBookShelf.AllowUserToAddRows = False
        Me.dgvBookShelf.AllowUserToOrderColumns = True
        Me.dgvBookShelf.AllowUserToResizeRows = False
        Me.dgvBookShelf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBookShelf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.intSerialNumber, Me.intISBNCode, Me.strTitle, Me.intPrice, Me.strAuthor, Me.strPublisher, Me.dateReleasedDate, Me.dateFirstRegisteredDate, Me.dateLastRegisteredDate, Me.strDetailsURL, Me.strImagesURL, Me.intPossesionNumber, Me.strCategory, Me.strSeries, Me.strTag1, Me.strTag2, Me.strTag3})
        Me.dgvBookShelf.Location = New System.Drawing.Point(14, 63)
        Me.dgvBookShelf.Name = "dgvBookShelf"
        Me.dgvBookShelf.RowHeadersVisible = False
        Me.dgvBookShelf.RowTemplate.Height = 21
        Me.dgvBookShelf.Size = New System.Drawing.Size(419, 174)
        Me.dgvBookShelf.TabIndex = 23
        '
        'RentedBooksSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(445, 272)
        Me.Controls.Add(Me.dgvBookShelf)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtKeyword)
        Me.Controls.Add(Me.cmdSearchBooks)
        Me.Name = "RentedBooksSearch"
        Me.Text = "RentedBooksSearch"
        CType(Me.dgvBookShelf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents cmdSearchBooks As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn36 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn37 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn38 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strTag3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strTag2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strTag1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strSeries As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strCategory As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents intPossesionNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strImagesURL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strDetailsURL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dateLastRegisteredDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dateFirstRegisteredDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dateReleasedDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strPublisher As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strAuthor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents intPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents strTitle As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents intISBNCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents intSerialNumber As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgvBookShelf As System.Windows.Forms.DataGridView
End Class
