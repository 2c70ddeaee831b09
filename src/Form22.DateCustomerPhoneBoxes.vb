' Handles the schedule form's date boxes, its customer name and phone boxes, the new-appointment
' button and mouse selection in the schedule grid. Date edits clear the grid and rebuild it as a
' day, week or month view, depending on which option image is visible. The name and phone boxes
' autocomplete from the Customer table; leaving either box fills in the other, and leaving the
' name box may show a birthday notice. Handlers share the form-level AutoComplete flag: they turn
' it off before writing into text boxes so those boxes' TextChanged handlers skip the lookup, and
' turn it back on only when AutoCompleteSetting is set.
Imports System.Data.SQLite

Partial Friend Class Form22
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the grid whenever the from-date box holds a valid date; while Form22Loading is set
    ''' the day grid is built whichever option image is showing.
    ''' </summary>
    Private Sub Text1_TextChanged(sender As Object, e As EventArgs) Handles Text1.TextChanged
        If AutoComplete Then
            ClearGrid()

            If IsDate(Text1.Text) Then
                If ImgOpt1.Visible Or Form22Loading Then
                    InitialDayGrid()
                    PopulateDayGrid()
                Else
                    ' The week and month views need both boxes to hold dates with from strictly
                    ' earlier than to; equal dates also show the error, and the grid stays
                    ' cleared.
                    If IsDate(Text1.Text) And IsDate(Text3.Text) Then

                        d1 = CDate(Text1.Text)
                        d2 = CDate(Text3.Text)

                        If d1 < d2 Then

                            ' ImgOpt2 visible selects the week layout, otherwise the month layout;
                            ' both are then filled by PopulateMultiDayGrid.
                            If ImgOpt2.Visible Then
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
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the same rebuild as Text1_TextChanged when focus leaves the to-date box, but without
    ''' the loading-time override.
    ''' </summary>
    Private Sub Text3_Leave(sender As Object, e As EventArgs) Handles Text3.Leave
        If AutoComplete Then
            ClearGrid()

            If IsDate(Text1.Text) Then
                If ImgOpt1.Visible Then
                    InitialDayGrid()
                    PopulateDayGrid()
                Else
                    If IsDate(Text1.Text) And IsDate(Text3.Text) Then

                        d1 = CDate(Text1.Text)
                        d2 = CDate(Text3.Text)

                        If d1 < d2 Then

                            If ImgOpt2.Visible Then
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
            End If
        End If
    End Sub


    Private Sub Text4_TextChanged(sender As Object, e As EventArgs) Handles Text4.TextChanged
        If AutoComplete Then

            ' Assigning Text4.Text below raises this handler again; with the flag off, that nested
            ' call skips the lookup and only reaches the restore at the end.
            AutoComplete = False
                Dim Length1 As Int16
                Dim Length2 As Int16
                Dim Test As Int16
                Dim SQLConnection As SQLiteConnection
                Dim SQLreader As SQLiteDataReader
                Dim DatTable As DataTable
                Dim SqlCommand As SQLiteCommand


                If Trim(Text4.Text) <> "" Then
                    SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                    SQLConnection = New SQLiteConnection(SQLConnectionString)
                    Using SQLConnection
                    SqlCommand = New SQLiteCommand("SELECT * FROM Customer WHERE (FName || ' ' || Lname) LIKE @Text4 ORDER BY (FName || ' ' || Lname)", SQLConnection)
                    ' The trailing % makes this a prefix match on "first last"; SQLite's LIKE
                    ' ignores ASCII case, so "jo" also finds "John Smith".
                    SqlCommand.Parameters.AddWithValue("@Text4", Text4.Text & "%")

                    SQLConnection.Open()
                    SQLreader = SqlCommand.ExecuteReader
                    Using SQLreader
                    DatTable = New DataTable(TableString)
                    DatTable.Load(SQLreader)


                    BindingSource1.DataSource = DatTable
                    Dim DatRowView As DataRowView = BindingSource1.Current

                    If BindingSource1.Count > 0 Then
                        BindingSource1.MoveFirst()


                        DatRowView = BindingSource1.Current

                        Length1 = Len(DatRowView.Row("FName") & " " & DatRowView.Row("Lname"))
                        Length2 = Len(Text4.Text)

                        ' Example: typed "Jo", first match "John Smith": Length1 is 10, Length2 is
                        ' 2, Test is 8, Right adds "hn Smith", and the 8 added characters are
                        ' selected so the next keystroke replaces them. Typed characters keep
                        ' their own case.
                        Test = Length1 - Length2

                        Text4.Text = Text4.Text & Strings.Right(DatRowView.Row("FName") & " " & DatRowView.Row("Lname"), Test)

                        Text4.SelectionStart = Length2
                        Text4.SelectionLength = Test

                    End If

                    SQLreader.Close()
                    End Using
                    SQLConnection.Close()
                    End Using
                End If
            End If
            ' The restore sits outside the If so a nested call, which arrives with the flag off,
            ' turns it back on; when AutoCompleteSetting is False the flag stays off.
            If AutoCompleteSetting Then AutoComplete = True
    End Sub

    Private Sub Text4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text4.KeyPress


        Dim KeyAscii As Int16 = Asc(e.KeyChar)

        If Trim(Text4.Text) <> "" Then
            ' Delete, Backspace or Escape in a non-empty box turns the flag off, so the
            ' TextChanged that removes the highlighted suggestion does not refill it; that
            ' TextChanged then restores the flag.
            If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
                AutoComplete = False
            Else
            End If

        End If

        ' The character is handed back unchanged; a null character is marked handled so it is not
        ' inserted.
        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub


    Private Sub text4_Leave(sender As Object, e As EventArgs) Handles Text4.Leave
        Dim DayCountResult As Int16
        Dim Day As String
        Dim NoteDays As Int16

        Dim CustomerBirthday As String = "This customer's birthday is in: "
        Dim DaysText As String = " days!"
        ' The flag stays off for the whole handler so writing Text6 below does not start the phone
        ' autocomplete; Finally restores it even when the query fails.
        AutoComplete = False

        Dim NumRecords As Int16 = 1
        Dim SQLConnection As SQLiteConnection = Nothing
        Dim SQLreader As SQLiteDataReader = Nothing
        Dim SqlCommand As SQLiteCommand
        Try
        If Trim(Text4.Text) <> "" Then

            ' The connection and query below use SQLConnectionString and TableString as they stand
            ' after OpenCustomer runs.
            OpenCustomer()

            SQLConnection = New SQLiteConnection(SQLConnectionString)
            ' FullName is compared upper-cased against the trimmed, upper-cased box text, so the
            ' match is exact apart from case and outer spaces.
            SqlCommand = New SQLiteCommand("SELECT (FName || ' ' || Lname) AS FullName, home, birthdate  FROM " & TableString & " WHERE upper(FullName) = @name", SQLConnection)
            SqlCommand.Parameters.AddWithValue("@name", Trim(UCase(Text4.Text)))


            SQLConnection.Open()
            SQLreader = SqlCommand.ExecuteReader


            Do While SQLreader.Read


                ' Each matching row overwrites Text6, so the last row's home phone remains.
                Text6.Text = SQLreader.Item("home")

                If bDayNote Then
                    NoteDays = bDayNoteDays
                    If IsDate(SQLreader.Item("birthdate")) Then
                        Day = SQLreader.Item("birthdate")

                        Dim DateFromAccess As Date = Today
                        ' Takes the month and day of the stored birthdate and puts them in this
                        ' year, e.g. "03/15/1980" becomes March 15 of the current year. A Feb 29
                        ' birthday falls on Mar 1 in a non-leap year.
                        Dim BirthDate As Date = CDate(Day)

                        Dim DateFromAccessDay As Date = DateSerial(Year(Today), BirthDate.Month, BirthDate.Day)

                        ' Both values are midnight dates, so the OADate difference is a whole
                        ' number of days; e.g. today June 10 and birthday June 15 gives 5.
                        DayCountResult = DateFromAccessDay.ToOADate - DateFromAccess.ToOADate


                        ' A birthday already past this year is moved to next year's date.
                        If DayCountResult < 0 Then

                            ' Example: a June 1 birthday seen on June 10 gives -9, moves to next
                            ' June 1 and yields 356 when no Feb 29 lies between.
                            DateFromAccessDay = DateSerial(Year(Today) + 1, BirthDate.Month, BirthDate.Day)

                            DayCountResult = DateFromAccessDay.ToOADate - DateFromAccess.ToOADate

                        End If

                    End If

                    ' Re-checking the birthdate keeps a row without a valid date from reporting a
                    ' count left over from an earlier row, or the initial 0.
                    If IsDate(SQLreader.Item("birthdate")) Then


                        ' A birthday today counts as 0 and is reported as "0 days!"; counts from 0
                        ' up to bDayNoteDays inclusive show the notice.
                        If DayCountResult <= NoteDays Then


                            MsgBox(CustomerBirthday & DayCountResult & DaysText, MsgBoxStyle.Information, "Information")

                        End If


                    End If
                End If


            Loop

        End If
        Finally
            If SQLreader IsNot Nothing Then SQLreader.Close()
            If SQLConnection IsNot Nothing Then SQLConnection.Close()
            If AutoCompleteSetting Then AutoComplete = True
        End Try
    End Sub


    Private Sub Text6_TextChanged(sender As Object, e As EventArgs) Handles Text6.TextChanged

        If AutoComplete Then

            ' Off for the same reason as in Text4_TextChanged: the assignment to Text6.Text below
            ' re-enters this handler.
            AutoComplete = False


            Dim Length1 As Int16
            Dim Length2 As Int16
            Dim Test As Int16
            Dim SQLConnection As SQLiteConnection
            Dim SQLreader As SQLiteDataReader
            Dim DatTable As DataTable
            Dim SqlCommand As SQLiteCommand


            If Trim(Text6.Text) <> "" Then
                SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
                SQLConnection = New SQLiteConnection(SQLConnectionString)
                Using SQLConnection
                ' Prefix match on the home number only; the first row in home-number order is
                ' offered as the completion.
                SqlCommand = New SQLiteCommand("SELECT * FROM Customer WHERE home LIKE @Text6 ORDER BY home", SQLConnection)
                SqlCommand.Parameters.AddWithValue("@Text6", Text6.Text & "%")

                SQLConnection.Open()
                SQLreader = SqlCommand.ExecuteReader
                Using SQLreader
                DatTable = New DataTable(TableString)
                DatTable.Load(SQLreader)


                BindingSource1.DataSource = DatTable
                Dim DatRowView As DataRowView = BindingSource1.Current

                If BindingSource1.Count > 0 Then
                    BindingSource1.MoveFirst()


                    DatRowView = BindingSource1.Current

                    Length1 = Len(DatRowView.Row("home"))
                    Length2 = Len(Text6.Text)

                    Test = Length1 - Length2

                    ' Example: typed "12" with first match "1234": Test is 2, "34" is appended and
                    ' selected, leaving the typed "12" in place.
                    Text6.Text = Text6.Text & Strings.Right(DatRowView.Row("home"), Test)

                    Text6.SelectionStart = Length2
                    Text6.SelectionLength = Test


                End If

                SQLreader.Close()
                End Using
                SQLConnection.Close()
                End Using
            End If
        End If
        If AutoCompleteSetting Then AutoComplete = True
    End Sub

    Private Sub Text6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Text6.KeyPress


        Dim KeyAscii As Int16 = Asc(e.KeyChar)


        If Trim(Text6.Text) <> "" Then
            If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then
                ' Same deletion guard as Text4_KeyPress, applied to the phone box.
                AutoComplete = False
            Else
            End If

        End If

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub


    Private Sub text6_Leave(sender As Object, e As EventArgs) Handles Text6.Leave
        ' Off so that writing Text4 below does not trigger the name autocomplete.
        AutoComplete = False

        Dim SQLConnection As SQLiteConnection
        Dim SQLreader As SQLiteDataReader
        Dim SqlCommand As SQLiteCommand

        If Trim(Text6.Text) <> "" Then

            OpenCustomer()

            SQLConnection = New SQLiteConnection(SQLConnectionString)
            ' The trimmed text must equal the home, Cell or work number exactly; prefixes do not
            ' match here.
            SqlCommand = New SQLiteCommand("SELECT * FROM " & TableString & " WHERE home = @phone or Cell = @phone or work = @phone", SQLConnection)
            SqlCommand.Parameters.AddWithValue("@phone", Trim(Text6.Text))


            SQLConnection.Open()
            SQLreader = SqlCommand.ExecuteReader


            Do While SQLreader.Read


                ' When several customers share the number, the last row read supplies the name.
                Text4.Text = SQLreader.Item("FName") & " " & SQLreader.Item("Lname")


            Loop

            SQLreader.Close()
            SQLConnection.Close()

        End If
        If AutoCompleteSetting Then AutoComplete = True
    End Sub


    'new appointment
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Nudges the button down one pixel for Pause(0.04) and back, giving a pressed look.
        Button1.Top = Button1.Top + 1
        Dim SQLConnection As SQLiteConnection
        Dim SQLreader As SQLiteDataReader
        Dim DatTable As DataTable
        Dim SqlCommand As SQLiteCommand
        Pause(0.04)
        Button1.Top = Button1.Top - 1

        OpenEmployee()
        Dim AccessGranted As Boolean = False

        SQLConnection = New SQLiteConnection(SQLConnectionString)
        ' First test: an Employee row whose EmpPass equals LogIn and whose pass12 is True grants
        ' access.
        SqlCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", SQLConnection)
        SqlCommand.Parameters.AddWithValue("@LogIn", LogIn)
        SqlCommand.Parameters.AddWithValue("@pass", True)

        SQLConnection.Open()
        SQLreader = SqlCommand.ExecuteReader
        DatTable = New DataTable(TableString)
        DatTable.Load(SQLreader)


        BindingSource1.DataSource = DatTable
        Dim DatRowView As DataRowView = BindingSource1.Current

        If BindingSource1.Count > 0 Then AccessGranted = True

        SQLreader.Close()
        SQLConnection.Close()

        OpenSetupNT()

        ' Second test: the current row of SqlCommandString's result after OpenSetupNT; a
        ' managerpass equal to LogIn also grants access, so either test alone is enough.
        SQLConnection = New SQLiteConnection(SQLConnectionString)
        SqlCommand = New SQLiteCommand(SqlCommandString, SQLConnection)

        SQLConnection.Open()
        SQLreader = SqlCommand.ExecuteReader
        DatTable = New DataTable(TableString)
        DatTable.Load(SQLreader)


        BindingSource1.DataSource = DatTable
        DatRowView = BindingSource1.Current


        If DatRowView.Row("managerpass") = LogIn Then AccessGranted = True

        SQLreader.Close()
        SQLConnection.Close()


        If AccessGranted Then

            ' My.Forms returns the default instance, so repeated clicks show and activate the same
            ' window instead of opening copies.
            Dim Page As AppointmentsSetup = My.Forms.AppointmentsSetup
            Page.Show()
            Page.Activate()


        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "Access Denied")
        End If

    End Sub
    ''' <summary>
    ''' In the day view, turns a selection inside one grid column into start and end times, AM/PM
    ''' choices and the column's header text for a new appointment.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseUp
        Dim StartCell As Integer
        Dim StartWeek As Integer
        Dim EndWeek As Integer

        If ImgOpt1.Visible Then

        Dim WeekCount As Integer

        Dim SelectRow As Int16
        Dim SelectColumn As Int16


        SelectRow = DataGridView1.CurrentRow.Index
        SelectColumn = DataGridView1.CurrentCell.ColumnIndex

        ' Clicks on cells painted with this back colour are ignored, as is a grid whose first
        ' column header reads "Time Span".
        If DataGridView1.Rows(SelectRow).Cells(SelectColumn).Style.BackColor <> ColorTranslator.FromOle(&HFFC0C0) Then

            If DataGridView1.Columns(0).HeaderText <> "Time Span" Then

                WeekCount = 0


                ' Counts columns holding a selected cell and stores in StartCell the topmost
                ' selected row of each; setting GRow to RowCount ends the inner loop because Next
                ' then steps past the upper bound.
                For Each GCol As DataGridViewColumn In DataGridView1.Columns

                    For GRow As Integer = 0 To DataGridView1.RowCount - 1
                        If DataGridView1.Rows(GRow).Cells(GCol.Index).Selected Then

                            WeekCount = WeekCount + 1
                            StartCell = GRow

                            GRow = DataGridView1.RowCount

                        End If

                    Next

                Next


                ' Only a selection in one column goes on; this second pass keeps overwriting, so
                ' StartWeek ends as the lowest selected row and EndWeek as that column's index.
                If WeekCount = 1 Then
                    For Each GCol As DataGridViewColumn In DataGridView1.Columns

                        For GRow As Integer = 0 To DataGridView1.RowCount - 1
                            If DataGridView1.Rows(GRow).Cells(GCol.Index).Selected Then

                                StartWeek = GRow
                                EndWeek = GCol.Index

                            End If

                        Next
                    Next


                    AutoComplete = False

                    ' Row headers are times: a 7-character header such as "9:30 AM" has a
                    ' one-digit hour and minutes from position 3, a longer one such as "10:30 AM"
                    ' a two-digit hour and minutes from position 4. The top row fills Text2/Text7,
                    ' the bottom row Text9/Text8.
                    If Len(DataGridView1.Rows(StartCell).HeaderCell.Value) = "7" Then

                        Text2.Text = Strings.Left(DataGridView1.Rows(StartCell).HeaderCell.Value, 1)
                        Text7.Text = Mid(DataGridView1.Rows(StartCell).HeaderCell.Value, 3, 2)

                    Else
                        Text2.Text = Strings.Left(DataGridView1.Rows(StartCell).HeaderCell.Value, 2)
                        Text7.Text = Mid(DataGridView1.Rows(StartCell).HeaderCell.Value, 4, 2)

                    End If


                    If Len(DataGridView1.Rows(StartWeek).HeaderCell.Value) = "7" Then

                        Text9.Text = Strings.Left(DataGridView1.Rows(StartWeek).HeaderCell.Value, 1)
                        Text8.Text = Mid(DataGridView1.Rows(StartWeek).HeaderCell.Value, 3, 2)
                    Else
                        Text9.Text = Strings.Left(DataGridView1.Rows(StartWeek).HeaderCell.Value, 2)
                        Text8.Text = Mid(DataGridView1.Rows(StartWeek).HeaderCell.Value, 4, 2)
                    End If


                    ' The header is parsed with CDate and turned back into text; "AM" at the end
                    ' checks ImgChk1, otherwise ImgChk2. Images 3 and 4 do the same for the end
                    ' row.
                    If Strings.Right(CDate(DataGridView1.Rows(StartCell).HeaderCell.Value), 2) = "AM" Then
                        ImgChk1.Visible = True
                        ImgUnChk1.Visible = False
                        ImgChk2.Visible = False
                        ImgUnChk2.Visible = True
                    Else
                        ImgChk1.Visible = False
                        ImgUnChk1.Visible = True
                        ImgChk2.Visible = True
                        ImgUnChk2.Visible = False
                    End If


                    If Strings.Right(CDate(DataGridView1.Rows(StartWeek).HeaderCell.Value), 2) = "AM" Then
                        ImgChk3.Visible = True
                        ImgUnChk3.Visible = False
                        ImgChk4.Visible = False
                        ImgUnChk4.Visible = True
                    Else
                        ImgChk3.Visible = False
                        ImgUnChk3.Visible = True
                        ImgChk4.Visible = True
                        ImgUnChk4.Visible = False
                    End If

                    ' Combo1 receives the header text of the selected column.
                    Combo1.Text = DataGridView1.Columns(EndWeek).HeaderText

                    ' The flag is restored before the customer boxes are cleared; empty text fails
                    ' the Trim check in their TextChanged handlers, so no lookup runs.
                    If AutoCompleteSetting Then AutoComplete = True

                    Text4.Text = ""
                    Text5.Text = ""
                    Text6.Text = ""

                End If

            End If

        End If

        End If
    End Sub

End Class
