' Button handlers on a customer form that add, update and delete customer rows in SQLite databases
' and keep a list of email addresses in Combo1. Each database step first calls OpenSetupNT,
' OpenCustomer or OpenCross, which set the shared SQLConnectionString, SqlCommandString and
' TableString, so a connection must be built after the matching Open call. Adding reads the stored
' CustNum, asks for both names, checks for a duplicate, increments the counter, and then inserts
' the new row. Update, delete and cancel share the same form-reset steps, and they use the
' CnclChck and ExistingCustomer flags that other code sets.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form21
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the add flow. It proposes the next customer number, makes sure both names are filled
    ''' in, and leaves early on cancel or on an existing customer. Otherwise it raises the stored
    ''' counter and inserts the row built from the form fields.
    ''' </summary>
    Public Sub Button18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim X As Int32
        Dim i As Int16

        ' Moving the button down one pixel and back gives a brief pressed look; Pause sets how
        ' long it stays down.
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1

        ' Any address still typed in Combo1 is first pushed into its list, so the email join below
        ' picks it up.
        Button3_Click(Button3, New System.EventArgs())

        Dim FirstName, otherinfo As String

        FirstName = "Please enter the first name of the customer:"
        ' Drops the last character of Label2's caption, such as a trailing colon. A caption
        ' "Surname:" gives "Please enter the Surname of the customer:".
        otherinfo = "Please enter the " & Strings.Left(Label2.Text, Len(Label2.Text) - 1) & " of the customer:"


        ' OpenSetupNT must run before the connection is built, because it sets the string and
        ' table that the reader below uses.
        OpenSetupNT()

        Dim connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        Dim command As New System.Data.SQLite.SQLiteCommand(SqlCommandString, connection)
        connection.Open()

        Dim datareader As System.Data.SQLite.SQLiteDataReader = Nothing
        Try
        datareader = command.ExecuteReader()

        Dim dTable As DataTable = New DataTable(TableString)
        dTable.Load(datareader)
        BindingSource1.DataSource = dTable


        ' After Load, Current is the first row of the result, so only that row's CustNum is read.
        Dim view As System.Data.DataRowView = CType(BindingSource1.Current, System.Data.DataRowView)
        X = CInt(view.Row.Item("CustNum"))

        ' The proposed id is one past the stored counter: a CustNum of 41 shows "42" in Text4, and
        ' that text is inserted as customerid later.
        Text4.Text = CStr(X + 1)
        Finally
        If datareader IsNot Nothing Then datareader.Close()
        connection.Close()
        End Try

        ' Each inner loop repeats the prompt while its box is empty. On cancel, CnclChck is read
        ' after the prompt and "cancel" is written into the boxes, so both loops and the outer
        ' loop end.
        While (Text1.Text = "" Or Text2.Text = "")
            While Text1.Text = "" : Text1.Text = inputbox1(FirstName, "") : If CnclChck = True Then : Text1.Text = "cancel" : Text2.Text = "cancel" : End If : End While
            While Text2.Text = "" : Text2.Text = inputbox1(otherinfo, "") : If CnclChck = True Then : Text2.Text = "cancel" : End If : End While
        End While

        ' A cancel clears the form through Button20_Click. CnclChck must be reset here, or the
        ' next prompt would be seen as cancelled at once.
        If CnclChck = True Then
            Button20_Click(Button20, New System.EventArgs())
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        End If

        ' CheckIfExisting sets ExistingCustomer. On a match, the last-name Leave handler runs, the
        ' form closes through Button17, and the flag is cleared for the next use, so nothing is
        ' inserted.
        Call CheckIfExisting()

        If ExistingCustomer = True Then
            Call Text2_Leave(Text2, New System.EventArgs())
            Call Button17_Click(Button17, New System.EventArgs())
            ExistingCustomer = False
            Exit Sub
        End If

        ' The counter is raised only after the cancel and duplicate checks, so an aborted add does
        ' not use up a number.
        OpenSetupNT()

        'Update the setting file with the new customer number

        connection = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        command = New System.Data.SQLite.SQLiteCommand(SqlCommandString, connection)
        connection.Open()

        ' The update is relative, CustNum + 1, and has no WHERE clause, so every row of the
        ' selected table is raised by one. Text4 already holds the value read earlier plus one.
        Dim commandd As New System.Data.SQLite.SQLiteCommand("UPDATE " & TableString & " SET CustNum = CustNum + 1", connection)
        commandd.ExecuteNonQuery()
        connection.Close()

        ' reconnect to the customer file
        OpenCustomer()

        ' A new connection is needed because OpenCustomer has changed SQLConnectionString, and the
        ' earlier object still points at the previous file.
        connection = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        command = New System.Data.SQLite.SQLiteCommand(SqlCommandString, connection)

        ' Each optional field is stored as the text "none" when it is empty. Some tests trim first
        ' and some test the raw text, so whitespace alone in, say, Text8 gives varcity "" and not
        ' "none".
        Dim varcarriersms, varorderdate, varEmail, vardirectory, varcomment, varcomment2, varcomment3, varcity, varzip, varcountry, varstate, varhphone, varcphone, varwphone, varpicture, varMi As String

        ' The combo's prompt text counts as no carrier, like an empty box.
        If Trim(ComboBox1.Text) <> "Select or add a new carrier SMS Domain" And Trim(ComboBox1.Text) <> "" Then
            varcarriersms = Trim(ComboBox1.Text)
        Else : varcarriersms = "none"
        End If


        If Trim(Text12.Text) = "" Then
            varMi = "none"
        Else : varMi = Trim(Text12.Text)
        End If

        If Text9.Text <> "" Then
            vardirectory = Trim(Text9.Text)
        Else : vardirectory = "none"
        End If


        If Text8.Text <> "" Then
            varcity = Trim(Text8.Text)
        Else : varcity = "none"
        End If

        If Text13.Text <> "" Then
            varstate = Trim(Text13.Text)
        Else : varstate = "none"
        End If


        If Text14.Text <> "" Then
            varzip = Trim(Text14.Text)
        Else : varzip = "none"
        End If


        If Text15.Text <> "" Then
            varcountry = Trim(Text15.Text)
        Else : varcountry = "none"
        End If

        If Text3.Text <> "" Then
            varhphone = Trim(Text3.Text)
        Else : varhphone = "none"
        End If


        If Text5.Text <> "" Then
            varcphone = Trim(Text5.Text)
        Else : varcphone = "none"
        End If

        If Text7.Text <> "" Then
            varwphone = Trim(Text7.Text)

        Else : varwphone = "none"

        End If

        ' Each list entry is trimmed and followed by ";". Entries "a@x" and "b@y" give "a@x;b@y;",
        ' and an empty list gives "none".
        If Combo1.Items.Count > 0 Then
            varEmail = Trim(VB6.GetItemString(Combo1, 0)) & ";"
            For i = 1 To Combo1.Items.Count - 1
                varEmail = varEmail & Trim(VB6.GetItemString(Combo1, i)) & ";"
            Next
        Else
            varEmail = "none"
        End If

        ' The email list is emptied here, before the insert runs, so the later reset does not need
        ' to clear it.
        Combo1.Items.Clear()

        If Text16.Text <> "" Then
            varorderdate = Trim(Text16.Text)
        Else : varorderdate = "none"
        End If

        If Text17.Text <> "" Then
            varpicture = Trim(Text17.Text)
        Else : varpicture = "none"
        End If


        If Trim(Text6.Text) <> "" Then
            varcomment = Trim(Text6.Text)
        Else : varcomment = "none"
        End If


        If Trim(Text10.Text) <> "" Then
            varcomment2 = Trim(Text10.Text)
        Else : varcomment2 = "none"

        End If

        If Trim(Text11.Text) <> "" Then
            varcomment3 = Trim(Text11.Text)
        Else : varcomment3 = "none"

        End If
        Dim varspecials As Boolean

        ' The checked image being visible is the only sign that the option is on. CBool("1") is
        ' True and CBool("0") is False.
        If ImgChk1.Visible = True Then
            varspecials = CBool("1")
        Else : varspecials = CBool("0")
        End If

        connection.Open()
        Try

        ' Only the table name is joined into the SQL; every value goes in through a parameter.
        ' Work is bracketed to quote it as a column name.
        Dim commanddd As New System.Data.SQLite.SQLiteCommand("INSERT INTO " & TableString & " (customerid,FName,Lname,mi, Address, city, State, Zip, Country, home, Cell, [Work], Email, birthdate, Picture, Comments, comment2, comment3, specialssent, Carrier) VALUES (@customerid, @FName, @Lname, @mi, @Address, @city, @State, @Zip, @Country, @home, @Cell, @work, @Email, @birthdate, @Picture, @Comments, @comment2, @comment3, @specialssent, @Carrier)", connection)


        commanddd.Parameters.AddWithValue("@customerid", Text4.Text)
        commanddd.Parameters.AddWithValue("@FName", Trim(Text1.Text))
        commanddd.Parameters.AddWithValue("@Lname", Trim(Text2.Text))
        commanddd.Parameters.AddWithValue("@mi", varMi)
        commanddd.Parameters.AddWithValue("@Address", vardirectory)
        commanddd.Parameters.AddWithValue("@city", varcity)
        commanddd.Parameters.AddWithValue("@State", varstate)
        commanddd.Parameters.AddWithValue("@Zip", varzip)
        commanddd.Parameters.AddWithValue("@Country", varcountry)
        commanddd.Parameters.AddWithValue("@home", varhphone)
        commanddd.Parameters.AddWithValue("@Cell", varcphone)
        commanddd.Parameters.AddWithValue("@work", varwphone)
        commanddd.Parameters.AddWithValue("@Email", varEmail)
        commanddd.Parameters.AddWithValue("@birthdate", varorderdate)
        commanddd.Parameters.AddWithValue("@Picture", varpicture)
        commanddd.Parameters.AddWithValue("@Comments", varcomment)
        commanddd.Parameters.AddWithValue("@comment2", varcomment2)
        commanddd.Parameters.AddWithValue("@comment3", varcomment3)
        commanddd.Parameters.AddWithValue("@specialssent", varspecials)
        commanddd.Parameters.AddWithValue("@Carrier", varcarriersms)

        commanddd.ExecuteNonQuery()

        Finally
        connection.Close()
        End Try


        ' The form is reset for the next entry. These steps match the end of the update and delete
        ' handlers.
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        Text6.Text = ""
        Text7.Text = ""
        Text8.Text = ""
        Text9.Text = ""
        Text10.Text = ""
        Text11.Text = ""
        Text12.Text = ""
        Text13.Text = ""
        Text14.Text = ""
        Text15.Text = ""
        Text16.Text = ""
        Text17.Text = ""
        Combo1.Text = ""
        ComboBox1.Text = ""
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True

        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True

        ' Runs the same handler that a click on the first option image would run, so its side
        ' effects take place along with the visibility changes above.
        Call ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())

    End Sub


    ''' <summary>
    ''' Saves the edited form over the existing row whose customerid is in Text4. Unlike the add
    ''' flow, it reads no counter and does no duplicate check, and it switches the buttons back to
    ''' add mode at the end.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim isSucces As Boolean
        Dim i As Int16
        Dim varcarriersms, varEmail, vardirectory, varcomment, varcomment2, varcomment3, varcity, varzip, varcountry, varstate, varhphone, varcphone, varwphone, varorderdate, varpicture, varMi As String
        Dim FirstName, otherinfo As String
        Dim intLoopCounter1 As Integer


        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1

        isSucces = False

        FirstName = "Please enter the first name of the customer:"
        otherinfo = "Please enter the " & Strings.Left(Label2.Text, Len(Label2.Text) - 1) & " of the customer:"

        ' This prompt and cancel logic is the same as in the add flow. It runs before Button3, so
        ' a pending email is taken in only after the names are confirmed.
        While (Text1.Text = "" Or Text2.Text = "")
            While Text1.Text = "" : Text1.Text = inputbox1(FirstName, "") : If CnclChck = True Then : Text1.Text = "cancel" : Text2.Text = "cancel" : End If : End While
            While Text2.Text = "" : Text2.Text = inputbox1(otherinfo, "") : If CnclChck = True Then : Text2.Text = "cancel" : End If : End While
        End While

        If CnclChck = True Then
            Button20_Click(Button20, New System.EventArgs())
            MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            CnclChck = False
            Exit Sub
        End If

        Call Button3_Click(Button3, New System.EventArgs())

        If Trim(ComboBox1.Text) <> "Select or add a new carrier SMS Domain" And Trim(ComboBox1.Text) <> "" Then
            varcarriersms = Trim(ComboBox1.Text)
        Else : varcarriersms = "none"
        End If

        If Trim(Text12.Text) = "" Then
            varMi = "none"
        Else : varMi = Trim(Text12.Text)
        End If

        If Text9.Text <> "" Then
            vardirectory = Trim(Text9.Text)
        Else : vardirectory = "none"
        End If


        If Text8.Text <> "" Then
            varcity = Trim(Text8.Text)
        Else : varcity = "none"
        End If

        If Text13.Text <> "" Then
            varstate = Trim(Text13.Text)
        Else : varstate = "none"
        End If


        If Text14.Text <> "" Then
            varzip = Trim(Text14.Text)
        Else : varzip = "none"
        End If


        If Text15.Text <> "" Then
            varcountry = Trim(Text15.Text)
        Else : varcountry = "none"
        End If


        If Text3.Text <> "" Then
            varhphone = Trim(Text3.Text)
        Else : varhphone = "none"
        End If

        If Text5.Text <> "" Then
            varcphone = Trim(Text5.Text)
        Else : varcphone = "none"
        End If


        If Text7.Text <> "" Then
            varwphone = Trim(Text7.Text)

        Else : varwphone = "none"

        End If

        If Combo1.Items.Count > 0 Then
            varEmail = Trim(VB6.GetItemString(Combo1, 0)) & ";"
            For i = 1 To Combo1.Items.Count - 1
                varEmail = varEmail & Trim(VB6.GetItemString(Combo1, i)) & ";"
            Next
        Else
            varEmail = "none"
        End If

        Combo1.Items.Clear()

        If Text16.Text <> "" Then
            varorderdate = Trim(Text16.Text)
        Else : varorderdate = "none"
        End If

        If Text17.Text <> "" Then
            varpicture = Trim(Text17.Text)
        Else : varpicture = "none"
        End If

        If Trim(Text6.Text) <> "" Then
            varcomment = Trim(Text6.Text)
        Else : varcomment = "none"
        End If


        If Trim(Text10.Text) <> "" Then
            varcomment2 = Trim(Text10.Text)
        Else : varcomment2 = "none"

        End If

        If Trim(Text11.Text) <> "" Then
            varcomment3 = Trim(Text11.Text)
        Else : varcomment3 = "none"

        End If
        Dim varspecials As Boolean

        If ImgChk1.Visible = True Then
            ' Same rule as in the add flow: the visibility of the checked image sets the flag.
            varspecials = True
        Else : varspecials = False
        End If

        ' OpenCustomer sets the connection string and table before the update command is built
        ' from them.
        OpenCustomer()

        Dim connection As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        Dim command As New System.Data.SQLite.SQLiteCommand("UPDATE " & TableString & " SET FName= @FName, Lname= @Lname, mi = @mi, Address = @Address, city = @city, State = @State, Zip = @Zip, Country = @Country, home = @home, cell = @cell, [Work] = @work, email = @email, birthdate = @birthdate, Picture = @Picture, Comments = @Comments, comment2 = @comment2, comment3 = @comment3, specialssent = @specialssent, Carrier=@Carrier WHERE customerid = @customerid", connection)
        command.Parameters.AddWithValue("@FName", Trim(Text1.Text))
        command.Parameters.AddWithValue("@Lname", Trim(Text2.Text))
        command.Parameters.AddWithValue("@mi", varMi)
        command.Parameters.AddWithValue("@Address", vardirectory)
        command.Parameters.AddWithValue("@city", varcity)
        command.Parameters.AddWithValue("@State", varstate)
        command.Parameters.AddWithValue("@Zip", varzip)
        command.Parameters.AddWithValue("@Country", varcountry)
        command.Parameters.AddWithValue("@home", varhphone)
        command.Parameters.AddWithValue("@cell", varcphone)
        command.Parameters.AddWithValue("@work", varwphone)
        command.Parameters.AddWithValue("@email", varEmail)
        command.Parameters.AddWithValue("@birthdate", varorderdate)
        command.Parameters.AddWithValue("@Picture", varpicture)
        command.Parameters.AddWithValue("@Comments", varcomment)
        command.Parameters.AddWithValue("@comment2", varcomment2)
        command.Parameters.AddWithValue("@comment3", varcomment3)
        command.Parameters.AddWithValue("@specialssent", varspecials)
        command.Parameters.AddWithValue("@Carrier", varcarriersms)

        ' The id is trimmed here, but the insert stores Text4 untrimmed. A row is found only if
        ' the stored id equals the trimmed text.
        command.Parameters.AddWithValue("@customerid", Trim(Text4.Text))

        connection.Open()

        ' ExecuteNonQuery returns the number of rows changed. Zero means no row had that
        ' customerid, for example when Text4 is empty, and this is reported as not found.
        intLoopCounter1 = CInt(command.ExecuteNonQuery())
        If intLoopCounter1 > 0 Then
            isSucces = True ' data updated successfully
        End If
        connection.Close()
        If Not isSucces Then
            MsgBox("Customer not Found!", MsgBoxStyle.Critical, "Error")
        End If


        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        Text6.Text = ""
        Text7.Text = ""
        Text8.Text = ""
        Text9.Text = ""
        Text10.Text = ""
        Text11.Text = ""
        Text12.Text = ""
        Text13.Text = ""
        Text14.Text = ""
        Text15.Text = ""
        Text16.Text = ""
        Text17.Text = ""
        Combo1.Text = ""
        ComboBox1.Text = ""
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True

        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True

        Call ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())

        ' Back in add mode: only Button18 stays visible, and update and delete stay hidden until a
        ' customer is loaded again.
        Button18.Visible = True
        Button19.Visible = False
        Button21.Visible = False

    End Sub
    'Lookup Package per customer
    Private Sub Button22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button22.Click

        ' Press animation, as in the other buttons.
        Button22.Top = Button22.Top + 1
        Pause(0.04)
        Button22.Top = Button22.Top - 1

        ' These Leave handlers run as if focus had left each field, so their effects apply before
        ' the lookup.
        Call Text2_Leave(Text2, New System.EventArgs())
        Call Text3_Leave(Text3, New System.EventArgs())
        Call Text5_Leave(Text5, New System.EventArgs())
        Call Text7_Leave(Text7, New System.EventArgs())
        Call Combo1_Leave(Combo1, New System.EventArgs())

        ' The lookup needs a customer id. Text4 is copied to Form53 before RecalculatePackages so
        ' that the recalculation uses this customer.
        If Trim(Text4.Text) <> "" Then
            With Form53
                .Show()
                .Activate()
                .Text4.Text = Text4.Text
                .RecalculatePackages()
            End With
        Else
            MsgBox("You must have selected an existing customer first!", MsgBoxStyle.Critical, "Error")
        End If

    End Sub

    'Add to Email Listbox
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Adds the trimmed Combo1 text to its list unless the same entry is already there. A
        ' duplicate is ignored, and the typed text stays in the box.
        Dim i As Int16
        Dim exist As Boolean

        Button3.Top = Button3.Top + 1
        Pause(0.04)
        Button3.Top = Button3.Top - 1


        exist = False

        ' Blank or whitespace-only text is never added.
        If Trim(Combo1.Text) <> "" Then

            For i = 0 To Combo1.Items.Count - 1
                ' The match is exact and case-sensitive, on the trimmed text as the entry is added.
                If VB6.GetItemString(Combo1, i) = Trim(Combo1.Text) Then
                    exist = True
                End If
            Next

            If exist = False Then
                Combo1.Items.Add(Trim(Combo1.Text))
                ' The box is cleared only after a real add, so a later call sees empty text and
                ' does nothing.
                Combo1.Text = ""
            End If

        End If

    End Sub

    ''' <summary>
    ''' Leaves the form: it closes this one and brings Form1 forward. The add flow calls it when the
    ''' customer already exists.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button17.Click

        Button17.Top = Button17.Top + 1

        Pause(0.04)
        Button17.Top = Button17.Top - 1

        ' Form1 is shown after Close, so it comes forward once this form is closed.
        Me.Close()
        Form1.Show()
        Form1.Activate()

    End Sub


    'Delete from Email listbox
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Removes the first list entry that equals the trimmed Combo1 text, then clears the box
        ' whether or not a match was found.
        Dim i As Int16

        Button4.Top = Button4.Top + 1
        Pause(0.04)
        Button4.Top = Button4.Top - 1

        If Trim(Combo1.Text) <> "" Then

            ' The upper bound is fixed at the start. With 3 items the bound is 2; removing item 1
            ' leaves Count 2, so i is set to 2, Next makes it 3, and the loop ends after one
            ' removal.
            For i = 0 To Combo1.Items.Count - 1
                If VB6.GetItemString(Combo1, i) = Trim(Combo1.Text) Then
                    Combo1.Items.RemoveAt(i)
                    i = Combo1.Items.Count
                End If
            Next
            Combo1.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Returns the form to a blank add state. Unlike the reset after a save, it also empties
    ''' Combo1's item list, since the email list may not have been read yet. CnclChck is left for
    ''' the caller to reset.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button20.Click

        Button20.Top = Button20.Top + 1
        Pause(0.04)
        Button20.Top = Button20.Top - 1

        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        Text6.Text = ""
        Text7.Text = ""
        Text8.Text = ""
        Text9.Text = ""
        Text10.Text = ""
        Text11.Text = ""
        Text12.Text = ""
        Text13.Text = ""
        Text14.Text = ""
        Text15.Text = ""
        Text16.Text = ""
        Text17.Text = ""
        Combo1.Text = ""
        Combo1.Items.Clear()
        ComboBox1.Text = ""
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True

        Call ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())

        ' Focus is moved only when the box is visible.
        If Text1.Visible = True Then
            Text1.Focus()
        End If

        Button19.Visible = False
        Button21.Visible = False
        Button18.Visible = True

    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, it deletes the customer whose id is in Text4. First it points
    ''' rows in the OpenCross table at id "0", then it removes the customer row itself.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim FirstName As String

        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1

        FirstName = "Are you sure you want to delete this data ?"

        ' msgboxYN returns a string, and only "vbYes" goes on. Any other answer leaves the data
        ' and the form as they were.
        If msgboxYN(FirstName, "Yes", "No", False) = "vbYes" Then

            OpenCross()

            Dim connection3 As New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
            Dim command3 As New System.Data.SQLite.SQLiteCommand(SqlCommandString, connection3)
            connection3.Open()

            ' Rows in the OpenCross table that carry this customer's id are given the id "0"
            ' rather than deleted, so they remain after the customer is gone.
            Dim commanddd5 As New System.Data.SQLite.SQLiteCommand("UPDATE " & TableString & " SET customerid = @customerid WHERE customerid = @customerid2", connection3)

            commanddd5.Parameters.AddWithValue("@customerid", "0")
            commanddd5.Parameters.AddWithValue("@customerid2", Trim(Text4.Text))
            commanddd5.ExecuteNonQuery()
            connection3.Close()

            ' reconnect to the customer file
            OpenCustomer()

            ' The connection is rebuilt after OpenCustomer, because the first one was made for the
            ' OpenCross table.
            connection3 = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
            command3 = New System.Data.SQLite.SQLiteCommand(SqlCommandString, connection3)

            connection3.Open()

            ' The DELETE matches the same trimmed id as the update above. If no row matches,
            ' nothing is deleted, yet the same message is still shown.
            commanddd5 = New System.Data.SQLite.SQLiteCommand("DELETE FROM " & TableString & " WHERE customerid = @customerid", connection3)

            commanddd5.Parameters.AddWithValue("@customerid", Trim(Text4.Text))
            commanddd5.ExecuteNonQuery()

            connection3.Close()

            ' Clears the form and shows the add-mode buttons, as the update handler does, then
            ' confirms to the user.
            Combo1.Items.Clear()
            Text1.Text = ""
            Text2.Text = ""
            Text3.Text = ""
            Text4.Text = ""
            Text5.Text = ""
            Text6.Text = ""
            Text7.Text = ""
            Text8.Text = ""
            Text9.Text = ""
            Text10.Text = ""
            Text11.Text = ""
            Text12.Text = ""
            Text13.Text = ""
            Text14.Text = ""
            Text15.Text = ""
            Text16.Text = ""
            Text17.Text = ""
            Combo1.Text = ""
            ComboBox1.Text = ""
            ImgChk1.Visible = False
            ImgUnChk1.Visible = True

            ImgOpt1.Visible = True
            ImgUnOpt1.Visible = False
            ImgOpt2.Visible = False
            ImgUnOpt2.Visible = True

            Call ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())

            Button19.Visible = False
            Button21.Visible = False
            Button18.Visible = True
            MsgBox("Data updated successfully!", MsgBoxStyle.Information, "Information")


        End If

    End Sub

End Class
