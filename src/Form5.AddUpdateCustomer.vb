' Adds or updates a customer record in a SQLite database from this form's text boxes and lists,
' then closes the form and calls FinishSale. Button19 inserts a new customer and Button18 updates
' the one whose id is in Text4. Both save paths first collect the names through prompts, replace
' blank fields with "none", join the email list into one string, write the row, copy the address
' and phone values into Module1's shared fields, and clear the form. Both rely on the shared
' connection string, query and table name left by OpenSetupNT or OpenCustomer, so each database
' step must follow the matching Open call. Button3 and Button4 maintain the email list, and the
' two check images act as one checkbox.
Imports System.Data.SQLite
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form5
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves a new customer. The id is taken from the setup table's CustNum counter plus one. The
    ''' counter itself is only incremented after the name prompts and the duplicate check pass, so a
    ''' cancelled or existing customer does not use up a number.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Moving the button down one pixel, pausing, and moving it back shows a pressed effect
        ' before any work starts.
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1
        ' Commits any address still typed in Combo1 to its item list, so it is included when the
        ' list is joined below.
        Button3_Click(Button3, New System.EventArgs())
        Dim CustNum As Integer
        ' The connection string, query and table name globals are read right after this call, so
        ' it must run before the connection is built.
        OpenSetupNT()
        Dim SetupConnection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
        Dim SetupCommand As SQLiteCommand = New SQLiteCommand(SqlCommandString, SetupConnection)
        SetupConnection.Open()
        Dim SetupDR As SQLiteDataReader = SetupCommand.ExecuteReader
        Dim SetupDT As DataTable = New DataTable(TableString)
        SetupDT.Load(SetupDR)
        BindingSource1.DataSource = SetupDT
        ' Current is the first row of the loaded setup data. Its CustNum holds the last number
        ' used, so for example a stored 41 puts "42" in Text4.
        Dim Setupview As DataRowView = BindingSource1.Current()
        CustNum = Setupview.Row("CustNum")
        Text4.Text = CustNum + 1
        SetupDR.Close()
        SetupConnection.Close()
        ' The outer loop repeats until both names are filled. On cancel, both boxes get the text
        ' "cancel", which ends every loop so the CnclChck test below can handle the exit.
        Do While Text1.Text = "" Or Text2.Text = ""
            Do While Text1.Text = ""
                Text1.Text = inputbox1("Please enter the first name of the customer:", "")
                If CnclChck = True Then
                    Text1.Text = "cancel"
                    Text2.Text = "cancel"
                End If
            Loop
            Do While Text2.Text = ""
                ' The prompt reuses Label2's caption without its last character. For example,
                ' "Last Name:" becomes "Please enter the Last Name of the customer:".
                Text2.Text = inputbox1("Please enter the " & VB.Left(Label2.Text, Len(Label2.Text) - 1) & " of the customer:", "")
                If CnclChck = True Then
                    Text2.Text = "cancel"
                End If
            Loop
        Loop
        ' Cancelling clears the name boxes and returns to Form1. CnclChck is reset last so the
        ' next prompt loop starts clean.
        If CnclChck Then
            Text1.Text = ""
            Text2.Text = ""
            Me.Close()
            MsgBox("Transaction Canceled!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Transaction Canceled!")
            Form1.Show()
            Form1.Activate()
            CnclChck = False
            Exit Sub
        Else
            ' CheckIfExisting sets the shared ExistingCustomer flag. When it is set, the
            ' existing-customer handlers take over and the flag is cleared so it does not affect
            ' the next save.
            CheckIfExisting()
            If ExistingCustomer Then
                Text2_Leave(Text2, New System.EventArgs())
                Button17_Click(Button17, New System.EventArgs())
                ExistingCustomer = False
                Exit Sub
            End If
        End If
        Dim UpdateCustomer As SQLiteCommand
        OpenSetupNT()
        SetupConnection = New SQLiteConnection(SQLConnectionString)
        SetupCommand = New SQLiteCommand(SqlCommandString, SetupConnection)
        SetupConnection.Open()
        ' This statement has no WHERE clause, so it adds one to CustNum in every row of the setup
        ' table.
        UpdateCustomer = New SQLiteCommand("UPDATE " & TableString & " SET CustNum = CustNum + 1", SetupConnection)
        UpdateCustomer.ExecuteNonQuery()
        SetupConnection.Close()

        ' Repoints the shared connection string and table name at the customer data before the
        ' insert.
        OpenCustomer()
        SetupConnection = New SQLiteConnection(SQLConnectionString)
        SetupCommand = New SQLiteCommand(SqlCommandString, SetupConnection)
        Dim email As String
        ' The combo box's prompt text counts as no selection. Either the prompt or a blank value
        ' is stored as "none" in the Carrier column.
        If Trim(ComboBox1.Text) <> "Select or add a new carrier SMS Domain" And Trim(ComboBox1.Text) <> "" Then
            email = Trim(ComboBox1.Text)
        Else
            email = "none"
        End If
        Dim MidleInitial As String
        If Trim(Text12.Text) = "" Then
            MidleInitial = "none"
        Else
            MidleInitial = Trim(Text12.Text)
        End If
        Dim Address As String
        ' This test and the others like it check the untrimmed text, while the value stored is
        ' trimmed. A box holding only spaces therefore saves an empty string, not "none". The
        ' middle-initial and comment fields test the trimmed text instead.
        If Text9.Text <> "" Then
            Address = Trim(Text9.Text)
        Else
            Address = "none"
        End If
        Dim city As String
        If Text8.Text <> "" Then
            city = Trim(Text8.Text)
        Else
            city = "none"
        End If
        Dim State As String
        If Text13.Text <> "" Then
            State = Trim(Text13.Text)
        Else
            State = "none"
        End If
        Dim Zip As String
        If Text14.Text <> "" Then
            Zip = Trim(Text14.Text)
        Else
            Zip = "none"
        End If
        Dim Country As String
        If Text15.Text <> "" Then
            Country = Trim(Text15.Text)
        Else
            Country = "none"
        End If
        Dim home As String
        If Text3.Text <> "" Then
            home = Trim(Text3.Text)
        Else
            home = "none"
        End If
        Dim Cell As String
        If Text5.Text <> "" Then
            Cell = Trim(Text5.Text)
        Else
            Cell = "none"
        End If
        Dim Work As String
        If Text7.Text <> "" Then
            Work = Trim(Text7.Text)
        Else
            Work = "none"
        End If
        Dim Email2 As String
        Dim i As Short
        ' Joins every list item into one string with a semicolon after each. For example, items
        ' "a@x" and "b@y" give "a@x;b@y;". An empty list saves "none".
        If Combo1.Items.Count > 0 Then
            Email2 = Trim(GetItemString(Combo1, 0)) & ";"
            For i = 1 To CShort(Combo1.Items.Count - 1)
                Email2 = Email2 & Trim(GetItemString(Combo1, i)) & ";"
            Next i
        Else
            Email2 = "none"
        End If
        ' The list is emptied as soon as it has been read, so the next customer starts with no
        ' addresses.
        Combo1.Items.Clear()
        Dim BirthDate As String
        If Text16.Text <> "" Then
            BirthDate = Trim(Text16.Text)
        Else
            BirthDate = "none"
        End If
        Dim Picture As String
        If Text17.Text <> "" Then
            Picture = Trim(Text17.Text)
        Else
            Picture = "none"
        End If
        Dim Comments As String
        If Trim(Text6.Text) <> "" Then
            Comments = Trim(Text6.Text)
        Else
            Comments = "none"
        End If
        Dim Comment2 As String
        If Trim(Text10.Text) <> "" Then
            Comment2 = Trim(Text10.Text)
        Else
            Comment2 = "none"
        End If
        Dim Comment3 As String
        If Trim(Text11.Text) <> "" Then
            Comment3 = Trim(Text11.Text)
        Else
            Comment3 = "none"
        End If
        Dim SpecialsSent As Boolean
        ' ImgChk1 being visible is the checked state. The "1" and "0" strings are converted to
        ' True and False because the variable is Boolean.
        If ImgChk1.Visible = True Then
            SpecialsSent = "1"
        Else
            SpecialsSent = "0"
        End If
        SetupConnection.Open()
        Dim SetupCommand2 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (customerid,FName,Lname,mi, Address, city, State, Zip, Country, home, Cell, [Work], Email, birthdate, Picture, Comments, comment2, comment3, specialssent, Carrier) VALUES (@customerid, @FName, @Lname, @mi, @Address, @city, @State, @Zip, @Country, @home, @Cell, @work, @Email, @birthdate, @Picture, @Comments, @comment2, @comment3, @specialssent, @Carrier)", SetupConnection)
        ' The new customer's id is the number placed in Text4 from the setup counter.
        SetupCommand2.Parameters.AddWithValue("@customerid", Text4.Text)
        SetupCommand2.Parameters.AddWithValue("@FName", Trim(Text1.Text))
        SetupCommand2.Parameters.AddWithValue("@Lname", Trim(Text2.Text))
        SetupCommand2.Parameters.AddWithValue("@mi", MidleInitial)
        SetupCommand2.Parameters.AddWithValue("@Address", Address)
        SetupCommand2.Parameters.AddWithValue("@city", city)
        SetupCommand2.Parameters.AddWithValue("@State", State)
        SetupCommand2.Parameters.AddWithValue("@Zip", Zip)
        SetupCommand2.Parameters.AddWithValue("@Country", Country)
        SetupCommand2.Parameters.AddWithValue("@home", home)
        SetupCommand2.Parameters.AddWithValue("@Cell", Cell)
        SetupCommand2.Parameters.AddWithValue("@work", Work)
        SetupCommand2.Parameters.AddWithValue("@Email", Email2)
        SetupCommand2.Parameters.AddWithValue("@birthdate", BirthDate)
        SetupCommand2.Parameters.AddWithValue("@Picture", Picture)
        SetupCommand2.Parameters.AddWithValue("@Comments", Comments)
        SetupCommand2.Parameters.AddWithValue("@comment2", Comment2)
        SetupCommand2.Parameters.AddWithValue("@comment3", Comment3)
        SetupCommand2.Parameters.AddWithValue("@specialssent", SpecialsSent)
        SetupCommand2.Parameters.AddWithValue("@Carrier", email)
        SetupCommand2.ExecuteNonQuery()
        SetupConnection.Close()
        ' Copies the saved name, address and phones into shared fields that stay available after
        ' this form closes. Blanks are replaced with "none" by the same rule as the insert.
        FName = Trim(Text1.Text)
        Lname = Trim(Text2.Text)
        If Text9.Text <> "" Then
            Module1.Address = Trim(Text9.Text)
        Else
            Module1.Address = "none"
        End If
        If Text8.Text <> "" Then
            Module1.city = Trim(Text8.Text)
        Else
            Module1.city = "none"
        End If
        If Text13.Text <> "" Then
            Module1.State = Trim(Text13.Text)
        Else
            Module1.State = "none"
        End If
        If Text14.Text <> "" Then
            Module1.Zip = Trim(Text14.Text)
        Else
            Module1.Zip = "none"
        End If
        If Text15.Text <> "" Then
            Module1.Country = Trim(Text15.Text)
        Else
            Module1.Country = "none"
        End If
        If Text3.Text <> "" Then
            Module1.home = Trim(Text3.Text)
        Else
            Module1.home = "none"
        End If
        If Text5.Text <> "" Then
            Module1.Cell = Trim(Text5.Text)
        Else
            Module1.Cell = "none"
        End If
        If Text7.Text <> "" Then
            Module1.Work = Trim(Text7.Text)
        Else
            Module1.Work = "none"
        End If
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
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
        ' Resets the specials checkbox to unchecked and runs the ImgUnOpt1 click handler, so the
        ' next customer starts from the default state.
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
        ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
        ' Text4 is not among the boxes cleared above, so it still holds the new id here.
        customerid = Text4.Text()
        Me.Close()
        ' FinishSale runs after the form is closed and reads the shared customer fields set above.
        FinishSale()
    End Sub

    ''' <summary>
    ''' Saves changes to the customer whose id is in Text4. It uses the same prompts and "none"
    ''' defaults as Button19 but issues an UPDATE and leaves the setup counter unchanged.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1
        Dim updatecustomer As Boolean = False
        Do While Text1.Text = "" Or Text2.Text = ""
            Do While Text1.Text = ""
                Text1.Text = inputbox1("Please enter the first name of the customer:", "")
                If CnclChck = True Then
                    Text1.Text = "cancel"
                    Text2.Text = "cancel"
                End If
            Loop
            Do While Text2.Text = ""
                Text2.Text = inputbox1("Please enter the " & VB.Left(Label2.Text, Len(Label2.Text) - 1) & " of the customer:", "")
                If CnclChck = True Then
                    Text2.Text = "cancel"
                End If
            Loop
        Loop
        If CnclChck Then
            Text1.Text = ""
            Text2.Text = ""
            Me.Close()
            MsgBox("Transaction Canceled!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Transaction Canceled!")
            Form1.Show()
            Form1.Activate()
            CnclChck = False
            Exit Sub
        End If
        ' Here the pending Combo1 address is committed only after the cancel check, unlike
        ' Button19, which commits it first.
        Button3_Click(Button3, New System.EventArgs())
        Dim email As String
        If Trim(ComboBox1.Text) <> "Select or add a new carrier SMS Domain" And Trim(ComboBox1.Text) <> "" Then
            email = Trim(ComboBox1.Text)
        Else
            email = "none"
        End If
        Dim MidleInitial As String
        If Trim(Text12.Text) = "" Then
            MidleInitial = "none"
        Else
            MidleInitial = Trim(Text12.Text)
        End If
        Dim Address As String
        If Text9.Text <> "" Then
            Address = Trim(Text9.Text)
        Else
            Address = "none"
        End If
        Dim city As String
        If Text8.Text <> "" Then
            city = Trim(Text8.Text)
        Else
            city = "none"
        End If
        Dim State As String
        If Text13.Text <> "" Then
            State = Trim(Text13.Text)
        Else
            State = "none"
        End If
        Dim zip As String
        If Text14.Text <> "" Then
            zip = Trim(Text14.Text)
        Else
            zip = "none"
        End If
        Dim Country As String
        If Text15.Text <> "" Then
            Country = Trim(Text15.Text)
        Else
            Country = "none"
        End If
        Dim home As String
        If Text3.Text <> "" Then
            home = Trim(Text3.Text)
        Else
            home = "none"
        End If
        Dim Cell As String
        If Text5.Text <> "" Then
            Cell = Trim(Text5.Text)
        Else
            Cell = "none"
        End If
        Dim Work As String
        If Text7.Text <> "" Then
            Work = Trim(Text7.Text)
        Else
            Work = "none"
        End If
        Dim Email2 As String
        Dim i As Short
        If Combo1.Items.Count > 0 Then
            Email2 = Trim(GetItemString(Combo1, 0)) & ";"
            For i = 1 To CShort(Combo1.Items.Count - 1)
                Email2 = Email2 & Trim(GetItemString(Combo1, i)) & ";"
            Next i
        Else
            Email2 = "none"
        End If
        Combo1.Items.Clear()
        Dim BirthDate As String
        If Text16.Text <> "" Then
            BirthDate = Trim(Text16.Text)
        Else
            BirthDate = "none"
        End If
        Dim Picture As String
        If Text17.Text <> "" Then
            Picture = Trim(Text17.Text)
        Else
            Picture = "none"
        End If
        Dim Comments As String
        If Trim(Text6.Text) <> "" Then
            Comments = Trim(Text6.Text)
        Else
            Comments = "none"
        End If
        Dim Comment2 As String
        If Trim(Text10.Text) <> "" Then
            Comment2 = Trim(Text10.Text)
        Else
            Comment2 = "none"
        End If
        Dim Comment3 As String
        If Trim(Text11.Text) <> "" Then
            Comment3 = Trim(Text11.Text)
        Else
            Comment3 = "none"
        End If
        Dim SpecialsSent As Boolean
        If ImgChk1.Visible = True Then
            ' This path assigns the Boolean directly, but the result matches Button19's "1" and
            ' "0" conversion.
            SpecialsSent = True
        Else
            SpecialsSent = False
        End If
        ' Repoints the shared connection string and table name at the customer data before the
        ' update.
        OpenCustomer()
        Dim Sqlconnection As SQLiteConnection
        Dim UpdateCommand As SQLiteCommand

        Sqlconnection = New SQLiteConnection(SQLConnectionString)
        ' Every column except customerid is overwritten. Empty boxes replace earlier values with
        ' "none", and the email column receives the joined list.
        UpdateCommand = New SQLiteCommand("UPDATE " & TableString & " SET FName= @FName, Lname= @Lname, mi = @mi, Address = @Address, city = @city, State = @State, Zip = @Zip, Country = @Country, home = @home, cell = @cell, [Work] = @work, email = @email, birthdate = @birthdate, Picture = @Picture, Comments = @Comments, comment2 = @comment2, comment3 = @comment3, specialssent = @specialssent, Carrier=@Carrier WHERE customerid = @customerid", Sqlconnection)
        UpdateCommand.Parameters.AddWithValue("@FName", Trim(Text1.Text))
        UpdateCommand.Parameters.AddWithValue("@Lname", Trim(Text2.Text))
        UpdateCommand.Parameters.AddWithValue("@mi", MidleInitial)
        UpdateCommand.Parameters.AddWithValue("@Address", Address)
        UpdateCommand.Parameters.AddWithValue("@city", city)
        UpdateCommand.Parameters.AddWithValue("@State", State)
        UpdateCommand.Parameters.AddWithValue("@Zip", zip)
        UpdateCommand.Parameters.AddWithValue("@Country", Country)
        UpdateCommand.Parameters.AddWithValue("@home", home)
        UpdateCommand.Parameters.AddWithValue("@cell", Cell)
        UpdateCommand.Parameters.AddWithValue("@work", Work)
        UpdateCommand.Parameters.AddWithValue("@email", Email2)
        UpdateCommand.Parameters.AddWithValue("@birthdate", BirthDate)
        UpdateCommand.Parameters.AddWithValue("@Picture", Picture)
        UpdateCommand.Parameters.AddWithValue("@Comments", Comments)
        UpdateCommand.Parameters.AddWithValue("@comment2", Comment2)
        UpdateCommand.Parameters.AddWithValue("@comment3", Comment3)
        UpdateCommand.Parameters.AddWithValue("@specialssent", SpecialsSent)
        UpdateCommand.Parameters.AddWithValue("@Carrier", email)
        ' The id is trimmed here but inserted untrimmed in Button19. The WHERE match compares
        ' against whatever text the row was stored with.
        UpdateCommand.Parameters.AddWithValue("@customerid", Trim(Text4.Text))
        Dim rowsAffected As Integer

        Sqlconnection.Open()
        rowsAffected = UpdateCommand.ExecuteNonQuery()
        ' A count of zero means no row had that id. The message is shown, but the flow still sets
        ' customerid and continues to FinishSale.
        If rowsAffected > 0 Then updatecustomer = True
        Sqlconnection.Close()

        If Not updatecustomer Then
            MsgBox("Customer not Found!", MsgBoxStyle.Critical, "Error")
            customerid = Text4.Text()
        Else
            customerid = Text4.Text()
        End If
        FName = Trim(Text1.Text)
        Lname = Trim(Text2.Text)
        If Text9.Text <> "" Then
            Module1.Address = Trim(Text9.Text)
        Else
            Module1.Address = "none"
        End If
        If Text8.Text <> "" Then
            Module1.city = Trim(Text8.Text)
        Else
            Module1.city = "none"
        End If
        If Text13.Text <> "" Then
            Module1.State = Trim(Text13.Text)
        Else
            Module1.State = "none"
        End If
        If Text14.Text <> "" Then
            Module1.Zip = Trim(Text14.Text)
        Else
            Module1.Zip = "none"
        End If
        If Text15.Text <> "" Then
            Module1.Country = Trim(Text15.Text)
        Else
            Module1.Country = "none"
        End If
        If Text3.Text <> "" Then
            Module1.home = Trim(Text3.Text)
        Else
            Module1.home = "none"
        End If
        If Text5.Text <> "" Then
            Module1.Cell = Trim(Text5.Text)
        Else
            Module1.Cell = "none"
        End If
        If Text7.Text <> "" Then
            Module1.Work = Trim(Text7.Text)
        Else
            Module1.Work = "none"
        End If
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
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
        ImgUnOpt1_Click(ImgUnOpt1, New System.EventArgs())
        ' Switches the form back to add mode so the next opening offers Button19 instead of
        ' Button18.
        Button19.Visible = True
        Button18.Visible = False
        Me.Close()
        FinishSale()
    End Sub
    ''' <summary>
    ''' Adds the typed Combo1 text to its item list unless an item already matches it exactly. Items
    ''' are compared untrimmed with the trimmed text. The box is only cleared when something was
    ''' added, so a duplicate stays visible. An empty list skips the loop because 0 To -1 never
    ''' runs.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Button3.Top = Button3.Top + 1
        Pause(0.04)
        Button3.Top = Button3.Top - 1
        Dim Onthelist As Boolean
        Dim i As Short
        Onthelist = False
        If Trim(Combo1.Text) <> "" Then
            ' The loop does not stop at the first match, but the flag stays True once set.
            For i = 0 To CShort(Combo1.Items.Count - 1)
                If GetItemString(Combo1, i) = Trim(Combo1.Text) Then Onthelist = True
            Next i
            If Not Onthelist Then
                Combo1.Items.Add(Trim(Combo1.Text))
                Combo1.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the first list item that equals the trimmed Combo1 text, then clears the box whether
    ''' or not anything was removed.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button4.Top = Button4.Top + 1
        Pause(0.04)
        Button4.Top = Button4.Top - 1
        Dim i As Short
        If Trim(Combo1.Text) <> "" Then
            For i = 0 To CShort(Combo1.Items.Count - 1)
                If GetItemString(Combo1, i) = Trim(Combo1.Text) Then
                    Combo1.Items.RemoveAt(i)
                    ' After the removal, setting i to the new item count makes the For loop end at
                    ' Next. The loop's limit was fixed before the removal. For example, with 3
                    ' items and a match at 0, the count drops to 2, i becomes 2, Next gives 3,
                    ' which exceeds the limit of 2. This also stops the loop from reading past the
                    ' shortened list.
                    i = CShort(Combo1.Items.Count)
                End If
            Next i
            Combo1.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The two images stand in for one checkbox. Clicking the checked image hides it and shows the
    ''' unchecked one. The save handlers read ImgChk1.Visible as the checkbox state.
    ''' </summary>
    Private Sub ImgChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk1.Click
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
    End Sub

    ''' <summary>
    ''' Clicking the unchecked image shows the checked one, which the save handlers read as specials
    ''' sent.
    ''' </summary>
    Private Sub ImgUnChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk1.Click
        ImgUnChk1.Visible = False
        ImgChk1.Visible = True
    End Sub
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Button2.Top = Button2.Top + 1
        Pause(0.04)
        Button2.Top = Button2.Top - 1
        ' Starts the KeyboardExecuter program from the application's own folder. No error handling
        ' is wrapped around the launch.
        System.Diagnostics.Process.Start(System.Windows.Forms.Application.StartupPath & "\KeyboardExecuter.exe")
    End Sub
End Class
