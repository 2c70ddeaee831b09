' Loads a customer into the form when the work-phone box is left, autocompletes the city box from
' stored cities, and handles a cancel-style button and two help links. Text7_Leave and
' Text8_TextChanged both clear the shared AutoComplete flag before writing to text boxes, so their
' own writes do not set off the city lookup, and both restore it from AutoCompleteSetting at the
' end. Text8_KeyPress turns the flag off on erasing keys, so a deleted suggestion is not refilled
' at once.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form5
    Inherits System.Windows.Forms.Form

    Private Sub Text7_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.Leave
        AutoComplete = False
        Dim Cont As Boolean
        Dim cust As Boolean
        Dim counter As Short
        Dim counter2 As Short = 1
        Dim cms As SQLiteCommand
        Dim Leng As Short
        ' The lookup runs only for a real number: not blank, not the empty mask, not "none", and
        ' only while Button18 is hidden. Button18 is shown after a match, so leaving the box again
        ' does not reload the customer.
        Cont = ((Trim(Text7.Text) <> "") And (Trim(Text7.Text) <> "(000)000-0000")) And Trim(Text7.Text) <> "none" And Button18.Visible = False                                       'check if the textbox is empty if it is theres no need to iterate through the table
        If Cont = True Then
            OpenCustomer()
            Using sqlconn As New SQLiteConnection(SQLConnectionString)
            ' The match ignores case because both the stored work value and the trimmed parameter
            ' are upper-cased.
            cms = New SQLiteCommand("SELECT * FROM Customer WHERE upper(work) = @Text7", sqlconn)
            cms.Parameters.AddWithValue("@Text7", UCase(Trim(Text7.Text)))
            sqlconn.Open()
            Using rdr As SQLiteDataReader = cms.ExecuteReader()
            Combo1.BeginUpdate()
            ' Each matching row overwrites the boxes, so with duplicate work numbers the last row
            ' read wins. A column stored as "none" leaves its box holding whatever it had.
            Do While rdr.Read()
                Cont = (Trim(UCase(rdr("mi"))) <> "NONE")
                If Cont = True Then Text12.Text = Trim(rdr("mi")) Else Text12.Text = ""
                Text4.Text = rdr("customerid")
                Text1.Text = rdr("FName")
                Text2.Text = rdr("Lname")
                Cont = rdr("specialssent")
                ' A false specialssent leaves both images as they were, so they are not reset to
                ' unchecked.
                If Cont = True Then ImgChk1.Visible = True : ImgUnChk1.Visible = False
                Cont = (Trim(rdr("Address")) <> "none")
                If Cont = True Then Text9.Text = rdr("Address")
                Cont = (Trim(rdr("city")) <> "none")
                If Cont = True Then Text8.Text = rdr("city")
                Cont = (Trim(rdr("State")) <> "none")
                If Cont = True Then Text13.Text = rdr("State")
                Cont = (Trim(rdr("Zip")) <> "none")
                If Cont = True Then Text14.Text = rdr("Zip")
                Cont = (Trim(rdr("Country")) <> "none")
                If Cont = True Then Text15.Text = rdr("Country")
                Cont = (Trim(rdr("home")) <> "none")
                If Cont = True Then AutoComplete = False : Text3.Text = rdr("home")
                Cont = (Trim(rdr("Cell")) <> "none")
                If Cont = True Then AutoComplete = False : Text5.Text = rdr("Cell")
                ' Email holds addresses separated by ';'. Text after the last ';' is never added,
                ' so an address only appears if it ends with ';'.
                Combo1.Items.Clear()
                Cont = (Trim(rdr("Email")) <> "none")
                If Cont = True Then
                    Dim iter2 As Integer = 1
                    counter2 = 1
                    Leng = Len(Trim(rdr("Email")))
                    ' counter2 marks where the current address starts. For "a@x;b@y;" the first
                    ' ';' at 4 adds Mid(1,3) "a@x" and sets counter2 to 5. The ';' at 8 then adds
                    ' Mid(5,3) "b@y".
                    For counter = iter2 To Leng
                        cust = (Mid(Trim(rdr("Email")), counter, 1) = ";")
                        If cust = True Then
                            Combo1.Items.Add(Mid(Trim(rdr("Email")), counter2, counter - counter2))
                            counter2 = counter + 1
                        End If
                    Next
                    If Combo1.Items.Count > 0 Then Combo1.Text = Support.GetItemString(Combo1, 0)
                End If
                cust = (Trim(rdr("birthdate")) <> "none")
                If cust = True Then Text16.Text = (rdr("birthdate"))
                cust = (Trim(rdr("Picture")) <> "none")
                If cust = True Then Text17.Text = (rdr("Picture"))
                cust = (Trim(rdr("Comments")) <> "none")
                If cust = True Then Text6.Text = rdr("Comments")
                cust = (Trim(rdr("comment2")) <> "none")
                If cust = True Then Text10.Text = rdr("comment2")
                cust = (Trim(rdr("comment3")) <> "none")
                If cust = True Then Text11.Text = rdr("comment3")
                ' cust ends each pass as True, so after the loop it is True only if at least one
                ' row was read. With no rows it keeps its default False.
                cust = True
            Loop
            Combo1.EndUpdate()
            rdr.Close()
            End Using
            sqlconn.Close()
            End Using
        End If
        ' After a match, Button19 is hidden and Button18 and Button17 are shown.
        If cust = True Then Button19.Visible = False : Button18.Visible = True : Button17.Visible = True
        ' When the setting is off, autocomplete stays disabled after the lookup.
        If AutoCompleteSetting = True Then AutoComplete = True
    End Sub

    Private Sub Text8_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text8.TextChanged         'for autocomplete
        Dim Cont As Boolean
        Dim col As Short
        Dim col2 As Short
        Dim remaining As Short
        ' Clearing the flag first stops recursion: the append below raises TextChanged again, and
        ' that call finds the flag False.
        If AutoComplete = True Then
            AutoComplete = False
            Cont = (Trim(Text8.Text) <> "")
            If Cont = True Then
                SQLConnectionString = "Data Source=" + dbpath + ";Password=YOUR_DB_PASSWORD"
                Dim sqlconn As New SQLiteConnection(SQLConnectionString)
                Dim cmd As SQLiteCommand = New SQLiteCommand("SELECT * FROM Customer WHERE city LIKE @Text8 ORDER BY city", sqlconn)
                ' Prefix match: the typed text followed by the LIKE wildcard. SQLite's LIKE
                ' ignores ASCII case by default.
                cmd.Parameters.AddWithValue("@Text8", Text8.Text + "%")
                sqlconn.Open()
                Dim rdr As SQLiteDataReader = cmd.ExecuteReader()
                Dim dataTable As New DataTable(TableString)
                dataTable.Load(rdr)
                BindingSource1.DataSource = dataTable
                Dim row As DataRowView = BindingSource1.Current
                Cont = (BindingSource1.Count > 0)
                If Cont = True Then
                    ' The first row in city order becomes the suggestion.
                    BindingSource1.MoveFirst()
                    row = BindingSource1.Current
                    col2 = Len(row.Row("city"))
                    col = Len(Text8.Text)
                    ' Example: the user types "Spr" and the first city is "Springfield" (11
                    ' characters). remaining is 8, so "ingfield" is appended and those 8
                    ' characters are selected from position 3. The next key typed replaces the
                    ' suggestion, and the typed casing is kept.
                    remaining = col2 - col
                    Text8.Text = Text8.Text & (Microsoft.VisualBasic.Right(row.Row("city"), remaining))
                    Text8.SelectionStart = col
                    Text8.SelectionLength = remaining
                End If
                rdr.Close()
                sqlconn.Close()
            End If
        End If
        If AutoCompleteSetting = True Then AutoComplete = True
    End Sub

    Private Sub Text8_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text8.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Cont As Boolean
        If Trim(Text8.Text) <> "" Then
            ' Delete (127), backspace (8) and escape (27) disable autocomplete so the erased tail
            ' is not suggested again.
            Cont = (KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27)
            If Cont = True Then
                AutoComplete = False
            Else
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        ' KeyAscii is never changed above, so only an incoming null character is marked handled.
        Cont = (KeyAscii = 0)
        If Cont = True Then eventArgs.Handled = True
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button moves down one pixel and back around the Pause call, which gives a pressed
        ' look.
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1
        ' These shared fields are reset to "none", the same marker this form treats as an empty
        ' column, and customerid is set to "0", so the sale finishes without a customer.
        FName = "none"
        Lname = "none"
        Address = "none"
        city = "none"
        State = "none"
        Zip = "none"
        Country = "none"
        home = "none"
        Cell = "none"
        Work = "none"
        customerid = "0"
        ' The form is closed before the sale is finished; CustomerInfo disposes it.
        Me.Close()
        FinishSale()
    End Sub

    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens the carrier lookup site with the system's default handler for the address.
        System.Diagnostics.Process.Start("http://freecarrierlookup.com")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Explains why the customer's carrier has to be entered for SMS.
        MsgBox("We strive to provide free services in our software." & vbCrLf & "We worked hard on making SMS available FREE of charge to you." & vbCrLf & "The only way to send SMS messages for FREE, is with this info." & vbCrLf & "In order to avoid entering the customer's carrier, we'd have to" & vbCrLf & "integrate to an SMS service that charges you per SMS message." & vbCrLf & "Do not forget we provided a link to a FREE carrier lookup website.", MsgBoxStyle.Information, "Help")
    End Sub

End Class
