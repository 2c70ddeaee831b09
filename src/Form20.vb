' Builds a plain-text pay statement for one employee over a date range, shows it in Text5, and
' lets the user print it or clear the form. The calculate handler runs the employee-number leave
' handler to fill in the name. It then reads the employee's pay flags, rate and three deductions.
' From there it adds hourly pay from time clock rows and commission from invoice, cross and
' inventory rows. Most sources are read by opening a new connection on the shared
' SQLConnectionString and SqlCommandString right after the matching Open call sets them. Two
' hidden month calendars fill the from and to date boxes.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility.VB6
Friend Class Form20
    Dim q1 As String
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        ' Moving the button down one unit, pausing, then moving it back gives a pressed look;
        ' every button handler here opens with the same three steps.
        Button22.Top = Button22.Top + 1
        Call Pause(0.04)
        Button22.Top = Button22.Top - 1

        ' Printer settings are prepared first, then the whole report in Text5 goes out as a single
        ' print job that EndDoc closes.
        Call ReportsPrintSet()
        SharePrinter.Printer.Print(Text5.Text)
        SharePrinter.Printer.EndDoc()
        ' The clear handler is run directly after printing, so the inputs, work lists and report
        ' are reset for the next employee.
        Button23_Click(Button23, New System.EventArgs())
    End Sub


    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Button24.Top = Button24.Top + 1
        Call Pause(0.04)
        Button24.Top = Button24.Top - 1

        ' Closes this form and brings Form1 back to the front.
        Me.Close()
        Call Form1.Show()
        Call Form1.Activate()
    End Sub


    ''' <summary>
    ''' Computes hourly pay, commission, gross and net pay for the employee number in Text3 between
    ''' the dates in Text1 and Text2, both inclusive, and writes it all into Text5. Each pay section
    ''' runs only when the employee's own flag asks for it. A detailed table of sold lines follows
    ''' whenever commission applies.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim hourly As Boolean
        Dim commision As Boolean
        Dim deduction1 As Double
        Dim deduction2 As Double
        Dim deduction3 As Double
        Dim deductions As String
        Dim payrate As Single
        Dim i As Short
        Dim y As Short
        Dim mC11 As Short
        Dim mC12 As Short
        Dim mC13 As Short
        Dim mC14 As Short
        Dim mC15 As Short
        Dim i2 As Integer
        Dim total1 As Single
        Dim total2 As Single
        Button21.Top = Button21.Top + 1
        Call Pause(0.04)
        Button21.Top = Button21.Top - 1

        ' The wait cursor is reset at the end of the handler, and also in the Catch below if the
        ' employee read fails.
        Me.Cursor = Cursors.WaitCursor
        ' Running the leave handler here fills Text4 with the employee's full name before the
        ' report needs it. The hourly section requires Text4 to be non-empty, and the line table
        ' matches sellers by that name.
        Call Text3_Leave(Text3, New System.EventArgs())
        Dim volum As Single 'This represents the gather commission
        Dim volumtotal As Single
        Dim hoursworked As Single

        ' volum is the running commission total. It and the two flags start cleared, so a failed
        ' validation or an unknown employee leaves both pay sections and the totals block skipped.
        volum = 0
        ' The four lists are scratch space for commission: invoice ids in List2, prices in List3
        ' and item ids in List4 (parallel), and item classes in List5.
        List2.Items.Clear()
        List3.Items.Clear()
        List4.Items.Clear()
        List5.Items.Clear()
        hourly = False
        commision = False

        ' The command below is built from whatever connection and command strings OpenEmployee
        ' leaves in the shared variables, so that call must come first.
        OpenEmployee()
        Dim DBConnection As New SQLiteConnection(SQLConnectionString)
        Dim DBCommand As New SQLiteCommand(SqlCommandString, DBConnection)
        Dim DBReader As SQLiteDataReader

        ' Checks run in order and stop at the first failure, putting focus on the box to correct.
        ' A from date later than the to date is rejected, while equal dates give a one-day period.
        If Not IsDate(Text1.Text) Then
            MsgBox("Please enter a date here", MsgBoxStyle.Critical, "Error")
            Text1.Focus()
        ElseIf Not IsDate(Text2.Text) Then
            MsgBox("Please enter a date here", MsgBoxStyle.Critical, "Error")
            Text2.Focus()
        ElseIf Trim(Text3.Text) = "" Then
            MsgBox("Please enter an employee number!", MsgBoxStyle.Critical, "Error")
            Text3.Focus()
        ElseIf CDate(Text1.Text) > CDate(Text2.Text) Then
            MsgBox("Please make sure ""from date"" is earlier date than ""to date""", MsgBoxStyle.Critical, "Error")
            Text1.Focus()
        Else

            DBConnection.Open()
            DBReader = DBCommand.ExecuteReader()
            Try
            ' Scans the employee rows in code. The number match ignores case and surrounding
            ' spaces, and the first match wins. If no row matches, hourly and commision stay False
            ' and only the header is written.
            While DBReader.Read()

                If Trim(UCase(Text3.Text)) = Trim(UCase(DBReader("empnumber").ToString())) Then
                    hourly = CBool(DBReader("hourly").ToString())
                    commision = CBool(DBReader("commision").ToString())
                    payrate = CSng(DBReader("payrate").ToString())
                    ' Report text for the deductions: each of the three amounts is preceded by " -
                    ' " and the value of sign, in the order deduction1, deduction2, deduction3.
                    deductions = " - " & sign & DBReader("deduction1").ToString() & " - " & sign & DBReader("deduction2").ToString() & " - " & sign & DBReader("deduction3").ToString()
                    deduction1 = CDbl(DBReader("deduction1").ToString())
                    deduction2 = CDbl(DBReader("deduction2").ToString())
                    deduction3 = CDbl(DBReader("deduction3").ToString())
                    Exit While
                End If
            End While
            Catch
                ' The cursor is restored before the error is rethrown to the caller. Finally
                ' closes the reader and connection on both the normal and the error path.
                Me.Cursor = Cursors.Default
                Throw
            Finally
                DBReader.Close()
                DBConnection.Close()
            End Try

            Dim mF1 As Date
            Dim mF2 As Date
            ' mF1 and mF2 hold the period bounds; both texts were already checked by IsDate above.
            mF1 = CType(Text1.Text, Date)
            mF2 = CType(Text2.Text, Date)
            Dim month1 As Short
            Dim month2 As Short
            Dim month3 As Short
            Dim day1 As Short
            Dim day2 As Short
            Dim day3 As Short
            Dim year1 As Short
            Dim year2 As Short
            Dim year3 As Short
            '''''DATE/TIME ROUTINE
            Dim DateFIter As Boolean
            Dim DateFIter2 As Boolean
            Dim q As Short
            Dim hourF1 As Short
            Dim hourF2 As Short
            Dim hourF3 As Short
            Dim hourF4 As Short
            Dim mLen As Short
            Dim hourF5 As Short
            Dim hourF6 As Short
            ' Assigning rather than appending here discards any previous report before the header
            ' lines are written.
            Text5.Text = "Employee Name: " & Text4.Text & vbCrLf
            Text5.Text = Text5.Text & "Employee Number: " & Text3.Text & vbCrLf
            Text5.Text = Text5.Text & "Pay Period : From " & mF1 & " To " & mF2 & vbCrLf
            ' Hourly pay needs both a resolved name in Text4 and the employee's hourly flag.
            If Len(Text4.Text) > 0 And hourly = True Then
                OpenTimeClock()
                Dim TimeclockDBConnection As New SQLiteConnection(SQLConnectionString)
                Dim TimeclockDBCommand As New SQLiteCommand(SqlCommandString, TimeclockDBConnection)
                TimeclockDBConnection.Open()
                DBReader = TimeclockDBCommand.ExecuteReader()

                ' Each time clock row for this employee whose date falls inside the period adds
                ' its worked minutes to volumtotal.
                While DBReader.Read()
                    DateFIter = False
                    DateFIter2 = False
                    ' Like the employee lookup above, this match ignores case and surrounding
                    ' spaces.
                    If Trim(UCase(DBReader("empnumber").ToString())) = Trim(UCase(Text3.Text)) Then
                        ' The row's date is parsed and split into month, day and year, then
                        ' compared field by field against both period bounds.
                        month3 = CShort(Month(CDate(DBReader("Date").ToString())))
                        day3 = CShort(DateAndTime.Day(CDate(DBReader("Date").ToString())))
                        year3 = CShort(Year(CDate(DBReader("Date").ToString())))
                        month1 = CShort(Month(mF1))
                        day1 = CShort(DateAndTime.Day(mF1))
                        year1 = CShort(Year(mF1))
                        month2 = CShort(Month(mF2))
                        day2 = CShort(DateAndTime.Day(mF2))
                        year2 = CShort(Year(mF2))
                        ' DateFIter becomes True when the row date is on or after the from date.
                        ' The year decides first, then the month, then the day, and an equal day
                        ' counts as inside.
                        If year3 < year1 Then
                            DateFIter = False

                        ElseIf year3 > year1 Then
                            DateFIter = True
                        Else
                            If month3 < month1 Then
                                DateFIter = False
                            ElseIf month3 > month1 Then
                                DateFIter = True
                            Else
                                If day3 < day1 Then
                                    DateFIter = False
                                ElseIf day3 > day1 Then
                                    DateFIter = True
                                Else
                                    DateFIter = True
                                End If
                            End If
                        End If
                        ' DateFIter2 mirrors the test above for the to date: it is True when the
                        ' row date is on or before it, and an equal day counts.
                        If year3 > year2 Then
                            DateFIter2 = False
                        ElseIf year3 < year2 Then
                            DateFIter2 = True
                        Else
                            If month3 > month2 Then
                                DateFIter2 = False
                            ElseIf month3 < month2 Then
                                DateFIter2 = True
                            Else
                                If day3 > day2 Then
                                    DateFIter2 = False
                                ElseIf day3 < day2 Then
                                    DateFIter2 = True
                                Else
                                    DateFIter2 = True
                                End If
                            End If
                        End If
                        If DateFIter = True And DateFIter2 = True Then
                            ' The six minute values are reset for every row, so a pair with
                            ' missing times contributes 0 out minus 0 in.
                            hourF1 = 0
                            hourF2 = 0
                            hourF3 = 0
                            hourF4 = 0
                            hourF5 = 0
                            hourF6 = 0
                            ' A pair is parsed only when both its in and out texts are longer than
                            ' one character. The loop takes the longest numeric prefix as the hour
                            ' and converts it to minutes since midnight. PM adds 12 hours except
                            ' to 12, and 12 AM becomes 0. At the first non-numeric prefix, y is
                            ' set two places past the hour, and q jumps to mLen to end the loop.
                            If Len(DBReader("in1").ToString()) > 1 And Len(DBReader("out1").ToString()) > 1 Then
                                mLen = CShort(Len(DBReader("in1").ToString()))
                                ' Example "9:30 PM": at q=1 the prefix "9" gives 540, and PM makes
                                ' it (9+12)*60 = 1260. At q=2, "9:" is not numeric, so y=3. Mid
                                ' from position 3 reads "30", giving 1290.
                                For q = 1 To CInt(mLen)
                                    If IsNumeric(Microsoft.VisualBasic.Left(DBReader("in1").ToString(), q)) Then
                                        i = q
                                        hourF1 = CShort(CDbl(Microsoft.VisualBasic.Left(DBReader("in1").ToString(), q)) * 60)
                                        ' Example "12:15 AM": the prefix "12" first gives 720, and
                                        ' the AM-and-12 rule resets it to 0, so after the minutes
                                        ' are added the value is 15.
                                        If UCase(Microsoft.VisualBasic.Right(DBReader("in1").ToString(), 2)) = "PM" And Microsoft.VisualBasic.Left(DBReader("in1").ToString(), q) <> "12" Then
                                            hourF1 = CShort((CDbl(Microsoft.VisualBasic.Left(DBReader("in1").ToString(), q)) + 12) * 60)
                                        ElseIf UCase(Microsoft.VisualBasic.Right(DBReader("in1").ToString(), 2)) = "AM" And Microsoft.VisualBasic.Left(DBReader("in1").ToString(), q) = "12" Then
                                            hourF1 = 0
                                        End If
                                    Else
                                        i = q - 1
                                        y = q + 1
                                        q = mLen
                                    End If
                                Next q
                                ' Minutes are read two digits at position y when those two
                                ' characters are numeric, otherwise as a single digit.
                                If IsNumeric(Mid(DBReader("in1").ToString(), y, 2)) Then
                                    hourF1 += CDbl(Mid(DBReader("in1").ToString(), y, 2))
                                Else
                                    hourF1 += CDbl(Mid(DBReader("in1").ToString(), y, 1))
                                End If
                                ' Same parse for the first out time, into hourF4.
                                mLen = CShort(Len(DBReader("out1").ToString()))
                                For q = 1 To CInt(mLen)
                                    If IsNumeric(Microsoft.VisualBasic.Left(DBReader("out1").ToString(), q)) Then
                                        i = q
                                        hourF4 = CShort(CDbl(Microsoft.VisualBasic.Left(DBReader("out1").ToString(), q)) * 60)
                                        If UCase(Microsoft.VisualBasic.Right(DBReader("out1").ToString(), 2)) = "PM" And Microsoft.VisualBasic.Left(DBReader("out1").ToString(), q) <> "12" Then
                                            hourF4 = CShort((CDbl(Microsoft.VisualBasic.Left(DBReader("out1").ToString(), q)) + 12) * 60)
                                        ElseIf UCase(Microsoft.VisualBasic.Right(DBReader("out1").ToString(), 2)) = "AM" And Microsoft.VisualBasic.Left(DBReader("out1").ToString(), q) = "12" Then
                                            hourF4 = 0
                                        End If
                                    Else
                                        i = q - 1
                                        y = q + 1
                                        q = mLen
                                    End If
                                Next q
                                If IsNumeric(Mid(DBReader("out1").ToString(), y, 2)) Then
                                    hourF4 += CDbl(Mid(DBReader("out1").ToString(), y, 2))
                                Else
                                    hourF4 += CDbl(Mid(DBReader("out1").ToString(), y, 1))
                                End If
                            Else
                            End If
                            ' Second in and out pair, into hourF2 and hourF5, under the same
                            ' length check and parsing rules.
                            If Len(DBReader("in2").ToString()) > 1 And Len(DBReader("out2").ToString()) > 1 Then
                                mLen = CShort(Len(DBReader("in2").ToString()))
                                For q = 1 To CInt(mLen)
                                    If IsNumeric(Microsoft.VisualBasic.Left(DBReader("in2").ToString(), q)) Then
                                        i = q
                                        hourF2 = CShort(CDbl(Microsoft.VisualBasic.Left(DBReader("in2").ToString(), q)) * 60)
                                        If UCase(Microsoft.VisualBasic.Right(DBReader("in2").ToString(), 2)) = "PM" And Microsoft.VisualBasic.Left(DBReader("in2").ToString(), q) <> "12" Then
                                            hourF2 = CShort((CDbl(Microsoft.VisualBasic.Left(DBReader("in2").ToString(), q)) + 12) * 60)
                                        ElseIf UCase(Microsoft.VisualBasic.Right(DBReader("in2").ToString(), 2)) = "AM" And Microsoft.VisualBasic.Left(DBReader("in2").ToString(), q) = "12" Then
                                            hourF2 = 0
                                        End If
                                    Else
                                        i = q - 1
                                        y = q + 1
                                        q = mLen
                                    End If
                                Next q
                                If IsNumeric(Mid(DBReader("in2").ToString(), y, 2)) Then
                                    hourF2 += CDbl(Mid(DBReader("in2").ToString(), y, 2))
                                Else
                                    hourF2 += CDbl(Mid(DBReader("in2").ToString(), y, 1))
                                End If
                                mLen = CShort(Len(DBReader("out2").ToString()))
                                For q = 1 To CInt(mLen)
                                    If IsNumeric(Microsoft.VisualBasic.Left(DBReader("out2").ToString(), q)) Then
                                        i = q
                                        hourF5 = CShort(CDbl(Microsoft.VisualBasic.Left(DBReader("out2").ToString(), q)) * 60)
                                        If UCase(Microsoft.VisualBasic.Right(DBReader("out2").ToString(), 2)) = "PM" And Microsoft.VisualBasic.Left(DBReader("out2").ToString(), q) <> "12" Then
                                            hourF5 = CShort((CDbl(Microsoft.VisualBasic.Left(DBReader("out2").ToString(), q)) + 12) * 60)
                                        ElseIf UCase(Microsoft.VisualBasic.Right(DBReader("out2").ToString(), 2)) = "AM" And Microsoft.VisualBasic.Left(DBReader("out2").ToString(), q) = "12" Then
                                            hourF5 = 0
                                        End If
                                    Else
                                        i = q - 1
                                        y = q + 1
                                        q = mLen
                                    End If
                                Next q
                                If IsNumeric(Mid(DBReader("out2").ToString(), y, 2)) Then
                                    hourF5 += CDbl(Mid(DBReader("out2").ToString(), y, 2))
                                Else
                                    hourF5 += CDbl(Mid(DBReader("out2").ToString(), y, 1))
                                End If
                            Else
                            End If
                            ' Third in and out pair, into hourF3 and hourF6, parsed the same way.
                            If Len(DBReader("in3").ToString()) > 1 And Len(DBReader("out3").ToString()) > 1 Then
                                mLen = CShort(Len(DBReader("in3").ToString()))
                                For q = 1 To CInt(mLen)
                                    If IsNumeric(Microsoft.VisualBasic.Left(DBReader("in3").ToString(), q)) Then
                                        i = q
                                        hourF3 = CShort(CDbl(Microsoft.VisualBasic.Left(DBReader("in3").ToString(), q)) * 60)
                                        If UCase(Microsoft.VisualBasic.Right(DBReader("in3").ToString(), 2)) = "PM" And Microsoft.VisualBasic.Left(DBReader("in3").ToString(), q) <> "12" Then
                                            hourF3 = CShort((CDbl(Microsoft.VisualBasic.Left(DBReader("in3").ToString(), q)) + 12) * 60)
                                        ElseIf UCase(Microsoft.VisualBasic.Right(DBReader("in3").ToString(), 2)) = "AM" And Microsoft.VisualBasic.Left(DBReader("in3").ToString(), q) = "12" Then
                                            hourF3 = 0
                                        End If
                                    Else
                                        i = q - 1
                                        y = q + 1
                                        q = mLen
                                    End If
                                Next q
                                If IsNumeric(Mid(DBReader("in3").ToString(), y, 2)) Then
                                    hourF3 += CDbl(Mid(DBReader("in3").ToString(), y, 2))
                                Else
                                    hourF3 += CDbl(Mid(DBReader("in3").ToString(), y, 1))
                                End If
                                mLen = CShort(Len(DBReader("out3").ToString()))
                                For q = 1 To CInt(mLen)
                                    If IsNumeric(Microsoft.VisualBasic.Left(DBReader("out3").ToString(), q)) Then
                                        i = q
                                        hourF6 = CShort(CDbl(Microsoft.VisualBasic.Left(DBReader("out3").ToString(), q)) * 60)
                                        If UCase(Microsoft.VisualBasic.Right(DBReader("out3").ToString(), 2)) = "PM" And Microsoft.VisualBasic.Left(DBReader("out3").ToString(), q) <> "12" Then
                                            hourF6 = CShort((CDbl(Microsoft.VisualBasic.Left(DBReader("out3").ToString(), q)) + 12) * 60)
                                        ElseIf UCase(Microsoft.VisualBasic.Right(DBReader("out3").ToString(), 2)) = "AM" And Microsoft.VisualBasic.Left(DBReader("out3").ToString(), q) = "12" Then
                                            hourF6 = 0
                                        End If
                                    Else
                                        i = q - 1
                                        y = q + 1
                                        q = mLen
                                    End If
                                Next q
                                If IsNumeric(Mid(DBReader("out3").ToString(), y, 2)) Then
                                    hourF6 += CDbl(Mid(DBReader("out3").ToString(), y, 2))
                                Else
                                    hourF6 += CDbl(Mid(DBReader("out3").ToString(), y, 1))
                                End If
                            Else
                            End If
                            ' Worked minutes are out minus in for each of the three pairs.
                            ' Example: in at 9:00 AM (540) and out at 5:30 PM (1050) adds 510.
                            volumtotal = volumtotal + CShort(hourF4 - hourF1) + CShort(hourF5 - hourF2) + CShort(hourF6 - hourF3)
                        End If
                    End If
                End While
                DBReader.Close()
                TimeclockDBConnection.Close()
                ' Converts minutes to hours: 510 minutes gives 8.5 hours. At a payrate of 20 that
                ' is 170 net hourly pay, shown to Decimals1 places.
                hoursworked = CSng(volumtotal / 60)
                Text5.Text = Text5.Text & "____________________________________________________" & vbCrLf
                Text5.Text = Text5.Text & "                       HOURLY PAY :                 " & vbCrLf
                Text5.Text = Text5.Text & "____________________________________________________" & vbCrLf
                Text5.Text = Text5.Text & "Hours Worked : " & hoursworked & vbCrLf
                Text5.Text = Text5.Text & "Net Hourly Pay : " & FormatNumber(hoursworked * payrate, Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & vbCrLf

            End If

            ' Commission is gathered in three passes. First, invoice ids in the period for this
            ' salesperson go into List2. Next, cross rows on those invoices add price and item id.
            ' Last, each inventory item's comm percent is applied to the matching prices.
            If commision = True Then
                OpenInvoice()
                Dim InvoiceDBConnection As New SQLiteConnection(SQLConnectionString)
                Dim InvoiceDBCommand As New SQLiteCommand(SqlCommandString, InvoiceDBConnection)
                InvoiceDBConnection.Open()
                DBReader = InvoiceDBCommand.ExecuteReader()

                ' BeginUpdate and EndUpdate suspend list redrawing while many rows are added.
                List2.BeginUpdate()
                While DBReader.Read()
                    ' An invoice counts when its date is inside the inclusive range and its
                    ' trimmed salesperson equals the trimmed employee number, compared
                    ' without regard to case.
                    If CDate(DBReader("Date").ToString()) >= mF1 And CDate(DBReader("Date").ToString()) <= mF2 And Trim(UCase(DBReader("salesperson").ToString())) = Trim(UCase(Text3.Text)) Then
                        List2.Items.Add(DBReader("invoiceid").ToString())
                    End If
                End While
                List2.EndUpdate()
                DBReader.Close()
                InvoiceDBConnection.Close()

                OpenCross()
                Dim CrossDBConnection As New SQLiteConnection(SQLConnectionString)
                Dim CrossDBCommand As New SQLiteCommand(SqlCommandString, CrossDBConnection)
                CrossDBConnection.Open()
                DBReader = CrossDBCommand.ExecuteReader()
                List3.BeginUpdate()
                List4.BeginUpdate()
                While DBReader.Read()
                    ' Each cross row is compared with every collected invoice id. A match appends
                    ' price and item id at the same index in List3 and List4, keeping them
                    ' parallel, which the inventory pass depends on.
                    For y = 0 To CInt(List2.Items.Count() - 1)
                        If DBReader("invoiceid").ToString() = GetItemString(List2, CInt(y)) Then
                            List3.Items.Add(DBReader("price").ToString())
                            List4.Items.Add(DBReader("itemid").ToString())
                        End If
                    Next
                End While
                List3.EndUpdate()
                List4.EndUpdate()
                DBReader.Close()
                CrossDBConnection.Close()

                OpenInventory()
                Dim InventoryDBConnection As New SQLiteConnection(SQLConnectionString)
                Dim InventoryDBCommand As New SQLiteCommand(SqlCommandString, InventoryDBConnection)
                InventoryDBConnection.Open()
                DBReader = InventoryDBCommand.ExecuteReader()

                List5.BeginUpdate()
                While DBReader.Read()
                    ' For each inventory row, every List4 entry with that item id adds the price
                    ' at the same index times comm percent. Example: price 50 with comm 10 adds 5.
                    ' An item on several invoice lines is counted once per line, each with its own
                    ' price.
                    For y = 0 To CInt(List4.Items.Count() - 1)
                        If DBReader("itemid").ToString() = GetItemString(List4, CInt(y)) Then
                            List5.Items.Add(DBReader("Class").ToString())
                            volum = volum + (CDbl(GetItemString(List3, CInt(y))) * CDbl(DBReader("comm").ToString()) / 100)
                        End If
                    Next
                End While
                List5.EndUpdate()
                DBReader.Close()
                InventoryDBConnection.Close()

                Text5.Text = Text5.Text & vbCrLf
                Text5.Text = Text5.Text & "____________________________________________________" & vbCrLf
                Text5.Text = Text5.Text & "                      COMMISSION PAY :               " & vbCrLf
                Text5.Text = Text5.Text & "____________________________________________________" & vbCrLf
                ' Invoices Tendered is the number of matching invoice ids collected in List2.
                Text5.Text = Text5.Text & "Invoices Tendered: " & List2.Items.Count() & vbCrLf
                Text5.Text = Text5.Text & "Earned commission: " & FormatNumber(volum, Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & vbCrLf
            End If
        End If

        ' Runs when either flag is set. The side that does not apply contributes 0, because
        ' hoursworked and volum keep their starting zero.
        If commision Or hourly Then
            Text5.Text = Text5.Text & "Gross Pay : (Hourly: " & FormatNumber(hoursworked * payrate, Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & ")+(Commission: " & FormatNumber(volum, Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & ")" & vbCrLf
            Text5.Text = Text5.Text & deductions & vbCrLf
            ' Net pay is hourly pay plus commission, minus the three deductions. The commission is
            ' first rounded to Decimals1 places through FormatNumber and converted back to a
            ' number. Example at two places: 170 + 12.346 becomes 170 + 12.35; minus 10, 5 and 0
            ' that gives 167.35.
            Text5.Text = Text5.Text & "Net Pay : " & FormatNumber(hoursworked * payrate + CDbl(FormatNumber(CDbl(volum), Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)) - deduction1 - deduction2 - deduction3, Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & vbCrLf
        End If

        ' Appends a table of every sold line for this employee in the period, in invoice date
        ' order, followed by quantity, price and commission totals.
        If commision = True Then
            Text5.Text = Text5.Text & vbCrLf
            ' In the first pass below, y counts the matching rows so the arrays can be sized.
            y = CShort(0)

            Dim fromdate As Date
            Dim todate As Date
            fromdate = CType(Text1.Text, Date)
            todate = CType(Text2.Text, Date)

            Dim mC1 As String
            Dim mC2 As String
            Dim mC3 As String
            Dim mC4 As String
            Dim mC5 As String

            ' Column headers; their lengths also set each column's minimum width.
            mC1 = "Date"
            mC2 = "ItemID"
            mC3 = "Quantity"
            mC4 = "Price"
            mC5 = "Commission"


            '********Populate arrays

            SQLConnectionString = "Data Source=" & dbpath & ";Password=" & "YOUR_DB_PASSWORD"
            ' Joins invoice, cross, inventory and employee so each row is one sold line. It
            ' carries the date, item, quantity, price, commission percent, and the seller's name
            ' and commission flag, ordered by invoice date.
            SqlCommandString = "select employee.empfn, employee.empln, employee.commision, [cross].itemid, [cross].price, [cross].qty, invoice.[Date], inventory.comm from invoice,[cross],inventory,employee where invoice.invoiceid=[cross].invoiceid and [cross].itemid=inventory.itemid and invoice.salesperson=employee.empnumber order by invoice.[Date]"


            Dim ArraysDBConnection As New SQLiteConnection(SQLConnectionString)
            Dim ArraysDBCommand As New SQLiteCommand(SqlCommandString, ArraysDBConnection)
            ArraysDBConnection.Open()
            DBReader = ArraysDBCommand.ExecuteReader()

            While DBReader.Read()
                ' Rows are picked by date, inclusive at both ends, and by the seller's first and
                ' last names joined with a space being equal to Text4, not by employee number.
                If fromdate <= DBReader("Date") And DBReader("Date") <= todate And (DBReader("empfn").ToString() & " " & DBReader("empln").ToString() = Text4.Text) Then
                    y += 1
                End If
            End While
            ' When no row matched, nothing in this block runs and the table is left out of the
            ' report.
            If y > 0 Then
                '*****POPULATE DECLARED ARRAYS HERE
                DBReader.Close()
                ' Each array has upper bound y, one slot more than the number of rows. The second
                ' pass fills indexes 0 to y-1, starting from y = -1 so the first increment lands
                ' on 0.
                Dim XMLDate(y) As Date
                Dim XMLItemID(y) As String
                Dim XMLQty(y) As Short
                Dim XMLPrice(y) As Single
                Dim XMLCommPrice(y) As Single
                y = -1
                ' The same command is executed again for the second pass; the counting reader was
                ' closed just above.
                DBReader = ArraysDBCommand.ExecuteReader()
                While DBReader.Read()
                    If fromdate <= DBReader("Date") And DBReader("Date") <= todate And (DBReader("empfn").ToString() & " " & DBReader("empln").ToString() = Text4.Text) Then
                        y += 1
                        XMLDate(y) = CDate(DBReader("Date").ToString())
                        XMLItemID(y) = DBReader("itemid").ToString()
                        XMLQty(y) = CShort(DBReader("qty").ToString())
                        XMLPrice(y) = CSng(DBReader("price").ToString())
                        ' A line earns commission only when the seller's commission flag is true;
                        ' otherwise its slot keeps 0.
                        If CBool(DBReader("commision").ToString()) = True Then XMLCommPrice(y) = CDbl(DBReader("price").ToString()) * CDbl(DBReader("comm").ToString()) / 100
                        ' mC11 to mC15 track the longest text in each column. Price and commission
                        ' are measured with sign and Decimals1 formatting included.
                        If mC11 < Len(Trim(DBReader("Date").ToString())) Then mC11 = Len(Trim(DBReader("Date").ToString()))
                        If mC12 < Len(Trim(DBReader("itemid").ToString())) Then mC12 = Len(Trim(DBReader("itemid").ToString()))
                        If mC13 < Len(Trim(DBReader("qty").ToString())) Then mC13 = Len(Trim(DBReader("qty").ToString()))
                        If mC14 < Len(sign & FormatNumber(DBReader("price").ToString(), Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)) Then mC14 = Len(sign & FormatNumber(DBReader("price").ToString(), Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                        If mC15 < Len(sign & FormatNumber(CDbl(DBReader("price").ToString()) * CDbl(DBReader("comm").ToString()) / 100, Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)) Then mC15 = Len(sign & FormatNumber(CDbl(DBReader("price").ToString()) * CDbl(DBReader("comm").ToString()) / 100, Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                    End If
                End While

                ' Each column is made at least one wider than its header. For example, Date gets a
                ' minimum width of 5 and Commission a minimum of 11.
                If mC11 < Len(mC1) + 1 Then mC11 = CShort(Len(mC1) + 1)
                If mC12 < Len(mC2) + 1 Then mC12 = CShort(Len(mC2) + 1)
                If mC13 < Len(mC3) + 1 Then mC13 = CShort(Len(mC3) + 1)
                If mC14 < Len(mC4) + 1 Then mC14 = CShort(Len(mC4) + 1)
                If mC15 < Len(mC5) + 1 Then mC15 = CShort(Len(mC5) + 1)
                ' The rule line spans the five column widths plus the six pipe characters.
                For i = 1 To mC11 + mC12 + mC13 + mC14 + mC15 + 6

                    Text5.Text = Text5.Text & "-"
                Next i
                Text5.Text = Text5.Text & vbCrLf
                ' Header row: text columns are padded on the right, while Price is padded on the
                ' left so it lines up with the right-aligned amounts.
                Text5.Text = Text5.Text & "|" & mC1 & Space(mC11 - Len(mC1)) & "|" & mC2 & Space(mC12 - Len(mC2)) & "|" & mC3 & Space(mC13 - Len(mC3)) & "|" & Space(mC14 - Len(mC4)) & mC4 & "|" & mC5 & Space(mC15 - Len(mC5)) & "|" & vbCrLf
                For i = 1 To mC11 + mC12 + mC13 + mC14 + mC15 + 6
                    Text5.Text = Text5.Text & "-"
                Next i
                Text5.Text = Text5.Text & vbCrLf
                ' The end bound is read once from y, the last filled index, so the loop visits
                ' every filled row even though it reuses y as its counter.
                For y = 0 To y
                    ' Date, item id and quantity are padded on the right; price and commission are
                    ' padded on the left so they align at the right edge.
                    Text5.Text = Text5.Text & "|" & Trim(XMLDate(y)) & Space(mC11 - Len(Trim(XMLDate(y)))) & "|" & Trim(XMLItemID(y)) & Space(mC12 - Len(Trim(XMLItemID(y)))) & "|" & Trim(CStr(XMLQty(y))) & Space(mC13 - Len(Trim(CStr(XMLQty(y))))) & "|" & Space(mC14 - Len(sign & FormatNumber(XMLPrice(y), Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))) & sign & FormatNumber(XMLPrice(y), Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & "|" & Space(mC15 - Len(FormatNumber(XMLCommPrice(y)))) & FormatNumber(XMLCommPrice(y)) & "|" & vbCrLf
                    ' Running totals for the three summary lines below.
                    i2 += XMLQty(y)
                    total1 += XMLPrice(y)
                    total2 += XMLCommPrice(y)
                Next
                For i = 1 To mC11 + mC12 + mC13 + mC14 + mC15 + 6
                    Text5.Text = Text5.Text & "-"
                Next i
                Text5.Text = Text5.Text & vbCrLf
                ' The summary lines reuse the header words as their labels.
                Text5.Text = Text5.Text & mC3 & ": " & i2 & vbCrLf
                Text5.Text = Text5.Text & mC4 & ": " & sign & FormatNumber(total1, Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & vbCrLf
                Text5.Text = Text5.Text & mC5 & ": " & sign & FormatNumber(total2, Decimals1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault) & vbCrLf

            End If
            ' Closes the reader from whichever pass ran last, including when no row matched.
            DBReader.Close()
            ArraysDBConnection.Close()

        End If
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Empties the work lists, all four input boxes and the report; the print handler also calls
    ''' this after printing.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Button23.Top = Button23.Top + 1
        Call Pause(0.04)
        Button23.Top = Button23.Top - 1

        List2.Items.Clear()
        List3.Items.Clear()
        List4.Items.Clear()
        List5.Items.Clear()
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        Text4.Text = ""
        Text5.Text = ""
    End Sub


    ''' <summary>
    ''' Centers the form, defaults both period bounds to today, and keeps both calendars hidden
    ''' until a date box is clicked.
    ''' </summary>
    Private Sub Form20_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call CenterForm(Me)
        Text2.Text = Today
        Text1.Text = Today
        MonthView1.Visible = False
        MonthView2.Visible = False
        Label5.Text = "Today's date: " & Today
    End Sub

    ''' <summary>
    ''' Clicking the today's-date label resets both period bounds to today.
    ''' </summary>
    Private Sub Label5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label5.Click
        Text2.Text = Today
        Text1.Text = Today
    End Sub

    ''' <summary>
    ''' Picking a date writes it into the from box and hides the calendar.
    ''' </summary>
    Private Sub MonthView1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView1.DateSelected
        Text1.Text = MonthView1.SelectionStart.Date
        MonthView1.Visible = False
    End Sub

    ''' <summary>
    ''' Picking a date writes it into the to box and hides the calendar.
    ''' </summary>
    Private Sub MonthView2_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthView2.DateSelected
        Text2.Text = MonthView2.SelectionStart.Date
        MonthView2.Visible = False
    End Sub

    ''' <summary>
    ''' Looks up the typed employee number, ignoring case and surrounding spaces, and puts the first
    ''' match's first and last name into Text4. Text4 is left unchanged when the box is empty or no
    ''' employee matches.
    ''' </summary>
    Private Sub Text3_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text3.Leave
        If Text3.Text <> "" Then

            OpenEmployee()
            Dim EmployeeDBConnection As New SQLiteConnection(SQLConnectionString)
            Dim EmployeeDBCommand As New SQLiteCommand(SqlCommandString, EmployeeDBConnection)
            EmployeeDBConnection.Open()
            Dim DBReader As SQLiteDataReader = EmployeeDBCommand.ExecuteReader()
            While DBReader.Read()
                If Trim(UCase(Text3.Text)) = Trim(UCase(DBReader("empnumber").ToString())) Then

                    Text4.Text = DBReader("empfn").ToString() & " " & DBReader("empln").ToString()
                    Exit While
                End If
            End While
            DBReader.Close()
            EmployeeDBConnection.Close()
        End If

    End Sub


    ''' <summary>
    ''' Clicking the from box shows its calendar.
    ''' </summary>
    Private Sub Text1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text1.Click
        MonthView1.Visible = True

    End Sub

    Private Sub Text1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text1.Leave
        ' Hides the calendar on leaving unless focus moved into the calendar itself, so a click on
        ' a date still reaches DateSelected.
        If Not MonthView1.Focused Then MonthView1.Visible = False
    End Sub

    Private Sub Text2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text2.Click
        ' Clicking the to box shows its calendar.
        MonthView2.Visible = True


    End Sub

    Private Sub Text2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text2.Leave
        ' Same rule as the from box: the calendar stays visible only when focus moved into it.
        If Not MonthView2.Focused Then MonthView2.Visible = False
    End Sub
End Class
