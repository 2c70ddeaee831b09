' Lets the user view and change a single from-time and to-time pair stored in an SQLite table. On
' load, the first row's TimeFrom and TimeTo are split into hour and minute text boxes plus an AM
' or PM choice. Each AM/PM choice is a pair of images that behave like two radio buttons. Saving
' rebuilds "h:mm AM/PM" strings from those controls, validates and orders them, and writes them
' back with one UPDATE. OpenAppointmentsSetup is called before each database access, ahead of any
' use of SQLConnectionString, SqlCommandString or TableString.
Option Strict Off
Option Explicit On
Imports System.Data.SQLite
Friend Class AppointmentsSetup
	Inherits System.Windows.Forms.Form

    Private Sub AppointmentsSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        OpenAppointmentsSetup()

        Dim ODataConnection As New SQLiteConnection(SQLConnectionString)
        Dim SQLCommand As New SQLiteCommand(SqlCommandString, ODataConnection)
        Dim objDataReader As SQLiteDataReader
        ODataConnection.Open()
        objDataReader = SQLCommand.ExecuteReader

        ' Only the first row is used, because the loop always exits after one pass. A TimeFrom of
        ' "none" leaves the boxes with their designer values.
        While objDataReader.Read


            If Trim(LCase(objDataReader.Item("TimeFrom").ToString)) <> "none" Then


                ' The 24-hour value is converted to 12-hour form. For example, 14:05 gives Text2
                ' "2" with PM and Text7 "5". Hour 12 stays 12 and is marked PM. Hour 0 stays 0 and
                ' is marked AM.
                Text2.Text = Hour(CDate(objDataReader.Item("TimeFrom").ToString))
                If CDbl(Text2.Text) < 12 Then

                    ImgUnChk1_Click(ImgUnChk1, New System.EventArgs())

                Else
                    If CDbl(Text2.Text) <> 12 Then

                        Text2.Text = CDbl(Text2.Text) - 12

                    End If
                    ImgUnChk2_Click(ImgUnChk2, New System.EventArgs())
                End If
                Text7.Text = Minute(CDate(objDataReader.Item("TimeFrom").ToString))


                ' TimeTo goes through the same 12-hour split, into Text9, Text8 and the second
                ' AM/PM pair.
                Text9.Text = Hour(CDate(objDataReader.Item("TimeTo").ToString))
                If CDbl(Text9.Text) < 12 Then

                    ImgUnChk3_Click(ImgUnChk3, New System.EventArgs())


                Else
                    If CDbl(Text9.Text) <> 12 Then

                        Text9.Text = CDbl(Text9.Text) - 12

                    End If
                    ImgUnChk4_Click(ImgUnChk4, New System.EventArgs())
                End If
                Text8.Text = Minute(CDate(objDataReader.Item("TimeTo").ToString))

            Else

                Exit While

            End If
            Exit While

        End While
        objDataReader.Close()
        ODataConnection.Close()

        ' Minute() returns a number, so a zero minute must be padded to show "00". Other
        ' single-digit minutes, such as 5, are left as "5".
        If Text7.Text = "0" Then Text7.Text = "00"
        If Text8.Text = "0" Then Text8.Text = "00"

    End Sub

	Private Sub ImgChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk1.Click
		ImgChk1.Visible = False
		ImgUnChk1.Visible = True
	End Sub

	Private Sub ImgChk2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk2.Click
		ImgChk2.Visible = False
		ImgUnChk2.Visible = True
	End Sub

	Private Sub ImgChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk3.Click
		ImgChk3.Visible = False
		ImgUnChk3.Visible = True
	End Sub

	Private Sub ImgChk4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk4.Click
		ImgChk4.Visible = False
		ImgUnChk4.Visible = True
	End Sub

	''' <summary>
	''' Showing the checked image for choice 1 also calls ImgChk2_Click, which unchecks choice 2.
	''' This keeps exactly one of the pair marked.
	''' </summary>
	Private Sub ImgUnChk1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk1.Click
		ImgUnChk1.Visible = False
		ImgChk1.Visible = True
        ImgChk2_Click(ImgChk2, New System.EventArgs())
	End Sub
	
	Private Sub ImgUnChk2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk2.Click
		ImgUnChk2.Visible = False
		ImgChk2.Visible = True
        ImgChk1_Click(ImgChk1, New System.EventArgs())
	End Sub

	Private Sub ImgUnChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk3.Click
		ImgUnChk3.Visible = False
		ImgChk3.Visible = True
        ImgChk4_Click(ImgChk4, New System.EventArgs())
	End Sub
	
	Private Sub ImgUnChk4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk4.Click
		ImgUnChk4.Visible = False
		ImgChk4.Visible = True
        ImgChk3_Click(ImgChk3, New System.EventArgs())
	End Sub

    ''' <summary>
    ''' The visibility of ImgChk1 and ImgChk3 decides AM, and anything else means PM. The result is
    ''' a string such as "9:30 AM". It is checked with IsDate, then compared so the from time is
    ''' strictly earlier than the to time. For example, "5:00 PM" to "9:00 AM" is rejected, and so
    ''' are equal times.
    ''' </summary>
    Private Sub Button18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button18.Click

        Dim FromTime, ToTime As String
        Dim FromTimeDate, ToTimeDate As Date
        If ImgChk1.Visible = True Then
            FromTime = Text2.Text + ":" + Text7.Text + " AM"
        Else
            FromTime = Text2.Text + ":" + Text7.Text + " PM"
        End If
        If ImgChk3.Visible = True Then
            ToTime = Text9.Text + ":" + Text8.Text + " AM"
        Else
            ToTime = Text9.Text + ":" + Text8.Text + " PM"
        End If
        If IsDate(FromTime) Then
            If IsDate(ToTime) Then
                FromTimeDate = CDate(FromTime)
                ToTimeDate = CDate(ToTime)


                If FromTimeDate < ToTimeDate Then


                    OpenAppointmentsSetup()
                    Dim ODataConnection = New SQLiteConnection(SQLConnectionString)
                    Dim SQLCommand As SQLiteCommand
                    SQLCommand = New SQLiteCommand(SqlCommandString, ODataConnection)
                    ODataConnection.Open()

                    ' The UPDATE has no WHERE clause, so every row in the table receives the same
                    ' TimeFrom and TimeTo. The values are stored as the built strings, which the
                    ' load routine parses back with CDate.
                    Dim SQLUpdateCommand As New SQLiteCommand("UPDATE " + TableString + " SET TimeFrom = @TimeFrom, TimeTo = @TimeTo", ODataConnection)

                    SQLUpdateCommand.Parameters.AddWithValue("@TimeFrom", FromTime)
                    SQLUpdateCommand.Parameters.AddWithValue("@TimeTo", ToTime)
                    SQLUpdateCommand.ExecuteNonQuery()
                    ODataConnection.Close()
                    MsgBox("Info updated succesfully!", MsgBoxStyle.Information, "Information")

                    CloseAllFormsBut1()

                Else
                    MsgBox("Please make sure ""from time"" is earlier date than ""to time""", MsgBoxStyle.Critical, "Error")
                End If
            Else
                ' Each invalid time is reported separately, and focus moves to that time's hour
                ' box so the user can correct it.
                MsgBox("'" + Text9.Text + " : " + Text8.Text + "' is not a valid time!" & Chr(10) & "Please input a valid ""to time""!", MsgBoxStyle.Critical, "Error")
                Text9.Focus()
            End If

        Else
            MsgBox("'" + Text2.Text + " : " + Text7.Text + "' is not a valid time!" & Chr(10) & "Please input a valid ""from time""!", MsgBoxStyle.Critical, "Error")
            Text2.Focus()
        End If

    End Sub

    Private Sub Button19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button19.Click

        ' The button is moved down one unit and back around Pause(0.04), giving a pressed look.
        ' The form then closes and returns to Form1.
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1
        Me.Close()
        Form1.Show()
        Form1.Activate()

    End Sub

    Private Sub Button17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button17.Click
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1

        ' The reset sets every hour and minute box to "00" and selects AM for both times through
        ' the same click handlers. Nothing is written to the database until Button18 is clicked.
        Text2.Text = "00"
        Text7.Text = "00"
        Text8.Text = "00"
        Text9.Text = "00"
        ImgUnChk1_Click(ImgUnChk1, New System.EventArgs())
        ImgUnChk3_Click(ImgUnChk3, New System.EventArgs())
    End Sub

End Class
