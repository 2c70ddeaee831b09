' Event handlers for the last-name and home-phone boxes of the customer form. Leaving the
' last-name box looks up customers by first and last name and copies a matching record into the
' form's fields. Typing in the home-phone box fills in the rest of the first stored home number
' that starts with the typed text. The shared AutoComplete flag links them: Delete, Backspace and
' Escape clear it, both lookup handlers clear it while they write into boxes, and both end by
' restoring it from AutoCompleteSetting.
#Region "Imports"
Option Strict Off
Option Explicit On
Imports System.Data.SQLite
Imports Newtonsoft.Json
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlServerCe
#End Region

Partial Friend Class Form21
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns suggestions off when the user deletes or cancels in a non-blank last-name box.
    ''' Otherwise the next text change could add a suggestion back onto the text being removed.
    ''' </summary>
    Private Sub Text2_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If Trim(Text2.Text) <> "" Then
            ' 127 is Delete; Keys.Back and Keys.Escape compare as their character codes 8 and 27.
            If KeyAscii = 127 Or KeyAscii = System.Windows.Forms.Keys.Back Or KeyAscii = System.Windows.Forms.Keys.Escape Then
                AutoComplete = False
            End If
        End If

        ' KeyAscii is never changed above, so this writes back the same character. The Handled
        ' branch only runs for a null character.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Runs when focus leaves the last-name box. If both names are filled, it loads every non-zero
    ''' customer with that first and last name, compared trimmed and case-insensitively, into the
    ''' form. It then switches the buttons into the loaded-record state.
    ''' </summary>
    Sub Text2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text2.Leave

        AutoComplete = False
        Dim cntr As Short
        Dim amp As Short = 1

        ' Button19 becomes visible once a record has been loaded below, so later exits from this
        ' box do not reload or overwrite the fields.
        If Trim(Text1.Text) <> "" And Trim(Text2.Text) <> "" And Button19.Visible = False Then

            OpenCustomer()

            Dim sqlconnection1 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
            Dim cmd1 As SQLiteCommand = New SQLiteCommand("SELECT * FROM Customer WHERE upper(Lname) = @Text2 and upper(FName) = @Text1 and customerid <> 0", sqlconnection1)
            cmd1.Parameters.AddWithValue("@Text1", UCase(Trim(Text1.Text)))
            cmd1.Parameters.AddWithValue("@Text2", UCase(Trim(Text2.Text)))
            ' Same filter as cmd1, so the count matches the number of rows the reader returns.
            Dim cmd2 As SQLiteCommand = New SQLiteCommand("SELECT COUNT(*) FROM Customer WHERE upper(Lname) = @Text2 and upper(FName) = @Text1 and customerid <> 0", sqlconnection1)
            cmd2.Parameters.AddWithValue("@Text1", UCase(Trim(Text1.Text)))
            cmd2.Parameters.AddWithValue("@Text2", UCase(Trim(Text2.Text)))

            Dim count as Integer
            Dim reader1 As SQLiteDataReader = Nothing
            Try
            sqlconnection1.Open()
            ' The count runs before the reader is opened, so the duplicate-name notice appears
            ' before any field is filled.
            count = cmd2.ExecuteScalar()
            reader1 = cmd1.ExecuteReader()

            If count > 1 Then
                MsgBox("There are more than one records matching this name." & vbLf & _
                       "You can view more details in the 'Customer'>'Browse Customer Data'" & vbLf & _
                       "menu later and see if the two records need to merged or not. ", vbInformation, "Information")
            End If

            ' BeginUpdate and EndUpdate bracket the e-mail list rebuilds so the combo box repaints
            ' once rather than per item.
            Combo1.BeginUpdate()
            Do While reader1.Read() 

                AutoComplete = False
                ' With a middle initial typed (not blank and not "none"), only rows whose mi
                ' matches it case-insensitively are copied. Otherwise every row is copied in turn,
                ' so with several matches the fields end up showing the last row read.
                If Trim(Text12.Text) <> "" And Trim(Text12.Text) <> "none" Then
                    If UCase(Trim(Text12.Text)) = UCase(Trim(reader1("mi"))) Then

                        Text4.Text = reader1("customerid")
                        Text1.Text = reader1("FName")
                        Text2.Text = reader1("Lname")
                        If reader1("specialssent") Then
                            ImgChk1.Visible = True
                            ImgUnChk1.Visible = False
                        End If
                        
                        ' A stored value of "none" marks an empty column; such fields keep
                        ' whatever the form already shows.
                        If Trim(reader1("Address")) <> "none" Then
                            Text9.Text = reader1("Address")
                        End If
                        If Trim(reader1("city")) <> "none" Then
                            Text8.Text = reader1("city")
                        End If
                        If Trim(reader1("State")) <> "none" Then

                            Text13.Text = reader1("State")

                        End If
                        If Trim(reader1("Zip")) <> "none" Then
                            Text14.Text = reader1("Zip")
                        End If
                        If Trim(reader1("Country")) <> "none" Then
                            Text15.Text = reader1("Country")
                        End If
                        If Trim(reader1("home")) <> "none" Then
                            Text3.Text = reader1("home")
                        End If
                        If Trim(reader1("Cell")) <> "none" Then
                            Text5.Text = reader1("Cell")
                        End If
                        If Trim(reader1("work")) <> "none" Then
                            Text7.Text = reader1("work")
                        End If
                        If Trim(reader1("Carrier")) <> "none" Then
                            ComboBox1.Text = reader1("Carrier")
                        End If

                        ' Email holds addresses joined by ';'. Each ';' closes one segment: for
                        ' "a@x;b@y;" cntr hits 5 and 9, adding Mid(...,1,4) = "a@x" and
                        ' Mid(...,6,3) = "b@y". Text after the last ';' is not added. The first
                        ' item becomes the combo's text.
                        Combo1.Items.Clear()
                        If Trim(reader1("Email")) <> "none" Then
                            amp = 1
                            For cntr = 1 To Len(Trim(reader1("Email")))
                                If Mid(Trim(reader1("Email")), cntr, 1) = ";" Then
                                    Combo1.Items.Add(Mid(Trim(reader1("Email")), amp, (cntr - amp)))
                                    amp = cntr + 1
                                End If

                            Next cntr
                            If Combo1.Items.Count > 0 Then Combo1.Text = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo1, 0)
                        End If


                        If Trim(reader1("birthdate")) <> "none" Then
                            Text16.Text = reader1("birthdate")
                        End If

                        If Trim(reader1("Picture")) <> "none" Then
                            Text17.Text = reader1("Picture")
                        End If

                        If Trim(reader1("Comments")) <> "none" Then
                            Text6.Text = reader1("Comments")
                        End If
                        If Trim(reader1("comment2")) <> "none" Then
                            Text10.Text = reader1("comment2")
                        End If
                        If Trim(reader1("comment3")) <> "none" Then
                            Text11.Text = reader1("comment3")
                        End If
                        ' Hides Button18 and shows Button19, Button21 and Button17. This marks a
                        ' record as loaded, which also blocks the lookup on the next Leave.
                        Button18.Visible = False
                        Button19.Visible = True
                        Button21.Visible = True
                        Button17.Visible = True
                    End If
                Else
                    ' Copies the stored middle initial into the empty Text12 box, or clears it
                    ' when the row holds "none" in any letter case.
                    If Trim(UCase(reader1("mi"))) <> "NONE" Then
                        Text12.Text = Trim(reader1("mi"))
                    Else : Text12.Text = ""
                    End If

                    Text4.Text = reader1("customerid")
                    Text1.Text = reader1("FName")
                    Text2.Text = reader1("Lname")
                    If reader1("specialssent") Then
                        ImgChk1.Visible = True
                        ImgUnChk1.Visible = False
                    End If
                    If Trim(reader1("Address")) <> "none" Then
                        Text9.Text = reader1("Address")
                    End If
                    If Trim(reader1("city")) <> "none" Then
                        Text8.Text = reader1("city")

                    End If
                    If Trim(reader1("State")) <> "none" Then

                        Text13.Text = reader1("State")
                    End If
                    If Trim(reader1("Zip")) <> "none" Then
                        Text14.Text = reader1("Zip")
                        
                    End If
                    If Trim(reader1("Country")) <> "none" Then
                        Text15.Text = reader1("Country")
                        
                    End If
                    If Trim(reader1("home")) <> "none" Then
                        Text3.Text = reader1("home")
                    End If
                    If Trim(reader1("Cell")) <> "none" Then
                        Text5.Text = reader1("Cell")
                    End If
                    If Trim(reader1("work")) <> "none" Then
                        Text7.Text = reader1("work")
                    End If
                    If Trim(reader1("Carrier")) <> "none" Then

                        ComboBox1.Text = reader1("Carrier")
                    End If

                    Combo1.Items.Clear()
                    If Trim(reader1("Email")) <> "none" Then
                        amp = 1
                        For cntr = 1 To Len(Trim(reader1("Email")))

                            If Mid(Trim(reader1("Email")), cntr, 1) = ";" Then
                                Combo1.Items.Add(Mid(Trim(reader1("Email")), amp, (cntr - amp)))
                                amp = cntr + 1
                            End If

                        Next cntr
                        If Combo1.Items.Count > 0 Then Combo1.Text = Microsoft.VisualBasic.Compatibility.VB6.GetItemString(Combo1, 0)
                    End If

                    If Trim(reader1("birthdate")) <> "none" Then
                        Text16.Text = reader1("birthdate")
                    End If

                    If Trim(reader1("Picture")) <> "none" Then
                        Text17.Text = reader1("Picture")
                    End If

                    If Trim(reader1("Comments")) <> "none" Then
                        Text6.Text = reader1("Comments")
                    End If
                    If Trim(reader1("comment2")) <> "none" Then
                        Text10.Text = reader1("comment2")
                    End If
                    If Trim(reader1("comment3")) <> "none" Then
                        Text11.Text = reader1("comment3")
                    End If

                    Button18.Visible = False
                    Button19.Visible = True
                    Button21.Visible = True
                    Button17.Visible = True
                End If

            Loop
            Combo1.EndUpdate()
            Finally
                ' The reader and connection are closed even if a query or a field conversion
                ' throws.
                If reader1 IsNot Nothing Then reader1.Close()
                sqlconnection1.Close()
            End Try
        End If

        ' Restores suggestions only when the user setting allows them; otherwise the flag stays
        ' off as cleared at the start.
        If AutoCompleteSetting = True Then AutoComplete = True

    End Sub

    ''' <summary>
    ''' Prefix completion for the home phone. The first stored number, in sorted order, that starts
    ''' with the typed text is appended and its added part selected, so further typing replaces the
    ''' suggestion. AutoComplete is cleared first because setting Text3.Text raises this event
    ''' again.
    ''' </summary>
    Private Sub Text3_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.TextChanged
        If AutoComplete = True Then
            AutoComplete = False
            Dim location As Short 'The matching text's starting position in the complete string
            Dim subLength As Short
            Dim difference As Short
            Dim sqlConnection1 As SQLiteConnection
            Dim reader As SQLiteDataReader
            Dim dt As DataTable
            Dim drv As DataRowView

            If Trim(Text3.Text) <> "" Then

                ' Rebuilds the shared SQLConnectionString from dbpath, which Text2_Leave also uses
                ' on its next run.
                SQLConnectionString = "Data Source=" & dbpath & _
                                      ";Password=YOUR_DB_PASSWORD"


                sqlConnection1 = New SQLiteConnection(SQLConnectionString)
                Using sqlConnection1

                Dim cmd As SQLiteCommand
                Dim strsql As String

                strsql = "SELECT * FROM Customer " &
                         "WHERE home LIKE @Text3 " &
                         "ORDER BY home"

                cmd = New SQLiteCommand(strsql, sqlConnection1)

                ' Appending '%' makes LIKE match numbers beginning with the typed text. ORDER BY
                ' home makes the first row the lowest matching number.
                cmd.Parameters.AddWithValue("@Text3", Text3.Text & "%")

                sqlConnection1.Open()

                reader = cmd.ExecuteReader()
                Using reader

                dt = New DataTable(TableString)

                dt.Load(reader)

                BindingSource1.DataSource = dt

                drv = BindingSource1.Current


                ' Worked example: typed "555" with first match "5551234" gives subLength 7,
                ' location 3, difference 4. "1234" is appended, and the selection starts at index
                ' 3 with length 4.
                If BindingSource1.Count > 0 Then
                    BindingSource1.MoveFirst()

                    drv = BindingSource1.Current

                    subLength = Len(drv.Row.Item("home"))
                    location = Len(Text3.Text)
                    difference = subLength - location

                    Text3.Text = Text3.Text &
                                 Microsoft.VisualBasic.Right(drv.Row.Item("home"), difference)

                    ' Selecting only the appended characters leaves the caret after the typed
                    ' part, so the next key press overwrites the suggestion.
                    Text3.SelectionStart = location
                    Text3.SelectionLength = difference
                End If
                reader.Close()
                End Using
                sqlConnection1.Close()
                End Using

            End If

        End If

        ' Re-enables suggestions for the next change if the user setting allows. When a deletion
        ' key cleared the flag, it is turned back on here after that one change.
        If AutoCompleteSetting = True Then AutoComplete = True

    End Sub

    ''' <summary>
    ''' Same rule as for the last-name box: Delete, Backspace or Escape in a non-blank box stops the
    ''' next TextChanged from appending a suggestion to text being erased.
    ''' </summary>
    Private Sub Text3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Text3.KeyPress
        Dim keyascii As Short = Asc(e.KeyChar)

        If trim(Text3.Text) <> "" Then
            If keyascii = 127 Or keyascii = keys.back Or keyascii = keys.escape Then
                autocomplete = False
            End If
        End If

        e.KeyChar = Chr(keyascii)
        If keyascii = 0 Then
            e.Handled = True
        End If
    End Sub

End Class
