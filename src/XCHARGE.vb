' Runs card and gift card payments by starting an external payment program with command-line
' switches built from the form's boxes. It also keeps that program's accounts (UserID, password,
' merchant ID and program path) in a SQLite table. On load, the account list is read from the
' table, and the amount, invoice and clerk boxes are filled from the sale in progress unless a
' refund is flagged. Every transaction button is throttled by one shared half-second click
' timestamp, and all but the balance inquiry delete the old result file under the startup folder,
' start the program without waiting and restart Timer1 at 500 ms. The account buttons and the list
' selection each call Module1.OpenXCharge, open their own connection, run one query or statement
' and close it.
Option Strict Off
Option Explicit On
Imports System.Data.SQLite
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class XCHARGE
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button2 As System.Windows.Forms.Button
    ''' <summary>
    ''' The handlers use these boxes as follows: TextBox2 holds the merchant ID sent as /MID,
    ''' TextBox1 the account password, Combo1 the UserID list, and txtRefNum the transaction ID that
    ''' the gift card void sends.
    ''' </summary>
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Public WithEvents Combo1 As System.Windows.Forms.ComboBox
    Public WithEvents LabelKey As System.Windows.Forms.Label
    Public WithEvents LabelSiteID As System.Windows.Forms.Label
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents txtRefNum As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button

    ''' <summary>
    ''' These are copies of the boxes taken at each transaction click, so they keep the values that
    ''' were sent even if the boxes are edited later. Load also uses UserID, Invoice, RefNum and
    ''' Amount to carry box values across the reload of the account list.
    ''' </summary>
    Dim SaleType, MerchantID, UserID, Amount, Invoice, Employee As String
    Dim RefNum As String

    ''' <summary>
    ''' Holds the time of the last accepted transaction click. It starts at DateTime.MinValue, so
    ''' the first click always passes the half-second check.
    ''' </summary>
    Private m_LastAcceptedClick As System.DateTime

    ''' <summary>
    ''' Text2 is the clerk sent as /CLERK, Text3 the receipt or invoice number, TextAmount the
    ''' amount, and Text1 the path of the payment program that FExists checks before each launch.
    ''' </summary>
    Public WithEvents Text2 As TextBox
    Public WithEvents Text3 As TextBox
    Public WithEvents TextAmount As TextBox
    Public WithEvents Text1 As TextBox

    ''' <summary>
    ''' Loads the saved accounts into Combo1, then fills the sale boxes from the current sale, or
    ''' from values the form already showed.
    ''' </summary>
    Private Sub XCHARGE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Conn As SQLiteConnection
        Dim Command2 As SQLiteCommand
        Dim DR As SQLiteDataReader

        UserID = ""
        Module1.PreAuthorization = False
        Call CenterForm(Me)

        ' If a UserID is already showing when the form loads, its UserID, invoice, reference
        ' number and amount are saved here. This happens before Combo1 is cleared below, and the
        ' values are put back at the end.
        If Trim(Combo1.Text) <> "" Then
            UserID = Combo1.Text
            Invoice = Text3.Text
            RefNum = txtRefNum.Text
            Amount = TextAmount.Text
        End If

        Module1.OpenXCharge()


        Conn = New SQLiteConnection(Module1.SQLConnectionString)

        Command2 = New SQLiteCommand(Module1.SqlCommandString, Conn)
        Conn.Open()
        DR = Command2.ExecuteReader

        ' BeginUpdate and EndUpdate hold off redrawing while rows are added. Text is emptied first
        ' so that the test inside the loop starts out true.
        Combo1.BeginUpdate()
        Combo1.Items.Clear()
        Combo1.Text = ""
        Combo1.Focus()
        While DR.Read
            ' While Combo1.Text is still empty, each row copies its path, password and merchant ID
            ' into the boxes and adds its untrimmed UserID, besides the trimmed one that is added
            ' for every row.
            If Trim(Combo1.Text) = "" Then
                Text1.Text = DR("xcpath").ToString
                Combo1.Items.Add(DR("UserID").ToString)
                TextBox1.Text = DR("password").ToString
                TextBox2.Text = DR("merchantID").ToString
            End If
            Combo1.Items.Add(Trim(DR("UserID").ToString))

        End While
        Combo1.EndUpdate()
        DR.Close()
        Conn.Close()

        ' The first list entry becomes the shown UserID; with no saved accounts, the combo shows
        ' the word none.
        If Combo1.Items.Count > 0 Then
            Combo1.Text = VB6.GetItemString((Combo1), 0)
        Else
            Combo1.Text = "none"
        End If

        ' When Refund is true, the defaults are skipped and the boxes keep what they already hold.
        ' The flag is then reset, so the next load fills the defaults again.
        If Refund = False Then
            If salesperson = "" Then salesperson = "none"
            Text2.Text = salesperson
            ' A payment string starting with Multiple picks one part of a split amount. For
            ' example, charge1 False and charge2 True puts Form50Text2 in TextAmount; if both are
            ' false, Form50Text3 is used.
            If Strings.Left(payment, 8) = "Multiple" Then
                If charge1 = True Then
                    TextAmount.Text = Form50Text1
                ElseIf charge2 = True Then
                    TextAmount.Text = Form50Text2
                Else
                    TextAmount.Text = Form50Text3
                End If
            Else
                ' For a single payment, the total comes from Form1.Text5 and is formatted to
                ' Decimals1 places, so 12.5 with Decimals1 = 2 shows as 12.50.
                amtcol = Form1.Text5.Text
                TextAmount.Text = FormatNumber(amtcol, Decimals1)
            End If

            Text3.Text = invoiceid
        End If
        Refund = False
        ' This restore runs last, so the saved UserID, invoice, reference number and amount
        ' replace the defaults set above.
        If UserID <> "" Then
            Combo1.Text = UserID
            Text3.Text = Invoice
            txtRefNum.Text = RefNum
            TextAmount.Text = Amount
        End If
        TextAmount.Focus()

    End Sub
    ''' <summary>
    ''' The Top shift and Pause give a pressed look. If Button17 is visible, CloseAllFormsBut1 runs,
    ''' the split amounts are cleared and Form1 is shown and activated; otherwise only this form is
    ''' disposed. Timer1 is stopped in both cases.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Button22.Top = Button22.Top + 1
        Pause(0.04)
        Button22.Top = Button22.Top - 1
        Combo1.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextAmount.Text = ""
        Text3.Text = ""
        Text2.Text = ""
        Text1.Text = ""
        UserID = ""
        If Button17.Visible = True Then
            CloseAllFormsBut1()
            MultiPayAmnts = ""
            Form1.Show()
            Form1.Activate()
        Else
            Me.Dispose()
        End If
        Timer1.Enabled = False

    End Sub

    ''' <summary>
    ''' This form is disposed before ChangeProcessor is shown modally, so it is already gone while
    ''' that dialog is open.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Dim frmP As ChangeProcessor
        Button21.Top = Button21.Top + 1
        Pause(0.04)
        Button21.Top = Button21.Top - 1
        Me.Dispose()
        frmP = ChangeProcessor
        frmP.ShowDialog()
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim X As Object
        Dim LogicString As String

        ' A click is accepted only 0.5 s or more after the previous accepted one. For example, if
        ' a handler finished at 10.0 s, a click at 10.3 s does nothing and one at 10.6 s runs. The
        ' stamp is set at the end of the handler even when the path check fails, so the wait
        ' counts from when the handler finished.
        If DateTime.UtcNow - m_LastAcceptedClick >= TimeSpan.FromSeconds(0.5) Then

            Button19.Top = Button19.Top + 1
            Pause(0.04)
            Button19.Top = Button19.Top - 1

            ' SaleType names the transaction, and the other fields freeze the values sent with it.
            SaleType = "Credit Refund"
            MerchantID = Trim(TextBox2.Text)
            UserID = Trim(Combo1.Text)
            Amount = Trim(TextAmount.Text)
            Invoice = Trim(Text3.Text)
            Employee = Trim(Text2.Text)

            ' The program must exist at the Text1 path. Otherwise a message is shown and nothing
            ' is launched, but the click still resets the half-second wait.
            If FExists(Trim(Text1.Text)) Then

                ' The old result file is deleted first, so any result file found after the launch
                ' was written for this transaction.
                If FExists(Application.StartupPath & "\XCResultFile.txt") Then
                    Kill(Application.StartupPath & "\XCResultFile.txt")
                End If


                ' Arguments are separated by spaces and values other than the result file path are
                ' inserted unquoted, so such a value containing a space becomes separate tokens.
                LogicString = "/TRANSACTIONTYPE:RETURN /LOCKTRANTYPE /AMOUNT:" & Trim(TextAmount.Text) & " /LOCKAMOUNT /MID:" & Trim(TextBox2.Text) & " /LOCKMID /RECEIPT:" & Trim(Text3.Text) & " /LOCKRECEIPT /CLERK:" & Trim(Text2.Text) & " /LOCKCLERK /RESULTFILE:""" & Application.StartupPath & "\XCResultFile.txt"" /AUTOCLOSE /SMALLWINDOW /STAYONTOP /USERID:" & Trim(Combo1.Text) & " /PASSWORD:" & Trim(TextBox1.Text)
                ' Shell starts the program and returns its process ID without waiting. The
                ' transaction runs in that program while this form stays usable.
                X = Shell(Trim(Text1.Text) & " " & LogicString, AppWinStyle.NormalFocus)
                ' Turning Timer1 off and on again restarts its 500 ms count from now, even if an
                ' earlier click had already started it.
                Timer1.Enabled = False
                Timer1.Interval = 500
                Timer1.Enabled = True
            Else
                MsgBox(Trim(Text1.Text) & " is not a valid path or file name!", , "Error:")
            End If
            m_LastAcceptedClick = DateTime.UtcNow
        End If
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Dim X As Object
        Dim LogicString As String
        If DateTime.UtcNow - m_LastAcceptedClick >= TimeSpan.FromSeconds(0.5) Then

            Button18.Top = Button18.Top + 1
            Pause(0.04)
            Button18.Top = Button18.Top - 1
            ' Follows the same steps as the credit refund, but sends DEBITPURCHASE.
            SaleType = "Debit Sale"
            MerchantID = Trim(TextBox2.Text)
            UserID = Trim(Combo1.Text)
            Amount = Trim(TextAmount.Text)
            Invoice = Trim(Text3.Text)
            Employee = Trim(Text2.Text)

            If FExists(Trim(Text1.Text)) Then

                If FExists(Application.StartupPath & "\XCResultFile.txt") Then
                    Kill(Application.StartupPath & "\XCResultFile.txt")
                End If

                ' The amount is sent exactly as TextAmount shows it after trimming, so a value
                ' formatted by Load, such as 12.50, reaches the program in that form.
                LogicString = "/TRANSACTIONTYPE:DEBITPURCHASE /LOCKTRANTYPE /AMOUNT:" & Trim(TextAmount.Text) & " /LOCKAMOUNT /MID:" & Trim(TextBox2.Text) & " /LOCKMID /RECEIPT:" & Trim(Text3.Text) & " /LOCKRECEIPT /CLERK:" & Trim(Text2.Text) & " /LOCKCLERK /RESULTFILE:""" & Application.StartupPath & "\XCResultFile.txt"" /AUTOCLOSE /SMALLWINDOW /STAYONTOP /USERID:" & Trim(Combo1.Text) & " /PASSWORD:" & Trim(TextBox1.Text)
                X = Shell(Trim(Text1.Text) & " " & LogicString, AppWinStyle.NormalFocus)
                Timer1.Enabled = False
                Timer1.Interval = 500
                Timer1.Enabled = True

            Else
                MsgBox(Trim(Text1.Text) & " is not a valid path or file name!", , "Error:")
            End If
            m_LastAcceptedClick = DateTime.UtcNow
        End If

    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim X As Object
        Dim LogicString As String
        If DateTime.UtcNow - m_LastAcceptedClick >= TimeSpan.FromSeconds(0.5) Then

            Button20.Top = Button20.Top + 1
            Pause(0.04)
            Button20.Top = Button20.Top - 1
            ' Differs from the debit sale only in the DEBITRETURN type and this SaleType label.
            SaleType = "Debit Refund"
            MerchantID = Trim(TextBox2.Text)
            UserID = Trim(Combo1.Text)
            Amount = Trim(TextAmount.Text)
            Invoice = Trim(Text3.Text)
            Employee = Trim(Text2.Text)

            If FExists(Trim(Text1.Text)) Then

                If FExists(Application.StartupPath & "\XCResultFile.txt") Then
                    Kill(Application.StartupPath & "\XCResultFile.txt")
                End If


                LogicString = "/TRANSACTIONTYPE:DEBITRETURN /LOCKTRANTYPE /AMOUNT:" & Trim(TextAmount.Text) & " /LOCKAMOUNT /MID:" & Trim(TextBox2.Text) & " /LOCKMID /RECEIPT:" & Trim(Text3.Text) & " /LOCKRECEIPT /CLERK:" & Trim(Text2.Text) & " /LOCKCLERK /RESULTFILE:""" & Application.StartupPath & "\XCResultFile.txt"" /AUTOCLOSE /SMALLWINDOW /STAYONTOP /USERID:" & Trim(Combo1.Text) & " /PASSWORD:" & Trim(TextBox1.Text)
                X = Shell(Trim(Text1.Text) & " " & LogicString, AppWinStyle.NormalFocus)
                Timer1.Enabled = False
                Timer1.Interval = 500
                Timer1.Enabled = True

            Else
                MsgBox(Trim(Text1.Text) & " is not a valid path or file name!", , "Error:")
            End If
            m_LastAcceptedClick = DateTime.UtcNow
        End If
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim X As Object
        Dim LogicString As String
        If DateTime.UtcNow - m_LastAcceptedClick >= TimeSpan.FromSeconds(0.5) Then

            Button17.Top = Button17.Top + 1
            Pause(0.04)
            Button17.Top = Button17.Top - 1
            ' The Cancel handler checks whether this button is visible to decide between returning
            ' to Form1 and just disposing this form.
            SaleType = "Credit Sale"
            MerchantID = Trim(TextBox2.Text)
            UserID = Trim(Combo1.Text)
            Amount = Trim(TextAmount.Text)
            Invoice = Trim(Text3.Text)
            Employee = Trim(Text2.Text)

            If FExists(Trim(Text1.Text)) Then

                If FExists(Application.StartupPath & "\XCResultFile.txt") Then
                    Kill(Application.StartupPath & "\XCResultFile.txt")
                End If

                ' PURCHASE is the credit counterpart of DEBITPURCHASE. The receipt comes back in the
                ' result file so that a declined chip card can print its EMV receipt.
                LogicString = "/TRANSACTIONTYPE:PURCHASE /LOCKTRANTYPE /AMOUNT:" & Trim(TextAmount.Text) & " /LOCKAMOUNT /MID:" & Trim(TextBox2.Text) & " /LOCKMID /RECEIPT:" & Trim(Text3.Text) & " /LOCKRECEIPT /CLERK:" & Trim(Text2.Text) & " /LOCKCLERK /RESULTFILE:""" & Application.StartupPath & "\XCResultFile.txt"" /AUTOCLOSE /SMALLWINDOW /STAYONTOP /USERID:" & Trim(Combo1.Text) & " /PASSWORD:" & Trim(TextBox1.Text) & " /RECEIPTINRESULT /RECEIPTINRESULTFORMAT:FIELDVALUES"
                X = Shell(Trim(Text1.Text) & " " & LogicString, AppWinStyle.NormalFocus)
                Timer1.Enabled = False
                Timer1.Interval = 500
                Timer1.Enabled = True

            Else
                MsgBox(Trim(Text1.Text) & " is not a valid path or file name!", , "Error:")
            End If
            m_LastAcceptedClick = DateTime.UtcNow
        End If
    End Sub

    ''' <summary>
    ''' Gift card sale: the gift card pays the amount, and Timer1 finishes the sale as for a credit
    ''' sale.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim X As Object
        Dim LogicString As String
        If DateTime.UtcNow - m_LastAcceptedClick >= TimeSpan.FromSeconds(0.5) Then

            Button8.Top = Button8.Top + 1
            Pause(0.04)
            Button8.Top = Button8.Top - 1
            SaleType = "Gift Card Sale"
            MerchantID = Trim(TextBox2.Text)
            UserID = Trim(Combo1.Text)
            Amount = Trim(TextAmount.Text)
            Invoice = Trim(Text3.Text)
            Employee = Trim(Text2.Text)

            If FExists(Trim(Text1.Text)) Then

                If FExists(Application.StartupPath & "\XCResultFile.txt") Then
                    Kill(Application.StartupPath & "\XCResultFile.txt")
                End If

                ' GIFTCARDREDEEM is sent with the amount locked, using the same switches as the
                ' other amount-based transactions.
                LogicString = "/TRANSACTIONTYPE:GIFTCARDREDEEM /LOCKTRANTYPE /AMOUNT:" & Trim(TextAmount.Text) & " /LOCKAMOUNT /MID:" & Trim(TextBox2.Text) & " /LOCKMID /RECEIPT:" & Trim(Text3.Text) & " /LOCKRECEIPT /CLERK:" & Trim(Text2.Text) & " /LOCKCLERK /RESULTFILE:""" & Application.StartupPath & "\XCResultFile.txt"" /AUTOCLOSE /SMALLWINDOW /STAYONTOP /USERID:" & Trim(Combo1.Text) & " /PASSWORD:" & Trim(TextBox1.Text)
                X = Shell(Trim(Text1.Text) & " " & LogicString, AppWinStyle.NormalFocus)
                Timer1.Enabled = False
                Timer1.Interval = 500
                Timer1.Enabled = True

            Else
                MsgBox(Trim(Text1.Text) & " is not a valid path or file name!", , "Error:")
            End If
            m_LastAcceptedClick = DateTime.UtcNow
        End If
    End Sub

    ''' <summary>
    ''' Gift card balance: X-Charge shows the balance in its own window, so no result file is asked
    ''' for and Timer1 is not started.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim X As Object
        Dim LogicString As String
        If DateTime.UtcNow - m_LastAcceptedClick >= TimeSpan.FromSeconds(0.5) Then

            Button4.Top = Button4.Top + 1
            Pause(0.04)
            Button4.Top = Button4.Top - 1

            If FExists(Trim(Text1.Text)) Then
                ' Only the merchant ID, clerk, UserID and password are sent. SaleType and the
                ' other copied fields keep whatever the previous transaction set.
                LogicString = "/TRANSACTIONTYPE:GIFTCARDBALANCEINQUIRY /LOCKTRANTYPE /MID:" & Trim(TextBox2.Text) & " /LOCKMID /CLERK:" & Trim(Text2.Text) & " /LOCKCLERK /SMALLWINDOW /STAYONTOP /USERID:" & Trim(Combo1.Text) & " /PASSWORD:" & Trim(TextBox1.Text)
                X = Shell(Trim(Text1.Text) & " " & LogicString, AppWinStyle.NormalFocus)
            Else
                MsgBox(Trim(Text1.Text) & " is not a valid path or file name!", , "Error:")
            End If
            m_LastAcceptedClick = DateTime.UtcNow
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim X As Object
        Dim LogicString As String
        If DateTime.UtcNow - m_LastAcceptedClick >= TimeSpan.FromSeconds(0.5) Then

            Button6.Top = Button6.Top + 1
            Pause(0.04)
            Button6.Top = Button6.Top - 1
            ' SaleType records this as Add Value, while the program receives the GIFTCARDISSUE
            ' type with the locked amount.
            SaleType = "Gift Card Add Value"
            MerchantID = Trim(TextBox2.Text)
            UserID = Trim(Combo1.Text)
            Amount = Trim(TextAmount.Text)
            Invoice = Trim(Text3.Text)
            Employee = Trim(Text2.Text)

            If FExists(Trim(Text1.Text)) Then

                If FExists(Application.StartupPath & "\XCResultFile.txt") Then
                    Kill(Application.StartupPath & "\XCResultFile.txt")
                End If

                LogicString = "/TRANSACTIONTYPE:GIFTCARDISSUE /LOCKTRANTYPE /AMOUNT:" & Trim(TextAmount.Text) & " /LOCKAMOUNT /MID:" & Trim(TextBox2.Text) & " /LOCKMID /RECEIPT:" & Trim(Text3.Text) & " /LOCKRECEIPT /CLERK:" & Trim(Text2.Text) & " /LOCKCLERK /RESULTFILE:""" & Application.StartupPath & "\XCResultFile.txt"" /AUTOCLOSE /SMALLWINDOW /STAYONTOP /USERID:" & Trim(Combo1.Text) & " /PASSWORD:" & Trim(TextBox1.Text)
                X = Shell(Trim(Text1.Text) & " " & LogicString, AppWinStyle.NormalFocus)
                Timer1.Enabled = False
                Timer1.Interval = 500
                Timer1.Enabled = True

            Else
                MsgBox(Trim(Text1.Text) & " is not a valid path or file name!", , "Error:")
            End If
            m_LastAcceptedClick = DateTime.UtcNow
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim X As Object
        Dim LogicString As String
        If DateTime.UtcNow - m_LastAcceptedClick >= TimeSpan.FromSeconds(0.5) Then

            Button7.Top = Button7.Top + 1
            Pause(0.04)
            Button7.Top = Button7.Top - 1
            ' GIFTCARDRETURN is sent with the amount locked, like the credit and debit refunds.
            SaleType = "Gift Card Refund"
            MerchantID = Trim(TextBox2.Text)
            UserID = Trim(Combo1.Text)
            Amount = Trim(TextAmount.Text)
            Invoice = Trim(Text3.Text)
            Employee = Trim(Text2.Text)

            If FExists(Trim(Text1.Text)) Then

                If FExists(Application.StartupPath & "\XCResultFile.txt") Then
                    Kill(Application.StartupPath & "\XCResultFile.txt")
                End If

                LogicString = "/TRANSACTIONTYPE:GIFTCARDRETURN /LOCKTRANTYPE /AMOUNT:" & Trim(TextAmount.Text) & " /LOCKAMOUNT /MID:" & Trim(TextBox2.Text) & " /LOCKMID /RECEIPT:" & Trim(Text3.Text) & " /LOCKRECEIPT /CLERK:" & Trim(Text2.Text) & " /LOCKCLERK /RESULTFILE:""" & Application.StartupPath & "\XCResultFile.txt"" /AUTOCLOSE /SMALLWINDOW /STAYONTOP /USERID:" & Trim(Combo1.Text) & " /PASSWORD:" & Trim(TextBox1.Text)
                X = Shell(Trim(Text1.Text) & " " & LogicString, AppWinStyle.NormalFocus)
                Timer1.Enabled = False
                Timer1.Interval = 500
                Timer1.Enabled = True

            Else
                MsgBox(Trim(Text1.Text) & " is not a valid path or file name!", , "Error:")
            End If
            m_LastAcceptedClick = DateTime.UtcNow
        End If
    End Sub

    ''' <summary>
    ''' Gift card void of the earlier transaction whose X-Charge transaction ID is in txtRefNum.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim X As Object
        Dim LogicString As String
        If DateTime.UtcNow - m_LastAcceptedClick >= TimeSpan.FromSeconds(0.5) Then

            Button5.Top = Button5.Top + 1
            Pause(0.04)
            Button5.Top = Button5.Top - 1
            SaleType = "Gift Card VOID"
            MerchantID = Trim(TextBox2.Text)
            UserID = Trim(Combo1.Text)
            ' Amount is still copied here, even though the void below sends no amount switch.
            Amount = Trim(TextAmount.Text)
            Invoice = Trim(Text3.Text)
            Employee = Trim(Text2.Text)

            If FExists(Trim(Text1.Text)) Then

                If FExists(Application.StartupPath & "\XCResultFile.txt") Then
                    Kill(Application.StartupPath & "\XCResultFile.txt")
                End If

                ' The void is keyed by txtRefNum, sent as /XCTRANSACTIONID and locked. An empty
                ' box sends the switch with no value.
                LogicString = "/TRANSACTIONTYPE:GIFTCARDVOID /LOCKTRANTYPE /XCTRANSACTIONID:" & Trim(txtRefNum.Text) & " /LOCKXCTRANSACTIONID /MID:" & Trim(TextBox2.Text) & " /LOCKMID /RECEIPT:" & Trim(Text3.Text) & " /LOCKRECEIPT /CLERK:" & Trim(Text2.Text) & " /LOCKCLERK /RESULTFILE:""" & Application.StartupPath & "\XCResultFile.txt"" /AUTOCLOSE /SMALLWINDOW /STAYONTOP /USERID:" & Trim(Combo1.Text) & " /PASSWORD:" & Trim(TextBox1.Text)
                X = Shell(Trim(Text1.Text) & " " & LogicString, AppWinStyle.NormalFocus)
                Timer1.Enabled = False
                Timer1.Interval = 500
                Timer1.Enabled = True

            Else
                MsgBox(Trim(Text1.Text) & " is not a valid path or file name!", , "Error:")
            End If
            m_LastAcceptedClick = DateTime.UtcNow
        End If
    End Sub

    ''' <summary>
    ''' Saves the account (UserID, password, merchant ID and the path of the X-Charge program) unless
    ''' the UserID is already saved.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Ex As Boolean
        ' All four account boxes must be filled. The And operator evaluates every test, not just
        ' until the first false one.
        If Trim(Combo1.Text) <> "" And Trim(TextBox1.Text) <> "" And Trim(TextBox2.Text) <> "" And Trim(Text1.Text) <> "" Then
            Module1.OpenXCharge()
            Dim Conn As New SQLiteConnection(Module1.SQLConnectionString)
            Dim Command2 As New SQLiteCommand(Module1.SqlCommandString, Conn)
            Conn.Open()
            Dim DR As SQLiteDataReader = Command2.ExecuteReader
            ' Every saved row is read, and the match ignores case after trimming, so abc and " ABC
            ' " count as the same UserID.
            Do While DR.Read
                If UCase(Trim(Combo1.Text)) = UCase(Trim(DR("UserID").ToString)) Then
                    Ex = True
                End If
            Loop
            ' The reader is closed before the insert runs on the same connection.
            DR.Close()
            If Ex = False Then
                ' The table name from Module1.TableString is joined into the SQL text, while the
                ' values go in as parameters, so quotes in a password are stored as plain text.
                Command2 = New SQLiteCommand("INSERT INTO " & Module1.TableString & " (UserID, password, merchantID, xcpath) VALUES (@UserID, @password, @merchantID, @xcpath)", Conn)
                Command2.Parameters.AddWithValue("@UserID", Trim(Combo1.Text))
                Command2.Parameters.AddWithValue("@password", Trim(TextBox1.Text))
                Command2.Parameters.AddWithValue("@merchantID", Trim(TextBox2.Text))
                Command2.Parameters.AddWithValue("@xcpath", Trim(Text1.Text))
                Command2.ExecuteNonQuery()
                MsgBox("Operation Completed!", MsgBoxStyle.Information, "Done")
                ' The new UserID is added to the list directly, without reloading it from the
                ' table.
                Combo1.Items.Add(Trim(Combo1.Text))
            Else
                MsgBox("This UserID is already saved!" & vbCrLf & "If you need to change its Password, MerchantID or path," & vbCrLf & "simply remove it and add it again with the correct values.", MsgBoxStyle.Information, "Already Exists")
            End If
            Conn.Close()
        Else
            MsgBox("Please enter a UserID, Password, MerchantID and the path of the X-Charge program first!", MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Clears only the account boxes; the amount, invoice and clerk boxes keep their values.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Combo1.Text = ""
        TextBox1.Text = ""
        TextBox2.Text = ""
        Text1.Text = ""
    End Sub

    ''' <summary>
    ''' Removes the saved account whose UserID and password match the boxes, and takes its name off
    ''' the list.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer
        Module1.OpenXCharge()
        Dim Conn As New SQLiteConnection(Module1.SQLConnectionString)
        ' A row is deleted only when both its UserID and password equal the trimmed boxes, and
        ' SQLite's default text comparison here is case-sensitive.
        Dim Command2 As New SQLiteCommand("DELETE FROM " & Module1.TableString & " WHERE UserID = @UserID And password = @password", Conn)
        Command2.Parameters.AddWithValue("@UserID", Trim(Combo1.Text))
        Command2.Parameters.AddWithValue("@password", Trim(TextBox1.Text))
        Conn.Open()
        Dim RowsDeleted As Integer = Command2.ExecuteNonQuery()
        Conn.Close()

        ' The list changes only when a row was deleted and a UserID is shown, but the password,
        ' merchant ID and path boxes are cleared either way.
        If RowsDeleted > 0 AndAlso Trim(Combo1.Text) <> "" Then
            For i = 0 To Combo1.Items.Count - 1
                ' Each list entry is compared with Combo1.Text as typed, without trimming or
                ' ignoring case.
                If VB6.GetItemString(Combo1, i) = Combo1.Text Then
                    Combo1.Items.RemoveAt(i)
                    ' Setting i to the new count ends the loop after the first match, because the
                    ' end bound was fixed when the loop started. With 3 entries and a match at 1,
                    ' the removal leaves 2, i becomes 2, and Next makes it 3, past the bound of 2.
                    i = Combo1.Items.Count
                End If
            Next i
            Combo1.Text = ""
        End If
        TextBox1.Text = ""
        TextBox2.Text = ""
        Text1.Text = ""
    End Sub

    ''' <summary>
    ''' Fills in the password, merchant ID and path saved for the chosen UserID.
    ''' </summary>
    Private Sub Combo1_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo1.SelectedValueChanged
        ' Every saved row is read. The last row whose UserID matches case-insensitively sets the
        ' three boxes, and if no row matches, the boxes keep their previous values.
        Module1.OpenXCharge()
        Dim Conn As New SQLiteConnection(Module1.SQLConnectionString)
        Dim Command2 As New SQLiteCommand(Module1.SqlCommandString, Conn)
        Conn.Open()
        Dim DR As SQLiteDataReader = Command2.ExecuteReader
        Do While DR.Read
            If UCase(Trim(Combo1.Text)) = UCase(Trim(DR("UserID").ToString)) Then
                TextBox1.Text = DR("password").ToString
                TextBox2.Text = DR("merchantID").ToString
                Text1.Text = DR("xcpath").ToString
            End If
        Loop
        DR.Close()
        Conn.Close()
        ' Focus then moves to the amount so it can be typed right after choosing an account.
        TextAmount.Focus()
    End Sub

End Class
