' Looks up a customer by home or cell number when the user leaves either phone box, and fills the
' form from the matching Customer row. It also suggests completions as the user types in the cell
' and work boxes. The Leave handlers, TextChanged handlers and KeyPress handlers share the
' AutoComplete flag. Every handler clears the flag while it runs, so its own writes to a box's
' Text cannot set off another suggestion. At the end, each handler turns the flag back on only
' when AutoCompleteSetting is true. A delete, backspace or escape key clears the flag, which skips
' the next suggestion.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Form21
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when the box holds a real number: not blank, not the empty mask "(000)000-0000",
    ''' not "none", and Button19 hidden. Button19 is shown once a customer has loaded, so leaving
    ''' the box again does not reload until Button19 is hidden.
    ''' </summary>
    Public Sub Text3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Leave
        'When a new home # is entered

        AutoComplete = False
        Dim count As Short
        ' Position, counted from 1, where the current email item starts inside the
        ' semicolon-separated Email column.
        Dim temp_start As Short = 1
        Dim i As Short

        If Trim(Text3.Text) <> "" And Trim(Text3.Text) <> "(000)000-0000" And Trim(Text3.Text) <> "none" And Button19.Visible = False Then
            ' Called before the lookup, so whatever it does to the form happens before any matched
            ' row is copied in.
            OpenCustomer()

            Dim cn3 As New SQLite.SQLiteConnection(SQLConnectionString)
            Dim cm3 As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE upper(home) = @Text3", cn3)

            ' Both sides are uppercased, so "(555)ABC-1234" matches "(555)abc-1234" stored in the
            ' home column.
            cm3.Parameters.AddWithValue("@Text3", UCase(Trim(Text3.Text)))
            cn3.Open()
            Dim DataReader3 As SQLite.SQLiteDataReader = cm3.ExecuteReader()

            ' Stops Combo1 from redrawing while its items are cleared and refilled for each row.
            Combo1.BeginUpdate()
            ' If several customers share the number, each row overwrites the one before, so the
            ' last row read is what stays on the form.
            While DataReader3.Read()
                ' A middle initial of "none" in any letter case shows as an empty box, unlike the
                ' other columns, which are compared case-sensitively.
                If Trim(UCase(DataReader3.Item("mi"))) <> "NONE" Then
                    Text12.Text = Trim(DataReader3.Item("mi"))
                Else
                    Text12.Text = ""
                End If

                Text4.Text = DataReader3.Item("customerid")
                Text1.Text = DataReader3.Item("FName")
                Text2.Text = DataReader3.Item("Lname")
                ' Only a true value changes the checkbox images; a false value leaves them as they
                ' already were.
                If DataReader3.Item("specialssent") Then
                    ImgChk1.Visible = True
                    ImgUnChk1.Visible = False
                End If


                ' A column holding the word "none" is not copied, so that box keeps whatever it
                ' held before.
                If Trim(DataReader3.Item("Address")) <> "none" Then
                    Text9.Text = DataReader3.Item("Address")
                End If

                If Trim(DataReader3.Item("city")) <> "none" Then
                    Text8.Text = DataReader3.Item("city")
                End If

                If Trim(DataReader3.Item("State")) <> "none" Then
                    Text13.Text = DataReader3.Item("State")
                End If

                If Trim(DataReader3.Item("Zip")) <> "none" Then
                    Text14.Text = DataReader3.Item("Zip")
                End If

                If Trim(DataReader3.Item("Country")) <> "none" Then
                    Text15.Text = DataReader3.Item("Country")
                End If

                If Trim(DataReader3.Item("Cell")) <> "none" Then
                    Text5.Text = DataReader3.Item("Cell")
                End If

                If Trim(DataReader3.Item("work")) <> "none" Then
                    Text7.Text = DataReader3.Item("work")
                End If

                If Trim(DataReader3.Item("Carrier")) <> "none" Then
                    ComboBox1.Text = DataReader3.Item("Carrier")
                End If

                ' Cleared for every row, so the list only ever holds one customer's addresses.
                Combo1.Items.Clear()
                If Trim(DataReader3.Item("Email")) <> "none" Then
                    temp_start = 1
                    count = Len(Trim(DataReader3.Item("Email")))
                    For i = 1 To count
                        If Mid(Trim(DataReader3.Item("Email")), i, 1) = ";" Then
                            Combo1.Items.Add(Mid(Trim(DataReader3.Item("Email")), temp_start, i - temp_start))
                            temp_start = i + 1
                        End If
                    Next i
                    ' Shows the first address in the box's text when at least one semicolon
                    ' produced an item.
                    If Combo1.Items.Count > 0 Then Combo1.Text = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo1, 0)
                End If

                If Trim(DataReader3.Item("birthdate")) <> "none" Then
                    Text16.Text = DataReader3.Item("birthdate")
                End If

                If Trim(DataReader3.Item("Picture")) <> "none" Then
                    Text17.Text = DataReader3.Item("Picture")
                End If
                If Trim(DataReader3.Item("Comments")) <> "none" Then
                    Text6.Text = DataReader3.Item("Comments")
                End If

                If Trim(DataReader3.Item("comment2")) <> "none" Then
                    Text10.Text = DataReader3.Item("comment2")
                End If

                If Trim(DataReader3.Item("comment3")) <> "none" Then
                    Text11.Text = DataReader3.Item("comment3")
                End If

                ' Swaps the button set to the one for a loaded customer; showing Button19 is also
                ' what blocks the next lookup.
                Button18.Visible = False
                Button19.Visible = True
                Button21.Visible = True
                Button17.Visible = True

            End While
            Combo1.EndUpdate()
            DataReader3.Close()
            cn3.Close()
        End If
        ' Turns suggestions back on only if the user setting allows them; otherwise the flag stays
        ' false.
        If AutoCompleteSetting Then AutoComplete = True
    End Sub

    Private Sub Text1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text1.Enter
        ' Records that the first-name box got focus.
        Text1Focus = True
    End Sub

    ''' <summary>
    ''' Suggests the rest of the first stored cell number that starts with the typed text, leaving
    ''' the added part selected.
    ''' </summary>
    Private Sub Text5_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.TextChanged

        'list of suggested items, highlights them
        If AutoComplete Then
            ' Cleared before Text5.Text is changed below, because that change raises this same
            ' event again; the second call then does nothing.
            AutoComplete = False
            Dim cellStln, CellLn, SelLn As Short
            If Trim(Text5.Text) <> "" Then
                ' The connection string is rebuilt from dbpath and stored in the shared
                ' SQLConnectionString that the Leave lookups also use.
                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                Using AutoConnection As New SQLite.SQLiteConnection(SQLConnectionString)
                Dim AutoCommand As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE cell LIKE @Text5 ORDER BY cell", AutoConnection)
                ' The trailing "%" makes LIKE a prefix match, and ORDER BY cell makes the first
                ' row the lowest matching number.
                AutoCommand.Parameters.AddWithValue("@Text5", Text5.Text & "%")
                AutoConnection.Open()
                Using AutoDataReader As SQLite.SQLiteDataReader = AutoCommand.ExecuteReader()
                Dim AutoDataTable As New DataTable(TableString)
                AutoDataTable.Load(AutoDataReader)
                ' The rows are bound to BindingSource1 so that its first record can be read as a
                ' DataRowView.
                BindingSource1.DataSource = AutoDataTable
                Dim drv As DataRowView = BindingSource1.Current

                ' When nothing matches, the typed text is left alone.
                If BindingSource1.Count > 0 Then
                    ' move to first record
                    BindingSource1.MoveFirst()
                    drv = BindingSource1.Current

                    ' Example: typed "555" and first match "5551234567" give CellLn 10, SelLn 3
                    ' and cellStln 7. "1234567" is appended and selected from position 3, so the
                    ' next key typed replaces the suggestion.
                    CellLn = VB.Len(drv.Row.Item("Cell"))
                    SelLn = Len(Text5.Text)
                    cellStln = CellLn - SelLn
                    Text5.Text = Text5.Text & VB.Right(drv.Row.Item("Cell"), cellStln)
                    Text5.SelectionStart = SelLn
                    Text5.SelectionLength = cellStln
                End If
                AutoDataReader.Close()
                End Using
                AutoConnection.Close()
                End Using
            End If
        End If
        ' Restores the flag so the next keystroke can suggest again, unless the user setting is
        ' off.
        If AutoCompleteSetting Then AutoComplete = True
    End Sub


    ''' <summary>
    ''' Marks delete-type keys so that the TextChanged event they cause does not suggest again.
    ''' </summary>
    Private Sub Text5_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text5.KeyPress
        Dim KeyAscii As Short
        KeyAscii = Asc(eventArgs.KeyChar)

        'Checks whether user is deleting

        If Trim(Text5.Text) <> "" Then
            ' 127, 8 and 27 are the ASCII codes for delete, backspace and escape. Clearing the
            ' flag skips one suggestion, so the deleted text is not put back. TextChanged turns
            ' the flag on again afterward when AutoCompleteSetting is true.
            If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
                AutoComplete = False
            Else

            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        ' A zero code marks the key as handled, so the box ignores it.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Does the same lookup as the home-number Leave handler, but matches on the Cell column. It
    ''' fills the home box from the row instead of the cell box.
    ''' </summary>
    Public Sub Text5_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text5.Leave
        'new cell number is entered
        AutoComplete = False
        Dim count As Short
        Dim temp_start As Short = 1
        Dim i As Short

        ' Uses the same gate as the home box: the number must not be blank, the empty mask or
        ' "none", and no customer may be loaded (Button19 hidden).
        If Trim(Text5.Text) <> "" And Trim(Text5.Text) <> "(000)000-0000" And Trim(Text5.Text) <> "none" And Button19.Visible = False Then
            OpenCustomer()

            Dim cn5 As New SQLite.SQLiteConnection(SQLConnectionString)
            ' The match is case-insensitive, and it is exact, not a prefix match like the
            ' suggestion query.
            Dim cm5 As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE upper(Cell) = @Text5", cn5)

            cm5.Parameters.AddWithValue("@Text5", UCase(Trim(Text5.Text)))
            cn5.Open()
            Dim DataReader5 As SQLite.SQLiteDataReader = cm5.ExecuteReader()

            Combo1.BeginUpdate()
            While DataReader5.Read()
                If Trim(UCase(DataReader5.Item("mi"))) <> "NONE" Then
                    Text12.Text = Trim(DataReader5.Item("mi"))
                Else
                    Text12.Text = ""
                End If
                Text4.Text = DataReader5.Item("customerid")
                Text1.Text = DataReader5.Item("FName")
                Text2.Text = DataReader5.Item("Lname")
                If DataReader5.Item("specialssent") Then
                    ImgChk1.Visible = True
                    ImgUnChk1.Visible = False
                End If

                If Trim(DataReader5.Item("Address")) <> "none" Then
                    Text9.Text = DataReader5.Item("Address")
                End If

                If Trim(DataReader5.Item("city")) <> "none" Then
                    Text8.Text = DataReader5.Item("city")
                End If

                If Trim(DataReader5.Item("State")) <> "none" Then
                    Text13.Text = DataReader5.Item("State")
                End If

                If Trim(DataReader5.Item("Zip")) <> "none" Then
                    Text14.Text = DataReader5.Item("Zip")
                End If

                If Trim(DataReader5.Item("Country")) <> "none" Then
                    Text15.Text = DataReader5.Item("Country")
                End If

                ' Setting Text3 here does not start a home-number lookup, because that lookup runs
                ' only when the home box loses focus.
                If Trim(DataReader5.Item("home")) <> "none" Then
                    Text3.Text = DataReader5.Item("home")
                End If

                If Trim(DataReader5.Item("work")) <> "none" Then
                    Text7.Text = DataReader5.Item("work")
                End If

                If Trim(DataReader5.Item("Carrier")) <> "none" Then
                    ComboBox1.Text = DataReader5.Item("Carrier")
                End If

                ' Email handling matches the home lookup: the list is rebuilt from the
                ' semicolon-ended items of this row.
                Combo1.Items.Clear()
                If Trim(DataReader5.Item("Email")) <> "none" Then
                    temp_start = 1
                    count = Len(Trim(DataReader5.Item("Email")))
                    For i = 1 To count
                        If Mid(Trim(DataReader5.Item("Email")), i, 1) = ";" Then
                            Combo1.Items.Add(Mid(Trim(DataReader5.Item("Email")), temp_start, i - temp_start))
                            temp_start = i + 1
                        End If
                    Next i
                    If Combo1.Items.Count > 0 Then Combo1.Text = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo1, 0)
                End If

                If Trim(DataReader5.Item("birthdate")) <> "none" Then
                    Text16.Text = DataReader5.Item("birthdate")
                End If

                If Trim(DataReader5.Item("Picture")) <> "none" Then
                    Text17.Text = DataReader5.Item("Picture")
                End If
                If Trim(DataReader5.Item("Comments")) <> "none" Then
                    Text6.Text = DataReader5.Item("Comments")
                End If

                If Trim(DataReader5.Item("comment2")) <> "none" Then
                    Text10.Text = DataReader5.Item("comment2")
                End If

                If Trim(DataReader5.Item("comment3")) <> "none" Then
                    Text11.Text = DataReader5.Item("comment3")
                End If

                ' The button swap shows Button19, so leaving either phone box later does not run
                ' another lookup.
                Button18.Visible = False
                Button19.Visible = True
                Button21.Visible = True
                Button17.Visible = True
            End While
            Combo1.EndUpdate()
            DataReader5.Close()
            cn5.Close()
        End If
        ' Suggestions come back only if the user setting is on.
        If AutoCompleteSetting Then AutoComplete = True
    End Sub

    ''' <summary>
    ''' Suggests the rest of the first stored work number that starts with the typed text, the same
    ''' way the cell box does.
    ''' </summary>
    Private Sub Text7_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.TextChanged


        ' The flag is cleared before Text7.Text is set, so the TextChanged event that the
        ' assignment raises skips this block.
        If AutoComplete Then
            AutoComplete = False
            ''Used to display the suggestions for a autocomplete object
            Dim wkStln, WkLn, SelLn As Short
            If Trim(Text7.Text) <> "" Then
                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                Using AutoConnection As New SQLite.SQLiteConnection(SQLConnectionString)
                ' Work is bracketed in the WHERE clause; the prefix parameter and ORDER BY work
                ' make the lowest matching number the suggestion.
                Dim AutoCommand As New SQLite.SQLiteCommand("SELECT * FROM Customer WHERE [Work] LIKE @Text7 ORDER BY work", AutoConnection)
                AutoCommand.Parameters.AddWithValue("@Text7", Text7.Text & "%")
                AutoConnection.Open()
                Using AutoDataReader As SQLite.SQLiteDataReader = AutoCommand.ExecuteReader()
                Dim AutoDataTable As New DataTable(TableString)
                AutoDataTable.Load(AutoDataReader)
                BindingSource1.DataSource = AutoDataTable
                Dim drv As DataRowView = BindingSource1.Current

                If BindingSource1.Count > 0 Then
                    ' move to first record
                    BindingSource1.MoveFirst()
                    drv = BindingSource1.Current

                    ' The length difference is the untyped tail of the match. For example, "555"
                    ' against "5559876543" appends "9876543" and selects those seven characters.
                    WkLn = VB.Len(drv.Row.Item("work"))
                    SelLn = Len(Text7.Text)
                    wkStln = WkLn - SelLn
                    Text7.Text = Text7.Text & VB.Right(drv.Row.Item("work"), wkStln)
                    Text7.SelectionStart = SelLn
                    Text7.SelectionLength = wkStln

                End If
                AutoDataReader.Close
                End Using
                AutoConnection.Close
                End Using

            End If
        End If
        ' Turns suggestions back on for the next keystroke when the user setting allows it.
        If AutoCompleteSetting Then AutoComplete = True
    End Sub


    ''' <summary>
    ''' Clears the flag on delete-type keys so the work box does not refill text the user is
    ''' removing.
    ''' </summary>
    Private Sub Text7_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text7.KeyPress

        Dim KeyAscii As Short
        KeyAscii = Asc(eventArgs.KeyChar)

        'This part is to keep the text in the cell and not display the highlighted text
        'when the user presses delete, backspace or escape button.

        If Trim(Text7.Text) <> "" Then

            ' Checked only when the box is not blank; on an empty box these keys leave the flag as
            ' it was.
            If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
                AutoComplete = False
            Else
            End If

        End If

        ' The key is written back unchanged, and only a zero code is swallowed.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

End Class
