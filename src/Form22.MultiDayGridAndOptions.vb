' Fills the multi-day schedule grid from the appointments database and handles the form's AM/PM
' check images, range option images, date picker and grid cell clicks. PopulateMultiDayGrid treats
' grid row n as the day d1 plus n days and the first NumEmployees columns as employees matched by
' header name, and appends each appointment's text into the matching cell. A cell click in the
' option-1 mode looks up the clicked employee and the date in Text1 again, then copies the
' matching appointment back into the entry fields. Paired Chk/UnChk and Opt/UnOpt images act as
' checkboxes and radio buttons: each handler shows one image of a pair and hides the other, and
' other handlers read the visible one as the state. The option handlers, the date picker and the
' cell click share the AutoComplete flag, which decides whether Button18's click handler reruns
' after a change.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Form22
    Inherits Form


    ''' <summary>
    ''' Needs d1, d2, dbpath and NumEmployees set, and DataGridView1 already holding one row per day
    ''' from d1 to d2 plus employee columns headed "first last". It only fills, colours and resizes
    ''' existing cells and never adds rows or columns.
    ''' </summary>
    Private Sub PopulateMultiDayGrid()
        ''this is used to populate the grid in the Multiple Days Scheduling View mode.  It runs through the appointments table in chronological order
        ''it reads all appointments for all employees and places those for the days shown on the screen (from D1 to D2), so the grid should include all appointments
        ''each appointment will just be added to each employees cell for that day if available.  If not employee appointments overlap, all appointments should
        ''be included in the grid.  If they do overlap, then first time in first out (top to bottom)
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        ' The alias keeps the appointment's own comments reachable as comments1 once * also brings
        ' in the employee columns. Ordering by date, then fromtime1, then employee sets the order
        ' in which texts are appended to a shared cell.
        SqlCommandString = "select appointments.comments as comments1, * from appointments,employee where appointments.employee=employee.empnumber order by [Date],fromtime1,employee"
        Dim SQLConnection2 As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim SQLCommand As New SQLite.SQLiteCommand(SqlCommandString, SQLConnection2)
        Dim SQLReader As SQLite.SQLiteDataReader
        Dim Exists0 As Boolean
        ' Row1 is both the day offset from d1 and the grid row index, so the span d2 - d1 has to
        ' fit in an Int16.
        Dim Row1 As Int16
        Dim TestDate As Date
        Dim Exists1 As Boolean
        Dim HasDone0 As Boolean
        SQLConnection2.Open()
        Dim cell1 As DataGridViewColumn
        SQLReader = SQLCommand.ExecuteReader()

        ' Every appointment in the table is read, including those outside d1..d2. Those never
        ' equal a tested day and leave the grid untouched.
        Do While SQLReader.Read()
            Exists0 = False
            Exists1 = False

            ' Example: with d2 four days after d1 the bound is 4, so rows 0 to 4 are tested
            ' against d1 to d1 plus 4 days.
            For Row1 = 0 To (d2.ToOADate - d1.ToOADate)
                TestDate = DateTime.FromOADate(d1.ToOADate() + Row1)
                If SQLReader("Date") = TestDate Then
                    Exists0 = True
                    For i = 0 To NumEmployees - 1
                        ' The record's first and last name are joined with a space and compared
                        ' with each column header. Only the first NumEmployees columns are
                        ' searched, Exit For stops at the first match, and an employee with no
                        ' matching header is skipped.
                        If SQLReader("empfn") & " " & SQLReader("empln") = DataGridView1.Columns(i).HeaderText Then 'Name postion 1 or 0 in table
                            ' Text11 takes on the grid's font so that its Font.Height can measure
                            ' one line of cell text when the row height is worked out below.
                            Text11.Font = VB6.FontChangeName(Text11.Font, DataGridView1.Font.Name)
                            Text11.Font = VB6.FontChangeSize(Text11.Font, DataGridView1.Font.SizeInPoints)
                            Text11.Font = VB6.FontChangeBold(Text11.Font, DataGridView1.Font.Bold)
                            Text11.Font = VB6.FontChangeItalic(Text11.Font, DataGridView1.Font.Italic)
                            Text11.Font = VB6.FontChangeStrikeout(Text11.Font, DataGridView1.Font.Strikeout)
                            Text11.Font = VB6.FontChangeUnderline(Text11.Font, DataGridView1.Font.Underline)
                            DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                            ' Each cell that receives an appointment gets this fixed background
                            ' colour. Cells with no appointment keep the colour they already had.
                            DataGridView1.Item(i, Row1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(16761024)

                            ' A blank cell takes the appointment text directly. Otherwise the text
                            ' is appended after a Chr(13), so several appointments for one
                            ' employee and day stack in query order.
                            If Trim(DataGridView1.Item(i, Row1).Value) = "" Then

                                Text11.Text = SQLReader("Name") & Chr(13) & SQLReader("FromTime") & "-" & SQLReader("ToTime") & Chr(13) & SQLReader("comments1")
                                DataGridView1.Rows(Row1).Cells(i).Value = SQLReader("Name") & Chr(13) & SQLReader("FromTime") & "-" & SQLReader("ToTime") & Chr(13) & SQLReader("comments1")
                                ' The height is the segment count times the font height. Example:
                                ' name, time range and comments give 3 segments, so a 15-pixel
                                ' font needs 45 pixels, and a second appointment in the same cell
                                ' makes 6 segments and 90 pixels.
                                NewHeight = Text11.Font.Height * Split(Text11.Text, Chr(13)).Length
                                ' Rows only grow, so the tallest cell of a day sets the height of
                                ' that day's row.
                                If DataGridView1.Rows(Row1).Height < NewHeight Then
                                    DataGridView1.Rows(Row1).Height = NewHeight
                                End If
                            Else
                                ' Text11 holds the whole stacked text so its line count, and from
                                ' it the row height, covers every appointment already in the cell.
                                Text11.Text = DataGridView1.Item(i, Row1).Value & Chr(13) & SQLReader("Name") & Chr(13) & SQLReader("FromTime") & "-" & SQLReader("ToTime") & Chr(13) & SQLReader("comments1")
                                DataGridView1.Rows(Row1).Cells(i).Value = DataGridView1.Item(i, Row1).Value & Chr(13) & SQLReader("Name") & Chr(13) & SQLReader("FromTime") & "-" & SQLReader("ToTime") & Chr(13) & SQLReader("comments1")
                                NewHeight = Text11.Font.Height * Split(Text11.Text, Chr(13)).Length
                                If DataGridView1.Rows(Row1).Height < NewHeight Then
                                    DataGridView1.Rows(Row1).Height = NewHeight
                                End If
                            End If
                            Exit For
                        End If
                    Next
                Else
                    ' A record has one date, so no later day can match. This branch only records
                    ' that the matching day has already been passed.
                    If Exists0 Then
                        Exists1 = True
                    End If
                End If
                If Exists0 Then
                    If Exists1 Then
                        ' Example: bound 4 and a match at row 1. At row 2 Row1 becomes 5, Next
                        ' raises it to 6 and the scan ends without testing the remaining days.
                        Row1 = (d2.ToOADate - d1.ToOADate) + 1
                    End If
                End If
            Next Row1
            ' Text11 serves only as a measuring scratch field and is emptied after each record, so
            ' it is left blank when the fill ends.
            Text11.Text = ""
        Loop
        SQLReader.Close()
        SQLConnection2.Close()
        ' Sorting is turned off on every column so that a header click cannot reorder the rows,
        ' whose positions encode the day offset from d1.
        For Each cell1 In DataGridView1.Columns
            cell1.SortMode = DataGridViewColumnSortMode.NotSortable ''turn sorting off
        Next
        ' Columns are sized once all the text is in place. Row heights were already raised cell by
        ' cell above.
        DataGridView1.AutoResizeColumns()
        DataGridView1.ClearSelection()
    End Sub

    ''' <summary>
    ''' Chk/UnChk images work as a checkbox made of two stacked pictures, and the visible one is the
    ''' state. Clicking the checked image simply unchecks it.
    ''' </summary>
    Private Sub ImgChk1_Click(sender As Object, e As EventArgs) Handles ImgChk1.Click
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
    End Sub

    Private Sub ImgChk2_Click(sender As Object, e As EventArgs) Handles ImgChk2.Click
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
    End Sub

    Private Sub ImgChk3_Click(sender As Object, e As EventArgs) Handles ImgChk3.Click
        ImgChk3.Visible = False
        ImgUnChk3.Visible = True
    End Sub

    Private Sub ImgChk4_Click(sender As Object, e As EventArgs) Handles ImgChk4.Click
        ImgChk4.Visible = False
        ImgUnChk4.Visible = True
    End Sub

    ''' <summary>
    ''' Checking box 1 also unchecks box 2 through box 2's own handler, so boxes 1 and 2 are
    ''' exclusive. CellClick sets pair 1/2 from the start time's AM/PM suffix and pair 3/4 from the
    ''' end time's suffix.
    ''' </summary>
    Private Sub ImgUnChk1_Click(sender As Object, e As EventArgs) Handles ImgUnChk1.Click
        ImgUnChk1.Visible = False
        ImgChk1.Visible = True
        ImgChk2_Click(ImgChk2, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' This mirrors ImgUnChk1_Click: checking box 2 clears box 1.
    ''' </summary>
    Private Sub ImgUnChk2_Click(sender As Object, e As EventArgs) Handles ImgUnChk2.Click
        ImgUnChk2.Visible = False
        ImgChk2.Visible = True
        ImgChk1_Click(ImgChk1, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Same rule for the end-time pair: checking box 3 clears box 4, and ImgUnChk4_Click does the
    ''' reverse.
    ''' </summary>
    Private Sub ImgUnChk3_Click(sender As Object, e As EventArgs) Handles ImgUnChk3.Click
        ImgUnChk3.Visible = False
        ImgChk3.Visible = True
        ImgChk4_Click(ImgChk4, New System.EventArgs())
    End Sub

    Private Sub ImgUnChk4_Click(sender As Object, e As EventArgs) Handles ImgUnChk4.Click
        ImgUnChk4.Visible = False
        ImgChk4.Visible = True
        ImgChk3_Click(ImgChk3, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' The Date is turned into text by Visual Basic's implicit Date-to-String conversion, which
    ''' gives the short date form with no time part.
    ''' </summary>
    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        Text1.Text = Today
    End Sub

    ''' <summary>
    ''' Picking a calendar date puts it in Text1 and resets the entry area to a blank appointment.
    ''' Option images 1 and 4 are selected, the hour and minute fields are set to "00", no AM/PM box
    ''' is checked, the name, comments and phone fields are emptied, and the range end field is
    ''' hidden.
    ''' </summary>
    Private Sub MonthView1_DateSelected(sender As Object, e As DateRangeEventArgs) Handles MonthView1.DateSelected
        Text1.Text = MonthView1.SelectionStart.Date
        ' AutoComplete stays False during the reset and is turned back on only when
        ' AutoCompleteSetting is set, so on exit it equals that setting whatever its value was
        ' before.
        AutoComplete = False
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = True
        ImgUnOpt4.Visible = False
        ImgOpt5.Visible = False
        ImgUnOpt5.Visible = True
        Text2.Text = "00"
        Combo1.Text = "Select Employee"
        Text7.Text = "00"
        Text9.Text = "00"
        Text8.Text = "00"
        ImgChk1.Visible = False
        ImgUnChk1.Visible = True
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
        ImgChk3.Visible = False
        ImgUnChk3.Visible = True
        ImgChk4.Visible = False
        ImgUnChk4.Visible = True
        Text4.Text = ""
        Text5.Text = ""
        Text6.Text = ""
        Label8.Visible = False
        Text3.Visible = False
        Text3.Text = ""
        If AutoCompleteSetting Then
            AutoComplete = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only while option 1 is selected and the grid is not in its "Time Span" layout. It also
    ''' needs the clicked row's header to end in "M", that is, a time such as "09:00 AM".
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim EmpNo As String
        Dim ToCheck As String
        Dim TestDate As Date
        If ImgOpt1.Visible Then
            If DataGridView1.Columns(0).HeaderText = "Time Span" Then
            Else

                Dim RowTot As Int16
                Dim ColTot As Int16
                RowTot = DataGridView1.CurrentRow.Index
                ColTot = DataGridView1.CurrentCell.ColumnIndex
                If Strings.Right(DataGridView1.Rows(RowTot).HeaderCell.Value, 1) = "M" Then
                    ' The following query reads its table name from TableString right after
                    ' OpenEmployee. The appointment query later does the same after
                    ' OpenAppointments.
                    OpenEmployee()
                    Dim SQLConnection0 As New SQLite.SQLiteConnection(SQLConnectionString)
                    ' The column header is matched against the joined first and last name. If
                    ' several employees share it, the last row read wins. If none does, EmpNo
                    ' stays Nothing and Trim turns it into an empty string for the second query.
                    Dim SQLCommand0 As New SQLite.SQLiteCommand("SELECT (empfn || ' ' || empln) AS FullName, empnumber FROM " & TableString & " WHERE FullName = @empname", SQLConnection0)
                    SQLCommand0.Parameters.AddWithValue("@empname", DataGridView1.Columns(ColTot).HeaderText)
                    SQLConnection0.Open()
                    Dim SQLReader0 As SQLite.SQLiteDataReader
                    SQLReader0 = SQLCommand0.ExecuteReader()
                    Do While SQLReader0.Read()
                        EmpNo = SQLReader0.Item("empnumber")
                    Loop
                    SQLReader0.Close()
                    SQLConnection0.Close()
                    ' The appointment date comes from Text1, so Text1 must hold text that CDate
                    ' can parse, or an exception is raised here.
                    TestDate = CDate(Text1.Text)
                    OpenAppointments()
                    Dim SQLConnection1 As New SQLite.SQLiteConnection(SQLConnectionString)
                    Dim SQLCommand1 As New SQLite.SQLiteCommand("SELECT * FROM " & TableString &
                        " WHERE employee = @employee and [Date]=@Date", SQLConnection1)
                    SQLCommand1.Parameters.AddWithValue("@employee", Trim(EmpNo))
                    SQLCommand1.Parameters.AddWithValue("@Date", TestDate)

                    SQLConnection1.Open()
                    Dim SQLReader1 As SQLite.SQLiteDataReader
                    SQLReader1 = SQLCommand1.ExecuteReader()

                    ' Each appointment of that employee on that day is tested against the clicked
                    ' cell. When several match, the last one read leaves its values in the fields.
                    Do While SQLReader1.Read()
                        Dim ToCheck0 As Date
                        Dim ToCheck1 As Date
                        ToCheck = ""
                        Dim c As Int16
                        ' ToCheck is the cell's first Chr(1)-delimited segment, and when the value
                        ' starts with Chr(1) reading begins at character 4. Example: "abc" &
                        ' Chr(1) & "xyz" gives "abc". Setting c to the length ends the For loop at
                        ' the delimiter.
                        If Strings.Left(DataGridView1.Rows(RowTot).Cells(ColTot).Value, 1) <> Chr(1) Then
                            For c = 1 To Len(DataGridView1.Rows(RowTot).Cells(ColTot).Value)
                                If Mid(DataGridView1.Rows(RowTot).Cells(ColTot).Value, c, 1) <> Chr(1) Then
                                    ToCheck = ToCheck & Mid(DataGridView1.Rows(RowTot).Cells(ColTot).Value, c, 1)
                                Else
                                    c = Len(DataGridView1.Rows(RowTot).Cells(ColTot).Value)
                                End If
                            Next
                        Else
                            For c = 4 To Len(DataGridView1.Rows(RowTot).Cells(ColTot).Value)
                                If Mid(DataGridView1.Rows(RowTot).Cells(ColTot).Value, c, 1) <> Chr(1) Then
                                    ToCheck = ToCheck & Mid(DataGridView1.Rows(RowTot).Cells(ColTot).Value, c, 1)
                                Else
                                    c = Len(DataGridView1.Rows(RowTot).Cells(ColTot).Value)
                                End If
                            Next
                        End If
                        ' The segment may equal the appointment's name, its "from-to" range or its
                        ' comments, tested in that order. The first equality decides which branch
                        ' runs.
                        If SQLReader1("Name") = ToCheck Then
                            ' The last eight characters of ToTime, a time of the form "hh:mm AM",
                            ' become a Date. The row header supplies the slot time being compared.
                            ToCheck1 = Strings.Right(SQLReader1("ToTime"), 8)
                            ToCheck0 = CDate(DataGridView1.Rows(RowTot).HeaderCell.Value)
                            ' Only a name match lets the start fall up to 14 minutes after the
                            ' slot time. Example: slot 09:00 AM and FromTime 09:10 AM gives 09:10
                            ' <= 09:14 and 09:00 <= ToTime, so it matches, while FromTime 09:20 AM
                            ' does not.
                            If SQLReader1("FromTime") <= (ToCheck0.AddMinutes(14)) And ToCheck0 <= ToCheck1 Then
                                ' AutoComplete is held False while the fields are filled and is
                                ' restored afterwards only if AutoCompleteSetting is on.
                                AutoComplete = False
                                ' The last two characters of FromTime choose the AM (1) or PM (2)
                                ' box, and ToTime's suffix below chooses box 3 or 4 the same way.
                                If Strings.Right(SQLReader1("FromTime"), 2) = "AM" Then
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
                                If Strings.Right(SQLReader1("ToTime"), 2) = "AM" Then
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
                                ' The fields are cut by position, so times must be "hh:mm AM" with
                                ' two-digit hours. Example: "09:30 AM" gives hour "09" and minutes
                                ' "30".
                                Text2.Text = Strings.Left(SQLReader1("FromTime"), 2)
                                Text7.Text = Mid(SQLReader1("FromTime"), 4, 2)
                                Text9.Text = Strings.Left(SQLReader1("ToTime"), 2)
                                Text8.Text = Mid(SQLReader1("ToTime"), 4, 2)
                                Text4.Text = SQLReader1("Name")
                                Text6.Text = SQLReader1("phone")
                                Text5.Text = SQLReader1("Comments")
                                Combo1.Text = DataGridView1.Columns(ColTot).HeaderText
                                If AutoCompleteSetting Then
                                    AutoComplete = True
                                End If
                            End If
                        Else
                            ' Range match: the segment equals "FromTime-ToTime". Here the slot
                            ' time must lie from FromTime through ToTime, with no 14-minute
                            ' allowance.
                            If SQLReader1("FromTime") & "-" & SQLReader1("ToTime") = ToCheck Then
                                ToCheck1 = Strings.Right(SQLReader1("ToTime"), 8)
                                ToCheck0 = CDate(DataGridView1.Rows(RowTot).HeaderCell.Value)
                                If SQLReader1("FromTime") <= ToCheck0 And ToCheck0 <= ToCheck1 Then
                                    AutoComplete = False
                                    If Strings.Right(SQLReader1("FromTime"), 2) = "AM" Then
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
                                    If Strings.Right(SQLReader1("ToTime"), 2) = "AM" Then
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
                                    Text2.Text = Strings.Left(SQLReader1("FromTime"), 2)
                                    Text7.Text = Mid(SQLReader1("FromTime"), 4, 2)
                                    Text9.Text = Strings.Left(SQLReader1("ToTime"), 2)
                                    Text8.Text = Mid(SQLReader1("ToTime"), 4, 2)
                                    Text4.Text = SQLReader1("Name")
                                    Text6.Text = SQLReader1("phone")
                                    Text5.Text = SQLReader1("Comments")
                                    Combo1.Text = DataGridView1.Columns(ColTot).HeaderText
                                    If AutoCompleteSetting Then
                                        AutoComplete = True
                                    End If
                                End If
                            Else
                                ' Comments match: uses the same slot test and fills the same
                                ' fields as the range match.
                                If SQLReader1("Comments") = ToCheck Then
                                    ToCheck1 = Strings.Right(SQLReader1("ToTime"), 8)
                                    ToCheck0 = CDate(DataGridView1.Rows(RowTot).HeaderCell.Value)
                                    If SQLReader1("FromTime") <= ToCheck0 And ToCheck0 <= ToCheck1 Then
                                        AutoComplete = False
                                        If Strings.Right(SQLReader1("FromTime"), 2) = "AM" Then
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
                                        If Strings.Right(SQLReader1("ToTime"), 2) = "AM" Then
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
                                        Text2.Text = Strings.Left(SQLReader1("FromTime"), 2)
                                        Text7.Text = Mid(SQLReader1("FromTime"), 4, 2)
                                        Text9.Text = Strings.Left(SQLReader1("ToTime"), 2)
                                        Text8.Text = Mid(SQLReader1("ToTime"), 4, 2)
                                        Text4.Text = SQLReader1("Name")
                                        Text6.Text = SQLReader1("phone")
                                        Text5.Text = SQLReader1("Comments")
                                        Combo1.Text = DataGridView1.Columns(ColTot).HeaderText
                                        If AutoCompleteSetting Then
                                            AutoComplete = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Loop
                    SQLReader1.Close()
                    SQLConnection1.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opt1 to Opt3 form a radio group over the date range. Option 1 is today alone with the end
    ''' field hidden, option 2 is the last 7 days through today, and option 3 is the last 30 days.
    ''' The dates change and Button18's handler reruns only while AutoComplete is true; otherwise
    ''' only the images change.
    ''' </summary>
    Private Sub ImgUnOpt1_Click(sender As Object, e As EventArgs) Handles ImgUnOpt1.Click
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        If AutoComplete Then
            Label8.Visible = False
            Text3.Visible = False
            Text1.Text = Today
            Text3.Text = ""
            Button18_Click(Button18, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Example: the start becomes today minus 7 days and the end today, and Label8 and Text3 are
    ''' shown so the end date is visible.
    ''' </summary>
    Private Sub ImgUnOpt2_Click(sender As Object, e As EventArgs) Handles ImgUnOpt2.Click
        ImgOpt2.Visible = True
        ImgUnOpt2.Visible = False
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        If AutoComplete Then
            Label8.Visible = True
            Text3.Visible = True
            Text1.Text = Today.AddDays(-7)
            Text3.Text = Today
            Button18_Click(Button18, New System.EventArgs())
        End If
    End Sub

    Private Sub ImgUnOpt3_Click(sender As Object, e As EventArgs) Handles ImgUnOpt3.Click
        ImgOpt3.Visible = True
        ImgUnOpt3.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        If AutoComplete Then
            Label8.Visible = True
            Text3.Visible = True
            ' Same pattern as option 2, but the start is today minus 30 days.
            Text1.Text = Today.AddDays(-30)
            Text3.Text = Today
            Button18_Click(Button18, New System.EventArgs())
        End If
    End Sub

    ''' <summary>
    ''' Opt4 and Opt5 are a separate two-way radio group. Switching between them reruns Button18's
    ''' handler when AutoComplete is on and leaves the dates untouched.
    ''' </summary>
    Private Sub ImgUnOpt4_Click(sender As Object, e As EventArgs) Handles ImgUnOpt4.Click
        ImgOpt4.Visible = True
        ImgUnOpt4.Visible = False
        ImgOpt5.Visible = False
        ImgUnOpt5.Visible = True
        If AutoComplete Then
            Button18_Click(Button18, New System.EventArgs())
        End If
    End Sub

    Private Sub ImgUnOpt5_Click(sender As Object, e As EventArgs) Handles ImgUnOpt5.Click
        ImgOpt5.Visible = True
        ImgUnOpt5.Visible = False
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True

        If AutoComplete Then
            Button18_Click(Button18, New System.EventArgs())
        End If
    End Sub

End Class
