' Edits receipt and store settings held in SQLite, split across two setups: the register ID goes
' through OpenSetup, and the end messages, company details and location go through OpenSetupNT. On
' load the eight text boxes are filled from the first row each query returns. Saving checks every
' box, writes the values back, copies some into Form1 and shared variables, then restarts the
' application. Each database step calls OpenSetup or OpenSetupNT first, because the connection
' string, query and table name it uses are read right after that call.
Option Strict Off
Option Explicit On

Imports System.Data.SQLite

Partial Friend Class Form9
	Inherits System.Windows.Forms.Form
	
	
    Private Sub Button19_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button19.Click
        ' Shifting the button down one pixel, pausing briefly and shifting it back gives a pressed
        ' look; the other buttons do the same.
        Button19.Top = Button19.Top + 1
        Call Pause(0.04)
        Button19.Top = Button19.Top - 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

    Private Sub Button17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top = Button17.Top + 1
        Call Pause(0.04)
        Button17.Top = Button17.Top - 1
        ' Checks run in this order and stop at the first blank box, which gets the focus, so only
        ' one message shows per click. Text1, Text7 and Text8 share one message because all three
        ' are receipt ending lines.
        If Trim(Text1.Text) = "" Then
            MsgBox("Please enter a message for the end of your receipt (like ""THANK YOU"")", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Text1.Focus()
            Exit Sub
        ElseIf Trim(Text7.Text) = "" Then
            MsgBox("Please enter a message for the end of your receipt (like ""THANK YOU"")", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Text7.Focus()
            Exit Sub
        ElseIf Trim(Text8.Text) = "" Then
            MsgBox("Please enter a message for the end of your receipt (like ""THANK YOU"")", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Text8.Focus()
            Exit Sub
        ElseIf Trim(Text2.Text) = "" Then
            MsgBox("Please enter the name of your company", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Text2.Focus()
            Exit Sub
        ElseIf Trim(Text3.Text) = "" Then
            MsgBox("Please enter your company's telephone number", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Text3.Focus()
            Exit Sub
        ElseIf Trim(Text4.Text) = "" Then
            MsgBox("Please enter your company's address", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Text4.Focus()
            Exit Sub
        ElseIf Trim(Text5.Text) = "" Then
            MsgBox("Please enter the register ID", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Text5.Focus()
            Exit Sub
        ElseIf Trim(Text6.Text) = "" Then
            MsgBox("Please enter the location ID", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error")
            Text6.Focus()
            Exit Sub
        End If

        Call OpenSetup()

        ' With no WHERE clause, the UPDATE sets register on every row of the table. The value is
        ' cut to 50 characters, so a 60-character ID is stored as its first 50.
        Dim SQLConnection As New SQLiteConnection(SQLConnectionString) : Dim SQLCommand As New SQLiteCommand(SqlCommandString, SQLConnection) : SQLConnection.Open() : Dim ComDefault As New SQLiteCommand("UPDATE " & TableString & " SET register = @register", SQLConnection) : ComDefault.Parameters.AddWithValue("@register", Microsoft.VisualBasic.Left(Trim(Text5.Text), 50)) : ComDefault.ExecuteNonQuery() : SQLConnection.Close()

        Call OpenSetupNT()

        ' Also updates every row. Company name, phone, address and location are cut to 50
        ' characters, but the three end messages are stored at full trimmed length.
        Dim SQLConnectionNT As New SQLiteConnection(SQLConnectionString) : Dim SQLCommandNT As New SQLiteCommand(SqlCommandString, SQLConnectionNT) : SQLConnectionNT.Open() : Dim ComDefaultNT As New SQLiteCommand("UPDATE " & TableString & " SET endmsg = @endmsg, endmsg2 = @endmsg2, endmsg3 = @endmsg3, CompanyName = @CompanyName, companyphone = @companyphone, companyaddress = @companyaddress, location = @location", SQLConnectionNT) : ComDefaultNT.Parameters.AddWithValue("@endmsg", Trim(Text1.Text)) : ComDefaultNT.Parameters.AddWithValue("@endmsg2", Trim(Text7.Text)) : ComDefaultNT.Parameters.AddWithValue("@endmsg3", Trim(Text8.Text)) : ComDefaultNT.Parameters.AddWithValue("@CompanyName", Microsoft.VisualBasic.Left(Trim(Text2.Text), 50)) : ComDefaultNT.Parameters.AddWithValue("@companyphone", Microsoft.VisualBasic.Left(Trim(Text3.Text), 50)) : ComDefaultNT.Parameters.AddWithValue("@companyaddress", Microsoft.VisualBasic.Left(Trim(Text4.Text), 50)) : ComDefaultNT.Parameters.AddWithValue("@location", Microsoft.VisualBasic.Left(Trim(Text6.Text), 50)) : ComDefaultNT.ExecuteNonQuery() : SQLConnectionNT.Close()

        With Form1
            .label1.Text = Trim(Text2.Text)
            ' These shared variables are set even though the application restarts just below.
            register = Trim(Text5.Text)
            location1 = Trim(Text6.Text)

            MsgBox("Info updated succesfully!" & vbLf & "The software will restart now, in order for this change(s) to take effect.", MsgBoxStyle.Information, "Information")
            ' Calls Form1's Button5 handler directly with a Nothing sender, so it runs before
            ' Application.Restart begins.
            .Button5_Click(Nothing, New System.EventArgs())
            Application.Restart()
        End With


    End Sub

    Private Sub Button18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Call Pause(0.04)
        Button18.Top = Button18.Top - 1
        ' Only clears the boxes; nothing is saved until the save button is clicked.
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        Text6.Text = ""
        Text7.Text = ""
        Text8.Text = ""
    End Sub

    Private Sub Form9_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Exit While stops after the first row, so if the table has several rows only the first
        ' one fills the box.
        Dim SQLReader As SQLiteDataReader : CenterForm(Me) : Call OpenSetup() : Dim SQLConnection As New SQLiteConnection(SQLConnectionString) : Dim SQLCommand As New SQLiteCommand(SqlCommandString, SQLConnection) : SQLConnection.Open() : SQLReader = SQLCommand.ExecuteReader : While (SQLReader.Read() = True) : Text5.Text = SQLReader("register").ToString : Exit While : End While : SQLReader.Close() : SQLConnection.Close()

        ' The two end messages after the first are stored in endmsg2 and endmsg3 and shown in
        ' Text7 and Text8, not in box order.
        Call OpenSetupNT() : Dim SQLConnectionNT As New SQLiteConnection(SQLConnectionString) : Dim SQLCommandNT As New SQLiteCommand(SqlCommandString, SQLConnectionNT) : SQLConnectionNT.Open() : Dim SQLReaderNT = SQLCommandNT.ExecuteReader : While (SQLReaderNT.Read() = True) : Text1.Text = SQLReaderNT("endmsg").ToString : Text2.Text = SQLReaderNT("CompanyName").ToString : Text3.Text = SQLReaderNT("companyphone").ToString : Text4.Text = SQLReaderNT("companyaddress").ToString : Text6.Text = SQLReaderNT("location").ToString : Text7.Text = SQLReaderNT("endmsg2").ToString : Text8.Text = SQLReaderNT("endmsg3").ToString : Exit While : End While : SQLReaderNT.Close() : SQLConnectionNT.Close()

    End Sub
End Class
