' Extends DataGridView with a fixed book-list layout. CreateAllColumns builds the named columns,
' and ApplyCellStyleSetting and ApplyColumnsSettings look those columns up by name, so both must
' run after it. RemoveAllColumns and RemoveAllRows empty the grid before a rebuild. Clicking a
' title opens that row's detail URL when it is an absolute http or https address.
Imports System.Windows.Forms
Public Class frmDataGridViewEX
    Inherits DataGridView

    ''' <summary>
    ''' Title is a link column so that its cells raise the content clicks handled below; the other
    ''' columns are plain text columns added by name and header.
    ''' </summary>
    Public Sub CreateAllColumns()

        Dim colLink As New DataGridViewLinkColumn()
        colLink.Name = "ColumnTitle"
        colLink.HeaderText = "タイトル"


        Columns.Add("ColumnSerialNumber", "通し番号")
        Columns.Add("ColumnISBNCode", "ISBNコード")
        Columns.Add(colLink)
        ' The styles make titles look like black text that underlines only on hover, and with
        ' TrackVisitedState off a clicked title keeps its color.
        colLink.LinkBehavior = LinkBehavior.HoverUnderline
        colLink.LinkColor = Color.Black
        colLink.ActiveLinkColor = Color.Black
        colLink.TrackVisitedState = False
        Columns.Add("ColumnTitleKana", "タイトルカナ")
        Columns.Add("ColumnPrice", "価格")
        Columns.Add("ColumnAuthor", "著者")
        Columns.Add("ColumnPublisher", "出版社")
        Columns.Add("ColumnReleasedDate", "発売日")
        Columns.Add("ColumnFirstRegisteredDate", "最初の登録日")
        Columns.Add("ColumnLastRegisteredDate", "最終登録日")
        Columns.Add("ColumnDetailURL", "詳細URL")
        Columns.Add("ColumnCoverImageURL", "カバーイメージURL")
        Columns.Add("ColumnDepository", "保管場所")
        Columns.Add("ColumnPosessionNumber", "所持数")
        Columns.Add("ColumnIsRented", "レンタル中かどうか")
        Columns.Add("ColumnCategory", "カテゴリー")
        Columns.Add("ColumnSeries", "シリーズ")
        Columns.Add("ColumnTag1", "タグ1")
        Columns.Add("ColumnTag2", "タグ2")
        Columns.Add("ColumnTag3", "タグ3")


    End Sub

    Public Sub RemoveAllColumns()
        ' The upper bound is read once when the loop starts, so index 0 is removed once per
        ' original column; for example, three columns give three removals.
        For i As Integer = 1 To Columns.Count
            Columns.RemoveAt(0)
        Next
    End Sub

    Public Sub RemoveAllRows()
        ' Same pattern as RemoveAllColumns: the first row is removed once per row present at the
        ' start.
        For i As Integer = 1 To Rows.Count
            Rows.RemoveAt(0)
        Next
    End Sub

    Public Sub ApplyCellStyleSetting()
        ' C0 shows a currency amount with no decimals in the current culture, and d shows the
        ' short date; both affect only numeric and date values, not strings.
        Columns("ColumnPrice").DefaultCellStyle.Format = "C0"
        Columns("ColumnPrice").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Columns("ColumnPosessionNumber").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Columns("ColumnReleasedDate").DefaultCellStyle.Format = "d"
        Columns("ColumnFirstRegisteredDate").DefaultCellStyle.Format = "d"
        Columns("ColumnLastRegisteredDate").DefaultCellStyle.Format = "d"
        AllowUserToAddRows = False
        AllowUserToDeleteRows = False
        AllowUserToOrderColumns = True
        ShowCellToolTips = False

    End Sub

    Public Sub ApplyColumnsSettings(ByVal Config As SettingsClass)
        ' Every column is made visible first, so a column hidden by an earlier call comes back
        ' once its flag is true; then each false flag hides its column.
        For Each column As DataGridViewColumn In Columns
            column.Visible = True
        Next

        If Config.IsVisibleSerialNumber = False Then
            Columns("ColumnSerialNumber").Visible = False
        End If
        If Config.IsVisibleISBNCode = False Then
            Columns("ColumnISBNCode").Visible = False
        End If
        If Config.IsVisibleTitle = False Then
            Columns("ColumnTitle").Visible = False
        End If
        If Config.IsVisibleTitleKana = False Then
            Columns("ColumnTitleKana").Visible = False
        End If
        If Config.IsVisiblePrice = False Then
            Columns("ColumnPrice").Visible = False
        End If
        If Config.IsVisibleAuthor = False Then
            Columns("ColumnAuthor").Visible = False
        End If
        If Config.IsVisiblePublisher = False Then
            Columns("ColumnPublisher").Visible = False
        End If
        If Config.IsVisibleReleasedDate = False Then
            Columns("ColumnReleasedDate").Visible = False
        End If
        If Config.IsVisibleFirstRegisteredDate = False Then
            Columns("ColumnFirstRegisteredDate").Visible = False
        End If
        If Config.IsVisibleLastRegisteredDate = False Then
            Columns("ColumnLastRegisteredDate").Visible = False
        End If
        If Config.IsVisibleDetailURL = False Then
            Columns("ColumnDetailURL").Visible = False
        End If
        If Config.IsVisibleCoverImageURL = False Then
            Columns("ColumnCoverImageURL").Visible = False
        End If
        If Config.IsVisibleDepository = False Then
            Columns("ColumnDepository").Visible = False
        End If
        If Config.IsVisiblePosessionNumber = False Then
            Columns("ColumnPosessionNumber").Visible = False
        End If
        If Config.IsVisibleIsRented = False Then
            Columns("ColumnIsRented").Visible = False
        End If
        If Config.IsVisibleCategory = False Then
            Columns("ColumnCategory").Visible = False
        End If
        If Config.IsVisibleSeries = False Then
            Columns("ColumnSeries").Visible = False
        End If
        If Config.IsVisibleTag1 = False Then
            Columns("ColumnTag1").Visible = False
        End If
        If Config.IsVisibleTag2 = False Then
            Columns("ColumnTag2").Visible = False
        End If
        If Config.IsVisibleTag3 = False Then
            Columns("ColumnTag3").Visible = False
        End If
    End Sub

    Private Sub DataGridViewEX_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Me.CellContentClick
        ' Clicks on the header row or the row header column arrive with index -1 and are ignored.
        If e.RowIndex <= -1 Or e.ColumnIndex <= -1 Then
            Exit Sub
        End If


        Dim dgv As frmDataGridViewEX = sender

        ' The title column is recognized by its header text, so changing that header in
        ' CreateAllColumns would stop links from opening.
        If dgv.Columns.Item(e.ColumnIndex).HeaderText = "タイトル" Then
            Dim index As Integer = dgv.Columns.Item("ColumnDetailURL").Index
            Dim url As String = dgv.Item(index, e.RowIndex).Value.ToString()
            If url <> "" Then
                Dim detailUri As Uri = Nothing
                ' Only absolute http or https addresses reach Process.Start, which opens them with
                ' the system's default handler; relative text and other schemes do nothing.
                If Uri.TryCreate(url, UriKind.Absolute, detailUri) AndAlso _
                    (detailUri.Scheme = Uri.UriSchemeHttp OrElse detailUri.Scheme = Uri.UriSchemeHttps) Then
                    Process.Start(detailUri.AbsoluteUri)
                End If
            End If
        End If


    End Sub
End Class
