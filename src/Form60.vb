' Builds a contact list from the customer table, shows it in Text12 and writes it as a
' tab-separated file MMD.txt in the application folder. The Img controls act as check boxes and
' option buttons through their Visible property: ImgChk and ImgUnChk pairs turn field filters and
' output columns on or off, and ImgOpt1 to ImgOpt7 choose how customers are picked. In
' order-number mode, a first query gathers the distinct customer ids for the entered item id
' before the customer rows are loaded into a DataTable behind BindingSource1. Each row then goes
' through the exclusion filters and the chosen selection test. Its name, address, email and phone
' fields go both to the text box and to file number 1, which stays open until the Finally block
' closes it along with the reader and connections.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form60
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Runs the whole export in one pass: header row, optional order lookup, customer load, then
	''' one filtered record per row. Which Img controls are visible is read at each test, so their
	''' state at the click decides the output. Any exception leaves the loop and passes to the
	''' caller once the Finally block has closed the file and connections.
	''' </summary>
	Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
		Dim i, k As Short
		Dim MC As Short
		' ZA holds the distinct customer ids found for the order item, and MC counts how many of
		' its slots are in use. Both are locals, so they start empty on every click.
		Dim ZA() As Integer
		Dim flag As Boolean
		Dim A As Short
		Dim BD As String
		Dim ZZ As Date
		Dim PL As Short
		' Flag2 becomes True once the current record has written something, so the next record
		' that writes is preceded by a separator. It starts False, so no separator comes before
		' the first record.
		Dim Flag2 As Boolean
		Dim cnT As SQLite.SQLiteConnection
		Dim cnTO As SQLite.SQLiteConnection
		Dim rdT As SQLite.SQLiteDataReader
		Dim cmT As SQLite.SQLiteCommand
		Dim cmb As SQLite.SQLiteCommand
		Dim rdr As SQLite.SQLiteDataReader
		Dim MatchingItemRows As Integer
		Dim YY As Date
		Dim tlB As DataTable
		Dim JJ As Short
		
		' Moving the button down one pixel and back after a 0.04 pause gives a pressed look before
		' the long work starts.
		Button17.Top = Button17.Top + 1
		Call Module1.Pause(0.04)
		Button17.Top = Button17.Top - 1
		
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		' Text12 is cleared so it shows only this run's records; Courier New is fixed-width, so
		' every character takes the same room.
		Text12.Text = ""
		Text12.Font = VB6.FontChangeName(Text12.Font, "courier new")
		Text12.Font = VB6.FontChangeSize(Text12.Font, 12)
		' Opening for Append creates MMD.txt if it is missing and leaves its contents alone. The
		' Output open that follows empties it, so each click starts a fresh file.
		FileOpen(1, Application.StartupPath & "\MMD.txt", OpenMode.Append)
		FileClose(1)
		FileOpen(1, Application.StartupPath & "\MMD.txt", OpenMode.Output)
		' The Try starts after file 1 is open, so the Finally block can always close it.
		Try
		' Print writes without ending the line, so the header and each record are built from
		' several Print calls on one line. The header columns follow the same ImgChk5, ImgChk6 and
		' ImgChk7 tests as the record fields, which keeps the data under its column.
		Print(1, "Contact_Name")
		If ImgChk5.Visible = True Then Print(1, vbTab & "Address" & vbTab & "City" & vbTab & "State" & vbTab & "Postal_Code" & vbTab & "Country")
		If ImgChk6.Visible = True Then Print(1, vbTab & "email")
		If ImgChk7.Visible = True Then Print(1, vbTab & "Phone1" & vbTab & "Phone2" & vbTab & "Phone3")
		Print(1, vbCrLf)
		' Order-number mode collects customer ids first, so the later pass over customers can
		' match them. With Text2 blank nothing is collected, MC stays 0, and no customer is listed
		' in this mode.
		If ImgOpt3.Visible = True And Trim(Text2.Text) <> "" Then
			Module1.OpenCross()
			cnTO = New SQLite.SQLiteConnection(SQLConnectionString)
			' Item ids are upper-cased on both sides and the entered id is trimmed, so matching
			' ignores case and surrounding spaces. The id goes in as a parameter, while the table
			' name comes from TableString.
			cmT = New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE upper(itemid) = @itemid", cnTO)
			cmT.Parameters.AddWithValue("@itemid", Trim(UCase(Text2.Text)))
			cmb = New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE upper(itemid) = @itemid", cnTO)
			cmb.Parameters.AddWithValue("@itemid", Trim(UCase(Text2.Text)))
			cnTO.Open()
			' The count sizes ZA: there can be no more distinct customer ids than matching rows,
			' so ZA(MC) never needs more slots than this. When the count is 0, ZA is left
			' unallocated, and the reader that follows, with the same condition, returns no rows.
			MatchingItemRows = cmT.ExecuteScalar()
			If MatchingItemRows > 0 Then
				ReDim ZA(MatchingItemRows - 1)
			End If
			rdr = cmb.ExecuteReader
			Do While rdr.Read          'go through all items associated with this particular order
				flag = False
				' Linear search of the ids already stored; once a match is found, setting k to MC
				' - 1 ends the For on its next step. Example: rows with customer ids 7, 9, 7 give
				' ZA = {7, 9} and MC = 2.
				For k = 0 To MC - 1
					If ZA(k) = rdr!customerid Then
						flag = True
						k = MC - 1
					End If
				Next 
				If flag = False Then
					ZA(MC) = rdr!customerid
					MC = MC + 1
				End If
			Loop 
			rdr.Close()
			cnTO.Close()
		End If
		' The customer rows are read once into a DataTable and walked through BindingSource1; the
		' reader stays open until the Finally block.
		Module1.OpenCustomer()
		cnT = New SQLite.SQLiteConnection(SQLConnectionString)
		cmb = New SQLite.SQLiteCommand(SqlCommandString, cnT)
		cnT.Open()
		rdT = cmb.ExecuteReader
		' Load copies every row from the reader into tlB, so the loop below works on these loaded
		' rows.
		tlB = New DataTable(TableString)
		tlB.Load(rdT)
		BindingSource1.DataSource = tlB
		Dim ij As DataRowView = BindingSource1.Current
		
		' The initial Current value of ij is replaced by each DataRowView in turn as the loop
		' walks every customer row in the binding source.
		For	Each ij In BindingSource1
			' And binds tighter than Or, so each of these three tests reads: filter off, or filter
			' on and the field differs. Example: with ImgChk1 shown and Text10 = "12345", a row
			' whose Zip trims to "12345" is skipped; with ImgUnChk1 shown, every zip passes. If
			' neither image of a pair is visible, every row is dropped.
			If ImgUnChk1.Visible = True Or ImgChk1.Visible = True And Trim(UCase(ij.Row("Zip"))) <> Trim(UCase(Text10.Text)) Then
				' The same exclusion test is applied to State against Text9 and then to Country
				' against Text8; a row must pass all three.
				If ImgUnChk2.Visible = True Or ImgChk2.Visible = True And Trim(UCase(ij.Row("State"))) <> Trim(UCase(Text9.Text)) Then
					If ImgUnChk3.Visible = True Or ImgChk3.Visible = True And Trim(UCase(ij.Row("Country"))) <> Trim(UCase(Text8.Text)) Then
						' When the keyword exclusion is on, flag records whether Text7 appears in
						' any of Comments, comment2 or comment3. Only this branch resets flag for
						' the row.
						If ImgChk4.Visible = True Then
							flag = False
							' A field with the same trimmed length as the keyword is compared
							' whole, and a longer field is scanned for it at every start position.
							' A shorter field cannot contain the keyword, so it is not checked.
							If Len(Trim(Text7.Text)) = Len(Trim(ij.Row("Comments"))) Then
								If Trim(UCase(Text7.Text)) = Trim(UCase(ij.Row("Comments"))) Then flag = True
							End If
							If Len(Trim(Text7.Text)) < Len(Trim(ij.Row("Comments"))) Then
								' JJ runs over the start positions where the keyword still fits.
								' Example: keyword "vip" in "a VIP b" gives JJ = 1 to 5, and at JJ
								' = 3 the slice "VIP" matches after UCase.
								For JJ = 1 To Len(Trim(ij.Row("Comments"))) - Len(Trim(Text7.Text)) + 1
									If Trim(UCase(Text7.Text)) = Trim(UCase(Mid(ij.Row("Comments"), JJ, Len(Trim(Text7.Text))))) Then flag = True
								Next 
							End If                   'search for the key word in mult positions
							If Len(Trim(Text7.Text)) = Len(Trim(ij.Row("comment2"))) Then
								If Trim(UCase(Text7.Text)) = Trim(UCase(ij.Row("comment2"))) Then flag = True
							End If
							If Len(Trim(Text7.Text)) < Len(Trim(ij.Row("comment2"))) Then
								For JJ = 1 To Len(Trim(ij.Row("comment2"))) - Len(Trim(Text7.Text)) + 1
									If Trim(UCase(Text7.Text)) = Trim(UCase(Mid(ij.Row("comment2"), JJ, Len(Trim(Text7.Text))))) Then flag = True
								Next 
							End If
							If Len(Trim(Text7.Text)) = Len(Trim(ij.Row("comment3"))) Then
								If Trim(UCase(Text7.Text)) = Trim(UCase(ij.Row("comment3"))) Then flag = True
							End If
							If Len(Trim(Text7.Text)) < Len(Trim(ij.Row("comment3"))) Then
								For JJ = 1 To Len(Trim(ij.Row("comment3"))) - Len(Trim(Text7.Text)) + 1
									If Trim(UCase(Text7.Text)) = Trim(UCase(Mid(ij.Row("comment3"), JJ, Len(Trim(Text7.Text))))) Then flag = True
								Next 
							End If
						End If
						' Passes when the keyword filter is off, or when it is on and flag shows
						' no keyword match; as with the zip test, And binds before Or.
						If ImgUnChk4.Visible = True Or ImgChk4.Visible = True And flag = False Then 'select the proper comments
							' The single-line If applies to every statement after Then. Text12
							' gets two line breaks between records, and the file gets the vbCrLf
							' that ends the previous record's line, so the last record in the file
							' has no line ending.
							If Flag2 = True Then Text12.Text = Text12.Text & vbCrLf : Text12.Text = Text12.Text & vbCrLf : Print(1, vbCrLf)
							Flag2 = False 'create a delimiter between client records
							' By-name mode lists every row that has passed the filters above.
							If ImgOpt2.Visible = True Then 'option by customer name
								' A middle initial of "none" is left out, so names come out as
								' "FName mi Lname" or "FName Lname".
								If ij.Row("mi") <> "none" Then
									Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname")
									Print(1, ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname"))
								Else
									Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("Lname")
									Print(1, ij.Row("FName") & " " & ij.Row("Lname"))
								End If
								' In Text12 the address takes three lines (street; city, state
								' zip; country). In the file the same five fields go tab-separated
								' into the columns named in the header.
								If ImgChk5.Visible = True Then
									Text12.Text = Text12.Text & vbCrLf
									Text12.Text = Text12.Text & ij.Row("Address") & vbCr & vbLf
									Text12.Text = Text12.Text & ij.Row("city") & ", "
									Text12.Text = Text12.Text & ij.Row("State") & " "
									Text12.Text = Text12.Text & ij.Row("Zip") & vbCr & vbLf
									Text12.Text = Text12.Text & ij.Row("Country")
									Print(1, vbTab & ij.Row("Address") & vbTab & ij.Row("city") & vbTab & ij.Row("State") & vbTab & ij.Row("Zip") & vbTab & ij.Row("Country"))
								End If
								If ImgChk6.Visible = True Then
									' A marks where the current email part starts. Each ";" ends a
									' part, which is added to Text12 on its own line; only the
									' first part reaches the file. Example: "a@x;b@y;" puts a@x
									' and b@y in Text12, puts a@x in the file, and leaves A = 9.
									A = 1
									For k = 1 To Len(Trim(ij.Row("Email")))
										If Mid(Trim(ij.Row("Email")), k, 1) = ";" Then
											Text12.Text = Text12.Text & vbCrLf
											Text12.Text = Text12.Text & Mid(Trim(ij.Row("Email")), A, k - A)
											If A = 1 Then Print(1, vbTab & Mid(Trim(ij.Row("Email")), A, k - A))
											A = k + 1
										End If
									Next 
									' With no semicolon the whole field goes to the file, under its column.
									If A = 1 Then Print(1, vbTab & Trim(ij.Row("Email")))
								End If
								' The home, cell and work phones become three lines in Text12 and
								' three tab-separated columns in the file.
								If ImgChk7.Visible = True Then
									Text12.Text = Text12.Text & vbCrLf
									Text12.Text = Text12.Text & ij.Row("home") & vbCr & vbLf
									Text12.Text = Text12.Text & ij.Row("Cell") & vbCr & vbLf
									Text12.Text = Text12.Text & ij.Row("work")
									Print(1, vbTab & ij.Row("home") & vbTab & ij.Row("Cell") & vbTab & ij.Row("work"))
								End If
								' Marks that this row wrote output, so the next record gets a
								' separator.
								Flag2 = True
							Else
								' Birthday mode needs a number of days in Text1. JJ is a Short, so
								' the value must fit its range to convert.
								If ImgOpt1.Visible = True And IsNumeric(Text1.Text) = True Then 'option by birthdate
									JJ = Text1.Text
									If IsDate(ij.Row("birthdate")) = True Then
										BD = ij.Row("birthdate")
										ZZ = Today
										' The stored month and day are put in this year; a Feb 29
										' birthday falls on Mar 1 in a non-leap year.
										YY = DateSerial(Year(Today), CDate(BD).Month, CDate(BD).Day)
										' PL is the number of days from today to this year's
										' birthday. Today has no time part, so the difference is
										' whole days. If it is negative the birthday has passed
										' and next year's date is used, e.g. a birthday 10 days
										' ago gives -10, then 355 (356 over a Feb 29).
										PL = YY.ToOADate - ZZ.ToOADate
										If PL < 0 Then
											YY = DateSerial(Year(Today) + 1, CDate(BD).Month, CDate(BD).Day)
											PL = YY.ToOADate - ZZ.ToOADate
										End If
									End If
									' PL is computed only for rows with a valid birthdate, so that
									' check is repeated before PL is used. A row is listed when
									' its next birthday is at most JJ days away, and a birthday
									' today gives PL = 0. Example: JJ = 30 lists a birthday 10
									' days ahead but not one 40 days ahead.
									If IsDate(ij.Row("birthdate")) = True Then
										If PL <= JJ Then
											If ij.Row("mi") <> "none" Then
												Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname")
												Print(1, ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname"))
												Flag2 = True
											Else
												Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("Lname")
												Print(1, ij.Row("FName") & " " & ij.Row("Lname"))
												Flag2 = True
											End If
											If ImgChk5.Visible = True Then
												Text12.Text = Text12.Text & vbCrLf
												Text12.Text = Text12.Text & ij.Row("Address") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("city") & ", "
												Text12.Text = Text12.Text & ij.Row("State") & " "
												Text12.Text = Text12.Text & ij.Row("Zip") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("Country")
												Print(1, vbTab & ij.Row("Address") & vbTab & ij.Row("city") & vbTab & ij.Row("State") & vbTab & ij.Row("Zip") & vbTab & ij.Row("Country"))
												Flag2 = True
											End If
											If ImgChk6.Visible = True Then
												A = 1
												For k = 1 To Len(Trim(ij.Row("Email")))
													If Mid(Trim(ij.Row("Email")), k, 1) = ";" Then
														Text12.Text = Text12.Text & vbCrLf
														Text12.Text = Text12.Text & Mid(Trim(ij.Row("Email")), A, k - A)
														If A = 1 Then Print(1, vbTab & Mid(Trim(ij.Row("Email")), A, k - A))
														A = k + 1
														Flag2 = True
													End If
												Next 
												If A = 1 Then Print(1, vbTab & Trim(ij.Row("Email")))
											End If
											If ImgChk7.Visible = True Then
												Text12.Text = Text12.Text & vbCrLf
												Text12.Text = Text12.Text & ij.Row("home") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("Cell") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("work")
												Print(1, vbTab & ij.Row("home") & vbTab & ij.Row("Cell") & vbTab & ij.Row("work"))
												Flag2 = True
											End If
										End If
									End If
								End If
								' This If stands apart from the birthday If above, so it is tested
								' whatever that branch did. The zip, state, country and keyword
								' modes are its ElseIf arms and run only when ImgOpt3 is hidden.
								If ImgOpt3.Visible = True Then 'option by order number
									' The row is listed when its customerid is one of the MC ids
									' gathered from the order query. ZA holds no duplicates, so a
									' row matches at most once.
									For i = 0 To MC - 1
										If IsNumeric(ZA(i)) = True Then
											If ij.Row("customerid") = ZA(i) Then
												If ij.Row("mi") <> "none" Then
													Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname")
													Print(1, ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname"))
													Flag2 = True
												Else
													Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("Lname")
													Print(1, ij.Row("FName") & " " & ij.Row("Lname"))
													Flag2 = True
												End If
												If ImgChk5.Visible = True Then
													Text12.Text = Text12.Text & vbCrLf
													Text12.Text = Text12.Text & ij.Row("Address") & vbCr & vbLf
													Text12.Text = Text12.Text & ij.Row("city") & ", "
													Text12.Text = Text12.Text & ij.Row("State") & " "
													Text12.Text = Text12.Text & ij.Row("Zip") & vbCr & vbLf
													Text12.Text = Text12.Text & ij.Row("Country")
													Print(1, vbTab & ij.Row("Address") & vbTab & ij.Row("city") & vbTab & ij.Row("State") & vbTab & ij.Row("Zip") & vbTab & ij.Row("Country"))
													Flag2 = True
												End If
												If ImgChk6.Visible = True Then
													A = 1
													For k = 1 To Len(Trim(ij.Row("Email")))
														If Mid(Trim(ij.Row("Email")), k, 1) = ";" Then
															Text12.Text = Text12.Text & vbCrLf
															Text12.Text = Text12.Text & Mid(Trim(ij.Row("Email")), A, k - A)
															If A = 1 Then Print(1, vbTab & Mid(Trim(ij.Row("Email")), A, k - A))
															A = k + 1
															Flag2 = True
														End If
													Next 
													If A = 1 Then Print(1, vbTab & Trim(ij.Row("Email")))
												End If
												If ImgChk7.Visible = True Then
													Text12.Text = Text12.Text & vbCrLf
													Text12.Text = Text12.Text & ij.Row("home") & vbCr & vbLf
													Text12.Text = Text12.Text & ij.Row("Cell") & vbCr & vbLf
													Text12.Text = Text12.Text & ij.Row("work")
													Print(1, vbTab & ij.Row("home") & vbTab & ij.Row("Cell") & vbTab & ij.Row("work"))
													Flag2 = True
												End If
											End If
										End If
									Next 
								ElseIf ImgOpt4.Visible = True Then 'option by zipcode
									' Zip mode lists rows whose Zip equals Text3, trimmed and
									' ignoring case; a blank Text3 lists nothing.
									If Trim(Text3.Text) <> "" Then
										If Trim(UCase(Text3.Text)) = Trim(UCase(ij.Row("Zip"))) Then
											If ij.Row("mi") <> "none" Then
												Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname")
												Print(1, ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname"))
												Flag2 = True
											Else
												Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("Lname")
												Print(1, ij.Row("FName") & " " & ij.Row("Lname"))
												Flag2 = True
											End If
											If ImgChk5.Visible = True Then
												Text12.Text = Text12.Text & vbCrLf
												Text12.Text = Text12.Text & ij.Row("Address") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("city") & ", "
												Text12.Text = Text12.Text & ij.Row("State") & " "
												Text12.Text = Text12.Text & ij.Row("Zip") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("Country")
												Print(1, vbTab & ij.Row("Address") & vbTab & ij.Row("city") & vbTab & ij.Row("State") & vbTab & ij.Row("Zip") & vbTab & ij.Row("Country"))
												Flag2 = True
											End If
											If ImgChk6.Visible = True Then
												A = 1
												For k = 1 To Len(Trim(ij.Row("Email")))
													If Mid(Trim(ij.Row("Email")), k, 1) = ";" Then
														Text12.Text = Text12.Text & vbCrLf
														Text12.Text = Text12.Text & Mid(Trim(ij.Row("Email")), A, k - A)
														If A = 1 Then Print(1, vbTab & Mid(Trim(ij.Row("Email")), A, k - A))
														A = k + 1
														Flag2 = True
													End If
												Next 
												If A = 1 Then Print(1, vbTab & Trim(ij.Row("Email")))
											End If
											If ImgChk7.Visible = True Then
												Text12.Text = Text12.Text & vbCrLf
												Text12.Text = Text12.Text & ij.Row("home") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("Cell") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("work")
												Print(1, vbTab & ij.Row("home") & vbTab & ij.Row("Cell") & vbTab & ij.Row("work"))
												Flag2 = True
											End If
										End If
									End If
								ElseIf ImgOpt5.Visible = True Then 'state option
									' State mode: State must equal Text4 under the same trimmed,
									' case-insensitive test, and a blank Text4 lists nothing.
									If Trim(Text4.Text) <> "" Then
										If Trim(UCase(Text4.Text)) = Trim(UCase(ij.Row("State"))) Then
											If ij.Row("mi") <> "none" Then
												Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname")
												Print(1, ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname"))
												Flag2 = True
											Else
												Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("Lname")
												Print(1, ij.Row("FName") & " " & ij.Row("Lname"))
												Flag2 = True
											End If
											If ImgChk5.Visible = True Then
												Text12.Text = Text12.Text & vbCrLf
												Text12.Text = Text12.Text & ij.Row("Address") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("city") & ", "
												Text12.Text = Text12.Text & ij.Row("State") & " "
												Text12.Text = Text12.Text & ij.Row("Zip") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("Country")
												Print(1, vbTab & ij.Row("Address") & vbTab & ij.Row("city") & vbTab & ij.Row("State") & vbTab & ij.Row("Zip") & vbTab & ij.Row("Country"))
												Flag2 = True
											End If
											If ImgChk6.Visible = True Then
												A = 1
												For k = 1 To Len(Trim(ij.Row("Email")))
													If Mid(Trim(ij.Row("Email")), k, 1) = ";" Then
														Text12.Text = Text12.Text & vbCrLf
														Text12.Text = Text12.Text & Mid(Trim(ij.Row("Email")), A, k - A)
														If A = 1 Then Print(1, vbTab & Mid(Trim(ij.Row("Email")), A, k - A))
														A = k + 1
														Flag2 = True
													End If
												Next 
												If A = 1 Then Print(1, vbTab & Trim(ij.Row("Email")))
											End If
											If ImgChk7.Visible = True Then
												Text12.Text = Text12.Text & vbCrLf
												Text12.Text = Text12.Text & ij.Row("home") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("Cell") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("work")
												Print(1, vbTab & ij.Row("home") & vbTab & ij.Row("Cell") & vbTab & ij.Row("work"))
												Flag2 = True
											End If
										End If
									End If
								ElseIf ImgOpt6.Visible = True Then 'country option
									' Country mode: Country must equal Text5, trimmed and ignoring
									' case, and a blank Text5 lists nothing.
									If Trim(Text5.Text) <> "" Then
										If Trim(UCase(Text5.Text)) = Trim(UCase(ij.Row("Country"))) Then
											If ij.Row("mi") <> "none" Then
												Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname")
												Print(1, ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname"))
												Flag2 = True
											Else
												Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("Lname")
												Print(1, ij.Row("FName") & " " & ij.Row("Lname"))
												Flag2 = True
											End If
											If ImgChk5.Visible = True Then
												Text12.Text = Text12.Text & vbCrLf
												Text12.Text = Text12.Text & ij.Row("Address") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("city") & ", "
												Text12.Text = Text12.Text & ij.Row("State") & " "
												Text12.Text = Text12.Text & ij.Row("Zip") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("Country")
												Print(1, vbTab & ij.Row("Address") & vbTab & ij.Row("city") & vbTab & ij.Row("State") & vbTab & ij.Row("Zip") & vbTab & ij.Row("Country"))
												Flag2 = True
											End If
											If ImgChk6.Visible = True Then
												A = 1
												For k = 1 To Len(Trim(ij.Row("Email")))
													If Mid(Trim(ij.Row("Email")), k, 1) = ";" Then
														Text12.Text = Text12.Text & vbCrLf
														Text12.Text = Text12.Text & Mid(Trim(ij.Row("Email")), A, k - A)
														If A = 1 Then Print(1, vbTab & Mid(Trim(ij.Row("Email")), A, k - A))
														A = k + 1
														Flag2 = True
													End If
												Next 
												If A = 1 Then Print(1, vbTab & Trim(ij.Row("Email")))
											End If
											If ImgChk7.Visible = True Then
												Text12.Text = Text12.Text & vbCrLf
												Text12.Text = Text12.Text & ij.Row("home") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("Cell") & vbCr & vbLf
												Text12.Text = Text12.Text & ij.Row("work")
												Print(1, vbTab & ij.Row("home") & vbTab & ij.Row("Cell") & vbTab & ij.Row("work"))
												Flag2 = True
											End If
										End If
									End If
								ElseIf ImgOpt7.Visible = True And Trim(Text6.Text) <> "" Then 'specific address fields not filled in
									' Keyword mode runs the same whole-field and sliding search as
									' the Text7 exclusion, but with Text6. It lists the row when
									' the keyword is found in any of the three comment fields.
									flag = False
									If Len(Trim(Text6.Text)) = Len(Trim(ij.Row("Comments"))) Then
										If Trim(UCase(Text6.Text)) = Trim(UCase(ij.Row("Comments"))) Then flag = True
									End If
									If Len(Trim(Text6.Text)) < Len(Trim(ij.Row("Comments"))) Then
										For JJ = 1 To Len(Trim(ij.Row("Comments"))) - Len(Trim(Text6.Text)) + 1
											If Trim(UCase(Text6.Text)) = Trim(UCase(Mid(ij.Row("Comments"), JJ, Len(Trim(Text6.Text))))) Then flag = True
										Next 
									End If
									If Len(Trim(Text6.Text)) = Len(Trim(ij.Row("comment2"))) Then
										If Trim(UCase(Text6.Text)) = Trim(UCase(ij.Row("comment2"))) Then flag = True
									End If
									If Len(Trim(Text6.Text)) < Len(Trim(ij.Row("comment2"))) Then
										For JJ = 1 To Len(Trim(ij.Row("comment2"))) - Len(Trim(Text6.Text)) + 1
											If Trim(UCase(Text6.Text)) = Trim(UCase(Mid(ij.Row("comment2"), JJ, Len(Trim(Text6.Text))))) Then flag = True
										Next 
									End If
									If Len(Trim(Text6.Text)) = Len(Trim(ij.Row("comment3"))) Then
										If Trim(UCase(Text6.Text)) = Trim(UCase(ij.Row("comment3"))) Then flag = True
									End If
									If Len(Trim(Text6.Text)) < Len(Trim(ij.Row("comment3"))) Then
										For JJ = 1 To Len(Trim(ij.Row("comment3"))) - Len(Trim(Text6.Text)) + 1
											If Trim(UCase(Text6.Text)) = Trim(UCase(Mid(ij.Row("comment3"), JJ, Len(Trim(Text6.Text))))) Then flag = True
										Next 
									End If
									If flag = True Then
										If ij.Row("mi") <> "none" Then
											Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname")
											Print(1, ij.Row("FName") & " " & ij.Row("mi") & " " & ij.Row("Lname"))
											Flag2 = True
										Else
											Text12.Text = Text12.Text & ij.Row("FName") & " " & ij.Row("Lname")
											Print(1, ij.Row("FName") & " " & ij.Row("Lname"))
											Flag2 = True
										End If
										If ImgChk5.Visible = True Then
											Text12.Text = Text12.Text & vbCrLf
											Text12.Text = Text12.Text & ij.Row("Address") & vbCr & vbLf
											Text12.Text = Text12.Text & ij.Row("city") & ", "
											Text12.Text = Text12.Text & ij.Row("State") & " "
											Text12.Text = Text12.Text & ij.Row("Zip") & vbCr & vbLf
											Text12.Text = Text12.Text & ij.Row("Country")
											Print(1, vbTab & ij.Row("Address") & vbTab & ij.Row("city") & vbTab & ij.Row("State") & vbTab & ij.Row("Zip") & vbTab & ij.Row("Country"))
											Flag2 = True
										End If
										If ImgChk6.Visible = True Then
											A = 1
											For k = 1 To Len(Trim(ij.Row("Email")))
												If Mid(Trim(ij.Row("Email")), k, 1) = ";" Then
													Text12.Text = Text12.Text & vbCrLf
													Text12.Text = Text12.Text & Mid(Trim(ij.Row("Email")), A, k - A)
													If A = 1 Then Print(1, vbTab & Mid(Trim(ij.Row("Email")), A, k - A))
													A = k + 1
													Flag2 = True
												End If
											Next 
											If A = 1 Then Print(1, vbTab & Trim(ij.Row("Email")))
										End If
										If ImgChk7.Visible = True Then
											Text12.Text = Text12.Text & vbCrLf
											Text12.Text = Text12.Text & ij.Row("home") & vbCr & vbLf
											Text12.Text = Text12.Text & ij.Row("Cell") & vbCr & vbLf
											Text12.Text = Text12.Text & ij.Row("work")
											Print(1, vbTab & ij.Row("home") & vbTab & ij.Row("Cell") & vbTab & ij.Row("work"))
											Flag2 = True
										End If
									End If
								End If
							End If
						End If
					End If
				End If
			End If
		Next 
		Finally
		' Runs on success or failure. It closes file 1 so the written text is flushed, then closes
		' the customer reader and both connections, each only if it was created, and restores the
		' cursor.
		FileClose(1)
		If rdT IsNot Nothing Then rdT.Close()
		If cnT IsNot Nothing Then cnT.Close()
		If cnTO IsNot Nothing Then cnTO.Close()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		End Try
	End Sub
End Class
