''' <summary>
''' Every menu item of the sales screen opens its screen from the program's start, logged in as
''' the first manager (the back-office jobs are reached this way), with no exception.
''' </summary>
Public Class MenuTests

    ''' <summary>
    ''' Maps each menu item's name to the Name of the form it should open. Several items share a
    ''' form: for example, lpi, pi and ref all expect Form15.
    ''' </summary>
    Private Shared ReadOnly Expected As New Dictionary(Of String, String) From {
        {"Acc", "Form33"}, {"cc", "Form33"}, {"Hs", "Form51"}, {"CD", "Form58"}, {"cdb", "Form57"},
        {"CPrnt", "PrintCoupons"}, {"CR", "CouponRules"}, {"ap", "Form22"}, {"abt", "Form11"},
        {"bcd", "Form24"}, {"bcid", "Form4"}, {"BrwsInv", "Form3"}, {"btr", "Form12"}, {"ci", "Form21"},
        {"CP", "Form20"}, {"cstrep", "Form25"}, {"et", "Form16"}, {"FInv", "Form2"}, {"lwy", "Form32"},
        {"MLS", "Form60"}, {"rds", "Form52"}, {"St", "SavedTickets"}, {"Gi", "Form9"}, {"ins", "Form30"},
        {"ix", "Form46"}, {"lpi", "Form15"}, {"pi", "Form15"}, {"ref", "Form15"}, {"lsr", "Form45"},
        {"mr", "Form13"}, {"pr", "Form28"}, {"qmb", "Form37"}, {"ri", "Form8"}, {"rss", "Form56"},
        {"scrt", "Form10"}, {"tc", "Form19"}, {"tct", "Form18"},
        {"InventoryValueReportToolStripMenuItem", "Form31"}, {"FromVer229ToolStripMenuItem", "Form23"},
        {"FromVer23ToolStripMenuItem", "Form23"}, {"FromVer232ToolStripMenuItem", "Form23"},
        {"DataRecoveryRollbackToolStripMenuItem", "DataRestorePoints"},
        {"CreditCardProcessingSetupToolStripMenuItem", "ChangeProcessor"},
        {"CreditCardTransactionLogToolStripMenuItem", "CCProcessingLog"},
        {"PostAuthorizationToolStripMenuItem", "CCProcessingLog"},
        {"BulkSalesDeletionToolStripMenuItem", "BulkDeletion"},
        {"SaleAutomatedDiscountToolStripMenuItem", "Sales"},
        {"EmailAndSMSSetupToolStripMenuItem", "emailSetup"},
        {"ImportCustomerInfoFromExcelToolStripMenuItem", "CustomerImport"}}

    <Fact>
    Public Sub EveryMenuItemOpensItsScreen()
        FreshDatabase()
        Dim opened As New Dictionary(Of String, String)
        Dim cashDrawerBalance As String = Nothing
        Dim steps = StartSteps("1234")
        ' Runs once, before any item is clicked, and records the parent menu and text of the cdb
        ' item for the later check against "rpts > Cash Drawer Balance". It returns True straight
        ' away because it only reads the menu.
        steps.Add(Function()
                      Dim item = ProgramSteps.FindItem(Global.PM.My.MyProject.Forms.Form1.MainMenu1.Items, "cdb")
                      cashDrawerBalance = item.OwnerItem.Name & " > " & item.Text
                      Return True
                  End Function)
        For Each pair In Expected
            Dim name = pair.Key
            ' Declared inside the loop, so each item's two lambdas share their own poll counter,
            ' and it starts at zero for every item.
            Dim waited = 0
            steps.Add(Function()
                          Dim main = Global.PM.My.MyProject.Forms.Form1
                          ' Returning False holds the click while Form39 is open or the sales
                          ' screen is hidden.
                          If OpenForm("Form39") IsNot Nothing OrElse Not main.Visible Then Return False
                          Dim item = ProgramSteps.FindItem(main.MainMenu1.Items, name)
                          ' The click is posted with BeginInvoke, so this step returns before a
                          ' modal screen opened by the item could block it.
                          main.BeginInvoke(New Action(Sub() item.PerformClick()))
                          Return True
                      End Function)
            ' Polls for the first visible form other than the sales screen and message boxes. With
            ' no such form, any message box text is recorded as "message: …" and answered, and the
            ' step gives up after its 26th poll.
            steps.Add(Function()
                          waited += 1
                          Dim screen = (From f In Application.OpenForms.Cast(Of Form)()
                                        Where f.Visible AndAlso f.Name <> "Form1" AndAlso f.GetType().Name <> "MessageBoxForm").FirstOrDefault()
                          If screen Is Nothing Then
                              If MessageBoxText() IsNot Nothing Then opened(name) = "message: " & MessageBoxText() : AnswerMessageBox()
                              Return waited > 25
                          End If
                          opened(name) = screen.Name
                          Return True
                      End Function)
            steps.Add(AddressOf ProgramSteps.CloseOthers)
        Next
        Dim errors As New List(Of String)
        Dim failure = Run(steps, 900, errors)
        Assert.True(failure Is Nothing, failure)
        Assert.Equal("rpts > Cash Drawer Balance", cashDrawerBalance)
        ' An item with nothing recorded shows as "nothing", so one that opened no screen and
        ' showed no message is reported as "name -> nothing".
        Dim wrong = From pair In Expected
                    Let got = If(opened.ContainsKey(pair.Key), opened(pair.Key), "nothing")
                    Where got <> pair.Value Select pair.Key & " -> " & got
        ' Every mismatch and every collected error go into one message, so a single run reports
        ' all failing items together.
        Assert.True(errors.Count = 0 AndAlso Not wrong.Any(), String.Join(vbLf, wrong) & vbLf & String.Join(vbLf & vbLf, errors))
    End Sub

End Class
