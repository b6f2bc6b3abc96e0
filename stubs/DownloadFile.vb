' Stand-in, built only off Windows, for My.Computer.Network.DownloadFile: with showUI Mono's Visual
' Basic runtime throws NullReferenceException while it opens its progress window. This downloads the
' file the same way, without that window.
Namespace My
    Partial Friend Class MyComputer
        Public Shadows ReadOnly Property Network As MyNetwork
            Get
                Return New MyNetwork
            End Get
        End Property
    End Class

    Friend Class MyNetwork
        Inherits Microsoft.VisualBasic.Devices.Network

        Public Shadows Sub DownloadFile(ByVal address As String, ByVal destinationFileName As String, ByVal userName As String, ByVal password As String, ByVal showUI As Boolean, ByVal connectionTimeout As Integer, ByVal overwrite As Boolean, ByVal onUserCancel As Microsoft.VisualBasic.FileIO.UICancelOption)
            MyBase.DownloadFile(address, destinationFileName, userName, password, False, connectionTimeout, overwrite, onUserCancel)
        End Sub
    End Class
End Namespace
