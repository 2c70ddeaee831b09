' Handles the point-of-sale form's button clicks: voiding the current sale back into stock,
' clearing the entry fields, creating a custom item, starting payment, toggling two option buttons
' and paging through quick-button sets. Each database step follows the same order: an Open… helper
' is called, then a SQLite connection and command are built from the shared SQLConnectionString,
' TableString and SqlCommandString, so those strings are read right after their helper and before
' the next one. Toggle buttons keep their on/off state in ForeColor (WhiteSmoke on, White off)
' with a matching background image, and other handlers read that state back. Most handlers end by
' returning focus to Text1, where item codes are entered.
Imports PM
Imports System.Data.SQLite
Imports Newtonsoft
Partial Class Form1
    Inherits System.Windows.Forms.Form



#Region "Button Routines"

#Region "Void/ Credit Button"
    ''' <summary>
    ''' Voids the whole sale. The block at label 20 repeats once per grid row, and each pass deletes
    ''' the first remaining line and returns its quantity to stock. Only when the sales table is
    ''' empty does it reset the fields, toggles, totals, logo and pole display.
    ''' </summary>
    Sub Button5_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button5.Click

        Dim t001 As String
        Dim Qty As Single

        ' Nudges the button down one pixel for 0.04 seconds and back, which gives a pressed look;
        ' every handler here starts the same way.
        Button5.Top = Button5.Top + 1
        Call Pause(0.04)
        Button5.Top = Button5.Top - 1

        'reset flag for command failed or cancelled
        CnclChck = False
        ' "none" marks a line with no matrix variation; each pass overwrites it from the row being
        ' deleted.
        Dim Variations As String = "none"
        LayawayBalance = 0
        ForceCust = False
        ForceCustNum = "0"
        creprint = False
        ' CmndFld becomes True only when the sales table has no rows left, so it is both the loop
        ' exit and the guard that skips the stock update.
        Dim CmndFld As Boolean = False
        dscnt = 0

        Button8.Text = "Discount"
        Button8.BackgroundImage = PictureBox3.Image

20:
        'delete from datagrid
        Call OpenSalesGrid()
        ' Once the table is bound, Current is the row at position 0, so each pass takes the first
        ' remaining line. With an empty table Current is Nothing, which is why rowViewSL is read
        ' only inside the Count check.
        Dim dbSL As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim cmdSL As New SQLite.SQLiteCommand(SqlCommandString, dbSL)
        dbSL.Open()
        Dim readSL As SQLiteDataReader = cmdSL.ExecuteReader()
        Dim dtSL As DataTable = New DataTable(TableString)
        dtSL.Load(readSL)
        BindingSource1.DataSource = dtSL
        'locate item code in datagridview
        Dim rowViewSL As DataRowView = DirectCast(BindingSource1.Current, DataRowView)

        'delete from datagrid and datarow
        If BindingSource1.Count > 0 Then
            t001 = rowViewSL.Row("itemid")
            Qty = rowViewSL.Row("qty")
            ' The row is deleted by ItemNo rather than itemid, so two lines of the same item are
            ' removed on separate passes.
            Dim DeleteItemNumber As Integer = CInt(rowViewSL.Row("ItemNo"))
            Variations = rowViewSL.Row("MatrixVariations")

            Dim cmd2SL As New SQLite.SQLiteCommand("DELETE FROM " & TableString & " WHERE ItemNo = @ItemNo", dbSL)
            cmd2SL.Parameters.AddWithValue("@ItemNo", DeleteItemNumber)
            cmd2SL.ExecuteNonQuery()

            'add qty back to inventory
            CmndFld = False
        Else
            CmndFld = True
        End If

        readSL.Close()
        dbSL.Close()

        ' The grid is refreshed after the connection closes, so the display drops the line just
        ' removed.
        Call RefreshDataGridView()

        If CmndFld = False Then
            'return stock back to inventory
            Call OpenInventory()
            dbSL = New SQLite.SQLiteConnection(SQLConnectionString)
            cmdSL = New SQLite.SQLiteCommand(SqlCommandString, dbSL)
            dbSL.Open()

            'find the stock item and locate itemid
            Dim cmdUSL As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET stock = stock + @stock WHERE itemid = @itemid and dtq = @dtq", dbSL)
            ' dtq = 0 limits the return to ordinary stock items. Button7_Click writes custom items
            ' with dtq = 1, so voiding a custom line restores nothing. Example: voiding a line of
            ' 3 units of an item with stock 10 leaves its stock at 13.
            cmdUSL.Parameters.AddWithValue("@stock", Qty)
            cmdUSL.Parameters.AddWithValue("@itemid", t001)
            cmdUSL.Parameters.AddWithValue("@dtq", 0)
            cmdUSL.ExecuteNonQuery()

            If Variations <> "none" Then
                Dim commaArray(1) As String
                ' MatrixVariations holds two variation values joined by "~". For example
                ' "Red~Large" gives Variation1 "Red" and Variation2 "Large", and the Matrix row
                ' matching both gets the same quantity back.
                commaArray = Trim(Variations).Split("~")
                'return stock back to inventory
                Dim cmdUSM As New SQLite.SQLiteCommand("UPDATE Matrix SET qty = qty + @qty WHERE itemID = @itemID and Variation1 = @Variation1 and Variation2 = @Variation2", dbSL)
                cmdUSM.Parameters.AddWithValue("@qty", Qty)
                cmdUSM.Parameters.AddWithValue("@itemID", t001)
                cmdUSM.Parameters.AddWithValue("@Variation1", commaArray(0))
                cmdUSM.Parameters.AddWithValue("@Variation2", commaArray(1))
                cmdUSM.ExecuteNonQuery()
            End If

            dbSL.Close()
        End If

        If CmndFld = False Then
            ' Loops back to reload the sales table. A sale of three lines takes three passes, and
            ' the fourth pass finds Count = 0 and falls through.
            GoTo 20
        End If

        'reset qty to 0
        k = 0
        'reset textbox
        Text1.Text = ""
        Text7.Text = "1"
        Text6.Text = ""
        'reset buttons
        Button11.ForeColor = Color.White
        Button11.BackgroundImage = PictureBox1.Image
        Button10.ForeColor = Color.White
        Button10.BackgroundImage = PictureBox1.Image

        ImgChk3.Visible = False
        ImgUnChk3.Visible = True

        Button12.ForeColor = Color.White
        Button12.BackgroundImage = PictureBox1.Image
        ImgOpt1.Visible = True
        ImgUnOpt1.Visible = False
        ImgOpt2.Visible = False
        ImgUnOpt2.Visible = True
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True

        'reset totals
        t22 = 0
        t44 = 0
        t88 = 0

        'reset totals
        If Decimals1 = 2 Then
            ' Only 2 and 3 decimal places are handled; any other Decimals1 leaves the total boxes
            ' showing their previous text.
            Text2.Text = "0.00"
            Text3.Text = "0.00"
            Text4.Text = "0.00"
            Text5.Text = "0.00"
            Text8.Text = "0.00"
        ElseIf Decimals1 = 3 Then
            Text2.Text = "0.000"
            Text3.Text = "0.000"
            Text4.Text = "0.000"
            Text5.Text = "0.000"
            Text8.Text = "0.000"
        End If

        'refresh datagrid
        DataGridView1.Refresh()

        'show logo
        If logo <> "none" And FExists(logo) = True Then
            Image8.Visible = True
            ' The old image is disposed only after the new one is assigned, so the control never
            ' holds a disposed image, and the file behind the old image is released
            ' (Image.FromFile keeps its file open until disposal).
            Dim OldLogo As Image = Image8.Image
            Image8.Image = Image.FromFile(logo)
            If OldLogo IsNot Nothing Then OldLogo.Dispose()
        Else
            ' A logo of "none", or a path that FExists rejects, hides the image.
            Image8.Visible = False
        End If

        'add text into pole
        If LCase(Trim(PolePORT)) <> "none" Then
            ' Skipped when PolePORT is "none" in any letter case or with padding; otherwise both
            ' pole lines are cleared and then recentred.
            Call Pole_Clear_1()
            Call Pole_Clear_2()
            Call Pole_Center_1()
            Call Pole_Center_2()
        End If

        Text1.Focus()

    End Sub
#End Region

#Region "Change User"
    ''' <summary>
    ''' Resets the entry boxes, the Button11 and Button10 toggles, the ImgChk3 pair, the discount
    ''' button and the logo. It leaves the sale lines, the totals, Button12 and the option images
    ''' unchanged.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button6.Click

        Button6.Top = Button6.Top + 1
        Call Pause(0.04)
        Button6.Top = Button6.Top - 1

        'reset textbox
        Text1.Text = ""
        Text7.Text = "1"
        Text6.Text = ""

        'reset buttons
        Button11.ForeColor = Color.White
        Button11.BackgroundImage = PictureBox1.Image
        Button10.ForeColor = Color.White
        Button10.BackgroundImage = PictureBox1.Image
        ImgChk3.Visible = False
        ImgUnChk3.Visible = True


        dscnt = 0
        Button8.Text = "Discount"
        Button8.BackgroundImage = PictureBox3.Image

        If logo <> "none" And FExists(logo) = True Then
            Image8.Visible = True
            Dim OldLogo As Image = Image8.Image
            Image8.Image = Image.FromFile(logo)
            If OldLogo IsNot Nothing Then OldLogo.Dispose()
        Else
            Image8.Visible = False
        End If

        Text1.Focus()

    End Sub
#End Region

#Region "Custom Item Button"

    ''' <summary>
    ''' Creates or overwrites an inventory record for a one-off item from prompted values, sets the
    ''' shared CUSTOM markup taxes and makes sure a supplier row "NONE" exists. It then rings the
    ''' item up by passing its code to Text1_KeyPress.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Button7.Click

        Button7.Top = Button7.Top + 1
        Call Pause(0.04)
        Button7.Top = Button7.Top - 1

        Dim Com23 As Boolean = False

        ' The setup table's first row supplies the two tax labels. A tax2 of "none" means no
        ' second tax is asked for, and CUSTOMTax2 becomes 0.
        Call OpenSetup()
        Dim dbSetup As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim cmdSetup As New SQLite.SQLiteCommand(SqlCommandString, dbSetup)
        dbSetup.Open()
        Dim readSetup As SQLiteDataReader = cmdSetup.ExecuteReader()
        Dim dt As DataTable = New DataTable(TableString)
        dt.Load(readSetup)
        BindingSource1.DataSource = dt
        Dim rowView As DataRowView = DirectCast(BindingSource1.Current, DataRowView)

        If rowView.Row("tax2") <> "none" Then Com23 = True

        Dim Tax1Descrip As String = rowView.Row("tax1")
        Dim Tax2Descrip As String = rowView.Row("tax2")


        readSetup.Close()
        dbSetup.Close()


        'create question arrays
        q0 = "Are you sure you want to create a ""Custom Item""?"
        q1 = "Please Input the Name of the custom item:"
        q2 = "Please input the Description for the custom item:"
        q3 = "Please input the ""Sale Price"":"
        q4 = "Please input the amount of the " & Tax1Descrip & " in percent:"
        q5 = "Please input the amount of the " & Tax2Descrip & " in percent:"

        'create variables
        Dim CUSTOMitemcode As String
        Dim CUSTOMdescrip As String
        Dim CUSTOMsaleprice As String
        Dim CUSTOMTax As String
        Dim CUSTOMTax2 As String
        Dim ItemExists As Boolean
        Dim ItemMarkupExists As Boolean
        Dim ItemSupplierExists As Boolean


        ' Each prompt loops back to its own label until the answer is non-empty or numeric. When
        ' CnclChck is True after a prompt, the value is replaced by "none" or 0 so the check
        ' passes, and control jumps to label 10 without writing anything.
        If msgboxYN(q0, "Yes", "No", False) = "vbYes" Then

1:          CUSTOMitemcode = inputbox1(q1, "")
            If CnclChck = True Then CUSTOMitemcode = "none"
            If CUSTOMitemcode = "" Then GoTo 1
            If CnclChck = True Then GoTo 10


2:          CUSTOMdescrip = inputbox1(q2, "")
            If CnclChck = True Then CUSTOMdescrip = "none"
            If CUSTOMdescrip = "" Then GoTo 2
            If CnclChck = True Then GoTo 10


3:          CUSTOMsaleprice = inputbox1(q3, "")
            ' The 0 converts to the string "0", which IsNumeric accepts, so a cancel here still
            ' reaches the GoTo 10 two lines down.
            If CnclChck = True Then CUSTOMsaleprice = 0
            If Not IsNumeric(Trim(CUSTOMsaleprice)) Then GoTo 3
            If CnclChck = True Then GoTo 10


4:          CUSTOMTax = inputbox1(q4, "")
            If CnclChck = True Then CUSTOMTax = 0
            If Not IsNumeric(Trim(CUSTOMTax)) Then GoTo 4
            If CnclChck = True Then GoTo 10


5:          If Com23 = True Then
                CUSTOMTax2 = inputbox1(q5, "")
                If CnclChck = True Then CUSTOMTax2 = 0
                If Not IsNumeric(Trim(CUSTOMTax2)) Then GoTo 5
                If CnclChck = True Then GoTo 10
            Else
                CUSTOMTax2 = 0
            End If


            'is item in inventory
10:
            If CnclChck = True Then
                MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
                CnclChck = False
            Else

                Call OpenInventory()
                dbSetup = New SQLite.SQLiteConnection(SQLConnectionString)
                cmdSetup = New SQLite.SQLiteCommand("SELECT COUNT(*) FROM " & TableString & " WHERE itemid = @itemid", dbSetup)
                ' Item codes are stored trimmed and upper-cased, so "abc " and "ABC" count as the
                ' same item.
                cmdSetup.Parameters.AddWithValue("@itemid", Trim(UCase(CUSTOMitemcode)))
                dbSetup.Open()
                Dim result1 As Integer = CInt(cmdSetup.ExecuteScalar)
                If result1 > 0 Then
                    ItemExists = True
                End If

                If Not ItemExists Then
                    'item is new
                    Dim cmdISM As New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (ItemID,itemdescription,supplyprice,datesupplied,Class,dtq) VALUES (@ItemID,@itemdescription,@supplyprice,@datesupplied,@Class,@dtq)", dbSetup)
                    cmdISM.Parameters.AddWithValue("@ItemID", Trim(UCase(CUSTOMitemcode)))
                    ' The description is cut to its first 50 characters, and the entered sale
                    ' price is stored in supplyprice.
                    cmdISM.Parameters.AddWithValue("@itemdescription", Trim(Microsoft.VisualBasic.Left(Trim(CUSTOMdescrip), 50)))
                    cmdISM.Parameters.AddWithValue("@supplyprice", CUSTOMsaleprice)
                    cmdISM.Parameters.AddWithValue("@datesupplied", CDate(Today.ToShortDateString))
                    cmdISM.Parameters.AddWithValue("@Class", "CUSTOM")
                    cmdISM.Parameters.AddWithValue("@dtq", 1)
                    cmdISM.ExecuteNonQuery()

                Else
                    'item exists
                    Dim cmdISM As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET itemdescription = @itemdescription, supplyprice = @supplyprice, datesupplied = @datesupplied, Class = @Class, dtq = @dtq, stock = 0, lsa = @lsa, lsan = @lsan, invoicepath = @invoicepath, supplierid = @supplierid, comm = @comm WHERE itemid = @itemid", dbSetup)
                    ' An existing code of any class is turned into a custom item: its stock is
                    ' zeroed and lsa, lsan, invoicepath, supplierid and comm are reset.
                    cmdISM.Parameters.AddWithValue("@itemdescription", Trim(Microsoft.VisualBasic.Left(Trim(CUSTOMdescrip), 50)))
                    cmdISM.Parameters.AddWithValue("@supplyprice", CUSTOMsaleprice)
                    cmdISM.Parameters.AddWithValue("@datesupplied", CDate(Today.ToShortDateString))
                    cmdISM.Parameters.AddWithValue("@Class", "CUSTOM")
                    cmdISM.Parameters.AddWithValue("@dtq", 1)
                    cmdISM.Parameters.AddWithValue("@lsa", 0)
                    cmdISM.Parameters.AddWithValue("@lsan", 0)
                    cmdISM.Parameters.AddWithValue("@invoicepath", "none")
                    cmdISM.Parameters.AddWithValue("@supplierid", "none")
                    cmdISM.Parameters.AddWithValue("@comm", 0)
                    cmdISM.Parameters.AddWithValue("@itemid", Trim(UCase(CUSTOMitemcode)))
                    cmdISM.ExecuteNonQuery()
                End If

                dbSetup.Close()

                'update Markup table
                Call OpenMarkup()
                dbSetup = New SQLite.SQLiteConnection(SQLConnectionString)
                dbSetup.Open()

                ' All custom items share one markup row keyed by Class "CUSTOM", so the taxes
                ' entered here replace those of every earlier custom item. The UPDATE's
                ' affected-row count shows whether that row exists, and 0 leads to the INSERT
                ' below.
                Dim cmdM As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET tax = @tax, tax2=@tax2 WHERE Class = @Class", dbSetup)
                cmdM.Parameters.AddWithValue("@tax", CUSTOMTax)
                cmdM.Parameters.AddWithValue("@tax2", CUSTOMTax2)
                cmdM.Parameters.AddWithValue("@Class", "CUSTOM")
                Dim cmdMcnt1 As Integer = cmdM.ExecuteNonQuery()
                If cmdMcnt1 > 0 Then
                    ItemMarkupExists = True
                End If

                If Not ItemMarkupExists Then
                    'item is new
                    'in case the command failed above then add to markup table
                    cmdM = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (Class,tax,tax2) VALUES (@Class,@tax,@tax2)", dbSetup)
                    cmdM.Parameters.AddWithValue("@Class", "CUSTOM")
                    cmdM.Parameters.AddWithValue("@tax", CUSTOMTax)
                    cmdM.Parameters.AddWithValue("@tax2", CUSTOMTax2)
                    cmdM.ExecuteNonQuery()
                End If

                dbSetup.Close()

                'update Supplier table
                Call OpenSupplier()
                dbSetup = New SQLite.SQLiteConnection(SQLConnectionString)
                dbSetup.Open()

                ' The placeholder supplier "NONE" uses the same update-then-insert pattern.
                ' ItemSupplierExists is set only if the UPDATE changed a row.
                Dim cmdS As New SQLite.SQLiteCommand("UPDATE " & TableString & " SET supplierweb = @supplierweb, supplierservice = @supplierservice, Comments = @Comments WHERE supplierid = @supplierid", dbSetup)
                cmdS.Parameters.AddWithValue("@supplierweb", "none")
                cmdS.Parameters.AddWithValue("@supplierservice", "none")
                cmdS.Parameters.AddWithValue("@Comments", "none")
                cmdS.Parameters.AddWithValue("@supplierweb", "none")
                cmdS.Parameters.AddWithValue("@supplierservice", "none")
                cmdS.Parameters.AddWithValue("@Comments", "none")
                cmdS.Parameters.AddWithValue("@supplierid", "NONE")
                Dim cmdScnt1 As Integer = cmdS.ExecuteNonQuery()
                If cmdScnt1 > 0 Then
                    ItemSupplierExists = True
                End If

                If Not ItemSupplierExists Then
                    'supplier is new
                    cmdS = New SQLite.SQLiteCommand("INSERT INTO " & TableString & " (supplierweb, supplierservice, Comments, supplierid) " & _
                                                    " VALUES (@supplierweb, @supplierservice, @Comments, @supplierid)", dbSetup)
                    cmdS.Parameters.AddWithValue("@supplierweb", "none")
                    cmdS.Parameters.AddWithValue("@supplierservice", "none")
                    cmdS.Parameters.AddWithValue("@Comments", "none")
                    cmdS.Parameters.AddWithValue("@supplierid", "NONE")
                    cmdS.ExecuteNonQuery()
                End If

                dbSetup.Close()

                ' AutoComplete is switched off while the code is entered and Return is simulated.
                ' Afterwards it is turned back on only when AutoCompleteSetting is True. Text1
                ' gets the raw input, not the trimmed, upper-cased form that was stored.
                AutoComplete = False
                Text1.Text = CUSTOMitemcode
                Call Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(ChrW(Keys.Return)))
                If AutoCompleteSetting = True Then AutoComplete = True

            End If

        End If

        Text1.Focus()

    End Sub
#End Region

#Region "EMV Button"

    ''' <summary>
    ''' Starts payment. EMV is cleared, the current date and time are stamped into dd and tt, an
    ''' empty salesperson becomes "none", and gift is set from Button12's toggle state before
    ''' MoneyCollection runs.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles Button9.Click

        Button9.Top = Button9.Top + 1
        Call Pause(0.04)
        Button9.Top = Button9.Top - 1

        EMV = False
        ' Round-tripping through the short strings keeps only the date in dd and only hours and
        ' minutes in tt.
        dd = CDate(Today.ToShortDateString)
        tt = CDate(TimeOfDay.ToShortTimeString)

        If salesperson = "" Then salesperson = "none"

        'check for gift certificate
        If Button12.ForeColor = Color.WhiteSmoke Then
            ' Button12 counts as on when its ForeColor is WhiteSmoke, the state Button12_Click
            ' sets.
            gift = True
        Else
            gift = False
        End If


        MoneyCollection()

        Text1.Focus()


    End Sub
#End Region

#Region "Force Customer Select Button"

    ''' <summary>
    ''' Flips the toggle between on (WhiteSmoke with PictureBox2) and off (White with PictureBox1).
    ''' Button5_Click and Button6_Click force it back to off.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles Button11.Click

        Button11.Top = Button11.Top + 1
        Call Pause(0.04)
        Button11.Top = Button11.Top - 1

        If Button11.ForeColor = Color.WhiteSmoke Then
            Button11.ForeColor = Color.White
            Button11.BackgroundImage = PictureBox1.Image
            Text1.Focus()
        Else
            Button11.ForeColor = Color.WhiteSmoke
            Button11.BackgroundImage = PictureBox2.Image
            Text1.Focus()
        End If

    End Sub
#End Region

#Region "Option Button 1"

    ''' <summary>
    ''' Same toggle pattern. Button9_Click reads the on state as a gift certificate sale, and
    ''' Button5_Click turns it off.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles Button12.Click

        Button12.Top = Button12.Top + 1
        Call Pause(0.04)
        Button12.Top = Button12.Top - 1

        If Button12.ForeColor = Color.WhiteSmoke Then
            Button12.ForeColor = Color.White
            Button12.BackgroundImage = PictureBox1.Image
            Text1.Focus()
        Else
            Button12.ForeColor = Color.WhiteSmoke
            Button12.BackgroundImage = PictureBox2.Image
            Text1.Focus()
        End If

    End Sub

#End Region

#Region "Next Quick Buttons Set"

    ''' <summary>
    ''' Shows the next page of seven quick buttons for MainSubMenu. Rows are counted in ButtonOrder,
    ''' ButtonName order, and the page advances only when LblCom12 matches a row whose position is a
    ''' multiple of 7, which is the last slot of a full page.
    ''' </summary>
    Private Sub Button13_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles Button13.Click

        Dim ButtonFirst As Boolean = False
        Dim CommnCncl As Boolean
        Dim ButtonCounter As Integer

        Button13.Top = Button13.Top + 1
        Call Pause(0.04)
        Button13.Top = Button13.Top - 1

        Call OpenQuickButtons()
        Dim dbM As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim cmdM As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE SubMenu = @SubMenu ORDER BY ButtonOrder,ButtonName", dbM)
        cmdM.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        dbM.Open()
        Dim readM As SQLiteDataReader = cmdM.ExecuteReader()
        While readM.Read()
            ButtonCounter = ButtonCounter + 1
            ' Example: with 20 buttons and rows 8 to 14 on screen, LblCom12 matches row 14 (14 Mod
            ' 7 = 0), so rows 15 onward are added. On a last, partial page no such match occurs
            ' and the display stays unchanged.
            If CommnCncl = True Then
                ' The seven slots are hidden once, on the first row after the match, before any
                ' button is added.
                If ButtonFirst = False Then
                    Call HideQuickButton5()
                    Call HideQuickButton6()
                    Call HideQuickButton7()
                    Call HideQuickButton8()
                    Call HideQuickButton10()
                    Call HideQuickButton11()
                    Call HideQuickButton12()
                    ButtonFirst = True
                End If
                If Trim(LCase(readM("ButtonName").ToString)) <> "none" Then
                    ' Adding stops as soon as AddQuickButton returns True. Rows named "none" are
                    ' skipped but still count toward the position.
                    If AddQuickButton(Trim(readM("ButtonName").ToString), Trim(readM("ButtonPicture").ToString)) = True Then
                        Exit While
                    End If
                End If
            ElseIf Trim(LblCom12.Text) = Trim(readM("ButtonName").ToString) And ButtonCounter Mod 7 = 0 Then
                CommnCncl = True
            End If
        End While

        readM.Close()
        dbM.Close()

        Text1.Focus()

    End Sub

#End Region

#Region "Prev Quick Buttons Set"
    ''' <summary>
    ''' Shows the previous page. It finds LblCom5, the first slot, at a position above 7, then
    ''' rereads the rows from seven positions earlier. Example: with rows 15 to 21 showing, LblCom5
    ''' matches row 15, PrevButtonCounter becomes 8, and rows 8 onward are added. On the first page
    ''' the match is at position 7 or less and nothing changes.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles Button14.Click


        Dim ButtonFirst As Boolean = False
        Dim CommnCncl As Boolean
        Dim ButtonCounter As Integer
        Dim PrevButtonCounter As Integer

        Button14.Top = Button14.Top + 1
        Call Pause(0.04)
        Button14.Top = Button14.Top - 1

        Call OpenQuickButtons()
        Dim dbM As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim cmdM As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " WHERE SubMenu = @SubMenu ORDER BY ButtonOrder,ButtonName", dbM)
        cmdM.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        dbM.Open()
        Dim readM As SQLiteDataReader = cmdM.ExecuteReader()

        While readM.Read()
            ButtonCounter = ButtonCounter + 1
            If Trim(LblCom5.Text) = Trim(readM("ButtonName").ToString) And ButtonCounter > 7 Then
                CommnCncl = True
                PrevButtonCounter = ButtonCounter - 7
                ButtonCounter = 0
                Exit While
            End If
        End While
        ' The first reader is closed before the same command is executed again on the still-open
        ' connection.
        readM.Close()

        If CommnCncl = True Then
            Dim readM2 As SQLiteDataReader = cmdM.ExecuteReader()
            While readM2.Read()
                ButtonCounter = ButtonCounter + 1
                ' All seven slots are hidden before the first row of the earlier page is added.
                If ButtonFirst = False Then
                    Call HideQuickButton5()
                    Call HideQuickButton6()
                    Call HideQuickButton7()
                    Call HideQuickButton8()
                    Call HideQuickButton10()
                    Call HideQuickButton11()
                    Call HideQuickButton12()
                    ButtonFirst = True
                End If
                ' ButtonCounter restarted at 0, so the >= PrevButtonCounter test skips the rows
                ' before the target page.
                If Trim(LCase(readM2("ButtonName").ToString)) <> "none" And ButtonCounter >= PrevButtonCounter Then
                    If AddQuickButton(Trim(readM2("ButtonName").ToString), Trim(readM2("ButtonPicture").ToString)) = True Then
                        Exit While
                    End If
                End If
            End While
            readM2.Close()
        End If

        dbM.Close()

        Text1.Focus()

    End Sub
#End Region

#Region "Option Button 3"

    ''' <summary>
    ''' Applies the same next-page logic to submenu buttons, with pages of eight, Button24 as the
    ''' last slot and slots 17 to 24 hidden. Unlike the quick-button pages, the table is read
    ''' without a SubMenu filter.
    ''' </summary>
    Private Sub Button16_Click(ByVal sender As System.Object, _
       ByVal e As System.EventArgs) Handles Button16.Click

        Dim ButtonFirst As Boolean = False
        Dim GoSubMenu As Boolean = False
        Dim CommnCncl As Boolean
        Dim ButtonCounter As Integer

        Button16.Top = Button16.Top + 1
        Call Pause(0.04)
        Button16.Top = Button16.Top - 1

        Call OpenQuickSubMenuButtons()
        Dim dbM As New SQLite.SQLiteConnection(SQLConnectionString)
        Dim cmdM As New SQLite.SQLiteCommand("SELECT * FROM " & TableString & " ORDER BY ButtonOrder,ButtonName", dbM)
        dbM.Open()
        Dim readM As SQLiteDataReader = cmdM.ExecuteReader()
        While readM.Read()
            ButtonCounter = ButtonCounter + 1
            If CommnCncl = True Then
                If ButtonFirst = False Then
                    Call HideSubMenuButton17()
                    Call HideSubMenuButton18()
                    Call HideSubMenuButton19()
                    Call HideSubMenuButton20()
                    Call HideSubMenuButton21()
                    Call HideSubMenuButton22()
                    Call HideSubMenuButton23()
                    Call HideSubMenuButton24()
                    ButtonFirst = True
                End If
                If Trim(LCase(readM("ButtonName").ToString)) <> "none" Then
                    ' GoSubMenu is set whether or not AddQuickSubMenuButton returns True, so any
                    ' added row causes the submenu to be shown and the quick buttons refreshed
                    ' afterwards.
                    If AddQuickSubMenuButton(Trim(readM("ButtonName").ToString)) = True Then
                        GoSubMenu = True
                        Exit While
                    Else
                        GoSubMenu = True
                    End If
                End If
            ElseIf Trim(Button24.Text) = Trim(readM("ButtonName").ToString) And ButtonCounter Mod 8 = 0 Then
                CommnCncl = True
            End If
        End While

        readM.Close()
        dbM.Close()

        ' If no row matched Button24 at a multiple of 8, nothing was hidden and the submenu is not
        ' redrawn.
        If GoSubMenu = True Then
            Call ShowSubMenuButtons()
            Call RefreshQuickButtons()
        End If

        Text1.Focus()

    End Sub

#End Region


#End Region

End Class
