' Handles adding an appointment, clearing the entry fields and redrawing the schedule grid on this
' form. Button17_Click checks the time, date, name, phone and comment fields and looks up the
' employee's number. It then inserts the appointment row and, for a customer name with no matching
' customer record, fills Form21 and runs its Button18_Click to add one. After that it resets the
' fields and calls Button18_Click, which rebuilds the day, week or month grid from whichever
' option picture is visible. Each query calls an Open routine just before it reads TableString and
' SQLConnectionString, so that call order decides which table is used.
Imports System.Data.SQLite
Imports VB = Microsoft.VisualBasic

Partial Class Form22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' From and to dates that Button18_Click converts from Text1 and Text3; the week and month
    ''' grids are drawn only when d1 is strictly earlier than d2.
    ''' </summary>
    Dim d1 As Date
    Dim d2 As Date

    ''' <summary>
    ''' Holds the second date, read as the "to date" by Button18_Click; it is hidden together with
    ''' Label8 whenever the form is reset.
    ''' </summary>
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Each ImgOpt/ImgUnOpt pair of pictures acts as one radio button: the visible picture shows
    ''' the current state, and code tests only the ImgOpt picture's visibility.
    ''' </summary>
    Public WithEvents ImgOpt4 As System.Windows.Forms.PictureBox
    Public WithEvents ImgOpt5 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt5 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt4 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' ImgOpt1, ImgOpt2 and ImgOpt3 choose the day, week or month view; Button18_Click checks them
    ''' in that order, so the month view is drawn whenever neither of the first two is visible.
    ''' </summary>
    Public WithEvents ImgOpt1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgOpt2 As System.Windows.Forms.PictureBox
    Public WithEvents ImgOpt3 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt2 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnOpt3 As System.Windows.Forms.PictureBox
    Public WithEvents Text9 As System.Windows.Forms.TextBox
    Public WithEvents Text8 As System.Windows.Forms.TextBox
    Public WithEvents Text7 As System.Windows.Forms.TextBox
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents Text5 As System.Windows.Forms.TextBox
    Public WithEvents Text4 As System.Windows.Forms.TextBox
    Public WithEvents Text2 As System.Windows.Forms.TextBox
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents ImgChk2 As System.Windows.Forms.PictureBox
    Public WithEvents ImgChk3 As System.Windows.Forms.PictureBox
    Public WithEvents ImgChk4 As System.Windows.Forms.PictureBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents ImgUnChk2 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnChk3 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnChk4 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The ImgChk/ImgUnChk pictures work as checkboxes. ImgChk1 and ImgChk2 are AM and PM for the
    ''' start time, and ImgChk3 and ImgChk4 are AM and PM for the end time; a pair with equal
    ''' visibility (neither or both ticked) is rejected.
    ''' </summary>
    Public WithEvents ImgChk1 As System.Windows.Forms.PictureBox
    Public WithEvents ImgUnChk1 As System.Windows.Forms.PictureBox

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        ' Moves the button down one pixel and back after a short Pause, which gives a pressed
        ' look; Button18 and Button20 do the same.
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1

        ' customer holds up to three space-separated parts of the customer name, indexed by
        ' SpacePos, which counts spaces. EmpN starts as Nothing.
        Dim customer(2) As String, timeFrom As Date, timeTo As Date, Counter As Int16, EmpN As String, SpacePos As Int16
        Dim SqlConnection As SQLiteConnection, SqlCommand As SQLiteCommand, Reader As SQLiteDataReader
        Dim Fromtime As String, Fromtime1 As String, Totime As String
        Dim Alreadyexists As Boolean, StartCheck As Boolean = False, EndCheck As Boolean = False

        ' Trimming first means the two-character length limits below count only the typed
        ' characters and not surrounding blanks.
        Text2.Text = Trim(Text2.Text) : Text7.Text = Trim(Text7.Text) : Text9.Text = Trim(Text9.Text) : Text8.Text = Trim(Text8.Text)

        ' StartCheck needs an hour of 1 to 12 and a minute of at most 59, each numeric and at most
        ' two characters. The strings are compared as numbers, so "7" and "05" pass while "13" or
        ' "0" fail.
        If Len(Text2.Text) <= 2 And Len(Text7.Text) <= 2 Then
            If IsNumeric(Text2.Text) And IsNumeric(Text7.Text) Then
                If Text2.Text > 0 Then
                    If Text2.Text <= 12 And Text7.Text <= 59 Then
                        StartCheck = True
                    End If
                End If
            End If
        End If

        ' The same rule for the end time; both flags must pass before any other field is checked.
        If Len(Text9.Text) <= 2 And Len(Text8.Text) <= 2 Then
            If IsNumeric(Text9.Text) And IsNumeric(Text8.Text) Then
                If Text9.Text > 0 Then
                    If Text9.Text <= 12 And Text8.Text <= 59 Then
                        EndCheck = True
                    End If
                End If
            End If
        End If

        If StartCheck = True And EndCheck = True Then
            '-----------------------------
            If ImgChk1.Visible = True Then
                timeFrom = Text2.Text & ":" & Text7.Text & " AM"
            Else
                timeFrom = Text2.Text & ":" & Text7.Text & " PM"
            End If
            If ImgChk3.Visible = True Then
                timeTo = Text9.Text & ":" & Text8.Text & " AM"
            Else
                timeTo = Text9.Text & ":" & Text8.Text & " PM"
            End If
            '-----------------------------
            If Not IsDate(Text1.Text) Then
                MsgBox("Please enter a date here", MsgBoxStyle.Critical, "Error")
                Text1.Text = ""
                Text1.Focus()
            ElseIf Trim(Text2.Text) = "" Then
                MsgBox("Please put a proper time here", MsgBoxStyle.Critical, "Error")
                Text2.Focus()
            ElseIf Len(Text2.Text) > 2 Or Not (IsNumeric(Text2.Text)) Or Text2.Text > 12 Or Text2.Text < 0 Then
                MsgBox("Please put a proper time here", MsgBoxStyle.Critical, "Error")
                Text2.Text = ""
                Text2.Focus()
            ElseIf Trim(Text7.Text) = "" Then
                MsgBox("Please put a proper time here", MsgBoxStyle.Critical, "Error")
                Text7.Focus()
            ElseIf Len(Text7.Text) > 2 Or Not (IsNumeric(Text7.Text)) Or Text7.Text > 59 Or Text7.Text < 0 Then
                MsgBox("Please put a proper time here", MsgBoxStyle.Critical, "Error")
                Text7.Text = ""
                Text7.Focus()
            ElseIf ImgChk1.Visible = ImgChk2.Visible Then
                MsgBox("Please select AM or PM for the appointment starting time", MsgBoxStyle.Critical, "Error")
            ElseIf Trim(Text9.Text) = "" Then
                MsgBox("Please put a proper time here", MsgBoxStyle.Critical, "Error")
                Text9.Focus()
            ElseIf VB.Left(Text9.Text, 2) > 12 And ImgChk3.Visible = True Then
                MsgBox("The latest time needs to be 12am.", MsgBoxStyle.Critical, "Error")
                Text9.Text = ""
                Text9.Focus()
            ElseIf Len(Text9.Text) > 2 Or Not (IsNumeric(Text9.Text)) Or Text9.Text > 12 Or Text9.Text < 0 Then
                MsgBox("Please put a proper time here", MsgBoxStyle.Critical, "Error")
                Text9.Text = ""
                Text9.Focus()
            ElseIf Trim(Text8.Text) = "" Then
                MsgBox("Please put a proper time here", MsgBoxStyle.Critical, "Error")
                Text8.Focus()
            ElseIf Len(Text8.Text) > 2 Or Not (IsNumeric(Text8.Text)) Or Text8.Text > 59 Or Text8.Text < 0 Then
                MsgBox("Please put a proper time here", MsgBoxStyle.Critical, "Error")
                Text8.Text = ""
                Text8.Focus()
            ElseIf ImgChk3.Visible = ImgChk4.Visible Then
                MsgBox("Please select AM or PM for the appointment ending time", MsgBoxStyle.Critical, "Error")
            ElseIf Trim(Text4.Text) = "" Then
                MsgBox("Please put a name here", MsgBoxStyle.Critical, "Error") : Text4.Text = "" : Text4.Focus()
            ElseIf Trim(Text6.Text) = "" Then
                MsgBox("Please put a phone number here", MsgBoxStyle.Critical, "Error") : Text6.Text = "" : Text6.Focus()
            ElseIf Trim(Text5.Text) = "" Then
                MsgBox("Please put a comment here", MsgBoxStyle.Critical, "Error") : Text5.Text = "" : Text5.Focus()
            ElseIf UCase(Trim(Combo1.Text)) = UCase(Trim(Text4.Text)) Then
                MsgBox("The employee name and customer name need to be different!", MsgBoxStyle.Critical, "Error")
                Text4.Text = "" : Text4.Focus()
            Else

                'Check to see if the employees exists
                OpenEmployee()
                SqlConnection = New SQLiteConnection(SQLConnectionString)
                ' Matches the combo text against first and last name joined by one space, so the
                ' employee must be entered exactly as "First Last".
                SqlCommand = New SQLiteCommand("SELECT (empfn || ' ' || empln) AS FullName, empnumber FROM " & TableString & " WHERE FullName = @empname", SqlConnection)
                SqlCommand.Parameters.AddWithValue("@empname", Trim(Combo1.Text))
                SqlConnection.Open() : Reader = SqlCommand.ExecuteReader()
                ' If several rows match, the last empnumber wins. If none match, EmpN stays
                ' Nothing, which VB treats as equal to "", so the insert branch is skipped and the
                ' invalid-employee message shows.
                While Reader.Read()
                    EmpN = Reader("empnumber")
                End While
                Reader.Close() : SqlConnection.Close()

                'Proceed if the employee does exist
                If EmpN <> "" Then

                    'Set SqlCommandString and Table and other variables if all conditions are valid
                    OpenAppointments()
                    '------------------------
                    SqlConnection = New SQLiteConnection(SQLConnectionString)
                    SqlCommand = New SQLiteCommand(SqlCommandString, SqlConnection)

                    ' Single-digit parts get a leading zero so stored times have a fixed width,
                    ' e.g. hour "7" and minute "5" become "07:05". Fromtime and Totime are built
                    ' from these padded texts.
                    If Len(Text2.Text) = 1 Then
                        Text2.Text = "0" + Text2.Text
                    End If
                    If Len(Text7.Text) = 1 Then
                        Text7.Text = "0" + Text7.Text
                    End If
                    If Len(Text9.Text) = 1 Then
                        Text9.Text = "0" + Text9.Text
                    End If
                    If Len(Text8.Text) = 1 Then
                        Text8.Text = "0" + Text8.Text
                    End If
                    SqlConnection.Open()

                    ' If the start is later than the end, the two times are swapped so FromTime
                    ' always holds the earlier one. For example, from 3:00 PM to 1:00 PM is stored
                    ' as FromTime "01:00 PM" and ToTime "03:00 PM".
                    If (timeFrom <= timeTo) Then
                        If ImgChk1.Visible = True Then
                            Fromtime = Text2.Text & ":" & Text7.Text & " AM"
                            Fromtime1 = Text2.Text & ":" & Text7.Text & " AM"
                        Else
                            Fromtime = Text2.Text & ":" & Text7.Text & " PM"
                            Fromtime1 = Text2.Text & ":" & Text7.Text & " PM"
                        End If

                        If ImgChk3.Visible = True Then
                            Totime = Text9.Text & ":" & Text8.Text & " AM"
                        Else
                            Totime = Text9.Text & ":" & Text8.Text & " PM"
                        End If
                    Else
                        If ImgChk3.Visible = True Then
                            Fromtime = Text9.Text & ":" & Text8.Text & " AM"
                            Fromtime1 = Text9.Text & ":" & Text8.Text & " AM"
                        Else
                            Fromtime = Text9.Text & ":" & Text8.Text & " PM"
                            Fromtime1 = Text9.Text & ":" & Text8.Text & " PM"
                        End If

                        If ImgChk1.Visible = True Then
                            Totime = Text2.Text & ":" & Text7.Text & " AM"
                        Else
                            Totime = Text2.Text & ":" & Text7.Text & " PM"
                        End If
                    End If
                    ' FromTime and ToTime are stored as text, while FromTime1 and the date are
                    ' converted with CDate. Text1 already passed IsDate and Fromtime1 was built
                    ' from validated parts.
                    SqlCommand = New SQLiteCommand("INSERT INTO " & TableString & " (FromTime,FromTime1,ToTime,[Date],Name,phone,Comments,employee) VALUES (@FromTimeSqlVar, @FromTime1SqlVar, @ToTimeSqlVar, @Text1, @Text4, @Text6, @Text5, @Employee1)", SqlConnection)
                    SqlCommand.Parameters.AddWithValue("@FromTimeSqlVar", Fromtime)
                    SqlCommand.Parameters.AddWithValue("@FromTime1SqlVar", CDate(Fromtime1))
                    SqlCommand.Parameters.AddWithValue("@ToTimeSqlVar", Totime)
                    SqlCommand.Parameters.AddWithValue("@Text1", CDate(Text1.Text))
                    SqlCommand.Parameters.AddWithValue("@Text4", Trim(Text4.Text))
                    SqlCommand.Parameters.AddWithValue("@Text6", Trim(Text6.Text))
                    SqlCommand.Parameters.AddWithValue("@Text5", Trim(Text5.Text))
                    SqlCommand.Parameters.AddWithValue("@Employee1", EmpN)

                    'add to table
                    SqlCommand.ExecuteNonQuery()
                    'close connection
                    SqlConnection.Close()

                    'Customer's part

                    'Get empty spaces
                    For Counter = 1 To Len(Trim(Text4.Text))

                        ' Each space moves to the next name part. Characters after a third space
                        ' are dropped, because the SpacePos < 3 guard keeps the index within
                        ' customer(0..2). For example, "Ann B Lee" gives {"Ann", "B", "Lee"} with
                        ' SpacePos 2. Two spaces in a row count twice and leave an empty part.
                        If Mid(Trim(Text4.Text), Counter, 1) = " " Then
                            SpacePos = SpacePos + 1
                        ElseIf SpacePos < 3 Then
                            customer(SpacePos) = customer(SpacePos) & Mid(Trim(Text4.Text), Counter, 1)
                        End If

                    Next

                    ' Only names with one or two spaces get the customer check; a single word or
                    ' three or more spaces skip it, but the appointment has already been saved.
                    If SpacePos = 1 Then
                        'First Name, SPACE, last name
                        OpenCustomer()
                        SqlConnection = New SQLiteConnection(SQLConnectionString)
                        ' upper() on the joined name, compared with the upper-cased input, makes
                        ' the match case-insensitive.
                        SqlCommand = New SQLiteCommand("SELECT (FName || ' ' || Lname) AS FullName FROM " & TableString & " WHERE upper(FullName) = @name", SqlConnection)
                        SqlCommand.Parameters.AddWithValue("@name", Trim(UCase(Text4.Text)))
                        SqlConnection.Open() : Reader = SqlCommand.ExecuteReader()
                        While Reader.Read()
                            Alreadyexists = True
                        End While
                        Reader.Close() : SqlConnection.Close()
                        If Not Alreadyexists Then

                            ' With no matching customer, the first name, last name and phone are
                            ' put into Form21's fields, its Button18_Click handler is called
                            ' directly, and that form is then closed.
                            With Form21
                                .Text1.Text = customer(0)
                                .Text2.Text = customer(1)
                                .Text3.Text = Text6.Text
                                .Button18_Click(Nothing, New System.EventArgs())
                                .Close()
                            End With
                        End If

                    ElseIf SpacePos = 2 Then
                        'first name, SPACE, MiddleInitial, SPACE, Last name
                        OpenCustomer()
                        SqlConnection = New SQLiteConnection(SQLConnectionString)
                        SqlCommand = New SQLiteCommand("SELECT (FName || ' ' || Lname) AS FullName FROM " & TableString & " WHERE upper(FullName) = @name", SqlConnection)
                        ' The middle part is left out of the lookup, so "Ann B Lee" is matched
                        ' against "ANN LEE"; only its first letter is passed to Form21 as the
                        ' middle initial.
                        SqlCommand.Parameters.AddWithValue("@name", UCase(customer(0) & " " & customer(2)))
                        SqlConnection.Open() : Reader = SqlCommand.ExecuteReader()
                        While Reader.Read()
                            Alreadyexists = True
                        End While
                        Reader.Close() : SqlConnection.Close()
                        If Not Alreadyexists Then

                            With Form21
                                .Text1.Text = customer(0)
                                .Text2.Text = customer(2)
                                .Text12.Text = VB.Left(customer(1), 1)
                                .Text3.Text = Text6.Text
                                .Button18_Click(Nothing, New System.EventArgs())
                                .Close()
                            End With
                        End If
                    End If

                    ' Resets the form after a save the same way Button20_Click does, except that
                    ' the date in Text1 is kept and AutoComplete is left unchanged.
                    ClearGrid()

                    'Inital Grid
                    ImgOpt1.Visible = True : ImgUnOpt1.Visible = False 'day
                    ImgOpt2.Visible = False : ImgUnOpt2.Visible = True 'week
                    ImgOpt3.Visible = False : ImgUnOpt3.Visible = True 'month
                    ImgOpt4.Visible = True : ImgUnOpt4.Visible = False 'day (hour by hour)
                    ImgOpt5.Visible = False : ImgUnOpt5.Visible = True 'day (2 hour blocks)

                    'Initial values
                    Text2.Text = "00"
                    Combo1.Text = "Select Employee"
                    Text7.Text = "00"
                    Text9.Text = "00"
                    Text8.Text = "00"
                    ImgChk1.Visible = False : ImgUnChk1.Visible = True
                    ImgChk2.Visible = False : ImgUnChk2.Visible = True
                    ImgChk3.Visible = False : ImgUnChk3.Visible = True
                    ImgChk4.Visible = False : ImgUnChk4.Visible = True
                    Text4.Text = ""
                    Text5.Text = ""
                    Text6.Text = ""
                    Label8.Visible = False : Text3.Visible = False
                    Text3.Text = ""
                Else
                    MsgBox("Please input a valid employee name here.", MsgBoxStyle.Critical, "Error")
                    Combo1.Text = "Select Employee" : Combo1.Focus()
                End If

            End If

            ' Runs whenever both time checks passed, whether or not a field message stopped the
            ' save, so the grid is redrawn for the date in Text1.
            Button18_Click(Button18, New EventArgs())
        Else
            ' When both times fail, both messages appear one after the other and focus ends on
            ' Text9, because its Focus call comes last.
            If Not StartCheck Then MsgBox("'" & Text2.Text & " : " & Text7.Text & "' is not a valid time!" & vbLf & "Please input a valid ""from time""!", MsgBoxStyle.Critical, "Error") : Text2.Focus()
            If Not EndCheck Then MsgBox("'" & Text9.Text & " : " & Text8.Text & "' is not a valid time!" & vbLf & "Please input a valid ""to time""!", MsgBoxStyle.Critical, "Error") : Text9.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Resets every entry field, including the date, to its default and clears the grid without
    ''' saving anything.
    ''' </summary>
    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Button20.Top = Button20.Top + 1
        Pause(0.04)
        Button20.Top = Button20.Top - 1
        ClearGrid()
        ' AutoComplete is turned off while the fields are reset. It is turned back on at the end
        ' only when AutoCompleteSetting is True, otherwise it stays False.
        AutoComplete = False

        'Inital Grid
        ImgOpt1.Visible = True : ImgUnOpt1.Visible = False 'day
        ImgOpt2.Visible = False : ImgUnOpt2.Visible = True 'week
        ImgOpt3.Visible = False : ImgUnOpt3.Visible = True 'month
        ImgOpt4.Visible = True : ImgUnOpt4.Visible = False 'day (hour by hour)
        ImgOpt5.Visible = False : ImgUnOpt5.Visible = True 'day (2 hour blocks)

        'Initial values
        Text2.Text = "00"
        Combo1.Text = "Select Employee"
        Text7.Text = "00"
        Text9.Text = "00"
        Text8.Text = "00"
        ImgChk1.Visible = False : ImgUnChk1.Visible = True
        ImgChk2.Visible = False : ImgUnChk2.Visible = True
        ImgChk3.Visible = False : ImgUnChk3.Visible = True
        ImgChk4.Visible = False : ImgUnChk4.Visible = True
        Text4.Text = ""
        Text5.Text = ""
        Text6.Text = ""
        Label8.Visible = False : Text3.Visible = False
        Text3.Text = "" : Text1.Text = ""

        If AutoCompleteSetting = True Then AutoComplete = True

    End Sub

    ''' <summary>
    ''' Rebuilds the grid. The day view needs only a valid Text1; the week and month views also need
    ''' a valid Text3 that is later than Text1. If Text1 is not a date, the grid stays empty and no
    ''' message is shown.
    ''' </summary>
    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1
        ClearGrid()
        If IsDate(Text1.Text) Then

            If ImgOpt1.Visible = True Then
                InitialDayGrid()
                PopulateDayGrid()
            ElseIf IsDate(Text1.Text) And IsDate(Text3.Text) Then
                d1 = Text1.Text
                d2 = Text3.Text
                ' Equal dates are rejected as well, since the test is strictly "less than"; a
                ' one-day range must use the day view.
                If d1 < d2 Then
                    If ImgOpt2.Visible = True Then
                        InitialWeekGrid()
                        PopulateMultiDayGrid()
                    Else
                        InitialMonthGrid()
                        PopulateMultiDayGrid()
                    End If
                Else
                    MsgBox("Please make sure ""from date"" is earlier date than ""to date""", MsgBoxStyle.Critical, "Error")
                End If
            End If

        End If

    End Sub

End Class
