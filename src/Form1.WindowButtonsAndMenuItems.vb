' Handles the main form's window buttons and menu items. Some items open another form directly,
' while two first check the value in LogIn against SQLite tables and open their form only when a
' check passes. The title-bar images fake a pressed look by swapping in a second picture around a
' short Pause, then minimize, maximize or exit. Maximizing rescales the listed controls by the
' change in form size, with origWidth, origHeight and fSize shared between Image2_Click and
' MaximizeScreenContent so that each resize is measured against the previous one. The shared
' result flag carries the outcome of the access checks.
Partial Friend Class Form1
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ClkImgCom5 is one of the controls rescaled in MaximizeScreenContent, while Image4 and Image6
    ''' are made visible only while Image1 or Image3 is shown pressed.
    ''' </summary>
    Public WithEvents ClkImgCom5 As System.Windows.Forms.PictureBox
    Public WithEvents Image6 As System.Windows.Forms.PictureBox
    Public WithEvents Image4 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Access is granted if either check passes: the first when any Employee row has EmpPass equal
    ''' to LogIn and pass13 true, the second when the managerpass column of the current setup row
    ''' equals LogIn. result is reset first so a pass from an earlier click does not carry over.
    ''' </summary>
    Sub Acc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Acc.Click
        OpenEmployee()
        result = False

        ' The Using blocks dispose the reader and connection even if the query throws, so the
        ' explicit Close calls matter only on the normal path.
        Using connectEmp As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim commandemp As New SQLite.SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass13 = @pass", connectEmp)
        commandemp.Parameters.AddWithValue("@LogIn", LogIn)
        commandemp.Parameters.AddWithValue("@pass", True)
        Dim readeremp As SQLite.SQLiteDataReader
        connectEmp.Open()

        readeremp = commandemp.ExecuteReader()
        Using readeremp

        Dim tableemp = New DataTable(TableString)
        tableemp.Load(readeremp)
        BindingSource1.DataSource = tableemp

        Dim rowview As DataRowView = CType(BindingSource1.Current, DataRowView)

        ' Count is the number of rows loaded into the table, so one or more matching employees set
        ' result, and zero rows leaves the decision to the manager check.
        If BindingSource1.Count > 0 Then
            result = True
        End If
        readeremp.Close()
        End Using
        connectEmp.Close()
        End Using

        'manager
        OpenSetupNT()
        ' BindingSource1 is rebound to the setup query, whose text comes from SqlCommandString as
        ' read after OpenSetupNT runs. Only the first row, which is Current right after the
        ' rebind, is compared.
        Using connectsetup As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim commandsetup As New SQLite.SQLiteCommand(SqlCommandString, connectsetup)
        Dim readersetup As SQLite.SQLiteDataReader
        connectsetup.Open()

        readersetup = commandsetup.ExecuteReader()
        Using readersetup

        Dim tablesetup = New DataTable(TableString)
        tablesetup.Load(readersetup)
        BindingSource1.DataSource = tablesetup

        Dim row As DataRowView = CType(BindingSource1.Current, DataRowView)
        If row.Row("managerpass") = LogIn Then
            result = True
        End If
        readersetup.Close()
        End Using
        connectsetup.Close()
        End Using

        ' Either check is enough, so a LogIn that matches managerpass opens Form33 even when no
        ' employee has pass13 set.
        If result Then
            Dim f33 = Form33
            f33.Show()
            f33.Activate()
        Else
            MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "POS Maid")
        End If
    End Sub

    Sub cc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cc.Click
        ' Reuses the Acc handler so both items apply the same pass13 and manager check.
        Acc_Click(Acc, New EventArgs())
    End Sub

    ''' <summary>
    ''' Opens its form with no access check, unlike Acc and Hs. Activate brings the form to the
    ''' front if it was already showing.
    ''' </summary>
    Sub CD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CD.Click
        Dim Y = Form58
        Y.Show()
        Y.Activate()
    End Sub

    Sub cdb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cdb.Click
        Dim Y = Form57
        Y.Show()
        Y.Activate()
    End Sub

    Sub CPrnt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CPrnt.Click
        Dim Y = PrintCoupons
        Y.Show()
        Y.Activate()
    End Sub

    Sub CR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CR.Click
        Dim Y = CouponRules
        Y.Show()
        Y.Activate()
    End Sub

    ''' <summary>
    ''' Runs the same two-part check as Acc_Click but uses pass12 and COUNT(*) queries against the
    ''' table named by TableString, read after each Open call. The manager query counts every row
    ''' with Managerpass equal to LogIn instead of looking at one row. For example, an employee
    ''' count of 0 and a manager count of 1 still set result and open Form51.
    ''' </summary>
    Sub Hs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Hs.Click
        result = False
        OpenEmployee()
        Dim select1 As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim count As Integer
        Dim Command1 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " + TableString + " WHERE EmpPass = @LogIn and pass12 = @pass", select1)
        Command1.Parameters.AddWithValue("@LogIn", LogIn)
        Command1.Parameters.AddWithValue("@pass", True)
        select1.Open()
        ' ExecuteScalar returns the single COUNT(*) value, converted here to Integer.
        count = CType(Command1.ExecuteScalar(), Integer)
        select1.Close()
        If count > 0 Then
            result = True
        End If

        'manager
        OpenSetupNT()
        Dim select2 As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim Command2 As New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " + TableString + " WHERE Managerpass = @LogIn", select2)
        Command2.Parameters.AddWithValue("@LogIn", LogIn)
        select2.Open()
        count = CType(Command2.ExecuteScalar(), Integer)
        select2.Close()
        If count > 0 Then
            result = True
        End If

        If result Then
            Dim f51 = Form51
            f51.Show()
            f51.Activate()
        Else
            MsgBox("Access Denied!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error")
        End If
    End Sub

    ''' <summary>
    ''' Swaps Image1 for Image4 around a Pause of 0.1 to show a pressed state. The form is then
    ''' minimized, or restored to normal if it is already minimized.
    ''' </summary>
    Private Sub Image1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image1.Click
        Image1.Visible = False
        Image4.Visible = True
        Dim myTime As Single = 0.1
        Pause(myTime)
        Image1.Visible = True
        Image4.Visible = False
        If WindowState <> FormWindowState.Minimized Then
            WindowState = FormWindowState.Minimized
        Else
            WindowState = FormWindowState.Normal
        End If
    End Sub

    ''' <summary>
    ''' Control.Scale multiplies each control's location and size by fSize, so the factor must be
    ''' relative to the size the controls were last laid out for. Saving the current size at the end
    ''' makes the next toggle relative to this one: 800 wide maximized to 1600 gives 2 and origWidth
    ''' becomes 1600, so restoring to 800 gives 0.5 and the controls return to their first size.
    ''' </summary>
    Private Sub MaximizeScreenContent()
        Button6.Scale(fSize)
        Button5.Scale(fSize)
        Button9.Scale(fSize)
        ClkImgCom5.Scale(fSize)
        ClkImgCom6.Scale(fSize)
        ClkImgCom7.Scale(fSize)
        ClkImgCom8.Scale(fSize)

        Button8.Scale(fSize)
        ClkImgCom10.Scale(fSize)
        ClkImgCom11.Scale(fSize)
        ClkImgCom12.Scale(fSize)
        Button4.Scale(fSize)
        Button7.Scale(fSize)
        Button1.Scale(fSize)
        Button2.Scale(fSize)
        Button13.Scale(fSize)
        Button16.Scale(fSize)
        Button15.Scale(fSize)
        Button24.Scale(fSize)
        Button18.Scale(fSize)
        Button17.Scale(fSize)
        Button20.Scale(fSize)
        Button19.Scale(fSize)
        Button21.Scale(fSize)
        Button22.Scale(fSize)
        Button23.Scale(fSize)
        Image8.Scale(fSize)
        Button11.Scale(fSize)
        Button10.Scale(fSize)
        ImgChk3.Scale(fSize)
        Button12.Scale(fSize)
        ImgCom5.Scale(fSize)
        ImgCom6.Scale(fSize)
        ImgCom7.Scale(fSize)
        ImgCom8.Scale(fSize)
        ImgCom10.Scale(fSize)
        ImgCom11.Scale(fSize)
        ImgCom12.Scale(fSize)
        Button14.Scale(fSize)
        ImgOpt1.Scale(fSize)
        ImgOpt2.Scale(fSize)
        ImgOpt3.Scale(fSize)
        ImgOpt4.Scale(fSize)
        ImgUnChk3.Scale(fSize)
        ImgUnOpt1.Scale(fSize)
        ImgUnOpt2.Scale(fSize)
        ImgUnOpt3.Scale(fSize)
        ImgUnOpt4.Scale(fSize)
        label1.Scale(fSize)
        Label2.Scale(fSize)
        Label3.Scale(fSize)
        Label4.Scale(fSize)
        Label5.Scale(fSize)
        Label6.Scale(fSize)
        Label8.Scale(fSize)
        Label9.Scale(fSize)
        Label10.Scale(fSize)
        Label11.Scale(fSize)
        Label12.Scale(fSize)
        Label13.Scale(fSize)
        Label14.Scale(fSize)
        Label15.Scale(fSize)
        Label16.Scale(fSize)
        Label17.Scale(fSize)
        Label18.Scale(fSize)
        Label19.Scale(fSize)
        Label20.Scale(fSize)
        Label23.Scale(fSize)
        Button3.Scale(fSize)
        LblCom5.Scale(fSize)
        LblCom6.Scale(fSize)
        LblCom7.Scale(fSize)
        LblCom8.Scale(fSize)
        LblCom10.Scale(fSize)
        LblCom11.Scale(fSize)
        LblCom12.Scale(fSize)
        PicCom5.Scale(fSize)
        PicCom6.Scale(fSize)
        PicCom7.Scale(fSize)
        PicCom8.Scale(fSize)
        PicCom10.Scale(fSize)
        PicCom11.Scale(fSize)
        PicCom12.Scale(fSize)
        Text1.Scale(fSize)
        Text2.Scale(fSize)
        Text3.Scale(fSize)
        Text4.Scale(fSize)
        Text5.Scale(fSize)
        Text6.Scale(fSize)
        Text7.Scale(fSize)
        Text8.Scale(fSize)
        origWidth = Me.Width
        origHeight = Me.Height
    End Sub

    ''' <summary>
    ''' Toggles between maximized and normal size. Image5 stands in for Image2 during the pause, as
    ''' Image4 and Image6 do for Image1 and Image3. The controls are scaled by the ratio of the new
    ''' form size to the size stored in origWidth and origHeight, which start as the first size.
    ''' </summary>
    Private Sub Image2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image2.Click
        Image2.Visible = False
        Image5.Visible = True
        Dim myTime As Single = 0.1
        Pause(myTime)
        Image2.Visible = True
        Image5.Visible = False
        ' Taken before WindowState changes so the ratio compares the old size with the new one. A
        ' zero value would otherwise divide by zero below.
        If origWidth = 0 Or origHeight = 0 Then
            origWidth = Me.Width
            origHeight = Me.Height
        End If
        If WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Normal
        Else
            WindowState = FormWindowState.Maximized
        End If
        ' Example: a 1024 by 768 form maximized to 1280 by 1024 gives fSize of 1.25 by about 1.33.
        fSize = New SizeF(Me.Width / origWidth, Me.Height / origHeight)
        MaximizeScreenContent()
    End Sub

    ''' <summary>
    ''' Shows the pressed image Image6 for the Pause, restores Image3, then hands off to
    ''' CmdExit_Click.
    ''' </summary>
    Private Sub Image3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Image3.Click
        Image3.Visible = False
        Image6.Visible = True
        Dim myTime As Single = 0.1
        Pause(myTime)
        Image3.Visible = True
        Image6.Visible = False
        CmdExit_Click()
    End Sub

    ''' <summary>
    ''' Clicking the checked image unchecks it by showing ImgUnChk3 in its place, then moves focus
    ''' to Text1.
    ''' </summary>
    Private Sub ImgChk3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgChk3.Click
        ImgChk3.Visible = False
        ImgUnChk3.Visible = True
        Text1.Focus()
    End Sub

End Class
