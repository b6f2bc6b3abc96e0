''' <summary>
''' Lets the user edit the application settings held in SystemConfig. On Load, the settings are read
''' from storage and copied into the controls. OK and Apply share one handler that copies the
''' controls back, saves them and pushes the new values into frmMain: the tray icon, the grid
''' columns and the backup timer. Intervals are stored as minutes but shown as Japanese labels, so
''' Load and the save handler keep mirror-image tables that must be edited together. Apply leaves
''' the form open, while OK and Cancel dispose and close it.
''' </summary>
Public Class frmConfig

    Private Sub Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '設定ファイル読み込み
        SystemConfig.LoadSetiings()


        'コントロールにデータクラスからデータをセットする
        '共通

        'パスワード
        Config_txtPassword.Text = SystemConfig.strPassword

        'パスワードが必要な場合
        If SystemConfig.IsRequirePassword = True Then
            ' Setting Checked here also raises Config_chkSecurity_CheckStateChanged, which enables
            ' the textbox too. When no password is required, this block leaves both controls in
            ' their current state.
            Config_chkSecurity.Checked = True
            Config_txtPassword.Enabled = True
        End If

        '表示する件数
        Config_numTheNumberOfDisplayed.Value = SystemConfig.intTheNumberOfDisplayed

        '新刊のチェック間隔
        Select Case SystemConfig.intCheckNewReleaseInterval
            ' Minutes map to labels: 60 is 1 hour, 1440 (24×60) is 1 day, 4320 is 3 days and 10080
            ' (7×1440) is 1 week. A stored value outside these eight leaves the combo box text
            ' unchanged. This table must match the reverse one in the OK/Apply handler.
            Case 60
                Config_cbbCheckNewReleasedTime.Text = "1時間"
            Case 120
                Config_cbbCheckNewReleasedTime.Text = "2時間"
            Case 240
                Config_cbbCheckNewReleasedTime.Text = "4時間"
            Case 360
                Config_cbbCheckNewReleasedTime.Text = "6時間"
            Case 720
                Config_cbbCheckNewReleasedTime.Text = "12時間"
            Case 1440
                Config_cbbCheckNewReleasedTime.Text = "1日"
            Case 4320
                Config_cbbCheckNewReleasedTime.Text = "3日"
            Case 10080
                Config_cbbCheckNewReleasedTime.Text = "1週間"
        End Select
        'バックアップ間隔
        Select Case SystemConfig.intBackupInterval
            ' Uses the same minute-to-label table as the new-release interval. The backup timer
            ' later turns this value into milliseconds.
            Case 60
                Config_cbbBackupInterval.Text = "1時間"
            Case 120
                Config_cbbBackupInterval.Text = "2時間"
            Case 240
                Config_cbbBackupInterval.Text = "4時間"
            Case 360
                Config_cbbBackupInterval.Text = "6時間"
            Case 720
                Config_cbbBackupInterval.Text = "12時間"
            Case 1440
                Config_cbbBackupInterval.Text = "1日"
            Case 4320
                Config_cbbBackupInterval.Text = "3日"
            Case 10080
                Config_cbbBackupInterval.Text = "1週間"
        End Select

        'ローカル
        Config_chkStoreImagesLocal.Checked = SystemConfig.IsStoreImagesLocal
        ' The path is shown whatever IsStoreImagesLocal is set to. Whether the user can edit it is
        ' left to the checkbox's CheckStateChanged handler.
        Config_txtStoreImagesPath.Text = SystemConfig.FilePath.StoreImagesFolderPath

        '本棚
        Config_txtBookShelfCSVPath.Text = SystemConfig.FilePath.BookShelfCSVPath

        '確認ダイアログ
        Config_chkConfirmAddBooksSequenceCSV.Checked = SystemConfig.IsConfirmAddBooks
        ' IsConfirmOverwriteAddBooksImage feeds the image checkbox, and IsConfirmAddBooks feeds
        ' the CSV one. The save handler writes them back the same way.
        Config_chkConfirmAddBooksSequenceImage.Checked = SystemConfig.IsConfirmOverwriteAddBooksImage

        'トレイアイコン
        Config_chkDisplayNotifyIcon.Checked = SystemConfig.IsDisplayNotifyIcon

        '書籍の重複登録を許す
        Config_chkAllowDuplicateRegister.Checked = SystemConfig.IsAllowDuplicateRegister

        '通し番号
        Config_chkSerialNumber.Checked = SystemConfig.IsVisibleSerialNumber
        'ISBNコード
        Config_chkISBNCode.Checked = SystemConfig.IsVisibleISBNCode
        'タイトル
        Config_chkTitle.Checked = SystemConfig.IsVisibleTitle
        'タイトルフリガナ
        Config_chkTitleKana.Checked = SystemConfig.IsVisibleTitleKana
        '価格
        Config_chkPrice.Checked = SystemConfig.IsVisiblePrice
        '著者名
        Config_chkAuthor.Checked = SystemConfig.IsVisibleAuthor
        '出版社
        Config_chkPublisher.Checked = SystemConfig.IsVisiblePublisher
        '発売日
        Config_chkReleasedDate.Checked = SystemConfig.IsVisibleReleasedDate
        '初期登録日
        Config_chkFirstRegisteredDate.Checked = SystemConfig.IsVisibleFirstRegisteredDate
        '最終登録日
        Config_chkLastRegisteredDate.Checked = SystemConfig.IsVisibleLastRegisteredDate
        'Amazon
        Config_chkDetailURL.Checked = SystemConfig.IsVisibleDetailURL
        '表紙URL
        Config_chkCoverImageURL.Checked = SystemConfig.IsVisibleCoverImageURL
        '保存場所
        Config_chkDepository.Checked = SystemConfig.IsVisibleDepository
        '所持数
        Config_chkPosessionNumber.Checked = SystemConfig.IsVisiblePosessionNumber
        '貸出中かどうか
        Config_chkIsRented.Checked = SystemConfig.IsVisibleIsRented
        'カテゴリ
        Config_chkCategory.Checked = SystemConfig.IsVisibleCategory
        'シリーズ
        Config_chkSeries.Checked = SystemConfig.IsVisibleSeries
        'タグ1
        Config_chkTag1.Checked = SystemConfig.IsVisibleTag1
        'タグ2
        Config_chkTag2.Checked = SystemConfig.IsVisibleTag2
        'タグ3
        Config_chkTag3.Checked = SystemConfig.IsVisibleTag3

    End Sub

    ''' <summary>
    ''' Browsing is rooted at the user's Personal (Documents) folder, so folders above it cannot be
    ''' picked. Cancelling leaves the current path untouched.
    ''' </summary>
    Private Sub Config_cmdChangeStoreImagesPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Config_cmdChangeStoreImagesPath.Click
        'フォルダ選択ダイアログを開く
        Dim dialogFolder As New FolderBrowserDialog()

        dialogFolder.Description = "フォルダを指定してください。"
        dialogFolder.RootFolder = Environment.SpecialFolder.Personal
        dialogFolder.ShowNewFolderButton = True

        If dialogFolder.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            'OKボタンがクリックされたとき
            Config_txtStoreImagesPath.Text = dialogFolder.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' CheckFileExists and CheckPathExists are off so the user can name a CSV file that does not
    ''' exist yet, as this picks a save location. RestoreDirectory puts the process's current
    ''' directory back after the dialog closes. The path is only written to the textbox on OK.
    ''' </summary>
    Private Sub Config_cmdChangeBookShelfCSVPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Config_cmdChangeBookShelfCSVPath.Click

        'ファイルを開くための設定を行う
        Dim ofd As New OpenFileDialog()

        ofd.FileName = "BookShelf.csv"
        ofd.Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
        ofd.Title = "保存するパスを設定してください"
        ofd.RestoreDirectory = True
        ofd.CheckFileExists = False
        ofd.CheckPathExists = False

        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Config_txtBookShelfCSVPath.Text = ofd.FileName
        End If

    End Sub

    'ローカルチェックが変わればテキストボックスの可否を変える
    Private Sub Config_chkStoreImagesLocal_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Config_chkStoreImagesLocal.CheckStateChanged
        ' Unchecking disables the path textbox and hides the browse button, so no new folder can
        ' be picked. The path text itself is kept and is still saved.
        If Config_chkStoreImagesLocal.Checked = True Then
            Config_txtStoreImagesPath.Enabled = True
            Config_cmdChangeStoreImagesPath.Visible = True
        Else
            Config_txtStoreImagesPath.Enabled = False
            Config_cmdChangeStoreImagesPath.Visible = False
        End If
    End Sub

    'パスワードチェックはワード使用可否チェック
    Private Sub Config_chkSecurity_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Config_chkSecurity.CheckStateChanged
        ' Only the Checked and Unchecked states change the textbox. An Indeterminate state leaves
        ' it as it was.
        If Config_chkSecurity.CheckState = CheckState.Checked Then
            Config_txtPassword.Enabled = True
        ElseIf Config_chkSecurity.CheckState = CheckState.Unchecked Then
            Config_txtPassword.Enabled = False
        End If
    End Sub

    'OKボタンもしくは適用ボタンが押された
    Private Sub Config_cmdOK_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Config_cmdOK.Click, Config_cmdApply.Click
        ' Handles both OK and Apply. The sender check at the end decides whether the form closes.
        Dim strCBoxSelectedItem As String

        ' The password text is saved even when protection is turned off, so it is still there if
        ' the box is re-checked.
        SystemConfig.IsRequirePassword = Config_chkSecurity.Checked
        SystemConfig.strPassword = Config_txtPassword.Text
        ' NumericUpDown.Value is a Decimal, and CInt rounds it to the nearest integer, with ties
        ' going to even.
        SystemConfig.intTheNumberOfDisplayed = CInt(Config_numTheNumberOfDisplayed.Value)
        SystemConfig.IsStoreImagesLocal = Config_chkStoreImagesLocal.Checked
        SystemConfig.IsConfirmAddBooks = Config_chkConfirmAddBooksSequenceCSV.Checked
        SystemConfig.IsDisplayNotifyIcon = Config_chkDisplayNotifyIcon.Checked
        SystemConfig.IsConfirmOverwriteAddBooksImage = Config_chkConfirmAddBooksSequenceImage.Checked
        SystemConfig.IsAllowDuplicateRegister = Config_chkAllowDuplicateRegister.Checked


        'ファイルパスの設定
        SystemConfig.FilePath.BookShelfCSVPath = Config_txtBookShelfCSVPath.Text
        SystemConfig.FilePath.StoreImagesFolderPath = Config_txtStoreImagesPath.Text


        '新刊のチェック間隔
        strCBoxSelectedItem = Config_cbbCheckNewReleasedTime.Text
        ' This is the reverse of the Load table, for example "3日" becomes 4320 minutes (3×24×60).
        ' Text that matches no label leaves the previous interval in SystemConfig.
        Select Case strCBoxSelectedItem
            Case "1時間"
                SystemConfig.intCheckNewReleaseInterval = 60
            Case "2時間"
                SystemConfig.intCheckNewReleaseInterval = 120
            Case "4時間"
                SystemConfig.intCheckNewReleaseInterval = 240
            Case "6時間"
                SystemConfig.intCheckNewReleaseInterval = 360
            Case "12時間"
                SystemConfig.intCheckNewReleaseInterval = 720
            Case "1日"
                SystemConfig.intCheckNewReleaseInterval = 1440
            Case "3日"
                SystemConfig.intCheckNewReleaseInterval = 4320
            Case "1週間"
                SystemConfig.intCheckNewReleaseInterval = 10080
        End Select

        'バックアップ間隔
        strCBoxSelectedItem = Config_cbbBackupInterval.Text
        ' Uses the same label-to-minutes table for the backup interval, which sets the timer
        ' period further down.
        Select Case strCBoxSelectedItem
            Case "1時間"
                SystemConfig.intBackupInterval = 60
            Case "2時間"
                SystemConfig.intBackupInterval = 120
            Case "4時間"
                SystemConfig.intBackupInterval = 240
            Case "6時間"
                SystemConfig.intBackupInterval = 360
            Case "12時間"
                SystemConfig.intBackupInterval = 720
            Case "1日"
                SystemConfig.intBackupInterval = 1440
            Case "3日"
                SystemConfig.intBackupInterval = 4320
            Case "1週間"
                SystemConfig.intBackupInterval = 10080
        End Select

        ' The tray icon on frmMain is updated at once from the flag assigned just above, without
        ' waiting for a restart.
        If SystemConfig.IsDisplayNotifyIcon = True Then
            frmMain.NotifyIcon.Visible = True

        Else
            frmMain.NotifyIcon.Visible = False
        End If


        '表示する項目
        '通し番号
        SystemConfig.IsVisibleSerialNumber = Config_chkSerialNumber.Checked
        'ISBNコード
        SystemConfig.IsVisibleISBNCode = Config_chkISBNCode.Checked
        'タイトル
        SystemConfig.IsVisibleTitle = Config_chkTitle.Checked
        ' Stores the visibility flag for the title reading (furigana) column.
        SystemConfig.IsVisibleTitleKana = Config_chkTitleKana.Checked
        '価格
        SystemConfig.IsVisiblePrice = Config_chkPrice.Checked
        '著者名
        SystemConfig.IsVisibleAuthor = Config_chkAuthor.Checked
        '出版社
        SystemConfig.IsVisiblePublisher = Config_chkPublisher.Checked
        '発売日
        SystemConfig.IsVisibleReleasedDate = Config_chkReleasedDate.Checked
        '初期登録日
        SystemConfig.IsVisibleFirstRegisteredDate = Config_chkFirstRegisteredDate.Checked
        '最終登録日
        SystemConfig.IsVisibleLastRegisteredDate = Config_chkLastRegisteredDate.Checked
        'Amazon
        SystemConfig.IsVisibleDetailURL = Config_chkDetailURL.Checked
        '表紙URL
        SystemConfig.IsVisibleCoverImageURL = Config_chkCoverImageURL.Checked
        '保存場所
        SystemConfig.IsVisibleDepository = Config_chkDepository.Checked
        '所持数
        SystemConfig.IsVisiblePosessionNumber = Config_chkPosessionNumber.Checked
        ' Stores the visibility flag for the on-loan column.
        SystemConfig.IsVisibleIsRented = Config_chkIsRented.Checked
        'カテゴリ
        SystemConfig.IsVisibleCategory = Config_chkCategory.Checked
        'シリーズ
        SystemConfig.IsVisibleSeries = Config_chkSeries.Checked
        'タグ1
        SystemConfig.IsVisibleTag1 = Config_chkTag1.Checked
        'タグ2
        SystemConfig.IsVisibleTag2 = Config_chkTag2.Checked
        'タグ3
        SystemConfig.IsVisibleTag3 = Config_chkTag3.Checked


        ' Runs only after every SystemConfig field above has been assigned, so the saved file
        ' holds this form's full state.
        SystemConfig.SaveSattings()


        ' The grid receives the updated SystemConfig, so this call must follow the IsVisible
        ' assignments to reflect the new column choices.
        frmMain.dgveBookShelf.ApplyColumnsSettings(SystemConfig)


        ' The backup timer ticks once per backup interval, given in minutes (0, no backups: once a minute).
        frmMain.CheckBackupTimeTimer.Interval = Math.Max(SystemConfig.intBackupInterval, 1) * 60000


        ' Only OK closes the form. Apply keeps it open after saving, so the user can go on
        ' editing.
        If sender Is Config_cmdOK Then
            Me.Dispose()
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Nothing is copied into SystemConfig here, so unsaved edits in the controls are dropped.
    ''' Values already stored by an earlier Apply stay saved.
    ''' </summary>
    Private Sub Config_cmdCancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Config_cmdCancel.Click
        Me.Dispose()
        Me.Close()
    End Sub
End Class
