Imports System.Data.SQLite

''' <summary>
''' Time clock punch. Each employee has one TimeClock row per date, and each punch fills the next
''' empty column in the order in1, out1, in2, out2, in3, out3. Times are written as "hh:mm:ss AM",
''' the format Form26 checks and Form20 reads back.
''' </summary>
Partial Class Form19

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
    ''' Clears the number box and the last punch message.
    ''' </summary>
    Private Sub Form19_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        Text1.Text = ""
        Label2.Text = ""
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        ' Enter in the number box punches at once. Handled stops the key from also reaching the
        ' box.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Button17_Click(Button17, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Punches the employee whose number is in Text1 in or out for today.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1

        Dim empNumber As String = Trim(Text1.Text)
        If empNumber = "" Then
            MsgBox("Please enter an employee number!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Text1.Focus()
            Exit Sub
        End If

        Dim empName As String = ""
        OpenEmployee()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand("SELECT * FROM Employee WHERE EmpNumber = @EmpNumber", connection)
        command.Parameters.AddWithValue("@EmpNumber", empNumber)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' An empty empName after this read means no employee has the number.
        If reader.Read() Then empName = reader("EmpFN").ToString & " " & reader("EmpLN").ToString
        reader.Close()
        connection.Close()
        If empName = "" Then
            MsgBox("No such employee number!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Text1.Text = ""
            Text1.Focus()
            Exit Sub
        End If

        ' "hh" gives a 12-hour clock, with "tt" adding AM or PM. For example, 2:05:09 in the
        ' afternoon is written "02:05:09 PM".
        Dim punchTime As String = Format(Now, "hh:mm:ss tt")
        ' The array order sets the punch order, so punches alternate in and out.
        Dim columns() As String = {"in1", "out1", "in2", "out2", "in3", "out3"}
        Dim column As String = ""
        Dim rowFound As Boolean = False

        OpenTimeClock()
        connection = New SQLiteConnection(SQLConnectionString)
        connection.Open()
        command = New SQLiteCommand("SELECT * FROM TimeClock WHERE empnumber = @empnumber And [Date] = @Date", connection)
        command.Parameters.AddWithValue("@empnumber", empNumber)
        ' Today carries the date with no time of day, so every punch on one date matches the same
        ' row.
        command.Parameters.AddWithValue("@Date", Today)
        reader = command.ExecuteReader()
        If reader.Read() Then
            rowFound = True
            ' The first column still empty gets the punch.
            For Each name As String In columns
                Dim value As String = Trim(reader(name).ToString)
                ' A column counts as empty when it is blank (DBNull reads as "") or holds "none".
                If value = "" Or value = "none" Then
                    column = name
                    Exit For
                End If
            Next
        End If
        reader.Close()

        ' The first punch of the day creates the row with in1 set. The other columns are left for
        ' later punches.
        If Not rowFound Then
            column = "in1"
            command = New SQLiteCommand("INSERT INTO TimeClock (empnumber, [Date], in1) VALUES (@empnumber, @Date, @time)", connection)
        ElseIf column <> "" Then
            command = New SQLiteCommand("UPDATE TimeClock SET " & column & " = @time WHERE empnumber = @empnumber And [Date] = @Date", connection)
        End If
        ' Both the INSERT and the UPDATE use the same three parameter names, so one set of
        ' bindings serves either command.
        If column <> "" Then
            command.Parameters.AddWithValue("@empnumber", empNumber)
            command.Parameters.AddWithValue("@Date", Today)
            command.Parameters.AddWithValue("@time", punchTime)
            command.ExecuteNonQuery()
        End If
        connection.Close()

        If column = "" Then
            MsgBox("All of today's punches are already used for " & empName & "." & vbLf & "Please ask a manager to correct the time clock.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        ElseIf column.StartsWith("in") Then
            Label2.Text = empName & " punched IN at " & punchTime
        Else
            Label2.Text = empName & " punched OUT at " & punchTime
        End If
        ' Clears the number box so the next employee can punch right away.
        Text1.Text = ""
        Text1.Focus()
    End Sub

End Class
