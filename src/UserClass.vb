''' <summary>
''' Keeps a list of users, each an ID and a name, and moves it between a Shift-JIS CSV file, a
''' DataGridView and lookups by ID. UserDatasClass loads the CSV when constructed, and LoadDGV
''' rebuilds the list from an edited grid. SaveCSVs writes the whole list back, while SaveCSV writes
''' one user. Each line holds the ID, a comma and the name, and reading splits only at the first
''' comma.
''' </summary>
Public Class UserClass
    Private _UserID As String
    Property UserID() As String
        Get
            Return _UserID
        End Get
        Set(ByVal value As String)
            _UserID = value
        End Set
    End Property

    Private _UserName As String
    Property UserName() As String
        Get
            Return _UserName
        End Get
        Set(ByVal value As String)
            _UserName = value
        End Set
    End Property

    ''' <summary>
    ''' The first argument is the ID and the second the name; both default to an empty string.
    ''' </summary>
    Public Sub New(Optional ByVal ID As String = "", Optional ByVal Name As String = "")
        Me.UserName = Name
        Me.UserID = ID
    End Sub

End Class

Public Class UserDatasClass

    Private _UserDatas As List(Of UserClass)
    Property UserDatas() As List(Of UserClass)
        Get
            Return _UserDatas
        End Get
        Set(ByVal value As List(Of UserClass))
            _UserDatas = value
        End Set
    End Property

    'コンストラクタ
    Public Sub New(ByVal CSVFilePath As String)
        ' The list must exist before LoadCSV, which clears it before filling it.
        Me.UserDatas = New List(Of UserClass)
        LoadCSV(CSVFilePath)
    End Sub

    'ユーザーデータの一覧の読み込み関数
    Public Sub LoadCSV(ByVal CSVFilePath As String)

        Dim strStreamReader As System.IO.StreamReader
        Dim strRow As String
        Dim data(1) As String

        'クリア
        UserDatas.Clear()

        ' Shift-JIS matches the encoding used by both save methods.
        strStreamReader = New System.IO.StreamReader(CSVFilePath, System.Text.Encoding.GetEncoding("Shift-JIS"))

        'CSVから1行読み込む
        While strStreamReader.EndOfStream = False
            ' Blank lines and lines without a comma are skipped.
            strRow = strStreamReader.ReadLine

            'カンマ含んでいる場合
            If Not String.IsNullOrWhiteSpace(strRow) And strRow.Contains(",") = True Then
                '1行をカンマで分割して配列に格納する
                data = Split(strRow, ",", 2)

                ' Split with a limit of 2 turns "7,A,B" into ID "7" and name "A,B".
                Dim userdata As New UserClass

                'IDの登録
                userdata.UserID = data(0)
                '氏名の登録
                userdata.UserName = data(1)

                'リストに追加
                UserDatas.Add(userdata)
            End If
        End While
        strStreamReader.Close()

    End Sub
    'ユーザーデータの上書き保存
    Public Sub SaveCSV(ByVal CSVFilePath As String, ByVal UserData As UserClass, Optional ByVal Append As Boolean = True)

        ' With the default Append True, one line is added to the file. With False, the file is
        ' rewritten to hold only this user.
        Dim strStreamW As New System.IO.StreamWriter( _
                CSVFilePath, _
                Append, _
                System.Text.Encoding.GetEncoding("Shift-JIS"))

        '書き込み文字列作成
        Dim strContent As String

        'IDの書き込み
        strContent = UserData.UserID
        ' Neither value is quoted; on reload only the first comma ends the ID, so a name keeps its commas.
        strContent = strContent & ","
        '氏名の書き込み
        strContent = strContent & UserData.UserName

        strStreamW.WriteLine(strContent)

        'ファイルを閉じる
        strStreamW.Close()

    End Sub
    'ユーザーデータの一覧の上書き保存
    Public Sub SaveCSVs(ByVal CSVFilePath As String, Optional ByVal Append As Boolean = False)

        '書き込む内容を指定し、記録する
        Dim strStreamW As New System.IO.StreamWriter( _
                        CSVFilePath, _
                        Append, _
                        System.Text.Encoding.GetEncoding("Shift-JIS"))

        '書き込み文字列作成
        Dim strContent As String = ""
        ' Each record ends with vbNewLine, and WriteLine then adds one more line break. This
        ' leaves a trailing blank line, which LoadCSV skips. An empty list writes just one blank
        ' line.
        For Each dataOne As UserClass In UserDatas
            'IDの書き込み
            strContent = strContent & dataOne.UserID
            strContent = strContent & ","
            '氏名の書き込み
            strContent = strContent & dataOne.UserName
            strContent = strContent & vbNewLine
        Next
        strStreamW.WriteLine(strContent)

        'ファイルを閉じる
        strStreamW.Close()

    End Sub
    ''' <summary>
    ''' Appends one row per user without clearing existing rows. The grid needs at least two
    ''' columns, with the ID in the first and the name in the second.
    ''' </summary>
    Public Sub RegisterDGV(ByRef dgvUserDatas As DataGridView)

        Dim row As DataGridViewRow

        For Each dataOne As UserClass In UserDatas

            row = New DataGridViewRow()
            row.CreateCells(dgvUserDatas)

            row.Cells(0).Value = dataOne.UserID
            row.Cells(1).Value = dataOne.UserName

            dgvUserDatas.Rows.Add(row)
        Next

    End Sub
    'データグリッドビューの値をクラスに
    Public Sub LoadDGV(ByVal dgvUserDatas As DataGridView)

        '読み込む内容を指定して記録
        UserDatas.Clear()

        For idx As Integer = 0 To dgvUserDatas.Rows.Count - 1 Step 1

            ' A row is kept only if both cells hold a value, so rows left blank are dropped.
            If Not ((dgvUserDatas.Rows(idx).Cells(0).Value Is Nothing) Or _
                (dgvUserDatas.Rows(idx).Cells(1).Value Is Nothing)) Then
                Dim userdata As New UserClass

                userdata.UserID = dgvUserDatas.Rows(idx).Cells(0).Value.ToString
                userdata.UserName = dgvUserDatas.Rows(idx).Cells(1).Value.ToString

                UserDatas.Add(userdata)
            End If

        Next

    End Sub

    Public Function SearchUserData(ByVal UserID As String) As String

        ' Returns "NoUserData" when no ID matches. The loop never exits early, so with duplicate
        ' IDs the last match wins.
        SearchUserData = "NoUserData"
        For Each dataOne As UserClass In UserDatas
            If UserID = dataOne.UserID Then
                SearchUserData = dataOne.UserName
            End If
        Next

    End Function

    Public Sub AddUserData(ByVal UserData As UserClass)

        ' No duplicate-ID check is made, and the new user is kept only in memory until SaveCSV or
        ' SaveCSVs writes it.
        UserDatas.Add(UserData)

    End Sub
End Class
