''' <summary>
''' Closes the form and disposes it and its browser after waiting three seconds, once the browser
''' navigates to any address other than the default certification page.
''' </summary>
Public Class frmCertification

    Private Sub WebBrawser_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles wbBrawser.Navigated
        ' Reaching the certification page itself does nothing, so the form stays open.
        If wbBrawser.Url.ToString = AmazonURLClass.DefaultCertificationURL Then
        Else
            Me.Close()
            ' Runs on the thread handling the event, so that thread is blocked for three seconds.
            System.Threading.Thread.Sleep(3000)
            wbBrawser.Dispose()
            Me.Dispose()
        End If
    End Sub

End Class
