' Polls for a result file beside the executable and, once it exists and is free, parses its
' Key=Value lines according to the current SaleType. It then updates the invoice or payment state
' and writes one row to the SQLite transaction log. Each branch reads the file through file number
' 1 into its own set of locals, closes it, and treats the result as approved only when RESULT
' equals SUCCESS. Only then does it call into Form1 and Module1. For sales, an approved amount
' above the requested one becomes a tip item. An approved amount below it becomes a partial
' approval, which logs its own row and exits early. For card sales and post authorizations,
' RECEIPT_ lines are gathered into EmvReceipt.
Imports System.Data.SqlServerCe
Imports ADODB
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.SQLite
Imports Newtonsoft.Json
Imports Newtonsoft.Json.JsonConvert

Partial Class XCHARGE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every tick, but does its work only when the result file is present and not in use.
    ''' Its first step then is to stop the timer, so a single tick processes a given file. Nothing
    ''' in this handler turns Timer1 back on.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Each SaleType branch has its own suffixed set of locals (DB, YF6, YF5, G, F, V, R,
        ' POST), so values parsed in one branch never feed another. Being locals, they all start
        ' as Nothing on every tick. A key that never appears in the file therefore leaves its
        ' variable unset when it is later compared or bound to the log insert.
        Dim Result, Approval, Last4Digits, XCAccountType, XCTransactionType, XCTransactionID, ApprovedAmount As String
        Dim ResultDB, ApprovalDB, Last4DigitsDB, XCAccountTypeDB, XCTransactionTypeDB, ApprovedAmountDB As String
        Dim ResultYF6, ApprovalYF6, Last4DigitsYF6, XCAccountTypeYF6 As String
        Dim ResultYF5, ApprovalYF5, Last4DigitsYF5, XCAccountTypeYF5 As String
        Dim ResultG, XCTransactionIDG, Last4DigitsG As String
        Dim ResultF, XCTransactionIDF, Last4DigitsF, XCAccountTypeF, ApprovedAmountF As String
        Dim ResultV, XCTransactionIDV, XCAccountTypeV As String
        Dim ResultR, XCTransactionIDR, XCAccountTypeR, Last4DigitsR As String
        Dim ResultPOST, ApprovalPOST, Last4DigitsPOST, XCAccountTypePOST, XCTransactionTypePOST, XCTransactionIDPOST As String
        ' The result file is always looked for in the application's startup folder. The later
        ' FileOpen calls rebuild the same path rather than reuse this variable, so a change to the
        ' file name has to be made in every branch.
        Dim cretVal As String = Application.StartupPath & "\XCResultFile.txt"
        ' One line of the result file at a time, as the read loops below take it with LineInput.
        Dim InputData As String
        ' Both conditions are evaluated, because VB's And does not short-circuit. If either fails,
        ' the tick ends with the timer still enabled, which is what makes the handler retry on the
        ' next tick until the file is complete and released.
        If FExists(cretVal) = True And IsFileInUse(Application.StartupPath & "\XCResultFile.txt") = False Then
            ' The timer is stopped before anything else. MsgBox dialogs later in this handler run
            ' a message loop, and an enabled timer would fire again during one and try to reopen
            ' file number 1 while it is still being processed.
            Timer1.Enabled = False
            ' EMV and EmvReceipt are shared state, so they are cleared for each new result. A
            ' declined-receipt decision then reflects only the entry method found in this file,
            ' and receipt lines from an earlier transaction are never appended to this one.
            EMV = False
            EmvReceipt = ""

            ' SaleType is compared against a fixed list of literal names in a nested If chain. A
            ' value matching none of them leaves the file unread and the timer disabled.
            If SaleType = "Credit Sale" Then

                '' open the text file for input
                FileOpen(1, Application.StartupPath & "\XCResultFile.txt", OpenMode.Input)
                ' Do until you reach Eof.
                Do While Not EOF(1)
                    ' Read data into a variable.
                    InputData = LineInput(1)
                    ' The prefix test trims and uppercases the line first, so "receipt_" and
                    ' "Receipt_" in any case, with or without leading spaces, are all treated as
                    ' receipt lines. Lines taken here never reach the RESULT/ACCOUNT checks below.
                    If Strings.Left(Trim(UCase(InputData)), 8) = "RECEIPT_" Then
                        ' A receipt line is kept only if it contains none of the listed words. The
                        ' test looks at the whole lowercased line, value included, so a value
                        ' containing, for example, "tip" also drops the line.
                        If LCase(LCase(InputData)).Contains("salestax") = False And LCase(LCase(InputData)).Contains("receiptnumber") = False And LCase(InputData).Contains("signaturetext") = False And LCase(InputData).Contains("subtotal") = False And LCase(InputData).Contains("tip") = False And LCase(InputData).Contains("transactiondatetime") = False And LCase(LCase(InputData)).Contains("cardnumber") = False And LCase(LCase(InputData)).Contains("transactionid") = False And LCase(LCase(InputData)).Contains("transactiontype") = False And LCase(LCase(InputData)).Contains("verbiage") = False Then
                            If Trim(EmvReceipt) = "" Then
                                ' The first kept line starts EmvReceipt. Right(…, Len - 8) strips
                                ' the eight-character "RECEIPT_" prefix and keeps "Key=Value". For
                                ' example, "Receipt_Merchant=Shop" (21 characters) becomes its
                                ' last 13 characters, "Merchant=Shop".
                                EmvReceipt = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 8)
                            Else
                                ' Later kept lines are appended with "~" as the separator, so
                                ' EmvReceipt grows as "A=1~B=2~…" in file order.
                                EmvReceipt = EmvReceipt & "~" & Strings.Right(Trim(InputData), Len(Trim(InputData)) - 8)
                            End If
                        End If
                        ' This check sits outside the exclusion filter, so it runs for every
                        ' RECEIPT_ line. The entry-method line is also kept in EmvReceipt, since
                        ' it contains none of the excluded words.
                        If Strings.Left(Trim(UCase(InputData)), 20) = "RECEIPT_ENTRYMETHOD=" Then
                            ' The 20-character key is stripped and the value trimmed and
                            ' uppercased. EMV becomes True only when the value is exactly INSERTED
                            ' in any case. Any other entry method leaves EMV as reset at the start
                            ' of the tick.
                            If UCase(Trim(Strings.Right(Trim(InputData), Len(Trim(InputData)) - 20))) = "INSERTED" Then
                                EMV = True
                            End If
                        End If
                    Else

                        If Strings.Left(Trim(UCase(InputData)), 7) = "RESULT=" Then
                            ' Unlike the other fields, the value is taken from the uppercased
                            ' line, so "Result=Success" (14 characters, minus 7) yields "SUCCESS".
                            ' That makes the later SUCCESS comparison independent of the file's
                            ' casing.
                            Result = Strings.Right(Trim(UCase(InputData)), Len(Trim(InputData)) - 7)
                        Else
                            If Strings.Left(Trim(UCase(InputData)), 13) = "APPROVALCODE=" Then
                                ' The approval code keeps its original case. It is stored as text
                                ' here and converted with Val only when the payment string is
                                ' built.
                                Approval = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 13)
                            Else
                                ' "ACCOUNT=" is checked before "ACCOUNTTYPE=" without conflict,
                                ' because the eighth character differs ("=" against "T"). An
                                ' ACCOUNTTYPE line never lands here.
                                If Strings.Left(Trim(UCase(InputData)), 8) = "ACCOUNT=" Then
                                    ' Only the last four characters of the trimmed line are kept,
                                    ' so "Account=XXXXXXXXXXXX1234" gives "1234". A value shorter
                                    ' than four characters would pull in part of "ACCOUNT="
                                    ' itself.
                                    Last4Digits = Strings.Right(Trim(InputData), 4)
                                Else
                                    ' The account type is logged in the PaymentType column of the
                                    ' transaction log, through the @XCAccountType parameter.
                                    If Strings.Left(Trim(UCase(InputData)), 12) = "ACCOUNTTYPE=" Then
                                        XCAccountType = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 12)
                                    Else
                                        ' A starts-with test on "TYPE=" does not match
                                        ' "ACCOUNTTYPE=" lines, which begin with "ACCOUNT". Those
                                        ' lines are already consumed by the earlier branch anyway.
                                        If Strings.Left(Trim(UCase(InputData)), 5) = "TYPE=" Then
                                            XCTransactionType = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 5)
                                        Else
                                            ' In this branch the transaction ID is written to the
                                            ' log's ErrorCode column, not to a column of its own.
                                            If Strings.Left(Trim(UCase(InputData)), 16) = "XCTRANSACTIONID=" Then
                                                XCTransactionID = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 16)
                                            Else
                                                ' The approved amount stays text until it is
                                                ' compared. If a key repeats in the file, the last
                                                ' occurrence wins, as it does for every field in
                                                ' these loops.
                                                If Strings.Left(Trim(UCase(InputData)), 15) = "APPROVEDAMOUNT=" Then
                                                    ApprovedAmount = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 15)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                Loop
                ' All branches share file number 1. Each opens and closes it exactly once per
                ' tick, so the close must happen before any call that could reach another FileOpen
                ' on the same number.
                FileClose(1)

                ' Anything other than SUCCESS, including a file with no RESULT line, goes to the
                ' declined path. From there it falls through to the general log insert.
                If Result = "SUCCESS" Then
                    ' CSng converts both text amounts using the current culture and throws if
                    ' either is not numeric. This happens before any log row is written. When the
                    ' approved and requested amounts are equal, neither branch runs and control
                    ' goes straight to building the payment string.
                    If CSng(ApprovedAmount) > CSng(Amount) Then
                        ' For example, with Amount 20 and APPROVEDAMOUNT 23.50, the difference 3.5
                        ' is shown formatted to Decimals1 places. The same 3.5 is passed to Form1
                        ' to be appended to the invoice as an item.
                        MsgBox("There was a TIP added by the customer in the amount of $" & FormatNumber(CSng(ApprovedAmount) - CSng(Amount), Decimals1) & vbNewLine & "which will be added to the invoice as the last/additional item line.", MsgBoxStyle.Information, "TIP added!")
                        Form1.AddTipInInvoiceAsItem(CSng(ApprovedAmount) - CSng(Amount))
                    Else
                        ' A lower approved amount is a partial approval. For example, with Amount
                        ' 20 and approved 15, the message asks for an additional 5.
                        If CSng(ApprovedAmount) < CSng(Amount) Then
                            ' Only the difference goes through FormatNumber. The two amounts
                            ' themselves appear as CSng converts them to text, so 15 shows as
                            ' "15", not "15.00".
                            MsgBox("The Approved amount on the customer's card ($" & CSng(ApprovedAmount) & "), was lower than the total amount that needed to be collected ($" & CSng(Amount) & "). The customer needs to pay an additional $" & FormatNumber(CSng(Amount) - CSng(ApprovedAmount), Decimals1), MsgBoxStyle.Information, "Partial Approval!")
                            OpenCCTransactionLog()
                            ' This partial-approval path writes its own log row and then exits.
                            ' The general insert after the branch is never reached, so each result
                            ' file still produces exactly one log row.
                            Dim myConnection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                            Dim myCommand As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnection)
                            myConnection.Open()
                            ' Only the table name is spliced into the SQL text, because a table
                            ' name cannot be a parameter. Every value is bound through named
                            ' parameters.
                            Dim cmd As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnection)
                            cmd.Parameters.AddWithValue("@DT", DateTime.Now)
                            cmd.Parameters.AddWithValue("@Integration", "X-Charge")
                            cmd.Parameters.AddWithValue("@MerchantID", MerchantID)
                            cmd.Parameters.AddWithValue("@UserID", UserID)
                            ' The partial-approval row records the amount the card actually
                            ' approved, while the general row below records the requested Amount.
                            cmd.Parameters.AddWithValue("@Amount", CSng(ApprovedAmount))
                            cmd.Parameters.AddWithValue("@Invoice", Invoice)
                            cmd.Parameters.AddWithValue("@Employee", Employee)
                            cmd.Parameters.AddWithValue("@Last4Digits", Last4Digits)
                            cmd.Parameters.AddWithValue("@Approval", Approval)
                            cmd.Parameters.AddWithValue("@XCAccountType", XCAccountType)
                            cmd.Parameters.AddWithValue("@XCTransactionType", XCTransactionType)
                            ' The column mapping is not one-to-one with the names. PaymentType
                            ' receives the account type, ErrorCode receives the transaction ID,
                            ' and ErrorMessage receives the RESULT text.
                            cmd.Parameters.AddWithValue("@ErrorCode", XCTransactionID)
                            cmd.Parameters.AddWithValue("@ErrorMessage", Result)
                            cmd.ExecuteNonQuery()
                            myConnection.Close()
                            ' The order here is log first, then Form1.PartialApproval with the
                            ' approved amount, then the Button22 click handler. After that comes
                            ' disposal and the early exit.
                            Form1.PartialApproval(CSng(ApprovedAmount))
                            Button22_Click(Button22, New EventArgs())
                            ' Dispose does not end the method, so Exit Sub is what stops execution
                            ' from continuing into the payment-string code and the second insert.
                            Me.Dispose()
                            Exit Sub
                        End If
                    End If
                    ' A payment string beginning with "Multiple" marks a split payment. Any other
                    ' value is overwritten with this card's details.
                    If Strings.Left(payment, 8) <> "Multiple" Then
                        ' Val reads only the leading numeric part of the approval code. For
                        ' example, "012345" becomes 12345, "12AB34" becomes 12, and a code
                        ' starting with a letter becomes 0.
                        payment = "CC:****" & Last4Digits & " Approval:" & Val(Approval)
                        ' The form is disposed before CustomerInfo runs. Execution still returns
                        ' here afterwards and continues to the log insert below.
                        Me.Dispose()
                        Module1.CustomerInfo()
                    Else
                        ' "Multiple: " is ten characters, so Mid from position 11 keeps everything
                        ' after that prefix. For example, "Multiple: Cash 10" (17 characters)
                        ' becomes "Multiple: CC:1234 Cash 10".
                        If Len(payment) > 11 Then
                            payment = "Multiple: CC:" & Last4Digits & " " & Mid(payment, 11, Len(payment) - 10)
                        Else
                            ' A payment string of 11 characters or fewer keeps nothing after the
                            ' prefix. Only the card's last four digits are recorded.
                            payment = "Multiple: CC:" & Last4Digits & " "
                        End If
                        ' Only the first charge flag still set, checked in the order 1, 2, 3, is
                        ' cleared. If neither of the first two is set, charge3 is cleared
                        ' regardless of its value.
                        If charge1 Then
                            charge1 = False
                        Else
                            If charge2 Then
                                charge2 = False
                            Else
                                charge3 = False
                            End If
                        End If
                        ' As with the single-payment path, the form is disposed, chargeit is
                        ' called, and control later falls through to the general log insert.
                        Me.Dispose()
                        Module1.chargeit()
                    End If
                Else
                    ' Declined EMV receipts are printed only when this file reported an INSERTED
                    ' entry method. The flag was reset at the start of the tick, so an earlier
                    ' result cannot trigger it.
                    If EMV = True Then
                        PrintDeclinedEMVReceipt()
                    End If
                End If
                ' This runs on both the approved and the declined paths, so every credit-sale
                ' result reaches the log. The one exception is a partial approval, which exited
                ' above.
                OpenCCTransactionLog()
                Dim myConnection1 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                Dim myCommand1 As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnection1)
                myConnection1.Open()
                ' The command built from SqlCommandString on the line before is replaced here.
                ' Only this INSERT is executed.
                myCommand1 = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnection1)
                myCommand1.Parameters.AddWithValue("@DT", DateTime.Now)
                myCommand1.Parameters.AddWithValue("@Integration", "X-Charge")
                myCommand1.Parameters.AddWithValue("@MerchantID", MerchantID)
                myCommand1.Parameters.AddWithValue("@UserID", UserID)
                ' The general row stores the requested Amount as it stands, without the CSng
                ' conversion the partial row applies, even when a tip made the approved amount
                ' larger.
                myCommand1.Parameters.AddWithValue("@Amount", Amount)
                myCommand1.Parameters.AddWithValue("@Invoice", Invoice)
                myCommand1.Parameters.AddWithValue("@Employee", Employee)
                myCommand1.Parameters.AddWithValue("@Last4Digits", Last4Digits)
                myCommand1.Parameters.AddWithValue("@Approval", Approval)
                myCommand1.Parameters.AddWithValue("@XCAccountType", XCAccountType)
                myCommand1.Parameters.AddWithValue("@XCTransactionType", XCTransactionType)
                myCommand1.Parameters.AddWithValue("@ErrorCode", XCTransactionID)
                myCommand1.Parameters.AddWithValue("@ErrorMessage", Result)
                myCommand1.ExecuteNonQuery()
                myConnection1.Close()
            Else
                ' The debit-sale branch parses and handles results the same way as the credit-sale
                ' branch. The differences are that it does not read XCTRANSACTIONID and that it
                ' logs the RESULT text in both ErrorCode and ErrorMessage.
                If SaleType = "Debit Sale" Then
                    FileOpen(1, Application.StartupPath & "\XCResultFile.txt", OpenMode.Input)
                    ' Do until you reach Eof.
                    Do While Not EOF(1)
                        ' Read data into a variable.
                        InputData = LineInput(1)
                        If Strings.Left(Trim(UCase(InputData)), 8) = "RECEIPT_" Then
                            If LCase(LCase(InputData)).Contains("salestax") = False And LCase(LCase(InputData)).Contains("receiptnumber") = False And LCase(InputData).Contains("signaturetext") = False And LCase(InputData).Contains("subtotal") = False And LCase(InputData).Contains("tip") = False And LCase(InputData).Contains("transactiondatetime") = False And LCase(LCase(InputData)).Contains("cardnumber") = False And LCase(LCase(InputData)).Contains("transactionid") = False And LCase(LCase(InputData)).Contains("transactiontype") = False And LCase(LCase(InputData)).Contains("verbiage") = False Then
                                If Trim(EmvReceipt) = "" Then
                                    EmvReceipt = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 8)
                                Else
                                    EmvReceipt = EmvReceipt & "~" & Strings.Right(Trim(InputData), Len(Trim(InputData)) - 8)
                                End If
                            End If
                            If Strings.Left(Trim(UCase(InputData)), 20) = "RECEIPT_ENTRYMETHOD=" Then
                                If UCase(Trim(Strings.Right(Trim(InputData), Len(Trim(InputData)) - 20))) = "INSERTED" Then
                                    EMV = True
                                End If
                            End If
                        Else
                            If Strings.Left(Trim(UCase(InputData)), 7) = "RESULT=" Then
                                ' As in the credit branch, RESULT is taken from the uppercased
                                ' line so the SUCCESS test ignores case.
                                ResultDB = Strings.Right(Trim(UCase(InputData)), Len(Trim(InputData)) - 7)
                            Else
                                If Strings.Left(Trim(UCase(InputData)), 13) = "APPROVALCODE=" Then
                                    ApprovalDB = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 13)
                                Else
                                    If Strings.Left(Trim(UCase(InputData)), 8) = "ACCOUNT=" Then
                                        Last4DigitsDB = Strings.Right(Trim(InputData), 4)
                                    Else
                                        If Strings.Left(Trim(UCase(InputData)), 12) = "ACCOUNTTYPE=" Then
                                            XCAccountTypeDB = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 12)
                                        Else
                                            If Strings.Left(Trim(UCase(InputData)), 5) = "TYPE=" Then
                                                XCTransactionTypeDB = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 5)
                                            Else
                                                If Strings.Left(Trim(UCase(InputData)), 15) = "APPROVEDAMOUNT=" Then
                                                    ApprovedAmountDB = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 15)
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Loop
                    FileClose(1)
                    ' The tip and partial-approval rules here match the credit branch. A higher
                    ' approved amount adds an item, and a lower one logs, notifies Form1, clicks
                    ' Button22, disposes and exits.
                    If ResultDB = "SUCCESS" Then
                        If CSng(ApprovedAmountDB) > CSng(Amount) Then
                            MsgBox("There was a TIP added by the customer in the amount of $" & FormatNumber(CSng(ApprovedAmountDB) - CSng(Amount), Decimals1) & vbNewLine & "which will be added to the invoice as the last/additional item line.", MsgBoxStyle.Information, "TIP added!")
                            Form1.AddTipInInvoiceAsItem(CSng(ApprovedAmountDB) - CSng(Amount))
                        Else
                            If CSng(ApprovedAmountDB) < CSng(Amount) Then
                                MsgBox("The Approved amount on the customer's card ($" & CSng(ApprovedAmountDB) & "), was lower than the total amount that needed to be collected ($" & CSng(Amount) & "). The customer needs to pay an additional $" & FormatNumber(CSng(Amount) - CSng(ApprovedAmountDB), Decimals1), MsgBoxStyle.Information, "Partial Approval!")
                                OpenCCTransactionLog()
                                Dim myConnection2 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                                Dim myCommand2 As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnection2)
                                myConnection2.Open()
                                Dim cmd1 As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnection2)
                                cmd1.Parameters.AddWithValue("@DT", DateTime.Now)
                                cmd1.Parameters.AddWithValue("@Integration", "X-Charge")
                                cmd1.Parameters.AddWithValue("@MerchantID", MerchantID)
                                cmd1.Parameters.AddWithValue("@UserID", UserID)
                                ' As in the credit branch, the partial row records the approved
                                ' amount rather than the requested one.
                                cmd1.Parameters.AddWithValue("@Amount", CSng(ApprovedAmountDB))
                                cmd1.Parameters.AddWithValue("@Invoice", Invoice)
                                cmd1.Parameters.AddWithValue("@Employee", Employee)
                                cmd1.Parameters.AddWithValue("@Last4Digits", Last4DigitsDB)
                                cmd1.Parameters.AddWithValue("@Approval", ApprovalDB)
                                cmd1.Parameters.AddWithValue("@XCAccountType", XCAccountTypeDB)
                                cmd1.Parameters.AddWithValue("@XCTransactionType", XCTransactionTypeDB)
                                ' With no transaction ID parsed for debit, ErrorCode receives the
                                ' same RESULT value as ErrorMessage.
                                cmd1.Parameters.AddWithValue("@ErrorCode", ResultDB)
                                cmd1.Parameters.AddWithValue("@ErrorMessage", ResultDB)
                                cmd1.ExecuteNonQuery()
                                myConnection2.Close()
                                Form1.PartialApproval(CSng(ApprovedAmountDB))
                                Button22_Click(Button22, New EventArgs())
                                Me.Dispose()
                                Exit Sub
                            End If
                        End If
                        ' The payment string and charge flags are updated exactly as for a credit
                        ' sale, using the debit-branch values.
                        If Strings.Left(payment, 8) <> "Multiple" Then
                            payment = "CC:****" & Last4DigitsDB & " Approval:" & Val(ApprovalDB)
                            Me.Dispose()
                            Module1.CustomerInfo()
                        Else
                            If Len(payment) > 11 Then
                                payment = "Multiple: CC:" & Last4DigitsDB & " " & Mid(payment, 11, Len(payment) - 10)
                            Else
                                payment = "Multiple: CC:" & Last4DigitsDB & " "
                            End If
                            If charge1 Then
                                charge1 = False
                            Else
                                If charge2 Then
                                    charge2 = False
                                Else
                                    charge3 = False
                                End If
                            End If
                            Me.Dispose()
                            Module1.chargeit()
                        End If
                    Else
                        If EMV = True Then
                            PrintDeclinedEMVReceipt()
                        End If
                    End If
                    ' Reached on approval and decline alike, so one row is written per debit
                    ' result, except for a partial approval.
                    OpenCCTransactionLog()
                    Dim myConnection3 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                    Dim myCommand3 As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnection3)
                    myConnection3.Open()
                    myCommand3 = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnection3)
                    myCommand3.Parameters.AddWithValue("@DT", DateTime.Now)
                    myCommand3.Parameters.AddWithValue("@Integration", "X-Charge")
                    myCommand3.Parameters.AddWithValue("@MerchantID", MerchantID)
                    myCommand3.Parameters.AddWithValue("@UserID", UserID)
                    myCommand3.Parameters.AddWithValue("@Amount", Amount)
                    myCommand3.Parameters.AddWithValue("@Invoice", Invoice)
                    myCommand3.Parameters.AddWithValue("@Employee", Employee)
                    myCommand3.Parameters.AddWithValue("@Last4Digits", Last4DigitsDB)
                    myCommand3.Parameters.AddWithValue("@Approval", ApprovalDB)
                    myCommand3.Parameters.AddWithValue("@XCAccountType", XCAccountTypeDB)
                    myCommand3.Parameters.AddWithValue("@XCTransactionType", XCTransactionTypeDB)
                    ' ErrorCode and ErrorMessage both carry the uppercased RESULT, so a successful
                    ' row shows SUCCESS in both columns.
                    myCommand3.Parameters.AddWithValue("@ErrorCode", ResultDB)
                    myCommand3.Parameters.AddWithValue("@ErrorMessage", ResultDB)
                    myCommand3.ExecuteNonQuery()
                    myConnection3.Close()
                Else
                    ' Refunds skip RECEIPT_ handling entirely, so EmvReceipt stays empty and EMV
                    ' stays False for them. Only the result, approval code, account digits and
                    ' account type are read.
                    If SaleType = "Credit Refund" Then
                        FileOpen(1, Application.StartupPath & "\XCResultFile.txt", OpenMode.Input)
                        ' Do until you reach Eof.
                        Do While Not EOF(1)
                            ' Read data into a variable.
                            Dim InputDataYY As String = LineInput(1)

                            ' The four key tests here use the same prefixes and offsets as the
                            ' sale branches, with a separately named line variable inside the
                            ' loop.
                            If Strings.Left(Trim(UCase(InputDataYY)), 7) = "RESULT=" Then
                                ResultYF6 = Strings.Right(Trim(UCase(InputDataYY)), Len(Trim(InputDataYY)) - 7)
                            Else
                                If Strings.Left(Trim(UCase(InputDataYY)), 13) = "APPROVALCODE=" Then
                                    ApprovalYF6 = Strings.Right(Trim(InputDataYY), Len(Trim(InputDataYY)) - 13)
                                Else
                                    If Strings.Left(Trim(UCase(InputDataYY)), 8) = "ACCOUNT=" Then
                                        Last4DigitsYF6 = Strings.Right(Trim(InputDataYY), 4)
                                    Else
                                        If Strings.Left(Trim(UCase(InputDataYY)), 12) = "ACCOUNTTYPE=" Then
                                            XCAccountTypeYF6 = Strings.Right(Trim(InputDataYY), Len(Trim(InputDataYY)) - 12)
                                        End If
                                    End If
                                End If
                            End If
                        Loop
                        FileClose(1)

                        ' A successful refund disposes the form. A failed one leaves it open, with
                        ' no message and the timer still off. In both cases the log insert below
                        ' runs.
                        If ResultYF6 = "SUCCESS" Then
                            Me.Dispose()
                        End If
                        ' One row is written per refund result, whether or not it succeeded.
                        OpenCCTransactionLog()
                        Dim myConnectionYF6 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                        Dim myCommandYF6 As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnectionYF6)
                        myConnectionYF6.Open()
                        myCommandYF6 = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnectionYF6)
                        myCommandYF6.Parameters.AddWithValue("@DT", DateTime.Now)
                        myCommandYF6.Parameters.AddWithValue("@Integration", "X-Charge")
                        myCommandYF6.Parameters.AddWithValue("@MerchantID", MerchantID)
                        myCommandYF6.Parameters.AddWithValue("@UserID", UserID)
                        myCommandYF6.Parameters.AddWithValue("@Amount", Amount)
                        myCommandYF6.Parameters.AddWithValue("@Invoice", Invoice)
                        myCommandYF6.Parameters.AddWithValue("@Employee", Employee)
                        myCommandYF6.Parameters.AddWithValue("@Last4Digits", Last4DigitsYF6)
                        myCommandYF6.Parameters.AddWithValue("@Approval", ApprovalYF6)
                        myCommandYF6.Parameters.AddWithValue("@XCAccountType", XCAccountTypeYF6)
                        ' The transaction type is fixed text rather than a value from the file, so
                        ' refund and void rows share one label.
                        myCommandYF6.Parameters.AddWithValue("@XCTransactionType", "Credit Refund/Void")
                        myCommandYF6.Parameters.AddWithValue("@ErrorCode", ResultYF6)
                        myCommandYF6.Parameters.AddWithValue("@ErrorMessage", ResultYF6)
                        myCommandYF6.ExecuteNonQuery()
                        myConnectionYF6.Close()
                    Else
                        ' The debit-refund branch mirrors the credit refund in every step except
                        ' its fixed TransactionType label.
                        If SaleType = "Debit Refund" Then
                            FileOpen(1, Application.StartupPath & "\XCResultFile.txt", OpenMode.Input)
                            ' Do until you reach Eof.
                            Do While Not EOF(1)
                                ' Read data into a variable.
                                Dim InputDataYied As String = LineInput(1)

                                If Strings.Left(Trim(UCase(InputDataYied)), 7) = "RESULT=" Then
                                    ResultYF5 = Strings.Right(Trim(UCase(InputDataYied)), Len(Trim(InputDataYied)) - 7)
                                Else
                                    If Strings.Left(Trim(UCase(InputDataYied)), 13) = "APPROVALCODE=" Then
                                        ApprovalYF5 = Strings.Right(Trim(InputDataYied), Len(Trim(InputDataYied)) - 13)
                                    Else
                                        If Strings.Left(Trim(UCase(InputDataYied)), 8) = "ACCOUNT=" Then
                                            Last4DigitsYF5 = Strings.Right(Trim(InputDataYied), 4)
                                        Else
                                            If Strings.Left(Trim(UCase(InputDataYied)), 12) = "ACCOUNTTYPE=" Then
                                                XCAccountTypeYF5 = Strings.Right(Trim(InputDataYied), Len(Trim(InputDataYied)) - 12)
                                            End If
                                        End If
                                    End If
                                End If
                            Loop
                            FileClose(1)

                            ' Success disposes the form. Failure leaves it open. The log row is
                            ' written either way.
                            If ResultYF5 = "SUCCESS" Then
                                Me.Dispose()
                            End If
                            OpenCCTransactionLog()
                            Dim myConnectionYF5 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                            Dim myCommandYF5 As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnectionYF5)
                            myConnectionYF5.Open()
                            myCommandYF5 = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnectionYF5)
                            myCommandYF5.Parameters.AddWithValue("@DT", DateTime.Now)
                            myCommandYF5.Parameters.AddWithValue("@Integration", "X-Charge")
                            myCommandYF5.Parameters.AddWithValue("@MerchantID", MerchantID)
                            myCommandYF5.Parameters.AddWithValue("@UserID", UserID)
                            myCommandYF5.Parameters.AddWithValue("@Amount", Amount)
                            myCommandYF5.Parameters.AddWithValue("@Invoice", Invoice)
                            myCommandYF5.Parameters.AddWithValue("@Employee", Employee)
                            myCommandYF5.Parameters.AddWithValue("@Last4Digits", Last4DigitsYF5)
                            myCommandYF5.Parameters.AddWithValue("@Approval", ApprovalYF5)
                            myCommandYF5.Parameters.AddWithValue("@XCAccountType", XCAccountTypeYF5)
                            ' Debit refunds and voids are logged under one fixed label, just as
                            ' credit refunds are.
                            myCommandYF5.Parameters.AddWithValue("@XCTransactionType", "Debit Refund/Void")
                            myCommandYF5.Parameters.AddWithValue("@ErrorCode", ResultYF5)
                            myCommandYF5.Parameters.AddWithValue("@ErrorMessage", ResultYF5)
                            myCommandYF5.ExecuteNonQuery()
                            myConnectionYF5.Close()
                        Else
                            ' Adding value to a gift card reads only RESULT, XCTRANSACTIONID and
                            ' ACCOUNT, and the form is not disposed on any outcome.
                            If SaleType = "Gift Card Add Value" Then
                                FileOpen(1, Application.StartupPath & "\XCResultFile.txt", OpenMode.Input)
                                ' Do until you reach Eof.
                                Do While Not EOF(1)
                                    ' Read data into a variable.
                                    InputData = LineInput(1)
                                    If Strings.Left(Trim(UCase(InputData)), 7) = "RESULT=" Then
                                        ResultG = Strings.Right(Trim(UCase(InputData)), Len(Trim(InputData)) - 7)
                                    Else
                                        ' The gift-card branches check "XCTRANSACTIONID=" before
                                        ' "ACCOUNT=". The order does not matter here, since the
                                        ' prefixes cannot overlap.
                                        If Strings.Left(Trim(UCase(InputData)), 16) = "XCTRANSACTIONID=" Then
                                            XCTransactionIDG = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 16)
                                        Else
                                            If Strings.Left(Trim(UCase(InputData)), 8) = "ACCOUNT=" Then
                                                Last4DigitsG = Strings.Right(Trim(InputData), 4)
                                            End If
                                        End If
                                    End If
                                Loop
                                FileClose(1)

                                ' The add-value branch always logs, with no success test and no
                                ' change to the payment string or charge flags.
                                OpenCCTransactionLog()
                                Dim myConnectionG As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                                Dim myCommandG As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnectionG)
                                myConnectionG.Open()
                                myCommandG = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT,@Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnectionG)
                                myCommandG.Parameters.AddWithValue("@DT", DateTime.Now)
                                myCommandG.Parameters.AddWithValue("@Integration", "X-Charge")
                                myCommandG.Parameters.AddWithValue("@MerchantID", MerchantID)
                                myCommandG.Parameters.AddWithValue("@UserID", UserID)
                                myCommandG.Parameters.AddWithValue("@Amount", Amount)
                                myCommandG.Parameters.AddWithValue("@Invoice", Invoice)
                                myCommandG.Parameters.AddWithValue("@Employee", Employee)
                                myCommandG.Parameters.AddWithValue("@Last4Digits", Last4DigitsG)
                                ' For gift cards the transaction ID fills the Approval column.
                                ' PaymentType and TransactionType are fixed texts rather than
                                ' values from the file.
                                myCommandG.Parameters.AddWithValue("@Approval", XCTransactionIDG)
                                myCommandG.Parameters.AddWithValue("@XCAccountType", "Gift")
                                myCommandG.Parameters.AddWithValue("@XCTransactionType", "GIFT ADD VALUE")
                                myCommandG.Parameters.AddWithValue("@ErrorCode", ResultG)
                                myCommandG.Parameters.AddWithValue("@ErrorMessage", ResultG)
                                myCommandG.ExecuteNonQuery()
                                myConnectionG.Close()
                            Else
                                ' A gift card sale follows the credit-sale flow for tips, partial
                                ' approvals and the payment string. It differs in taking its
                                ' identifier from XCTRANSACTIONID and its account type from the
                                ' TYPE= line.
                                If SaleType = "Gift Card Sale" Then
                                    FileOpen(1, Application.StartupPath & "\XCResultFile.txt", OpenMode.Input)
                                    ' Do until you reach Eof.
                                    Do While Not EOF(1)
                                        ' Read data into a variable.
                                        InputData = LineInput(1)
                                        If Strings.Left(Trim(UCase(InputData)), 7) = "RESULT=" Then
                                            ResultF = Strings.Right(Trim(UCase(InputData)), Len(Trim(InputData)) - 7)
                                        Else
                                            If Strings.Left(Trim(UCase(InputData)), 16) = "XCTRANSACTIONID=" Then
                                                XCTransactionIDF = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 16)
                                            Else
                                                If Strings.Left(Trim(UCase(InputData)), 8) = "ACCOUNT=" Then
                                                    Last4DigitsF = Strings.Right(Trim(InputData), 4)
                                                Else
                                                    ' In this branch the TYPE= value is stored as the
                                                    ' account type and logged as PaymentType. The
                                                    ' TransactionType column gets the fixed text
                                                    ' "Purchase".
                                                    If Strings.Left(Trim(UCase(InputData)), 5) = "TYPE=" Then
                                                        XCAccountTypeF = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 5)
                                                    Else
                                                        If Strings.Left(Trim(UCase(InputData)), 15) = "APPROVEDAMOUNT=" Then
                                                            ApprovedAmountF = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 15)
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    Loop
                                    FileClose(1)

                                    If ResultF = "SUCCESS" Then
                                        ' The gift-sale tip and partial logic uses the same
                                        ' comparisons and messages as the credit sale, applied to
                                        ' the gift-card approved amount.
                                        If CSng(ApprovedAmountF) > CSng(Amount) Then
                                            MsgBox("There was a TIP added by the customer in the amount of $" & FormatNumber(CSng(ApprovedAmountF) - CSng(Amount), Decimals1) & vbNewLine & "which will be added to the invoice as the last/additional item line.", MsgBoxStyle.Information, "TIP added!")
                                            Form1.AddTipInInvoiceAsItem(CSng(ApprovedAmountF) - CSng(Amount))
                                        Else
                                            If CSng(ApprovedAmountF) < CSng(Amount) Then
                                                MsgBox("The Approved amount on the customer's card ($" & CSng(ApprovedAmountF) & "), was lower than the total amount that needed to be collected ($" & CSng(Amount) & "). The customer needs to pay an additional $" & FormatNumber(CSng(Amount) - CSng(ApprovedAmountF), Decimals1), MsgBoxStyle.Information, "Partial Approval!")
                                                OpenCCTransactionLog()
                                                Dim myConnection As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                                                Dim myCommand As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnection)
                                                myConnection.Open()
                                                Dim cmd As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnection)
                                                cmd.Parameters.AddWithValue("@DT", DateTime.Now)
                                                cmd.Parameters.AddWithValue("@Integration", "X-Charge")
                                                cmd.Parameters.AddWithValue("@MerchantID", MerchantID)
                                                cmd.Parameters.AddWithValue("@UserID", UserID)
                                                ' The partial row stores the approved amount and
                                                ' puts the transaction ID in the Approval column,
                                                ' since no approval code is read for gift cards.
                                                cmd.Parameters.AddWithValue("@Amount", CSng(ApprovedAmountF))
                                                cmd.Parameters.AddWithValue("@Invoice", Invoice)
                                                cmd.Parameters.AddWithValue("@Employee", Employee)
                                                cmd.Parameters.AddWithValue("@Last4Digits", Last4DigitsF)
                                                ' Because this branch reads no APPROVALCODE line,
                                                ' the transaction ID stands in the Approval column
                                                ' of both the partial and the general row.
                                                cmd.Parameters.AddWithValue("@Approval", XCTransactionIDF)
                                                cmd.Parameters.AddWithValue("@XCAccountType", XCAccountTypeF)
                                                cmd.Parameters.AddWithValue("@XCTransactionType", "Purchase")
                                                cmd.Parameters.AddWithValue("@ErrorCode", ResultF)
                                                cmd.Parameters.AddWithValue("@ErrorMessage", ResultF)
                                                cmd.ExecuteNonQuery()
                                                myConnection.Close()
                                                Form1.PartialApproval(CSng(ApprovedAmountF))
                                                Button22_Click(Button22, New EventArgs())
                                                Me.Dispose()
                                                Exit Sub
                                            End If
                                        End If
                                        ' This branch names Module1.payment and the Module1 charge
                                        ' flags explicitly. The string surgery, with its
                                        ' 11-character threshold and Mid from position 11, is
                                        ' identical to the credit branch.
                                        If Strings.Left(Module1.payment, 8) <> "Multiple" Then
                                            ' Val reads the leading digits of the transaction ID
                                            ' for the payment text. For example, "987654" becomes
                                            ' 987654, and an ID starting with a letter gives 0.
                                            Module1.payment = "CC:****" & Last4DigitsF & " Approval:" & Val(XCTransactionIDF)
                                            Me.Dispose()
                                            Module1.CustomerInfo()
                                        Else
                                            If Len(Module1.payment) > 11 Then
                                                Module1.payment = "Multiple: CC:" & Last4DigitsF & " " & Mid(Module1.payment, 11, Len(Module1.payment) - 10)
                                            Else
                                                Module1.payment = "Multiple: CC:" & Last4DigitsF & " "
                                            End If
                                            If Module1.charge1 Then
                                                Module1.charge1 = False
                                            Else
                                                If Module1.charge2 Then
                                                    Module1.charge2 = False
                                                Else
                                                    Module1.charge3 = False
                                                End If
                                            End If
                                            Me.Dispose()
                                            Module1.chargeit()
                                        End If
                                    End If
                                    ' Written for approved and declined gift sales alike, except a
                                    ' partial approval, which exited above. The requested Amount
                                    ' is stored.
                                    OpenCCTransactionLog()
                                    Dim myConnectionVF As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                                    Dim myCommandVF As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnectionVF)
                                    myConnectionVF.Open()
                                    myCommandVF = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnectionVF)
                                    myCommandVF.Parameters.AddWithValue("@DT", DateTime.Now)
                                    myCommandVF.Parameters.AddWithValue("@Integration", "X-Charge")
                                    myCommandVF.Parameters.AddWithValue("@MerchantID", MerchantID)
                                    myCommandVF.Parameters.AddWithValue("@UserID", UserID)
                                    myCommandVF.Parameters.AddWithValue("@Amount", Amount)
                                    myCommandVF.Parameters.AddWithValue("@Invoice", Invoice)
                                    myCommandVF.Parameters.AddWithValue("@Employee", Employee)
                                    myCommandVF.Parameters.AddWithValue("@Last4Digits", Last4DigitsF)
                                    myCommandVF.Parameters.AddWithValue("@Approval", XCTransactionIDF)
                                    myCommandVF.Parameters.AddWithValue("@XCAccountType", XCAccountTypeF)
                                    myCommandVF.Parameters.AddWithValue("@XCTransactionType", "Purchase")
                                    myCommandVF.Parameters.AddWithValue("@ErrorCode", ResultF)
                                    myCommandVF.Parameters.AddWithValue("@ErrorMessage", ResultF)
                                    myCommandVF.ExecuteNonQuery()
                                    myConnectionVF.Close()
                                Else
                                    ' A gift card void reads only RESULT, XCTRANSACTIONID and
                                    ' TYPE. No account digits are parsed, so the row stores "N/A"
                                    ' for them.
                                    If SaleType = "Gift Card VOID" Then
                                        FileOpen(1, Application.StartupPath & "\XCResultFile.txt", OpenMode.Input)
                                        ' Do until you reach Eof.
                                        Do While Not EOF(1)
                                            ' Read data into a variable.
                                            Dim InputDataV As String = LineInput(1)
                                            If Strings.Left(Trim(UCase(InputDataV)), 7) = "RESULT=" Then
                                                ResultV = Strings.Right(Trim(UCase(InputDataV)), Len(Trim(InputDataV)) - 7)
                                            Else
                                                If Strings.Left(Trim(UCase(InputDataV)), 16) = "XCTRANSACTIONID=" Then
                                                    XCTransactionIDV = Strings.Right(Trim(InputDataV), Len(Trim(InputDataV)) - 16)
                                                Else
                                                    ' In the void branch the TYPE= value is later
                                                    ' written into both PaymentType and TransactionType.
                                                    If Strings.Left(Trim(UCase(InputDataV)), 5) = "TYPE=" Then
                                                        XCAccountTypeV = Strings.Right(Trim(InputDataV), Len(Trim(InputDataV)) - 5)
                                                    End If
                                                End If
                                            End If
                                        Loop
                                        FileClose(1)

                                        ' Success disposes the form. Failure leaves it open. The
                                        ' log row follows in both cases.
                                        If ResultV = "SUCCESS" Then
                                            Me.Dispose()
                                        End If
                                        OpenCCTransactionLog()
                                        Dim myConnectionV As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                                        Dim myCommandV As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnectionV)
                                        myConnectionV.Open()
                                        myCommandV = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnectionV)
                                        myCommandV.Parameters.AddWithValue("@DT", DateTime.Now)
                                        myCommandV.Parameters.AddWithValue("@Integration", "X-Charge")
                                        myCommandV.Parameters.AddWithValue("@MerchantID", MerchantID)
                                        myCommandV.Parameters.AddWithValue("@UserID", UserID)
                                        myCommandV.Parameters.AddWithValue("@Amount", Amount)
                                        myCommandV.Parameters.AddWithValue("@Invoice", Invoice)
                                        myCommandV.Parameters.AddWithValue("@Employee", Employee)
                                        ' A fixed "N/A" is logged because the void branch never
                                        ' reads an ACCOUNT line.
                                        myCommandV.Parameters.AddWithValue("@Last4Digits", "N/A")
                                        myCommandV.Parameters.AddWithValue("@Approval", XCTransactionIDV)
                                        myCommandV.Parameters.AddWithValue("@XCAccountType", XCAccountTypeV)
                                        ' The same TYPE= value fills both PaymentType and
                                        ' TransactionType for voids.
                                        myCommandV.Parameters.AddWithValue("@XCTransactionType", XCAccountTypeV)
                                        myCommandV.Parameters.AddWithValue("@ErrorCode", ResultV)
                                        myCommandV.Parameters.AddWithValue("@ErrorMessage", ResultV)
                                        myCommandV.ExecuteNonQuery()
                                        myConnectionV.Close()
                                    Else
                                        ' A gift card refund reads RESULT, XCTRANSACTIONID, TYPE
                                        ' and ACCOUNT, and is otherwise handled like the void.
                                        If SaleType = "Gift Card Refund" Then
                                            FileOpen(1, Application.StartupPath & "\XCResultFile.txt", OpenMode.Input)
                                            ' Do until you reach Eof.
                                            Do While Not EOF(1)
                                                ' Read data into a variable.
                                                Dim InputDataR As String = LineInput(1)
                                                If Strings.Left(Trim(UCase(InputDataR)), 7) = "RESULT=" Then
                                                    ResultR = Strings.Right(Trim(UCase(InputDataR)), Len(Trim(InputDataR)) - 7)
                                                Else
                                                    If Strings.Left(Trim(UCase(InputDataR)), 16) = "XCTRANSACTIONID=" Then
                                                        XCTransactionIDR = Strings.Right(Trim(InputDataR), Len(Trim(InputDataR)) - 16)
                                                    Else
                                                        If Strings.Left(Trim(UCase(InputDataR)), 5) = "TYPE=" Then
                                                            XCAccountTypeR = Strings.Right(Trim(InputDataR), Len(Trim(InputDataR)) - 5)
                                                        Else
                                                            ' The last-four rule matches the other branches: the
                                                            ' last four characters of the trimmed ACCOUNT line.
                                                            If Strings.Left(Trim(UCase(InputDataR)), 8) = "ACCOUNT=" Then
                                                                Last4DigitsR = Strings.Right(Trim(InputDataR), 4)
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            Loop
                                            FileClose(1)

                                            ' A successful refund disposes the form, and the log
                                            ' insert below runs regardless of the result.
                                            If ResultR = "SUCCESS" Then
                                                Me.Dispose()
                                            End If
                                            OpenCCTransactionLog()
                                            Dim myConnectionR As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                                            Dim myCommandR As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnectionR)
                                            myConnectionR.Open()
                                            myCommandR = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnectionR)
                                            myCommandR.Parameters.AddWithValue("@DT", DateTime.Now)
                                            myCommandR.Parameters.AddWithValue("@Integration", "X-Charge")
                                            myCommandR.Parameters.AddWithValue("@MerchantID", MerchantID)
                                            myCommandR.Parameters.AddWithValue("@UserID", UserID)
                                            myCommandR.Parameters.AddWithValue("@Amount", Amount)
                                            myCommandR.Parameters.AddWithValue("@Invoice", Invoice)
                                            myCommandR.Parameters.AddWithValue("@Employee", Employee)
                                            myCommandR.Parameters.AddWithValue("@Last4Digits", Last4DigitsR)
                                            myCommandR.Parameters.AddWithValue("@Approval", XCTransactionIDR)
                                            myCommandR.Parameters.AddWithValue("@XCAccountType", XCAccountTypeR)
                                            ' As for voids, the TYPE= value is reused for both the
                                            ' PaymentType and TransactionType columns.
                                            myCommandR.Parameters.AddWithValue("@XCTransactionType", XCAccountTypeR)
                                            myCommandR.Parameters.AddWithValue("@ErrorCode", ResultR)
                                            myCommandR.Parameters.AddWithValue("@ErrorMessage", ResultR)
                                            myCommandR.ExecuteNonQuery()
                                            myConnectionR.Close()
                                        Else
                                            ' Post authorization parses receipt lines and fields
                                            ' like the credit sale. On success it records the
                                            ' amount difference through Form1 instead of changing
                                            ' the payment string.
                                            If SaleType = "Post Authorization" Then
                                                FileOpen(1, Application.StartupPath & "\XCResultFile.txt", OpenMode.Input)
                                                ' Do until you reach Eof.
                                                Do While Not EOF(1)
                                                    ' Read data into a variable.
                                                    InputData = LineInput(1)
                                                    ' The receipt filter and entry-method detection here
                                                    ' are the same as in the credit-sale branch, feeding
                                                    ' the shared EmvReceipt and EMV.
                                                    If Strings.Left(Trim(UCase(InputData)), 8) = "RECEIPT_" Then
                                                        If LCase(LCase(InputData)).Contains("salestax") = False And LCase(LCase(InputData)).Contains("receiptnumber") = False And LCase(InputData).Contains("signaturetext") = False And LCase(InputData).Contains("subtotal") = False And LCase(InputData).Contains("tip") = False And LCase(InputData).Contains("transactiondatetime") = False And LCase(LCase(InputData)).Contains("cardnumber") = False And LCase(LCase(InputData)).Contains("transactionid") = False And LCase(LCase(InputData)).Contains("transactiontype") = False And LCase(LCase(InputData)).Contains("verbiage") = False Then
                                                            If Trim(EmvReceipt) = "" Then
                                                                EmvReceipt = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 8)
                                                            Else
                                                                EmvReceipt = EmvReceipt & "~" & Strings.Right(Trim(InputData), Len(Trim(InputData)) - 8)
                                                            End If
                                                        End If
                                                        If Strings.Left(Trim(UCase(InputData)), 20) = "RECEIPT_ENTRYMETHOD=" Then
                                                            If UCase(Trim(Strings.Right(Trim(InputData), Len(Trim(InputData)) - 20))) = "INSERTED" Then
                                                                EMV = True
                                                            End If
                                                        End If
                                                    Else
                                                        If Strings.Left(Trim(UCase(InputData)), 7) = "RESULT=" Then
                                                            ResultPOST = Strings.Right(Trim(UCase(InputData)), Len(Trim(InputData)) - 7)
                                                        Else
                                                            If Strings.Left(Trim(UCase(InputData)), 13) = "APPROVALCODE=" Then
                                                                ApprovalPOST = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 13)
                                                            Else
                                                                If Strings.Left(Trim(UCase(InputData)), 8) = "ACCOUNT=" Then
                                                                    Last4DigitsPOST = Strings.Right(Trim(InputData), 4)
                                                                Else
                                                                    If Strings.Left(Trim(UCase(InputData)), 12) = "ACCOUNTTYPE=" Then
                                                                        XCAccountTypePOST = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 12)
                                                                    Else
                                                                        If Strings.Left(Trim(UCase(InputData)), 5) = "TYPE=" Then
                                                                            XCTransactionTypePOST = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 5)
                                                                        Else
                                                                            If Strings.Left(Trim(UCase(InputData)), 16) = "XCTRANSACTIONID=" Then
                                                                                XCTransactionIDPOST = Strings.Right(Trim(InputData), Len(Trim(InputData)) - 16)
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                Loop
                                                FileClose(1)

                                                ' No tip or partial comparison is made here, because
                                                ' no APPROVEDAMOUNT line is read for post
                                                ' authorization.
                                                If ResultPOST = "SUCCESS" Then
                                                    ' The item amount is Amount minus OldAmount, both
                                                    ' converted with CSng. For example, Amount 25 and
                                                    ' OldAmount 20 give 5. Text3.Text is passed through
                                                    ' unchanged as the first argument.
                                                    Form1.AddTipInDataBaseAsItem(Text3.Text, CSng(Amount) - CSng(OldAmount))
                                                    Me.Dispose()
                                                Else
                                                    ' A declined post authorization prints the declined
                                                    ' EMV receipt only when this file's entry method was
                                                    ' INSERTED.
                                                    If EMV = True Then
                                                        PrintDeclinedEMVReceipt()
                                                    End If
                                                End If
                                                ' One row is written per post-authorization result,
                                                ' approved or declined.
                                                OpenCCTransactionLog()
                                                Dim myConnectionPOST As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
                                                Dim myCommandPOST As SQLiteCommand = New SQLiteCommand(SqlCommandString, myConnectionPOST)
                                                myConnectionPOST.Open()
                                                myCommandPOST = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @XCAccountType, @XCTransactionType, @ErrorCode, @ErrorMessage)", myConnectionPOST)
                                                myCommandPOST.Parameters.AddWithValue("@DT", DateTime.Now)
                                                myCommandPOST.Parameters.AddWithValue("@Integration", "X-Charge")
                                                myCommandPOST.Parameters.AddWithValue("@MerchantID", MerchantID)
                                                myCommandPOST.Parameters.AddWithValue("@UserID", UserID)
                                                ' The logged amount is the full converted Amount,
                                                ' not the difference that was added as an item.
                                                myCommandPOST.Parameters.AddWithValue("@Amount", CSng(Amount))
                                                myCommandPOST.Parameters.AddWithValue("@Invoice", Invoice)
                                                myCommandPOST.Parameters.AddWithValue("@Employee", Employee)
                                                myCommandPOST.Parameters.AddWithValue("@Last4Digits", Last4DigitsPOST)
                                                myCommandPOST.Parameters.AddWithValue("@Approval", ApprovalPOST)
                                                ' Here the TYPE= value fills PaymentType, and
                                                ' TransactionType gets the fixed label. The parsed
                                                ' ACCOUNTTYPE value does not go into this row.
                                                myCommandPOST.Parameters.AddWithValue("@XCAccountType", XCTransactionTypePOST)
                                                myCommandPOST.Parameters.AddWithValue("@XCTransactionType", "POST-AUTHORIZATION")
                                                ' As in the credit-sale branch, the transaction ID
                                                ' is stored in ErrorCode and the uppercased RESULT
                                                ' in ErrorMessage.
                                                myCommandPOST.Parameters.AddWithValue("@ErrorCode", XCTransactionIDPOST)
                                                myCommandPOST.Parameters.AddWithValue("@ErrorMessage", ResultPOST)
                                                myCommandPOST.ExecuteNonQuery()
                                                myConnectionPOST.Close()
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
End Class
