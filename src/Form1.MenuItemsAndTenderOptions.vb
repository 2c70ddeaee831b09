' Menu clicks, option toggles and ticket handling for the main sales form. Two sub-menu buttons
' read the ForeColor of their sibling buttons as state, then refresh the quick buttons. Several
' menu handlers check an employee permission flag or a manager password against the shared LogIn
' value before opening another form. Other handlers reprint the newest invoice, save the current
' sales grid as a named ticket, and forward label and picture clicks to image handlers. Most
' handlers hand focus back to Text1 after a click.
Option Strict Off
Option Explicit On

Imports ADODB
Imports System.Data
Imports System.Data.SQLite
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nudges the button down one pixel, pauses, and moves it back to give a pressed look. The
    ''' button's text is then stored in MainSubMenu before any sub-menu routine runs.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        Button24.Top = Button24.Top + 1
        Call Pause(0.04)
        Button24.Top = Button24.Top - 1
        MainSubMenu = Button24.Text

        ' ForeColor serves as a state flag: White on this button runs its own click routine. Each
        ' sibling whose ForeColor is WhiteSmoke gets its ShowSubMenu routine. The checks are
        ' independent Ifs, so several siblings can be shown in one click.
        If Button24.ForeColor = Color.White Then
            Call ClickSubMenuButton24()
        End If

        If Button17.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton17()
        End If

        If Button18.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton18()
        End If

        If Button20.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton20()
        End If

        If Button19.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton19()
        End If

        If Button21.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton21()
        End If

        If Button22.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton22()
        End If

        If Button23.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton23()
        End If

        ' Runs last, after every sub-menu call above, so the quick buttons reflect the final menu
        ' state.
        RefreshQuickButtons()
    End Sub

    ''' <summary>
    ''' Mirrors Button24_Click with the roles swapped. Its own White colour triggers
    ''' ClickSubMenuButton23, and Button24 joins the sibling checks in place of Button23.
    ''' </summary>
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Button23.Top = Button23.Top + 1
        Call Pause(0.04)
        Button23.Top = Button23.Top - 1
        MainSubMenu = Button23.Text

        If Button23.ForeColor = Color.White Then
            Call ClickSubMenuButton23()
        End If

        If Button24.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton24()
        End If

        If Button18.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton18()
        End If

        If Button20.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton20()
        End If

        If Button19.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton19()
        End If

        If Button21.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton21()
        End If

        If Button22.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton22()
        End If
        If Button17.ForeColor = Color.WhiteSmoke Then
            Call ShowSubMenuButton17()
        End If

        RefreshQuickButtons()
    End Sub
    ''' <summary>
    ''' Opens Form20 if either of two checks passes. The first passes when an Employee row has
    ''' EmpPass equal to LogIn and pass4 true. The second passes when the managerpass of the setup
    ''' record equals LogIn.
    ''' </summary>
    Public Sub cp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CP.Click
        Dim myconnection As SQLiteConnection
        Dim myreader As SQLiteDataReader
        Dim mycommand As SQLiteCommand
        Dim mytable As DataTable
        Dim CurrentRowView As DataRowView

        ' OpenEmployee runs before SQLConnectionString and TableString are read. The table name
        ' only labels the DataTable, while the query text names Employee directly.
        Call OpenEmployee()
        result = False
        myconnection = New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass4 = @pass", myconnection)
        mycommand.Parameters.AddWithValue("@LogIn", LogIn)
        ' The flag is bound as Boolean True, so only employees whose pass4 column holds a true
        ' value match.
        mycommand.Parameters.AddWithValue("@pass", True)
        Try
            myconnection.Open()
            myreader = mycommand.ExecuteReader()
            mytable = New DataTable(TableString)
            mytable.Load(myreader)
            BindingSource1.DataSource = mytable
            CurrentRowView = BindingSource1.Current
            ' A single matching row is enough, and duplicates change nothing. With zero rows,
            ' result stays False and the manager check below is the only remaining way in.
            If BindingSource1.Count > 0 Then result = True
        Finally
            If myreader IsNot Nothing Then myreader.Close()
            myconnection.Close()
        End Try

        ' OpenSetupNT precedes the second query, which runs whatever SqlCommandString holds at
        ' that point. BindingSource1 is rebound, so the employee table loaded above is discarded.
        Call OpenSetupNT()
        myconnection = New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand(SqlCommandString, myconnection)
        Try
            myconnection.Open()
            myreader = mycommand.ExecuteReader()
            mytable = New DataTable(TableString)
            mytable.Load(myreader)
            BindingSource1.DataSource = mytable
            CurrentRowView = BindingSource1.Current
            ' Only the current row is compared, which is the first row after rebinding. This
            ' branch can only set result to True, never reset it, so a manager password grants
            ' access even when the employee check failed.
            If CurrentRowView.Row.Item("managerpass") = LogIn Then result = True
        Finally
            If myreader IsNot Nothing Then myreader.Close()
            myconnection.Close()
        End Try
        ' result is a shared field, not a local, so its value stays visible after this handler
        ' returns.
        If result = True Then
            With My.Forms.Form20
                .Show()
                .Activate()
            End With
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If
    End Sub
    ''' <summary>
    ''' Same two-step permission check as cp_Click. Here the employee flag is pass11, and success
    ''' opens Form25.
    ''' </summary>
    Public Sub cstrep_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cstrep.Click
        Dim myconnection As SQLiteConnection
        Dim myreader As SQLiteDataReader
        Dim mycommand As SQLiteCommand
        Dim mytable As DataTable
        Dim CurrentRowView As DataRowView

        Call OpenEmployee()
        result = False
        myconnection = New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass11 = @pass", myconnection)
        mycommand.Parameters.AddWithValue("@LogIn", LogIn)
        mycommand.Parameters.AddWithValue("@pass", True)
        Try
            myconnection.Open()
            myreader = mycommand.ExecuteReader()
            mytable = New DataTable(TableString)
            mytable.Load(myreader)
            BindingSource1.DataSource = mytable
            CurrentRowView = BindingSource1.Current
            If BindingSource1.Count > 0 Then result = True
        Finally
            If myreader IsNot Nothing Then myreader.Close()
            myconnection.Close()
        End Try

        Call OpenSetupNT()
        myconnection = New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand(SqlCommandString, myconnection)
        Try
            myconnection.Open()
            myreader = mycommand.ExecuteReader()
            mytable = New DataTable(TableString)
            mytable.Load(myreader)
            BindingSource1.DataSource = mytable
            CurrentRowView = BindingSource1.Current
            If CurrentRowView.Row.Item("managerpass") = LogIn Then result = True
        Finally
            If myreader IsNot Nothing Then myreader.Close()
            myconnection.Close()
        End Try
        If result = True Then
            With My.Forms.Form25
                .Show()
                .Activate()
            End With
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If
    End Sub
    ''' <summary>
    ''' Same two-step permission check as cp_Click. Here the employee flag is pass5, and success
    ''' opens Form16.
    ''' </summary>
    Public Sub et_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles et.Click
        Dim myconnection As SQLiteConnection
        Dim myreader As SQLiteDataReader
        Dim mycommand As SQLiteCommand
        Dim mytable As DataTable
        Dim CurrentRowView As DataRowView

        Call OpenEmployee()
        result = False
        myconnection = New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass5 = @pass", myconnection)
        mycommand.Parameters.AddWithValue("@LogIn", LogIn)
        mycommand.Parameters.AddWithValue("@pass", True)
        Try
            myconnection.Open()
            myreader = mycommand.ExecuteReader()
            mytable = New DataTable(TableString)
            mytable.Load(myreader)
            BindingSource1.DataSource = mytable
            CurrentRowView = BindingSource1.Current
            If BindingSource1.Count > 0 Then result = True
        Finally
            If myreader IsNot Nothing Then myreader.Close()
            myconnection.Close()
        End Try

        Call OpenSetupNT()
        myconnection = New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand(SqlCommandString, myconnection)
        Try
            myconnection.Open()
            myreader = mycommand.ExecuteReader()
            mytable = New DataTable(TableString)
            mytable.Load(myreader)
            BindingSource1.DataSource = mytable
            CurrentRowView = BindingSource1.Current
            If CurrentRowView.Row.Item("managerpass") = LogIn Then result = True
        Finally
            If myreader IsNot Nothing Then myreader.Close()
            myconnection.Close()
        End Try
        If result = True Then
            With My.Forms.Form16
                .Show()
                .Activate()
            End With
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If
    End Sub
    ''' <summary>
    ''' Delegates straight to CmdExit_Click, so all exit handling lives in that routine.
    ''' </summary>
    Public Sub ext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ext.Click
        Call CmdExit_Click()
    End Sub
    ''' <summary>
    ''' Same two-step permission check as cp_Click. Here the flag is pass10 under its own parameter
    ''' name, and success opens Form2.
    ''' </summary>
    Public Sub FInv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FInv.Click
        Dim myconnection As SQLiteConnection
        Dim myreader As SQLiteDataReader
        Dim mycommand As SQLiteCommand
        Dim mytable As DataTable
        Dim CurrentRowView As DataRowView

        Call OpenEmployee()
        result = False
        myconnection = New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass10 = @pass10", myconnection)
        mycommand.Parameters.AddWithValue("@LogIn", LogIn)
        mycommand.Parameters.AddWithValue("@pass10", True)
        Try
            myconnection.Open()
            myreader = mycommand.ExecuteReader()
            mytable = New DataTable(TableString)
            mytable.Load(myreader)
            BindingSource1.DataSource = mytable
            CurrentRowView = BindingSource1.Current
            If BindingSource1.Count > 0 Then result = True
        Finally
            If myreader IsNot Nothing Then myreader.Close()
            myconnection.Close()
        End Try

        Call OpenSetupNT()
        myconnection = New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand(SqlCommandString, myconnection)
        Try
            myconnection.Open()
            myreader = mycommand.ExecuteReader()
            mytable = New DataTable(TableString)
            mytable.Load(myreader)
            BindingSource1.DataSource = mytable
            CurrentRowView = BindingSource1.Current
            If CurrentRowView.Row.Item("managerpass") = LogIn Then result = True
        Finally
            If myreader IsNot Nothing Then myreader.Close()
            myconnection.Close()
        End Try
        If result = True Then
            With My.Forms.Form2
                .Show()
                .Activate()
                ' Form2 is also brought to the front, which the other permission handlers do not
                ' do.
                .BringToFront()
            End With
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If
    End Sub
    ''' <summary>
    ''' Whenever the form gains focus, focus is passed on to Text1 so typed input lands in that box.
    ''' </summary>
    Private Sub Form1_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.GotFocus

        Text1.Focus()

    End Sub
    Public Sub hlp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles hlp.Click

        ' Hands the address to the shell, which opens it with the system's default handler for web
        ' links.
        System.Diagnostics.Process.Start("https://possupport.example/support")

    End Sub
    ''' <summary>
    ''' Swaps the unchecked image for the checked one, so the pair ImgChk3 and ImgUnChk3 acts as a
    ''' checkbox. This path only sets the box; Label23 toggles it both ways.
    ''' </summary>
    Private Sub ImgUnChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnChk3.Click

        ImgUnChk3.Visible = False
        ImgChk3.Visible = True
        Text1.Focus()

    End Sub
    ''' <summary>
    ''' ImgOpt1 to ImgOpt4 and their ImgUnOpt partners act as one group of four radio buttons.
    ''' Clicking an unselected image shows its selected image and resets the other three, so exactly
    ''' one option shows as selected.
    ''' </summary>
    Private Sub ImgUnOpt1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt1.Click

        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True
        Text1.Focus()

    End Sub
    ''' <summary>
    ''' Selects option 2 and resets options 1, 3 and 4, keeping the one-selected rule of the group.
    ''' </summary>
    Private Sub ImgUnOpt2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt2.Click

        ImgUnOpt2.Visible = False
        ImgOpt2.Visible = True
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True
        Text1.Focus()

    End Sub
    ''' <summary>
    ''' Selects option 3 and resets options 1, 2 and 4.
    ''' </summary>
    Private Sub ImgUnOpt3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt3.Click

        ImgUnOpt3.Visible = False
        ImgOpt3.Visible = True
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True
        Text1.Focus()

    End Sub
    ''' <summary>
    ''' Selects option 4 and resets options 1, 2 and 3.
    ''' </summary>
    Private Sub ImgUnOpt4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt4.Click

        ImgUnOpt4.Visible = False
        ImgOpt4.Visible = True
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt1.Visible = False
        ImgUnOpt1.Visible = True
        Text1.Focus()

    End Sub
    ''' <summary>
    ''' Clicking the caption flips the checkbox whichever way it currently stands. Visibility of
    ''' ImgChk3 is the stored state, so ImgUnChk3 is always set opposite to it.
    ''' </summary>
    Private Sub Label23_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label23.Click

        If ImgChk3.Visible = True Then
            ImgChk3.Visible = False
            ImgUnChk3.Visible = True
        Else
            ImgUnChk3.Visible = False
            ImgChk3.Visible = True
        End If
        Text1.Focus()

    End Sub
    ''' <summary>
    ''' Label clicks forward to the matching ImgCom handler, passing the image as sender, so label,
    ''' picture and image all share one action.
    ''' </summary>
    Private Sub LblCom10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblCom10.Click

        ' A fresh EventArgs is passed because the ImgCom handler's signature needs one.
        ImgCom10_Click(ImgCom10, New System.EventArgs())

    End Sub
    Private Sub LblCom11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblCom11.Click

        ImgCom11_Click(ImgCom11, New System.EventArgs())

    End Sub
    Private Sub Lblcom12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblCom12.Click

        ImgCom12_Click(ImgCom12, New System.EventArgs())

    End Sub
    Private Sub LblCom5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblCom5.Click

        ImgCom5_Click(ImgCom5, New System.EventArgs())

    End Sub
    Private Sub LblCom6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblCom6.Click

        ImgCom6_Click(ImgCom6, New System.EventArgs())

    End Sub
    Private Sub LblCom7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblCom7.Click

        ImgCom7_Click(ImgCom7, New System.EventArgs())

    End Sub
    Private Sub LblCom8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LblCom8.Click

        ImgCom8_Click(ImgCom8, New System.EventArgs())

    End Sub
    ''' <summary>
    ''' Shows and activates Form32 without any permission check, unlike the handlers guarded by a
    ''' pass column.
    ''' </summary>
    Public Sub lwy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lwy.Click

        With My.Forms.Form32
            .Show()
            .Activate()
        End With

    End Sub
    ''' <summary>
    ''' Shows and activates Form60, again with no permission check.
    ''' </summary>
    Public Sub MLS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MLS.Click

        With My.Forms.Form60
            .Show()
            .Activate()
        End With

    End Sub
    ''' <summary>
    ''' Picture-box clicks route to the same ImgCom handlers as the labels above, for numbers 5 to 8
    ''' and 10 to 12.
    ''' </summary>
    Private Sub PicCom10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PicCom10.Click

        ImgCom10_Click(ImgCom10, New System.EventArgs())

    End Sub
    Private Sub PicCom11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PicCom11.Click

        ImgCom11_Click(ImgCom11, New System.EventArgs())

    End Sub
    Private Sub PicCom12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PicCom12.Click

        ImgCom12_Click(ImgCom12, New System.EventArgs())

    End Sub
    Private Sub PicCom5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PicCom5.Click

        ImgCom5_Click(ImgCom5, New System.EventArgs())

    End Sub
    Private Sub PicCom6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PicCom6.Click

        ImgCom6_Click(ImgCom6, New System.EventArgs())

    End Sub
    Private Sub PicCom7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PicCom7.Click

        ImgCom7_Click(ImgCom7, New System.EventArgs())

    End Sub
    Private Sub PicCom8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PicCom8.Click

        ImgCom8_Click(ImgCom8, New System.EventArgs())

    End Sub
    ''' <summary>
    ''' Reprints the invoice with the highest invoiceid. Nothing happens unless at least one printer
    ''' is installed.
    ''' </summary>
    Public Sub PLI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PLI.Click
        Dim tnFind As Boolean
        Dim LastIDSale As String
        Dim nID As String

        If Printers.Count > 0 Then
            ' AutoReprint is set before the invoice is looked up. It is never cleared in this
            ' handler.
            AutoReprint = True
            Call OpenInvoice()

            '' Let's find the last available invoice in case we delete all in the last data set
            Dim conn As SQLiteConnection = New SQLiteConnection(SQLConnectionString)
            ' MAX over the table picks the newest invoice even if invoices near the end were
            ' deleted. An empty table returns DBNull, which becomes "0".
            Dim comm As SQLiteCommand = New SQLiteCommand("SELECT MAX(invoiceid) FROM " & TableString, conn)

            conn.Open()
            Dim maxID As Object = comm.ExecuteScalar()
            ' With Option Strict Off, the scalar is converted to a string here and back to a
            ' number in the comparison below. For example, MAX of 57 gives "57", and 57 > 0 sets
            ' tnFind to True.
            If maxID Is Nothing OrElse IsDBNull(maxID) Then LastIDSale = "0" Else LastIDSale = maxID
            conn.Close()
            nID = LastIDSale
            ' Assigning 0 to a Boolean stores False, so the flag starts cleared.
            tnFind = 0
            If LastIDSale > 0 Then tnFind = True

            If tnFind = True Then

                With My.Forms.Form15
                    ' Form15 is kept hidden while its controls are driven in code. The lookup
                    ' frame and two of its buttons are hidden before the invoice number is put in
                    ' Text1.
                    .Hide()

                    .Frame1.Visible = False
                    .Button17.Visible = False
                    .Button18.Visible = False
                    .Text1.Text = nID
                    ' Button8 runs first, with the invoice number already in Text1, so Button19's
                    ' print step works on that invoice.
                    .Button8_Click(Nothing, New System.EventArgs())

                    ' ForcedReprint is True only while Button19 runs and is reset right after. If
                    ' Button19 throws, the flag stays True.
                    ForcedReprint = True
                    .Button19_Click(Nothing, New System.EventArgs())
                    ForcedReprint = False

                End With
            Else
                MsgBox("There were no invoices found, so the 'last invoice' does not exist and cannot be printed!", MsgBoxStyle.Critical, "Error")

            End If

        End If

    End Sub
    ''' <summary>
    ''' Same two-step permission check as cp_Click. Here the flag is pass12, and success opens
    ''' Form52.
    ''' </summary>
    Public Sub rds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rds.Click
        Dim myconnection As SQLiteConnection
        Dim myreader As SQLiteDataReader
        Dim mycommand As SQLiteCommand
        Dim mytable As DataTable
        Dim CurrentRowView As DataRowView

        Call OpenEmployee()
        result = False
        myconnection = New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass12 = @pass", myconnection)
        mycommand.Parameters.AddWithValue("@LogIn", LogIn)
        mycommand.Parameters.AddWithValue("@pass", True)
        Try
            myconnection.Open()
            myreader = mycommand.ExecuteReader()
            mytable = New DataTable(TableString)
            mytable.Load(myreader)
            BindingSource1.DataSource = mytable
            CurrentRowView = BindingSource1.Current
            If BindingSource1.Count > 0 Then result = True
        Finally
            If myreader IsNot Nothing Then myreader.Close()
            myconnection.Close()
        End Try

        Call OpenSetupNT()
        myconnection = New SQLiteConnection(SQLConnectionString)
        mycommand = New SQLiteCommand(SqlCommandString, myconnection)
        Try
            myconnection.Open()
            myreader = mycommand.ExecuteReader()
            mytable = New DataTable(TableString)
            mytable.Load(myreader)
            BindingSource1.DataSource = mytable
            CurrentRowView = BindingSource1.Current
            If CurrentRowView.Row.Item("managerpass") = LogIn Then result = True
        Finally
            If myreader IsNot Nothing Then myreader.Close()
            myconnection.Close()
        End Try
        If result = True Then

            With My.Forms.Form52
                .Show()
                .Activate()
            End With
        Else
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "POS Maid")
        End If
    End Sub
    ''' <summary>
    ''' Opens the SavedTickets form so a ticket saved by Stt_Click can be viewed.
    ''' </summary>
    Public Sub St_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles St.Click

        With My.Forms.SavedTickets
            .Show()
            .Activate()
        End With

    End Sub
    ''' <summary>
    ''' Saves the current sales grid as a named ticket and then clears it. The grid must hold at
    ''' least one row, and the user must give a non-blank designation without cancelling.
    ''' </summary>
    Public Sub Stt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Stt.Click
        Dim nID As String
        Dim ans As Boolean = True
        Dim connection As SQLiteConnection
        Dim command As SQLiteCommand


        ' OpenSalesGrid runs before TableString is read, so the COUNT below counts rows of the
        ' table it names.
        Call OpenSalesGrid()

        connection = New SQLiteConnection(SQLConnectionString)

        command = New SQLiteCommand("SELECT COUNT(*) FROM " & TableString, connection)

        connection.Open()

        ' COUNT(*) never returns NULL, so the implicit conversion to Integer always gets a number.
        ' Zero rows leaves ans True, which leads to the empty-ticket message.
        Dim Cnter As Integer = command.ExecuteScalar()

        connection.Close()

        If Cnter > 0 Then ans = False

        If ans = False Then

            Dim Desig As String = "Please enter the customer's initials or any other short designation to save this ticket under:"
            nID = inputbox1(Desig, "")

            ' CnclChck is read after inputbox1 returns, so a cancelled prompt skips the save even
            ' if text was typed.
            If CnclChck = False And Trim(nID) <> "" Then


                ' Drops the last seven characters of dbpath and compares the rest with the startup
                ' folder, ignoring case and outer spaces. If they differ, the main database lives
                ' elsewhere and the grid is copied across from the local PM.db3 file.
                If Trim(UCase(System.Windows.Forms.Application.StartupPath)) <> Trim(UCase(Microsoft.VisualBasic.Left(dbpath, Len(dbpath) - 7))) Then

                    Call OpenSavedTickets()

                    Dim Localwcon As SQLiteConnection = New SQLiteConnection("Data Source=" & System.Windows.Forms.Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD")  ' connection String
                    Dim connection2 As SQLiteConnection = New SQLiteConnection("Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD")  ' connection String
                    Dim Localw As String = System.Windows.Forms.Application.StartupPath & "\PM.db3"
                    ' The local path is embedded as a SQL string literal, so each single quote is
                    ' doubled to keep the ATTACH statement valid.
                    Dim attach As SQLiteCommand = New SQLiteCommand("ATTACH DATABASE '" & Localw.Replace("'", "''") & "' AS aDB", connection2)
                    ' Copies the listed columns from the attached local SalesGrid into the table
                    ' named by TableString. TableString is read after OpenSavedTickets runs.
                    Dim insertQuery As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (ItemNo, Description, SpecialOrder, ItemID, Qty, price, warranty, shipping, tax, tax2, Supply, MatrixVariations) SELECT ItemNo, Description, SpecialOrder, ItemID, Qty, price, warranty, shipping, tax, tax2, Supply, MatrixVariations  FROM aDB.SalesGrid", connection2)
                    ' Rows just copied are labelled by matching Designation = 'none'. Any older
                    ' row still holding 'none' gets the same label.
                    Dim updateQuery As SQLiteCommand = New SQLiteCommand("UPDATE SavedTickets SET Designation = @Designation WHERE Designation = 'none'", connection2)
                    ' The label joins the entered text, today's date and the time with
                    ' underscores, for example "JD_" followed by the date, "_" and the time. The
                    ' exact date and time format follows the system settings.
                    updateQuery.Parameters.AddWithValue("@Designation", nID & "_" & Today & "_" & TimeOfDay)
                    Dim deQuery As SQLiteCommand = New SQLiteCommand("DELETE FROM SalesGrid", Localwcon)
                    Dim detQuery As SQLiteCommand = New SQLiteCommand("DETACH DATABASE aDB", connection2) ''detach database from connection

                    ' The insert and update commit together. The local grid is cleared afterwards
                    ' on a separate connection, outside that transaction, and the detach runs
                    ' last.
                    Try
                        connection2.Open()
                        Localwcon.Open()
                        attach.ExecuteNonQuery()
                        Using tx As SQLiteTransaction = connection2.BeginTransaction()
                            insertQuery.ExecuteNonQuery()
                            updateQuery.ExecuteNonQuery()
                            tx.Commit()
                        End Using
                        deQuery.ExecuteNonQuery()
                        detQuery.ExecuteNonQuery()
                    Finally
                        connection2.Close()
                        Localwcon.Close()
                    End Try
                Else
                    ' Here the sales grid sits in the same database as SavedTickets. The copy, the
                    ' label update and the clearing of the grid therefore run in one transaction
                    ' and commit or roll back together.
                    Call OpenSavedTickets()

                    Dim connection2 As SQLiteConnection = New SQLiteConnection(SQLConnectionString)  ' connection String
                    Dim insertQuery As SQLiteCommand = New SQLiteCommand("INSERT INTO " & TableString & " (ItemNo, Description, SpecialOrder, ItemID, Qty, price, warranty, shipping, tax, tax2, Supply, MatrixVariations) SELECT ItemNo, Description, SpecialOrder, ItemID, Qty, price, warranty, shipping, tax, tax2, Supply, MatrixVariations  FROM SalesGrid", connection2)
                    Dim updateQuery As SQLiteCommand = New SQLiteCommand("UPDATE SavedTickets SET Designation = @Designation WHERE Designation = 'none'", connection2)
                    updateQuery.Parameters.AddWithValue("@Designation", nID & "_" & Today & "_" & TimeOfDay)
                    Dim deQuery As SQLiteCommand = New SQLiteCommand("DELETE FROM SalesGrid", connection2)
                    Try
                        connection2.Open()
                        Using tx As SQLiteTransaction = connection2.BeginTransaction()
                            insertQuery.ExecuteNonQuery()
                            updateQuery.ExecuteNonQuery()
                            deQuery.ExecuteNonQuery()
                            tx.Commit()
                        End Using
                    Finally
                        connection2.Close()
                    End Try
                End If


                ' Invoked only after a successful save, so it runs against the grid that was just
                ' emptied.
                Call Button5_Click(Button5, New System.EventArgs())


                MsgBox("Operation completed!", MsgBoxStyle.Information, "Information")
            Else

                MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
            End If

        Else
            ' Reached when COUNT(*) found no rows. Nothing is saved and focus goes back to Text1.
            MsgBox("The sales ticket is empty, there are no products/services entered!", MsgBoxStyle.Critical, "Error")

            Text1.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Double-clicking the weight box reads the scale unless ScalePORT is "none", compared
    ''' case-insensitively after trimming.
    ''' </summary>
    Private Sub Text7_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Text7.DoubleClick
        If LCase(Trim(ScalePORT)) <> "none" Then
            Scale_Read_Weight()
        End If

    End Sub
End Class
