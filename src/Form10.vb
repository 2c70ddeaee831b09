Imports System.Data.SQLite

''' <summary>
''' Security (menu item scrt, permission pass7): changes the manager password that every menu
''' check compares with LogIn (Setup.managerpass of the shared Setup), and keeps the security
''' question, answer and e-mail of the same Setup row. The current manager password is required.
''' </summary>
Partial Class Form10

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

    Private Sub Form10_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        CenterForm(Me)
        Call OpenSetupNT()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand(SqlCommandString, connection)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        If reader.Read() Then
            Text4.Text = NoneToBlank(reader("securityquestion").ToString)
            Text5.Text = NoneToBlank(reader("securityanswer").ToString)
            Text6.Text = NoneToBlank(reader("email").ToString)
        End If
        reader.Close()
        connection.Close()
    End Sub

    Private Function NoneToBlank(ByVal value As String) As String
        If value = "none" Then Return ""
        Return value
    End Function

    ''' <summary>
    ''' Saves the settings once the current manager password checks out. The password is changed
    ''' only when a new one is typed twice the same.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top += 1
        Pause(0.04)
        Button17.Top -= 1

        Dim current As String = ""
        Call OpenSetupNT()
        Dim connection As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand(SqlCommandString, connection)
        connection.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader()
        If reader.Read() Then current = reader("managerpass").ToString
        reader.Close()
        connection.Close()

        If Text1.Text <> current Then
            MsgBox("The current manager password is not correct!", MsgBoxStyle.Critical, "Error")
            Text1.Text = ""
            Text1.Focus()
            Exit Sub
        End If
        If Text2.Text <> Text3.Text Then
            MsgBox("The new password and its confirmation do not match!", MsgBoxStyle.Critical, "Error")
            Text3.Text = ""
            Text3.Focus()
            Exit Sub
        End If
        Dim newPassword As String = current
        If Trim(Text2.Text) <> "" Then newPassword = Trim(Text2.Text)

        Dim question As String = Trim(Text4.Text)
        If question = "" Then question = "none"
        Dim answer As String = Trim(Text5.Text)
        If answer = "" Then answer = "none"
        Dim mail As String = Trim(Text6.Text)
        If mail = "" Then mail = "none"

        ' No WHERE clause: every Setup row gets the values, as in the other setup screens.
        Call OpenSetupNT()
        connection = New SQLiteConnection(SQLConnectionString)
        connection.Open()
        command = New SQLiteCommand("UPDATE Setup SET managerpass = @managerpass, securityquestion = @securityquestion, securityanswer = @securityanswer, email = @email", connection)
        command.Parameters.AddWithValue("@managerpass", newPassword)
        command.Parameters.AddWithValue("@securityquestion", question)
        command.Parameters.AddWithValue("@securityanswer", answer)
        command.Parameters.AddWithValue("@email", mail)
        command.ExecuteNonQuery()
        connection.Close()

        ' A manager logged in with the old password stays logged in with the new one.
        If LogIn = current Then LogIn = newPassword
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        MsgBox("Security settings saved successfully!", MsgBoxStyle.Information, "Information")
    End Sub

End Class
