' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility), which is not
' to be had here. It holds only what Form1 calls.
Namespace Microsoft.VisualBasic.Compatibility.VB6
	Public Module ListBoxSupport
		''' <summary>
		''' The text that the list box shows for the item at Index.
		''' </summary>
		Public Function GetItemString(ByVal LB As ListBox, ByVal Index As Integer) As String
			Return LB.GetItemText(LB.Items(Index))
		End Function
	End Module
End Namespace
