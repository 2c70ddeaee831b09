' Applies discounts to the open sales ticket in the SQLite sales table and handles clicks on the
' sub-menu buttons. Discount3 turns a fixed amount into a percentage of the subtotal and applies
' it to every row. It then puts any rounding residue on the last row read. Discount2 applies a
' typed percentage to every row, and Discount1 first checks that the login belongs to an
' authorised employee or the manager, then reprices the rows whose item number matches Text6. The
' discount code reads SqlCommandString and TableString right after calling OpenSalesGrid,
' OpenEmployee or OpenSetupNT, and keeps that order. The click handlers use each button's
' ForeColor, White or WhiteSmoke, as the state that decides which sub-menu routines run.
Imports System
Imports System.IO.Ports
Imports ADODB
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.VisualBasic
Imports System.Data.SQLite
Imports System.Data
Imports System.Drawing.Color
Imports cipeinet
Imports SIM.Utils
Imports SIM.Encoders
Imports SIM.Converters
Imports SIM.PrintScreen
Imports DSI.DriversPrinter.DriversPOS
Imports Newtonsoft.Json
Imports System.Data.SqlServerCe


Partial Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Spreads a fixed money discount over every ticket row in proportion to its price, then
    ''' corrects the last row read so the total discount comes out to exactly the amount entered.
    ''' </summary>
    Sub Discount3()
        Dim Discount As String
        If DataGridView1.RowCount > 0 Then
            q1 = "Please input the Discount amount"
            q2 = "DISCOUNT"
            ' Discount starts as Nothing, which is not numeric, so the prompt always shows at
            ' least once. It repeats until a number of zero or more is entered or the prompt is cancelled.
            Do Until IsNumeric(Discount) AndAlso CSng(Discount) >= 0
                Discount = inputbox1(q1, "")
                If CnclChck = True Then Discount = "0"
            Loop
            ' The comparison is on the text, so only the input 0 itself is turned back here along
            ' with a cancel.
            If CnclChck = True Or Discount = "0" Then

                MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
                CnclChck = False
                Discount = "none"

            Else

                Dim percent1 As String

                ' The amount may not exceed the subtotal Text4 plus Text3; an amount equal to it
                ' gives exactly 100 percent.
                If CSng(Discount) <= (CSng(Text4.Text) + CSng(Text3.Text)) Then

                    ' With Decimals1 = 2, a 10.00 discount on a 30.00 subtotal gives percent1 =
                    ' 100 * 10 / 30 = 33.33.
                    percent1 = FormatNumber(100 * FormatNumber(Discount, Decimals1) / FormatNumber(CSng(Text4.Text) + CSng(Text3.Text), Decimals1), Decimals1)

                Else

                    MsgBox("The item(s) total is lower than the discount you are attempting to give!", MsgBoxStyle.Critical, "Error")
                    Text1.Focus()
                    Exit Sub

                End If

                OpenSalesGrid()


                ' The reader stays open while each row is updated through the same connection, so
                ' every row is rewritten as it is read.
                Dim conn3 As New SQLiteConnection(SQLConnectionString)
                Dim command9 As New SQLiteCommand(SqlCommandString, conn3)
                conn3.Open()
                Dim reader9 As SQLiteDataReader = command9.ExecuteReader()

                Dim i4 As String
                Dim n4 As String
                Dim a4 As String
                Dim s As String
                Dim d As String
                While reader9.Read()

                    Dim command22 As New SQLiteCommand("UPDATE " & TableString & " SET price = @price, description = @description WHERE itemid = @itemid and ItemNo = @ItemNo", conn3)
                    ' Each row loses its own share of the discount, rounded to Decimals1; at 33.33
                    ' percent a 10.00 row drops by 3.33 to 6.67.
                    command22.Parameters.AddWithValue("@price", (CDbl(reader9("price")) - FormatNumber(CDbl(reader9("price")) * CDbl(percent1) / 100, Decimals1)))
                    command22.Parameters.AddWithValue("@description", reader9("description") & " | " & sign & " " & FormatNumber(CSng(reader9("price")) * CSng(percent1) / 100, Decimals1) & " Discount")
                    command22.Parameters.AddWithValue("@itemid", (reader9("ItemID")))
                    command22.Parameters.AddWithValue("@ItemNo", (reader9("ItemNo")))
                    command22.ExecuteNonQuery()

                    ' These are overwritten on every pass, so after the loop they hold the last
                    ' row read, with its original price and description; that row takes the
                    ' correction below.
                    i4 = reader9("ItemID")
                    n4 = reader9("ItemNo")
                    a4 = FormatNumber(CSng(reader9("price")) * CSng(percent1) / 100, Decimals1)

                    s = reader9("price")
                    d = reader9("description")

                End While

                Dim sbtotal6 As String
                ' Captures the subtotal before RefreshPrices runs, so the drop from this to the
                ' refreshed Text4 plus Text3 is the discount the rounded rows actually gave.
                sbtotal6 = CSng(Text4.Text) + CSng(Text3.Text)
                DataGridView1.Refresh()
                RefreshPrices()

                ' Example: three 10.00 rows discounted by 3.33 each take 30.00 down to 20.01, so
                ' 9.99 was given against 10 asked; 10 is larger, so the ElseIf branch runs. When
                ' the two are equal, neither branch runs.
                If CSng(Discount) < CSng(sbtotal6) - (CSng(Text4.Text) + CSng(Text3.Text)) Then

                    Dim altrdprc As Single
                    ' Too much was given here, so the excess is added back: the last row's price
                    ' is rebuilt from its original price s minus its share a4, plus the
                    ' difference.
                    altrdprc = FormatNumber((CSng(s) - CSng(a4)) + CSng(CSng(sbtotal6) - (CSng(Text4.Text) + CSng(Text3.Text)) - CSng(Discount)), Decimals1)
                    Dim command223 As New SQLiteCommand("UPDATE " & TableString & " SET price = @price, description = @description WHERE itemid = @itemid and ItemNo = @ItemNo", conn3)
                    command223.Parameters.AddWithValue("@price", CDbl(FormatNumber(altrdprc, Decimals1)))
                    ' The description is rebuilt from the original d, so the row carries one
                    ' discount tag with the corrected amount rather than two.
                    command223.Parameters.AddWithValue("@description", d & " | " & sign & " " & a4 - ((sbtotal6 - (CDbl(Text4.Text) + CDbl(Text3.Text))) - Discount) & " Discount")
                    command223.Parameters.AddWithValue("@itemid", i4)
                    command223.Parameters.AddWithValue("@ItemNo", n4)
                    command223.ExecuteNonQuery()


                ElseIf CSng(Discount) > CSng(sbtotal6) - (CSng(Text4.Text) + CSng(Text3.Text)) Then

                    Dim altrdprc As Single
                    ' Continuing the example, the last row becomes (10.00 - 3.33) - (10 - 9.99) =
                    ' 6.66 and its tag shows 3.34, so the three rows give exactly 10.00.
                    altrdprc = FormatNumber((CSng(s) - CSng(a4)) - (CSng(Discount) - (CSng(sbtotal6) - (CSng(Text4.Text) + CSng(Text3.Text)))), Decimals1)
                    Dim command778 As New SQLiteCommand("UPDATE " & TableString & " SET price = @price, description = @description WHERE itemid = @itemid and ItemNo = @ItemNo", conn3)
                    command778.Parameters.AddWithValue("@price", CDbl(FormatNumber(altrdprc, Decimals1)))
                    command778.Parameters.AddWithValue("@description", d & " | " & sign & " " & a4 + (Discount - (sbtotal6 - (CDbl(Text4.Text) + CDbl(Text3.Text)))) & " Discount")
                    command778.Parameters.AddWithValue("@itemid", i4)
                    command778.Parameters.AddWithValue("@ItemNo", n4)
                    command778.ExecuteNonQuery()

                End If
                ' The reader is closed only after the correction, and RefreshPrices runs again so
                ' the totals reflect the adjusted last row.
                reader9.Close()
                conn3.Close()
                DataGridView1.Refresh()
                RefreshPrices()

            End If

        Else
            MsgBox("The sales ticket is empty, there are no products/services entered to discount!", MsgBoxStyle.Critical, "Error")
        End If
        Text1.Focus()
    End Sub

    ''' <summary>
    ''' Applies one percentage discount to every row on the ticket and tags each description with
    ''' it; unlike Discount3 there is no rounding correction afterwards.
    ''' </summary>
    Sub Discount2()
        Dim Discount As String
        If DataGridView1.RowCount > 0 Then
            q1 = "Please input the (%) Discount"

            ' Repeats until a number from 0 to 100 is entered or the prompt is cancelled.
            Do Until IsNumeric(Discount) AndAlso CSng(Discount) >= 0 AndAlso CSng(Discount) <= 100
                Discount = inputbox1(q1, "")
                If CnclChck = True Then Discount = "0"
            Loop
            If CnclChck = True Or Discount = "0" Then

                MsgBox("Operation Canceled!", MsgBoxStyle.Critical, "Operation Canceled!")
                CnclChck = False
                Discount = "none"

            Else

                OpenSalesGrid()


                Dim conn3 As New SQLiteConnection(SQLConnectionString)
                Dim command9 As New SQLiteCommand(SqlCommandString, conn3)
                conn3.Open()
                Dim reader9 As SQLiteDataReader = command9.ExecuteReader()

                While reader9.Read()

                    Dim command22 As New SQLiteCommand("UPDATE " & TableString & " SET price = @price, description = @description WHERE itemid = @itemid and ItemNo = @ItemNo", conn3)
                    ' A 12.50 row at 10 percent loses 1.25, rounded to Decimals1, and becomes
                    ' 11.25.
                    command22.Parameters.AddWithValue("@price", (CDbl(reader9("price")) - FormatNumber(CDbl(reader9("price")) * CDbl(Discount) / 100, Decimals1)))
                    ' The tag uses the text exactly as typed, so an input of 10.0 shows as 10.0%
                    ' Discount.
                    command22.Parameters.AddWithValue("@description", reader9("description") & " | " & Discount & "% Discount")
                    command22.Parameters.AddWithValue("@itemid", (reader9("ItemID")))
                    command22.Parameters.AddWithValue("@ItemNo", (reader9("ItemNo")))
                    command22.ExecuteNonQuery()

                End While
                reader9.Close()
                conn3.Close()
                DataGridView1.Refresh()
                RefreshPrices()

            End If

        Else
            MsgBox("The sales ticket is empty, there are no products/services entered to discount!", MsgBoxStyle.Critical, "Error")
        End If
        Text1.Focus()
    End Sub

    ''' <summary>
    ''' Lets an authorised user apply a percentage to the ticket rows whose item number is in Text6.
    ''' Authorisation comes from an employee record or from the manager password in the setup table.
    ''' </summary>
    Sub Discount1()

        OpenEmployee()

        ' result starts False, and either of the two checks below can set it to True.
        result = False

        Dim conn As New SQLiteConnection(SQLConnectionString)
        Dim command As New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass = @LogIn and pass3 = @pass", conn)
        command.Parameters.AddWithValue("@LogIn", LogIn)
        ' Only employees whose pass3 flag is True and whose EmpPass equals LogIn are selected.
        command.Parameters.AddWithValue("@pass", True)
        conn.Open()
        Dim reader As SQLiteDataReader = command.ExecuteReader
        Dim dt = New DataTable(TableString)
        dt.Load(reader)
        BindingSource1.DataSource = dt
        Dim view = DirectCast(BindingSource1.Current, DataRowView)

        ' Any matching employee row is enough to grant access.
        If BindingSource1.Count > 0 Then
            result = True
        End If

        reader.Close()
        conn.Close()

        OpenSetupNT()

        conn = New SQLiteConnection(SQLConnectionString)
        command = New SQLiteCommand(SqlCommandString, conn)
        conn.Open()
        reader = command.ExecuteReader
        dt = New DataTable(TableString)
        dt.Load(reader)
        BindingSource1.DataSource = dt
        view = DirectCast(BindingSource1.Current, DataRowView)

        ' The second path compares the first setup row's managerpass with LogIn, so the manager
        ' passes even without a flagged employee row.
        If view.Row("managerpass") = LogIn Then
            result = True
        End If

        reader.Close()
        conn.Close()

        If result Then

            q1 = "Please input the (%) Discount"
            ' The percentage is kept in the shared field dscnt rather than a local.
            dscnt = inputbox1(q1, "")

            If IsNumeric(dscnt) AndAlso CDbl(dscnt) >= 0 AndAlso CDbl(dscnt) <= 100 Then


                ' Button8 shows the pending percentage and switches to the PictureBox4 image until
                ' it is reset below.
                Button8.Text = dscnt & "%"
                Button8.BackgroundImage = PictureBox4.Image


                ' When Text6 does not hold a number, nothing is repriced here, and dscnt and the
                ' Button8 label and image stay set.
                If IsNumeric(Trim(Text6.Text)) Then

                    Dim no2 As Boolean = False
                    Dim chk5 As Boolean

                    Dim pow4 As String = "none"

                    OpenSalesGrid()

                    Dim conn3 As New SQLiteConnection(SQLConnectionString)
                    Dim command3 As New SQLiteCommand(SqlCommandString, conn3)
                    conn3.Open()
                    Dim reader3 As SQLiteDataReader = command3.ExecuteReader
                    Dim dt3 = New DataTable(TableString)
                    dt3.Load(reader3)
                    BindingSource1.DataSource = dt3
                    Dim view3 = DirectCast(BindingSource1.Current, DataRowView)
                    ' chk5 True means the sales grid came back with no rows.
                    If BindingSource1.Count > 0 Then
                        chk5 = False
                    Else
                        chk5 = True
                    End If
                    reader3.Close()
                    conn3.Close()

                    If chk5 = False Then


                        If Not Text6.Text = "" And IsNumeric(Text6.Text) = True Then


                            OpenSalesGrid()

                            Dim conn2 As New SQLiteConnection(SQLConnectionString)
                            Dim command2 As New SQLiteCommand(SqlCommandString, conn2)

                            Dim reader2 As SQLiteDataReader

                            conn2.Open()
                            reader2 = command2.ExecuteReader
                            Dim dt2 = New DataTable(TableString)
                            dt2.Load(reader2)
                            BindingSource1.DataSource = dt2
                            view = DirectCast(BindingSource1.Current, DataRowView)

                            For Each rowView As DataRowView In BindingSource1

                                ' no2 stays False throughout, so the test reduces to the item
                                ' number matching Text6 when both are compared as text.
                                If rowView.Row("itemno").ToString = Text6.Text And no2 = False Then

                                    ' A 20.00 price at a dscnt of 15 gives 20 - 20 * 15 / 100 =
                                    ' 17; the value is rounded to Decimals1 only when it is
                                    ' written.
                                    pow4 = rowView.Row("price") - (rowView.Row("price") * CDbl(dscnt)) / 100

                                    ' The UPDATE matches on itemno alone, so each matching row's
                                    ' pass writes its price to every row with that number, and the
                                    ' last matching row read decides the stored value.
                                    Dim command22 As New SQLiteCommand("UPDATE " & TableString & " SET price = @price WHERE itemno= @itemno", conn2)
                                    command22.Parameters.AddWithValue("@price", CDbl(FormatNumber(pow4, Decimals1)))
                                    command22.Parameters.AddWithValue("@itemno", Text6.Text)
                                    command22.ExecuteNonQuery()

                                End If

                            Next

                            reader2.Close()
                            conn2.Close()
                            RefreshDataGridView()
                            ' The running totals t22, t44 and t88 and the total boxes are zeroed
                            ' before RefreshPrices runs again; only Decimals1 values of 2 or 3
                            ' reset the boxes.
                            t22 = 0
                            t44 = 0
                            t88 = 0
                            If Decimals1 = 2 Then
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
                            Text6.Text = ""
                            DataGridView1.Refresh()
                            RefreshPrices()

                        End If

                    Else

                        MsgBox("The sales ticket is empty, there are no products/services entered to re-price!", MsgBoxStyle.Critical, "Error")

                        Text6.Text = ""

                    End If

                    ' Once a repricing has been attempted, whether it changed rows or found the
                    ' ticket empty, the pending discount and Button8 go back to their idle state.
                    dscnt = 0
                    Button8.Text = "Discount"
                    Button8.BackgroundImage = PictureBox3.Image

                End If

            Else

                ' A non-numeric or out-of-range entry clears dscnt without touching the ticket or
                ' Button8.
                dscnt = 0
                MsgBox("Discont must be a numeric value!", MsgBoxStyle.Critical, "Error")

            End If

        Else
            ' Neither the employee check nor the manager check matched LogIn.
            MsgBox("Access Denied!", MsgBoxStyle.Critical, "Error")
        End If

        Text1.Focus()

    End Sub

    ''' <summary>
    ''' Each sub-menu click handler follows the same pattern. It records the clicked button's text
    ''' in MainSubMenu and runs that button's click routine only when its ForeColor is White. It
    ''' then calls the show routine for each other menu button whose ForeColor is WhiteSmoke.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        ' Moving the button down one pixel for 0.04 and back gives a visible press effect.
        Button18.Top = Button18.Top + 1
        Call Pause(0.04)
        Button18.Top = Button18.Top - 1
        MainSubMenu = Button18.Text

        ' The button's own routine runs first, so any ForeColor changes it makes are seen by the
        ' checks on the other buttons that follow.
        If Button18.ForeColor = Color.White Then
            ClickSubMenuButton18()
        End If

        ' Every other button in the group is checked in turn, and each one still in WhiteSmoke
        ' gets its show routine called again.
        If Button24.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton24()
        End If

        If Button17.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton17()
        End If

        If Button20.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton20()
        End If

        If Button19.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton19()
        End If

        If Button21.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton21()
        End If

        If Button22.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton22()
        End If

        If Button23.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton23()
        End If

        ' The quick buttons are refreshed last, after every sub-menu routine has run.
        RefreshQuickButtons()

    End Sub

    ''' <summary>
    ''' Same pattern as Button18_Click, with Button20 as the clicked button and Button18 among those
    ''' checked for WhiteSmoke.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Button20.Top = Button20.Top + 1
        Call Pause(0.04)
        Button20.Top = Button20.Top - 1
        MainSubMenu = Button20.Text

        If Button20.ForeColor = Color.White Then
            ClickSubMenuButton20()

        End If

        If Button24.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton24()
        End If

        If Button18.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton18()
        End If

        If Button17.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton17()
        End If

        If Button19.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton19()
        End If

        If Button21.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton21()
        End If

        If Button22.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton22()
        End If

        If Button23.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton23()
        End If

        RefreshQuickButtons()
    End Sub

    ''' <summary>
    ''' Same pattern as Button18_Click, with Button19 as the clicked button.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Button19.Top = Button19.Top + 1
        Call Pause(0.04)
        Button19.Top = Button19.Top - 1
        MainSubMenu = Button19.Text

        If Button19.ForeColor = Color.White Then
            ClickSubMenuButton19()
        End If

        If Button24.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton24()
        End If

        If Button18.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton18()
        End If

        If Button20.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton20()
        End If

        If Button17.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton17()
        End If

        If Button21.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton21()
        End If

        If Button22.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton22()
        End If

        If Button23.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton23()
        End If

        RefreshQuickButtons()
    End Sub

    ''' <summary>
    ''' Same pattern as Button18_Click, with Button21 as the clicked button.
    ''' </summary>
    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        Button21.Top = Button21.Top + 1
        Call Pause(0.04)
        Button21.Top = Button21.Top - 1
        MainSubMenu = Button21.Text


        If Button21.ForeColor = Color.White Then
            ClickSubMenuButton21()
        End If

        If Button24.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton24()
        End If

        If Button18.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton18()
        End If

        If Button20.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton20()
        End If

        If Button19.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton19()
        End If

        If Button17.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton17()
        End If

        If Button22.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton22()
        End If

        If Button23.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton23()
        End If

        RefreshQuickButtons()
    End Sub

    ''' <summary>
    ''' Same pattern as Button18_Click, with Button22 as the clicked button.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        Button22.Top = Button22.Top + 1
        Call Pause(0.04)
        Button22.Top = Button22.Top - 1
        MainSubMenu = Button22.Text

        If Button22.ForeColor = Color.White Then
            ClickSubMenuButton22()
        End If

        If Button24.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton24()
        End If

        If Button18.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton18()
        End If

        If Button20.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton20()
        End If

        If Button19.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton19()
        End If

        If Button21.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton21()
        End If

        If Button17.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton17()
        End If

        If Button23.ForeColor = Color.WhiteSmoke Then
            ShowSubMenuButton23()
        End If

        RefreshQuickButtons()
    End Sub

End Class
