' Handles the home (Text3), cell (Text5) and work (Text7) phone boxes of the customer form.
' Leaving the home or cell box looks up a Customer row whose phone matches exactly, ignoring case,
' and fills the form from it. Typing in the cell or work box suggests a completion from the first
' phone that starts with the typed text. The code shares the AutoComplete flag to stop these
' handlers from re-entering each other when one writes into another box. A lookup on leave runs
' only while Button18 is hidden, and a successful lookup shows it.
Option Strict Off
Option Explicit On

Imports System.Data.SQLite
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form5
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The lookup is skipped for a blank box, the all-zero pattern "(000)000-0000", or "none". It
    ''' is also skipped once a customer is already loaded, which Button18 being visible signals.
    ''' Both sides of the query are upper-cased so the match ignores case.
    ''' </summary>
    Private Sub Text3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Leave
        Dim found As Boolean
        Dim x As Short
        Dim old As Short
        Dim dbcommand As SQLiteCommand
        ' AutoComplete is cleared first so that filling Text5 and Text7 below does not start their
        ' TextChanged suggestion lookups. Filling Text1 and the other boxes turns it back on, so it
        ' is cleared again just before each of the two. It is turned back on at the end only when
        ' AutoCompleteSetting is True.
        AutoComplete = False
        old = 1
		If Trim(Text3.Text) <> "" And Trim(Text3.Text) <> "(000)000-0000" And Trim(Text3.Text) <> "none" And Button18.Visible = False Then
			Call OpenCustomer()
            Using conn As New SQLiteConnection(SQLConnectionString)
            dbcommand = New SQLiteCommand("SELECT * FROM Customer WHERE upper(home) = @Text3", conn)
            dbcommand.Parameters.AddWithValue("@Text3", UCase(Trim(Text3.Text)))
            conn.Open()
            Using dbreader As SQLiteDataReader = dbcommand.ExecuteReader()
            Combo1.BeginUpdate()
            ' If several customers share the phone, each row overwrites the fields in turn, so the
            ' last row read wins. A column whose value is "none" leaves its box as it was, holding
            ' either an earlier row's value or whatever the user had typed.
            While dbreader.Read()
                If Trim(UCase(dbreader("mi"))) <> "NONE" Then
                    Text12.Text = Trim(dbreader("mi"))
                Else
                    Text12.Text = ""
                End If
                Text4.Text = dbreader("customerid")
                Text1.Text = dbreader("FName")
                Text2.Text = dbreader("Lname")
                ' Only a true value changes the check images, so a false value leaves them as they
                ' were.
                If dbreader("specialssent") Then
                    ImgChk1.Visible = True
                    ImgUnChk1.Visible = False
                End If
                If Trim(dbreader("Address")) <> "none" Then
                    Text9.Text = dbreader("Address")
                End If
                If Trim(dbreader("city")) <> "none" Then
                    Text8.Text = dbreader("city")
                End If
                If Trim(dbreader("State")) <> "none" Then
                    Text13.Text = dbreader("State")
                End If
                If Trim(dbreader("Zip")) <> "none" Then
                    Text14.Text = dbreader("Zip")
                End If
                If Trim(dbreader("Country")) <> "none" Then
                    Text15.Text = dbreader("Country")
                End If
                If Trim(dbreader("Cell")) <> "none" Then
                    AutoComplete = False
                    Text5.Text = dbreader("Cell")
                End If
                If Trim(dbreader("work")) <> "none" Then
                    AutoComplete = False
                    Text7.Text = dbreader("work")
                End If
                If Trim(dbreader("Carrier")) <> "none" Then
                    ComboBox1.Text = dbreader("Carrier")
                End If
                ' Combo1 is rebuilt for each row so that addresses from an earlier matching row do
                ' not pile up.
                Combo1.Items.Clear()
                old = 1
                If Trim(dbreader("Email")) <> "none" Then
                    For x = 1 To Len(Trim(dbreader("Email")))
                        If Mid(Trim(dbreader("Email")), x, 1) = ";" Then
                            Combo1.Items.Add(Mid(Trim(dbreader("Email")), old, x - old))
                            old = x + 1
                        End If
                    Next x
                    If Combo1.Items.Count > 0 Then
                        Combo1.Text = VB6.GetItemString(Combo1, 0)
                    End If
                End If
                If Trim(dbreader("birthdate")) <> "none" Then
                    Text16.Text = dbreader("birthdate")
                End If
                If Trim(dbreader("Picture")) <> "none" Then
                    Text17.Text = dbreader("Picture")
                End If
                If Trim(dbreader("Comments")) <> "none" Then
                    Text6.Text = dbreader("Comments")
                End If
                If Trim(dbreader("comment2")) <> "none" Then
                    Text10.Text = dbreader("comment2")
                End If
                If Trim(dbreader("comment3")) <> "none" Then
                    Text11.Text = dbreader("comment3")
                End If
                found = True
            End While
            Combo1.EndUpdate()
            dbreader.Close()
            End Using
            conn.Close()
            End Using
        End If
        ' found stays False when nothing matched or the lookup was skipped, and then the buttons
        ' keep their state.
        If found = True Then
            Button19.Visible = False
            Button18.Visible = True
            Button17.Visible = True
        End If
        If AutoCompleteSetting = True Then
            AutoComplete = True
        End If
    End Sub

    ''' <summary>
    ''' Suggests a completion for the cell phone. It finds the first cell value, in sort order, that
    ''' starts with the typed text, appends the untyped rest, and selects that rest so the next
    ''' keystroke replaces it. Writing Text5.Text raises TextChanged again, so AutoComplete is
    ''' cleared first to keep the nested call from doing another lookup.
    ''' </summary>
    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged
        Dim slen As Short
        Dim seloff As Short
        Dim sellen As Short
        Dim conn As SQLiteConnection
        Dim dbcommand As SQLiteCommand
        Dim dbreader As SQLiteDataReader
        Dim dbtable As DataTable
        Dim drv As DataRowView
        If AutoComplete = True Then
            AutoComplete = False
			If Trim(Text5.Text) <> "" Then
				SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
				conn = New SQLiteConnection(SQLConnectionString)
				' Because of the trailing "%", this is a prefix match, and ORDER BY makes the
				' first bound row the lowest matching cell value.
				dbcommand = New SQLiteCommand("SELECT * FROM Customer WHERE cell LIKE @Text5 ORDER BY cell", conn)
                dbcommand.Parameters.AddWithValue("@Text5", Text5.Text & "%")
                conn.Open()
                dbreader = dbcommand.ExecuteReader()
                dbtable = New DataTable(TableString)

                dbtable.Load(dbreader)
                BindingSource1.DataSource = dbtable
                drv = BindingSource1.Current
                If BindingSource1.Count > 0 Then
                    BindingSource1.MoveFirst()
                    drv = BindingSource1.Current
                    ' For example, typing "555" with a first match of "5551234567" gives slen 10,
                    ' seloff 3 and sellen 7. "1234567" is appended and selected from position 3
                    ' with length 7.
                    slen = Len(drv.Row.Item("Cell"))
                    seloff = Len(Text5.Text)
                    sellen = slen - seloff
					Text5.Text = Text5.Text & Microsoft.VisualBasic.Right(drv.Row.Item("Cell"), sellen)
					Text5.SelectionStart = seloff
					Text5.SelectionLength = sellen
				End If
                dbreader.Close()
                conn.Close()
            End If
        End If
        If AutoCompleteSetting = True Then
            AutoComplete = True
        End If
    End Sub

    ''' <summary>
    ''' Backspace (8), Delete (127) and Escape (27) clear AutoComplete. The TextChanged that follows
    ''' then skips the suggestion, so the text just deleted is not filled straight back in. The flag
    ''' is cleared only when the box is not blank.
    ''' </summary>
    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Text5.Text) <> "" Then
			If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
				AutoComplete = False
			Else
            End If
        End If
		' The character is written back unchanged. Only a NUL character (code 0) is marked handled
		' and suppressed.
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	''' <summary>
	''' Does the same lookup as Text3_Leave, but keys on the Cell column and fills the home number
	''' into Text3 instead of the cell box.
	''' </summary>
	Private Sub Text5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Leave
		Dim found As Boolean
		Dim x As Short
		Dim old As Short
		Dim dbcommand As SQLiteCommand
		AutoComplete = False
		old = 1
        If Trim(Text5.Text) <> "" And Trim(Text5.Text) <> "(000)000-0000" And Trim(Text5.Text) <> "none" And Button18.Visible = False Then
            Call OpenCustomer()
            Using conn As New SQLiteConnection(SQLConnectionString)
            dbcommand = New SQLiteCommand("SELECT * FROM Customer WHERE upper(Cell) = @Text5", conn)
            dbcommand.Parameters.AddWithValue("@Text5", UCase(Trim(Text5.Text)))
			conn.Open()
			Using dbreader As SQLiteDataReader = dbcommand.ExecuteReader()
			Combo1.BeginUpdate()
			While dbreader.Read()
				If Trim(UCase(dbreader("mi"))) <> "NONE" Then
					Text12.Text = Trim(dbreader("mi"))
				Else
					Text12.Text = ""
				End If
				Text4.Text = dbreader("customerid")
				Text1.Text = dbreader("FName")
				Text2.Text = dbreader("Lname")
				If dbreader("specialssent") Then
					ImgChk1.Visible = True
					ImgUnChk1.Visible = False
				End If
				If Trim(dbreader("Address")) <> "none" Then
					Text9.Text = dbreader("Address")
				End If
				If Trim(dbreader("city")) <> "none" Then
					Text8.Text = dbreader("city")
				End If
				If Trim(dbreader("State")) <> "none" Then
					Text13.Text = dbreader("State")
				End If
				If Trim(dbreader("Zip")) <> "none" Then
					Text14.Text = dbreader("Zip")
				End If
				If Trim(dbreader("Country")) <> "none" Then
					Text15.Text = dbreader("Country")
				End If
				' Cleared before each write so that filling Text3 and Text7 does not start a
				' suggestion lookup in those boxes.
				If Trim(dbreader("home")) <> "none" Then
					AutoComplete = False
					Text3.Text = dbreader("home")
				End If
				If Trim(dbreader("work")) <> "none" Then
					AutoComplete = False
					Text7.Text = dbreader("work")
				End If
				If Trim(dbreader("Carrier")) <> "none" Then
					ComboBox1.Text = dbreader("Carrier")
				End If
				Combo1.Items.Clear()
				old = 1
				If Trim(dbreader("Email")) <> "none" Then
					For x = 1 To Len(Trim(dbreader("Email")))
						If Mid(Trim(dbreader("Email")), x, 1) = ";" Then
							Combo1.Items.Add(Mid(Trim(dbreader("Email")), old, x - old))
							old = x + 1
						End If
					Next x
					If Combo1.Items.Count > 0 Then
						Combo1.Text = VB6.GetItemString(Combo1, 0)
					End If
				End If
				If Trim(dbreader("birthdate")) <> "none" Then
					Text16.Text = dbreader("birthdate")
				End If
				If Trim(dbreader("Picture")) <> "none" Then
					Text17.Text = dbreader("Picture")
				End If
				If Trim(dbreader("Comments")) <> "none" Then
					Text6.Text = dbreader("Comments")
				End If
				If Trim(dbreader("comment2")) <> "none" Then
					Text10.Text = dbreader("comment2")
				End If
				If Trim(dbreader("comment3")) <> "none" Then
					Text11.Text = dbreader("comment3")
				End If
				found = True
			End While
			Combo1.EndUpdate()
			dbreader.Close()
			End Using
            conn.Close()
            End Using
        End If
        If found = True Then
            Button19.Visible = False
            Button18.Visible = True
            Button17.Visible = True
        End If
        If AutoCompleteSetting = True Then
            AutoComplete = True
        End If
    End Sub

	''' <summary>
	''' Does the same prefix completion as Text5_TextChanged, but for the work phone column.
	''' </summary>
	Private Sub Text7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.TextChanged
		Dim slen As Short
		Dim seloff As Short
		Dim sellen As Short
        Dim conn As SQLiteConnection
		Dim dbcommand As SQLiteCommand
		Dim dbreader As SQLiteDataReader
        Dim dbtable As DataTable
        Dim drv As DataRowView
        If AutoComplete = True Then
			AutoComplete = False
			If Trim(Text7.Text) <> "" Then
				SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                conn = New SQLiteConnection(SQLConnectionString)
                dbcommand = New SQLiteCommand("SELECT * FROM Customer WHERE [Work] LIKE @Text7 ORDER BY work", conn)
                dbcommand.Parameters.AddWithValue("@Text7", Text7.Text & "%")
                conn.Open()
                dbreader = dbcommand.ExecuteReader()
                dbtable = New DataTable(TableString)
                dbtable.Load(dbreader)
                BindingSource1.DataSource = dbtable
                drv = BindingSource1.Current
                If BindingSource1.Count > 0 Then
                    BindingSource1.MoveFirst()
                    drv = BindingSource1.Current
                    ' SQLite's LIKE ignores case for ASCII letters, so the match may differ in
                    ' case from what was typed. Only the appended part comes from the stored
                    ' value; the typed prefix stays as entered.
                    slen = Len(drv.Row.Item("work"))
                    seloff = Len(Text7.Text)
                    sellen = slen - seloff
                    Text7.Text = Text7.Text & Microsoft.VisualBasic.Right(drv.Row.Item("work"), sellen)
                    Text7.SelectionStart = seloff
                    Text7.SelectionLength = sellen
                End If
                dbreader.Close()
                conn.Close()
            End If
        End If
        If AutoCompleteSetting = True Then
            AutoComplete = True
        End If
    End Sub

	''' <summary>
	''' Does the same as Text5_KeyPress for the work box, so deleting characters does not trigger a
	''' new completion.
	''' </summary>
	Private Sub Text7_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text7.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Trim(Text7.Text) <> "" Then
			If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
				AutoComplete = False
			Else
            End If
        End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
    End Sub


End Class
