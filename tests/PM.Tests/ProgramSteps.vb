''' <summary>
''' Steps played on one running program (SalesProgram): menu items, clicks, typed texts and
''' answered message boxes, as a user gives them.
''' </summary>
Public MustInherit Class ProgramSteps

    Protected ReadOnly P As SalesProgram
    Protected ReadOnly Messages As New List(Of String)
    ''' <summary>Seconds a Play may take.</summary>
    Protected Limit As Integer = 60

    Protected Sub New(program As SalesProgram)
        P = program
    End Sub

    Friend Shared ReadOnly Property F As Global.PM.Form1
        Get
            Return Global.PM.My.MyProject.Forms.Form1
        End Get
    End Property

    Protected Shared Function Db(sql As String, ParamArray values() As Object) As Object
        Return SalesProgram.Db(sql, values)
    End Function

    ''' <summary>Plays the steps (single steps or arrays of them) and fails the test on what went wrong.</summary>
    Protected Sub Play(ParamArray steps() As Object)
        Dim all As New List(Of Func(Of Boolean))
        For Each s In steps
            If TypeOf s Is Func(Of Boolean) Then all.Add(s) Else all.AddRange(CType(s, IEnumerable(Of Func(Of Boolean))))
        Next
        Dim failure = P.Play(all.Select(AddressOf Guarded).ToList(), Limit)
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

    Protected Shared Function Act(a As Action) As Func(Of Boolean)
        Return Function()
                   a()
                   Return True
               End Function
    End Function

    ''' <summary>Closes every screen but the sales screen, answering what closing them asks.</summary>
    Friend Shared Function CloseOthers() As Boolean
        If AnswerMessageBox() Then Return False
        Dim others = (From x In Application.OpenForms.Cast(Of Form)() Where x.Visible AndAlso x.Name <> "Form1").ToList()
        If others.Count = 0 Then Return True
        others.Last().BeginInvoke(New Action(Sub() others.Last().Close()))
        Return False
    End Function

    ''' <summary>Clicks the item of the sales screen's menu.</summary>
    Protected Shared Function Menu(name As String) As Func(Of Boolean)
        Return Act(Sub() FindItem(F.MainMenu1.Items, name).PerformClick())
    End Function

    Friend Shared Function FindItem(items As ToolStripItemCollection, name As String) As ToolStripMenuItem
        For Each item In items.OfType(Of ToolStripMenuItem)()
            If item.Name = name Then Return item
            Dim inner = FindItem(item.DropDownItems, name)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Protected Shared Function Ctl(form As String, name As String) As Control
        Return OpenForm(form).Controls.Find(name, True)(0)
    End Function

    ''' <summary>Once the form is open: types the texts (name, text, ...), then clicks the control.</summary>
    Protected Shared Function Click(form As String, name As String, ParamArray texts() As String) As Func(Of Boolean)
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

    Protected Shared Sub Raise(target As Object, method As String, Optional e As EventArgs = Nothing)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Notes the text of the open message box and answers it.</summary>
    Protected Function Ok(Optional result As DialogResult = DialogResult.OK) As Func(Of Boolean)
        Return Function()
                   Dim m = MessageBoxText()
                   If m Is Nothing Then Return False
                   Messages.Add(m)
                   Return AnswerMessageBox(result)
               End Function
    End Function

    ''' <summary>Rings the code up with the quantity on the sales screen.</summary>
    Protected Shared Function Ring(qty As String, code As String) As Func(Of Boolean)
        Return Act(Sub()
                       F.Text7.Text = qty
                       F.Text1.Text = code
                       F.Text1_KeyPress(F.Text1, New KeyPressEventArgs(ChrW(13)))
                   End Sub)
    End Function

    ' ---- card payments ----

    ''' <summary>The sales screen alone with an empty ticket, one item (W1, 12.50), no sales, no card accounts.</summary>
    Protected Sub CardSale()
        Play(New Func(Of Boolean)(AddressOf CloseOthers), Act(Sub() F.Button5.PerformClick()))
        For Each name In {"Inventory", "Markup", "Invoice", "[Cross]", "CCTransactionLog", "XCharge", "ChargeItPro", "MercuryPay", "MercuryPay2", "MerchantWARE", "PCCharge"}
            Db("DELETE FROM " & name)
        Next
        Db("INSERT INTO Inventory (ItemID, ItemDescription, Class, SupplyPrice, markup, Stock, EstimatedShipping, dtq) VALUES ('W1', 'Widget', 'GOODS', 10, 25, 10, 0, 0)")
        Db("INSERT INTO Markup (Class, tax, tax2, Warranty) VALUES ('GOODS', 0, 0, 0)")
    End Sub

    ''' <summary>Chooses the processor (its check box in ChangeProcessor) and goes Next to its form.</summary>
    Protected Shared Function Choose(box As Integer) As Func(Of Boolean)()
        Return {Menu("CreditCardProcessingSetupToolStripMenuItem"), Click("ChangeProcessor", "ImgUnChk" & box), Click("ChangeProcessor", "Button1")}
    End Function

    ''' <summary>Rings one widget (12.50) up and pays by card (F6, F1).</summary>
    Protected Shared Function PayByCard() As Func(Of Boolean)()
        Return {Ring("1", "W1"), Act(Sub() Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F6))), Act(Sub() Raise(F, "OnKeyDown", New KeyEventArgs(Keys.F1)))}
    End Function

    ''' <summary>Chooses X-Charge and saves its account, the stand-in program beside PM.exe as its path.</summary>
    Protected Function XChargeAccount() As Func(Of Boolean)()
        Return Choose(1).Concat({Click("XCHARGE", "Button1", "Combo1", "clerk", "TextBox1", "secret", "TextBox2", "MID9", "Text1", IO.Path.Combine(ProgramFolder, "XCharge.exe")), Ok(), Click("XCHARGE", "Button22")}).ToArray()
    End Function

    ''' <summary>Chooses the processor (1 X-Charge, 5 ChargeItPro) and saves its account in its form.</summary>
    Protected Function Account(box As Integer) As Func(Of Boolean)()
        If box = 1 Then Return XChargeAccount()
        Return Choose(5).Concat({Click("ChargeItPro", "Button3", "Combo1", "clerk", "TextBox1", "secret"), Click("ChargeItPro", "Button4"), Ok(), Click("ChargeItPro", "Button22")}).ToArray()
    End Function

    ''' <summary>Picks the first transaction in the card transaction log's grid, as a click on it does.</summary>
    Protected Shared Function PickFirstLogRow() As Func(Of Boolean)
        Return Act(Sub()
                       Dim grid = CType(Ctl("CCProcessingLog", "DataGridView1"), DataGridView)
                       grid.CurrentCell = grid.Rows(0).Cells(1)
                       GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(1, 0)})
                   End Sub)
    End Function

    ''' <summary>Notes and answers message boxes until the log has the rows and the form (if named) is open.</summary>
    Protected Function Logged(rows As Integer, Optional form As String = Nothing) As Func(Of Boolean)
        Return Function()
                   If MessageBoxText() IsNot Nothing Then Return Ok()() AndAlso False
                   Return CLng(Db("SELECT COUNT(*) FROM CCTransactionLog")) >= rows AndAlso (form Is Nothing OrElse OpenForm(form) IsNot Nothing)
               End Function
    End Function

    Protected Shared Function LastInvoice(column As String) As Object
        Return Db("SELECT " & column & " FROM Invoice ORDER BY InvoiceID DESC LIMIT 1")
    End Function

    Protected Shared Function LastLog() As String
        Return CStr(Db("SELECT Integration || '|' || Amount || '|' || Last4Digits || '|' || TransactionType || '|' || ErrorMessage FROM CCTransactionLog ORDER BY rowid DESC LIMIT 1"))
    End Function

    Private Shared ReadOnly PdfFolder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>PDFs the CUPS PDF printer has written, once the jobs sent to it are done.</summary>
    Friend Shared Function PdfCount() As Integer
        For i = 1 To 100
            Dim lpstat = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("lpstat", "-o PDF") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            If lpstat.StandardOutput.ReadToEnd().Trim() = "" Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Return If(IO.Directory.Exists(PdfFolder), IO.Directory.GetFiles(PdfFolder, "*.pdf").Length, 0)
    End Function

    ''' <summary>Text of the PDFs the CUPS PDF printer wrote after the count given.</summary>
    Friend Shared Function Printed(before As Integer) As String
        For i = 1 To 50
            If PdfCount() > before Then
                Dim files = IO.Directory.GetFiles(PdfFolder, "*.pdf").OrderBy(Function(x) IO.File.GetLastWriteTime(x)).Skip(before)
                Return String.Join(vbLf, files.Select(Function(pdf) Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd()))
            End If
            Threading.Thread.Sleep(200)
        Next
        Return ""
    End Function

End Class
