''' <summary>
''' Card processing on one running program. The processor is chosen in Credit Card
''' Processing Setup (ChangeProcessor), its account saved in its own form; the sale is rung up
''' and paid by card (F6, F1) through that form and its stand-in.
''' </summary>
Public Class CardTests
    Inherits ProgramSteps
    Implements IClassFixture(Of SalesProgram)

    ''' <summary>Each test starts on the sales screen alone, with one item, no sales and no accounts.</summary>
    Public Sub New(program As SalesProgram)
        MyBase.New(program)
        CardSale()
    End Sub

    <Fact>
    Public Sub ChargeItProSale()
        Play(Account(5), PayByCard(), Click("ChargeItPro", "Button17"), Click("Form5", "Button1"))
        Assert.Equal({"Operation Completed!"}, Messages)
        Assert.Matches("^CC:\*{4}1111 Approval:\d+ UniqueTransID:\d+$", CStr(LastInvoice("Payment")))
        Assert.Equal("ChargeItPro|12.50|1111|CreditSale|APPROVED", LastLog())
    End Sub

    <Fact>
    Public Sub XChargeSale()
        Play(XChargeAccount(), PayByCard(), Click("XCHARGE", "Button17"), Click("Form5", "Button1"), Act(Sub() Messages.Add("sales screen enabled: " & F.Enabled)))
        Assert.Equal({"Operation Completed!", "sales screen enabled: True"}, Messages)
        Assert.Matches("^CC:\*{4}1111 Approval:\d+$", CStr(LastInvoice("Payment")))
        Assert.Equal("X-Charge|12.50|1111|PURCHASE|SUCCESS", LastLog())
    End Sub

    ''' <summary>A card failing the Luhn check: the row is logged as declined and the sale stays unpaid.</summary>
    <Theory>
    <InlineData(1, "XCHARGE", "X-Charge|12.50|1112|PURCHASE|DECLINED", "")>
    Public Sub ADeclinedCardIsLoggedAndNothingIsPaid(box As Integer, form As String, row As String, said As String)
        Environment.SetEnvironmentVariable("STANDIN_CARD", "4111111111111112")
        Try
            Play(Account(box), PayByCard(), Click(form, "Button17"), Logged(1), Click(form, "Button22"))
        Finally
            Environment.SetEnvironmentVariable("STANDIN_CARD", Nothing)
        End Try
        Assert.Equal(said, String.Join("/", Messages.Skip(1)))
        Assert.Equal(row, LastLog())
        Assert.Null(LastInvoice("Payment"))
    End Sub

    ''' <summary>The integration-fee check stays in force: without a valid integration password the sale ends at the purchase screen, which takes no payment.</summary>
    <Theory>
    <InlineData("", "You need to pay the integration fee,")>
    <InlineData("12345", "Invalid Integration Password!")>
    Public Sub PCChargeWithoutAValidIntegrationPasswordRefusesTheSale(password As String, first As String)
        Play(Choose(4), Click("PCCharge", "Button1", "Combo1", "u1", "TextBox1", "p1", "cboProc", "FDC", "txtMerchant", "4455", "cboUSBDevices", "USB card reader", "TextBox2", password), Ok(), Click("PCCharge", "Button22"),
             PayByCard(), Click("PCCharge", "Button17"), Logged(0, "PayPalPayment"), Click("PayPalPayment", "Button1"), Ok(), Click("PayPalPayment", "Button2"), Click("PCCharge", "Button22"))
        Assert.StartsWith(first, Messages(1))
        Assert.StartsWith("The purchase of the integration can not be completed", Messages.Last())
        Assert.Equal(0L, Db("SELECT COUNT(*) FROM CCTransactionLog"))
        Assert.Null(LastInvoice("Payment"))
    End Sub

    ''' <summary>No processor: the card is taken outside the program and its last four digits kept.</summary>
    <Fact>
    Public Sub NonIntegratedCardKeepsTheLastFourDigits()
        Play(Choose(3), Ok(), PayByCard(), Click("ChangeProcessor", "Button18"), Click("Form43", "Button1", "Text1", "4242"), Logged(0, "Form5"), Click("Form5", "Button1"))
        Assert.Equal("CC:****4242", LastInvoice("Payment"))
        Assert.Equal(0L, Db("SELECT COUNT(*) FROM CCTransactionLog"))
    End Sub

    ''' <summary>Split tender: two card amounts in Form50, each charged through X-Charge in turn.</summary>
    <Fact>
    Public Sub SplitTenderChargesTwoCards()
        Dim first As Form = Nothing
        Play(XChargeAccount(), Ring("1", "W1"), Act(Sub() Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F8))), Act(Sub() Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F1))),
             Click("Form50", "Button18"), Click("Form50", "ImgUnChk1"), Click("Form50", "ImgUnChk2"), Click("Form50", "Button19", "Text1", "5.00", "Text2", "7.50"),
             Act(Sub() first = OpenForm("XCHARGE")), Click("XCHARGE", "Button17"), New Func(Of Boolean)(Function() OpenForm("XCHARGE") IsNot Nothing AndAlso OpenForm("XCHARGE") IsNot first),
             Click("XCHARGE", "Button17"), Logged(0, "Form5"), Click("Form5", "Button1"))
        Assert.Equal("Multiple: CC:1111 CC:1111 |CC=5.00;CC=7.50", LastInvoice("Payment || '|' || MultiPayAmnts"))
        Assert.Equal("X-Charge|5.00|1111|PURCHASE|SUCCESS;X-Charge|7.50|1111|PURCHASE|SUCCESS", Db("SELECT group_concat(Integration || '|' || Amount || '|' || Last4Digits || '|' || TransactionType || '|' || ErrorMessage, ';') FROM (SELECT * FROM CCTransactionLog ORDER BY CAST(Amount AS REAL))"))
    End Sub

    ''' <summary>An X-Charge sale refunded from Form15 (whole invoice) back to the same card.</summary>
    <Fact>
    Public Sub XChargeRefundFromForm15()
        Play(XChargeAccount(), PayByCard(), Click("XCHARGE", "Button17"), Click("Form5", "Button1"))
        Dim invoice = CStr(LastInvoice("InvoiceID"))
        Play(Act(Sub() F.ref.PerformClick()), Click("Form15", "Button8", "Text1", invoice), Click("Form15", "Button18"), Click("Form44", "Button3"), Click("Form44", "Button3"),
             Click("XCHARGE", "Button19"), Logged(2), New Func(Of Boolean)(Function() OpenForm("Form15") Is Nothing))
        Assert.Equal("X-Charge|12.50|1111|Credit Refund/Void|SUCCESS", LastLog())
        Assert.Equal(invoice, Db("SELECT Invoice FROM CCTransactionLog ORDER BY rowid DESC LIMIT 1"))
        Assert.Equal("True", Db("SELECT Refunded FROM Invoice WHERE InvoiceID = @p0", invoice))
    End Sub

    ''' <summary>A ChargeItPro sale credited back (Credit Refund) or voided from Form15.</summary>
    <Theory>
    <InlineData("Button19", "ChargeItPro|12.50|1111|CreditReturn|APPROVED")>
    <InlineData("Button5", "ChargeItPro|12.50|1111|GenericVoid|APPROVED")>
    Public Sub ChargeItProRefundAndVoidFromForm15(button As String, row As String)
        Play(Account(5), PayByCard(), Click("ChargeItPro", "Button17"), Click("Form5", "Button1"))
        Dim invoice = CStr(LastInvoice("InvoiceID"))
        Play(Act(Sub() F.ref.PerformClick()), Click("Form15", "Button8", "Text1", invoice), Click("Form15", "Button18"), Click("Form44", "Button3"), Click("Form44", "Button3"),
             Click("ChargeItPro", button), Logged(2), New Func(Of Boolean)(Function() OpenForm("Form15") Is Nothing))
        Assert.Equal(row, LastLog())
        Assert.Equal(invoice, Db("SELECT Invoice FROM CCTransactionLog ORDER BY rowid DESC LIMIT 1"))
        Assert.Equal("True", Db("SELECT Refunded FROM Invoice WHERE InvoiceID = @p0", invoice))
    End Sub

    ''' <summary>Gift cards from the gift menu (add value, balance), then a sale paid by the gift card.</summary>
    <Theory>
    <InlineData(1, "XCHARGE", "Button6", "", "Button8", "X-Charge|20.00|0001|GIFT ADD VALUE|SUCCESS", "^CC:\*{4}0001 Approval:\d+$")>
    <InlineData(5, "ChargeItPro", "Button10", "Button9", "Button8", "ChargeItPro|20.00|0201|GiftAddValue|APPROVED", "^CC:\*{4}0201 Approval:\d+ UniqueTransID:\d+$")>
    Public Sub GiftCardAddValueBalanceAndSale(box As Integer, form As String, addValue As String, balance As String, sale As String, row As String, paid As String)
        Dim added = ""
        ' A gift card of its own, whose balance no other test has changed (in-process stand-ins keep
        ' a balance per card for the whole run).
        Environment.SetEnvironmentVariable("STANDIN_CARD", "6050110000000201")
        Try
            Play(Account(box), Menu("GiftCardsToolStripMenuItem"), Click(form, addValue, "TextAmount", "20.00"), Logged(1), Act(Sub() added = LastLog()),
                 If(balance = "", New Func(Of Boolean)(Function() True), Click(form, balance)), Logged(1), Click(form, "Button22"), PayByCard(), Click(form, sale), Logged(1, "Form5"), Click("Form5", "Button1"))
        Finally
            Environment.SetEnvironmentVariable("STANDIN_CARD", Nothing)
        End Try
        Assert.Equal(row, added)
        Assert.Matches(paid, CStr(LastInvoice("Payment")))
        If balance <> "" Then Assert.StartsWith("Current Balance: $20.00", Messages(2))
    End Sub

    ''' <summary>
    ''' The log: a pre-authorisation through X-Charge, the day's rows viewed, printed and sent
    ''' to Excel; then post-authorisation of the chosen row for a new total adds the difference as a
    ''' tip line to the invoice.
    ''' </summary>
    <Fact>
    Public Sub LogViewPrintExcelAndPostAuthorization()
        Dim shown = ""
        Play(XChargeAccount(), PayByCard(), Click("XCHARGE", "Button10"), Click("Form5", "Button1"))
        Dim before = PdfCount()
        Dim invoice = CStr(LastInvoice("InvoiceID"))
        Play(Menu("CreditCardTransactionLogToolStripMenuItem"), Act(Sub() shown = Grid().Rows.Count & " " & Grid().Rows(0).Cells("TransactionType").Value),
             Click("CCProcessingLog", "Button17"), Click("CCProcessingLog", "Button20"), Click("CCProcessingLog", "Button21"),
             Menu("PostAuthorizationToolStripMenuItem"), PickFirstLogRow(),
             Click("CCProcessingLog", "Button9"), Click("XCHARGE", "Button9"), Click("Form43", "Button1", "Text1", "15.00"), Logged(2))
        Assert.Equal("1 PRE-AUTHORIZATION", shown)
        Assert.Matches("(?s)X-Charge.*MID9 +clerk +12.50", Printed(before))
        ' The Excel stand-in numbers its workbooks (Book1.txt, Book2.txt, ...): the export is the newest.
        Dim book = New IO.DirectoryInfo(ProgramFolder).GetFiles("Book*.txt").OrderBy(Function(x) x.LastWriteTime).Last()
        Assert.Contains(vbTab & "PRE-AUTHORIZATION" & vbTab, IO.File.ReadAllText(book.FullName))
        Assert.Equal("X-Charge|15.0|1111|POST-AUTHORIZATION|SUCCESS", LastLog())
        Assert.Equal(2.5, Db("SELECT Price FROM [Cross] WHERE InvoiceID = @p0 AND ItemID = 'TIP'", invoice))
    End Sub

    ''' <summary>A log row picked before the dates change is no longer picked once the grid reloads.</summary>
    <Fact>
    Public Sub ALogRowPickedBeforeTheDatesChangeIsNotPostAuthorized()
        Play(XChargeAccount(), PayByCard(), Click("XCHARGE", "Button10"), Click("Form5", "Button1"))
        Play(Menu("PostAuthorizationToolStripMenuItem"), PickFirstLogRow(), Click("CCProcessingLog", "Button9", "Text6", "2001-01-01", "Text1", "2001-01-02"), Ok())
        Assert.Equal("Please select a Transaction from the table first!", Messages.Last())
    End Sub

    ''' <summary>
    ''' X-Charge's result file as the form reads it (written here where X-Charge would write it):
    ''' the approved amount pays the sale, adds a tip line on top, or is a partial approval whose
    ''' line leaves the rest to pay.
    ''' </summary>
    <Theory>
    <InlineData("12.50", "CC:****9876 Approval:12345", "", "X-Charge|12.50|9876|PURCHASE|SUCCESS")>
    <InlineData("15.00", "CC:****9876 Approval:12345", "TIP", "X-Charge|12.50|9876|PURCHASE|SUCCESS")>
    <InlineData("10.00", Nothing, "PARTIAL APPROVAL", "X-Charge|10.0|9876|PURCHASE|SUCCESS")>
    Public Sub XChargeResultFilePaysAddsATipOrAPartialApproval(approved As String, paid As String, line As String, row As String)
        ' A tip or partial approval line is sold from supplier NONE; the other suppliers keep their details.
        Db("DELETE FROM Supplier WHERE SupplierID IN ('ACME', 'NONE')")
        Db("INSERT INTO Supplier (SupplierID, SupplierWeb, SupplierService, Comments) VALUES ('ACME', 'acme.com', 'svc', 'note'), ('NONE', 'none', 'none', 'none')")
        Dim result = {"RESULT=success", "APPROVALCODE=012345", "ACCOUNT=XXXXXXXXXXXX9876", "ACCOUNTTYPE=VISA", "TYPE=PURCHASE", "XCTRANSACTIONID=77", "RECEIPT_ENTRYMETHOD=SWIPED", "APPROVEDAMOUNT=" & approved}
        Play(Choose(1), Click("XCHARGE", "Button1", "Combo1", "clerk", "TextBox1", "secret", "TextBox2", "MID9", "Text1", "/bin/true"), Ok(), Click("XCHARGE", "Button22"),
             PayByCard(), Click("XCHARGE", "Button17"), Act(Sub() IO.File.WriteAllLines(IO.Path.Combine(ProgramFolder, "XCResultFile.txt"), result)),
             If(paid Is Nothing, {Logged(1)}, {Logged(0, "Form5"), Click("Form5", "Button1")}))
        Assert.Equal(paid, LastInvoice("Payment"))
        Assert.Equal(row, LastLog())
        ' A paid sale has moved its lines from the ticket (SalesGrid) to the invoice ([Cross]).
        Assert.Equal("acme.com svc note", Db("SELECT SupplierWeb || ' ' || SupplierService || ' ' || Comments FROM Supplier WHERE SupplierID = 'ACME'"))
        If line <> "" Then Assert.Equal(1L, Db("SELECT (SELECT COUNT(*) FROM SalesGrid WHERE ItemID = @p0) + (SELECT COUNT(*) FROM [Cross] WHERE ItemID = @p0)", line))
    End Sub

    Private Shared Function Grid() As DataGridView
        Return CType(Ctl("CCProcessingLog", "DataGridView1"), DataGridView)
    End Function

End Class
