' Holds the program's shared globals (settings, bookshelf, series set, user data, a ja-JP culture)
' and string helpers, including ISBN-10 to ISBN-13 conversion and normalisation of Japanese titles
' for matching. RemoveVolumeAndSubtitleLabel drops spaces and a bracketed volume label, then
' unifies long-vowel marks, removes slashes and middle dots and narrows full-width letters and
' digits. CompareEx passes both titles through it before a culture-aware compare.
' RemoveNeedlessHtmlElement cuts a product name, price or ID out of an HTML fragment.
Imports System.Globalization

Module Module1
    Public SystemConfig As SettingsClass
    Public WithEvents BookShelf As BookShelfClass
    Public SeriesSet As SeriesSetClass
    Public Const SBBuffer As Integer = 300
    Public Const BackupNumber As Integer = 7
    Public UserData As UserDatasClass
    ''' <summary>
    ''' Culture used by CompareEx, so ordering follows Japanese collation.
    ''' </summary>
    Public ci As New CultureInfo("ja-JP")
    Public Const HiraganaStart As Integer = 33439
    Public Const HiraganaEnd As Integer = 33521
    Public Const ZenAlphabetStart As Integer = 33376
    Public Const ZenAlphabetEnd As Integer = 33434

    ''' <summary>
    ''' Example: "0306406152" becomes "978030640615"; weighted sum 93, check digit 7, result
    ''' 9780306406157.
    ''' </summary>
    Public Function ToISBN13(ByVal str As String) As ULong
        Dim i As Integer, key As Integer
        Dim sum As Integer
        '[ISBN-10]を[ISBN-13]に変換して返す
        Dim s_13 As String

        s_13 = str '変換前の文字列
        s_13 = "978" + s_13
        ' Keeps "978" plus the first nine ISBN-10 digits, discarding the old check digit, which
        ' may be X.
        s_13 = s_13.Remove(12)
        sum = 0
        ' Mid is 1-based, so odd positions get weight 1 and even positions weight 3.
        For i = 1 To 12
            If i Mod 2 = 0 Then
                sum += (CInt(Mid(s_13, i, 1)) * 3)
            ElseIf i Mod 2 = 1 Then
                sum += (CInt(Mid(s_13, i, 1)) * 1)
            End If
        Next i
        ' The outer Mod 10 turns a remainder of 0 into check digit 0 instead of 10.
        key = (10 - sum Mod 10) Mod 10
        Return CULng(s_13 + CStr(key))
    End Function

    ''' <summary>
    '''  文字列の差分があればそれを追加して返す。
    ''' </summary>
    ''' <param name="original"></param>
    ''' <param name="additional"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AddDifference(ByVal original As String, ByVal additional As String, Optional ByVal IgnoreWhiteSpace As Boolean = True) As String
        ' result keeps the original spacing, but when IgnoreWhiteSpace is True the appended text
        ' is the space-stripped additional, e.g. "A, B" plus "C D" gives "A, B,CD".
        Dim result As String = original

        If IgnoreWhiteSpace Then
            original = original.Replace(" ", "")
            original = original.Replace("　", "")
            additional = additional.Replace(" ", "")
            additional = additional.Replace("　", "")
        End If

        ' This is a substring test, so an empty additional, or one already inside an entry, is not
        ' added.
        If Not original.Contains(additional) Then
            ' The test uses the stripped original, so an original of only spaces counts as empty
            ' and gets no comma.
            Select Case original
                Case ""
                    result += additional
                Case Else
                    result = result & "," & additional
            End Select
        End If
        Return result
    End Function

    ''' <summary>
    ''' 文字列から半角中点および全角中点を除く
    ''' </summary>
    ''' <param name="original"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RemoveInterpunct(ByVal original As String) As String
        original = original.Replace("･", "")
        original = original.Replace("・", "")
        Return original
    End Function

    ''' <summary>
    '''文字列から半角スラッシュ、全角スラッシュを除く
    ''' </summary>
    ''' <param name="original"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RemoveSlash(ByVal original As String) As String
        original = original.Replace("/", "")
        original = original.Replace("／", "")
        Return original
    End Function

    ''' <summary>
    '''文字列から半角空白、全角空白を除く
    ''' </summary>
    ''' <param name="original"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RemoveWhiteSpace(ByVal original As String) As String
        original = original.Replace(" ", "")
        original = original.Replace("　", "")
        Return original
    End Function

    ''' <summary>
    '''文字列の空白を統一する
    ''' </summary>
    ''' <param name="original"></param>
    ''' <param name="hankaku">大空白以外に変換する場合False 既定 True</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AdjustWhiteSpace(ByVal original As String, Optional ByVal hankaku As Boolean = True) As String
        If hankaku Then
            original = original.Replace("　", " ")  ' 全角空白を空白に統一
        Else
            original = original.Replace(" ", "　")
        End If
        Return original
    End Function

    ''' <summary>
    '''文字列の伸ばし棒を統一する(文字列はカタカナに正規化、変換はハイフンマイナスから)
    ''' </summary>
    ''' <param name="original"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AdjustChonpu(ByVal original As String) As String
        ' Every occurrence is replaced, including hyphens between digits, e.g. "1-2" becomes
        ' "1ー2".
        original = original.Replace("-", "ー") '半角ハイフンマイナスを伸ばし棒に統一
        original = original.Replace("－", "ー") '全角ハイフンマイナスを伸ばし棒に統一
        original = original.Replace("―", "ー") 'ダーシを伸ばし棒に統一
        original = original.Replace("‐", "ー") 'ハイフンを伸ばし棒に統一
        Return original
    End Function

    ''' <summary>
    '''引数に与えられた文字列を清音化する。
    ''' </summary>
    ''' <param name="original"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Seionka(ByVal original As String) As String
        ' Voiced marks are removed by narrowing to half-width katakana, where they become separate
        ' characters (ガ becomes ｶﾞ), deleting them, then widening again, so ガ gives カ and パ gives
        ' ハ; hiragana come back as katakana.
        original = StrConv(original, VbStrConv.Katakana)
        original = StrConv(original, VbStrConv.Narrow) '半角に変換
        original = original.Replace("ﾞ", "")      '濁点を除去
        original = original.Replace("ﾟ", "")      '半濁点を除去
        original = StrConv(original, VbStrConv.Wide)
        Return original
    End Function

    ''' <summary>
    '''半角文字に変換
    ''' </summary>
    ''' <param name="original"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertToHankaku(ByVal original As String) As String
        Dim tmp As String = ""
        For i As Integer = 1 To original.Length
            ' Only characters matching these patterns are narrowed, one at a time; kana and other
            ' characters are copied unchanged.
            If Mid(original, i, 1) Like "[Ａ-ｚ]" Or Mid(original, i, 1) Like "[０-９]" Then
                tmp += StrConv(Mid(original, i, 1), VbStrConv.Narrow)
            Else
                tmp += Mid(original, i, 1)
            End If
        Next
        Return tmp
    End Function

    ''' <summary>
    ''' 巻数ラベルおよび副題ラベルを除去
    ''' </summary>
    ''' <param name="original"></param>
    ''' <returns></returns>
    ''' <remarks>
    '''数字が全角であるタイトルはここには関係無し
    '''百巻や千巻を越える書籍は除外 ただし三桁巻数には対応する
    ''' </remarks>
    Public Function RemoveVolumeAndSubtitleLabel(ByVal original As String, Optional ByVal rough As Boolean = False) As String
        ' Spaces are removed first and never restored, even when no label is found.
        original = RemoveWhiteSpace(original)
        ' Only strings that end with a closing bracket and have a digit, 上中下 or a single kanji
        ' numeral after an opening bracket are cut.
        If (original Like "*[（(＜<]*#*[）)＞>]" Or original Like "*[（(＜<]*##*[）)＞>]" Or original Like "*[（(＜<]*###*[）)＞>]" Or original Like "*[（(＜<][上中下一二三四五六七八九十][）)＞>]") Then
            Dim ORCs As String = "(<（＜"
            Dim CRCs As String = ")>）＞"

            Dim charOrc As Char()
            Dim charCrc As Char()
            charOrc = ORCs.ToCharArray()
            charCrc = CRCs.ToCharArray()

            Dim OrCh As String, CrCh As String

            Dim FirstPoint As Integer, LastPoint As Integer

            ' Bracket kinds are tried in the order ( < （ ＜, and IndexOf picks the first one of
            ' that kind; e.g. "作品名(上)(12)" has FirstPoint 3 and LastPoint 5, so "(上)" is removed
            ' and "作品名(12)" is left.
            For Each OrCh In charOrc
                If original.Contains(OrCh) Then
                    FirstPoint = original.IndexOf(OrCh)
                    Exit For
                End If
            Next

            For Each CrCh In charCrc
                If original.Contains(CrCh) Then
                    LastPoint = original.IndexOf(CrCh)
                    Exit For
                End If
            Next
            original = original.Remove(FirstPoint, LastPoint - FirstPoint + 1)
        End If
        ' These steps run whether or not a label was removed.
        original = AdjustChonpu(original)
        original = RemoveSlash(original)
        original = RemoveInterpunct(original)
        original = ConvertToHankaku(original)
        Return original
    End Function

    ''' <summary>
    '''文字列を比較する(巻数ラベルは除去)
    ''' </summary>
    ''' <param name="original1"></param>
    ''' <param name="original2"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CompareEx(ByVal original1 As String, ByVal original2 As String) As Integer
        Dim result As Integer = 1
        original1 = RemoveVolumeAndSubtitleLabel(original1)
        original2 = RemoveVolumeAndSubtitleLabel(original2)
        ' IgnoreNonSpace ignores voiced marks and accents, and IgnoreSymbols skips punctuation, so
        ' titles differing only in those return 0; the initial 1 is always overwritten.
        result = String.Compare(original1, original2, ci, CompareOptions.IgnoreNonSpace Or CompareOptions.IgnoreSymbols)
        Return result
    End Function

    ''' <summary>
    ''' HTMLの必要無い要素を除去する
    ''' </summary>
    ''' <param name="original"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RemoveNeedlessHtmlElement(ByVal original As String, ByVal Command As ENUM_ParseType) As String
        Dim FirstPoint As Integer, LastPoint As Integer
        ' CRLF and lone CR are removed, but a lone LF is kept.
        While original.Contains(vbCrLf) Or original.Contains(vbCr)
            original = original.Replace(vbCrLf, "") 'この段を改行を除去する
            original = original.Replace(vbCr, "") 'この段を改行を除去する
        End While
        Select Case Command
            Case ENUM_ParseType.ProductName
                original = original.Replace("<b>", "") '余分なbタグ削除
                original = original.Replace("</a>", "") '余分なaタグ削除
                original = original.Replace("</b>", "") '余分なbタグ削除
                ' Everything up to and including the first '>' (the opening tag) is cut; with no
                ' '>', IndexOf gives -1 and nothing is removed.
                FirstPoint = original.IndexOf(">")
                original = original.Remove(0, FirstPoint + 1)
            Case ENUM_ParseType.ProductPrice
                ' Keeps the text after the first ￥ up to the next '<', e.g. "<span>￥1,200</span>"
                ' gives "1,200"; with no ￥, nothing is cut from the start.
                FirstPoint = original.IndexOf("￥")
                original = original.Remove(0, FirstPoint + 1)
                LastPoint = original.IndexOf("<")
                If LastPoint >= 0 Then
                    original = original.Remove(LastPoint)
                End If
            Case ENUM_ParseType.ProductID
                original = original.Replace("</li>", "") '余分な</li>タグを削除
                original = original.Replace("</span>", "") '余分な</span>タグを削除
                original = original.Replace("</a>", "") '余分な</a>タグを削除
                ' Keeps the text after the last remaining '>', e.g. "<li><b>ISBN:</b> 123</li>"
                ' gives " 123"; other Command values only lose line breaks.
                LastPoint = original.LastIndexOf(">")
                original = original.Remove(0, LastPoint + 1)
        End Select

        Return original
    End Function
End Module
