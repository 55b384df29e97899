' Stand-in for the Windows shell32 and kernel32 API (ShellExecute, ShellExecuteEx,
' WaitForSingleObject, CloseHandle), which is not to be had here. It holds only
' what Form1 calls. A .bat file is run by a plain stand-in for the command interpreter that knows
' just the lines Form1 writes; SCHTASKS keeps its tasks, one line each, in SchTasks.txt beside the
' .bat file, standing in for the Task Scheduler.
Namespace WindowsApi
	Public Module Kernel32
		Public Const INFINITE As Integer = -1

		''' <summary>
		''' Waits for a run that ShellExecuteEx started. It returns 0 when the run has ended and
		''' 258 (WAIT_TIMEOUT) when dwMilliseconds passed first.
		''' </summary>
		Public Function WaitForSingleObject(ByVal hHandle As IntPtr, ByVal dwMilliseconds As Integer) As Integer
			Return If(Runs(hHandle).Join(dwMilliseconds), 0, 258)
		End Function

		Public Function CloseHandle(ByVal hObject As IntPtr) As Boolean
			Return Runs.Remove(hObject)
		End Function
	End Module

	Public Module Shell32
		Public Const SEE_MASK_NOCLOSEPROCESS As Integer = &H40

		Public Structure SHELLEXECUTEINFO
			Public cbSize As Integer
			Public fMask As Integer
			Public hwnd As Integer
			Public lpVerb As String
			Public lpFile As String
			Public lpDirectory As String
			Public nShow As Integer
			Public hProcess As IntPtr
		End Structure

		''' <summary>
		''' The runs that ShellExecuteEx started, each on its own thread as a started program runs in
		''' its own process, by the handle it gave out.
		''' </summary>
		Friend ReadOnly Runs As New Dictionary(Of IntPtr, Threading.Thread)

		''' <summary>
		''' Does what ShellExecute does, but returns once the run has started. With
		''' SEE_MASK_NOCLOSEPROCESS, hProcess is set to a handle for WaitForSingleObject.
		''' </summary>
		Public Function ShellExecuteEx(ByRef lpExecInfo As SHELLEXECUTEINFO) As Boolean
			Dim Info As SHELLEXECUTEINFO = lpExecInfo
			If Not File.Exists(FindFile(Info.lpFile, Info.lpDirectory)) Then
				Return False
			End If
			Dim Run As New Threading.Thread(Sub() ShellExecute(Info.hwnd, Info.lpVerb, Info.lpFile, vbNullChar, Info.lpDirectory, Info.nShow))
			Run.Start()
			If (Info.fMask And SEE_MASK_NOCLOSEPROCESS) <> 0 Then
				lpExecInfo.hProcess = New IntPtr(Run.ManagedThreadId)
				Runs(lpExecInfo.hProcess) = Run
			End If
			Return True
		End Function

		''' <summary>
		''' Finds lpFile in lpDirectory (the working directory when that is empty) and runs a .bat
		''' file or hands any other file to the system's opener. It returns a value over 32 on
		''' success and a Windows error code on failure: 2 not found, 5 access denied, 31 no opener.
		''' </summary>
		Public Function ShellExecute(ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
			Dim FilePath As String = FindFile(lpFile, lpDirectory)
			If Not File.Exists(FilePath) Then
				Return 2
			End If
			Try
				If LCase(Path.GetExtension(FilePath)) = ".bat" Then
					RunBatch(FilePath)
				Else
					' xdg-open is the system's opener here. Mono's own shell execute never reaches it
					' for a file that is not a program.
					Process.Start("xdg-open", """" & FilePath & """")
				End If
			Catch ex As ComponentModel.Win32Exception
				Return 31
			Catch ex As Exception
				Return 5
			End Try
			Return 42
		End Function

		''' <summary>
		''' The full path of lpFile in lpDirectory, or in the working directory when that is empty.
		''' </summary>
		Private Function FindFile(ByVal lpFile As String, ByVal lpDirectory As String) As String
			If lpDirectory = "" Or lpDirectory = vbNullChar Then
				lpDirectory = CurDir()
			End If
			Return Path.GetFullPath(Path.Combine(LocalPath(lpDirectory), LocalPath(lpFile)))
		End Function

		''' <summary>
		''' "\" is the path separator in the program's paths and in the lines it writes.
		''' </summary>
		Private Function LocalPath(ByVal WinPath As String) As String
			Return Replace(WinPath, "\", Path.DirectorySeparatorChar)
		End Function

		''' <summary>
		''' Runs the lines Form1 writes: RD "x" /S/Q, XCOPY "src\*.*" "dst" /S/E/C/I/Q/Y,
		''' SCHTASKS /CREATE /TN name ... /F and SCHTASKS /DELETE /TN name /F.
		''' </summary>
		Private Sub RunBatch(ByVal BatPath As String)
			Dim Cmdline, Words(), Quoted() As String
			Dim TaskFile As String = Path.Combine(Path.GetDirectoryName(BatPath), "SchTasks.txt")
			For Each Cmdline In File.ReadAllLines(BatPath)
				Cmdline = Replace(Cmdline, "%%", "%")
				Words = Split(Trim(Cmdline), " ")
				' Quoted arguments stand at the odd places once the line is split at the quotes.
				Quoted = Split(Cmdline, """")
				Select Case UCase(Words(0))
					Case "RD"
						If Directory.Exists(LocalPath(Quoted(1))) Then
							Directory.Delete(LocalPath(Quoted(1)), True)
						End If
					Case "XCOPY"
						CopyTree(Path.GetDirectoryName(LocalPath(Quoted(1))), LocalPath(Quoted(3)))
					Case "SCHTASKS"
						Dim Tasks As New List(Of String)
						If File.Exists(TaskFile) Then
							Tasks.AddRange(File.ReadAllLines(TaskFile))
						End If
						' /F replaces a task of the same name, so both actions first remove it.
						Tasks.RemoveAll(Function(Task) TaskName(Task) = TaskName(Cmdline))
						If UCase(Words(1)) = "/CREATE" Then
							Tasks.Add(Cmdline)
						End If
						File.WriteAllLines(TaskFile, Tasks)
				End Select
			Next
		End Sub

		''' <summary>
		''' The name after /TN in a SCHTASKS line.
		''' </summary>
		Private Function TaskName(ByVal Cmdline As String) As String
			Dim Words() As String = Split(Trim(Cmdline), " ")
			Return Words(Array.IndexOf(Words, "/TN") + 1)
		End Function

		''' <summary>
		''' Copies every file and folder, empty ones too, of FromDir into ToDir, creating it and
		''' overwriting.
		''' </summary>
		Private Sub CopyTree(ByVal FromDir As String, ByVal ToDir As String)
			Directory.CreateDirectory(ToDir)
			For Each FromFile As String In Directory.GetFiles(FromDir)
				File.Copy(FromFile, Path.Combine(ToDir, Path.GetFileName(FromFile)), True)
			Next
			For Each SubDir As String In Directory.GetDirectories(FromDir)
				CopyTree(SubDir, Path.Combine(ToDir, Path.GetFileName(SubDir)))
			Next
		End Sub
	End Module
End Namespace
