' Prints a receipt for a failed EMV transaction and starts an external payment program from the
' command line for credit pre-authorizations and post-authorization adjustments.
' PrintDeclinedEMVReceipt picks the printer and zero margins, then calls PrintDocument1.Print,
' which raises PrintPage where the receipt is drawn from the company fields and the name=value
' pairs in PM.Module1.EmvReceipt. Both button handlers share the same pattern: a half-second
' repeat-click guard, copying form fields into shared transaction fields, deleting the old result
' file, launching the program with locked switches, and restarting Timer1. The rest declares
' completion-event delegates for two groups of web service operations and a serializable
' entry-mode enumeration.
Imports System.Drawing.Printing

Partial Class XCHARGE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the amount text as it was before the new-total prompt in Button9_Click. It is captured
    ''' even when the prompt is then cancelled or rejected.
    ''' </summary>
    Private OldAmount As String

    ''' <summary>
    ''' Sets up the printer and page for the declined receipt, then starts printing. The layout
    ''' itself is drawn by PrintDocument1_PrintPage.
    ''' </summary>
    Private Sub PrintDeclinedEMVReceipt()

        ' Runs before ReceiptPrinterData is read, so the receipt printer setting it prepares is
        ' the one used below.
        PM.Module1.ReceiptPrintSet()

        ' A numeric setting is taken as a zero-based index into the installed printers, so "2"
        ' selects the third printer. Any other text leaves the current printer name unchanged. An
        ' index past the end of the list throws.
        If IsNumeric(PM.Module1.ReceiptPrinterData) = True Then PrintDocument1.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(Val(PM.Module1.ReceiptPrinterData))

        ' All margins are zero, so the Margins.Top value that PrintPage reads as its starting y is
        ' 0 and drawing starts at the top edge.
        Dim pset1 As New System.Drawing.Printing.PageSettings
        With pset1
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
            .Landscape = False
        End With
        PrintDocument1.DefaultPageSettings = pset1

        ' Raises BeginPrint, QueryPageSettings, PrintPage and EndPrint in turn on this thread.
        ' Only PrintPage does any work.
        PrintDocument1.Print()

    End Sub

    ''' <summary>
    ''' Left empty; printing needs no per-job setup.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
    End Sub

    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
    End Sub

    ''' <summary>
    ''' Draws the whole receipt on one page. HasMorePages is never set, so anything below the page
    ''' bottom is cut off. Each line moves yPos down by one font height.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, _
ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
Handles PrintDocument1.PrintPage

        Dim theRect As RectangleF
        ' Built from the shared receipt font settings and disposed at the end of this handler, so
        ' each print gets a fresh font.
        Dim prtFont As New Font(PM.Module1.ReceiptFontName, PM.Module1.ReceiptFontSize)
        Dim idx As Integer
        Dim LabelWidth As Single
        Dim yPos As Single
        Dim xPos As Single
        Dim stringSize As SizeF
        Const y As String = " *** THIS TRANSACTION FAILED *** "
        Const y1 As String = "Date and time: "

        Dim PrevX As Double
        Dim CurrLeftX As Single
        Dim CurrRightX As Single

        ' Stores today's date and the current time, rounded to the minute, in the shared fields
        ' that are printed on the date line below.
        PM.Module1.dd = CDate(Today.ToShortDateString)
        PM.Module1.tt = CDate(TimeOfDay.ToShortTimeString)

        ' PrinterPaperWidthOldWay divided by this constant gives a width that is checked against
        ' the printable area.
        PrevX = PrinterPaperWidthOldWay / 14.39640911223211


        theRect = e.Graphics.VisibleClipBounds
        ' If the derived width is within 5 units of the clip width, the clip width is used.
        ' Otherwise the derived width is used. For example, 280 against 283 gives a difference of
        ' 3 and selects 283.
        If Math.Abs(PrevX - theRect.Width) < 5 Then
            theRect = e.Graphics.VisibleClipBounds
            LabelWidth = CSng(theRect.Width)
        Else
            LabelWidth = CSng(PrinterPaperWidthOldWay / 14.39640911223211)
        End If

        yPos = PrintDocument1.DefaultPageSettings.Margins.Top

        ' Hpm is applied as a percentage taken off the label width. With LabelWidth 280 and Hpm
        ' 10, the usable width is 252. Centred text of width 100 then starts at (252 - 100) / 2 =
        ' 76.
        CurrLeftX = LabelWidth - (LabelWidth * Hpm) / 100

        stringSize = e.Graphics.MeasureString(CompanyName1, prtFont)
        xPos = (CurrLeftX - stringSize.Width) / 2
        e.Graphics.DrawString(CompanyName1, prtFont, Brushes.Black, xPos, yPos)
        yPos += prtFont.Height

        CurrLeftX = LabelWidth - (LabelWidth * Hpm) / 100

        stringSize = e.Graphics.MeasureString(CompanyPhone, prtFont)
        xPos = (CurrLeftX - stringSize.Width) / 2
        e.Graphics.DrawString(CompanyPhone, prtFont, Brushes.Black, xPos, yPos)
        yPos += prtFont.Height


        CurrLeftX = LabelWidth - (LabelWidth * Hpm) / 100

        stringSize = e.Graphics.MeasureString(CompanyAddress, prtFont)
        xPos = (CurrLeftX - stringSize.Width) / 2
        e.Graphics.DrawString(CompanyAddress, prtFont, Brushes.Black, xPos, yPos)
        yPos += prtFont.Height

        yPos += prtFont.Height
        ' Left aligned at x = 0. The Date values dd and tt are turned into text by their default
        ' string conversion.
        e.Graphics.DrawString(y1 & dd & " / " & tt, prtFont, Brushes.Black, 0, yPos)
        yPos += prtFont.Height

        ' The added height leaves a blank line before the rule.
        yPos += prtFont.Height
        ' Line1 is a shared field. It is reset to one dash here so a rule from an earlier print
        ' does not carry over.
        Line1 = "-"

        ' Adds one dash at a time until the measured width reaches the usable width. The rule can
        ' therefore run past that width by up to one dash.
        Do While (LabelWidth - (LabelWidth * Hpm) / 100 > e.Graphics.MeasureString(Line1, prtFont).Width)
            Line1 = Line1 & "-"
        Loop
        e.Graphics.DrawString(Line1, prtFont, Brushes.Black, 0, yPos)
        yPos += prtFont.Height

        CurrLeftX = LabelWidth - (LabelWidth * Hpm) / 100

        stringSize = e.Graphics.MeasureString(y, prtFont)
        xPos = (CurrLeftX - stringSize.Width) / 2
        e.Graphics.DrawString(y, prtFont, Brushes.Black, xPos, yPos)
        yPos += prtFont.Height

        ' The same rule is drawn again below the failure banner, framing it.
        e.Graphics.DrawString(Line1, prtFont, Brushes.Black, 0, yPos)
        yPos += prtFont.Height

        Dim ArrStr2() As String

        ' EmvReceipt must be a list of name=value entries joined by "~". An entry without an "="
        ' or with an empty name is skipped, such as the empty entry that Split gives for an empty
        ' receipt or a trailing "~".
        ArrStr2 = Trim$(PM.Module1.EmvReceipt).Split("~")

        ' Leaves a blank line between the lower rule and the receipt fields.
        yPos += prtFont.Height

        Dim temp() As String
        Dim TempStr As String

        ' Each entry takes one line, with the name on the left and the value on the right.
        For idx = 0 To UBound(ArrStr2)
            TempStr = Trim$(ArrStr2(idx))
            ' Only the text between the first and second "=" is used as the value. For "A=B=C" the
            ' value shown is "B".
            temp = TempStr.Split("=")
            If temp.Length < 2 OrElse Len(temp(0)) = 0 Then Continue For

            ' The first letter of the name is upper-cased and the rest lower-cased before the
            ' colon, so "CARD TYPE" prints as "Card type:". A one-letter name prints as the letter
            ' and a colon.
            e.Graphics.DrawString(UCase(Strings.Left(temp(0), 1)) & LCase(Strings.Right(temp(0), Len(temp(0)) - 1)) & ":", prtFont, Brushes.Black, 0, yPos)
            CurrRightX = LabelWidth - (LabelWidth * Hpm) / 100

            stringSize = e.Graphics.MeasureString(temp(1), prtFont)
            ' Right-aligns the value so it ends at the usable width. A value wider than that width
            ' starts left of zero and is cut off.
            xPos = CurrRightX - stringSize.Width
            e.Graphics.DrawString(temp(1), prtFont, Brushes.Black, xPos, yPos)
            yPos += prtFont.Height

        Next idx

        prtFont.Dispose()

    End Sub

    ''' <summary>
    ''' Left empty, so every page keeps the DefaultPageSettings set before printing.
    ''' </summary>
    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings


    End Sub

    ''' <summary>
    ''' Starts a credit pre-authorization in the external program, with the receipt returned in the
    ''' result file, and then restarts Timer1.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Dim ts As String
        Dim Z As Object, path As String
        Dim t1 As Single

        'Prevent multiple clicks:
        If System.DateTime.UtcNow - m_LastAcceptedClick < System.TimeSpan.FromSeconds(0.5) Then
            Return
        End If
        ' Moves the button down one pixel, pauses and moves it back, so it shows a short press
        ' before the work starts.
        Button10.Top = Button10.Top + 1
        t1 = 0.04
        PM.Module1.Pause(t1)
        Button10.Top = Button10.Top - 1

        ' Marks the transaction as a pre-authorization and copies the form fields into the shared
        ' transaction fields before the program is launched.
        PM.Module1.PreAuthorization = True
        SaleType = "Credit Sale"
        MerchantID = Trim$(TextBox2.Text)
        UserID = Trim$(Combo1.Text)
        Amount = Trim$(TextAmount.Text)
        Invoice = Trim$(Text3.Text)
        Employee = Trim$(Text2.Text)

        path = Trim$(Text1.Text)
        ' The program path in Text1 must name an existing file. If it does not, an error box is
        ' shown and nothing is launched.
        If FExists(path) Then

            path = Application.StartupPath & "\XCResultFile.txt"
            ' Deletes the result file left by an earlier run, so no old result stays at that path
            ' once the new launch begins.
            If FExists(path) Then Kill(Application.StartupPath & "\XCResultFile.txt")

            ' Values other than the result file path are inserted unquoted and separated by single
            ' spaces, each followed by its LOCK switch. Only this pre-authorization asks for the
            ' receipt in the result file, as field values.
            ts = "/TRANSACTIONTYPE:PREAUTH " & _
            "/LOCKTRANTYPE " & _
            "/AMOUNT:" & Trim$(TextAmount.Text) & " " & _
            "/LOCKAMOUNT " & _
            "/MID:" & Trim$(TextBox2.Text) & " " & _
            "/LOCKMID " & _
            "/RECEIPT:" & Trim$(Text3.Text) & " " & _
            "/LOCKRECEIPT " & _
            "/CLERK:" & Trim$(Text2.Text) & " " & _
            "/LOCKCLERK" & " " & _
            "/RESULTFILE:""" & Application.StartupPath & "\XCResultFile.txt""" & " " & _
            "/AUTOCLOSE " & _
            "/SMALLWINDOW " & _
            "/STAYONTOP " & _
            "/USERID:" & Trim$(Combo1.Text) & " " & _
            "/PASSWORD:" & Trim$(TextBox1.Text) & " " & _
            "/RECEIPTINRESULT " & _
            "/RECEIPTINRESULTFORMAT:FIELDVALUES"

            ' Quotes the program path, which may contain spaces, and opens its window normally
            ' with focus. Shell returns as soon as the process starts and does not wait for it to
            ' finish.
            Z = Shell("""" & Trim$(Text1.Text) & """ " & ts, 1)

            ' Disabling the timer before enabling it again restarts the countdown, so the first
            ' tick comes a full 500 ms after this launch, even if the timer was already running.
            Timer1.Enabled = False
            Timer1.Interval = 500
            Timer1.Enabled = True
        Else
            MsgBox(Trim$(Text1.Text) & " is not a valid path or file name!", , "Error:")
        End If

        ' Also set after a failed path check, so any click within half a second of one that was
        ' handled is ignored.
        m_LastAcceptedClick = System.DateTime.UtcNow
    End Sub

    ''' <summary>
    ''' Adjusts an earlier authorization to a new total that the user enters, using the transaction
    ''' reference in txtRefNum, and then starts the external program the same way as Button10_Click.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Dim ts As String
        Dim Z As Object, path As String
        Dim t1 As Single

        'Prevent multiple clicks:
        If System.DateTime.UtcNow - m_LastAcceptedClick < System.TimeSpan.FromSeconds(0.5) Then
            Return
        End If
        Button9.Top = Button9.Top + 1
        t1 = 0.04
        PM.Module1.Pause(t1)
        Button9.Top = Button9.Top - 1

        ' Unlike Button10_Click, this does not change PM.Module1.PreAuthorization.
        SaleType = "Post Authorization"
        MerchantID = Trim$(TextBox2.Text)
        UserID = Trim$(Combo1.Text)
        Invoice = Trim$(Text3.Text)
        Employee = Trim$(Text2.Text)

        OldAmount = TextAmount.Text

        ' The prompt opens with the current amount as its default text.
        Amount = inputbox1("Enter the New Total:", TextAmount.Text)
        ' Non-numeric input becomes "0", which ends the handler below. CDbl normalises the text,
        ' so "12.50" becomes "12.5".
        If IsNumeric(Amount) Then Amount = CStr(CDbl(Amount)) Else Amount = CStr(0)

        ' Exits on cancel or on any total that is zero or less. The amount box has not been
        ' changed yet, so it keeps the old value in that case.
        If CnclChck Or Amount <= 0 Then
            Exit Sub
        End If

        ' The new total is written to the box before the command line is built, because the AMOUNT
        ' switch reads the box and not the Amount field.
        TextAmount.Text = Amount

        path = Trim$(Text1.Text)
        If FExists(path) Then
            path = Application.StartupPath & "\XCResultFile.txt"
            If FExists(path) Then Kill(Application.StartupPath & "\XCResultFile.txt")

            ' This command has no receipt-in-result switches, so its result file holds no receipt
            ' fields.
            ts = "/TRANSACTIONTYPE:ADJUSTMENT " & _
            "/LOCKTRANTYPE " & _
            "/XCTRANSACTIONID:" & Trim$(txtRefNum.Text) & " " & _
            "/LOCKXCTRANSACTIONID " & _
            "/AMOUNT:" & Trim$(TextAmount.Text) & " " & _
            "/LOCKAMOUNT " & _
            "/MID:" & Trim$(TextBox2.Text) & " " & _
            "/LOCKMID " & _
            "/RECEIPT:" & Trim$(Text3.Text) & " " & _
            "/LOCKRECEIPT " & _
            "/CLERK:" & Trim$(Text2.Text) & " " & _
            "/LOCKCLERK" & " " & _
            "/RESULTFILE:""" & Application.StartupPath & "\XCResultFile.txt""" & " " & _
            "/AUTOCLOSE " & _
            "/SMALLWINDOW " & _
            "/STAYONTOP " & _
            "/USERID:" & Trim$(Combo1.Text) & " " & _
            "/PASSWORD:" & Trim$(TextBox1.Text)

            Z = Shell("""" & Trim$(Text1.Text) & """ " & ts, 1)

            ' Restarts the same 500 ms timer as the pre-authorization launch.
            Timer1.Enabled = False
            Timer1.Interval = 500
            Timer1.Enabled = True
        Else
            MsgBox(Trim$(Text1.Text) & " is not a valid path or file name!", , "Error:")
        End If
        m_LastAcceptedClick = System.DateTime.UtcNow
    End Sub

End Class

Namespace MWGift

    ''' <summary>
    ''' Each delegate in this namespace is the handler signature for one operation's Completed
    ''' event. It takes the sender and an event-args object of the type with the same operation
    ''' name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
       Public Delegate Sub ActivateCardCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateCardCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub ActivateCardKeyedCompletedEventHandler(ByVal sender As Object, ByVal e As ActivateCardKeyedCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub AddPointsCompletedEventHandler(ByVal sender As Object, ByVal e As AddPointsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub AddPointsKeyedCompletedEventHandler(ByVal sender As Object, ByVal e As AddPointsKeyedCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub AddValueCompletedEventHandler(ByVal sender As Object, ByVal e As AddValueCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub AddValueKeyedCompletedEventHandler(ByVal sender As Object, ByVal e As AddValueKeyedCompletedEventArgs)

    ''' <summary>
    ''' This ApplyTip delegate and the one in net.merchantware.ps1 are separate types because their
    ''' namespaces differ. Code that imports both namespaces must qualify the name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub ApplyTipCompletedEventHandler(ByVal sender As Object, ByVal e As ApplyTipCompletedEventArgs)


    ''' <summary>
    ''' BalanceInquiry and BalanceInquiryKeyed each have their own delegate and args type, as do the
    ''' other Keyed pairs in this namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub BalanceInquiryCompletedEventHandler(ByVal sender As Object, ByVal e As BalanceInquiryCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub BalanceInquiryKeyedCompletedEventHandler(ByVal sender As Object, ByVal e As BalanceInquiryKeyedCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub ForceSaleCompletedEventHandler(ByVal sender As Object, ByVal e As ForceSaleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub ForceSaleKeyedCompletedEventHandler(ByVal sender As Object, ByVal e As ForceSaleKeyedCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub RedeemPointsCompletedEventHandler(ByVal sender As Object, ByVal e As RedeemPointsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub RedeemPointsKeyedCompletedEventHandler(ByVal sender As Object, ByVal e As RedeemPointsKeyedCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub RetrieveTransactionsCompletedEventHandler(ByVal sender As Object, ByVal e As RetrieveTransactionsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub SaleCompletedEventHandler(ByVal sender As Object, ByVal e As SaleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub SaleKeyedCompletedEventHandler(ByVal sender As Object, ByVal e As SaleKeyedCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub TransferBalanceCompletedEventHandler(ByVal sender As Object, ByVal e As TransferBalanceCompletedEventArgs)

    ''' <summary>
    ''' VoidSale is the only operation in this namespace without a Keyed variant.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub VoidSaleCompletedEventHandler(ByVal sender As Object, ByVal e As VoidSaleCompletedEventArgs)
End Namespace


Namespace net.merchantware.ps1

    ''' <summary>
    ''' Same pattern for the second service group: one delegate per operation, each bound to its own
    ''' Completed args type, so a handler cannot be attached to another operation's event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub ApplyTipCompletedEventHandler(ByVal sender As Object, ByVal e As ApplyTipCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueBatchCompletedEventHandler(ByVal sender As Object, ByVal e As IssueBatchCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueDebitSaleCompletedEventHandler(ByVal sender As Object, ByVal e As IssueDebitSaleCompletedEventArgs)

    ''' <summary>
    ''' The encrypted debit, Level 2, pre-auth and sale operations each come in several
    ''' reader-specific variants, and each variant has its own delegate.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedDebitSaleMagTek10CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedDebitSaleMagTek10CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedDebitSaleMagTek20CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedDebitSaleMagTek20CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedDebitSaleMagensa10CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedDebitSaleMagensa10CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedDebitSaleMagensa20CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedDebitSaleMagensa20CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedLevel2SaleIdTechCompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedLevel2SaleIdTechCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedLevel2SaleMagTek10CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedLevel2SaleMagTek10CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedLevel2SaleMagTek20CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedLevel2SaleMagTek20CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedLevel2SaleMagensa10CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedLevel2SaleMagensa10CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedLevel2SaleMagensa20CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedLevel2SaleMagensa20CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedPreAuthIdTechCompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedPreAuthIdTechCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedPreAuthMagTek10CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedPreAuthMagTek10CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedPreAuthMagTek20CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedPreAuthMagTek20CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedPreAuthMagensa10CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedPreAuthMagensa10CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedPreAuthMagensa20CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedPreAuthMagensa20CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedSaleIdTechCompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedSaleIdTechCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedSaleMagTek10CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedSaleMagTek10CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedSaleMagTek20CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedSaleMagTek20CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedSaleMagensa10CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedSaleMagensa10CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueEncryptedSaleMagensa20CompletedEventHandler(ByVal sender As Object, ByVal e As IssueEncryptedSaleMagensa20CompletedEventArgs)

    ''' <summary>
    ''' Keyed and Swiped forms of the EBT, Level 2, pre-auth and sale operations are separate
    ''' delegates with separate args types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueKeyedEBTBalanceCheckCompletedEventHandler(ByVal sender As Object, ByVal e As IssueKeyedEBTBalanceCheckCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueKeyedEBTCashBenefitSaleCompletedEventHandler(ByVal sender As Object, ByVal e As IssueKeyedEBTCashBenefitSaleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueKeyedEBTFoodStampRefundCompletedEventHandler(ByVal sender As Object, ByVal e As IssueKeyedEBTFoodStampRefundCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueKeyedEBTFoodStampSaleCompletedEventHandler(ByVal sender As Object, ByVal e As IssueKeyedEBTFoodStampSaleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueKeyedForceCompletedEventHandler(ByVal sender As Object, ByVal e As IssueKeyedForceCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueKeyedLevel2SaleCompletedEventHandler(ByVal sender As Object, ByVal e As IssueKeyedLevel2SaleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueKeyedPreAuthCompletedEventHandler(ByVal sender As Object, ByVal e As IssueKeyedPreAuthCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueKeyedSaleCompletedEventHandler(ByVal sender As Object, ByVal e As IssueKeyedSaleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssuePostAuthCompletedEventHandler(ByVal sender As Object, ByVal e As IssuePostAuthCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssuePreAuthVoidCompletedEventHandler(ByVal sender As Object, ByVal e As IssuePreAuthVoidCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueRefundByReferenceCompletedEventHandler(ByVal sender As Object, ByVal e As IssueRefundByReferenceCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueRepeatSaleCompletedEventHandler(ByVal sender As Object, ByVal e As IssueRepeatSaleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueSwipedEBTBalanceCheckCompletedEventHandler(ByVal sender As Object, ByVal e As IssueSwipedEBTBalanceCheckCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueSwipedEBTCashBenefitSaleCompletedEventHandler(ByVal sender As Object, ByVal e As IssueSwipedEBTCashBenefitSaleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueSwipedEBTFoodStampRefundCompletedEventHandler(ByVal sender As Object, ByVal e As IssueSwipedEBTFoodStampRefundCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueSwipedEBTFoodStampSaleCompletedEventHandler(ByVal sender As Object, ByVal e As IssueSwipedEBTFoodStampSaleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueSwipedLevel2SaleCompletedEventHandler(ByVal sender As Object, ByVal e As IssueSwipedLevel2SaleCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueSwipedPreAuthCompletedEventHandler(ByVal sender As Object, ByVal e As IssueSwipedPreAuthCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueSwipedSaleCompletedEventHandler(ByVal sender As Object, ByVal e As IssueSwipedSaleCompletedEventArgs)

    ''' <summary>
    ''' Last delegate of this service group. It follows the same sender plus typed args signature.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
    Public Delegate Sub IssueVoidCompletedEventHandler(ByVal sender As Object, ByVal e As IssueVoidCompletedEventArgs)

End Namespace

Namespace net.merchantware.transport

    ''' <summary>
    ''' Handler signature for the Completed event of the transport service's CreateTransaction
    ''' operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0")> _
       Public Delegate Sub CreateTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As CreateTransactionCompletedEventArgs)

    ''' <summary>
    ''' Serializable and mapped to the transport service's XML namespace. XmlSerializer writes each
    ''' member by its name, so renaming a member changes the XML that is sent or accepted.
    ''' </summary>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1098.0"), _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://transport.merchantware.net/v4/")> _
     Public Enum EntryMode

        ''' <summary>
        ''' Has the implicit value 0, so an unset EntryMode field or a default instance reads as
        ''' Undefined.
        ''' </summary>
        Undefined

        Keyed

        Swiped

        ''' <summary>
        ''' The values run 0 to 3 in the order declared. Reordering the members changes their
        ''' numeric values, though the XML names stay the same.
        ''' </summary>
        KeyedSwiped
    End Enum


End Namespace
