Imports System.IO
Imports PM

''' <summary>
''' The back-office jobs played on one running program (login 1234, the first manager)
''' through the menu items and the screens' own handlers, then the rules those jobs rest on.
''' </summary>
Public Class BackOfficeTests
    Inherits ProgramSteps
    Implements IClassFixture(Of SalesProgram)

    ''' <summary>
    ''' Starts one second early so that Written also picks up files whose write time falls in the
    ''' same second as construction, given the coarse resolution of file timestamps.
    ''' </summary>
    Private ReadOnly Started As DateTime = DateTime.Now.AddSeconds(-1)

    ''' <summary>Each test starts on the sales screen alone, with two items and no sales.</summary>
    Public Sub New(program As SalesProgram)
        MyBase.New(program)
        Limit = 40
        Play(CloseAll)
        ' Each entry is a table name, some with a WHERE filter. Customer 0 survives the loop, and
        ' so does employee '1', whom PunchCorrectAndPaycheck and BulkDeletionNeedsItsRight's
        ' restore of LogIn rely on.
        For Each name In {"Inventory", "Markup", "Invoice", "[Cross]", "TimeClock", "Customer WHERE CustomerID <> 0", "Employee WHERE EmpNumber <> '1'"}
            Db("DELETE FROM " & name)
        Next
        ' Prices used throughout follow from these rows. Widget is supply 10 at 50 % markup, so
        ' 15.00, with GOODS taxed at 10 % below. Bread is 2 at 100 %, so 4.00, untaxed. Stock is 4
        ' and 10.
        Db("INSERT INTO Inventory (ItemID, ItemDescription, Class, SupplyPrice, markup, Stock, comm, EstimatedShipping, dtq) VALUES " &
           "('W1', 'Widget', 'GOODS', 10, 50, 4, 10, 0, 0), ('B1', 'Bread', 'FOOD', 2, 100, 10, 0, 0, 0)")
        Db("INSERT INTO Markup (Class, tax, tax2, Warranty) VALUES ('GOODS', 10, 0, 0), ('FOOD', 0, 0, 0)")
        ' Customer 0 was kept by the delete loop when present. OR IGNORE puts it back when missing
        ' without failing on the duplicate key when it is already there.
        Db("INSERT OR IGNORE INTO Customer (CustomerID) VALUES (0)")
    End Sub

    ''' <summary>
    ''' A shared delegate, so the same step value serves both the constructor's Play and the middle
    ''' of longer step lists such as CloseRegisterAndProfitFromSalesMade.
    ''' </summary>
    Private Shared ReadOnly CloseAll As Func(Of Boolean) = AddressOf CloseOthers

    ''' <summary>
    ''' Answers the Form44 question with Button3. The merge, delete, rename and bulk-deletion steps
    ''' below all use it right after the click that raises such a question.
    ''' </summary>
    Private Shared Function Yes() As Func(Of Boolean)
        Return Click("Form44", "Button3")
    End Function

    ''' <summary>Pays (F1) in cash with the amount, no customer; the change message is answered.</summary>
    Private Function PayCash(amount As String) As Func(Of Boolean)()
        ' The four steps run in order: the payment button on the sales screen, the amount typed
        ' into CashCollection, Form5's Button1, then the OK for the change. With the 37.00 sale
        ' used below and 40 paid, the change is 3.00.
        Return {Act(Sub() F.Button9.PerformClick()), Click("CashCollection", "Button1", "Text1", amount), Click("Form5", "Button1"), Ok()}
    End Function

    ''' <summary>The text the stand-ins (Excel, Word) wrote beside the program since the test began.</summary>
    Private Function Written(pattern As String) As String
        ' Only files written since Started count, oldest first, so a test sees what it made itself
        ' and not what earlier tests left in the shared program folder. The texts are joined with
        ' LF.
        Dim files = New DirectoryInfo(ProgramFolder).GetFiles(pattern).Where(Function(x) x.LastWriteTime >= Started).OrderBy(Function(x) x.LastWriteTime)
        Return String.Join(vbLf, files.Select(Function(x) File.ReadAllText(x.FullName)))
    End Function

    Private Shared Function Cells(grid As DataGridView) As String
        ' Uses FormattedValue, so numbers compare as the grid shows them (for example 40.00, not
        ' 40). Cells are joined by commas and rows by " | ", as in "FOOD,20.00,40.00 |
        ' GOODS,40.00,60.00".
        Return String.Join(" | ", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.FormattedValue))))
    End Function

    ' ---- Inventory ----

    <Fact>
    Public Sub InventoryValueTotalsAndExcel()
        Dim shown As New List(Of String)
        ' The first capture, after ImgUnOpt3, is the single totals row: 4 + 10 = 14 in stock, 4 x
        ' 10 + 10 x 2 = 60.00 at supply and 4 x 15 + 10 x 4 = 100.00 at retail. The second
        ' capture, after ImgUnOpt2, is the per-class split. The final DoEvents lets the export
        ' started by Form3's Button20 finish before Written is read.
        Play(Menu("InventoryValueReportToolStripMenuItem"), Click("Form31", "ImgUnOpt3"),
             Act(Sub() shown.Add(Cells(Global.PM.My.MyProject.Forms.Form31.DataGridView1))),
             Click("Form31", "ImgUnOpt2"), Act(Sub() shown.Add(Cells(Global.PM.My.MyProject.Forms.Form31.DataGridView1))),
             Click("Form31", "Button17"), Menu("BrwsInv"), Click("Form3", "Button20"), Act(Sub() Application.DoEvents()))
        ' Widget 4 x 10 at 50 % markup, bread 10 x 2 at 100 %.
        Assert.Equal({"14,60.00,100.00", "FOOD,20.00,40.00 | GOODS,40.00,60.00"}, shown)
        Assert.Contains("Widget", Written("Book*.txt"))
    End Sub

    ' ---- Reports ----

    <Fact>
    Public Sub CloseRegisterAndProfitFromSalesMade()
        Dim shown As New List(Of String)
        ' Two widgets and one bread come to 30.00 + 3.00 tax + 4.00 = 37.00, paid with 40 cash.
        ' Both reports below read this one sale.
        Play(Ring("2", "W1"), Ring("1", "B1"), PayCash("40"),
             Menu("mr"), Click("Form13", "Button3"),
             Act(Sub()
                     Dim r = Global.PM.My.MyProject.Forms.Form13
                     shown.Add(String.Join(" ", r.Text2.Text, r.Text3.Text, r.Text4.Text, r.Text5.Text, r.Text9.Text))
                 End Sub),
             Click("Form13", "Label17"), Act(Sub() shown.Add(Cells(Global.PM.My.MyProject.Forms.GeneralGridWindow.DataGridView1))),
             CloseAll, Menu("pr"), Click("Form28", "Button3"),
             Act(Sub()
                     ' The profit row reads 34.00 in sales before tax (30 + 4), 22.00 at supply (2
                     ' x 10 + 2) and 34.00 - 22.00 = 12.00 profit.
                     Dim r = Global.PM.My.MyProject.Forms.Form28
                     shown.Add(String.Join(" ", r.Text1.Text, r.Text2.Text, r.Text3.Text, r.Text5.Text))
                 End Sub))
        ' Widgets 2 x 15 taxed at 10 %, bread 4 untaxed; supply 2 x 10 + 2.
        Assert.Equal({"37.00 3.00 30.00 4.00 37.00", "1,1,30.00", "1 34.00 22.00 12.00"}, shown)
    End Sub

    ''' <summary>
    ''' The item summary of a day whose only item nets to nothing shows an empty grid; a date box
    ''' that holds no date gives the date message.
    ''' </summary>
    <Fact>
    Public Sub ItemSummaryOfNothingNetAndADateBoxWithoutADate()
        ' An invoice dated today with W1 sold once at 15 and taken back once at -15, so the item
        ' nets to zero quantity and zero money.
        Db("INSERT INTO Invoice (InvoiceID, [Date]) VALUES (1, @p0)", Today)
        Db("INSERT INTO [Cross] (InvoiceID, LineID, ItemID, Qty, Price) VALUES (1, 1, 'W1', 1, 15), (1, 2, 'W1', 1, -15)")
        ' Starts at -1 so that a capture step that never ran fails the assertion instead of
        ' passing as an empty grid.
        Dim rows = -1
        Play(Menu("cstrep"), Click("Form25", "Button17"), Act(Sub() rows = CType(Ctl("Form25", "DataGridView1"), DataGridView).RowCount),
             Click("Form25", "Button17", "Text3", "soon"), Ok())
        ' The second Button17 click puts the text "soon" in the Text3 date box. The single message
        ' checked next comes from that click.
        Assert.Equal(0, rows)
        Assert.Equal("Please make sure ""from date"" is earlier date than ""to date""", Messages.Single())
    End Sub

    ' ---- Employees and time clock ----

    <Fact>
    Public Sub PunchCorrectAndPaycheck()
        ' Only employee 1 is set up here: paid hourly at 10, on commission, with a deduction of 5.
        ' The 10 % rate comes from W1's comm set in the constructor.
        Db("UPDATE Employee SET Hourly = 1, Commision = 1, PayRate = 10, Deduction1 = 5, Deduction2 = 0, Deduction3 = 0 WHERE EmpNumber = '1'")
        Dim pay As String = Nothing
        ' Two punches for employee 1 on Form19 happen seconds apart. The Form26 correction then
        ' sets them to 9 to 5, which is what gives the 8 hours.
        Play(Ring("2", "W1"), PayCash("40"),
             Menu("tc"), Click("Form19", "Button17", "Text1", "1"), Click("Form19", "Button17", "Text1", "1"), Click("Form19", "Button12"),
             Menu("tct"), Click("Form18", "Button17"), Click("Form26", "Button17", "Text1", "1"),
             Click("Form26", "Button19", "Text3", "09:00:00 AM", "Text4", "05:00:00 PM"), Ok(),
             CloseAll, Menu("CP"), Click("Form20", "Button21", "Text3", "1"),
             Act(Sub() pay = Global.PM.My.MyProject.Forms.Form20.Text5.Text))
        ' 8 hours at 10, 10 % commission on the widgets' 30.00, less 5.
        Assert.Equal("Operation completed!", Messages.Last())
        ' 8 x 10 = 80.00, plus 10 % of 2 x 15 = 3.00, less 5.00, gives 78.00.
        Assert.Contains("Net Pay : 78.00", pay)
    End Sub

    ''' <summary>
    ''' The cases are a valid pair, a reversed pair (two messages, separated by / in expected), an
    ''' in-time with no out-time, and an in-time not in hh:mm:ss AM/PM form.
    ''' </summary>
    <Theory>
    <InlineData("09:00:00 AM", "05:00:00 PM", "Operation completed!")>
    <InlineData("05:00:00 PM", "09:00:00 AM", "Make sure that all of the consecutive times are later than the previous time./Operation unsuccessful!")>
    <InlineData("09:00:00 AM", "", "Operation completed!")>
    <InlineData("9:00 AM", "05:00:00 PM", "The entered time: 9:00 AM, is not a valid time format.")>
    Public Sub TimeClockCorrectionKeepsPunchesInOrder(in1 As String, out1 As String, expected As String)
        ' Seeds a known pair for today, so a rejected correction can be seen to leave 08:00:00
        ' AM-04:00:00 PM untouched.
        Db("INSERT INTO TimeClock (EmpNumber, [Date], in1, out1) VALUES ('1', @p0, '08:00:00 AM', '04:00:00 PM')", Today)
        ' One OK per expected message: two for the reversed pair, one for each other case.
        Dim answers = expected.Split("/"c).Select(Function(x) Ok()).ToList()
        Play(Menu("tct"), Click("Form18", "Button17"), Click("Form26", "Button17", "Text1", "1"),
             Click("Form26", "Button19", "Text3", in1, "Text4", out1), answers)
        ' Only the first line of each message is compared (split at CR or LF), so messages that go
        ' on after a line break still match.
        Assert.Equal(expected, String.Join("/", Messages.Select(Function(m) m.Split(ChrW(13), ChrW(10))(0))))
        ' A correction that ends in "Operation ..." must store the typed times. Any other outcome
        ' must keep the seed. With an empty out-time, ifnull turns a NULL out1 into '' and the
        ' expected "09:00:00 AM-" matches.
        Dim saved = If(expected.StartsWith("Operation"), in1 & "-" & out1, "08:00:00 AM-04:00:00 PM")
        Assert.Equal(saved, Db("SELECT in1 || '-' || ifnull(out1, '') FROM TimeClock"))
    End Sub

    <Fact>
    Public Sub EditingAnotherDayShowsOnlyItsOwnPunches()
        ' Yesterday has two punch pairs and today only one. After editing yesterday, switching the
        ' date box to today and saving, today's in2 and out2 must still be NULL rather than
        ' holding yesterday's second pair.
        Db("INSERT INTO TimeClock (EmpNumber, [Date], in1, out1, in2, out2) VALUES ('1', @p0, '08:00:00 AM', '12:00:00 PM', '01:00:00 PM', '05:00:00 PM'), ('1', @p1, '09:00:00 AM', '11:00:00 AM', NULL, NULL)", Today.AddDays(-1), Today)
        Play(Menu("tct"), Click("Form18", "Button17"), Click("Form26", "Button17", "Text1", "1", "Text9", CStr(Today.AddDays(-1))),
             Click("Form26", "Button17", "Text9", CStr(Today)), Click("Form26", "Button19"), Ok())
        Assert.Equal("09:00:00 AM-11:00:00 AM--", Db("SELECT in1 || '-' || out1 || '-' || ifnull(in2, '') || '-' || ifnull(out2, '') FROM TimeClock WHERE [Date] = @p0", Today))
    End Sub

    ' ---- Customers ----

    <Fact>
    Public Sub MergeAndDeleteKeepInvoicesLinked()
        ' Customers 6 and 7 hold 'none' in fields they leave empty. Customer 5's Home 111
        ' therefore wins over 6's 'none', while both e-mail lists and both comments are combined.
        Db("INSERT INTO Customer (CustomerID, FName, LName, Home, email, comments) VALUES " &
           "(5, 'Ann', 'Old', '111', 'a@x.com;', 'first'), (6, 'Ann', 'New', 'none', 'b@x.com;', 'second'), (7, 'Carl', 'Gone', 'none', 'none', 'none')")
        ' Only customer 6 gets a cell number, so the 222 on the merged customer 5 can only have
        ' come from 6.
        Db("UPDATE Customer SET cell = '222' WHERE CustomerID = 6")
        Db("INSERT INTO [Cross] (InvoiceID, LineID, ItemID, CustomerID, Price, Qty) VALUES (1, 1, 'W1', 6, 15, 1), (2, 1, 'B1', 7, 4, 1), (3, 1, 'B1', 5, 4, 1)")
        ' The steps are: merge 6 into 5; merge 5 into the unknown 99, which must change nothing;
        ' then load Carl Gone by name (OnLeave on Text1) and delete him.
        Play(Menu("ci"), Click("Form21", "Button2"), Yes(), Click("Form43", "Button1", "Text1", "5"), Click("Form43", "Button1", "Text1", "6"),
             Click("Form21", "Button2"), Yes(), Click("Form43", "Button1", "Text1", "99"), Click("Form43", "Button1", "Text1", "5"),
             Click("Form21", "Button20"),
             Act(Sub()
                     Dim c = Global.PM.My.MyProject.Forms.Form21
                     c.Text1.Text = "Carl" : c.Text2.Text = "Gone"
                     Raise(c.Text1, "OnLeave")
                 End Sub),
             Click("Form21", "Button21"), Yes(), Ok())
        ' Merging into an ID that is not on file (99) keeps customer 5 and its sold lines.
        Assert.Equal("111|222|b@x.com;a@x.com;|first" & vbCrLf & "second", Db("SELECT Home || '|' || cell || '|' || email || '|' || comments FROM Customer WHERE CustomerID = 5"))
        ' COUNT comes back from the database as a Long, so the expected zero is a Long too. The
        ' query after it keeps only lines whose customer is on file, so a line still pointing at 6
        ' or 7 would drop out of the string.
        Assert.Equal(CLng(0), Db("SELECT COUNT(*) FROM Customer WHERE CustomerID IN (6, 7)"))
        ' Every sold line still names a customer on file: the merged one or "no customer" (0).
        Assert.Equal("1:5 2:0 3:5", Db("SELECT group_concat(InvoiceID || ':' || CustomerID, ' ') FROM (SELECT * FROM [Cross] WHERE CustomerID IN (SELECT CustomerID FROM Customer) ORDER BY InvoiceID)"))
    End Sub

    <Fact>
    Public Sub PackagesListTheMemberPackagesBought()
        Db("INSERT INTO Inventory (ItemID, ItemDescription, Class, memberpackage, basedon, Expires) VALUES ('PKG10', 'Ten visits', 'SERVICE', 1, 'visits', '10')")
        Db("INSERT INTO Packages (package, serviceproduct) VALUES ('PKG10', 'Haircut'), ('PKG10', 'Wash')")
        Db("INSERT INTO Customer (CustomerID, FName, LName) VALUES (5, 'Paula', 'Pass')")
        Db("INSERT INTO Invoice (InvoiceID, [Date]) VALUES (7, '2026-01-02')")
        ' W1 is sold on the same invoice to the same customer, yet the expected grid has one row.
        ' Only the member-package item is listed, with its package's services joined by ", ".
        Db("INSERT INTO [Cross] (InvoiceID, LineID, ItemID, CustomerID, Qty) VALUES (7, 1, 'PKG10', 5, 1), (7, 2, 'W1', 5, 1)")
        Dim shown As String = Nothing
        Play(Menu("ci"), Act(Sub()
                                 Dim c = Global.PM.My.MyProject.Forms.Form21
                                 c.Text1.Text = "Paula" : c.Text2.Text = "Pass"
                                 Raise(c.Text1, "OnLeave")
                             End Sub),
             Click("Form21", "Button22"), Act(Sub() shown = Cells(Global.PM.My.MyProject.Forms.Form53.DataGridView1)))
        Assert.Equal("2026-01-02,7,PKG10,Ten visits,1,visits,10,Haircut, Wash", shown)
    End Sub

    <Fact>
    Public Sub ImportFromTabSeparatedSheet()
        Db("INSERT INTO Customer (CustomerID, FName, LName) VALUES (5, 'Ann', 'Old')")
        Dim sheet = Path.Combine(Path.GetTempPath(), "customers.txt")
        ' The sheet has a header row, a full row for Bob, Ann Old who is already customer 5, and
        ' Cy with only two columns. Hence 2 imported and 1 already on file.
        File.WriteAllLines(sheet, {"FName" & vbTab & "LName" & vbTab & "MI" & vbTab & "Address" & vbTab & "City" & vbTab & "State" & vbTab & "Zip" & vbTab & "Country" & vbTab & "Home" & vbTab & "Cell" & vbTab & "Work" & vbTab & "Email" & vbTab & "Birthdate" & vbTab & "Comments",
                                   "Bob" & vbTab & "Brown" & vbTab & "J" & vbTab & "1 Elm" & vbTab & "Albany" & vbTab & "NY" & vbTab & "12207" & vbTab & "USA" & vbTab & "5551111" & vbTab & "" & vbTab & "" & vbTab & "bob@x.com" & vbTab & "" & vbTab & "vip",
                                   "Ann" & vbTab & "Old", "Cy" & vbTab & "Clark"})
        Play(Menu("ImportCustomerInfoFromExcelToolStripMenuItem"), Click("CustomerImport", "Button17", "Text1", sheet), Ok())
        Assert.Equal("Import finished!" & vbLf & "2 customer(s) imported, 1 already on file.", Messages.Single())
        ' Bob's address gains a trailing ";". Cy's missing cells become 'none', and ordering by
        ' CustomerID puts Bob before Cy.
        Assert.Equal("Bob J Brown 1 Elm 5551111 bob@x.com;|Cy none Clark none none none", Db("SELECT group_concat(FName || ' ' || MI || ' ' || LName || ' ' || Address || ' ' || Home || ' ' || email, '|') FROM (SELECT * FROM Customer WHERE FName IN ('Bob', 'Cy') ORDER BY CustomerID)"))
    End Sub

    ' ---- Appointments ----

    <Fact>
    Public Sub BookAppointmentShowsInDayGrid()
        Db("DELETE FROM Appointments")
        Dim shown As String = Nothing
        Play(Menu("ap"), Click("Form22", "ImgUnChk1"), Click("Form22", "ImgUnChk3"),
             Click("Form22", "Button17", "Combo1", "Admin Manager", "Text2", "10", "Text7", "00", "Text9", "11", "Text8", "30", "Text4", "Dora Day", "Text6", "5552222", "Text5", "haircut"),
             Act(Sub() shown = Cells(Global.PM.My.MyProject.Forms.Form22.DataGridView1)))
        ' Hours and minutes come from separate boxes: 10 and 00 give 10:00 AM, 11 and 30 give
        ' 11:30 AM. Picking "Admin Manager" stores employee 1.
        Assert.Equal("10:00 AM-11:30 AM Dora Day 1", Db("SELECT FromTime || '-' || ToTime || ' ' || Name || ' ' || employee FROM Appointments"))
        ' A new name becomes a customer with the phone number.
        Assert.Equal("5552222", Db("SELECT Home FROM Customer WHERE FName = 'Dora' AND LName = 'Day'"))
    End Sub

    ' ---- Accounting register ----

    <Fact>
    Public Sub DepositWithdrawalTransferAndReport()
        Db("DELETE FROM Accounting")
        Dim shown As New List(Of String)
        Play(Menu("Acc"), Click("Form33", "ImgUnOpt2"), Click("Form33", "Button21", "Combo1", "Bank", "Combo2", "Owner", "Combo3", "Capital", "Text4", "100"),
             Click("Form33", "ImgUnOpt1"), Click("Form33", "Button21", "Combo2", "Landlord", "Combo3", "Rent", "Text4", "30"),
             Click("Form33", "ImgUnOpt3"), Click("Form33", "Button21", "Combo2", "Self", "Combo5", "Bank", "Combo4", "Cash", "Text4", "20"),
             Act(Sub() shown.Add(Cells(Global.PM.My.MyProject.Forms.Form33.DataGridView1).Split("|"c).Last().Split(","c)(8))),
             Click("Form33", "Button7"), Click("AccountingReports", "RadioButton2"), Click("AccountingReports", "Button17"),
             Act(Sub()
                     Dim r = Global.PM.My.MyProject.Forms.AccountingReports
                     shown.Add(r.Label4.Text)
                     shown.Add(Cells(r.DataGridView1))
                 End Sub))
        ' The transfer is a withdrawal from the bank and a deposit to the cash account.
        Assert.Equal({"50.00", "Deposits: 120.00    Withdrawals: 50.00    Net: 70.00", "Capital,100,0,100 | Rent,0,30,-30 | none,20,20,0"}, shown)
    End Sub

    <Fact>
    Public Sub LargeAmountsKeepTheirCents()
        Db("DELETE FROM Accounting")
        Play(Menu("Acc"), Click("Form33", "ImgUnOpt2"), Click("Form33", "Button21", "Combo1", "Bank", "Combo2", "Owner", "Combo3", "Capital", "Text4", "123456.78"),
             Click("Form33", "ImgUnOpt3"), Click("Form33", "Button21", "Combo2", "Self", "Combo5", "Bank", "Combo4", "Cash", "Text4", "123456.78"))
        ' The deposit gives one row and the transfer two, one withdrawal and one deposit. Each
        ' row's deposit + withdrawal must come back as exactly 123456.78, cents included.
        Assert.Equal("123456.78,123456.78,123456.78", Db("SELECT group_concat(deposit + withdrawal) FROM Accounting"))
    End Sub

    ' ---- Setup ----

    <Fact>
    Public Sub QuickMenuEditorReordersAndRenamesTheSalesScreenButtons()
        Db("DELETE FROM QuickButtons") : Db("DELETE FROM QuickSubMenuButtons")
        Db("INSERT INTO QuickSubMenuButtons (ButtonName, ButtonOrder) VALUES ('Bakery', 1), ('Tools', 2)")
        Db("INSERT INTO QuickButtons (ButtonPicture, ButtonName, SubMenu, ButtonOrder) VALUES ('none', 'W1', 'Tools', 1)")
        Dim shown As String = Nothing
        ' Tools ends up first and renamed Hardware, ahead of Bakery. The second rename differs
        ' from Hardware only in case and is refused with the "already used" message answered by
        ' OK.
        Play(Menu("qmb"), Click("Form37", "PictureBox37"), Click("Form37", "PictureBox31"), Click("Form43", "Button1", "Text1", "Hardware"),
             Click("Form37", "PictureBox35"), Click("Form43", "Button1", "Text1", "hardware"), Ok(),
             Act(Sub() shown = F.Button17.Text & "," & F.Button18.Text))
        Assert.Equal("Hardware,Bakery", shown)
        ' The rename carries over to the buttons filed under the old sub-menu name, so W1 now
        ' lists Hardware.
        Assert.Equal("Hardware", Db("SELECT SubMenu FROM QuickButtons"))
        Assert.StartsWith("This sub-menu button name was already used.", Messages.Single())
    End Sub

    <Fact>
    Public Sub MovingAButtonUpLeavesTheOtherSubMenusOrder()
        Db("DELETE FROM QuickButtons") : Db("DELETE FROM QuickSubMenuButtons")
        Db("INSERT INTO QuickSubMenuButtons (ButtonName, ButtonOrder) VALUES ('Bakery', 1), ('Tools', 2)")
        Db("INSERT INTO QuickButtons (ButtonPicture, ButtonName, SubMenu, ButtonOrder) VALUES ('none', 'Q1', 'Bakery', 1), ('none', 'Q2', 'Bakery', 2), ('none', 'W1', 'Tools', 1), ('none', 'W2', 'Tools', 2)")
        Play(Menu("qmb"), Click("Form37", "PictureBox9"))
        ' Ordering by SubMenu and then ButtonOrder shows Q2 ahead of Q1 inside Bakery, while
        ' Tools' W1,W2 keep orders 1 and 2.
        Assert.Equal("Q2,Q1,W1,W2", Db("SELECT group_concat(ButtonName) FROM (SELECT ButtonName FROM QuickButtons ORDER BY SubMenu, ButtonOrder)"))
    End Sub

    <Fact>
    Public Sub RenamingAButtonThenCancellingThePictureKeepsItsPicture()
        Db("DELETE FROM QuickButtons") : Db("DELETE FROM QuickSubMenuButtons")
        Db("INSERT INTO QuickSubMenuButtons (ButtonName, ButtonOrder) VALUES ('Bakery', 1)")
        Db("INSERT INTO QuickButtons (ButtonPicture, ButtonName, SubMenu, ButtonOrder) VALUES ('bun.png', 'Q1', 'Bakery', 1)")
        ' Q1 is renamed Q2 and the question that follows is answered yes. That opens the picture
        ' picker, which the last step cancels.
        Play(Menu("qmb"), Click("Form37", "PictureBox6"), Click("Form43", "Button1", "Text1", "Q2"), Yes(),
             New Func(Of Boolean)(Function()
                 ' The picker is recognised as a visible modal form whose type comes from
                 ' System.Windows.Forms itself, so none of the program's own forms match.
                 ' Returning False tells Play the step could not be done yet.
                 Dim picker = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal AndAlso x.GetType().Namespace = "System.Windows.Forms")
                 If picker Is Nothing Then Return False
                 picker.DialogResult = DialogResult.Cancel
                 Return True
             End Function))
        ' The cancelled picker must leave bun.png in place while the new name Q2 is kept.
        Assert.Equal("Q2 bun.png", Db("SELECT ButtonName || ' ' || ButtonPicture FROM QuickButtons"))
    End Sub

    ' ---- Coupons and labels ----

    <Fact>
    Public Sub CouponSheetThroughWord()
        Db("DELETE FROM Coupons") : Db("DELETE FROM CouponLines")
        Db("INSERT INTO Coupons (cpncode, cpnname, brcdfntsize, barcodeAlignment) VALUES ('SPR10', 'Spring', 24, 'Center')")
        Db("INSERT INTO CouponLines (cpnname, [lineNo], lntext, fntsize, fntcolor, fntstyle, fnteffect, fntname, txtalignment, LineSpacing) VALUES " &
           "('Spring', 1, '10% off', 14, '0', 'Bold', 'none', 'Arial', 'Center', 0), ('Spring', 2, 'until May', 10, '0', 'Regular', 'none', 'Arial', 'Left', 0)")
        Play(Menu("CPrnt"), Click("PrintCoupons", "Command2", "Combo1", "Spring", "Text10", "2"), Click("PrintCoupons", "ImgUnOpt9"),
             Click("PrintCoupons", "Button17", "Text8", "1", "Text9", "2"))
        ' The first label is left empty (start at label 2), then two coupons with their barcode.
        Dim sheet = Written("Document*.txt").Split(ChrW(10))
        ' Three records are the skipped first label plus the two coupons asked for in Text10.
        Assert.EndsWith("merged from CMM.txt: 3 records", sheet(0))
        ' The skipped label prints as blank lines. Each coupon then gives its two text lines and
        ' the code between asterisks, the start and stop marks of a Code 39 barcode font.
        Assert.Equal({"", " ", " ", " ", "", "10% off", "until May", "*SPR10*", "", "10% off", "until May", "*SPR10*", ""}, sheet.Skip(1))
    End Sub

    <Fact>
    Public Sub BarcodeLabelsThroughWord()
        ' The barcode font is missing here (a notice), the list of items is shown, W1 added twice.
        Play(Menu("bcd"), Ok(), Click("Form24", "ImgUnChk4"), Click("Form24", "Command1", "Combo1", "W1", "Text10", "2"),
             Click("Form24", "ImgUnOpt9"), Click("Form24", "Button17", "Text9", "2"))
        ' Avery 5160 from label 2 on: barcode, description and price without tax (PostTaxInsertion).
        Dim sheet = Written("Document*.txt").Split(ChrW(10))
        Assert.Equal("Labels 1359804671 merged from BCMM.txt: 3 records", sheet(0))
        ' $ 15.00 is W1's price without the 10 % tax, which would make it 16.50.
        Assert.Equal({"", " ", " ", " ", "", "*W1*", "Widget", "$ 15.00", "", "*W1*", "Widget", "$ 15.00", ""}, sheet.Skip(1))
        ' With B1 added and W1 taken off the list again, the next sheet has only B1's own label.
        Play(Click("Form24", "Command1", "Combo1", "B1", "Text10", "1"), Act(Sub() CType(Ctl("Form24", "List1"), ListBox).SelectedIndex = 0),
             Click("Form24", "Command9"), Click("Form24", "Button17", "Text9", "1"))
        ' Only the first five lines after the header are checked, which is the one label of B1 at
        ' 4.00.
        Assert.Equal({"", "*B1*", "Bread", "$ 4.00", ""}, Written("Document*.txt").Split(ChrW(10)).Skip(1).Take(5))
    End Sub

    ' ---- Mailing list ----

    <Fact>
    Public Sub EmailBlastReachesTheListedCustomers()
        ' Bo's address can't be sent to; the others are still mailed.
        Db("INSERT INTO Customer (CustomerID, FName, MI, LName, email) VALUES (4, 'Bo', 'none', 'Bad', 'bo at x;'), (5, 'Ann', 'B', 'Old', 'ann@x.com;a2@x.com;'), (6, 'Cy', 'none', 'Clark', 'none')")
        Dim received As New List(Of String)
        ' The listener is bound to port 0, so the system picks a free port. That port is read back
        ' from LocalEndpoint and typed into the e-mail setup.
        Dim smtp = SmtpStandIn(received)
        Try
            Play(Menu("EmailAndSMSSetupToolStripMenuItem"),
                 Click("emailSetup", "Button17", "Text1", "shop@x.com", "Text2", "127.0.0.1", "Text3", CType(smtp.LocalEndpoint, System.Net.IPEndPoint).Port.ToString()), Ok(),
                 CloseAll, Menu("MLS"), Click("Form60", "Button17"), Click("Form60", "Button1"), Ok(),
                 Click("ComposeMsg", "Button1", "Text1", "Sale", "Text2", "Half price"), Ok())
        Finally
            ' Stopped in Finally so the port is released even when a step fails. Stopping makes
            ' the pending AcceptTcpClient throw, which ends the server thread through its empty
            ' Catch.
            smtp.Stop()
        End Try
        Assert.Equal({"E-mail settings saved successfully!", "Only the contacts with a properly recorded email address from this list, will receive an email!", "Operation completed."}, Messages)
        ' The order follows the RCPT TO commands the program sent.
        Assert.Equal({"ann@x.com", "a2@x.com"}, received)
    End Sub

    <Fact>
    Public Sub WordLabelsForTheList()
        Db("INSERT INTO Customer (CustomerID, FName, MI, LName, Address) VALUES (5, 'Ann', 'B', 'Old', '1 Main St')")
        Play(Menu("MLS"), Click("Form60", "Button17"), Click("Form60", "ImgUnOpt9"), Click("Form60", "ImgUnOpt9"),
             Click("Form60", "Button18", "ComboBox1", "Avery 5160 Easy Peel Address Label"))
        ' Only the header line of the merged label sheet is checked, naming MMD.txt as the merge
        ' source.
        Assert.StartsWith("Labels 1359804671 merged from MMD.txt:", Written("Document*.txt"))
    End Sub

    ''' <summary>A local mail server that takes every message and notes the recipients.</summary>
    Private Shared Function SmtpStandIn(received As List(Of String)) As System.Net.Sockets.TcpListener
        ' Loopback only, on a port the system chooses.
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim serve As New Threading.Thread(
            Sub()
                Try
                    Do
                        ' One client is served at a time. Each connection gets the 220 greeting, a
                        ' line-by-line exchange, and 221 at the end.
                        Using client = listener.AcceptTcpClient(), r As New StreamReader(client.GetStream()), w As New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                            w.WriteLine("220 ready")
                            Dim data = False
                            Do
                                Dim line = r.ReadLine()
                                ' QUIT ends the session only outside DATA, so a message body line
                                ' that starts with QUIT does not cut the message short. A closed
                                ' stream (Nothing) ends it as well.
                                If line Is Nothing OrElse (Not data AndAlso line.StartsWith("QUIT")) Then Exit Do
                                If line.StartsWith("RCPT TO:") Then SyncLock received : received.Add(line.Substring(8).Trim("<"c, ">"c, " "c)) : End SyncLock
                                If data Then
                                    ' Inside DATA each line is swallowed until the lone "." that
                                    ' ends the message, which is answered with 250.
                                    If line = "." Then data = False : w.WriteLine("250 sent")
                                ElseIf line = "DATA" Then
                                    data = True : w.WriteLine("354 go on")
                                Else
                                    ' Every other command, such as EHLO, MAIL FROM or RCPT TO, is
                                    ' simply accepted with 250.
                                    w.WriteLine("250 OK")
                                End If
                            Loop
                            w.WriteLine("221 bye")
                        End Using
                    Loop
                Catch
                End Try
            End Sub) With {.IsBackground = True}
        serve.Start()
        Return listener
    End Function

    ' ---- Caller ID ----

    <Theory>
    <InlineData("SMITH JOHN", "5550000")>
    <InlineData("DOE JANE", "5551234")>
    Public Sub CallerIdOpensTheCallersCustomer(name As String, number As String)
        ' In the first case only the name matches John Smith, written last name first. In the
        ' second case only the home number 5551234 matches. Both must open customer 5.
        Db("INSERT INTO Customer (CustomerID, FName, LName, Home) VALUES (5, 'John', 'Smith', '5551234')")
        Dim modem As CallerID = Nothing
        Dim opened As String = Nothing
        ' Calls the private AddCIDNumber and AddCIDName methods on the CallerID instance by
        ' reflection, feeding them the number and name lines directly.
        Dim announce = Sub(method As String, value As String) GetType(CallerID).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(modem, {value})
        ' The modem's NMBR= and NAME= lines, as updateTextBox hands them on (the port itself is not opened).
        Play(Act(Sub()
                     modem = New CallerID()
                     modem.DataGridView1.ColumnCount = 5
                     announce("AddCIDNumber", number)
                 End Sub),
             Act(Sub() announce("AddCIDName", name)), Yes(),
             Act(Sub()
                     opened = Global.PM.My.MyProject.Forms.Form21.Text4.Text
                     modem.Dispose()
                 End Sub))
        ' Text4 of the customer screen is read as the opened customer's ID.
        Assert.Equal("5", opened)
    End Sub

    ' ---- Bulk deletion ----

    <Theory>
    <InlineData("ImgUnOpt1", "Button2", "", "||B1,W1|0,5,6")>
    <InlineData("ImgUnOpt2", "Button2", "Text6=2;Text1=3", "1|1W15|B1,W1|0,5,6")>
    <InlineData("ImgUnOpt3", "Button1", "", "1,2,3|1DELETED ITEM5,2DELETED ITEM6,3DELETED ITEM5|DELETED ITEM|0,5,6")>
    <InlineData("ImgUnOpt4", "Button1", "Combo1=food", "1,2,3|1W15,2DELETED ITEM6,3W15|DELETED ITEM,W1|0,5,6")>
    <InlineData("ImgUnOpt5", "Button18", "", "1,2,3|1W10,2B10,3W10|B1,W1|0")>
    <InlineData("ImgUnOpt6", "Button18", "Text2=0;Text3=5", "1,2,3|1W10,2B16,3W10|B1,W1|0,6")>
    Public Sub BulkDeletionInAllAndRangeModes(mode As String, button As String, texts As String, expected As String)
        Db("INSERT INTO Customer (CustomerID, FName, LName) VALUES (5, 'Ann', 'Old'), (6, 'Cy', 'Clark')")
        Db("INSERT INTO Invoice (InvoiceID) VALUES (1), (2), (3)")
        Db("INSERT INTO [Cross] (InvoiceID, LineID, ItemID, CustomerID) VALUES (1, 1, 'W1', 5), (2, 1, 'B1', 6), (3, 1, 'W1', 5)")
        ' "Text6=2;Text1=3" becomes {"Text6","2","Text1","3"}, the alternating name and value list
        ' Click takes. An empty string gives no pairs.
        Dim typed = texts.Split({";"c}, StringSplitOptions.RemoveEmptyEntries).SelectMany(Function(t) t.Split("="c)).ToArray()
        Play(Menu("BulkSalesDeletionToolStripMenuItem"), Click("BulkDeletion", mode), Click("BulkDeletion", button, typed), Yes(), Ok())
        Assert.Equal("Operation completed!", Messages.Single())
        ' group_concat over no rows gives NULL, and NULL || anything is NULL in SQLite. The ifnull
        ' around the invoice and line lists turns an emptied table into '' instead of nulling the
        ' whole string.
        Assert.Equal(expected, Db("SELECT ifnull((SELECT group_concat(InvoiceID) FROM Invoice), '') || '|' || ifnull((SELECT group_concat(InvoiceID || ItemID || CustomerID) FROM [Cross]), '') || '|' || " &
                                  "(SELECT group_concat(ItemID) FROM (SELECT ItemID FROM Inventory ORDER BY ItemID)) || '|' || (SELECT group_concat(CustomerID) FROM Customer)"))
    End Sub

    ''' <summary>
    ''' Deleting all items keeps the layaway deposit item and moves the sales of an item whose code
    ''' has small letters to DELETED ITEM; a customer range of 0 to 0 deletes no one.
    ''' </summary>
    <Fact>
    Public Sub BulkDeletionKeepsTheReservedRowsAndTheSalesOfDeletedItems()
        ' '*LAYAWAY Deposit*' is the reserved deposit item. 'w2', whose code has small letters, is
        ' sold to customer 1 so that its line can be seen moving to DELETED ITEM.
        Db("INSERT INTO Inventory (ItemID, ItemDescription) VALUES ('*LAYAWAY Deposit*', 'Deposit'), ('w2', 'Wire')")
        Db("INSERT INTO Customer (CustomerID, FName) VALUES (1, 'Al')")
        Db("INSERT INTO [Cross] (InvoiceID, LineID, ItemID, CustomerID) VALUES (1, 1, 'w2', 1)")
        Play(Menu("BulkSalesDeletionToolStripMenuItem"), Click("BulkDeletion", "ImgUnOpt3"), Click("BulkDeletion", "Button1"), Yes(), Ok(),
             Click("BulkDeletion", "ImgUnOpt6"), Click("BulkDeletion", "Button18", "Text2", "0", "Text3", "0"), Yes(), Ok())
        ' '*' sorts before 'D', so the deposit item comes first. Customers 0 and 1 both remain
        ' after the 0 to 0 range.
        Assert.Equal("*LAYAWAY Deposit*,DELETED ITEM|DELETED ITEM|0,1", Db("SELECT (SELECT group_concat(ItemID) FROM (SELECT ItemID FROM Inventory ORDER BY ItemID)) || '|' || " &
                                                                        "(SELECT ItemID FROM [Cross]) || '|' || (SELECT group_concat(CustomerID) FROM (SELECT CustomerID FROM Customer ORDER BY CustomerID))"))
    End Sub

    <Theory>
    <InlineData("5555", 0, "Access Denied!")>
    <InlineData("5555", 1, Nothing)>
    Public Sub BulkDeletionNeedsItsRight(password As String, pass14 As Integer, message As String)
        Db("DELETE FROM Employee WHERE EmpNumber = '2'")
        ' Employee 2's password and the Pass14 right come from the case. With Pass14 0 the menu
        ' must refuse; with 1 it must open BulkDeletion with no message.
        Db("INSERT INTO Employee (EmpNumber, EmpFN, EmpLN, EmpPass, Pass14) VALUES ('2', 'Jane', 'Doe', @p0, @p1)", password, pass14)
        Dim opened As Boolean
        Try
            Module1.LogIn = password
            Play(Menu("BulkSalesDeletionToolStripMenuItem"), If(message Is Nothing, Act(Sub() opened = OpenForm("BulkDeletion") IsNot Nothing), Ok()))
        Finally
            ' Put back in Finally, so the tests that follow in the shared program run as the first
            ' manager again.
            Module1.LogIn = "1234"
        End Try
        ' SingleOrDefault gives Nothing when no message was shown, which is the expected value of
        ' the allowed case.
        Assert.Equal(message, Messages.SingleOrDefault())
        Assert.Equal(message Is Nothing, opened)
    End Sub

    ' ---- Upgrades from older versions ----

    ''' <summary>Runs one of Form23's upgrade steps; the error that stops it goes to stopped.</summary>
    Private Shared Function UpgradeStep(name As String, stopped As Action(Of Exception)) As Func(Of Boolean)
        ' The step runs a private Form23 method by reflection. An exception thrown inside it
        ' arrives wrapped in TargetInvocationException, so the inner one is what reaches stopped.
        Return Act(Sub()
                       Try
                           GetType(Form23).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Global.PM.My.MyProject.Forms.Form23, Nothing)
                       Catch ex As Reflection.TargetInvocationException
                           stopped(ex.InnerException)
                       End Try
                   End Sub)
    End Function

    <Fact>
    Public Sub UpgradeFromSqlServerCompactCopiesTheTablesAndEmptiesTheOldFile()
        ' The program's PM.db3 is copied aside and restored in Finally, because the upgrade
        ' overwrites the tables every other test in the shared program uses.
        Dim db3 = Path.Combine(ProgramFolder, "PM.db3"), sdf = Path.Combine(ProgramFolder, "pm.sdf")
        File.Copy(db3, db3 & ".kept", True)
        File.Delete(sdf)
        ' An old 2.314 file: the program's schema with one row per table (two employees, one of
        ' them employee 1 as in the new file); no MerchantWare table, so the chain stops at table 14
        ' (its end restarts the program).
        Using cn As New Global.System.Data.SQLite.SQLiteConnection("Data Source=" & sdf & ";Password=YOUR_DB_PASSWORD")
            cn.Open()
            Using cmd As New Global.System.Data.SQLite.SQLiteCommand(File.ReadAllText(Path.Combine(ProgramFolder, "PM.sql")) &
                "; UPDATE Setup SET CompanyName = 'Old Shop', DBver = '2.314'; UPDATE Employee SET EmpFN = 'Olaf'; DROP TABLE MerchantWARE;" &
                "INSERT INTO Employee (EmpNumber, EmpFN, EmpLN, EmpPass) VALUES ('7', 'Otto', 'Old', '7777');" &
                "INSERT INTO Customer (CustomerID, FName, LName) VALUES (9, 'Olga', 'Old'); INSERT INTO Invoice (InvoiceID, Payment) VALUES (41, 'Cash');" &
                "INSERT INTO [Cross] (InvoiceID, LineID, ItemID, CustomerID, Price, Qty) VALUES (41, 1, 'W1', 9, 15, 1);" &
                "INSERT INTO TimeClock (EmpNumber, in1) VALUES ('7', '09:00:00 AM')", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim stopped As Exception = Nothing, copied As String, left As Object
        ' Read before the upgrade, because the copied settings must keep this version rather than
        ' the old file's 2.314.
        Dim version = Db("SELECT DBver FROM Setup")
        Try
            Play(Menu("FromVer23ToolStripMenuItem"),
                 UpgradeStep("SetupSDF", Sub(ex) stopped = ex),
                 Enumerable.Range(1, 13).Select(Function(i) Ok()).ToList())
            copied = CStr(Db("SELECT CompanyName || ' ' || DBver || ' ' || (SELECT group_concat(EmpNumber || EmpFN) FROM Employee) || ' ' || (SELECT FName FROM Customer WHERE CustomerID = 9) || ' ' || " &
                             "(SELECT group_concat(InvoiceID) FROM Invoice) || ' ' || (SELECT CustomerID FROM [Cross]) || ' ' || (SELECT in1 FROM TimeClock) FROM Setup"))
            Using cn As New Global.System.Data.SQLite.SQLiteConnection("Data Source=" & sdf & ";Password=YOUR_DB_PASSWORD"), cmd As New Global.System.Data.SQLite.SQLiteCommand("SELECT (SELECT COUNT(*) FROM Setup) + (SELECT COUNT(*) FROM Invoice) + (SELECT COUNT(*) FROM Employee) + (SELECT COUNT(*) FROM [Cross])", cn)
                cn.Open()
                ' The four tables are counted in the old file after the copy; all of them must be
                ' empty.
                left = cmd.ExecuteScalar()
            End Using
        Finally
            File.Copy(db3 & ".kept", db3, True)
            File.Delete(db3 & ".kept")
            File.Delete(sdf)
        End Try
        ' The settings come over with the new file's version; the employees replace the first manager.
        Assert.Equal("Old Shop " & version & " 1Olaf,7Otto Olga 41 9 09:00:00 AM", copied)
        ' Only invoice 41 appears among the invoices because the constructor emptied Invoice. The
        ' count comes back as a Long, so the expected zero is a Long.
        Assert.Equal(CLng(0), left)
        Assert.Equal("Table 13 of 29 was copied succesfully, moving on to the next table now.", Messages.Last())
        Assert.Contains("MerchantWare", stopped.Message)
    End Sub

    <Fact>
    Public Sub AnUpgradeFrom229ThatCantOpenTheAccessFileKeepsTheSettings()
        ' Read first, so the assertion can show that a failed open of the old file leaves every
        ' company name as it was.
        Dim kept = Db("SELECT group_concat(CompanyName) FROM Setup")
        Dim stopped As Exception = Nothing
        Play(Menu("FromVer229ToolStripMenuItem"),
             UpgradeStep("setup", Sub(ex) stopped = ex))
        Assert.Contains("can't be opened", stopped.Message)
        Assert.Equal(kept, Db("SELECT group_concat(CompanyName) FROM Setup"))
    End Sub

    ' ---- Registration and About ----

    <Theory>
    <InlineData("0", "This copy is not registered. It runs in demo mode.")>
    <InlineData("Accepted", "This copy is registered.")>
    Public Sub AboutShowsTheRegistrationAsChecked(pass As String, expected As String)
        Dim shown As String = Nothing
        ' The Pass value is put back to '0' in Finally, so a failing case does not leave the copy
        ' registered for later tests.
        Db("UPDATE Setup SET Pass = @p0", pass)
        Try
            Play(Menu("abt"), Act(Sub() shown = Ctl("Form11", "Label2").Text), Click("Form11", "Button8"))
        Finally
            Db("UPDATE Setup SET Pass = '0'")
        End Try
        Assert.Equal(expected, shown)
    End Sub

End Class
