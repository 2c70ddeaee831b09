Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Windows form that holds the card-processing settings for each user in a SQLite table and runs
''' charge, void and credit-return requests through the SIM.Charge object. Every request writes a
''' row to a transaction log. A charge is allowed only when CheckMID accepts the activation value
''' stored for the selected user.
''' </summary>
Friend Class PCCharge

    Dim RCSThread As Threading.Thread

    ''' <summary>
    ''' One engine instance is shared by all three transaction handlers. Each handler sets every
    ''' property the request needs and calls SIM.ClearProps afterwards, so values from one request
    ''' are reset before the next one is configured.
    ''' </summary>
    Public WithEvents SIM As New SIM.Charge
    Dim Card As String
    Dim ExpDate As String
    Dim Member As String

    ''' <summary>
    ''' The defaults for IP address, port and swipe timeout are overwritten by the first stored user
    ''' row, if there is one. After the settings, the amount and invoice fields are filled from the
    ''' global sale state unless a refund was requested.
    ''' </summary>
    Private Sub PCCharge_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CenterForm(Me) 'CenterForm
        ' The USB reader is switched on before the device list is read, and the combo's text is
        ' then cleared so no device appears chosen until a stored row or the user picks one.
        SIM.UseUSBCardReader = True
        cboUSBDevices.DataSource = SIM.GetUSBDeviceList
        cboUSBDevices.Text = ""
        txtMXIPaddress.Text = "127.0.0.1"
        txtMXPort.Text = "31419"
        txtSwipeTimeout.Text = "120"
        ' Every database access in this form first calls OpenPCCharge or OpenCCTransactionLog and
        ' then builds its connection and command from the shared SQLConnectionString,
        ' SqlCommandString and TableString, so that call has to come first.
        OpenPCCharge()
        'Open Users from Database
        Dim conn As New SQLiteConnection(SQLConnectionString) 'ON IT'S OWN
        Dim cmd As New SQLiteCommand(SqlCommandString, conn)

        conn.Open()

        Dim iData As SQLiteDataReader

        iData = cmd.ExecuteReader

        ' BeginUpdate/EndUpdate hold off repainting while the user list is rebuilt, and
        ' Items.Clear makes sure a reload does not duplicate entries.
        Combo1.BeginUpdate()
        Combo1.Text = ""
        Combo1.Focus()
        Combo1.Items.Clear()

        Do While iData.Read
            ' Combo1.Text starts empty, so only the first row read fills the settings fields, and
            ' later rows only add their UserID to the list. If the first row's UserID trims to
            ' empty, the next row fills the fields again.
            If Trim$(Combo1.Text) = "" Then
                Combo1.Text = Trim$(iData("UserID").ToString)
                TextBox1.Text = Trim$(iData("password").ToString)
                txtMXIPaddress.Text = iData("IPaddress").ToString
                txtMXPort.Text = iData("port").ToString
                cboProc.Text = iData("processor").ToString
                txtMerchant.Text = iData("merchantnum").ToString
                TextBox2.Text = iData("activated").ToString
                txtSwipeTimeout.Text = iData("swipetimeout").ToString
                cboUSBDevices.Text = iData("usbdevice").ToString
            End If
            Combo1.Items.Add(Trim$(iData("UserID").ToString))
        Loop

        Combo1.EndUpdate()

        iData.Close()
        conn.Close()
        ' In refund mode the amount and invoice are left for the user to type. The flag is reset
        ' at the end of the load so the next opening defaults to a sale.
        If Refund = False Then
            If salesperson = "" Then salesperson = "none"

            ' In a split payment the charge1, charge2 and charge3 flags pick which part amount to
            ' show. The first flag still True wins, and the third amount is shown when neither of
            ' the first two is set.
            If Strings.Left(payment, 8) = "Multiple" Then
                If charge1 Then
                    TextAmount.Text = Form50Text1
                Else
                    If charge2 Then
                        TextAmount.Text = Form50Text2
                    Else
                        TextAmount.Text = Form50Text3
                    End If
                End If
            Else
                amtcol = Form1.Text5.Text
                ' A single payment takes the total from the main form and formats it with
                ' Decimals1 digits after the decimal point.
                TextAmount.Text = FormatNumber(amtcol, Decimals1)
            End If
            Text3.Text = invoiceid
        End If
        Refund = False 'Reset
        TextAmount.Focus()
    End Sub
    Private Sub cboUSBDevices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUSBDevices.SelectedIndexChanged
        ' The selected list position becomes the device index the engine reads from.
        SIM.USBDeviceIndex = cboUSBDevices.SelectedIndex
        SIM.UseUSBCardReader = True
    End Sub
    ''' <summary>
    ''' Runs a sale through the engine and then logs it. The trimmed field values are copied first
    ''' so the log row records what was on screen when the request was sent.
    ''' </summary>
    Private Sub Button17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button17.Click 'Charge
        Dim swmid As String
        Dim liname As String
        Dim MainAmt As String
        Dim NTInvoice As String

        swmid = Trim$(txtMerchant.Text)
        liname = Trim$(Combo1.Text)
        MainAmt = Trim$(TextAmount.Text)
        NTInvoice = Trim$(Text3.Text)
        ' CheckMID reads and may update the settings table and decides whether charging is allowed
        ' at all. When it returns False, the integration-fee message and payment form are shown
        ' instead.
        If CheckMID() Then
            Label5.Visible = True
            ' Moving the button down one pixel and back after a short pause gives a visual press
            ' effect. The same pattern appears in the other button handlers.
            Button17.Top = Button17.Top + 1
            Pause(0.04)
            Button17.Top = Button17.Top - 1
            ' All eight settings fields must be non-blank after trimming, or no request is built
            ' and nothing is logged.
            If Trim$(TextBox1.Text) <> "" And Trim$(txtMXIPaddress.Text) <> "" And Trim$(Combo1.Text) <> "" And Trim$(txtMXPort.Text) <> "" And Trim$(cboProc.Text) <> "" And Trim$(txtMerchant.Text) <> "" And Trim$(txtSwipeTimeout.Text) <> "" And Trim$(cboUSBDevices.Text) <> "" Then
                SIM.PaymentEngine = SIM.PaymentSoftware.PCCharge
                SIM.MerchantNumber = txtMerchant.Text
                SIM.Processor = cboProc.Text
                ' The engine user ID is built as "User1|" followed by the user name and password.
                ' For example, user "clerk" with password "pw" gives "User1|clerk|pw".
                SIM.UserID = "User1|" & Combo1.Text & "|" & TextBox1.Text
                SIM.IPAddress = txtMXIPaddress.Text
                SIM.Port = txtMXPort.Text
                SIM.SSL = False
                SIM.CommMethod = SIM.CommType.TCPIP
                SIM.Amount = TextAmount.Text
                SIM.Ticket = Text3.Text
                SIM.Action = SIM.Command.Charge
                SIM.Timeout = "60"
                SIM.SwipeTimeout = txtSwipeTimeout.Text
                SIM.LoggingLevel = "3"
                SIM.MaxLogSize = "3"
                ' Process returning False means the request itself failed, and the engine's error
                ' code and description are shown. Returning True with a result other than CAPTURED
                ' or APPROVED (compared after trimming and upper-casing) is reported as a decline.
                If SIM.Process() Then
                    If Trim$(UCase(SIM.GetResult())) = "CAPTURED" Or Trim$(UCase(SIM.GetResult())) = "APPROVED" Then
                        MsgBox("Authorization Code: " & SIM.GetAuthCode() & vbNewLine & "Reference Number: " & SIM.GetReference(), MsgBoxStyle.OkOnly, SIM.GetResult())
                        If Strings.Left(payment, 8) <> "Multiple" Then
                            ' For a single payment the method text becomes, for a card ending
                            ' 4321, "CC:****4321 AuthCode:<code> TroutD:<id>". The form is then
                            ' disposed and the customer step follows.
                            payment = "CC:****" & Strings.Right(SIM.GetCard, 4) & " AuthCode:" & SIM.GetAuthCode() & " TroutD:" & SIM.GetTroutD()
                            Dispose()
                            CustomerInfo()
                        Else
                            ' "Multiple: " is 10 characters, so Mid$ from position 11 keeps every
                            ' earlier entry and the newest card is put in front of them. Text of
                            ' 11 characters or fewer is replaced by a fresh entry.
                            If Len(payment) > 11 Then
                                payment = "Multiple: CC:" & Strings.Right(SIM.GetCard, 4) & " AuthCode:" & SIM.GetAuthCode() & " " & Mid$(payment, 11, Len(payment) - 10)
                            Else
                                payment = "Multiple: CC:" & Strings.Right(SIM.GetCard, 4) & " AuthCode:" & SIM.GetAuthCode() & " "
                            End If
                            ' The flag of the part just paid is cleared in the same order the load
                            ' handler reads the flags. chargeit then goes on to the next part of
                            ' the split payment.
                            If charge1 Then 'Multiple Pay
                                charge1 = False
                            Else
                                If charge2 Then
                                    charge2 = False
                                Else
                                    charge3 = False
                                End If
                            End If
                            Dispose()
                            chargeit()
                        End If
                    Else
                        MsgBox("Error Details: " & SIM.GetAuthCode(), MsgBoxStyle.Critical, SIM.GetResult())
                    End If
                Else
                    MsgBox(SIM.ErrorCode & ": " & SIM.ErrorDescription)
                End If

                'Log Transactions
                OpenCCTransactionLog()
                ' The log row is written for every outcome, approved, declined or failed, and it
                ' is written even after Dispose above, because the handler keeps running. The
                ' table name is joined into the SQL text, while all the values are passed as
                ' parameters.
                Dim conn As New SQLiteConnection(SQLConnectionString)
                Dim cmd As New SQLiteCommand(SqlCommandString, conn)
                conn.Open()
                cmd = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Last4Digits, Approval, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Last4Digits, @Approval, @ErrorCode, @ErrorMessage)", conn)
                cmd.Parameters.AddWithValue("@DT", Date.Now())
                cmd.Parameters.AddWithValue("@Integration", "PCCharge")
                cmd.Parameters.AddWithValue("@MerchantID", swmid)
                cmd.Parameters.AddWithValue("@UserID", liname)
                cmd.Parameters.AddWithValue("@Amount", MainAmt)
                cmd.Parameters.AddWithValue("@Invoice", NTInvoice)
                ' Only the last four characters of the card number returned by the engine are kept
                ' in the log.
                cmd.Parameters.AddWithValue("@Last4Digits", Strings.Right(SIM.GetCard, 4))
                cmd.Parameters.AddWithValue("@Approval", "AuthCode:" & SIM.GetAuthCode() & " TroutD:" & SIM.GetTroutD())
                ' The result and auth code are joined with "; " so a declined row still records
                ' the reason the engine gave.
                cmd.Parameters.AddWithValue("@ErrorCode", SIM.GetResult() & "; " & SIM.GetAuthCode())
                cmd.Parameters.AddWithValue("@ErrorMessage", SIM.ErrorDescription)

                cmd.ExecuteNonQuery()

                conn.Close()
                'END Log Transactions

                SIM.ClearProps()
            Else
                MsgBox("Please fill out all of the fields first!" & vbNewLine & "Do not leave any empty fields on this screen.", MsgBoxStyle.Critical, "Error")
            End If
        Else 'If the customer did not pay the isntegration fee
            MsgBox("You need to pay the integration fee," & vbNewLine & "before you can use the PCCharge integration to this software!", MsgBoxStyle.Information, "Information")
            ' The payment form is shown without a dialog, so the user can still come back to this
            ' form.
            With PayPalPayment 'Open it now
                .Show()
                .Activate()
            End With
        End If
        ' The "processing" label is hidden on every path, including validation failures.
        Label5.Visible = False
    End Sub
    ''' <summary>
    ''' If the charge button is visible, the form is working as part of a sale. In that case every
    ''' form except the main one is closed, the split amounts are reset, and the main form is shown
    ''' again. Otherwise only this form is closed.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Button22.Top = Button22.Top + 1
        Pause(0.04)
        Button22.Top = Button22.Top - 1
        If Button17.Visible = True Then
            CloseAllFormsBut1()
            MultiPayAmnts = "" 'Reset
            Form1.Show()
            Form1.Activate()
        Else
            Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Sends a void for the transaction whose TroutD is in txtTroutD. No amount is sent to the
    ''' engine, but the on-screen amount is still logged, and the log marks the row with Approval
    ''' "Void".
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1
        Dim CrInvoice As String, CrAmount As String, CrMerchant As String, CrUser As String
        CrMerchant = Trim$(txtMerchant.Text)
        CrUser = Trim$(Combo1.Text)
        CrAmount = Trim$(TextAmount.Text)
        CrInvoice = Trim$(Text3.Text)

        SIM.PaymentEngine = SIM.PaymentSoftware.PCCharge
        SIM.MerchantNumber = txtMerchant.Text
        SIM.Processor = cboProc.Text
        SIM.UserID = "User1|" & Combo1.Text & "|" & TextBox1.Text
        SIM.IPAddress = txtMXIPaddress.Text
        SIM.Port = txtMXPort.Text
        SIM.SSL = False
        SIM.CommMethod = SIM.CommType.TCPIP
        SIM.TroutD = txtTroutD.Text
        SIM.Action = SIM.Command.CreditVoid
        SIM.Timeout = "60"
        SIM.LoggingLevel = "3"
        SIM.MaxLogSize = "3"
        ' On success the result, result code, response text, auth code and reference are shown,
        ' each on its own line.
        If SIM.Process() Then
            MsgBox(SIM.GetResult() & vbNewLine & SIM.GetResultCode() & vbNewLine & SIM.GetResponseText() & vbNewLine & SIM.GetAuthCode() & vbNewLine & SIM.GetReference())
        Else
            MsgBox(SIM.ErrorCode & ": " & SIM.ErrorDescription)
        End If

        'Log Transactions
        OpenCCTransactionLog()
        ' The log row is written whether the void succeeded or failed, in the same format the
        ' charge uses.
        Dim conn As New SQLiteConnection(SQLConnectionString)
        Dim cmd As New SQLiteCommand(SqlCommandString, conn)
        conn.Open()
        cmd = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Last4Digits, Approval, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Last4Digits, @Approval, @ErrorCode, @ErrorMessage)", conn)
        cmd.Parameters.AddWithValue("@DT", Date.Now())
        cmd.Parameters.AddWithValue("@Integration", "PCCharge")
        cmd.Parameters.AddWithValue("@MerchantID", CrMerchant)
        cmd.Parameters.AddWithValue("@UserID", CrUser)
        cmd.Parameters.AddWithValue("@Amount", CrAmount)
        cmd.Parameters.AddWithValue("@Invoice", CrInvoice)
        cmd.Parameters.AddWithValue("@Last4Digits", Strings.Right(SIM.GetCard, 4))
        cmd.Parameters.AddWithValue("@Approval", "Void")
        cmd.Parameters.AddWithValue("@ErrorCode", SIM.GetResult() & "; " & SIM.GetAuthCode())
        cmd.Parameters.AddWithValue("@ErrorMessage", SIM.ErrorDescription)

        cmd.ExecuteNonQuery()

        conn.Close()

        'END Log Transactions

        SIM.ClearProps()
    End Sub
    ''' <summary>
    ''' Sends a credit return for the TroutD in txtTroutD. Unlike the void, it includes the amount,
    ''' and it is logged with Approval "Credit Return".
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1
        Dim CrInvoice As String, CrAmount As String, CrMerchant As String, CrUser As String
        CrMerchant = Trim$(txtMerchant.Text)
        CrUser = Trim$(Combo1.Text)
        CrAmount = Trim$(TextAmount.Text)
        CrInvoice = Trim$(Text3.Text)

        SIM.PaymentEngine = SIM.PaymentSoftware.PCCharge
        SIM.MerchantNumber = txtMerchant.Text
        SIM.Processor = cboProc.Text
        SIM.UserID = "User1|" & Combo1.Text & "|" & TextBox1.Text
        SIM.IPAddress = txtMXIPaddress.Text
        SIM.Port = txtMXPort.Text
        SIM.SSL = False
        SIM.CommMethod = SIM.CommType.TCPIP
        SIM.TroutD = txtTroutD.Text
        SIM.Amount = TextAmount.Text
        SIM.Action = SIM.Command.CreditReturn
        SIM.Timeout = "60"
        SIM.LoggingLevel = "3"
        SIM.MaxLogSize = "3"
        ' On success the same five response values as the void are shown.
        If SIM.Process() Then
            MsgBox(SIM.GetResult() & vbNewLine & SIM.GetResultCode() & vbNewLine & SIM.GetResponseText() & vbNewLine & SIM.GetAuthCode() & vbNewLine & SIM.GetReference())
        Else
            MsgBox(SIM.ErrorCode & ": " & SIM.ErrorDescription)
        End If

        'Log Transactions
        OpenCCTransactionLog()
        ' The log row is written for every outcome of the return.
        Dim conn As New SQLiteConnection(SQLConnectionString)
        Dim cmd As New SQLiteCommand(SqlCommandString, conn)
        conn.Open()
        cmd = New SQLiteCommand("INSERT INTO " & TableString & " (DT, Integration, MerchantID, UserID, Amount, Invoice, Last4Digits, Approval, ErrorCode, ErrorMessage) VALUES (@DT, @Integration, @MerchantID, @UserID, @Amount, @Invoice, @Last4Digits, @Approval, @ErrorCode, @ErrorMessage)", conn)
        cmd.Parameters.AddWithValue("@DT", Date.Now())
        cmd.Parameters.AddWithValue("@Integration", "PCCharge")
        cmd.Parameters.AddWithValue("@MerchantID", CrMerchant)
        cmd.Parameters.AddWithValue("@UserID", CrUser)
        cmd.Parameters.AddWithValue("@Amount", CrAmount)
        cmd.Parameters.AddWithValue("@Invoice", CrInvoice)
        cmd.Parameters.AddWithValue("@Last4Digits", Strings.Right(SIM.GetCard, 4))
        cmd.Parameters.AddWithValue("@Approval", "Credit Return")
        cmd.Parameters.AddWithValue("@ErrorCode", SIM.GetResult() & "; " & SIM.GetAuthCode())
        cmd.Parameters.AddWithValue("@ErrorMessage", SIM.ErrorDescription)

        cmd.ExecuteNonQuery()

        conn.Close()
        'END Log Transactions
        SIM.ClearProps()
    End Sub
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1
        ' This form is disposed before the processor chooser opens as a modal dialog.
        Dispose()
        With ChangeProcessor
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' Saves the current settings, updating the stored row for this user or adding a new one. As
    ''' with a charge, all eight fields are required.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim AlreadyExists As Boolean
        Dim ExistingID As String = ""

        If Trim$(TextBox1.Text) <> "" And Trim$(txtMXIPaddress.Text) <> "" And Trim$(Combo1.Text) <> "" And Trim$(txtMXPort.Text) <> "" And Trim$(cboProc.Text) <> "" And Trim$(txtMerchant.Text) <> "" And Trim$(txtSwipeTimeout.Text) <> "" And Trim$(cboUSBDevices.Text) <> "" Then
            'save info
            OpenPCCharge()


            Dim conn As New SQLiteConnection(SQLConnectionString) 'ON IT'S OWN
            Dim cmd As New SQLiteCommand(SqlCommandString, conn)

            conn.Open()

            Dim iData As SQLiteDataReader
            iData = cmd.ExecuteReader

            Do While iData.Read
                ' UserIDs are compared without regard to case after trimming. ExistingID keeps the
                ' stored spelling so the UPDATE below matches that exact row. For example, typing
                ' "admin" when "Admin" is stored updates the "Admin" row. If more than one row
                ' matches, the last one read is used.
                If Trim$(UCase(Combo1.Text)) = Trim$(UCase(iData("UserID").ToString)) Then
                    AlreadyExists = True
                    ExistingID = iData("UserID").ToString
                End If
            Loop

            iData.Close()

            ' A new user is also added to the drop-down list. An updated user is already in the
            ' list.
            If AlreadyExists = False Then
                'userid does not exist
                cmd = New SQLiteCommand("INSERT INTO " & TableString & " (UserID,[password],IPaddress,port,processor,MerchantNum,swipetimeout,usbdevice, activated) VALUES (@UserID, @password, @IPaddress, @port, @processor, @MerchantNum, @swipetimeout, @usbdevice, @activated)", conn)
                cmd.Parameters.AddWithValue("@UserID", Trim$(Combo1.Text))
                cmd.Parameters.AddWithValue("@password", Trim$(TextBox1.Text))
                cmd.Parameters.AddWithValue("@IPaddress", Trim$(txtMXIPaddress.Text))
                cmd.Parameters.AddWithValue("@port", Trim$(txtMXPort.Text))
                cmd.Parameters.AddWithValue("@processor", Trim$(cboProc.Text))
                cmd.Parameters.AddWithValue("@MerchantNum", Trim$(txtMerchant.Text))
                cmd.Parameters.AddWithValue("@swipetimeout", Trim$(txtSwipeTimeout.Text))
                cmd.Parameters.AddWithValue("@usbdevice", Trim$(cboUSBDevices.Text))
                ' The activation value is saved together with the other settings, so CheckMID
                ' later reads it for this user.
                cmd.Parameters.AddWithValue("@activated", Trim$(TextBox2.Text))
                cmd.ExecuteNonQuery()
                MsgBox("Operation Completed!", MsgBoxStyle.Information, "Done")
                Combo1.Items.Add(Trim$(Combo1.Text))
            Else 'userid exist, update instead
                ' The UserID itself is not changed, so a user saved with different casing keeps
                ' its stored spelling.
                cmd = New SQLiteCommand("UPDATE " & TableString & " SET password = @password, IPaddress = @IPaddress, port = @port ,processor = @processor ,MerchantNum = @MerchantNum, swipetimeout = @swipetimeout, usbdevice = @usbdevice, activated = @activated WHERE UserID = @UserID", conn)
                cmd.Parameters.AddWithValue("@password", Trim$(TextBox1.Text))
                cmd.Parameters.AddWithValue("@IPaddress", Trim$(txtMXIPaddress.Text))
                cmd.Parameters.AddWithValue("@port", Trim$(txtMXPort.Text))
                cmd.Parameters.AddWithValue("@processor", Trim$(cboProc.Text))
                cmd.Parameters.AddWithValue("@MerchantNum", Trim$(txtMerchant.Text))
                cmd.Parameters.AddWithValue("@swipetimeout", Trim$(txtSwipeTimeout.Text))
                cmd.Parameters.AddWithValue("@usbdevice", Trim$(cboUSBDevices.Text))
                cmd.Parameters.AddWithValue("@activated", Trim$(TextBox2.Text))
                cmd.Parameters.AddWithValue("@UserID", ExistingID)
                cmd.ExecuteNonQuery()
                MsgBox("Operation Completed!", MsgBoxStyle.Information, "Done")
            End If

            iData.Close()

            conn.Close()

        Else
            MsgBox("Please fill out all of the fields first!" & vbNewLine & "Do not leave any empty fields on this screen.", MsgBoxStyle.Critical, "Error")
        End If

    End Sub
    ''' <summary>
    ''' Clears only the settings fields. The amount, invoice and TroutD fields are left as they are.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        'clear all fields
        Combo1.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        txtMXIPaddress.Text = ""
        txtMXPort.Text = ""
        cboProc.Text = ""
        txtMerchant.Text = ""
        txtSwipeTimeout.Text = ""
        cboUSBDevices.Text = ""
    End Sub
    ''' <summary>
    ''' Deletes the stored row whose UserID and password both match the trimmed fields. Unlike the
    ''' lookups in this form, this match is done by SQLite equality, which compares text with case
    ''' sensitivity by default.
    ''' </summary>
    Private Sub Command18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Command18.Click
        'open database and remove this coordinates
        Call OpenPCCharge()
        Dim conn As New SQLiteConnection(SQLConnectionString) 'ON IT'S OWN
        Dim cmd As New SQLiteCommand(SqlCommandString, conn)
        conn.Open()
        cmd = New SQLiteCommand("DELETE FROM " & TableString & " WHERE UserID = @UserID And password = @password", conn)
        cmd.Parameters.AddWithValue("@UserID", Trim$(Combo1.Text))
        cmd.Parameters.AddWithValue("@password", Trim$(TextBox1.Text))
        Dim RowsDeleted As Integer = cmd.ExecuteNonQuery()
        conn.Close()

        ' The list entry is removed only if a row was actually deleted. The first entry whose text
        ' equals the combo text exactly is the one removed.
        If RowsDeleted > 0 AndAlso Trim$(Combo1.Text) <> "" Then
            Dim i As Integer
            For i = 0 To Combo1.Items.Count - 1
                If VB6.GetItemString(Combo1, i) = Combo1.Text Then
                    Combo1.Items.RemoveAt(i)
                    ' Setting the counter to Count ends the For loop after the first removal, so
                    ' the shifted indexes are never visited.
                    i = Combo1.Items.Count
                End If
            Next i
            Combo1.Text = ""
        End If
        ' The password field is cleared whether or not anything was deleted.
        TextBox1.Text = ""
    End Sub
    ''' <summary>
    ''' Loads the stored settings of the chosen user. Matching ignores case, and if several rows
    ''' match, the last one read wins. If no row matches, the fields keep their current values.
    ''' </summary>
    Private Sub Combo1_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectedValueChanged
        OpenPCCharge()
        Dim conn As New SQLiteConnection(SQLConnectionString) 'ON IT'S OWN
        Dim cmd As New SQLiteCommand(SqlCommandString, conn)
        conn.Open()

        Dim iData As SQLiteDataReader

        iData = cmd.ExecuteReader

        Do While iData.Read
            If Trim$(UCase(Combo1.Text)) = Trim$(UCase(iData("userID").ToString)) Then
                TextBox1.Text = Trim$(iData("password").ToString)
                txtMXIPaddress.Text = iData("IPaddress").ToString
                txtMXPort.Text = iData("port").ToString
                cboProc.Text = iData("processor").ToString
                txtMerchant.Text = iData("merchantnum").ToString
                TextBox2.Text = iData("activated").ToString
                txtSwipeTimeout.Text = iData("swipetimeout").ToString
                cboUSBDevices.Text = iData("usbdevice").ToString
            End If
        Loop

        iData.Close()

        conn.Close()
    End Sub
    'Function to check if the ActivationKey is valid
    Private Function CheckMID() As Boolean
        ' Looks up the activation value stored for the current user (the last matching row if
        ' there are several) and compares it with keys computed from the digits of the merchant
        ' number. It returns True for an exact match with the first key, or for a "*"-separated
        ' value that passes the date checks below. On every other path it returns False.
        OpenPCCharge() 'declared on main
        Dim conn As New SQLiteConnection(SQLConnectionString) 'ON IT'S OWN
        Dim cmd As New SQLiteCommand(SqlCommandString, conn)
        conn.Open()
        Dim iData As SQLiteDataReader
        iData = cmd.ExecuteReader
        Dim whatIsIt As String = ""
        Do While iData.Read
            If Trim$(UCase(Combo1.Text)) = Trim$(UCase(iData("userID").ToString)) Then
                whatIsIt = Trim$(iData("activated").ToString)  'input key
            End If
        Loop
        iData.Close()
        conn.Close()

        ' Only the digit characters of the merchant number are kept, in order, and are then
        ' reversed before the arithmetic.
        Dim StrOrgKey As String = Trim$(txtMerchant.Text), x1 As Short, x2, x3 As String
        For x1 = 1 To Len(StrOrgKey)
            If IsNumeric(Mid$(StrOrgKey, x1, 1)) Then
                x2 = x2 + Mid$(StrOrgKey, x1, 1)
            End If
        Next x1
        For x1 = Len(x2) To 1 Step -1
            x3 = x3 + Mid$(x2, x1, 1)
        Next x1

        ' The reversed digits are converted to a number, the fixed arithmetic is applied, and the
        ' result is turned back into text.
        Dim todaybooks As String = (x3 + 2564) / 33.865 * 2.56

        ' The text is cut to 12 characters, reversed, and stripped of every non-digit, such as the
        ' decimal separator, to give the expected key.
        If Len(todaybooks) > 12 Then
            todaybooks = Strings.Left(todaybooks, 12)
        End If

        Dim DecKey As String 'make Decreption
        For x1 = Len(todaybooks) To 1 Step -1
            DecKey = DecKey + Mid$(todaybooks, x1, 1)
        Next x1

        Dim TheKeyExp As String
        For x1 = 1 To Len(DecKey)
            If IsNumeric(Mid$(DecKey, x1, 1)) Then
                TheKeyExp = TheKeyExp & Mid$(DecKey, x1, 1)
            End If
        Next x1

        ' When the user has no stored activation value but one has been typed in, the typed value
        ' is used and saved to every row with the same merchant number, not only to this user's
        ' row.
        If Trim$(whatIsIt) = "" And Trim$(TextBox2.Text) <> "" Then
            'Update Database
            whatIsIt = TextBox2.Text

            OpenPCCharge() 'declared on main
            conn = New SQLiteConnection(SQLConnectionString)
            cmd = New SQLiteCommand(SqlCommandString, conn)
            conn.Open()
            cmd = New SQLiteCommand("UPDATE " & TableString & " SET activated = @activated WHERE MerchantNum = @MerchantNum", conn)
            cmd.Parameters.AddWithValue("@activated", Trim$(TextBox2.Text))
            cmd.Parameters.AddWithValue("@MerchantNum", Trim$(txtMerchant.Text))
            cmd.ExecuteNonQuery()
            conn.Close()
        End If

        If Trim$(whatIsIt) <> "" Then 'OK Let's Work On It
            ' An exact match with the first computed key grants use without any expiry.
            If Trim$(TheKeyExp) = Trim$(whatIsIt) Then
                CheckMID = True
            Else
                Dim dataSplit = Split(whatIsIt, "*")
                ' A value that is not the exact key must contain "*". Otherwise the
                ' invalid-password message is shown and the result stays False.
                If Trim$(whatIsIt) = "" Or whatIsIt.Contains("*") = False Then
                    MsgBox("Invalid Integration Password!", MsgBoxStyle.Critical, "Error")
                Else
                    Dim expYear, expMonth, expDay As String
                    Dim bla As Short
                    ' Segments one to three are each reversed and then divided by 2.56 to give a
                    ' month, a day and a year.
                    For bla = Len(dataSplit(1)) To 1 Step -1
                        expMonth = expMonth + Mid$(dataSplit(1), bla, 1)
                    Next bla
                    For bla = Len(dataSplit(2)) To 1 Step -1
                        expDay = expDay + Mid$(dataSplit(2), bla, 1)
                    Next bla
                    For bla = Len(dataSplit(3)) To 1 Step -1
                        expYear = expYear + Mid$(dataSplit(3), bla, 1)
                    Next bla
                    dataSplit(1) = expMonth / 2.56
                    dataSplit(2) = expDay / 2.56
                    dataSplit(3) = expYear / 2.56
                    Dim v As Short
                    ' v counts the parts of the split, so only a value with exactly four
                    ' "*"-separated parts goes further.
                    For bla = 0 To UBound(dataSplit)
                        v = v + 1
                    Next bla
                    ' The rebuilt month/day/year text must be a valid date as IsDate reads it, and
                    ' IsDate follows the current culture's date format.
                    If v = 4 And IsDate(dataSplit(1) & "/" & dataSplit(2) & "/" & dataSplit(3)) Then
                        Dim StrOrgKey2 As String = Trim$(txtMerchant.Text), x4 As Short, x5, x6 As String
                        For x4 = 1 To Len(StrOrgKey2)
                            If IsNumeric(Mid$(StrOrgKey2, x4, 1)) Then
                                x5 = x5 + Mid$(StrOrgKey2, x4, 1)
                            End If
                        Next x4
                        For x4 = Len(x5) To 1 Step -1
                            x6 = x6 + Mid$(x5, x4, 1)
                        Next x4
                        ' A second key is computed from the same reversed digits with different
                        ' constants. Text longer than 12 characters is cut to 9, and text of 12
                        ' characters or fewer is kept whole. It is then reversed and stripped of
                        ' non-digits, as before.
                        Dim todaybooks2 As String = (x6 + 4835) / 37.652 * 3.87
                        If Len(todaybooks2) > 12 Then
                            todaybooks2 = Strings.Left(todaybooks2, 9)
                        End If
                        Dim DecKey2 As String 'make Decreption
                        For x4 = Len(todaybooks2) To 1 Step -1
                            DecKey2 = DecKey2 + Mid$(todaybooks2, x4, 1)
                        Next x4
                        Dim TheKeyExp2 As String
                        For x4 = 1 To Len(DecKey2)
                            If IsNumeric(Mid$(DecKey2, x4, 1)) Then
                                TheKeyExp2 = TheKeyExp2 & Mid$(DecKey2, x4, 1)
                            End If
                        Next x4
                        ' The first segment of the stored value must equal this second key.
                        If TheKeyExp2 = dataSplit(0) Then
                            Dim theDate As Date = dataSplit(1) & "/" & dataSplit(2) & "/" & dataSplit(3)
                            ' The decoded date must fall between today and 100 days from today,
                            ' both ends included. Only then is the result True.
                            If theDate <= DateAdd(DateInterval.Day, 100, Today) Then
                                If Today <= theDate Then
                                    CheckMID = True
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function
End Class
