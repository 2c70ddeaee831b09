' Customer lookup, city autocompletion and printing for the customer form. When the user leaves
' Text7, the form looks up customers by work phone and fills its fields. Typing in Text8 completes
' the city from the Customer table. Button1 prints the shown fields as a report. The shared
' AutoComplete flag is cleared while a handler writes to Text8, so TextChanged is not re-entered,
' and is restored from AutoCompleteSetting when the handler ends.
Partial Friend Class Form21
    Inherits System.Windows.Forms.Form

    Sub Text7_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.Leave
        Dim i As Short
        Dim j As Short

        ' AutoComplete is cleared so that writing Text8 below does not start a city completion. It
        ' is restored at the end only when AutoCompleteSetting is on.
        AutoComplete = False
        j = 1
        ' The lookup is skipped for blank text, the empty phone mask and "none". It is also
        ' skipped once Button19 is visible, which the loop sets after a record has loaded.
        If (Trim(Text7.Text) <> "") And (Trim(Text7.Text) <> "(000)000-0000") And (Trim(Text7.Text) <> "none") And (Button19.Visible = False) Then
            Call OpenCustomer()
            Dim cn As New SQLite.SQLiteConnection(SQLConnectionString)
            ' Comparing upper(work) with the uppercased, trimmed text makes the match
            ' case-insensitive. If several rows match, each overwrites the fields, so the last row
            ' wins.
            Dim cmd = New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE upper(work) = @Text7", cn)
            cmd.Parameters.AddWithValue("@Text7", UCase(Trim(Text7.Text)))
            cn.Open()
            Dim dr As SQLite.SQLiteDataReader
            dr = cmd.ExecuteReader

            Combo1.BeginUpdate()
            Do While dr.Read
                If Trim(UCase(dr("mi"))) <> "NONE" Then
                    Text12.Text = Trim(dr("mi"))
                Else : Text12.Text = ""
                End If
                Text4.Text = dr("customerid")
                Text1.Text = dr("FName")
                Text2.Text = dr("Lname")
                If CBool(dr("specialssent")) = True Then
                    ImgChk1.Visible = True
                    ImgUnChk1.Visible = False
                End If
                ' A column that holds "none" leaves its control unchanged, so any earlier value
                ' stays.
                If Trim(dr("Address")) <> "none" Then Text9.Text = dr("Address")
                If Trim(dr("city")) <> "none" Then Text8.Text = dr("city")
                If Trim(dr("State")) <> "none" Then Text13.Text = dr("State")
                If Trim(dr("Zip")) <> "none" Then Text14.Text = dr("Zip")
                If Trim(dr("Country")) <> "none" Then Text15.Text = dr("Country")
                If Trim(dr("home")) <> "none" Then Text3.Text = dr("home")
                If Trim(dr("Cell")) <> "none" Then Text5.Text = dr("Cell")
                Combo1.Items.Clear()   'Used to reinitalize the Comboboc when the clear function is used.
                If Trim(dr("Email")) <> "none" Then
                    j = 1
                    ' Only segments that end in ";" are added. For "a@x;b@y", the ";" is found at
                    ' i=4, Mid(s,1,3) gives "a@x" and j becomes 5. "b@y" has no closing ";", so it
                    ' is dropped.
                    For i = 1 To Len(Trim(dr("Email")))
                        If Mid(Trim(dr("Email")), i, 1) = ";" Then
                            Combo1.Items.Add(Mid(Trim(dr("Email")), j, i - j))
                            j = i + 1
                        End If
                    Next i
                    ' The combo shows the first parsed address.
                    If Combo1.Items.Count > 0 Then Combo1.Text = Compatibility.VB6.Support.GetItemString(Combo1, 0)

                End If
                If Trim(dr("birthdate")) <> "none" Then Text16.Text = dr("birthdate")
                If Trim(dr("Picture")) <> "none" Then Text17.Text = dr("Picture")
                If Trim(dr("Comments")) <> "none" Then Text6.Text = dr("Comments")
                If Trim(dr("comment2")) <> "none" Then Text10.Text = dr("comment2")
                If Trim(dr("comment3")) <> "none" Then Text11.Text = dr("comment3")
                Button18.Visible = False
                Button19.Visible = True
                Button21.Visible = True
                Button17.Visible = True
            Loop
            Combo1.EndUpdate()

            dr.Close()
            cn.Close()
        End If

        If AutoCompleteSetting = True Then
            AutoComplete = True
        End If
    End Sub

	Private Sub Text8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.TextChanged

		Dim MaxLength As Short
		Dim SearchLength As Short
		Dim FirstDisplayLength As Short
		Dim dv As DataRowView

		If AutoComplete = True Then
			' The flag is cleared before Text8.Text is assigned below. That assignment raises
			' TextChanged again, and the nested call then does nothing.
			AutoComplete = False
			If Trim(Text8.Text) <> "" Then
				' This reassigns the shared SQLConnectionString from dbpath, which Text7_Leave
				' also uses.
				SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
				Using cn1 As New SQLite.SQLiteConnection(SQLConnectionString)
				Dim Cmd1 = New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE city LIKE @Text8 ORDER BY city", cn1)
				' The typed text is a prefix pattern, and ORDER BY city makes the first row the
				' alphabetically first city that matches.
				Cmd1.Parameters.AddWithValue("@Text8", Text8.Text + "%")
				cn1.Open()
				Using dr1 As SQLite.SQLiteDataReader = Cmd1.ExecuteReader
				Dim tbl As New DataTable(TableString)
				tbl.Load(dr1)

				BindingSource1.DataSource = tbl
				dv = BindingSource1.Current

				If BindingSource1.Count > 0 Then
					BindingSource1.MoveFirst()
					dv = BindingSource1.Current
					FirstDisplayLength = Len(dv.Row.Item("city"))
					SearchLength = Len(Text8.Text)
					' Worked example: the user types "Spr" and the first city is "Springfield".
					' FirstDisplayLength is 11, SearchLength is 3 and MaxLength is 8.
					MaxLength = FirstDisplayLength - SearchLength
					' With those numbers, "ingfield" is appended. The typed characters keep their
					' own casing.
					Text8.Text = Text8.Text + Microsoft.VisualBasic.Right(CStr(dv.Row.Item("city")), MaxLength)
					' Only the appended part is selected, so the next keystroke replaces it.
					Text8.SelectionStart = SearchLength
					Text8.SelectionLength = MaxLength
				End If
				dr1.Close()
				End Using
				cn1.Close()
				End Using
			Else
			End If
		End If
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub


	Private Sub Text8_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text8.KeyPress

		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Text8.Text) <> "" Then
			' Delete (127), Backspace and Escape suppress completion for the next TextChanged
			' only, so erased text is not filled in again. TextChanged then restores the flag from
			' AutoCompleteSetting.
			If (KeyAscii = 127) Or (KeyAscii = Keys.Back) Or (KeyAscii = Keys.Escape) Then AutoComplete = False
		Else
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		' KeyAscii is never changed here, so the key is marked handled only when it was already
		' zero.
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

		Dim i As Short    'Used to print immage.
		Dim pauseTime As Single 'Used in the chelle that indicates that the report is printing.
		Dim EMail As String 'Used to print the e-mail addresses.
		pauseTime = 0.04
		'To mimic the button click. 19Feb2006
		Button1.Top = Button1.Top + 1
		Call Pause(pauseTime)
		Button1.Top = Button1.Top - 1

		' Runs before any Print call.
		Call ReportsPrintSet()

		' The middle name from Text12 appears only when it is not blank.
		If Trim(Text12.Text) = "" Then
			SharePrinter.Printer.Print("Customer Information for: " & Text1.Text & " " & Text2.Text)
		Else : SharePrinter.Printer.Print("Customer Information for: " & Text1.Text & " " & Text12.Text & " " & Text2.Text)
		End If
		SharePrinter.Printer.Print("")

		'Address
		If Trim(Text9.Text) <> "" Then
			SharePrinter.Printer.Print("Address:")
			SharePrinter.Printer.Print(Trim(Text9.Text))
			SharePrinter.Printer.Print(Trim(Text8.Text) & ", " & Trim(Text13.Text) & " " & Trim(Text14.Text))
			SharePrinter.Printer.Print(Trim(Text15.Text))
			SharePrinter.Printer.Print("")
		End If
		' The three phone lines always print, even when they are blank.
		SharePrinter.Printer.Print("Phone Number(s):")
		SharePrinter.Printer.Print(Trim(Text3.Text))
		SharePrinter.Printer.Print(Trim(Text5.Text))
		SharePrinter.Printer.Print(Trim(Text7.Text))
		SharePrinter.Printer.Print("")
		'e-mail
		If Combo1.Items.Count > 0 Then
			' Each address gets a trailing ";", so "a@x" and "b@y" print as "a@x;b@y;".
			EMail = Trim(Compatibility.VB6.Support.GetItemString(Combo1, 0)) & ";"
			For i = 1 To Combo1.Items.Count - 1
				EMail = EMail & Trim(Compatibility.VB6.Support.GetItemString(Combo1, i)) & ";"
			Next i
			SharePrinter.Printer.Print("e-mail(s):")
			SharePrinter.Printer.Print(Trim(EMail))
			SharePrinter.Printer.Print("")
		End If
		'Customer Birthday
		If Trim(Text16.Text) <> "" Then
			SharePrinter.Printer.Print("Customer Birthday: " & Trim(Text16.Text))
			SharePrinter.Printer.Print("")
		End If
		'Comments
		If Trim(Text6.Text) <> "" Then
			SharePrinter.Printer.Print("Comments: ")
			SharePrinter.Printer.Print(Trim(Text6.Text))
			SharePrinter.Printer.Print("")
		End If
		If Trim(Text10.Text) <> "" Then
			SharePrinter.Printer.Print("Comments: ")
			SharePrinter.Printer.Print(Trim(Text10.Text))
			SharePrinter.Printer.Print("")
		End If
		If Trim(Text11.Text) <> "" Then
			SharePrinter.Printer.Print("Comments: ")
			SharePrinter.Printer.Print(Trim(Text11.Text))
			SharePrinter.Printer.Print("")
		End If
		' ImgChk1 is made visible in Text7_Leave when specialssent is true.
		If ImgChk1.Visible = True Then
			SharePrinter.Printer.Print("This customer can be contacted with marketing material.")
		Else : SharePrinter.Printer.Print("This customer preferes not to be contacted with marketing material.")
		End If
		' Closes the print document begun by the Print calls above.
		SharePrinter.Printer.EndDoc()
	End Sub

	''' <summary>
	''' WithEvents lets the Handles Button1.Click clause attach Button1_Click.
	''' </summary>
	Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
