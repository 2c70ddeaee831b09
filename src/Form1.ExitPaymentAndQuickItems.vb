' Handles the main sale form's back-office buttons, exit-time cleanup and backup, payment
' collection and the quick-item buttons. Three buttons open a tool window only after two SQLite
' lookups: one looks for an employee whose EmpPass matches LogIn with a given permission column
' set, and the other compares LogIn with the setup row's managerpass. Either lookup can set the
' shared result flag. On exit, each item left on the sales grid goes back into inventory stock and
' is removed from the grid; old backups are then pruned and the database file is copied, and
' restore runs that exit before copying a file over the database. Every query follows an Open*
' call and reads the shared SqlCommandString, TableString and BindingSource1, so that call must
' come first.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports cipeinet.cCipher
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.SqlClient
Imports System.Data.SqlClient.SqlTransaction
Imports System.Data.SQLite
Imports System.Object
Imports WindowsApplication1.DSIPDCXLib
Imports System.Data.SqlServerCe
Imports Newtonsoft.Json
Imports System.Management
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Opens Form24 (barcode labels) only for an employee whose EmpPass matches LogIn and whose pass2 flag is set,
    ''' or when LogIn equals the manager password in setup. Either check alone grants access.
    ''' </summary>
    Public Sub bcd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bcd.Click
        OpenEmployee()
        ' result is a form-level flag shared by these access checks, so it is reset before each
        ' check and an earlier grant does not carry over.
        result = False
        Dim SQLiteConn2 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
        Dim SQLiteCmd2 As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass2 = @pass2", SQLiteConn2)
        SQLiteCmd2.Parameters.AddWithValue("@LogIn", LogIn)
        SQLiteCmd2.Parameters.AddWithValue("@pass2", True)
        SQLiteConn2.Open()
        Dim SQLiteDR2 As SQLiteDataReader = SQLiteCmd2.ExecuteReader()
        Dim DBTable2 As DataTable = New DataTable(TableString)
        DBTable2.Load(SQLiteDR2)
        BindingSource1.DataSource = DBTable2
        Dim DRV2 As DataRowView = BindingSource1.Current
        ' The query filters on both EmpPass and pass2, so a row comes back only when the password
        ' matches and the permission is set.
        If BindingSource1.Count > 0 Then
            result = True
        End If
        SQLiteDR2.Close()
        SQLiteConn2.Close()
        ' The second check compares the first setup row's managerpass with LogIn. It can only
        ' raise result, never clear it.
        OpenSetupNT()
        SQLiteConn2 = New SQLiteConnection(SQLConnectionString)
        SQLiteCmd2 = New SQLiteCommand(SqlCommandString, SQLiteConn2)
        SQLiteConn2.Open()
        SQLiteDR2 = SQLiteCmd2.ExecuteReader()
        DBTable2 = New DataTable(TableString)
        DBTable2.Load(SQLiteDR2)
        BindingSource1.DataSource = DBTable2
        DRV2 = BindingSource1.Current
        If DRV2.Row("managerpass") = LogIn Then
            result = True
        End If
        SQLiteDR2.Close()
        SQLiteConn2.Close()
        If result = True Then
            ' The window opens only after both checks have run.
            With Form24
                .Show()
                .Activate()
            End With
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If

    End Sub

    ''' <summary>
    ''' Runs the same two-step check as bcd_Click, with pass10 as the permission column, and opens
    ''' Form4 when either check passes.
    ''' </summary>
    Public Sub bcid_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles bcid.Click
        OpenEmployee()
        result = False
        Dim SQLiteConn2 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
        Dim SQLiteCmd2 As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass10 = @pass", SQLiteConn2)
        SQLiteCmd2.Parameters.AddWithValue("@LogIn", LogIn)
        SQLiteCmd2.Parameters.AddWithValue("@pass", True)
        SQLiteConn2.Open()
        Dim SQLiteDR2 As SQLiteDataReader = SQLiteCmd2.ExecuteReader()
        Dim DBTable2 As DataTable = New DataTable(TableString)
        DBTable2.Load(SQLiteDR2)
        BindingSource1.DataSource = DBTable2
        Dim DRV2 As DataRowView = BindingSource1.Current
        If BindingSource1.Count > 0 Then
            result = True
        End If
        SQLiteDR2.Close()
        SQLiteConn2.Close()
        OpenSetupNT()
        SQLiteConn2 = New SQLiteConnection(SQLConnectionString)
        SQLiteCmd2 = New SQLiteCommand(SqlCommandString, SQLiteConn2)
        SQLiteConn2.Open()
        SQLiteDR2 = SQLiteCmd2.ExecuteReader()
        DBTable2 = New DataTable(TableString)
        DBTable2.Load(SQLiteDR2)
        BindingSource1.DataSource = DBTable2
        DRV2 = BindingSource1.Current
        If DRV2.Row("managerpass") = LogIn Then
            result = True
        End If
        SQLiteDR2.Close()
        SQLiteConn2.Close()
        If result = True Then
            With Form4
                .Show()
                .Activate()
            End With
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If

    End Sub
    ''' <summary>
    ''' Opens Form3 with no password check.
    ''' </summary>
    Public Sub BrwsInv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BrwsInv.Click
        With Form3
            .Show()
            .Activate()
        End With
    End Sub

    ''' <summary>
    ''' Runs the same two-step check as bcd_Click, with pass11 as the permission column, and opens
    ''' Form12 when either check passes.
    ''' </summary>
    Public Sub btr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btr.Click
        OpenEmployee()
        result = False
        Dim SQLiteConn2 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
        Dim SQLiteCmd2 As SQLiteCommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass11 = @pass", SQLiteConn2)
        SQLiteCmd2.Parameters.AddWithValue("@LogIn", LogIn)
        SQLiteCmd2.Parameters.AddWithValue("@pass", True)
        SQLiteConn2.Open()
        Dim SQLiteDR2 As SQLiteDataReader = SQLiteCmd2.ExecuteReader()
        Dim DBTable2 As DataTable = New DataTable(TableString)
        DBTable2.Load(SQLiteDR2)
        BindingSource1.DataSource = DBTable2
        Dim DRV2 As DataRowView = BindingSource1.Current
        If BindingSource1.Count > 0 Then
            result = True
        End If
        SQLiteDR2.Close()
        SQLiteConn2.Close()
        OpenSetupNT()
        SQLiteConn2 = New SQLiteConnection(SQLConnectionString)
        SQLiteCmd2 = New SQLiteCommand(SqlCommandString, SQLiteConn2)
        SQLiteConn2.Open()
        SQLiteDR2 = SQLiteCmd2.ExecuteReader()
        DBTable2 = New DataTable(TableString)
        DBTable2.Load(SQLiteDR2)
        BindingSource1.DataSource = DBTable2
        DRV2 = BindingSource1.Current
        If DRV2.Row("managerpass") = LogIn Then
            result = True
        End If
        SQLiteDR2.Close()
        SQLiteConn2.Close()
        If result = True Then
            With Form12
                .Show()
                .Activate()
            End With
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If

    End Sub

    ''' <summary>
    ''' Opens Form21 with no password check.
    ''' </summary>
    Public Sub ci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ci.Click
        With Form21
            .Show()
            .Activate()
        End With
    End Sub
    ''' <summary>
    ''' Runs in a fixed order: close the other forms, read the backup settings, return the grid's
    ''' items to stock, back up the database, and close this form last.
    ''' </summary>
    Sub CmdExit_Click()
        CloseAllFormsBut1()

        Dim Drc As String
        Dim itmid As String
        Dim qty As Single
        OpenSetup()

        Dim SQLiteConn2 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
        Dim SQLiteCmd2 As SQLiteCommand = New SQLiteCommand(SqlCommandString, SQLiteConn2)
        SQLiteConn2.Open()
        Dim SQLiteDR2 As SQLiteDataReader = SQLiteCmd2.ExecuteReader()
        Dim DBTable2 As DataTable = New DataTable(TableString)
        DBTable2.Load(SQLiteDR2)
        BindingSource1.DataSource = DBTable2
        Dim DRV2 As DataRowView = BindingSource1.Current
        Dim Diri As String
        ' A trailing backslash is added so that file names can be appended. A setting of "none"
        ' therefore becomes "none\", which is the form the later test checks for.
        If Microsoft.VisualBasic.Right(DRV2.Row("backup1"), 1) <> "\" Then
            Drc = DRV2.Row("backup1") & "\"
        Else
            Drc = DRV2.Row("backup1")
        End If
        ' databasepath is kept to find the folder that holds PM.db3. A value of "none" skips the
        ' backup.
        Diri = DRV2.Row("databasepath")
        SQLiteDR2.Close()
        SQLiteConn2.Close()
        Button5_Click(Button5, New System.EventArgs())
        Dim finished As Boolean
        finished = False
        ' Each pass handles the item on the grid's current row. For rows A qty 2, A qty 3 and B
        ' qty 1, the first pass returns 5 of A, the second returns 1 of B, and the third finds the
        ' grid empty and stops.
        Do Until finished = True
            OpenSalesGrid()

            Dim SQLiteConn3 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
            Dim SQLiteCmd3 As SQLiteCommand = New SQLiteCommand(SqlCommandString, SQLiteConn3)
            SQLiteConn3.Open()
            Dim SQLiteDR3 As SQLiteDataReader = SQLiteCmd3.ExecuteReader()
            Dim DBTable3 As DataTable = New DataTable(TableString)
            DBTable3.Load(SQLiteDR3)
            BindingSource1.DataSource = DBTable3
            DRV2 = BindingSource1.Current
            If BindingSource1.Count > 0 Then
                itmid = DRV2.Row("itemid")
                qty = 0
                ' The quantities of every row with the same itemid are added up, so that one stock
                ' update covers all of that item's lines.
                For Each SalesRow As DataRow In DBTable3.Rows
                    If CStr(SalesRow("itemid")) = itmid Then
                        qty = qty + SalesRow("qty")
                    End If
                Next
                ' Deleting every row of this item is what lets the loop end, because each pass
                ' removes one itemid until no rows are left.
                Dim SQLiteCmd3b As SQLiteCommand = New SQLiteCommand("DELETE FROM " & TableString & " WHERE itemid = @itemid", SQLiteConn3)
                SQLiteCmd3b.Parameters.AddWithValue("@itemid", itmid)
                SQLiteCmd3b.ExecuteNonQuery()
                finished = False
            Else
                finished = True
            End If
            SQLiteDR3.Close()
            SQLiteConn3.Close()
            If finished = False Then
                OpenInventory()
                SQLiteConn3 = New SQLiteConnection(SQLConnectionString)
                SQLiteCmd3 = New SQLiteCommand(SqlCommandString, SQLiteConn3)
                SQLiteConn3.Open()
                SQLiteDR3 = SQLiteCmd3.ExecuteReader()
                DBTable3 = New DataTable(TableString)
                DBTable3.Load(SQLiteDR3)
                BindingSource1.DataSource = DBTable3
                DRV2 = BindingSource1.Current
                ' Stock is raised only where dtq is False. An item with dtq set is still removed
                ' from the grid but its stock stays unchanged.
                Dim SQLiteCmd3b As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET stock = stock + @qty WHERE itemid = @itemid and dtq = @false", SQLiteConn3)
                SQLiteCmd3b.Parameters.AddWithValue("@qty", qty)
                SQLiteCmd3b.Parameters.AddWithValue("@itemid", itmid)
                SQLiteCmd3b.Parameters.AddWithValue("@false", False)
                SQLiteCmd3b.ExecuteNonQuery()
                SQLiteDR3.Close()
                SQLiteConn3.Close()
            End If
        Loop
        ' A backup runs only when neither setting is "none" and the backup folder exists.
        ' Otherwise the error message is shown and nothing is copied.
        If Drc <> "none\" And Diri <> "none" And DirExists(Drc) Then
            Dim filename() As String
            filename = System.IO.Directory.GetFiles(Drc, "*.db3")
            Dim all_lLng As Integer
            Dim folderCount As Integer
            folderCount = 0
            For all_lLng = LBound(filename) To UBound(filename)
                ' A backup name such as PM_Backup_20240101_120000.db3 is 29 characters long: 10
                ' for the prefix, 15 for the date and time, 4 for ".db3". The first 10 of the last
                ' 29 characters must therefore be "PM_Backup_".
                If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(filename(all_lLng), 29), 10) = "PM_Backup_" Then
                    folderCount = folderCount + 1
                End If
            Next
            ' Pruning starts only once more than 50 backups exist.
            If folderCount > 50 Then
                Dim Dir_Name() As String
                ReDim Dir_Name(folderCount - 1)
                Dim ctr As Integer
                ctr = 0
                For all_lLng = LBound(filename) To UBound(filename)
                    If Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Right(filename(all_lLng), 29), 10) = "PM_Backup_" Then
                        Dir_Name(ctr) = filename(all_lLng)
                        ctr = ctr + 1
                    End If
                Next
                ' All names share one folder and a yyyyMMdd_HHmmss stamp, so sorting them as text
                ' puts the oldest first.
                Array.Sort(Dir_Name)
                Dim ibzz As Integer
                ' This deletes the folderCount - 50 oldest backups. With 53 files, indexes 0 to 2
                ' are deleted, leaving 50, and the new copy then makes 51.
                For ibzz = 0 To folderCount - 51
                    Kill(Dir_Name(ibzz))
                Next
            End If
            Dim AutoBackup, pmdbname, dbtopath As String
            pmdbname = "PM.db3"
            ' The folder is found by dropping the last six characters, the length of "PM.db3",
            ' from databasepath: "C:\PM\PM.db3" gives "C:\PM\". The copy always reads PM.db3 from
            ' that folder.
            dbtopath = Microsoft.VisualBasic.Strings.Left(Diri, Len(Diri) - Len(pmdbname))
            ' The stamp uses the current date and time to the second, so two exits within the same
            ' second would produce the same name.
            AutoBackup = "PM_Backup_" & Date.Now.ToString("yyyyMMdd") & "_" & Date.Now.ToString("HHmmss") & ".db3"
            ' Without PM.db3 in the derived folder, nothing is copied and the database error
            ' message is shown instead.
            If FExists((dbtopath & pmdbname)) = True Then
                FileCopy((dbtopath & pmdbname), Drc & AutoBackup)
            Else
                MsgBox("Your assigned database path and/or file name is invalid!" & vbNewLine & "The backup was not performed!", vbCritical, "Backup Error")
            End If
        Else
            MsgBox("Your assigned backup destination path is invalid!" & vbNewLine & "The backup was not performed!", vbCritical, "Backup Error")
        End If
        ' Closed last: under Mono a message box shown after the main form has closed never shows and the program does not end.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs the whole exit sequence first, including its backup and the closing of this form, and
    ''' only then copies the restore file over DatabaseFilePath.
    ''' </summary>
    Sub RestoreData(ByVal RestoreFilePath As String, ByVal DatabaseFilePath As String)
        CmdExit_Click()
        If FExists(RestoreFilePath) = True Then
            Dim DataBaseFolder As String
            ' The last six characters are dropped in the same way as in CmdExit_Click, and the
            ' copy goes ahead only if the remaining folder exists.
            DataBaseFolder = Microsoft.VisualBasic.Left(DatabaseFilePath, Len(DatabaseFilePath) - 6)
            If DirExists(DataBaseFolder) Then
                FileCopy(RestoreFilePath, DatabaseFilePath)
            Else
                MsgBox("Your assigned database destination path is invalid!" & vbNewLine & "The restore was not performed!", MsgBoxStyle.Critical, "Backup Error")
            End If
        Else
            MsgBox("Your assigned restore path and/or file name is invalid!" & vbNewLine & "The restore was not performed!", MsgBoxStyle.Critical, "Backup Error")
        End If
    End Sub
	''' <summary>
	''' Shows the pressed image briefly, then puts LblCom10's text into Text1 and sends an Enter key
	''' to Text1_KeyPress, so the quick button acts like typing that entry and pressing Enter.
	''' </summary>
	Private Sub ImgCom10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgCom10.Click
		ImgCom10.Visible = False
		ClkImgCom10.Visible = True
		Dim i As Single
		i = 0.04
		' The pause keeps the pressed image on screen before the normal image is shown again.
		Call Pause(i)
		ImgCom10.Visible = True
		ClkImgCom10.Visible = False
		' AutoComplete is turned off around the simulated Enter. It is turned back on only when
		' AutoCompleteSetting is True, and otherwise stays False.
		AutoComplete = False
		Text1.Text = LblCom10.Text
		Text1.Focus()
		' Chr(13) passes as the Enter key, so Text1_KeyPress processes the label text as if it had
		' been submitted.
		Call Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
	
	''' <summary>
	''' Runs the same pressed-image, label-to-Text1 and Enter sequence as ImgCom10_Click, using
	''' LblCom11.
	''' </summary>
	Private Sub ImgCom11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgCom11.Click
		ImgCom11.Visible = False
		ClkImgCom11.Visible = True
		Dim i As Single
		i = 0.04
		Call Pause(i)
		ImgCom11.Visible = True
		ClkImgCom11.Visible = False
		AutoComplete = False
		Text1.Text = LblCom11.Text
		Text1.Focus()
		Call Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
	
	''' <summary>
	''' Runs the same sequence as ImgCom10_Click, using LblCom12.
	''' </summary>
	Private Sub ImgCom12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgCom12.Click
		ImgCom12.Visible = False
		ClkImgCom12.Visible = True
		Dim i As Single
		i = 0.04
		Call Pause(i)
		ImgCom12.Visible = True
		ClkImgCom12.Visible = False
		AutoComplete = False
		Text1.Text = LblCom12.Text
		Text1.Focus()
		Call Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
	''' <summary>
	''' Takes payment for the current ticket. The payment type comes from whichever option image is
	''' visible, checked in the order ImgOpt2, ImgOpt1, ImgOpt3, and any other case is treated as a
	''' split payment.
	''' </summary>
	Private Sub MoneyCollection()
		' ibv, amtcol and Refund are form-level fields that are reset so that values from the last
		' sale are not counted again.
		ibv = 0
		amtcol = 0
		Refund = False
		OpenSetupNT()

        Dim SQLiteConn2 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
        Dim SQLiteCmd2 As SQLiteCommand = New SQLiteCommand(SqlCommandString, SQLiteConn2)
        SQLiteConn2.Open()
        Dim SQLiteDR2 As SQLiteDataReader = SQLiteCmd2.ExecuteReader()
        Dim DBTable2 As DataTable = New DataTable(TableString)
        DBTable2.Load(SQLiteDR2)
        BindingSource1.DataSource = DBTable2
        Dim DRV2 As DataRowView = BindingSource1.Current
        ' The next invoice number is the stored invnum plus one. For example, 1041 becomes 1042.
        bii = DRV2.Row("invnum")
        invoiceid = bii + 1
        ' The UPDATE has no WHERE clause, so it writes invnum into every setup row. This happens
        ' before the empty-ticket check, so an empty ticket still uses up a number.
        Dim SQLiteCmd2b As SQLiteCommand = New SQLiteCommand("UPDATE " & TableString & " SET invnum = @invoiceid", SQLiteConn2)
        SQLiteCmd2b.Parameters.AddWithValue("@invoiceid", invoiceid)
        SQLiteCmd2b.ExecuteNonQuery()
        SQLiteDR2.Close()
        SQLiteConn2.Close()

        OpenSalesGrid()

        SQLiteConn2 = New SQLiteConnection(SQLConnectionString)
        SQLiteCmd2 = New SQLiteCommand(SqlCommandString, SQLiteConn2)
        SQLiteConn2.Open()
        SQLiteDR2 = SQLiteCmd2.ExecuteReader()
        DBTable2 = New DataTable(TableString)
        DBTable2.Load(SQLiteDR2)
        BindingSource1.DataSource = DBTable2
        DRV2 = BindingSource1.Current
        Dim Blank As Boolean
        ' A sales grid with no rows makes the ticket Blank, which skips payment entirely.
        If BindingSource1.Count > 0 Then
            Blank = False
        Else
            Blank = True
        End If
        SQLiteDR2.Close()
        SQLiteConn2.Close()

        If Blank = False Then
            If ImgOpt2.Visible = True Then
                payment = "CC:"
                ' CCProcessing selects the card dialog. Some of each dialog's buttons are hidden
                ' before it is shown modally, and any value not listed here opens ChangeProcessor.
                If CCProcessing = "X-Charge" Then
                    With XCHARGE
                        .Button19.Visible = False
                        .Button20.Visible = False
                        .Button5.Visible = False
                        .Button7.Visible = False
                        .ShowDialog()
                    End With
                ElseIf CCProcessing = "MerchantWARE" Then
                    With MerchantWARE
                        .Button3.Visible = False
                        .Button5.Visible = False
                        .Button6.Visible = False
                        .Button4.Visible = False
                        .ShowDialog()
                    End With
                ElseIf CCProcessing = "PCCharge" Then
                    With PCCharge
                        .Button18.Visible = False
                        .Button19.Visible = False
                        .ShowDialog()
                    End With
                ElseIf CCProcessing = "ChargeItPro" Then
                    With ChargeItPro
                        .Button19.Visible = False
                        .Button20.Visible = False
                        .Button5.Visible = False
                        .ShowDialog()
                    End With
                ElseIf CCProcessing = "Mercury" Then
                    With MercuryPay
                        .Button19.Visible = False
                        .Button9.Visible = False
                        .Button20.Visible = False
                        .Button7.Visible = False
                        .ShowDialog()
                    End With
                ElseIf CCProcessing = "Mercury2" Then
                    With MercuryPay2
                        .Button19.Visible = False
                        .Button9.Visible = False
                        .Button7.Visible = False
                        .ShowDialog()
                    End With
                Else
                    With ChangeProcessor
                        .ShowDialog()
                    End With
                End If
            ElseIf ImgOpt1.Visible = True Then
                payment = "Cash"
                ' The loop repeats until the collected amount, rounded to Decimals1, reaches the
                ' total in Text5, or until the user cancels. With a total of 20 and 15 entered,
                ' the next prompt asks for 5; entering 10 then brings amtcol to 25 and ends the
                ' loop.
                Do While CDbl(FormatNumber(amtcol, Decimals1)) < CDbl(Text5.Text) And CnclChck = False
                    q1 = "Please collect: " : q2 = ", and enter the collected amount below :"
                    ibv = CashCollectionBox(q1 & FormatNumber(Text5.Text - amtcol, Decimals1) & q2, FormatNumber(Text5.Text - amtcol, Decimals1))
                    ' A non-numeric entry brings the same prompt back without adding anything to
                    ' amtcol.
                    Do While Not IsNumeric(ibv) And CnclChck = False
                        ibv = CashCollectionBox(q1 & FormatNumber(Text5.Text - amtcol, Decimals1) & q2, FormatNumber(Text5.Text - amtcol, Decimals1))
                    Loop
                    If CnclChck = False Then
                        amtcol = amtcol + ibv
                    End If
                Loop
                If CnclChck = False Then
                    CustomerInfo()
                Else
                    MsgBox("Transaction Canceled!", MsgBoxStyle.Critical, "Transaction Canceled!")
                    ' CnclChck is cleared after a cancel so that the next sale does not start out
                    ' cancelled.
                    CnclChck = False
                End If
            ElseIf ImgOpt3.Visible = True Then
                q1 = "Please input the check number used in this purchase: "
                Dim txt As String = ""
                Dim chk As String
                ' inputbox1 reports a cancel through CnclChck, which is read on the next line.
                chk = inputbox1(q1, txt)
                If CnclChck = False Then
                    payment = "CHK: " & chk
                    ' A cheque is recorded as paying the full total, and the number the user typed
                    ' becomes part of the payment text.
                    amtcol = Text5.Text
                    MsgBox("Transaction done!", MsgBoxStyle.Information, "Thank you!")
                    CustomerInfo()
                Else
                    MsgBox("Transaction Canceled!", MsgBoxStyle.Critical, "Transaction Canceled!")
                    CnclChck = False
                End If
            Else
                ' Split payment is passed to Form50, which shows the total. This method then
                ' returns without waiting for that form.
                payment = "Multiple: "
                With Form50
                    .Label6.Text = Text5.Text
                    .Label8.Text = .Label6.Text & " " & .Label8.Text
                    .TopMost = True
                    .Show()
                    .Activate()
                End With
            End If
        Else
            MsgBox("The sales ticket is empty, there are no products/services entered!", MsgBoxStyle.Critical, "Error")
            Text1.Focus()
        End If
        ' The pole display is cleared and re-centred unless PolePORT is "none", ignoring case and
        ' spaces. This also happens for an empty ticket.
        If Not LCase(Trim(PolePORT)) = "none" Then
            Call Pole_Clear_1()
            Call Pole_Clear_2()
            Call Pole_Center_1()
            Call Pole_Center_2()
        End If
    End Sub
	''' <summary>
	''' Runs the same sequence as ImgCom10_Click, using LblCom5.
	''' </summary>
	Private Sub ImgCom5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgCom5.Click
		ImgCom5.Visible = False
		ClkImgCom5.Visible = True
		Dim i As Single
		i = 0.04
		Call Pause(i)
		ImgCom5.Visible = True
		ClkImgCom5.Visible = False
		AutoComplete = False
		Text1.Text = LblCom5.Text
		Text1.Focus()
		Call Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
	
	''' <summary>
	''' Runs the same sequence as ImgCom10_Click, using LblCom6.
	''' </summary>
	Private Sub ImgCom6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgCom6.Click
		ImgCom6.Visible = False
		ClkImgCom6.Visible = True
		Dim i As Single
		i = 0.04
		Call Pause(i)
		ImgCom6.Visible = True
		ClkImgCom6.Visible = False
		AutoComplete = False
		Text1.Text = LblCom6.Text
		Text1.Focus()
		Call Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
	
	''' <summary>
	''' Runs the same sequence as ImgCom10_Click, using LblCom7.
	''' </summary>
	Private Sub ImgCom7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgCom7.Click
		ImgCom7.Visible = False
		ClkImgCom7.Visible = True
		Dim i As Single
		i = 0.04
		Call Pause(i)
		ImgCom7.Visible = True
		ClkImgCom7.Visible = False
		AutoComplete = False
		Text1.Text = LblCom7.Text
		Text1.Focus()
		Call Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
	
	''' <summary>
	''' Runs the same sequence as ImgCom10_Click, using LblCom8.
	''' </summary>
	Private Sub ImgCom8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgCom8.Click
		ImgCom8.Visible = False
		ClkImgCom8.Visible = True
		Dim i As Single
		i = 0.04
		Call Pause(i)
		ImgCom8.Visible = True
		ClkImgCom8.Visible = False
		AutoComplete = False
		Text1.Text = LblCom8.Text
		Text1.Focus()
		Call Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
		If AutoCompleteSetting = True Then
			AutoComplete = True
		End If
	End Sub
End Class
