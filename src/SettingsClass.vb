''' <summary>
''' Holds the application's settings as public fields, seeds them with defaults in the constructor,
''' and keeps them as XML in settings.xml in the current directory. LoadSetiings first writes the
''' current values when that file is absent. It then deserializes the file into a temporary
''' instance, copies each field back onto this one, and creates whichever of the bookshelf CSV,
''' user-data CSV or image folder is not found. SaveSattings overwrites settings.xml with the
''' current fields. MakeBackup copies the bookshelf CSV to a time-stamped hidden file and removes
''' the oldest backup once the limit is reached. Every path here is relative, so loading, saving and
''' backups all depend on the process's current directory.
''' </summary>
Public Class SettingsClass

    'ネットワーク上のファイル
    Public IsOnNetwork As Boolean

    'パスワード
    Public IsRequirePassword As Boolean
    Public strPassword As String

    'その他設定
    Public intTheNumberOfDisplayed As Integer
    Public IsStoreImagesLocal As Boolean
    Public IsConfirmAddBooks As Boolean
    Public IsConfirmOverwriteAddBooksImage As Boolean
    Public IsDisplayNotifyIcon As Boolean
    Public IsAllowDuplicateRegister As Boolean
    Public intCheckNewReleaseInterval As Integer
    Public intBackupInterval As Integer

    'ファイルパス
    Public FilePath As New ExternalFilePath

    'Webサービスのアドレス
    Public strRakutenAPIURL As String
    Public strAmazonAPIURL As String
    Public strAmazonURL As String

    '表示列設定
    Public IsVisibleSerialNumber As Boolean
    Public IsVisibleISBNCode As Boolean
    Public IsVisibleTitle As Boolean
    Public IsVisibleTitleKana As Boolean
    Public IsVisiblePrice As Boolean
    Public IsVisibleAuthor As Boolean
    Public IsVisiblePublisher As Boolean
    Public IsVisibleReleasedDate As Boolean
    Public IsVisibleFirstRegisteredDate As Boolean
    Public IsVisibleLastRegisteredDate As Boolean
    Public IsVisibleDetailURL As Boolean
    Public IsVisibleCoverImageURL As Boolean
    Public IsVisibleDepository As Boolean
    Public IsVisiblePosessionNumber As Boolean
    Public IsVisibleIsRented As Boolean
    Public IsVisibleCategory As Boolean
    Public IsVisibleSeries As Boolean
    Public IsVisibleTag1 As Boolean
    Public IsVisibleTag2 As Boolean
    Public IsVisibleTag3 As Boolean

    'コンストラクタ
    Public Sub New()

        'ネットワーク上のファイル
        IsOnNetwork = False

        'パスワード
        IsRequirePassword = False
        strPassword = ""

        'その他設定
        intTheNumberOfDisplayed = 15
        IsStoreImagesLocal = True
        IsConfirmAddBooks = True
        IsConfirmOverwriteAddBooksImage = False
        IsDisplayNotifyIcon = True
        IsAllowDuplicateRegister = False
        intCheckNewReleaseInterval = 120
        intBackupInterval = 0

        'Webサービスのアドレス
        strRakutenAPIURL = "http://api.rakuten.co.jp/rws/3.0/rest?"
        strAmazonAPIURL = "https://webservices.amazon.co.jp/onca/xml"
        strAmazonURL = "https://www.amazon.co.jp"

        'ファイルパス
        FilePath.BookShelfCSVPath = "BookShelf.csv"
        ' These defaults are relative paths, resolved against the current directory. LoadSetiings
        ' later checks three of the four and creates any that are missing, but it never checks
        ' RentedHistoryCSVPath.
        FilePath.RentedHistoryCSVPath = "BookRentHistory.csv"
        FilePath.StoreImagesFolderPath = "CoverImage"
        FilePath.UserDataCSVPath = "UserData.csv"

        'テーブルの初期設定
        IsVisibleSerialNumber = False
        IsVisibleISBNCode = False
        IsVisibleTitle = True
        IsVisibleTitleKana = False
        IsVisiblePrice = True
        IsVisibleAuthor = True
        IsVisiblePublisher = True
        IsVisibleReleasedDate = True
        IsVisibleFirstRegisteredDate = False
        IsVisibleLastRegisteredDate = False
        IsVisibleDetailURL = False
        IsVisibleCoverImageURL = False
        IsVisibleDepository = False
        IsVisiblePosessionNumber = True
        IsVisibleIsRented = False
        IsVisibleCategory = False
        IsVisibleSeries = False
        IsVisibleTag1 = False
        IsVisibleTag2 = False
        IsVisibleTag3 = False

    End Sub

    'ロード
    Public Sub LoadSetiings()

        ' SaveSattings uses this same name, so what it writes is what gets read here.
        Const FILE_NAME As String = ("settings.xml")

        ' The COM Scripting object is used here only for its FileExists and FolderExists checks.
        Dim ObjFsObj As New Scripting.FileSystemObject

        'Xmlシリアライザーを生成
        Dim xmlSer As New System.Xml.Serialization.XmlSerializer(GetType(SettingsClass))

        ' On first run, the current field values (normally the constructor defaults) are written
        ' out, so the Open below always finds a file.
        If ObjFsObj.FileExists(FILE_NAME) = False Then

            MsgBox("設定ファイルが見つかりません" & vbNewLine _
                   & "新しく設定ファイルを作成します")

            'ファイルストリームを生成
            Dim fss As New IO.FileStream(FILE_NAME, IO.FileMode.Create)
            'Xmlシリアライザーでファイルストリームに書き込む
            xmlSer.Serialize(fss, Me)
            'ファイルに書き込んだらファイルストリームを閉じる
            fss.Close()

        End If

        'ファイルを開く
        Dim fs As New IO.FileStream(FILE_NAME, IO.FileMode.Open)
        Dim NewSetting As SettingsClass

        'XMLファイルを読み込み
        Try
            ' XmlSerializer builds the result through the parameterless constructor, so any field
            ' missing from an older settings.xml keeps its constructor default. Deserialize
            ' returns Object, and assigning it here relies on an implicit narrowing conversion.
            NewSetting = xmlSer.Deserialize(fs)
        Finally
            '閉じる
            fs.Close()
        End Try

        'ネットワーク上のファイル
        IsOnNetwork = NewSetting.IsOnNetwork

        'パスワード
        IsRequirePassword = NewSetting.IsRequirePassword
        ' Me cannot be replaced by the loaded instance, so each field is copied by hand. A field
        ' added to the class must also be copied in this list, or its saved value is ignored on
        ' load.
        strPassword = NewSetting.strPassword

        'その他設定
        intTheNumberOfDisplayed = NewSetting.intTheNumberOfDisplayed
        IsStoreImagesLocal = NewSetting.IsStoreImagesLocal
        IsConfirmAddBooks = NewSetting.IsConfirmAddBooks
        IsConfirmOverwriteAddBooksImage = NewSetting.IsConfirmOverwriteAddBooksImage
        IsDisplayNotifyIcon = NewSetting.IsDisplayNotifyIcon
        IsAllowDuplicateRegister = NewSetting.IsAllowDuplicateRegister
        intCheckNewReleaseInterval = NewSetting.intCheckNewReleaseInterval
        intBackupInterval = NewSetting.intBackupInterval

        'Webサービスのアドレス
        strRakutenAPIURL = NewSetting.strRakutenAPIURL
        strAmazonAPIURL = NewSetting.strAmazonAPIURL
        strAmazonURL = NewSetting.strAmazonURL

        'ファイルパス
        FilePath.BookShelfCSVPath = NewSetting.FilePath.BookShelfCSVPath
        FilePath.RentedHistoryCSVPath = NewSetting.FilePath.RentedHistoryCSVPath
        FilePath.StoreImagesFolderPath = NewSetting.FilePath.StoreImagesFolderPath
        FilePath.UserDataCSVPath = NewSetting.FilePath.UserDataCSVPath

        'テーブルの初期設定
        IsVisibleSerialNumber = NewSetting.IsVisibleSerialNumber
        IsVisibleISBNCode = NewSetting.IsVisibleISBNCode
        IsVisibleTitle = NewSetting.IsVisibleTitle
        IsVisibleTitleKana = NewSetting.IsVisibleTitleKana
        IsVisiblePrice = NewSetting.IsVisiblePrice
        IsVisibleAuthor = NewSetting.IsVisibleAuthor
        IsVisiblePublisher = NewSetting.IsVisiblePublisher
        IsVisibleReleasedDate = NewSetting.IsVisibleReleasedDate
        IsVisibleFirstRegisteredDate = NewSetting.IsVisibleFirstRegisteredDate
        IsVisibleLastRegisteredDate = NewSetting.IsVisibleLastRegisteredDate
        IsVisibleDetailURL = NewSetting.IsVisibleDetailURL
        IsVisibleCoverImageURL = NewSetting.IsVisibleCoverImageURL
        IsVisibleDepository = NewSetting.IsVisibleDepository
        IsVisiblePosessionNumber = NewSetting.IsVisiblePosessionNumber
        IsVisibleIsRented = NewSetting.IsVisibleIsRented
        IsVisibleCategory = NewSetting.IsVisibleCategory
        IsVisibleSeries = NewSetting.IsVisibleSeries
        IsVisibleTag1 = NewSetting.IsVisibleTag1
        IsVisibleTag2 = NewSetting.IsVisibleTag2
        IsVisibleTag3 = NewSetting.IsVisibleTag3

        '結果格納用変数
        Dim msgBody As String = ""

        'ファイルパスが正しいか確認
        Dim BookShelfCSVExist As Boolean = True
        Dim StoreImagesFolderExist As Boolean = True
        Dim UserDataCSVExist As Boolean = True
        ' Each flag records one miss, and msgBody gets one line per miss, so all problems appear
        ' in a single dialog. The creation step below then touches only what was not found.
        If ObjFsObj.FileExists(FilePath.BookShelfCSVPath) = False Then
            BookShelfCSVExist = False
            msgBody += "BookShelf.csv" & "が存在しません" & vbNewLine
        End If
        If ObjFsObj.FolderExists(FilePath.StoreImagesFolderPath) = False Then
            StoreImagesFolderExist = False
            msgBody += "CoverImage" & "フォルダが存在しません" & vbNewLine
        End If
        If ObjFsObj.FileExists(FilePath.UserDataCSVPath) = False Then
            UserDataCSVExist = False
            msgBody += "UserData.csv" & "が存在しません" & vbNewLine
        End If

        'ファイルパスに問題がある場合
        If ((BookShelfCSVExist = False) Or (StoreImagesFolderExist = False) Or _
            (UserDataCSVExist = False)) = True Then

            'ファイルを生成
            MsgBox(msgBody & "新しく生成します")

            If BookShelfCSVExist = False Then

                ' Opening and closing a writer with no writes leaves an empty file. Append False
                ' would truncate an existing file, but this branch runs only when the file is
                ' absent.
                Dim strStreamW As New System.IO.StreamWriter(FilePath.BookShelfCSVPath, _
                                                             False, _
                                                             System.Text.Encoding.GetEncoding("Shift-JIS"))
                strStreamW.Close()

            End If

            If UserDataCSVExist = False Then
                ' File.Create returns an open FileStream. It is closed at once so that later
                ' readers such as UserDatasClass.LoadCSV can open the file.
                System.IO.File.Create(FilePath.UserDataCSVPath).Close()
            End If

            'フォルダを生成
            If StoreImagesFolderExist = False Then

                ' CreateDirectory also creates any missing parent folders in the configured path.
                System.IO.Directory.CreateDirectory(FilePath.StoreImagesFolderPath)

            End If

        End If

    End Sub

    'セーブ
    Public Sub SaveSattings()

        ' FileMode.Create below replaces any existing settings.xml with the serialized current
        ' fields.
        Const FILE_NAME As String = ("settings.xml")

        'Xmlシリアライザーを生成
        Dim xmlSer As New System.Xml.Serialization.XmlSerializer(GetType(SettingsClass))
        'ファイルストリームを生成
        Dim fss As New IO.FileStream(FILE_NAME, IO.FileMode.Create)
        'Xmlシリアライザーでファイルストリームに書き込む
        xmlSer.Serialize(fss, Me)
        'ファイルに書き込んだらファイルストリームを閉じる
        fss.Close()

    End Sub

    ''' <summary>
    ''' Copies the bookshelf CSV into the current directory under a name built from the header, a
    ''' minute-level time stamp, an optional counter and the extension. The copy is then marked
    ''' hidden.
    ''' </summary>
    Public Sub MakeBackup()
        '保存先
        Dim strCurrentDir As String = My.Computer.FileSystem.CurrentDirectory
        Const strHedder As String = "BookShelf_Backup_"
        Dim strFooter As String = ""
        Const strExtension As String = ".csv"
        ' This pattern matches exactly the names built below, so only earlier backups are counted
        ' and pruned.
        Const pattarn As String = "BookShelf_Backup_*.csv"

        Dim files As System.Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.GetFiles( _
    strCurrentDir, _
    FileIO.SearchOption.SearchTopLevelOnly, pattarn)

        ' Sorted by creation time with the oldest first; each copy is given its own time below, as
        ' two backups with the same creation time would make Add throw on the duplicate key.
        Dim backupFileList As New System.Collections.Generic.SortedList(Of DateTime, String)

        For Each f As String In files
            backupFileList.Add(System.IO.File.GetCreationTime(f), f)
        Next

        ' Only the oldest backup is removed per call: with BackupNumber present, one is deleted and
        ' the new copy brings the count back to BackupNumber.
        If backupFileList.Count >= BackupNumber Then
            ' SortedList keys are ascending DateTime values, so First is the backup with the
            ' earliest creation time.
            System.IO.File.Delete(backupFileList.First.Value)
        End If

        ' Each stamp is built from the "yyMMdd-HH時mm分" pattern, so a backup made at 09:05 carries
        ' 09時05分. Two backups within the same minute would get the same base name.
        Dim dateString As String = Now.ToString("yyMMdd-HH時mm分")
        Dim i As Integer = 1
        ' If the base name exists, the footer becomes "(1)". If that name also exists, it becomes
        ' "(2)", and so on, until an unused name is found.
        While System.IO.File.Exists(strHedder & dateString & strFooter & strExtension)
            strFooter = "(" & i.ToString & ")"
            i = i + 1
        End While
        ' Because the loop already picked an unused name, the overwrite flag never replaces an
        ' earlier backup.
        System.IO.File.Copy(FilePath.BookShelfCSVPath, strHedder & dateString & strFooter & strExtension, True)
        ' A copy keeps the source's write time, which Mono also reports as the creation time.
        System.IO.File.SetLastWriteTime(strHedder & dateString & strFooter & strExtension, Now)
        Dim NewFileInfo As New System.IO.FileInfo(strHedder & dateString & strFooter & strExtension)
        ' Or-ing keeps the file's existing attributes and adds Hidden.
        NewFileInfo.Attributes = NewFileInfo.Attributes Or IO.FileAttributes.Hidden

    End Sub

End Class
