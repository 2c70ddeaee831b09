Imports System.Math
Imports System.Data.SQLite
Imports cipeinet
Imports cipeinet.IO
Imports SIM.SerialExtensions
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    'MULTI PRODUCT
#Region " Item # (Barcode) field/box "
    ''' <summary>
    ''' This handles every key typed into the item-code box, but only Enter with a non-blank code
    ''' does any work. A found item is priced, checked and written as a new SalesGrid row, and the
    ''' running totals and taxes are recomputed. An unknown code is tried as a coupon; failing that,
    ''' authorised staff may open Form2 to add it to inventory. A coupon is applied by putting it on
    ''' a placeholder inventory item and calling this same handler again with Enter.
    ''' </summary>
    Public Sub Text1_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        Dim KeyAscii As Short = Microsoft.VisualBasic.Asc(eventArgs.KeyChar)    'Used to determine if a key is pressed (or return key) when in the Text1 box
        Dim AddVariation As Boolean
        Dim hasMatrixItems As Boolean
        Dim m As Int16
        Dim array2(,) As String
        Dim array6(,) As String
        Dim i As Short
        Dim Cpnm As String
        Dim cpncod As String
        Dim prcs As Single
        Dim pers As Single
        Dim sction As Double
        Dim price As Short
        Dim AlreadyCprice As Boolean
        Dim AlreadyClass As Boolean
        Dim AlreadySupNONE As Boolean
        Dim isreader As Boolean
        Dim EmptyGrid As Boolean
        ' The quantity in Text7 is checked on every keystroke, not only on Enter. IsNumeric
        ' accepts a leading minus, so the separate "-" test is what keeps negative quantities out.
        ' "0" passes both tests.
        If Not (Trim(Text1.Text) = "") And IsNumeric(Text7.Text) And Not (Microsoft.VisualBasic.Left(Trim(Text7.Text), 1) = "-") Then    'if there are no negative numbers entered for the quantity (no such things such as negative sales), all is OK so go on..
            ' Module1.AutoComplete is a shared flag. This handler switches it back on only after
            ' its own recursive call or the Form2 hand-off, and then only when AutoCompleteSetting
            ' is True.
            If KeyAscii = 127 Or KeyAscii = 8 Or KeyAscii = 27 Then  '127 = delete key, 8 = backspace key, 27 = escapse key: if one of these keys are pressed inside Text1 box, no autocomplete allowed 
                Module1.AutoComplete = False
            End If
            Dim keys5 As String = "none"                                    'Declare a string
            ' dscnt is a percent applied to every item entered while it is set, including the
            ' coupon placeholder rows added through the recursive call.
            Dim dsc As Single = CType(Module1.dscnt, Single)                        'Declare an single, add to it the value stored in the Module1.dscnt (passed along from the previous sale if the customer had a discount (ex. 10% senior's discount)
            Dim scs As Boolean                                              'Declare a boolean (for tax testing)
            Dim ItemFound As Boolean = False
            ' q2 is also the ItemID of the coupon placeholder row in Inventory, and q3 is its
            ' Class in Inventory and Markup. Changing either text changes which rows coupon entry
            ' writes and looks up.
            q1 = "No such item in inventory ! Would you like to insert this item in inventory now?"
            q2 = "COUPON DISCOUNT"
            q3 = "COUPONS"
            q4 = "Coupon needs to be Scanned!"
            ' Only Enter with a non-blank code reaches the lookup. Other keys pass through and are
            ' written back unchanged at the end.
            If KeyAscii = 13 And Not (Trim(Text1.Text) = "") Then           'If the return key is pressed AND there is some text present in Text1 box then..
                ' When PostTaxInsertion is True, stored prices are before tax: taxes are computed
                ' on top and added into the grand total. When it is False, prices already include
                ' tax: taxes are worked back out of them and the grand total is only t3 + t4. The
                ' two branches are otherwise near copies, so a change to one usually needs the
                ' same change in the other.
                If Module1.PostTaxInsertion = True Then

                    Call Module1.OpenInventory()                                'Open the inventory, 
                    Dim cn As New SQLiteConnection(Module1.SQLConnectionString)
                    ' Inventory is matched exactly against the trimmed, upper-cased code, so only
                    ' ItemIDs stored in upper case are found. The Matrix queries upper-case the
                    ' column instead, so they match either case. q2 is all upper case, which is
                    ' what lets the recursive coupon entry find its placeholder.
                    Dim cmd As New SQLiteCommand("SELECT * FROM Inventory WHERE ItemID = @Text1", cn)
                    cmd.Parameters.AddWithValue("@Text1", Trim(UCase(Text1.Text)))
                    Dim cmd2 As New SQLiteCommand("SELECT COUNT(*) FROM Matrix WHERE upper(itemid) = @Text1", cn)
                    cmd2.Parameters.AddWithValue("@Text1", Trim(UCase(Text1.Text)))
                    Dim cmd3 As New SQLiteCommand("SELECT * FROM Matrix WHERE upper(itemid) = @Text1", cn)
                    cmd3.Parameters.AddWithValue("@Text1", Trim(UCase(Text1.Text)))
                    cn.Open()
                    Dim reader As SQLiteDataReader = cmd.ExecuteReader()
                    Dim dt As New DataTable(Module1.TableString)
                    dt.Load(reader)
                    BindingSource1.DataSource = dt                          'get results
                    ' BindingSource1.Current is read before the count check and is Nothing when no
                    ' row matched; view is only used inside the Count > 0 block. BindingSource1 is
                    ' rebound several times in this handler, so view always refers to the latest
                    ' query.
                    Dim view As DataRowView = CType(BindingSource1.Current, DataRowView)
                    If BindingSource1.Count > 0 Then
                        ' MatrixItem must hold a boolean value; a DBNull here fails the
                        ' conversion.
                        Dim DoesMatrixItemExist As Boolean = view.Row("MatrixItem")
                        If DoesMatrixItemExist = True Then
                            AddVariation = True
                            Dim RowCount As Integer = CType(cmd2.ExecuteScalar(), Integer)
                            ' A VB array bound is the upper index, so this array holds RowCount +
                            ' 1 rows and the last one stays empty. The loops below stop at UBound
                            ' - 1 to cover only the counted rows. Column 0 holds the key
                            ' "Variation1~Variation2", e.g. "Red~L", and column 1 holds that
                            ' variation's quantity.
                            array2 = New String(RowCount, 1) {}
                            Dim reader2 As SQLiteDataReader = cmd3.ExecuteReader()
                            m = 0
                            While reader2.Read()
                                array2(m, 0) = reader2("Variation1") & "~" & reader2("Variation2")
                                array2(m, 1) = reader2("Qty")
                                m += 1
                                hasMatrixItems = True
                            End While
                            reader2.Close()
                        End If

                        If AddVariation = True And hasMatrixItems = True Then
                            ' list has one entry per row actually read, while the copy loop runs
                            ' to RowCount - 1, so both rely on the COUNT and the rows read
                            ' agreeing.
                            Dim list(m - 1) As String
                            For Ctr As Short = 0 To CType(UBound(array2) - 1, Short)
                                list(Ctr) = array2(Ctr, 0)
                            Next
                            ' keys5 stays "none" unless a variation list was shown. The chosen key
                            ' is later split on "~", so a Variation1 that itself contains "~"
                            ' would not split back into the same pair.
                            keys5 = DropDownInputBox1("Select the correct product variations from the drop-down menu below:", list)
                        End If
                        ' array1 slots used per entry: 0 description, 1 supply price, 2 class, 3
                        ' shipping per unit, 4 stock or variation quantity, 5 supplier, 6
                        ' special-order mark, 7 markup percent, 8 tax, 9 warranty percent, 10
                        ' tax2, 11 serial. This handler does not clear slots it does not set.
                        If dsc > 0 Then
                            ' With a discount the description reads e.g. "Widget | 10% Discount".
                            ' The tax-inclusive branch puts the discount text in front instead.
                            array1(0) = view.Row("itemdescription") & " | " & dsc & "% Discount"
                        Else
                            array1(0) = view.Row("itemdescription")
                        End If
                        If Not CType(view.Row("supplyprice"), Double) = 0 Then
                            array1(1) = view.Row("supplyprice")
                        Else
                            ' A zero supply price is stored as 0.0001, so the supply column
                            ' written to the sale never holds exactly 0.
                            array1(1) = 0.0001
                        End If
                        array1(2) = view.Row("Class")
                        array1(3) = view.Row("estimatedshipping")
                        array1(4) = view.Row("stock")
                        array1(7) = view.Row("markup")
                        If AddVariation = True And Not Trim(keys5) = "" Then
                            For Ctr As Short = 0 To CType(UBound(array2) - 1, Short)
                                If array2(Ctr, 0) = keys5 Then
                                    ' When a variation was picked, its own quantity replaces the
                                    ' item stock for the sufficiency test below. The low-stock
                                    ' messages still show the item's total stock.
                                    array1(4) = array2(Ctr, 1)
                                    Exit For
                                End If
                            Next
                        End If
                        array1(11) = ""
                        If view.Row("TrackSerial") Then
                            ' Text7 is converted to Integer with rounding, so a fractional
                            ' quantity such as 1.4 counts as one. Leaving here happens before any
                            ' stock change or sale row, and it leaves the code in Text1.
                            If CType(Text7.Text, Integer) > 1 Then
                                MsgBox("Since this item requires a Serial Number input by the cashier, in order for all of the unique serial numbers to be properly entered and recorded, it needs to be scanned in the manner of 'one item at a time', not by entering a multiple quantity in the 'qty' box and processing multiple items all at once with one scan or entry! Please process each such item, one at a time.", MsgBoxStyle.Critical, "Error")
                                Exit Sub
                            Else
                                ' The prompt repeats until something non-blank is entered.
                                ' Cancelling stores "none", which ends the loop and gives the
                                ' description "Serial#:none / ...". CnclChck is cleared so that
                                ' the next prompt is not read as cancelled.
                                Do While Trim(array1(11)) = ""
                                    array1(11) = Trim(UCase(inputbox1("Please Type or Scan the Serial Number of the product:", "")))
                                    If CnclChck = True Then
                                        array1(11) = "none"
                                        CnclChck = False
                                    End If
                                Loop
                            End If
                            If Not Trim(array1(11)) = "" Then
                                array1(0) = "Serial#:" & array1(11) & " / " & array1(0)
                            End If
                        End If
                        If view.Row("weighed") Then 'If this item is a weighed item, which requires the user, to put the scale into weight measuring mode
                            MsgBox("This item needs to be weighed!" & Chr(10) & "Please place it on the Weigh Scale and click ""OK"".", MsgBoxStyle.Information, "Weigh Item")
                            ' This must run before the quantity is read for the stock test and the
                            ' price, since both read Text7 after this point. The serial rule above
                            ' has already read Text7 before weighing.
                            Text7_DoubleClick(Text7, New System.EventArgs())
                        End If
                        ' This uses the item's stock and its lsan threshold, inclusive: with lsan
                        ' 5, a stock of 5 already alerts. It is only a message, and the sale goes
                        ' on.
                        If view.Row("lsa") And view.Row("stock") <= view.Row("lsan") Then 'LOW STOCK ALERT
                            MsgBox("Your stock is low for this item ! You have only " & view.Row("stock") & " qty. of this item left! Please go to the Low stock report to find out about other items you may be running low on!", MsgBoxStyle.Information, "LOW STOCK !")
                        End If
                        ' This is only a warning. The sale is refused below through scs, which
                        ' compares against the variation quantity when one was picked.
                        If Not view.Row("dtq") And view.Row("stock") < CType(Text7.Text, Single) Then      'Do not track quantity for this product and stock quantity is empty?
                            MsgBox("Your stock quantity is " & view.Row("stock") & " for this item!" & Chr(13) & Chr(10) & "Please go to " & Chr(34) & "Inventory" & Chr(34) & " and add quantity for" & Chr(13) & Chr(10) & "this item or mark it as " & Chr(34) & "Do not track quantity" & Chr(34) & "!", MsgBoxStyle.Information, "LOW STOCK !")
                        End If

                        'ITEM PICTURE/IMAGE
                        If view.Row("itempicture") <> "none" AndAlso FExists(view.Row("itempicture")) Then
                            If Image8.Image IsNot Nothing Then Image8.Image.Dispose()
                            Image8.Image = Image.FromFile(view.Row("itempicture"))
                            Image8.Visible = True
                        Else
                            If Not logo = "none" Then
                                If FExists(logo) Then
                                    Image8.Visible = True
                                    If Image8.Image IsNot Nothing Then Image8.Image.Dispose()
                                    Image8.Image = Image.FromFile(logo)
                                Else
                                    Image8.Visible = False
                                End If
                            Else
                                Image8.Visible = False
                            End If
                        End If
                        ' RowQty is the variation quantity when one was chosen, otherwise the item
                        ' stock.
                        Dim RowQty As Single = CType(array1(4), Single)
                        Dim TextQty As Single = CType(Text7.Text, Single)
                        ' Do-not-track items skip both the stock test and the stock update. scs is
                        ' set False, so the sale row is still added.
                        If view.Row("dtq") Then scs = False : GoTo SkipIt
                        ' When scs is True there is too little stock. The item still counts as
                        ' found and its tax is looked up, but no sale row is written and no total
                        ' changes. The only notice is the stock warning above.
                        If RowQty < TextQty Then                            'If the qty present is less than the qty to be sold, then..
                            scs = True                                      'Notify the code that you are exiting, by use of a boolean, used to skip running the rest of the code in the sub
                        Else
                            scs = False
                            Dim cmd4 As New SQLiteCommand("UPDATE Inventory SET  stock = @stock WHERE itemID = @itemID", cn)
                            ' The new stock is the value read above minus the quantity, e.g. 12 -
                            ' 3 writes 9. It is written before the sale row is inserted, so a
                            ' failure while adding the row leaves the stock already lowered.
                            cmd4.Parameters.AddWithValue("@stock", view.Row("stock") - CType(Text7.Text, Double))
                            cmd4.Parameters.AddWithValue("@itemID", view.Row("itemID"))
                            cmd4.ExecuteNonQuery()
                            If AddVariation = True And Not Trim(keys5) = "" Then
                                Dim variations(1) As String
                                ' Split returns a new array, which replaces the two-element one.
                                ' variations(1) exists only if the chosen key contains "~".
                                variations = Trim(keys5).Split("~")
                                ' Unlike the item stock, the variation quantity is lowered in SQL
                                ' relative to the stored value.
                                Dim cmd5 As New SQLiteCommand("UPDATE Matrix SET qty = qty - @qty WHERE itemID = @itemID and Variation1 = @Variation1 and Variation2 = @Variation2", cn)
                                cmd5.Parameters.AddWithValue("@qty", TextQty)
                                cmd5.Parameters.AddWithValue("@itemID", view.Row("itemID"))
                                cmd5.Parameters.AddWithValue("@Variation1", variations(0))
                                cmd5.Parameters.AddWithValue("@Variation2", variations(1))
                                cmd5.ExecuteNonQuery()
                            End If
                        End If
SkipIt:
                        array1(5) = view.Row("supplierid")                  'retrieve supplierID from the corresponding field
                        ' specialorder holds "SO" or a single space, never an empty string.
                        If view.Row("onorder") Then array1(6) = "SO" Else array1(6) = " " 'If the item is a special order mark it as SO, otherwise leave it blank
                        ItemFound = True                                    'The item was found in the inventory
                        ' This handler assigns AutoSale only when an item row is found.
                        ' ComputeAutoSale runs on it after the row is added.
                        AutoSale = view.Row("AutomatedSale").ToString
                    End If
                    reader.Close()
                    cn.Close()
                    If ItemFound = True Then
                        Call Module1.OpenMarkup()
                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                        cmd = New SQLiteCommand("SELECT * FROM Markup WHERE Class = @Class", cn)
                        ' Markup.Class is matched exactly against the upper-cased class, so only
                        ' classes stored in upper case find their row.
                        cmd.Parameters.AddWithValue("@Class", Trim(UCase(array1(2))))
                        cn.Open()
                        Dim reader5 As SQLiteDataReader = cmd.ExecuteReader()
                        dt = New DataTable(Module1.TableString)
                        dt.Load(reader5)
                        BindingSource1.DataSource = dt
                        view = CType(BindingSource1.Current, DataRowView)
                        ' If the class has no Markup row, array1(8), array1(9) and array1(10) are
                        ' not assigned here, and the tax, warranty and tax2 values already in them
                        ' are used.
                        If BindingSource1.Count > 0 Then
                            array1(8) = view.Row("tax")
                            array1(9) = view.Row("warranty")
                            array1(10) = view.Row("tax2")
                        End If
                        reader5.Close()
                        cn.Close()
                        If scs = False Then
                            Call Module1.OpenSalesGrid()                        'Open the SalesGrid to record the product being scanned in the database for sales
                            cn = New SQLiteConnection(Module1.SQLConnectionString)
                            cmd = New SQLiteCommand(Module1.SqlCommandString, cn)
                            cn.Open()
                            ' Worked example of the price steps: supply 10, qty 2, markup 50%,
                            ' discount 10%. Before tax 20, markup 10, discount (20 + 10) × 10% =
                            ' 3, line price 27. ProductPriceMarkup holds the discount amount. The
                            ' values are Single, and the result is rounded to Decimals1 places.
                            Dim ProductPriceBeforeTax As Single = (CType(array1(1), Double) * CType(Text7.Text, Double))
                            Dim ProductPriceMarkupPercent As Single = ((ProductPriceBeforeTax) * CType(array1(7), Double) / 100)
                            Dim ProductPriceMarkup As Single = ((ProductPriceBeforeTax + ProductPriceMarkupPercent) * dsc / 100)
                            Dim ProductPriceWTaxMarkupDscnt As Single = CType(FormatNumber(ProductPriceBeforeTax + ProductPriceMarkupPercent - ProductPriceMarkup, Decimals1), Single)
                            Dim warranty As Decimal
                            ' Warranty is on when Button10's fore colour is WhiteSmoke. The colour
                            ' is set back to White after every Enter, so it covers one entry only.
                            ' The amount is the warranty percent of the discounted line price,
                            ' e.g. 10% of 27.00 = 2.70.
                            If Button10.ForeColor = Color.WhiteSmoke Then
                                warranty = CType(FormatNumber(CType(FormatNumber(ProductPriceBeforeTax + ProductPriceMarkupPercent - ProductPriceMarkup, Decimals1), Double) * CType(array1(9), Double) / 100, Decimals1), Decimal)
                            Else
                                warranty = 0
                            End If
                            Dim shipping As Decimal
                            ' Shipping is on when Button11's fore colour is WhiteSmoke, and this
                            ' handler never resets that colour, so it stays on for later entries.
                            ' The amount is the per-unit estimated shipping times the quantity,
                            ' e.g. 1.50 × 2 = 3.00.
                            If Button11.ForeColor = Color.WhiteSmoke Then
                                shipping = CType(FormatNumber(CType(array1(3), Double) * CType(Text7.Text, Double), Decimals1), Decimal)
                            Else
                                shipping = 0
                            End If
                            ' While ImgChk3 is visible, both taxes are zeroed for this row, which
                            ' also sends its amount to the untaxed total below.
                            If ImgChk3.Visible = True Then
                                array1(8) = 0
                                array1(10) = 0
                            End If
                            Dim cmd4 As New SQLiteCommand("INSERT INTO " & Module1.TableString & " (itemno,Description,supply,price,qty,specialorder,warranty,Shipping,itemid,tax,tax2,MatrixVariations,Serial) " & _
                            "VALUES (@itemno,@Description,@supply,@price,@qty,@specialorder,@warranty,@Shipping,@itemid,@tax,@tax2,@MatrixVariations,@Serial)", cn)     'Make a record in the SalesGrid
                            ' itemno is k + 1. k rises only after a row is inserted, so refused
                            ' entries do not use up a number.
                            cmd4.Parameters.AddWithValue("@itemno", k + 1)
                            cmd4.Parameters.AddWithValue("@Description", array1(0))
                            cmd4.Parameters.AddWithValue("@supply", array1(1))
                            cmd4.Parameters.AddWithValue("@price", CType(FormatNumber(ProductPriceBeforeTax + ProductPriceMarkupPercent - ProductPriceMarkup, Decimals1), Double))
                            ' The quantity is stored as the text typed in Text7.
                            cmd4.Parameters.AddWithValue("@qty", Text7.Text)
                            cmd4.Parameters.AddWithValue("@specialorder", array1(6))
                            cmd4.Parameters.AddWithValue("@warranty", warranty)
                            cmd4.Parameters.AddWithValue("@Shipping", shipping)
                            cmd4.Parameters.AddWithValue("@itemid", Trim(UCase(Text1.Text)))
                            cmd4.Parameters.AddWithValue("@tax", array1(8))
                            cmd4.Parameters.AddWithValue("@tax2", array1(10))
                            ' For an item without variations this stores "none".
                            cmd4.Parameters.AddWithValue("@MatrixVariations", Trim(keys5))
                            cmd4.Parameters.AddWithValue("@Serial", array1(11))
                            cmd4.ExecuteNonQuery()
                            ' A row with both taxes at zero adds its price to Text3; any other row
                            ' goes to the taxed total t44 shown in Text4. Shipping and warranty
                            ' always go to Text3, and the tax groups read only the price column,
                            ' so neither is taxed here. Text3 is re-read from its own rounded text
                            ' on every entry.
                            If array1(8) = 0 And array1(10) = 0 Then
                                Text3.Text = FormatNumber(CType(Text3.Text, Double) + ProductPriceWTaxMarkupDscnt + Convert.ToDouble(shipping) + Convert.ToDouble(warranty), Decimals1)
                            Else
                                t44 += ProductPriceWTaxMarkupDscnt
                                Text4.Text = FormatNumber(t44, Decimals1)
                                Text3.Text = FormatNumber(CType(Text3.Text, Double) + Convert.ToDouble(shipping) + Convert.ToDouble(warranty), Decimals1)
                            End If
                            t3 = CType(Text3.Text, Single)
                            t4 = CType(Text4.Text, Single)
                            cn.Close()
                            Call Module1.OpenSalesGrid()                        'Open the SalesGrid
                            cn = New SQLiteConnection(Module1.SQLConnectionString)
                            cmd = New SQLiteCommand(Module1.SqlCommandString, cn)
                            ' COUNT(*) sizes array6 so that every row could form its own tax
                            ' group.
                            Dim cmd6 As New SQLiteCommand("SELECT COUNT(*) FROM " & Module1.TableString, cn)
                            cn.Open()
                            Dim reader2 As SQLiteDataReader = cmd.ExecuteReader()    'that will contain taxes on this item and price for each item, which shall be used next to calculate the correct taxes for each group of equal taxes per item
                            Dim RowCount As Integer = CType(cmd6.ExecuteScalar(), Integer)
                            If RowCount > 0 Then
                                i = 0
                                Dim dp As Boolean = False
                                ' With no rows, i stays 0, no group is formed and both tax totals
                                ' come out as zero.
                                array6 = New String(RowCount - 1, 2) {} 'Set the array size to dimension "rowcount - 1"
                                ' This groups the sale rows by their (tax, tax2) pair and sums
                                ' each group's price, so tax is rounded once per group rather than
                                ' once per row. E.g. rows (10,0,5.00), (10,0,3.00), (0,0,2.00)
                                ' give the groups (10,0,8.00) and (0,0,2.00). Prices are stored
                                ' already rounded to Decimals1 places.
                                While reader2.Read()
                                    If i = 0 Then                                           'if this is the first loop through then put in the array the tax of the first item
                                        array6(0, 0) = reader2("tax")
                                        array6(0, 1) = reader2("tax2")
                                        array6(0, 2) = FormatNumber(reader2("price"), Decimals1)
                                        i = i + 1
                                    Else                                                    'if this is not the first loop, then check if taxes present already exist stored in array
                                        For n As Int16 = i To 0 Step -1
                                            ' Tax rates are compared as trimmed text, not as
                                            ' numbers.
                                            If Trim(reader2("tax")) = Trim(array6(n, 0)) And Trim(reader2("tax2")) = Trim(array6(n, 1)) Then
                                                array6(n, 2) = FormatNumber(array6(n, 2) + reader2("price"), Decimals1)
                                                dp = True
                                            End If
                                        Next                                                  'if taxes are the same, just add the price of the current item to the existing tax price stored in the array!
                                        ' On a match, i is lowered here and raised again below, so
                                        ' the group count stays the same. Without a match, the
                                        ' pair takes slot i as a new group and the count grows by
                                        ' one.
                                        If dp = True Then
                                            i = i - 1
                                        Else
                                            array6(i, 0) = reader2("tax")
                                            array6(i, 1) = reader2("tax2")
                                            array6(i, 2) = FormatNumber(reader2("price"), Decimals1)
                                        End If
                                        dp = False
                                        i = i + 1
                                    End If
                                End While
                            End If
                            reader2.Close()
                            cn.Close()
                            t22 = 0
                            t88 = 0
                            ' Both taxes are percents of the same net group price, never
                            ' compounded, and each group is rounded separately. E.g. a group of
                            ' 8.00 at tax 10 adds 0.80 to t22.
                            For g As Int16 = 0 To CType(i - 1, Int16)               'With all the real tax net totals in, now do the calculation and compute the correct tax total for this table!
                                t22 += CType(FormatNumber(CType(array6(g, 2), Double) * CType(array6(g, 0), Double) / 100, Decimals1), Double)
                                t88 += CType(FormatNumber(CType(array6(g, 2), Double) * CType(array6(g, 1), Double) / 100, Decimals1), Double)
                            Next
                            Text2.Text = FormatNumber(t22, Decimals1)
                            Text8.Text = FormatNumber(t88, Decimals1)
                            t2 = CType(Text2.Text, Single)                          'Total of taxes
                            t8 = CType(Text8.Text, Single)
                            ' The grand total is both tax totals plus the untaxed total (with
                            ' shipping and warranty) and the taxed total.
                            Text5.Text = FormatNumber(t2 + t3 + t4 + t8, Decimals1)  'Grand total: tax totals added to the totals of the taxed and non taxed groups
                            'if Customer pole-display is not disabled..
                            If Not LCase(Trim(PolePORT)) = "none" Then
                                DescText = array1(0)
                                PriceText = FormatNumber(ProductPriceWTaxMarkupDscnt, Decimals1)
                                TotalText = "TOTAL:"
                                TotPriceText = Trim(Label11.Text) & " " & Trim(Text5.Text)
                                Pole_Clear_1()
                                Pole_Clear_2()
                                Pole_Item_Price_1()
                                Pole_Total_2()
                            End If
                            DataGridView1.Refresh()
                            ' k counts the rows inserted in this sale.
                            k = k + 1
                        End If
                    Else                                                        'Else
                        ' Reached only when no Inventory row matched the code.
                        Call Module1.OpenCoupons()                              'So if the item was not found with it's barcode in the inventory, instead lets make sure it's not a coupon
                        'first update inventory to create a coupon item there and then retry to enter the coupon into the salesgrid with this
                        'subroutine again
                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                        ' Coupon codes match regardless of case. If several coupons share a code,
                        ' the last row read supplies the values.
                        cmd = New SQLiteCommand("SELECT * FROM " & Module1.TableString & " WHERE upper(cpncode) = @cpncode", cn)
                        cmd.Parameters.AddWithValue("@cpncode", Trim(UCase(Text1.Text)))
                        cn.Open()
                        Dim reader3 As SQLiteDataReader = cmd.ExecuteReader()
                        While reader3.Read()                                    'loop through and get values..
                            ' The exact code "123456789012" is never taken as a coupon, even if
                            ' the table holds it. ItemFound then stays False and the code is
                            ' handled as an unknown item.
                            If Not Trim(Text1.Text) = "123456789012" Then      'first we get the coupon name AND PRICE
                                Cpnm = reader3("cpnname")
                                cpncod = reader3("cpncode")
                                prcs = reader3("pricedscnt")
                                pers = reader3("percentagedscnt")
                                ItemFound = True
                            End If
                        End While
                        reader3.Close()
                        cn.Close()
                        'and use it to call the restrictions, and check them.. 
                        If ItemFound = True Then
                            'Clear restrictions ONLY ONCE for a new coupon here..
                            ClassRestrictions = False
                            ' All five restriction kinds and their Cleared flags start False for
                            ' every coupon entry, so nothing carries over from an earlier coupon.
                            DateRestrictions = False
                            DayRestrictions = False
                            ItemRestrictions = False
                            TimeRestrictions = False
                            ClassRestrictionCleared = False
                            DateRestrictionCleared = False
                            DayRestrictionCleared = False
                            ItemRestrictionCleared = False
                            TimeRestrictionCleared = False
                            'Then recollect restrictions each time from database for any coupon number scan/entry!
                            ReDim ValidClass(0 To 0)
                            ReDim ValidDate(0 To 0)
                            ReDim ValidDay(0 To 0)
                            ReDim ValidItem(0 To 0)
                            ReDim ValidTime(0 To 0)
                            ReDim RungClass(0 To 0)
                            Erase AffectedItem
                            'Then compile restrictions to be checked
                            GetCouponRestrictions(Cpnm)
                            'Next check all restrictions to match current time/environment.. If none activated then simply skip this step
                            'If the restrictions satisfy, then proceed acting on the processed coupon, if not then simply quit!
                            CheckCouponRestrictions()
                            'Now check if there are no restrictions or cleared ones..
                            If ClassRestrictions = False Then ClassRestrictionCleared = True
                            ' A restriction kind the coupon does not use counts as cleared. The
                            ' checks below run class, date, day, item, then time. The first one
                            ' not cleared picks the message, and nothing is written in that case.
                            If DayRestrictions = False Then DayRestrictionCleared = True
                            If ItemRestrictions = False Then ItemRestrictionCleared = True
                            If TimeRestrictions = False Then TimeRestrictionCleared = True
                            If DateRestrictions = False Then DateRestrictionCleared = True
                            If ClassRestrictionCleared = True Then
                                If DateRestrictionCleared = True Then
                                    If DayRestrictionCleared = True Then
                                        If ItemRestrictionCleared = True Then
                                            If TimeRestrictionCleared = True Then
                                                ' A non-zero pricedscnt makes this a fixed-amount
                                                ' coupon, and percentagedscnt is then ignored. Only
                                                ' a zero pricedscnt leads to the percentage path.
                                                If Not prcs = 0 Then                                        'If this is a price discount coupon then update the section totals for the coupon and insert the record for percentage
                                                    ' The amount is forced negative so that the coupon
                                                    ' row lowers the total: 5 and -5 both become -5.
                                                    If prcs > 0 Then prcs = prcs * -1


                                                    Call Module1.OpenInventory()                                                                'Open the inventory, 
                                                    cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                    cn.Open()
                                                    ' One placeholder Inventory row with ItemID q2 is
                                                    ' reused for every coupon. It is updated if present
                                                    ' and inserted otherwise, and carries the coupon
                                                    ' amount as its supply price.
                                                    Dim cmd4 As New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplyprice = @supplyprice, itemdescription = @itemdescription, datesupplied = @datesupplied WHERE itemid = @itemid", cn)
                                                    cmd4.Parameters.AddWithValue("@supplyprice", CType(FormatNumber(prcs, Decimals1), Double))
                                                    cmd4.Parameters.AddWithValue("@itemdescription", "Coupon#: " & cpncod)
                                                    cmd4.Parameters.AddWithValue("@datesupplied", CType(Today.ToShortDateString, Date))
                                                    cmd4.Parameters.AddWithValue("@itemid", q2)
                                                    Dim affectedRows As Integer = cmd4.ExecuteNonQuery()        'Then run the command

                                                    If affectedRows > 0 Then AlreadyCprice = True       'If the coupon item already exists, no need to insert it
                                                    If AlreadyCprice = False Then
                                                        ' When inserted, the placeholder goes into class q3
                                                        ' and is marked do-not-track, so the recursive entry
                                                        ' skips the stock test.
                                                        Dim cmd7 As New SQLiteCommand("INSERT INTO " & Module1.TableString & " (ItemID,itemdescription,supplyprice,datesupplied,Class,dtq) " & _
                                                "VALUES (@ItemID,@itemdescription,@supplyprice,@datesupplied,@Class,@dtq)", cn) 'Make a record in the 'Inventory' for the coupon
                                                        cmd7.Parameters.AddWithValue("@ItemID", q2)
                                                        cmd7.Parameters.AddWithValue("@itemdescription", "Coupon#: " & cpncod)
                                                        cmd7.Parameters.AddWithValue("@supplyprice", CType(FormatNumber(prcs, Decimals1), Double))
                                                        cmd7.Parameters.AddWithValue("@datesupplied", CType(Today.ToShortDateString, Date))
                                                        cmd7.Parameters.AddWithValue("@Class", q3)          'Enter into COUPONS CLASS
                                                        cmd7.Parameters.AddWithValue("@dtq", 1)             'And set coupon as 'Do not track quantity'
                                                        cmd7.ExecuteNonQuery()
                                                    End If
                                                    cn.Close()


                                                    Call Module1.OpenMarkup()
                                                    cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                    cn.Open()
                                                    ' The q3 class gets zero tax and tax2 in Markup, so
                                                    ' the coupon row lands in the untaxed total. It
                                                    ' therefore does not lower the tax computed on the
                                                    ' other rows.
                                                    cmd = New SQLiteCommand("UPDATE " & Module1.TableString & " SET tax = @tax, tax2=@tax2 WHERE Class = @Class", cn)        'open the "Markup" table
                                                    cmd.Parameters.AddWithValue("@tax", 0)
                                                    cmd.Parameters.AddWithValue("@tax2", 0)
                                                    cmd.Parameters.AddWithValue("@Class", q3)
                                                    affectedRows = cmd.ExecuteNonQuery()
                                                    If affectedRows > 0 Then AlreadyClass = True
                                                    If AlreadyClass = False Then
                                                        Dim cmd9 As New SQLiteCommand("INSERT INTO " & Module1.TableString & " (Class,tax,tax2) " & _
                                                "VALUES (@Class,@tax,@tax2)", cn) 'Make a record in the Markup table if it was not already exist if not updated
                                                        cmd9.Parameters.AddWithValue("@Class", q3)
                                                        cmd9.Parameters.AddWithValue("@tax", 0)
                                                        cmd9.Parameters.AddWithValue("@tax2", 0)
                                                        cmd9.ExecuteNonQuery()
                                                    End If
                                                    cn.Close()

                                                    Call Module1.OpenSupplier()
                                                    cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                    cn.Open()
                                                    ' This makes sure a supplier with id NONE exists,
                                                    ' matched in any case. An existing one gets its web,
                                                    ' service and comments set to "none".
                                                    Dim cmd100 As New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplierweb = @supplierweb, supplierservice = @supplierservice, Comments = @Comments WHERE upper(supplierid) = @supplierid", cn)        'open the supplier table
                                                    cmd100.Parameters.AddWithValue("@supplierweb", "none")
                                                    cmd100.Parameters.AddWithValue("@supplierservice", "none")
                                                    cmd100.Parameters.AddWithValue("@Comments", "none")
                                                    cmd100.Parameters.AddWithValue("@supplierid", "NONE")
                                                    cmd100.Parameters.AddWithValue("@supplierweb2", "none")
                                                    cmd100.Parameters.AddWithValue("@supplierservice2", "none")
                                                    cmd100.Parameters.AddWithValue("@Comments2", "none")
                                                    affectedRows = cmd100.ExecuteNonQuery()
                                                    If affectedRows > 0 Then
                                                        AlreadySupNONE = True                                               'and if true, no need to run the insert sql command
                                                        isreader = True
                                                    End If
                                                    If AlreadySupNONE = False Then
                                                        Dim cmd8 = New SQLiteCommand("INSERT INTO " & Module1.TableString & " (supplierweb, supplierservice, Comments, supplierid) " & _
                                                        "VALUES (@supplierweb, @supplierservice, @Comments, @supplierid)", cn)     'Make a record in the database for the supplier
                                                        cmd8.Parameters.AddWithValue("@supplierweb", "none")
                                                        cmd8.Parameters.AddWithValue("@supplierservice", "none")
                                                        cmd8.Parameters.AddWithValue("@Comments", "none")
                                                        cmd8.Parameters.AddWithValue("@supplierid", "NONE")
                                                        cmd8.ExecuteNonQuery()
                                                    End If
                                                    cn.Close()

                                                    'AND before updating the grid re-fill the cpnname's price into the inventory in case it was modified, etc. by the user,
                                                    'otherwise a discount would reflect up to date coupon values in the grid later on..
                                                    Module1.AutoComplete = False
                                                    Text1.Text = q2
                                                    ' Setting Text1 to q2 and sending Enter runs this
                                                    ' whole handler again for the placeholder item. The
                                                    ' normal item path adds a sale row at the coupon
                                                    ' amount, and the current discount percent and the
                                                    ' placeholder's markup are applied to that amount
                                                    ' too. The inner call ends by clearing Text1,
                                                    ' setting the quantity to 1 and resetting the
                                                    ' warranty button before control returns here.
                                                    Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
                                                    ' AutoComplete is restored only when
                                                    ' AutoCompleteSetting is True; otherwise it stays
                                                    ' off.
                                                    If AutoCompleteSetting = True Then Module1.AutoComplete = True
                                                    'Return the price back to '0'
                                                    Call Module1.OpenInventory()                                                                'Open the inventory 
                                                    cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                    cn.Open()
                                                    ' Once the row is added, the placeholder is set back
                                                    ' to price 0 with the "Coupon needs to be Scanned!"
                                                    ' text. Keying q2 directly therefore adds a line
                                                    ' whose supply price becomes 0.0001.
                                                    Dim cmd10 = New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplyprice = @supplyprice, itemdescription = @itemdescription WHERE itemid = @itemid", cn)
                                                    cmd10.Parameters.AddWithValue("@supplyprice", CType(FormatNumber(0, Decimals1), Double))
                                                    cmd10.Parameters.AddWithValue("@itemdescription", "Coupon needs to be Scanned!")
                                                    cmd10.Parameters.AddWithValue("@itemid", q2)
                                                    cmd10.ExecuteNonQuery()
                                                    cn.Close()

                                                Else
                                                    ' Percentage coupon path, reached only when
                                                    ' pricedscnt is zero.
                                                    Call Module1.OpenSalesGrid()                        'Otherwise if this is a percentual discount coupon..
                                                    cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                    cmd = New SQLiteCommand(Module1.SqlCommandString, cn)
                                                    cn.Open()
                                                    Dim reader7 As SQLiteDataReader = cmd.ExecuteReader()
                                                    Dim dt2 As New DataTable(Module1.TableString)    'Open the SalesGrid to check for an empty grid...
                                                    dt2.Load(reader7)
                                                    BindingSource1.DataSource = dt2
                                                    view = CType(BindingSource1.Current, DataRowView)
                                                    If BindingSource1.Count > 0 Then
                                                        EmptyGrid = False       'if there is an item then the grid is not empty
                                                    Else
                                                        EmptyGrid = True        'if this is an empty grid
                                                    End If
                                                    reader7.Close()
                                                    cn.Close()
                                                    ' A percentage coupon needs at least one sale row,
                                                    ' since its amount is a share of what is already
                                                    ' rung up.
                                                    If EmptyGrid = False Then                                       'If the grid is not empty, you can proceed with discounting the sales grid items..

                                                        Call Module1.OpenInventory()                                                                'Open the inventory, 
                                                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                        cn.Open()
                                                        ' With no AffectedItem list, the base is the grand
                                                        ' total less both tax totals, e.g. 53.00 - 0.50 -
                                                        ' 2.50 = 50.00. In either tax mode this leaves the
                                                        ' amount without tax, but it includes shipping and
                                                        ' warranty because they sit in Text3. Otherwise the
                                                        ' base is the sum of the Price cells of the grid
                                                        ' rows whose indexes AffectedItem holds, starting
                                                        ' from zero on each call.
                                                        If AffectedItem Is Nothing Then
                                                            sction = CType(FormatNumber(CType(Text5.Text, Double) - CType(Text8.Text, Double) - CType(Text2.Text, Double), Decimals1), Double)        'RE-calculate the Section Total..
                                                        Else
                                                            For f As Short = 0 To CType(UBound(AffectedItem), Short)      'add up all the individual prices of those items which where affected by this coupon percentual discount
                                                                ' price holds a grid row index here, not an amount.
                                                                price = AffectedItem(f)
                                                                sction += DataGridView1.Item("price", price).Value
                                                            Next
                                                        End If
                                                        Dim cmd4 As New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplyprice = @supplyprice, itemdescription = @itemdescription, datesupplied = @datesupplied WHERE itemid = @itemid", cn)
                                                        ' The coupon amount is minus pers percent of the
                                                        ' base, e.g. 10% of 50.00 gives -5.00. The
                                                        ' description shows pers formatted to Decimals1
                                                        ' places.
                                                        cmd4.Parameters.AddWithValue("@supplyprice", -CType(FormatNumber(sction * pers / 100, Decimals1), Double))
                                                        cmd4.Parameters.AddWithValue("@itemdescription", "-" & FormatNumber(pers, Decimals1) & "% Discount, Coupon#: " & cpncod)
                                                        cmd4.Parameters.AddWithValue("@datesupplied", CType(Today.ToShortDateString, Date))
                                                        cmd4.Parameters.AddWithValue("@itemid", q2)
                                                        Dim affectedRows As Integer = cmd4.ExecuteNonQuery()        'Then run the command

                                                        If affectedRows > 0 Then AlreadyCprice = True       'If the coupon item already exists, no need to insert it
                                                        If AlreadyCprice = False Then
                                                            Dim cmd7 As New SQLiteCommand("INSERT INTO " & Module1.TableString & " (itemid, itemdescription, supplyprice, datesupplied, Class, dtq) " & _
                                                 "VALUES (@itemid, @itemdescription, @supplyprice, @datesupplied, @Class, @dtq)", cn)     'If not then make a new record
                                                            cmd7.Parameters.AddWithValue("@itemid", q2)
                                                            cmd7.Parameters.AddWithValue("@itemdescription", "-" & FormatNumber(pers, Decimals1) & "% Discount, Coupon#: " & cpncod)
                                                            cmd7.Parameters.AddWithValue("@supplyprice", -CType(FormatNumber(sction * pers / 100, Decimals1), Double))
                                                            cmd7.Parameters.AddWithValue("@datesupplied", CType(Today.ToShortDateString, Date))
                                                            cmd7.Parameters.AddWithValue("@Class", q3)          'Enter into COUPONS CLASS
                                                            cmd7.Parameters.AddWithValue("@dtq", 1)             'And set coupon as 'Do not track quantity'
                                                            cmd7.ExecuteNonQuery()
                                                        End If
                                                        cn.Close()

                                                        Call Module1.OpenMarkup()
                                                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                        cn.Open()
                                                        cmd4 = New SQLiteCommand("UPDATE " & Module1.TableString & " SET tax = @tax, tax2 = @tax2 WHERE Class = @Class", cn)        'open the "Markup" table
                                                        cmd4.Parameters.AddWithValue("@tax", 0)
                                                        cmd4.Parameters.AddWithValue("@tax2", 0)
                                                        cmd4.Parameters.AddWithValue("@Class", q3)
                                                        affectedRows = cmd4.ExecuteNonQuery()
                                                        If affectedRows > 0 Then AlreadyClass = True
                                                        If AlreadyClass = False Then
                                                            Dim cmd9 As New SQLiteCommand("INSERT INTO " & Module1.TableString & " (Class, tax, tax2) " & _
                                                    "VALUES (@Class, @tax, @tax2)", cn) 'Make a record in the Markup table if it was not already exist if not updated
                                                            cmd9.Parameters.AddWithValue("@Class", q3)
                                                            cmd9.Parameters.AddWithValue("@tax", 0)
                                                            cmd9.Parameters.AddWithValue("@tax2", 0)
                                                            cmd9.ExecuteNonQuery()
                                                        End If
                                                        cn.Close()

                                                        Call Module1.OpenSupplier()
                                                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                        cn.Open()
                                                        cmd4 = New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplierweb = @supplierweb, supplierservice = @supplierservice, Comments = @Comments WHERE upper(supplierid) = @supplierid", cn)        'open the supplier table
                                                        cmd4.Parameters.AddWithValue("@supplierweb", "none")
                                                        cmd4.Parameters.AddWithValue("@supplierservice", "none")
                                                        cmd4.Parameters.AddWithValue("@Comments", "none")
                                                        cmd4.Parameters.AddWithValue("@supplierid", "NONE")
                                                        cmd4.Parameters.AddWithValue("@supplierweb2", "none")
                                                        cmd4.Parameters.AddWithValue("@supplierservice2", "none")
                                                        cmd4.Parameters.AddWithValue("@Comments2", "none")
                                                        affectedRows = cmd4.ExecuteNonQuery()
                                                        If affectedRows > 0 Then
                                                            AlreadySupNONE = True      'and if true, no need to run the insert sql command
                                                            isreader = True
                                                        End If
                                                        If AlreadySupNONE = False Then
                                                            ' On this path, a missing supplier NONE is inserted
                                                            ' with only its id.
                                                            Dim cmd8 = New SQLiteCommand("INSERT INTO " & Module1.TableString & " (supplierid) " & _
                                                        "VALUES (@supplierid)", cn)     'Make a record in the database for the supplier
                                                            cmd8.Parameters.AddWithValue("@supplierid", "NONE")
                                                            cmd8.ExecuteNonQuery()
                                                        End If
                                                        cn.Close()

                                                        'AND before updating the grid re-fill the cpnname's price into the inventory in case it was modified, etc. by the user,
                                                        'otherwise a discount would reflect up to date coupon values in the grid later on..
                                                        Module1.AutoComplete = False
                                                        Text1.Text = q2
                                                        ' As in the fixed-amount path, this adds the coupon
                                                        ' row through the normal item path, and the
                                                        ' placeholder is reset afterwards.
                                                        Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
                                                        If AutoCompleteSetting = True Then Module1.AutoComplete = True
                                                        'Return the price to '0'
                                                        Call Module1.OpenInventory()                     'Open the inventory, 
                                                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                        cmd = New SQLiteCommand(Module1.SqlCommandString, cn)
                                                        cn.Open()
                                                        Dim reader8 As SQLiteDataReader = cmd.ExecuteReader()
                                                        Dim dt3 As New DataTable(Module1.TableString)
                                                        dt3.Load(reader8)
                                                        BindingSource1.DataSource = dt3
                                                        view = CType(BindingSource1.Current, DataRowView)
                                                        Dim cmd10 = New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplyprice = @supplyprice, itemdescription = @itemdescription WHERE itemid = @itemid", cn)
                                                        cmd10.Parameters.AddWithValue("@supplyprice", CType(FormatNumber(0, Decimals1), Double))
                                                        cmd10.Parameters.AddWithValue("@itemdescription", "Coupon needs to be Scanned!")
                                                        cmd10.Parameters.AddWithValue("@itemid", q2)
                                                        cmd10.ExecuteNonQuery()
                                                        reader8.Close()
                                                        cn.Close()

                                                    Else
                                                        ' Nothing is written when the sale is empty.
                                                        MsgBox(Trim(Text1.Text) & " is a coupon number. The sales ticket is empty, there are no products/services entered to discount!", MsgBoxStyle.Critical, "Error")
                                                    End If
                                                End If
                                            Else
                                                MsgBox("This coupon cannot be used in this instance because of time restrictions!", MsgBoxStyle.Critical, "Error")
                                            End If
                                        Else
                                            MsgBox("This coupon cannot be used in this instance. The coupon requires certain item(s) to be rung up in order to use it!", MsgBoxStyle.Critical, "Error")
                                        End If
                                    Else
                                        MsgBox("This coupon cannot be used in this instance because of ""day of week"" restrictions!", MsgBoxStyle.Critical, "Error")
                                    End If
                                Else
                                    MsgBox("This coupon cannot be used in this instance because of date restrictions!", MsgBoxStyle.Critical, "Error")
                                End If
                            Else
                                MsgBox("This coupon cannot be used in this instance. The coupon requires certain item(s) that belong to certain class(es) to be rung up in order to use it!", MsgBoxStyle.Critical, "Error")
                            End If
                        Else
                            'If someone tries to enter an unsupported but existing coupon number into the program that has been
                            'removed from the coupons list or records, dont continue further, this is just
                            'to prevent errors and not proceed with trying to implement making a correct sales entry for this nonexisting item
                            'and ask if wants to insert this item/coupon nubmer into inventory:
                            If msgboxYN(q1, "Yes", "No", False) = "vbYes" Then
                                ' Reached only after a Yes. The current login is accepted if an
                                ' Employee row with that EmpPass has pass10 = 1, or if it equals
                                ' managerpass in SetupNT.
                                Call Module1.OpenEmployee()              'open/close access to the Employee Table
                                result = False                            'Result is used as a boolean (false by default)
                                cn = New SQLiteConnection(Module1.SQLConnectionString) 'open the connection string
                                cmd = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass =@EmpPass and pass10 = @pass10", cn) 'Fetch data
                                cmd.Parameters.AddWithValue("@EmpPass", LogIn)   'Employee pass is equal to the current logged person
                                cmd.Parameters.AddWithValue("@pass10", 1)    'And check if that employee has access to "open/close"
                                cn.Open()                                 'Result = True if "pass10" has the value of 1 only for the employee who is currently logged in..
                                Dim reader6 As SQLiteDataReader = cmd.ExecuteReader()
                                dt = New DataTable(Module1.TableString)
                                dt.Load(reader6)
                                BindingSource1.DataSource = dt
                                view = CType(BindingSource1.Current, DataRowView)
                                If BindingSource1.Count > 0 Then
                                    result = True
                                End If                                    'Result returns as True if the employee is allowed to open/close if not returns as False
                                reader6.Close()
                                cn.Close()
                                Call Module1.OpenSetupNT()
                                cn = New SQLiteConnection(Module1.SQLConnectionString)
                                cmd = New SQLiteCommand(Module1.SqlCommandString, cn)
                                cn.Open()
                                Dim reader2 As SQLiteDataReader = cmd.ExecuteReader()
                                Dim dt2 As New DataTable(Module1.TableString)
                                dt2.Load(reader2)
                                BindingSource1.DataSource = dt2
                                view = CType(BindingSource1.Current, DataRowView)
                                ' Only the first SetupNT row is compared.
                                If view.Row("managerpass") = LogIn Then result = True
                                reader2.Close()
                                cn.Close()
                                If result = True Then
                                    ' Form2's default instance receives the code as typed, not
                                    ' upper-cased, with focus on its Text2. Show does not wait for
                                    ' that form to close.
                                    Dim form As Form2 = Form2
                                    Module1.AutoComplete = False
                                    form.Text1.Text = Text1.Text            'First pass in the value of text1 if manager wants to insert a new item into inventory
                                    form.Show()
                                    form.Activate()
                                    form.Text2.Focus()
                                    If AutoCompleteSetting = True Then Module1.AutoComplete = True
                                Else
                                    MsgBox("Access Denied!", MsgBoxStyle.Critical, "Error")
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Tax-inclusive counterpart of the lookup above. It uses the same case rule,
                    ' variation handling, serial and weighing steps and stock test.
                    Call Module1.OpenInventory()                                'Open the inventory, 
                    Dim cn As New SQLiteConnection(Module1.SQLConnectionString)
                    Dim cmd As New SQLiteCommand("SELECT * FROM Inventory WHERE ItemID = @Text1", cn)
                    cmd.Parameters.AddWithValue("@Text1", Trim(UCase(Text1.Text)))
                    Dim cmd2 As New SQLiteCommand("SELECT COUNT(*) FROM Matrix WHERE upper(itemid) = @Text1", cn)
                    cmd2.Parameters.AddWithValue("@Text1", Trim(UCase(Text1.Text)))
                    Dim cmd3 As New SQLiteCommand("SELECT * FROM Matrix WHERE upper(itemid) = @Text1", cn)
                    cmd3.Parameters.AddWithValue("@Text1", Trim(UCase(Text1.Text)))
                    cn.Open()
                    Dim reader As SQLiteDataReader = cmd.ExecuteReader()
                    Dim dt As New DataTable(Module1.TableString)
                    dt.Load(reader)
                    BindingSource1.DataSource = dt                          'get results
                    Dim view As DataRowView = CType(BindingSource1.Current, DataRowView)
                    If BindingSource1.Count > 0 Then
                        Dim DoesMatrixItemExist As Boolean = view.Row("MatrixItem")
                        If DoesMatrixItemExist = True Then
                            AddVariation = True
                            Dim RowCount As Integer = CType(cmd2.ExecuteScalar(), Integer)
                            array2 = New String(RowCount, 1) {}
                            Dim reader2 As SQLiteDataReader = cmd3.ExecuteReader()
                            m = 0
                            While reader2.Read()
                                array2(m, 0) = reader2("Variation1") & "~" & reader2("Variation2")
                                array2(m, 1) = reader2("Qty")
                                m += 1
                                hasMatrixItems = True
                            End While
                            reader2.Close()
                        End If

                        If AddVariation = True And hasMatrixItems = True Then
                            Dim list(m - 1) As String
                            For Ctr As Short = 0 To CType(UBound(array2) - 1, Short)
                                list(Ctr) = array2(Ctr, 0)
                            Next
                            keys5 = DropDownInputBox1("Select the correct product variations from the drop-down menu below:", list)
                        End If
                        If dsc > 0 Then
                            ' With a discount, the text goes in front here, e.g. "10% Discount |
                            ' Widget".
                            array1(0) = dsc & "% Discount | " & view.Row("itemdescription")
                        Else
                            array1(0) = view.Row("itemdescription")
                        End If
                        If Not CType(view.Row("supplyprice"), Double) = 0 Then
                            array1(1) = view.Row("supplyprice")
                        Else
                            ' As above, a zero supply price is stored as 0.0001.
                            array1(1) = 0.0001
                        End If
                        array1(2) = view.Row("Class")
                        array1(3) = view.Row("estimatedshipping")
                        array1(4) = view.Row("stock")
                        array1(7) = view.Row("markup")
                        If AddVariation = True And Not Trim(keys5) = "" Then
                            For Ctr As Short = 0 To CType(UBound(array2) - 1, Short)
                                If array2(Ctr, 0) = keys5 Then
                                    array1(4) = array2(Ctr, 1)
                                    Exit For
                                End If
                            Next
                        End If
                        array1(11) = ""
                        If view.Row("TrackSerial") Then
                            If CType(Text7.Text, Integer) > 1 Then
                                MsgBox("Since this item requires a Serial Number input by the cashier, in order for all of the unique serial numbers to be properly entered and recorded, it needs to be scanned in the manner of 'one item at a time', not by entering a multiple quantity in the 'qty' box and processing multiple items all at once with one scan or entry! Please process each such item, one at a time.", MsgBoxStyle.Critical, "Error")
                                Exit Sub
                            Else
                                ' The serial prompt repeats until non-blank; cancelling stores
                                ' "none".
                                Do While Trim(array1(11)) = ""
                                    array1(11) = Trim(UCase(inputbox1("Please Type or Scan the Serial Number of the product:", "")))
                                    If CnclChck = True Then
                                        array1(11) = "none"
                                        CnclChck = False
                                    End If
                                Loop
                            End If
                            If Not Trim(array1(11)) = "" Then
                                array1(0) = "Serial#:" & array1(11) & " / " & array1(0)
                            End If
                        End If
                        If view.Row("weighed") Then 'If this item is a weighed item, which requires the user, to put the scale into weight measuring mode
                            MsgBox("This item needs to be weighed!" & Chr(10) & "Please place it on the Weigh Scale and click ""OK"".", MsgBoxStyle.Information, "Weigh Item")
                            ' This must run before Text7 is read for the stock test and the price
                            ' below.
                            Text7_DoubleClick(Text7, New System.EventArgs())
                        End If
                        If view.Row("lsa") And view.Row("stock") <= view.Row("lsan") Then 'LOW STOCK ALERT
                            MsgBox("Your stock is low for this item ! You have only " & view.Row("stock") & " qty. of this item left! Please go to the Low stock report to find out about other items you may be running low on!", MsgBoxStyle.Information, "LOW STOCK !")
                        End If
                        If Not view.Row("dtq") And view.Row("stock") < CType(Text7.Text, Single) Then      'Do not track quantity for this product and stock quantity is empty?
                            MsgBox("Your stock quantity is " & view.Row("stock") & " for this item!" & Chr(13) & Chr(10) & "Please go to " & Chr(34) & "Inventory" & Chr(34) & " and add quantity for" & Chr(13) & Chr(10) & "this item or mark it as " & Chr(34) & "Do not track quantity" & Chr(34) & "!", MsgBoxStyle.Information, "LOW STOCK !")
                        End If

                        'ITEM PICTURE/IMAGE
                        If view.Row("itempicture") <> "none" And FExists(view.Row("itempicture")) Then
                            If Image8.Image IsNot Nothing Then Image8.Image.Dispose()
                            Image8.Image = Image.FromFile(view.Row("itempicture"))
                            Image8.Visible = True
                        Else
                            If Not logo = "none" And FExists(logo) Then
                                Image8.Visible = True
                                If Image8.Image IsNot Nothing Then Image8.Image.Dispose()
                                Image8.Image = Image.FromFile(logo)
                            Else
                                Image8.Visible = False
                            End If
                        End If
                        Dim RowQty As Single = CType(array1(4), Single)
                        Dim TextQty As Single = CType(Text7.Text, Single)
                        ' Do-not-track items skip the stock test and the update, and the sale row
                        ' is still added.
                        If view.Row("dtq") Then
                            scs = False
                        ElseIf RowQty < TextQty Then                        'If the qty present is less than the qty to be sold, then..
                            ' Too little stock: no sale row and no total change.
                            scs = True                                      'Notify the code that you are exiting, by use of a boolean, used to skip running the rest of the code in the sub
                        Else
                            scs = False
                            Dim cmd4 As New SQLiteCommand("UPDATE " & Module1.TableString & " SET stock = @stock WHERE itemid = @itemid", cn)
                            ' The stock written is the value read above minus the quantity, and it
                            ' is written before the sale row is added.
                            cmd4.Parameters.AddWithValue("@stock", view.Row("stock") - CType(Text7.Text, Double))
                            cmd4.Parameters.AddWithValue("@itemid", view.Row("itemid"))
                            cmd4.ExecuteNonQuery()
                            If AddVariation = True And Not Trim(keys5) = "" Then
                                Dim variations(1) As String
                                variations = Trim(keys5).Split("~")
                                Dim cmd5 As New SQLiteCommand("UPDATE Matrix SET qty = qty - @qty WHERE itemID = @itemID and Variation1 = @Variation1 and Variation2 = @Variation2", cn)
                                cmd5.Parameters.AddWithValue("@qty", TextQty)
                                cmd5.Parameters.AddWithValue("@itemID", view.Row("itemID"))
                                cmd5.Parameters.AddWithValue("@Variation1", variations(0))
                                cmd5.Parameters.AddWithValue("@Variation2", variations(1))
                                cmd5.ExecuteNonQuery()
                            End If
                        End If
                        array1(5) = view.Row("supplierid")                  'retrieve supplierID from the corresponding field
                        If view.Row("onorder") Then array1(6) = "SO" Else array1(6) = " " 'If the item is a special order mark it as SO, otherwise leave it blank
                        ItemFound = True                                    'The item was found in the inventory
                        AutoSale = view.Row("AutomatedSale").ToString
                    End If
                    reader.Close()
                    cn.Close()
                    If ItemFound = True Then
                        Call Module1.OpenMarkup()
                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                        cmd = New SQLiteCommand("SELECT * FROM Markup WHERE Class = @Class", cn)
                        cmd.Parameters.AddWithValue("@Class", Trim(UCase(array1(2))))
                        cn.Open()
                        Dim reader5 As SQLiteDataReader = cmd.ExecuteReader()
                        dt = New DataTable(Module1.TableString)
                        dt.Load(reader5)
                        BindingSource1.DataSource = dt
                        view = CType(BindingSource1.Current, DataRowView)
                        If BindingSource1.Count > 0 Then
                            array1(8) = view.Row("tax")
                            ' With no Markup row for the class, the tax, warranty and tax2 already
                            ' in array1 are used.
                            array1(9) = view.Row("warranty")
                            array1(10) = view.Row("tax2")
                        End If
                        reader5.Close()
                        cn.Close()
                        If scs = False Then
                            Call Module1.OpenSalesGrid()                        'Open the SalesGrid to record the product being scanned in the database for sales
                            cn = New SQLiteConnection(Module1.SQLConnectionString)
                            cmd = New SQLiteCommand(Module1.SqlCommandString, cn)
                            cn.Open()
                            Dim ProductPriceBeforeTax As Single = (CType(array1(1), Double) * CType(Text7.Text, Double))
                            Dim ProductPriceMarkupPercent As Single = ((ProductPriceBeforeTax) * CType(array1(7), Double) / 100)
                            Dim ProductPriceMarkup As Single = ((ProductPriceBeforeTax + ProductPriceMarkupPercent) * dsc / 100)
                            ' This rounded Single is what is stored as the row price and used for
                            ' warranty and the totals.
                            Dim ProductPriceWTaxMarkupDscnt As Single = CType(FormatNumber(ProductPriceBeforeTax + ProductPriceMarkupPercent - ProductPriceMarkup, Decimals1), Single)
                            Dim warranty As Decimal
                            If Button10.ForeColor = Color.WhiteSmoke Then
                                ' The warranty percent is taken of the rounded line price, e.g.
                                ' 10% of 27.00 = 2.70.
                                warranty = CType(FormatNumber(ProductPriceWTaxMarkupDscnt * CType(array1(9), Double) / 100, Decimals1), Decimal)
                            Else
                                warranty = 0
                            End If
                            Dim shipping As Decimal
                            If Button11.ForeColor = Color.WhiteSmoke Then
                                shipping = CType(FormatNumber(CType(array1(3), Double) * CType(Text7.Text, Double), Decimals1), Decimal)
                            Else
                                shipping = 0
                            End If
                            If ImgChk3.Visible = True Then
                                array1(8) = 0
                                array1(10) = 0
                            End If
                            Dim cmd4 As New SQLiteCommand("INSERT INTO " & Module1.TableString & " (itemno,Description,supply,price,qty,specialorder,warranty,Shipping,itemid,tax,tax2,MatrixVariations,Serial) " & _
                            "VALUES (@itemno,@Description,@supply,@price,@qty,@specialorder,@warranty,@Shipping,@itemid,@tax,@tax2,@MatrixVariations,@Serial)", cn)     'Make a record in the SalesGrid
                            cmd4.Parameters.AddWithValue("@itemno", k + 1)
                            cmd4.Parameters.AddWithValue("@Description", array1(0))
                            cmd4.Parameters.AddWithValue("@supply", array1(1))
                            cmd4.Parameters.AddWithValue("@price", ProductPriceWTaxMarkupDscnt)
                            cmd4.Parameters.AddWithValue("@qty", Text7.Text)
                            cmd4.Parameters.AddWithValue("@specialorder", array1(6))
                            cmd4.Parameters.AddWithValue("@warranty", warranty)
                            cmd4.Parameters.AddWithValue("@Shipping", shipping)
                            cmd4.Parameters.AddWithValue("@itemid", Trim(UCase(Text1.Text)))
                            cmd4.Parameters.AddWithValue("@tax", array1(8))
                            cmd4.Parameters.AddWithValue("@tax2", array1(10))
                            cmd4.Parameters.AddWithValue("@MatrixVariations", Trim(keys5))
                            cmd4.Parameters.AddWithValue("@Serial", array1(11))
                            cmd4.ExecuteNonQuery()
                            ' Rows with both taxes at zero go to Text3, the others to t44. Here
                            ' these prices already contain their tax.
                            If array1(8) = 0 And array1(10) = 0 Then
                                Text3.Text = FormatNumber(CType(Text3.Text, Double) + ProductPriceWTaxMarkupDscnt + Convert.ToDouble(shipping) + Convert.ToDouble(warranty), Decimals1)
                            Else
                                t44 += ProductPriceWTaxMarkupDscnt
                                Text4.Text = FormatNumber(t44, Decimals1)
                                Text3.Text = FormatNumber(CType(Text3.Text, Double) + Convert.ToDouble(shipping) + Convert.ToDouble(warranty), Decimals1)
                            End If
                            t3 = CType(Text3.Text, Single)
                            t4 = CType(Text4.Text, Single)
                            reader5.Close()
                            cn.Close()
                            ' The grid is refreshed here, before the taxes are recomputed, and
                            ' again after this handler's main work.
                            RefreshDataGridView()
                            Call Module1.OpenSalesGrid()                        'Open the SalesGrid
                            cn = New SQLiteConnection(Module1.SQLConnectionString)
                            cmd = New SQLiteCommand(Module1.SqlCommandString, cn)
                            Dim cmd6 As New SQLiteCommand("SELECT COUNT(*) FROM " & Module1.TableString, cn)
                            cn.Open()
                            Dim reader2 As SQLiteDataReader = cmd.ExecuteReader()    'that will contain taxes on this item and price for each item, which shall be used next to calculate the correct taxes for each group of equal taxes per item
                            Dim RowCount As Integer = CType(cmd6.ExecuteScalar(), Integer)
                            If RowCount > 0 Then
                                i = 0
                                Dim dp As Boolean = False
                                array6 = New String(RowCount - 1, 2) {} 'Set the array size to dimension "rowcount - 1"
                                ' Same grouping by (tax, tax2) pair as in the post-tax branch,
                                ' with one rounded sum per group.
                                While reader2.Read()
                                    If i = 0 Then                                           'if this is the first loop through then put in the array the tax of the first item
                                        array6(0, 0) = reader2("tax")
                                        array6(0, 1) = reader2("tax2")
                                        array6(0, 2) = FormatNumber(reader2("price"), Decimals1)
                                        i = i + 1
                                    Else                                                    'if this is not the first loop, then check if taxes present already exist stored in array
                                        For n As Int16 = i To 0 Step -1
                                            If Trim(reader2("tax")) = Trim(array6(n, 0)) And Trim(reader2("tax2")) = Trim(array6(n, 1)) Then
                                                array6(n, 2) = FormatNumber(array6(n, 2) + reader2("price"), Decimals1)
                                                dp = True
                                            End If
                                        Next                                                  'if taxes are the same, just add the price of the current item to the existing tax price stored in the array!
                                        If dp = True Then
                                            i = i - 1
                                        Else
                                            array6(i, 0) = reader2("tax")
                                            array6(i, 1) = reader2("tax2")
                                            array6(i, 2) = FormatNumber(reader2("price"), Decimals1)
                                        End If
                                        dp = False
                                        i = i + 1
                                    End If
                                End While
                            End If
                            reader2.Close()
                            cn.Close()
                            t22 = 0
                            t88 = 0
                            For g As Int16 = 0 To CType(i - 1, Int16)               'With all the real tax net totals in, now do the calculation and compute the correct tax total for this table!
                                ' With TaxCodependent, tax2 is charged on the price that already
                                ' includes tax. So tax2 is taken off first and tax from what
                                ' remains. E.g. 115.50 with tax 10 and tax2 5: 115.50 / 1.05 =
                                ' 110.00, so t88 gets 5.50 and t22 gets 110.00 - 100.00 = 10.00.
                                If TaxCodependent = True Then
                                    t88 += CType(FormatNumber(CType(array6(g, 2), Double) - (CType(array6(g, 2), Double) / (1 + (CType(array6(g, 1), Double) / 100))), Decimals1), Double)
                                    t22 += CType(FormatNumber(CType(array6(g, 2), Double) / (1 + (CType(array6(g, 1), Double) / 100)) - (CType(array6(g, 2), Double) / (1 + (CType(array6(g, 1), Double) / 100)) / (1 + (CType(array6(g, 0), Double) / 100))), Decimals1), Double)
                                Else

                                    ' Both rates apply to the same net amount here. E.g. 115.00
                                    ' with tax 10 and tax2 5: the net is 115.00 / 1.15 = 100.00,
                                    ' so t22 gets 10.00 and t88 gets 5.00. Each group is rounded
                                    ' on its own.
                                    t22 += CType(FormatNumber(CType(array6(g, 2), Double) / (1 + ((CType(array6(g, 0), Double) + CType(array6(g, 1), Double)) / 100)) * CType(array6(g, 0), Double) / 100, Decimals1), Double)
                                    t88 += CType(FormatNumber(CType(array6(g, 2), Double) / (1 + ((CType(array6(g, 0), Double) + CType(array6(g, 1), Double)) / 100)) * CType(array6(g, 1), Double) / 100, Decimals1), Double)

                                End If
                            Next
                            Text2.Text = FormatNumber(t22, Decimals1)
                            Text8.Text = FormatNumber(t88, Decimals1)
                            t2 = CType(Text2.Text, Single)                          'Total of taxes
                            t8 = CType(Text8.Text, Single)
                            ' Prices already include tax, so the grand total is just t3 + t4.
                            ' Text2 and Text8 only show the tax contained in it.
                            Text5.Text = FormatNumber(t3 + t4, Decimals1)  'Text3 is total value (by adding all tax groups and non tax groups together) without including x-consignments, t4 is the x-consign. totals
                            'if Customer pole-display is not disabled..
                            If Not LCase(Trim(PolePORT)) = "none" Then
                                DescText = array1(0)
                                PriceText = FormatNumber(ProductPriceWTaxMarkupDscnt, Decimals1)
                                TotalText = "TOTAL:"
                                TotPriceText = Trim(Label11.Text) & " " & Trim(Text5.Text)
                                Pole_Clear_1()
                                Pole_Clear_2()
                                Pole_Item_Price_1()
                                Pole_Total_2()
                            End If
                            DataGridView1.Refresh()
                            k = k + 1
                        End If
                    Else                                                        'Else
                        Call Module1.OpenCoupons()                              'So if the item was not found with it's barcode in the inventory, instead lets make sure it's not a coupon
                        'first update inventory to create a coupon item there and then retry to enter the coupon into the salesgrid with this
                        'subroutine again
                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                        cmd = New SQLiteCommand("SELECT * FROM " & Module1.TableString & " WHERE upper(cpncode) = @cpncode", cn)
                        cmd.Parameters.AddWithValue("@cpncode", Trim(UCase(Text1.Text)))
                        cn.Open()
                        Dim reader3 As SQLiteDataReader = cmd.ExecuteReader()
                        While reader3.Read()                                    'loop through and get values..
                            ' As above, this exact code is never taken as a coupon.
                            If Not Trim(Text1.Text) = "123456789012" Then      'first we get the coupon name AND PRICE
                                Cpnm = reader3("cpnname")
                                cpncod = reader3("cpncode")
                                prcs = reader3("pricedscnt")
                                pers = reader3("percentagedscnt")
                                ItemFound = True
                            End If
                        End While
                        reader3.Close()
                        cn.Close()
                        'and use it to call the restrictions, and check them.. 
                        If ItemFound = True Then
                            'Clear restrictions ONLY ONCE for a new coupon here..
                            ClassRestrictions = False
                            DateRestrictions = False
                            DayRestrictions = False
                            ItemRestrictions = False
                            TimeRestrictions = False
                            ClassRestrictionCleared = False
                            DateRestrictionCleared = False
                            DayRestrictionCleared = False
                            ItemRestrictionCleared = False
                            TimeRestrictionCleared = False
                            'Then recollect restrictions each time from database for any coupon number scan/entry!
                            ReDim ValidClass(0 To 0)
                            ReDim ValidDate(0 To 0)
                            ReDim ValidDay(0 To 0)
                            ReDim ValidItem(0 To 0)
                            ReDim ValidTime(0 To 0)
                            ReDim RungClass(0 To 0)
                            Erase AffectedItem
                            'Then compile restrictions to be checked
                            GetCouponRestrictions(Cpnm)
                            'Next check all restrictions to match current time/environment.. If none activated then simply skip this step
                            'If the restrictions satisfy, then proceed acting on the processed coupon, if not then simply quit!
                            CheckCouponRestrictions()
                            'Now check if there are no restrictions or cleared ones..
                            If ClassRestrictions = False Then ClassRestrictionCleared = True
                            If DayRestrictions = False Then DayRestrictionCleared = True
                            If ItemRestrictions = False Then ItemRestrictionCleared = True
                            If TimeRestrictions = False Then TimeRestrictionCleared = True
                            If DateRestrictions = False Then DateRestrictionCleared = True
                            If ClassRestrictionCleared = True Then
                                If DateRestrictionCleared = True Then
                                    If DayRestrictionCleared = True Then
                                        If ItemRestrictionCleared = True Then
                                            If TimeRestrictionCleared = True Then
                                                ' A non-zero pricedscnt means a fixed amount, forced
                                                ' negative; a zero one leads to the percentage path.
                                                If Not prcs = 0 Then                                        'If this is a price discount coupon then update the section totals for the coupon and insert the record for percentage
                                                    If prcs > 0 Then prcs = prcs * -1


                                                    Call Module1.OpenInventory()                                                                'Open the inventory, 
                                                    cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                    cn.Open()
                                                    Dim cmd4 As New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplyprice = @supplyprice, itemdescription = @itemdescription, datesupplied = @datesupplied WHERE itemid = @itemid", cn)
                                                    cmd4.Parameters.AddWithValue("@supplyprice", CType(FormatNumber(prcs, Decimals1), Double))
                                                    cmd4.Parameters.AddWithValue("@itemdescription", "Coupon#: " & cpncod)
                                                    cmd4.Parameters.AddWithValue("@datesupplied", CType(Today.ToShortDateString, Date))
                                                    cmd4.Parameters.AddWithValue("@itemid", q2)
                                                    Dim affectedRows As Integer = cmd4.ExecuteNonQuery()        'Then run the command

                                                    If affectedRows > 0 Then AlreadyCprice = True       'If the coupon item already exists, no need to insert it
                                                    If AlreadyCprice = False Then
                                                        Dim cmd7 As New SQLiteCommand("INSERT INTO " & Module1.TableString & " (ItemID,itemdescription,supplyprice,datesupplied,Class,dtq) " & _
                                                "VALUES (@ItemID,@itemdescription,@supplyprice,@datesupplied,@Class,@dtq)", cn) 'Make a record in the 'Inventory' for the coupon
                                                        cmd7.Parameters.AddWithValue("@ItemID", q2)
                                                        cmd7.Parameters.AddWithValue("@itemdescription", "Coupon#: " & cpncod)
                                                        cmd7.Parameters.AddWithValue("@supplyprice", CType(FormatNumber(prcs, Decimals1), Double))
                                                        cmd7.Parameters.AddWithValue("@datesupplied", CType(Today.ToShortDateString, Date))
                                                        cmd7.Parameters.AddWithValue("@Class", q3)          'Enter into COUPONS CLASS
                                                        cmd7.Parameters.AddWithValue("@dtq", 1)             'And set coupon as 'Do not track quantity'
                                                        cmd7.ExecuteNonQuery()
                                                    End If
                                                    cn.Close()


                                                    Call Module1.OpenMarkup()
                                                    cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                    cn.Open()
                                                    ' Zero rates for q3 keep the coupon row out of every
                                                    ' taxed group, in this mode as well.
                                                    cmd = New SQLiteCommand("UPDATE " & Module1.TableString & " SET tax = @tax, tax2=@tax2 WHERE Class = @Class", cn)        'open the "Markup" table
                                                    cmd.Parameters.AddWithValue("@tax", 0)
                                                    cmd.Parameters.AddWithValue("@tax2", 0)
                                                    cmd.Parameters.AddWithValue("@Class", q3)
                                                    affectedRows = cmd.ExecuteNonQuery()
                                                    If affectedRows > 0 Then AlreadyClass = True
                                                    If AlreadyClass = False Then
                                                        Dim cmd9 As New SQLiteCommand("INSERT INTO " & Module1.TableString & " (Class,tax,tax2) " & _
                                                "VALUES (@Class,@tax,@tax2)", cn) 'Make a record in the Markup table if it was not already exist if not updated
                                                        cmd9.Parameters.AddWithValue("@Class", q3)
                                                        cmd9.Parameters.AddWithValue("@tax", 0)
                                                        cmd9.Parameters.AddWithValue("@tax2", 0)
                                                        cmd9.ExecuteNonQuery()
                                                    End If
                                                    cn.Close()

                                                    Call Module1.OpenSupplier()
                                                    cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                    cn.Open()
                                                    Dim cmd100 As New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplierweb = @supplierweb, supplierservice = @supplierservice, Comments = @Comments WHERE upper(supplierid) = @supplierid", cn)        'open the supplier table
                                                    cmd100.Parameters.AddWithValue("@supplierweb", "none")
                                                    cmd100.Parameters.AddWithValue("@supplierservice", "none")
                                                    cmd100.Parameters.AddWithValue("@Comments", "none")
                                                    cmd100.Parameters.AddWithValue("@supplierid", "NONE")
                                                    cmd100.Parameters.AddWithValue("@supplierweb2", "none")
                                                    cmd100.Parameters.AddWithValue("@supplierservice2", "none")
                                                    cmd100.Parameters.AddWithValue("@Comments2", "none")
                                                    affectedRows = cmd100.ExecuteNonQuery()
                                                    If affectedRows > 0 Then
                                                        AlreadySupNONE = True                                               'and if true, no need to run the insert sql command
                                                        isreader = True
                                                    End If
                                                    If AlreadySupNONE = False Then
                                                        Dim cmd8 = New SQLiteCommand("INSERT INTO " & Module1.TableString & " (supplierweb, supplierservice, Comments, supplierid) " & _
                                                        "VALUES (@supplierweb, @supplierservice, @Comments, @supplierid)", cn)     'Make a record in the database for the supplier
                                                        cmd8.Parameters.AddWithValue("@supplierweb", "none")
                                                        cmd8.Parameters.AddWithValue("@supplierservice", "none")
                                                        cmd8.Parameters.AddWithValue("@Comments", "none")
                                                        cmd8.Parameters.AddWithValue("@supplierid", "NONE")
                                                        cmd8.ExecuteNonQuery()
                                                    End If
                                                    cn.Close()

                                                    'AND before updating the grid re-fill the cpnname's price into the inventory in case it was modified, etc. by the user,
                                                    'otherwise a discount would reflect up to date coupon values in the grid later on..
                                                    Module1.AutoComplete = False
                                                    Text1.Text = q2
                                                    ' This runs the tax-inclusive item path for the
                                                    ' placeholder, which adds the coupon row and then
                                                    ' clears Text1.
                                                    Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
                                                    If AutoCompleteSetting = True Then Module1.AutoComplete = True
                                                    'Return the price back to '0'
                                                    Call Module1.OpenInventory()                                                                'Open the inventory 
                                                    cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                    cn.Open()
                                                    ' The placeholder goes back to price 0 once its row
                                                    ' is added.
                                                    Dim cmd10 = New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplyprice = @supplyprice, itemdescription = @itemdescription WHERE itemid = @itemid", cn)
                                                    cmd10.Parameters.AddWithValue("@supplyprice", CType(FormatNumber(0, Decimals1), Double))
                                                    cmd10.Parameters.AddWithValue("@itemdescription", "Coupon needs to be Scanned!")
                                                    cmd10.Parameters.AddWithValue("@itemid", q2)
                                                    cmd10.ExecuteNonQuery()
                                                    cn.Close()

                                                Else
                                                    Call Module1.OpenSalesGrid()                        'Otherwise if this is a percentual discount coupon..
                                                    cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                    cmd = New SQLiteCommand(Module1.SqlCommandString, cn)
                                                    cn.Open()
                                                    Dim reader7 As SQLiteDataReader = cmd.ExecuteReader()
                                                    Dim dt2 As New DataTable(Module1.TableString)    'Open the SalesGrid to check for an empty grid...
                                                    dt2.Load(reader7)
                                                    BindingSource1.DataSource = dt2
                                                    view = CType(BindingSource1.Current, DataRowView)
                                                    If BindingSource1.Count > 0 Then
                                                        EmptyGrid = False       'if there is an item then the grid is not empty
                                                    Else
                                                        EmptyGrid = True        'if this is an empty grid
                                                    End If
                                                    reader7.Close()
                                                    cn.Close()
                                                    If EmptyGrid = False Then                                       'If the grid is not empty, you can proceed with discounting the sales grid items..

                                                        Call Module1.OpenInventory()                                                                'Open the inventory, 
                                                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                        cn.Open()
                                                        ' Same base as in the post-tax branch: the total
                                                        ' less the tax shown, so the amount without tax.
                                                        ' AffectedItem, when set, holds grid row indexes.
                                                        If AffectedItem Is Nothing Then
                                                            sction = CType(FormatNumber(CType(Text5.Text, Double) - CType(Text8.Text, Double) - CType(Text2.Text, Double), Decimals1), Double)        'RE-calculate the Section Total..
                                                        Else
                                                            For f As Short = 0 To CType(UBound(AffectedItem), Short)      'add up all the individual prices of those items which where affected by this coupon percentual discount
                                                                price = AffectedItem(f)
                                                                sction += DataGridView1.Item("price", price).Value
                                                            Next
                                                        End If
                                                        Dim cmd4 As New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplyprice = @supplyprice, itemdescription = @itemdescription, datesupplied = @datesupplied WHERE itemid = @itemid", cn)
                                                        cmd4.Parameters.AddWithValue("@supplyprice", -CType(FormatNumber(sction * pers / 100, Decimals1), Double))
                                                        cmd4.Parameters.AddWithValue("@itemdescription", "-" & FormatNumber(pers, Decimals1) & "% Discount, Coupon#: " & cpncod)
                                                        cmd4.Parameters.AddWithValue("@datesupplied", CType(Today.ToShortDateString, Date))
                                                        cmd4.Parameters.AddWithValue("@itemid", q2)
                                                        Dim affectedRows As Integer = cmd4.ExecuteNonQuery()        'Then run the command

                                                        If affectedRows > 0 Then AlreadyCprice = True       'If the coupon item already exists, no need to insert it
                                                        If AlreadyCprice = False Then
                                                            Dim cmd7 As New SQLiteCommand("INSERT INTO " & Module1.TableString & " (itemid, itemdescription, supplyprice, datesupplied, Class, dtq) " & _
                                                 "VALUES (@itemid, @itemdescription, @supplyprice, @datesupplied, @Class, @dtq)", cn)     'If not then make a new record
                                                            cmd7.Parameters.AddWithValue("@itemid", q2)
                                                            cmd7.Parameters.AddWithValue("@itemdescription", "-" & FormatNumber(pers, Decimals1) & "% Discount, Coupon#: " & cpncod)
                                                            cmd7.Parameters.AddWithValue("@supplyprice", -CType(FormatNumber(sction * pers / 100, Decimals1), Double))
                                                            cmd7.Parameters.AddWithValue("@datesupplied", CType(Today.ToShortDateString, Date))
                                                            cmd7.Parameters.AddWithValue("@Class", q3)          'Enter into COUPONS CLASS
                                                            cmd7.Parameters.AddWithValue("@dtq", 1)             'And set coupon as 'Do not track quantity'
                                                            cmd7.ExecuteNonQuery()
                                                        End If
                                                        cn.Close()

                                                        Call Module1.OpenMarkup()
                                                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                        cn.Open()
                                                        cmd4 = New SQLiteCommand("UPDATE " & Module1.TableString & " SET tax = @tax, tax2 = @tax2 WHERE Class = @Class", cn)        'open the "Markup" table
                                                        cmd4.Parameters.AddWithValue("@tax", 0)
                                                        cmd4.Parameters.AddWithValue("@tax2", 0)
                                                        cmd4.Parameters.AddWithValue("@Class", q3)
                                                        affectedRows = cmd4.ExecuteNonQuery()
                                                        If affectedRows > 0 Then AlreadyClass = True
                                                        If AlreadyClass = False Then
                                                            Dim cmd9 As New SQLiteCommand("INSERT INTO " & Module1.TableString & " (tax, tax2,Class) " & _
                                                    "VALUES ( @tax, @tax2,@Class)", cn) 'Make a record in the Markup table if it was not already exist if not updated
                                                            cmd9.Parameters.AddWithValue("@tax", 0)
                                                            cmd9.Parameters.AddWithValue("@tax2", 0)
                                                            cmd9.Parameters.AddWithValue("@Class", q3)
                                                            cmd9.ExecuteNonQuery()
                                                        End If
                                                        cn.Close()

                                                        Call Module1.OpenSupplier()
                                                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                        cn.Open()
                                                        cmd4 = New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplierweb = @supplierweb, supplierservice = @supplierservice, Comments = @Comments WHERE upper(supplierid) = @supplierid", cn)        'open the supplier table
                                                        cmd4.Parameters.AddWithValue("@supplierweb", "none")
                                                        cmd4.Parameters.AddWithValue("@supplierservice", "none")
                                                        cmd4.Parameters.AddWithValue("@Comments", "none")
                                                        cmd4.Parameters.AddWithValue("@supplierid", "NONE")
                                                        cmd4.Parameters.AddWithValue("@supplierweb2", "none")
                                                        cmd4.Parameters.AddWithValue("@supplierservice2", "none")
                                                        cmd4.Parameters.AddWithValue("@Comments2", "none")
                                                        affectedRows = cmd4.ExecuteNonQuery()
                                                        If affectedRows > 0 Then
                                                            AlreadySupNONE = True      'and if true, no need to run the insert sql command
                                                            isreader = True
                                                        End If
                                                        If AlreadySupNONE = False Then
                                                            Dim cmd8 = New SQLiteCommand("INSERT INTO " & Module1.TableString & " (supplierid) " & _
                                                        "VALUES (@supplierid)", cn)     'Make a record in the database for the supplier
                                                            cmd8.Parameters.AddWithValue("@supplierid", "NONE")
                                                            cmd8.ExecuteNonQuery()
                                                        End If
                                                        cn.Close()

                                                        'AND before updating the grid re-fill the cpnname's price into the inventory in case it was modified, etc. by the user,
                                                        'otherwise a discount would reflect up to date coupon values in the grid later on..
                                                        Module1.AutoComplete = False
                                                        Text1.Text = q2
                                                        ' The recursive entry adds the percentage coupon
                                                        ' row; the placeholder is reset to 0 afterwards.
                                                        Text1_KeyPress(Text1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
                                                        If AutoCompleteSetting = True Then Module1.AutoComplete = True
                                                        'Return the price to '0'
                                                        Call Module1.OpenInventory()                     'Open the inventory, 
                                                        cn = New SQLiteConnection(Module1.SQLConnectionString)
                                                        cmd = New SQLiteCommand(Module1.SqlCommandString, cn)
                                                        cn.Open()
                                                        Dim reader8 As SQLiteDataReader = cmd.ExecuteReader()
                                                        Dim dt3 As New DataTable(Module1.TableString)
                                                        dt3.Load(reader8)
                                                        BindingSource1.DataSource = dt3
                                                        view = CType(BindingSource1.Current, DataRowView)
                                                        Dim cmd10 = New SQLiteCommand("UPDATE " & Module1.TableString & " SET supplyprice = @supplyprice, itemdescription = @itemdescription WHERE itemid = @itemid", cn)
                                                        cmd10.Parameters.AddWithValue("@supplyprice", CType(FormatNumber(0, Decimals1), Double))
                                                        cmd10.Parameters.AddWithValue("@itemdescription", "Coupon needs to be Scanned!")
                                                        cmd10.Parameters.AddWithValue("@itemid", q2)
                                                        cmd10.ExecuteNonQuery()
                                                        reader8.Close()
                                                        cn.Close()

                                                    Else
                                                        MsgBox(Trim(Text1.Text) & " is a coupon number. The sales ticket is empty, there are no products/services entered to discount!", MsgBoxStyle.Critical, "Error")
                                                    End If
                                                End If
                                            Else
                                                MsgBox("This coupon cannot be used in this instance because of time restrictions!", MsgBoxStyle.Critical, "Error")
                                            End If
                                        Else
                                            MsgBox("This coupon cannot be used in this instance. The coupon requires certain item(s) to be rung up in order to use it!", MsgBoxStyle.Critical, "Error")
                                        End If
                                    Else
                                        MsgBox("This coupon cannot be used in this instance because of ""day of week"" restrictions!", MsgBoxStyle.Critical, "Error")
                                    End If
                                Else
                                    MsgBox("This coupon cannot be used in this instance because of date restrictions!", MsgBoxStyle.Critical, "Error")
                                End If
                            Else
                                MsgBox("This coupon cannot be used in this instance. The coupon requires certain item(s) that belong to certain class(es) to be rung up in order to use it!", MsgBoxStyle.Critical, "Error")
                            End If
                        Else
                            'If someone tries to enter an unsupported but existing coupon number into the program that has been
                            'removed from the coupons list or records, dont continue further, this is just
                            'to prevent errors and not proceed with trying to implement making a correct sales entry for this nonexisting item
                            'and ask if wants to insert this item/coupon nubmer into inventory:
                            If msgboxYN(q1, "Yes", "No", False) = "vbYes" Then
                                Call Module1.OpenEmployee()              'open/close access to the Employee Table
                                result = False                            'Result is used as a boolean (false by default)
                                cn = New SQLiteConnection(Module1.SQLConnectionString) 'open the connection string
                                cmd = New SQLiteCommand("SELECT * FROM Employee WHERE EmpPass =@EmpPass and pass10 = @pass10", cn) 'Fetch data
                                cmd.Parameters.AddWithValue("@EmpPass", LogIn)   'Employee pass is equal to the current logged person
                                cmd.Parameters.AddWithValue("@pass10", 1)    'And check if that employee has access to "open/close"
                                cn.Open()                                 'Result = True if "pass10" has the value of 1 only for the employee who is currently logged in..
                                Dim reader6 As SQLiteDataReader = cmd.ExecuteReader()
                                dt = New DataTable(Module1.TableString)
                                dt.Load(reader6)
                                BindingSource1.DataSource = dt
                                view = CType(BindingSource1.Current, DataRowView)
                                If BindingSource1.Count > 0 Then
                                    result = True
                                End If                                    'Result returns as True if the employee is allowed to open/close if not returns as False
                                reader6.Close()
                                cn.Close()
                                Call Module1.OpenSetupNT()
                                cn = New SQLiteConnection(Module1.SQLConnectionString)
                                cmd = New SQLiteCommand(Module1.SqlCommandString, cn)
                                cn.Open()
                                Dim reader2 As SQLiteDataReader = cmd.ExecuteReader()
                                Dim dt2 As New DataTable(Module1.TableString)
                                dt2.Load(reader2)
                                BindingSource1.DataSource = dt2
                                view = CType(BindingSource1.Current, DataRowView)
                                If view.Row("managerpass") = LogIn Then result = True
                                reader2.Close()
                                cn.Close()
                                If result = True Then
                                    Dim form As Form2 = Form2
                                    Module1.AutoComplete = False
                                    form.Text1.Text = Text1.Text            'First pass in the value of text1 if manager wants to insert a new item into inventory
                                    form.Show()
                                    form.Activate()
                                    form.Text2.Focus()
                                    If AutoCompleteSetting = True Then Module1.AutoComplete = True
                                Else
                                    MsgBox("Access Denied!", MsgBoxStyle.Critical, "Error")
                                End If
                            End If
                        End If
                    End If
                End If                    'END OF CHECK FOR POST-TAXES INSERTION
                ItemFound = False                                           'reset item found status here in case another coupon is entered, one after the other

                ' SaleItem takes Text1 as it is now. After a coupon, the recursive call has
                ' already emptied Text1, so SaleItem is blank in the outer call.
                SaleItem = Trim(UCase(Text1.Text))                          'Passing this item to sales Sub, so that we can use it to fill in the first price box automatically
                Text1.Text = ""              'Empty the box..
                Text7.Text = "1"              'Put 1 in qty
                ' Setting Button10 back to White turns warranty off for the next entry.
                Button10.ForeColor = Color.White
                Button10.BackgroundImage = PictureBox1.Image
                RefreshDataGridView()
                'Now to activate any item in the grid after the above code executes..
                If DataGridView1.RowCount > 0 Or DataGridView1.SelectedRows.Count > 0 Then DataGridView1.CurrentCell = _
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)

                ' ComputeAutoSale runs only when AutoSale holds something other than blank or
                ' "none".
                If Not Trim(AutoSale) = "" And Not Trim(AutoSale) = "none" Then
                    ComputeAutoSale()
                    'Now to activate any item in the grid after the above code executes..
                    If DataGridView1.RowCount > 0 Or DataGridView1.SelectedRows.Count > 0 Then DataGridView1.CurrentCell = _
                            DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0)
                End If
            End If
        Else                                                            'Otherwise if one of the conditions of autocomplete is met i.e. a negative number or no numbers entered or any text inside the qty box
            ' The message appears only when the quantity is at fault. An empty code with a valid
            ' quantity ends here without a message, and with a bad quantity the message shows for
            ' each key typed.
            If Not IsNumeric(Text7.Text) Or Trim(Text7.Text) = "" Or Microsoft.VisualBasic.Left(Trim(Text7.Text), 1) = "-" Then MsgBox("Make sure the quantity field has a positive numeric value entered!" & Chr(13) & "If using a Barcode scaner, make sure the cursor is in the ""Item #:"" field before scanning!", MsgBoxStyle.Critical, "POS Maid") 'then tell the user..
            'Then alert user that something needs to be fixed before proceeding..
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

#End Region
End Class
