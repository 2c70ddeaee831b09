' Adds type-ahead completion and case correction to the form's combo boxes through their key, text
' and focus events, all sharing one AutoComplete flag gated by AutoCompleteSetting. KeyPress
' handlers turn the flag off for Delete, Backspace and Escape and back on for other keys. While
' the flag is on, TextChanged handlers append the rest of the first item whose start matches the
' typed text and select that appended part. Leave handlers replace the text with an item's
' spelling when it matches exactly, ignoring case and outer spaces.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form33
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public WithEvents Combo5 As System.Windows.Forms.ComboBox
	Public WithEvents Combo4 As System.Windows.Forms.ComboBox
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
	Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
	Friend WithEvents Button7 As System.Windows.Forms.Button
	Friend WithEvents Button4 As System.Windows.Forms.Button
	Friend WithEvents Button3 As System.Windows.Forms.Button
	Friend WithEvents Button21 As System.Windows.Forms.Button
	Friend WithEvents Button22 As System.Windows.Forms.Button
	Friend WithEvents Button19 As System.Windows.Forms.Button
	Friend WithEvents Button20 As System.Windows.Forms.Button
	Friend WithEvents Button18 As System.Windows.Forms.Button
	Friend WithEvents Button17 As System.Windows.Forms.Button
	Friend WithEvents BindingSource2 As System.Windows.Forms.BindingSource
	Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
	Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
	Friend WithEvents MonthView1 As System.Windows.Forms.MonthCalendar
#End Region

	''' <summary>
	''' Turning AutoComplete off for Delete (127), Backspace (8) or Escape (27) lets the user erase
	''' a suggested tail without the next TextChanged appending it again. Any other key re-enables
	''' completion only when AutoCompleteSetting is True. With a blank box the flag is left as it
	''' was.
	''' </summary>
	Private Sub combo5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo5.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Combo5.Text) <> "" Then
			If KeyAscii = 127 Or KeyAscii = System.Windows.Forms.Keys.Back Or KeyAscii = System.Windows.Forms.Keys.Escape Then
				AutoComplete = False
			Else
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
		' The character is written back unchanged; a key code of 0 is marked handled so it never
		' reaches the box.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' On leaving, a text such as " apple " becomes "Apple" when that item exists, since both sides
	''' are trimmed and upper-cased before comparing; text with no matching item is left as typed.
	''' </summary>
	Private Sub combo5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo5.Leave
		Dim K As Short
		Dim i As Short
		Dim Itemnum As Short
		Itemnum = Combo5.Items.Count
		If Trim(Combo5.Text) <> "" Then
			If AutoCompleteSetting = True Then
				' Writing Text below raises TextChanged; clearing the flag first keeps that nested
				' event from completing again.
				AutoComplete = False
				For K = 0 To Itemnum - 1
					If UCase(Trim(Combo5.Text)) = UCase(Trim(VB6.GetItemString(Combo5, K))) Then
						Combo5.Text = Trim(VB6.GetItemString(Combo5, K))
						' Setting K to the count ends the loop at the first match, because Next
						' then steps K past Itemnum - 1.
						K = Itemnum
					End If
				Next 
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Example with item "Apple" and typed "ap": Left("Apple", 2) is "Ap", which matches "AP"
	''' ignoring case. Then ln = 5, Ln3 = 2 and i = 3, the text becomes "ap" &amp; "ple" = "apple",
	''' and characters 2 to 4 are selected. The next keystroke therefore replaces the suggestion
	''' rather than adding to it.
	''' </summary>
	Private Sub Combo5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo5.TextChanged
		Dim K As Short
		Dim i As Short
		Dim Itemnum As Short
		Dim ln As Short
		Dim Ln3 As Short
		Itemnum = Combo5.Items.Count
		If Trim(Combo5.Text) <> "" Then
			If AutoComplete = True Then
				' The assignment to Text below re-enters this handler; with the flag cleared, that
				' inner call skips the search, so the append is not repeated.
				AutoComplete = False
				For K = 0 To Itemnum - 1
					' The typed part is compared untrimmed while the prefix length uses the
					' trimmed length, so typed text with leading or trailing spaces never matches.
					If UCase(Combo5.Text) = UCase(VB.Left(VB6.GetItemString(Combo5, K), Len(Trim(Combo5.Text)))) Then
						ln = Len(VB6.GetItemString(Combo5, K))
						Ln3 = Len(Combo5.Text)
						i = ln - Ln3
						Combo5.Text = Combo5.Text & VB.Right(VB6.GetItemString(Combo5, K), i)
						' The user's typed characters keep their own case; only the appended tail
						' comes from the item.
						Combo5.SelectionStart = Ln3
						Combo5.SelectionLength = i
						K = Itemnum
					End If
				Next 
				' Completion is restored only when the global setting allows it, so turning
				' AutoCompleteSetting off leaves the flag False after the first completion.
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Same key rule as for Combo5, applied to Combo4's text.
	''' </summary>
	Private Sub combo4_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo4.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Combo4.Text) <> "" Then
			If KeyAscii = 127 Or KeyAscii = System.Windows.Forms.Keys.Back Or KeyAscii = System.Windows.Forms.Keys.Escape Then
				AutoComplete = False
			Else
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Same exact-match case correction as for Combo5, run when focus leaves Combo4.
	''' </summary>
	Private Sub combo4_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.Leave
		Dim K As Short
		Dim i As Short
		Dim Itemnum As Short
		Itemnum = Combo4.Items.Count
		If Trim(Combo4.Text) <> "" Then
			If AutoCompleteSetting = True Then
				AutoComplete = False
				For K = 0 To Itemnum - 1
					If UCase(Trim(Combo4.Text)) = UCase(Trim(VB6.GetItemString(Combo4, K))) Then
						Combo4.Text = Trim(VB6.GetItemString(Combo4, K))
						K = Itemnum
					End If
				Next 
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Same prefix completion as for Combo5: the first item in list order wins, and the appended
	''' tail is selected.
	''' </summary>
	Private Sub Combo4_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo4.TextChanged
		Dim K As Short
		Dim i As Short
		Dim Itemnum As Short
		Dim ln As Short
		Dim Ln3 As Short
		Itemnum = Combo4.Items.Count
		If Trim(Combo4.Text) <> "" Then
			If AutoComplete = True Then
				AutoComplete = False
				For K = 0 To Itemnum - 1
					If UCase(Combo4.Text) = UCase(VB.Left(VB6.GetItemString(Combo4, K), Len(Trim(Combo4.Text)))) Then
						ln = Len(VB6.GetItemString(Combo4, K))
						Ln3 = Len(Combo4.Text)
						i = ln - Ln3
						Combo4.Text = Combo4.Text & VB.Right(VB6.GetItemString(Combo4, K), i)
						Combo4.SelectionStart = Ln3
						Combo4.SelectionLength = i
						K = Itemnum
					End If
				Next 
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Same key rule as for Combo5, applied to Combo3's text.
	''' </summary>
	Private Sub combo3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo3.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Combo3.Text) <> "" Then
			If KeyAscii = 127 Or KeyAscii = System.Windows.Forms.Keys.Back Or KeyAscii = System.Windows.Forms.Keys.Escape Then
				AutoComplete = False
			Else
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Same exact-match case correction as for Combo5, run when focus leaves Combo3.
	''' </summary>
	Private Sub combo3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.Leave
		Dim K As Short
		Dim i As Short
		Dim Itemnum As Short
		Itemnum = Combo3.Items.Count
		If Trim(Combo3.Text) <> "" Then
			If AutoCompleteSetting = True Then
				AutoComplete = False
				For K = 0 To Itemnum - 1
					If UCase(Trim(Combo3.Text)) = UCase(Trim(VB6.GetItemString(Combo3, K))) Then
						Combo3.Text = Trim(VB6.GetItemString(Combo3, K))
						K = Itemnum
					End If
				Next 
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Same prefix completion as for Combo5, applied to Combo3; for an empty or whitespace-only
	''' text nothing is searched.
	''' </summary>
	Private Sub Combo3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.TextChanged
		Dim K As Short
		Dim i As Short
		Dim Itemnum As Short
		Dim ln As Short
		Dim Ln3 As Short
		Itemnum = Combo3.Items.Count
		If Trim(Combo3.Text) <> "" Then
			If AutoComplete = True Then
				AutoComplete = False
				For K = 0 To Itemnum - 1
					If UCase(Combo3.Text) = UCase(VB.Left(VB6.GetItemString(Combo3, K), Len(Trim(Combo3.Text)))) Then
						ln = Len(VB6.GetItemString(Combo3, K))
						Ln3 = Len(Combo3.Text)
						i = ln - Ln3
						Combo3.Text = Combo3.Text & VB.Right(VB6.GetItemString(Combo3, K), i)
						Combo3.SelectionStart = Ln3
						Combo3.SelectionLength = i
						K = Itemnum
					End If
				Next 
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Same key rule as for the other combos, applied to Combo2's text.
	''' </summary>
	Private Sub Combo2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Combo2.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Combo2.Text) <> "" Then
			If KeyAscii = 127 Or KeyAscii = System.Windows.Forms.Keys.Back Or KeyAscii = System.Windows.Forms.Keys.Escape Then
				AutoComplete = False
			Else
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Same exact-match case correction, applied to Combo2; AutoComplete is True again afterwards
	''' because the outer check already required AutoCompleteSetting to be True.
	''' </summary>
	Private Sub Combo2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.Leave
		Dim K As Short
		Dim i As Short
		Dim Itemnum As Short
		Itemnum = Combo2.Items.Count
		If Trim(Combo2.Text) <> "" Then
			If AutoCompleteSetting = True Then
				AutoComplete = False
				For K = 0 To Itemnum - 1
					If UCase(Trim(Combo2.Text)) = UCase(Trim(VB6.GetItemString(Combo2, K))) Then
						Combo2.Text = Trim(VB6.GetItemString(Combo2, K))
						K = Itemnum
					End If
				Next 
				If AutoCompleteSetting = True Then
					AutoComplete = True
				End If
			End If
		End If
	End Sub
End Class
