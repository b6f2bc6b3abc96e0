<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Common = New System.Windows.Forms.TabPage
        Me.Config_lblBackupInterval = New System.Windows.Forms.Label
        Me.Config_cbbBackupInterval = New System.Windows.Forms.ComboBox
        Me.Config_lblChekNewReleaseTime = New System.Windows.Forms.Label
        Me.Config_cbbCheckNewReleasedTime = New System.Windows.Forms.ComboBox
        Me.Config_cmdChangeBookShelfCSVPath = New System.Windows.Forms.Button
        Me.Config_txtBookShelfCSVPath = New System.Windows.Forms.TextBox
        Me.Config_lblBookShelfCSVPath = New System.Windows.Forms.Label
        Me.Config_chkAllowDuplicateRegister = New System.Windows.Forms.CheckBox
        Me.Config_chkConfirmAddBooksSequenceImage = New System.Windows.Forms.CheckBox
        Me.Config_chkDisplayNotifyIcon = New System.Windows.Forms.CheckBox
        Me.Config_chkConfirmAddBooksSequenceCSV = New System.Windows.Forms.CheckBox
        Me.Config_cmdChangeStoreImagesPath = New System.Windows.Forms.Button
        Me.Config_txtStoreImagesPath = New System.Windows.Forms.TextBox
        Me.Config_lblStorePath = New System.Windows.Forms.Label
        Me.Config_chkStoreImagesLocal = New System.Windows.Forms.CheckBox
        Me.Config_TheNumberOfDisplayed = New System.Windows.Forms.Label
        Me.Config_numTheNumberOfDisplayed = New System.Windows.Forms.NumericUpDown
        Me.Config_lblPassword = New System.Windows.Forms.Label
        Me.Config_txtPassword = New System.Windows.Forms.MaskedTextBox
        Me.Config_chkSecurity = New System.Windows.Forms.CheckBox
        Me.BookShelf = New System.Windows.Forms.TabPage
        Me.Config_chkTitleKana = New System.Windows.Forms.CheckBox
        Me.Config_chkSeries = New System.Windows.Forms.CheckBox
        Me.Config_chkLastRegisteredDate = New System.Windows.Forms.CheckBox
        Me.Config_chkIsRented = New System.Windows.Forms.CheckBox
        Me.Config_chkPosessionNumber = New System.Windows.Forms.CheckBox
        Me.Config_chkDepository = New System.Windows.Forms.CheckBox
        Me.Config_chkCoverImageURL = New System.Windows.Forms.CheckBox
        Me.Config_chkDetailURL = New System.Windows.Forms.CheckBox
        Me.Config_chkTag3 = New System.Windows.Forms.CheckBox
        Me.Config_chkTag2 = New System.Windows.Forms.CheckBox
        Me.Config_chkTag1 = New System.Windows.Forms.CheckBox
        Me.Config_chkCategory = New System.Windows.Forms.CheckBox
        Me.Config_chkFirstRegisteredDate = New System.Windows.Forms.CheckBox
        Me.Config_chkReleasedDate = New System.Windows.Forms.CheckBox
        Me.Config_chkPublisher = New System.Windows.Forms.CheckBox
        Me.Config_chkAuthor = New System.Windows.Forms.CheckBox
        Me.Config_chkPrice = New System.Windows.Forms.CheckBox
        Me.Config_chkTitle = New System.Windows.Forms.CheckBox
        Me.Config_chkISBNCode = New System.Windows.Forms.CheckBox
        Me.Config_chkSerialNumber = New System.Windows.Forms.CheckBox
        Me.Config_BookShelf_lblDisplayColumn = New System.Windows.Forms.Label
        Me.Config_cmdApply = New System.Windows.Forms.Button
        Me.Config_cmdCancel = New System.Windows.Forms.Button
        Me.Config_cmdOK = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.Common.SuspendLayout()
        CType(Me.Config_numTheNumberOfDisplayed, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BookShelf.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Common)
        Me.TabControl1.Controls.Add(Me.BookShelf)
        Me.TabControl1.Location = New System.Drawing.Point(4, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(618, 407)
        Me.TabControl1.TabIndex = 17
        '
        'Common
        '
        Me.Common.Controls.Add(Me.Config_lblBackupInterval)
        Me.Common.Controls.Add(Me.Config_cbbBackupInterval)
        Me.Common.Controls.Add(Me.Config_lblChekNewReleaseTime)
        Me.Common.Controls.Add(Me.Config_cbbCheckNewReleasedTime)
        Me.Common.Controls.Add(Me.Config_cmdChangeBookShelfCSVPath)
        Me.Common.Controls.Add(Me.Config_txtBookShelfCSVPath)
        Me.Common.Controls.Add(Me.Config_lblBookShelfCSVPath)
        Me.Common.Controls.Add(Me.Config_chkAllowDuplicateRegister)
        Me.Common.Controls.Add(Me.Config_chkConfirmAddBooksSequenceImage)
        Me.Common.Controls.Add(Me.Config_chkDisplayNotifyIcon)
        Me.Common.Controls.Add(Me.Config_chkConfirmAddBooksSequenceCSV)
        Me.Common.Controls.Add(Me.Config_cmdChangeStoreImagesPath)
        Me.Common.Controls.Add(Me.Config_txtStoreImagesPath)
        Me.Common.Controls.Add(Me.Config_lblStorePath)
        Me.Common.Controls.Add(Me.Config_chkStoreImagesLocal)
        Me.Common.Controls.Add(Me.Config_TheNumberOfDisplayed)
        Me.Common.Controls.Add(Me.Config_numTheNumberOfDisplayed)
        Me.Common.Controls.Add(Me.Config_lblPassword)
        Me.Common.Controls.Add(Me.Config_txtPassword)
        Me.Common.Controls.Add(Me.Config_chkSecurity)
        Me.Common.Location = New System.Drawing.Point(4, 22)
        Me.Common.Name = "Common"
        Me.Common.Padding = New System.Windows.Forms.Padding(3)
        Me.Common.Size = New System.Drawing.Size(610, 381)
        Me.Common.TabIndex = 0
        Me.Common.Text = "共通"
        Me.Common.UseVisualStyleBackColor = True
        '
        'Config_lblBackupInterval
        '
        Me.Config_lblBackupInterval.AutoSize = True
        Me.Config_lblBackupInterval.Location = New System.Drawing.Point(24, 241)
        Me.Config_lblBackupInterval.Name = "Config_lblBackupInterval"
        Me.Config_lblBackupInterval.Size = New System.Drawing.Size(127, 12)
        Me.Config_lblBackupInterval.TabIndex = 40
        Me.Config_lblBackupInterval.Text = "蔵書情報バックアップ間隔"
        '
        'Config_cbbBackupInterval
        '
        Me.Config_cbbBackupInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Config_cbbBackupInterval.FormattingEnabled = True
        Me.Config_cbbBackupInterval.Items.AddRange(New Object() {"1時間", "2時間", "4時間", "6時間", "12時間", "1日", "3日", "1週間"})
        Me.Config_cbbBackupInterval.Location = New System.Drawing.Point(157, 238)
        Me.Config_cbbBackupInterval.Name = "Config_cbbBackupInterval"
        Me.Config_cbbBackupInterval.Size = New System.Drawing.Size(90, 20)
        Me.Config_cbbBackupInterval.TabIndex = 39
        '
        'Config_lblChekNewReleaseTime
        '
        Me.Config_lblChekNewReleaseTime.AutoSize = True
        Me.Config_lblChekNewReleaseTime.Enabled = False
        Me.Config_lblChekNewReleaseTime.Location = New System.Drawing.Point(24, 216)
        Me.Config_lblChekNewReleaseTime.Name = "Config_lblChekNewReleaseTime"
        Me.Config_lblChekNewReleaseTime.Size = New System.Drawing.Size(94, 12)
        Me.Config_lblChekNewReleaseTime.TabIndex = 38
        Me.Config_lblChekNewReleaseTime.Text = "新刊チェックの間隔"
        '
        'Config_cbbCheckNewReleasedTime
        '
        Me.Config_cbbCheckNewReleasedTime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Config_cbbCheckNewReleasedTime.Enabled = False
        Me.Config_cbbCheckNewReleasedTime.FormattingEnabled = True
        Me.Config_cbbCheckNewReleasedTime.Items.AddRange(New Object() {"1時間", "2時間", "4時間", "6時間", "12時間", "1日", "3日", "1週間"})
        Me.Config_cbbCheckNewReleasedTime.Location = New System.Drawing.Point(157, 213)
        Me.Config_cbbCheckNewReleasedTime.Name = "Config_cbbCheckNewReleasedTime"
        Me.Config_cbbCheckNewReleasedTime.Size = New System.Drawing.Size(90, 20)
        Me.Config_cbbCheckNewReleasedTime.TabIndex = 37
        '
        'Config_cmdChangeBookShelfCSVPath
        '
        Me.Config_cmdChangeBookShelfCSVPath.Location = New System.Drawing.Point(503, 178)
        Me.Config_cmdChangeBookShelfCSVPath.Name = "Config_cmdChangeBookShelfCSVPath"
        Me.Config_cmdChangeBookShelfCSVPath.Size = New System.Drawing.Size(75, 23)
        Me.Config_cmdChangeBookShelfCSVPath.TabIndex = 36
        Me.Config_cmdChangeBookShelfCSVPath.Text = "変更"
        Me.Config_cmdChangeBookShelfCSVPath.UseVisualStyleBackColor = True
        '
        'Config_txtBookShelfCSVPath
        '
        Me.Config_txtBookShelfCSVPath.Location = New System.Drawing.Point(82, 180)
        Me.Config_txtBookShelfCSVPath.Name = "Config_txtBookShelfCSVPath"
        Me.Config_txtBookShelfCSVPath.Size = New System.Drawing.Size(415, 19)
        Me.Config_txtBookShelfCSVPath.TabIndex = 35
        '
        'Config_lblBookShelfCSVPath
        '
        Me.Config_lblBookShelfCSVPath.AutoSize = True
        Me.Config_lblBookShelfCSVPath.Location = New System.Drawing.Point(24, 165)
        Me.Config_lblBookShelfCSVPath.Name = "Config_lblBookShelfCSVPath"
        Me.Config_lblBookShelfCSVPath.Size = New System.Drawing.Size(133, 12)
        Me.Config_lblBookShelfCSVPath.TabIndex = 34
        Me.Config_lblBookShelfCSVPath.Text = "蔵書情報の保存ファイル名"
        '
        'Config_chkAllowDuplicateRegister
        '
        Me.Config_chkAllowDuplicateRegister.AutoSize = True
        Me.Config_chkAllowDuplicateRegister.Location = New System.Drawing.Point(25, 328)
        Me.Config_chkAllowDuplicateRegister.Name = "Config_chkAllowDuplicateRegister"
        Me.Config_chkAllowDuplicateRegister.Size = New System.Drawing.Size(158, 16)
        Me.Config_chkAllowDuplicateRegister.TabIndex = 33
        Me.Config_chkAllowDuplicateRegister.Text = "書籍の重複登録を許可する"
        Me.Config_chkAllowDuplicateRegister.UseVisualStyleBackColor = True
        '
        'Config_chkConfirmAddBooksSequenceImage
        '
        Me.Config_chkConfirmAddBooksSequenceImage.AutoSize = True
        Me.Config_chkConfirmAddBooksSequenceImage.Location = New System.Drawing.Point(25, 284)
        Me.Config_chkConfirmAddBooksSequenceImage.Name = "Config_chkConfirmAddBooksSequenceImage"
        Me.Config_chkConfirmAddBooksSequenceImage.Size = New System.Drawing.Size(271, 16)
        Me.Config_chkConfirmAddBooksSequenceImage.TabIndex = 32
        Me.Config_chkConfirmAddBooksSequenceImage.Text = "書籍登録時に画像上書き確認ダイアログを表示する"
        Me.Config_chkConfirmAddBooksSequenceImage.UseVisualStyleBackColor = True
        '
        'Config_chkDisplayNotifyIcon
        '
        Me.Config_chkDisplayNotifyIcon.AutoSize = True
        Me.Config_chkDisplayNotifyIcon.Location = New System.Drawing.Point(25, 306)
        Me.Config_chkDisplayNotifyIcon.Name = "Config_chkDisplayNotifyIcon"
        Me.Config_chkDisplayNotifyIcon.Size = New System.Drawing.Size(152, 16)
        Me.Config_chkDisplayNotifyIcon.TabIndex = 31
        Me.Config_chkDisplayNotifyIcon.Text = "タスクトレイにアイコンを表示"
        Me.Config_chkDisplayNotifyIcon.UseVisualStyleBackColor = True
        '
        'Config_chkConfirmAddBooksSequenceCSV
        '
        Me.Config_chkConfirmAddBooksSequenceCSV.AutoSize = True
        Me.Config_chkConfirmAddBooksSequenceCSV.Location = New System.Drawing.Point(25, 264)
        Me.Config_chkConfirmAddBooksSequenceCSV.Name = "Config_chkConfirmAddBooksSequenceCSV"
        Me.Config_chkConfirmAddBooksSequenceCSV.Size = New System.Drawing.Size(238, 16)
        Me.Config_chkConfirmAddBooksSequenceCSV.TabIndex = 30
        Me.Config_chkConfirmAddBooksSequenceCSV.Text = "書籍登録時に登録確認ダイアログを表示する"
        Me.Config_chkConfirmAddBooksSequenceCSV.UseVisualStyleBackColor = True
        '
        'Config_cmdChangeStoreImagesPath
        '
        Me.Config_cmdChangeStoreImagesPath.Location = New System.Drawing.Point(504, 126)
        Me.Config_cmdChangeStoreImagesPath.Name = "Config_cmdChangeStoreImagesPath"
        Me.Config_cmdChangeStoreImagesPath.Size = New System.Drawing.Size(75, 23)
        Me.Config_cmdChangeStoreImagesPath.TabIndex = 29
        Me.Config_cmdChangeStoreImagesPath.Text = "変更"
        Me.Config_cmdChangeStoreImagesPath.UseVisualStyleBackColor = True
        Me.Config_cmdChangeStoreImagesPath.Visible = False
        '
        'Config_txtStoreImagesPath
        '
        Me.Config_txtStoreImagesPath.Location = New System.Drawing.Point(83, 128)
        Me.Config_txtStoreImagesPath.Name = "Config_txtStoreImagesPath"
        Me.Config_txtStoreImagesPath.Size = New System.Drawing.Size(415, 19)
        Me.Config_txtStoreImagesPath.TabIndex = 28
        '
        'Config_lblStorePath
        '
        Me.Config_lblStorePath.AutoSize = True
        Me.Config_lblStorePath.Location = New System.Drawing.Point(24, 131)
        Me.Config_lblStorePath.Name = "Config_lblStorePath"
        Me.Config_lblStorePath.Size = New System.Drawing.Size(48, 12)
        Me.Config_lblStorePath.TabIndex = 27
        Me.Config_lblStorePath.Text = "保存パス"
        '
        'Config_chkStoreImagesLocal
        '
        Me.Config_chkStoreImagesLocal.AutoSize = True
        Me.Config_chkStoreImagesLocal.Location = New System.Drawing.Point(26, 106)
        Me.Config_chkStoreImagesLocal.Name = "Config_chkStoreImagesLocal"
        Me.Config_chkStoreImagesLocal.Size = New System.Drawing.Size(147, 16)
        Me.Config_chkStoreImagesLocal.TabIndex = 26
        Me.Config_chkStoreImagesLocal.Text = "ローカルに画像を保存する"
        Me.Config_chkStoreImagesLocal.UseVisualStyleBackColor = True
        '
        'Config_TheNumberOfDisplayed
        '
        Me.Config_TheNumberOfDisplayed.AutoSize = True
        Me.Config_TheNumberOfDisplayed.Enabled = False
        Me.Config_TheNumberOfDisplayed.Location = New System.Drawing.Point(23, 83)
        Me.Config_TheNumberOfDisplayed.Name = "Config_TheNumberOfDisplayed"
        Me.Config_TheNumberOfDisplayed.Size = New System.Drawing.Size(159, 12)
        Me.Config_TheNumberOfDisplayed.TabIndex = 24
        Me.Config_TheNumberOfDisplayed.Text = "検索時に一度に表示できる件数"
        Me.Config_TheNumberOfDisplayed.Visible = False
        '
        'Config_numTheNumberOfDisplayed
        '
        Me.Config_numTheNumberOfDisplayed.Enabled = False
        Me.Config_numTheNumberOfDisplayed.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Config_numTheNumberOfDisplayed.Location = New System.Drawing.Point(188, 79)
        Me.Config_numTheNumberOfDisplayed.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Config_numTheNumberOfDisplayed.Name = "Config_numTheNumberOfDisplayed"
        Me.Config_numTheNumberOfDisplayed.Size = New System.Drawing.Size(50, 19)
        Me.Config_numTheNumberOfDisplayed.TabIndex = 23
        Me.Config_numTheNumberOfDisplayed.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Config_numTheNumberOfDisplayed.Visible = False
        '
        'Config_lblPassword
        '
        Me.Config_lblPassword.AutoSize = True
        Me.Config_lblPassword.Enabled = False
        Me.Config_lblPassword.Location = New System.Drawing.Point(23, 51)
        Me.Config_lblPassword.Name = "Config_lblPassword"
        Me.Config_lblPassword.Size = New System.Drawing.Size(52, 12)
        Me.Config_lblPassword.TabIndex = 22
        Me.Config_lblPassword.Text = "パスワード"
        '
        'Config_txtPassword
        '
        Me.Config_txtPassword.Enabled = False
        Me.Config_txtPassword.Location = New System.Drawing.Point(81, 44)
        Me.Config_txtPassword.Name = "Config_txtPassword"
        Me.Config_txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Config_txtPassword.Size = New System.Drawing.Size(360, 19)
        Me.Config_txtPassword.TabIndex = 21
        '
        'Config_chkSecurity
        '
        Me.Config_chkSecurity.AutoSize = True
        Me.Config_chkSecurity.Enabled = False
        Me.Config_chkSecurity.Location = New System.Drawing.Point(25, 19)
        Me.Config_chkSecurity.Name = "Config_chkSecurity"
        Me.Config_chkSecurity.Size = New System.Drawing.Size(188, 16)
        Me.Config_chkSecurity.TabIndex = 17
        Me.Config_chkSecurity.Text = "蔵書登録にパスワードを必要とする"
        Me.Config_chkSecurity.UseVisualStyleBackColor = True
        '
        'BookShelf
        '
        Me.BookShelf.Controls.Add(Me.Config_chkTitleKana)
        Me.BookShelf.Controls.Add(Me.Config_chkSeries)
        Me.BookShelf.Controls.Add(Me.Config_chkLastRegisteredDate)
        Me.BookShelf.Controls.Add(Me.Config_chkIsRented)
        Me.BookShelf.Controls.Add(Me.Config_chkPosessionNumber)
        Me.BookShelf.Controls.Add(Me.Config_chkDepository)
        Me.BookShelf.Controls.Add(Me.Config_chkCoverImageURL)
        Me.BookShelf.Controls.Add(Me.Config_chkDetailURL)
        Me.BookShelf.Controls.Add(Me.Config_chkTag3)
        Me.BookShelf.Controls.Add(Me.Config_chkTag2)
        Me.BookShelf.Controls.Add(Me.Config_chkTag1)
        Me.BookShelf.Controls.Add(Me.Config_chkCategory)
        Me.BookShelf.Controls.Add(Me.Config_chkFirstRegisteredDate)
        Me.BookShelf.Controls.Add(Me.Config_chkReleasedDate)
        Me.BookShelf.Controls.Add(Me.Config_chkPublisher)
        Me.BookShelf.Controls.Add(Me.Config_chkAuthor)
        Me.BookShelf.Controls.Add(Me.Config_chkPrice)
        Me.BookShelf.Controls.Add(Me.Config_chkTitle)
        Me.BookShelf.Controls.Add(Me.Config_chkISBNCode)
        Me.BookShelf.Controls.Add(Me.Config_chkSerialNumber)
        Me.BookShelf.Controls.Add(Me.Config_BookShelf_lblDisplayColumn)
        Me.BookShelf.Location = New System.Drawing.Point(4, 22)
        Me.BookShelf.Name = "BookShelf"
        Me.BookShelf.Padding = New System.Windows.Forms.Padding(3)
        Me.BookShelf.Size = New System.Drawing.Size(610, 381)
        Me.BookShelf.TabIndex = 1
        Me.BookShelf.Text = "表示項目"
        Me.BookShelf.UseVisualStyleBackColor = True
        '
        'Config_chkTitleKana
        '
        Me.Config_chkTitleKana.AutoSize = True
        Me.Config_chkTitleKana.Checked = True
        Me.Config_chkTitleKana.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Config_chkTitleKana.Location = New System.Drawing.Point(40, 108)
        Me.Config_chkTitleKana.Name = "Config_chkTitleKana"
        Me.Config_chkTitleKana.Size = New System.Drawing.Size(78, 16)
        Me.Config_chkTitleKana.TabIndex = 22
        Me.Config_chkTitleKana.Text = "タイトルカナ"
        Me.Config_chkTitleKana.UseVisualStyleBackColor = True
        '
        'Config_chkSeries
        '
        Me.Config_chkSeries.AutoSize = True
        Me.Config_chkSeries.Location = New System.Drawing.Point(333, 148)
        Me.Config_chkSeries.Name = "Config_chkSeries"
        Me.Config_chkSeries.Size = New System.Drawing.Size(61, 16)
        Me.Config_chkSeries.TabIndex = 21
        Me.Config_chkSeries.Text = "シリーズ"
        Me.Config_chkSeries.UseVisualStyleBackColor = True
        Me.Config_chkSeries.Visible = False
        '
        'Config_chkLastRegisteredDate
        '
        Me.Config_chkLastRegisteredDate.AutoSize = True
        Me.Config_chkLastRegisteredDate.Location = New System.Drawing.Point(40, 235)
        Me.Config_chkLastRegisteredDate.Name = "Config_chkLastRegisteredDate"
        Me.Config_chkLastRegisteredDate.Size = New System.Drawing.Size(84, 16)
        Me.Config_chkLastRegisteredDate.TabIndex = 20
        Me.Config_chkLastRegisteredDate.Text = "最終登録日"
        Me.Config_chkLastRegisteredDate.UseVisualStyleBackColor = True
        '
        'Config_chkIsRented
        '
        Me.Config_chkIsRented.AutoSize = True
        Me.Config_chkIsRented.Location = New System.Drawing.Point(333, 129)
        Me.Config_chkIsRented.Name = "Config_chkIsRented"
        Me.Config_chkIsRented.Size = New System.Drawing.Size(96, 16)
        Me.Config_chkIsRented.TabIndex = 19
        Me.Config_chkIsRented.Text = "貸出中かどうか"
        Me.Config_chkIsRented.UseVisualStyleBackColor = True
        Me.Config_chkIsRented.Visible = False
        '
        'Config_chkPosessionNumber
        '
        Me.Config_chkPosessionNumber.AutoSize = True
        Me.Config_chkPosessionNumber.Location = New System.Drawing.Point(333, 108)
        Me.Config_chkPosessionNumber.Name = "Config_chkPosessionNumber"
        Me.Config_chkPosessionNumber.Size = New System.Drawing.Size(60, 16)
        Me.Config_chkPosessionNumber.TabIndex = 18
        Me.Config_chkPosessionNumber.Text = "所持数"
        Me.Config_chkPosessionNumber.UseVisualStyleBackColor = True
        '
        'Config_chkDepository
        '
        Me.Config_chkDepository.AutoSize = True
        Me.Config_chkDepository.Location = New System.Drawing.Point(333, 86)
        Me.Config_chkDepository.Name = "Config_chkDepository"
        Me.Config_chkDepository.Size = New System.Drawing.Size(72, 16)
        Me.Config_chkDepository.TabIndex = 17
        Me.Config_chkDepository.Text = "保存場所"
        Me.Config_chkDepository.UseVisualStyleBackColor = True
        '
        'Config_chkCoverImageURL
        '
        Me.Config_chkCoverImageURL.AutoSize = True
        Me.Config_chkCoverImageURL.Location = New System.Drawing.Point(333, 65)
        Me.Config_chkCoverImageURL.Name = "Config_chkCoverImageURL"
        Me.Config_chkCoverImageURL.Size = New System.Drawing.Size(139, 16)
        Me.Config_chkCoverImageURL.TabIndex = 16
        Me.Config_chkCoverImageURL.Text = "Amazonカバー画像URL"
        Me.Config_chkCoverImageURL.UseVisualStyleBackColor = True
        '
        'Config_chkDetailURL
        '
        Me.Config_chkDetailURL.AutoSize = True
        Me.Config_chkDetailURL.Location = New System.Drawing.Point(333, 44)
        Me.Config_chkDetailURL.Name = "Config_chkDetailURL"
        Me.Config_chkDetailURL.Size = New System.Drawing.Size(86, 16)
        Me.Config_chkDetailURL.TabIndex = 15
        Me.Config_chkDetailURL.Text = "AmazonURL"
        Me.Config_chkDetailURL.UseVisualStyleBackColor = True
        '
        'Config_chkTag3
        '
        Me.Config_chkTag3.AutoSize = True
        Me.Config_chkTag3.Location = New System.Drawing.Point(333, 234)
        Me.Config_chkTag3.Name = "Config_chkTag3"
        Me.Config_chkTag3.Size = New System.Drawing.Size(49, 16)
        Me.Config_chkTag3.TabIndex = 14
        Me.Config_chkTag3.Text = "タグ３"
        Me.Config_chkTag3.UseVisualStyleBackColor = True
        Me.Config_chkTag3.Visible = False
        '
        'Config_chkTag2
        '
        Me.Config_chkTag2.AutoSize = True
        Me.Config_chkTag2.Location = New System.Drawing.Point(333, 213)
        Me.Config_chkTag2.Name = "Config_chkTag2"
        Me.Config_chkTag2.Size = New System.Drawing.Size(49, 16)
        Me.Config_chkTag2.TabIndex = 13
        Me.Config_chkTag2.Text = "タグ２"
        Me.Config_chkTag2.UseVisualStyleBackColor = True
        Me.Config_chkTag2.Visible = False
        '
        'Config_chkTag1
        '
        Me.Config_chkTag1.AutoSize = True
        Me.Config_chkTag1.Location = New System.Drawing.Point(333, 192)
        Me.Config_chkTag1.Name = "Config_chkTag1"
        Me.Config_chkTag1.Size = New System.Drawing.Size(49, 16)
        Me.Config_chkTag1.TabIndex = 12
        Me.Config_chkTag1.Text = "タグ１"
        Me.Config_chkTag1.UseVisualStyleBackColor = True
        Me.Config_chkTag1.Visible = False
        '
        'Config_chkCategory
        '
        Me.Config_chkCategory.AutoSize = True
        Me.Config_chkCategory.Location = New System.Drawing.Point(333, 170)
        Me.Config_chkCategory.Name = "Config_chkCategory"
        Me.Config_chkCategory.Size = New System.Drawing.Size(68, 16)
        Me.Config_chkCategory.TabIndex = 10
        Me.Config_chkCategory.Text = "カテゴリー"
        Me.Config_chkCategory.UseVisualStyleBackColor = True
        Me.Config_chkCategory.Visible = False
        '
        'Config_chkFirstRegisteredDate
        '
        Me.Config_chkFirstRegisteredDate.AutoSize = True
        Me.Config_chkFirstRegisteredDate.Location = New System.Drawing.Point(40, 213)
        Me.Config_chkFirstRegisteredDate.Name = "Config_chkFirstRegisteredDate"
        Me.Config_chkFirstRegisteredDate.Size = New System.Drawing.Size(84, 16)
        Me.Config_chkFirstRegisteredDate.TabIndex = 9
        Me.Config_chkFirstRegisteredDate.Text = "初期登録日"
        Me.Config_chkFirstRegisteredDate.UseVisualStyleBackColor = True
        '
        'Config_chkReleasedDate
        '
        Me.Config_chkReleasedDate.AutoSize = True
        Me.Config_chkReleasedDate.Checked = True
        Me.Config_chkReleasedDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Config_chkReleasedDate.Location = New System.Drawing.Point(40, 192)
        Me.Config_chkReleasedDate.Name = "Config_chkReleasedDate"
        Me.Config_chkReleasedDate.Size = New System.Drawing.Size(60, 16)
        Me.Config_chkReleasedDate.TabIndex = 8
        Me.Config_chkReleasedDate.Text = "発売日"
        Me.Config_chkReleasedDate.UseVisualStyleBackColor = True
        '
        'Config_chkPublisher
        '
        Me.Config_chkPublisher.AutoSize = True
        Me.Config_chkPublisher.Checked = True
        Me.Config_chkPublisher.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Config_chkPublisher.Location = New System.Drawing.Point(40, 171)
        Me.Config_chkPublisher.Name = "Config_chkPublisher"
        Me.Config_chkPublisher.Size = New System.Drawing.Size(60, 16)
        Me.Config_chkPublisher.TabIndex = 7
        Me.Config_chkPublisher.Text = "出版社"
        Me.Config_chkPublisher.UseVisualStyleBackColor = True
        '
        'Config_chkAuthor
        '
        Me.Config_chkAuthor.AutoSize = True
        Me.Config_chkAuthor.Checked = True
        Me.Config_chkAuthor.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Config_chkAuthor.Location = New System.Drawing.Point(40, 150)
        Me.Config_chkAuthor.Name = "Config_chkAuthor"
        Me.Config_chkAuthor.Size = New System.Drawing.Size(60, 16)
        Me.Config_chkAuthor.TabIndex = 6
        Me.Config_chkAuthor.Text = "著者名"
        Me.Config_chkAuthor.UseVisualStyleBackColor = True
        '
        'Config_chkPrice
        '
        Me.Config_chkPrice.AutoSize = True
        Me.Config_chkPrice.Checked = True
        Me.Config_chkPrice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Config_chkPrice.Location = New System.Drawing.Point(40, 129)
        Me.Config_chkPrice.Name = "Config_chkPrice"
        Me.Config_chkPrice.Size = New System.Drawing.Size(48, 16)
        Me.Config_chkPrice.TabIndex = 5
        Me.Config_chkPrice.Text = "価格"
        Me.Config_chkPrice.UseVisualStyleBackColor = True
        '
        'Config_chkTitle
        '
        Me.Config_chkTitle.AutoSize = True
        Me.Config_chkTitle.Checked = True
        Me.Config_chkTitle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Config_chkTitle.Location = New System.Drawing.Point(40, 86)
        Me.Config_chkTitle.Name = "Config_chkTitle"
        Me.Config_chkTitle.Size = New System.Drawing.Size(59, 16)
        Me.Config_chkTitle.TabIndex = 4
        Me.Config_chkTitle.Text = "タイトル"
        Me.Config_chkTitle.UseVisualStyleBackColor = True
        '
        'Config_chkISBNCode
        '
        Me.Config_chkISBNCode.AutoSize = True
        Me.Config_chkISBNCode.Location = New System.Drawing.Point(40, 65)
        Me.Config_chkISBNCode.Name = "Config_chkISBNCode"
        Me.Config_chkISBNCode.Size = New System.Drawing.Size(77, 16)
        Me.Config_chkISBNCode.TabIndex = 3
        Me.Config_chkISBNCode.Text = "ISBNコード"
        Me.Config_chkISBNCode.UseVisualStyleBackColor = True
        '
        'Config_chkSerialNumber
        '
        Me.Config_chkSerialNumber.AutoSize = True
        Me.Config_chkSerialNumber.Location = New System.Drawing.Point(40, 44)
        Me.Config_chkSerialNumber.Name = "Config_chkSerialNumber"
        Me.Config_chkSerialNumber.Size = New System.Drawing.Size(69, 16)
        Me.Config_chkSerialNumber.TabIndex = 2
        Me.Config_chkSerialNumber.Text = "通し番号"
        Me.Config_chkSerialNumber.UseVisualStyleBackColor = True
        '
        'Config_BookShelf_lblDisplayColumn
        '
        Me.Config_BookShelf_lblDisplayColumn.AutoSize = True
        Me.Config_BookShelf_lblDisplayColumn.Location = New System.Drawing.Point(16, 20)
        Me.Config_BookShelf_lblDisplayColumn.Name = "Config_BookShelf_lblDisplayColumn"
        Me.Config_BookShelf_lblDisplayColumn.Size = New System.Drawing.Size(72, 12)
        Me.Config_BookShelf_lblDisplayColumn.TabIndex = 1
        Me.Config_BookShelf_lblDisplayColumn.Text = "表示する項目"
        '
        'Config_cmdApply
        '
        Me.Config_cmdApply.Location = New System.Drawing.Point(557, 415)
        Me.Config_cmdApply.Name = "Config_cmdApply"
        Me.Config_cmdApply.Size = New System.Drawing.Size(63, 26)
        Me.Config_cmdApply.TabIndex = 20
        Me.Config_cmdApply.Text = "適用"
        Me.Config_cmdApply.UseVisualStyleBackColor = True
        '
        'Config_cmdCancel
        '
        Me.Config_cmdCancel.Location = New System.Drawing.Point(488, 415)
        Me.Config_cmdCancel.Name = "Config_cmdCancel"
        Me.Config_cmdCancel.Size = New System.Drawing.Size(63, 26)
        Me.Config_cmdCancel.TabIndex = 19
        Me.Config_cmdCancel.Text = "キャンセル"
        Me.Config_cmdCancel.UseVisualStyleBackColor = True
        '
        'Config_cmdOK
        '
        Me.Config_cmdOK.Location = New System.Drawing.Point(415, 415)
        Me.Config_cmdOK.Name = "Config_cmdOK"
        Me.Config_cmdOK.Size = New System.Drawing.Size(63, 26)
        Me.Config_cmdOK.TabIndex = 18
        Me.Config_cmdOK.Text = "OK"
        Me.Config_cmdOK.UseVisualStyleBackColor = True
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 442)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Config_cmdApply)
        Me.Controls.Add(Me.Config_cmdCancel)
        Me.Controls.Add(Me.Config_cmdOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConfig"
        Me.Text = "設定"
        Me.TabControl1.ResumeLayout(False)
        Me.Common.ResumeLayout(False)
        Me.Common.PerformLayout()
        CType(Me.Config_numTheNumberOfDisplayed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BookShelf.ResumeLayout(False)
        Me.BookShelf.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Common As System.Windows.Forms.TabPage
    Friend WithEvents Config_chkConfirmAddBooksSequenceImage As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkDisplayNotifyIcon As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkConfirmAddBooksSequenceCSV As System.Windows.Forms.CheckBox
    Friend WithEvents Config_cmdChangeStoreImagesPath As System.Windows.Forms.Button
    Friend WithEvents Config_txtStoreImagesPath As System.Windows.Forms.TextBox
    Friend WithEvents Config_lblStorePath As System.Windows.Forms.Label
    Friend WithEvents Config_chkStoreImagesLocal As System.Windows.Forms.CheckBox
    Friend WithEvents Config_TheNumberOfDisplayed As System.Windows.Forms.Label
    Friend WithEvents Config_numTheNumberOfDisplayed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Config_lblPassword As System.Windows.Forms.Label
    Friend WithEvents Config_txtPassword As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Config_chkSecurity As System.Windows.Forms.CheckBox
    Friend WithEvents BookShelf As System.Windows.Forms.TabPage
    Friend WithEvents Config_cmdApply As System.Windows.Forms.Button
    Friend WithEvents Config_cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Config_cmdOK As System.Windows.Forms.Button
    Friend WithEvents Config_BookShelf_lblDisplayColumn As System.Windows.Forms.Label
    Friend WithEvents Config_chkAllowDuplicateRegister As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkTag1 As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkCategory As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkFirstRegisteredDate As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkReleasedDate As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkPublisher As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkAuthor As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkPrice As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkTitle As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkISBNCode As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkSerialNumber As System.Windows.Forms.CheckBox
    Friend WithEvents Config_cmdChangeBookShelfCSVPath As System.Windows.Forms.Button
    Friend WithEvents Config_txtBookShelfCSVPath As System.Windows.Forms.TextBox
    Friend WithEvents Config_lblBookShelfCSVPath As System.Windows.Forms.Label
    Friend WithEvents Config_chkTag3 As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkTag2 As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkCoverImageURL As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkDetailURL As System.Windows.Forms.CheckBox
    Friend WithEvents Config_lblChekNewReleaseTime As System.Windows.Forms.Label
    Friend WithEvents Config_cbbCheckNewReleasedTime As System.Windows.Forms.ComboBox
    Friend WithEvents Config_chkIsRented As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkPosessionNumber As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkDepository As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkLastRegisteredDate As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkSeries As System.Windows.Forms.CheckBox
    Friend WithEvents Config_chkTitleKana As System.Windows.Forms.CheckBox
    Friend WithEvents Config_lblBackupInterval As System.Windows.Forms.Label
    Friend WithEvents Config_cbbBackupInterval As System.Windows.Forms.ComboBox
End Class
