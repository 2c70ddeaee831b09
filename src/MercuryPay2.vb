' Pairs a card terminal with a payment service over HTTP, then runs sales and refunds on the
' paired terminal and records each outcome in a SQLite transaction log. Requests are GET URLs
' built on the base address in My.Settings.PM_econduit_api, and each JSON reply is read with
' Newtonsoft.Json into a typed response. On load the form fills its terminal list and credentials
' from the database. The key and password it shows in TextBox4 and TextBox3 are what the sale and
' refund handlers send. The form reads and writes many program-wide values, such as payment, the
' charge flags, UserID and Amount, so results flow on to Form1 and to the next payment step.
Imports System.IO
Imports System.Net
Imports Microsoft.VisualBasic.Compatibility
Imports Newtonsoft.Json
Imports System.Data.SQLite


Partial Public Class MercuryPay2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reference number that is kept across the reload in Load and sent as refid by the refund
    ''' handler; it is filled from txtRefNum.
    ''' </summary>
    Private RefNum As String
    ''' <summary>
    ''' Only the pairing handler fills these four, from its reply: TerminalID goes to Combo1, ApiKey
    ''' to TextBox4 and ApiPwd to TextBox3, and Status decides whether pairing succeeded.
    ''' </summary>
    Private TerminalID As String
    Private ApiKey As String
    Private ApiPwd As String
    Private Status As String

    ''' <summary>
    ''' Pairs a new terminal. It checks each required box in turn and stops at the first blank one,
    ''' then sends all the details as one GET request. On a SUCCESS status it puts the returned
    ''' terminal ID, key and password in the form. Nothing is saved here; the user must still save
    ''' the terminal.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Moves the button down one pixel and back after a short pause, which gives it a pressed
        ' look; each click handler below begins the same way.
        Button3.Top = Button3.Top + 1
        Pause(0.04)
        Button3.Top = Button3.Top - 1

        ' Trim makes a box that holds only spaces count as empty, and the order of the checks
        ' decides which message shows when several boxes are blank.
        If Trim(TextBox2.Text) = "" Then
            MsgBox("Please enter the TerminalSerial#.", MsgBoxStyle.Critical, "Error")
        Else

            If Trim(Text1.Text) = "" Then
                MsgBox("Please enter the Business Name.", MsgBoxStyle.Critical, "Error")
            Else

                If Trim(Tex2.Text) = "" Then
                    MsgBox("Please enter the Contact Name.", MsgBoxStyle.Critical, "Error")
                Else

                    If Trim(Text3.Text) = "" Then
                        MsgBox("Please enter the Address.", MsgBoxStyle.Critical, "Error")
                    Else

                        If Trim(Text4.Text) = "" Then
                            MsgBox("Please enter the City.", MsgBoxStyle.Critical, "Error")
                        Else

                            If Trim(Text5.Text) = "" Then
                                MsgBox("Please enter the State.", MsgBoxStyle.Critical, "Error")
                            Else

                                If Trim(Text6.Text) = "" Then
                                    MsgBox("Please enter the ZIP code.", MsgBoxStyle.Critical, "Error")
                                Else

                                    If Trim(Text7.Text) = "" Then
                                        MsgBox("Please enter the email.", MsgBoxStyle.Critical, "Error")
                                    Else

                                        If Trim(Text8.Text) = "" Then
                                            MsgBox("Please enter the Phone #.", MsgBoxStyle.Critical, "Error")
                                        Else

                                            ' Each value is trimmed and percent-escaped with
                                            ' Uri.EscapeDataString, so a name such as "Smith & Co"
                                            ' is sent as Smith%20%26%20Co and cannot split into
                                            ' extra parameters. ResellerName is a fixed value, and
                                            ' TextBox5 is sent as the ReferenceID.
                                            Dim URLString As String = My.Settings.PM_econduit_api & "/pairTerminal?BusinessName=" & Uri.EscapeDataString(Trim(Text1.Text)) & "&ContactName=" & Uri.EscapeDataString(Trim(Tex2.Text)) & "&Address=" & Uri.EscapeDataString(Trim(Text3.Text)) & "&City=" & Uri.EscapeDataString(Trim(Text4.Text)) & "&State=" & Uri.EscapeDataString(Trim(Text5.Text)) & "&ZipCode=" & Uri.EscapeDataString(Trim(Text6.Text)) & "&Email=" & Uri.EscapeDataString(Trim(Text7.Text)) & "&Phone=" & Uri.EscapeDataString(Trim(Text8.Text)) & "&ResellerName=" & "examplereseller" & "&ReferenceID=" & Uri.EscapeDataString(Trim(TextBox5.Text)) & "&TerminalSerialNumber=" & Uri.EscapeDataString(Trim(TextBox2.Text))
                                            Dim request As WebRequest = WebRequest.Create(URLString)
                                            request.Timeout = 180000 '  Set  the  Timeout  to  3  minutes  for  the  request.
                                            Dim responseFromServer As String
                                            Try
                                                ' GetResponse blocks the UI thread until the reply
                                                ' arrives or the timeout ends, so the form does not
                                                ' respond to input during pairing.
                                                Dim response As WebResponse = request.GetResponse()
                                                Dim dataStream As Stream = response.GetResponseStream()
                                                Dim reader As New StreamReader(dataStream)
                                                responseFromServer = reader.ReadToEnd()
                                                reader.Close()
                                                response.Close()
                                            Catch ex As WebException
                                                ' No reply (terminal or network down, or the timeout passed): the error is shown
                                                ' as the result.
                                                responseFromServer = JsonConvert.SerializeObject(New With {.Status = "ERROR", .ErrorMessage = ex.Message})
                                            End Try
                                            ' The reply, or the ERROR object built in the catch,
                                            ' is read into pairResponse, and fields absent from
                                            ' the JSON keep their defaults.
                                            Dim pairResponseValue As pairResponse = JsonConvert.DeserializeObject(Of pairResponse)(responseFromServer)
                                            TerminalID = CStr(pairResponseValue.TerminalID)
                                            ApiKey = pairResponseValue.ApiKey
                                            ApiPwd = pairResponseValue.ApiPassword
                                            Status = pairResponseValue.Status
                                            ErrorMessage = pairResponseValue.ErrorMessage

                                            Me.Width = 543
                                            CenterForm(Me)

                                            ' Status is trimmed and upper-cased before the
                                            ' compare, so "success" or " Success " also count. Any
                                            ' other value, including the ERROR built above, shows
                                            ' ErrorMessage instead.
                                            If Trim(UCase(Status)) = "SUCCESS" Then
                                                TextBox4.Text = ApiKey
                                                TextBox3.Text = ApiPwd
                                                Combo1.Text = TerminalID
                                                MsgBox("Pairing completed!" & vbCrLf & "Do not forget to Save the Terminal." & vbCrLf & "ApiKey = " & ApiKey & vbCrLf & "ApiPwd = " & ApiPwd, MsgBoxStyle.Information, "Success")
                                            Else
                                                MsgBox(ErrorMessage, MsgBoxStyle.Critical, "Error")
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

    ''' <summary>
    ''' Fills the form when it opens. Values already in Combo1, TextBox1, txtRefNum and TextAmount
    ''' are stashed first, and the terminal list is then reloaded from the database. Sale defaults
    ''' are applied next, and the stashed values are put back last, so reopening the form does not
    ''' lose them.
    ''' </summary>
    Private Sub MercuryPay2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clearing UserID first means the restore step at the end runs only when Combo1 held text
        ' on entry.
        UserID = ""
        PreAuthorization = False

        Me.Width = 543
        CenterForm(Me)

        If Trim(Combo1.Text) = "" Then
        Else
            UserID = Combo1.Text
            Invoice = TextBox1.Text
            RefNum = txtRefNum.Text
            Amount = TextAmount.Text
        End If

        TextBox3.Text = ""
        TextBox4.Text = ""

        ' OpenMercuryPay2 runs before the reader is built, and the reader uses SQLConnectionString
        ' and SqlCommandString as they stand after that call.
        OpenMercuryPay2()

        Dim con As New SQLiteConnection(SQLConnectionString)
        Dim RS As SQLiteDataReader
        Dim sqlCmd As New SQLiteCommand(SqlCommandString, con)
        con.Open()
        RS = sqlCmd.ExecuteReader()
        Combo1.BeginUpdate()
        Combo1.Items.Clear()
        ' Each row adds its TerminalID to the list, but the serial, key and password boxes are
        ' overwritten on every row. With several rows, those boxes show the last row's values
        ' while Combo1 is set to the first row's ID.
        While RS.Read = True
            Combo1.Items.Add(RS("TerminalID").ToString)
            TextBox2.Text = RS("TerminalSerial").ToString
            TextBox4.Text = RS("ApiKey").ToString
            TextBox3.Text = RS("ApiPassword").ToString
        End While
        Combo1.EndUpdate()
        RS.Close()
        con.Close()

        ' With no rows, TextBox3 and TextBox4 stay blank from the clearing above, so sale and
        ' refund stop at their credential checks.
        If Combo1.Items.Count > 0 Then
            Combo1.Text = VB6.GetItemString(Combo1, 0)
        Else
            Combo1.Text = "none"
        End If

        ' Sale defaults apply only when Refund is False; for a refund the boxes keep what they
        ' hold.
        If Refund = False Then
            If salesperson = "" Then salesperson = "none"
            Text2.Text = salesperson

            ' A payment text that starts with "Multiple" takes its amount from the part whose
            ' charge flag is set: charge1 is checked first, then charge2, and otherwise the third
            ' part is used.
            If Strings.Left(payment, 8) = "Multiple" Then
                If charge1 = True Then
                    TextAmount.Text = Form50Text1
                ElseIf charge2 = True Then
                    TextAmount.Text = Form50Text2
                Else
                    TextAmount.Text = Form50Text3
                End If
            Else
                ' A single payment uses the total from Form1.Text5, formatted to Decimals1 places;
                ' with Decimals1 = 2, a total of 12.5 shows as 12.50.
                amtcol = Form1.Text5.Text
                TextAmount.Text = FormatNumber(amtcol, Decimals1)
            End If

            TextBox1.Text = invoiceid
        End If

        ' Refund is reset after use, so the next opening defaults to a sale unless the caller sets
        ' Refund again.
        Refund = False

        ' Restoring last lets the stashed terminal, invoice, reference and amount override both
        ' the database values and the sale defaults set above.
        If UserID = "" Then
        Else
            Combo1.Text = UserID
            TextBox1.Text = Invoice
            txtRefNum.Text = RefNum
            TextAmount.Text = Amount
        End If

        ' Focus goes to the amount so the cashier can confirm or type it first.
        TextAmount.Focus()

    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1
        Me.Dispose()
        ChangeProcessor.ShowDialog()
    End Sub


    ''' <summary>
    ''' Disposes this form and then opens ChangeProcessor modally; the call does not return until
    ''' that dialog closes.
    ''' </summary>
    Private Sub Button21_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1
        Me.Dispose()
        ChangeProcessor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clears the boxes and UserID, then leaves the form. If Button17 is visible, it calls
    ''' CloseAllFormsBut1, empties MultiPayAmnts and brings Form1 forward; otherwise it only
    ''' disposes this form. The sale handler also calls this after a partial approval.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Button22.Top = Button22.Top + 1
        Pause(0.04)
        Button22.Top = Button22.Top - 1
        Combo1.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        Text2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        txtRefNum.Text = ""
        TextAmount.Text = ""
        UserID = ""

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
    ''' Runs a sale on the selected terminal. It copies the form values into shared variables and
    ''' checks that a terminal and its credentials exist. It then sends a sale request and handles a
    ''' partial approval, a full approval or a decline, and it logs the outcome to the transaction
    ''' table.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Button17.Top = Button17.Top + 1
        Pause(0.04)
        Button17.Top = Button17.Top - 1
        ' MerchantID holds the terminal serial from TextBox2; it and the other shared values set
        ' here are read again by the log inserts.
        MerchantID = Trim(TextBox2.Text)
        UserID = Trim(Combo1.Text)
        Amount = Trim(TextAmount.Text)
        Invoice = Trim(TextBox1.Text)
        Employee = Trim(Text2.Text)

        ' All four checks show the same message, because a blank terminal, serial, password or key
        ' each means pairing has not been done.
        If UserID = "" Then
            MsgBox("Please fillout the TerminalSerial# and go through ""Add New Terminal"" process first!", MsgBoxStyle.Critical, "Add Terminal First")
        Else

            If MerchantID = "" Then
                MsgBox("Please fillout the TerminalSerial# and go through ""Add New Terminal"" process first!", MsgBoxStyle.Critical, "Add Terminal First")
            Else

                If Trim(TextBox3.Text) = "" Then
                    MsgBox("Please fillout the TerminalSerial# and go through ""Add New Terminal"" process first!", MsgBoxStyle.Critical, "Add Terminal First")
                Else

                    If Trim(TextBox4.Text) = "" Then
                        MsgBox("Please fillout the TerminalSerial# and go through ""Add New Terminal"" process first!", MsgBoxStyle.Critical, "Add Terminal First")
                    Else

                        ' The key comes from TextBox4 and the password from TextBox3. The invoice
                        ' number is sent as refid, and Amount is sent as typed once it is trimmed.
                        Dim URLString As String = My.Settings.PM_econduit_api & "/runTransaction?command=sale&key=" & Uri.EscapeDataString(Trim(TextBox4.Text)) & "&password=" & Uri.EscapeDataString(Trim(TextBox3.Text)) & "&amount=" & Uri.EscapeDataString(Amount) & "&refid=" & Uri.EscapeDataString(Invoice) & "&terminalID=" & Uri.EscapeDataString(UserID)
                        ' RunTransaction waits up to 3 minutes; no reply comes back as an ERROR result, shown
                        ' and logged below.
                        Dim responseFromServer As String = RunTransaction(URLString)
                        ' The reply fields are copied into shared variables, which the messages,
                        ' the payment text and the log insert then use.
                        Dim saleResponseValue As SaleResponse = JsonConvert.DeserializeObject(Of SaleResponse)(responseFromServer)
                        ResultCode = CStr(saleResponseValue.ResultCode)
                        AuthCode = saleResponseValue.AuthCode
                        Amount1 = CStr(saleResponseValue.Amount)
                        CardType = saleResponseValue.CardType
                        Last4 = saleResponseValue.Last4
                        CashBack = CStr(saleResponseValue.CashBack)
                        CashBackString = saleResponseValue.CashBackString
                        Message = saleResponseValue.Message
                        RefID = saleResponseValue.RefID

                        ' ResultCode is trimmed and lower-cased, so "approved" in any letter case
                        ' takes the success path; any other result is handled as a decline or an
                        ' error.
                        If Trim(LCase(ResultCode)) = "approved" Then

                            ' This is a partial approval, where the card covered less than was
                            ' asked. With Amount 50.00, Amount1 30.00 and Decimals1 = 2, the
                            ' customer is told to pay 20.00 more. The row logs 30.00,
                            ' Form1.PartialApproval gets 30, and Button22_Click resets the form.
                            If CSng(Amount1) < CSng(Amount) Then
                                MsgBox("The Approved amount on the customer's card ($" & CSng(Amount1) & "), was lower than the total amount that needed to be collected ($" & CSng(Amount) & "). The customer needs to pay an additional $" & FormatNumber(CSng(Amount) - CSng(Amount1), Decimals1), MsgBoxStyle.Information, "Partial Approval!")
                                MsgBox("Auth:" & AuthCode & " Ref#:" & RefID, MsgBoxStyle.OkOnly, ResultCode)
                                OpenCCTransactionLog()
                                Dim con1 As New SQLiteConnection(SQLConnectionString)
                                Dim sqlCmd1 As New SQLiteCommand(SqlCommandString, con1)
                                con1.Open()
                                sqlCmd1 = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @PaymentType, @TransactionType, @ErrorCode, @ErrorMessage)", con1)
                                sqlCmd1.Parameters.AddWithValue("@DT", Date.Now())
                                sqlCmd1.Parameters.AddWithValue("@Integration", "MercuryPay2")
                                sqlCmd1.Parameters.AddWithValue("@MerchantID", MerchantID)
                                sqlCmd1.Parameters.AddWithValue("@UserID", UserID)
                                sqlCmd1.Parameters.AddWithValue("@Amount", Amount1)
                                sqlCmd1.Parameters.AddWithValue("@Invoice", Invoice)
                                sqlCmd1.Parameters.AddWithValue("@Employee", Employee)
                                sqlCmd1.Parameters.AddWithValue("@Last4Digits", Last4)
                                sqlCmd1.Parameters.AddWithValue("@Approval", AuthCode)
                                sqlCmd1.Parameters.AddWithValue("@PaymentType", CardType)
                                sqlCmd1.Parameters.AddWithValue("@TransactionType", "Sale")
                                sqlCmd1.Parameters.AddWithValue("@ErrorCode", ResultCode)
                                sqlCmd1.Parameters.AddWithValue("@ErrorMessage", Message)
                                sqlCmd1.ExecuteNonQuery()
                                con1.Close()
                                Form1.PartialApproval(CSng(Amount1))
                                Button22_Click(Button22, New System.EventArgs())
                                ' Exit Sub skips the shared log insert below, so a partial
                                ' approval is logged only once, by the insert above.
                                Exit Sub
                            Else
                                MsgBox(Message & vbCrLf & "AuthCode: " & AuthCode, MsgBoxStyle.Information, ResultCode)
                                If Strings.Left(payment, 8) <> "Multiple" Then
                                    ' A single payment's text becomes the masked card entry, for
                                    ' example "CC:****1234 Auth:A1 Ref#:R9", before CustomerInfo
                                    ' is called.
                                    payment = "CC:" & "****" & Last4 & " " & "Auth:" & AuthCode & " Ref#:" & RefID
                                    Me.Dispose()
                                    CustomerInfo()
                                Else
                                    ' Mid from character 11 keeps whatever followed the
                                    ' 10-character "Multiple: " prefix, so the new card entry goes
                                    ' in front of the earlier ones. For example, "Multiple:
                                    ' CC:5678 Ref#:R1 " becomes "Multiple: CC:1234 Ref#:R2 CC:5678
                                    ' Ref#:R1 ".
                                    If Len(payment) > 11 Then
                                        payment = "Multiple: " & "CC:" & Last4 & " " & "Ref#:" & RefID & " " & Mid(payment, 11, Len(payment) - 10)
                                    Else
                                        payment = "Multiple: " & "CC:" & Last4 & " " & "Ref#:" & RefID & " "
                                    End If
                                    ' Clears the first charge flag that is set, which is the same
                                    ' order Load uses to choose the amount, so the part just paid
                                    ' is no longer flagged when chargeit runs.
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
                            End If
                        Else
                            MsgBox(Message, MsgBoxStyle.Critical, ResultCode)
                        End If

                        ' Both full approvals and declines reach this insert. The approval
                        ' branches dispose the form first, but the shared values that the insert
                        ' reads are still set.
                        OpenCCTransactionLog()
                        Dim con As New SQLiteConnection(SQLConnectionString)
                        Dim sqlCmd As New SQLiteCommand(SqlCommandString, con)
                        con.Open()
                        ' The @AccountType parameter fills the PaymentType column; its name
                        ' differs from the one in the partial-approval insert, but both inserts
                        ' write the same columns.
                        sqlCmd = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", con)
                        sqlCmd.Parameters.AddWithValue("@DT", Date.Now())
                        sqlCmd.Parameters.AddWithValue("@Integration", "MercuryPay2")
                        sqlCmd.Parameters.AddWithValue("@MerchantID", MerchantID)
                        sqlCmd.Parameters.AddWithValue("@UserID", UserID)
                        sqlCmd.Parameters.AddWithValue("@Amount", Amount1)
                        sqlCmd.Parameters.AddWithValue("@Invoice", Invoice)
                        sqlCmd.Parameters.AddWithValue("@Employee", Employee)
                        sqlCmd.Parameters.AddWithValue("@Last4Digits", Last4)
                        sqlCmd.Parameters.AddWithValue("@Approval", AuthCode)
                        sqlCmd.Parameters.AddWithValue("@AccountType", CardType)
                        sqlCmd.Parameters.AddWithValue("@TransactionType", "Sale")
                        sqlCmd.Parameters.AddWithValue("@ErrorCode", ResultCode)
                        sqlCmd.Parameters.AddWithValue("@ErrorMessage", Message)
                        sqlCmd.ExecuteNonQuery()
                        con.Close()
                    End If

                End If


            End If


        End If


    End Sub


    ''' <summary>
    ''' Refunds a card on the selected terminal against the reference in txtRefNum. It makes the
    ''' same checks as a sale and sends a refund request, then shows the result. Every refund that
    ''' is sent writes one log row, and the form closes only on approval.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1
        MerchantID = Trim(TextBox2.Text)
        UserID = Trim(Combo1.Text)
        Amount = Trim(TextAmount.Text)
        Invoice = Trim(TextBox1.Text)
        Employee = Trim(Text2.Text)
        ' Unlike the values above, RefNum is not trimmed, and it is what the service receives as
        ' refid.
        RefNum = txtRefNum.Text

        If UserID = "" Then
            MsgBox("Please fillout the TerminalSerial# and go through ""Add New Terminal"" process first!", MsgBoxStyle.Critical, "Add Terminal First")
        Else

            If MerchantID = "" Then
                MsgBox("Please fillout the TerminalSerial# and go through ""Add New Terminal"" process first!", MsgBoxStyle.Critical, "Add Terminal First")
            Else

                If Trim(TextBox3.Text) = "" Then
                    MsgBox("Please fillout the TerminalSerial# and go through ""Add New Terminal"" process first!", MsgBoxStyle.Critical, "Add Terminal First")
                Else

                    If Trim(TextBox4.Text) = "" Then
                        MsgBox("Please fillout the TerminalSerial# and go through ""Add New Terminal"" process first!", MsgBoxStyle.Critical, "Add Terminal First")
                    Else

                        Dim URLString As String = My.Settings.PM_econduit_api & "/runTransaction?command=refund&key=" & Uri.EscapeDataString(Trim(TextBox4.Text)) & "&password=" & Uri.EscapeDataString(Trim(TextBox3.Text)) & "&amount=" & Uri.EscapeDataString(Amount) & "&refid=" & Uri.EscapeDataString(RefNum) & "&terminalID=" & Uri.EscapeDataString(UserID)
                        ' RunTransaction waits up to 3 minutes; no reply comes back as an ERROR result, shown
                        ' and logged below.
                        Dim responseFromServer As String = RunTransaction(URLString)
                        Dim refundResponseValue As RefundResponse = JsonConvert.DeserializeObject(Of RefundResponse)(responseFromServer)
                        ResultCode = CStr(refundResponseValue.ResultCode)
                        AuthCode = refundResponseValue.AuthCode
                        Amount1 = CStr(refundResponseValue.Amount)
                        CardType = refundResponseValue.CardType
                        Last4 = refundResponseValue.Last4

                        Message = refundResponseValue.Message
                        RefID = refundResponseValue.RefID

                        ' Only an "approved" result, in any letter case, closes the form; a
                        ' decline keeps it open so the user can retry.
                        If Trim(LCase(ResultCode)) = "approved" Then
                            MsgBox(Message & vbCrLf & "AuthCode: " & AuthCode, MsgBoxStyle.Information, ResultCode)
                            Me.Dispose()
                        Else
                            MsgBox(Message, MsgBoxStyle.Critical, ResultCode)
                        End If

                        OpenCCTransactionLog()
                        Dim con As New SQLiteConnection(SQLConnectionString)
                        Dim sqlCmd As New SQLiteCommand(SqlCommandString, con)
                        con.Open()
                        sqlCmd = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", con)
                        sqlCmd.Parameters.AddWithValue("@DT", Date.Now())
                        sqlCmd.Parameters.AddWithValue("@Integration", "MercuryPay2")
                        sqlCmd.Parameters.AddWithValue("@MerchantID", MerchantID)
                        sqlCmd.Parameters.AddWithValue("@UserID", UserID)
                        sqlCmd.Parameters.AddWithValue("@Amount", Amount1)
                        sqlCmd.Parameters.AddWithValue("@Invoice", Invoice)
                        ' Refund rows record Employee as "N/A" instead of Text2, and Invoice still
                        ' comes from TextBox1, while the refid sent was RefNum.
                        sqlCmd.Parameters.AddWithValue("@Employee", "N/A")
                        sqlCmd.Parameters.AddWithValue("@Last4Digits", Last4)
                        sqlCmd.Parameters.AddWithValue("@Approval", AuthCode)
                        sqlCmd.Parameters.AddWithValue("@AccountType", CardType)
                        sqlCmd.Parameters.AddWithValue("@TransactionType", "Refund")
                        sqlCmd.Parameters.AddWithValue("@ErrorCode", ResultCode)
                        sqlCmd.Parameters.AddWithValue("@ErrorMessage", Message)
                        sqlCmd.ExecuteNonQuery()
                        con.Close()

                    End If

                End If


            End If

        End If



    End Sub

End Class
