' Keeps a list of source and destination folder pairs in the BkupList file beside the executable,
' and copies each pair by writing and running a batch file of RD and XCOPY commands, then
' appending a line to Loghis.txt. Form1_Load reads BkupList: the first line holds a status digit,
' a mode letter and the start time, and the later lines fill List1 and List2 in pairs, with the
' two lists kept on the same row. Zikkou_Click either arms a minute timer or calls Timer1_Tick
' directly, and Timer1_Tick copies when the clock is inside a one-minute window or Ready is
' already set. Touroku_Click and Kaizyo_Click rewrite the header line and run generated batch
' files that create or delete a scheduled task. At load, when the header is in scheduled mode and
' the minute matches, the form copies and closes with no user input; load also runs a
' check-and-install routine for an add-on.
Imports Microsoft.VisualBasic.Compatibility.VB6

Friend Class Form1
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Start time as typed in Text1, normally hh:mm:ss; Setto_Click, Form1_Load and Timer1_Tick
	''' each re-read it from Text1 before use.
	''' </summary>
	Dim Sttime As String
	Dim OrgSttime As String
	''' <summary>
	''' End of the copy window, exactly one minute after Sttime, computed on each Timer1_Tick.
	''' </summary>
	Dim Rttime As String
	''' <summary>
	''' When True, the next Timer1_Tick copies whatever the clock says; Timer1_Tick clears it before
	''' copying so one setting yields one run.
	''' </summary>
	Dim Ready As Boolean
	''' <summary>
	''' True when the header's second character is "A"; in this mode the RD step, missing-path
	''' checks and dialogs are skipped, and errors go to the log instead.
	''' </summary>
	Dim Smode As Boolean
	''' <summary>
	''' 0, 1 or 2, from the header digit or the radio buttons; 0 means no schedule, and Zikkou_Click
	''' copies only when it is 0.
	''' </summary>
	Dim AtStatus As Short
	''' <summary>
	''' Line buffer for BkupList in Touroku_Click and Kaizyo_Click; indices 0 to 50, so the file may
	''' hold at most 51 lines.
	''' </summary>
	Dim litem(50) As String
	''' <summary>
	''' Passes the selected row through lstIdx before opening Form2; Tsuika_Click opens Form2 with
	''' -1 instead, so the two buttons differ only in that value.
	''' </summary>
	Private Sub Henkou_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Henkou.Click

        lstIdx = List1.SelectedIndex

        If lstIdx < 0 Then
            MsgBox("コピー元PATHを選択してください")
        Else
            Form2.Show()
        End If
	End Sub
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		
		' Mirrored by List2's handler so a row index always names one source/destination pair.
		List2.SelectedIndex = List1.SelectedIndex
		
	End Sub
	Private Sub List2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List2.SelectedIndexChanged
		
		List1.SelectedIndex = List2.SelectedIndex
		
	End Sub
	Private Sub Option3_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option3.CheckedChanged
		
		' With Option3, List1 is the source and List2 the destination; Option4 swaps the labels,
		' matching how Timer1_Tick assigns Myfrom and Myto.
		If eventSender.Checked Then
			Label3.Text = "ｺﾋﾟｰ元PATH"
			Label4.Text = "ｺﾋﾟｰ先PATH"
		End If
	End Sub
	Private Sub Option4_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Option4.CheckedChanged
		
		If eventSender.Checked Then
			Label4.Text = "ｺﾋﾟｰ元PATH"
			Label3.Text = "ｺﾋﾟｰ先PATH"
		End If
		
	End Sub
	Public Sub showh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles showh.Click
		Dim hwnd As Integer
		hwnd = Me.Handle.ToInt32
		Dim lpOperation As String = "Open"
		' The help page path is relative to the current directory, not the executable's directory,
		' and is opened by its default shell handler with show command 1.
		Dim lpFile As String = ".\bkupToolhelp.htm"
		Dim lpDirectory As String = Nothing
		Dim lpParameters As String = Nothing
		Dim lRet As Integer
		lRet = ShellExecute(hwnd, lpOperation, lpFile, lpParameters, lpDirectory, 1)
	End Sub
	Private Sub Tsuika_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tsuika.Click
		
		lstIdx = -1
		Form2.Show()
		
	End Sub
	Private Sub Sakuzyo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Sakuzyo.Click
		
		Dim selectitm As Short
		Dim messg As Object
		selectitm = List1.SelectedIndex
		
		If (selectitm < 0) Then
			MsgBox("コピー元PATHを選択してください")
		Else
			messg = MsgBox("選択された設定を削除します。よろしいですか。", MsgBoxStyle.OkCancel, "バックアップ")
			If messg = MsgBoxResult.Cancel Then
				Exit Sub
			End If
			' Both lists lose the same index so pairs stay aligned; BkupList changes only when
			' Setto_Click is used.
			List1.Items.RemoveAt(selectitm)
			List2.Items.RemoveAt(selectitm)
		End If
		
	End Sub
	Private Sub Zikkou_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Zikkou.Click
		Dim msgw As Integer
		' With no schedule, editing buttons are disabled until Timer1_Tick or its error path
		' re-enables them; with a schedule set, the button only closes the form.
		If AtStatus = 0 Then
			msgw = MsgBox("開始します。よろしいですか。", MsgBoxStyle.OkCancel, "バックアップ")
			If msgw = MsgBoxResult.Cancel Then
				Exit Sub
			End If
			Tsuika.Enabled = False
			Henkou.Enabled = False
			Sakuzyo.Enabled = False
			Setto.Enabled = False
			Zikkou.Enabled = False
			
			If Option2.Checked = True Then
				' Timer mode: ticks keep coming until the clock falls between Sttime and Rttime.
				Timer1.Enabled = True
			Else
				' Immediate mode: Ready forces Timer1_Tick to copy regardless of the time.
				Ready = True
				Timer1_Tick(Timer1, New System.EventArgs())
			End If
		Else
			msgw = MsgBox("ｻｰﾊﾞ起動時間セットします。よろしいですか。", MsgBoxStyle.OkCancel, "バックアップ")
			If msgw = MsgBoxResult.Cancel Then
				Exit Sub
			End If
            Me.Close()
		End If
		
	End Sub
	Private Sub Setto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Setto.Click
		Dim bkupFile As Object
		Dim bkData As String
		Dim stdatac, i As Short
		Dim filnum As Short
		bkData = ""
		Sttime = Text1.Text
		stdatac = List1.Items.Count
		' The start time must be hh:mm:ss, digits with colons at positions 3 and 6.
		If Not Sttime Like "##:##:##*" Then
			MsgBox("開始時間のﾌｫｰﾏｯﾄを見直し再入力してください。")
			Exit Sub
		End If
		' Hour is read from characters 1-2, minute 4-5, second 7-8; "24:00:00" passes the pattern
		' but fails here because 24 > 23.
		If CShort(Mid(Sttime, 1, 2)) > 23 Or CShort(Mid(Sttime, 4, 2)) > 59 Or CShort(Mid(Sttime, 7, 2)) > 59 Then
			MsgBox("開始時間のﾌｫｰﾏｯﾄを見直し再入力してください。")
			Exit Sub
		End If
		
		bkupFile = My.Application.Info.DirectoryPath & "\BkupList"
		filnum = FreeFile
		' Input reads the header's first field, which is written back unchanged, so only the list
		' lines are replaced.
		FileOpen(filnum, bkupFile, OpenMode.Input, OpenAccess.Read)
		Input(filnum, bkData)
		FileClose(filnum)
		FileOpen(filnum, bkupFile, OpenMode.Output, OpenAccess.Write)
		PrintLine(filnum, bkData)
		' Each row becomes two lines, List1's entry then List2's, the layout Form1_Load reads
		' back.
		For i = 1 To stdatac
			PrintLine(filnum, GetItemString(List1, i - 1))
			PrintLine(filnum, GetItemString(List2, i - 1))
		Next 
		FileClose(filnum)
	End Sub
	Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' ESTARTインストールプロセス
		Dim Xret As Object
		Dim XrowData, Xbuf As String
        Dim xlineC As Short
        Dim nowMinute As Integer
		
		' Echeckreturn stays 1 only when the OS test passes and neither registry key exists, and
		' only then is the install prompt shown.
		Echeckreturn = 0
		Call ESTART_InsChech()
		If Echeckreturn = 1 Then
			Call ESTART_Install()
		End If

		Ready = False
		' Just under one minute, so a one-minute window from Sttime to Rttime normally gets a
		' tick.
		Timer1.Interval = 59990
		Timer1.Enabled = False
		Xbuf = My.Application.Info.DirectoryPath & "\BkupList"
		Xret = FreeFile
		FileOpen(Xret, Xbuf, OpenMode.Input, OpenAccess.Read)
		xlineC = 1
		Do Until EOF(Xret)
			' Header layout, e.g. "1A02:30:00" gives AtStatus 1, Smode True and Text1 "02:30:00".
			If xlineC = 1 Then
				XrowData = LineInput(Xret)
				AtStatus = CShort(Mid(XrowData, 1, 1))
				If Mid(XrowData, 2, 1) = "A" Then
					Smode = True
				Else
					Smode = False
				End If
				Text1.Text = Mid(XrowData, 3)
			Else
				' Every later pass reads two lines, so the list part is expected in complete
				' pairs.
				XrowData = LineInput(Xret)
				List1.Items.Add(XrowData)
				XrowData = LineInput(Xret)
				List2.Items.Add(XrowData)
			End If
			xlineC = xlineC + 1
		Loop 
		FileClose(Xret)
		
		' Any status other than 0 or 1 selects RadioButton3; the schedule buttons are enabled only
		' for a nonzero status.
		If AtStatus = 0 Then
			RadioButton1.Checked = True
		ElseIf AtStatus = 1 Then 
			RadioButton2.Checked = True
			Touroku.Enabled = True
			Kaizyo.Enabled = True
			
		Else
			RadioButton3.Checked = True
			Touroku.Enabled = True
			Kaizyo.Enabled = True
		End If
		
		If List1.Items.Count > 0 Then
			List1.SelectedIndex = 0
			List2.SelectedIndex = 0
		End If
		
		nowMinute = Minute(Now)
		Sttime = Text1.Text
		' Only the minute is compared, e.g. a scheduled start at 02:30 with Text1 "02:30:00" gives
		' 30 = 30, so the copy runs at once and the form closes.
		If (Smode = True And nowMinute = CInt(Mid(Sttime, 4, 2))) Then
			Ready = True
			Timer1_Tick(Timer1, New System.EventArgs())
			Me.Close()
			
			Ready = False
		End If
		
	End Sub
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		Dim FileName, dirname, Myfrom, Myto As String
		Dim i, DirC As Short
		Dim logfile As String
		Dim filnum As Short
		Dim ptn, thisRec As Short
		DirC = List1.Items.Count
		
		Sttime = Text1.Text
		If (Mid(Sttime, 4, 2) <> "59") Then
            ' Adds one minute, e.g. "08:15:00" becomes "08:16:00", and "08:59:00" takes the other
            ' branch to "09:00:00".
            Rttime = Mid(Sttime, 1, 3) & Microsoft.VisualBasic.Right("0" & CStr(CShort(Mid(Sttime, 4, 2)) + 1), 2) & Mid(Sttime, 6, 3)
		Else
			Rttime = Microsoft.VisualBasic.Right("0" & CStr(CShort(Mid(Sttime, 1, 2)) + 1), 2) & ":00" & Mid(Sttime, 6, 3)
		End If
		' Setting Ready here, or earlier from Zikkou_Click or Form1_Load, is what lets the copy
		' block run.
		If (TimeValue(CStr(TimeOfDay)) >= TimeValue(Sttime) And TimeValue(CStr(TimeOfDay)) < TimeValue(Rttime)) Then
			Ready = True
		End If
		logfile = My.Application.Info.DirectoryPath & "\Loghis.txt"
		filnum = FreeFile
		' If a row after 0 is selected, only that pair is copied and the loop then exits.
		' Selecting row 0, or none, copies every pair in order.
		thisRec = List1.SelectedIndex
		If Ready Then
			' Cleared before copying so later ticks within the same window do nothing.
			Ready = False
			For i = 1 To DirC
				If thisRec > 0 Then
					' The loop counter is 1-based and rows are i - 1, e.g. thisRec 2 sets i to 3
					' and copies row 2.
					i = thisRec + 1
				End If
				If Option3.Checked Then
					Myfrom = GetItemString(List1, i - 1)
					Myto = GetItemString(List2, i - 1)
				Else
					Myto = GetItemString(List1, i - 1)
					Myfrom = GetItemString(List2, i - 1)
				End If
				If Option3.Checked Then
					' A path containing this folder name is replaced below by the user's My
					' Documents folder under Documents and Settings.
					ptn = InStr(Myfrom, "ﾏｲﾄﾞｷｭﾒﾝﾄ")
				Else
					ptn = InStr(Myto, "ﾏｲﾄﾞｷｭﾒﾝﾄ")
				End If
				' Selecting the row being copied shows progress in both lists.
				List1.SetSelected(i - 1, True)
				List2.SetSelected(i - 1, True)
				dirname = My.User.Name
				dirname = Mid(dirname, InStr(dirname, "\") + 1)
				If ptn > 0 Then
					If Option3.Checked Then
						
						Myfrom = "C:\Documents and Settings\" & dirname & "\My Documents"
					Else
						Myto = "C:\Documents and Settings\" & dirname & "\My Documents"
					End If
				End If
				' From here any runtime error jumps to ErrorHandler, which re-enables the buttons
				' and reports or logs.
				On Error GoTo ErrorHandler
				
				' The source counts as missing only when it has neither files nor subfolders; Dir
				' returns "" for no match.
				FileName = Dir(Myfrom & "\*.*")
				dirname = Dir(Myfrom & "\*", FileAttribute.Directory)
				Dim DirPath As String = Dir(Myto, FileAttribute.Directory)
				If FileName = "" And dirname = "" And Not Smode Then
					' Option1 only shows the message; otherwise a log line is appended first.
					If Option1.Checked Then
						MsgBox("コピー元のファイルまたはディレクトリがみつかりません。見なおしてください。")
						
					Else
						FileOpen(filnum, logfile, OpenMode.Append)
						PrintLine(filnum, DateAndTime.Today & " " & TimeOfDay & " ﾌｧｲﾙ " & GetItemString(List1, i - 1) & " は 見つかりませんでした　エラー" & vbCrLf)
						
						FileClose(filnum)
						MsgBox("コピー元のファイルまたはディレクトリがみつかりません。見なおしてください。")
						
					End If
					Tsuika.Enabled = True
					Henkou.Enabled = True
					Sakuzyo.Enabled = True
					Zikkou.Enabled = True
					Setto.Enabled = True
					
					' Leaving here abandons the remaining pairs.
					Exit Sub
				End If
				If DirPath = "" And Not Smode Then
					If Option1.Checked Then
						MsgBox("コピー先のディレクトリがみつかりません。見なおしてください。")
						
					Else
						FileOpen(filnum, logfile, OpenMode.Append)
						PrintLine(filnum, DateAndTime.Today & " " & TimeOfDay & " ﾌｧｲﾙ " & GetItemString(List1, i - 1) & " は 見つかりませんでした　エラー" & vbCrLf)
						
						FileClose(filnum)
						MsgBox("コピー先のディレクトリがみつかりません。見なおしてください。")
						
					End If
					
					Tsuika.Enabled = True
					Henkou.Enabled = True
					Sakuzyo.Enabled = True
					Zikkou.Enabled = True
					Setto.Enabled = True
					
					Exit Sub
				End If
				
				' 本体
				Call Xcopy(Myfrom, Myto)

                FileOpen(filnum, logfile, OpenMode.Append)
                PrintLine(filnum, DateAndTime.Today & " " & TimeOfDay & " ﾌｧｲﾙ " & GetItemString(List1, i - 1) & " を  ﾌｧｲﾙ " & GetItemString(List2, i - 1) & "へコピ－しました。" & vbCrLf)

                FileClose(filnum)
                ' Single-row mode stops after one pair.
                If thisRec > 0 Then
                    Exit For
                End If
                
			Next 
			Tsuika.Enabled = True
			Henkou.Enabled = True
			Sakuzyo.Enabled = True
			Zikkou.Enabled = True
			Setto.Enabled = True
			
			' The completion message appears only in interactive mode.
			If Smode = False Then
				MsgBox("終了しました")
			End If
		End If
		Exit Sub
ErrorHandler: 
		Tsuika.Enabled = True
		Henkou.Enabled = True
		Sakuzyo.Enabled = True
		Zikkou.Enabled = True
		Setto.Enabled = True
		' Outside Smode the message is always shown; in Smode the error is only logged.
		If Option1.Checked And Smode = False Then
			MsgBox("ファイルまたはディレクトリがみつかりません。見なおしてください。")
		Else
			If Smode Then
				FileOpen(filnum, logfile, OpenMode.Append)
				PrintLine(filnum, DateAndTime.Today & " " & TimeOfDay & " ﾌｧｲﾙ " & GetItemString(List1, i - 1) & " は 見つかりませんでした　エラー" & vbCrLf)
				
				FileClose(filnum)
			End If
			If Smode = False Then
				MsgBox("ファイルまたはディレクトリがみつかりません。見なおしてください。")
			End If
		End If
		
	End Sub
	Private Sub Touroku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Touroku.Click
        Dim bato, batoList As String
        Dim lpFile, lpOperation, lpDirectory, dayCode As String
        Dim litemX, Xcount, Xret As Short
        Dim iRet As Integer
        Dim hwnd As IntPtr
        Dim lpParameters As String
        iRet = MsgBox("ｻｰﾊﾞ起動時間設定の登録をします。よろしいですか。", MsgBoxStyle.OkCancel)
		If iRet = MsgBoxResult.Ok Then
            ' Accepts hh:mm or hh:mm:ss. The time is checked before BkupList is rewritten, and the
            ' hour has two digits because Form1_Load reads the minute at position 4.
            If Not System.Text.RegularExpressions.Regex.IsMatch(Text1.Text, "^[0-9]{2}:[0-9]{2}(:[0-9]{2})?$") Then
                MsgBox("開始時間のﾌｫｰﾏｯﾄを見直し再入力してください。")
                Exit Sub
            End If
            batoList = My.Application.Info.DirectoryPath & "\BkupList"
            Xret = FreeFile()
            FileOpen(Xret, batoList, OpenMode.Input, OpenAccess.Read)
            litemX = 0
            ' All lines, header included, are loaded so the list lines can be written back
            ' unchanged.
            Do Until EOF(Xret)
                litem(litemX) = LineInput(Xret)
                litemX = litemX + 1
            Loop
            Xcount = litemX
            FileClose(Xret)
            ' Status 1 or 2 also sets Smode, so the header gets "A" and the next scheduled start
            ' runs unattended.
            If RadioButton1.Checked Then
                AtStatus = 0
                Smode = False
            ElseIf RadioButton2.Checked Then
                AtStatus = 1
                Smode = True
            Else
                AtStatus = 2
                Smode = True
            End If
            If Smode Then
                ' E.g. status 2 with Text1 "03:00" gives header "2A03:00".
                litem(0) = CStr(AtStatus) & "A" & Text1.Text
            Else
                litem(0) = CStr(AtStatus) & "N" & Text1.Text
            End If

            FileOpen(Xret, batoList, OpenMode.Output, OpenAccess.Write)
            For litemX = 0 To Xcount - 1
                PrintLine(Xret, litem(litemX))
            Next
            FileClose(Xret)

            If AtStatus <> 0 Then
                batoList = My.Application.Info.DirectoryPath & "\AtStart.bat"
                ' Status 1 writes a weekly task and status 2 a daily one, both named Bkupc,
                ' starting BackupCopyX.exe at Text1's time; /F replaces an existing task.
                If AtStatus = 1 Then
                    dayCode = WeekCon(WeekdayName(Weekday(Now)))
                    FileOpen(Xret, batoList, OpenMode.Output, OpenAccess.Write)
                    bato = "SCHTASKS /CREATE /TN Bkupc /SC WEEKLY /ST " & Text1.Text & " /TR '" & My.Application.Info.DirectoryPath & "\BackupCopyX.exe' /F"
                    PrintLine(Xret, bato)
                    FileClose(Xret)
                Else
                    FileOpen(Xret, batoList, OpenMode.Output, OpenAccess.Write)
                    bato = "SCHTASKS /CREATE /TN Bkupc /SC DAILY /ST " & Text1.Text & " /TR '" & My.Application.Info.DirectoryPath & "\BackupCopyX.exe' /F"
                    PrintLine(Xret, bato)
                    FileClose(Xret)
                End If
                lpOperation = "Open"
                lpFile = "AtStart.bat"
                lpDirectory = My.Application.Info.DirectoryPath
                hwnd = Me.Handle()
                lpParameters = vbNullChar
                ' Show command 0 runs the batch hidden from the executable's directory, and the
                ' call does not wait for it.
                iRet = ShellExecute(hwnd.ToInt32, lpOperation, lpFile, lpParameters, lpDirectory, 0)
                End If
        End If
	End Sub
	Private Sub Kaizyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kaizyo.Click
		Dim bato, batoList As String
		Dim msgw As Integer
		Dim litemX, Xcount, Xret As Short
		Dim lpOperation, lpFile, lpDirectory As String
        Dim hwnd As IntPtr
        Dim lpParameters As String
        ' Removal runs only when a schedule status is set.
        If AtStatus <> 0 Then
			msgw = MsgBox("ｻｰﾊﾞ起動時間設定をすべて解除をします。よろしいですか。", MsgBoxStyle.OkCancel)
			If msgw = MsgBoxResult.Ok Then
				batoList = My.Application.Info.DirectoryPath & "\BkupList"
                Xret = FreeFile()
                FileOpen(Xret, batoList, OpenMode.Input, OpenAccess.Read)
                litemX = 0
                Do Until EOF(Xret)
                    litem(litemX) = LineInput(Xret)
                    litemX = litemX + 1
                Loop
                Xcount = litemX
                FileClose(Xret)
                If RadioButton1.Checked Then
                    AtStatus = 0
                ElseIf RadioButton2.Checked Then
                    AtStatus = 1
                Else
                    AtStatus = 2
                End If
                ' Header becomes "0N" plus the time, so the next load is unscheduled and not in
                ' Smode.
                litem(0) = "0N" & Text1.Text
                FileOpen(Xret, batoList, OpenMode.Output, OpenAccess.Write)
                For litemX = 0 To Xcount - 1
                    PrintLine(Xret, litem(litemX))
                Next
                FileClose(Xret)

                Xret = FreeFile()
                batoList = My.Application.Info.DirectoryPath & "\AtDelete.bat"
                FileOpen(Xret, batoList, OpenMode.Output, OpenAccess.Write)
                ' Deletes the Bkupc task created by Touroku_Click's batch.
                bato = "SCHTASKS /DELETE /TN Bkupc /F"
                PrintLine(Xret, bato)
                FileClose(Xret)

                lpOperation = "Open"
                lpFile = "AtDelete.bat"
                lpDirectory = My.Application.Info.DirectoryPath
                hwnd = Me.Handle()
                lpParameters = vbNullChar
                msgw = ShellExecute(hwnd.ToInt32, lpOperation, lpFile, lpParameters, lpDirectory, 0)
            End If
        End If
	End Sub
	Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
		' Changing the radio takes effect at once: Zikkou_Click reads AtStatus, so choosing 1 or 2
		' makes it close the form instead of copying.
		AtStatus = 0
		Touroku.Enabled = False
		Kaizyo.Enabled = False
	End Sub
	Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
		AtStatus = 1
		Touroku.Enabled = True
		Kaizyo.Enabled = True
	End Sub
	Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
		AtStatus = 2
		Touroku.Enabled = True
		Kaizyo.Enabled = True
	End Sub

    Private Function WeekCon(ByVal jweek As String) As String
        ' Maps Japanese weekday names to day codes; any other text, including Sunday or names from
        ' another locale, gives "Su".
        Select Case jweek
            Case "月曜日"
                WeekCon = "M"
            Case "火曜日"
                WeekCon = "T"
            Case "水曜日"
                WeekCon = "W"
            Case "木曜日"
                WeekCon = "Th"
            Case "金曜日"
                WeekCon = "F"
            Case "土曜日"
                WeekCon = "S"
            Case Else
                WeekCon = "Su"
        End Select
    End Function

	Private Sub Xcopy(ByVal FromDirec As String, ByVal ToDirec As String)
		Dim bato, batoList As String
		batoList = My.Application.Info.DirectoryPath & "\Xcopycmd.bat"
		Dim sei As New SHELLEXECUTEINFO
		Dim Xret As Short
        Xret = FreeFile()
        FileOpen(Xret, batoList, OpenMode.Output, OpenAccess.Write)
        ' Quotes are removed because each path is wrapped in quotes below, and % is doubled so the
        ' batch takes it literally, e.g. "C:\50%off" becomes "C:\50%%off".
        FromDirec = Replace(Replace(FromDirec, """", ""), "%", "%%")
        ToDirec = Replace(Replace(ToDirec, """", ""), "%", "%%")
        ' Interactive runs delete the destination tree first so it ends up an exact copy; Smode
        ' runs only overlay files.
        If Smode = False Then
            bato = "RD """ & ToDirec & """  /S/Q"
            PrintLine(Xret, bato)
        End If
        ' /S and /E include subfolders, even empty ones; /C continues on errors, /I treats the
        ' destination as a folder, /Q is quiet and /Y overwrites without asking.
        bato = "XCOPY """ & FromDirec & "\*.*""  """ & ToDirec & """ /S/E/C/I/Q/Y"
        PrintLine(Xret, bato)
        FileClose(Xret)
		
		' cbSize must equal the structure size, and SEE_MASK_NOCLOSEPROCESS makes hProcess come
		' back filled for the wait below.
		sei.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(sei)
		sei.fMask = SEE_MASK_NOCLOSEPROCESS
		sei.hwnd = Me.Handle.ToInt32
		sei.lpVerb = "Open"
		sei.lpFile = "Xcopycmd.bat"
		sei.lpDirectory = My.Application.Info.DirectoryPath
		sei.nShow = 0
		' ShellExecuteEx hands back the batch's process. Waiting for it to end keeps the next pair
		' from rewriting Xcopycmd.bat while it runs, and the log line from coming before the copy.
		If ShellExecuteEx(sei) Then
			WaitForSingleObject(sei.hProcess, INFINITE)
			CloseHandle(sei.hProcess)
		End If
	End Sub
    Private Sub Estart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Estart.Click

    End Sub
    ' インストールロジック ( ESTART_Install() ) start
    Private Sub ESTART_Install()
        Dim sname, paramt, msgt, caseinst, lpOperation, lpFile, lpDirectory As String

        Dim xresult As Integer
        Dim hwnd As IntPtr

        ' The setup program gets /S plus these two values as its arguments.
        caseinst = "YOUR_PARTNER_ID"
        sname = "YOUR_PARTNER_ID__soft"
        paramt = "/S " & caseinst & " " & sname
        msgt = "E START アプリは、毎日のインターネット利用をカンタン、便利にしてくれる機能を提供する無料サービス" & vbNewLine
        msgt = msgt + "です。" & vbNewLine & "検索の切換や人気サイトへのリンク、お住まいの地域の天気予報情報など、目的の情報やウェブサイトに" & vbNewLine & "素早くアクセスすることが出来ます。" & vbNewLine
        msgt = msgt + "今回ご案内する　E START　アプリは、Internet Explorer が表示しているウェブサイトに、関連した情報や機" & vbNewLine & "能を追加したり、検索サイトで検索した際に、ブラウザの下部に表示される検索アシストバー(同時検索タブ)により、一回" & vbNewLine
        msgt = msgt + "の入力で、" & vbNewLine & "ジャンル別の比較が簡単にできるようになります。" & vbNewLine & vbNewLine
        msgt = msgt + "E START アプリをインストールして、これらの機能を体験してください。" & vbNewLine
        msgt = msgt + "インストールもアップデートも無料であり、ユーザー登録などの手続きも必要ありません。" & vbNewLine
        msgt = msgt + "E START アプリを利用したサービスの詳細は、以下のリンクを参照してください。" & vbNewLine
        msgt = msgt + "https://start.jword.jp/help/" & vbNewLine & "また、インストールする前には、必ず、以下の利用規約を参照してください。" & vbNewLine
        msgt = msgt + "https://www.gmo-insight.jp/agreement" & vbNewLine
        ' The check runs again here; only a result of 1 leads to the prompt, otherwise
        ' Echeckreturn becomes 30.
        Call ESTART_InsChech()
        If (Echeckreturn = 1) Then
            xresult = MsgBox(msgt & vbNewLine & "ESTARTアプリをこのコンピュータにインストールします。よろしいですか", MsgBoxStyle.OkCancel)
            If (xresult = MsgBoxResult.Ok) Then
                lpOperation = "Open"
                lpFile = "ESTARTsetup_common.exe"
                lpDirectory = My.Application.Info.DirectoryPath
                hwnd = Me.Handle()
                ' The setup program runs hidden from the executable's directory, and only after
                ' the user chooses OK.
                xresult = ShellExecute(hwnd.ToInt32, lpOperation, lpFile, paramt, lpDirectory, 0)
            End If
        Else
            Echeckreturn = 30
        End If
    End Sub
    ' インストールロジック ( ESTART_Install() ) end

    Private Sub ESTART_InsChech()
        'ESTART インストール判定ロジック start
        Dim xtmp As String
        Dim xbuf As String
        Dim OSver As String
        'OSバージョンチェック
        OSver = My.Computer.Info.OSFullName

        ' Takes three characters after "Windows", e.g. "Microsoft Windows 10 Pro" gives " 10",
        ' which trims to "10".
        OSver = Mid(OSver, InStr(OSver, "Windows") + 7, 3)
        Debug.Print(Trim(OSver))
        ' For any other version Echeckreturn keeps the caller's value and the registry is not
        ' checked.
        If Trim(OSver) = "7" Or Trim(OSver) = "10" Then
            Echeckreturn = 1
        Else
            Exit Sub
        End If
        ' esstartのレジストリチェック
        xtmp = "CLSID\{B83FC273-3522-4CC6-92EC-75CC86678DA4}"
        xbuf = "{2ACECADE-0BC7-4c6f-95CF-A221CC161B52}"
        Dim rsvRegKey As Microsoft.Win32.RegistryKey
        ' Adds 10 if the first key exists or 20 if only the second does, so 1 means neither was
        ' found.
        rsvRegKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(xtmp, False)
        If Not rsvRegKey Is Nothing Then
            rsvRegKey.Close()
            Echeckreturn = Echeckreturn + 10
        Else
            rsvRegKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("CLSID\" & xbuf, False)
            If Not rsvRegKey Is Nothing Then
                rsvRegKey.Close()
                Echeckreturn = Echeckreturn + 20
            Else
                xtmp = CStr(Echeckreturn)
                Debug.Print(xtmp)
            End If
        End If
    End Sub
    ' ESTART インストール判定ロジック end

    End Class
