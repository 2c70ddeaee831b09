Imports System.Data.SQLite

''' <summary>
''' Edits the single row of the emailSetup table that Form60 sends its e-mail and SMS blasts with:
''' sender address, SMTP server, port, user name, password and SSL. Form60 treats "none" in email
''' or server as not set up, so those two are stored as "none" when left blank.
''' </summary>
Partial Class emailSetup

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

    Private Sub emailSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        OpenemailSetup()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand(SqlCommandString, connection)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        ' Only the first row is used, as in Form60.
        If reader.Read() Then
            Text1.Text = NoneToBlank(reader("email").ToString)
            Text2.Text = NoneToBlank(reader("server").ToString)
            Text3.Text = NoneToBlank(reader("port").ToString)
            Text4.Text = NoneToBlank(reader("username").ToString)
            Text5.Text = NoneToBlank(reader("password").ToString)
            CheckBox1.Checked = CBool(reader("ssl"))
        End If
        reader.Close()
        connection.Close()
    End Sub

    Private Function NoneToBlank(ByVal value As String) As String
        If value = "none" Then Return ""
        Return value
    End Function

    Private Function BlankToNone(ByVal value As String) As String
        If Trim(value) = "" Then Return "none"
        Return Trim(value)
    End Function

    ''' <summary>
    ''' Saves the settings into the existing row, or adds the row when the table is empty.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1
        If Trim(Text3.Text) <> "" And Not IsNumeric(Text3.Text) Then
            MsgBox("Please enter the port as a number (for example 25 or 587)", MsgBoxStyle.Critical, "Error")
            Text3.Focus()
            Exit Sub
        End If

        OpenemailSetup()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        connection.Open()
        Dim command As New SQLiteCommand("UPDATE emailSetup SET email = @email, server = @server, port = @port, username = @username, password = @password, ssl = @ssl", connection)
        AddValues(command)
        If command.ExecuteNonQuery() = 0 Then
            command = New SQLiteCommand("INSERT INTO emailSetup (email, server, port, username, password, ssl) VALUES (@email, @server, @port, @username, @password, @ssl)", connection)
            AddValues(command)
            command.ExecuteNonQuery()
        End If
        connection.Close()
        MsgBox("E-mail settings saved successfully!", MsgBoxStyle.Information, "Information")
    End Sub

    Private Sub AddValues(ByVal command As SQLiteCommand)
        command.Parameters.AddWithValue("@email", BlankToNone(Text1.Text))
        command.Parameters.AddWithValue("@server", BlankToNone(Text2.Text))
        ' A blank port means the standard SMTP port. User name and password may stay empty for a
        ' server that needs no log-in.
        If Trim(Text3.Text) = "" Then Text3.Text = "25"
        command.Parameters.AddWithValue("@port", Trim(Text3.Text))
        command.Parameters.AddWithValue("@username", Trim(Text4.Text))
        command.Parameters.AddWithValue("@password", Text5.Text)
        command.Parameters.AddWithValue("@ssl", CheckBox1.Checked)
    End Sub

End Class
