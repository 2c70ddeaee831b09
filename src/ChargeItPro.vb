Imports Microsoft.VisualBasic.Compatibility.VB6

''' <summary>
''' A payment form that runs card transactions through one terminal library: credit and debit sales,
''' returns, voids, gift card add, balance and redeem. It keeps saved UserID/password/Setup profiles
''' in a SQLite table and writes a transaction-log row after most card actions. It also prints a
''' failure slip from EMV result fields. It reads and writes program-wide state such as payment,
''' charge1 to charge3, Refund, invoiceid and salesperson, so other forms must set these before this
''' one is shown.
''' </summary>
Friend Class ChargeItPro
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' One integrator instance is shared by every handler. Each transaction reloads it with
    ''' LoadSetup from TextBox_Setup and calls Clear before filling transFields. The handler then
    ''' reads resultsFields from this same instance for its messages, the EMV receipt string and the
    ''' log row.
    ''' </summary>
    Private easyIntegrator1 As New cipeinet.EasyIntegrator()
    ''' <summary>
    ''' Fills the profile list. Unless the form was opened for a refund, it also prefills cashier,
    ''' amount and invoice from shared state.
    ''' </summary>
    Private Sub ChargeItPro_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim conn As System.Data.SQLite.SQLiteConnection
        Dim Readerport As System.Data.SQLite.SQLiteDataReader
        Dim Commandport As System.Data.SQLite.SQLiteCommand

        ' OpenChargeItPro runs before the connection and command are built, so SQLConnectionString
        ' and SqlCommandString hold whatever it has set for the profile table.
        OpenChargeItPro()
        conn = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        Commandport = New SQLite.SQLiteCommand(SqlCommandString, conn)
        conn.Open()
        Readerport = Commandport.ExecuteReader
        ' BeginUpdate and EndUpdate hold back repainting while the list is cleared and rebuilt
        ' from every stored row.
        With Combo1
            .BeginUpdate()
            .Items.Clear()
            ' Every row adds its UserID to the list, but the Setup and password boxes are
            ' overwritten on each row. After the loop they hold the last row read, and with no
            ' rows they keep their previous text.
            Do While Readerport.Read
                TextBox_Setup.Text = Readerport("Setup").ToString
                Combo1.Items.Add(Readerport("UserID").ToString)
                TextBox1.Text = Readerport("password").ToString
            Loop
            .EndUpdate()
        End With
        ' The reader is closed before the connection, and both are closed here because each
        ' handler opens its own fresh connection.
        Readerport.Close()
        conn.Close()

        ' The first saved UserID becomes the shown profile, and with an empty table the text
        ' "none" is shown instead.
        If Combo1.Items.Count > 0 Then
            Combo1.Text = Support.GetItemString(Combo1, 0)
        Else
            Combo1.Text = "none"
        End If

        ' Refund is consumed here: the prefill only happens for a sale. Refund is then set back to
        ' False below, so the next opening defaults to a sale again.
        If Not Refund Then
            ' An empty salesperson is stored back as "none", which changes the shared variable and
            ' not only the box.
            If salesperson = "" Then salesperson = "none"
            Text2.Text = salesperson
            ' A payment string starting with "Multiple" marks a split payment. The first of
            ' charge1 or charge2 that is True chooses the matching Form50 amount, and when neither
            ' is set the third amount is used.
            If Microsoft.VisualBasic.Left(payment, 8) = "Multiple" Then
                If charge1 = True Then
                    TextAmount.Text = Form50Text1
                ElseIf charge2 = True Then
                    TextAmount.Text = Form50Text2
                Else
                    TextAmount.Text = Form50Text3
                End If
            Else
                ' For a single payment the amount comes from Form1.Text5 and is formatted to
                ' Decimals1 places. Any grouping commas FormatNumber adds are stripped by
                ' TextAmount_TextChanged, so 1234.5 with two decimals shows as "1,234.50" and then
                ' becomes "1234.50".
                amtcol = Form1.Text5.Text
                TextAmount.Text = FormatNumber(amtcol, Decimals1)
            End If

            ' The invoice number shown here is later sent as TransactionReference and written to
            ' the log's Invoice column.
            Text3.Text = invoiceid
        End If
        Refund = False
        ' Focus goes to the amount so the cashier can adjust it before charging.
        TextAmount.Focus()
    End Sub


    ''' <summary>
    ''' Runs the library's setup starting from the current setup text, shows the text it returns and
    ''' saves that text to Setup1.txt.
    ''' </summary>
    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        ' Moving the button down one pixel and back gives a pressed look; every action button in
        ' this form repeats this.
        Button3.Top = Button3.Top + 1
        Pause(0.04)
        Button3.Top = Button3.Top - 1

        TextBox_Setup.Text = easyIntegrator1.Setup(TextBox_Setup.Text)
        ' The path is relative, so the file lands in the process working directory, and the
        ' StreamWriter(path) constructor overwrites any existing file.
        Dim myFile1 As New System.IO.StreamWriter("Setup1.txt")
        myFile1.Write(TextBox_Setup.Text)
        myFile1.Close()
    End Sub
    ''' <summary>
    ''' Credit sale. On approval it builds the EMV receipt text, handles tips and partial approvals,
    ''' records payment and moves on; on decline it shows the result. Apart from the
    ''' partial-approval path, exactly one log row is written at the end.
    ''' </summary>
    Private Sub Button17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button17.Click
        Dim i, MerchantID As String
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1

        ' These are reset so a previous transaction's EMV state and receipt text cannot carry into
        ' this one.
        EMV = False
        EmvReceipt = ""
        MerchantID = "N/A"
        ' Trimmed copies of profile, amount, invoice and cashier are taken first. The approval
        ' paths dispose this form, and the log row written afterwards uses these locals.
        i = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)


        ' The selected profile's setup text is loaded on every transaction, so picking another
        ' profile in Combo1 switches the setup used on the next press.
        easyIntegrator1.LoadSetup(TextBox_Setup.Text)

        easyIntegrator1.Clear()
        ' AmountTotal receives the untrimmed box text, while the log stores the trimmed copy.
        easyIntegrator1.transFields.AmountTotal = TextAmount.Text
        easyIntegrator1.transFields.Cashier = Text2.Text
        easyIntegrator1.transFields.TransactionReference = Text3.Text
        If easyIntegrator1.CreditSale() Then 'approved
            ' A non-blank AID is taken as the sign of an EMV read, and only then is EmvReceipt
            ' built.
            If Trim(easyIntegrator1.resultsFields.AID) <> "" Then

                EMV = True
                ' EmvReceipt is a "~"-separated list of Key=Value pairs read by
                ' PrintDocument1_PrintPage. Blank fields are left out, and TVR, added last, gets
                ' no trailing "~". For example: "AccountCardType=X~EntryMethod=Y~TVR=Z".
                EmvReceipt = "AccountCardType=" + easyIntegrator1.resultsFields.AccountCardType & "~"
                If Trim(easyIntegrator1.resultsFields.AccountEntryMethod) <> "" Then EmvReceipt = EmvReceipt + "EntryMethod=" & easyIntegrator1.resultsFields.AccountEntryMethod & "~"
                If Trim(easyIntegrator1.resultsFields.ApprovalNumberResult) <> "" Then EmvReceipt = EmvReceipt + "ApprovalNumberResult=" & easyIntegrator1.resultsFields.ApprovalNumberResult & "~"
                If Trim(easyIntegrator1.resultsFields.BillingName) <> "" Then EmvReceipt = EmvReceipt + "BillingName=" & easyIntegrator1.resultsFields.BillingName & "~"
                If Trim(easyIntegrator1.resultsFields.TransactionType) <> "" Then EmvReceipt = EmvReceipt + "Trans.Type=" & easyIntegrator1.resultsFields.TransactionType & "~"
                If Trim(easyIntegrator1.resultsFields.AID) <> "" Then EmvReceipt = EmvReceipt + "AID=" & easyIntegrator1.resultsFields.AID & "~"
                If Trim(easyIntegrator1.resultsFields.ARC) <> "" Then EmvReceipt = EmvReceipt + "ARC=" & easyIntegrator1.resultsFields.ARC & "~"
                If Trim(easyIntegrator1.resultsFields.AuthorizationMode) <> "" Then EmvReceipt = EmvReceipt + "Auth. Mode=" & easyIntegrator1.resultsFields.AuthorizationMode & "~"
                If Trim(easyIntegrator1.resultsFields.CardHolderVerificationMethod) <> "" Then EmvReceipt = EmvReceipt + "CardHolderVerificationMethod=" & easyIntegrator1.resultsFields.CardHolderVerificationMethod & "~"
                If Trim(easyIntegrator1.resultsFields.CurrencyIndicator) <> "" Then EmvReceipt = EmvReceipt + "CurrencyIndicator=" & easyIntegrator1.resultsFields.CurrencyIndicator & "~"
                If Trim(easyIntegrator1.resultsFields.IAD) <> "" Then EmvReceipt = EmvReceipt + "IAD=" & easyIntegrator1.resultsFields.IAD & "~"
                If Trim(easyIntegrator1.resultsFields.TSI) <> "" Then EmvReceipt = EmvReceipt + "TSI=" & easyIntegrator1.resultsFields.TSI & "~"
                If Trim(easyIntegrator1.resultsFields.TVR) <> "" Then EmvReceipt = EmvReceipt + "TVR=" & easyIntegrator1.resultsFields.TVR

            End If
            ' The approved amount is compared with the requested one, and CSng throws if either
            ' text is not numeric. With 55.00 processed on 50.00 requested, a 5.00 tip is reported
            ' and added as an invoice line, and the flow then continues as a normal approval.
            If CSng(easyIntegrator1.resultsFields.AmountProcessed) > CSng(TextAmount.Text) Then
                MsgBox("There was a TIP added by the customer in the amount of $" & FormatNumber(CSng(easyIntegrator1.resultsFields.AmountProcessed) - CSng(TextAmount.Text), Decimals1) & vbCrLf & "which will be added to the invoice as the last/additional item line.", vbInformation, "TIP added!")
                Form1.AddTipInInvoiceAsItem(CSng(easyIntegrator1.resultsFields.AmountProcessed) - CSng(TextAmount.Text))
            ElseIf CSng(easyIntegrator1.resultsFields.AmountProcessed) < CSng(TextAmount.Text) Then
                MsgBox("The Approved amount on the customer's card ($" & CSng(easyIntegrator1.resultsFields.AmountProcessed) & "), was lower than the total amount that needed to be collected ($" & CSng(TextAmount.Text) & "). The customer needs to pay an additional $" & FormatNumber(CSng(TextAmount.Text) - CSng(easyIntegrator1.resultsFields.AmountProcessed), Decimals1), MsgBoxStyle.Information, "Partial Approval!")
                MsgBox("Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult & " UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID, MsgBoxStyle.OkOnly, easyIntegrator1.resultsFields.ResultMessage)

                ' OpenCCTransactionLog runs before connecting, so the connection string and
                ' TableString hold the values it sets. The INSERT below expects the log columns in
                ' that table.
                OpenCCTransactionLog()
                Dim conn As System.Data.SQLite.SQLiteConnection
                Dim command1 As System.Data.SQLite.SQLiteCommand
                conn = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                ' This command is replaced by the INSERT two statements later; only the connection
                ' opened here is used.
                command1 = New SQLite.SQLiteCommand(SqlCommandString, conn)
                conn.Open()

                command1 = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", conn)
                ' DT takes local clock time, MerchantID is always "N/A" in this form, and UserID
                ' is the selected profile.
                command1.Parameters.AddWithValue("@DT", System.DateTime.Now)
                command1.Parameters.AddWithValue("@Integration", "ChargeItPro")
                command1.Parameters.AddWithValue("@MerchantID", MerchantID)
                command1.Parameters.AddWithValue("@UserID", i)
                command1.Parameters.AddWithValue("@Amount", amount)
                command1.Parameters.AddWithValue("@Invoice", invoice)
                command1.Parameters.AddWithValue("@Employee", employee)
                ' Right returns the last four characters of the masked account, or the whole
                ' string when it is shorter.
                command1.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4))
                ' The Approval and ErrorCode columns carry prefixed text ("Approval:",
                ' "UniqueTransID:") rather than bare values, so anything reading the log must
                ' strip the prefix.
                command1.Parameters.AddWithValue("@Approval", "Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult)
                command1.Parameters.AddWithValue("@PaymentType", easyIntegrator1.resultsFields.AccountCardType)
                command1.Parameters.AddWithValue("@TransactionType", easyIntegrator1.resultsFields.TransactionType)
                command1.Parameters.AddWithValue("@ErrorCode", "UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID)
                command1.Parameters.AddWithValue("@ErrorMessage", easyIntegrator1.resultsFields.ResultMessage)
                command1.ExecuteNonQuery()

                conn.Close()
                ' PartialApproval receives the approved amount as a Single. Button22_Click then
                ' returns to the invoice through its sale-mode path.
                Form1.PartialApproval(CSng(easyIntegrator1.resultsFields.AmountProcessed))
                Button22_Click(Button22, New System.EventArgs())
                ' Exit Sub skips the shared log insert at the end, so a partial approval gets
                ' exactly one log row.
                Exit Sub
            End If

            ' A single payment records "CC:****" plus last four, approval and transaction id in
            ' payment, disposes this form and hands off to CustomerInfo.
            If Microsoft.VisualBasic.Left(payment, 8) <> "Multiple" Then
                payment = "CC:****" & Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4) & " Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult & " UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID
                ' The handler keeps running after Dispose, so the log insert below still executes
                ' using the locals and the integrator field.
                Me.Dispose()
                CustomerInfo()
            Else
                ' For a split payment, the first 10 characters are "Multiple: ", so Mid from 11
                ' keeps what earlier charges recorded and puts the new card first. For example,
                ' "Multiple: CC:1111 " (18 characters) with card 2222 becomes "Multiple: CC:2222
                ' CC:1111 ". At 11 characters or fewer, only the new card is kept.
                If Len(payment) > 11 Then
                    payment = "Multiple: CC:" & Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4) & " " & Mid(payment, 11, Len(payment) - 10)
                Else
                    payment = "Multiple: CC:" & Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4) & " "
                End If
                ' Only the first flag that is True is cleared, in charge1, charge2, charge3 order,
                ' marking that portion paid before chargeit handles the next one.
                If charge1 = True Then
                    charge1 = False
                Else
                    If charge2 = True Then
                        charge2 = False
                    Else
                        charge3 = False
                    End If
                End If
                Me.Dispose()
                chargeit()
            End If
        Else 'not approved
            ' A decline leaves payment and the charge flags untouched, and the form stays open for
            ' another attempt.
            MsgBox("Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.Critical, "Declined")
            If EMV Then PrintDeclinedEMVReceipt()
        End If

        ' This point is reached after a full approval, a tip approval and a decline alike, so each
        ' writes one row with the result fields as the library returned them.
        OpenCCTransactionLog()
        Dim conn4 As System.Data.SQLite.SQLiteConnection
        Dim command4 As System.Data.SQLite.SQLiteCommand
        conn4 = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        command4 = New SQLite.SQLiteCommand(SqlCommandString, conn4)
        conn4.Open()

        command4 = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", conn4)
        command4.Parameters.AddWithValue("@DT", System.DateTime.Now)
        command4.Parameters.AddWithValue("@Integration", "ChargeItPro")
        command4.Parameters.AddWithValue("@MerchantID", MerchantID)
        command4.Parameters.AddWithValue("@UserID", i)
        command4.Parameters.AddWithValue("@Amount", amount)
        command4.Parameters.AddWithValue("@Invoice", invoice)
        command4.Parameters.AddWithValue("@Employee", employee)
        command4.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4))
        command4.Parameters.AddWithValue("@Approval", "Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult)
        command4.Parameters.AddWithValue("@PaymentType", easyIntegrator1.resultsFields.AccountCardType)
        command4.Parameters.AddWithValue("@TransactionType", easyIntegrator1.resultsFields.TransactionType)
        command4.Parameters.AddWithValue("@ErrorCode", "UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID)
        command4.Parameters.AddWithValue("@ErrorMessage", easyIntegrator1.resultsFields.ResultMessage)
        command4.ExecuteNonQuery()

        conn4.Close()
    End Sub

    ''' <summary>
    ''' Debit sale, matching the credit sale handler step for step except that DebitSale is called.
    ''' The EMV, tip, partial-approval and logging paths all work the same way.
    ''' </summary>
    Private Sub Button18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button18.Click
        Dim i, MerchantID As String
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1

        EMV = False
        EmvReceipt = ""
        MerchantID = "N/A"
        i = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)


        easyIntegrator1.LoadSetup(TextBox_Setup.Text)


        easyIntegrator1.Clear()
        easyIntegrator1.transFields.AmountTotal = TextAmount.Text
        easyIntegrator1.transFields.Cashier = Text2.Text
        easyIntegrator1.transFields.TransactionReference = Text3.Text
        ' The same transFields are sent as for credit; only the library call differs.
        If easyIntegrator1.DebitSale() Then 'approved
            If Trim(easyIntegrator1.resultsFields.AID) <> "" Then

                EMV = True
                EmvReceipt = "AccountCardType=" + easyIntegrator1.resultsFields.AccountCardType & "~"
                If Trim(easyIntegrator1.resultsFields.AccountEntryMethod) <> "" Then EmvReceipt = EmvReceipt + "EntryMethod=" & easyIntegrator1.resultsFields.AccountEntryMethod & "~"
                If Trim(easyIntegrator1.resultsFields.ApprovalNumberResult) <> "" Then EmvReceipt = EmvReceipt + "ApprovalNumberResult=" & easyIntegrator1.resultsFields.ApprovalNumberResult & "~"
                If Trim(easyIntegrator1.resultsFields.BillingName) <> "" Then EmvReceipt = EmvReceipt + "BillingName=" & easyIntegrator1.resultsFields.BillingName & "~"
                If Trim(easyIntegrator1.resultsFields.TransactionType) <> "" Then EmvReceipt = EmvReceipt + "Trans.Type=" & easyIntegrator1.resultsFields.TransactionType & "~"
                If Trim(easyIntegrator1.resultsFields.AID) <> "" Then EmvReceipt = EmvReceipt + "AID=" & easyIntegrator1.resultsFields.AID & "~"
                If Trim(easyIntegrator1.resultsFields.ARC) <> "" Then EmvReceipt = EmvReceipt + "ARC=" & easyIntegrator1.resultsFields.ARC & "~"
                If Trim(easyIntegrator1.resultsFields.AuthorizationMode) <> "" Then EmvReceipt = EmvReceipt + "Auth. Mode=" & easyIntegrator1.resultsFields.AuthorizationMode & "~"
                If Trim(easyIntegrator1.resultsFields.CardHolderVerificationMethod) <> "" Then EmvReceipt = EmvReceipt + "CardHolderVerificationMethod=" & easyIntegrator1.resultsFields.CardHolderVerificationMethod & "~"
                If Trim(easyIntegrator1.resultsFields.CurrencyIndicator) <> "" Then EmvReceipt = EmvReceipt + "CurrencyIndicator=" & easyIntegrator1.resultsFields.CurrencyIndicator & "~"
                If Trim(easyIntegrator1.resultsFields.IAD) <> "" Then EmvReceipt = EmvReceipt + "IAD=" & easyIntegrator1.resultsFields.IAD & "~"
                If Trim(easyIntegrator1.resultsFields.TSI) <> "" Then EmvReceipt = EmvReceipt + "TSI=" & easyIntegrator1.resultsFields.TSI & "~"
                If Trim(easyIntegrator1.resultsFields.TVR) <> "" Then EmvReceipt = EmvReceipt + "TVR=" & easyIntegrator1.resultsFields.TVR

            End If
            ' This is the same tip and partial-approval split as the credit path, so a change to
            ' one belongs in the other too.
            If CSng(easyIntegrator1.resultsFields.AmountProcessed) > CSng(TextAmount.Text) Then
                MsgBox("There was a TIP added by the customer in the amount of $" & FormatNumber(CSng(easyIntegrator1.resultsFields.AmountProcessed) - CSng(TextAmount.Text), Decimals1) & vbCrLf & "which will be added to the invoice as the last/additional item line.", vbInformation, "TIP added!")
                Form1.AddTipInInvoiceAsItem(CSng(easyIntegrator1.resultsFields.AmountProcessed) - CSng(TextAmount.Text))
            ElseIf CSng(easyIntegrator1.resultsFields.AmountProcessed) < CSng(TextAmount.Text) Then
                MsgBox("The Approved amount on the customer's card ($" & CSng(easyIntegrator1.resultsFields.AmountProcessed) & "), was lower than the total amount that needed to be collected ($" & CSng(TextAmount.Text) & "). The customer needs to pay an additional $" & FormatNumber(CSng(TextAmount.Text) - CSng(easyIntegrator1.resultsFields.AmountProcessed), Decimals1), MsgBoxStyle.Information, "Partial Approval!")
                MsgBox("Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult & " UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID, MsgBoxStyle.OkOnly, easyIntegrator1.resultsFields.ResultMessage)

                OpenCCTransactionLog()
                Dim conn As System.Data.SQLite.SQLiteConnection
                Dim command1 As System.Data.SQLite.SQLiteCommand
                conn = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
                command1 = New SQLite.SQLiteCommand(SqlCommandString, conn)
                conn.Open()

                command1 = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", conn)
                command1.Parameters.AddWithValue("@DT", System.DateTime.Now)
                command1.Parameters.AddWithValue("@Integration", "ChargeItPro")
                command1.Parameters.AddWithValue("@MerchantID", MerchantID)
                command1.Parameters.AddWithValue("@UserID", i)
                command1.Parameters.AddWithValue("@Amount", amount)
                command1.Parameters.AddWithValue("@Invoice", invoice)
                command1.Parameters.AddWithValue("@Employee", employee)
                command1.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4))
                command1.Parameters.AddWithValue("@Approval", "Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult)
                command1.Parameters.AddWithValue("@PaymentType", easyIntegrator1.resultsFields.AccountCardType)
                command1.Parameters.AddWithValue("@TransactionType", easyIntegrator1.resultsFields.TransactionType)
                command1.Parameters.AddWithValue("@ErrorCode", "UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID)
                command1.Parameters.AddWithValue("@ErrorMessage", easyIntegrator1.resultsFields.ResultMessage)
                command1.ExecuteNonQuery()

                conn.Close()
                Form1.PartialApproval(CSng(easyIntegrator1.resultsFields.AmountProcessed))
                Button22_Click(Button22, New System.EventArgs())
                Exit Sub
            End If

            ' Payment text and charge flags are updated exactly as in the credit handler,
            ' including the "CC:" label.
            If Microsoft.VisualBasic.Left(payment, 8) <> "Multiple" Then
                payment = "CC:****" & Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4) & " Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult & " UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID
                Me.Dispose()
                CustomerInfo()
            Else
                If Len(payment) > 11 Then
                    payment = "Multiple: CC:" & Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4) & " " & Mid(payment, 11, Len(payment) - 10)
                Else
                    payment = "Multiple: CC:" & Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4) & " "
                End If
                If charge1 = True Then
                    charge1 = False
                Else
                    If charge2 = True Then
                        charge2 = False
                    Else
                        charge3 = False
                    End If
                End If
                Me.Dispose()
                chargeit()
            End If
        Else 'not approved
            MsgBox("Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.Critical, "Declined")
            If EMV Then PrintDeclinedEMVReceipt()
        End If


        ' This runs after approvals and declines alike, just as in the credit handler.
        OpenCCTransactionLog()
        Dim conn4 As System.Data.SQLite.SQLiteConnection
        Dim command4 As System.Data.SQLite.SQLiteCommand
        conn4 = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        command4 = New SQLite.SQLiteCommand(SqlCommandString, conn4)
        conn4.Open()

        command4 = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", conn4)
        command4.Parameters.AddWithValue("@DT", System.DateTime.Now)
        command4.Parameters.AddWithValue("@Integration", "ChargeItPro")
        command4.Parameters.AddWithValue("@MerchantID", MerchantID)
        command4.Parameters.AddWithValue("@UserID", i)
        command4.Parameters.AddWithValue("@Amount", amount)
        command4.Parameters.AddWithValue("@Invoice", invoice)
        command4.Parameters.AddWithValue("@Employee", employee)
        command4.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4))
        command4.Parameters.AddWithValue("@Approval", "Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult)
        command4.Parameters.AddWithValue("@PaymentType", easyIntegrator1.resultsFields.AccountCardType)
        command4.Parameters.AddWithValue("@TransactionType", easyIntegrator1.resultsFields.TransactionType)
        command4.Parameters.AddWithValue("@ErrorCode", "UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID)
        command4.Parameters.AddWithValue("@ErrorMessage", easyIntegrator1.resultsFields.ResultMessage)
        command4.ExecuteNonQuery()

        conn4.Close()
    End Sub

    ''' <summary>
    ''' Credit return for the amount in TextAmount. The form is disposed only on approval, and a log
    ''' row is written either way.
    ''' </summary>
    Private Sub Button19_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button19.Click
        Dim i, MerchantID As String
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1

        MerchantID = "N/A"
        i = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        easyIntegrator1.LoadSetup(TextBox_Setup.Text)


        easyIntegrator1.Clear()
        easyIntegrator1.transFields.AmountTotal = TextAmount.Text
        easyIntegrator1.transFields.Cashier = Text2.Text
        easyIntegrator1.transFields.TransactionReference = Text3.Text
        If easyIntegrator1.CreditReturn Then
            ' On approval the transaction id, masked account, approval number and result are shown
            ' together before the form closes.
            MsgBox("UniqueTransID: " & easyIntegrator1.resultsFields.UniqueTransID & vbCrLf & "Account: " & easyIntegrator1.resultsFields.MaskedAccount & vbCrLf & "ApprovalNumber: " & easyIntegrator1.resultsFields.ApprovalNumberResult & vbCrLf & "Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.OkOnly, "Approved")
            Me.Dispose()
        Else
            MsgBox("Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.Critical, "Declined")
        End If


        OpenCCTransactionLog()
        Dim conn4 As System.Data.SQLite.SQLiteConnection
        Dim command4 As System.Data.SQLite.SQLiteCommand
        conn4 = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        command4 = New SQLite.SQLiteCommand(SqlCommandString, conn4)
        conn4.Open()

        command4 = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", conn4)
        command4.Parameters.AddWithValue("@DT", System.DateTime.Now)
        command4.Parameters.AddWithValue("@Integration", "ChargeItPro")
        command4.Parameters.AddWithValue("@MerchantID", MerchantID)
        command4.Parameters.AddWithValue("@UserID", i)
        command4.Parameters.AddWithValue("@Amount", amount)
        command4.Parameters.AddWithValue("@Invoice", invoice)
        ' For returns, Employee is logged as "N/A" and Approval as the fixed text "Credit
        ' Refund/Void" whatever the outcome. The ErrorMessage column still carries the library's
        ' result text.
        command4.Parameters.AddWithValue("@Employee", "N/A")
        command4.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4))
        command4.Parameters.AddWithValue("@Approval", "Credit Refund/Void")
        command4.Parameters.AddWithValue("@PaymentType", easyIntegrator1.resultsFields.AccountCardType)
        command4.Parameters.AddWithValue("@TransactionType", easyIntegrator1.resultsFields.TransactionType)
        command4.Parameters.AddWithValue("@ErrorCode", "UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID)
        command4.Parameters.AddWithValue("@ErrorMessage", easyIntegrator1.resultsFields.ResultMessage)
        command4.ExecuteNonQuery()

        conn4.Close()
    End Sub

    ''' <summary>
    ''' Debit return, following the credit return flow but calling DebitReturn and logging "Debit
    ''' Refund/Void".
    ''' </summary>
    Private Sub Button20_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button20.Click
        Dim i, MerchantID As String
        Button20.Top = Button20.Top + 1
        Pause(0.04)
        Button20.Top = Button20.Top - 1

        MerchantID = "N/A"
        i = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        easyIntegrator1.LoadSetup(TextBox_Setup.Text)


        easyIntegrator1.Clear()
        easyIntegrator1.transFields.AmountTotal = TextAmount.Text
        easyIntegrator1.transFields.Cashier = Text2.Text
        easyIntegrator1.transFields.TransactionReference = Text3.Text
        If easyIntegrator1.DebitReturn Then
            MsgBox("UniqueTransID: " & easyIntegrator1.resultsFields.UniqueTransID & vbCrLf & "Account: " & easyIntegrator1.resultsFields.MaskedAccount & vbCrLf & "ApprovalNumber: " & easyIntegrator1.resultsFields.ApprovalNumberResult & vbCrLf & "Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.OkOnly, "Approved")
            Me.Dispose()
        Else
            MsgBox("Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.Critical, "Declined")
        End If



        OpenCCTransactionLog()
        Dim conn4 As System.Data.SQLite.SQLiteConnection
        Dim command4 As System.Data.SQLite.SQLiteCommand
        conn4 = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        command4 = New SQLite.SQLiteCommand(SqlCommandString, conn4)
        conn4.Open()
        command4 = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", conn4)
        command4.Parameters.AddWithValue("@DT", System.DateTime.Now)
        command4.Parameters.AddWithValue("@Integration", "ChargeItPro")
        command4.Parameters.AddWithValue("@MerchantID", MerchantID)
        command4.Parameters.AddWithValue("@UserID", i)
        command4.Parameters.AddWithValue("@Amount", amount)
        command4.Parameters.AddWithValue("@Invoice", invoice)
        command4.Parameters.AddWithValue("@Employee", "N/A")
        command4.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4))
        command4.Parameters.AddWithValue("@Approval", "Debit Refund/Void")
        command4.Parameters.AddWithValue("@PaymentType", easyIntegrator1.resultsFields.AccountCardType)
        command4.Parameters.AddWithValue("@TransactionType", easyIntegrator1.resultsFields.TransactionType)
        command4.Parameters.AddWithValue("@ErrorCode", "UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID)
        command4.Parameters.AddWithValue("@ErrorMessage", easyIntegrator1.resultsFields.ResultMessage)
        command4.ExecuteNonQuery()

        conn4.Close()
    End Sub

    ''' <summary>
    ''' This form is disposed before ChangeProcessor opens modally, so the processor dialog replaces
    ''' this form.
    ''' </summary>
    Private Sub Button21_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button21.Click
        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1
        Me.Dispose()
        ChangeProcessor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Close or cancel, where Button17's visibility picks the path. When the sale button is shown,
    ''' every form but Form1 is closed, MultiPayAmnts is emptied and Form1 is brought back.
    ''' Otherwise only this form is disposed. The partial-approval paths call this handler directly.
    ''' </summary>
    Private Sub Button22_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button22.Click
        Button22.Top = Button22.Top + 1
        Pause(0.04)
        Button22.Top = Button22.Top - 1
        If Button17.Visible = True Then
            CloseAllFormsBut1()
            MultiPayAmnts = ""
            Form1.Show()
            Form1.Activate()
        Else
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Saves the current UserID, password and setup as a new profile row after checking that the
    ''' UserID is not already stored.
    ''' </summary>
    Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
        Dim Ex As Boolean
        ' All three fields must be non-blank after trimming, otherwise nothing is read or written.
        If Trim(TextBox1.Text) <> "" And Trim(Combo1.Text) <> "" And Trim(TextBox_Setup.Text) <> "" Then
            OpenChargeItPro()
            Dim conn As System.Data.SQLite.SQLiteConnection
            Dim Readerport As System.Data.SQLite.SQLiteDataReader
            Dim Commandport As System.Data.SQLite.SQLiteCommand
            conn = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
            Commandport = New SQLite.SQLiteCommand(SqlCommandString, conn)
            conn.Open()
            Readerport = Commandport.ExecuteReader
            ' The duplicate check ignores case and surrounding spaces, so "abc" and " ABC" count
            ' as the same UserID. The whole table is scanned without stopping early.
            Do While Readerport.Read
                If Trim(UCase(Combo1.Text)) = Trim(UCase(Readerport("UserID").ToString)) Then
                    Ex = True
                End If
            Loop
            Readerport.Close()
            If Ex = False Then
                ' UserID and Setup are stored trimmed, but the password is stored exactly as
                ' typed.
                Commandport = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (UserID,[password],Setup) VALUES (@UserID,@password,@Setup)", conn)
                Commandport.Parameters.AddWithValue("@UserID", Trim(Combo1.Text))
                Commandport.Parameters.AddWithValue("@password", TextBox1.Text)
                Commandport.Parameters.AddWithValue("@Setup", Trim(TextBox_Setup.Text))
                Commandport.ExecuteNonQuery()
                MsgBox("Operation Completed!", MsgBoxStyle.Information, "Done")
                ' The new UserID is added to the list directly, without reloading the table.
                Combo1.Items.Add(Trim(Combo1.Text))
            Else
                ' Existing profiles are never updated here; changing a password or setup means
                ' deleting the profile and adding it again.
                MsgBox("This UserID is already saved!" & vbCrLf & "If you need to change its Password or Setup," & vbCrLf & "simply remove it and add it again with a correct Password or Setup.", MsgBoxStyle.Information, "Already Exists")
            End If
            Readerport.Close()
            conn.Close()
        Else
            MsgBox("Please enter a UserID, Password and go through Setup first!", MsgBoxStyle.Critical, "Error")
        End If

    End Sub
    ''' <summary>
    ''' Clears only UserID and password; the setup text stays so it can be reused for another
    ''' profile.
    ''' </summary>
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        Combo1.Text = ""
        TextBox1.Text = ""
    End Sub
    ''' <summary>
    ''' Deletes the profile whose UserID and password both match the trimmed box text, then removes
    ''' it from the list.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Dim index As Integer

        OpenChargeItPro()
        Dim conn As System.Data.SQLite.SQLiteConnection
        Dim Commandport As System.Data.SQLite.SQLiteCommand

        conn = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        Commandport = New SQLite.SQLiteCommand(SqlCommandString, conn)
        conn.Open()
        ' SQLite compares text case-sensitively by default, unlike the add check, so the UserID
        ' must match the stored case.
        Commandport = New SQLite.SQLiteCommand("DELETE FROM " & TableString & " WHERE UserID = @UserID And password = @password", conn)
        Commandport.Parameters.AddWithValue("@UserID", Trim(Combo1.Text))
        Commandport.Parameters.AddWithValue("@password", Trim(TextBox1.Text))
        Dim RowsDeleted As Integer = Commandport.ExecuteNonQuery()
        conn.Close()

        ' The list changes only when a row was actually deleted, so a wrong password leaves both
        ' table and list as they were. The password box is cleared either way.
        If RowsDeleted > 0 AndAlso Trim(Combo1.Text) <> "" Then
            ' The loop bound is fixed at the starting count. Setting index to the new count after
            ' RemoveAt ends the loop at Next, so only the first match is removed and the shorter
            ' list is not indexed past its end. With three items and a match at 1, Count drops to
            ' 2, index becomes 2, Next makes it 3 and the loop stops.
            For index = 0 To Combo1.Items.Count - 1
                If Support.GetItemString(Combo1, index) = Combo1.Text Then
                    Combo1.Items.RemoveAt(index)
                    index = Combo1.Items.Count
                End If
            Next index
            Combo1.Text = ""
        End If
        TextBox1.Text = ""
    End Sub
    ''' <summary>
    ''' Generic void of an earlier transaction identified by TextBox_UniqueTransRef. No amount is
    ''' sent, though the logged Amount is still the amount box.
    ''' </summary>
    Private Sub Button5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button5.Click
        Dim i, MerchantID As String
        Button5.Top = Button5.Top + 1
        Pause(0.04)
        Button5.Top = Button5.Top - 1

        MerchantID = "N/A"
        i = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        easyIntegrator1.LoadSetup(TextBox_Setup.Text)

        easyIntegrator1.Clear()
        ' Only UniqueTransRef is set for the void; amount, cashier and reference are not filled
        ' in.
        easyIntegrator1.transFields.UniqueTransRef = TextBox_UniqueTransRef.Text
        If easyIntegrator1.GenericVoid() Then
            MsgBox("UniqueTransID: " & easyIntegrator1.resultsFields.UniqueTransID & vbCrLf & "Account: " & easyIntegrator1.resultsFields.MaskedAccount & vbCrLf & "ApprovalNumber: " & easyIntegrator1.resultsFields.ApprovalNumberResult & vbCrLf & "Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.OkOnly, "Approved")
            Me.Dispose()
        Else
            MsgBox("Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.Critical, "Declined")
        End If


        OpenCCTransactionLog()
        Dim conn4 As System.Data.SQLite.SQLiteConnection
        Dim command4 As System.Data.SQLite.SQLiteCommand
        conn4 = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        command4 = New SQLite.SQLiteCommand(SqlCommandString, conn4)
        conn4.Open()

        command4 = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", conn4)
        command4.Parameters.AddWithValue("@DT", System.DateTime.Now)
        command4.Parameters.AddWithValue("@Integration", "ChargeItPro")
        command4.Parameters.AddWithValue("@MerchantID", MerchantID)
        command4.Parameters.AddWithValue("@UserID", i)
        command4.Parameters.AddWithValue("@Amount", amount)
        command4.Parameters.AddWithValue("@Invoice", invoice)
        command4.Parameters.AddWithValue("@Employee", "N/A")
        command4.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4))
        ' The Approval column gets the fixed text "Void" regardless of the outcome.
        command4.Parameters.AddWithValue("@Approval", "Void")
        command4.Parameters.AddWithValue("@PaymentType", easyIntegrator1.resultsFields.AccountCardType)
        command4.Parameters.AddWithValue("@TransactionType", easyIntegrator1.resultsFields.TransactionType)
        command4.Parameters.AddWithValue("@ErrorCode", "UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID)
        command4.Parameters.AddWithValue("@ErrorMessage", easyIntegrator1.resultsFields.ResultMessage)
        command4.ExecuteNonQuery()

        conn4.Close()

    End Sub
    ''' <summary>
    ''' Strips thousands separators so CSng and the library see plain digits. Setting Text raises
    ''' this event again, but the second pass finds no comma and stops.
    ''' </summary>
    Private Sub TextAmount_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextAmount.TextChanged
        If InStr(TextAmount.Text, ",") > 0 Then TextAmount.Text = Replace(TextAmount.Text, ",", "")
    End Sub
    ''' <summary>
    ''' Adds the entered amount to a gift card and shows the outcome; the form stays open, and a log
    ''' row is written either way.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Dim i, MerchantID As String
        Button10.Top = Button10.Top + 1
        Pause(0.04)
        Button10.Top = Button10.Top - 1

        MerchantID = "N/A"
        i = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        easyIntegrator1.LoadSetup(TextBox_Setup.Text)
        easyIntegrator1.Clear()
        easyIntegrator1.transFields.AmountTotal = TextAmount.Text
        easyIntegrator1.transFields.Cashier = Text2.Text
        easyIntegrator1.transFields.TransactionReference = Text3.Text
        If easyIntegrator1.GiftAddValue Then
            MsgBox("Unique Trans.ID: " & easyIntegrator1.resultsFields.UniqueTransID & vbCrLf & "Approval Number: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.Information, "Result:")
        Else
            MsgBox("Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.Critical, "Error:")
        End If


        OpenCCTransactionLog()
        Dim conn4 As System.Data.SQLite.SQLiteConnection
        Dim command4 As System.Data.SQLite.SQLiteCommand
        conn4 = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        command4 = New SQLite.SQLiteCommand(SqlCommandString, conn4)
        conn4.Open()

        command4 = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", conn4)
        command4.Parameters.AddWithValue("@DT", System.DateTime.Now)
        command4.Parameters.AddWithValue("@Integration", "ChargeItPro")
        command4.Parameters.AddWithValue("@MerchantID", MerchantID)
        command4.Parameters.AddWithValue("@UserID", i)
        command4.Parameters.AddWithValue("@Amount", amount)
        command4.Parameters.AddWithValue("@Invoice", invoice)
        command4.Parameters.AddWithValue("@Employee", employee)
        command4.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4))
        command4.Parameters.AddWithValue("@Approval", "Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult)
        command4.Parameters.AddWithValue("@PaymentType", easyIntegrator1.resultsFields.AccountCardType)
        command4.Parameters.AddWithValue("@TransactionType", easyIntegrator1.resultsFields.TransactionType)
        command4.Parameters.AddWithValue("@ErrorCode", "UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID)
        command4.Parameters.AddWithValue("@ErrorMessage", easyIntegrator1.resultsFields.ResultMessage)
        command4.ExecuteNonQuery()

        conn4.Close()
    End Sub

    ''' <summary>
    ''' Gift card balance inquiry. No amount is sent and, unlike the other card actions here,
    ''' nothing is written to the log.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Button9.Top = Button9.Top + 1
        Pause(0.04)
        Button9.Top = Button9.Top - 1
        Dim i, MerchantID As String

        MerchantID = "N/A"
        i = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        easyIntegrator1.LoadSetup(TextBox_Setup.Text)
        easyIntegrator1.Clear()
        easyIntegrator1.transFields.Cashier = Text2.Text
        easyIntegrator1.transFields.TransactionReference = Text3.Text
        If easyIntegrator1.GiftBalance Then
            ' The returned AmountBalance is formatted to Decimals1 places for display.
            MsgBox("Current Balance: $" & FormatNumber(easyIntegrator1.resultsFields.AmountBalance, Decimals1) & vbCrLf & "Approval Number: " & easyIntegrator1.resultsFields.ApprovalNumberResult & vbCrLf & "Unique Trans.ID: " & easyIntegrator1.resultsFields.UniqueTransID, MsgBoxStyle.Information, "Result:")
        Else
            MsgBox("Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.Critical, "Error:")
        End If

    End Sub

    ''' <summary>
    ''' Gift redeem for the amount in TextAmount. On approval, payment is updated exactly as for a
    ''' card sale, single or split, but there is no tip, partial-approval or EMV handling. A log row
    ''' follows in every case.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Button8.Top = Button8.Top + 1
        Pause(0.04)
        Button8.Top = Button8.Top - 1

        Dim i, MerchantID As String

        MerchantID = "N/A"
        i = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        easyIntegrator1.LoadSetup(TextBox_Setup.Text)
        easyIntegrator1.Clear()
        easyIntegrator1.transFields.AmountTotal = TextAmount.Text
        easyIntegrator1.transFields.Cashier = Text2.Text
        easyIntegrator1.transFields.TransactionReference = Text3.Text
        If easyIntegrator1.GiftRedeem Then
            If Microsoft.VisualBasic.Left(payment, 8) <> "Multiple" Then
                payment = "CC:****" & Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4) & " Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult & " UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID
                Me.Dispose()
                CustomerInfo()
            Else
                If Len(payment) > 11 Then
                    payment = "Multiple: CC:" & Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4) & " " & Mid(payment, 11, Len(payment) - 10)
                Else
                    payment = "Multiple: CC:" & Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4) & " "
                End If
                If charge1 = True Then
                    charge1 = False
                Else
                    If charge2 = True Then
                        charge2 = False
                    Else
                        charge3 = False
                    End If
                End If
                Me.Dispose()
                chargeit()
            End If
        Else 'not approved
            MsgBox("Result: " & easyIntegrator1.resultsFields.ResultMessage, MsgBoxStyle.Critical, "Declined")
        End If

        OpenCCTransactionLog()
        Dim conn4 As System.Data.SQLite.SQLiteConnection
        Dim command4 As System.Data.SQLite.SQLiteCommand
        conn4 = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        command4 = New SQLite.SQLiteCommand(SqlCommandString, conn4)
        conn4.Open()

        command4 = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", conn4)
        command4.Parameters.AddWithValue("@DT", System.DateTime.Now)
        command4.Parameters.AddWithValue("@Integration", "ChargeItPro")
        command4.Parameters.AddWithValue("@MerchantID", MerchantID)
        command4.Parameters.AddWithValue("@UserID", i)
        command4.Parameters.AddWithValue("@Amount", amount)
        command4.Parameters.AddWithValue("@Invoice", invoice)
        command4.Parameters.AddWithValue("@Employee", employee)
        command4.Parameters.AddWithValue("@Last4Digits", Microsoft.VisualBasic.Right(easyIntegrator1.resultsFields.MaskedAccount, 4))
        command4.Parameters.AddWithValue("@Approval", "Approval:" & easyIntegrator1.resultsFields.ApprovalNumberResult)
        command4.Parameters.AddWithValue("@PaymentType", easyIntegrator1.resultsFields.AccountCardType)
        command4.Parameters.AddWithValue("@TransactionType", easyIntegrator1.resultsFields.TransactionType)
        command4.Parameters.AddWithValue("@ErrorCode", "UniqueTransID:" & easyIntegrator1.resultsFields.UniqueTransID)
        command4.Parameters.AddWithValue("@ErrorMessage", easyIntegrator1.resultsFields.ResultMessage)
        command4.ExecuteNonQuery()

        conn4.Close()
    End Sub
    ''' <summary>
    ''' When a profile is picked, every stored row is read again and Setup and password are copied
    ''' from the row whose userID matches, ignoring case. With no match the boxes keep their
    ''' previous values, and with several matches the last row read wins.
    ''' </summary>
    Private Sub Combo1_SelectedValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedValueChanged
        OpenChargeItPro()
        Dim conn As System.Data.SQLite.SQLiteConnection
        Dim Readerport As System.Data.SQLite.SQLiteDataReader
        Dim Commandport As System.Data.SQLite.SQLiteCommand
        conn = New System.Data.SQLite.SQLiteConnection(SQLConnectionString)
        Commandport = New SQLite.SQLiteCommand(SqlCommandString, conn)
        conn.Open()
        Readerport = Commandport.ExecuteReader
        Do While Readerport.Read
            If Trim(UCase(Combo1.Text)) = Trim(UCase(Readerport("userID").ToString)) Then
                TextBox_Setup.Text = Readerport("Setup").ToString
                TextBox1.Text = Readerport("password").ToString
            End If
        Loop
        Readerport.Close()
        conn.Close()
        ' Focus returns to the amount so the next action can follow the profile change directly.
        TextAmount.Focus()
    End Sub
    ''' <summary>
    ''' Prints a single failure slip built from EmvReceipt on the receipt printer.
    ''' </summary>
    Private Sub PrintDeclinedEMVReceipt()
        Dim PageSetup As System.Drawing.Printing.PageSettings
        ' ReceiptPrintSet fills ReceiptPrinterData. A numeric value is used as an index into the
        ' installed printer list; otherwise PrintDocument1 keeps its current printer.
        ReceiptPrintSet()
        If IsNumeric(ReceiptPrinterData) Then PrintDocument1.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(CInt(Val(ReceiptPrinterData)))

        ' Zero margins and portrait orientation let PrintPage place text measured from the page's
        ' top-left corner.
        PageSetup = New System.Drawing.Printing.PageSettings
        With PageSetup
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
            .Landscape = False
        End With
        PrintDocument1.DefaultPageSettings = PageSetup
        ' Print raises BeginPrint, QueryPageSettings, PrintPage and EndPrint in turn, and only
        ' PrintPage draws anything.
        PrintDocument1.Print()
    End Sub
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
    End Sub
    Private Sub PrintDocument1_EndPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
    End Sub
    ''' <summary>
    ''' Draws the failure slip: a centred company header, the date and time, and a dashed rule above
    ''' and below the failure banner. It then prints one row per EMV field, with the name on the
    ''' left and the value right-aligned. HasMorePages is never set, so everything must fit on one
    ''' page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The font comes from shared receipt settings, and its Height is the line step used
        ' throughout.
        Dim PrintFont = New System.Drawing.Font(ReceiptFontName, ReceiptFontSize)
        Dim PrinterLineWidth As Single
        Dim TopMargin As Single
        Dim CenterPos As Single

        ' dd and tt are shared variables set to today's date and the time of day. Both pass
        ' through short-format strings, so seconds are dropped.
        dd = CDate(Today.ToShortDateString)
        tt = CDate(TimeOfDay.ToShortTimeString)
        Dim text1 As String

        ' The line width comes from PrinterPaperWidthOldWay scaled by the constant. When that is
        ' within 5 units of the printable width the driver reports, the driver's width is used
        ' instead. Scaled 280 against a clip of 283 uses 283, while scaled 280 against 400 keeps
        ' 280.
        If Math.Abs(PrinterPaperWidthOldWay / 14.39640911223211 - e.Graphics.VisibleClipBounds.Width) < 5 Then
            PrinterLineWidth = e.Graphics.VisibleClipBounds.Width
        Else
            PrinterLineWidth = PrinterPaperWidthOldWay / 14.39640911223211
        End If

        text1 = " *** THIS TRANSACTION FAILED *** "
        Dim outStr As String = "Date and time: "
        TopMargin = PrintDocument1.DefaultPageSettings.Margins.Top

        ' The usable width is the line width less Hpm percent, and each header line is centred in
        ' it. A width of 280 with Hpm 10 gives 252, so a 100-unit name starts at (252 − 100) / 2 =
        ' 76.
        CenterPos = PrinterLineWidth - (PrinterLineWidth * Hpm / 100)
        CenterPos = (CenterPos - e.Graphics.MeasureString(CompanyName1, PrintFont).Width) / 2
        e.Graphics.DrawString(CompanyName1, PrintFont, Brushes.Black, CenterPos, TopMargin)
        TopMargin = TopMargin + PrintFont.Height
        CenterPos = PrinterLineWidth - (PrinterLineWidth * Hpm / 100)
        CenterPos = (CenterPos - e.Graphics.MeasureString(CompanyPhone, PrintFont).Width) / 2
        e.Graphics.DrawString(CompanyPhone, PrintFont, Brushes.Black, CenterPos, TopMargin)
        TopMargin = TopMargin + PrintFont.Height
        CenterPos = PrinterLineWidth - (PrinterLineWidth * Hpm / 100)
        CenterPos = (CenterPos - e.Graphics.MeasureString(CompanyAddress, PrintFont).Width) / 2
        e.Graphics.DrawString(CompanyAddress, PrintFont, Brushes.Black, CenterPos, TopMargin)
        TopMargin = TopMargin + PrintFont.Height

        ' This extra step leaves a blank line between the address and the date.
        TopMargin = TopMargin + PrintFont.Height
        ' The date and time are left-aligned at x = 0, joined by " / ".
        e.Graphics.DrawString(outStr & dd & " / " & tt, PrintFont, Brushes.Black, 0, TopMargin)

        TopMargin = TopMargin + PrintFont.Height + PrintFont.Height
        Line1 = "-"
        ' Dashes are appended until the rule is at least as wide as the usable width, so its
        ' length follows the font and paper. Line1 is shared state, reused for the second rule
        ' below.
        Do While PrinterLineWidth - (PrinterLineWidth * Hpm / 100) > e.Graphics.MeasureString(Line1, PrintFont).Width
            Line1 = Line1 & "-"
        Loop
        e.Graphics.DrawString(Line1, PrintFont, Brushes.Black, 0, TopMargin)

        TopMargin = TopMargin + PrintFont.Height
        CenterPos = PrinterLineWidth - (PrinterLineWidth * Hpm / 100)
        CenterPos = (CenterPos - e.Graphics.MeasureString(text1, PrintFont).Width) / 2
        ' The failure banner is centred with the same usable-width rule as the header.
        e.Graphics.DrawString(text1, PrintFont, Brushes.Black, CenterPos, TopMargin)

        TopMargin = TopMargin + PrintFont.Height
        e.Graphics.DrawString(Line1, PrintFont, Brushes.Black, 0, TopMargin)
        TopMargin = TopMargin + PrintFont.Height

        Dim ary1, ary2 As String()
        ' Each "~" piece is one Key=Value pair. A trailing "~" leaves an empty last piece, which
        ' the check below skips along with any piece lacking "=" or a name.
        ary1 = Trim(EmvReceipt).Split("~")
        ' A blank line separates the banner block from the EMV fields.
        TopMargin = TopMargin + PrintFont.Height 'Line feed before Printing
        For i As Integer = 0 To UBound(ary1)
            ary2 = Trim(ary1(i)).Split("=")
            If ary2.Length < 2 OrElse Len(ary2(0)) = 0 Then Continue For
            ' The name is printed with its first letter upper-case and the rest lower-case,
            ' followed by a colon, so "EntryMethod" prints as "Entrymethod:".
            e.Graphics.DrawString(UCase(Microsoft.VisualBasic.Left(ary2(0), 1)) & LCase(Microsoft.VisualBasic.Right(ary2(0), Len(ary2(0)) - 1)) & ":", PrintFont, Brushes.Black, 0, TopMargin)
            CenterPos = PrinterLineWidth - (PrinterLineWidth * Hpm / 100)
            ' The value is right-aligned: it starts at the usable width minus its own measured
            ' width.
            CenterPos = CenterPos - e.Graphics.MeasureString(ary2(1), PrintFont).Width
            e.Graphics.DrawString(ary2(1), PrintFont, Brushes.Black, CenterPos, TopMargin)
            ' Each field takes one line, so a long EmvReceipt can run past the bottom of the
            ' single page.
            TopMargin = TopMargin + PrintFont.Height
        Next i

    End Sub
    Private Sub PrintDocument1_QueryPageSettings(sender As Object, e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings

    End Sub
End Class
