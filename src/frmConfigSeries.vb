''' <summary>
''' Series settings form. Its grid and buttons are set up in the designer partial.
''' </summary>
Public Class frmConfigSeries

    ''' <summary>
    ''' The series are made from the shelf the first time they are needed; one row per series.
    ''' </summary>
    Private Sub ConfigSeries_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If SeriesSet Is Nothing Then
            SeriesSet = New SeriesSetClass
            SeriesSet.CreateSeriesSet(BookShelf)
        End If
        For Each Series As SeriesClass In SeriesSet.SeriesSet
            DataGridView1.Rows.Add(Nothing, Series.SeriesTitle, Series.EnableCheckNewRelease, Series.EnableCollecting, Series.EnableCombineAmountPrice)
        Next
    End Sub

    ''' <summary>OK and 適応 write the ticked flags back into SeriesSet; OK and キャンセル close.</summary>
    Private Sub Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click
        If sender IsNot Button3 Then
            DataGridView1.EndEdit()
            For i As Integer = 0 To SeriesSet.Count - 1
                SeriesSet.SeriesSet(i).EnableCheckNewRelease = CBool(DataGridView1.Rows(i).Cells("IsEnableCheckNewRelease").Value)
                SeriesSet.SeriesSet(i).EnableCollecting = CBool(DataGridView1.Rows(i).Cells("IsEnableCollecting").Value)
                SeriesSet.SeriesSet(i).EnableCombineAmountPrice = CBool(DataGridView1.Rows(i).Cells("IsEnableCombineAmountPrice").Value)
            Next
        End If
        If sender IsNot Button2 Then Me.Close()
    End Sub

End Class
