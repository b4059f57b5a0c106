' Places a text figure. The form reads drawing values from jwc_temp.txt and lets the user pick the
' text, the margins, the angle and the line styles. It then writes draw commands for the text and
' an optional surrounding box to temp.txt. On load, mojibox_Load keeps the tagged lines of
' jwc_temp.txt as split arrays (hs, hcw, hch, hcd, hp1, lg) and reads the current cn, lc and lt
' values. Load_Setting then restores the last dialog state from mojibox.dat, replacing the combo
' indices just set. Command1_Click relies on those arrays: it sizes the text, builds and rotates
' the box about the centre point, writes temp.txt, saves settings and closes the form, which ends
' the application.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class mojibox
	Inherits System.Windows.Forms.Form
	'*******************************************************************************
	'              mojibox       文字図を配置します。
	'*******************************************************************************
    Private strDum As String
    Private strRoad_Max As String
    Private shtRoad_count As Short
    Private strSerch As String
    Private shtSerch_c As Short
    ''' <summary>
    ''' Copy of the Combo5 items made by Load_Setting, indices 0 to 14; Command1_Click looks up the
    ''' typed text here, not in the live list.
    ''' </summary>
    Private strCom_saved(14) As String
    Private strCom_saved_1(14) As String
    ''' <summary>
    ''' Space-split hcw line from jwc_temp.txt; element 0 is the tag itself, so element n holds the
    ''' value for character type n (dblCn).
    ''' </summary>
    Private hcw As Object
    Private hcd As Object
    Private dblCb As Double
    Private strFileName As String 'パス名
    ''' <summary>
    ''' Working values at indices 1 to 8: box x and y limits (1-4), text origin (5, 6) and the
    ''' unrotated direction vector (7, 8).
    ''' </summary>
    Private dblP1(8) As Double
    ''' <summary>
    ''' Rows 1 to 6, column 1 = x and column 2 = y: rows 1-4 are box corners in drawing order, row 5
    ''' the text origin, row 6 the text direction vector.
    ''' </summary>
    Private dblP2(6, 2) As Double
    Private dblKp1(8) As Double
    Private dblkaku As Double
    Private dblPai As Double
    Private dblOx As Double
    Private dblOy As Double
    Private dblKp2(6, 2) As Double
    Private shtCombo_koumoku As Short
    Private shtC_count As Short
    Private blnC_flag As Boolean
    Private dblW As Double
    Private strStrmessage As String
    Private dblH As Double
    Private dblCn As Double
    Private dblLc As Double
    Private dblLt As Double
    Private lg As Object
    Private ly As Object
    Private strMozihaba As String
    Private dblMozisu As Double
    Private dblXmozi As Double
    Private dblYmozi As Double
    ''' <summary>
    ''' Set in mojibox_Load from the lg line; hs(lgp + 1) is the scale used for text size and
    ''' margins, the + 1 skipping the tag in hs(0).
    ''' </summary>
    Private lgp As Object 'パレット番号の１つ手前の数字
    Private hs As Object 'ｓｐのキーとなる文字。最初の文字
    Private hch As Object '文字種のｈ
    Private dblX As Double '文字横_2
    Private dblY As Double '文字縦_2
    ''' <summary>
    ''' Space-split hp1 line; elements 3 and 4 serve as the centre point the box is built around and
    ''' rotated about.
    ''' </summary>
    Private hp1 As Object 'ｐ1
    Private shtK As Short
    Private dblCpx As Double
    Private dblCpy As Double
    Private shtS As Short
    Private shtIi As Short
    ''' <summary>
    ''' Collects the line-width and box commands; hbuff collects lt, lc and cn, and wbuff the text
    ''' command, and temp.txt gets them in the order hbuff, wbuff, dmb.
    ''' </summary>
    Private dmb As New System.Text.StringBuilder()
    Private strMm As String
    Private hbuff As New System.Text.StringBuilder()
    Private wbuff As New System.Text.StringBuilder()
    Private strBuff As String
	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		
		' Text4 holds the value for the lw line; unchecking resets it to 0 before hiding it.
		If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
			Text4.Visible = True
			Text4.Focus()
		Else
			Text4.Text = CStr(0)
			Text4.Visible = False
		End If
		
	End Sub
	
	Private Sub Check5_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check5.CheckStateChanged
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim dlgResult As System.Windows.Forms.DialogResult
		
        ' Command3's back colour is the stored fill colour that Command1_Click turns into the lc10
        ' line. Combo5, and Combo6 when Check4 is on, show it as a preview. Cancelling unchecks
        ' Check2, whose handler then resets these colours.
        dlgResult = CommonDialog1Color.ShowDialog()
		
		If dlgResult = System.Windows.Forms.DialogResult.Cancel Then
			Check2.CheckState = System.Windows.Forms.CheckState.Unchecked
			Command3.Enabled = False
			Return 
		End If
		
		Command3.BackColor = CommonDialog1Color.Color
		Combo5.BackColor = Command3.BackColor
		
		If Check4.CheckState = System.Windows.Forms.CheckState.Checked Then
			Combo6.BackColor = Command3.BackColor
		End If
		
	End Sub
	
	Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
		
		' Unchecked, the colours return to system defaults and Command1_Click writes no lc10 or sl
		' lines.
		If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
			Command3.Enabled = True
		Else
			Command3.Enabled = False
			Command3.BackColor = System.Drawing.SystemColors.Control
			
			Combo5.BackColor = System.Drawing.SystemColors.Window
			If Check4.CheckState = System.Windows.Forms.CheckState.Checked Then
				Combo6.BackColor = System.Drawing.SystemColors.Window
			End If
		End If
		
	End Sub
	
	Private Sub Check4_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check4.CheckStateChanged
		
		' The second combo's text is appended to Combo5's text in Command1_Click only while this
		' is checked.
		If Check4.CheckState = System.Windows.Forms.CheckState.Checked Then
			Combo6.Enabled = True
			Combo6.BackColor = Combo5.BackColor
			Combo6.Focus()
		Else
			Combo6.Enabled = False
			Combo6.BackColor = System.Drawing.SystemColors.Window
		End If
		
	End Sub
	
	
	Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.TextChanged
        ' Val reads only a leading number, so "45x" gives 45 and text with no leading digits gives
        ' 0.
        dblCb = Val(Combo1.Text)
	End Sub
	
	''' <summary>
	''' Byte count in code page 932 (Shift-JIS): a full-width character counts 2 and a half-width
	''' one 1. "AB" gives 2, and two full-width characters give 4.
	''' </summary>
	Private Shared Function LenB(ByVal str As String) As Integer
		LenB = System.Text.Encoding.GetEncoding(932).GetByteCount(str)
	End Function
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim i As Short
		
		dblPai = Math.PI '180
		
		shtCombo_koumoku = 10
		strSerch = LTrim(Combo5.Text)
		
		If strSerch = "" Then
			MsgBox("空白です（１）", MsgBoxStyle.Exclamation, Text)
			Combo5.Focus()
			Return 
		End If
		
		'コンボに適用
		shtC_count = CShort(Combo5.Items.Count)
		' blnC_flag and shtSerch_c record whether the text is already in the saved list and at
		' which index.
		blnC_flag = False
		' Matches are looked up in strCom_saved, which Load_Setting filled at startup, not in the
		' live combo items.
		For i = 0 To shtC_count
			If strSerch = strCom_saved(i) Then
				blnC_flag = True
				shtSerch_c = i
			End If
		Next 
		
		'追加
		If shtC_count = shtCombo_koumoku + 1 And blnC_flag = False Then
			Combo5.Items.RemoveAt(shtCombo_koumoku)
			Combo5.Items.Insert(0, strSerch)
		ElseIf blnC_flag = False Then 
			Combo5.Items.Insert(0, strSerch)
			
		Else
			Combo5.Items.RemoveAt(shtSerch_c)
			Combo5.Items.Insert(0, strSerch)
		End If
		
		If Check4.CheckState = System.Windows.Forms.CheckState.Checked Then
			strSerch = RTrim(Combo6.Text)
			
			If strSerch = "" Then
				MsgBox("空白です（２）", MsgBoxStyle.Exclamation, Text)
				Combo6.Focus()
				Return 
			End If
			'コンボに適用
			shtC_count = CShort(Combo6.Items.Count)
			blnC_flag = False
			For i = 0 To shtC_count
				If strSerch = strCom_saved_1(i) Then
					blnC_flag = True
					shtSerch_c = i
				End If
			Next 
			
			'追加
			If shtC_count = shtCombo_koumoku + 1 And blnC_flag = False Then
				Combo6.Items.RemoveAt(shtCombo_koumoku)
				Combo6.Items.Insert(0, strSerch)
			ElseIf blnC_flag = False Then 
				Combo6.Items.Insert(0, strSerch)
				
			Else
				If Combo6.Items.Count > 0 Then
					Combo6.Items.RemoveAt(shtSerch_c)
					Combo6.Items.Insert(0, strSerch)
					
				Else
					Combo6.Items.Insert(0, strSerch)
				End If
			End If
		End If
		
		strStrmessage = ""
		' Val gives 0 for empty or non-numeric text, which Case 0 reports as not entered, so Case
		' Is <= 0 only catches negatives; values over 100 are refused.
		dblW = Val(Text2.Text)
		Select Case dblW
			Case 0
				strStrmessage = "Ｗ寸法が入力されていません"
			Case Is <= 0
				strStrmessage = "0、マイナス値は指定できません"
			Case Is > 100
				strStrmessage = "100mm以上は指定できません"
		End Select
		
		If strStrmessage <> "" Then
			MsgBox(strStrmessage, MsgBoxStyle.Exclamation, Text)
			Return 
		End If
		
		dblH = Val(Text3.Text)
		Select Case dblH
			Case 0
				strStrmessage = "Ｈ寸法が入力されていません"
			Case Is <= 0
				strStrmessage = "0、マイナス値は指定できません"
			Case Is > 100
				strStrmessage = "100mm以上は指定できません"
		End Select
		
		If strStrmessage <> "" Then
			MsgBox(strStrmessage, MsgBoxStyle.Exclamation, Text)
			Return 
		End If
		
		' Angles are limited to -180 to 180, then negatives are mapped to 0 to 360: -90 becomes
		' 270, so the 90/270 special cases below cover it.
		dblkaku = Val(Combo1.Text)
		Select Case dblkaku
			Case Is < -180
				strStrmessage = "値が不正です。-180までです。"
			Case Is > 180
				strStrmessage = "値が不正です。180までです。"
		End Select
		
		If dblkaku < 0 Then dblkaku = 360 + dblkaku
		
		If strStrmessage <> "" Then
			MsgBox(strStrmessage, MsgBoxStyle.Exclamation, Text)
			Return 
		End If
		
		' Combo indices are zero-based while cn, lc and lt are one-based; dblCn also indexes hcw,
		' hch and hcd, whose element 0 is the tag.
		dblCn = Combo2.SelectedIndex + 1
		dblLc = Combo3.SelectedIndex + 1
		dblLt = Combo4.SelectedIndex + 1
		
		If Check4.CheckState = System.Windows.Forms.CheckState.Checked Then
			' The text comes from the item at SelectedIndex + 1 of each combo; with Check4 both
			' parts are joined before trimming.
			strMozihaba = Trim(Compatibility.VB6.GetItemString(Combo5, Combo5.SelectedIndex + 1) & Compatibility.VB6.GetItemString(Combo6, Combo6.SelectedIndex + 1))
		Else
			strMozihaba = Trim(Compatibility.VB6.GetItemString(Combo5, Combo5.SelectedIndex + 1))
		End If
		dblMozisu = LenB(strMozihaba)
		
		' Width is n character widths plus (n - 1) gaps, times the scale, halved because n counts
		' half-width bytes. Example: n = 4, hcw 3, hcd 1, scale 2 gives (12 + 3) * 2 / 2 = 15;
		' height is hch times the same scale.
		dblXmozi = ((dblMozisu * Val(hcw(dblCn))) + ((dblMozisu - 1) * Val(hcd(dblCn)))) * Val(hs(lgp + 1)) / 2
		dblYmozi = (Val(hch(dblCn)) * Val(hs(lgp + 1)))
		
		
        dblX = dblXmozi / 2
        dblY = dblYmozi / 2
		
		' Box limits are centre ± half the text size ± a margin, with W and H also scaled.
		' Example: centre x 100, dblX 7.5, W 2, scale 2 gives x from 88.5 to 111.5.
		dblP1(1) = Val(hp1(3)) - dblX - dblW * Val(hs(lgp + 1))
		dblP1(2) = Val(hp1(4)) - dblY - dblH * Val(hs(lgp + 1))
		dblP1(3) = Val(hp1(3)) + dblX + dblW * Val(hs(lgp + 1))
		dblP1(4) = Val(hp1(4)) + dblY + dblH * Val(hs(lgp + 1))
		
		' The text origin is the corner of the text area with the smallest x and y.
		dblP1(5) = Val(hp1(3)) - dblX
		dblP1(6) = Val(hp1(4)) - dblY
		
		' Corners run (x1,y1), (x1,y2), (x2,y2), (x2,y1), so consecutive rows, and row 4 back to
		' row 1, form the box edges.
		dblP2(1, 1) = dblP1(1)
		dblP2(1, 2) = dblP1(2)
		dblP2(2, 1) = dblP1(1)
		dblP2(2, 2) = dblP1(4)
		dblP2(3, 1) = dblP1(3)
		dblP2(3, 2) = dblP1(4)
		dblP2(4, 1) = dblP1(3)
		dblP2(4, 2) = dblP1(2)
		dblP2(5, 1) = dblP1(5)
		dblP2(5, 2) = dblP1(6)
		
		' Row 6 is a direction, not a point: x is ten times the text width and y follows from
		' tan(angle). Tan is undefined at 90 and 270, so those get a vertical vector of the same
		' length.
		dblP1(7) = dblXmozi * 10
		dblP1(8) = dblXmozi * 10 * System.Math.Tan((dblkaku * dblPai) / 180)
		
		dblP2(6, 1) = dblP1(7)
		dblP2(6, 2) = dblP1(8)
		
		' Example: 135 degrees gives tan -1 and vector (10w, -10w), which the last branch turns
		' into (-10w, 10w), pointing up-left.
		If dblkaku = 90 Then
			dblP2(6, 1) = 0
			dblP2(6, 2) = dblXmozi * 10
		ElseIf dblkaku = 270 Then 
			dblP2(6, 1) = 0
			dblP2(6, 2) = -dblXmozi * 10
		ElseIf dblkaku > 90 And dblkaku < 270 Then
			' Between them the vector built from Tan points the opposite way, so it is turned round.
			dblP2(6, 1) = -dblP2(6, 1)
			dblP2(6, 2) = -dblP2(6, 2)
		End If
		
		' Rows 1 to 5 are rotated about the centre with the standard rotation matrix; row 6 is
		' not, since the angle is already in it. At 90 degrees an offset (5, 0) from the centre
		' becomes (0, 5).
		dblOx = Val(hp1(3))
		dblOy = Val(hp1(4))
		
		For shtK = 1 To 5
			dblCpx = dblP2(shtK, 1) - dblOx 'ﾎﾞｰﾙまでの寸法
            dblCpy = dblP2(shtK, 2) - dblOy 'ﾎﾞｰﾙまでの寸法
            dblKp2(shtK, 1) = (System.Math.Cos((dblkaku * dblPai) / 180) * dblCpx) - (Math.Sin((dblkaku * dblPai) / 180) * dblCpy) + dblOx
            dblKp2(shtK, 2) = (System.Math.Sin((dblkaku * dblPai) / 180) * dblCpx) + (Math.Cos((dblkaku * dblPai) / 180) * dblCpy) + dblOy
		Next 
		
        ' Results are held in dblKp2 until all are done, because writing x straight back would
        ' feed the rotated x into the y formula.
        For shtS = 1 To 5
            For shtIi = 1 To 2
                dblP2(shtS, shtIi) = dblKp2(shtS, shtIi)
            Next shtIi
        Next shtS
		
		Dim cb As Short
		' The lw line goes into dmb, so in temp.txt it comes after the text command and before the
		' box lines.
		If Check1.CheckState = System.Windows.Forms.CheckState.Checked Then
			cb = CShort(Val(Text4.Text))
			With dmb
				.Append("lw" & CStr(cb) & vbCrLf)
			End With
		End If
		
		' Check3 chooses cv instead of ch as the text command.
		If Check3.CheckState = System.Windows.Forms.CheckState.Checked Then
			strMm = "cv"
		Else
			strMm = "ch"
		End If
		
		'コマンドファイルに必要なコマンドをストック
		With hbuff
			' Line type, line colour and character type are written first, as one-based numbers.
			.Append("lt" & CStr(dblLt) & vbCrLf)
			.Append("lc" & CStr(dblLc) & vbCrLf)
			.Append("cn" & CStr(dblCn) & vbCrLf)
		End With
		
		With wbuff
			.Append(strMm & " ")
			' Text command: origin (row 5), direction vector (row 6), then a double quote and the
			' text.
			.Append(dblP2(5, 1) & " " & dblP2(5, 2) & " " & dblP2(6, 1) & " " & dblP2(6, 2) & " ")
			.Append(Chr(34) & strMozihaba & vbCrLf)
		End With
		
		'コマンドファイルに必要なコマンドをストック
		With dmb
			' Check5 adds the four box edges as separate segments, each ending where the next
			' begins, closing from corner 4 back to corner 1.
			If Check5.CheckState = System.Windows.Forms.CheckState.Checked Then
				.Append(CStr(dblP2(1, 1)) & " " & CStr(dblP2(1, 2)) & " " & CStr(dblP2(2, 1)) & " " & CStr(dblP2(2, 2)) & vbCrLf)
				.Append(CStr(dblP2(2, 1)) & " " & CStr(dblP2(2, 2)) & " " & CStr(dblP2(3, 1)) & " " & CStr(dblP2(3, 2)) & vbCrLf)
				.Append(CStr(dblP2(3, 1)) & " " & CStr(dblP2(3, 2)) & " " & CStr(dblP2(4, 1)) & " " & CStr(dblP2(4, 2)) & vbCrLf)
				.Append(CStr(dblP2(4, 1)) & " " & CStr(dblP2(4, 2)) & " " & CStr(dblP2(1, 1)) & " " & CStr(dblP2(1, 2)) & vbCrLf)
			End If
			If Check2.CheckState = System.Windows.Forms.CheckState.Checked Then
				' Check2 sets colour 10 to the chosen colour as an OLE colour value, then the sl
				' line lists the four corners.
				.Append("lc10 " & CStr(System.Drawing.ColorTranslator.ToOle(Command3.BackColor)) & vbCrLf)
				.Append("sl " & CStr(dblP2(1, 1)) & " " & CStr(dblP2(1, 2)) & " " & CStr(dblP2(2, 1)) & " " & CStr(dblP2(2, 2)) & " " & CStr(dblP2(3, 1)) & " " & CStr(dblP2(3, 2)) & " " & CStr(dblP2(4, 1)) & " " & CStr(dblP2(4, 2)) & vbCrLf)
			End If
		End With
		
		
		Try
			' Print adds no line ending, so each buffer relies on its own vbCrLf; the empty
			' strFileName makes the path relative to the working directory.
			Dim fileNo As Integer = FreeFile()
			FileOpen(fileNo, strFileName & "temp.txt", OpenMode.Output)
			Print(fileNo, hbuff.ToString)
			Print(fileNo, wbuff.ToString)
			PrintLine(fileNo, dmb.ToString)
			
		Catch ex As Exception
			MessageBox.Show(ex.Message, Text)
		Finally
			FileClose()
			
		End Try
		
		' Settings are saved even when writing temp.txt failed, since the Catch only shows the
		' message.
		Save_setting()
		' Closing runs mojibox_FormClosed, which exits the application.
		Close()
	End Sub
	
	Private Sub Save_setting()
		Dim I As Integer
		Try
			
			I = FreeFile()
			' The line order must match Load_Setting exactly. The caption goes first as the marker
			' Load_Setting compares, and each list follows its item count minus one, so an empty
			' list writes -1 and reads back as no items.
			FileOpen(I, strFileName & "mojibox.dat", OpenMode.Output)
			PrintLine(I, Text)
			PrintLine(I, Text2.Text)
			PrintLine(I, Text3.Text)
			PrintLine(I, Text4.Text)
			PrintLine(I, Combo1.SelectedIndex)
			PrintLine(I, Combo2.SelectedIndex)
			PrintLine(I, Combo3.SelectedIndex)
			PrintLine(I, Combo4.SelectedIndex)
			PrintLine(I, Check1.CheckState)
			PrintLine(I, Check2.CheckState)
			PrintLine(I, Check3.CheckState)
			PrintLine(I, Check4.CheckState)
			PrintLine(I, Combo5.Items.Count - 1)
			
			For shtRoad_count = 0 To CShort(Combo5.Items.Count - 1)
				PrintLine(I, Compatibility.VB6.GetItemString(Combo5, shtRoad_count))
			Next shtRoad_count
			PrintLine(I, Combo6.Items.Count - 1)
			
			For shtRoad_count = 0 To CShort(Combo6.Items.Count - 1)
				PrintLine(I, Compatibility.VB6.GetItemString(Combo6, shtRoad_count))
			Next shtRoad_count
			
		Catch ex As Exception
			MessageBox.Show(ex.Message, Text)
			
		Finally
			FileClose()
			
		End Try
		
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Close()
	End Sub
	
	Private Sub mojibox_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' With an empty path, every file name below is relative to the working directory.
		strFileName = ""
		
		Me.Show()
		Combo5.Focus()
		
		'jwc_temp.txtの読み込み（内部処理は無いので、値に含める）
		Try
			Dim I0 As Integer = FreeFile()
			' The first line must be hq; otherwise, or on any read error, End stops the program.
			FileOpen(I0, strFileName & "jwc_temp.txt", OpenMode.Input)
            strBuff = LineInput(I0)
            If strBuff <> "hq" Then
                MsgBox("【JWC_TEMP.TXT】の内容が、不正です。" & vbCrLf & vbCrLf & "最初からやり直してください。", MsgBoxStyle.Exclamation, Text)
                Me.Close()
                End
            End If
			'文字図が文字ならここを通る
			Do Until EOF(I0)
				strBuff = LineInput(I0)
				'ｈｓ
				If VB.Left(strBuff, 3) = "hs " Then
					hs = Split(strBuff, " ")
				ElseIf VB.Left(strBuff, 3) = "hcw" Then 
					hcw = Split(strBuff, " ")
				ElseIf VB.Left(strBuff, 3) = "hch" Then 
					hch = Split(strBuff, " ")
				ElseIf VB.Left(strBuff, 3) = "hcd" Then 
					hcd = Split(strBuff, " ")
				ElseIf VB.Left(strBuff, 3) = "hp1" Then 
					hp1 = Split(strBuff, " ")
				End If
				
				' Each line is checked again by its two-letter tag; the h-tagged lines match no
				' case here.
				Select Case VB.Left(strBuff, 2)
					Case "cn"
						If VB.Left(strBuff, 3) = "cn" & Chr(34) Then
							'cn"文字"ならここを通る
						Else
							' Mid from position 3 skips the tag, so cn2 gives 2.
							dblCn = Val(Mid(strBuff, 3))
						End If
					Case "lt"
						dblLt = Val(Mid(strBuff, 3))
					Case "lc"
						dblLc = Val(Mid(strBuff, 3))
					Case "lg"
                        lg = Split(strBuff, " ")
                    Case "ly"
                        ly = Split(strBuff, " ")
				End Select
				
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text)
            ' Nothing can be drawn without jwc_temp.txt, so this ends as a bad first line does.
            Me.Close()
            End

        Finally
            FileClose()
        End Try
		
		' lg(0) is read as hex after its tag: an lg line starting lgA gives lgp = 10, so the scale
		' comes from hs(11).
		lgp = Mid(lg(0), 3)
		lgp = Val("&h" & lgp)
		' Load_Setting, called next, overwrites these indices when mojibox.dat has a matching
		' caption.
		Combo2.SelectedIndex = CInt(dblCn - 1)
		Combo3.SelectedIndex = CInt(dblLc - 1)
		Combo4.SelectedIndex = CInt(dblLt - 1)
		
		Load_Setting()
		Me.Show()
		
		Combo5.Focus()
		
	End Sub
	
	Private Sub Load_Setting()
		Dim I As Integer
		
		Try
			I = FreeFile()
			FileOpen(I, strFileName & "mojibox.dat", OpenMode.Input)
			strDum = LineInput(I)
			
			' A file saved under a different caption is ignored and the controls keep their
			' current values.
			If strDum <> Text Then Return
			
			strDum = LineInput(I)
			Text2.Text = strDum
			
			strDum = LineInput(I)
			Text3.Text = strDum
			
			strDum = LineInput(I)
			Text4.Text = strDum
			
			strDum = LineInput(I)
			' CInt fails on non-numeric text; the Catch then ends the load part way, and lines
			' already read stay applied.
			Combo1.SelectedIndex = CInt(strDum)
			
			strDum = LineInput(I)
			Combo2.SelectedIndex = CInt(strDum)
			
			strDum = LineInput(I)
			Combo3.SelectedIndex = CInt(strDum)
			
			strDum = LineInput(I)
			Combo4.SelectedIndex = CInt(strDum)
			
			strDum = LineInput(I)
            Check1.CheckState = CShort(strDum)
			
			strDum = LineInput(I)
            Check2.CheckState = CShort(strDum)
			
			strDum = LineInput(I)
            Check3.CheckState = CShort(strDum)
			
			strDum = LineInput(I)
            Check4.CheckState = CShort(strDum)
			
			strDum = LineInput(I)
			strRoad_Max = CStr(Val(strDum))
			
            ' The bound is inclusive and strCom_saved holds indices 0 to 14, so at most 15 saved
            ' entries fit.
            For shtRoad_count = 0 To CInt(strRoad_Max)
                strDum = LineInput(I)
				' Each item is both listed and copied into strCom_saved for the lookup in
				' Command1_Click.
				Combo5.Items.Add(strDum)
				strCom_saved(shtRoad_count) = strDum
			Next shtRoad_count
			
			strDum = LineInput(I)
			strRoad_Max = CStr(Val(strDum))
			
            For shtRoad_count = 0 To CInt(strRoad_Max)
                strDum = LineInput(I)
				Combo6.Items.Add(strDum)
                strCom_saved_1(shtRoad_count) = strDum
			Next shtRoad_count
		Catch ex As Exception
			MessageBox.Show(ex.Message, Text)
			
		Finally
			FileClose(I)
		End Try
		
	End Sub
	
	Private Sub mojibox_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		'フォームを正しくアンロードできなくなるバグの対策 20/02/19
		Me.Dispose()
		' Exit ends the message loop, so closing this form ends the whole program.
		System.Windows.Forms.Application.Exit()
	End Sub
	
	
	Private Sub Text4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text4.TextChanged
		' Setting Text inside the check raises TextChanged again, so one bad character is removed
		' per call until none remain.
		fTextBoxNumberCheck(Text4)
		
	End Sub
	
	'============================================================================
	'テキストボックス数字チェクサブルーチン
	'
	'数字以外の文字が入っていた場合は、その文字を削除して True を返す
	'============================================================================
	Private Function fTextBoxNumberCheck(ByVal MyTextBox As System.Windows.Forms.TextBox) As Boolean
		Dim i As Integer
		Dim result As Boolean
		
		result = False
		
		'入力値が予定外の文字かどうかをチェック
		For i = 1 To Len(MyTextBox.Text)
			
			'ハイフン判定
			If Mid(MyTextBox.Text, i, 1) = "-" And i <> 1 Then
				
				result = True
				' The text is rebuilt without character i, so "12a3" at i = 3 becomes "123"; the
				' caret then moves to the end.
				MyTextBox.Text = Mid(MyTextBox.Text, 1, i - 1) & Mid(MyTextBox.Text, i + 1, Len(MyTextBox.Text) - i)
				Beep()
				MyTextBox.SelectionStart = Len(MyTextBox.Text)
				
				MyTextBox.Focus()
				Exit For
			End If
			
			'数字判定
			Select Case Mid(MyTextBox.Text, i, 1)
				Case Val("0"c) To Val("9"c)
					
				Case Else
					result = True
					MyTextBox.Text = Mid(MyTextBox.Text, 1, i - 1) & Mid(MyTextBox.Text, i + 1, Len(MyTextBox.Text) - i)
					Beep()
					MyTextBox.SelectionStart = Len(MyTextBox.Text)
					
					MyTextBox.Focus()
					
					Exit For
			End Select
			
			
		Next 
		
		' True means a character was removed.
		fTextBoxNumberCheck = result
	End Function
End Class
