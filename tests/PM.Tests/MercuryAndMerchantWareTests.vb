Imports System.IO

''' <summary>
''' J12-J13 for Mercury (the DsiPDCX control's stand-in in the program), Mercury2 (eConduit over
''' HTTP, answered by the stand-in program ProcessorHost) and MerchantWARE (the CayGen program):
''' the processor chosen in Credit Card Processing Setup, its account saved in its own form, then
''' the card jobs as the sale, Form15 and the gift menu open that form.
''' </summary>
Public Class MercuryAndMerchantWareTests
    Inherits ProgramSteps
    Implements IClassFixture(Of SalesProgram)

    Public Sub New(program As SalesProgram)
        MyBase.New(program)
        CardSale()
    End Sub

    Private Shared Function Yes() As Func(Of Boolean)
        Return Click("Form44", "Button3")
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

    Private Sub MercurySale()
        MercuryAccount()
        Play(PayByCard(), Click("MercuryPay", "Button17"), Ok(), Click("Form5", "Button1"))
    End Sub

    <Fact>
    Public Sub J13_MercurySale()
        MercurySale()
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
    Private Shared Function Host() As Process
        For Each s In XDocument.Load(Path.Combine(ProgramFolder, "PM.exe.config")).Descendants("setting")
            Global.PM.My.MySettings.Default(s.@name) = s.<value>.Value
        Next
        Dim p = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(ProgramFolder, "ProcessorHost.exe") & """") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        p.StandardOutput.ReadLine()
        Return p
    End Function

    Private Shared Sub StopHost(host As Process)
        If Not host.HasExited Then host.Kill()
    End Sub

    ''' <summary>Setup mode: Add New Terminal, the pairing data, Pair Terminal, Save Terminal.</summary>
    Private Sub Mercury2Account()
        Play(Choose(7), Click("MercuryPay2", "Button10"),
             Click("MercuryPay2", "Button3", "TextBox2", "SN1", "Text1", "Shop", "Tex2", "Ann", "Text3", "1 Main St", "Text4", "Town", "Text5", "NY", "Text6", "10001", "Text7", "a@b.c", "Text8", "555"),
             Ok(), Click("MercuryPay2", "Button5"), Ok(), Click("MercuryPay2", "Button22"))
    End Sub

    <Fact>
    Public Sub J13_Mercury2Sale()
        Dim h = Host()
        Try
            Mercury2Account()
            Play(PayByCard(), Click("MercuryPay2", "Button17"), Ok(), Click("Form5", "Button1"))
        Finally
            StopHost(h)
        End Try
        Assert.StartsWith("Pairing completed!", Messages(0))
        Assert.Equal({"Operation Completed!", "APPROVED" & vbCrLf & "AuthCode: " & CStr(Db("SELECT Approval FROM CCTransactionLog"))}, Messages.Skip(1))
        Assert.Equal(1L, Db("SELECT COUNT(*) FROM MercuryPay2 WHERE TerminalSerial = 'SN1'"))
        Assert.Matches("^CC:\*{4}1111 Auth:\d{6} Ref#:" & CStr(LastInvoice("InvoiceID")) & "$", CStr(LastInvoice("Payment")))
        Assert.Equal("MercuryPay2|12.5|1111|Sale|APPROVED", LastLog())
    End Sub

    ' ---- MerchantWARE ----

    Private Sub MerchantWareAccount()
        Play(Choose(2), Click("MerchantWARE", "CheckBox2"), Ok(),
             Click("MerchantWARE", "Button1", "Combo1", "Shop", "TextBox1", "S1", "TextBox2", "K1", "Text6", "127.0.0.1", "TextBox3", "T1"), Ok(), Click("MerchantWARE", "Button18"))
    End Sub

    <Fact>
    Public Sub J13_MerchantWarePreAuthorizedSale()
        MerchantWareAccount()
        Play(PayByCard(), Click("MerchantWARE", "Button10"), Ok(), Click("Form5", "Button1"))
        Assert.Equal("Operation Completed!", Messages(1))
        Assert.StartsWith("AuthCode: ", Messages(2))
        Assert.Matches("^CC:\*{4}1111 AuthCode:\d{6} RefNum:\d+$", CStr(LastInvoice("Payment")))
        Assert.Equal("MerchantWare|12.50|1111|AUTHORIZATION|APPROVED", LastLog())
    End Sub

End Class
