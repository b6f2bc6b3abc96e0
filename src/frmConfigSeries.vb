''' <summary>
''' Series settings form. Its grid and buttons are set up in the designer partial.
''' </summary>
Public Class frmConfigSeries

    Private Sub ConfigSeries_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
