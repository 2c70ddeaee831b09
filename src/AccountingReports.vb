Imports System.Data.SQLite

''' <summary>
''' Reports over the Accounting register kept by Form33, for one account or all of them, between
''' two dates: every transaction, or deposit and withdrawal totals by category or by payee.
''' </summary>
Partial Class AccountingReports

    Private Const AllAccounts As String = "All Accounts"

    ''' <summary>
    ''' Closes this window; the accounting register stays open behind it.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Button12.Top += 1
        Pause(0.04)
        Button12.Top -= 1
        Me.Close()
    End Sub

    Private Sub AccountingReports_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        Combo1.Items.Clear()
        Combo1.Items.Add(AllAccounts)
        OpenAccounting()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand("SELECT DISTINCT accountid FROM Accounting ORDER BY accountid", connection)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        While reader.Read()
            Combo1.Items.Add(reader("accountid").ToString)
        End While
        reader.Close()
        connection.Close()
        Combo1.SelectedIndex = 0
        DateTimePicker1.Value = New Date(Today.Year, Today.Month, 1)
        DateTimePicker2.Value = Today
        RadioButton1.Checked = True
        Label4.Text = ""
    End Sub

    ''' <summary>
    ''' Runs the chosen report. Dates are compared as Form33 stores them, and the end date counts
    ''' as a whole day.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1

        Dim filter As String = " WHERE [Date] >= @from And [Date] < @to"
        If Combo1.Text <> AllAccounts Then filter &= " And accountid = @accountid"

        Dim query As String
        If RadioButton2.Checked Then
            query = "SELECT Category, SUM(deposit) AS Deposits, SUM(withdrawal) AS Withdrawals, SUM(deposit) - SUM(withdrawal) AS Net FROM Accounting" & filter & " GROUP BY Category ORDER BY Category"
        ElseIf RadioButton3.Checked Then
            query = "SELECT payee AS Payee, SUM(deposit) AS Deposits, SUM(withdrawal) AS Withdrawals, SUM(deposit) - SUM(withdrawal) AS Net FROM Accounting" & filter & " GROUP BY payee ORDER BY payee"
        Else
            query = "SELECT [Date], accountid AS Account, checkid AS CheckNo, payee AS Payee, Category, Description, deposit AS Deposit, withdrawal AS Withdrawal, cleared AS Cleared FROM Accounting" & filter & " ORDER BY [Date]"
        End If

        OpenAccounting()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        connection.Open()
        Dim command As New SQLiteCommand(query, connection)
        AddFilter(command)
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        Dim table As New DataTable("Accounting")
        table.Load(reader)
        reader.Close()

        command = New SQLiteCommand("SELECT SUM(deposit), SUM(withdrawal) FROM Accounting" & filter, connection)
        AddFilter(command)
        reader = command.ExecuteReader()
        Dim deposits As Double = 0
        Dim withdrawals As Double = 0
        If reader.Read() Then
            If Not IsDBNull(reader(0)) Then deposits = CDbl(reader(0))
            If Not IsDBNull(reader(1)) Then withdrawals = CDbl(reader(1))
        End If
        reader.Close()
        connection.Close()

        ' Mono keeps the old columns when the bound table changes shape, so the grid is unbound first.
        DataGridView1.DataSource = Nothing
        BindingSource1.DataSource = table
        DataGridView1.DataSource = BindingSource1
        DataGridView1.ClearSelection()
        Label4.Text = "Deposits: " & FormatNumber(deposits, Decimals1) & "    Withdrawals: " & FormatNumber(withdrawals, Decimals1) & "    Net: " & FormatNumber(deposits - withdrawals, Decimals1)
    End Sub

    Private Sub AddFilter(ByVal command As SQLiteCommand)
        command.Parameters.AddWithValue("@from", DateTimePicker1.Value.Date)
        command.Parameters.AddWithValue("@to", DateTimePicker2.Value.Date.AddDays(1))
        If Combo1.Text <> AllAccounts Then command.Parameters.AddWithValue("@accountid", Combo1.Text)
    End Sub

End Class
