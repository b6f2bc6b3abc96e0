' Handles application-level events and tells the user when a second copy is launched.
Imports Microsoft.VisualBasic.ApplicationServices

Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
        End Sub

        ''' <summary>
        ''' Runs in the already running instance when another launch is attempted; the new command
        ''' line is only echoed to the console.
        ''' </summary>
        Private Sub MyApplication_StartupNextInstance(sender As Object, e As StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            MsgBox("すでに起動されています" & vbCrLf & "タスクトレイを確認してください", MsgBoxStyle.OkOnly)
            Dim Arg As String
            For Each Arg In e.CommandLine
                Console.WriteLine(Arg)
            Next
            ' False keeps the running instance from being brought to the front.
            e.BringToForeground = False
        End Sub
    End Class
End Namespace
