' Sends the message written in the ComposeMsg dialog to the people named in MMD.txt, either by
' e-mail to their recorded addresses or as an e-mail to an address built from their cell digits
' and carrier value; it also lets Combo6 and Text15 set the font of Text12. Both send handlers
' follow the same path: they require a non-empty Text12, show ComposeMsg modally and stop if the
' shared CnclChck flag is set, read sender settings from the first row of TableString, collect
' names from MMD.txt, then look up each name and send through a fresh SmtpClient. The SMS handler
' also counts successes and failures for its final report.
Imports System.Data.SQLite
Partial Class Form60
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows the "Please Wait" notice while a send runs; it is hidden again after the Finally
    ''' block.
    ''' </summary>
    Public WithEvents Label25 As System.Windows.Forms.Label

    ''' <summary>
    ''' Both font handlers build the font with Combo6 as the family and Text15 as the size, so a
    ''' change to either control refreshes the preview. On Error Resume Next keeps the old font
    ''' while Text15 holds text that is not a usable size, such as blank or "abc".
    ''' </summary>
    Private Sub Combo6_SelectedValueChanged1(ByVal sender As Object, ByVal e As EventArgs) Handles Combo6.SelectedValueChanged
        On Error Resume Next
        Text12.Font = New Font(Combo6.Text, Text15.Text)

    End Sub

    Private Sub Text15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text15.TextChanged
        On Error Resume Next
        Text12.Font = New Font(Combo6.Text, Text15.Text)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Moves the button down one pixel and back after the pause, giving a pressed look.
        Button1.Top = Button1.Top + 1
        Pause(0.04)
        Button1.Top = Button1.Top - 1



        ' An empty Text12 means no report list has been produced, so there are no names to send
        ' to.
        If Trim(Text12.Text) = "" Then
            MsgBox("You must compile a LIST first, by pressing ""Calculate Report""!", MsgBoxStyle.Critical, "Error")
        Else
            MsgBox("Only the contacts with a properly recorded email address from this list, will receive an email!", MsgBoxStyle.Information, "Information")


            Dim ComposeMsg As ComposeMsg = My.Forms.ComposeMsg
            ComposeMsg.ShowDialog()

            ' CnclChck is shared state set outside this method. It is reset here so that the next
            ' send is not also cancelled.
            If CnclChck = True Then
                MsgBox("Operation Canceled by user.", MsgBoxStyle.Critical, "Canceled")
                CnclChck = False
                Exit Sub
            End If


            Label25.Text = "Sending e-mails to list" & Chr(13) & Chr(10) & "Please Wait...."
            Label25.Visible = True


            ' OpenemailSetup is called before SQLConnectionString and TableString are read to open
            ' the sender-settings query.
            OpenemailSetup()
            Dim connection1 As New SQLiteConnection(SQLConnectionString)
            Dim SmtpMail1 As String
            Dim ssl1 As Boolean
            Dim port1, SMTPServer1, username, password As String
            Dim statement As New SQLiteCommand("SELECT * FROM " & TableString, connection1)
            Dim reader As SQLiteDataReader = Nothing
            Try
            connection1.Open()
            reader = statement.ExecuteReader()
            ' Only the first settings row is used, because the Exit Do at the end of the body
            ' leaves after one pass. An empty table skips sending but still reports completion.
            Do While reader.Read()
                ' A literal "none" in email or server marks incomplete settings. And evaluates
                ' both sides, so both columns must exist.
                If ((reader("email")).ToString() <> "none") And ((reader("server")).ToString() <> "none") Then
                    SmtpMail1 = (((reader("email")).ToString()))
                    ' The ssl column is converted implicitly to Boolean, and that value decides
                    ' EnableSsl below.
                    ssl1 = ((reader("ssl")))
                    SMTPServer1 = (((reader("server")).ToString()))
                    port1 = (((reader("port")).ToString()))
                    username = (((reader("username")).ToString()))
                    password = (((reader("password")).ToString()))


                    ' The line count sizes MMD before the file is read a second time through file
                    ' number 1.
                    Dim numLines As Integer = IO.File.ReadAllLines(Application.StartupPath & "\MMD.txt").Length
                    Dim datastring As String
                    ' The upper bound numLines - 2 allows for one header line. For example, a
                    ' 10-line file with one "contact_name" header gives rows 0 to 8, which is nine
                    ' names. Column 1 receives the looked-up e-mail.
                    Dim MMD(CInt(numLines - 2), 1) As String

                    Dim cnt, cnt1, cnt2 As Integer
                    cnt = 0

                    Dim CustStr() As String
                    FileOpen(1, Application.StartupPath & "\MMD.txt", OpenMode.Input)

                    Do Until EOF(1)
                        datastring = LineInput(1)

                        ' A header is any line whose first 12 characters, trimmed and lower-cased,
                        ' are "contact_name". It is not stored and does not advance cnt.
                        If Not (Microsoft.VisualBasic.Left(Trim(LCase(datastring)), 12)) = "contact_name" Then

                            ' Columns are tab-separated; only the first one, the contact name, is
                            ' kept, and it is trimmed.
                            CustStr = Trim(datastring).Split(Chr(9))

                            MMD(cnt, 0) = Trim(CustStr(0))

                            cnt = cnt + 1
                        End If
                    Loop
                    FileClose(1)


                    ' Each name gets its own lookup, message and SMTP client. OpenCustomer is
                    ' called before every query on connection1, while the settings reader is still
                    ' open on that connection.
                    For cnt1 = 0 To CInt(numLines - 2)

                        OpenCustomer()
                        ' Matches "FName Lname", or "FName mi Lname" as the list writes a middle initial,
                        ' against the name from the file. Only the first matching row is read.
                        Dim cus As New SQLiteCommand("SELECT (FName || ' ' || Lname) AS FullName, home, work, cell, carrier, email, FName  FROM " & TableString & " WHERE FullName=@name OR (FName || ' ' || mi || ' ' || Lname)=@name", connection1)
                        cus.Parameters.AddWithValue("@name", MMD(cnt1, 0))

                        Dim reader1 As SQLiteDataReader = cus.ExecuteReader()
                        Do While reader1.Read()
                            ' If no row matches, MMD(cnt1, 1) stays Nothing. Trim then yields an
                            ' empty string and no address is added, so that name is skipped
                            ' without a message.
                            MMD(cnt1, 1) = (((reader1("email")).ToString()))
                            Exit Do
                        Loop
                        reader1.Close()

                        ' A new MailMessage and SmtpClient are built for every name and disposed
                        ' after the attempt. The subject and body come from MsgSubject1 and
                        ' MsgBody1.
                        Dim sendmail As New System.Net.Mail.MailMessage

                        sendmail.From = New System.Net.Mail.MailAddress(SmtpMail1)

                        sendmail.Subject = MsgSubject1
                        sendmail.Body = MsgBody1


                        Dim smtpClient1 As New System.Net.Mail.SmtpClient(SMTPServer1)
                        smtpClient1.Host = Trim(SMTPServer1)
                        ' Val reads the leading number in the port text; for example, "587 " gives
                        ' 587.
                        smtpClient1.Port = Val(port1)
                        If ssl1 = True Then
                            smtpClient1.EnableSsl = True
                        Else
                            smtpClient1.EnableSsl = False
                        End If
                        smtpClient1.UseDefaultCredentials = False
                        smtpClient1.Credentials = New System.Net.NetworkCredential(Trim(username), Trim(password))

                        ' A malformed address (FormatException) or a failed send (SmtpException)
                        ' is swallowed, so that contact is skipped silently and the loop moves on.
                        ' Other exceptions leave through the Finally below.
                        Try
                        Dim result As String() = Trim(MMD(cnt1, 1)).Split(";")
                        For cnt2 = 0 To UBound(result)
                            If Not Trim(result(cnt2)) = "" And Not LCase(Trim(result(cnt2))) = "none" Then
                                sendmail.To.Add(result(cnt2))
                            End If
                        Next

                        ' Nothing is sent when every entry was skipped, since To.Count is then 0.
                        If Not Trim(MMD(cnt1, 1)) = "none" And sendmail.To.Count > 0 Then smtpClient1.Send(sendmail)
                        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is System.Net.Mail.SmtpException
                        End Try
                        sendmail.Dispose()
                        smtpClient1.Dispose()


                    Next

                Else
                    ' This message appears at most once, since only the first settings row is
                    ' examined.
                    MsgBox("The emails could not be sent, because your email and SMS settings have not been completed yet!" & Chr(13) & Chr(10) & "Please go to 'Setup' > 'e-mail and SMS Setup' to correct this.", MsgBoxStyle.Critical, "Error")
                End If
                Exit Do
            Loop
            Finally
                ' Finally closes the settings reader and the connection even when an exception
                ' that is not caught stops the loop.
                If reader IsNot Nothing Then reader.Close()
                connection1.Close()
            End Try
            Label25.Visible = False
            MsgBox("Operation completed.", MsgBoxStyle.Information, "Done")


        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as Button1_Click, but the recipient is built from the contact's cell
    ''' and carrier columns, and every name is counted as a success or a failure.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click


        Button2.Top = Button2.Top + 1
        Pause(0.04)
        Button2.Top = Button2.Top - 1



        If Trim(Text12.Text) = "" Then
            MsgBox("You must compile a LIST first, by pressing ""Calculate Report""!", MsgBoxStyle.Critical, "Error")
        Else
            MsgBox("Only the contacts with a properly recorded cell phone number and a cell provider's domain, from this list, will receive an email!", MsgBoxStyle.Information, "Information")


            Dim ComposeMsg As ComposeMsg = My.Forms.ComposeMsg
            ComposeMsg.ShowDialog()

            If CnclChck = True Then
                MsgBox("Operation Canceled by user.", MsgBoxStyle.Critical, "Canceled")
                CnclChck = False
                Exit Sub
            End If

            Label25.Text = "Sending SMS to list" & Chr(13) & Chr(10) & "Please Wait...."
            Label25.Visible = True



            OpenemailSetup()
            Dim connection1 As New SQLiteConnection(SQLConnectionString)
            Dim SmtpMail1, fullphonedomain As String
            Dim ssl1 As Boolean
            Dim port1, SMTPServer1, username, password As String
            ' Both counters start at 0 on each click, so the final report covers only this run.
            Dim report_sending_success, report_sending_failure As Integer
            Dim statement As New SQLiteCommand("SELECT * FROM " & TableString, connection1)
            Dim reader As SQLiteDataReader = Nothing
            Try
            connection1.Open()
            reader = statement.ExecuteReader()
            Do While reader.Read()
                If ((reader("email")).ToString() <> "none") And ((reader("server")).ToString() <> "none") Then
                    SmtpMail1 = (((reader("email")).ToString()))
                    ssl1 = ((reader("ssl")))
                    SMTPServer1 = (((reader("server")).ToString()))
                    port1 = (((reader("port")).ToString()))
                    username = (((reader("username")).ToString()))
                    password = (((reader("password")).ToString()))


                    Dim numLines As Integer = IO.File.ReadAllLines(Application.StartupPath & "\MMD.txt").Length
                    Dim datastring As String
                    ' Columns are 0 name, 1 e-mail, 2 cell and 3 carrier; the e-mail is read but
                    ' takes no part in the address.
                    Dim MMD(CInt(numLines - 2), 3) As String

                    Dim cnt, cnt1 As Integer
                    cnt = 0

                    Dim CustStr() As String
                    FileOpen(1, Application.StartupPath & "\MMD.txt", OpenMode.Input)

                    Do Until EOF(1)
                        datastring = LineInput(1)

                        If Not (Microsoft.VisualBasic.Left(Trim(LCase(datastring)), 12)) = "contact_name" Then

                            CustStr = Trim(datastring).Split(Chr(9))

                            MMD(cnt, 0) = Trim(CustStr(0))

                            cnt = cnt + 1
                        End If
                    Loop
                    FileClose(1)

                    For cnt1 = 0 To CInt(numLines - 2)

                        OpenCustomer()
                        Dim cus As New SQLiteCommand("SELECT (FName || ' ' || Lname) AS FullName, home, work, cell, carrier, email, FName  FROM " & TableString & " WHERE FullName=@name OR (FName || ' ' || mi || ' ' || Lname)=@name", connection1)
                        cus.Parameters.AddWithValue("@name", MMD(cnt1, 0))

                        Dim reader1 As SQLiteDataReader = cus.ExecuteReader()
                        Do While reader1.Read()
                            MMD(cnt1, 1) = (((reader1("email")).ToString()))
                            MMD(cnt1, 2) = (((reader1("cell")).ToString()))
                            MMD(cnt1, 3) = (((reader1("carrier")).ToString()))
                            Exit Do
                        Loop
                        reader1.Close()

                        ' Reset for each name so that digits from the previous contact are not
                        ' carried over.
                        fullphonedomain = ""



                        Dim sendmail As New System.Net.Mail.MailMessage
                        sendmail.From = New System.Net.Mail.MailAddress(SmtpMail1)

                        ' Keeps only the digits of the cell value, so "(555) 123-4567" becomes
                        ' "5551234567". If(..., "") treats an unmatched name, left as Nothing, as
                        ' empty.
                        For Each aDigit As Char In If(MMD(cnt1, 2), "").ToCharArray
                            If Char.IsDigit(aDigit) Then
                                fullphonedomain &= aDigit
                            End If
                        Next

                        sendmail.Subject = MsgSubject1
                        sendmail.Body = MsgBody1


                        Dim smtpClient1 As New System.Net.Mail.SmtpClient(SMTPServer1)
                        smtpClient1.Host = Trim(SMTPServer1)
                        smtpClient1.Port = Val(port1)
                        If ssl1 = True Then
                            smtpClient1.EnableSsl = True
                        Else
                            smtpClient1.EnableSsl = False
                        End If
                        smtpClient1.UseDefaultCredentials = False
                        smtpClient1.Credentials = New System.Net.NetworkCredential(Trim(username), Trim(password))

                        ' A name with no digits, or with a blank or "none" carrier, counts as a
                        ' failure without any send attempt.
                        If (Not Trim(fullphonedomain) = "") And (Not LCase(Trim(fullphonedomain)) = "none") And (Not Trim(MMD(cnt1, 3)) = "") And (Not LCase(Trim(MMD(cnt1, 3))) = "none") Then
                            Try
                            ' The trimmed carrier text is appended directly after the digits, so
                            ' it has to supply the rest of the address. If the result cannot be
                            ' parsed, To.Add throws FormatException and the name counts as a
                            ' failure.
                            sendmail.To.Add(fullphonedomain.ToString & (Trim(MMD(cnt1, 3))))
                            If (Not Trim(fullphonedomain.ToString()) = "") And (Not Trim(MMD(cnt1, 3)) = "none") Then
                                smtpClient1.Send(sendmail)
                                report_sending_success = report_sending_success + 1
                            Else
                                report_sending_failure = report_sending_failure + 1
                            End If
                            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is System.Net.Mail.SmtpException
                                report_sending_failure = report_sending_failure + 1
                            End Try
                        Else
                            report_sending_failure = report_sending_failure + 1
                        End If
                        sendmail.Dispose()
                        smtpClient1.Dispose()


                    Next

                Else
                    MsgBox("The SMSs could not be sent, because your email and SMS settings have not been completed yet!" & Chr(13) & Chr(10) & "Please go to 'Setup' > 'e-mail and SMS Setup' to correct this.", MsgBoxStyle.Critical, "Error")
                End If
                Exit Do
            Loop
            Finally
                If reader IsNot Nothing Then reader.Close()
                connection1.Close()
            End Try
            Label25.Visible = False
            ' When names are processed, success plus failure equals the number of names, because
            ' each pass of the loop adds one to exactly one counter.
            MsgBox("Operation completed." & Chr(13) & Chr(10) & report_sending_success & " - Recipients Succeeded." & Chr(13) & Chr(10) & report_sending_failure & " - Recipients Failed.", MsgBoxStyle.Information, "Done")
        End If
    End Sub
End Class
