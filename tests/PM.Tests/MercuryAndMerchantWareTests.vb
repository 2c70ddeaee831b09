Imports System.IO

''' <summary>
''' Card processing for Mercury (the DsiPDCX control's stand-in in the program), Mercury2 (eConduit over
''' HTTP, answered by the stand-in program ProcessorHost) and MerchantWARE (the CayGen program):
''' the processor chosen in Credit Card Processing Setup, its account saved in its own form, then
''' the card jobs as the sale, Form15 and the gift menu open that form.
''' </summary>
Public Class MercuryAndMerchantWareTests
    Inherits ProgramSteps
    Implements IClassFixture(Of SalesProgram)
    Implements IDisposable

    Private host As Process

    Public Sub New(program As SalesProgram)
        MyBase.New(program)
        CardSale()
        ' A processor form closed by a cancelled sale is kept, with its state, by My.Forms; each
        ' test starts with new ones, as after a start of the program.
        Play(Act(Sub()
                     For Each name In {"m_MercuryPay", "m_MercuryPay2", "m_MerchantWARE"}
                         Dim f = CType(Global.PM.My.MyProject.Forms.GetType().GetField(name).GetValue(Global.PM.My.MyProject.Forms), Form)
                         If f IsNot Nothing Then f.Dispose()
                     Next
                 End Sub))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If host IsNot Nothing AndAlso Not host.HasExited Then host.Kill()
    End Sub

    Private Shared Function Yes() As Func(Of Boolean)
        Return Click("Form44", "Button3")
    End Function

    ''' <summary>The processor's account saved, then one widget sold through its sale button.</summary>
    Private Sub Sale(form As String)
        Select Case form
            Case "MercuryPay" : MercuryAccount()
            Case "MercuryPay2" : Mercury2Account()
            Case "MerchantWARE" : MerchantWareAccount()
        End Select
        Play(PayByCard(), Click(form, If(form = "MerchantWARE", "Button10", "Button17")), Ok(), Click("Form5", "Button1"))
    End Sub

    ''' <summary>The last log row's integration, amount, type and result.</summary>
    Private Shared Function Logged() As String
        Return CStr(Db("SELECT Integration || '|' || Amount || '|' || TransactionType || '|' || ErrorMessage FROM CCTransactionLog ORDER BY rowid DESC LIMIT 1"))
    End Function

    ''' <summary>Form15 (menu ref) finds the last invoice and refunds it whole back to the card.</summary>
    Private Shared Function RefundToCard() As Func(Of Boolean)()
        Return {Act(Sub() F.ref.PerformClick()), Click("Form15", "Button8", "Text1", CStr(LastInvoice("InvoiceID"))), Click("Form15", "Button18"), Yes(), Yes()}
    End Function

    ' ---- Mercury ----

    Private Sub MercuryAccount()
        Play(Choose(6), Click("MercuryPay", "Button5", "Combo1", "clerk", "TextBox1", "secret", "cmbMerchantIDs", "M1", "cmbSecureDevices", "IDTMSRHID",
                              "cmbPadTypes", "none", "txtNETePayHostList", "127.0.0.1", "txtGIFTePayHostList", "127.0.0.1"), Ok(), Click("MercuryPay", "Button22"))
    End Sub

    <Fact>
    Public Sub MercurySale()
        Sale("MercuryPay")
        Assert.Equal("Operation Completed!", Messages(0))
        Assert.StartsWith("CmdStatus: Approved", Messages(1))
        Assert.Matches("^CC:\*{4}1111 Auth:\d{6} Ref#:\d+ Rec#:R\d+$", CStr(LastInvoice("Payment")))
        Assert.Equal("MercuryPay|12.50|1111|Sale|APPROVED", LastLog())
    End Sub

    ' ---- Mercury2 ----

    ''' <summary>
    ''' Starts ProcessorHost beside PM.exe (a leftover run may already hold its port; that one then
    ''' answers) and points the settings where PM.exe.config points the program.
    ''' </summary>
    Private Sub StartHost()
        For Each s In XDocument.Load(Path.Combine(ProgramFolder, "PM.exe.config")).Descendants("setting")
            Global.PM.My.MySettings.Default(s.@name) = s.<value>.Value
        Next
        host = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(ProgramFolder, "ProcessorHost.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        host.StandardOutput.ReadLine()
    End Sub

    ''' <summary>Setup mode: Add New Terminal, the pairing data, Pair Terminal, Save Terminal.</summary>
    Private Sub Mercury2Account()
        StartHost()
        Play(Choose(7), Click("MercuryPay2", "Button10"),
             Click("MercuryPay2", "Button3", "TextBox2", "SN1", "Text1", "Shop", "Tex2", "Ann", "Text3", "1 Main St", "Text4", "Town", "Text5", "NY", "Text6", "10001", "Text7", "a@b.c", "Text8", "555"),
             Ok(), Click("MercuryPay2", "Button5"), Ok(), Click("MercuryPay2", "Button22"))
    End Sub

    <Fact>
    Public Sub Mercury2Sale()
        Sale("MercuryPay2")
        Assert.StartsWith("Pairing completed!", Messages(0))
        Assert.Equal({"Operation Completed!", "APPROVED" & vbCrLf & "AuthCode: " & CStr(Db("SELECT Approval FROM CCTransactionLog"))}, Messages.Skip(1))
        Assert.Equal(1L, Db("SELECT COUNT(*) FROM MercuryPay2 WHERE TerminalSerial = 'SN1'"))
        Assert.Matches("^CC:\*{4}1111 Auth:\d{6} Ref#:" & CStr(LastInvoice("InvoiceID")) & "$", CStr(LastInvoice("Payment")))
        Assert.Equal("MercuryPay2|12.5|1111|Sale|APPROVED", LastLog())
    End Sub

    ''' <summary>A sale whose terminal can't be reached ends in the error's message and log row; nothing is paid.</summary>
    <Fact>
    Public Sub AnUnreachableMercury2TerminalIsLoggedAndNothingIsPaid()
        Mercury2Account()
        Messages.Clear()
        Dim api = Global.PM.My.MySettings.Default("PM_econduit_api")
        Global.PM.My.MySettings.Default("PM_econduit_api") = "http://127.0.0.1:9"
        Try
            Play(PayByCard(), Click("MercuryPay2", "Button17"), Ok(), Click("MercuryPay2", "Button22"))
        Finally
            Global.PM.My.MySettings.Default("PM_econduit_api") = api
        End Try
        Assert.Single(Messages)
        Assert.Equal("ERROR", Db("SELECT ErrorCode FROM CCTransactionLog"))
        Assert.Equal(0L, Db("SELECT COUNT(*) FROM Invoice"))
    End Sub

    ' ---- MerchantWARE ----

    Private Sub MerchantWareAccount()
        Play(Choose(2), Click("MerchantWARE", "CheckBox2"), Ok(),
             Click("MerchantWARE", "Button1", "Combo1", "Shop", "TextBox1", "S1", "TextBox2", "K1", "Text6", "127.0.0.1", "TextBox3", "T1"), Ok(), Click("MerchantWARE", "Button18"))
    End Sub

    <Fact>
    Public Sub MerchantWarePreAuthorizedSale()
        Sale("MerchantWARE")
        Assert.Equal("Operation Completed!", Messages(1))
        Assert.StartsWith("AuthCode: ", Messages(2))
        Assert.Matches("^CC:\*{4}1111 AuthCode:\d{6} RefNum:\d+$", CStr(LastInvoice("Payment")))
        Assert.Equal("MerchantWare|12.50|1111|AUTHORIZATION|APPROVED", LastLog())
    End Sub

    ''' <summary>
    ''' The log's post-authorisation list (menu) holds the sale waiting for its final total; the
    ''' chosen row's Mercury2 tip adjust or MerchantWARE post-authorisation for a new total adds the
    ''' difference to the invoice as a tip line.
    ''' </summary>
    <Theory>
    <InlineData("MercuryPay2", "Button2", "MercuryPay2|15|TIP ADJUST|SUCCESS")>
    <InlineData("MerchantWARE", "Button9", "MerchantWare|15|POST-AUTHORIZATION|APPROVED")>
    Public Sub TipAdjustOrPostAuthorizationFromTheLog(form As String, button As String, expected As String)
        Sale(form)
        Dim invoice = CStr(LastInvoice("InvoiceID"))
        Dim listed = ""
        Play(Menu("PostAuthorizationToolStripMenuItem"), Act(Sub() listed = CStr(CType(Ctl("CCProcessingLog", "DataGridView1"), DataGridView).Rows.Count)), PickFirstLogRow(),
             Click("CCProcessingLog", "Button9"), Click(form, button), Click("Form43", "Button1", "Text1", "15.00"), MyBase.Logged(2),
             Menu("PostAuthorizationToolStripMenuItem"), Act(Sub() listed &= " " & CType(Ctl("CCProcessingLog", "DataGridView1"), DataGridView).Rows.Count), Click("CCProcessingLog", "Button21"))
        ' The completed sale leaves the log's list of sales waiting for their final total.
        Assert.Equal("1 0", listed)
        Assert.Equal(expected, Logged())
        Assert.Equal(2.5, Db("SELECT Price FROM [Cross] WHERE InvoiceID = @p0 AND ItemID = 'TIP'", invoice))
    End Sub

    ' ---- refund and void from Form15 ----

    <Theory>
    <InlineData("MercuryPay", "Button19", "MercuryPay|12.50|Return|APPROVED")>
    <InlineData("MercuryPay", "Button9", "MercuryPay|12.50|VoidSaleByRecordNo|APPROVED")>
    <InlineData("MercuryPay2", "Button19", "MercuryPay2|12.5|Refund|APPROVED")>
    <InlineData("MercuryPay2", "Button9", "MercuryPay2|12.5|Void|APPROVED")>
    <InlineData("MerchantWARE", "Button3", "MerchantWare|12.5|REFUND|APPROVED")>
    <InlineData("MerchantWARE", "Button5", "MerchantWare|12.50|VOID|APPROVED")>
    Public Sub RefundAndVoidFromForm15(form As String, button As String, expected As String)
        Sale(form)
        Play(RefundToCard(), Click(form, button), Ok())
        Assert.Equal(expected, Logged())
    End Sub

    <Fact>
    Public Sub AMercuryVoidNeedsTheRefAndRecNumbers()
        Sale("MercuryPay")
        Play(RefundToCard(), Click("MercuryPay", "Button9", "txtRefNum", ""), Ok(), Click("MercuryPay", "Button22"))
        Assert.Equal("Please enter a credit card reference with a Ref# and Rec# first!", Messages.Last())
        Assert.Equal("MercuryPay|12.50|Sale|APPROVED", Logged())
    End Sub

    ' ---- gift cards ----

    ''' <summary>The gift menu opens the processor's form for issue, add value and balance.</summary>
    <Theory>
    <InlineData("MercuryPay", "Button1", Nothing, "CmdStatus: Approved", "MercuryPay|20.00|Issue|APPROVED")>
    <InlineData("MercuryPay", "Button6", Nothing, "CmdStatus: Approved", "MercuryPay|20.00|Reload|APPROVED")>
    <InlineData("MercuryPay", "Button4", Nothing, "CmdStatus: Approved", Nothing)>
    <InlineData("MercuryPay2", "Button1", Nothing, "APPROVED", "MercuryPay2|20|Gift Issue|APPROVED")>
    <InlineData("MercuryPay2", "Button6", Nothing, "APPROVED", "MercuryPay2|20|Gift Add Value|APPROVED")>
    <InlineData("MercuryPay2", "Button4", Nothing, "Current Balance: $", Nothing)>
    <InlineData("MerchantWARE", "Button6", "6050110000000001", "ApprovalStatus: APPROVED", "MerchantWare|20.00|GIFT ADD VALUE|APPROVED ")>
    <InlineData("MerchantWARE", "Button4", "6050110000000001", "ApprovalStatus: APPROVED", Nothing)>
    Public Sub GiftMenuJobs(form As String, button As String, card As String, said As String, expected As String)
        Select Case form
            Case "MercuryPay" : MercuryAccount()
            Case "MercuryPay2" : Mercury2Account()
            Case "MerchantWARE" : MerchantWareAccount()
        End Select
        Messages.Clear()
        Dim steps As New List(Of Func(Of Boolean)) From {Menu("GiftCardsToolStripMenuItem"), Click(form, button, "TextAmount", "20.00", If(form = "MercuryPay2", "TextBox1", "Text3"), "1")}
        If card IsNot Nothing Then steps.Add(Click("Form43", "Button1", "Text1", card))
        Play(steps, Ok(), Click(form, If(form = "MerchantWARE", "Button18", "Button22")))
        Assert.StartsWith(said, Messages.Single())
        Assert.Equal(expected, Logged())
    End Sub

    ''' <summary>A gift card issued from the gift menu pays the sale (Gift Card Sale), and Form15 refunds it to the card.</summary>
    <Theory>
    <InlineData("MercuryPay", "^CC:\*{4}1111 Auth:\d+$", "MercuryPay|12.50|Return|APPROVED")>
    <InlineData("MercuryPay2", "^CC:\*{4}0001 Auth:\d{6} Ref#:\d+$", "MercuryPay2|12.5|Gift Refund|APPROVED")>
    Public Sub GiftCardSaleThenRefund(form As String, paid As String, expected As String)
        Sale(form)
        Play(Menu("GiftCardsToolStripMenuItem"), Click(form, "Button1", "TextAmount", "20.00"), Ok(), Click(form, "Button22"),
             PayByCard(), Click(form, "Button8"), Ok(), Click("Form5", "Button1"))
        Assert.Matches(paid, CStr(LastInvoice("Payment")))
        Play(RefundToCard(), Click(form, "Button7"), Ok())
        Assert.Equal(expected, Logged())
    End Sub

    ''' <summary>A card the stand-in declines ends in the form's decline message; nothing is paid.</summary>
    <Theory>
    <InlineData("MercuryPay", "CmdStatus: Declined", "INVALID CARD NUMBER")>
    <InlineData("MercuryPay2", "DECLINED: invalid card number", "DECLINED: invalid card number")>
    <InlineData("MerchantWARE", "Result: DECLINED;Invalid card number", "DECLINED;Invalid card number")>
    Public Sub ADeclinedCardIsNotPaid(form As String, said As String, logged As String)
        Environment.SetEnvironmentVariable("STANDIN_CARD", "4111111111111112")
        Try
            Select Case form
                Case "MercuryPay" : MercuryAccount()
                Case "MercuryPay2" : Mercury2Account()
                Case "MerchantWARE" : MerchantWareAccount()
            End Select
            Messages.Clear()
            Play(PayByCard(), Click(form, If(form = "MerchantWARE", "Button10", "Button17")), Ok(), Click(form, If(form = "MerchantWARE", "Button18", "Button22")))
        Finally
            Environment.SetEnvironmentVariable("STANDIN_CARD", Nothing)
        End Try
        Assert.StartsWith(said, Messages.Single())
        Assert.Equal(logged, Db("SELECT ErrorMessage FROM CCTransactionLog"))
        Assert.Equal(0L, Db("SELECT COUNT(*) FROM Invoice"))
    End Sub

    ' ---- what the forms read and write ----

    ''' <summary>Mercury's requests nest their elements and write numbers with a dot whatever the culture.</summary>
    <Theory>
    <InlineData("en-US")>
    <InlineData("de-DE")>
    Public Sub MercuryRequestsNestElementsAndWriteNumbersWithADot(culture As String)
        Dim before = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(culture)
        Try
            Dim amount As New Dictionary(Of String, Object) From {{"Purchase", 12.5D}, {"Gratuity", 0.0}}
            Dim request = Global.PM.XMLHelper.BuildXMLRequest(New Dictionary(Of String, Object) From {{"TranType", "Credit"}, {"Amount", amount}}, "Transaction").ToString()
            Assert.Equal("<TStream><Transaction><TranType>Credit</TranType><Amount><Purchase>12.5</Purchase><Gratuity>0</Gratuity></Amount></Transaction></TStream>", request)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    <Fact>
    Public Sub MercuryRepliesAreReadAsOneFlatList()
        Dim reply = Global.PM.XMLHelper.ParseXMLResponse("<RStream><CmdResponse><CmdStatus>Approved</CmdStatus><TextResponse/></CmdResponse><TranResponse><AcctNo>XXXX1111</AcctNo><Amount><Purchase>12.50</Purchase></Amount></TranResponse></RStream>")
        Assert.Equal({"CmdStatus=Approved", "TextResponse=", "AcctNo=XXXX1111", "Purchase=12.50"}, reply.Select(Function(kv) kv.Key & "=" & kv.Value))
    End Sub

    ''' <summary>The tags MerchantWARE reads from CayGen's answer: trimmed, empty when missing (AmountApproved 0.00).</summary>
    <Theory>
    <InlineData("ApprovalStatus", "APPROVED")>
    <InlineData("ReferenceID", "3000000007")>
    <InlineData("Error", "")>
    <InlineData("Token", "")>
    <InlineData("AmountApproved", "0.00")>
    Public Sub MerchantWareReadsCayGenTags(tag As String, value As String)
        Dim answer = "<CayGenOutput>" & vbCrLf & "<Error></Error>" & vbCrLf & "<ApprovalStatus> APPROVED </ApprovalStatus>" & vbCrLf & "<ReferenceID>3000000007</ReferenceID>" & vbCrLf & "</CayGenOutput>"
        Assert.Equal(value, Global.PM.GetStringBetween(answer, "<" & tag & ">", "</" & tag & ">"))
    End Sub

End Class
