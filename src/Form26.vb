''' <summary>
''' Correction screen for one time-clock row. Edit loads the row by employee number and date, Update
''' writes the six in/out times back, and Clear All resets the screen.
''' </summary>
Friend Class Form26
	Inherits System.Windows.Forms.Form
	
	Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
		' The one-pixel drop and restore around Pause gives the button a pressed look. The same
		' pattern opens each button handler.
		Button20.Top = Button20.Top + 1
		Pause(0.04)
		Button20.Top = Button20.Top - 1
        ' Form1 is shown and activated after this form closes, returning to the main menu.
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub


    ''' <summary>
    ''' Validates the in/out boxes, then updates the time-clock row for the employee number and date
    ''' in the boxes. Returns early without any result message if a time fails the format check.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1

        'Declare Variables
        Dim response As Boolean
        response = False
        Dim servicedate As Date
        Dim valid As Boolean
        Dim in1 As String
        Dim out1 As String
        Dim in2 As String
        Dim out2 As String
        Dim in3 As String
        Dim out3 As String
        Dim affectedrows As Integer
        Dim D1 As Date
        Dim D2 As Date
        Dim D3 As Date
        Dim D4 As Date
        Dim D5 As Date
        Dim D6 As Date


        'The last provided time clock field decides the block: every earlier field must be provided, contain a date and be in consecutive order.

        If Trim(Text8.Text) <> "" Then 'user has provided out3
            If IsDate(Text8.Text) Then '"out3" box contains a date
                ' Every earlier box must be non-blank and a date before any of them are converted.
                ' This keeps the assignments below from converting text that is not a date.
                If Trim(Text7.Text) <> "" And Trim(Text6.Text) <> "" And Trim(Text5.Text) <> "" And Trim(Text4.Text) <> "" And Trim(Text3.Text) <> "" And IsDate(Text7.Text) And IsDate(Text6.Text) And IsDate(Text5.Text) And IsDate(Text4.Text) And IsDate(Text3.Text) Then
                    D1 = Text3.Text
                    D2 = Text4.Text
                    D3 = Text5.Text
                    D4 = Text6.Text
                    D5 = Text7.Text
                    D6 = Text8.Text
                    ' Comparison is strict, so two equal neighbouring times are rejected.
                    ' Time-only text converts to a Date on one shared day, so a span past midnight
                    ' fails: in1 "10:00:00 PM" then out1 "02:00:00 AM" gives D1 > D2.
                    If D1 < D2 And D2 < D3 And D3 < D4 And D4 < D5 And D5 < D6 Then 'Compare dates, all timeclock dates in consecutive order
                        response = True
                    Else
                        MsgBox("Make sure that all of the consecutive times are later than the previous time.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                    End If
                Else 'one of the earlier fields is missing or not a date
                    MsgBox("Make sure the in1,out1,in2,out2 and in3 boxes are filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                End If
            Else 'out3 doesn't contain a date
                MsgBox("Make sure the ""out3"" box is filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
            End If
        Else 'user did not provide out3
            If Trim(Text7.Text) <> "" Then 'user has provided in3
                If IsDate(Text7.Text) Then 'in3 contains a date
                    If Trim(Text6.Text) <> "" And Trim(Text5.Text) <> "" And Trim(Text4.Text) <> "" And Trim(Text3.Text) <> "" And IsDate(Text6.Text) And IsDate(Text5.Text) And IsDate(Text4.Text) And IsDate(Text3.Text) Then
                        D1 = Text3.Text
                        D2 = Text4.Text
                        D3 = Text5.Text
                        D4 = Text6.Text
                        D5 = Text7.Text
                        If D1 < D2 And D2 < D3 And D3 < D4 And D4 < D5 Then 'dates are consecutive(in1,out1,in2,out2,in3)
                            response = True
                        Else
                            MsgBox("Make sure that all of the consecutive times are later than the previous time.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                        End If
                    Else 'one of the earlier fields is missing or not a date
                        MsgBox("Make sure the in1,out1,in2 and out2 boxes are filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                    End If
                Else 'in3 doesn't contain a date
                    MsgBox("Make sure the ""in3"" box is filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                End If
            Else 'user did not provide in3
                If Trim(Text6.Text) <> "" Then 'user has provided out2
                    If IsDate(Text6.Text) Then 'out2 contains a date
                        If Trim(Text5.Text) <> "" And Trim(Text4.Text) <> "" And Trim(Text3.Text) <> "" And IsDate(Text5.Text) And IsDate(Text4.Text) And IsDate(Text3.Text) Then
                            D1 = Text3.Text
                            D2 = Text4.Text
                            D3 = Text5.Text
                            D4 = Text6.Text
                            If D1 < D2 And D2 < D3 And D3 < D4 Then 'Compare dates,in1,out1,in2,out2
                                response = True
                            Else
                                MsgBox("Make sure that all of the consecutive times are later than the previous time.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                            End If
                        Else 'one of the earlier fields is missing or not a date
                            MsgBox("Make sure the in1,out1 and in2 boxes are filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                        End If
                    Else 'out2 doesn't contain a date
                        MsgBox("Make sure the ""out2"" box is filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                    End If
                Else 'user is not providing out2
                    If Trim(Text5.Text) <> "" Then 'user has provided in2
                        If IsDate(Text5.Text) Then 'in2 contains a date value
                            If Trim(Text4.Text) <> "" And Trim(Text3.Text) <> "" And IsDate(Text4.Text) And IsDate(Text3.Text) Then
                                D1 = Text3.Text
                                D2 = Text4.Text
                                D3 = Text5.Text
                                If D1 < D2 And D2 < D3 Then 'dates are consecutive(in1,out1,in2)
                                    response = True
                                Else
                                    MsgBox("Make sure that all of the consecutive times are later than the previous time.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                                End If
                            Else 'one of the earlier fields is missing or not a date
                                MsgBox("Make sure the in1 and out1 boxes are filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                            End If
                        Else 'in2 doesn't contain a date
                            MsgBox("Make sure the ""in2"" box is filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                        End If
                    Else 'user didn't provide in2
                        If Trim(Text4.Text) <> "" Then 'user provided out1
                            If IsDate(Text4.Text) Then 'out1 is a date
                                If Trim(Text3.Text) <> "" And IsDate(Text3.Text) Then 'user provided in1 and it is a date
                                    D1 = Text3.Text
                                    D2 = Text4.Text
                                    If D1 < D2 Then 'dates are consecutive
                                        response = True
                                    Else
                                        MsgBox("Make sure that all of the consecutive times are later than the previous time.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                                    End If
                                Else 'in1 is null or not a date
                                    MsgBox("Make sure the ""in1"" box is filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                                End If
                            Else 'out1 is not a date
                                MsgBox("Make sure the ""out1"" box is filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                            End If
                        Else 'user didn't provide out1
                            ' With only in1 given there is nothing to order against, so in1 alone
                            ' is a valid block.
                            If Trim(Text3.Text) <> "" And IsDate(Text3.Text) Then 'user provided in1
                                response = True
                            Else
                                MsgBox("Make sure the ""in1"" box is filled with a proper time!" & vbCrLf & "The proper time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Entry Error")
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' response is True only when the filled boxes form an unbroken run starting at in1, each a
        ' date and each later than the one before. A gap such as in1 and in2 filled with out1
        ' blank is rejected.
        If response = True Then 'user provided a valid time clock block

            'Check to see if all of the provided times are properly formatted 
            Dim regtime As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("^(1[012]|[1-9]|0[1-9]):[0-5][0-9]:[0-5][0-9] (?i)(am|pm)")
            If Trim(Text3.Text) <> "" Then 'if in1 is not null
                If Not regtime.IsMatch(Trim(Text3.Text)) Then
                    MsgBox("The entered time: " & Trim(Text3.Text) & ", is not a valid time format." & vbCrLf & _
                    "The required time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Time Format")
                    Exit Sub
                End If

            End If

            If Trim(Text4.Text) <> "" Then 'if out1 is not null
                If Not regtime.IsMatch(Trim(Text4.Text)) Then
                    MsgBox("The entered time: " & Trim(Text4.Text) & ", is not a valid time format." & vbCrLf & _
                    "The required time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Time Format")
                    Exit Sub
                End If

            End If

            If Trim(Text5.Text) <> "" Then 'if in2 is not null
                If Not regtime.IsMatch(Trim(Text5.Text)) Then
                    MsgBox("The entered time: " & Trim(Text5.Text) & ", is not a valid time format." & vbCrLf & _
                    "The required time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Time Format")
                    Exit Sub
                End If

            End If

            If Trim(Text6.Text) <> "" Then 'if out2 is not null
                If Not regtime.IsMatch(Trim(Text6.Text)) Then
                    MsgBox("The entered time: " & Trim(Text6.Text) & ", is not a valid time format." & vbCrLf & _
                    "The required time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Time Format")
                    Exit Sub
                End If

            End If

            If Trim(Text7.Text) <> "" Then 'if in3 is not null
                If Not regtime.IsMatch(Trim(Text7.Text)) Then
                    MsgBox("The entered time: " & Trim(Text7.Text) & ", is not a valid time format." & vbCrLf & _
                    "The required time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Time Format")
                    Exit Sub
                End If

            End If

            If Trim(Text8.Text) <> "" Then 'if out3 is not null
                If Not regtime.IsMatch(Trim(Text8.Text)) Then
                    MsgBox("The entered time: " & Trim(Text8.Text) & ", is not a valid time format." & vbCrLf & _
                    "The required time format is HH:MM:SS AM/PM", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Invalid Time Format")
                    Exit Sub
                End If

            End If

            'Date must be provided, it contains the PK and cannot be null, check to see if it looks like a date
            If IsDate(Text9.Text) Then
                ' The text-to-Date conversion follows the current culture, as does the Today and
                ' calendar text written into Text9.
                servicedate = Text9.Text
                ' OpenTimeClock comes before each use of TableString for the time-clock table, as
                ' OpenEmployee does before the employee lookup. Keep that order.
                OpenTimeClock()

                ' The connection is opened only after the date passes IsDate. Otherwise no
                ' database work happens and the save reports unsuccessful.
                Using cnn As New SQLite.SQLiteConnection(SQLConnectionString)
                cnn.Open()
                'Cleanup fields of white space
                If Trim(Text3.Text) <> "" Then
                    in1 = Trim(Text3.Text)
                End If

                If Trim(Text4.Text) <> "" Then
                    out1 = Trim(Text4.Text)
                End If

                If Trim(Text5.Text) <> "" Then
                    in2 = Trim(Text5.Text)
                End If

                If Trim(Text6.Text) <> "" Then
                    out2 = Trim(Text6.Text)
                End If

                If Trim(Text7.Text) <> "" Then
                    in3 = Trim(Text7.Text)
                End If

                If Trim(Text8.Text) <> "" Then
                    out3 = Trim(Text8.Text)
                End If


                ' Create SQL statement.
                Using cmd As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET in1 = @in1, out1 = @out1, in2 = @in2, out2 = @out2, in3 = @in3, out3 = @out3 WHERE [Date] = @Date And empnumber = @empnumber", cnn)
                cmd.Parameters.AddWithValue("@in1", in1)
                cmd.Parameters.AddWithValue("@out1", out1)
                cmd.Parameters.AddWithValue("@in2", in2)
                cmd.Parameters.AddWithValue("@out2", out2)
                cmd.Parameters.AddWithValue("@in3", in3)
                cmd.Parameters.AddWithValue("@out3", out3)
                cmd.Parameters.AddWithValue("@Date", servicedate)
                cmd.Parameters.AddWithValue("@empnumber", Trim(Text1.Text))

                ' Run command.
                affectedrows = cmd.ExecuteNonQuery()

                ' Remember if a record was updated.
                If affectedrows > 0 Then
                    valid = True
                End If
                ' Runs whatever the row count, so the boxes are cleared and Update is hidden even
                ' when no row matched. A new Edit is needed before the next save.
                Button18_Click(Button18, New System.EventArgs())
                cnn.Close()
                End Using
                End Using
            End If
            
        End If


        ' valid stays False after a validation message, after an invalid date in Text9, or when no
        ' row matched. In those cases this box follows any earlier error box. A regex failure
        ' exits before reaching here.
        If valid = True Then
            MsgBox("Operation completed!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Information")
        Else
            MsgBox("Operation unsuccessful!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        End If

    End Sub


    ''' <summary>
    ''' Resets every box, puts today's date back in Text9 and hides Update. It is also called
    ''' directly after a save.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1
        Text1.Text = "" 'Employee number
        Text2.Text = "" 'Employee first name
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
        Text6.Text = ""
        Text7.Text = ""
        Text8.Text = ""
        Text9.Text = Today 'Date
        Text10.Text = "" 'Employee last name
        Button19.Visible = False
    End Sub


    ''' <summary>
    ''' Looks up the employee's names first, then the time-clock row for the chosen date. It stops
    ''' at the first lookup that finds nothing.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Me.Button17.Top = Me.Button17.Top + 1
        Pause(0.04)
        Me.Button17.Top = Me.Button17.Top - 1
        Dim servicedate As Date
        Dim Found_date As Boolean
        Dim cnn As SQLite.SQLiteConnection
        Dim cmd As SQLite.SQLiteCommand
        Dim rdr As SQLite.SQLiteDataReader
        Dim cnn2 As SQLite.SQLiteConnection
        Dim cmd2 As SQLite.SQLiteCommand
        Dim rdr2 As SQLite.SQLiteDataReader


        Found_date = False
        ' An invalid date clears Text9 and returns focus there before any lookup runs.
        If Not IsDate(Text9.Text) Then
            MsgBox("Please enter a date here", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Text9.Text = ""
            Text9.Focus()
            Exit Sub
        End If

        If Trim(Text1.Text) = "" Then
            MsgBox("Please enter an employee number!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Text1.Text = ""
            Text1.Focus()
            Exit Sub
        End If
        ' Both checks passed, so this conversion will not fail on the text in Text9.
        servicedate = Text9.Text


        'Data must come from two sources so we need to open two tables
        OpenEmployee()
        'we'll insert the employee's first and last names from the employee table
        cnn = New SQLite.SQLiteConnection(SQLConnectionString)
        cmd = New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE empnumber = @empnumber", cnn)
        cmd.Parameters.AddWithValue("@empnumber", Trim(Text1.Text))
        Try
        cnn.Open()
        rdr = cmd.ExecuteReader()
        ' If more than one employee row matches, the last row read fills the name boxes.
        ' Found_date here means only that the employee exists.
        While rdr.Read
            Text2.Text = rdr.Item("empfn")
            Text10.Text = rdr.Item("empln")
            Found_date = True
        End While
        Finally
            If rdr IsNot Nothing Then rdr.Close()
            cmd.Dispose()
            cnn.Close()
        End Try


        'Employee record is bogus or it is misspelled  if there is no record
        If Found_date = False Then
            MsgBox("No such employee number!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            Exit Sub
        End If


        'Now we need to look in the time clock for the selected employee number and the selected date to get the timeclock data
        Found_date = False
        ' Found_date is reused; from here it means a time-clock row exists for this number and
        ' date.
        OpenTimeClock()
        cnn2 = New SQLite.SQLiteConnection(SQLConnectionString)
        ' Matches on the same empnumber and Date binding that the UPDATE uses. A record found here
        ' is what the later save targets, unless the boxes are edited in between.
        cmd2 = New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE empnumber = @empnumber And Date = @date", cnn2)
        cmd2.Parameters.AddWithValue("@empnumber", Trim(Text1.Text))
        cmd2.Parameters.AddWithValue("@date", servicedate)
        Try
        cnn2.Open()
        rdr2 = cmd2.ExecuteReader()
        While rdr2.Read
            Found_date = True
            ' DBNull.ToString is empty, so NULL and empty columns are both skipped. The boxes
            ' are emptied first, so skipped columns leave their boxes blank.
            Text3.Text = ""
            Text4.Text = ""
            Text5.Text = ""
            Text6.Text = ""
            Text7.Text = ""
            Text8.Text = ""
            If rdr2.Item("in1").ToString <> "" Then
                Text3.Text = rdr2.Item("in1") 'in1
            End If
            If rdr2.Item("out1").ToString <> "" Then
                Text4.Text = rdr2.Item("out1") 'out1
            End If
            If rdr2.Item("in2").ToString <> "" Then
                Text5.Text = rdr2.Item("in2") 'in2
            End If
            If rdr2.Item("out2").ToString <> "" Then
                Text6.Text = rdr2.Item("out2") 'out2
            End If
            If rdr2.Item("in3").ToString <> "" Then
                Text7.Text = rdr2.Item("in3") 'in3
            End If
            If rdr2.Item("out3").ToString <> "" Then
                Text8.Text = rdr2.Item("out3") 'out3
            End If
        End While
        Finally
            If rdr2 IsNot Nothing Then rdr2.Close()
            cmd2.Dispose()
            cnn2.Close()
        End Try


        'If Found_date is True then we found employee and time clock record and inserted their data in the corresponding text boxes
        'Else we found the employee but not the time clock entry for the requested date and number
        If Found_date = False Then
            MsgBox("No entry in the time clock for this date and employee number!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
        Else
            ' Update appears only after both lookups succeed. Load and Clear All hide it again.
            Button19.Visible = True 'Make the "update" button available
        End If


    End Sub


    ''' <summary>
    ''' Update stays hidden until Edit finds a record. The calendar stays hidden until Text9 is
    ''' clicked.
    ''' </summary>
    Private Sub Form26_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim eventSenderForm As System.Windows.Forms.Form = Me
        Call CenterForm(eventSenderForm)
        Text9.Text = Today
        Button19.Visible = False
        MonthView1.Visible = False
        Button18.Focus()
    End Sub


    Private Sub MonthView1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView1.DateSelected
        ' Only the date part of the selection is used, written as text into Text9.
        Text9.Text = MonthView1.SelectionStart.Date
        MonthView1.Visible = False
    End Sub


    Private Sub Text9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text9.Click
        MonthView1.Visible = True
    End Sub

    ' Hide the calendar if we click outside the control while it is visible.
    Private Sub Text9_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text9.Leave
        ' Ignore this event if the drop-down is clicked.
        If MonthView1.Focused = False Then
            MonthView1.Visible = False
        End If
    End Sub

End Class
