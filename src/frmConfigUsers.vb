''' <summary>
''' Lets the user edit user data in a grid. On load, UserData fills dgvUserDatas. OK and Apply read
''' the grid back into UserData. Every close, whether by OK, Cancel or the window, saves UserData to
''' the configured CSV path and empties the grid.
''' </summary>
Public Class frmConfigUsers
    Private Sub ConfigUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UserData.RegisterDGV(Me.dgvUserDatas)
    End Sub

    Private Sub cmd_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_OK.Click
        UserData.LoadDGV(Me.dgvUserDatas)
        Me.Close()
    End Sub

    Private Sub cmd_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Apply.Click
        UserData.LoadDGV(Me.dgvUserDatas)
    End Sub

    Private Sub cmd_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Cancel.Click
        Me.Close()
    End Sub

    Private Sub ConfigUsers_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        UserData.SaveCSVs(SystemConfig.FilePath.UserDataCSVPath, False)
        Me.dgvUserDatas.Rows.Clear()
    End Sub

End Class
