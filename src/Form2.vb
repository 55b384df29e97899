''' <summary>
''' The add/change dialog: 追加 opens it with lstIdx -1 and both boxes empty, 変更 with the
''' selected row. OK writes the pair into Form1's lists; セット saves them.
''' </summary>
Friend Class Form2
	Inherits System.Windows.Forms.Form
	Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		If lstIdx >= 0 Then
			Text1.Text = Form1.List1.Items(lstIdx)
			Text2.Text = Form1.List2.Items(lstIdx)
		End If
		
	End Sub
	Private Sub OK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OK.Click
		
		If Text1.Text = "" Or Text2.Text = "" Then
			MsgBox("コピー元PATHとコピー先PATHを入力してください")
			Exit Sub
		End If
		If lstIdx < 0 Then
			Form1.List1.Items.Add(Text1.Text)
			Form1.List2.Items.Add(Text2.Text)
		Else
			Form1.List1.Items(lstIdx) = Text1.Text
			Form1.List2.Items(lstIdx) = Text2.Text
		End If
		Me.Close()
		
	End Sub
	Private Sub Cancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cancel.Click
		
		Me.Close()
		
	End Sub
End Class
