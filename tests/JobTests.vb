''' <summary>
''' Tests drive the real mojibox form end to end through Harness. Each test writes the Jwc handover,
''' and sometimes a saved mojibox.dat, then runs the program. Its steps set controls and click
''' Command1 to place, Command2 to quit or Command3 to pick a fill colour. It then checks temp.txt,
''' the rewritten mojibox.dat, the recorded messages, or control state captured inside the steps.
''' Captured values are stored in locals from within the steps, because the steps run on the
''' harness's UI thread before Start returns.
''' </summary>
Public Class JobTests
    'CAD の代わりに置く jwc_temp.txt：グループ A（hs の 11 番目）の縮尺 2、文字種 2 は幅 3・高さ 4・間隔 1
    Friend Const Jwc As String = "hq" & vbCrLf & "hs 1 1 1 1 1 1 1 1 1 1 2 1 1 1 1 1" & vbCrLf & "lgA" & vbCrLf & "ly0" & vbCrLf &
        "hcw 2 3" & vbCrLf & "hch 2 4" & vbCrLf & "hcd 0.5 1" & vbCrLf & "hp1 0 0 100 50" & vbCrLf & "cn2" & vbCrLf & "lc3" & vbCrLf & "lt4" & vbCrLf
    ''' <summary>
    ''' The expected first line of mojibox.dat; a file whose first line differs is not read, as the
    ''' settings test shows.
    ''' </summary>
    Const Caption As String = "mojibox " & ChrW(12288) & "ver1.4.0.1"

    '文字 "AB文"（4 バイト）、W 3、H 1 を入れて作図する
    Private Shared Sub Place(ByVal f As mojibox)
        f.Combo5.Text = "AB文"
        f.Text2.Text = "3"
        f.Text3.Text = "1"
        ' Clicking Command1 validates the inputs and, only if they pass, writes temp.txt and
        ' closes the form.
        f.Command1.PerformClick()
    End Sub

    '数値は誤差を許して比べる
    Private Shared Sub Near(ByVal expected As String, ByVal actual As String)
        ' Both lines are split on single spaces, so the token counts must match exactly.
        Dim e = expected.Split(" "c), a = actual.Split(" "c)
        Assert.Equal(e.Length, a.Length)
        For i = 0 To e.Length - 1
            Dim x As Double
            ' Numeric tokens are compared to 9 decimal places, so rotated coordinates with
            ' rounding error still pass; other tokens must be equal.
            If Double.TryParse(e(i), x) Then Assert.Equal(x, Double.Parse(a(i)), 9) Else Assert.Equal(e(i), a(i))
        Next
    End Sub

    ''' <summary>
    ''' Jwc hands over cn2, lc3 and lt4, which show up as zero-based indices 1, 2 and 3 in Combo2,
    ''' Combo3 and Combo4.
    ''' </summary>
    <Fact> Sub StartSelectsFontLineColourAndLineType()
        Dim run As New Harness(Jwc), selected As Integer() = Nothing
        run.Start(Sub(f) selected = {f.Combo2.SelectedIndex, f.Combo3.SelectedIndex, f.Combo4.SelectedIndex})
        Assert.Equal({1, 2, 3}, selected)
    End Sub

    ''' <summary>
    ''' Runs the program as a separate mono process because it is expected to end its own process.
    ''' Jwc.Substring(2) drops hq so the first line reads hx.
    ''' </summary>
    <Fact> Sub HandOverWithoutHqEndsTheProcess()
        Dim run As New Harness("hx" & Jwc.Substring(2))
        Dim mono = Process.Start(New ProcessStartInfo("mono", """" & New Uri(GetType(mojibox).Assembly.CodeBase).LocalPath & """") With {.WorkingDirectory = run.Dir, .UseShellExecute = False})
        ' xdotool waits for a window named exactly OK, focuses it and presses Return to dismiss
        ' the message.
        Dim found = Process.Start(New ProcessStartInfo("xdotool", "search --sync --name ^OK$ windowfocus --sync key Return") With {.UseShellExecute = False})
        Assert.True(found.WaitForExit(30000) AndAlso found.ExitCode = 0, "no message")
        Assert.True(mono.WaitForExit(30000), "still running")
        Assert.False(run.Exists("temp.txt"))
    End Sub

    <Fact> Sub PlacesAFramedText()
        'X = (4 × 3 + 3 × 1) × 2 / 2 = 15、Y = 4 × 2 = 8、枠は点 (100, 50) から ±(7.5 + 3 × 2)、±(4 + 1 × 2)
        Dim run As New Harness(Jwc)
        run.Start(AddressOf Place)
        Assert.False(run.StayedOpen)
        ' The text starts at the picked point minus half its size: 100 − 7.5 = 92.5, 50 − 4 = 46.
        ' The frame then follows as four separate side lines, and the file ends with an empty
        ' line.
        Assert.Equal({"lt4", "lc3", "cn2", "ch 92.5 46 150 0 ""AB文",
                      "86.5 44 86.5 56", "86.5 56 113.5 56", "113.5 56 113.5 44", "113.5 44 86.5 44", ""}, run.Lines("temp.txt"))
    End Sub

    ''' <summary>
    ''' The text start offset (−7.5, −4) is rotated about (100, 50): at 90 it becomes (4, −7.5),
    ''' giving (104, 42.5); at −90 (−4, 7.5), giving (96, 57.5); and at 180 (7.5, 4), giving (107.5,
    ''' 54).
    ''' </summary>
    <Theory>
    <InlineData("90", "ch 104 42.5 0 150 ""AB文", "106 36.5 94 36.5")>
    <InlineData("-90", "ch 96 57.5 0 -150 ""AB文", "94 63.5 106 63.5")>
    <InlineData("180", "ch 107.5 54 -150 0 ""AB文", "113.5 56 113.5 44")>
    Sub AngleRotatesAboutThePickedPoint(ByVal angle As String, ByVal text As String, ByVal side As String)
        Dim run As New Harness(Jwc)
        run.Start(Sub(f)
                      f.Combo1.Text = angle
                      Place(f)
                  End Sub)
        Dim lines = run.Lines("temp.txt")
        Near(text, lines(3))
        Near(side, lines(4))
    End Sub

    ''' <summary>
    ''' Check3 turns ch into cv, and Check1 with Text4 adds lw25. With Check5 unchecked, the four
    ''' side lines are replaced by the fill's colour line and one sl line through the four corners.
    ''' </summary>
    <Fact> Sub OptionsVerticalNoFrameLineWidthAndFill()
        Dim run As New Harness(Jwc)
        run.Start(Sub(f)
                      f.Check3.CheckState = CheckState.Checked
                      f.Check5.CheckState = CheckState.Unchecked
                      f.Check1.CheckState = CheckState.Checked
                      f.Text4.Text = "25"
                      f.Check2.CheckState = CheckState.Checked
                      f.CommonDialog1Color.Color = Color.Red
                      ' The harness answers the colour dialog with Answer, OK by default, so the
                      ' preset red is kept.
                      f.Command3.PerformClick()
                      Place(f)
                  End Sub)
        Assert.Equal({"lt4", "lc3", "cn2", "cv 92.5 46 150 0 ""AB文", "lw25", "lc10 255",
                      "sl 86.5 44 86.5 56 113.5 56 113.5 44", ""}, run.Lines("temp.txt"))
    End Sub

    <Fact> Sub SecondBoxIsJoined()
        Dim run As New Harness(Jwc)
        run.Start(Sub(f)
                      ' The second box's text is appended to the first, and the start X becomes
                      ' 100 − 23 / 2 = 88.5.
                      f.Check4.CheckState = CheckState.Checked
                      f.Combo6.Text = "文"
                      Place(f)
                  End Sub)
        '"AB文文" は 6 バイト：X = (6 × 3 + 5 × 1) × 2 / 2 = 23
        Assert.Equal("ch 88.5 46 230 0 ""AB文文", run.Lines("temp.txt")(3))
    End Sub

    ''' <summary>
    ''' Each row makes exactly one input invalid: a blank first or second text, W empty, zero or
    ''' below, or over 100, H not a number or out of range, and angles past ±180.
    ''' </summary>
    <Theory>
    <InlineData(" ", "", "2", "2", "0", "空白です（１）")>
    <InlineData("A", " ", "2", "2", "0", "空白です（２）")>
    <InlineData("A", Nothing, "", "2", "0", "Ｗ寸法が入力されていません")>
    <InlineData("A", Nothing, "-1", "2", "0", "0、マイナス値は指定できません")>
    <InlineData("A", Nothing, "101", "2", "0", "100mm以上は指定できません")>
    <InlineData("A", Nothing, "2", "x", "0", "Ｈ寸法が入力されていません")>
    <InlineData("A", Nothing, "2", "-0.5", "0", "0、マイナス値は指定できません")>
    <InlineData("A", Nothing, "2", "100.5", "0", "100mm以上は指定できません")>
    <InlineData("A", Nothing, "2", "2", "-181", "値が不正です。-180までです。")>
    <InlineData("A", Nothing, "2", "2", "181", "値が不正です。180までです。")>
    Sub InputChecksKeepTheDialogOpen(ByVal text1 As String, ByVal text2 As String, ByVal w As String, ByVal h As String, ByVal angle As String, ByVal message As String)
        Dim run As New Harness(Jwc)
        run.Start(Sub(f)
                      f.Combo5.Text = text1
                      ' Nothing leaves the second box switched off.
                      If text2 IsNot Nothing Then f.Check4.CheckState = CheckState.Checked : f.Combo6.Text = text2
                      f.Text2.Text = w
                      f.Text3.Text = h
                      f.Combo1.Text = angle
                      f.Command1.PerformClick()
                  End Sub)
        Assert.True(run.StayedOpen)
        Assert.Equal(message, run.Messages.Last())
        ' Neither file exists, so history and settings are saved only by a placement that passes
        ' the checks.
        Assert.False(run.Exists("temp.txt") OrElse run.Exists("mojibox.dat"))
    End Sub

    <Fact> Sub SettingsAndHistoryAreSavedAndReadBack()
        '保存された値：W 5、H 7、線幅 0、角度 "0"、文字種 1、線色 1、線種 1、2 つ目の欄あり、履歴は上から新しい順
        Dim saved = {Caption, "5", "7", "0", "6", "0", "0", "0", "0", "0", "0", "1", "2", "t3", "t2", "t1", "1", "u2", "u1"}
        Dim run As New Harness(Jwc, String.Join(vbCrLf, saved))
        Dim shown As String() = Nothing
        run.Start(Sub(f)
                      ' Captured before any change, so it shows what was read from mojibox.dat.
                      shown = {f.Text2.Text, f.Text3.Text, CStr(f.Combo2.SelectedIndex), CStr(f.Combo6.Enabled), String.Join(",", f.Combo5.Items.Cast(Of String))}
                      f.Combo5.Text = "t2"
                      f.Combo6.Text = "u3"
                      f.Command1.PerformClick()
                  End Sub)
        Assert.Equal({"5", "7", "0", "True", "t3,t2,t1"}, shown)
        '使った "t2" は先頭へ移り、新しい "u3" は先頭に加わる
        Assert.Equal({Caption, "5", "7", "0", "6", "0", "0", "0", "0", "0", "0", "1", "2", "t2", "t3", "t1", "2", "u3", "u2", "u1"},
                     run.Lines("mojibox.dat").Select(Function(l) l.Trim()))
        Assert.Equal("ch 95.25 48 95 0 ""t2u3", run.Lines("temp.txt")(3))

        '1 行目が見出しでないファイルは読まない
        Dim other As New Harness(Jwc, String.Join(vbCrLf, saved).Replace(Caption, "mojibox"))
        other.Start(Sub(f) shown = {f.Text2.Text, CStr(f.Combo5.Items.Count)})
        ' Nothing was loaded, so W keeps its default of 2 and the history is empty.
        Assert.Equal({"2", "0"}, shown)

        '履歴が満杯（11 件）のときは、新しい文字が先頭に入り、いちばん古いものが外れる
        Dim t = Enumerable.Range(1, 11).Reverse().Select(Function(i) "t" & i), u = t.Select(Function(i) i.Replace("t", "u"))
        Dim full As New Harness(Jwc, String.Join(vbCrLf, saved.Take(12).Concat({"10"}).Concat(t).Concat({"10"}).Concat(u)))
        full.Start(Sub(f)
                       f.Combo5.Text = "t12"
                       f.Combo6.Text = "u12"
                       f.Command1.PerformClick()
                   End Sub)
        ' The count stays at 10: t12 goes first, t11 to t2 follow, and t1 is dropped; the u list
        ' works the same way.
        Assert.Equal({"10", "t12"}.Concat(t.Take(10)).Concat({"10", "u12"}).Concat(u.Take(10)), full.Lines("mojibox.dat").Skip(12).Select(Function(l) l.Trim()))
    End Sub

    ''' <summary>
    ''' Check2 enables Command3, and the chosen colour is applied to the button and to both text
    ''' boxes.
    ''' </summary>
    <Fact> Sub FillColourIsChosenAndComesBack()
        Dim run As New Harness(Jwc)
        Dim enabled As Boolean() = Nothing, chosen As Integer() = Nothing, back As Color = Nothing
        run.Start(Sub(f)
                      enabled = {f.Command3.Enabled, False}
                      f.Check2.CheckState = CheckState.Checked
                      enabled(1) = f.Command3.Enabled
                      f.Check4.CheckState = CheckState.Checked
                      f.CommonDialog1Color.Color = Color.Blue
                      f.Command3.PerformClick()
                      chosen = {f.Command3.BackColor.ToArgb(), f.Combo5.BackColor.ToArgb(), f.Combo6.BackColor.ToArgb()}
                      ' Quitting with Command2 still keeps the colour, since the next run reads it
                      ' back.
                      f.Command2.PerformClick()
                  End Sub)
        Assert.Equal({False, True}, enabled)
        Assert.Equal(Enumerable.Repeat(Color.Blue.ToArgb(), 3), chosen)

        '次の起動：保存された設定を読み直す。色の設定を取り消すと塗りつぶしは外れる
        My.MySettings.Default.Reload()
        ' Cancel is pressed on the colour dialog, so the fill is unchecked again and Command3 is
        ' disabled.
        run.Answer = "Cancel"
        run.Start(Sub(f)
                      back = f.Command3.BackColor
                      f.Check2.CheckState = CheckState.Checked
                      f.Command3.PerformClick()
                      enabled = {f.Check2.Checked, f.Command3.Enabled}
                  End Sub)
        Assert.Equal(Color.Blue.ToArgb(), back.ToArgb())
        Assert.Equal({False, False}, enabled)
    End Sub

    ''' <summary>
    ''' Text4 drops every non-digit as it is typed, so "1a2-" becomes "12".
    ''' </summary>
    <Fact> Sub LineWidthKeepsOnlyDigits()
        Dim run As New Harness(Jwc), width As String = Nothing
        run.Start(Sub(f)
                      f.Check1.CheckState = CheckState.Checked
                      f.Text4.Text = "1a2-"
                      width = f.Text4.Text
                  End Sub)
        Assert.Equal("12", width)
    End Sub

    ''' <summary>
    ''' Command2 closes the form without writing temp.txt or mojibox.dat, even with text entered.
    ''' </summary>
    <Fact> Sub QuitWritesNothing()
        Dim run As New Harness(Jwc)
        run.Start(Sub(f)
                      f.Combo5.Text = "AB"
                      f.Command2.PerformClick()
                  End Sub)
        Assert.False(run.StayedOpen)
        Assert.False(run.Exists("temp.txt") OrElse run.Exists("mojibox.dat"))
    End Sub
End Class
