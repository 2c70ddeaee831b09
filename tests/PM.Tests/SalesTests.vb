Imports System.Windows.Forms
Imports PM

''' <summary>
''' The jobs of the sales screen, played on one running program through Form1's own
''' handlers and the dialogs they open, then the rules those jobs rest on.
''' </summary>
Public Class SalesTests
    Inherits ProgramSteps
    Implements IClassFixture(Of SalesProgram)

    ''' <summary>Each test starts from an empty ticket, prices before tax, and two items.</summary>
    Public Sub New(program As SalesProgram)
        ' The fixture is one running program shared by every test in this class, so each test's
        ' constructor has to bring it back to a known state before anything is rung.
        MyBase.New(program)
        ' The two settings and the press of Button5 run as one step on the program's own thread.
        ' Setting prices before tax and turning the codependent tax off gives the totals the tests
        ' below expect, and Button5 gives the empty ticket that the summary promises.
        Play(Act(Sub()
                     PostTaxInsertion = True
                     TaxCodependent = False
                     F.Button5.PerformClick()
                 End Sub))
        ' The tables are cleared straight in the database, after the ticket is emptied. Without
        ' this, coupon restrictions and automatic sales inserted by an earlier test, such as the
        ' CouponRestrictions rows, would still apply to the next one.
        For Each name In {"Inventory", "Markup", "Coupons", "CouponClass", "CouponDay", "CouponDate", "CouponItem", "AutomatedSales"}
            Db("DELETE FROM " & name)
        Next
        ' Widget: supply 10 with a 50 % markup gives 15.00 a unit, 20 in stock, taxed at 10 % and
        ' 5 %. Bread: 4.00 with no markup, 30 in stock, untaxed. Most asserted totals and stock
        ' counts below are worked from these two rows.
        Item("W1", "Widget", "GOODS", 10, 50, 20, 10, 5)
        Item("B1", "Bread", "FOOD", 4, 0, 30, 0, 0)
    End Sub

    Private Shared Sub Item(code As String, description As String, cls As String, supply As Double, markup As Double, stock As Double, tax As Double, tax2 As Double)
        ' Every item gets EstimatedShipping 2, so shipping on a line is 2.00 a unit. The class's
        ' Markup row always has Warranty 10, so a warranty is 10 % of the line. A second item of
        ' an existing class adds a second Markup row for that class rather than replacing the
        ' first.
        Db("INSERT INTO Inventory (ItemID, ItemDescription, Class, SupplyPrice, markup, Stock, EstimatedShipping, dtq) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 2, 0)", code, description, cls, supply, markup, stock)
        Db("INSERT INTO Markup (Class, tax, tax2, Warranty) VALUES (@p0, @p1, @p2, 10)", cls, tax, tax2)
    End Sub

    ''' <summary>Plays the steps (single steps or arrays of them) on the running program.</summary>
    Private Shadows Sub Play(ParamArray steps() As Object)
        ' A dialog that an earlier play closed may still be ending its modal loop: wait for it.
        Dim all As New List(Of Func(Of Boolean)) From {Function() Not ModalOpen()}
        ' Accepts a single step or any sequence of steps, such as the arrays that PayCash and
        ' RefundFirstLine return. Any other object fails in CType with an InvalidCastException.
        For Each s In steps
            If TypeOf s Is Func(Of Boolean) Then all.Add(s) Else all.AddRange(CType(s, IEnumerable(Of Func(Of Boolean))))
        Next
        ' Uses the default limit of 40 seconds. A step that never reports done, such as an Answer
        ' for a dialog that never opens, ends the play with a time-limit failure.
        Dim failure = P.Play(all)
        ' The failure text carries every message seen so far, so an unexpected message box shows
        ' up in the assertion output.
        Assert.True(failure Is Nothing, failure & " | messages: " & String.Join(" / ", Messages))
    End Sub

    ''' <summary>
    ''' Reads every instance field of the My.Forms object, which holds the default form instances.
    ''' This finds whichever form is modal without naming it. Empty fields and non-form fields fail
    ''' the TryCast and are skipped, and disposed forms are ignored.
    ''' </summary>
    Private Shared Function ModalOpen() As Boolean
        Dim forms = Global.PM.My.MyProject.Forms
        For Each field In forms.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
            Dim f = TryCast(field.GetValue(forms), Form)
            If f IsNot Nothing AndAlso Not f.IsDisposed AndAlso f.Modal Then Return True
        Next
        Return False
    End Function

    ''' <summary>Pay (F1) in cash with the amount, no customer; the change message is answered.</summary>
    Private Function PayCash(amount As String) As Func(Of Boolean)()
        ' The first step waits for any earlier modal dialog to finish closing. Button1 of Form5
        ' goes on without a customer, and Ok() answers the change message. The steps come back as
        ' an array so that Play can splice them between single steps.
        Return {Function() Not ModalOpen(), Act(Sub() F.Button9.PerformClick()), Answer("CashCollection", amount), Click("Form5", "Button1"), Ok()}
    End Function

    Private Overloads Shared Function LastInvoice() As Long
        ' MAX gives the highest invoice number. CLng throws if the Invoice table is still empty,
        ' because the query then yields a null.
        Return CLng(Db("SELECT MAX(InvoiceID) FROM Invoice"))
    End Function

    ''' <summary>Types the text into Text1 of the open dialog (unless Nothing) and presses the button.</summary>
    Private Shared Function Answer(form As String, text As String, Optional button As String = "Button1") As Func(Of Boolean)
        ' Returning False while the form is not open makes the step be tried again on later ticks.
        ' This is how an Answer waits for a dialog that an earlier step opens.
        Return Function()
                   If OpenForm(form) Is Nothing Then Return False
                   If text IsNot Nothing Then Ctl(form, "Text1").Text = text
                   ' Hands back the click step's own result, so the answer is retried until the
                   ' click reports it is done.
                   Return Click(form, button)()
               End Function
    End Function

    Private Shared Function Yes() As Func(Of Boolean)
        ' Presses Button3 of Form44 and types nothing.
        Return Answer("Form44", Nothing, "Button3")
    End Function

    ''' <summary>Non-taxable, taxable, tax, tax 2, total, as the sales screen shows them.</summary>
    Private Shared Function Totals() As String
        ' The text boxes are read out of numeric order so the string follows the summary's order,
        ' for example "12.00 30.00 3.00 1.50 46.50".
        Return String.Join(" ", F.Text3.Text, F.Text4.Text, F.Text2.Text, F.Text8.Text, F.Text5.Text)
    End Function

    Private Shared Function Lines() As String
        Dim s As New List(Of String)
        For Each r As DataGridViewRow In F.DataGridView1.Rows
            ' Each row reads as ItemNo:ItemID x Qty = price, for example "1:W1x2=30.00". The price
            ' goes through CDbl and a fixed two-decimal format, so the assertions do not depend on
            ' how the grid holds the value.
            s.Add(r.Cells("ItemNo").Value & ":" & r.Cells("ItemID").Value & "x" & r.Cells("Qty").Value & "=" & CDbl(r.Cells("price").Value).ToString("0.00"))
        Next
        Return String.Join(" ", s)
    End Function

    ' ---- Ringing up ----

    <Fact>
    Public Sub RingUpByCodeWithQuantity_PricesBeforeTax()
        Dim shown As String = Nothing
        ' The bread code is typed in lower case and still appears as B1 in the lines, so the
        ' lookup does not depend on case.
        Play(Ring("2", "W1"), Ring("3", "b1"), Act(Sub() shown = Totals() & " | " & Lines()))
        ' Widget 2 x 10 + 50 % = 30.00, taxed at 10 % and 5 %; bread 3 x 4 = 12.00, untaxed.
        Assert.Equal("12.00 30.00 3.00 1.50 46.50 | 1:W1x2=30.00 2:B1x3=12.00", shown)
        ' Stock drops by the quantity rung: 20 - 2 = 18 widgets here, and 30 - 3 = 27 loaves on
        ' the next line.
        Assert.Equal(18.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'W1'"))
        Assert.Equal(27.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'B1'"))
    End Sub

    <Fact>
    Public Sub QuickButtonsAndSubMenuPages()
        ' Two sub-menus: Bakery first, then Tools.
        Db("DELETE FROM QuickButtons") : Db("DELETE FROM QuickSubMenuButtons")
        Db("INSERT INTO QuickSubMenuButtons (ButtonName, ButtonOrder) VALUES ('Bakery', 1), ('Tools', 2)")
        ' Bakery gets seven filler buttons, Q1 to Q7, in order 1 to 7. The next line adds B1 as
        ' Bakery's eighth button and W1 as Tools' only one, so B1 can only be reached on Bakery's
        ' next page.
        For i = 1 To 7
            Db("INSERT INTO QuickButtons (ButtonPicture, ButtonName, SubMenu, ButtonOrder) VALUES ('none', @p0, 'Bakery', @p1)", "Q" & i, i)
        Next
        Db("INSERT INTO QuickButtons (ButtonPicture, ButtonName, SubMenu, ButtonOrder) VALUES ('none', 'B1', 'Bakery', 8), ('none', 'W1', 'Tools', 1)")
        Dim firstPage As String = Nothing, shown As String = Nothing
        ' All of these run in one step on the program's thread. The first page shows Q1 to Q7, and
        ' after Button13 the first image is B1, so raising its click rings bread. After Button18
        ' switches to Tools, the same image rings W1.
        Play(Act(Sub()
                     F.RefreshSubMenuButtons()
                     firstPage = F.Button17.Text & "," & F.Button18.Text & ":" & F.LblCom5.Text & "-" & F.LblCom12.Text
                     F.Button13.PerformClick()
                     Raise(F.ImgCom5, "OnClick", EventArgs.Empty)
                     F.Button18.PerformClick()
                     Raise(F.ImgCom5, "OnClick", EventArgs.Empty)
                     shown = Lines()
                 End Sub))
        Assert.Equal("Bakery,Tools:Q1-Q7", firstPage)
        Assert.Equal("1:B1x1=4.00 2:W1x1=15.00", shown)
    End Sub

    ' ---- Changing a line ----

    <Fact>
    Public Sub ChangeQuantityDeleteLineAndReprice()
        Dim shown As New List(Of String)
        Play(Ring("2", "W1"), Ring("3", "B1"),
             Act(Sub()
                     ' Making the Qty cell current and raising the grid's click opens Form43, and
                     ' the next step answers it with 5. Bread goes from 3 to 5, so 5 x 4.00 =
                     ' 20.00.
                     F.DataGridView1.CurrentCell = F.DataGridView1.Rows(1).Cells("Qty")
                     Raise(F.DataGridView1, "OnClick", EventArgs.Empty)
                 End Sub),
             Answer("Form43", "5"),
             Act(Sub() shown.Add(Lines())),
             Act(Sub()
                     F.Text6.Text = "1"
                     F.Button3.PerformClick()
                     shown.Add(Lines())
                 End Sub),
             Act(Sub()
                     F.Text6.Text = "1"
                     F.Button4.PerformClick()
                 End Sub),
             Answer("Form43", "9.99"),
             Act(Sub() shown.Add(Totals())))
        Assert.Equal({"1:W1x2=30.00 2:B1x5=20.00", "1:B1x5=20.00", "9.99 0.00 0.00 0.00 9.99"}, shown)
        ' The deleted widgets come back to stock (20). Bread stays at 30 - 5 = 25, so the quantity
        ' change took the extra two loaves out.
        Assert.Equal(20.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'W1'"))
        Assert.Equal(25.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'B1'"))
    End Sub

    ' ---- Discounts and toggles ----

    <Fact>
    Public Sub DiscountsThroughTheDiscountOptions()
        Dim shown As New List(Of String)
        Play(Ring("2", "W1"), Ring("3", "B1"),
             Act(Sub() F.Button8.PerformClick()), Answer("DiscountOptions", Nothing, "Button2"), Answer("Form43", "10"),
             Act(Sub() shown.Add(Lines())),
             Act(Sub() F.Button8.PerformClick()), Answer("DiscountOptions", Nothing, "Button3"), Answer("Form43", "5"),
             Act(Sub() shown.Add((CDbl(F.Text3.Text) + CDbl(F.Text4.Text)).ToString("0.00"))),
             Act(Sub() F.Text6.Text = "1"), Act(Sub() F.Button8.PerformClick()), Answer("DiscountOptions", Nothing, "Button1"), Answer("Form43", "50"),
             Act(Sub() shown.Add(Lines())))
        Assert.Equal("1:W1x2=27.00 2:B1x3=10.80", shown(0))
        Assert.Equal("32.80", shown(1))
        Assert.StartsWith("1:W1x2=11.", shown(2))
    End Sub

    <Fact>
    Public Sub TogglesTaxExemptWarrantyShipping()
        Dim shown As New List(Of String)
        Play(Act(Sub() Raise(F.ImgUnChk3, "OnClick", EventArgs.Empty)), Ring("1", "W1"),
             Act(Sub() Raise(F.ImgChk3, "OnClick", EventArgs.Empty)),
             Act(Sub() F.Button10.PerformClick()), Ring("1", "W1"),
             Act(Sub() F.Button11.PerformClick()), Ring("2", "W1"),
             Act(Sub() shown.Add(Totals())))
        ' Exempt 15.00 untaxed; warranty 10 % of 15.00 = 1.50 and shipping 2 x 2.00 = 4.00 untaxed.
        Assert.Equal("20.50 45.00 4.50 2.25 72.25", shown(0))
        ' The lines are read from SalesGrid, the table the open ticket is kept in. The line rung
        ' between the two image clicks has no tax at all.
        Assert.Equal(0.0, Db("SELECT tax + tax2 FROM SalesGrid WHERE ItemNo = 1"))
        Assert.Equal(1.5, Db("SELECT warranty FROM SalesGrid WHERE ItemNo = 2"))
        Assert.Equal(4.0, Db("SELECT shipping FROM SalesGrid WHERE ItemNo = 3"))
    End Sub

    <Fact>
    Public Sub CustomItemAndVoid()
        Dim shown As New List(Of String)
        ' Button7 asks for confirmation and then for four Form43 answers: the code, the
        ' description, the price 3.5 and then 10. The total 38.35 is 34.50 for the widgets plus
        ' 3.50 plus 0.35, so the fourth answer taxes the custom line at 10 %.
        Play(Ring("2", "W1"), Act(Sub() F.Button7.PerformClick()), Yes(),
             Answer("Form43", "wrap"), Answer("Form43", "Gift wrap"), Answer("Form43", "3.5"), Answer("Form43", "10"),
             Act(Sub() shown.Add(Lines() & " " & F.Text5.Text)),
             Act(Sub() Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F2))),
             Act(Sub() shown.Add(Lines() & F.Text5.Text)))
        Assert.Equal({"1:W1x2=30.00 2:WRAPx1=3.50 38.35", "0.00"}, shown)
        ' The lowercase code is stored as WRAP under the class CUSTOM. The voided widgets are back
        ' in stock at 20.
        Assert.Equal("CUSTOM", Db("SELECT Class FROM Inventory WHERE ItemID = 'WRAP'"))
        Assert.Equal(20.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'W1'"))
    End Sub

    ' ---- Coupons and automatic sales ----

    <Fact>
    Public Sub CouponsRungUpByCode()
        ' A pricedscnt row is a fixed amount off and a percentagedscnt row is a percentage off.
        ' The codes are rung like items, in this test in lower case as well.
        Db("INSERT INTO Coupons (cpncode, cpnname, pricedscnt, percentagedscnt) VALUES ('SAVE5', 'Five off', 5, 0), ('TENPC', 'Ten percent', 0, 10)")
        Dim shown As New List(Of String)
        Play(Ring("2", "W1"), Ring("3", "B1"), Ring("1", "save5"), Act(Sub() shown.Add(Totals())),
             Ring("1", "TENPC"), Act(Sub() shown.Add(Totals() & " " & Lines())))
        ' The 5.00 coupon comes off the non-taxable column: 12.00 - 5.00 = 7.00, and 46.50 - 5.00
        ' = 41.50. The taxable amount and both taxes are unchanged.
        Assert.Equal("7.00 30.00 3.00 1.50 41.50", shown(0))
        ' 10 % of the ticket without its taxes (41.50 - 4.50 = 37.00).
        Assert.Equal("3.30 30.00 3.00 1.50 37.80 1:W1x2=30.00 2:B1x3=12.00 3:COUPON DISCOUNTx1=-5.00 4:COUPON DISCOUNTx1=-3.70", shown(1))
    End Sub

    <Fact>
    Public Sub AutomaticSaleMadeInTheSalesForm()
        ' Builds the automatic sale through the program's own form: buy 2 of W1, get the next at
        ' 50 % off. The tests further down insert the same sale directly into the tables.
        Play(Act(Sub() F.SaleAutomatedDiscountToolStripMenuItem.PerformClick()),
             Act(Sub()
                     Ctl("Sales", "Combo2").Text = "Buy2"
                     Raise(Ctl("Sales", "ImgUnOpt4"), "OnClick", EventArgs.Empty)
                     Ctl("Sales", "TextBox3").Text = "2"
                     Ctl("Sales", "Text10").Text = "50"
                     Ctl("Sales", "Combo3").Text = "W1"
                 End Sub),
             Click("Sales", "Command6"), Click("Sales", "Button18"), Ok(), Click("Sales", "Button19"))
        Dim shown As String = Nothing
        ' The third widget rings at 15.00 x 50 % = 7.50. Its description gains the sale's text
        ' after the item name.
        Play(Ring("1", "W1"), Ring("1", "W1"), Ring("1", "W1"), Act(Sub() shown = Lines() & " " & F.DataGridView1.Rows(2).Cells("Description").Value))
        Assert.Equal("1:W1x1=15.00 2:W1x1=15.00 3:W1x1=7.50 Widget | Buy 2 Get 1 50% Off", shown)
    End Sub

    ' ---- Payment ----

    <Fact>
    Public Sub CashWithNewCustomer_SavesInvoiceAndShowsChange()
        ' Pays 50 on a 46.50 ticket, so the change is 3.50. Button19 on Form5 saves the names
        ' typed into Text1 and Text2 as a new customer and links it to the invoice.
        Play(Ring("2", "W1"), Ring("3", "B1"), Act(Sub() F.Button9.PerformClick()), Answer("CashCollection", "50"),
             Act(Sub()
                     If OpenForm("Form5") Is Nothing Then Throw New Exception("no customer form")
                     Ctl("Form5", "Text1").Text = "Ann"
                     Ctl("Form5", "Text2").Text = "Lee"
                 End Sub),
             Click("Form5", "Button19"), Ok())
        Dim invoice = Db("SELECT MAX(InvoiceID) FROM Invoice")
        Assert.Equal("Transaction done! CHANGE: 3.50", Messages.Last())
        Assert.Equal("Cash", Db("SELECT Payment FROM Invoice WHERE InvoiceID = @p0", invoice))
        ' Each sold line is a Cross row ordered by LineID. Price is the line total, and Tax is the
        ' line's first tax rate: 10 for the widget, 0 for the bread.
        Assert.Equal("W1 2.0 30.0 10.0;B1 3.0 12.0 0.0", Db("SELECT group_concat(ItemID || ' ' || Qty || ' ' || Price || ' ' || Tax, ';') FROM (SELECT * FROM [Cross] WHERE InvoiceID = @p0 ORDER BY LineID)", invoice))
        Assert.Equal("Lee", Db("SELECT c.LName FROM Customer c, [Cross] x WHERE x.InvoiceID = @p0 AND c.CustomerID = x.CustomerID LIMIT 1", invoice))
        ' After payment the open ticket in SalesGrid is emptied.
        Assert.Equal(0L, Db("SELECT COUNT(*) FROM SalesGrid"))
    End Sub

    <Fact>
    Public Sub CustomersSharingAPhoneNumberLoadTheLastOne()
        ' INSERT OR REPLACE keeps the fixed customer ids reusable when the shared database already
        ' holds them. Both rows have the same Home number and emails ending in ';'.
        Db("INSERT OR REPLACE INTO Customer (CustomerID, FName, LName, Home, email) VALUES (905, 'Ann', 'Lee', '5550905', 'ann@x.com;'), (906, 'Bo', 'Lee', '5550905', 'bo@y.com;')")
        Dim shown As String = Nothing
        Play(Ring("1", "B1"), Act(Sub() F.Button9.PerformClick()), Answer("CashCollection", "10"),
             Act(Sub()
                     If OpenForm("Form5") Is Nothing Then Throw New Exception("no customer form")
                     Ctl("Form5", "Text3").Text = "5550905"
                     Raise(Ctl("Form5", "Text3"), "OnLeave")
                     shown = Ctl("Form5", "Text4").Text & " " & Ctl("Form5", "Combo1").Text
                 End Sub),
             Click("Form5", "Button1"), Ok())
        Assert.Equal("906 bo@y.com", shown)
    End Sub

    <Fact>
    Public Sub ChequeWithoutCustomer()
        ' F7 and then F1 lead to a Form43 prompt whose answer, 1001, becomes the cheque number in
        ' the invoice's Payment. Skipping the customer form stores CustomerID 0.
        Play(Ring("1", "B1"), Act(Sub() Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F7))),
             Act(Sub() Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F1))), Answer("Form43", "1001"), Ok(), Click("Form5", "Button1"))
        Assert.Equal("CHK: 1001", Db("SELECT Payment FROM Invoice ORDER BY InvoiceID DESC LIMIT 1"))
        Assert.Equal(0L, Db("SELECT CustomerID FROM [Cross] ORDER BY InvoiceID DESC LIMIT 1"))
    End Sub

    <Fact>
    Public Sub SplitCashAndCheque()
        ' F8 switches payment to several methods in Form50. Cash 20.00 plus cheque 26.50 equals
        ' the 46.50 total. The Form43 answer 77 is the cheque number that appears in Payment.
        Play(Ring("2", "W1"), Ring("3", "B1"), Act(Sub() Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F8))),
             Act(Sub() F.Button9.PerformClick()),
             Click("Form50", "ImgUnChk1"), Act(Sub() Ctl("Form50", "Text1").Text = "20"),
             Click("Form50", "ImgUnChk3"), Act(Sub() Ctl("Form50", "Text3").Text = "26.50"),
             Click("Form50", "Button19"), Ok(), Ok(), Answer("Form43", "77"), Ok(), Click("Form5", "Button1"))
        Assert.Equal("Multiple: Cash Chk#: 77 |Cash=20.00;Chk=26.50", Db("SELECT Payment || '|' || MultiPayAmnts FROM Invoice ORDER BY InvoiceID DESC LIMIT 1"))
        ' Cross still has one row per sold line, two here, not one per payment method.
        Assert.Equal(2L, Db("SELECT COUNT(*) FROM [Cross] WHERE InvoiceID = (SELECT MAX(InvoiceID) FROM Invoice)"))
    End Sub

    ''' <summary>Sends the receipts to the CUPS PDF printer of the README (until printeroff is set again).</summary>
    Private Shared Function ReceiptsOnPdf() As Func(Of Boolean)
        ' This runs on the test thread while the steps are being built, so a machine without the
        ' PDF printer fails before anything is played. The program is given the printer's index in
        ' the installed list, as a string.
        Dim printers = Drawing.Printing.PrinterSettings.InstalledPrinters.Cast(Of String).ToList()
        Assert.True(printers.Contains("PDF"), "needs the CUPS PDF printer of the README")
        Return Act(Sub()
                       printeroff = False
                       ReceiptPrinterData = CStr(printers.IndexOf("PDF"))
                   End Sub)
    End Function

    <Fact>
    Public Sub ReceiptPrintsOnThePrinter()
        Dim before = PdfCount()
        ' Turning printeroff back on in the last step keeps later tests in the shared program from
        ' printing.
        Play(ReceiptsOnPdf(), Ring("2", "W1"), Ring("3", "B1"), PayCash("50"), Act(Sub() printeroff = True))
        Dim text = Printed(before)
        Assert.Contains("Widget", text)
        Assert.Contains("46.50", text)
    End Sub

    <Fact>
    Public Sub GiftReceiptPrintsWithoutPrices()
        Dim before = PdfCount()
        ' F9 makes the receipt a gift receipt. The widget line total 30.00 and the 34.50 ticket
        ' total must not be printed, and the change is masked with asterisks.
        Play(ReceiptsOnPdf(), Ring("2", "W1"), Act(Sub() Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F9))), PayCash("40"), Act(Sub() printeroff = True))
        Dim text = Printed(before)
        Assert.Contains("Widget", text)
        Assert.Contains("Change Due: $ *****", text)
        Assert.DoesNotContain("30.00", text)
        Assert.DoesNotContain("34.50", text)
    End Sub

    ' ---- Parked tickets and layaway ----

    <Fact>
    Public Sub ParkATicketAndRecallIt()
        Dim shown As New List(Of String)
        ' Stt parks the ticket under the name JD and leaves the screen empty, the "" entry. St
        ' lists parked tickets, and Button1 recalls the first. A bread rung afterwards is numbered
        ' 3, after the recalled lines.
        Play(Ring("2", "W1"), Ring("3", "B1"), Act(Sub() F.Stt.PerformClick()), Answer("Form43", "JD"), Ok(),
             Act(Sub() shown.Add(Lines())),
             Act(Sub() F.St.PerformClick()),
             Act(Sub()
                     CType(Ctl("SavedTickets", "List1"), ListBox).SelectedIndex = 0
                 End Sub),
             Click("SavedTickets", "Button1"), Ring("1", "B1"), Act(Sub() shown.Add(Lines())))
        Assert.Equal({"", "1:W1x2=30.00 2:B1x3=12.00 3:B1x1=4.00"}, shown)
        ' Recalling a ticket removes it from SavedTickets.
        Assert.Equal(0L, Db("SELECT COUNT(*) FROM SavedTickets"))
    End Sub

    <Fact>
    Public Sub LayawayDepositThenBalance()
        Dim shown As New List(Of String)
        ' 20 % of the 34.50 ticket is 6.90. The widget line is zeroed and a DEPOSIT line of 6.90
        ' is added, which PayCash pays exactly.
        Play(Ring("2", "W1"), Act(Sub() F.lwy.PerformClick()), Act(Sub() Ctl("Form32", "Text2").Text = "20"), Click("Form32", "Button17"),
             Act(Sub() shown.Add(Lines() & " " & F.Text5.Text)), PayCash("6.90"))
        Dim deposit = LastInvoice()
        ' The deposit invoice number is typed into Combo1, and Button19 brings the layaway back
        ' for pick-up. The goods ring at full price with a 0.00 credit line, and the 6.90 deposit
        ' comes back as change on a 34.50 payment.
        Play(Act(Sub() F.lwy.PerformClick()), Act(Sub() Ctl("Form32", "Combo1").Text = CStr(deposit)), Click("Form32", "Button19"), Yes(), Ok(),
             Act(Sub() shown.Add(Lines() & " " & F.Text5.Text)), PayCash("34.50"))
        ' 20 % of 34.50 down; at pick-up the deposit is handed back and the goods are sold in full.
        Assert.Equal({"1:W1x2=0.00 2:DEPOSITx1=6.90 6.90", "1:W1x2=30.00 2:+ APPLY DEPOSIT CREDITx1=0.00 34.50"}, shown)
        Assert.Equal("Transaction done! CHANGE: 6.90", Messages(1))
        Assert.Equal(True, Db("SELECT Refunded FROM Invoice WHERE InvoiceID = @p0", deposit))
        ' The widgets leave stock once: 20 - 2 = 18.
        Assert.Equal(18.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'W1'"))
    End Sub

    <Fact>
    Public Sub LayawayCancelled()
        ' Text1 holds a fixed amount down (10) instead of a percentage.
        Play(Ring("2", "W1"), Act(Sub() F.lwy.PerformClick()), Act(Sub() Ctl("Form32", "Text1").Text = "10"), Click("Form32", "Button17"), PayCash("10"))
        Dim deposit = LastInvoice()
        ' Button20 cancels the layaway. The deposit invoice is marked refunded, 10.00 is handed
        ' back, and the widgets return to stock.
        Play(Act(Sub() F.lwy.PerformClick()), Act(Sub() Ctl("Form32", "Combo1").Text = CStr(deposit)), Click("Form32", "Button20"), Yes(), Ok())
        Assert.Equal("Transaction done! CHANGE: 10.00", Messages.Last())
        Assert.Equal(True, Db("SELECT Refunded FROM Invoice WHERE InvoiceID = @p0", deposit))
        Assert.Equal(20.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'W1'"))
    End Sub

    <Fact>
    Public Sub ALayawayOnAnEmptyTicketRingsNoDeposit()
        ' With no lines, Button17 only shows the empty-ticket message, and no DEPOSIT item is ever
        ' created. Button21 then closes Form32.
        Play(Act(Sub() F.lwy.PerformClick()), Act(Sub() Ctl("Form32", "Text1").Text = "10"), Click("Form32", "Button17"), Ok(), Click("Form32", "Button21"))
        Assert.StartsWith("The sales ticket is empty", Messages.Single())
        Assert.Equal(0L, Db("SELECT COUNT(*) FROM Inventory WHERE ItemID = 'DEPOSIT'"))
    End Sub

    ' ---- Reprints and refunds ----

    ''' <summary>Refunds (menu ref) the invoice's first line in cash; both messages are answered.</summary>
    Private Function RefundFirstLine(invoice As Long) As Func(Of Boolean)()
        ' Form15 is searched by invoice number with Button8. Row 0 is made current and selected,
        ' and the grid's click is raised so that the form picks up the choice. Button17 refunds
        ' that line, and the confirmation and two messages are then answered.
        Return {Act(Sub() F.ref.PerformClick()), Answer("Form15", CStr(invoice), "Button8"),
                Act(Sub()
                        Dim g = CType(Ctl("Form15", "DataGridView1"), DataGridView)
                        g.CurrentCell = g.Rows(0).Cells(0)
                        g.Rows(0).Selected = True
                        Raise(g, "OnClick", EventArgs.Empty)
                    End Sub),
                Click("Form15", "Button17"), Yes(), Ok(), Ok()}
    End Function

    <Fact>
    Public Sub RefundALineThenTheWholeInvoiceInCash()
        ' The first sale totals 46.50 paid with 50, and the second is one loaf paid exactly.
        Play(Ring("2", "W1"), Ring("3", "B1"), PayCash("50"))
        Dim first = LastInvoice()
        Play(Ring("1", "B1"), PayCash("4"))
        Dim second = LastInvoice()
        Play(RefundFirstLine(first))
        ' Button18 refunds the whole second invoice.
        Play(Act(Sub() F.ref.PerformClick()), Answer("Form15", CStr(second), "Button8"), Click("Form15", "Button18"), Yes(), Ok())
        ' Skip(2) passes over the change messages of the two sales. The line refund gives back
        ' 30.00 + 3.00 + 1.50 = 34.50.
        Assert.Equal({"Transaction done! CHANGE: 34.50", "Transaction completed!", "Transaction done! CHANGE: 4.00"}, Messages.Skip(2))
        Assert.Equal("W1 -30.0", Db("SELECT ItemID || ' ' || Price FROM [Cross] WHERE InvoiceID = @p0 AND LineID = 3", first))
        Assert.Equal("34.5;4.0", Db("SELECT group_concat(Amount, ';') FROM Refunds WHERE InvoiceID IN (@p0, @p1)", first, second))
        ' Only the fully refunded invoice gets Refunded = 1; the first invoice, refunded by one
        ' line, keeps 0.
        Assert.Equal("0,1", Db("SELECT group_concat(Refunded) FROM Invoice WHERE InvoiceID IN (@p0, @p1)", first, second))
        Assert.Equal(20.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'W1'"))
        ' Both refunds restock their goods: the widgets go back to 20, and bread is 30 - 3 - 1 + 1
        ' = 27.
        Assert.Equal(27.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'B1'"))
    End Sub

    <Fact>
    Public Sub ALineRefundGivesBackItsWarranty()
        ' 15.00, its taxes 1.50 and 0.75, and its warranty (10 %) 1.50.
        Play(Act(Sub() F.Button10.PerformClick()), Ring("1", "W1"), PayCash("20"))
        Dim sale = LastInvoice()
        Play(RefundFirstLine(sale))
        Assert.Contains("Transaction done! CHANGE: 18.75", Messages)
        Assert.Equal(18.75, CDbl(Db("SELECT Amount FROM Refunds WHERE InvoiceID = @p0", sale)))
    End Sub

    <Fact>
    Public Sub ReprintTheLastReceiptAndAFoundInvoice()
        ' The bread sale is paid, and a widget is left open on the ticket. The next play pays that
        ' widget through a named customer, so the last invoice holds only the widget.
        Play(Ring("1", "B1"), PayCash("4"), Ring("2", "W1"))
        Play(Act(Sub() F.Button9.PerformClick()), Answer("CashCollection", "40"), Click("Form5", "Button19", "Text1", "Jo", "Text2", "Doe"), Ok())
        Dim before = PdfCount()
        ' F3 reprints the latest receipt: the widget invoice, without the bread.
        Play(Act(Sub() Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F3))))
        Dim last = Printed(before)
        before = PdfCount()
        Dim found As String = Nothing
        ' The pi menu finds the earlier bread invoice by number. Text12 and Text6 show its number
        ' and payment, and Button19 prints it.
        Play(Act(Sub() F.pi.PerformClick()), Answer("Form15", CStr(LastInvoice() - 1), "Button8"),
             Act(Sub() found = Ctl("Form15", "Text12").Text & " " & Ctl("Form15", "Text6").Text), Click("Form15", "Button19"))
        Dim again = Printed(before)
        Assert.Contains("Invoice #: " & LastInvoice(), last)
        Assert.Contains("Widget", last)
        Assert.DoesNotContain("Bread", last)
        Assert.Equal((LastInvoice() - 1) & " Cash", found)
        Assert.Contains("Bread", again)
        Assert.DoesNotContain("Widget", again)

        ' Look Up Invoice by last name, then by number: each grid's headers are those of its rows.
        Dim grid = Function() CType(Ctl("Form15", "DataGridView1"), DataGridView)
        ' ImgUnOpt2 searches by last name and ImgUnOpt1 by invoice number. A search by number
        ' fills the grid with the invoice's lines, whose first column is LineID, with 11 columns
        ' in all.
        Play(New Func(Of Boolean)(AddressOf CloseOthers), Act(Sub() F.lpi.PerformClick()), Click("Form15", "ImgUnOpt2"), Answer("Form15", "Doe", "Button8"),
             Act(Sub() found = grid().Rows(0).Cells("invoiceid").Value & " " & grid().Rows(0).Cells("lname").Value),
             Click("Form15", "ImgUnOpt1"), Answer("Form15", CStr(LastInvoice()), "Button8"),
             Act(Sub() found &= " | " & grid().Columns(0).HeaderText & " " & grid().Rows(0).Cells(0).Value & " " & grid().Columns.Count),
             New Func(Of Boolean)(AddressOf CloseOthers))
        Assert.Equal(LastInvoice() & " Doe | LineID 1 11", found)
    End Sub

    ''' <summary>A quick search after a refunded invoice shows the next invoice's refund buttons again.</summary>
    <Fact>
    Public Sub AQuickSearchAfterARefundedInvoiceShowsTheRefundButtonsAgain()
        Play(Ring("1", "B1"), PayCash("4"))
        Dim first = LastInvoice()
        Play(Ring("1", "B1"), PayCash("4"))
        ' Marks the first invoice refunded straight in the database, without a refund in the
        ' program.
        Db("UPDATE Invoice SET Refunded = 1 WHERE InvoiceID = @p0", first)
        Dim shown As New List(Of String)
        Dim state = Sub() shown.Add(Ctl("Form15", "Label12").Visible & " " & Ctl("Form15", "Button18").Visible)
        ' The same Form15 is searched twice without being closed. The refunded invoice shows
        ' Label12 and hides Button18, and the next search has to put both back.
        Play(Act(Sub() F.ref.PerformClick()), Answer("Form15", CStr(first), "Button8"), Act(state), Answer("Form15", CStr(LastInvoice()), "Button8"), Act(state),
             New Func(Of Boolean)(AddressOf CloseOthers))
        Assert.Equal({"True False", "False True"}, shown)
    End Sub

    ''' <summary>Two lines split in one click: every unit gets a line of its own, numbered on from 1.</summary>
    <Fact>
    Public Sub SplittingTwoLinesAtOnce()
        Play(Ring("2", "W1"), Ring("3", "B1"), PayCash("50"))
        Dim sale = LastInvoice()
        ' Both sold lines are selected, and Button1 splits them together. Two widgets and three
        ' loaves become five lines of one unit each, renumbered from 1 with the bread first.
        Play(Act(Sub() F.ref.PerformClick()), Answer("Form15", CStr(sale), "Button8"),
             Act(Sub()
                     Dim g = CType(Ctl("Form15", "DataGridView1"), DataGridView)
                     g.Rows(0).Selected = True
                     g.Rows(1).Selected = True
                 End Sub),
             Click("Form15", "Button1"), New Func(Of Boolean)(AddressOf CloseOthers))
        Assert.Equal("1B11.0,2B11.0,3B11.0,4W11.0,5W11.0", Db("SELECT group_concat(LineID || ItemID || Qty) FROM (SELECT * FROM [Cross] WHERE InvoiceID = @p0 ORDER BY LineID)", sale))
    End Sub

    ' ---- Drawer, item search, new items, keyboard ----

    <Fact>
    Public Sub UnknownCodeAddedThroughForm2ThenSold()
        ' An unknown code brings a prompt. Yes opens Form2 to add the item with description,
        ' class, price 2.5 and 10 in Text10. Button17 saves it and Button12 closes the form.
        Play(Ring("1", "NEW1"), Yes(),
             Act(Sub()
                     Ctl("Form2", "Text2").Text = "New thing"
                     Ctl("Form2", "Combo1").Text = "misc"
                     Ctl("Form2", "Text3").Text = "2.5"
                     Ctl("Form2", "Text10").Text = "10"
                 End Sub),
             Click("Form2", "Button17"), Ok(), Click("Form2", "Button12"), Ring("2", "new1"), Act(Sub() Messages.Add(Totals())))
        Assert.Equal("Item NEW1 saved successfully!", Messages(0))
        ' Two units at 2.50 are 5.00 taxable with 0.50 tax, so Text10's 10 acted as a 10 % first
        ' tax. The lowercase code again finds the new item.
        Assert.Equal("0.00 5.00 0.50 0.00 5.50", Messages(1))
    End Sub

    <Fact>
    Public Sub ItemSearchAndSell()
        Dim found As String = Nothing
        ' Searching Form30 for "idg" lists only W1, a match inside the description. The double
        ' click and Button19 then ring one unit.
        Play(Act(Sub() F.ins.PerformClick()), Act(Sub() Ctl("Form30", "Text2").Text = "idg"), Click("Form30", "Button17"),
             Act(Sub()
                     Dim list = CType(Ctl("Form30", "List1"), ListBox)
                     found = String.Join(",", list.Items.Cast(Of Object))
                     list.SelectedIndex = 0
                     Raise(list, "OnDoubleClick", EventArgs.Empty)
                 End Sub),
             Click("Form30", "Button19"), Act(Sub() found &= " " & Lines()))
        Assert.Equal("W1 1:W1x1=15.00", found)
    End Sub

    <Fact>
    Public Sub OpenDrawerNeedsPermission()
        ' Employee 7 gets a password but nothing else, so with that login the tor command is
        ' denied. With login 1234 it shows no message at all.
        Db("INSERT INTO Employee (EmpNumber, EmpFN, EmpLN, EmpPass) VALUES ('7', 'Temp', 'Clerk', '7777')")
        Play(Act(Sub() F.tor.PerformClick()), Act(Sub() Messages.Add(If(MessageBoxText(), "no message"))),
             Act(Sub() Module1.LogIn = "7777"), Act(Sub() F.tor.PerformClick()), Ok(), Act(Sub() Module1.LogIn = "1234"))
        Assert.Equal({"no message", "Access Denied!"}, Messages)
    End Sub

    <Fact>
    Public Sub KeyboardStartsTheOnScreenKeyboard()
        Play(Act(Sub() F.Button2.PerformClick()))
        ' pgrep -f matches whole command lines and prints one process id per line.
        Dim pgrep = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pgrep", "-f KeyboardExecuter.exe") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim started = pgrep.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        ' The started keyboard processes are killed before the assertion, so they do not outlive
        ' the test even when it fails.
        For Each id In started
            Diagnostics.Process.GetProcessById(CInt(id)).Kill()
        Next
        Assert.NotEmpty(started)
    End Sub

    ' ---- Harmless mistakes ----

    <Fact>
    Public Sub MistakesGiveTheirMessageAndNothingElse()
        ' An empty code shows no message at all.
        Play(Ring("1", ""), Act(Sub() Messages.Add(If(MessageBoxText(), "no message"))),
             Act(Sub()
                     ' A quantity of -2 is refused with a message before anything is rung.
                     F.Text7.Text = "-2"
                     F.Text1.Text = "W1"
                     F.Text1_KeyPress(F.Text1, New KeyPressEventArgs(ChrW(13)))
                 End Sub), Ok(),
             Act(Sub() F.Button9.PerformClick()), Ok(),
             Act(Sub() Module1.LogIn = "7778"), Ring("1", "W1"), Act(Sub() F.Text6.Text = "1"), Act(Sub() F.Button4.PerformClick()), Ok(), Act(Sub() Module1.LogIn = "1234"),
             Act(Sub() Messages.Add(Lines())))
        Assert.Equal("no message", Messages(0))
        Assert.StartsWith("Make sure the quantity field has a positive numeric value entered!", Messages(1))
        Assert.Equal("The sales ticket is empty, there are no products/services entered!", Messages(2))
        Assert.Equal("Access Denied!", Messages(3))
        Assert.Equal("1:W1x1=15.00", Messages(4))
        Assert.Equal(19.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'W1'"))
    End Sub

    ' ---- Rules the jobs rest on ----

    ''' <summary>
    ''' Taxes of a taxed 30.00 line (10 % and 5 %) next to an untaxed 12.00 one, with prices before
    ''' tax and with prices that include tax (TaxCodependent: tax 2 charged on price plus tax).
    ''' Ringing up and the recount after a change (RefreshPrices) must agree.
    ''' </summary>
    <Theory>
    <InlineData(True, False, "12.00 30.00 3.00 1.50 46.50")>
    <InlineData(True, True, "12.00 30.00 3.00 1.50 46.50")>
    <InlineData(False, False, "12.00 30.00 2.61 1.30 42.00")>
    <InlineData(False, True, "12.00 30.00 2.60 1.43 42.00")>
    Public Sub TaxesBeforeOrIncludedInPrices(beforeTax As Boolean, codependent As Boolean, expected As String)
        ' Included in prices, without codependence, the two taxes share 15 %: 30.00 / 1.15 =
        ' 26.09, so the taxes are 2.61 and 1.30. With codependence: 30.00 / (1.10 x 1.05) = 25.97,
        ' tax 2.60, and tax 2 is 5 % of 28.57 = 1.43. Before tax, both rows expect 1.50, so
        ' codependence changes nothing there.
        Dim rung As String = Nothing, recounted As String = Nothing
        Play(Act(Sub()
                     PostTaxInsertion = beforeTax
                     TaxCodependent = codependent
                 End Sub),
             Ring("2", "W1"), Ring("3", "B1"), Act(Sub() rung = Totals()),
             Act(Sub()
                     ' RefreshPrices recounts the lines that were already rung. Its totals must
                     ' equal the ones produced while ringing.
                     F.RefreshPrices()
                     recounted = Totals()
                 End Sub))
        Assert.Equal(expected, rung)
        Assert.Equal(expected, recounted)
    End Sub

    <Fact>
    Public Sub DiscountRules_AmountSharedWithoutRoundingLoss_PercentForItemsEnteredNext()
        ' Cups cost 10.00, untaxed, with no markup.
        Item("C1", "Cup", "CUPS", 10, 0, 10, 0, 0)
        Dim shown As New List(Of String)
        ' The Button3 option with 10 shares the amount over three 10.00 lines. Button5 then
        ' empties the ticket, and the Button1 option with 10 makes the next bread 3.60. After the
        ' second press of Button8 the following bread rings at the full 4.00.
        Play(Ring("1", "C1"), Ring("1", "C1"), Ring("1", "C1"),
             Act(Sub() F.Button8.PerformClick()), Answer("DiscountOptions", Nothing, "Button3"), Answer("Form43", "10"),
             Act(Sub() shown.Add(Lines() & " " & F.Text5.Text)),
             Act(Sub() F.Button5.PerformClick()),
             Act(Sub() F.Button8.PerformClick()), Answer("DiscountOptions", Nothing, "Button1"), Answer("Form43", "10"),
             Ring("1", "B1"), Act(Sub() F.Button8.PerformClick()), Ring("1", "B1"),
             Act(Sub() shown.Add(Lines() & " " & F.DataGridView1.Rows(0).Cells("Description").Value)))
        ' 10.00 off 30.00 is 33.33 % a line; the cent lost to rounding is taken off the last line.
        Assert.Equal("1:C1x1=6.67 2:C1x1=6.67 3:C1x1=6.66 20.00", shown(0))
        Assert.Equal("1:B1x1=3.60 2:B1x1=4.00 Bread | 10% Discount", shown(1))
    End Sub

    ''' <summary>A coupon whose restriction is not met gives its message and adds no line.</summary>
    <Theory>
    <InlineData("CouponClass", "Class", "GOODS", "B1", "certain class(es)")>
    <InlineData("CouponItem", "Item", "W1", "B1", "requires certain item(s)")>
    <InlineData("CouponDate", "CpnDate", "1/1/2001-1/2/2001", "W1", "date restrictions")>
    <InlineData("CouponDay", "CpnDay", "Nosuchday", "W1", """day of week"" restrictions")>
    <InlineData("CouponClass", "Class", "GOODS", "W1", Nothing)>
    Public Sub CouponRestrictions(table As String, column As String, value As String, rung As String, message As String)
        ' The restriction row names the coupon by its cpnname, 'Rule coupon', not by its code R1.
        ' The date range lies in the past, and "Nosuchday" matches no weekday.
        Db("INSERT INTO Coupons (cpncode, cpnname, pricedscnt, percentagedscnt) VALUES ('R1', 'Rule coupon', 1, 0)")
        Db("INSERT INTO " & table & " (cpncode, " & column & ") VALUES ('Rule coupon', @p0)", value)
        Dim shown As String = Nothing
        ' Any message is answered so that the following step can read the lines. The last
        ' InlineData row meets its class restriction, so no message appears and the coupon line is
        ' added.
        Play(Ring("1", rung), Ring("1", "R1"), Act(Sub() Messages.Add(If(MessageBoxText(), "none"))), Act(Sub() If MessageBoxText() IsNot Nothing Then AnswerMessageBox()),
             Act(Sub() shown = Lines()))
        If message Is Nothing Then
            Assert.Equal("none", Messages(0))
            Assert.EndsWith("2:COUPON DISCOUNTx1=-1.00", shown)
        Else
            Assert.Contains(message, Messages(0))
            Assert.DoesNotContain("COUPON", shown)
        End If
    End Sub

    <Fact>
    Public Sub PercentCouponForCertainItemsTakesTheirShareOnly_ALaterOneTheWholeTicket()
        Db("INSERT INTO Coupons (cpncode, cpnname, pricedscnt, percentagedscnt) VALUES ('W10', 'Widget ten', 0, 10), ('ALL10', 'All ten', 0, 10)")
        ' The restriction names the coupon by cpnname.
        Db("INSERT INTO CouponItem (cpncode, Item) VALUES ('Widget ten', 'W1')")
        Dim shown As String = Nothing
        Play(Ring("2", "W1"), Ring("3", "B1"), Ring("1", "W10"), Ring("1", "ALL10"), Act(Sub() shown = Lines()))
        ' 10 % of the widget line (30.00), then 10 % of what is left before tax (42.00 - 3.00 = 39.00).
        Assert.Equal("1:W1x2=30.00 2:B1x3=12.00 3:COUPON DISCOUNTx1=-3.00 4:COUPON DISCOUNTx1=-3.90", shown)
    End Sub

    <Fact>
    Public Sub AutomaticSale_EveryThirdUnitAtHalfPrice_AndDeletingAUnitTakesItsDiscountBack()
        ' Every third unit of W1 is half price, so five units earn exactly one discounted unit.
        Db("INSERT INTO AutomatedSales (SaleName, BuyQty, GetPercentageOff) VALUES ('Buy2', 2, 50)")
        Db("UPDATE Inventory SET AutomatedSale = 'Buy2' WHERE ItemID = 'W1'")
        Dim shown As New List(Of String)
        Play(Ring("1", "W1"), Ring("1", "W1"), Ring("1", "W1"), Ring("1", "W1"), Ring("1", "W1"), Act(Sub() shown.Add(Lines())),
             Act(Sub() F.Text6.Text = "1"), Act(Sub() F.Button3.PerformClick()), Act(Sub() shown.Add(Lines())),
             Act(Sub() F.Text6.Text = "1"), Act(Sub() F.Button3.PerformClick()),
             Act(Sub() F.Text6.Text = "1"), Act(Sub() F.Button3.PerformClick()), Act(Sub() shown.Add(Lines())))
        Assert.Equal("1:W1x1=15.00 2:W1x1=15.00 3:W1x1=7.50 4:W1x1=15.00 5:W1x1=15.00", shown(0))
        ' Four units still earn one at half price; two earn none.
        Assert.Equal("1:W1x1=15.00 2:W1x1=15.00 3:W1x1=7.50 4:W1x1=15.00", shown(1))
        Assert.Equal("1:W1x1=15.00 2:W1x1=15.00", shown(2))
        ' Five rung, three deleted: 20 - 5 + 3 = 18.
        Assert.Equal(18.0, Db("SELECT Stock FROM Inventory WHERE ItemID = 'W1'"))
    End Sub

    ''' <summary>Layaway balance = total - amount paid - total x percent paid / 100 (on a 46.50 ticket).</summary>
    <Theory>
    <InlineData("10", "0", "36.50", "10.00")>
    <InlineData("0", "20", "37.20", "9.30")>
    Public Sub LayawayBalance(amount As String, percent As String, balance As String, deposit As String)
        Dim shown As String = Nothing
        Play(Ring("2", "W1"), Ring("3", "B1"), Act(Sub() F.lwy.PerformClick()),
             Act(Sub()
                     ' Text4 shows the balance as soon as the amount and percent are set. The
                     ' deposit then shows as the ticket total after Button17: 46.50 - 10 = 36.50,
                     ' or 46.50 x 20 % = 9.30 down, leaving 37.20.
                     Ctl("Form32", "Text1").Text = amount
                     Ctl("Form32", "Text2").Text = percent
                     shown = Ctl("Form32", "Text4").Text
                 End Sub),
             Click("Form32", "Button17"), Act(Sub() shown &= " " & F.Text5.Text))
        Assert.Equal(balance & " " & deposit, shown)
    End Sub

End Class

''' <summary>Exit with the automatic backup, back up now, roll back to a restore point; each ends the program.</summary>
Public Class ExitTests

    ''' <summary>
    ''' Each test that uses this folder empties it first, so the backup counts start from zero.
    ''' </summary>
    Private Shared ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "pm-restore-points")

    Private Shared ReadOnly Property F As Form1
        Get
            ' These tests start their own program with Run instead of sharing the SalesProgram
            ' fixture.
            Return Global.PM.My.MyProject.Forms.Form1
        End Get
    End Property

    ''' <summary>Runs the action after the current timer tick, so that the dialogs it opens can be answered.</summary>
    Private Shared Function Later(a As Action) As Func(Of Boolean)
        ' Reports done at once and queues the action on Form1. The action then runs after the
        ' current tick, and a dialog it opens does not block the tick that queued it.
        Return Function()
                   F.BeginInvoke(a)
                   Return True
               End Function
    End Function

    Private Shared Function Answer(result As DialogResult, texts As List(Of String)) As Func(Of Boolean)
        Return Function()
                   ' Waits, by returning False, until a message box is up. It then records its
                   ' text and reports done only when the box was answered with the given result.
                   If MessageBoxText() Is Nothing Then Return False
                   texts.Add(MessageBoxText())
                   Return AnswerMessageBox(result)
               End Function
    End Function

    Private Shared Function Ring(code As String) As Func(Of Boolean)
        Return Function()
                   ' Quantity 1, and the code is entered by calling the key handler with Enter
                   ' (character 13) directly.
                   F.Text7.Text = "1"
                   F.Text1.Text = code
                   F.Text1_KeyPress(F.Text1, New KeyPressEventArgs(ChrW(13)))
                   Return True
               End Function
    End Function

    ''' <summary>Lines left on the ticket when the program was stopped without Exit are numbered on from.</summary>
    <Fact>
    Public Sub LinesLeftByAnUncleanStopAreNumberedOnFrom()
        ' The first run rings a widget and ends without Exit, so the line stays in SalesGrid. The
        ' second run on the same database rings again, and the new line must be numbered 2.
        FreshDatabase()
        Dim steps = StartSteps("1234")
        steps.Add(Function() OpenForm("Form39") Is Nothing AndAlso F.Visible)
        steps.Add(Function()
                      SalesProgram.Db("INSERT INTO Inventory (ItemID, ItemDescription, Class, SupplyPrice, Stock, dtq) VALUES ('W1', 'Widget', 'GOODS', 10, 5, 0)")
                      SalesProgram.Db("INSERT INTO Markup (Class, tax, tax2) VALUES ('GOODS', 10, 0)")
                      Return True
                  End Function)
        steps.Add(Ring("W1"))
        ' Run returns Nothing when the steps end without failure; anything else is the failure
        ' text.
        Dim failure = Run(steps, 60)
        Assert.True(failure Is Nothing, failure)
        steps = StartSteps("1234")
        steps.Add(Function() OpenForm("Form39") Is Nothing AndAlso F.Visible)
        steps.Add(Ring("W1"))
        failure = Run(steps, 60)
        Assert.True(failure Is Nothing, failure)
        Assert.Equal("1,2", SalesProgram.Db("SELECT group_concat(ItemNo) FROM SalesGrid"))
    End Sub

    Private Shared Function Backups() As String()
        Return IO.Directory.GetFiles(Folder, "PM_Backup_*.db3")
    End Function

    <Fact>
    Public Sub ExitBacksUpAndARestorePointRollsBack()
        ' Starts from an empty folder, so the number of PM_Backup files counts only what these
        ' runs made.
        If IO.Directory.Exists(Folder) Then IO.Directory.Delete(Folder, True)
        IO.Directory.CreateDirectory(Folder)
        FreshDatabase()
        Dim texts As New List(Of String)
        ' Image3's OnClick is protected, so it is invoked through reflection. It is wrapped in
        ' Later so that the message it shows can be answered by the next step.
        Dim exitImage = Later(Sub() F.Image3.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.Image3, {EventArgs.Empty}))
        ' A new shop's backup folder (C:\) does not exist here: Exit says so and still ends the program.
        Dim steps = StartSteps("1234")
        steps.Add(Function() OpenForm("Form39") Is Nothing AndAlso F.Visible)
        steps.Add(exitImage)
        steps.Add(Answer(DialogResult.OK, texts))
        ' A step that never reports done keeps Run waiting. Only the program ending after Exit
        ' lets this run finish.
        steps.Add(Function() False)
        Dim failure = Run(steps, 60)
        Assert.True(failure Is Nothing, failure)
        Assert.Equal("Your assigned backup destination path is invalid!" & vbCrLf & "The backup was not performed!", texts(0))
        texts.Clear()

        steps = StartSteps("1234")
        steps.Add(Function() OpenForm("Form39") Is Nothing AndAlso F.Visible)
        steps.Add(Function()
                      ' Points the backup destination at the temporary folder. Two widgets are
                      ' rung, taking stock from 5 to 3.
                      SalesProgram.Db("UPDATE Setup SET backup1 = @p0", Folder)
                      SalesProgram.Db("INSERT INTO Inventory (ItemID, ItemDescription, Class, SupplyPrice, Stock, dtq) VALUES ('W1', 'Widget', 'GOODS', 10, 5, 0)")
                      SalesProgram.Db("INSERT INTO Markup (Class, tax, tax2) VALUES ('GOODS', 10, 0)")
                      F.Text7.Text = "2"
                      F.Text1.Text = "W1"
                      F.Text1_KeyPress(F.Text1, New KeyPressEventArgs(ChrW(13)))
                      Return True
                  End Function)
        steps.Add(Later(Sub() F.BackupNowDataRestorePointToolStripMenuItem.PerformClick()))
        ' Backup Now is answered with Cancel.
        steps.Add(Answer(DialogResult.Cancel, texts))
        steps.Add(exitImage)
        steps.Add(Function() False) ' the program ends by itself
        failure = Run(steps, 60)
        Assert.True(failure Is Nothing, failure)
        ' After Backup Now and then Exit, one backup file is in the folder. Exit leaves the ticket
        ' empty and stock back at 5.
        Assert.Equal(1, Backups().Length)
        Assert.Equal(5.0, SalesProgram.Db("SELECT Stock FROM Inventory WHERE ItemID = 'W1'"))
        Assert.Equal(0L, SalesProgram.Db("SELECT COUNT(*) FROM SalesGrid"))

        ' A change made after the backup is undone by rolling back to it.
        SalesProgram.Db("UPDATE Inventory SET Stock = 99 WHERE ItemID = 'W1'")
        steps = StartSteps("1234")
        steps.Add(Function() OpenForm("Form39") Is Nothing AndAlso F.Visible)
        steps.Add(Later(Sub() F.DataRecoveryRollbackToolStripMenuItem.PerformClick()))
        steps.Add(Function()
                      If OpenForm("DataRestorePoints") Is Nothing Then Return False
                      ' Controls.Find searches nested controls as well. Restore point 0 is chosen,
                      ' and a missing list makes the step throw and fail the run.
                      CType(OpenForm("DataRestorePoints").Controls.Find("List1", True)(0), ListBox).SelectedIndex = 0
                      Return True
                  End Function)
        steps.Add(Later(Sub() CType(OpenForm("DataRestorePoints").Controls.Find("Button1", True)(0), Button).PerformClick()))
        steps.Add(Answer(DialogResult.OK, texts))
        steps.Add(Function() False)
        failure = Run(steps, 60)
        Assert.True(failure Is Nothing, failure)
        ' Rolling back first backs up the current data, which makes the second file. Stock returns
        ' to the 5 that was saved before the change to 99.
        Assert.Equal(2, Backups().Length)
        Assert.Equal(5.0, SalesProgram.Db("SELECT Stock FROM Inventory WHERE ItemID = 'W1'"))
        Assert.StartsWith("Given that the database needs to close completely", texts(0))
        Assert.StartsWith("The software will now back up the current data", texts(1))
    End Sub

End Class
