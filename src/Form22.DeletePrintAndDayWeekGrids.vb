' Deletes one appointment picked from the form's entry fields, prints the DataGridView as a paged
' table, and builds the grid's columns and rows for a day view and a week view. Button21_Click
' checks the fields in a fixed order, looks up the employee number by full name, deletes every
' SQLite row that matches all the entered values, resets the inputs and then calls Button18_Click.
' Printing runs Button19_Click, then PrintDocument1.Print, then BeginPrint, then PrintPage once
' per page, then DrawFooter. Page 1 of PrintPage fills the form-level column arrays and the static
' header height, and nRowPos carries the row position from page to page. InitialDayGrid and
' InitialWeekGrid load either every employee or only the one named in Combo1 as columns, share
' NumEmployees and the counter i, and read GridStartTime/GridEndTime or d1/d2, which must hold
' parseable values before the call.
#Region "Import Namespaces"
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Math
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility


#End Region

Partial Friend Class Form22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of employee columns the grid builders create; it is reset to 0 on each build, and 0
    ''' means the grid is only cleared.
    ''' </summary>
    Dim NumEmployees As Int16
    ''' <summary>
    ''' Form-level loop counter used by both grid builders, so its value does not survive from one
    ''' method to another.
    ''' </summary>
    Dim i As Int16
    ''' <summary>
    ''' When True, InitialDayGrid loads every employee even if ImgOpt4 is hidden; InitialWeekGrid
    ''' never reads it.
    ''' </summary>
    Dim Form22Loading As Boolean
    ''' <summary>
    ''' Parsed with CDate by InitialDayGrid as the time of the first row, so it must hold a valid
    ''' time before that call; GridEndTime gives the last row.
    ''' </summary>
    Dim GridStartTime As String
    Dim GridEndTime As String
    ''' <summary>
    ''' Button19_Click sizes these three arrays with one slot per visible column plus slot 0 for the
    ''' row headers; page 1 of PrintPage fills them and later pages reuse them.
    ''' </summary>
    Dim oColumnLefts() As Integer
    Dim oColumnWidths() As Integer
    ''' <summary>
    ''' Holds each printed column's type so that PrintPage draws cell text only for text box
    ''' columns.
    ''' </summary>
    Dim oColumnTypes() As Object
    ' Page state of the grid print (BeginPrint, PrintPage, DrawFooter), as in Form18.
    Dim NewPage As Boolean
    ''' <summary>
    ''' Stays 1 during the first PrintPage call, which is the only call that computes the column
    ''' layout and the page total.
    ''' </summary>
    Dim nPageNo As Short
    ''' <summary>
    ''' Page total as text, set by DrawFooter on page 1 and reused by the footers of later pages.
    ''' </summary>
    Dim ToPage As String
    ''' <summary>
    ''' Sum in grid pixels of the row header width and every visible column width; it is a Short, so
    ''' the sum must stay within Short range.
    ''' </summary>
    Dim nTotalWidth As Short
    ''' <summary>
    ''' Built in BeginPrint and shared by every DrawString call in the grid print.
    ''' </summary>
    Private oStringFormat As StringFormat

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click


        Dim dateString As Date
        Dim timeString As Date
        Dim timeString2 As Date
        Dim employeenumberr As String

        ' Moves the button down one pixel, pauses briefly and moves it back to give a pressed
        ' look.
        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1

        Dim msg As String


        ' Everything below runs only when msgboxYN returns the text "vbYes"; any other answer
        ' leaves the fields and the grid unchanged.
        msg = "Are you sure you want to delete the selected appointment?" ' Define message.
        ' Display message.

        ' Deal with the fact that the user clicked


        If msgboxYN(msg, "Yes", "No", False) = "vbYes" Then

            ' A visible ImgChk1 marks the start time as AM and anything else as PM; ImgChk3 does
            ' the same for the end time.
            If ImgChk1.Visible = True Then
                If IsDate(Text2.Text & ":" & Text7.Text & " AM") Then timeString = CDate(Text2.Text & ":" & Text7.Text & " AM")
            Else
                If IsDate(Text2.Text & ":" & Text7.Text & " PM") Then timeString = CDate(Text2.Text & ":" & Text7.Text & " PM")
            End If

            If ImgChk3.Visible = True Then
                If IsDate(Text9.Text & ":" & Text8.Text & " AM") Then timeString2 = CDate(Text9.Text & ":" & Text8.Text & " AM")
            Else
                If IsDate(Text9.Text & ":" & Text8.Text & " PM") Then timeString2 = CDate(Text9.Text & ":" & Text8.Text & " PM")
            End If

            ' The checks run in order and the first one that fails shows its message and stops, so
            ' the date, start, end, name, phone and comment are each checked only after the fields
            ' before them pass.
            If Not IsDate(Text1.Text) Then
                MsgBox("Please enter a date here", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text1.Text = ""
                Text1.Focus()
            ElseIf Trim(Text2.Text) = "" Then
                MsgBox("Please put a proper time here or click on an existing appointment first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text2.Focus()
            ElseIf IsNumeric(Strings.Left(Text2.Text, 2)) AndAlso CDbl(Strings.Left(Text2.Text, 2)) < 6 And ImgChk1.Visible = True Then
                MsgBox("The earliest time needs to be 6am.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text2.Text = ""
                Text2.Focus()
            ElseIf Len(Text2.Text) > 2 OrElse Not IsNumeric(Text2.Text) OrElse Text2.Text > 24 OrElse Text2.Text < 0 Then
                MsgBox("Please put a proper time here or click on an existing appointment first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text2.Text = ""
                Text2.Focus()
            ElseIf Trim(Text7.Text) = "" Then
                MsgBox("Please put a proper time here or click on an existing appointment first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text7.Focus()
            ElseIf Len(Text7.Text) > 2 OrElse Not IsNumeric(Text7.Text) OrElse Text7.Text > 59 OrElse Text7.Text < 0 Then
                MsgBox("Please put a proper time here or click on an existing appointment first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text7.Text = ""
                Text7.Focus()
            ElseIf ImgChk1.Visible = ImgChk2.Visible Then
                MsgBox("Please select AM or PM for the appointment starting time", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            ElseIf Trim(Text9.Text) = "" Then
                MsgBox("Please put a proper time here or click on an existing appointment first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text9.Focus()
            ElseIf IsNumeric(Strings.Left(Text9.Text, 2)) AndAlso CDbl(Strings.Left(Text9.Text, 2)) < 6 And ImgChk3.Visible = True Then
                MsgBox("The latest time needs to be 12am.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text9.Text = ""
                Text9.Focus()
            ElseIf Len(Text9.Text) > 2 OrElse Not IsNumeric(Text9.Text) OrElse Text9.Text > 24 OrElse Text9.Text < 0 Then
                MsgBox("Please put a proper time here", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text9.Text = ""
                Text9.Focus()
            ElseIf Trim(Text8.Text) = "" Then
                MsgBox("Please put a proper time here or click on an existing appointment first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text8.Focus()
            ElseIf Len(Text8.Text) > 2 OrElse Not IsNumeric(Text8.Text) OrElse Text8.Text > 59 OrElse Text8.Text < 0 Then
                MsgBox("Please put a proper time here or click on an existing appointment first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text8.Text = ""
                Text8.Focus()
            ElseIf ImgChk3.Visible = ImgChk4.Visible Then
                MsgBox("Please select AM or PM for the appointment starting time", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
            ElseIf Trim(Text4.Text) = "" Then
                MsgBox("Please put a name here or click on an existing appointment first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text4.Text = ""
                Text4.Focus()
            ElseIf Trim(Text6.Text) = "" Then
                MsgBox("Please put a phone number here or click on an existing appointment first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text6.Text = ""
                Text6.Focus()
            ElseIf Trim(Text5.Text) = "" Then
                MsgBox("Please put a comment here or click on an existing appointment first", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Text5.Text = ""
                Text5.Focus()
            Else

                ' The query below uses TableString as it stands after OpenEmployee() has run.
                OpenEmployee()

                Dim conn As New SQLiteConnection(SQLConnectionString)

                ' Matches the stored first and last names joined by one space against the trimmed
                ' Combo1 text, so "Ann Lee" must match exactly.
                Dim command As New SQLiteCommand( _
                "SELECT (empfn || ' ' || empln) AS FullName, empnumber FROM " & TableString & " WHERE FullName = @empname", conn)
                command.Parameters.AddWithValue("@empname", Trim(Combo1.Text))

                conn.Open()

                Dim picturereader As SQLiteDataReader = command.ExecuteReader()

                ' If several employees share that full name, the number from the last row read is
                ' kept.
                Do While picturereader.Read()

                    employeenumberr = CStr(picturereader.Item("empnumber"))


                Loop
                picturereader.Close()
                conn.Close()

                ' The date is bound to the DELETE as a Date parameter, not as the typed text.
                dateString = CDate(Text1.Text)

                ' employeenumberr stays Nothing when no employee matched; VB's <> treats Nothing
                ' as "", so that case falls to the error branch.
                If employeenumberr <> "" Then

                    OpenAppointments()

                    Dim conn4 As New SQLiteConnection(SQLConnectionString)

                    Dim command4 As New SQLiteCommand( _
                        SqlCommandString, conn4)


                    conn4.Open()


                    ' The four branches differ only in the AM/PM suffix. FromTime and ToTime are
                    ' compared as the exact typed text plus the suffix: "09", "30" and AM give
                    ' "09:30 AM", which is a different string from "9:30 AM".
                    If ImgChk1.Visible = True Then
                        If ImgChk3.Visible = True Then
                            ' All seven values must match, and every matching row is removed, so
                            ' identical duplicate appointments are deleted together; when no row
                            ' matches, nothing is deleted and no message appears.
                            Dim command4a As New SQLiteCommand( _
                           "DELETE FROM " & TableString & " WHERE [Date] = @date1 and Name = @Text4 and phone = @Text6 and Comments = @Text5 and employee = @Employee1 and FromTime = @FromTime and ToTime = @ToTime", conn4)


                            command4a.Parameters.AddWithValue("@date1", dateString)
                            command4a.Parameters.AddWithValue("@Text4", Trim(Text4.Text))
                            command4a.Parameters.AddWithValue("@Text6", Trim(Text6.Text))
                            command4a.Parameters.AddWithValue("@Text5", Trim(Text5.Text))
                            command4a.Parameters.AddWithValue("@Employee1", employeenumberr)
                            command4a.Parameters.AddWithValue("@FromTime", Text2.Text & ":" & Text7.Text & " AM")
                            command4a.Parameters.AddWithValue("@ToTime", Text9.Text & ":" & Text8.Text & " AM")

                            command4a.ExecuteNonQuery()


                        Else
                            Dim command4a As New SQLiteCommand( _
                           "DELETE FROM " & TableString & " WHERE [Date] = @date1 and Name = @Text4 and phone = @Text6 and Comments = @Text5 and employee = @Employee1 and FromTime = @FromTime and ToTime = @ToTime", conn4)


                            command4a.Parameters.AddWithValue("@date1", dateString)
                            command4a.Parameters.AddWithValue("@Text4", Trim(Text4.Text))
                            command4a.Parameters.AddWithValue("@Text6", Trim(Text6.Text))
                            command4a.Parameters.AddWithValue("@Text5", Trim(Text5.Text))
                            command4a.Parameters.AddWithValue("@Employee1", employeenumberr)
                            command4a.Parameters.AddWithValue("@FromTime", Text2.Text & ":" & Text7.Text & " AM")
                            command4a.Parameters.AddWithValue("@ToTime", Text9.Text & ":" & Text8.Text & " PM")

                            command4a.ExecuteNonQuery()

                        End If

                    Else
                        If ImgChk3.Visible = True Then
                            Dim command4a As New SQLiteCommand( _
                           "DELETE FROM " & TableString & " WHERE [Date] = @date1 and Name = @Text4 and phone = @Text6 and Comments = @Text5 and employee = @Employee1 and FromTime = @FromTime and ToTime = @ToTime", conn4)


                            command4a.Parameters.AddWithValue("@date1", dateString)
                            command4a.Parameters.AddWithValue("@Text4", Trim(Text4.Text))
                            command4a.Parameters.AddWithValue("@Text6", Trim(Text6.Text))
                            command4a.Parameters.AddWithValue("@Text5", Trim(Text5.Text))
                            command4a.Parameters.AddWithValue("@Employee1", employeenumberr)
                            command4a.Parameters.AddWithValue("@FromTime", Text2.Text & ":" & Text7.Text & " PM")
                            command4a.Parameters.AddWithValue("@ToTime", Text9.Text & ":" & Text8.Text & " AM")

                            command4a.ExecuteNonQuery()


                        Else
                            Dim command4a As New SQLiteCommand( _
                           "DELETE FROM " & TableString & " WHERE [Date] = @date1 and Name = @Text4 and phone = @Text6 and Comments = @Text5 and employee = @Employee1 and FromTime = @FromTime and ToTime = @ToTime", conn4)


                            command4a.Parameters.AddWithValue("@date1", dateString)
                            command4a.Parameters.AddWithValue("@Text4", Trim(Text4.Text))
                            command4a.Parameters.AddWithValue("@Text6", Trim(Text6.Text))
                            command4a.Parameters.AddWithValue("@Text5", Trim(Text5.Text))
                            command4a.Parameters.AddWithValue("@Employee1", employeenumberr)
                            command4a.Parameters.AddWithValue("@FromTime", Text2.Text & ":" & Text7.Text & " PM")
                            command4a.Parameters.AddWithValue("@ToTime", Text9.Text & ":" & Text8.Text & " PM")

                            command4a.ExecuteNonQuery()

                        End If
                    End If

                    conn4.Close()
                ' The grid is cleared and the inputs are reset only after a delete was attempted
                ' for a known employee.
                ClearGrid()

                ' Resets the option images to their starting state; with ImgOpt4 shown, the grid
                ' builders load every employee.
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
                ' Both the AM and PM boxes are left unticked, so the next delete fails the
                ' exactly-one check until the user ticks one.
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


            Else
                ' This branch leaves the date, time and text fields as they are, so the user can
                ' correct only the employee.
                MsgBox("Please input a valid employee name here.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error")
                Combo1.Text = "Select Employee"
                Combo1.Focus()
            End If

            End If

            ' Runs after every Yes answer, including when a check failed or no employee matched.
            Button18_Click(Button18, New System.EventArgs())
        End If

    End Sub

    Private Sub Button19_Click(sender As System.Object, e As System.EventArgs) Handles Button19.Click

        Dim iTotalColumns As Integer
        Dim col As DataGridViewColumn

        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1

        ' The next lines give PrintDocument1 the same printer as SharePrinter and give that
        ' printer the grid's font name and size.
        ReportsPrintSet()

        With PrintDocument1
            .PrinterSettings.PrinterName = SharePrinter.Printer.DeviceName
        End With

        Dim lTempFont As System.Drawing.Font = SharePrinter.Printer.Font

        SharePrinter.Printer.Font = VB6.FontChangeName(SharePrinter.Printer.Font, DataGridView1.Font.Name)
        SharePrinter.Printer.Font = VB6.FontChangeSize(SharePrinter.Printer.Font, DataGridView1.Font.SizeInPoints)
        lTempFont = Nothing

        iTotalColumns = 0
        ' Counts only the visible columns because hidden columns are neither measured nor printed.
        For Each col In DataGridView1.Columns
            If col.Visible Then
                iTotalColumns += 1
            End If
        Next

        ' ReDim n creates slots 0 to n, so 4 visible employee columns give 5 slots, with slot 0
        ' for the row headers.
        ReDim oColumnLefts(iTotalColumns)
        ReDim oColumnWidths(iTotalColumns)
        ReDim oColumnTypes(iTotalColumns)

        ' Print raises BeginPrint and then PrintPage for each page before it returns, and EndDoc
        ' follows.
        PrintDocument1.Print()
        SharePrinter.Printer.EndDoc()

    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Dim oColumn As DataGridViewColumn
        ' Text is left aligned, centred vertically in its cell, and cut with an ellipsis when too
        ' long.
        oStringFormat = New StringFormat
        oStringFormat.Alignment = StringAlignment.Near
        oStringFormat.LineAlignment = StringAlignment.Center
        oStringFormat.Trimming = StringTrimming.EllipsisCharacter
        ' The time (or date) labels are the row headers, so their width is the first printed
        ' column; PrintPage scales every column by its share of this total.
        nTotalWidth = DataGridView1.RowHeadersWidth
        ' Only visible columns add to the total, which matches the columns PrintPage lays out.
        For Each oColumn In DataGridView1.Columns
            If oColumn.Visible = True Then nTotalWidth = nTotalWidth + oColumn.Width
        Next
        ' Resetting the page, header flag and row position here lets a second print start again at
        ' row 0.
        nPageNo = 1
        NewPage = True
        nRowPos = 0
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono prints text in points whatever the page unit; points scaled to 1/100 inch keep text and lines together.
        e.Graphics.PageUnit = GraphicsUnit.Point
        e.Graphics.ScaleTransform(0.72F, 0.72F)
        Dim oColumn As DataGridViewColumn
        Dim oRow As DataGridViewRow
        Dim oCell As DataGridViewCell
        ' MarginBounds is in hundredths of an inch, which is the unit the transform above gives,
        ' so margins serve directly as drawing coordinates.
        Dim nTop As Integer = e.MarginBounds.Top
        Dim nLeft As Integer = e.MarginBounds.Left
        Dim c As Short
        Dim nWidth As Integer
        Dim nHeight As Integer
        Dim sValue As String
        ' Kept from page 1, like the column arrays that Button19_Click sized. All text is drawn in
        ' the grid's font, which Button19_Click also gives the printer.
        Static h As Short

        ' The layout is computed only on page 1; later pages reuse the arrays and the static
        ' header height h.
        If nPageNo = 1 Then
            ' Slot 0 of the arrays is the row header column; the visible grid columns follow.
            nWidth = CInt(Floor(DataGridView1.RowHeadersWidth * (e.MarginBounds.Width / nTotalWidth)))
            oColumnLefts(0) = nLeft
            oColumnWidths(0) = nWidth
            oColumnTypes(0) = GetType(DataGridViewRowHeaderCell)
            nLeft += nWidth
            c = 1
            ' h starts at 0 for each print; with no visible columns it stays 0 and each row's own
            ' height is used.
            h = 0
            For Each oColumn In DataGridView1.Columns
                If oColumn.Visible = True Then
                    ' Each column gets its share of the margin width: with width 650, total 1000
                    ' and a 250-pixel column, Floor(162.5) gives 162. Floor keeps the sum within
                    ' the margins.
                    nWidth = CInt(Floor(oColumn.Width * (e.MarginBounds.Width / nTotalWidth)))
                    ' The tallest header (an employee name may wrap) sets the header height.
                    h = Max(h, CShort(e.Graphics.MeasureString(oColumn.HeaderText, DataGridView1.Font, nWidth).Height) + 11)
                    oColumnLefts(c) = nLeft
                    oColumnWidths(c) = nWidth
                    oColumnTypes(c) = oColumn.GetType
                    nLeft += nWidth
                    c += 1
                End If
            Next
        End If
        ' The grid has no new-row placeholder, so every row is printed.
        Do While nRowPos < DataGridView1.Rows.Count
            ' nRowPos is not reset here, so each call continues at the first row not yet printed.
            oRow = DataGridView1.Rows(nRowPos)
            ' A row keeps the height it has on screen when that is taller (appointments with
            ' several lines of text).
            nHeight = Max(CInt(h), oRow.Height)

            ' The header row opens each page; a later row that would cross the bottom margin ends
            ' the page and is printed first on the next one.
            If NewPage Then
                ' The header row is drawn at the top margin, and the current row is then drawn
                ' below it without a fit test, so each page always carries at least one row.
                nTop = e.MarginBounds.Top
                e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(oColumnLefts(0), nTop, oColumnWidths(0), h))
                e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(0), nTop, oColumnWidths(0), h))
                c = 1
                For Each oColumn In DataGridView1.Columns
                    If oColumn.Visible = True Then
                        e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(oColumnLefts(c), nTop, oColumnWidths(c), h))
                        e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(c), nTop, oColumnWidths(c), h))
                        e.Graphics.DrawString(oColumn.HeaderText, DataGridView1.Font, Brushes.Black, New RectangleF(oColumnLefts(c), nTop, oColumnWidths(c), h), oStringFormat)
                        c += 1
                    End If
                Next
                NewPage = False
                ' Rows start below the header, which has height h.
                nTop += h
            ElseIf nTop + nHeight >= e.MarginBounds.Height + e.MarginBounds.Top Then
                ' nRowPos is not advanced, so the row that did not fit is the first row printed on
                ' the next page; DrawFooter receives the count of rows printed so far.
                DrawFooter(e, nRowPos)
                NewPage = True
                nPageNo = nPageNo + 1
                e.HasMorePages = True
                Exit Sub
            End If

            ' Row header: the time of the slot, or the date in the week and month views.
            If oRow.HeaderCell.Value Is Nothing Then sValue = "" Else sValue = oRow.HeaderCell.Value.ToString
            e.Graphics.FillRectangle(New SolidBrush(Drawing.Color.LightGray), New Rectangle(oColumnLefts(0), nTop, oColumnWidths(0), nHeight))
            e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(0), nTop, oColumnWidths(0), nHeight))
            e.Graphics.DrawString(sValue, DataGridView1.Font, Brushes.Black, New RectangleF(oColumnLefts(0), nTop, oColumnWidths(0), nHeight), oStringFormat)

            c = 1
            ' Cells are visited in column order, as the columns were on page 1, so counting only
            ' visible cells keeps c in step with oColumnLefts(c).
            For Each oCell In oRow.Cells
                If oCell.Visible = True Then
                    ' Both Nothing and DBNull print as blank cells.
                    If oCell.Value Is Nothing OrElse oCell.Value Is System.DBNull.Value Then
                        sValue = ""
                    Else
                        sValue = oCell.Value.ToString
                    End If
                    ' Booked slots carry their own back colour; it is printed so an
                    ' appointment's whole time span shows on paper.
                    If Not oCell.Style.BackColor.IsEmpty Then e.Graphics.FillRectangle(New SolidBrush(oCell.Style.BackColor), New Rectangle(oColumnLefts(c), nTop, oColumnWidths(c), nHeight))
                    ' Columns created by setting ColumnCount are DataGridViewTextBoxColumn, so the
                    ' employee columns show their text.
                    If oColumnTypes(c) Is GetType(DataGridViewTextBoxColumn) Then
                        e.Graphics.DrawString(sValue, DataGridView1.Font, Brushes.Black, New RectangleF(oColumnLefts(c), nTop, oColumnWidths(c), nHeight), oStringFormat)
                    End If
                    ' The border is drawn after the fill and the text so that it stays on top.
                    e.Graphics.DrawRectangle(Pens.Black, New Rectangle(oColumnLefts(c), nTop, oColumnWidths(c), nHeight))
                    c += 1
                End If
            Next
            nTop += nHeight
            nRowPos = nRowPos + 1
        Loop

        ' nRowPos equals the row count here, so a grid that fits on page 1 gets a total of 1.
        DrawFooter(e, nRowPos)

        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' RowsPerPage receives nRowPos, which on page 1 equals the number of rows that fitted on that
    ''' page.
    ''' </summary>
    Private Sub DrawFooter(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal RowsPerPage As Integer)
        Dim sPageNo As String

        ' The page total is worked out on page 1 from the rows that fitted on it.
        If nPageNo = 1 Then
            ' With 37 rows and 15 on page 1, Ceiling(37 / 15) gives "3". This assumes every page
            ' holds as many rows as page 1, and Max(..., 1) avoids dividing by zero.
            ToPage = Ceiling(DataGridView1.Rows.Count / Max(RowsPerPage, 1)).ToString
        End If

        ' Produces text such as "2 of 3".
        sPageNo = nPageNo.ToString & " of " & ToPage

        ' The date and time go at the left under the margin, the page number centred below them.
        e.Graphics.DrawString(Now.ToLongDateString & " " & Now.ToShortTimeString, DataGridView1.Font, Brushes.Black, e.MarginBounds.Left, e.MarginBounds.Top + e.MarginBounds.Height + 7)
        ' Both lines are drawn below the bottom margin, 7 and 31 hundredths of an inch down. The
        ' page number's x position is left + (width - text width) / 2. The date and time come from
        ' Now when each page is drawn.
        e.Graphics.DrawString(sPageNo, DataGridView1.Font, Brushes.Black, e.MarginBounds.Left + (e.MarginBounds.Width - e.Graphics.MeasureString(sPageNo, DataGridView1.Font, e.MarginBounds.Width).Width) / 2, e.MarginBounds.Top + e.MarginBounds.Height + 31)
    End Sub

    ''' <summary>
    ''' Builds the day view: one column per employee and one row per 15-minute slot from
    ''' GridStartTime through GridEndTime.
    ''' </summary>
    Private Sub InitialDayGrid()

        Dim strName() As String
        NumEmployees = 0

        'find out names of employees
        If ImgOpt4.Visible = True Or Form22Loading = True Then


            ' find out how many employees you get
            OpenEmployee()

            ' SqlCommandString's result must contain empfn and empln columns for the name loop
            ' below.
            Dim conn As New SQLiteConnection(SQLConnectionString)


            Dim command As New SQLiteCommand( _
                SqlCommandString, conn)

            Dim commandA As New SQLiteCommand("SELECT COUNT(*) FROM " & TableString, conn)

            conn.Open()

            ' The reader is opened before the count query runs; the count sizes the name array,
            ' and the reader then fills it one row at a time.
            Dim reader As SQLiteDataReader = command.ExecuteReader()

            NumEmployees = CShort(commandA.ExecuteScalar())

            ' With a count of 0, strName is never allocated, and the grid is only cleared.
            If NumEmployees > 0 Then

                ReDim strName(NumEmployees - 1)
                i = -1
                Do While reader.Read()
                    i += 1

                    ' Builds each name as first name, space, last name, the same form that the
                    ' Combo1 lookup matches.
                    strName(i) = reader.Item("empfn") & " " & reader.Item("empln")

                Loop

            End If

            reader.Close()
            conn.Close()

        Else

            ' Single-employee mode: only the employee named in Combo1 becomes a column, and
            ' NumEmployees stays 0 if no name matches.
            OpenEmployee()

            Dim conn As New SQLiteConnection(SQLConnectionString)

            Dim command As New SQLiteCommand( _
            "SELECT (empfn || ' ' || empln) AS FullName, empnumber FROM " & TableString & " WHERE FullName = @empname", conn)
            command.Parameters.AddWithValue("@empname", Trim(Combo1.Text))

            conn.Open()

            Dim picturereader As SQLiteDataReader = command.ExecuteReader()

            Do While picturereader.Read()
                ' Duplicate matches still give one column, holding the name from the last matching
                ' row.
                NumEmployees = 1

                ReDim strName(NumEmployees - 1)
                strName(0) = CStr(picturereader.Item("FullName"))

            Loop
            picturereader.Close()
            conn.Close()

        End If

        ' The old grid is cleared before the new columns and rows are added.
        ClearGrid()

        If NumEmployees > 0 Then

            With Me.DataGridView1
                'IMPORTANT: Add the column count property here, rather at design time, so all is created same always '
                Me.DataGridView1.ColumnCount = NumEmployees

                ' Column i takes strName(i), so columns follow the order of the reader's rows.
                For i = 0 To NumEmployees - 1
                    Me.DataGridView1.Columns(i).HeaderText = strName(i)
                Next

                Dim StartTime As Date = CDate(GridStartTime)
                Dim EndTime As Date = CDate(GridEndTime)

                Dim employeetimesec As Int16

                ' The slot count is the number of 15-minute steps: 8:00 AM to 6:00 PM is 600
                ' minutes, giving 40. CShort rounds a part step to the nearest whole number, and
                ' an end before the start gives a negative count and no rows.
                employeetimesec = CShort((EndTime - StartTime).TotalMinutes / 15)

                ' The loop runs from 0 to the count inclusive, so 40 steps add 41 rows, from 8:00
                ' AM through 6:00 PM.
                For i = 0 To employeetimesec
                    .Rows.Add()
                Next

                Dim timeString As Date = CDate(GridStartTime)

                ' Update the header cell value.
                For i = 0 To employeetimesec
                    ' Labels each row with its slot time, such as "8:15 AM", and moves 15 minutes
                    ' on for the next row.
                    .Rows(i).HeaderCell.Value = timeString.ToString("h:mm tt")
                    timeString = timeString.AddMinutes(15)
                Next

                ' Fits the row header width to the longest time label and the columns to their
                ' contents.
                .AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
                .AutoResizeColumns()

            End With
        End If

    End Sub

    ''' <summary>
    ''' Builds the week view: one column per employee and one row per day from d1 through d2.
    ''' </summary>
    Private Sub InitialWeekGrid()

        Dim strName() As String
        Dim DayIndex As Short
        NumEmployees = 0

        'find out names of employees
        If ImgOpt4.Visible = True Then

            ' find out how many employees you get
            OpenEmployee()

            ' Only ImgOpt4 selects all employees here; Form22Loading is not consulted.
            Dim conn As New SQLiteConnection(SQLConnectionString)


            Dim command As New SQLiteCommand( _
                SqlCommandString, conn)

            Dim commandA As New SQLiteCommand("SELECT COUNT(*) FROM " & TableString, conn)

            conn.Open()

            Dim reader As SQLiteDataReader = command.ExecuteReader()

            NumEmployees = CShort(commandA.ExecuteScalar())

            If NumEmployees > 0 Then

                ReDim strName(NumEmployees - 1)
                i = -1
                Do While reader.Read()
                    i += 1

                    strName(i) = reader.Item("empfn") & " " & reader.Item("empln")

                Loop
            End If

            reader.Close()
            conn.Close()

        Else

            ' If Combo1 matches no employee, the grid is cleared and left without columns.
            OpenEmployee()

            Dim conn As New SQLiteConnection(SQLConnectionString)

            Dim command As New SQLiteCommand( _
            "SELECT (empfn || ' ' || empln) AS FullName, empnumber FROM " & TableString & " WHERE FullName = @empname", conn)
            command.Parameters.AddWithValue("@empname", Trim(Combo1.Text))

            conn.Open()

            Dim picturereader As SQLiteDataReader = command.ExecuteReader()

            Do While picturereader.Read()
                NumEmployees = 1

                ReDim strName(NumEmployees - 1)
                strName(0) = CStr(picturereader.Item("FullName"))

            Loop
            picturereader.Close()
            conn.Close()

        End If

        ' The old grid is cleared before the new columns and rows are added.
        ClearGrid()

        If NumEmployees > 0 Then

            With Me.DataGridView1
                'IMPORTANT: Add the column count property here, rather at design time, so all is created same always '
                Me.DataGridView1.ColumnCount = NumEmployees

                For i = 0 To (NumEmployees - 1)
                    Me.DataGridView1.Columns(i).HeaderText = strName(i)
                Next

                Dim daysinweek As Int16

                ' The day count is the whole-day difference of the OLE dates: a Monday d1 and a
                ' Sunday d2 give 6. CShort rounds when the times of day differ.
                daysinweek = CShort((d2.ToOADate - d1.ToOADate))

                ' From 0 to the difference inclusive, so 6 gives 7 rows, one per day.
                For DayIndex = 0 To daysinweek
                    .Rows.Add()

                    ' The Date is turned into text by VB's implicit conversion, so the row label
                    ' follows the current culture's date format.
                    Dim timeString As String = Date.FromOADate(d1.ToOADate + DayIndex)
                    .Rows(DayIndex).HeaderCell.Value = timeString
                Next


                .AutoResizeRowHeadersWidth(DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders)
                .AutoResizeColumns()

            End With

        End If

    End Sub


End Class
