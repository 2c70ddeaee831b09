Imports DSIPDCXLib
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class MercuryPay
    ''' <summary>
    ''' Holds the payment control that ProcessTransaction sends through. Each transaction handler
    ''' replaces it through InstantiatePDCX before Initialize runs, so no instance carries over from
    ''' one button press to the next. If construction fails, the field keeps whatever it held
    ''' before, which is Nothing on the first press.
    ''' </summary>
    Dim _pdcx As DsiPDCX
    ''' <summary>
    ''' Set once in the Load handler and added as the Memo element of every transaction request the
    ''' buttons build. The device setup request sent by Initialize does not carry it.
    ''' </summary>
    Dim memo As String

    ''' <summary>
    ''' The Load handler fills the form in two parts. It first fills the user list and the password
    ''' and merchant boxes from the settings rows. Then, unless the shared Refund flag is set, it
    ''' copies the salesperson, amount and invoice of the current sale from shared state into the
    ''' text boxes. Refund is cleared at the end in both cases, so a set flag affects only the one
    ''' load that sees it.
    ''' </summary>
    Private Sub MercuryPay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The memo is a fixed literal rather than a value read from the settings rows, so every
        ' transaction sent from this form carries the same text.
        memo = "Evrivik Computers - Pos Maid 2.3"


        Dim MerchantID As String
        Dim Password As String

        ' OpenMercuryPay runs before the connection and command are built, so SQLConnectionString
        ' and SqlCommandString hold the values it leaves for the settings read here. The same call
        ' comes before every other settings read and write in this class.
        OpenMercuryPay()
        Dim CNtemp1 As New SQLiteConnection(SQLConnectionString)
        Dim DRtemp1 As SQLiteDataReader
        Dim CMDtemp1 As New SQLiteCommand(SqlCommandString, CNtemp1)
        CNtemp1.Open()
        DRtemp1 = CMDtemp1.ExecuteReader()
        ' BeginUpdate and EndUpdate bracket the refill, so the list is redrawn once after all rows
        ' are added rather than once per item.
        Combo1.BeginUpdate()
        Combo1.Items.Clear()
        ' Every row adds its UserID to the list, but the password and merchant boxes are
        ' overwritten on each pass. After the loop they hold the values of the last row read. With
        ' rows for user1 then user2, the list holds both names and the boxes show user2's password
        ' and merchant ID.
        While DRtemp1.Read()
            Combo1.Items.Add(DirectCast(DRtemp1("UserID"), Object).ToString())
            Password = DirectCast(DRtemp1("password"), Object).ToString()
            TextBox1.Text = Password
            MerchantID = DirectCast(DRtemp1("merchantID"), Object).ToString()
            cmbMerchantIDs.Text = MerchantID

        End While
        Combo1.EndUpdate()
        DRtemp1.Close()
        CNtemp1.Close()
        ' With no saved users the box shows "none" rather than staying blank. Otherwise it shows
        ' the first saved user, read through GetItemString at index zero.
        If Combo1.Items.Count > 0 Then
            Combo1.Text = GetItemString(Combo1, 0)
        Else
            Combo1.Text = "none"
        End If

        If Refund = False Then

            ' An empty salesperson is replaced with "none" in the shared variable itself, not only
            ' in the text box, so later readers of salesperson also see "none".
            If salesperson = "" Then
                salesperson = "none"
            End If
            Text2.Text = salesperson

            ' A payment string that starts with "Multiple" marks a split payment. This card's
            ' amount then comes from one of three shared portions, chosen by the first charge flag
            ' that is set. charge1 wins over charge2, and the third portion is used when neither
            ' is set. The approval path of the sale handlers clears the same flag in the same
            ' order.
            If Microsoft.VisualBasic.Left(payment, 8) = "Multiple" Then
                If charge1 = True Then
                    TextAmount.Text = Form50Text1
                ElseIf charge2 = True Then
                    TextAmount.Text = Form50Text2
                Else
                    TextAmount.Text = Form50Text3
                End If
            Else
                ' For a single payment the amount is read from Form1's Text5, kept in the shared
                ' amtcol and shown formatted to Decimals1 places. For example, 1234.5 with two
                ' places becomes "1,234.50" under a culture that groups digits with commas.
                ' TextAmount's change handler then strips the comma, leaving "1234.50".
                amtcol = Form1.Text5.Text
                TextAmount.Text = FormatNumber(amtcol, Decimals1)
            End If

            ' The invoice id placed in Text3 is what every request later sends as both InvoiceNo
            ' and RefNo, and what the log stores as Invoice.
            Text3.Text = invoiceid
        End If

        ' Cleared after use, so the next time the form opens it fills the sale fields again unless
        ' the caller sets the flag anew.
        Refund = False

        ' Focus lands on the amount so the operator can check or edit it before pressing a
        ' transaction button.
        TextAmount.Focus()

    End Sub
    ''' <summary>
    ''' Creates a fresh control for each transaction. A construction failure is reported in a
    ''' message box and not rethrown, so the calling handler carries on. If _pdcx is still Nothing,
    ''' the call in ProcessTransaction then fails inside that method's Try. It returns an empty
    ''' string, and the caller skips both parsing and logging.
    ''' </summary>
    Private Sub InstantiatePDCX()
        Try
            _pdcx = New DsiPDCX()
        Catch ex As Exception
            Dim title As String = "Failed to instantiate PDCX control"
            Dim message As String = "Failed to instantiate PDCX control with Message: " + ex.Message
            MessageBox.Show(message, title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a device setup request before each transaction, so the card device named in the
    ''' settings is initialised on the chosen COM port. The request always goes to the hosts in
    ''' txtNETePayHostList, even when the transaction that follows uses the gift host list. Its
    ''' parsed reply is written into Text11 as one "key: value" line per element.
    ''' </summary>
    Private Sub Initialize()
        ' The cursor is reset to the default at the end of this method, so callers that want a
        ' busy cursor during their own request set it again after calling Initialize.
        Cursor.Current = Cursors.WaitCursor

        Dim initRequestElements As New Dictionary(Of String, Object)

        initRequestElements.Add("TranType", "Setup")
        initRequestElements.Add("TranCode", "SecureDeviceInit")
        initRequestElements.Add("PadType", cmbPadTypes.Text)
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        ' The COM port goes out as the text of the numeric control's value; a value of 3 is sent
        ' as "3".
        initRequestElements.Add("ComPort", nudComPort.Value.ToString())

        ' The root name passed here is "Admin", while every transaction handler passes
        ' "Transaction"; this name is the only difference in how BuildXMLRequest is called.
        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Admin").ToString()
        Dim strresp As String = ProcessTransaction(request, txtNETePayHostList.Text)
        ' An empty reply means ProcessTransaction has already shown its own error, so Text11 keeps
        ' its previous content.
        If Not String.IsNullOrEmpty(strresp) Then
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)
            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            ' Entries are written in the order the dictionary enumerates them, one per line, so
            ' the box shows every element of the reply.
            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next
            Me.Text11.Text = responseBuff.ToString()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns the merchant ID text up to the first space, so a combo entry such as "123456 Front
    ''' counter" yields "123456". Text without a space, or empty text, is returned unchanged, and
    ''' text that starts with a space yields an empty string. The log rows store the full trimmed
    ''' text instead, captured separately by each handler.
    ''' </summary>
    Private Function GetMerchantID() As String
        Dim merchID As String = Me.cmbMerchantIDs.Text
        If Not String.IsNullOrEmpty(merchID) AndAlso merchID.Contains(" ") Then
            merchID = merchID.Substring(0, merchID.IndexOf(" "))
        End If

        Return merchID
    End Function

    ''' <summary>
    ''' Chooses the AcctNo element for every transaction: "Prompt" while the keyed transaction
    ''' checkbox image ImgChk3 is showing, otherwise "SecureDevice". That checkbox state is loaded
    ''' from the KeyedTransaction column and saved back by Button5.
    ''' </summary>
    Private Function GetAcctNo() As String
        Dim acctNo As String = "SecureDevice"
        If ImgChk3.Visible Then
            acctNo = "Prompt"
        End If

        Return acctNo
    End Function

    ''' <summary>
    ''' Sends one request through the current _pdcx and returns the raw reply. It configures the
    ''' host list and start index first, then both timeouts, and only then sends the request. The
    ''' timeouts in force are therefore the ones on screen at the moment of the call. Any exception
    ''' along the way is shown in a message box and turned into an empty string. Every caller treats
    ''' an empty string as "no reply" and neither parses nor logs it.
    ''' </summary>
    Private Function ProcessTransaction(ByVal request As String, ByVal hostList As String) As String
        Dim result As String

        Try
            ' The index comes from the ImgChk2 checkbox image, which holds the ShowDialogs
            ' setting: 0 while the image is showing and 1 while it is hidden. The same value is
            ' passed to ServerIPConfig and to ProcessTransaction below.
            Dim beginIdx As Short = (If(ImgChk2.Visible, CShort(0), CShort(1)))
            ' The host list is the one the caller passes in: txtNETePayHostList for card requests
            ' and device setup, and txtGIFTePayHostList for gift card requests.
            _pdcx.ServerIPConfig(hostList, beginIdx)

            ' Set up timeouts
            _pdcx.SetConnectTimeout(CShort(nudConnectTimeout.Text))
            ' CShort throws when a timeout text is empty, is not a number, or lies outside the
            ' Short range (above 32767), and the Catch below reports it. Settings boxes cleared by
            ' Button2 or Button3 therefore make every request fail before anything is sent.
            _pdcx.SetResponseTimeout(CShort(nudRepsonseTimeout.Text))

            ' Make the actual call to DSIPDCX control to process transaction
            ' with Mercury/WorldPay
            result = _pdcx.ProcessTransaction(request, beginIdx, [String].Empty, [String].Empty)
        Catch ex As Exception
            ' Report the error
            Dim errorMessageBuff As New Text.StringBuilder()
            ' The full exception text, stack trace included, goes into the message, so the
            ' operator sees where the call failed.
            errorMessageBuff.AppendLine("Exception thrown submitting request!")
            errorMessageBuff.AppendLine("")
            errorMessageBuff.AppendLine(ex.ToString())

            MessageBox.Show(errorMessageBuff.ToString(), "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An empty string is the only failure signal callers receive; they test it with
            ' String.IsNullOrEmpty.
            Return [String].Empty
        End Try

        Return result
    End Function


    ''' <summary>
    ''' The four image handlers stand in for two checkboxes: each pair swaps which of its checked
    ''' and unchecked images is visible. The visibility of ImgChk3 and ImgChk2 is the stored state
    ''' that GetAcctNo, ProcessTransaction and the settings save read. A change to one image of a
    ''' pair needs the matching change to its partner.
    ''' </summary>
    Private Sub ImgChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk3.Click
        ImgChk3.Visible = False
        ImgUnChk3.Visible = True
    End Sub
    Private Sub ImgUnChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk3.Click
        ImgUnChk3.Visible = False
        ImgChk3.Visible = True
    End Sub

    ''' <summary>
    ''' ImgChk2 carries the ShowDialogs setting, and its visibility picks the start index that
    ''' ProcessTransaction passes to the control.
    ''' </summary>
    Private Sub ImgChk2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk2.Click
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
    End Sub
    Private Sub ImgUnChk2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk2.Click
        ImgUnChk2.Visible = False
        ImgChk2.Visible = True
    End Sub
    ''' <summary>
    ''' Runs a credit sale, and the order of steps matters. The handler plays the press animation,
    ''' takes a trimmed snapshot of the fields for the log, creates a fresh control, initialises the
    ''' device, and sends the Sale request to the txtNETePayHostList hosts. It then shows the reply.
    ''' An approval updates the shared payment text and closes the form. Every reply that arrives is
    ''' logged, approved or not.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        ' Moving the button down one pixel for 0.04 seconds and back gives a pressed look. The
        ' same nudge starts the other transaction and navigation buttons on this form.
        Me.Button17.Top = Me.Button17.Top + 1
        Pause(0.04)
        Me.Button17.Top = Me.Button17.Top - 1

        ' stuff outside the grpDataUS panel
        Dim merchantID As String = Trim(cmbMerchantIDs.Text)
        ' These trimmed copies are taken before anything else runs, because an approval disposes
        ' the form before the log row is written. The insert below reads these locals, not the
        ' controls.
        Dim operatorID As String = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        InstantiatePDCX()
        ' Initialize sends through ProcessTransaction, which uses _pdcx, so it must follow
        ' InstantiatePDCX. Swapping the two calls would send the setup request through the
        ' previous instance, or through none.
        Initialize()
        ' Set again here because Initialize resets the cursor to the default before it returns.
        Cursor.Current = Cursors.WaitCursor

        ' Build request XML
        Dim initRequestElements As New Dictionary(Of String, Object)
        ' Only the credit requests carry the Frequency and RecordNo elements. On approval, the
        ' reply's RecordNo is what the payment text records after "Rec#:".
        initRequestElements.Add("TranType", "Credit")
        initRequestElements.Add("TranCode", "Sale")
        ' GetMerchantID sends only the part before the first space, while the log keeps the whole
        ' trimmed text.
        initRequestElements.Add("MerchantID", GetMerchantID())
        initRequestElements.Add("InvoiceNo", Text3.Text)
        initRequestElements.Add("RefNo", Text3.Text)
        initRequestElements.Add("Frequency", "OneTime")
        initRequestElements.Add("RecordNo", "RecordNumberRequested")
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        initRequestElements.Add("ComPort", nudComPort.Value.ToString())

        Dim amountElements As New Dictionary(Of String, Object)
        ' The amount goes out as the box's text, untrimmed, while the log uses the trimmed copy.
        ' The text change handler has already removed any commas.
        amountElements.Add("Purchase", TextAmount.Text)
        initRequestElements.Add("Amount", amountElements)
        Dim accountElements As New Dictionary(Of String, Object)
        accountElements.Add("AcctNo", GetAcctNo())
        initRequestElements.Add("Account", accountElements)
        ' OperatorID is taken from Text2, the salesperson box, not from the user chosen in Combo1.
        ' Combo1's value is what the log records as UserID.
        initRequestElements.Add("OperatorID", Text2.Text)
        initRequestElements.Add("Memo", memo)

        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Transaction").ToString()
        ' The reply comes back as raw text; an empty string means the failure was already reported
        ' and everything below is skipped.
        Dim strresp As String = ProcessTransaction(request, txtNETePayHostList.Text)

        ' Parse XML response 
        If Not String.IsNullOrEmpty(strresp) Then
            ' The parsed reply is keyed by names such as CmdStatus, AcctNo, AuthCode and RefNo,
            ' which both the approval path and the log read.
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)

            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next

            ' The dialog title is the reply's CmdStatus, so the operator sees the outcome in the
            ' title and every returned element in the body.
            MsgBox(responseBuff.ToString(), MsgBoxStyle.Information, htResp("CmdStatus"))

            ' Only a CmdStatus of exactly "Approved" or "Success" counts as approval. Any other
            ' status goes straight to logging and leaves the form open.
            If htResp.ContainsKey("CmdStatus") AndAlso (htResp("CmdStatus") = "Approved" Or htResp("CmdStatus") = "Success") Then
                If Not Microsoft.VisualBasic.Left(payment, 8) = "Multiple" Then
                    ' With an AcctNo ending in 1234, AuthCode A1, RefNo 55 and RecordNo 9, the
                    ' text becomes "CC:****1234 Auth:A1 Ref#:55 Rec#:9". This layout, with the
                    ' six-character markers " Ref#:" and " Rec#:", is exactly what Button9 splits
                    ' when voiding a sale. The dictionary indexer throws if any of these four keys
                    ' is missing from the reply.
                    payment = "CC:****" + Microsoft.VisualBasic.Right(htResp("AcctNo"), 4) + " Auth:" + htResp("AuthCode") + " Ref#:" + htResp("RefNo") + " Rec#:" + htResp("RecordNo")
                    ' The form is disposed before CustomerInfo runs. The rest of this handler
                    ' reads only locals and the parsed reply, which stay usable after disposal.
                    Dispose()
                    CustomerInfo()
                Else
                    ' Mid from position 11 drops the first ten characters, which is the length of
                    ' "Multiple: ". For "Multiple: Cash 5.00" the new text is "Multiple: CC:1234
                    ' Cash 5.00". A payment text of eleven characters or fewer is replaced by the
                    ' prefix and the card digits alone.
                    If Len(payment) > 11 Then
                        payment = "Multiple: CC:" + Microsoft.VisualBasic.Right(htResp("AcctNo"), 4) + " " + Microsoft.VisualBasic.Mid(payment, 11, Len(payment) - 10)
                    Else
                        payment = "Multiple: CC:" + Microsoft.VisualBasic.Right(htResp("AcctNo"), 4) + " "
                    End If
                    ' Clears the flag that chose this card's amount in the Load handler, using the
                    ' same precedence. A later load of this form then picks the next portion that
                    ' still has its flag set.
                    If charge1 = True Then
                        charge1 = False
                    ElseIf charge2 = True Then
                        charge2 = False
                    Else
                        charge3 = False
                    End If
                    Dispose()
                    ' chargeit runs after this form is disposed, with the payment text and flags
                    ' already updated for the next portion.
                    chargeit()
                End If
            End If

            ' save to database
            Dim CommandResult As String
            ' Each value is copied only when its key is in the reply. A missing key leaves the
            ' local as Nothing, which is what that column's parameter then receives.
            Dim Last4Digits As String
            Dim Approval As String
            Dim AccountType As String
            Dim TransactionType As String
            Dim ErrorMessage As String

            ' The command status is written to the ErrorCode column for every outcome, so an
            ' approved row carries "Approved" or "Success" there.
            If htResp.ContainsKey("CmdStatus") Then
                CommandResult = htResp("CmdStatus")
            End If
            If htResp.ContainsKey("AcctNo") Then
                ' Right returns the whole string when it is shorter than four characters, so an
                ' AcctNo of "12" is stored as "12". At most the last four characters are kept.
                Last4Digits = Microsoft.VisualBasic.Right(htResp("AcctNo"), 4)
            End If
            If htResp.ContainsKey("AuthCode") Then
                Approval = htResp("AuthCode")
            End If
            If htResp.ContainsKey("CardType") Then
                AccountType = htResp("CardType")
            End If
            If htResp.ContainsKey("TranCode") Then
                TransactionType = htResp("TranCode")
            End If
            If htResp.ContainsKey("TextResponse") Then
                ErrorMessage = htResp("TextResponse")
            End If

            ' OpenCCTransactionLog runs before SQLConnectionString and TableString are read, so
            ' the insert uses the connection and table it leaves in those shared values.
            ' OpenMercuryPay plays the same part for the settings reads.
            OpenCCTransactionLog()
            Dim oConnection As New SQLiteConnection(SQLConnectionString)
            Dim mySQL As New SQLiteCommand(SqlCommandString, oConnection)
            oConnection.Open()
            ' The table name is joined into the SQL text, while every value is bound as a
            ' parameter. The reply's card type goes into the PaymentType column through the
            ' @AccountType name.
            mySQL = New SQLiteCommand("INSERT INTO " + TableString + " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", oConnection)
            ' DT is the local time of the insert, which comes after the reply arrived and after
            ' the modal reply dialog was dismissed.
            mySQL.Parameters.AddWithValue("@DT", DateTime.Now)
            mySQL.Parameters.AddWithValue("@Integration", "MercuryPay")
            mySQL.Parameters.AddWithValue("@MerchantID", merchantID)
            mySQL.Parameters.AddWithValue("@UserID", operatorID)
            mySQL.Parameters.AddWithValue("@Amount", amount)
            mySQL.Parameters.AddWithValue("@Invoice", invoice)
            mySQL.Parameters.AddWithValue("@Employee", employee)
            mySQL.Parameters.AddWithValue("@Last4Digits", Last4Digits)
            mySQL.Parameters.AddWithValue("@Approval", Approval)
            mySQL.Parameters.AddWithValue("@AccountType", AccountType)
            mySQL.Parameters.AddWithValue("@TransactionType", TransactionType)
            mySQL.Parameters.AddWithValue("@ErrorCode", CommandResult)
            mySQL.Parameters.AddWithValue("@ErrorMessage", ErrorMessage)
            mySQL.ExecuteNonQuery()
            oConnection.Close()
        End If
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs a debit sale. It follows the credit sale step by step but leaves out the Frequency and
    ''' RecordNo elements. On approval it records the reply's RefNo, rather than AuthCode, in both
    ''' the payment text and the log's Approval column.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Me.Button18.Top = Me.Button18.Top + 1
        Pause(0.04)
        Me.Button18.Top = Me.Button18.Top - 1

        ' stuff outside the grpDataUS panel
        Dim merchantID As String = Trim(cmbMerchantIDs.Text)
        Dim operatorID As String = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        InstantiatePDCX()
        Initialize()
        Cursor.Current = Cursors.WaitCursor

        ' Build request XML
        Dim initRequestElements As New Dictionary(Of String, Object)
        ' Debit requests go to the same txtNETePayHostList hosts as credit ones; only TranType and
        ' the missing record elements differ.
        initRequestElements.Add("TranType", "Debit")
        initRequestElements.Add("TranCode", "Sale")
        initRequestElements.Add("MerchantID", GetMerchantID())
        initRequestElements.Add("InvoiceNo", Text3.Text)
        initRequestElements.Add("RefNo", Text3.Text)
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        initRequestElements.Add("ComPort", nudComPort.Value.ToString())

        Dim amountElements As New Dictionary(Of String, Object)
        amountElements.Add("Purchase", TextAmount.Text)
        initRequestElements.Add("Amount", amountElements)
        Dim accountElements As New Dictionary(Of String, Object)
        accountElements.Add("AcctNo", GetAcctNo())
        initRequestElements.Add("Account", accountElements)
        initRequestElements.Add("OperatorID", Text2.Text)
        initRequestElements.Add("Memo", memo)

        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Transaction").ToString()
        Dim strresp As String = ProcessTransaction(request, txtNETePayHostList.Text)

        ' Parse XML response 
        If Not String.IsNullOrEmpty(strresp) Then
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)

            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next
            MsgBox(responseBuff.ToString(), MsgBoxStyle.Information, htResp("CmdStatus"))

            If htResp.ContainsKey("CmdStatus") AndAlso (htResp("CmdStatus") = "Approved" Or htResp("CmdStatus") = "Success") Then
                If Not Microsoft.VisualBasic.Left(payment, 8) = "Multiple" Then
                    ' A debit approval with RefNo 55 produces "CC:****1234 Auth:55". The text has
                    ' no "Ref#:" or "Rec#:" markers, so Button9 turns it away as a void reference.
                    payment = "CC:****" + Microsoft.VisualBasic.Right(htResp("AcctNo"), 4) + " Auth:" + htResp("RefNo")
                    Dispose()
                    CustomerInfo()
                Else
                    ' The split payment text is rebuilt with the same ten-character prefix rule as
                    ' in the credit sale.
                    If Len(payment) > 11 Then
                        payment = "Multiple: CC:" + Microsoft.VisualBasic.Right(htResp("AcctNo"), 4) + " " + Microsoft.VisualBasic.Mid(payment, 11, Len(payment) - 10)
                    Else
                        payment = "Multiple: CC:" + Microsoft.VisualBasic.Right(htResp("AcctNo"), 4) + " "
                    End If

                    ' The same flag order as the Load handler decides which portion this card
                    ' paid.
                    If charge1 = True Then
                        charge1 = False
                    ElseIf charge2 = True Then
                        charge2 = False
                    Else
                        charge3 = False
                    End If
                    Dispose()
                    chargeit()
                End If
            End If

            ' save to database
            Dim CommandResult As String
            Dim Last4Digits As String
            Dim Approval As String
            Dim AccountType As String
            Dim TransactionType As String
            Dim ErrorMessage As String

            If htResp.ContainsKey("CmdStatus") Then
                CommandResult = htResp("CmdStatus")
            End If
            If htResp.ContainsKey("AcctNo") Then
                Last4Digits = Microsoft.VisualBasic.Right(htResp("AcctNo"), 4)
            End If
            If htResp.ContainsKey("RefNo") Then
                ' The Approval column gets RefNo here, matching what the debit payment text shows
                ' after "Auth:".
                Approval = htResp("RefNo")
            End If
            If htResp.ContainsKey("CardType") Then
                AccountType = htResp("CardType")
            End If
            If htResp.ContainsKey("TranCode") Then
                TransactionType = htResp("TranCode")
            End If
            If htResp.ContainsKey("TextResponse") Then
                ErrorMessage = htResp("TextResponse")
            End If

            OpenCCTransactionLog()
            Dim oConnection As New SQLiteConnection(SQLConnectionString)
            Dim mySQL As New SQLiteCommand(SqlCommandString, oConnection)
            oConnection.Open()
            mySQL = New SQLiteCommand("INSERT INTO " + TableString + " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", oConnection)
            mySQL.Parameters.AddWithValue("@DT", DateTime.Now)
            mySQL.Parameters.AddWithValue("@Integration", "MercuryPay")
            mySQL.Parameters.AddWithValue("@MerchantID", merchantID)
            mySQL.Parameters.AddWithValue("@UserID", operatorID)
            mySQL.Parameters.AddWithValue("@Amount", amount)
            mySQL.Parameters.AddWithValue("@Invoice", invoice)
            mySQL.Parameters.AddWithValue("@Employee", employee)
            mySQL.Parameters.AddWithValue("@Last4Digits", Last4Digits)
            mySQL.Parameters.AddWithValue("@Approval", Approval)
            mySQL.Parameters.AddWithValue("@AccountType", AccountType)
            mySQL.Parameters.AddWithValue("@TransactionType", TransactionType)
            mySQL.Parameters.AddWithValue("@ErrorCode", CommandResult)
            mySQL.Parameters.AddWithValue("@ErrorMessage", ErrorMessage)
            mySQL.ExecuteNonQuery()
            oConnection.Close()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Sends a credit return to the txtNETePayHostList hosts. It carries the same record elements
    ''' as the credit sale, but an approval only closes the form. The shared payment text and charge
    ''' flags are left alone, and the reply is logged as for a sale.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Me.Button19.Top = Me.Button19.Top + 1
        Pause(0.04)
        Me.Button19.Top = Me.Button19.Top - 1

        ' stuff outside the grpDataUS panel
        Dim merchantID As String = Trim(cmbMerchantIDs.Text)
        Dim operatorID As String = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        InstantiatePDCX()
        Initialize()
        Cursor.Current = Cursors.WaitCursor

        ' Build request XML
        Dim initRequestElements As New Dictionary(Of String, Object)
        initRequestElements.Add("TranType", "Credit")
        initRequestElements.Add("TranCode", "Return")
        initRequestElements.Add("MerchantID", GetMerchantID())
        initRequestElements.Add("InvoiceNo", Text3.Text)
        initRequestElements.Add("RefNo", Text3.Text)
        initRequestElements.Add("Frequency", "OneTime")
        initRequestElements.Add("RecordNo", "RecordNumberRequested")
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        ' The COM port is added as the numeric control's Decimal value, while most other handlers
        ' add its text. BuildXMLRequest therefore receives an Object of a different type for the
        ' same element.
        initRequestElements.Add("ComPort", nudComPort.Value)

        Dim amountElements As New Dictionary(Of String, Object)
        ' The return amount is sent under the same Purchase element as a sale.
        amountElements.Add("Purchase", TextAmount.Text)
        initRequestElements.Add("Amount", amountElements)
        Dim accountElements As New Dictionary(Of String, Object)
        accountElements.Add("AcctNo", GetAcctNo())
        initRequestElements.Add("Account", accountElements)
        initRequestElements.Add("OperatorID", Text2.Text)
        initRequestElements.Add("Memo", memo)

        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Transaction").ToString()
        Dim strresp As String = ProcessTransaction(request, txtNETePayHostList.Text)

        ' Parse XML response 
        If Not String.IsNullOrEmpty(strresp) Then
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)

            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next
            MsgBox(responseBuff.ToString(), MsgBoxStyle.Information, htResp("CmdStatus"))

            If htResp.ContainsKey("CmdStatus") AndAlso (htResp("CmdStatus") = "Approved" Or htResp("CmdStatus") = "Success") Then
                ' Disposing here does not stop the log below, which reads only locals and the
                ' parsed reply.
                Dispose()
            End If

            ' save to database
            Dim CommandResult As String
            Dim Last4Digits As String
            Dim Approval As String
            Dim AccountType As String
            Dim TransactionType As String
            Dim ErrorMessage As String

            If htResp.ContainsKey("CmdStatus") Then
                CommandResult = htResp("CmdStatus")
            End If
            If htResp.ContainsKey("AcctNo") Then
                Last4Digits = Microsoft.VisualBasic.Right(htResp("AcctNo"), 4)
            End If
            If htResp.ContainsKey("AuthCode") Then
                Approval = htResp("AuthCode")
            End If
            If htResp.ContainsKey("CardType") Then
                AccountType = htResp("CardType")
            End If
            If htResp.ContainsKey("TranCode") Then
                TransactionType = htResp("TranCode")
            End If
            If htResp.ContainsKey("TextResponse") Then
                ErrorMessage = htResp("TextResponse")
            End If

            OpenCCTransactionLog()
            Dim oConnection As New SQLiteConnection(SQLConnectionString)
            Dim mySQL As New SQLiteCommand(SqlCommandString, oConnection)
            oConnection.Open()
            mySQL = New SQLiteCommand("INSERT INTO " + TableString + " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", oConnection)
            mySQL.Parameters.AddWithValue("@DT", DateTime.Now)
            mySQL.Parameters.AddWithValue("@Integration", "MercuryPay")
            mySQL.Parameters.AddWithValue("@MerchantID", merchantID)
            mySQL.Parameters.AddWithValue("@UserID", operatorID)
            mySQL.Parameters.AddWithValue("@Amount", amount)
            mySQL.Parameters.AddWithValue("@Invoice", invoice)
            mySQL.Parameters.AddWithValue("@Employee", employee)
            mySQL.Parameters.AddWithValue("@Last4Digits", Last4Digits)
            mySQL.Parameters.AddWithValue("@Approval", Approval)
            mySQL.Parameters.AddWithValue("@AccountType", AccountType)
            mySQL.Parameters.AddWithValue("@TransactionType", TransactionType)
            mySQL.Parameters.AddWithValue("@ErrorCode", CommandResult)
            mySQL.Parameters.AddWithValue("@ErrorMessage", ErrorMessage)
            mySQL.ExecuteNonQuery()
            oConnection.Close()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Sends a debit return. It builds its fields as the debit sale does and handles an approval as
    ''' the credit return does. It writes RefNo to the Approval column.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Me.Button20.Top = Me.Button20.Top + 1
        Pause(0.04)
        Me.Button20.Top = Me.Button20.Top - 1

        ' stuff outside the grpDataUS panel
        Dim merchantID As String = Trim(cmbMerchantIDs.Text)
        Dim operatorID As String = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        InstantiatePDCX()
        Initialize()
        Cursor.Current = Cursors.WaitCursor

        ' Build request XML
        Dim initRequestElements As New Dictionary(Of String, Object)
        initRequestElements.Add("TranType", "Debit")
        initRequestElements.Add("TranCode", "Return")
        initRequestElements.Add("MerchantID", GetMerchantID())
        initRequestElements.Add("InvoiceNo", Text3.Text)
        initRequestElements.Add("RefNo", Text3.Text)
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        initRequestElements.Add("ComPort", nudComPort.Value.ToString())

        Dim amountElements As New Dictionary(Of String, Object)
        amountElements.Add("Purchase", TextAmount.Text)
        initRequestElements.Add("Amount", amountElements)
        Dim accountElements As New Dictionary(Of String, Object)
        accountElements.Add("AcctNo", GetAcctNo())
        initRequestElements.Add("Account", accountElements)
        initRequestElements.Add("OperatorID", Text2.Text)
        initRequestElements.Add("Memo", memo)

        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Transaction").ToString()
        Dim strresp As String = ProcessTransaction(request, txtNETePayHostList.Text)

        ' Parse XML response 
        If Not String.IsNullOrEmpty(strresp) Then
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)

            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next

            MsgBox(responseBuff.ToString(), MsgBoxStyle.Information, htResp("CmdStatus"))

            If htResp.ContainsKey("CmdStatus") AndAlso (htResp("CmdStatus") = "Approved" Or htResp("CmdStatus") = "Success") Then
                Dispose()
            End If

            ' save to database
            Dim CommandResult As String
            Dim Last4Digits As String
            Dim Approval As String
            Dim AccountType As String
            Dim TransactionType As String
            Dim ErrorMessage As String

            If htResp.ContainsKey("CmdStatus") Then
                CommandResult = htResp("CmdStatus")
            End If
            If htResp.ContainsKey("AcctNo") Then
                Last4Digits = Microsoft.VisualBasic.Right(htResp("AcctNo"), 4)
            End If
            If htResp.ContainsKey("RefNo") Then
                Approval = htResp("RefNo")
            End If
            If htResp.ContainsKey("CardType") Then
                AccountType = htResp("CardType")
            End If
            If htResp.ContainsKey("TranCode") Then
                TransactionType = htResp("TranCode")
            End If
            If htResp.ContainsKey("TextResponse") Then
                ErrorMessage = htResp("TextResponse")
            End If

            OpenCCTransactionLog()
            Dim oConnection As New SQLiteConnection(SQLConnectionString)
            Dim mySQL As New SQLiteCommand(SqlCommandString, oConnection)
            oConnection.Open()
            mySQL = New SQLiteCommand("INSERT INTO " + TableString + " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", oConnection)
            mySQL.Parameters.AddWithValue("@DT", DateTime.Now)
            mySQL.Parameters.AddWithValue("@Integration", "MercuryPay")
            mySQL.Parameters.AddWithValue("@MerchantID", merchantID)
            mySQL.Parameters.AddWithValue("@UserID", operatorID)
            mySQL.Parameters.AddWithValue("@Amount", amount)
            mySQL.Parameters.AddWithValue("@Invoice", invoice)
            mySQL.Parameters.AddWithValue("@Employee", employee)
            mySQL.Parameters.AddWithValue("@Last4Digits", Last4Digits)
            mySQL.Parameters.AddWithValue("@Approval", Approval)
            mySQL.Parameters.AddWithValue("@AccountType", AccountType)
            mySQL.Parameters.AddWithValue("@TransactionType", TransactionType)
            mySQL.Parameters.AddWithValue("@ErrorCode", CommandResult)
            mySQL.Parameters.AddWithValue("@ErrorMessage", ErrorMessage)
            mySQL.ExecuteNonQuery()
            oConnection.Close()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Adds value to a gift card by sending PrePaid/Reload with IpPort 9100 to the hosts in
    ''' txtGIFTePayHostList. The form stays open whatever the status. The log row's PaymentType is
    ''' the fixed text "Gift Add Value" rather than the reply's card type.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Button6.Top = Me.Button6.Top + 1
        Pause(0.04)
        Me.Button6.Top = Me.Button6.Top - 1

        ' stuff outside the grpDataUS panel
        Dim merchantID As String = Trim(cmbMerchantIDs.Text)
        Dim operatorID As String = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        InstantiatePDCX()
        Initialize()

        Cursor.Current = Cursors.WaitCursor

        ' Build request XML
        Dim initRequestElements As New Dictionary(Of String, Object)
        initRequestElements.Add("TranType", "PrePaid")
        initRequestElements.Add("TranCode", "Reload")
        initRequestElements.Add("IpPort", "9100")
        initRequestElements.Add("MerchantID", GetMerchantID())
        initRequestElements.Add("InvoiceNo", Text3.Text)
        initRequestElements.Add("RefNo", Text3.Text)
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        initRequestElements.Add("ComPort", nudComPort.Value.ToString())

        Dim amountElements As New Dictionary(Of String, Object)
        ' Val turns the text into a Double before it is added, so "12.50" goes in as 12.5, "12abc"
        ' as 12, and "abc" as 0. The other handlers pass the text itself, while the log still
        ' stores the trimmed text.
        amountElements.Add("Purchase", Val(TextAmount.Text))
        initRequestElements.Add("Amount", amountElements)
        Dim accountElements As New Dictionary(Of String, Object)
        accountElements.Add("AcctNo", GetAcctNo())
        initRequestElements.Add("Account", accountElements)
        initRequestElements.Add("OperatorID", Text2.Text)
        initRequestElements.Add("Memo", memo)

        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Transaction").ToString()
        ' Gift requests go to the hosts in txtGIFTePayHostList, while the device setup in
        ' Initialize still uses txtNETePayHostList.
        Dim strresp As String = ProcessTransaction(request, txtGIFTePayHostList.Text)

        ' Parse XML response 
        If Not String.IsNullOrEmpty(strresp) Then
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)

            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next

            MsgBox(responseBuff.ToString(), MsgBoxStyle.Information, htResp("CmdStatus"))

            ' save to database
            Dim CommandResult As String
            Dim Last4Digits As String
            Dim Approval As String
            Dim AccountType As String
            Dim TransactionType As String
            Dim ErrorMessage As String

            If htResp.ContainsKey("CmdStatus") Then
                CommandResult = htResp("CmdStatus")
            End If
            If htResp.ContainsKey("AcctNo") Then
                Last4Digits = Microsoft.VisualBasic.Right(htResp("AcctNo"), 4)
            End If
            If htResp.ContainsKey("AuthCode") Then
                Approval = htResp("AuthCode")
            End If
            If htResp.ContainsKey("CardType") Then
                AccountType = htResp("CardType")
            End If
            If htResp.ContainsKey("TranCode") Then
                TransactionType = htResp("TranCode")
            End If
            If htResp.ContainsKey("TextResponse") Then
                ErrorMessage = htResp("TextResponse")
            End If

            OpenCCTransactionLog()
            Dim oConnection As New SQLiteConnection(SQLConnectionString)
            Dim mySQL As New SQLiteCommand(SqlCommandString, oConnection)
            oConnection.Open()
            mySQL = New SQLiteCommand("INSERT INTO " + TableString + " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", oConnection)
            mySQL.Parameters.AddWithValue("@DT", DateTime.Now)
            mySQL.Parameters.AddWithValue("@Integration", "MercuryPay")
            mySQL.Parameters.AddWithValue("@MerchantID", merchantID)
            mySQL.Parameters.AddWithValue("@UserID", operatorID)
            mySQL.Parameters.AddWithValue("@Amount", amount)
            mySQL.Parameters.AddWithValue("@Invoice", invoice)
            mySQL.Parameters.AddWithValue("@Employee", employee)
            mySQL.Parameters.AddWithValue("@Last4Digits", Last4Digits)
            mySQL.Parameters.AddWithValue("@Approval", Approval)
            ' The payment type is a fixed label, so gift reload rows can be picked out in the log
            ' regardless of what the reply says.
            mySQL.Parameters.AddWithValue("@AccountType", "Gift Add Value")
            mySQL.Parameters.AddWithValue("@TransactionType", TransactionType)
            mySQL.Parameters.AddWithValue("@ErrorCode", CommandResult)
            mySQL.Parameters.AddWithValue("@ErrorMessage", ErrorMessage)
            mySQL.ExecuteNonQuery()
            oConnection.Close()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Queries a gift card balance. The amount is sent as 0.0 and the reply is only shown. Nothing
    ''' is logged and the form stays open, so no field snapshot is taken.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Button4.Top = Me.Button4.Top + 1
        Pause(0.04)
        Me.Button4.Top = Me.Button4.Top - 1

        InstantiatePDCX()
        Initialize()

        Cursor.Current = Cursors.WaitCursor

        ' Build request XML
        Dim initRequestElements As New Dictionary(Of String, Object)
        initRequestElements.Add("TranType", "PrePaid")
        initRequestElements.Add("TranCode", "Balance")
        initRequestElements.Add("IpPort", "9100")
        initRequestElements.Add("MerchantID", GetMerchantID())
        initRequestElements.Add("InvoiceNo", Text3.Text)
        initRequestElements.Add("RefNo", Text3.Text)
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        initRequestElements.Add("ComPort", nudComPort.Value.ToString())

        Dim amountElements As New Dictionary(Of String, Object)
        ' The balance request still needs an Amount group, so a zero purchase is placed in it.
        amountElements.Add("Purchase", 0.0)
        initRequestElements.Add("Amount", amountElements)
        Dim accountElements As New Dictionary(Of String, Object)
        accountElements.Add("AcctNo", GetAcctNo())
        initRequestElements.Add("Account", accountElements)
        initRequestElements.Add("OperatorID", Text2.Text)
        initRequestElements.Add("Memo", memo)

        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Transaction").ToString()
        Dim strresp As String = ProcessTransaction(request, txtGIFTePayHostList.Text)

        ' Parse XML response 
        If Not String.IsNullOrEmpty(strresp) Then
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)

            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next

            MsgBox(responseBuff.ToString(), MsgBoxStyle.Information, htResp("CmdStatus"))

        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Runs a gift card sale against the gift hosts. Approval handling matches the debit sale:
    ''' "Auth:" shows the reply's RefNo, and in a split payment the portion's flag is cleared before
    ''' chargeit runs. The log takes Approval from AuthCode and writes the fixed PaymentType "Gift
    ''' Card".
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Me.Button8.Top = Me.Button8.Top + 1
        Pause(0.04)
        Me.Button8.Top = Me.Button8.Top - 1

        ' stuff outside the grpDataUS panel
        Dim merchantID As String = Trim(cmbMerchantIDs.Text)
        Dim operatorID As String = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        InstantiatePDCX()
        Initialize()

        Cursor.Current = Cursors.WaitCursor

        ' Build request XML
        Dim initRequestElements As New Dictionary(Of String, Object)
        initRequestElements.Add("TranType", "PrePaid")
        initRequestElements.Add("TranCode", "Sale")
        initRequestElements.Add("IpPort", "9100")
        initRequestElements.Add("MerchantID", GetMerchantID())
        initRequestElements.Add("InvoiceNo", Text3.Text)
        initRequestElements.Add("RefNo", Text3.Text)
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        initRequestElements.Add("ComPort", nudComPort.Value.ToString())

        Dim amountElements As New Dictionary(Of String, Object)
        amountElements.Add("Purchase", TextAmount.Text)
        initRequestElements.Add("Amount", amountElements)
        Dim accountElements As New Dictionary(Of String, Object)
        accountElements.Add("AcctNo", GetAcctNo())
        initRequestElements.Add("Account", accountElements)
        initRequestElements.Add("OperatorID", Text2.Text)
        initRequestElements.Add("Memo", memo)

        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Transaction").ToString()
        Dim strresp As String = ProcessTransaction(request, txtGIFTePayHostList.Text)

        ' Parse XML response 
        If Not String.IsNullOrEmpty(strresp) Then
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)

            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next

            MsgBox(responseBuff.ToString(), MsgBoxStyle.Information, htResp("CmdStatus"))

            If htResp.ContainsKey("CmdStatus") AndAlso (htResp("CmdStatus") = "Approved" Or htResp("CmdStatus") = "Success") Then
                If Not Microsoft.VisualBasic.Left(payment, 8) = "Multiple" Then
                    ' Like the debit summary, this text has no "Ref#:" or "Rec#:" markers, so
                    ' Button9 turns it away as a void reference.
                    payment = "CC:****" + Microsoft.VisualBasic.Right(htResp("AcctNo"), 4) + " Auth:" + htResp("RefNo")
                    Dispose()
                    CustomerInfo()
                Else
                    If Len(payment) > 11 Then
                        payment = "Multiple: CC:" + Microsoft.VisualBasic.Right(htResp("AcctNo"), 4) + " " + Microsoft.VisualBasic.Mid(payment, 11, Len(payment) - 10)
                    Else
                        payment = "Multiple: CC:" + Microsoft.VisualBasic.Right(htResp("AcctNo"), 4) + " "
                    End If
                    If charge1 = True Then
                        charge1 = False
                    ElseIf charge2 = True Then
                        charge2 = False
                    Else
                        charge3 = False
                    End If
                    Dispose()
                    chargeit()
                End If
            End If

            ' save to database
            Dim CommandResult As String
            Dim Last4Digits As String
            Dim Approval As String
            Dim AccountType As String
            Dim TransactionType As String
            Dim ErrorMessage As String

            If htResp.ContainsKey("CmdStatus") Then
                CommandResult = htResp("CmdStatus")
            End If
            If htResp.ContainsKey("AcctNo") Then
                Last4Digits = Microsoft.VisualBasic.Right(htResp("AcctNo"), 4)
            End If
            If htResp.ContainsKey("AuthCode") Then
                Approval = htResp("AuthCode")
            End If
            If htResp.ContainsKey("CardType") Then
                AccountType = htResp("CardType")
            End If
            If htResp.ContainsKey("TranCode") Then
                TransactionType = htResp("TranCode")
            End If
            If htResp.ContainsKey("TextResponse") Then
                ErrorMessage = htResp("TextResponse")
            End If

            OpenCCTransactionLog()
            Dim oConnection As New SQLiteConnection(SQLConnectionString)
            Dim mySQL As New SQLiteCommand(SqlCommandString, oConnection)
            oConnection.Open()
            mySQL = New SQLiteCommand("INSERT INTO " + TableString + " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", oConnection)
            mySQL.Parameters.AddWithValue("@DT", DateTime.Now)
            mySQL.Parameters.AddWithValue("@Integration", "MercuryPay")
            mySQL.Parameters.AddWithValue("@MerchantID", merchantID)
            mySQL.Parameters.AddWithValue("@UserID", operatorID)
            mySQL.Parameters.AddWithValue("@Amount", amount)
            mySQL.Parameters.AddWithValue("@Invoice", invoice)
            mySQL.Parameters.AddWithValue("@Employee", employee)
            mySQL.Parameters.AddWithValue("@Last4Digits", Last4Digits)
            mySQL.Parameters.AddWithValue("@Approval", Approval)
            ' The fixed "Gift Card" label replaces the reply's card type in the PaymentType
            ' column.
            mySQL.Parameters.AddWithValue("@AccountType", "Gift Card")
            mySQL.Parameters.AddWithValue("@TransactionType", TransactionType)
            mySQL.Parameters.AddWithValue("@ErrorCode", CommandResult)
            mySQL.Parameters.AddWithValue("@ErrorMessage", ErrorMessage)
            mySQL.ExecuteNonQuery()
            oConnection.Close()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Sends a gift card return to the gift hosts. An approval closes the form without touching the
    ''' payment text or charge flags. The row is logged with the same fixed PaymentType "Gift Card"
    ''' as a gift sale.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Me.Button7.Top = Me.Button7.Top + 1
        Pause(0.04)
        Me.Button7.Top = Me.Button7.Top - 1

        ' stuff outside the grpDataUS panel
        Dim merchantID As String = Trim(cmbMerchantIDs.Text)
        Dim operatorID As String = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        InstantiatePDCX()
        Initialize()

        Cursor.Current = Cursors.WaitCursor

        ' Build request XML
        Dim initRequestElements As New Dictionary(Of String, Object)
        initRequestElements.Add("TranType", "PrePaid")
        initRequestElements.Add("TranCode", "Return")
        initRequestElements.Add("IpPort", "9100")
        initRequestElements.Add("MerchantID", GetMerchantID())
        initRequestElements.Add("InvoiceNo", Text3.Text)
        initRequestElements.Add("RefNo", Text3.Text)
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        initRequestElements.Add("ComPort", nudComPort.Value.ToString())

        Dim amountElements As New Dictionary(Of String, Object)
        amountElements.Add("Purchase", TextAmount.Text)
        initRequestElements.Add("Amount", amountElements)
        Dim accountElements As New Dictionary(Of String, Object)
        accountElements.Add("AcctNo", GetAcctNo())
        initRequestElements.Add("Account", accountElements)
        initRequestElements.Add("OperatorID", Text2.Text)
        initRequestElements.Add("Memo", memo)

        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Transaction").ToString()
        Dim strresp As String = ProcessTransaction(request, txtGIFTePayHostList.Text)

        ' Parse XML response 
        If Not String.IsNullOrEmpty(strresp) Then
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)

            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next

            MsgBox(responseBuff.ToString(), MsgBoxStyle.Information, htResp("CmdStatus"))


            If htResp.ContainsKey("CmdStatus") AndAlso (htResp("CmdStatus") = "Approved" Or htResp("CmdStatus") = "Success") Then
                Dispose()
            End If

            ' save to database
            Dim CommandResult As String
            Dim Last4Digits As String
            Dim Approval As String
            Dim AccountType As String
            Dim TransactionType As String
            Dim ErrorMessage As String

            If htResp.ContainsKey("CmdStatus") Then
                CommandResult = htResp("CmdStatus")
            End If
            If htResp.ContainsKey("AcctNo") Then
                Last4Digits = Microsoft.VisualBasic.Right(htResp("AcctNo"), 4)
            End If
            If htResp.ContainsKey("AuthCode") Then
                Approval = htResp("AuthCode")
            End If
            If htResp.ContainsKey("CardType") Then
                AccountType = htResp("CardType")
            End If
            If htResp.ContainsKey("TranCode") Then
                TransactionType = htResp("TranCode")
            End If
            If htResp.ContainsKey("TextResponse") Then
                ErrorMessage = htResp("TextResponse")
            End If

            OpenCCTransactionLog()
            Dim oConnection As New SQLiteConnection(SQLConnectionString)
            Dim mySQL As New SQLiteCommand(SqlCommandString, oConnection)
            oConnection.Open()
            mySQL = New SQLiteCommand("INSERT INTO " + TableString + " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", oConnection)
            mySQL.Parameters.AddWithValue("@DT", DateTime.Now)
            mySQL.Parameters.AddWithValue("@Integration", "MercuryPay")
            mySQL.Parameters.AddWithValue("@MerchantID", merchantID)
            mySQL.Parameters.AddWithValue("@UserID", operatorID)
            mySQL.Parameters.AddWithValue("@Amount", amount)
            mySQL.Parameters.AddWithValue("@Invoice", invoice)
            mySQL.Parameters.AddWithValue("@Employee", employee)
            mySQL.Parameters.AddWithValue("@Last4Digits", Last4Digits)
            mySQL.Parameters.AddWithValue("@Approval", Approval)
            mySQL.Parameters.AddWithValue("@AccountType", "Gift Card")
            mySQL.Parameters.AddWithValue("@TransactionType", TransactionType)
            mySQL.Parameters.AddWithValue("@ErrorCode", CommandResult)
            mySQL.Parameters.AddWithValue("@ErrorMessage", ErrorMessage)
            mySQL.ExecuteNonQuery()
            oConnection.Close()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Leaves the form. While Button17 is visible, CloseAllFormsBut1 runs, the shared MultiPayAmnts
    ''' text is cleared, and Form1 is shown and activated. While Button17 is hidden, only this form
    ''' is disposed.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Me.Button22.Top = Me.Button22.Top + 1
        Pause(0.04)
        Me.Button22.Top = Me.Button22.Top - 1
        If Button17.Visible = True Then
            CloseAllFormsBut1()
            MultiPayAmnts = ""
            Form1.Show()
            Form1.Activate()
        Else
            Dispose()
        End If

    End Sub

    ''' <summary>
    ''' This form is disposed before ChangeProcessor opens as a modal dialog, so it is gone while
    ''' the dialog is up.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Me.Button21.Top = Me.Button21.Top + 1
        Pause(0.04)
        Me.Button21.Top = Me.Button21.Top - 1
        Dispose()
        ChangeProcessor.ShowDialog()
    End Sub

    ''' <summary>
    ''' Strips every comma, so "1,234.50" becomes "1234.50". Assigning Text raises this event again,
    ''' but the second pass finds no comma and changes nothing, so the handler re-enters at most
    ''' once.
    ''' </summary>
    Private Sub TextAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAmount.TextChanged
        If InStr(TextAmount.Text, ",") > 0 Then TextAmount.Text = Replace(TextAmount.Text, ",", "")
    End Sub

    ''' <summary>
    ''' Issues a new gift card by sending PrePaid/Issue to the gift hosts. The form stays open
    ''' whatever the status. The row is logged with the fixed PaymentType "Gift Issuing".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Button1.Top = Me.Button1.Top + 1
        Pause(0.04)
        Me.Button1.Top = Me.Button1.Top - 1

        ' stuff outside the grpDataUS panel
        Dim merchantID As String = Trim(cmbMerchantIDs.Text)
        Dim operatorID As String = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        InstantiatePDCX()
        Initialize()
        Cursor.Current = Cursors.WaitCursor

        ' Build request XML
        Dim initRequestElements As New Dictionary(Of String, Object)
        initRequestElements.Add("TranType", "PrePaid")
        initRequestElements.Add("TranCode", "Issue")
        initRequestElements.Add("IpPort", "9100")
        initRequestElements.Add("MerchantID", GetMerchantID())
        initRequestElements.Add("InvoiceNo", Text3.Text)
        initRequestElements.Add("RefNo", Text3.Text)
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        initRequestElements.Add("ComPort", nudComPort.Value.ToString())

        Dim amountElements As New Dictionary(Of String, Object)
        ' The issue amount is sent as the box's text, unlike the reload, which converts it with
        ' Val.
        amountElements.Add("Purchase", TextAmount.Text)
        initRequestElements.Add("Amount", amountElements)
        Dim accountElements As New Dictionary(Of String, Object)
        accountElements.Add("AcctNo", GetAcctNo())
        initRequestElements.Add("Account", accountElements)
        initRequestElements.Add("OperatorID", Text2.Text)
        initRequestElements.Add("Memo", memo)

        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Transaction").ToString()
        Dim strresp As String = ProcessTransaction(request, txtGIFTePayHostList.Text)

        ' Parse XML response 
        If Not String.IsNullOrEmpty(strresp) Then
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)

            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next

            MsgBox(responseBuff.ToString(), MsgBoxStyle.Information, htResp("CmdStatus"))


            ' save to database
            Dim CommandResult As String
            Dim Last4Digits As String
            Dim Approval As String
            Dim AccountType As String
            Dim TransactionType As String
            Dim ErrorMessage As String

            If htResp.ContainsKey("CmdStatus") Then
                CommandResult = htResp("CmdStatus")
            End If
            If htResp.ContainsKey("AcctNo") Then
                Last4Digits = Microsoft.VisualBasic.Right(htResp("AcctNo"), 4)
            End If
            If htResp.ContainsKey("AuthCode") Then
                Approval = htResp("AuthCode")
            End If
            If htResp.ContainsKey("CardType") Then
                AccountType = htResp("CardType")
            End If
            If htResp.ContainsKey("TranCode") Then
                TransactionType = htResp("TranCode")
            End If
            If htResp.ContainsKey("TextResponse") Then
                ErrorMessage = htResp("TextResponse")
            End If

            OpenCCTransactionLog()
            Dim oConnection As New SQLiteConnection(SQLConnectionString)
            Dim mySQL As New SQLiteCommand(SqlCommandString, oConnection)
            oConnection.Open()
            mySQL = New SQLiteCommand("INSERT INTO " + TableString + " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", oConnection)
            mySQL.Parameters.AddWithValue("@DT", DateTime.Now)
            mySQL.Parameters.AddWithValue("@Integration", "MercuryPay")
            mySQL.Parameters.AddWithValue("@MerchantID", merchantID)
            mySQL.Parameters.AddWithValue("@UserID", operatorID)
            mySQL.Parameters.AddWithValue("@Amount", amount)
            mySQL.Parameters.AddWithValue("@Invoice", invoice)
            mySQL.Parameters.AddWithValue("@Employee", employee)
            mySQL.Parameters.AddWithValue("@Last4Digits", Last4Digits)
            mySQL.Parameters.AddWithValue("@Approval", Approval)
            ' The fixed "Gift Issuing" label stands in for the reply's card type in the
            ' PaymentType column.
            mySQL.Parameters.AddWithValue("@AccountType", "Gift Issuing")
            mySQL.Parameters.AddWithValue("@TransactionType", TransactionType)
            mySQL.Parameters.AddWithValue("@ErrorCode", CommandResult)
            mySQL.Parameters.AddWithValue("@ErrorMessage", ErrorMessage)
            mySQL.ExecuteNonQuery()
            oConnection.Close()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads every saved setting for the user now named in Combo1. Rows are matched on UserID after
    ''' both sides are trimmed and upper-cased, so " user1" selects "USER1". If several rows match,
    ''' the last one read wins. If none match, every field keeps its current value.
    ''' </summary>
    Private Sub Combo1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedValueChanged
        Dim Password As String
        Dim MerchantID As String
        Dim NETePayHost As String
        Dim GIFTePayHost As String
        Dim SecureDevice As String
        Dim PADType As String
        Dim COMPort As String
        Dim ConectTimeout As String
        Dim ResponseTimeout As String
        Dim ShowDialogs As Boolean
        Dim KeyedTransaction As Boolean

        OpenMercuryPay()
        Dim CN As New SQLiteConnection(SQLConnectionString)
        Dim DR As SQLiteDataReader
        Dim CMD As New SQLiteCommand(SqlCommandString, CN)
        CN.Open()
        DR = CMD.ExecuteReader()

        While DR.Read()
            If Trim(UCase(Combo1.Text)) = Trim(UCase(DirectCast(DR("userID"), Object).ToString())) Then
                Password = DirectCast(DR("password"), Object).ToString()
                TextBox1.Text = Password
                MerchantID = DirectCast(DR("merchantID"), Object).ToString()
                cmbMerchantIDs.Text = MerchantID
                SecureDevice = DirectCast(DR("SecureDevice"), Object).ToString()
                cmbSecureDevices.Text = SecureDevice
                PADType = DirectCast(DR("PADType"), Object).ToString()
                cmbPadTypes.Text = PADType
                COMPort = DirectCast(DR("COMPort"), Object).ToString()
                ' The stored COMPort text is converted implicitly to the control's Decimal value.
                ' Text that is not a number throws here, and the control rejects a number outside
                ' its range.
                nudComPort.Value = COMPort
                NETePayHost = DirectCast(DR("NETePayHost"), Object).ToString()
                txtNETePayHostList.Text = NETePayHost
                GIFTePayHost = DirectCast(DR("GIFTePayHost"), Object).ToString()
                txtGIFTePayHostList.Text = GIFTePayHost
                ConectTimeout = DirectCast(DR("ConnectTimeout"), Object).ToString()
                nudConnectTimeout.Text = ConectTimeout
                ' The column is spelled "RepsonseTimeout" here, in the control name and in the
                ' settings insert. A rename has to keep all three in step.
                ResponseTimeout = DirectCast(DR("RepsonseTimeout"), Object).ToString()
                nudRepsonseTimeout.Text = ResponseTimeout
                ' The stored value is converted implicitly to Boolean. True shows ImgChk2 and
                ' hides its partner, and False does the reverse, restoring the ShowDialogs state
                ' that ProcessTransaction reads.
                ShowDialogs = DirectCast(DR("ShowDialogs"), Object)
                If ShowDialogs = True Then
                    ImgChk2.Visible = True
                    ImgUnChk2.Visible = False
                Else
                    ImgChk2.Visible = False
                    ImgUnChk2.Visible = True
                End If
                ' KeyedTransaction sets the ImgChk3 pair in the same way, and GetAcctNo reads that
                ' pair.
                KeyedTransaction = DirectCast(DR("KeyedTransaction"), Object)
                If KeyedTransaction = True Then
                    ImgChk3.Visible = True
                    ImgUnChk3.Visible = False
                Else
                    ImgChk3.Visible = False
                    ImgUnChk3.Visible = True
                End If
            End If
        End While
        DR.Close()
        CN.Close()
        TextAmount.Focus()

    End Sub

    ''' <summary>
    ''' Saves the on-screen settings as a new row for the user in Combo1. Every field must be
    ''' non-blank after trimming, and the test uses And, so all ten conditions are evaluated.
    ''' Existing rows are then scanned with the same trimmed, case-insensitive UserID match as the
    ''' selection handler. A match blocks the insert, so a user's settings change only by deleting
    ''' the row and saving again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim CN As SQLiteConnection
        Dim DR As SQLiteDataReader
        Dim CMD As SQLiteCommand

        '  page 2 data validation

        If Trim(TextBox1.Text) <> "" And
            Trim(cmbMerchantIDs.Text) <> "" And
            Trim(Combo1.Text) <> "" And
            Trim(cmbSecureDevices.Text) <> "" And
            Trim(cmbPadTypes.Text) <> "" And
            Trim(nudComPort.Value) <> "" And
            Trim(txtNETePayHostList.Text) <> "" And
            Trim(txtGIFTePayHostList.Text) <> "" And
            Trim(nudConnectTimeout.Text) <> "" And
                Trim(nudRepsonseTimeout.Text) <> "" Then


            'save NETE payment setting/options

            Dim abort1 As Boolean
            'read DB for abort setting

            OpenMercuryPay()
            ' OpenMercuryPay runs first so the read and the insert both use the settings
            ' connection and table it leaves in the shared values.
            CN = New SQLiteConnection(SQLConnectionString)
            CMD = New SQLiteCommand(SqlCommandString, CN)
            CN.Open()
            DR = CMD.ExecuteReader()

            While DR.Read()

                ' abort1 becomes True on any match and is never reset, so one matching row
                ' anywhere blocks the save.
                If Trim(UCase(Combo1.Text)) = Trim(UCase(DirectCast(DR("UserID"), Object).ToString())) Then
                    abort1 = True
                End If
            End While
            ' The reader is closed before the insert below runs on the same open connection.
            DR.Close()


            If abort1 = False Then
                'save the new settings to the DB

                CMD = New SQLiteCommand("INSERT INTO " + TableString + " (userID,[password],MerchantID,SecureDevice,PADType,COMPort,NETePayHost,GIFTePayHost,ConnectTimeout,RepsonseTimeout,ShowDialogs,KeyedTransaction) VALUES (@UserID, @password, @MerchantID, @SecureDevice, @PADType, @COMPort, @NETePayHost, @GIFTePayHost, @ConnectTimeout, @RepsonseTimeout, @ShowDialogs, @KeyedTransaction)", CN)
                ' The UserID and the other text settings are stored trimmed, while the password is
                ' stored exactly as typed. The two checkbox states are stored as Booleans taken
                ' from the visibility of ImgChk2 and ImgChk3.
                CMD.Parameters.AddWithValue("@UserID", Trim(Combo1.Text))
                CMD.Parameters.AddWithValue("@password", TextBox1.Text)
                CMD.Parameters.AddWithValue("@MerchantID", Trim(cmbMerchantIDs.Text))
                CMD.Parameters.AddWithValue("@SecureDevice", Trim(cmbSecureDevices.Text))
                CMD.Parameters.AddWithValue("@PADType", Trim(cmbPadTypes.Text))
                CMD.Parameters.AddWithValue("@COMPort", Trim(nudComPort.Value))
                CMD.Parameters.AddWithValue("@NETePayHost", Trim(txtNETePayHostList.Text))
                CMD.Parameters.AddWithValue("@GIFTePayHost", Trim(txtGIFTePayHostList.Text))
                CMD.Parameters.AddWithValue("@ConnectTimeout", Trim(nudConnectTimeout.Text))
                CMD.Parameters.AddWithValue("@RepsonseTimeout", Trim(nudRepsonseTimeout.Text))
                CMD.Parameters.AddWithValue("@ShowDialogs", ImgChk2.Visible)
                CMD.Parameters.AddWithValue("@KeyedTransaction", ImgChk3.Visible)
                CMD.ExecuteNonQuery()

                MsgBox("Operation Completed!", MsgBoxStyle.Information, "Done")

                ' The new user is added to the list so it can be picked without reopening the
                ' form.
                Me.Combo1.Items.Add(Trim(Combo1.Text))

            Else
                MsgBox("This UserID is already saved!" + Chr(13) + Chr(10) + "If you need to change its Password or MerchantID," + Chr(13) + Chr(10) + "simply remove it and add it again with a correct Password or MerchantID.", MsgBoxStyle.Information, "Already Exists")
            End If

            DR.Close()
            CN.Close()

        Else
            MsgBox("Please fillout all of the Settings first!", MsgBoxStyle.Critical, "Error")
        End If


    End Sub

    ''' <summary>
    ''' Clears every settings field and sets both checkboxes to unchecked without touching the
    ''' database. With the timeouts blank, ProcessTransaction fails until they are filled in again
    ''' or a user is selected.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' page 1

        Combo1.Text = ""
        TextBox1.Text = ""
        cmbMerchantIDs.Text = ""

        ' page 2

        txtNETePayHostList.Text = ""
        txtGIFTePayHostList.Text = ""
        nudConnectTimeout.Text = ""
        nudRepsonseTimeout.Text = ""
        nudComPort.Value = 0
        cmbSecureDevices.Text = ""
        cmbPadTypes.Text = ""
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
        ImgChk3.Visible = False
        ImgUnChk3.Visible = True
    End Sub

    ''' <summary>
    ''' Deletes the settings row whose UserID, password and merchant ID all equal the values on
    ''' screen; if any of the three differs, nothing is deleted. The user is removed from the list
    ''' only when at least one row was deleted and the user box is not blank. The settings fields
    ''' are cleared in every case.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim CN As SQLiteConnection
        Dim CMD As SQLiteCommand

        OpenMercuryPay()
        CN = New SQLiteConnection(SQLConnectionString)
        CMD = New SQLiteCommand(SqlCommandString, CN)
        CN.Open()

        ' first page

        Dim commandDelete = New SQLiteCommand("DELETE FROM " + TableString + " WHERE UserID = @UserID And password = @password And MerchantID = @MerchantID", CN)
        ' UserID and merchant ID are trimmed and the password is compared as typed, which matches
        ' how Button5 stores them.
        commandDelete.Parameters.AddWithValue("@UserID", Trim(Combo1.Text))
        commandDelete.Parameters.AddWithValue("@password", TextBox1.Text)
        commandDelete.Parameters.AddWithValue("@MerchantID", Trim(cmbMerchantIDs.Text))
        Dim RowsDeleted As Integer = commandDelete.ExecuteNonQuery()
        CN.Close()

        If RowsDeleted > 0 AndAlso Trim(Combo1.Text) <> "" Then

            ' The For bound is fixed when the loop starts. After RemoveAt shortens the list, x is
            ' set to the count so the loop ends at the next step instead of reading past the end.
            ' Only the first entry equal to Combo1.Text is removed.
            For x As Integer = 0 To Combo1.Items.Count - 1
                If GetItemString(Combo1, x) = Combo1.Text Then
                    Combo1.Items.RemoveAt(x)
                    x = Combo1.Items.Count()
                End If
            Next

            Combo1.Text = ""

        End If

        TextBox1.Text = ""
        cmbMerchantIDs.Text = ""


        txtNETePayHostList.Text = ""
        txtGIFTePayHostList.Text = ""
        nudConnectTimeout.Text = ""
        nudRepsonseTimeout.Text = ""
        nudComPort.Value = 0
        cmbSecureDevices.Text = ""
        cmbPadTypes.Text = ""
        ImgChk2.Visible = False
        ImgUnChk2.Visible = True
        ImgChk3.Visible = False
        ImgUnChk3.Visible = True
    End Sub

    ''' <summary>
    ''' Voids an earlier credit sale by its record number. The reference box must hold a credit sale
    ''' summary. It is split into the record number, the reference number and the text before the
    ''' reference, and these are sent with the VoidSaleByRecordNo code to the txtNETePayHostList
    ''' hosts. An approval closes the form, and the reply is logged like any other.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Button9.Top = Me.Button9.Top + 1
        Pause(0.04)
        Me.Button9.Top = Me.Button9.Top - 1

        ' stuff outside the grpDataUS panel
        Dim merchantID As String = Trim(cmbMerchantIDs.Text)
        Dim operatorID As String = Trim(Combo1.Text)
        Dim amount As String = Trim(TextAmount.Text)
        Dim invoice As String = Trim(Text3.Text)
        Dim employee As String = Trim(Text2.Text)

        ' The reference must contain "Rec#:", with "Ref#:" before it; otherwise the operator is
        ' told and nothing is sent. For "CC:****1234 Auth:A1 Ref#:55 Rec#:9", splitting on "Rec#:"
        ' leaves "9" as the second part, which becomes RecordNo.
        Dim a = Split(txtRefNum.Text, "Rec#:")
        If UBound(a) < 1 OrElse InStr(a(0), "Ref#:") = 0 Then
            MsgBox("Please enter a credit card reference with a Ref# and Rec# first!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If
        Dim RecordNo As String = a(1)
        a = Split(txtRefNum.Text, "Ref#:")
        ' Splitting the example on "Ref#:" leaves "55 Rec#:9", which is nine characters. Removing
        ' the one-character record number and the six characters of " Rec#:" keeps the first two,
        ' so RefNo is "55".
        Dim RefNo As String = Microsoft.VisualBasic.Left(a(1), Len(a(1)) - Len(RecordNo) - 6)
        ' The 12 is the two six-character markers " Ref#:" and " Rec#:". Taking away both markers
        ' and both numbers from the full length leaves everything before " Ref#:". In the example
        ' that is the 19 characters "CC:****1234 Auth:A1", which are sent as AuthCode.
        Dim AuthCode As String = Microsoft.VisualBasic.Left(txtRefNum.Text, Len(txtRefNum.Text) - Len(RefNo) - Len(RecordNo) - 12)
        InstantiatePDCX()
        Initialize()

        ' Build request XML
        Dim initRequestElements As New Dictionary(Of String, Object)
        initRequestElements.Add("TranType", "Credit")
        initRequestElements.Add("TranCode", "VoidSaleByRecordNo")
        initRequestElements.Add("MerchantID", GetMerchantID())
        ' InvoiceNo still comes from the invoice box, but RefNo and RecordNo come from the parsed
        ' reference rather than from the invoice.
        initRequestElements.Add("InvoiceNo", Text3.Text)
        initRequestElements.Add("RefNo", RefNo)
        initRequestElements.Add("Frequency", "OneTime")
        initRequestElements.Add("RecordNo", RecordNo)
        initRequestElements.Add("SecureDevice", cmbSecureDevices.Text)
        initRequestElements.Add("ComPort", nudComPort.Value)
        Dim amountElements As New Dictionary(Of String, Object)
        amountElements.Add("Purchase", TextAmount.Text)
        initRequestElements.Add("Amount", amountElements)
        Dim accountElements As New Dictionary(Of String, Object)
        accountElements.Add("AcctNo", GetAcctNo())
        initRequestElements.Add("Account", accountElements)
        ' The auth text travels in its own TranInfo group, built the same way as the Amount and
        ' Account groups.
        Dim TranInfoElements As New Dictionary(Of String, Object)
        TranInfoElements.Add("AuthCode", AuthCode)
        initRequestElements.Add("TranInfo", TranInfoElements)
        initRequestElements.Add("OperatorID", Text2.Text)
        initRequestElements.Add("Memo", memo)

        Dim request As String = XMLHelper.BuildXMLRequest(initRequestElements, "Transaction").ToString()
        Dim strresp As String = ProcessTransaction(request, txtNETePayHostList.Text)

        ' Parse XML response 
        If Not String.IsNullOrEmpty(strresp) Then
            Dim htResp As Dictionary(Of String, String) = XMLHelper.ParseXMLResponse(strresp)

            ' return Response
            Dim responseBuff As New Text.StringBuilder()

            For Each kvp As KeyValuePair(Of [String], [String]) In htResp
                responseBuff.AppendFormat("{0}: {1}{2}", kvp.Key, kvp.Value, Environment.NewLine)
            Next

            MsgBox(responseBuff.ToString(), MsgBoxStyle.Information, htResp("CmdStatus"))

            ' A void that is approved only closes the form; it leaves the shared payment text and
            ' charge flags untouched.
            If htResp.ContainsKey("CmdStatus") AndAlso (htResp("CmdStatus") = "Approved" Or htResp("CmdStatus") = "Success") Then
                Dispose()
            End If

            ' save to database
            Dim CommandResult As String
            Dim Last4Digits As String
            Dim Approval As String
            Dim AccountType As String
            Dim TransactionType As String
            Dim ErrorMessage As String

            If htResp.ContainsKey("CmdStatus") Then
                CommandResult = htResp("CmdStatus")
            End If
            If htResp.ContainsKey("AcctNo") Then
                Last4Digits = Microsoft.VisualBasic.Right(htResp("AcctNo"), 4)
            End If
            If htResp.ContainsKey("AuthCode") Then
                Approval = htResp("AuthCode")
            End If
            If htResp.ContainsKey("CardType") Then
                AccountType = htResp("CardType")
            End If
            If htResp.ContainsKey("TranCode") Then
                TransactionType = htResp("TranCode")
            End If
            If htResp.ContainsKey("TextResponse") Then
                ErrorMessage = htResp("TextResponse")
            End If

            OpenCCTransactionLog()
            Dim oConnection As New SQLiteConnection(SQLConnectionString)
            Dim mySQL As New SQLiteCommand(SqlCommandString, oConnection)
            oConnection.Open()
            mySQL = New SQLiteCommand("INSERT INTO " + TableString + " (DT, Integration, MerchantID, UserID, Amount, Invoice, Employee, Last4Digits, Approval, PaymentType, TransactionType, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Employee, @Last4Digits, @Approval, @AccountType, @TransactionType, @ErrorCode, @ErrorMessage)", oConnection)
            mySQL.Parameters.AddWithValue("@DT", DateTime.Now)
            mySQL.Parameters.AddWithValue("@Integration", "MercuryPay")
            mySQL.Parameters.AddWithValue("@MerchantID", merchantID)
            mySQL.Parameters.AddWithValue("@UserID", operatorID)
            mySQL.Parameters.AddWithValue("@Amount", amount)
            mySQL.Parameters.AddWithValue("@Invoice", invoice)
            mySQL.Parameters.AddWithValue("@Employee", employee)
            mySQL.Parameters.AddWithValue("@Last4Digits", Last4Digits)
            mySQL.Parameters.AddWithValue("@Approval", Approval)
            mySQL.Parameters.AddWithValue("@AccountType", AccountType)
            mySQL.Parameters.AddWithValue("@TransactionType", TransactionType)
            mySQL.Parameters.AddWithValue("@ErrorCode", CommandResult)
            mySQL.Parameters.AddWithValue("@ErrorMessage", ErrorMessage)
            mySQL.ExecuteNonQuery()
            oConnection.Close()
        End If
        Cursor.Current = Cursors.Default
    End Sub

End Class
