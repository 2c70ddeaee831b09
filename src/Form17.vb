Imports System.Data.SQLite

''' <summary>
''' Edits the Employee table shown by Form16: one employee at a time, found by employee number.
''' EmpPass is what the employee logs in with, and pass1 to pass14 are the permission flags the
''' menu items check against it.
''' </summary>
Partial Class Form17

    ''' <summary>
    ''' Returns to the main menu form.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Button12.Top += 1
        Pause(0.04)
        Button12.Top -= 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    ''' <summary>
    ''' Runs Button20's handler, so the form opens empty with only Add showing.
    ''' </summary>
    Private Sub Form17_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        ' Button20_Click needs no real sender. The form can be reset from anywhere by calling it.
        Button20_Click(Button20, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' The permission boxes in flag order: element 0 is pass1.
    ''' </summary>
    Private Function PassBoxes() As CheckBox()
        ' Button17_Click, AddValues and Button20_Click all index into this array. Element i pairs
        ' with column "pass" & (i + 1), so reordering the boxes would move each permission to a
        ' different flag.
        Return New CheckBox() {CheckBox1, CheckBox2, CheckBox3, CheckBox4, CheckBox5, CheckBox6, CheckBox7, CheckBox8, CheckBox9, CheckBox10, CheckBox11, CheckBox12, CheckBox13, CheckBox14}
    End Function

    ''' <summary>
    ''' The text boxes in the column order of FieldNames.
    ''' </summary>
    Private Function FieldBoxes() As TextBox()
        ' The order must match FieldNames element by element. For example, Text4 is third and so
        ' pairs with EmpPass, the box ValidEntry checks as the password.
        Return New TextBox() {Text2, Text3, Text4, Text9, Text10, Text11, Text12, Text13, Text14, Text15, Text16, Text17, Text18, Text19}
    End Function

    ''' <summary>
    ''' Each name is used twice: as the column read in Button17_Click, and, with "@" in front, as
    ''' the parameter AddValues binds. ValueList must start with these same fourteen names.
    ''' </summary>
    Private ReadOnly FieldNames() As String = {"EmpFN", "EmpLN", "EmpPass", "Dednotes", "Street", "City", "State", "Zip", "Home", "Cell", "Hire", "Birth", "email", "comments"}

    ''' <summary>
    ''' Looks up the employee number in Text1 and fills the boxes. Update and Delete appear only
    ''' after a record is found.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1
        ' Stops before any database work when no number was typed.
        If Trim(Text1.Text) = "" Then
            MsgBox("Please enter an employee number!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Text1.Focus()
            Exit Sub
        End If

        Dim found As Boolean = False
        OpenEmployee()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand("SELECT * FROM Employee WHERE EmpNumber = @EmpNumber", connection)
        command.Parameters.AddWithValue("@EmpNumber", Trim(Text1.Text))
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' Only the first matching row is read. Button18_Click refuses a number that already
        ' exists, so a number has one row.
        If reader.Read() Then
            found = True
            Dim boxes() As TextBox = FieldBoxes()
            For i As Integer = 0 To FieldNames.Length - 1
                ' ToString turns a DBNull column into an empty string, so a missing value shows as
                ' a blank box.
                boxes(i).Text = reader(FieldNames(i)).ToString
            Next
            Text5.Text = reader("Payrate").ToString
            Text6.Text = reader("Deduction1").ToString
            Text7.Text = reader("Deduction2").ToString
            Text8.Text = reader("Deduction3").ToString
            ' Hourly and Commision are stored as the Checked values AddValues binds, and CBool
            ' turns them back into check marks.
            CheckBox15.Checked = CBool(reader("Hourly"))
            CheckBox16.Checked = CBool(reader("Commision"))
            Dim passes() As CheckBox = PassBoxes()
            ' Builds the column names pass1 to pass14 from the 0-based loop counter.
            For i As Integer = 0 To 13
                passes(i).Checked = CBool(reader("pass" & (i + 1)))
            Next
        End If
        reader.Close()
        connection.Close()

        ' Locking Text1 keeps the number Update and Delete act on equal to the record that was
        ' loaded. Hiding Add stops the same number from being inserted twice.
        If found Then
            Text1.Enabled = False
            Button18.Visible = False
            Button19.Visible = True
            Button21.Visible = True
        Else
            ' When nothing is found, the boxes keep whatever they held before.
            MsgBox("No such employee number!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Checks the boxes before a save. Names, password and number are required, amounts must be
    ''' numeric, and no other employee may log in with the same password.
    ''' </summary>
    Private Function ValidEntry() As Boolean
        ' Checks run in this order. The first failure shows its message, focuses the box at fault
        ' and returns False, so the later checks do not run.
        If Trim(Text1.Text) = "" Then
            MsgBox("Please enter an employee number!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Text1.Focus()
            Return False
        ElseIf Trim(Text2.Text) = "" Or Trim(Text3.Text) = "" Then
            MsgBox("Please enter the first and last name of the employee!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Text2.Focus()
            Return False
        ElseIf Trim(Text4.Text) = "" Then
            MsgBox("Please enter the password the employee logs in with!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Text4.Focus()
            Return False
        End If
        ' Confirming these four amounts here means the CDbl calls in AddValues do not fail. Both
        ' save buttons call ValidEntry before AddValues.
        For Each box As TextBox In New TextBox() {Text5, Text6, Text7, Text8}
            If Not IsNumeric(box.Text) Then
                MsgBox("Please enter a number here", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                box.Focus()
                Return False
            End If
        Next

        OpenEmployee()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        ' The employee's own number is left out of the count, so saving an employee with an
        ' unchanged password passes. For example, if employee 7 keeps password 1234 and no one
        ' else has it, the count is 0.
        Dim command As New SQLiteCommand("SELECT COUNT(*) FROM Employee WHERE EmpPass = @EmpPass And EmpNumber <> @EmpNumber", connection)
        command.Parameters.AddWithValue("@EmpPass", Trim(Text4.Text))
        command.Parameters.AddWithValue("@EmpNumber", Trim(Text1.Text))
        connection.Open()
        ' COUNT(*) comes back from ExecuteScalar as a boxed number, which CType converts to
        ' Integer.
        Dim used As Integer = CType(command.ExecuteScalar(), Integer)
        connection.Close()
        If used > 0 Then
            MsgBox("Another employee already uses this password!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Text4.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Binds every column but EmpNumber. Blank text is stored as "none", the column default.
    ''' </summary>
    Private Sub AddValues(ByVal command As SQLiteCommand)
        Dim boxes() As TextBox = FieldBoxes()
        For i As Integer = 0 To FieldNames.Length - 1
            ' A blank box is stored as "none" rather than an empty string. Button20_Click clears
            ' the boxes to "", so a new employee with empty optional fields gets "none" in each.
            If Trim(boxes(i).Text) = "" Then
                command.Parameters.AddWithValue("@" & FieldNames(i), "none")
            Else
                command.Parameters.AddWithValue("@" & FieldNames(i), Trim(boxes(i).Text))
            End If
        Next
        ' CDbl does not fail here, because ValidEntry has already confirmed these four boxes are
        ' numeric.
        command.Parameters.AddWithValue("@Payrate", CDbl(Text5.Text))
        command.Parameters.AddWithValue("@Deduction1", CDbl(Text6.Text))
        command.Parameters.AddWithValue("@Deduction2", CDbl(Text7.Text))
        command.Parameters.AddWithValue("@Deduction3", CDbl(Text8.Text))
        command.Parameters.AddWithValue("@Hourly", CheckBox15.Checked)
        command.Parameters.AddWithValue("@Commision", CheckBox16.Checked)
        Dim passes() As CheckBox = PassBoxes()
        For i As Integer = 0 To 13
            ' Parameter names are "@pass1" to "@pass14", matching the "@pass" names the INSERT and
            ' UPDATE text builds from ValueList.
            command.Parameters.AddWithValue("@pass" & (i + 1), passes(i).Checked)
        Next
    End Sub

    Private Const ValueList As String = "EmpFN, EmpLN, EmpPass, Dednotes, Street, City, State, Zip, Home, Cell, Hire, Birth, email, comments, Payrate, Deduction1, Deduction2, Deduction3, Hourly, Commision, pass1, pass2, pass3, pass4, pass5, pass6, pass7, pass8, pass9, pass10, pass11, pass12, pass13, pass14"

    ''' <summary>
    ''' Adds a new employee. The employee number must not exist yet.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top += 1
        Pause(0.04)
        Button18.Top -= 1
        ' Nothing is written unless every check in ValidEntry passes.
        If Not ValidEntry() Then Exit Sub

        OpenEmployee()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        connection.Open()
        ' Checks for a duplicate on the same open connection the INSERT will use.
        Dim count As New SQLiteCommand("SELECT COUNT(*) FROM Employee WHERE EmpNumber = @EmpNumber", connection)
        count.Parameters.AddWithValue("@EmpNumber", Trim(Text1.Text))
        If CType(count.ExecuteScalar(), Integer) > 0 Then
            connection.Close()
            MsgBox("This employee number is already in use!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Text1.Focus()
            Exit Sub
        End If
        ' The "@" written before ValueList covers the first name, and Replace adds one after each
        ' comma. For example, "EmpFN, EmpLN" becomes "@EmpFN, @EmpLN".
        Dim command As New SQLiteCommand("INSERT INTO Employee (EmpNumber, " & ValueList & ") VALUES (@EmpNumber, @" & ValueList.Replace(", ", ", @") & ")", connection)
        command.Parameters.AddWithValue("@EmpNumber", Trim(Text1.Text))
        AddValues(command)
        command.ExecuteNonQuery()
        connection.Close()

        MsgBox("Employee added successfully!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        ' Clears the form back to add mode, ready for the next employee.
        Button20_Click(Button20, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Saves the changes to the employee found with Edit.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Button19.Top += 1
        Pause(0.04)
        Button19.Top -= 1
        If Not ValidEntry() Then Exit Sub

        Dim assignments As String = ""
        ' Splitting on the comma leaves a leading space on each name, which Trim removes. The
        ' result reads "EmpFN = @EmpFN, EmpLN = @EmpLN, …" for all 34 columns.
        For Each column As String In ValueList.Split(","c)
            If assignments <> "" Then assignments &= ", "
            assignments &= Trim(column) & " = @" & Trim(column)
        Next
        OpenEmployee()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        connection.Open()
        ' Only rows with the number in Text1 change. Text1 is disabled after a find, and this
        ' button shows only after a find.
        Dim command As New SQLiteCommand("UPDATE Employee SET " & assignments & " WHERE EmpNumber = @EmpNumber", connection)
        command.Parameters.AddWithValue("@EmpNumber", Trim(Text1.Text))
        AddValues(command)
        command.ExecuteNonQuery()
        connection.Close()

        MsgBox("Employee updated successfully!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        Button20_Click(Button20, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Deletes the employee found with Edit, after a confirmation.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Button21.Top += 1
        Pause(0.04)
        Button21.Top -= 1
        ' Any answer other than Yes leaves the record untouched.
        If MsgBox("Are you sure you want to delete this employee?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Delete") <> MsgBoxResult.Yes Then Exit Sub

        OpenEmployee()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        connection.Open()
        Dim command As New SQLiteCommand("DELETE FROM Employee WHERE EmpNumber = @EmpNumber", connection)
        command.Parameters.AddWithValue("@EmpNumber", Trim(Text1.Text))
        command.ExecuteNonQuery()
        connection.Close()

        MsgBox("Employee deleted!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        ' Returns to add mode, since the deleted number no longer has a record to update.
        Button20_Click(Button20, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Empties every box and goes back to add mode.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Text1.Text = ""
        Text1.Enabled = True
        For Each box As TextBox In FieldBoxes()
            box.Text = ""
        Next
        ' Amounts start at "0" rather than blank, so they pass the numeric check in ValidEntry
        ' without being typed.
        Text5.Text = "0"
        Text6.Text = "0"
        Text7.Text = "0"
        Text8.Text = "0"
        CheckBox15.Checked = False
        CheckBox16.Checked = False
        For Each box As CheckBox In PassBoxes()
            box.Checked = False
        Next
        ' Only Add shows until Button17_Click finds an employee.
        Button18.Visible = True
        Button19.Visible = False
        Button21.Visible = False
        Text1.Focus()
    End Sub

End Class
