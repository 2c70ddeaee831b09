' Handles the list-editing part of the sales form, where a named sale is given its classes, items,
' date ranges, time ranges and weekdays. Each list has an add handler that checks input and skips
' duplicates case-insensitively, and a remove handler that deletes the selected entry or clears
' the list when nothing is picked. Checkboxes are pairs of images where one of the pair is visible
' at a time, and the time handler reads that visibility as state. Choosing a sale in Combo2 resets
' every control, then reloads the stored settings from several SQLite tables over one shared
' connection.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Sales
	Inherits System.Windows.Forms.Form
	Public WithEvents Combo2 As System.Windows.Forms.ComboBox
	Public WithEvents ImgUnOpt2 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt3 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt1 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnOpt4 As System.Windows.Forms.PictureBox
	Public WithEvents TextBox1 As System.Windows.Forms.TextBox
	Public WithEvents ImgUnOpt5 As System.Windows.Forms.PictureBox
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents TextBox2 As System.Windows.Forms.TextBox
	Public WithEvents TextBox3 As System.Windows.Forms.TextBox
	Public WithEvents Combo3 As System.Windows.Forms.ComboBox
	Public WithEvents Command6 As System.Windows.Forms.Button
	Public WithEvents List5 As System.Windows.Forms.ListBox
	Public WithEvents Combo1 As System.Windows.Forms.ComboBox
	Public WithEvents List4 As System.Windows.Forms.ListBox
	''' <summary>
	''' Each ImgChkN/ImgUnChkN pair forms one checkbox: the box counts as ticked while ImgChkN is
	''' visible, and the click handlers below swap which of the two images shows.
	''' </summary>
	Public WithEvents ImgChk9 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk10 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk5 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk6 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk7 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk8 As System.Windows.Forms.PictureBox
	Public WithEvents ImgChk11 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk9 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk10 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk5 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk6 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk7 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk8 As System.Windows.Forms.PictureBox
	Public WithEvents ImgUnChk11 As System.Windows.Forms.PictureBox
	Public WithEvents Text9 As System.Windows.Forms.TextBox

	''' <summary>
	''' Adds every entry of Combo3 to List5 by putting each one into Combo3.Text in turn and reusing
	''' Command6's checks, so entries already in List5 are skipped as usual.
	''' </summary>
	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Dim j As Short
		
		For j = 0 To Combo3.Items.Count - 1
			Combo3.Text = VB6.GetItemString(Combo3, j)
			Call Command6_Click(Command6, New System.EventArgs())
		Next 
		
		' Puts the prompt text back because the loop leaves the last item's name in the combo.
		Combo3.Text = "Select an Item/Service"
	End Sub
	
	
	''' <summary>
	''' Adds the class typed in Combo1 to List4, but only if it is not already listed and it matches
	''' one of Combo1's own entries, both compared trimmed and case-insensitively.
	''' </summary>
	Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
		Dim j As Short
		Dim found As Boolean
		
		If Trim(Combo1.Text) = "" Then Exit Sub
		
		For j = 0 To List4.Items.Count - 1
			' The whole list is scanned even after a match, so `found` only records whether a
			' match exists anywhere.
			If Trim(UCase(VB6.GetItemString(List4, j))) = Trim(UCase(Combo1.Text)) Then
				found = True
			End If
		Next 
		
		If Not found Then
			found = False
			For j = 0 To Combo1.Items.Count - 1
				If Trim(UCase(VB6.GetItemString(Combo1, j))) = Trim(UCase(Combo1.Text)) Then
					found = True
				End If
			Next 
			' Adds the trimmed text as the user typed it, so " shoes " matching the entry "Shoes"
			' is stored as "shoes".
			If found Then List4.Items.Add(Trim(Combo1.Text))
		End If
	End Sub
	
	''' <summary>
	''' Same rules as Command4_Click, applied to items: Combo3 is the source and List5 the target;
	''' Button2_Click calls this once per combo entry.
	''' </summary>
	Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
		Dim j As Short
		Dim found As Boolean
		
		If Trim(Combo3.Text) = "" Then Exit Sub
		
		For j = 0 To List5.Items.Count - 1
			If Trim(UCase(VB6.GetItemString(List5, j))) = Trim(UCase(Combo3.Text)) Then
				found = True
			End If
		Next 
		
		If Not found Then
			found = False
			For j = 0 To Combo3.Items.Count - 1
				If Trim(UCase(VB6.GetItemString(Combo3, j))) = Trim(UCase(Combo3.Text)) Then
					found = True
				End If
			Next 
			If found Then List5.Items.Add(Trim(Combo3.Text))
		End If
	End Sub
	
	''' <summary>
	''' Removes the selected class, or clears all of List4 when the list's Text is blank, which is
	''' how "nothing selected" is treated here.
	''' </summary>
	Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
		Dim position As Short
		
		If Trim(List4.Text) = "" Then
			List4.Items.Clear()
		Else
			position = List4.SelectedIndex
			List4.Items.RemoveAt(position)
		End If
	End Sub
	
	''' <summary>
	''' Same remove-or-clear rule as Command5_Click, for the item list.
	''' </summary>
	Private Sub Command7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command7.Click
		Dim position As Short
		
		If Trim(List5.Text) = "" Then
			List5.Items.Clear()
		Else
			position = List5.SelectedIndex
			List5.Items.RemoveAt(position)
		End If
	End Sub
	
	''' <summary>
	''' Adds a "from - to" date range to List2 after both boxes parse as dates and the start is not
	''' after the end.
	''' </summary>
	Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
		Dim j As Short
		Dim date1, date2 As Date
		Dim found As Boolean
		
		' `Or` does not short-circuit in VB, but both sides are plain string tests, so evaluating
		' both is harmless.
		If Trim(Text6.Text) = "" Or Trim(Text1.Text) = "" Then
			Exit Sub
		End If
		
		If IsDate(Text6.Text) And IsDate(Text1.Text) Then
			date1 = CDate(Text6.Text)
			date2 = CDate(Text1.Text)
			
			' Equal dates pass, so a one-day range such as "5/1 - 5/1" is allowed; a reversed
			' range blanks both boxes before the message.
			If date1 > date2 Then
				Text6.Text = ""
				Text1.Text = ""
				Text6.Focus()
				MsgBox("Please make sure ""from date"" is earlier date than ""to date""", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
				Exit Sub
			End If
			
			For j = 0 To List2.Items.Count - 1
				' The duplicate check rebuilds the same "from - to" string that would be added, so
				' "1/2/2024 - 1/5/2024" entered twice is kept once.
				If Trim(UCase(VB6.GetItemString(List2, j))) = Trim(UCase(Trim(Text6.Text) & " - " & Trim(Text1.Text))) Then
					found = True
				End If
			Next 
			
			If Not found Then
				List2.Items.Add(Trim(Text6.Text) & " - " & Trim(Text1.Text))
			End If
		Else
			' Shown when either box does not parse, and focus always goes to the from-date box
			' even if only the to-date was bad.
			MsgBox("Please enter a date here", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
			Text6.Focus()
		End If
	End Sub
	
	''' <summary>
	''' Same remove-or-clear rule, for the date-range list.
	''' </summary>
	Private Sub Command9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command9.Click
		Dim position As Short
		
		If Trim(List2.Text) = "" Then
			List2.Items.Clear()
		Else
			position = List2.SelectedIndex
			List2.Items.RemoveAt(position)
		End If
	End Sub
	
	''' <summary>
	''' Builds a "h:mm AM - h:mm PM" range from four hour/minute boxes and the two AM/PM checkbox
	''' pairs, then adds it to List3 unless it is already there.
	''' </summary>
	Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
		Dim j As Short
		Dim time1, time2 As String
		Dim ValidTime1, ValidTime2 As Boolean
		Dim found As Boolean
		
		' The boxes are trimmed in place first, so the length limits and the stored text both see
		' the trimmed value.
		Text2.Text = Trim(Text2.Text)
		Text7.Text = Trim(Text7.Text)
		Text9.Text = Trim(Text9.Text)
		Text8.Text = Trim(Text8.Text)
		
		' A valid time needs at most two characters per box, an hour of 1–12 and minutes of 0–59;
		' "0" as an hour or "60" as minutes fails.
		If Len(Text2.Text) <= 2 And Len(Text7.Text) <= 2 Then
			If IsNumeric(Text2.Text) And IsNumeric(Text7.Text) Then
				If CDbl(Text2.Text) > 0 And CDbl(Text7.Text) >= 0 Then
					If CDbl(Text2.Text) <= 12 And CDbl(Text7.Text) <= 59 Then
						ValidTime1 = True
					End If
				End If
			End If
		End If
		
		If Len(Text9.Text) <= 2 And Len(Text8.Text) <= 2 Then
			If IsNumeric(Text9.Text) And IsNumeric(Text8.Text) Then
				If CDbl(Text9.Text) > 0 And CDbl(Text8.Text) >= 0 Then
					If CDbl(Text9.Text) <= 12 And CDbl(Text8.Text) <= 59 Then
						ValidTime2 = True
					End If
				End If
			End If
		End If
		
		If ValidTime1 And ValidTime2 Then
			' Pair 1/2 picks AM or PM for the start time; if ImgChk1 is hidden the time is PM,
			' whatever pair 2 shows.
			If ImgChk1.Visible = True Then
				' Minutes are not padded, so hour "9" and minutes "5" give "9:5 AM". With hour
				' "9", minutes "05", box 1 ticked, then "5", "30" and box 3 unticked, the entry is
				' "9:05 AM - 5:30 PM".
				time1 = Text2.Text & ":" & Text7.Text & " " & ("AM")
			Else
				time1 = Text2.Text & ":" & Text7.Text & " " & ("PM")
			End If
			
			If ImgChk3.Visible = True Then
				time2 = Text9.Text & ":" & Text8.Text & " " & ("AM")
			Else
				time2 = Text9.Text & ":" & Text8.Text & " " & ("PM")
			End If
			
			For j = 0 To List3.Items.Count - 1
				If Trim(UCase(VB6.GetItemString(List3, j))) = Trim(UCase(time1 & " - " & time2)) Then
					found = True
				End If
			Next 
			
			If Not found Then
				List3.Items.Add(time1 & " - " & time2)
			End If
		Else
			
			' Both messages can appear in turn; when both times are bad, focus ends on the to-time
			' hour box.
			If Not ValidTime1 Then
				MsgBox("'" & Text2.Text & " : " & Text7.Text & "' is not a valid time!" & vbLf & "Please input a valid ""from time""!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
				Text2.Focus()
			End If
			
			If Not ValidTime2 Then
				MsgBox("'" & Text9.Text & " : " & Text8.Text & "' is not a valid time!" & vbLf & "Please input a valid ""to time""!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
				Text9.Focus()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Same remove-or-clear rule, for the time-range list.
	''' </summary>
	Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
		Dim position As Short
		
		If Trim(List3.Text) = "" Then
			List3.Items.Clear()
		Else
			position = List3.SelectedIndex
			List3.Items.RemoveAt(position)
		End If
	End Sub
	
	''' <summary>
	''' Clicking a ticked box unticks it by showing its empty image; pairs 1/2 and 3/4 get their
	''' exclusive behaviour from the ImgUnChk handlers below.
	''' </summary>
	Private Sub ImgChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk1.Click
		ImgChk1.Visible = False
		ImgUnChk1.Visible = True
	End Sub
	
	Private Sub ImgChk2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk2.Click
		ImgChk2.Visible = False
		ImgUnChk2.Visible = True
	End Sub
	
	Private Sub ImgChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk3.Click
		ImgChk3.Visible = False
		ImgUnChk3.Visible = True
	End Sub
	
	Private Sub ImgChk4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk4.Click
		ImgChk4.Visible = False
		ImgUnChk4.Visible = True
	End Sub
	
	Private Sub ImgChk5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk5.Click
		ImgChk5.Visible = False
		ImgUnChk5.Visible = True
	End Sub
	
	Private Sub ImgChk6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk6.Click
		ImgChk6.Visible = False
		ImgUnChk6.Visible = True
	End Sub
	
	Private Sub ImgChk7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk7.Click
		ImgChk7.Visible = False
		ImgUnChk7.Visible = True
	End Sub
	
	Private Sub ImgChk8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk8.Click
		ImgChk8.Visible = False
		ImgUnChk8.Visible = True
	End Sub
	
	Private Sub ImgChk9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk9.Click
		ImgChk9.Visible = False
		ImgUnChk9.Visible = True
	End Sub
	
	Private Sub ImgChk10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk10.Click
		ImgChk10.Visible = False
		ImgUnChk10.Visible = True
	End Sub
	
	Private Sub ImgChk11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk11.Click
		ImgChk11.Visible = False
		ImgUnChk11.Visible = True
	End Sub
	
	
	''' <summary>
	''' Ticking box 1 also unticks box 2 and the reverse, so pair 1/2 behaves like an AM/PM radio
	''' pair; pair 3/4 works the same way for the end time.
	''' </summary>
	Private Sub ImgUnChk1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnChk1.Click
		ImgUnChk1.Visible = False
		ImgChk1.Visible = True
		Call ImgChk2_Click(ImgChk2, New System.EventArgs())
	End Sub
	
	Private Sub ImgUnChk2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnChk2.Click
		ImgUnChk2.Visible = False
		ImgChk2.Visible = True
		Call ImgChk1_Click(ImgChk1, New System.EventArgs())
	End Sub
	
	Private Sub ImgUnChk3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnChk3.Click
		ImgUnChk3.Visible = False
		ImgChk3.Visible = True
		Call ImgChk4_Click(ImgChk4, New System.EventArgs())
	End Sub
	
	Private Sub ImgUnChk4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgUnChk4.Click
		ImgUnChk4.Visible = False
		ImgChk4.Visible = True
		Call ImgChk3_Click(ImgChk3, New System.EventArgs())
	End Sub
	
	''' <summary>
	''' Boxes 5 to 11 are independent ticks; the sale loader maps them to Monday through Sunday in
	''' that order.
	''' </summary>
	Private Sub ImgUnChk5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk5.Click
		ImgUnChk5.Visible = False
		ImgChk5.Visible = True
	End Sub
	
	Private Sub ImgUnChk6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk6.Click
		ImgUnChk6.Visible = False
		ImgChk6.Visible = True
	End Sub
	
	Private Sub ImgUnChk7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk7.Click
		ImgUnChk7.Visible = False
		ImgChk7.Visible = True
	End Sub
	
	Private Sub ImgUnChk8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk8.Click
		ImgUnChk8.Visible = False
		ImgChk8.Visible = True
	End Sub
	
	Private Sub ImgUnChk9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk9.Click
		ImgUnChk9.Visible = False
		ImgChk9.Visible = True
	End Sub
	
	Private Sub ImgUnChk10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk10.Click
		ImgUnChk10.Visible = False
		ImgChk10.Visible = True
	End Sub
	
	Private Sub ImgUnChk11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk11.Click
		ImgUnChk11.Visible = False
		ImgChk11.Visible = True
	End Sub
	
	''' <summary>
	''' Clicking the from-date box pops up its calendar.
	''' </summary>
	Private Sub Text6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text6.Click
		MonthView1.Visible = True
	End Sub
	
	''' <summary>
	''' The calendar stays open when focus moves into it, so the user can pick a date; leaving for
	''' anywhere else hides it.
	''' </summary>
	Private Sub Text6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text6.Leave
		If Not (MonthView1.Focused) Then
			MonthView1.Visible = False
		End If
	End Sub
	
	Private Sub Text1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.Click
		MonthView2.Visible = True
	End Sub
	
	Private Sub Text1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.Leave
		If Not (MonthView2.Focused) Then
			MonthView2.Visible = False
		End If
	End Sub
	
	
	''' <summary>
	''' The chosen day is written into the box as its text, which Command1_Click later re-parses
	''' with IsDate.
	''' </summary>
	Private Sub MonthView1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView1.DateSelected
		Text6.Text = MonthView1.SelectionStart.Date
		MonthView1.Visible = False
	End Sub
	
	Private Sub MonthView2_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView2.DateSelected
		Text1.Text = MonthView2.SelectionStart.Date
		MonthView2.Visible = False
	End Sub
	
	''' <summary>
	''' Moves the button down one pixel and back for a pressed look, then runs Button18's handler.
	''' </summary>
	Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
		Button21.Top = Button21.Top + 1
		Pause(0.04)
		Button21.Top = Button21.Top - 1
		Button18_Click(Button18, New System.EventArgs())
	End Sub
	
	Private Sub Combo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedIndexChanged
		
	End Sub
	
	''' <summary>
	''' Resets every list, box and checkbox to defaults, then, if an existing sale name was chosen,
	''' reloads that sale's stored settings into the same controls.
	''' </summary>
	Private Sub Combo2_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo2.SelectedValueChanged
		' Defaults to the layout for a new sale; the buttons are switched only after a stored sale
		' is found.
		Button18.Visible = True
		Button21.Visible = False
		Button17.Visible = False
		Dim buyqty, gpoff As String
		
		List2.Items.Clear() 'And here are cleared with wiping the stuff setters belows
		List3.Items.Clear()
		List4.Items.Clear()
		List5.Items.Clear()
		' Both dates start at today and all four time boxes at "00".
		Text6.Text = Today 'We set date range by today for user custom
		Text1.Text = Today
		Text2.Text = "00"
		Text7.Text = "00"
		Text9.Text = "00"
		Text8.Text = "00"
		ImgChk1.Visible = False 'wipe the stuffs back to default
		ImgUnChk1.Visible = True
		ImgChk2.Visible = False
		ImgUnChk2.Visible = True
		ImgChk3.Visible = False
		ImgUnChk3.Visible = True
		ImgChk4.Visible = False
		ImgUnChk4.Visible = True
		ImgChk5.Visible = False
		ImgUnChk5.Visible = True
		ImgChk6.Visible = False
		ImgUnChk6.Visible = True
		ImgChk7.Visible = False
		ImgUnChk7.Visible = True
		ImgChk8.Visible = False
		ImgUnChk8.Visible = True
		ImgChk9.Visible = False
		ImgUnChk9.Visible = True
		ImgChk10.Visible = False
		ImgUnChk10.Visible = True
		ImgChk11.Visible = False
		ImgUnChk11.Visible = True
		TextBox1.Text = "0"
		TextBox2.Text = "0"
		TextBox3.Text = "0"
		Text10.Text = "0"
		' Picks the first option as the default before any stored values replace it.
		Call ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
		
		' The empty text and the combo's prompt text are both treated as "no sale chosen", so only
		' the reset happens.
		If "" <> Combo2.Text And "Name a New or Select an Existing Sale" <> Combo2.Text Then
			found = False
			' Runs before the connection and command are built from SQLConnectionString and
			' SqlCommandString.
			OpenAutomatedSales()
			Dim cnn As New SQLite.SQLiteConnection(SQLConnectionString)
			Dim cmd As New SQLite.SQLiteCommand(SqlCommandString, cnn)
			Dim myReader As SQLite.SQLiteDataReader
			cnn.Open()
			myReader = cmd.ExecuteReader()
			Do While myReader.Read()
				' Names match trimmed and case-insensitively; the scan stops at the first matching
				' row, so later rows with the same name are ignored.
				If UCase(Trim(Combo2.Text)) = UCase(Trim(myReader("SaleName").ToString())) Then
					found = True
					buyqty = Trim(myReader("BuyQty").ToString())
					gpoff = Trim(myReader("GetPercentageOff").ToString())
					Exit Do
				End If
			Loop
			myReader.Close()
			
			If found Then
				Button18.Visible = False
				Button21.Visible = True
				Button17.Visible = True
				' With Option Strict Off these text values are converted to numbers for the
				' comparisons. BuyQty 0 selects option 5 with the percentage in TextBox1; BuyQty
				' above 1 selects option 4 with quantity and percentage; any other quantity picks
				' by percentage: 50 gives option 1, 100 gives option 2, and anything else gives
				' option 3 with the value in TextBox2.
				If buyqty = 0 Then
					Call ImgUnOpt5_Click(ImgUnOpt5, New System.EventArgs())
					TextBox1.Text = gpoff
				ElseIf buyqty > 1 Then
					Call ImgUnOpt4_Click(ImgUnOpt4, New System.EventArgs())
					TextBox3.Text = buyqty
					Text10.Text = gpoff
				Else
					If gpoff = 50 Then
						Call ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
					ElseIf gpoff = 100 Then
						Call ImgUnOpt2_Click(ImgUnOpt2, New System.EventArgs())
					Else
						Call ImgUnOpt3_Click(ImgUnOpt3, New System.EventArgs())
						TextBox2.Text = gpoff
					End If
				End If
				
				' Runs before the next query, which builds its table name from TableString.
				OpenInventory()
				' Lists the ItemId of each row assigned to this sale; the one open connection is
				' reused for every query.
				Dim cmd1 As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE AutomatedSale = @SaleName", cnn)
				cmd1.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
				Dim myReader1 As SQLite.SQLiteDataReader = cmd1.ExecuteReader()
				Do While myReader1.Read()
					List5.Items.Add(myReader1("ItemId").ToString())
				Loop
				myReader1.Close()
				
				' Collects each class with at least one row in this sale; GROUP BY gives each
				' class once.
				Dim cmd2 As New SQLite.SQLiteCommand("SELECT Class, AutomatedSale FROM " & TableString & " WHERE AutomatedSale = @SaleName GROUP BY Class", cnn)
				cmd2.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
				Dim myReader2 As SQLite.SQLiteDataReader = cmd2.ExecuteReader()
				Do While myReader2.Read()
					List4.Items.Add(myReader2("Class").ToString())
				Loop
				myReader2.Close()
				
				' Removes every class that also has rows assigned to a different sale, so List4
				' keeps only classes assigned wholly to this sale. Rows whose AutomatedSale is
				' NULL fail the SQL `<>` test and do not remove their class.
				Dim cmd3 As New SQLite.SQLiteCommand("SELECT Class, AutomatedSale FROM " & TableString & " WHERE AutomatedSale <> @SaleName GROUP BY Class", cnn)
				cmd3.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
				Dim myReader3 As SQLite.SQLiteDataReader = cmd3.ExecuteReader()
				Do While myReader3.Read()
					List4.Items.Remove(myReader3("Class").ToString())
				Loop
				myReader3.Close()
                
				' Each stored date range is loaded as saved text, in the same "from - to" form
				' that Command1_Click builds.
				OpenAutomatedSalesDate()
				Dim cmd4 As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE SaleName = @SaleName", cnn)
				cmd4.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
				Dim myReader4 As SQLite.SQLiteDataReader = cmd4.ExecuteReader()
				Do While myReader4.Read()
					List2.Items.Add(myReader4("SaleDate").ToString())
				Loop
				myReader4.Close()
               
				' Each stored weekday ticks its box through the same handler a user click would
				' run; unrecognised day names are ignored.
				OpenAutomatedSalesDay()
				Dim cmd5 As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE SaleName = @SaleName", cnn)
				cmd5.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
				Dim myReader5 As SQLite.SQLiteDataReader = cmd5.ExecuteReader()
				Do While myReader5.Read()
					If myReader5("SaleDay").ToString() = "Monday" Then
						Call ImgUnChk5_Click(ImgUnChk5, New System.EventArgs())
					ElseIf myReader5("SaleDay").ToString() = "Tuesday" Then
						Call ImgUnChk6_Click(ImgUnChk6, New System.EventArgs())
					ElseIf myReader5("SaleDay").ToString() = "Wednesday" Then
						Call ImgUnChk7_Click(ImgUnChk7, New System.EventArgs())
					ElseIf myReader5("SaleDay").ToString() = "Thursday" Then
						Call ImgUnChk8_Click(ImgUnChk8, New System.EventArgs())
					ElseIf myReader5("SaleDay").ToString() = "Friday" Then
						Call ImgUnChk9_Click(ImgUnChk9, New System.EventArgs())
					ElseIf myReader5("SaleDay").ToString() = "Saturday" Then
						Call ImgUnChk10_Click(ImgUnChk10, New System.EventArgs())
					ElseIf myReader5("SaleDay").ToString() = "Sunday" Then
						Call ImgUnChk11_Click(ImgUnChk11, New System.EventArgs())
					End If
				Loop
				myReader5.Close()
                
				' Stored time ranges are loaded as text, in the form Command2_Click builds.
				OpenAutomatedSalesTime()
				Dim cmd6 As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE SaleName = @SaleName", cnn)
				cmd6.Parameters.AddWithValue("@SaleName", Trim(Combo2.Text))
				Dim myReader6 As SQLite.SQLiteDataReader = cmd6.ExecuteReader()
				Do While myReader6.Read()
					List3.Items.Add(myReader6("SaleTime").ToString())
				Loop
				myReader6.Close()
				' The connection is closed on both branches, after every reader has been closed.
				cnn.Close()
			Else
				cnn.Close()
			End If
		End If
	End Sub
End Class
