Module Module1
	''' <summary>
	''' The row that Form2 edits: -1 from 追加, the selected row from 変更.
	''' </summary>
	Public lstIdx As Short
	''' <summary>
	''' Set by ESTART_InsChech and read by Form1_Load and ESTART_Install.
	''' </summary>
	Public Echeckreturn As Short
End Module
