' Fills a customer form from the Customer table of a SQLite database and offers inline completion
' while a home phone number is typed. When focus leaves the last-name box, the code looks up
' customers by first and last name, optionally narrowed by middle initial, copies the matched
' record into the form's controls and then switches which buttons are shown. Typing in the
' home-phone box runs a prefix search and appends the rest of the first match, selected. The
' shared AutoComplete flag gates that completion: Delete, Backspace or Escape clear it, each
' handler clears it while it sets text, and it is turned back on only when AutoCompleteSetting is
' True.
Option Strict Off
Option Explicit On

Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic

Partial Friend Class Form5
    Inherits System.Windows.Forms.Form

    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        ' KeyAscii keeps the VB6 key-code style; nothing here changes it, so the key passes
        ' through as typed and Handled is set only for a character whose code was already 0.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If Trim(Text2.Text) <> "" Then
            ' 127, 8 and 27 are Delete, Backspace and Escape; clearing AutoComplete while the box
            ' holds text keeps completion from re-adding characters the user is erasing.
            If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
                AutoComplete = False
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs a name lookup only when both name boxes hold text. Each returned row is copied into the
    ''' form, and a successful load switches the button set.
    ''' </summary>
    Private Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave
        Dim k As Short
        Dim j As Short = 1
        Dim custnamematch As Boolean
        Dim Comm As New SQLiteCommand
        Dim count As Integer
        Dim Comm1 As New SQLiteCommand

        ' Turned off first so the Text assignments below, Text3 among them, do not fire a
        ' completion query from Text3_TextChanged.
        AutoComplete = False

        ' Button18 becomes visible after a successful load, so leaving the box again once a record
        ' is shown does not reload it.
        If (Trim(Text1.Text) <> "" And Trim(Text2.Text) <> "") And Button18.Visible = False Then
            OpenCustomer()
            Using SQLConnect As New SQLiteConnection(SQLConnectionString)
            ' Upper-casing both sides makes the name match case-insensitive; rows with customerid
            ' 0 are never returned.
            Comm.CommandText = "SELECT * FROM Customer WHERE upper(Lname) = @Text2 and upper(FName) = @Text1 and customerid <> 0"
            Comm.Connection = SQLConnect
            Comm.Parameters.AddWithValue("@Text1", UCase(Trim(Text1.Text)))
            Comm.Parameters.AddWithValue("@Text2", UCase(Trim(Text2.Text)))

            ' A separate COUNT query on the same parameters gives the duplicate total before any
            ' row is read.
            Comm1.CommandText = "SELECT COUNT(*) FROM Customer WHERE upper(Lname) = @Text2 and upper(FName) = @Text1 and customerid <> 0"
            Comm1.Connection = SQLConnect
            Comm1.Parameters.AddWithValue("@Text1", UCase(Trim(Text1.Text)))
            Comm1.Parameters.AddWithValue("@Text2", UCase(Trim(Text2.Text)))

            SQLConnect.Open()
            count = Comm1.ExecuteScalar
            Using custexists As SQLiteDataReader = Comm.ExecuteReader()

            ' The warning is informational only; every matching row is still read below.
            If count > 1 Then
                MsgBox("There are more than one records matching this name." & vbLf & "You can view more details in the 'Customer'>'Browse Customer Data'" & vbLf & "menu later and see if the two records need to merged or not. ", MsgBoxStyle.Information, "Information")
            End If
            Combo1.BeginUpdate()
            ' Every accepted row overwrites the controls, so with several matches the last
            ' accepted row's values remain. A column stored as "none" is skipped, which leaves
            ' whatever the control already held.
            Do While custexists.Read
                ' When the middle-initial box has a value other than "none", only rows whose mi
                ' equals it (ignoring case and spaces) are loaded. Otherwise any row is accepted
                ' and the box is filled from that row.
                If Trim(Text12.Text) <> "" And Trim(Text12.Text) <> "none" Then
                    If UCase(Trim(Text12.Text)) = UCase(Trim(custexists("mi"))) Then
                        Text4.Text = custexists("customerid")
                        Text1.Text = custexists("FName")
                        Text2.Text = custexists("Lname")
                        ' This only switches the image to checked; a false value leaves both
                        ' images as they were.
                        If custexists("specialssent") Then
                            ImgChk1.Visible = True
                            ImgUnChk1.Visible = False
                        End If
                        If Trim(custexists("Address")) <> "none" Then
                            Text9.Text = custexists("Address")
                        End If
                        If Trim(custexists("city")) <> "none" Then
                            Text8.Text = custexists("city")
                        End If
                        If Trim(custexists("State")) <> "none" Then
                            Text13.Text = custexists("State")
                        End If
                        If Trim(custexists("Zip")) <> "none" Then
                            Text14.Text = custexists("Zip")
                        End If
                        If Trim(custexists("Country")) <> "none" Then
                            Text15.Text = custexists("Country")
                        End If
                        If Trim(custexists("home")) <> "none" Then
                            Text3.Text = custexists("home")
                        End If
                        If Trim(custexists("Cell")) <> "none" Then
                            Text5.Text = custexists("Cell")
                        End If
                        If Trim(custexists("work")) <> "none" Then
                            Text7.Text = custexists("work")
                        End If
                        If Trim(custexists("Carrier")) <> "none" Then
                            ComboBox1.Text = custexists("Carrier")
                        End If
                        ' Cleared per accepted row so addresses from an earlier row do not pile
                        ' up.
                        Combo1.Items.Clear()

                        If Trim(custexists("Email")) <> "none" Then
                            j = 1
                            ' Email is read as a semicolon-terminated list. For "a@x;b@y;", k=4
                            ' adds Mid(...,1,3)="a@x" and sets j=5, then k=8 adds "b@y". Text
                            ' after the last semicolon is not added.
                            For k = 1 To Len(Trim(custexists("Email")))
                                If Mid(Trim(custexists("Email")), k, 1) = ";" Then
                                    Combo1.Items.Add((Mid(Trim(custexists("Email")), j, k - j)))
                                    j = k + 1
                                End If
                            Next k

                            ' Shows the first parsed address as the combo's text.
                            If Combo1.Items.Count > 0 Then Combo1.Text = VB6.GetItemString(Combo1, 0)
                        End If
                        If Trim(custexists("birthdate")) <> "none" Then
                            Text16.Text = custexists("birthdate")
                        End If
                        If Trim(custexists("Picture")) <> "none" Then
                            Text17.Text = custexists("Picture")
                        End If
                        If Trim(custexists("Comments")) <> "none" Then
                            Text6.Text = custexists("Comments")
                        End If
                        If Trim(custexists("comment2")) <> "none" Then
                            Text10.Text = custexists("comment2")
                        End If
                        If Trim(custexists("comment3")) <> "none" Then
                            Text11.Text = custexists("comment3")
                        End If

                        ' Set only when a row was actually loaded; if no row's middle initial
                        ' matches, it stays False and the buttons are left unchanged.
                        custnamematch = True

                    End If
                Else
                    ' A stored mi of "NONE" in any case becomes an empty box.
                    If Trim(UCase(custexists("mi"))) <> "NONE" Then
                        Text12.Text = Trim(custexists("mi"))
                    Else
                        Text12.Text = ""
                    End If
                    Text4.Text = custexists("customerid")
                    Text1.Text = custexists("FName")
                    Text2.Text = custexists("Lname")
                    If custexists("specialssent") Then
                        ImgChk1.Visible = True
                        ImgUnChk1.Visible = False
                    End If
                    If Trim(custexists("Address")) <> "none" Then
                        Text9.Text = custexists("Address")
                    End If
                    If Trim(custexists("city")) <> "none" Then
                        Text8.Text = custexists("city")
                    End If
                    If Trim(custexists("State")) <> "none" Then
                        Text13.Text = custexists("State")
                    End If
                    If Trim(custexists("Zip")) <> "none" Then
                        Text14.Text = custexists("Zip")
                    End If
                    If Trim(custexists("Country")) <> "none" Then
                        Text15.Text = custexists("Country")
                    End If
                    If Trim(custexists("home")) <> "none" Then
                        Text3.Text = custexists("home")
                    End If
                    If Trim(custexists("Cell")) <> "none" Then
                        Text5.Text = custexists("Cell")
                    End If
                    If Trim(custexists("work")) <> "none" Then
                        Text7.Text = custexists("work")
                    End If
                    If Trim(custexists("Carrier")) <> "none" Then
                        ComboBox1.Text = custexists("Carrier")
                    End If
                    Combo1.Items.Clear()

                    If Trim(custexists("Email")) <> "none" Then
                        j = 1
                        For k = 1 To Len(Trim(custexists("Email")))
                            If Mid(Trim(custexists("Email")), k, 1) = ";" Then
                                Combo1.Items.Add((Mid(Trim(custexists("Email")), j, k - j)))
                                j = k + 1
                            End If
                        Next k

                        If Combo1.Items.Count > 0 Then Combo1.Text = VB6.GetItemString(Combo1, 0)
                    End If
                    If Trim(custexists("birthdate")) <> "none" Then
                        Text16.Text = custexists("birthdate")
                    End If
                    If Trim(custexists("Picture")) <> "none" Then
                        Text17.Text = custexists("Picture")
                    End If
                    If Trim(custexists("Comments")) <> "none" Then
                        Text6.Text = custexists("Comments")
                    End If
                    If Trim(custexists("comment2")) <> "none" Then
                        Text10.Text = custexists("comment2")
                    End If
                    If Trim(custexists("comment3")) <> "none" Then
                        Text11.Text = custexists("comment3")
                    End If

                    custnamematch = True

                End If
            Loop
            Combo1.EndUpdate()
            custexists.Close()
            End Using
            SQLConnect.Close()
            End Using

        End If

        If custnamematch = True Then

            Button19.Visible = False
            Button18.Visible = True
            Button17.Visible = True
        End If

        ' Completion is turned back on only if the user setting allows it, whether or not a lookup
        ' ran.
        If AutoCompleteSetting = True Then
            AutoComplete = True
        End If

    End Sub

    ''' <summary>
    ''' Completes the home phone from the first stored number that starts with the typed text.
    ''' </summary>
    Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
        Dim NoOfhome As Short
        Dim lenCurrent As Short
        Dim lenAdd As Short
        If AutoComplete = True Then
            AutoComplete = False
            If Trim(Text3.Text) <> "" Then
                ' The connection string is rebuilt from dbpath here rather than reusing the one
                ' used by the name lookup.
                SQLConnectionString = "Data Source=" & dbpath & ";Password=" & "YOUR_DB_PASSWORD"
                Dim SQLConnect As New SQLiteConnection(SQLConnectionString)
                Dim Comm As New SQLiteCommand("SELECT * FROM Customer WHERE home LIKE @Text3 ORDER BY home", SQLConnect)
                ' A trailing % makes this a prefix match, and ORDER BY home makes the first row
                ' the lowest-sorting matching number.
                Comm.Parameters.AddWithValue("@Text3", Text3.Text & "%")
                SQLConnect.Open()
                Dim dr As SQLiteDataReader
                dr = Comm.ExecuteReader()
                Dim dt As New DataTable(TableString)
                dt.Load(dr)
                BindingSource1.DataSource = dt
                Dim rowView As DataRowView = BindingSource1.Current
                ' Example: typed "555" with first match "5551234" gives lenCurrent 7, NoOfhome 3,
                ' lenAdd 4. "1234" is appended and characters 3 to 6 are selected, so the next
                ' keystroke replaces the suggestion.
                If BindingSource1.Count > 0 Then
                    BindingSource1.MoveFirst()
                    rowView = CType(BindingSource1.Current, DataRowView)
                    lenCurrent = Len(rowView.Row("home"))
                    NoOfhome = Len(Text3.Text)
                    lenAdd = lenCurrent - NoOfhome
                    Text3.Text = Text3.Text & VB.Right(rowView.Row("home"), lenAdd)
                    Text3.SelectionStart = NoOfhome
                    Text3.SelectionLength = lenAdd
                End If
                dr.Close()
                SQLConnect.Close()
            End If
        End If
        ' Restores completion for the next keystroke when the setting is on, including after a
        ' Delete/Backspace/Escape cleared it.
        If AutoCompleteSetting = True Then
            AutoComplete = True
        End If
    End Sub

    ''' <summary>
    ''' Same handling as Text2_KeyPress: erase keys suspend completion until the next text change
    ''' restores it from the setting.
    ''' </summary>
    Private Sub Text3_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        If Trim(Text3.Text) <> "" Then
            If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
                AutoComplete = False
            End If
        End If

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

End Class
