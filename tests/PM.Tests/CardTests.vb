''' <summary>
''' J12-J14: card processing on one running program. The processor is chosen in Credit Card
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
    Public Sub J13_ChargeItProSale()
        Play(Choose(5), Click("ChargeItPro", "Button4", "Combo1", "clerk", "TextBox1", "secret", "TextBox_Setup", "keyed"), Ok(), Click("ChargeItPro", "Button22"),
             PayByCard(), Click("ChargeItPro", "Button17"), Click("Form5", "Button1"))
        Assert.Equal({"Operation Completed!"}, Messages)
        Assert.Matches("^CC:\*{4}1111 Approval:\d+ UniqueTransID:\d+$", CStr(LastInvoice("Payment")))
        Assert.Equal("ChargeItPro|12.50|1111|CreditSale|APPROVED", LastLog())
    End Sub

End Class
