<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRentBooks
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRentBooks))
        Me.cmdSearchUserData = New System.Windows.Forms.Button()
        Me.txtUserIDNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblUserNameResult = New System.Windows.Forms.Label()
        Me.cmdFinished = New System.Windows.Forms.Button()
        Me.cmdRegister = New System.Windows.Forms.Button()
        Me.lblBookTitle = New System.Windows.Forms.Label()
        Me.RentBooks_2_lblTitle = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtISBNCode = New System.Windows.Forms.TextBox()
        Me.SearchBooksDetails = New System.Windows.Forms.Button()
        Me.dgvResult = New System.Windows.Forms.DataGridView()
        Me.ISBNCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RegisterDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me._2_cmdFinished = New System.Windows.Forms.Button()
        Me.cmdKeywordSearch = New System.Windows.Forms.Button()
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSearchUserData
        '
        Me.cmdSearchUserData.Location = New System.Drawing.Point(434, 12)
        Me.cmdSearchUserData.Name = "cmdSearchUserData"
        Me.cmdSearchUserData.Size = New System.Drawing.Size(85, 25)
        Me.cmdSearchUserData.TabIndex = 1
        Me.cmdSearchUserData.Text = "ユーザー検索"
        Me.cmdSearchUserData.UseVisualStyleBackColor = True
        '
        'txtUserIDNumber
        '
        Me.txtUserIDNumber.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUserIDNumber.Location = New System.Drawing.Point(71, 15)
        Me.txtUserIDNumber.Name = "txtUserIDNumber"
        Me.txtUserIDNumber.Size = New System.Drawing.Size(357, 19)
        Me.txtUserIDNumber.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "学籍番号"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "ユーザー名"
        '
        'lblUserNameResult
        '
        Me.lblUserNameResult.Location = New System.Drawing.Point(75, 44)
        Me.lblUserNameResult.Name = "lblUserNameResult"
        Me.lblUserNameResult.Size = New System.Drawing.Size(218, 12)
        Me.lblUserNameResult.TabIndex = 6
        '
        'cmdFinished
        '
        Me.cmdFinished.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdFinished.Location = New System.Drawing.Point(466, 403)
        Me.cmdFinished.Name = "cmdFinished"
        Me.cmdFinished.Size = New System.Drawing.Size(53, 23)
        Me.cmdFinished.TabIndex = 21
        Me.cmdFinished.Text = "完了"
        Me.cmdFinished.UseVisualStyleBackColor = True
        '
        'cmdRegister
        '
        Me.cmdRegister.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdRegister.Location = New System.Drawing.Point(466, 122)
        Me.cmdRegister.Name = "cmdRegister"
        Me.cmdRegister.Size = New System.Drawing.Size(53, 23)
        Me.cmdRegister.TabIndex = 20
        Me.cmdRegister.Text = "登録"
        Me.cmdRegister.UseVisualStyleBackColor = True
        Me.cmdRegister.Visible = False
        '
        'lblBookTitle
        '
        Me.lblBookTitle.AutoSize = True
        Me.lblBookTitle.Location = New System.Drawing.Point(66, 122)
        Me.lblBookTitle.Name = "lblBookTitle"
        Me.lblBookTitle.Size = New System.Drawing.Size(0, 12)
        Me.lblBookTitle.TabIndex = 19
        '
        'RentBooks_2_lblTitle
        '
        Me.RentBooks_2_lblTitle.AutoSize = True
        Me.RentBooks_2_lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RentBooks_2_lblTitle.Location = New System.Drawing.Point(13, 122)
        Me.RentBooks_2_lblTitle.Name = "RentBooks_2_lblTitle"
        Me.RentBooks_2_lblTitle.Size = New System.Drawing.Size(40, 12)
        Me.RentBooks_2_lblTitle.TabIndex = 18
        Me.RentBooks_2_lblTitle.Text = "タイトル"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 12)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "ISBN－13コード"
        '
        'txtISBNCode
        '
        Me.txtISBNCode.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtISBNCode.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtISBNCode.Location = New System.Drawing.Point(101, 93)
        Me.txtISBNCode.Name = "txtISBNCode"
        Me.txtISBNCode.Size = New System.Drawing.Size(268, 19)
        Me.txtISBNCode.TabIndex = 16
        '
        'SearchBooksDetails
        '
        Me.SearchBooksDetails.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.SearchBooksDetails.Location = New System.Drawing.Point(375, 91)
        Me.SearchBooksDetails.Name = "SearchBooksDetails"
        Me.SearchBooksDetails.Size = New System.Drawing.Size(53, 23)
        Me.SearchBooksDetails.TabIndex = 15
        Me.SearchBooksDetails.Text = "検索"
        Me.SearchBooksDetails.UseVisualStyleBackColor = True
        '
        'dgvResult
        '
        Me.dgvResult.AllowUserToAddRows = False
        Me.dgvResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvResult.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResult.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ISBNCode, Me.Title, Me.UserName, Me.RegisterDate})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvResult.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvResult.Location = New System.Drawing.Point(6, 151)
        Me.dgvResult.Name = "dgvResult"
        Me.dgvResult.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvResult.RowTemplate.Height = 21
        Me.dgvResult.Size = New System.Drawing.Size(513, 246)
        Me.dgvResult.TabIndex = 14
        Me.dgvResult.Visible = False
        '
        'ISBNCode
        '
        Me.ISBNCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ISBNCode.DefaultCellStyle = DataGridViewCellStyle2
        Me.ISBNCode.HeaderText = "ISBNコード"
        Me.ISBNCode.Name = "ISBNCode"
        Me.ISBNCode.Width = 60
        '
        'Title
        '
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Title.DefaultCellStyle = DataGridViewCellStyle6
        Me.Title.HeaderText = "タイトル"
        Me.Title.Name = "Title"
        Me.Title.Width = 52
        '
        'UserName
        '
        Me.UserName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UserName.DefaultCellStyle = DataGridViewCellStyle3
        Me.UserName.HeaderText = "ユーザーネーム"
        Me.UserName.Name = "UserName"
        Me.UserName.Width = 74
        '
        'RegisterDate
        '
        Me.RegisterDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RegisterDate.DefaultCellStyle = DataGridViewCellStyle4
        Me.RegisterDate.HeaderText = "登録日"
        Me.RegisterDate.Name = "RegisterDate"
        Me.RegisterDate.Width = 61
        '
        '_2_cmdFinished
        '
        Me._2_cmdFinished.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._2_cmdFinished.Location = New System.Drawing.Point(466, 403)
        Me._2_cmdFinished.Name = "_2_cmdFinished"
        Me._2_cmdFinished.Size = New System.Drawing.Size(53, 23)
        Me._2_cmdFinished.TabIndex = 21
        Me._2_cmdFinished.Text = "完了"
        Me._2_cmdFinished.UseVisualStyleBackColor = True
        '
        'cmdKeywordSearch
        '
        Me.cmdKeywordSearch.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdKeywordSearch.Location = New System.Drawing.Point(434, 91)
        Me.cmdKeywordSearch.Name = "cmdKeywordSearch"
        Me.cmdKeywordSearch.Size = New System.Drawing.Size(85, 23)
        Me.cmdKeywordSearch.TabIndex = 22
        Me.cmdKeywordSearch.Text = "キーワード検索"
        Me.cmdKeywordSearch.UseVisualStyleBackColor = True
        '
        'frmRentBooks
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(531, 439)
        Me.Controls.Add(Me.cmdKeywordSearch)
        Me.Controls.Add(Me.cmdFinished)
        Me.Controls.Add(Me.cmdRegister)
        Me.Controls.Add(Me.lblBookTitle)
        Me.Controls.Add(Me.RentBooks_2_lblTitle)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtISBNCode)
        Me.Controls.Add(Me.SearchBooksDetails)
        Me.Controls.Add(Me.dgvResult)
        Me.Controls.Add(Me.lblUserNameResult)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtUserIDNumber)
        Me.Controls.Add(Me.cmdSearchUserData)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "RentBooks"
        Me.Text = "貸出"
        CType(Me.dgvResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdSearchUserData As System.Windows.Forms.Button
    Friend WithEvents txtUserIDNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblUserNameResult As System.Windows.Forms.Label
    Friend WithEvents cmdFinished As System.Windows.Forms.Button
    Friend WithEvents cmdRegister As System.Windows.Forms.Button
    Friend WithEvents lblBookTitle As System.Windows.Forms.Label
    Friend WithEvents RentBooks_2_lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtISBNCode As System.Windows.Forms.TextBox
    Friend WithEvents SearchBooksDetails As System.Windows.Forms.Button
    Friend WithEvents dgvResult As System.Windows.Forms.DataGridView
    Friend WithEvents ISBNCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RegisterDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents _2_cmdFinished As System.Windows.Forms.Button
    Friend WithEvents cmdKeywordSearch As System.Windows.Forms.Button
End Class
