Imports System.Reflection

''' <summary>
''' Answers the program's message boxes in turn (OK once the given answers run out) and keeps
''' their texts. Under Mono a message box is a modal form, and this timer ticks inside its loop.
''' </summary>
Friend Class MsgBoxes
	Implements IDisposable
	Public ReadOnly Texts As New List(Of String)
	Private ReadOnly Answers As Queue(Of DialogResult)
	Private WithEvents Timer1 As New Timer With {.Interval = 50}

	Public Sub New(ByVal ParamArray Answers() As DialogResult)
		Me.Answers = New Queue(Of DialogResult)(Answers)
		Timer1.Start()
	End Sub

	Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
		For Each Box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
			If Box.GetType().Name = "MessageBoxForm" AndAlso Box.DialogResult = DialogResult.None Then
				Texts.Add(CStr(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box)))
				Box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
			End If
		Next
	End Sub

	Public Sub Dispose() Implements IDisposable.Dispose
		Timer1.Dispose()
	End Sub
End Class
