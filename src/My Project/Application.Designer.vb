Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.mojibox.mojibox
        End Sub

        '終了時に My.Settings（塗りつぶしの色）を保存する
        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As Global.System.EventArgs) Handles Me.Shutdown
            MySettings.Default.Save()
        End Sub
    End Class
End Namespace
