Imports System.IO
Imports PM

''' <summary>
''' J15-J27: the back-office jobs played on one running program (login 1234, the first manager)
''' through the menu items and the screens' own handlers, then the rules those jobs rest on.
''' </summary>
Public Class BackOfficeTests
    Implements IClassFixture(Of SalesProgram)

    Private ReadOnly P As SalesProgram
    Private ReadOnly Messages As New List(Of String)
    Private ReadOnly Started As DateTime = DateTime.Now.AddSeconds(-1)

    ''' <summary>Each test starts on the sales screen alone, with two items and no sales.</summary>
    Public Sub New(program As SalesProgram)
        P = program
        Play(CloseAll)
        For Each name In {"Inventory", "Markup", "Invoice", "[Cross]", "TimeClock", "Customer WHERE CustomerID <> 0"}
            Db("DELETE FROM " & name)
        Next
        Db("INSERT INTO Inventory (ItemID, ItemDescription, Class, SupplyPrice, markup, Stock, comm, EstimatedShipping, dtq) VALUES " &
           "('W1', 'Widget', 'GOODS', 10, 50, 4, 10, 0, 0), ('B1', 'Bread', 'FOOD', 2, 100, 10, 0, 0, 0)")
        Db("INSERT INTO Markup (Class, tax, tax2, Warranty) VALUES ('GOODS', 10, 0, 0), ('FOOD', 0, 0, 0)")
    End Sub

    Private Shared ReadOnly Property F As Form1
        Get
            Return Global.PM.My.MyProject.Forms.Form1
        End Get
    End Property

    Private Shared Function Db(sql As String, ParamArray values() As Object) As Object
        Return SalesProgram.Db(sql, values)
    End Function

    Private Sub Play(ParamArray steps() As Object)
        Dim all As New List(Of Func(Of Boolean))
        For Each s In steps
            If TypeOf s Is Func(Of Boolean) Then all.Add(s) Else all.AddRange(CType(s, IEnumerable(Of Func(Of Boolean))))
        Next
        all = all.Select(AddressOf Guarded).ToList()
        Dim failure = P.Play(all)
        Assert.True(failure Is Nothing, failure & " | messages: " & String.Join(" / ", Messages))
    End Sub

    Private Shared Busy As Integer

    ''' <summary>
    ''' A step waits while an earlier one is still running, unless that one waits in a dialog: the
    ''' program's Pause lets later steps run inside a handler otherwise.
    ''' </summary>
    Private Shared Function Guarded(s As Func(Of Boolean)) As Func(Of Boolean)
        Return Function()
                   If Busy > 0 AndAlso Not Application.OpenForms.Cast(Of Form)().Any(Function(x) x.Visible AndAlso x.Modal) Then Return False
                   Busy += 1
                   Try
                       Return s()
                   Finally
                       Busy -= 1
                   End Try
               End Function
    End Function

    Private Shared Function Act(a As Action) As Func(Of Boolean)
        Return Function()
                   a()
                   Return True
               End Function
    End Function

    Private Shared ReadOnly CloseAll As Func(Of Boolean) = AddressOf CloseOthers

    ''' <summary>Closes every screen but the sales screen, answering what closing them asks.</summary>
    Private Shared Function CloseOthers() As Boolean
        If AnswerMessageBox() Then Return False
        Dim others = (From x In Application.OpenForms.Cast(Of Form)() Where x.Visible AndAlso x.Name <> "Form1").ToList()
        If others.Count = 0 Then Return True
        others.Last().BeginInvoke(New Action(Sub() others.Last().Close()))
        Return False
    End Function

    ''' <summary>Clicks the item of the sales screen's menu.</summary>
    Private Shared Function Menu(name As String) As Func(Of Boolean)
        Return Act(Sub() FindItem(F.MainMenu1.Items, name).PerformClick())
    End Function

    Private Shared Function FindItem(items As ToolStripItemCollection, name As String) As ToolStripMenuItem
        For Each item In items.OfType(Of ToolStripMenuItem)()
            If item.Name = name Then Return item
            Dim inner = FindItem(item.DropDownItems, name)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Shared Function Ctl(form As String, name As String) As Control
        Return OpenForm(form).Controls.Find(name, True)(0)
    End Function

    ''' <summary>Once the form is open: types the texts (name, text, ...), then clicks the control.</summary>
    Private Shared Function Click(form As String, name As String, ParamArray texts() As String) As Func(Of Boolean)
        Return Function()
                   If OpenForm(form) Is Nothing Then Return False
                   For i = 0 To texts.Length - 2 Step 2
                       Ctl(form, texts(i)).Text = texts(i + 1)
                   Next
                   Dim c = Ctl(form, name)
                   If TypeOf c Is Button Then CType(c, Button).PerformClick() Else Raise(c, "OnClick")
                   Return True
               End Function
    End Function

    Private Shared Sub Raise(target As Object, method As String)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
    End Sub

    Private Shared Function Yes() As Func(Of Boolean)
        Return Click("Form44", "Button3")
    End Function

    ''' <summary>Notes the text of the open message box and answers it.</summary>
    Private Function Ok(Optional result As DialogResult = DialogResult.OK) As Func(Of Boolean)
        Return Function()
                   Dim m = MessageBoxText()
                   If m Is Nothing Then Return False
                   Messages.Add(m)
                   Return AnswerMessageBox(result)
               End Function
    End Function

    ''' <summary>Rings the code up with the quantity on the sales screen.</summary>
    Private Shared Function Ring(qty As String, code As String) As Func(Of Boolean)
        Return Act(Sub()
                       F.Text7.Text = qty
                       F.Text1.Text = code
                       F.Text1_KeyPress(F.Text1, New KeyPressEventArgs(ChrW(13)))
                   End Sub)
    End Function

    ''' <summary>Pays (F1) in cash with the amount, no customer; the change message is answered.</summary>
    Private Function PayCash(amount As String) As Func(Of Boolean)()
        Return {Act(Sub() F.Button9.PerformClick()), Click("CashCollection", "Button1", "Text1", amount), Click("Form5", "Button1"), Ok()}
    End Function

    ''' <summary>The text the stand-ins (Excel, Word) wrote beside the program since the test began.</summary>
    Private Function Written(pattern As String) As String
        Dim files = New DirectoryInfo(ProgramFolder).GetFiles(pattern).Where(Function(x) x.LastWriteTime >= Started).OrderBy(Function(x) x.LastWriteTime)
        Return String.Join(vbLf, files.Select(Function(x) File.ReadAllText(x.FullName)))
    End Function

    Private Shared Function Cells(grid As DataGridView) As String
        Return String.Join(" | ", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(",", r.Cells.Cast(Of DataGridViewCell)().Select(Function(c) c.FormattedValue))))
    End Function

    ' ---- J15 ----

    <Fact>
    Public Sub J15_InventoryValueTotalsAndExcel()
        Dim shown As New List(Of String)
        Play(Menu("InventoryValueReportToolStripMenuItem"), Click("Form31", "ImgUnOpt3"),
             Act(Sub() shown.Add(Cells(Global.PM.My.MyProject.Forms.Form31.DataGridView1))),
             Click("Form31", "ImgUnOpt2"), Act(Sub() shown.Add(Cells(Global.PM.My.MyProject.Forms.Form31.DataGridView1))),
             Click("Form31", "Button17"), Menu("BrwsInv"), Click("Form3", "Button20"), Act(Sub() Application.DoEvents()))
        ' Widget 4 x 10 at 50 % markup, bread 10 x 2 at 100 %.
        Assert.Equal({"14,60.00,100.00", "FOOD,20.00,40.00 | GOODS,40.00,60.00"}, shown)
        Assert.Contains("Widget", Written("Book*.txt"))
    End Sub

    ' ---- J16 ----

    <Fact>
    Public Sub J16_CloseRegisterAndProfitFromSalesMade()
        Dim shown As New List(Of String)
        Play(Ring("2", "W1"), Ring("1", "B1"), PayCash("40"),
             Menu("mr"), Click("Form13", "Button3"),
             Act(Sub()
                     Dim r = Global.PM.My.MyProject.Forms.Form13
                     shown.Add(String.Join(" ", r.Text2.Text, r.Text3.Text, r.Text4.Text, r.Text5.Text, r.Text9.Text))
                 End Sub),
             Click("Form13", "Label17"), Act(Sub() shown.Add(Cells(Global.PM.My.MyProject.Forms.GeneralGridWindow.DataGridView1))),
             CloseAll, Menu("pr"), Click("Form28", "Button3"),
             Act(Sub()
                     Dim r = Global.PM.My.MyProject.Forms.Form28
                     shown.Add(String.Join(" ", r.Text1.Text, r.Text2.Text, r.Text3.Text, r.Text5.Text))
                 End Sub))
        ' Widgets 2 x 15 taxed at 10 %, bread 4 untaxed; supply 2 x 10 + 2.
        Assert.Equal({"37.00 3.00 30.00 4.00 37.00", "1,1,30.00", "1 34.00 22.00 12.00"}, shown)
    End Sub

    ' ---- J17 ----

    <Fact>
    Public Sub J17_PunchCorrectAndPaycheck()
        Db("UPDATE Employee SET Hourly = 1, Commision = 1, PayRate = 10, Deduction1 = 5, Deduction2 = 0, Deduction3 = 0 WHERE EmpNumber = '1'")
        Dim pay As String = Nothing
        Play(Ring("2", "W1"), PayCash("40"),
             Menu("tc"), Click("Form19", "Button17", "Text1", "1"), Click("Form19", "Button17", "Text1", "1"), Click("Form19", "Button12"),
             Menu("tct"), Click("Form18", "Button17"), Click("Form26", "Button17", "Text1", "1"),
             Click("Form26", "Button19", "Text3", "09:00:00 AM", "Text4", "05:00:00 PM"), Ok(),
             CloseAll, Menu("CP"), Click("Form20", "Button21", "Text3", "1"),
             Act(Sub() pay = Global.PM.My.MyProject.Forms.Form20.Text5.Text))
        ' 8 hours at 10, 10 % commission on the widgets' 30.00, less 5.
        Assert.Equal("Operation completed!", Messages.Last())
        Assert.Contains("Net Pay : 78.00", pay)
    End Sub

    <Theory>
    <InlineData("09:00:00 AM", "05:00:00 PM", "Operation completed!")>
    <InlineData("05:00:00 PM", "09:00:00 AM", "Make sure that all of the consecutive times are later than the previous time./Operation unsuccessful!")>
    <InlineData("09:00:00 AM", "", "Operation completed!")>
    <InlineData("9:00 AM", "05:00:00 PM", "The entered time: 9:00 AM, is not a valid time format.")>
    Public Sub J17_TimeClockCorrectionKeepsPunchesInOrder(in1 As String, out1 As String, expected As String)
        Db("INSERT INTO TimeClock (EmpNumber, [Date], in1, out1) VALUES ('1', @p0, '08:00:00 AM', '04:00:00 PM')", Today)
        Dim answers = expected.Split("/"c).Select(Function(x) Ok()).ToList()
        Play(Menu("tct"), Click("Form18", "Button17"), Click("Form26", "Button17", "Text1", "1"),
             Click("Form26", "Button19", "Text3", in1, "Text4", out1), answers)
        Assert.Equal(expected, String.Join("/", Messages.Select(Function(m) m.Split(ChrW(13), ChrW(10))(0))))
        Dim saved = If(expected.StartsWith("Operation"), in1 & "-" & out1, "08:00:00 AM-04:00:00 PM")
        Assert.Equal(saved, Db("SELECT in1 || '-' || ifnull(out1, '') FROM TimeClock"))
    End Sub

    ' ---- J18 ----

    <Fact>
    Public Sub J18_MergeAndDeleteKeepInvoicesLinked()
        Db("INSERT INTO Customer (CustomerID, FName, LName, Home, email, comments) VALUES " &
           "(5, 'Ann', 'Old', '111', 'a@x.com;', 'first'), (6, 'Ann', 'New', 'none', 'b@x.com;', 'second'), (7, 'Carl', 'Gone', 'none', 'none', 'none')")
        Db("UPDATE Customer SET cell = '222' WHERE CustomerID = 6")
        Db("INSERT INTO [Cross] (InvoiceID, LineID, ItemID, CustomerID, Price, Qty) VALUES (1, 1, 'W1', 6, 15, 1), (2, 1, 'B1', 7, 4, 1), (3, 1, 'B1', 5, 4, 1)")
        Play(Menu("ci"), Click("Form21", "Button2"), Yes(), Click("Form43", "Button1", "Text1", "5"), Click("Form43", "Button1", "Text1", "6"),
             Click("Form21", "Button20"),
             Act(Sub()
                     Dim c = Global.PM.My.MyProject.Forms.Form21
                     c.Text1.Text = "Carl" : c.Text2.Text = "Gone"
                     Raise(c.Text1, "OnLeave")
                 End Sub),
             Click("Form21", "Button21"), Yes(), Ok())
        Assert.Equal("111|222|b@x.com;a@x.com;|first" & vbCrLf & "second", Db("SELECT Home || '|' || cell || '|' || email || '|' || comments FROM Customer WHERE CustomerID = 5"))
        Assert.Equal(CLng(0), Db("SELECT COUNT(*) FROM Customer WHERE CustomerID IN (6, 7)"))
        ' Every sold line still names a customer on file: the merged one or "no customer" (0).
        Assert.Equal("1:5 2:0 3:5", Db("SELECT group_concat(InvoiceID || ':' || CustomerID, ' ') FROM (SELECT * FROM [Cross] WHERE CustomerID IN (SELECT CustomerID FROM Customer) ORDER BY InvoiceID)"))
    End Sub

    <Fact>
    Public Sub J18_ImportFromTabSeparatedSheet()
        Db("INSERT INTO Customer (CustomerID, FName, LName) VALUES (5, 'Ann', 'Old')")
        Dim sheet = Path.Combine(Path.GetTempPath(), "customers.txt")
        File.WriteAllLines(sheet, {"FName" & vbTab & "LName" & vbTab & "MI" & vbTab & "Address" & vbTab & "City" & vbTab & "State" & vbTab & "Zip" & vbTab & "Country" & vbTab & "Home" & vbTab & "Cell" & vbTab & "Work" & vbTab & "Email" & vbTab & "Birthdate" & vbTab & "Comments",
                                   "Bob" & vbTab & "Brown" & vbTab & "J" & vbTab & "1 Elm" & vbTab & "Albany" & vbTab & "NY" & vbTab & "12207" & vbTab & "USA" & vbTab & "5551111" & vbTab & "" & vbTab & "" & vbTab & "bob@x.com" & vbTab & "" & vbTab & "vip",
                                   "Ann" & vbTab & "Old", "Cy" & vbTab & "Clark"})
        Play(Menu("ImportCustomerInfoFromExcelToolStripMenuItem"), Click("CustomerImport", "Button17", "Text1", sheet), Ok())
        Assert.Equal("Import finished!" & vbLf & "2 customer(s) imported, 1 already on file.", Messages.Single())
        Assert.Equal("Bob J Brown 1 Elm 5551111 bob@x.com;|Cy none Clark none none none", Db("SELECT group_concat(FName || ' ' || MI || ' ' || LName || ' ' || Address || ' ' || Home || ' ' || email, '|') FROM (SELECT * FROM Customer WHERE FName IN ('Bob', 'Cy') ORDER BY CustomerID)"))
    End Sub

    ' ---- J19 ----

    <Fact>
    Public Sub J19_BookAppointmentShowsInDayGrid()
        Db("DELETE FROM Appointments")
        Dim shown As String = Nothing
        Play(Menu("ap"), Click("Form22", "ImgUnChk1"), Click("Form22", "ImgUnChk3"),
             Click("Form22", "Button17", "Combo1", "Admin Manager", "Text2", "10", "Text7", "00", "Text9", "11", "Text8", "30", "Text4", "Dora Day", "Text6", "5552222", "Text5", "haircut"),
             Act(Sub() shown = Cells(Global.PM.My.MyProject.Forms.Form22.DataGridView1)))
        Assert.Equal("10:00 AM-11:30 AM Dora Day 1", Db("SELECT FromTime || '-' || ToTime || ' ' || Name || ' ' || employee FROM Appointments"))
        ' A new name becomes a customer with the phone number.
        Assert.Equal("5552222", Db("SELECT Home FROM Customer WHERE FName = 'Dora' AND LName = 'Day'"))
    End Sub

    ' ---- J20 ----

    <Fact>
    Public Sub J20_DepositWithdrawalTransferAndReport()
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

End Class
