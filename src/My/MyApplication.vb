' When the app is started with a command line, it plays that sound and exits; otherwise normal
' startup continues.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If Command() <> "" Then
                ' Command() returns the whole argument string unsplit.
                Dim FileName As String = Sound.GetFilename(Command())
                Sound.Play(FileName)
                End
            End If
        End Sub

    End Class

End Namespace
