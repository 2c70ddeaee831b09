' Handles the customer form's name, state, zip, country and picture boxes. Leaving the first-name
' box looks up a customer by first and last name and fills the rest of the form from that record.
' Typing in the last-name, state, zip and country boxes completes the text inline from the first
' Customer row whose column starts with what was typed. The shared AutoComplete flag is cleared
' before code writes to a box, so that box's TextChanged handler does not start another lookup,
' and it is set again only when AutoCompleteSetting is true. The KeyPress handlers clear the flag
' on delete keys so removed text is not completed again.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form21
	Inherits System.Windows.Forms.Form
	
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Leave
		' AutoComplete is cleared before any box is filled from the database, so the TextChanged
		' handlers of the name, state, zip and country boxes do not start their own lookups while
		' the record is written in.
		Text1Focus = False
		AutoComplete = False
		Dim J As Short
		Dim index As Short
		' J marks where the next email segment begins in the parse below, and the second branch
		' relies on this starting value of 1.
		J = 1
		' The lookup runs only when both names are filled and Button19 is hidden. Loading a row
		' makes Button19 visible, so leaving this box again does nothing until other code hides
		' it.
		If Not Trim(Text1.Text) = "" And Not Trim(Text2.Text) = "" And Button19.Visible = False Then
			Call OpenCustomer()
			Dim cn As New SQLite.SQLiteConnection(SQLConnectionString)
			' Names are compared in upper case on both sides, so a stored 'smith' matches a typed
			' 'Smith'. Rows with customerid 0 are left out of both the rows and the count.
			Dim custcmd As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE upper(Lname) = @Text2 and upper(FName) = @Text1 and customerid <> 0", cn)
			custcmd.Parameters.AddWithValue("@Text1", UCase(Trim(Text1.Text)))
			custcmd.Parameters.AddWithValue("@Text2", UCase(Trim(Text2.Text)))
			Dim cmdcount As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM Customer WHERE upper(Lname) = @Text2 and upper(FName) = @Text1 and customerid <> 0", cn)
			cmdcount.Parameters.AddWithValue("@Text1", UCase(Trim(Text1.Text)))
			cmdcount.Parameters.AddWithValue("@Text2", UCase(Trim(Text2.Text)))
			cn.Open()
			' The count comes from a separate query on the same open connection, so the duplicate
			' warning appears before any row is read.
			Dim custcount As Integer = cmdcount.ExecuteScalar()
			Dim dr2 As SQLite.SQLiteDataReader = custcmd.ExecuteReader
			If custcount > 1 Then
				MsgBox("There are more than one records matching this name." & Chr(10) & "You can view more details in the 'Customer'>'Browse Customer Data'" & Chr(10) & "menu later and see if the two records need to merged or not. ", MsgBoxStyle.Information, "Information")
			End If
			' BeginUpdate is paired with EndUpdate in the Finally block, so the email list is
			' redrawn once even if reading a row throws.
			Me.Combo1.BeginUpdate()
			Try
			While dr2.Read
				' When a middle initial is typed, every row whose mi matches it is loaded in turn
				' and the loop continues. If several rows match, the last one read fills the form,
				' and rows with another initial change nothing.
				If Not Trim(Text12.Text) = "" And Not Trim(Text12.Text) = "none" Then
					If UCase(Trim(Text12.Text)) = UCase(Trim(dr2("mi"))) Then
						Text4.Text = dr2("customerid")
						Text1.Text = dr2("FName")
						Text2.Text = dr2("Lname")
						If dr2("specialssent") = True Then
							ImgChk1.Visible = True
							ImgUnChk1.Visible = False
						End If
						' The text 'none' stands for an empty column. Such fields leave whatever
						' the box already holds rather than clearing it.
						If Not Trim(dr2("Address")) = "none" Then
							Text9.Text = dr2("Address")
						End If
						If Not Trim(dr2("city")) = "none" Then
							Text8.Text = dr2("city")
						End If
						If Not Trim(dr2("State")) = "none" Then
							Text13.Text = dr2("State")
						End If
						If Not Trim(dr2("Zip")) = "none" Then
							Text14.Text = dr2("Zip")
						End If
						If Not Trim(dr2("Country")) = "none" Then
							Text15.Text = dr2("Country")
						End If
						If Not Trim(dr2("home")) = "none" Then
							Text3.Text = dr2("home")
						End If
						If Not Trim(dr2("Cell")) = "none" Then
							Text5.Text = dr2("Cell")
						End If
						If Not Trim(dr2("work")) = "none" Then
							Text7.Text = dr2("work")
						End If
						If Not Trim(dr2("Carrier")) = "none" Then
							ComboBox1.Text = dr2("Carrier")
						End If
						Me.Combo1.Items.Clear()
						' Emails share one column, separated by ';', and each segment is added
						' when its closing ';' is reached. For 'a@x;b@y;', 'a@x' is added at index
						' 4 (Mid from 1, length 3) and 'b@y' at index 8 (Mid from 5, length 3).
						' Text after the last ';' is not added, and the first item becomes the
						' combo text.
						If Not Trim(dr2("Email")) = "none" Then
							Dim I As Integer = 1
							J = 1
							For index = I To Len(Trim(dr2("Email")))
								If Mid(Trim(dr2("Email")), index, 1) = ";" Then
									Me.Combo1.Items.Add(Mid(Trim(dr2("Email")), J, index - J))
									J = index + 1
								End If
							Next index
							Me.Combo1.Text = VB6.GetItemString(Me.Combo1, 0)
						End If
						If Not Trim(dr2("birthdate")) = "none" Then
							Text16.Text = dr2("birthdate")
						End If
						' In this branch a 'none' picture clears Text17, which through
						' Text17_TextChanged also clears the image. The other branch leaves the
						' old path in place.
						If Not Trim(dr2("Picture")) = "none" Then
							Text17.Text = dr2("Picture")
						Else
							Text17.Text = ""
						End If
						If Not Trim(dr2("Comments")) = "none" Then
							Text6.Text = dr2("Comments")
						End If
						If Not Trim(dr2("comment2")) = "none" Then
							Text10.Text = dr2("comment2")
						End If
						If Not Trim(dr2("comment3")) = "none" Then
							Text11.Text = dr2("comment3")
						End If
						Button18.Visible = False
						Button19.Visible = True
						Button21.Visible = True
						Button17.Visible = True
					End If
				Else
					' With no middle initial, the first row returned is loaded and its mi is
					' copied into Text12, where 'none' in any case becomes blank. The loop then
					' exits, so only one record is used.
					If Not Trim(UCase(dr2("mi"))) = "NONE" Then
						Text12.Text = Trim(dr2("mi"))
					Else
						Text12.Text = ""
					End If
					Text4.Text = dr2("customerid")
					Text1.Text = dr2("FName")
					Text2.Text = dr2("Lname")
					If dr2("specialssent") = True Then
						ImgChk1.Visible = True
						ImgUnChk1.Visible = False
					End If
					If Not Trim(dr2("Address")) = "none" Then
						Text9.Text = dr2("Address")
					End If
					If Not Trim(dr2("city")) = "none" Then
						Text8.Text = dr2("city")
					End If
					If Not Trim(dr2("State")) = "none" Then
						Text13.Text = dr2("State")
					End If
					If Not Trim(dr2("Zip")) = "none" Then
						Text14.Text = dr2("Zip")
					End If
					If Not Trim(dr2("Country")) = "none" Then
						Text15.Text = dr2("Country")
					End If
					If Not Trim(dr2("home")) = "none" Then
						Text3.Text = dr2("home")
					End If
					If Not Trim(dr2("Cell")) = "none" Then
						Text5.Text = dr2("Cell")
					End If
					If Not Trim(dr2("work")) = "none" Then
						Text7.Text = dr2("work")
					End If
					If Not Trim(dr2("Carrier")) = "none" Then
						ComboBox1.Text = dr2("Carrier")
					End If
					Me.Combo1.Items.Clear()
					If Not Trim(dr2("Email")) = "none" Then
						Dim I As Integer = 1
						For index = I To Len(Trim(dr2("Email")))
							If Mid(Trim(dr2("Email")), index, 1) = ";" Then
								Me.Combo1.Items.Add(Mid(Trim(dr2("Email")), J, index - J))
								J = index + 1
							End If
						Next index
						Me.Combo1.Text = VB6.GetItemString(Me.Combo1, 0)
					End If
					If Not Trim(dr2("birthdate")) = "none" Then
						Text16.Text = dr2("birthdate")
					End If
					If Not Trim(dr2("Picture")) = "none" Then
						Text17.Text = dr2("Picture")
					End If
					If Not Trim(dr2("Comments")) = "none" Then
						Text6.Text = dr2("Comments")
					End If
					If Not Trim(dr2("comment2")) = "none" Then
						Text10.Text = dr2("comment2")
					End If
					If Not Trim(dr2("comment3")) = "none" Then
						Text11.Text = dr2("comment3")
					End If
					Button18.Visible = False
					Button19.Visible = True
					Button21.Visible = True
					Button17.Visible = True
					Exit While
				End If
			End While
			Finally
				' Runs on every exit from the loop and closes the reader before its connection.
				Me.Combo1.EndUpdate()
				dr2.Close()
				cn.Close()
			End Try
		End If
		' AutoComplete is restored only when the AutoCompleteSetting option is on; otherwise it
		' stays off after this handler.
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
	
	''' <summary>
	''' Delete (127), Backspace (8) and Escape (27) in a non-empty box clear AutoComplete. The
	''' TextChanged that follows the deletion then skips its lookup and does not append again the
	''' suggestion the user just removed. That handler turns the flag back on afterwards when
	''' AutoCompleteSetting is set.
	''' </summary>
	Private Sub Text13_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text13.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Not Trim(Text13.Text) = "" Then
			If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
				AutoComplete = False
			End If
		End If
		' The character is written back unchanged; only a null character (code 0) marks the key as
		' handled.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			'cancel keypress
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub Text13_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text13.TextChanged
		Dim Length As Short
		Dim DifferenceLen As Short
		Dim ActualDataLen As Short
		If AutoComplete = True Then
			' Clearing the flag first matters because assigning Text13.Text below raises
			' TextChanged again, and that nested call must fall through without querying.
			AutoComplete = False
			If Not Trim(Text13.Text) = "" Then
				' Rebuilds the shared SQLConnectionString from dbpath on each lookup; Text1_Leave
				' opens its connection with the same string.
				SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
				Using acn As New SQLite.SQLiteConnection(SQLConnectionString)
				Dim acom As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE State LIKE @Text13 ORDER BY State", acn)
				' The typed text plus '%' makes a prefix match, and SQLite LIKE ignores case for
				' ASCII letters. ORDER BY State makes the first row the alphabetically first
				' candidate.
				acom.Parameters.AddWithValue("@Text13", Text13.Text & "%")
				acn.Open()
				Using dtat As SQLite.SQLiteDataReader = acom.ExecuteReader
				' The rows are loaded into a DataTable bound to BindingSource1 to get a Current
				' row to read. The other completion handlers rebind the same BindingSource on each
				' lookup.
				Dim table1 As New DataTable(TableString)
				table1.Load(dtat)
				Me.BindingSource1.DataSource = table1
				Dim crow As DataRowView = (BindingSource1.Current)
				If BindingSource1.Count > 0 Then
					Me.BindingSource1.MoveFirst()
					crow = (BindingSource1.Current)
					' Typing 'Te' with a first match of 'Texas' gives Length 5, ActualDataLen 2
					' and DifferenceLen 3. 'xas' is appended and selected from position 2, so the
					' next key typed replaces the suggestion. The typed prefix keeps the user's
					' own casing.
					Length = Len(crow.Row("State"))
					ActualDataLen = Len(Text13.Text)
					DifferenceLen = Length - ActualDataLen
					Text13.Text = Text13.Text & Microsoft.VisualBasic.Right(crow.Row("State"), DifferenceLen)
					Text13.SelectionStart = ActualDataLen
					Text13.SelectionLength = DifferenceLen
				End If
				dtat.Close()
				End Using
				acn.Close()
				End Using
			End If
		End If
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
	
	Private Sub Text14_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text14.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Not Trim(Text14.Text) = "" Then
			If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
				AutoComplete = False
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			'cancel keypress
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Zip completion works the same way from the zip column. Typing '12' with a first stored zip
	''' of '12345' appends '345' and selects it from position 2.
	''' </summary>
	Private Sub Text14_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text14.TextChanged
		Dim Length As Short
		Dim DifferenceLen As Short
		Dim ActualDataLen As Short
		If AutoComplete = True Then
			AutoComplete = False
			If Not Trim(Text14.Text) = "" Then
				SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
				Using acn As New SQLite.SQLiteConnection(SQLConnectionString)
				Dim acom As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE zip LIKE @Text14 ORDER BY zip", acn)
				acom.Parameters.AddWithValue("@Text14", Text14.Text & "%")
				acn.Open()
				Using dtat As SQLite.SQLiteDataReader = acom.ExecuteReader
				Dim table1 As New DataTable(TableString)
				table1.Load(dtat)
				Me.BindingSource1.DataSource = table1
				Dim crow As DataRowView = (BindingSource1.Current)
				If BindingSource1.Count > 0 Then
					Me.BindingSource1.MoveFirst()
					crow = (BindingSource1.Current)
					Length = Len(crow.Row("Zip"))
					ActualDataLen = Len(Text14.Text)
					DifferenceLen = Length - ActualDataLen
					Text14.Text = Text14.Text & Microsoft.VisualBasic.Right(crow.Row("Zip"), DifferenceLen)
					Text14.SelectionStart = ActualDataLen
					Text14.SelectionLength = DifferenceLen
				End If
				dtat.Close()
				End Using
				acn.Close()
				End Using
			End If
		End If
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
	
	Private Sub Text15_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text15.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Not Trim(Text15.Text) = "" Then
			If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
				AutoComplete = False
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			'cancel keypress
			eventArgs.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Country completion works the same way from the country column, ordered by country so the
	''' alphabetically first match is offered.
	''' </summary>
	Private Sub Text15_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text15.TextChanged
		Dim Length As Short
		Dim DifferenceLen As Short
		Dim ActualDataLen As Short
		If AutoComplete = True Then
			AutoComplete = False
			If Not Trim(Text15.Text) = "" Then
				SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
				Using acn As New SQLite.SQLiteConnection(SQLConnectionString)
				Dim acom As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE country LIKE @Text15 ORDER BY country", acn)
				acom.Parameters.AddWithValue("@Text15", Text15.Text & "%")
				acn.Open()
				Using dtat As SQLite.SQLiteDataReader = acom.ExecuteReader
				Dim table1 As New DataTable(TableString)
				table1.Load(dtat)
				Me.BindingSource1.DataSource = table1
				Dim crow As DataRowView = (BindingSource1.Current)
				If BindingSource1.Count > 0 Then
					Me.BindingSource1.MoveFirst()
					crow = (BindingSource1.Current)
					Length = Len(crow.Row("Country"))
					ActualDataLen = Len(Text15.Text)
					DifferenceLen = Length - ActualDataLen
					Text15.Text = Text15.Text & Microsoft.VisualBasic.Right(crow.Row("Country"), DifferenceLen)
					Text15.SelectionStart = ActualDataLen
					Text15.SelectionLength = DifferenceLen
				End If
				dtat.Close()
				End Using
				acn.Close()
				End Using
			End If
		End If
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
	
	''' <summary>
	''' The old image is disposed only after the new one is assigned, so the picture box never holds
	''' a disposed image. Image.FromFile keeps the file open while the image lives, and disposing it
	''' releases the file.
	''' </summary>
	Private Sub Text17_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text17.TextChanged
		Dim OldImage As System.Drawing.Image = Me.Image1.Image
		' A non-blank path that FExists does not accept leaves the current image shown.
		If FExists(Trim(Text17.Text)) = True Then
			Me.Image1.Image = System.Drawing.Image.FromFile(Trim(Text17.Text))
			If OldImage IsNot Nothing Then OldImage.Dispose()
		End If
		' A blank path clears the picture and frees the old image.
		If Trim(Text17.Text) = "" Then
			Me.Image1.Image = Nothing
			If OldImage IsNot Nothing Then OldImage.Dispose()
		End If
	End Sub
	
	''' <summary>
	''' Last-name completion works like the state box, but rows whose Lname is the placeholder
	''' 'none' are excluded, so 'none' is never offered.
	''' </summary>
	Private Sub Text2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.TextChanged
		Dim Length As Short
		Dim DifferenceLen As Short
		Dim ActualDataLen As Short
		If AutoComplete = True Then
			AutoComplete = False
			If Not Trim(Text2.Text) = "" Then
				SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
				Using acn As New SQLite.SQLiteConnection(SQLConnectionString)
				Dim acom As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE Lname LIKE @Text2 and LName <> @none ORDER BY Lname", acn)
				acom.Parameters.AddWithValue("@Text2", Text2.Text & "%")
				acom.Parameters.AddWithValue("@none", "none")
				acn.Open()
				Using dtat As SQLite.SQLiteDataReader = acom.ExecuteReader
				Dim table1 As New DataTable(TableString)
				table1.Load(dtat)
				Me.BindingSource1.DataSource = table1
				Dim crow As DataRowView = (BindingSource1.Current)
				If BindingSource1.Count > 0 Then
					Me.BindingSource1.MoveFirst()
					crow = (BindingSource1.Current)
					Length = Len(crow.Row("Lname"))
					ActualDataLen = Len(Text2.Text)
					DifferenceLen = Length - ActualDataLen
					Text2.Text = Text2.Text & Microsoft.VisualBasic.Right(crow.Row("Lname"), DifferenceLen)
					Text2.SelectionStart = ActualDataLen
					Text2.SelectionLength = DifferenceLen
				End If
				dtat.Close()
				End Using
				acn.Close()
				End Using
			End If
		End If
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
End Class
