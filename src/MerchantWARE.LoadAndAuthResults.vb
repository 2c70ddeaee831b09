' Lets staff choose or keep stored card-processor accounts (name, SiteID, key, IP address,
' terminal ID and two flags) in a SQLite table, and writes the outcome of each card transaction to
' a transaction log. Results arrive in two ways. One is a web page whose final Processed.aspx
' address is parsed in wb_DocumentCompleted. The other is CayGen.exe, which trades files in the
' startup folder: InputLog writes the request, then Timer1 (pre-authorization) or Timer2
' (post-authorization) polls for CayGenOutput.txt, reads it, deletes it and pulls out tag values.
' An approved sale rewrites the shared payment string and passes control to CustomerInfo, or for
' split payments clears one of charge1 to charge3 and calls chargeit. Each connection is built
' right after OpenMerchantWare or OpenCCTransactionLog, from the shared SQLConnectionString,
' SqlCommandString and TableString.
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class MerchantWARE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Made visible by the Load handler, together with LinkLabel1, when CayGen.exe is not in the
    ''' startup folder.
    ''' </summary>
    Public WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Lists the account names read from the account table; its text is the key used to look up,
    ''' add and delete an account row and is copied into UserID.
    ''' </summary>
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Holds the invoice number that ends up in the Invoice column of the log row.
    ''' </summary>
    Public WithEvents Text3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Load fills it from the split-payment amounts or from Form1.Text5.
    ''' </summary>
    Public WithEvents TextAmount As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TextBox1 and TextBox2 carry the account's SiteID and Key1 columns; Button1 will not save an
    ''' account without both, and TextBox1 is also logged as MerchantID.
    ''' </summary>
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Text6 is the IPAddress column and TextBox3 the TerminalID column; Button1 saves either one
    ''' as "none" when blank, and a TerminalID of "none" is never put back into TextBox3.
    ''' </summary>
    Public WithEvents Text6 As System.Windows.Forms.TextBox
    Public WithEvents TextBox3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Shown again each time the browser is hidden and the form is shrunk back to 207 pixels high.
    ''' </summary>
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox

#Region "globals"
#End Region

#Region "timer"
    ''' <summary>
    ''' Polls for CayGen's answer to a PREAUTH (Button10). An approved pre-authorization pays the
    ''' sale like a credit sale; the log row (AUTHORIZATION, the approval status, "Token: " and the
    ''' reference) is what the card transaction log later offers for post-authorization.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The file is read only once FExists finds it and IsFileInUse reports it free; otherwise
        ' this tick only counts toward the wait limit below.
        If FExists(Application.StartupPath & "\CayGenOutput.txt") = True And Not (IsFileInUse(Application.StartupPath & "\CayGenOutput.txt")) Then
            ' The timer is switched off before the message boxes below, which keep pumping
            ' messages, so a later tick cannot handle the same answer a second time.
            Timer1.Enabled = False
            xmlString = ""
            ' Each line is appended after a vbCrLf, so xmlString begins with a line break; only
            ' the text between tags is used later.
            FileOpen(1, Application.StartupPath & "\CayGenOutput.txt", OpenMode.Input)
            Do While Not EOF(1)
                xmlString = xmlString & vbCrLf & LineInput(1)
            Loop
            FileClose(1)
            KillOutputFile()

            ' Any non-blank Error tag ends the attempt before the approval tags are read: the user
            ' sees the message and Button18_Click resets the form, so no log row is written for an
            ' error answer.
            Dim ErrorMsg As String = GetStringBetween(xmlString, "<Error>", "</Error>")
            If Not Trim(ErrorMsg) = "" Then
                ' The match is exact after trimming, including the three spaces after the 5; any
                ' other wording falls through to the message that shows the raw error text.
                If Trim(ErrorMsg) = "5   Unable to connect to the remote server" Then
                    MsgBox("Could not connect to the device. Check the IP address.", MsgBoxStyle.Critical, "Error")
                Else
                    MsgBox(ErrorMsg, MsgBoxStyle.Critical, "Error")
                End If
                Button18.Visible = True
                Button18_Click(Button18, New System.EventArgs)
                Exit Sub
            End If

            ' Read before the approved branch disposes the form.
            Dim InvoiceNum As String = Trim(Text3.Text)

            ' Status, AuthorizationCode, PaymentType and AccountNumber are not locals, so they
            ' still hold the answer after Me.Dispose below, when the log row is written.
            Status = GetStringBetween(xmlString, "<ApprovalStatus>", "</ApprovalStatus>")
            AuthorizationCode = GetStringBetween(xmlString, "<AuthorizationCode>", "</AuthorizationCode>")
            Dim RefID As String = GetStringBetween(xmlString, "<ReferenceID>", "</ReferenceID>")
            PaymentType = GetStringBetween(xmlString, "<PaymentType>", "</PaymentType>")
            AccountNumber = GetStringBetween(xmlString, "<AccountNumber>", "</AccountNumber>")

            ' Only "APPROVED", after trimming and upper-casing, counts as approved; anything else,
            ' including an empty status from a missing tag, is shown as declined and still logged.
            If Trim(UCase(Status)) = "APPROVED" Then
                MsgBox("AuthCode: " & AuthorizationCode & vbCrLf & "ReferenceID: " & RefID, , Status)
                ' A split payment is recognized by payment starting with "Multiple". A single
                ' payment is replaced outright, for example account ending 1234, code A1 and
                ' reference R9 give "CC:****1234 AuthCode:A1 RefNum:R9".
                If Not Microsoft.VisualBasic.Left(payment, 8) = "Multiple" Then
                    payment = "CC:****" & Microsoft.VisualBasic.Right(AccountNumber, 4) & " AuthCode:" & AuthorizationCode & " RefNum:" & RefID
                    Me.Dispose()
                    CustomerInfo()
                Else
                    ' Mid from position 11 drops the 10-character "Multiple: " prefix and keeps
                    ' what earlier parts wrote. For example, "Multiple: Cash 5.00" with card 1234
                    ' and code A1 becomes "Multiple: CC:1234 AuthCode:A1 Cash 5.00". A string of
                    ' 11 characters or fewer keeps nothing after the new card text.
                    If Len(payment) > 11 Then
                        payment = "Multiple: CC:" & Microsoft.VisualBasic.Right(AccountNumber, 4) & " AuthCode:" & AuthorizationCode & " " & Mid(payment, 11, Len(payment) - 10)
                    Else
                        payment = "Multiple: CC:" & Microsoft.VisualBasic.Right(AccountNumber, 4) & " AuthCode:" & AuthorizationCode & " "
                    End If
                    ' Clears the first set flag in the order charge1, charge2, then charge3. Load
                    ' picks the amount to charge with the same order, so the flag cleared is the
                    ' one whose amount was just approved.
                    If charge1 = True Then
                        charge1 = False
                    ElseIf charge2 = True Then
                        charge2 = False
                    Else
                        charge3 = False
                    End If
                    Me.Dispose()
                    chargeit()
                End If
            Else
                MsgBox("Result: " & Status, MsgBoxStyle.Critical, "Declined")
            End If

            ' Approvals and declines are both logged.
            OpenCCTransactionLog()
            Dim con1 As New SQLiteConnection(SQLConnectionString)
            Dim cmd1 As New SQLiteCommand(SqlCommandString, con1)
            ' Finally closes the connection even when the insert throws; the exception still
            ' leaves the tick handler.
            Try
            con1.Open()
            cmd1 = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", con1)
            cmd1.Parameters.AddWithValue("@DT", Date.Now)
            cmd1.Parameters.AddWithValue("@Integration", "MerchantWare")
            cmd1.Parameters.AddWithValue("@MerchantID", MerchantID)
            cmd1.Parameters.AddWithValue("@UserID", UserID)
            cmd1.Parameters.AddWithValue("@Amount", strAmount)
            cmd1.Parameters.AddWithValue("@Invoice", InvoiceNum)
            cmd1.Parameters.AddWithValue("@Employee", Trim(salesperson))
            cmd1.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(AccountNumber, 4))
            cmd1.Parameters.AddWithValue("@Approval", "AuthCode:" & AuthorizationCode)
            cmd1.Parameters.AddWithValue("@PaymentType", PaymentType)
            cmd1.Parameters.AddWithValue("@TransactionType", "AUTHORIZATION")
            cmd1.Parameters.AddWithValue("@ErrorCode", "Token: " & RefID)
            cmd1.Parameters.AddWithValue("@ErrorMessage", Status)
            cmd1.ExecuteNonQuery()
            Finally
            con1.Close()
            End Try
            ' An approval disposed the form above, so its button is touched only after a decline.
            If Not Me.IsDisposed Then Button18.Visible = True
        Else
            ' Ticks1 also counts ticks on which no answer has arrived. Once it passes 35, Button18
            ' appears so the user can give up through Button18_Click, while polling goes on.
            If Ticks1 > 35 Then
                Button18.Visible = True
            End If
        End If
        Ticks1 += 1
    End Sub

    ''' <summary>
    ''' Same polling, error handling and parsing as Timer1_Tick, but for the post-authorization
    ''' step. An approval adds an amount to the invoice through Form1 and does not settle payment.
    ''' The log row is typed "POST-AUTHORIZATION" and has no PaymentType column. Button9 and the
    ''' default cursor are restored together with Button18 on each way out.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim FILE_NAME As String = Application.StartupPath & "\" & "CayGenOutput.txt"
        If FExists(FILE_NAME) = True And Not (IsFileInUse(Application.StartupPath & "\" & "CayGenOutput.txt")) Then
            Timer2.Enabled = False
            xmlString = ""
            FileOpen(1, Application.StartupPath & "\CayGenOutput.txt", OpenMode.Input)
            Do While Not EOF(1)
                xmlString = xmlString & vbCrLf & LineInput(1)
            Loop
            FileClose(1)

            KillOutputFile()

            Dim ErrorMsg As String = GetStringBetween(xmlString, "<Error>", "</Error>")

            If Not Trim(ErrorMsg) = "" Then
                If Trim(ErrorMsg) = "5   Unable to connect to the remote server" Then
                    MsgBox("Could not connect to the device. Check the IP address.", MsgBoxStyle.Critical, "Error")
                Else
                    MsgBox(ErrorMsg, MsgBoxStyle.Critical, "Error")
                End If
                Button18.Visible = True
                Button9.Visible = True
                Me.Cursor = Cursors.Default
                Button18_Click(Button18, New System.EventArgs)
                Exit Sub
            End If

            Dim InvoiceNum As String = Trim(Text3.Text)

            Status = GetStringBetween(xmlString, "<ApprovalStatus>", "</ApprovalStatus>")
            AuthorizationCode = GetStringBetween(xmlString, "<AuthorizationCode>", "</AuthorizationCode>")
            Dim RefID As String = GetStringBetween(xmlString, "<ReferenceID>", "</ReferenceID>")
            PaymentType = GetStringBetween(xmlString, "<PaymentType>", "</PaymentType>")
            Dim TransDate As String = GetStringBetween(xmlString, "<TransactionDate>", "</TransactionDate>")
            AccountNumber = GetStringBetween(xmlString, "<AccountNumber>", "</AccountNumber>")

            If Trim(UCase(Status)) = "APPROVED" Then
                MsgBox("AuthCode: " & AuthorizationCode & vbCrLf & "ReferenceID: " & RefID, , Status)
                ' The amount passed is strAmount minus Amount: with strAmount "57.50" and Amount
                ' "50.00" the invoice gets 7.5. CSng throws on a blank or non-numeric value,
                ' before the form is disposed and before anything is logged.
                Form1.AddTipInDataBaseAsItem(InvoiceNum, CSng(strAmount) - CSng(Amount))
                Me.Dispose()
            Else
                MsgBox("Result: " & Status, MsgBoxStyle.Critical, "Declined")
            End If

            OpenCCTransactionLog()
            Dim con1 As New SQLiteConnection(SQLConnectionString)
            Dim cmd1 As New SQLiteCommand(SqlCommandString, con1)
            Try
            con1.Open()
            cmd1 = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @TransactionType, @ErrorCode, @ErrorMessage)", con1)
            cmd1.Parameters.AddWithValue("@DT", Date.Now)
            cmd1.Parameters.AddWithValue("@Integration", "MerchantWare")
            cmd1.Parameters.AddWithValue("@MerchantID", MerchantID)
            cmd1.Parameters.AddWithValue("@UserID", UserID)
            cmd1.Parameters.AddWithValue("@Amount", strAmount)
            cmd1.Parameters.AddWithValue("@Invoice", InvoiceNum)
            cmd1.Parameters.AddWithValue("@Approval", "AuthCode:" & AuthorizationCode)
            cmd1.Parameters.AddWithValue("@Employee", Trim(salesperson))
            cmd1.Parameters.AddWithValue("@Last4Digits", AccountNumber)
            cmd1.Parameters.AddWithValue("@TransactionType", "POST-AUTHORIZATION")
            cmd1.Parameters.AddWithValue("@ErrorCode", "Token: " & RefID)
            cmd1.Parameters.AddWithValue("@ErrorMessage", Status)
            cmd1.ExecuteNonQuery()
            Finally
            con1.Close()
            End Try
            ' The approved branch disposed the form, so its controls are restored only after a
            ' decline.
            If Not Me.IsDisposed Then
                Button18.Visible = True
                Button9.Visible = True
                Me.Cursor = Cursors.Default
            End If
        Else
            ' Same wait limit as Timer1_Tick; here the cursor and Button9 are also restored so the
            ' user can leave.
            If Ticks1 > 35 Then
                Button18.Visible = True
                Button9.Visible = True
                Me.Cursor = Cursors.Default
            End If
        End If
        Ticks1 += 1
    End Sub
#End Region

#Region "buttons"
    ''' <summary>
    ''' Moves the button down one pixel for 0.04 seconds as a press effect. It then disposes this
    ''' form before showing ChangeProcessor modally.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1
        Dispose()
        ChangeProcessor.ShowDialog()

    End Sub

    ''' <summary>
    ''' Returns the form to its compact entry layout and clears every field as well as the shared
    ''' UserID and xmlString. This matters because Load restores saved values only when Combo1
    ''' starts non-blank.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1
        ' Timer1 is stopped first so an answer file that arrives later is not handled after the
        ' reset.
        Timer1.Enabled = False
        Me.Height = 207
        CenterForm(Me)
        wb.Location = New System.Drawing.Point(22, 237)
        wb.Visible = False
        Frame1.Visible = True
        Combo1.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        Text6.Text = ""
        Text3.Text = ""
        TextAmount.Text = ""
        UserID = ""
        xmlString = ""

        ' With Button19 showing, control goes back to Form1 with MultiPayAmnts emptied; otherwise
        ' this form is simply disposed.
        If Button19.Visible = True Then 'process from an invoice screen
            CloseAllFormsBut1()
            MultiPayAmnts = ""

            Form1.Show()
            Form1.Activate()
        Else 'regular processing

            Me.Dispose()
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Runs for every page the embedded browser finishes loading, and acts only on the processor's
    ''' Processed.aspx page. The on-screen values are copied into the shared MerchantID, UserID,
    ''' Amount and Invoice first, so the log row records what was entered.
    ''' </summary>
    Private Sub wb_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wb.DocumentCompleted
        MerchantID = Trim(TextBox1.Text)
        UserID = Trim(Combo1.Text)
        Amount = Trim(TextAmount.Text)
        Invoice = Trim(Text3.Text)
        resultURL = wb.Url.ToString


        ' StartsWith is case-sensitive, so the address must begin with exactly this scheme, host
        ' and path.
        If resultURL.StartsWith("https://ps1.merchantware.net/TransPortWeb/Processed.aspx?") Then
            Dim TransArray As Array
            Dim tmpStr As String = resultURL
            ' The pairs are read by position: 0 gives the result, 1 the reference, 2 the
            ' authorization code and 4 the card number. Pair 0 still carries the address before
            ' "?", which holds no "=", so URLParse still returns its value. Fewer than three
            ' pairs, or fewer than five on approval, throws IndexOutOfRangeException.
            TransArray = tmpStr.Split("&")
            URLParse(TransArray(0), Me.lblResult)
            URLParse(TransArray(1), Me.lblRefID)
            URLParse(TransArray(2), Me.lblAuthCode)

            lblResultURL.Text = resultURL
            Me.Height = 207
            CenterForm(Me)
            wb.Location = New System.Drawing.Point(22, 237)
            wb.Visible = False
            Frame1.Visible = True
            If Trim(UCase(lblResult.Text)) = "APPROVED" Then

                ' URLParse first puts the whole card value in the label, then the next two lines
                ' cut it to its last four characters: a value ending in 4321 leaves "4321". A
                ' value shorter than four characters stays whole.
                URLParse(TransArray(4), Me.lblLast4Digits)
                Dim strCardEnd As Object = Split(Trim(TransArray(4)), "=")
                Me.lblLast4Digits.Text = Microsoft.VisualBasic.Right(strCardEnd(1), 4)

                MsgBox("Authorization Code: " & lblAuthCode.Text & vbCrLf & "Reference Number: " & lblRefID.Text, , lblResult.Text)

                ' Rewrites payment exactly as Timer1_Tick does, using the label values; the
                ' single-payment text is the same shape.
                If Not Microsoft.VisualBasic.Left(payment, 8) = "Multiple" Then
                    payment = "CC:****" & lblLast4Digits.Text & " AuthCode:" & lblAuthCode.Text & " RefNum:" & lblRefID.Text
                    Me.Dispose()
                    CustomerInfo()
                Else
                    If Len(payment) > 11 Then
                        payment = "Multiple: CC:" & lblLast4Digits.Text & " AuthCode:" & lblAuthCode.Text & " " & Mid(payment, 11, Len(payment) - 10)
                    Else
                        payment = "Multiple: CC:" & lblLast4Digits.Text & " AuthCode:" & lblAuthCode.Text & " "
                    End If
                    If charge1 = True Then
                        charge1 = False
                    ElseIf charge2 = True Then
                        charge2 = False
                    Else
                        charge3 = False
                    End If

                    Me.Dispose()
                    chargeit()
                End If
            Else
                MsgBox("Result Code: " & lblResult.Text, MsgBoxStyle.Critical, "Error")
            End If

            ' Both approvals and declines are logged. This row leaves out TransactionType and
            ' PaymentType and stores "RefNum:" rather than "Token: " in ErrorCode, so these rows
            ' differ from the ones the CayGen timers write.
            OpenCCTransactionLog()
            Dim con1 As New SQLiteConnection(SQLConnectionString)
            Dim cmd1 As New SQLiteCommand(SqlCommandString, con1)
            con1.Open()
            cmd1 = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @ErrorCode, @ErrorMessage)", con1)
            cmd1.Parameters.AddWithValue("@DT", Date.Now)
            cmd1.Parameters.AddWithValue("@Integration", "MerchantWare")
            cmd1.Parameters.AddWithValue("@MerchantID", MerchantID)
            cmd1.Parameters.AddWithValue("@UserID", UserID)
            cmd1.Parameters.AddWithValue("@Amount", Amount)
            cmd1.Parameters.AddWithValue("@Invoice", Invoice)
            cmd1.Parameters.AddWithValue("@Employee", Trim(salesperson))
            cmd1.Parameters.AddWithValue("@Last4Digits", lblLast4Digits.Text)
            cmd1.Parameters.AddWithValue("@Approval", "AuthCode:" & lblAuthCode.Text)
            cmd1.Parameters.AddWithValue("@ErrorCode", "RefNum:" & lblRefID.Text)
            cmd1.Parameters.AddWithValue("@ErrorMessage", lblResult.Text)
            cmd1.ExecuteNonQuery()
            con1.Close()
        End If
    End Sub
#Region "SUBS"

    ''' <summary>
    ''' Returns the text after the first "=" and before any second one, so "Ref=12=3" gives "12". A
    ''' pair without "=" makes index 1 out of range and throws.
    ''' </summary>
    Private Sub URLParse(ByVal temp As String, ByVal label As Label)
        Dim TransArray As Array
        Dim tmpStr As String = temp
        TransArray = tmpStr.Split("=")
        label.Text = TransArray(1)
    End Sub

    ''' <summary>
    ''' Writes the request for CayGen.exe to StartupPath\CayGenInput.txt, replacing the previous
    ''' one. CayGen is started without arguments and reads its request from this file; its answer
    ''' comes back in StartupPath\CayGenOutput.txt.
    ''' </summary>
    Private Sub InputLog(ByVal DataToSend As String)
        Dim FileNum As Integer = FreeFile()
        FileOpen(FileNum, Application.StartupPath & "\CayGenInput.txt", OpenMode.Output)
        PrintLine(FileNum, DataToSend)
        FileClose(FileNum)
    End Sub

    ''' <summary>
    ''' Deletes CayGen's answer file, if there is one, so that polling only finds a new answer.
    ''' </summary>
    Private Sub KillOutputFile()
        If FExists(Application.StartupPath & "\CayGenOutput.txt") Then
            Kill(Application.StartupPath & "\CayGenOutput.txt")
        End If
    End Sub

    ''' <summary>
    ''' Clears the shared per-attempt state before anything else, so a new attempt never starts with
    ''' a previous answer, UserID or pre-authorization flag.
    ''' </summary>
    Private Sub MerchantWARE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UserID = ""
        AmountApproved = 0
        xmlString = ""
        PreAuthorization = False
        Me.Height = 207
        CenterForm(Me)

        ' A caller may fill the form before showing it. Those values are saved here, with the
        ' token stripped of its "Token:" prefix, because the account loop below clears Combo1 and
        ' the sale block overwrites the amount and invoice. They are written back near the end.
        If Not Trim(Combo1.Text) = "" Then
            UserID = Combo1.Text
            Invoice = Text3.Text
            Token = Replace(txtRefNum.Text, "Token:", "")
            Amount = TextAmount.Text

        End If

        ' The account query from SqlCommandString must return the accountname, SiteID, Key1,
        ' IPAddress, TerminalID, Genius and ForcedDuplicates columns, which are read by name.
        OpenMerchantWare()

        Dim con1 As New SQLiteConnection(SQLConnectionString)
        Dim cmd1 As New SQLiteCommand(SqlCommandString, con1)
        con1.Open()
        Dim rdr1 As SQLiteDataReader = cmd1.ExecuteReader
        Combo1.BeginUpdate()
        Combo1.Items.Clear()
        Combo1.Text = ""
        Combo1.Focus()


        ' Combo1.Text was cleared above, so the first row with a non-blank name fills the fields.
        ' Every row's name goes into the list, duplicates included.
        Do While rdr1.Read
            If Trim(Combo1.Text) = "" Then
                Combo1.Text = Trim(rdr1.Item("accountname").ToString)
                TextBox1.Text = Trim(rdr1.Item("SiteID").ToString)
                TextBox2.Text = Trim(rdr1.Item("Key1").ToString)
                Text6.Text = rdr1.Item("IPAddress").ToString
                ' A TerminalID of "" or "none" leaves TextBox3 as it was.
                If Not rdr1.Item("TerminalID").ToString = "" And Not rdr1.Item("TerminalID").ToString = "none" Then
                    TextBox3.Text = rdr1.Item("TerminalID").ToString
                End If
                ' Button1 stores these flags as 0 or 1, and CBool turns the strings "0" and "1"
                ' into False and True. An empty value makes CBool throw.
                If Not CBool(rdr1.Item("Genius").ToString) Then
                    CheckBox2.Checked = False
                Else
                    CheckBox2.Checked = True
                End If
                If Not CBool(rdr1.Item("ForcedDuplicates").ToString) Then
                    CheckBox1.Checked = False
                Else
                    CheckBox1.Checked = True
                End If
            End If
            Combo1.Items.Add(Trim(rdr1.Item("accountname").ToString))


        Loop
        Combo1.EndUpdate()
        rdr1.Close()
        con1.Close()


        ' For a sale, the amount and invoice come from the calling screens. A split payment uses
        ' Form50Text1, 2 or 3 in the same flag order that approval clears. Refund is always reset
        ' afterward, so the next Load defaults to a sale.
        If Refund = False Then
            If salesperson = "" Then
                salesperson = "none"
            End If

            If Microsoft.VisualBasic.Left(payment, 8) = "Multiple" Then
                If charge1 = True Then
                    TextAmount.Text = Form50Text1
                Else
                    If charge2 = True Then
                        TextAmount.Text = Form50Text2
                    Else
                        TextAmount.Text = Form50Text3
                    End If
                End If
            Else
                amtcol = Form1.Text5.Text
                ' For example, Form1.Text5 "12.5" with Decimals1 set to 2 is shown as "12.50".
                TextAmount.Text = FormatNumber(amtcol, Decimals1)
            End If
            Text3.Text = invoiceid
        End If
        Refund = False

        ' Puts back the values a caller filled in before Load. This overrides both the first
        ' account row and the sale amount and invoice set above.
        If Not UserID = "" Then
            Combo1.Text = UserID
            Text3.Text = Invoice
            txtRefNum.Text = Token
            TextAmount.Text = Amount
        End If


        ' When CayGen.exe is missing, Label3 and LinkLabel1 are shown. Timer7 is switched off,
        ' given a 500 ms interval and switched on again, which restarts its count.
        Dim file1 As String = Application.StartupPath & "\CayGen.exe"
        If FExists(file1) = False Then
            Label3.Visible = True
            LinkLabel1.Visible = True
            Timer7.Enabled = False
            Timer7.Interval = 500
            Timer7.Enabled = True
        End If
        Text3.Focus()
    End Sub

    ''' <summary>
    ''' Saves a new account only when the name, SiteID and key are all non-blank. It first reads
    ''' every row and refuses the save if any stored name matches, ignoring case and surrounding
    ''' spaces.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not Trim(TextBox1.Text) = "" And Not Trim(TextBox2.Text) = "" And Not Trim(Combo1.Text) = "" Then
            'does not exist so add this user

            Dim AccountExists As Boolean
            OpenMerchantWare()
            Dim con1 As New SQLiteConnection(SQLConnectionString)
            Dim cmd1 As New SQLiteCommand(SqlCommandString, con1)
            con1.Open()
            Dim rdr1 As SQLiteDataReader = cmd1.ExecuteReader
            Do While rdr1.Read
                If UCase(Trim(Combo1.Text)) = UCase(Trim(rdr1.Item("accountname").ToString)) Then
                    AccountExists = True
                End If
            Loop
            rdr1.Close()
            If AccountExists = False Then
                ' The checkboxes are stored as 0 or 1, which Load and Combo1_SelectedValueChanged
                ' turn back into Booleans with CBool.
                Dim ForcedDuplicates As Integer 'sqlite doesn't have a bool datatype
                If Not CheckBox1.Checked Then
                    ForcedDuplicates = 0
                Else
                    ForcedDuplicates = 1
                End If
                Dim Genius As Integer
                If Not CheckBox2.Checked Then
                    Genius = 0
                Else
                    Genius = 1
                End If
                ' A blank IP address or TerminalID is stored as "none"; the TerminalID readers
                ' treat "none" as blank.
                Dim text6A As String
                If Trim(Text6.Text) = "" Then
                    text6A = "none"
                Else
                    text6A = Trim(Text6.Text)
                End If
                Dim TextBox3A As String
                If Trim(TextBox3.Text) = "" Then
                    TextBox3A = "none"
                Else
                    TextBox3A = Trim(TextBox3.Text)
                End If
                cmd1 = New SQLiteCommand("INSERT INTO " & TableString & " (accountname,SiteID,Key1,ForcedDuplicates,Genius,IPAddress,TerminalID) VALUES (@accountname, @SiteID, @Key1, @ForcedDuplicates, @Genius, @IPAddress, @TerminalID)", con1)
                cmd1.Parameters.AddWithValue("@accountname", Trim(Combo1.Text))
                cmd1.Parameters.AddWithValue("@SiteID", Trim(TextBox1.Text))
                cmd1.Parameters.AddWithValue("@Key1", Trim(TextBox2.Text))
                cmd1.Parameters.AddWithValue("@ForcedDuplicates", ForcedDuplicates)
                cmd1.Parameters.AddWithValue("@Genius", Genius)
                cmd1.Parameters.AddWithValue("@IPAddress", text6A)
                cmd1.Parameters.AddWithValue("@TerminalID", TextBox3A)
                cmd1.ExecuteNonQuery()

                MsgBox("Operation Completed!", MsgBoxStyle.Question, "Done")
                ' The new name is added to the list directly, without reloading the table.
                Combo1.Items.Add(Trim(Combo1.Text))

            Else
                MsgBox("This Account Name is already saved!" & vbCrLf & "If you need to change its SiteID or Key," & vbCrLf & "simply remove it and add it again with a correct SiteID or Key.", MsgBoxStyle.Question, "Already Exists")
            End If
            rdr1.Close()
            con1.Close()

        Else
            MsgBox("Please enter an AccountName, SiteID and a Key first!", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        Combo1.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        Text6.Text = ""
        TextBox3.Text = ""

    End Sub

    Private Sub Command18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command18.Click
        OpenMerchantWare()
        Dim i As Integer
        Dim con1 As New SQLiteConnection(SQLConnectionString)
        Dim cmd1 As New SQLiteCommand(SqlCommandString, con1)
        con1.Open()
        ' A row is deleted only if the name, SiteID and key all match. The name is removed from
        ' the list only when a row was deleted.
        cmd1 = New SQLiteCommand("DELETE FROM " & TableString & " WHERE accountname = @accountname And SiteID = @SiteID And Key1 = @Key1", con1)
        cmd1.Parameters.AddWithValue("@accountname", Trim(Combo1.Text))
        cmd1.Parameters.AddWithValue("@SiteID", Trim(TextBox1.Text))
        cmd1.Parameters.AddWithValue("@Key1", Trim(TextBox2.Text))
        Dim RowsDeleted As Integer = cmd1.ExecuteNonQuery()
        con1.Close()


        If RowsDeleted > 0 AndAlso Not Trim(Combo1.Text) = "" Then
            ' The loop bound is fixed when the loop starts, so after RemoveAt the index is pushed
            ' to Count to leave the loop at once. Only the first list entry equal to the untrimmed
            ' Combo1.Text is removed.
            For i = 0 To Combo1.Items.Count - 1
                If GetItemString(Combo1, i) = Combo1.Text Then
                    Combo1.Items.RemoveAt(i)
                    i = Combo1.Items.Count
                End If
            Next i
            Combo1.Text = ""
        End If
        ' The SiteID and key boxes are cleared whether or not a row was deleted.
        TextBox1.Text = ""
        TextBox2.Text = ""
    End Sub

    ''' <summary>
    ''' Scans every account row for a name that matches after trimming and ignoring case. If several
    ''' rows match, the last one's values remain; if none match, the fields keep their old values.
    ''' </summary>
    Private Sub Combo1_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedValueChanged
        OpenMerchantWare()
        Dim con1 As New SQLiteConnection(SQLConnectionString)
        Dim cmd1 As New SQLiteCommand(SqlCommandString, con1)
        con1.Open()
        Dim rdr1 As SQLiteDataReader = cmd1.ExecuteReader

        Do While rdr1.Read
            If UCase(Trim(Combo1.Text)) = UCase(Trim(rdr1.Item("accountname").ToString)) Then
                TextBox1.Text = rdr1.Item("SiteID").ToString
                TextBox2.Text = rdr1.Item("Key1").ToString
                Text6.Text = rdr1.Item("IPAddress").ToString
                ' Unlike Load, a TerminalID of "" or "none" clears TextBox3, so the previous
                ' account's terminal does not stay on screen.
                If Not rdr1.Item("TerminalID").ToString = "" And Not rdr1.Item("TerminalID").ToString = "none" Then
                    TextBox3.Text = rdr1.Item("TerminalID").ToString
                Else
                    TextBox3.Text = ""
                End If
                If Not CBool(rdr1.Item("Genius").ToString) Then
                    CheckBox2.Checked = False
                Else
                    CheckBox2.Checked = True
                End If
                If Not CBool(rdr1.Item("ForcedDuplicates").ToString) Then
                    CheckBox1.Checked = False
                Else
                    CheckBox1.Checked = True
                End If
            End If
        Loop
        rdr1.Close()
        con1.Close()
        ' Focus moves to the amount once the account is filled in.
        TextAmount.Focus()
    End Sub
#End Region

End Class
