''' <summary>
''' Each job of the window, through Form1's default instance as the program starts it, its buttons,
''' the BkupList beside the program and the stand-ins in stubs/.
''' </summary>
Public Class Form1Tests
	Implements IDisposable
	''' <summary>
	''' The program's own folder, where the tests put BkupList and read Loghis.txt, SchTasks.txt and
	''' the help page.
	''' </summary>
	Private ReadOnly ProgramDir As String = BackupCopyX.My.Application.Info.DirectoryPath
	''' <summary>
	''' A separate scratch folder for each test instance; the GUID in the name keeps tests from
	''' sharing source or destination trees.
	''' </summary>
	Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "BackupCopyXTests" & Guid.NewGuid().ToString("N"))

	Public Sub New()
		Environment.CurrentDirectory = ProgramDir
		' The log and task files are removed so that the line counts and task asserts of each test
		' see only that test's runs.
		For Each Name As String In {"Loghis.txt", "SchTasks.txt"}
			File.Delete(ProgramFile(Name))
		Next
		Directory.CreateDirectory(Work)
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		' Clearing the default instance makes the next access to Form1 build a new window instead
		' of reusing this test's one.
		BackupCopyX.My.MyProject.Forms.Form1 = Nothing
		Directory.Delete(Work, True)
	End Sub

	Private Function ProgramFile(ByVal Name As String) As String
		Return Path.Combine(ProgramDir, Name)
	End Function

	''' <summary>
	''' Writes BkupList and opens the window.
	''' </summary>
	Private Function Start(ByVal ParamArray Lines() As String) As Form1
		' BkupList is written before the window is shown because the tests expect the window to
		' have read it once Show returns: the first line is the header, then source and
		' destination lines alternate.
		File.WriteAllLines(ProgramFile("BkupList"), Lines)
		Dim F As Form1 = BackupCopyX.My.MyProject.Forms.Form1
		F.Show()
		Return F
	End Function

	''' <summary>
	''' A start time half an hour away, so that the start does not run the scheduled copy.
	''' </summary>
	Private Function Later() As String
		' For example, at 23:45:10 this gives 00:15:10, as the format keeps only the time of day.
		Return Format(Now.AddMinutes(30), "HH:mm:ss")
	End Function

	''' <summary>
	''' Makes a folder under Work holding the given files.
	''' </summary>
	Private Function Folder(ByVal Name As String, ByVal ParamArray Files() As String) As String
		Dim Dir As String = Path.Combine(Work, Name)
		Directory.CreateDirectory(Dir)
		For Each FileName As String In Files
			' The parent is created for each file, so a name such as "sub/b.txt" also makes the
			' sub folder; each file holds its own name as text.
			Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Dir, FileName)))
			File.WriteAllText(Path.Combine(Dir, FileName), FileName)
		Next
		Return Dir
	End Function

	Private Function Tree(ByVal Dir As String) As String()
		' Paths come back relative to Dir and sorted, with the platform's separator: for Dir
		' ".../dst1" the file ".../dst1/sub/b.txt" gives "sub/b.txt".
		Return Directory.GetFiles(Dir, "*", SearchOption.AllDirectories).Select(Function(F) F.Substring(Dir.Length + 1)).OrderBy(Function(F) F).ToArray()
	End Function

	Private Function Items(ByVal List As ListBox) As String()
		Return List.Items.Cast(Of String)().ToArray()
	End Function

	Private Function LogLines() As Integer
		' Blank lines are not counted, so the total does not depend on trailing empty lines in the
		' log.
		Return File.ReadAllLines(ProgramFile("Loghis.txt")).Count(Function(L) L <> "")
	End Function

	''' <summary>
	''' The message loop runs until Done is true or Seconds have passed, so Form1's timer and the
	''' MsgBoxes timer both get to tick.
	''' </summary>
	Private Sub Pump(ByVal Done As Func(Of Boolean), ByVal Seconds As Integer)
		Dim Limit As Date = Now.AddSeconds(Seconds)
		Do Until Done() Or Now > Limit
			Application.DoEvents()
			Threading.Thread.Sleep(20)
		Loop
	End Sub

	<Fact>
	Public Sub StartReadsBkupList()
		' With header "2N02:30:00" the time after the two code characters goes to Text1, and the
		' code "2" shows as RadioButton3.
		Dim F As Form1 = Start("2N02:30:00", "/a", "/b", "/c", "/d")
		Assert.Equal({"/a", "/c"}, Items(F.List1))
		Assert.Equal({"/b", "/d"}, Items(F.List2))
		Assert.Equal(0, F.List1.SelectedIndex)
		Assert.Equal(0, F.List2.SelectedIndex)
		Assert.Equal("02:30:00", F.Text1.Text)
		Assert.True(F.RadioButton3.Checked)
		Assert.True(F.Touroku.Enabled)

		' A list saved with every pair deleted holds only the header, and the window still opens.
		BackupCopyX.My.MyProject.Forms.Form1 = Nothing
		' After clearing the default instance, Start builds a new window from a list that holds
		' only the header.
		Assert.True(Start("0N02:30:00").Visible)
	End Sub

	<Fact>
	Public Sub AddRefusesAnEmptyFieldThenAddsThePair()
		Dim F As Form1 = Start("0N00:00:00", "/a", "/b")
		F.Tsuika.PerformClick()
		Dim F2 As Form2 = BackupCopyX.My.MyProject.Forms.Form2
		Assert.Equal("", F2.Text1.Text)
		F2.Text1.Text = "/c"
		Using Boxes As New MsgBoxes()
			' With Text2 still empty, OK shows the message and leaves the dialog open.
			F2.OK.PerformClick()
			Assert.Equal({"コピー元PATHとコピー先PATHを入力してください"}, Boxes.Texts)
		End Using
		Assert.True(F2.Visible)
		F2.Text2.Text = "/d"
		F2.OK.PerformClick()
		' The second OK closes the dialog, and the closed form is disposed.
		Assert.True(F2.IsDisposed)
		Assert.Equal({"/a", "/c"}, Items(F.List1))
		Assert.Equal({"/b", "/d"}, Items(F.List2))
	End Sub

	<Fact>
	Public Sub ChangeNeedsARowThenReplacesIt()
		Dim F As Form1 = Start("0N00:00:00", "/a", "/b", "/c", "/d")
		' With no row selected, 変更 refuses with a message and opens no dialog.
		F.List1.ClearSelected()
		Using Boxes As New MsgBoxes()
			F.Henkou.PerformClick()
			Assert.Equal({"コピー元PATHを選択してください"}, Boxes.Texts)
		End Using
		F.List1.SelectedIndex = 1
		F.Henkou.PerformClick()
		Dim F2 As Form2 = BackupCopyX.My.MyProject.Forms.Form2
		Assert.Equal("/c", F2.Text1.Text)
		Assert.Equal("/d", F2.Text2.Text)
		F2.Text2.Text = "/e"
		F2.OK.PerformClick()
		Assert.Equal({"/a", "/c"}, Items(F.List1))
		Assert.Equal({"/b", "/e"}, Items(F.List2))
	End Sub

	<Fact>
	Public Sub DeleteAsksThenRemovesThePair()
		Dim F As Form1 = Start("0N00:00:00", "/a", "/b", "/c", "/d")
		F.List1.ClearSelected()
		F.List1.SelectedIndex = 1
		' The first deletion is answered with Cancel and keeps the pair; the second is answered
		' with OK and removes "/c" and "/d".
		Using Boxes As New MsgBoxes(DialogResult.Cancel, DialogResult.OK)
			F.Sakuzyo.PerformClick()
			Assert.Equal({"/a", "/c"}, Items(F.List1))
			F.Sakuzyo.PerformClick()
			Assert.Equal(2, Boxes.Texts.Count)
		End Using
		Assert.Equal({"/a"}, Items(F.List1))
		Assert.Equal({"/b"}, Items(F.List2))
	End Sub

	<Fact>
	Public Sub SetChecksTheTimeThenSavesThePairsUnderTheHeader()
		Dim F As Form1 = Start("0N02:30:00", "/a", "/b")
		F.List1.Items.Add("/c")
		F.List2.Items.Add("/d")
		F.Text1.Text = "2:30"
		Using Boxes As New MsgBoxes()
			F.Setto.PerformClick()
			' "2:30" is not in the HH:mm:ss form, so the list file is left as it was.
			Assert.Equal({"開始時間のﾌｫｰﾏｯﾄを見直し再入力してください。"}, Boxes.Texts)
		End Using
		Assert.Equal({"0N02:30:00", "/a", "/b"}, File.ReadAllLines(ProgramFile("BkupList")))
		F.Text1.Text = "02:30:00"
		F.Setto.PerformClick()
		Assert.Equal({"0N02:30:00", "/a", "/b", "/c", "/d"}, File.ReadAllLines(ProgramFile("BkupList")))
	End Sub

	<Fact>
	Public Sub RunNowReplacesEveryDestinationTree()
		Dim Src1 As String = Folder("src1", "a.txt", "sub/b.txt")
		Dim Dst1 As String = Folder("dst1", "stale.txt")
		Dim Src2 As String = Folder("src2", "c.txt")
		Dim F As Form1 = Start("0N00:00:00", Src1, Dst1, Src2, Folder("dst2"))
		' Answering Cancel to the confirmation copies nothing and leaves 実行 enabled.
		Using Boxes As New MsgBoxes(DialogResult.Cancel)
			F.Zikkou.PerformClick()
			Assert.Equal({"開始します。よろしいですか。"}, Boxes.Texts)
		End Using
		Assert.True(F.Zikkou.Enabled)
		Assert.Equal({"stale.txt"}, Tree(Dst1))

		' No row is selected after the selected one is deleted.
		F.List1.ClearSelected()
		Using Boxes As New MsgBoxes()
			F.Zikkou.PerformClick()
			Assert.Equal({"開始します。よろしいですか。", "終了しました"}, Boxes.Texts)
		End Using
		' stale.txt is gone, so each destination is emptied before the source tree is copied in.
		Assert.Equal({"a.txt", "sub/b.txt"}, Tree(Dst1))
		Assert.Equal({"c.txt"}, Tree(Path.Combine(Work, "dst2")))
		' Two pairs were copied, and the log now holds two non-blank lines.
		Assert.Equal(2, LogLines())

		' With the first source gone, the run stops with the missing-source message and 実行 is
		' enabled again.
		Directory.Delete(Src1, True)
		Using Boxes As New MsgBoxes()
			F.Zikkou.PerformClick()
			Assert.Equal("コピー元のファイルまたはディレクトリがみつかりません。見なおしてください。", Boxes.Texts.Last())
		End Using
		Assert.True(F.Zikkou.Enabled)
	End Sub

	<Fact>
	Public Sub RecoveryCopiesTheSelectedDestinationBack()
		Dim Src1 As String = Folder("src1", "a.txt")
		Dim Src2 As String = Folder("src2", "new.txt")
		Dim F As Form1 = Start("0N00:00:00", Src1, Folder("dst1", "x.txt"), Src2, Folder("dst2", "old.txt", "sub/o.txt"))
		' Option4 chooses recovery, and the column labels swap.
		F.Option4.PerformClick()
		Assert.Equal("ｺﾋﾟｰ先PATH", F.Label3.Text)
		Assert.Equal("ｺﾋﾟｰ元PATH", F.Label4.Text)
		F.List1.ClearSelected()
		F.List1.SelectedIndex = 1
		Using New MsgBoxes()
			F.Zikkou.PerformClick()
		End Using
		Assert.Equal({"old.txt", "sub/o.txt"}, Tree(Src2))
		' Only the selected row is copied back: src2 gets dst2's tree in place of new.txt, and
		' src1 keeps its file.
		Assert.Equal({"a.txt"}, Tree(Src1))

		' A source with the documents marker stands for My Documents, which recovery copies to.
		' The backup is found, and My Documents, which is not here, is the missing destination.
		F.List1.Items.Add(Folder("ﾏｲﾄﾞｷｭﾒﾝﾄ", "doc.txt"))
		F.List2.Items.Add(Src2)
		F.List1.ClearSelected()
		F.List1.SelectedIndex = 2
		Using Boxes As New MsgBoxes()
			F.Zikkou.PerformClick()
			Assert.Equal("コピー先のディレクトリがみつかりません。見なおしてください。", Boxes.Texts.Last())
		End Using
		Assert.Equal({"doc.txt"}, Tree(Path.Combine(Work, "ﾏｲﾄﾞｷｭﾒﾝﾄ")))
	End Sub

	<Fact>
	Public Sub TimerCopiesInsideTheStartMinute()
		Dim Dst As String = Folder("dst")
		Dim F As Form1 = Start("0N" & Later(), Folder("src", "a.txt"), Dst)
		F.Option2.PerformClick()
		' A short interval makes the timer tick often enough for the pump to see the copy within
		' seconds.
		F.Timer1.Interval = 100
		' A start time at minute 59 ends its minute at the next hour.
		F.Text1.Text = If(Now.Hour = 11, "10:59:00", "11:59:00")
		Using Boxes As New MsgBoxes()
			F.Zikkou.PerformClick()
			Assert.True(F.Timer1.Enabled)
			Pump(Function() False, 1)
			Assert.Empty(Tree(Dst))
			Assert.Equal({"開始します。よろしいですか。"}, Boxes.Texts)

			' Moving the start time to now puts the current moment inside the start minute, so the
			' next tick runs the copy.
			F.Text1.Text = Format(Now, "HH:mm:ss")
			Pump(Function() Boxes.Texts.Count > 1, 20)
			F.Timer1.Enabled = False
			Assert.Equal("終了しました", Boxes.Texts(1))
		End Using
		Assert.Equal({"a.txt"}, Tree(Dst))
	End Sub

	<Fact>
	Public Sub RegisterChecksTheTimeThenAddsTheWeeklyTask()
		Dim F As Form1 = Start("0N00:00:00", "/a", "/b")
		F.RadioButton2.PerformClick()
		F.Text1.Text = "2:30"
		Using Boxes As New MsgBoxes()
			F.Touroku.PerformClick()
			' A bad time again stops registration before any task or list change.
			Assert.Equal("開始時間のﾌｫｰﾏｯﾄを見直し再入力してください。", Boxes.Texts.Last())
		End Using
		Assert.False(File.Exists(ProgramFile("SchTasks.txt")))
		Assert.Equal({"0N00:00:00", "/a", "/b"}, File.ReadAllLines(ProgramFile("BkupList")))

		F.Text1.Text = "02:30:00"
		Using New MsgBoxes()
			F.Touroku.PerformClick()
		End Using
		' Registration rewrites the header as "1A" plus the time, keeps the pairs, and leaves a
		' single weekly task named Bkupc.
		Assert.Equal({"1A02:30:00", "/a", "/b"}, File.ReadAllLines(ProgramFile("BkupList")))
		Assert.Contains("/TN Bkupc /SC WEEKLY /ST 02:30:00 ", File.ReadAllLines(ProgramFile("SchTasks.txt")).Single())
	End Sub

	<Fact>
	Public Sub UnregisterResetsTheHeaderAndRemovesTheTask()
		Dim Time As String = Later()
		' The start time is half an hour away, so the "2A" header does not run the copy when the
		' window opens.
		Dim F As Form1 = Start("2A" & Time, "/a", "/b")
		Using New MsgBoxes()
			F.Touroku.PerformClick()
			Assert.Single(File.ReadAllLines(ProgramFile("SchTasks.txt")))
			F.Kaizyo.PerformClick()
		End Using
		' Removal resets the header to "0N" with the same time and leaves the task file with no
		' lines.
		Assert.Equal({"0N" & Time, "/a", "/b"}, File.ReadAllLines(ProgramFile("BkupList")))
		Assert.Empty(File.ReadAllLines(ProgramFile("SchTasks.txt")))
	End Sub

	<Fact>
	Public Sub ScheduledStartCopiesEveryPairAndCloses()
		Dim Dst1 As String = Folder("dst1", "old.txt")
		Dim Dst2 As String = Folder("dst2")
		' The MsgBoxes timer starts before the window opens so that a box shown during load would
		' still be answered and recorded.
		Using Boxes As New MsgBoxes()
			Dim F As Form1 = Start("1A" & Format(Now, "HH:mm:ss"), Folder("src1", "a.txt"), Dst1, Folder("src2", "c.txt"), Dst2)
			Assert.True(F.IsDisposed)
			Assert.Empty(Boxes.Texts)
		End Using
		' old.txt survives here, so the scheduled run adds to each destination rather than
		' emptying it.
		Assert.Equal({"a.txt", "old.txt"}, Tree(Dst1))
		Assert.Equal({"c.txt"}, Tree(Dst2))
		Assert.Equal(2, LogLines())
	End Sub

	<Fact>
	Public Sub HelpHandsThePageToTheShell()
		' The system's opener here is touch, so the page's time shows that it was handed on.
		Dim OldPath As String = Environment.GetEnvironmentVariable("PATH")
		Process.Start("ln", "-s /usr/bin/touch " & Path.Combine(Work, "xdg-open")).WaitForExit()
		Environment.SetEnvironmentVariable("PATH", Work & ":" & OldPath)
		Dim Help As String = ProgramFile("bkupToolhelp.htm")
		' An old write time is set first, so that any later time shows the opener touched the
		' page.
		File.SetLastWriteTime(Help, #1/1/2000#)
		Try
			Start("0N00:00:00", "/a", "/b").showh.PerformClick()
			Pump(Function() File.GetLastWriteTime(Help) > #1/1/2000#, 10)
		Finally
			' PATH is restored even when the click or the pump throws.
			Environment.SetEnvironmentVariable("PATH", OldPath)
		End Try
		Assert.True(File.GetLastWriteTime(Help) > #1/1/2000#)
	End Sub
End Class
