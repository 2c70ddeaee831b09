Imports System.Data.SQLite

''' <summary>
''' Imports customers from the first sheet of an Excel workbook into the Customer table, one
''' customer per row, in the column order shown on the form. Each new customer takes the next
''' number from Setup.CustNum, as Form21 does, and blank fields are stored as "none".
''' </summary>
Partial Class CustomerImport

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

    Private Sub CustomerImport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        CheckBox1.Checked = True
        Label3.Text = ""
    End Sub

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        OpenFileDialog1.Filter = "Excel files (*.xls;*.xlsx)|*.xls;*.xlsx|All files (*.*)|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then Text1.Text = OpenFileDialog1.FileName
    End Sub

    ''' <summary>
    ''' Reads the sheet and adds every row that has a first or last name. A row whose first name,
    ''' middle initial and last name match an existing customer is skipped, as Form21 does.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1
        If Trim(Text1.Text) = "" Or Not FExists(Trim(Text1.Text)) Then
            MsgBox("Please choose the Excel file to import", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        Dim added As Integer = 0
        Dim skipped As Integer = 0
        Dim columns() As String = {"FName", "Lname", "mi", "Address", "city", "State", "Zip", "Country", "home", "Cell", "Work", "Email", "birthdate", "Comments"}

        Dim xlApp As Object = CreateObject("Excel.Application")
        Dim xlBook As Object = xlApp.Workbooks.Open(Trim(Text1.Text))
        Dim xlSheet As Object = xlBook.Worksheets(1)
        Dim lastRow As Integer = xlSheet.UsedRange.Rows.Count
        Dim firstRow As Integer = 1
        If CheckBox1.Checked Then firstRow = 2

        For row As Integer = firstRow To lastRow
            Dim values(columns.Length - 1) As String
            For col As Integer = 0 To columns.Length - 1
                Dim cell As Object = xlSheet.Cells(row, col + 1).Value
                If cell Is Nothing OrElse IsDBNull(cell) Then values(col) = "" Else values(col) = Trim(cell.ToString)
            Next
            If values(0) = "" And values(1) = "" Then Continue For

            ' The e-mail column is kept as a list of addresses, each followed by ";".
            If values(11) <> "" And Not values(11).EndsWith(";") Then values(11) &= ";"
            For col As Integer = 0 To columns.Length - 1
                If values(col) = "" Then values(col) = "none"
            Next

            OpenCustomer()
            Dim connection As New SQLiteConnection(SQLConnectionString)
            connection.Open()
            Dim count As New SQLiteCommand("SELECT COUNT(*) FROM Customer WHERE upper(Lname) = @Lname And upper(mi) = @mi And upper(FName) = @FName", connection)
            count.Parameters.AddWithValue("@Lname", UCase(values(1)))
            count.Parameters.AddWithValue("@mi", UCase(values(2)))
            count.Parameters.AddWithValue("@FName", UCase(values(0)))
            Dim exists As Boolean = CType(count.ExecuteScalar(), Integer) > 0
            connection.Close()
            If exists Then
                skipped += 1
                Continue For
            End If

            ' The next customer number is Setup.CustNum plus one, and CustNum is raised first.
            OpenSetupNT()
            connection = New SQLiteConnection(SQLConnectionString)
            connection.Open()
            Dim numberCommand As New SQLiteCommand("SELECT CustNum FROM Setup", connection)
            Dim customerID As Integer = CInt(numberCommand.ExecuteScalar()) + 1
            Dim raise As New SQLiteCommand("UPDATE Setup SET CustNum = CustNum + 1", connection)
            raise.ExecuteNonQuery()
            connection.Close()

            OpenCustomer()
            connection = New SQLiteConnection(SQLConnectionString)
            connection.Open()
            Dim command As New SQLiteCommand("INSERT INTO Customer (customerid, FName, Lname, mi, Address, city, State, Zip, Country, home, Cell, [Work], Email, birthdate, Picture, Comments, comment2, comment3, specialssent, Carrier) VALUES (@customerid, @FName, @Lname, @mi, @Address, @city, @State, @Zip, @Country, @home, @Cell, @Work, @Email, @birthdate, @Picture, @Comments, @comment2, @comment3, @specialssent, @Carrier)", connection)
            command.Parameters.AddWithValue("@customerid", customerID)
            For col As Integer = 0 To columns.Length - 1
                command.Parameters.AddWithValue("@" & columns(col), values(col))
            Next
            command.Parameters.AddWithValue("@Picture", "none")
            command.Parameters.AddWithValue("@comment2", "none")
            command.Parameters.AddWithValue("@comment3", "none")
            command.Parameters.AddWithValue("@specialssent", False)
            command.Parameters.AddWithValue("@Carrier", "none")
            command.ExecuteNonQuery()
            connection.Close()
            added += 1
        Next

        xlBook.Close(False)
        xlApp.Quit()
        xlSheet = Nothing
        xlBook = Nothing
        xlApp = Nothing

        Label3.Text = added & " customer(s) imported, " & skipped & " already on file."
        MsgBox("Import finished!" & vbLf & added & " customer(s) imported, " & skipped & " already on file.", MsgBoxStyle.Information, "Information")
    End Sub

End Class
