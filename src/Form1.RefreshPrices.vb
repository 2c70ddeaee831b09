' Recomputes a sale's totals from its stored rows and lays out the sales grid. The file also holds
' two click handlers that open other forms. RefreshPrices resets the total boxes and calls
' OpenSalesGrid. It then reads the rows through SQLite into a DataTable, bound through
' BindingSource2 to DataGridView1. For each row index k it adds that row to running totals, then
' regroups rows 0 to k by their tax/tax2 pair to recompute both tax amounts. PostTaxInsertion and
' TaxCodependent choose the tax formula, and results go to Text2, Text3, Text4, Text5, Text8 and
' the shared fields t2, t3, t4, t8, t22, t88 and t44.
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Word
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports SIM.SaftSIMh
Imports System.Data.SQLite
Imports System.Management
Imports Newtonsoft.Json
Imports System.Math


Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals restart from zero on every call rather than adjusting the previous figures, so the
    ''' sale can be re-totalled after any change to its rows.
    ''' </summary>
    Public Sub RefreshPrices()

        ' Each total box is reset to zero with Decimals1 places, because later steps read Text3
        ' and Text4 back as numbers and only add to them.
        Text2.Text = FormatNumber(0, Decimals1, , , )
        Text8.Text = FormatNumber(0, Decimals1, , , )
        Text3.Text = FormatNumber(0, Decimals1, , , )
        Text4.Text = FormatNumber(0, Decimals1, , , )
        Text5.Text = FormatNumber(0, Decimals1, , , )
        ' t44 is the running sum of taxed item prices shown in Text4; it must be zeroed here since
        ' the row loop only adds to it.
        t44 = 0

        Dim i As Short
        ' Clears slots 0 to 10 of array1; the row loop refills slots 0, 3, 8, 9 and 10 from the
        ' current row.
        For i = 0 To 10
            array1(i) = ""
        Next i
        'FILL DATA GRID VIEW
        OpenSalesGrid()
        ' The connection string, command text and table name are shared fields, read after
        ' OpenSalesGrid has run.
        Dim SQLConnection1 As New SQLiteConnection(SQLConnectionString)

        Dim SQLCommand1 As SQLiteCommand = New SQLiteCommand(SqlCommandString, SQLConnection1)

        Dim sqlreader1 As SQLiteDataReader

        SQLConnection1.Open()

        sqlreader1 = SQLCommand1.ExecuteReader

        Dim dtable1 As New DataTable(TableString)
        ' Load pulls every row in one pass, so the table holds the whole sale before the reader is
        ' closed below.
        dtable1.Load(sqlreader1)

        BindingSource2.DataSource = dtable1

        DataGridView1.DataSource = BindingSource2
        'Set up binding source
        Dim DataGridEf As Boolean

        Dim a As Short
        ' DataGridEf is True only for an empty result; then every total stays at zero and only the
        ' grid layout at the end runs.
        If BindingSource2.Count > 0 Then
            DataGridEf = False
        Else
            DataGridEf = True
        End If

        Dim dvRow As DataRowView = Nothing

        dvRow = BindingSource2.Current

        ' a is the last row index; for 3 rows a = 2 and k runs 0, 1, 2.
        a = BindingSource2.Count - 1
        DataGridView1.Refresh()


        sqlreader1.Close()
        SQLConnection1.Close()
        DataGridView1.ClearSelection()
        If Not DataGridEf Then

            Dim k As Short
            Dim j As Short
            Dim z As Short
            Dim tab(,) As String
            Dim flag, flag1 As Boolean


            ' Each pass adds row k to the running totals in Text3 and Text4, then rebuilds the
            ' tax-group table from rows 0 through k, so only the last pass (k = a) leaves tax
            ' figures covering the whole sale.
            For k = 0 To a

                flag = True
                flag1 = True
                If PostTaxInsertion = True Then

                    SQLConnection1.Open()
                    dtable1.Load(sqlreader1)

                    BindingSource2.DataSource = dtable1
                    BindingSource2.MoveFirst()
                    dvRow = BindingSource2.Current


                    ' Positions on row k by MoveFirst and then k MoveNext calls; when this loop
                    ' ends j equals k + 1, which the grouping step relies on.
                    For j = 0 To k
                        If j <> 0 Then
                            BindingSource2.MoveNext()
                            dvRow = BindingSource2.Current
                        End If
                    Next j

                    dvRow = BindingSource2.Current
                    array1(0) = dvRow.Row.Item("itemid")
                    If dvRow.Row.Item("tax") = 0 Then
                        flag = True
                    Else
                        flag = False
                    End If

                    If dvRow.Row.Item("tax2") = 0 Then
                        flag1 = True
                    Else
                        flag1 = False
                    End If

                    array1(8) = dvRow.Row.Item("tax")
                    array1(10) = dvRow.Row.Item("tax2")

                    array1(9) = dvRow.Row.Item("warranty")
                    array1(3) = dvRow.Row.Item("shipping")


                    ' A row with both rates zero goes wholly into Text3; otherwise its price goes
                    ' to t44 and Text4, and only its shipping and warranty go to Text3. E.g. price
                    ' 10, shipping 2, warranty 1, tax 8: Text4 grows by 10, Text3 by 3.
                    If array1(8) = 0 And array1(10) = 0 Then
                        Text3.Text = FormatNumber(CDbl(Text3.Text) + dvRow.Row.Item("price") + dvRow.Row.Item("shipping") + dvRow.Row.Item("warranty"), Decimals1, , , )


                    Else
                        'These fields and labels are created for tax purposes
                        't2, t3, t4, t8 for values and Text then

                        t44 = t44 + dvRow.Row.Item("price")
                        Text4.Text = FormatNumber(t44, Decimals1, , , )
                        Text3.Text = FormatNumber(Text3.Text + dvRow.Row.Item("shipping") + dvRow.Row.Item("warranty"), Decimals1, , , )
                    End If

                    ' t3 and t4 are read back from the rounded text, so the grand total uses the
                    ' displayed values.
                    t3 = CSng(Text3.Text)
                    t4 = CSng(Text4.Text)
                    SQLConnection1.Close()

                    SQLConnection1.Open()
                    dtable1.Load(sqlreader1)

                    BindingSource2.DataSource = dtable1

                    'Set up binding source
                    dvRow = BindingSource2.Current

                    ' j is k + 1 here, so the test always passes and tab gets k + 2 rows, enough
                    ' for one group per row.
                    If j >= 0 Then
                        z = 0
                        Dim subt As Boolean
                        subt = False
                        ReDim tab(j, 2)
                        If BindingSource2.Count > 0 Then
                            BindingSource2.MoveFirst()
                            dvRow = BindingSource2.Current
                        End If
                        ' Groups rows 0 to k by identical trimmed tax and tax2, summing price per
                        ' group; z ends as the group count. E.g. rows (tax 8, tax2 0, price 10),
                        ' (8, 0, 5), (0, 0, 4) give groups (8, 0, 15) and (0, 0, 4), z = 2.
                        For j = 0 To k
                            If z = 0 Then
                                tab(0, 0) = dvRow.Row.Item("tax")
                                tab(0, 1) = dvRow.Row.Item("tax2")
                                tab(0, 2) = FormatNumber(dvRow.Row.Item("price"), Decimals1, , , )
                                z = z + 1
                            Else
                                ' The scan starts at tab(z), the still-empty next slot, and runs
                                ' down to 0; a matching group gets the row's price added.
                                For i = z To 0 Step -1
                                    If Trim(dvRow.Row.Item("tax")) = Trim(tab(i, 0)) And Trim(dvRow.Row.Item("tax2")) = Trim(tab(i, 1)) Then
                                        tab(i, 2) = FormatNumber(tab(i, 2) + dvRow.Row.Item("price"), Decimals1, , , )
                                        subt = True
                                    End If
                                Next i
                                ' On a match z is lowered here and raised again below, so it is
                                ' unchanged; without a match the row opens a new group at slot z.
                                If subt = True Then
                                    z = z - 1
                                Else

                                    tab(z, 0) = dvRow.Row.Item("tax")
                                    tab(z, 1) = dvRow.Row.Item("tax2")
                                    tab(z, 2) = FormatNumber(dvRow.Row.Item("price"), Decimals1, , , )
                                End If
                                subt = False
                                z = z + 1

                            End If
                            BindingSource2.MoveNext()
                            dvRow = BindingSource2.Current
                        Next j
                    End If
                    SQLConnection1.Close()

                    t22 = 0
                    t88 = 0
                    ' Post-tax mode adds taxes on top of prices, each group's amount rounded to
                    ' Decimals1 before summing. E.g. a group of 15 at tax 8 adds 1.20 to t22;
                    ' groups with both rates zero add nothing.
                    For i = 0 To z - 1

                        t22 = t22 + FormatNumber(tab(i, 2) * tab(i, 0) / 100, Decimals1, , , )
                        t88 = t88 + FormatNumber(tab(i, 2) * tab(i, 1) / 100, Decimals1, , , )

                    Next i
                    Text2.Text = FormatNumber(t22, Decimals1, , , )
                    Text8.Text = FormatNumber(t88, Decimals1, , , )
                    t2 = CSng(Text2.Text)
                    t8 = CSng(Text8.Text)
                    ' Grand total = untaxed items plus all shipping and warranty (t3) + taxed
                    ' prices (t4) + both taxes.
                    Text5.Text = FormatNumber(t2 + t3 + t4 + t8, Decimals1, , , )


                Else

                    ' Tax-inclusive mode: the row walk and grouping repeat the post-tax branch;
                    ' only the tax math and the grand total differ.
                    SQLConnection1.Open()
                    dtable1.Load(sqlreader1)

                    BindingSource2.DataSource = dtable1
                    BindingSource2.MoveFirst()
                    dvRow = BindingSource2.Current

                    For j = 0 To k
                        If j <> 0 Then
                            BindingSource2.MoveNext()
                            dvRow = BindingSource2.Current
                        End If
                    Next j

                    dvRow = BindingSource2.Current
                    array1(0) = dvRow.Row.Item("itemid")
                    If dvRow.Row.Item("tax") = 0 Then
                        flag = True
                    Else
                        flag = False
                    End If

                    If dvRow.Row.Item("tax2") = 0 Then
                        flag1 = True
                    Else
                        flag1 = False
                    End If

                    array1(8) = dvRow.Row.Item("tax")
                    array1(10) = dvRow.Row.Item("tax2")

                    array1(9) = dvRow.Row.Item("warranty")
                    array1(3) = dvRow.Row.Item("shipping")


                    If array1(8) = 0 And array1(10) = 0 Then
                        Text3.Text = FormatNumber(CDbl(Text3.Text) + dvRow.Row.Item("price") + dvRow.Row.Item("shipping") + dvRow.Row.Item("warranty"), Decimals1, , , )


                    Else
                        'these fields and lables are created for tax purposes


                        t44 = t44 + dvRow.Row.Item("price")
                        Text4.Text = FormatNumber(t44, Decimals1, , , )
                        Text3.Text = FormatNumber(Text3.Text + dvRow.Row.Item("shipping") + dvRow.Row.Item("warranty"), Decimals1, , , )
                    End If


                    t3 = CSng(Text3.Text)
                    t4 = CSng(Text4.Text)
                    SQLConnection1.Close()

                    SQLConnection1.Open()
                    dtable1.Load(sqlreader1)

                    BindingSource2.DataSource = dtable1

                    'Set up binding source
                    dvRow = BindingSource2.Current

                    If j >= 0 Then
                        z = 0
                        Dim subt As Boolean
                        subt = False
                        ReDim tab(j, 2)
                        If BindingSource2.Count > 0 Then
                            BindingSource2.MoveFirst()
                            dvRow = BindingSource2.Current
                        End If
                        For j = 0 To k
                            If z = 0 Then
                                tab(0, 0) = dvRow.Row.Item("tax")
                                tab(0, 1) = dvRow.Row.Item("tax2")
                                tab(0, 2) = FormatNumber(dvRow.Row.Item("price"), Decimals1, , , )
                                z = z + 1
                            Else
                                For i = z To 0 Step -1
                                    If Trim(dvRow.Row.Item("tax")) = Trim(tab(i, 0)) And Trim(dvRow.Row.Item("tax2")) = Trim(tab(i, 1)) Then
                                        tab(i, 2) = FormatNumber(tab(i, 2) + dvRow.Row.Item("price"), Decimals1, , , )
                                        subt = True
                                    End If
                                Next i
                                If subt = True Then
                                    z = z - 1
                                Else

                                    tab(z, 0) = dvRow.Row.Item("tax")
                                    tab(z, 1) = dvRow.Row.Item("tax2")
                                    tab(z, 2) = FormatNumber(dvRow.Row.Item("price"), Decimals1, , , )
                                End If
                                subt = False
                                z = z + 1

                            End If
                            BindingSource2.MoveNext()
                            dvRow = BindingSource2.Current
                        Next j
                    End If
                    SQLConnection1.Close()


                    t22 = 0
                    t88 = 0
                    For i = 0 To z - 1
                        ' With TaxCodependent the price is taken as base × (1 + tax2/100) × (1 +
                        ' tax/100): tax2 is the price minus the price divided by (1 + tax2/100),
                        ' and tax is then peeled off what remains. E.g. price 121, both rates 10:
                        ' t88 = 11, t22 = 10.
                        If TaxCodependent = True Then
                            t88 = t88 + FormatNumber(tab(i, 2) - tab(i, 2) / (1 + tab(i, 1) / 100), Decimals1, , , )
                            t22 = t22 + FormatNumber(tab(i, 2) / (1 + tab(i, 1) / 100) - tab(i, 2) / (1 + tab(i, 1) / 100) / (1 + tab(i, 0) / 100), Decimals1, , , )
                        Else
                            ' Otherwise both rates apply to one base, price / (1 + (tax +
                            ' tax2)/100). E.g. price 120, both rates 10: base 100, t22 = 10, t88 =
                            ' 10.
                            t22 = t22 + FormatNumber(tab(i, 2) / (1 + (CDbl(tab(i, 0)) + CDbl(tab(i, 1))) / 100) * tab(i, 0) / 100, Decimals1, , , )
                            t88 = t88 + FormatNumber(tab(i, 2) / (1 + (CDbl(tab(i, 0)) + CDbl(tab(i, 1))) / 100) * tab(i, 1) / 100, Decimals1, , , )
                        End If
                    Next i
                    Text2.Text = FormatNumber(t22, Decimals1, , , )
                    Text8.Text = FormatNumber(t88, Decimals1, , , )
                    t2 = CSng(Text2.Text)
                    t8 = CSng(Text8.Text)
                    ' Taxes already sit inside the prices here, so the grand total is t3 + t4
                    ' only; Text2 and Text8 just show the included tax.
                    Text5.Text = FormatNumber(t3 + t4, Decimals1, , , )

                End If


            Next k

            ' Runs only when PolePORT, trimmed and lowercased, is not "none"; TotalText and
            ' TotPriceText, the Label11 text and grand total joined by one space, are set before
            ' the three Pole_ calls, which run in this order.
            If Not LCase(Trim(PolePORT)) = "none" Then
                TotalText = "TOTAL:"
                TotPriceText = Trim(Label11.Text) & " " & Trim(Text5.Text)

                Pole_Clear_1()
                Pole_Clear_2()
                Pole_Total_2()
            End If

        End If

        ' The layout runs even for an empty sale, so every named column must exist in the query
        ' result or these lookups fail.
        DataGridView1.Columns.Item("ItemNo").DisplayIndex = 0
        DataGridView1.Columns.Item("Description").DisplayIndex = 1
        DataGridView1.Columns.Item("Qty").DisplayIndex = 2
        DataGridView1.Columns.Item("SpecialOrder").DisplayIndex = 3
        DataGridView1.Columns.Item("warranty").DisplayIndex = 4
        DataGridView1.Columns.Item("shipping").DisplayIndex = 5
        DataGridView1.Columns.Item("ItemID").DisplayIndex = 6
        DataGridView1.Columns.Item("price").DisplayIndex = 7
        DataGridView1.Columns.Item("warranty").HeaderText = "Warranty"
        DataGridView1.Columns.Item("shipping").HeaderText = "Shipping"
        DataGridView1.Columns.Item("price").HeaderText = "Price"

        ' Widths are set by position, so they follow the column order of the query result, not the
        ' DisplayIndex order set above.
        DataGridView1.Columns(0).Width = 55
        DataGridView1.Columns(1).Width = 382
        DataGridView1.Columns(2).Width = 70
        DataGridView1.Columns(3).Width = 179
        DataGridView1.Columns(4).Width = 54
        DataGridView1.Columns(5).Width = 111
        DataGridView1.Columns(6).Width = 56
        DataGridView1.Columns(7).Width = 51

        ' Columns at positions 8 to 10 and MatrixVariations stay bound but are hidden.
        DataGridView1.Columns(8).Visible = False
        DataGridView1.Columns(9).Visible = False
        DataGridView1.Columns(10).Visible = False
        DataGridView1.Columns("MatrixVariations").Visible = False
        DataGridView1.Columns("warranty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("shipping").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridView1.Columns("ItemNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridView1.Columns("Qty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        ' Only 2 or 3 decimals get an explicit number format; any other Decimals1 leaves these
        ' columns with their default format.
        If Decimals1 = 2 Then
            DataGridView1.Columns("warranty").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("shipping").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("price").DefaultCellStyle.Format = "N2"
        ElseIf Decimals1 = 3 Then
            DataGridView1.Columns("warranty").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("shipping").DefaultCellStyle.Format = "N3"
            DataGridView1.Columns("price").DefaultCellStyle.Format = "N3"
        End If
    End Sub

    ''' <summary>
    ''' Shows and activates Form11, then makes Button8 and Button3 visible and hides Button1 and
    ''' Button2; visibility is reset on every click, after Show.
    ''' </summary>
    Public Sub abt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles abt.Click
        With Form11
            .Show()
            .Activate()
            .Button8.Visible = True
            .Button3.Visible = True
            .Button1.Visible = False
            .Button2.Visible = False
        End With

    End Sub

    ''' <summary>
    ''' Shows Form22 and brings it to the front.
    ''' </summary>
    Public Sub ap_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ap.Click
        With Form22
            .Show()
            .Activate()
        End With
    End Sub


End Class
