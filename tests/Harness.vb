<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'テスト用：作業フォルダに jwc_temp.txt を置き、プログラム自身の Main から mojibox を起動して、
'表示されたフォームに手順を実行する。メッセージは記録して OK で閉じ、色の設定は Answer で答える。
Friend Class Harness
    ''' <summary>
    ''' A fresh random folder under the temp path for each harness; Start makes it the current
    ''' directory, so mojibox reads jwc_temp.txt and mojibox.dat and writes temp.txt here.
    ''' </summary>
    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' The caption of the button pressed on any dialog that is not a message box, such as the
    ''' colour dialog; message boxes are always answered with OK.
    ''' </summary>
    Public Answer As String = "OK"
    ''' <summary>
    ''' Set only when the form is still undisposed after the steps have run, meaning the steps did
    ''' not close it.
    ''' </summary>
    Public StayedOpen As Boolean

    ''' <summary>
    ''' A shared constructor runs once per process, so every harness in a test run shares the same
    ''' settings folder; a later run can read what an earlier one saved.
    ''' </summary>
    Shared Sub New()
        '色の設定（My.Settings）の保存先をテスト用のフォルダにする
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
    End Sub

    ''' <summary>
    ''' jwc_temp.txt is always written, but mojibox.dat only when dat is given, so without it the
    ''' program starts with no saved file.
    ''' </summary>
    Sub New(ByVal jwc As String, Optional ByVal dat As String = Nothing)
        Directory.CreateDirectory(Dir)
        File.WriteAllText(Path.Combine(Dir, "jwc_temp.txt"), jwc)
        If dat IsNot Nothing Then File.WriteAllText(Path.Combine(Dir, "mojibox.dat"), dat)
    End Sub

    ''' <summary>
    ''' Runs the whole program on its own STA thread and blocks the test until it ends; the steps
    ''' run on that UI thread.
    ''' </summary>
    Sub Start(ByVal steps As Action(Of mojibox))
        Dim ui As New Thread(
            Sub()
                'プログラムが Main でメインフォームにする既定のインスタンス。mojibox_Load の後に手順を送る
                Dim main = My.MyProject.Forms.mojibox
                ' BeginInvoke posts the steps to the message queue instead of running them inside
                ' the Load event.
                AddHandler main.Load, Sub() main.BeginInvoke(Sub()
                                                                steps(main)
                                                                ' If the steps left the form open, closing it ends
                                                                ' the message loop so Main returns and the thread
                                                                ' can be joined.
                                                                If Not main.IsDisposed Then StayedOpen = True : main.Close()
                                                            End Sub)
                ' The timer runs on the UI thread, and a modal dialog pumps messages, so Tick
                ' still fires while a message box or colour dialog is waiting.
                Using timer As New Windows.Forms.Timer With {.Interval = 50}
                    AddHandler timer.Tick,
                        Sub()
                            ' ToArray takes a snapshot because pressing a button closes the form
                            ' and changes OpenForms during the loop.
                            For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot main).ToArray()
                                'Mono の MessageBox のフォームは本文を msgbox_text に持つ
                                Dim text = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                If text IsNot Nothing Then Messages.Add(CStr(text.GetValue(dialog)))
                                Press(dialog, If(text Is Nothing, Answer, "OK"))
                            Next
                        End Sub
                    timer.Start()
                    ' Calling the assembly's entry point with no arguments runs the program's own
                    ' Main, start-up checks included; it returns once the main form closes.
                    GetType(mojibox).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}})
                End Using
            End Sub)
        ' The current directory is process-wide, which is why test parallelisation is turned off
        ' for the assembly.
        Environment.CurrentDirectory = Dir
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ' Waits up to 60000 ms, so a program stuck on an unanswered dialog fails the test instead
        ' of hanging it.
        Assert.True(ui.Join(60000), "mojibox did not end")
    End Sub

    ''' <summary>
    ''' Searches child controls depth-first and clicks a Button whose Text matches caption exactly.
    ''' </summary>
    Private Shared Sub Press(ByVal parent As Control, ByVal caption As String)
        For Each c As Control In parent.Controls
            If TypeOf c Is Button AndAlso c.Text = caption Then CType(c, Button).PerformClick() : Return
            Press(c, caption)
        Next
    End Sub

    ''' <summary>
    ''' Names are resolved against Dir, not the current directory.
    ''' </summary>
    Function Lines(ByVal name As String) As String()
        Return File.ReadAllLines(Path.Combine(Dir, name))
    End Function

    Function Exists(ByVal name As String) As Boolean
        Return File.Exists(Path.Combine(Dir, name))
    End Function
End Class
