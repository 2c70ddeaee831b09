Imports System.Data.SQLite
Partial Public Class MerchantWARE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Polls for the refund result file that an outside process writes. It acts only once the file
    ''' exists and is not locked, so a file still being written is not read. Every branch adds one
    ''' to Ticks1 at the end, including the tick that handles the file.
    ''' </summary>
    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick
        ' The And operator does not short-circuit, so IsFileInUse is called even on ticks when the
        ' file is not there yet.
        If FExists(Application.StartupPath & "\CayGenOutput.txt") = True And IsFileInUse(Application.StartupPath & "\CayGenOutput.txt") = False Then
            ' The timer is turned off before anything else. The modal message boxes below keep
            ' pumping messages, so a tick still running would otherwise read the same result a
            ' second time.
            Timer3.Enabled = False
            xmlString = ""
            ' Builds xmlString with a newline before each line, so it always starts with a
            ' newline. For example, lines "a" and "b" give newline, "a", newline, "b". The fixed
            ' file number 1 must be closed before the file is deleted.
            FileOpen(1, Application.StartupPath + "\CayGenOutput.txt", OpenMode.Input)
            Do Until EOF(1)
                xmlString = xmlString & vbNewLine & LineInput(1)
            Loop
            FileClose(1)
            ' Deleting the output here stops the next polling timer from treating this result as
            ' its own.
            KillOutputFile()

            ' A non-empty Error element is checked before any approval fields. It sends the flow
            ' to the cancel path and skips the transaction log entirely.
            Dim Error11 As String = GetStringBetween(xmlString, "<Error>", "</Error>")
            If Trim(Error11) <> "" Then
                ' The trimmed text must match this one connection-failure message exactly,
                ' including its leading code and spaces. Any other wording is shown raw in the
                ' generic box.
                If Trim(Error11) = "5   Unable to connect to the remote server" Then
                    MsgBox("Could not connect to the device. Check the IP address.", MsgBoxStyle.Critical, "Error")
                Else
                    MsgBox(Error11, MsgBoxStyle.Critical, "Error")
                End If
                MsgBox("The Refund to the customer card failed, but the software labeled this invoice as refunded, so please refund cash to your customer instead.", MsgBoxStyle.Critical, "Error")
                Button18.Visible = True
                ' Calls Button18's click handler directly to reuse its behaviour. The Exit Sub
                ' after it means no log row is written for this error case.
                Button18_Click(Button18, New System.EventArgs)
                Exit Sub
            End If

            ' The invoice number is taken from Text3 before the form may be disposed below.
            Dim Inv As String = Trim(Text3.Text)

            ' Each field is cut out by matching its literal opening and closing tags rather than
            ' by parsing XML. Status, AuthorizationCode, PaymentType, AccountNumber and
            ' AmountApproved are form fields, not locals, so they stay set after this method.
            Status = GetStringBetween(xmlString, "<ApprovalStatus>", "</ApprovalStatus>")
            AuthorizationCode = GetStringBetween(xmlString, "<AuthorizationCode>", "</AuthorizationCode>")
            Dim ReferenceID1 As String = GetStringBetween(xmlString, "<ReferenceID>", "</ReferenceID>")
            PaymentType = GetStringBetween(xmlString, "<PaymentType>", "</PaymentType>")
            Dim TransactionDate As String = GetStringBetween(xmlString, "<TransactionDate>", "</TransactionDate>")
            AccountNumber = GetStringBetween(xmlString, "<AccountNumber>", "</AccountNumber>")
            AmountApproved = GetStringBetween(xmlString, "<AmountApproved>", "</AmountApproved>")

            ' The status is trimmed and upper-cased before comparing, so " approved " counts. Any
            ' other value, including an empty one when the tag is absent, takes the declined
            ' branch.
            If Trim(UCase(Status)) = "APPROVED" Then
                MsgBox("AuthCode: " & AuthorizationCode & vbNewLine & "ReferenceID: " & ReferenceID1, MsgBoxStyle.OkOnly, Status)

                ' Disposing the form does not end this method. The log insert below runs for both
                ' outcomes, which is why the final Button18 line checks IsDisposed.
                Me.Dispose()
            Else
                MsgBox("Result: " & Status, MsgBoxStyle.Critical, "Declined")

                MsgBox("The Refund to the customer card failed, but the software labeled this invoice as refunded, so please refund cash to your customer instead.", MsgBoxStyle.Critical, "Error")
            End If

            'credit card tran
            OpenCCTransactionLog()

            ' The connection string, first command text and table name all come from shared
            ' fields. The first command is created and disposed without being run, so only the
            ' INSERT executes.
            Using con As New SQLiteConnection(SQLConnectionString)
                Dim cmd As SQLiteCommand = New SQLiteCommand(SqlCommandString, con)
                con.Open()
                cmd.Dispose()
                ' The table name is joined into the SQL text, while every value is bound as a
                ' parameter.
                cmd = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @TransactionType, @ErrorCode, @ErrorMessage)", con)
                Using cmd
                    cmd.Parameters.AddWithValue("@DT", DateTime.Now)
                    cmd.Parameters.AddWithValue("@Integration", "MerchantWare")
                    cmd.Parameters.AddWithValue("@MerchantID", MerchantID)
                    cmd.Parameters.AddWithValue("@UserID", UserID)
                    ' A refund logs the amount the response approved and the invoice from Text3.
                    cmd.Parameters.AddWithValue("@Amount", AmountApproved)
                    cmd.Parameters.AddWithValue("@Invoice", Inv)
                    cmd.Parameters.AddWithValue("@Approval", "Refund")
                    cmd.Parameters.AddWithValue("@Employee", "N/A")
                    cmd.Parameters.AddWithValue("@Last4Digits", AccountNumber)
                    cmd.Parameters.AddWithValue("@TransactionType", "REFUND")
                    ' The reference ID is stored in the ErrorCode column with a "Token: " prefix,
                    ' and the status text goes to ErrorMessage. For example, "123" is stored as
                    ' "Token: 123".
                    cmd.Parameters.AddWithValue("@ErrorCode", "Token: " & ReferenceID1)
                    cmd.Parameters.AddWithValue("@ErrorMessage", Status)
                    cmd.ExecuteNonQuery()
                End Using
                con.Close()
            End Using
            'credit card tran

            If Not Me.IsDisposed Then Button18.Visible = True
        Else
            ' While waiting, Ticks1 counts ticks. Once it passes 35, the cancel button appears so
            ' the operator can stop waiting. Ticks1 is shared with the other timers, so the wait
            ' length depends on its value when this timer was started.
            If Ticks1 > 35 Then 'this shows the cancel button if left on for longer
                Button18.Visible = True
            End If
        End If
        Ticks1 += 1
    End Sub

    ''' <summary>
    ''' Handles the void result in the same way as the refund poller: it waits for an unlocked file,
    ''' reads it, deletes it, checks Error, shows the outcome and logs a row.
    ''' </summary>
    Private Sub Timer4_Tick(sender As System.Object, e As System.EventArgs) Handles Timer4.Tick
        If FExists(Application.StartupPath & "\CayGenOutput.txt") = True And IsFileInUse(Application.StartupPath & "\CayGenOutput.txt") = False Then
            Timer4.Enabled = False
            xmlString = ""
            FileOpen(1, Application.StartupPath + "\CayGenOutput.txt", OpenMode.Input)
            Do Until EOF(1)
                xmlString = xmlString & vbNewLine & LineInput(1)
            Loop
            FileClose(1)
            KillOutputFile()

            Dim Error11 As String = GetStringBetween(xmlString, "<Error>", "</Error>")
            If Trim(Error11) <> "" Then
                If Trim(Error11) = "5   Unable to connect to the remote server" Then
                    MsgBox("Could not connect to the device. Check the IP address.", MsgBoxStyle.Critical, "Error")
                Else
                    MsgBox(Error11, MsgBoxStyle.Critical, "Error")
                End If
                ' This message is worded for a void but otherwise matches the refund error path,
                ' and this path also skips logging.
                MsgBox("The Void to the customer card failed, but the software labeled this invoice as refunded, so please refund cash to your customer instead.", MsgBoxStyle.Critical, "Error")
                Button18.Visible = True
                Button18_Click(Button18, New System.EventArgs)
                Exit Sub
            End If

            Dim Inv As String = Trim(Text3.Text)

            Status = GetStringBetween(xmlString, "<ApprovalStatus>", "</ApprovalStatus>")
            AuthorizationCode = GetStringBetween(xmlString, "<AuthorizationCode>", "</AuthorizationCode>")
            Dim ReferenceID1 As String = GetStringBetween(xmlString, "<ReferenceID>", "</ReferenceID>")
            PaymentType = GetStringBetween(xmlString, "<PaymentType>", "</PaymentType>")
            Dim TransactionDate As String = GetStringBetween(xmlString, "<TransactionDate>", "</TransactionDate>")
            ' AmountApproved is not read here, so the field keeps any earlier value.
            AccountNumber = GetStringBetween(xmlString, "<AccountNumber>", "</AccountNumber>")

            If Trim(UCase(Status)) = "APPROVED" Then
                MsgBox("AuthCode: " & AuthorizationCode & vbNewLine & "ReferenceID: " & ReferenceID1, MsgBoxStyle.OkOnly, Status)

                ' As with refunds, disposing on approval still lets the log insert run, and the
                ' Button18 line is guarded by IsDisposed.
                Me.Dispose()
            Else
                MsgBox("Result: " & Status, MsgBoxStyle.Critical, "Declined")

                MsgBox("The Void to the customer card failed, but the software labeled this invoice as refunded, so please refund cash to your customer instead.", MsgBoxStyle.Critical, "Error")
            End If

            'credit card tran
            OpenCCTransactionLog()

            Using con As New SQLiteConnection(SQLConnectionString)
                Dim cmd As SQLiteCommand = New SQLiteCommand(SqlCommandString, con)
                con.Open()
                cmd.Dispose()
                cmd = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @TransactionType, @ErrorCode, @ErrorMessage)", con)
                Using cmd
                    cmd.Parameters.AddWithValue("@DT", DateTime.Now)
                    cmd.Parameters.AddWithValue("@Integration", "MerchantWare")
                    cmd.Parameters.AddWithValue("@MerchantID", MerchantID)
                    cmd.Parameters.AddWithValue("@UserID", UserID)
                    ' This row takes Amount and Invoice from form fields instead of the response
                    ' and Text3. Approval is "Void" and the type is "VOID".
                    cmd.Parameters.AddWithValue("@Amount", Amount)
                    cmd.Parameters.AddWithValue("@Invoice", Invoice)
                    cmd.Parameters.AddWithValue("@Approval", "Void")
                    cmd.Parameters.AddWithValue("@Employee", "N/A")
                    cmd.Parameters.AddWithValue("@Last4Digits", AccountNumber)
                    cmd.Parameters.AddWithValue("@TransactionType", "VOID")
                    cmd.Parameters.AddWithValue("@ErrorCode", "Token: " & ReferenceID1)
                    cmd.Parameters.AddWithValue("@ErrorMessage", Status)
                    cmd.ExecuteNonQuery()
                End Using
                con.Close()
            End Using
            'credit card tran

            If Not Me.IsDisposed Then Button18.Visible = True
        Else
            ' Shows the cancel button after more than 35 waiting ticks, using the shared Ticks1
            ' counter.
            If Ticks1 > 35 Then 'this shows the cancel button if left on for longer
                Button18.Visible = True
            End If
        End If
        Ticks1 += 1
    End Sub

    ''' <summary>
    ''' Polls for a gift card result and only displays it. Unlike the other result pollers in this
    ''' class, it writes no transaction log row.
    ''' </summary>
    Private Sub Timer5_Tick(sender As System.Object, e As System.EventArgs) Handles Timer5.Tick
        If FExists(Application.StartupPath & "\CayGenOutput.txt") = True And IsFileInUse(Application.StartupPath & "\CayGenOutput.txt") = False Then
            Timer5.Enabled = False
            xmlString = ""
            FileOpen(1, Application.StartupPath + "\CayGenOutput.txt", OpenMode.Input)
            Do Until EOF(1)
                xmlString = xmlString & vbNewLine & LineInput(1)
            Loop
            FileClose(1)
            KillOutputFile()

            Dim Error11 As String = GetStringBetween(xmlString, "<Error>", "</Error>")
            If Trim(Error11) <> "" Then
                If Trim(Error11) = "5   Unable to connect to the remote server" Then
                    MsgBox("Could not connect to the device. Check the IP address.", MsgBoxStyle.Critical, "Error")
                Else
                    MsgBox(Error11, MsgBoxStyle.Critical, "Error")
                End If

                ' An Error element ends handling here through Button18's click handler, with no
                ' extra message about refunding cash.
                Button18.Visible = True
                Button18_Click(Button18, New System.EventArgs)
                Exit Sub
            End If

            Status = GetStringBetween(xmlString, "<ApprovalStatus>", "</ApprovalStatus>")
            Dim Token13 As String = GetStringBetween(xmlString, "<Token>", "</Token>")
            Dim ResponseMessage1 As String = GetStringBetween(xmlString, "<ResponseMessage>", "</ResponseMessage>")
            Dim CardBalance1 As String = GetStringBetween(xmlString, "<CardBalance>", "</CardBalance>")
            Dim ErrorMessage As String = GetStringBetween(xmlString, "<ErrorMessage>", "</ErrorMessage>")
            ' A non-empty ErrorMessage element replaces the summary. Otherwise the status, token,
            ' response message and card balance are shown, even if some of their tags were missing
            ' and came back blank.
            If Trim(ErrorMessage) = "" Then
                MsgBox("ApprovalStatus: " & Status & vbNewLine & "Token: " & Token13 & vbNewLine & "ResponseMessage: " & ResponseMessage1 & vbNewLine & "CardBalance: " & CardBalance1, MsgBoxStyle.OkOnly, "Result")
            Else
                MsgBox(ErrorMessage, MsgBoxStyle.Critical, "Error")
            End If

            ' Both display paths end with the cancel button visible, since the form is not
            ' disposed here.
            Button18.Visible = True
        Else
            ' Shows the cancel button after more than 35 waiting ticks, using the shared Ticks1
            ' counter.
            If Ticks1 > 35 Then 'this shows the cancel button if left on for longer
                Button18.Visible = True
            End If
        End If
        Ticks1 += 1
    End Sub

    ''' <summary>
    ''' Polls for the gift card add-value result, shows it, and then always logs one row whether or
    ''' not ErrorMessage was set. Only an Error element skips the log.
    ''' </summary>
    Private Sub Timer6_Tick(sender As System.Object, e As System.EventArgs) Handles Timer6.Tick
        If FExists(Application.StartupPath & "\CayGenOutput.txt") = True And IsFileInUse(Application.StartupPath & "\CayGenOutput.txt") = False Then
            Timer6.Enabled = False
            xmlString = ""
            FileOpen(1, Application.StartupPath + "\CayGenOutput.txt", OpenMode.Input)
            Do Until EOF(1)
                xmlString = xmlString & vbNewLine & LineInput(1)
            Loop
            FileClose(1)
            KillOutputFile()

            Dim Error11 As String = GetStringBetween(xmlString, "<Error>", "</Error>")
            If Trim(Error11) <> "" Then
                If Trim(Error11) = "5   Unable to connect to the remote server" Then
                    MsgBox("Could not connect to the device. Check the IP address.", MsgBoxStyle.Critical, "Error")
                Else
                    MsgBox(Error11, MsgBoxStyle.Critical, "Error")
                End If

                Button18.Visible = True
                Button18_Click(Button18, New System.EventArgs)
                Exit Sub
            End If

            Status = GetStringBetween(xmlString, "<ApprovalStatus>", "</ApprovalStatus>")
            Dim Token13 As String = GetStringBetween(xmlString, "<Token>", "</Token>")
            Dim ResponseMessage1 As String = GetStringBetween(xmlString, "<ResponseMessage>", "</ResponseMessage>")
            Dim CardBalance1 As String = GetStringBetween(xmlString, "<CardBalance>", "</CardBalance>")
            ' The gift card number is parsed only so its last four characters can be logged.
            Dim GiftcardNumber As String = GetStringBetween(xmlString, "<GiftcardNumber>", "</GiftcardNumber>")
            Dim ErrorMessage As String = GetStringBetween(xmlString, "<ErrorMessage>", "</ErrorMessage>")
            ' Uses the same choice as the other gift result handler: ErrorMessage, if present,
            ' wins over the summary fields.
            If Trim(ErrorMessage) = "" Then
                MsgBox("ApprovalStatus: " & Status & vbNewLine & "Token: " & Token13 & vbNewLine & "ResponseMessage: " & ResponseMessage1 & vbNewLine & "CardBalance: " & CardBalance1, MsgBoxStyle.OkOnly, "Result")
            Else
                MsgBox(ErrorMessage, MsgBoxStyle.Critical, "Error")
            End If

            'credit card tran
            OpenCCTransactionLog()

            Using con As New SQLiteConnection(SQLConnectionString)
                Dim cmd As SQLiteCommand = New SQLiteCommand(SqlCommandString, con)
                con.Open()
                cmd.Dispose()
                cmd = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @TransactionType, @ErrorCode, @ErrorMessage)", con)
                Using cmd
                    cmd.Parameters.AddWithValue("@DT", DateTime.Now)
                    cmd.Parameters.AddWithValue("@Integration", "MerchantWare")
                    cmd.Parameters.AddWithValue("@MerchantID", MerchantID)
                    cmd.Parameters.AddWithValue("@UserID", UserID)
                    cmd.Parameters.AddWithValue("@Amount", Amount)
                    cmd.Parameters.AddWithValue("@Invoice", Invoice)
                    ' The employee is the trimmed salesperson field rather than the "N/A" used by
                    ' the refund and void rows.
                    cmd.Parameters.AddWithValue("@Employee", Trim(salesperson))
                    ' Right keeps the last four characters, so "6000123456789012" gives "9012". A
                    ' shorter number is stored whole, and a missing tag stores nothing.
                    cmd.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(GiftcardNumber, 4))
                    cmd.Parameters.AddWithValue("@Approval", "N/A")
                    cmd.Parameters.AddWithValue("@TransactionType", "GIFT ADD VALUE")
                    ' The prefix here is "Token:" with no space, unlike the "Token: " in refund
                    ' and void rows. Queries matching this text must allow for both.
                    cmd.Parameters.AddWithValue("@ErrorCode", "Token:" & Token13)
                    ' The status and error text are joined with a space, so an approved result
                    ' with no error is stored as "APPROVED " with a trailing space.
                    cmd.Parameters.AddWithValue("@ErrorMessage", Status & " " & ErrorMessage)
                    cmd.ExecuteNonQuery()
                End Using
                con.Close()
            End Using
            'credit card tran

            Button18.Visible = True
        Else
            ' Shows the cancel button after more than 35 waiting ticks, using the shared Ticks1
            ' counter.
            If Ticks1 > 35 Then 'this shows the cancel button if left on for longer
                Button18.Visible = True
            End If
        End If
        Ticks1 += 1
    End Sub

    ''' <summary>
    ''' Makes Label3 and LinkLabel1 blink by flipping their visibility together on each tick.
    ''' </summary>
    Private Sub Timer7_Tick(sender As System.Object, e As System.EventArgs) Handles Timer7.Tick
        If Label3.Visible = True Then
            Label3.Visible = False
            LinkLabel1.Visible = False
        Else
            Label3.Visible = True
            LinkLabel1.Visible = True
        End If

        ' Stops once Ticks1 passes 4 and forces both controls visible, so blinking never ends
        ' hidden. Starting from 0, the tick where Ticks1 is 5 flips them one last time and then
        ' shows both.
        If Ticks1 > 4 Then
            Timer7.Enabled = False
            Label3.Visible = True
            LinkLabel1.Visible = True
        End If
        Ticks1 += 1
    End Sub

    ''' <summary>
    ''' Downloads the helper installer to a folder the user chooses, starts it, and closes the
    ''' application.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox("Please select a temporary destination for the file to be downloaded to!", MsgBoxStyle.OkOnly, "Select the Download Location")

        ' Cancelling the folder choice closes this form without downloading anything.
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Me.Close()
            Exit Sub
        End If
        Dim tempFile11 As String = FolderBrowserDialog1.SelectedPath.ToString & "\CayGen Installer.exe"

        Cursor.Current = Cursors.WaitCursor
        ' Any old installer in that folder is deleted first. The download is synchronous, so the
        ' form is frozen until it finishes, which is why the wait cursor is set around it.
        If System.IO.File.Exists(tempFile11) Then System.IO.File.Delete(tempFile11)
        My.Computer.Network.DownloadFile("https://downloads.example/CayGen/CayGen Installer.exe", tempFile11)

        Cursor.Current = Cursors.Default
        ' The message shows the current install folder so the user can point the installer at the
        ' same place.
        MsgBox("The short installation of this file will start now. During the installation of this file, you will be given a chance to chose the location to install to. Please make sure to install this file into the same location that you have installed our software in already (you have installed our software in this location: """ & Application.StartupPath & """)!", MsgBoxStyle.Information, "Information")
        ' The installer is launched before Application.Exit, so it keeps running after this
        ' program closes.
        System.Diagnostics.Process.Start(tempFile11)
        Application.Exit()
    End Sub


    ''' <summary>
    ''' Unmasks TextBox1 and shows the icon whose click masks it again. PictureBox6_Click undoes
    ''' this, so the two icons swap places.
    ''' </summary>
    Private Sub PictureBox4_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox4.Click
        TextBox1.PasswordChar = ""
        PictureBox4.Visible = False
        PictureBox6.Visible = True
    End Sub

    ''' <summary>
    ''' Unmasks TextBox2 and swaps icons. PictureBox2_Click reverses it.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox3.Click
        TextBox2.PasswordChar = ""
        PictureBox3.Visible = False
        PictureBox2.Visible = True
    End Sub


    ''' <summary>
    ''' Masks TextBox1 with asterisks again and brings back the reveal icon.
    ''' </summary>
    Private Sub PictureBox6_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox6.Click
        TextBox1.PasswordChar = "*"
        PictureBox4.Visible = True
        PictureBox6.Visible = False
    End Sub

    ''' <summary>
    ''' Masks TextBox2 with asterisks again and brings back the reveal icon.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click
        TextBox2.PasswordChar = "*"
        PictureBox3.Visible = True
        PictureBox2.Visible = False
    End Sub
End Class
