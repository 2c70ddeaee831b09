Imports System.Data.SQLite

''' <summary>
''' Cash drawer balance (menu item cdb, under the reports): counts the drawer by denomination and
''' records the result in the CashBalance table. coin1 to coin10 and bill1 to bill10 hold the
''' denominations of the currency (0 marks an unused slot); BalanceDate and BalanceAmount hold the
''' last count.
''' </summary>
Partial Class Form57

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
    ''' CashBalance column names in grid row order.
    ''' </summary>
    Private Function Slots() As String()
        ' The array has 20 slots, indexes 0 to 19. Each pass of the loop fills one coin slot and
        ' one bill slot, so coins take 0 to 9 and bills take 10 to 19. For example, i = 1 gives
        ' names(0) = "coin1" and names(10) = "bill1", and i = 10 gives names(9) = "coin10" and
        ' names(19) = "bill10". Grid rows and SQL parameters both follow this order.
        Dim names(19) As String
        For i As Integer = 1 To 10
            names(i - 1) = "coin" & i
            names(i + 9) = "bill" & i
        Next
        Return names
    End Function

    Private Sub Form57_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        DataGridView1.Columns.Add("Slot", "Slot")
        DataGridView1.Columns.Add("Value", "Denomination")
        DataGridView1.Columns.Add("Count", "Count")
        DataGridView1.Columns.Add("Amount", "Amount")
        ' Only Denomination and Count can be edited; Amount is always computed by ShowTotal.
        DataGridView1.Columns("Slot").ReadOnly = True
        DataGridView1.Columns("Amount").ReadOnly = True
        Dim names() As String = Slots()
        For Each name As String In names
            ' Every row starts with denomination 0 and count 0, so an empty CashBalance table
            ' still gives a full grid of 20 rows.
            DataGridView1.Rows.Add(name, "0", "0", FormatNumber(0, Decimals1))
        Next

        Label1.Text = "No balance recorded yet."
        OpenCashBalance()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand(SqlCommandString, connection)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' Only the first row the query returns is read. If there is none, the denominations stay 0
        ' and Label1 keeps its "No balance recorded yet." text.
        If reader.Read() Then
            For i As Integer = 0 To names.Length - 1
                ' Grid row i matches names(i) because both come from Slots. Only denominations are
                ' stored, so every count starts at 0 again.
                DataGridView1.Rows(i).Cells("Value").Value = reader(names(i)).ToString
            Next
            Label1.Text = "Last balance: " & reader("BalanceAmount").ToString & " on " & reader("BalanceDate").ToString
        End If
        reader.Close()
        connection.Close()
        ' Fills each row's Amount cell and the total label from the loaded denominations.
        ShowTotal()
    End Sub

    ''' <summary>
    ''' Works out each row's amount (denomination times count) and the drawer total.
    ''' </summary>
    Private Function ShowTotal() As Double
        Dim total As Double = 0
        For Each row As DataGridViewRow In DataGridView1.Rows
            Dim amount As Double = 0
            ' A row with a non-numeric denomination or count adds 0. For example, Value 0.25 and
            ' Count 8 give 2.
            If IsNumeric(row.Cells("Value").Value) And IsNumeric(row.Cells("Count").Value) Then
                amount = CDbl(row.Cells("Value").Value) * CDbl(row.Cells("Count").Value)
            End If
            row.Cells("Amount").Value = FormatNumber(amount, Decimals1)
            total += amount
        Next
        Label2.Text = "Total in drawer: " & FormatNumber(total, Decimals1)
        Return total
    End Function

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        ' The amounts and total are worked out again after each cell edit.
        ShowTotal()
    End Sub

    ''' <summary>
    ''' Stores the denominations and the counted total with today's date.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1
        ' Every row is checked before anything is written, so one bad cell stops the whole save.
        For Each row As DataGridViewRow In DataGridView1.Rows
            If Not IsNumeric(row.Cells("Value").Value) Or Not IsNumeric(row.Cells("Count").Value) Then
                MsgBox("Please enter numbers for every denomination and count", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
        Next
        ' The total is worked out again from the grid, which also refreshes the on-screen amounts.
        Dim total As Double = ShowTotal()

        Dim names() As String = Slots()
        Dim assignments As String = ""
        For Each name As String In names
            ' Builds "coin1 = @coin1, ... bill10 = @bill10, " with a trailing comma so the
            ' BalanceDate and BalanceAmount assignments can follow it.
            assignments &= name & " = @" & name & ", "
        Next
        OpenCashBalance()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        connection.Open()
        ' The UPDATE has no WHERE clause, so it rewrites every CashBalance row. It returns 0 only
        ' when the table is empty, and then a first row is inserted.
        Dim command As New SQLiteCommand("UPDATE CashBalance SET " & assignments & "BalanceDate = @BalanceDate, BalanceAmount = @BalanceAmount", connection)
        AddValues(command, names, total)
        If command.ExecuteNonQuery() = 0 Then
            ' This is a new command, so every parameter has to be added to it again.
            command = New SQLiteCommand("INSERT INTO CashBalance (" & String.Join(", ", names) & ", BalanceDate, BalanceAmount) VALUES (@" & String.Join(", @", names) & ", @BalanceDate, @BalanceAmount)", connection)
            AddValues(command, names, total)
            command.ExecuteNonQuery()
        End If
        connection.Close()

        Label1.Text = "Last balance: " & FormatNumber(total, Decimals1) & " on " & Today.ToShortDateString
        MsgBox("Cash drawer balance saved!", MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub AddValues(ByVal command As SQLiteCommand, ByVal names() As String, ByVal total As Double)
        For i As Integer = 0 To names.Length - 1
            ' Saves each denomination as trimmed text; counts are not saved.
            command.Parameters.AddWithValue("@" & names(i), Trim(DataGridView1.Rows(i).Cells("Value").Value.ToString))
        Next
        ' The date is stored as text in the current culture's short date format.
        command.Parameters.AddWithValue("@BalanceDate", Today.ToShortDateString)
        ' TriState.False turns off digit grouping, so a total of 1234.5 with Decimals1 = 2 is
        ' stored as "1234.50", not "1,234.50".
        command.Parameters.AddWithValue("@BalanceAmount", FormatNumber(total, Decimals1, , , TriState.False))
    End Sub

End Class
