<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddBooks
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddBooks))
        Me.AddBooks_cmdSearch = New System.Windows.Forms.Button()
        Me.AddBooks_ResultPrice = New System.Windows.Forms.Label()
        Me.AddBooks_lblResultPrice = New System.Windows.Forms.Label()
        Me.AddBooks_lblResultReleasedDate = New System.Windows.Forms.Label()
        Me.AddBooks_ResultReleasedDate = New System.Windows.Forms.Label()
        Me.AddBooks_lblResultPublisher = New System.Windows.Forms.Label()
        Me.AddBooks_ResultPublisher = New System.Windows.Forms.Label()
        Me.AddBooks_lblResultAuthor = New System.Windows.Forms.Label()
        Me.AddBooks_ResultAuthor = New System.Windows.Forms.Label()
        Me.AddBooks_ResultTitle = New System.Windows.Forms.Label()
        Me.AddBooks_cmdRegister = New System.Windows.Forms.Button()
        Me.AddBooks_lblResultTitle = New System.Windows.Forms.Label()
        Me.AddBooks_lblISBNCode = New System.Windows.Forms.Label()
        Me.AddBooks_txtISBNCode = New System.Windows.Forms.TextBox()
        Me.AddBooks_ptbCoverImage = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbbDepository = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.AddBooks_ptbCoverImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'AddBooks_cmdSearch
        '
        Me.AddBooks_cmdSearch.Location = New System.Drawing.Point(406, 21)
        Me.AddBooks_cmdSearch.Name = "AddBooks_cmdSearch"
        Me.AddBooks_cmdSearch.Size = New System.Drawing.Size(75, 31)
        Me.AddBooks_cmdSearch.TabIndex = 2
        Me.AddBooks_cmdSearch.Text = "検索"
        Me.AddBooks_cmdSearch.UseVisualStyleBackColor = True
        '
        'AddBooks_ResultPrice
        '
        Me.AddBooks_ResultPrice.AutoSize = True
        Me.AddBooks_ResultPrice.Location = New System.Drawing.Point(6, 131)
        Me.AddBooks_ResultPrice.Name = "AddBooks_ResultPrice"
        Me.AddBooks_ResultPrice.Size = New System.Drawing.Size(29, 12)
        Me.AddBooks_ResultPrice.TabIndex = 36
        Me.AddBooks_ResultPrice.Text = "価格"
        '
        'AddBooks_lblResultPrice
        '
        Me.AddBooks_lblResultPrice.AutoSize = True
        Me.AddBooks_lblResultPrice.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AddBooks_lblResultPrice.Location = New System.Drawing.Point(6, 152)
        Me.AddBooks_lblResultPrice.Name = "AddBooks_lblResultPrice"
        Me.AddBooks_lblResultPrice.Size = New System.Drawing.Size(0, 12)
        Me.AddBooks_lblResultPrice.TabIndex = 35
        '
        'AddBooks_lblResultReleasedDate
        '
        Me.AddBooks_lblResultReleasedDate.AutoSize = True
        Me.AddBooks_lblResultReleasedDate.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AddBooks_lblResultReleasedDate.Location = New System.Drawing.Point(6, 261)
        Me.AddBooks_lblResultReleasedDate.Name = "AddBooks_lblResultReleasedDate"
        Me.AddBooks_lblResultReleasedDate.Size = New System.Drawing.Size(0, 12)
        Me.AddBooks_lblResultReleasedDate.TabIndex = 34
        '
        'AddBooks_ResultReleasedDate
        '
        Me.AddBooks_ResultReleasedDate.AutoSize = True
        Me.AddBooks_ResultReleasedDate.Location = New System.Drawing.Point(6, 236)
        Me.AddBooks_ResultReleasedDate.Name = "AddBooks_ResultReleasedDate"
        Me.AddBooks_ResultReleasedDate.Size = New System.Drawing.Size(41, 12)
        Me.AddBooks_ResultReleasedDate.TabIndex = 33
        Me.AddBooks_ResultReleasedDate.Text = "発売日"
        '
        'AddBooks_lblResultPublisher
        '
        Me.AddBooks_lblResultPublisher.AutoSize = True
        Me.AddBooks_lblResultPublisher.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AddBooks_lblResultPublisher.Location = New System.Drawing.Point(6, 207)
        Me.AddBooks_lblResultPublisher.Name = "AddBooks_lblResultPublisher"
        Me.AddBooks_lblResultPublisher.Size = New System.Drawing.Size(0, 12)
        Me.AddBooks_lblResultPublisher.TabIndex = 32
        '
        'AddBooks_ResultPublisher
        '
        Me.AddBooks_ResultPublisher.AutoSize = True
        Me.AddBooks_ResultPublisher.Location = New System.Drawing.Point(6, 183)
        Me.AddBooks_ResultPublisher.Name = "AddBooks_ResultPublisher"
        Me.AddBooks_ResultPublisher.Size = New System.Drawing.Size(41, 12)
        Me.AddBooks_ResultPublisher.TabIndex = 31
        Me.AddBooks_ResultPublisher.Text = "出版社"
        '
        'AddBooks_lblResultAuthor
        '
        Me.AddBooks_lblResultAuthor.AutoSize = True
        Me.AddBooks_lblResultAuthor.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AddBooks_lblResultAuthor.Location = New System.Drawing.Point(6, 110)
        Me.AddBooks_lblResultAuthor.Name = "AddBooks_lblResultAuthor"
        Me.AddBooks_lblResultAuthor.Size = New System.Drawing.Size(0, 12)
        Me.AddBooks_lblResultAuthor.TabIndex = 30
        '
        'AddBooks_ResultAuthor
        '
        Me.AddBooks_ResultAuthor.AutoSize = True
        Me.AddBooks_ResultAuthor.Location = New System.Drawing.Point(6, 87)
        Me.AddBooks_ResultAuthor.Name = "AddBooks_ResultAuthor"
        Me.AddBooks_ResultAuthor.Size = New System.Drawing.Size(29, 12)
        Me.AddBooks_ResultAuthor.TabIndex = 29
        Me.AddBooks_ResultAuthor.Text = "著者"
        '
        'AddBooks_ResultTitle
        '
        Me.AddBooks_ResultTitle.AutoSize = True
        Me.AddBooks_ResultTitle.Location = New System.Drawing.Point(6, 42)
        Me.AddBooks_ResultTitle.Name = "AddBooks_ResultTitle"
        Me.AddBooks_ResultTitle.Size = New System.Drawing.Size(40, 12)
        Me.AddBooks_ResultTitle.TabIndex = 28
        Me.AddBooks_ResultTitle.Text = "タイトル"
        '
        'AddBooks_cmdRegister
        '
        Me.AddBooks_cmdRegister.Enabled = False
        Me.AddBooks_cmdRegister.Location = New System.Drawing.Point(565, 375)
        Me.AddBooks_cmdRegister.Name = "AddBooks_cmdRegister"
        Me.AddBooks_cmdRegister.Size = New System.Drawing.Size(77, 33)
        Me.AddBooks_cmdRegister.TabIndex = 3
        Me.AddBooks_cmdRegister.Text = "登録"
        Me.AddBooks_cmdRegister.UseVisualStyleBackColor = True
        Me.AddBooks_cmdRegister.Visible = False
        '
        'AddBooks_lblResultTitle
        '
        Me.AddBooks_lblResultTitle.AutoEllipsis = True
        Me.AddBooks_lblResultTitle.AutoSize = True
        Me.AddBooks_lblResultTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AddBooks_lblResultTitle.Location = New System.Drawing.Point(6, 63)
        Me.AddBooks_lblResultTitle.Name = "AddBooks_lblResultTitle"
        Me.AddBooks_lblResultTitle.Size = New System.Drawing.Size(0, 12)
        Me.AddBooks_lblResultTitle.TabIndex = 25
        '
        'AddBooks_lblISBNCode
        '
        Me.AddBooks_lblISBNCode.AutoSize = True
        Me.AddBooks_lblISBNCode.Location = New System.Drawing.Point(10, 6)
        Me.AddBooks_lblISBNCode.Name = "AddBooks_lblISBNCode"
        Me.AddBooks_lblISBNCode.Size = New System.Drawing.Size(76, 12)
        Me.AddBooks_lblISBNCode.TabIndex = 23
        Me.AddBooks_lblISBNCode.Text = "ISBN-13コード"
        '
        'AddBooks_txtISBNCode
        '
        Me.AddBooks_txtISBNCode.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AddBooks_txtISBNCode.Location = New System.Drawing.Point(12, 21)
        Me.AddBooks_txtISBNCode.Name = "AddBooks_txtISBNCode"
        Me.AddBooks_txtISBNCode.Size = New System.Drawing.Size(388, 31)
        Me.AddBooks_txtISBNCode.TabIndex = 1
        '
        'AddBooks_ptbCoverImage
        '
        Me.AddBooks_ptbCoverImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddBooks_ptbCoverImage.ErrorImage = Nothing
        Me.AddBooks_ptbCoverImage.Image = My.Resources.Resources.noimage
        Me.AddBooks_ptbCoverImage.InitialImage = My.Resources.Resources.noimage
        Me.AddBooks_ptbCoverImage.Location = New System.Drawing.Point(12, 67)
        Me.AddBooks_ptbCoverImage.Name = "AddBooks_ptbCoverImage"
        Me.AddBooks_ptbCoverImage.Size = New System.Drawing.Size(294, 341)
        Me.AddBooks_ptbCoverImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.AddBooks_ptbCoverImage.TabIndex = 27
        Me.AddBooks_ptbCoverImage.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AddBooks_lblResultTitle)
        Me.GroupBox1.Controls.Add(Me.AddBooks_ResultPrice)
        Me.GroupBox1.Controls.Add(Me.AddBooks_ResultTitle)
        Me.GroupBox1.Controls.Add(Me.AddBooks_lblResultPrice)
        Me.GroupBox1.Controls.Add(Me.AddBooks_ResultAuthor)
        Me.GroupBox1.Controls.Add(Me.AddBooks_lblResultReleasedDate)
        Me.GroupBox1.Controls.Add(Me.AddBooks_lblResultAuthor)
        Me.GroupBox1.Controls.Add(Me.AddBooks_ResultReleasedDate)
        Me.GroupBox1.Controls.Add(Me.AddBooks_ResultPublisher)
        Me.GroupBox1.Controls.Add(Me.AddBooks_lblResultPublisher)
        Me.GroupBox1.Location = New System.Drawing.Point(312, 67)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(330, 302)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "検索結果"
        '
        'cbbDepository
        '
        Me.cbbDepository.FormattingEnabled = True
        Me.cbbDepository.Location = New System.Drawing.Point(540, 27)
        Me.cbbDepository.Name = "cbbDepository"
        Me.cbbDepository.Size = New System.Drawing.Size(102, 20)
        Me.cbbDepository.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(487, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "保存場所"
        '
        'frmAddBooks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 419)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbbDepository)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AddBooks_cmdSearch)
        Me.Controls.Add(Me.AddBooks_ptbCoverImage)
        Me.Controls.Add(Me.AddBooks_cmdRegister)
        Me.Controls.Add(Me.AddBooks_lblISBNCode)
        Me.Controls.Add(Me.AddBooks_txtISBNCode)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AddBooks"
        Me.Text = "書籍の追加"
        CType(Me.AddBooks_ptbCoverImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AddBooks_cmdSearch As System.Windows.Forms.Button
    Friend WithEvents AddBooks_ResultPrice As System.Windows.Forms.Label
    Friend WithEvents AddBooks_lblResultPrice As System.Windows.Forms.Label
    Friend WithEvents AddBooks_lblResultReleasedDate As System.Windows.Forms.Label
    Friend WithEvents AddBooks_ResultReleasedDate As System.Windows.Forms.Label
    Friend WithEvents AddBooks_lblResultPublisher As System.Windows.Forms.Label
    Friend WithEvents AddBooks_ResultPublisher As System.Windows.Forms.Label
    Friend WithEvents AddBooks_lblResultAuthor As System.Windows.Forms.Label
    Friend WithEvents AddBooks_ResultAuthor As System.Windows.Forms.Label
    Friend WithEvents AddBooks_ResultTitle As System.Windows.Forms.Label
    Friend WithEvents AddBooks_ptbCoverImage As System.Windows.Forms.PictureBox
    Friend WithEvents AddBooks_cmdRegister As System.Windows.Forms.Button
    Friend WithEvents AddBooks_lblResultTitle As System.Windows.Forms.Label
    Friend WithEvents AddBooks_lblISBNCode As System.Windows.Forms.Label
    Friend WithEvents AddBooks_txtISBNCode As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cbbDepository As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
