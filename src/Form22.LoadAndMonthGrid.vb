' Builds and fills a DataGridView that has one column per employee. On load, the form fills Combo1
' with employee names, reads the grid's start and end times from the appointments setup table, and
' puts today's date in Text1. InitialMonthGrid sets the column headers to employee full names and
' the row headers to dates. PopulateDayGrid matches each appointment for Text1's date to a column
' by that header text and to rows by time headers. Each query uses the SQLConnectionString,
' SqlCommandString and TableString current after the preceding Open call. NumEmployees and the
' column headers are shared between the two grid methods, so the columns must exist before
' PopulateDayGrid runs. Button22 splits Text4 into words and may open Form21 prefilled with them.
Imports System.Data.SQLite
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Class Form22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set from Text11's font height in PopulateDayGrid and used there as the least height for the
    ''' comments row.
    ''' </summary>
    Private NewHeight As Integer

    ''' <summary>
    ''' Never shown as part of the grid; it takes the grid's font and the comment text so its
    ''' Font.Height can size the comments row.
    ''' </summary>
    Public WithEvents Text11 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Rebuilds the grid's columns and rows. When ImgOpt4 is visible it shows every employee;
    ''' otherwise it shows only the employee named in Combo1. If no employee is found, the grid is
    ''' only cleared.
    ''' </summary>
    Private Sub InitialMonthGrid()
        Dim EmployeeArray() As String
        NumEmployees = 0
        If ImgOpt4.Visible = True Then
            OpenEmployee()
            Dim sqlconnect As New SQLiteConnection(SQLConnectionString)
            Dim sqlcommand As New SQLiteCommand(SqlCommandString, sqlconnect)
            ' The count sizes EmployeeArray before the rows are read. It runs on the same open
            ' connection as the reader.
            Dim sqlcommand1 As New SQLiteCommand("SELECT COUNT(*) FROM " & TableString, sqlconnect)
            Dim ssqldatareader As SQLiteDataReader

            sqlconnect.Open()
            ssqldatareader = sqlcommand.ExecuteReader
            NumEmployees = sqlcommand1.ExecuteScalar
            If NumEmployees > 0 Then
                ReDim EmployeeArray(NumEmployees - 1)
                ' i is not declared here, so the loop uses a shared variable. Starting it at -1
                ' makes the first Read write index 0.
                i = -1
                Do While ssqldatareader.Read
                    i = i + 1
                    EmployeeArray(i) = ssqldatareader.Item("empfn") & " " & ssqldatareader.Item("empln")
                Loop
            End If
            ssqldatareader.Close()
            sqlconnect.Close()

        Else

            OpenEmployee()
            Dim sqlconnect As New SQLiteConnection(SQLConnectionString)
            ' The FullName alias is used in the WHERE clause. The match against Combo1's trimmed
            ' text is exact, so a name that differs in case or inner spacing finds no row.
            Dim sqlcommand1 As New SQLiteCommand("SELECT (empfn || ' ' || empln) AS FullName, empnumber, empfn, empln FROM " & TableString & _
            " WHERE FullName = @empname", sqlconnect)

            sqlcommand1.Parameters.AddWithValue("@empname", Trim(Combo1.Text))

            Dim ssqldatareader As SQLiteDataReader
            sqlconnect.Open()
            ssqldatareader = sqlcommand1.ExecuteReader
            ' SqlDataReader.Read returns false when no more rows.
            Do While ssqldatareader.Read
                ' With no matching row, NumEmployees stays 0 and no columns are built. With
                ' several matches, the array is recreated each time, so the last row wins.
                NumEmployees = 1

                ReDim EmployeeArray(NumEmployees - 1)
                EmployeeArray(0) = ssqldatareader.Item("empfn") & " " & ssqldatareader.Item("empln")
            Loop
            ssqldatareader.Close()
            sqlconnect.Close()

        End If

        ' Clears old rows before rebuilding. During form load, ClearGrid does nothing.
        Call ClearGrid()

        If NumEmployees > 0 Then
            With DataGridView1
                .ColumnCount = NumEmployees
                For i = 0 To NumEmployees - 1
                    DataGridView1.Columns(i).HeaderText = EmployeeArray(i)
                Next
                Dim j As Int16
                Dim DateArray As String
                ' Adds one row per day from d1 through d2 inclusive. For example, d1 on the 1st
                ' and d2 on the 3rd differ by 2, so j runs 0..2 and three rows are added. If d2 is
                ' earlier than d1, no rows are added.
                For j = 0 To CShort(d2.ToOADate - d1.ToOADate)
                    .Rows.Add()
                    ' The date is turned into text when assigned to a String, so the header shows
                    ' the date in the current culture's format.
                    DateArray = Date.FromOADate(d1.ToOADate + j)
                    .Rows(j).HeaderCell.Value = DateArray
                Next
                .AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
                .AutoResizeColumns()
            End With
        End If

    End Sub

    ''' <summary>
    ''' Both conditions are always evaluated because And does not short-circuit. While Form22Loading
    ''' is True, existing rows are kept.
    ''' </summary>
    Private Sub ClearGrid()
        If DataGridView1.RowCount > 0 And Form22Loading = False Then
            DataGridView1.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Moves the button down one pixel for 0.04 seconds as a press effect. It then splits Text4 at
    ''' spaces into at most three words. For example, "Ann Lee" gives j = 1, Punctuation(0) = "Ann"
    ''' and Punctuation(1) = "Lee". Each space adds one to j, so two spaces in a row count twice,
    ''' and words after the third are dropped.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click

        'this module will return 0, 1, or 2 from Text4.text.
        Dim j As Int16
        Dim k As Int16
        Dim Punctuation(2) As String
        Button22.Top = Button22.Top + 1
        Pause(0.04)
        Button22.Top = Button22.Top - 1
        For k = 1 To Len(Trim(Text4.Text))
            If Mid(Text4.Text, k, 1) = " " Then
                j = j + 1
            Else
                If j < 3 Then Punctuation(j) = Punctuation(j) & Mid(Text4.Text, k, 1)
            End If
        Next
        ' With two words, Form21 opens prefilled only when the upper-cased full name matches an
        ' existing customer.
        If j = 1 Then
            OpenCustomer()
            Dim findcustomer As Boolean
            Dim sqlcommand As SQLiteCommand
            Dim sqlconnect As New SQLiteConnection(SQLConnectionString)
            sqlcommand = New SQLiteCommand("SELECT (FName || ' ' || Lname) AS FullName FROM " & TableString & " WHERE upper(FullName) = @name", sqlconnect)
            sqlcommand.Parameters.AddWithValue("@name", Trim(UCase(Text4.Text)))
            Dim ssqldatareader As SQLiteDataReader
            sqlconnect.Open()
            ssqldatareader = sqlcommand.ExecuteReader
            Do While ssqldatareader.Read
                findcustomer = True
                ' SqlDataReader.Read returns false when no more rows.
            Loop
            ssqldatareader.Close()
            sqlconnect.Close()
            If findcustomer = True Then
                Dim CustomerForm As Form21 = My.Forms.Form21
                CustomerForm.Text1.Text = Punctuation(0)
                CustomerForm.Text2.Text = Punctuation(1)
                ' Calls Text2's Leave handler directly so its work on the new names runs before
                ' the form is shown.
                CustomerForm.Text2_Leave(Nothing, New System.EventArgs)
                CustomerForm.Show()
                CustomerForm.Activate()
            End If
        ElseIf j = 2 Then
            OpenCustomer()
            Dim cnFullNameTest As SQLiteConnection
            Dim sqlcommand As SQLiteCommand
            Dim findcustomer As Boolean
            cnFullNameTest = New SQLiteConnection(SQLConnectionString)
            sqlcommand = New SQLiteCommand("SELECT (FName || ' ' || Lname) AS FullName FROM " & TableString & " WHERE upper(FullName) = @name", cnFullNameTest)
            sqlcommand.Parameters.AddWithValue("@name", Trim(UCase(Text4.Text)))
            Dim ssqldatareader As SQLiteDataReader
            cnFullNameTest.Open()
            ssqldatareader = sqlcommand.ExecuteReader
            Do While ssqldatareader.Read
                findcustomer = True
                ' SqlDataReader.Read returns false when no more rows.
            Loop
            ssqldatareader.Close()
            cnFullNameTest.Close()
            If findcustomer = False Then
                Dim CustomerForm As Form21 = My.Forms.Form21
                CustomerForm.Text1.Text = Punctuation(0)
                CustomerForm.Text2.Text = Punctuation(2)
                CustomerForm.Text2_Leave(Nothing, New System.EventArgs)

                CustomerForm.Show()
                CustomerForm.Activate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Form22Loading stays True until the last step, so any ClearGrid call during loading leaves
    ''' the rows alone.
    ''' </summary>
    Private Sub Form22_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Form22Loading = True
        CenterForm(Me)
        DataGridView1.BackgroundColor = Me.BackColor
        ' The same OLE colour is used later to mark booked cells.
        DataGridView1.GridColor = ColorTranslator.FromOle(&HFFC0C0)
        DataGridView1.RowsDefaultCellStyle.BackColor = Color.Gray
        DataGridView1.ForeColor = Color.Black
        DataGridView1.RowHeadersDefaultCellStyle.BackColor = Me.BackColor
        DataGridView1.ColumnHeadersDefaultCellStyle.BackColor = Me.BackColor

        'Load Left Head Combo
        OpenEmployee()
        Dim sqlconnect As New SQLiteConnection(SQLConnectionString)
        Dim sqlcommand As New SQLiteCommand(SqlCommandString, sqlconnect)

        Dim ssqldatareader As SQLiteDataReader
        sqlconnect.Open()
        ssqldatareader = sqlcommand.ExecuteReader
        ' BeginUpdate stops Combo1 from redrawing after each added name until EndUpdate.
        Combo1.BeginUpdate()
        Do While ssqldatareader.Read
            Combo1.Items.Add(ssqldatareader.Item("empfn") & " " & ssqldatareader.Item("empln"))

        Loop
        Combo1.EndUpdate()
        ssqldatareader.Close()
        sqlconnect.Close()

        'Load the start and end times for the grid values
        OpenAppointmentsSetup()
        sqlconnect = New SQLiteConnection(SQLConnectionString)
        sqlcommand = New SQLiteCommand(SqlCommandString, sqlconnect)
        sqlconnect.Open()
        ssqldatareader = sqlcommand.ExecuteReader
        ' Only the first setup row is used. A TimeFrom of "none" in any case gives 9:00 AM to 5:00
        ' PM. If the table has no rows, GridStartTime and GridEndTime keep their earlier values.
        Do While ssqldatareader.Read
            If Trim(LCase(ssqldatareader.Item("TimeFrom").ToString)) <> "none" Then
                GridStartTime = (ssqldatareader.Item("TimeFrom").ToString)
                GridEndTime = (ssqldatareader.Item("TimeTo").ToString)
                Exit Do 'should only be 1 record in the table and we want the first instance it will occur
            Else
                GridStartTime = "9:00 AM"
                GridEndTime = "5:00 PM"
                Exit Do
            End If
        Loop
        ssqldatareader.Close()
        sqlconnect.Close()

        ' Text1 holds the date that PopulateDayGrid reads back with CDate.
        Text1.Text = Today
        Form22Loading = False

    End Sub

    ''' <summary>
    ''' Writes the appointments for Text1's date into the grid. It expects employee-name column
    ''' headers and row headers holding times such as "9:15 AM" or "09:15 AM". Start times are
    ''' rounded down and end times up to quarter hours before they are matched to rows.
    ''' </summary>
    Private Sub PopulateDayGrid()

        Dim Cnt As Int16
        Dim FirstRow, LastRow As Int16
        Dim tmpTimeFrom, tmpTimeTo As String
        Dim tmpdatecell As String
        Dim DidMultiAppointment As Boolean

        ' Get today's values from the DB.
        Dim DateToFind As Date = CDate(Text1.Text)
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "select appointments.FromTime, appointments.FromTime1, appointments.ToTime, appointments.[Date] as Date, appointments.Name, appointments.phone, appointments.Comments as comments1, appointments.employee, employee.EmpFN, employee.EmpLN from appointments,employee where appointments.employee=employee.empnumber and Date=@date1 order by FromTime1,employee"

        Dim sqlconnect As New SQLiteConnection(SQLConnectionString)

        Dim sqlcommand As New SQLiteCommand(SqlCommandString, sqlconnect)
        ' The date is bound as a Date parameter, not spliced into the SQL text.
        sqlcommand.Parameters.AddWithValue("@date1", DateToFind)
        Dim ssqldatareader As SQLiteDataReader
        sqlconnect.Open()
        ssqldatareader = sqlcommand.ExecuteReader


        ' SQLiteDataReader.Read returns false when no more rows.
        Do While ssqldatareader.Read

            FirstRow = -1
            LastRow = -1

            ' Checks every column against the record's employee name. i is the shared variable,
            ' and it matches the columns built in InitialMonthGrid.
            For i = 0 To NumEmployees - 1
                If ssqldatareader.Item("empfn") & " " & ssqldatareader.Item("empln") = DataGridView1.Columns(i).HeaderText Then
                    tmpTimeFrom = ssqldatareader.Item("FromTime")
                    tmpTimeTo = ssqldatareader.Item("ToTime")


                    ' Expects a two-digit hour, so the minutes are characters 4-5. Minutes are
                    ' compared as text, which works for two digits. For example, "09:07 AM"
                    ' becomes "09:00 AM" and "09:38 AM" becomes "09:30 AM".
                    If Mid(tmpTimeFrom, 4, 2) <> "00" And Mid(tmpTimeFrom, 4, 2) <> "15" And Mid(tmpTimeFrom, 4, 2) <> "30" And Mid(tmpTimeFrom, 4, 2) <> "45" Then
                        If Mid(tmpTimeFrom, 4, 2) < "15" Then
                            Mid(tmpTimeFrom, 4, 2) = "00"
                        ElseIf Mid(tmpTimeFrom, 4, 2) < "30" Then
                            Mid(tmpTimeFrom, 4, 2) = "15"
                        ElseIf Mid(tmpTimeFrom, 4, 2) < "45" Then
                            Mid(tmpTimeFrom, 4, 2) = "30"
                        Else
                            Mid(tmpTimeFrom, 4, 2) = "45"
                        End If
                    End If

                    ' End times round up to the next quarter. For example, "10:20 AM" becomes
                    ' "10:30 AM". Minutes 46-59 become 45 because the hour is never advanced.
                    If Mid(tmpTimeTo, 4, 2) <> "00" And Mid(tmpTimeTo, 4, 2) <> "15" And Mid(tmpTimeTo, 4, 2) <> "30" And Mid(tmpTimeTo, 4, 2) <> "45" Then
                        If Mid(tmpTimeTo, 4, 2) < "15" Then
                            Mid(tmpTimeTo, 4, 2) = "15"
                        ElseIf Mid(tmpTimeTo, 4, 2) < "30" Then
                            Mid(tmpTimeTo, 4, 2) = "30"
                        ElseIf Mid(tmpTimeTo, 4, 2) < "45" Then
                            Mid(tmpTimeTo, 4, 2) = "45"
                        Else
                            Mid(tmpTimeTo, 4, 2) = "45"
                        End If
                    End If


                    For x As Int16 = 0 To DataGridView1.RowCount - 1
                        ' A 7-character header such as "9:15 AM" is padded to "09:15 AM" so its
                        ' hour, minutes and AM/PM sit in the same places as the appointment times.
                        If Len(DataGridView1.Rows(x).HeaderCell.Value) = 8 Then
                            tmpdatecell = DataGridView1.Rows(x).HeaderCell.Value
                        Else
                            tmpdatecell = "0" & DataGridView1.Rows(x).HeaderCell.Value
                        End If
                        ' A row matches when the hour, the last two characters (AM/PM) and the
                        ' minutes all agree.
                        If Strings.Left(tmpTimeFrom, 2) = Strings.Left(tmpdatecell, 2) And Strings.Right(tmpTimeFrom, 2) = Strings.Right(tmpdatecell, 2) Then
                            If Mid(tmpTimeFrom, 4, 2) = Mid(tmpdatecell, 4, 2) Then
                                FirstRow = x
                            End If
                        End If

                        If Strings.Left(tmpTimeTo, 2) = Strings.Left(tmpdatecell, 2) And Strings.Right(tmpTimeTo, 2) = Strings.Right(tmpdatecell, 2) Then
                            If Mid(tmpTimeTo, 4, 2) = Mid(tmpdatecell, 4, 2) Then
                                LastRow = x
                            End If
                        End If

                    Next x
                    ' FirstRow and LastRow are reset to -1 for each record. A booking that starts
                    ' before the first row or ends after the last is cut to the grid; one wholly
                    ' outside it is left undrawn.
                    If FirstRow < 0 And LastRow >= 0 Then FirstRow = 0
                    If LastRow < 0 And FirstRow >= 0 Then LastRow = DataGridView1.RowCount - 1
                    If FirstRow >= 0 And LastRow >= 0 Then
                        ' Cnt is the number of rows the booking covers. For example, FirstRow 4
                        ' and LastRow 7 give Cnt 4.
                        Cnt = LastRow - FirstRow + 1

                        For a As Int16 = FirstRow To LastRow
                            ' If any cell in the span already holds text, this booking is appended
                            ' to the earlier one instead of replacing it.
                            If Trim(DataGridView1.Item(i, a).Value) <> "" Then DidMultiAppointment = True
                        Next
                        ' Copies the grid's font into Text11 so the height taken from it matches
                        ' the grid's text.
                        Text11.Font = VB6.FontChangeName(Text11.Font, DataGridView1.Font.Name)
                        Text11.Font = VB6.FontChangeSize(Text11.Font, DataGridView1.Font.SizeInPoints)
                        Text11.Font = VB6.FontChangeBold(Text11.Font, DataGridView1.Font.Bold)
                        Text11.Font = VB6.FontChangeItalic(Text11.Font, DataGridView1.Font.Italic)
                        Text11.Font = VB6.FontChangeStrikeout(Text11.Font, DataGridView1.Font.Strikeout)
                        Text11.Font = VB6.FontChangeUnderline(Text11.Font, DataGridView1.Font.Underline)

                        ' Layout by rows covered: the first row gets the name, the second the
                        ' comments, the third "From-To", and any further rows are only coloured.
                        If DidMultiAppointment = False Then
                            DataGridView1.Rows(FirstRow).Cells(i).Value = ssqldatareader.Item("Name")
                            DataGridView1(i, FirstRow).Style.BackColor = ColorTranslator.FromOle(&HFFC0C0)
                            If Cnt > 1 Then
                                DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                                DataGridView1(i, FirstRow + 1).Style.BackColor = ColorTranslator.FromOle(&HFFC0C0)
                                Text11.Text = ssqldatareader.Item("comments1")
                                DataGridView1.Rows(FirstRow + 1).Cells(i).Value = ssqldatareader.Item("comments1")
                                ' Uses one line of the grid font's height as the least height of
                                ' the comments row. Taller rows are left unchanged.
                                NewHeight = Text11.Font.Height
                                If DataGridView1.Rows(FirstRow + 1).Height < NewHeight Then DataGridView1.Rows(FirstRow + 1).Height = NewHeight
                                If Cnt > 2 Then
                                    DataGridView1.Rows(FirstRow + 2).Cells(i).Value = ssqldatareader.Item("FromTime") & "-" & ssqldatareader.Item("ToTime")
                                    DataGridView1(i, FirstRow + 2).Style.BackColor = ColorTranslator.FromOle(&HFFC0C0)
                                    If Cnt > 3 Then
                                        For x As Int16 = FirstRow + 3 To LastRow
                                            DataGridView1(i, x).Style.BackColor = ColorTranslator.FromOle(&HFFC0C0)
                                        Next x
                                    End If
                                End If
                            End If
                        Else  ' There is already text in the box, need to include all in list.
                            ' Each earlier entry and the new one are joined with three Chr(1)
                            ' characters in the same cell.
                            DataGridView1.Rows(FirstRow).Cells(i).Value = DataGridView1(i, FirstRow).Value & Chr(1) & Chr(1) & Chr(1) & ssqldatareader.Item("Name")
                            DataGridView1(i, FirstRow).Style.BackColor = ColorTranslator.FromOle(&HFFC0C0)
                            If Cnt > 1 Then
                                DataGridView1.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                                DataGridView1(i, FirstRow + 1).Style.BackColor = ColorTranslator.FromOle(&HFFC0C0)
                                ' Text11 joins the entries with "|", while the cell joins them
                                ' with the Chr(1) separator.
                                Text11.Text = DataGridView1(i, FirstRow + 1).Value & "|" & ssqldatareader.Item("comments1")
                                DataGridView1.Rows(FirstRow + 1).Cells(i).Value = DataGridView1(i, FirstRow + 1).Value & Chr(1) & Chr(1) & Chr(1) & ssqldatareader.Item("comments1")
                                NewHeight = Text11.Font.Height
                                If DataGridView1.Rows(FirstRow + 1).Height < NewHeight Then DataGridView1.Rows(FirstRow + 1).Height = NewHeight
                                If Cnt > 2 Then
                                    DataGridView1.Rows(FirstRow + 2).Cells(i).Value = DataGridView1(i, FirstRow + 2).Value & Chr(1) & Chr(1) & Chr(1) & ssqldatareader.Item("FromTime") & "-" & ssqldatareader.Item("ToTime")
                                    DataGridView1(i, FirstRow + 2).Style.BackColor = ColorTranslator.FromOle(&HFFC0C0)
                                    If Cnt > 3 Then
                                        For x As Int16 = FirstRow + 3 To LastRow
                                            DataGridView1(i, x).Style.BackColor = ColorTranslator.FromOle(&HFFC0C0)
                                        Next x
                                    End If
                                End If
                            End If

                        End If


                    End If
                End If

                ' Runs for every column, matched or not, so the overlap flag and Text11 never
                ' carry over to the next column.
                Text11.Text = ""
                DidMultiAppointment = False
            Next i
        Loop

        ssqldatareader.Close()
        sqlconnect.Close()

        ' Turning sorting off keeps the rows in time order, so clicking a header cannot reorder
        ' them.
        For Each Column As DataGridViewColumn In DataGridView1.Columns
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        DataGridView1.AutoResizeColumns()
        DataGridView1.ClearSelection()
    End Sub

End Class
