' Tax and currency settings form: on load it fills a currency list, reads the stored choices from
' two setup tables, and shows them through paired option images. Each option is a pair of images,
' ImgOptN for "selected" and ImgUnOptN for "not selected", and the pairs 3/4, 5/6, 7/8 and 24/25
' work like radio groups. The ImgUnOpt click handlers also serve as setters, called from load and
' reset code to switch a group. Each database block first calls OpenSetup2 or OpenSetupNT and then
' uses the shared SQLConnectionString, SqlCommandString and TableString, so that call must come
' first. Saving writes every choice back, calls Form1.Button5_Click and restarts the application.
Option Strict Off
Option Explicit On
Imports System.Data.SQLite
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class Form56
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Runs when the currency box loses focus and snaps typed text onto a list entry. The match
	''' ignores case and outer spaces: " united kingdom - pounds - £ " becomes "United Kingdom -
	''' Pounds - £". Text that matches no entry is replaced with the US dollar entry, so the box
	''' never keeps free text after leaving.
	''' </summary>
	Private Sub Combo2_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.Leave
		Dim found As Boolean = False
		Dim i As Short
		' The loop does not stop at the first hit, so if several entries matched, the last one
		' would win; found only records that some entry matched.
		For i = 0 To Combo2.Items.Count - 1
			If UCase(Trim(Combo2.Items(i).ToString)) = UCase(Trim(Combo2.Text)) Then
				If Not Combo2.Items(i).ToString = Combo2.Text Then Combo2.Text = Combo2.Items(i).ToString
				found = True
			End If
		Next 
		If Not found Then Combo2.Text = "United States of America - Dollars - $"
	End Sub
	
    ''' <summary>
    ''' Back button: shifts itself down one pixel, pauses and moves back to give a pressed look,
    ''' then closes this form and brings Form1 forward.
    ''' </summary>
    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Button20.Top = Button20.Top + 1
        Pause(0.04)
        Button20.Top = Button20.Top - 1
        Me.Close()
        Form1.Show()
        Form1.Activate()
    End Sub

	''' <summary>
	''' Save button. It writes PostTaxInsertion to the table reached through OpenSetup2, then writes
	''' the tax and currency settings to the table reached through OpenSetupNT, and restarts the
	''' application so the new values are read again at startup.
	''' </summary>
	Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        Button18.Top = Button18.Top + 1
        Pause(0.04)
        Button18.Top = Button18.Top - 1

        ' Must run before the connection and command are built, because they read the shared
        ' connection, command and table strings at that moment.
        OpenSetup2()

        Dim cn1 As New SQLiteConnection(SQLConnectionString)

        ' Create the command
        Dim cmd1 As New SQLiteCommand(SqlCommandString, cn1)

        ' Open the database
        cn1.Open()

        ' The UPDATE has no WHERE clause, so every row of the table gets the same value.
        Try
        ' A visible ImgOpt4 means option 4 is selected; that maps to "1" in the table and True in
        ' the shared PostTaxInsertion flag. Form56_Load reads it back the same way.
        If ImgOpt4.Visible = True Then
            Dim upd1 As New SQLiteCommand("UPDATE " & TableString & " SET PostTaxInsertion = @PostTaxInsertion", cn1)
            upd1.Parameters.AddWithValue("@PostTaxInsertion", "1")
            upd1.ExecuteNonQuery()

            PostTaxInsertion = True
        Else
            Dim upd1 As New SQLiteCommand("UPDATE " & TableString & " SET PostTaxInsertion = @PostTaxInsertion", cn1)
            upd1.Parameters.AddWithValue("@PostTaxInsertion", "0")
            upd1.ExecuteNonQuery()

            PostTaxInsertion = False
        End If

        ' close connection
        Finally
            cn1.Close()
        End Try

        ' Moves the shared strings on to the second table before the next connection is built from
        ' them.
        OpenSetupNT()

        Dim cn As New SQLiteConnection(SQLConnectionString)


        ' Create the command
        Dim cmd As New SQLiteCommand(SqlCommandString, cn)

        ' Open the database
        cn.Open()

        ' The table is loaded only to read the current decimals value. DirectCast on
        ' BindingSource1.Current assumes the query returns at least one row; with none, Current is
        ' Nothing and drv.Row fails.
        Try
        ' Execute the command
        Dim r1 As SQLiteDataReader = cmd.ExecuteReader

        ' Using a DataTable
        Dim dt1 As DataTable = New DataTable(TableString)

        ' Load the table with the reader
        dt1.Load(r1)

        ' Bind the results to the BindingSource
        BindingSource1.DataSource = dt1

        ' Reference the current item as a DataRowView
        Dim drv As DataRowView = DirectCast(BindingSource1.Current, DataRowView)

        Dim cod As String
        ' TaxCodependent is "0" when option 7 is selected and "1" when option 8 is; on load, CBool
        ' turns "1" into True and selects option 8.
        If ImgOpt7.Visible = True Then
            cod = "0"
        Else
            cod = "1"
        End If

        Dim dec1 As Short
        ' Option 5 stores 2 decimals and option 6 stores 3; on load, a stored 2 selects option 5
        ' and any other value selects option 6.
        If ImgOpt5.Visible = True Then
            dec1 = CShort("2")
        Else
            dec1 = CShort("3")
        End If

        Dim tax11 As String
        Dim tax12 As String
        ' With option 25 (a single tax) only the first tax name is kept, and tax2 gets the text
        ' "none". Form56_Load checks for this exact text to tell one tax from two, so a second tax
        ' literally named "none" would read back as a single tax.
        If ImgOpt25.Visible = True Then
            tax11 = Trim(Text8.Text)
            tax12 = "none"
        Else
            tax11 = Trim(Text8.Text)
            tax12 = Trim(Text9.Text)
        End If

        ' Read before the UPDATE below runs, so Decimals1 gets the value stored before this save,
        ' not dec1.
        Decimals1 = CShort(drv.Row.Item("decimals"))

        ' Like the first update, this one has no WHERE clause and rewrites every row. The currency
        ' is stored as the full combo text, for example "Japan - Yen - ¥".
        Dim upd As New SQLiteCommand("UPDATE " & TableString & " SET TaxCodependent = @TaxCodependent, decimals = @decimals, tax1 = @tax1, tax2 = @tax2, Curency = @Curency", cn)

        upd.Parameters.AddWithValue("@TaxCodependent", cod)
        upd.Parameters.AddWithValue("@decimals", dec1)
        upd.Parameters.AddWithValue("@tax1", tax11)
        upd.Parameters.AddWithValue("@tax2", tax12)
        upd.Parameters.AddWithValue("@Curency", Combo2.Text)

        upd.ExecuteNonQuery()

        ' close connection
        r1.Close()
        Finally
            cn.Close()
        End Try

        ' Shown before the restart; both updates have already been committed by this point.
        MsgBox("Info updated succesfully!" & vbLf & "The software will restart now, in order for this change(s) to take effect.", MsgBoxStyle.Information, "Information")

        ' Form1's button handler is invoked directly with a Nothing sender before the restart, so
        ' any work it does happens while this form is still open.
        Form1.Button5_Click(Nothing, New System.EventArgs())

        Application.Restart()
    End Sub
	
	''' <summary>
	''' Reset button: puts every option group back to its default by calling the same handlers a
	''' click would. The order matters for layout. ImgUnOpt4_Click runs first and collapses the
	''' expanded frame if two taxes were selected; ImgUnOpt25_Click then finds option 4 selected and
	''' makes no further height change.
	''' </summary>
	Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Button19.Top = Button19.Top + 1
        Pause(0.04)
        Button19.Top = Button19.Top - 1

        ImgUnOpt4_Click(ImgUnOpt4, New System.EventArgs())
        ImgUnOpt5_Click(ImgUnOpt5, New System.EventArgs())
        ImgUnOpt25_Click(ImgUnOpt25, New System.EventArgs())
        ImgUnOpt7_Click(ImgUnOpt7, New System.EventArgs())

        ' Default tax names: one tax labelled "Tax", and the second hidden with the "none" marker
        ' that Save writes for a single tax.
        Text8.Text = "Tax"
        Text9.Text = "none"
        Text9.Visible = False
        Label25.Visible = False
        Combo2.Text = "United States of America - Dollars - $"
	End Sub

    ''' <summary>
    ''' Builds the list, then shows the saved settings. Every layout control below Frame10, and the
    ''' form itself, first move up by 960 twips, so the form starts in its collapsed layout. Later
    ''' calls to the option handlers expand it again only when option 3 and option 24 are both
    ''' selected.
    ''' </summary>
    Private Sub Form56_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' VB6 helpers convert pixels to twips and back. At 96 DPI a pixel is 15 twips, so 960
        ' twips is 64 pixels; the same 960 is added or removed in the option handlers.
        Frame10.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame10.Height) - 960)
        Frame1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame1.Top) - 960)
        Frame3.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame3.Top) - 960)
        Frame5.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame5.Top) - 960)
        Button20.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button20.Top) - 960)
        Button18.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button18.Top) - 960)
        Button19.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button19.Top) - 960)
        Button17.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button17.Top) - 960)
        Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 960)

        Dim i As Short

        ' Centring happens after the collapse so that the reduced height is used.
        CenterForm(Me)

        ' BeginUpdate and EndUpdate stop the box from redrawing for each of the many Add calls.
        ' Entries keep the "Country - Currency - Symbol" form that Button17 also builds, and the
        ' saved Curency value is matched against it exactly.
        Combo2.BeginUpdate()
        Combo2.Items.Add("Afghanistan - Afghanis - AFN")
        Combo2.Items.Add("Albania - Leke - Lek")
        Combo2.Items.Add("Argentina - Pesos - $")
        Combo2.Items.Add("Aruba - Guilders (also called Florins) - ƒ")
        Combo2.Items.Add("Australia - Dollars - $")
        Combo2.Items.Add("Azerbaijan - New Manats - AZN")
        Combo2.Items.Add("Bahamas - Dollars - $")
        Combo2.Items.Add("Barbados - Dollars - $")
        Combo2.Items.Add("Belarus - Rubles - p.")
        Combo2.Items.Add("Belgium - Euro - €")
        Combo2.Items.Add("Belize - Dollars - BZ$")
        Combo2.Items.Add("Bermuda - Dollars - $")
        Combo2.Items.Add("Bolivia - Bolivianos - $b")
        Combo2.Items.Add("Bosnia and Herzegovina - Convertible Marka - KM")
        Combo2.Items.Add("Botswana - Pulas - P")
        Combo2.Items.Add("Brazil - Reais - R$")
        Combo2.Items.Add("Britain (United Kingdom) - Pounds - £")
        Combo2.Items.Add("Brunei Darussalam - Dollars - $")
        Combo2.Items.Add("Bulgaria - Leva - BGN")
        Combo2.Items.Add("Cambodia - Riels - KHR")
        Combo2.Items.Add("Canada -  Dollars - $")
        Combo2.Items.Add("Cayman Islands - Dollars - $")
        Combo2.Items.Add("Chile - Pesos - $")
        Combo2.Items.Add("China - Renminbi - ¥")
        Combo2.Items.Add("Colombia - Pesos - $")
        Combo2.Items.Add("Costa Rica - Colón - ¢")
        Combo2.Items.Add("Croatia - Kuna - kn")
        Combo2.Items.Add("Cuba - Pesos - $")
        Combo2.Items.Add("Cyprus - Pounds - £")
        Combo2.Items.Add("Czech Republic - Koruna - Kc")
        Combo2.Items.Add("Denmark - Kroner - kr")
        Combo2.Items.Add("Dominican Republic - Pesos - RD$")
        Combo2.Items.Add("Egypt - Pounds - £")
        Combo2.Items.Add("El Salvador - Colones - $")
        Combo2.Items.Add("England (United Kingdom) - Pounds - £")
        Combo2.Items.Add("Estonia - Krooni - kr")
        Combo2.Items.Add("European Union - Euro - €")
        Combo2.Items.Add("Falkland Islands - Pounds - £")
        Combo2.Items.Add("Fiji - Dollars - $")
        Combo2.Items.Add("France - Euro - €")
        Combo2.Items.Add("Ghana - Cedis - GHC")
        Combo2.Items.Add("Gibraltar - Pounds - £")
        Combo2.Items.Add("Greece - Euro - €")
        Combo2.Items.Add("Guatemala - Quetzales - Q")
        Combo2.Items.Add("Guernsey - Pounds - £")
        Combo2.Items.Add("Guyana - Dollars - $")
        Combo2.Items.Add("Holland (Netherlands) - Euro - €")
        Combo2.Items.Add("Honduras - Lempiras - L")
        Combo2.Items.Add("Hong Kong - Dollars - HK$")
        Combo2.Items.Add("Hungary - Forint - Ft")
        Combo2.Items.Add("Iceland - Kronur - kr")
        Combo2.Items.Add("India - Rupees - Rs")
        Combo2.Items.Add("Indonesia - Rupiahs - Rp")
        Combo2.Items.Add("Iran - Rials - IRR")
        Combo2.Items.Add("Ireland - Euro - €")
        Combo2.Items.Add("Isle of Man - Pounds - £")
        Combo2.Items.Add("Israel - New Shekels - ILS")
        Combo2.Items.Add("Italy - Euro - €")
        Combo2.Items.Add("Jamaica - Dollars - J$")
        Combo2.Items.Add("Japan - Yen - ¥")
        Combo2.Items.Add("Jersey - Pounds - £")
        Combo2.Items.Add("Kazakhstan - Tenge - T")
        Combo2.Items.Add("Korea (North) - Won - W")
        Combo2.Items.Add("Korea (South) - Won - W")
        Combo2.Items.Add("Kyrgyzstan - Soms - KGS")
        Combo2.Items.Add("Laos - Kips - KN")
        Combo2.Items.Add("Latvia - Lati - Ls")
        Combo2.Items.Add("Lebanon - Pounds - £")
        Combo2.Items.Add("Liberia - Dollars - $")
        Combo2.Items.Add("Liechtenstein - Switzerland Francs - Fr")
        Combo2.Items.Add("Lithuania - Litai - Lt")
        Combo2.Items.Add("Luxembourg - Euro - €")
        Combo2.Items.Add("Macedonia - Denars - MKD")
        Combo2.Items.Add("Malaysia - Ringgits - RM")
        Combo2.Items.Add("Malta - Liri - Lm")
        Combo2.Items.Add("Mauritius - Rupees - Rs")
        Combo2.Items.Add("Mexico - Pesos - $")
        Combo2.Items.Add("Mongolia - Tugriks - MNT")
        Combo2.Items.Add("Mozambique - Meticals - MTn")
        Combo2.Items.Add("Namibia - Dollars - $")
        Combo2.Items.Add("Nepal - Rupees - Rs")
        Combo2.Items.Add("Netherlands Antilles - Guilders or Florins - ƒ")
        Combo2.Items.Add("New Zealand - Dollars - $")
        Combo2.Items.Add("Nicaragua - Cordobas - C$")
        Combo2.Items.Add("Nigeria - Nairas - NGN")
        Combo2.Items.Add("Norway - Krone - kr")
        Combo2.Items.Add("Oman - Rials - OMR")
        Combo2.Items.Add("Pakistan - Rupees - Rs")
        Combo2.Items.Add("Panama - Balboa - PAB")
        Combo2.Items.Add("Paraguay - Guarani - Gs")
        Combo2.Items.Add("Peru - Nuevos Soles - PEN")
        Combo2.Items.Add("Philippines - Pesos - Php")
        Combo2.Items.Add("Poland - Zlotych - PLN")
        Combo2.Items.Add("Qatar - Rials - QR")
        Combo2.Items.Add("Romania - Leu - L")
        Combo2.Items.Add("Russia -  Rubles - R")
        Combo2.Items.Add("Saint Helena - Pounds - £")
        Combo2.Items.Add("Saudi Arabia - Riyals - SR")
        Combo2.Items.Add("Serbia - Dinars - din")
        Combo2.Items.Add("Seychelles - Rupees - Rs")
        Combo2.Items.Add("Singapore - Dollars - $")
        Combo2.Items.Add("Slovakia - Koruna - Sk")
        Combo2.Items.Add("Slovenia - Euro - €")
        Combo2.Items.Add("Solomon Islands - Dollars - $")
        Combo2.Items.Add("Somalia - Shillings - S")
        Combo2.Items.Add("South Africa - Rand - R")
        Combo2.Items.Add("South Korea - Won - W")
        Combo2.Items.Add("Spain - Euro - €")
        Combo2.Items.Add("Sri Lanka - Rupees - Rs")
        Combo2.Items.Add("Suriname - Dollars - $")
        Combo2.Items.Add("Sweden - Kronor - kr")
        Combo2.Items.Add("Switzerland - Francs - Fr")
        Combo2.Items.Add("Syria - Pounds - £")
        Combo2.Items.Add("Taiwan - New Dollars - NT$")
        Combo2.Items.Add("Thailand - Baht - THB")
        Combo2.Items.Add("Trinidad and Tobago - Dollars - TT$")
        Combo2.Items.Add("Turkey - Liras - £")
        Combo2.Items.Add("Tuvalu - Dollars - $")
        Combo2.Items.Add("Ukraine - Hryvnia - UAH")
        Combo2.Items.Add("United Kingdom - Pounds - £")
        Combo2.Items.Add("United States of America - Dollars - $")
        Combo2.Items.Add("Uruguay - Pesos - $U")
        Combo2.Items.Add("Uzbekistan_Sums - UZS")
        Combo2.Items.Add("Venezuela - Bolivares - Bs")
        Combo2.Items.Add("Vietnam - Dong - VND")
        Combo2.Items.Add("Yemen - Rials - YER")
        Combo2.Items.Add("Zimbabwe - Zimbabwe Dollars - Z$")
        Combo2.Items.Add("Algeria - Dinar - DZD")
        Combo2.Items.Add("Angola  - Kwanza - AOA")
        Combo2.Items.Add("Anguilla - East Caribbean dollar - EC$")
        Combo2.Items.Add("Antigua and Barbuda - East Caribbean dollar - EC$")
        Combo2.Items.Add("Armenia - Dram - AMD")
        Combo2.Items.Add("Austria - European euro - €")
        Combo2.Items.Add("Bahrain - Dinar - BHD")
        Combo2.Items.Add("Bangladesh - Taka - BDT")
        Combo2.Items.Add("Benin - West African CFA franc - CFA")
        Combo2.Items.Add("Bhutan - Bhutanese ngultrum - Nu.")
        Combo2.Items.Add("Burkina Faso - West African CFA franc - CFA")
        Combo2.Items.Add("Burundi - Franc - FBu")
        Combo2.Items.Add("Cameroon - Central African CFA franc - CFA")
        Combo2.Items.Add("Cape Verde - Escudo - Esc")
        Combo2.Items.Add("Central African Republic - Central African CFA franc - CFA")
        Combo2.Items.Add("Chad - Central African CFA franc - CFA")
        Combo2.Items.Add("Comoros - Franc - KMF")
        Combo2.Items.Add("Congo - Central African CFA franc - CFA")
        Combo2.Items.Add("Congo, Democratic Republic - Congolese franc - F")
        Combo2.Items.Add("Côte d'Ivoire - West African CFA franc - CFA")
        Combo2.Items.Add("Djibouti - Djiboutian franc - Fdj")
        Combo2.Items.Add("Dominica - East Caribbean dollar - EC$")
        Combo2.Items.Add("Equatorial Guinea - Central African CFA franc - CFA")
        Combo2.Items.Add("Eritrea - Eritrean nakfa - Nfa")
        Combo2.Items.Add("Ethiopia - Ethiopian birr - Br")
        Combo2.Items.Add("Finland - European euro - €")
        Combo2.Items.Add("French Polynesia - CFP franc - F")
        Combo2.Items.Add("Gabon - Central African CFA franc - CFA")
        Combo2.Items.Add("Gambia - Gambian dalasi - D")
        Combo2.Items.Add("Georgia - Georgian lari - GEL")
        Combo2.Items.Add("Germany - European euro - €")
        Combo2.Items.Add("Grenada - East Caribbean dollar - EC$")
        Combo2.Items.Add("Guinea Bissau - West African CFA franc - CFA")
        Combo2.Items.Add("Guinea - Guinean franc - FG")
        Combo2.Items.Add("Guyana - Guyanese dollar - GY$")
        Combo2.Items.Add("Haiti - Haitian gourde - G")
        Combo2.Items.Add("Iraq - Iraqi dinar - IQD")
        Combo2.Items.Add("Jordan - Jordanian dinar - JOD")
        Combo2.Items.Add("Kenya - Kenyan shilling - KSh")
        Combo2.Items.Add("Kuwait - Kuwaiti dinar - KWD")
        Combo2.Items.Add("Lesotho - Lesotho loti - M")
        Combo2.Items.Add("Libya - Libyan dinar - LD")
        Combo2.Items.Add("Macau - Macanese pataca - P")
        Combo2.Items.Add("Madagascar - Malagasy ariary - FMG")
        Combo2.Items.Add("Malawi - Malawian kwacha - MK")
        Combo2.Items.Add("Maldives - Maldivian rufiyaa - Rf")
        Combo2.Items.Add("Mali - West African CFA franc - CFA")
        Combo2.Items.Add("Malta - European Euro - €")
        Combo2.Items.Add("Mauritania - Mauritanian ouguiya - UM")
        Combo2.Items.Add("Moldova - Moldovan leu - MDL")
        Combo2.Items.Add("Mongolia - Mongolian tugrik - MNT")
        Combo2.Items.Add("Montserrat - East Caribbean dollar - EC$")
        Combo2.Items.Add("Morocco - Moroccan dirham - MAD")
        Combo2.Items.Add("Myanmar - Myanma kyat - K")
        Combo2.Items.Add("Netherlands - European euro - €")
        Combo2.Items.Add("New Caledonia - CFP franc - F")
        Combo2.Items.Add("Niger - West African CFA franc - CFA")
        Combo2.Items.Add("Oman - Omani rial - OMR")
        Combo2.Items.Add("Papua New Guinea - Papua New Guinean kina - K")
        Combo2.Items.Add("Portugal - European euro - €")
        Combo2.Items.Add("Qatar - Qatari riyal - QR")
        Combo2.Items.Add("Rwanda  - Rwandan franc - RF")
        Combo2.Items.Add("São Tomé and Príncipe - São Tomé and Príncipe dobra - Db")
        Combo2.Items.Add("Sénégal - West African CFA franc - CFA")
        Combo2.Items.Add("Sierra Leone - Sierra Leonean leone - Le")
        Combo2.Items.Add("St. Helena - Saint Helena pound - £")
        Combo2.Items.Add("St. Kitts and Nevis - East Caribbean dollar - EC$")
        Combo2.Items.Add("St. Lucia - East Caribbean dollar - EC$")
        Combo2.Items.Add("St. Vincent and the Grenadines - East Caribbean dollar - EC$")
        Combo2.Items.Add("Sudan - Sudanese pound - SDG")
        Combo2.Items.Add("Swaziland - Swazi lilangeni - E")
        Combo2.Items.Add("Tajikistan - Tajikistani somoni - TJS")
        Combo2.Items.Add("Tanzania - Tanzanian shilling - TZS")
        Combo2.Items.Add("Togo - West African CFA franc - CFA")
        Combo2.Items.Add("Tunisia - Tunisian dinar - DT")
        Combo2.Items.Add("Turkmenistan - Turkmen manat - m")
        Combo2.Items.Add("Uganda - Ugandan shilling - USh")
        Combo2.Items.Add("United Arab Emirates - UAE dirham - AED")
        Combo2.Items.Add("Vanuatu - Vatu - VT")
        Combo2.Items.Add("Wallis and Futuna Islands - CFP franc - F")
        Combo2.Items.Add("Western Samoa - Samoan tala - WS$")
        Combo2.Items.Add("Zambia - Zambian kwacha - ZK")
        Combo2.EndUpdate()

        ' First reading pass, against the table used for PostTaxInsertion. The stored flag selects
        ' option 4 when true and option 3 otherwise. If several rows exist, each one is applied in
        ' turn and the last row decides.
        OpenSetup2()

        Dim cn2 As New SQLiteConnection(SQLConnectionString)

        ' Create the command
        Dim cmd2 As New SQLiteCommand(SqlCommandString, cn2)

        ' Open the database
        cn2.Open()

        ' Execute the command
        Dim r2 As SQLiteDataReader = cmd2.ExecuteReader

        While r2.Read
            ' With Option Strict Off the column value is compared to True late-bound, so the
            ' stored value is converted at run time.
            If r2.Item("PostTaxInsertion") = True Then
                ImgUnOpt4_Click(ImgUnOpt4, New System.EventArgs())
            Else
                ImgUnOpt3_Click(ImgUnOpt3, New System.EventArgs())
            End If
        End While

        ' close connection
        r2.Close()
        cn2.Close()

        ' Second reading pass for tax, decimals and currency. It runs after the PostTaxInsertion
        ' choice is applied, so the layout checks inside the option handlers see option 3 or 4
        ' already set.
        OpenSetupNT()

        Dim cn As New SQLiteConnection(SQLConnectionString)

        ' Create the command
        Dim cmd As New SQLiteCommand(SqlCommandString, cn)

        ' Open the database
        cn.Open()

        ' Execute the command
        Dim r As SQLiteDataReader = cmd.ExecuteReader

        While r.Read
            ' Converts to text and then to Boolean: the "1" or "0" written by Save becomes True or
            ' False.
            If CBool(r.Item("TaxCodependent").ToString) Then
                ImgUnOpt8_Click(ImgUnOpt8, New System.EventArgs())
            Else
                ImgUnOpt7_Click(ImgUnOpt7, New System.EventArgs())
            End If

            If CDbl(r.Item("decimals").ToString) = 2 Then
                ImgUnOpt5_Click(ImgUnOpt5, New System.EventArgs())
            Else
                ImgUnOpt6_Click(ImgUnOpt6, New System.EventArgs())
            End If

            ' "none" in tax2 is the single-tax marker. Any other text selects two taxes and shows
            ' both names; with "none", only the first name is shown and the second box and its
            ' label are hidden.
            If Not r.Item("tax2").ToString = "none" Then
                ImgUnOpt24_Click(ImgUnOpt24, New System.EventArgs())
                Text8.Text = r.Item("tax1").ToString
                Text9.Text = r.Item("tax2").ToString
            Else
                ImgUnOpt25_Click(ImgUnOpt25, New System.EventArgs())
                Text8.Text = r.Item("tax1").ToString
                Text9.Visible = False
                Label25.Visible = False
            End If

            ' The stored currency must equal a list entry exactly, case included. If none matches,
            ' Combo2.Text is left as it was; this is the case for a custom currency added through
            ' Button17, because the list is rebuilt from the fixed entries each time the form
            ' loads.
            For i = 0 To Combo2.Items.Count - 1
                If r.Item("Curency").ToString = Combo2.Items(i).ToString Then Combo2.Text = Combo2.Items(i).ToString
            Next
        End While

        ' close connection
        r.Close()
        cn.Close()
    End Sub
	
	''' <summary>
	''' Adds a custom currency. It asks for country, currency name and symbol in turn, then joins
	''' them as "country - name - symbol". CnclChck, set around inputbox1, aborts the whole entry as
	''' soon as any prompt is cancelled.
	''' </summary>
	Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        Dim ac As String
        Dim acf As String
        Dim acs As String
        Button17.Top = Button17.Top + 1
        Dim found As Boolean
        Dim i As Short
        Pause(0.04)
        Button17.Top = Button17.Top - 1

        found = False

        Dim prompt1 As String = "Please Input the currency's Country:"
        Dim prompt2 As String = "Please Input the Name of the Currency:"
        Dim prompt3 As String = "Please input the Symbol or Code of the Currency:"

        ' The strings start as Nothing, and Trim gives "" for that, so each loop runs at least
        ' once and repeats until a non-blank answer is given.
        Do While Trim(ac) = ""
            ac = inputbox1(prompt1, "")
            If CnclChck Then Exit Sub
        Loop
        If Not CnclChck Then
            Do While Trim(acf) = ""
                acf = inputbox1(prompt2, "")
                If CnclChck Then Exit Sub
            Loop
        End If
        If Not CnclChck Then
            Do While Trim(acs) = ""
                acs = inputbox1(prompt3, "")
                If CnclChck Then Exit Sub
            Loop
        End If

        ' The joined text is selected at once. It is added to the list only when no entry has
        ' exactly the same text, so entering an existing currency again creates no duplicate.
        Combo2.Text = ac & " - " & acf & " - " & acs
        If Not Trim(Combo2.Text) = "" Then
            For i = 0 To Combo2.Items.Count - 1
                If Combo2.Items(i).ToString = Combo2.Text Then found = True
            Next
            ' Only the in-memory list grows. The entry reaches the database just as the Curency
            ' text on the next save.
            If Not found Then Combo2.Items.Add(Trim(Combo2.Text))
        End If
    End Sub
	
	''' <summary>
	''' Clicking the already-selected "two taxes" image only re-shows the second tax box and its
	''' label; the group state does not change.
	''' </summary>
	Private Sub ImgOpt24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgOpt24.Click
		Text9.Visible = True
		Label25.Visible = True
    End Sub
	
	''' <summary>
	''' Selects option 24 (two taxes) and shows the second tax box. The frame grows by 960 twips
	''' only when option 3 is also selected and Frame10 is still under the 1815-twip threshold. That
	''' threshold keeps a repeated call from growing the layout twice.
	''' </summary>
	Private Sub ImgUnOpt24_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt24.Click
        ImgOpt24.Visible = True
		ImgUnOpt24.Visible = False
		ImgOpt25.Visible = False
		ImgUnOpt25.Visible = True
		Text9.Visible = True
		Label25.Visible = True
		
		' Height is compared in twips, the same unit as the 960 offsets, so the check works the
		' same at any DPI.
		If Me.ImgOpt3.Visible And VB6.PixelsToTwipsY(Frame10.Height) < 1815 Then
            Frame10.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame10.Height) + 960)
            Frame1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame1.Top) + 960)
            Frame3.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame3.Top) + 960)
            Frame5.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame5.Top) + 960)
            Button20.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button20.Top) + 960)
            Button18.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button18.Top) + 960)
            Button19.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button19.Top) + 960)
            Button17.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button17.Top) + 960)
            Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) + 960)
		End If
	End Sub
	
	''' <summary>
	''' Clicking the already-selected "one tax" image only hides the second tax box and its label
	''' again.
	''' </summary>
	Private Sub ImgOpt25_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgOpt25.Click
		Text9.Visible = False
		Label25.Visible = False
	End Sub
	
	''' <summary>
	''' Selects option 25 (one tax) and hides the second tax box. The frame shrinks by 960 twips
	''' when option 4 is not selected (so option 3 is) and Frame10 is at or above 1815 twips; this
	''' undoes the growth made while options 3 and 24 were both set.
	''' </summary>
	Private Sub ImgUnOpt25_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt25.Click
		ImgOpt25.Visible = True
		ImgUnOpt25.Visible = False
		ImgOpt24.Visible = False
		ImgUnOpt24.Visible = True
		Text9.Visible = False
		Label25.Visible = False
		
		If Me.ImgUnOpt4.Visible And VB6.PixelsToTwipsY(Frame10.Height) >= 1815 Then
            Frame10.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame10.Height) - 960)
            Frame1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame1.Top) - 960)
            Frame3.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame3.Top) - 960)
            Frame5.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame5.Top) - 960)
            Button20.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button20.Top) - 960)
            Button18.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button18.Top) - 960)
            Button19.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button19.Top) - 960)
            Button17.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button17.Top) - 960)
            Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 960)
		End If
	End Sub
	
	''' <summary>
	''' Selects option 3. Like ImgUnOpt24_Click, it grows the layout only if option 24 is selected
	''' too and the frame is still collapsed, so the expanded layout is reached from either order of
	''' choosing the two options.
	''' </summary>
	Private Sub ImgUnOpt3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt3.Click
        ImgOpt3.Visible = True
        ImgUnOpt3.Visible = False
        ImgOpt4.Visible = False
        ImgUnOpt4.Visible = True

        If Me.ImgOpt24.Visible And VB6.PixelsToTwipsY(Frame10.Height) < 1815 Then
            Frame10.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame10.Height) + 960)
            Frame1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame1.Top) + 960)
            Frame3.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame3.Top) + 960)
            Frame5.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame5.Top) + 960)
            Button20.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button20.Top) + 960)
            Button18.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button18.Top) + 960)
            Button19.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button19.Top) + 960)
            Button17.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button17.Top) + 960)
            Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) + 960)
        End If
	End Sub
	
	''' <summary>
	''' Selects option 4, which Save stores as PostTaxInsertion = True. It collapses the layout when
	''' option 24 is selected (ImgUnOpt25 visible) and the frame is expanded, because the extra
	''' space is only kept while options 3 and 24 are both chosen.
	''' </summary>
	Private Sub ImgUnOpt4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt4.Click
        ImgOpt4.Visible = True
        ImgUnOpt4.Visible = False
        ImgOpt3.Visible = False
        ImgUnOpt3.Visible = True

        If Me.ImgUnOpt25.Visible And VB6.PixelsToTwipsY(Frame10.Height) >= 1815 Then
            Frame10.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame10.Height) - 960)
            Frame1.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame1.Top) - 960)
            Frame3.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame3.Top) - 960)
            Frame5.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Frame5.Top) - 960)
            Button20.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button20.Top) - 960)
            Button18.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button18.Top) - 960)
            Button19.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button19.Top) - 960)
            Button17.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Button17.Top) - 960)
            Me.Height = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(Me.Height) - 960)
        End If
    End Sub
	
	''' <summary>
	''' Selects option 5, which Save stores as 2 decimals; it only swaps which images of the 5/6
	''' pair are shown.
	''' </summary>
	Private Sub ImgUnOpt5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt5.Click
		ImgOpt5.Visible = True
		ImgUnOpt5.Visible = False
		ImgOpt6.Visible = False
		ImgUnOpt6.Visible = True
	End Sub
	
	''' <summary>
	''' Selects option 6, which Save stores as 3 decimals.
	''' </summary>
	Private Sub ImgUnOpt6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt6.Click
		ImgOpt6.Visible = True
		ImgUnOpt6.Visible = False
		ImgOpt5.Visible = False
		ImgUnOpt5.Visible = True
	End Sub
	
	''' <summary>
	''' Selects option 7, which Save stores as TaxCodependent "0".
	''' </summary>
	Private Sub ImgUnOpt7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt7.Click
		ImgOpt7.Visible = True
		ImgUnOpt7.Visible = False
		ImgOpt8.Visible = False
		ImgUnOpt8.Visible = True
	End Sub
	
	''' <summary>
	''' Selects option 8, which Save stores as TaxCodependent "1"; load selects it when the stored
	''' value converts to True.
	''' </summary>
	Private Sub ImgUnOpt8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ImgUnOpt8.Click
		ImgOpt8.Visible = True
		ImgUnOpt8.Visible = False
		ImgOpt7.Visible = False
		ImgUnOpt7.Visible = True
	End Sub
	
End Class
