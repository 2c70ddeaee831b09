' Settings fields for receipts, taxes, printers and the company, plus more Open* routines,
' database creation, card-processor dispatch, the cash drawer kick and the automatic card receipt
' reprint. The Open* routines here follow the same contract as the rest of the module and only set
' SQLConnectionString, SqlCommandString and TableString. Processor settings tables live in PM.db3
' in the application folder, while business tables use dbpath. OpenCCTransactionLog and
' OpenSetupNT switch to a hosted server's connection string when HostedDB is True. chargeit either
' hands an amount to a processor form or finishes a cash sale through CustomerInfo.
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Module Module1
#Region "License and hard coded data"




    Public PostTaxInsertion As Boolean
    ''' <summary>
    ''' Tax labels printed on the Form6 receipt, copied from the first Setup row by PrntTblRcpt. A
    ''' taxname2 of "none" hides the second tax line.
    ''' </summary>
    Public taxname1, Line1, taxname2 As String
    Public currY As Single
    ''' <summary>
    ''' Totals read during printing, each rounded to Decimals1 places: tx from Form1.Text2, tx2 from
    ''' Form1.Text8 and gt from Form1.Text5.
    ''' </summary>
    Public tx2 As Single
    Public tx As Single
    Public gt As Single
    Public endmsg2 As String
    Public endmsg As String
    Public endmsg3 As String

    Public ReceiptFontName As String
    ''' <summary>
    ''' ReceiptPrintSet applies this font to SharePrinter.Printer, and ReportsPrintSet reuses the
    ''' size.
    ''' </summary>
    Public ReceiptFontSize As Single
    Public ChangeDue As Single
    ''' <summary>
    ''' RefundPrint replaces the collected and change lines of a cash receipt with a single Change
    ''' Due line showing RefundAmt.
    ''' </summary>
    Public RefundPrint As Boolean
    Public CnclChck As Boolean
    Public demo1 As Boolean
    Public RefundAmt As Single

    Public LogIn As String

    Public bDayNote As Boolean   'used in Form 1, menu 0, in the automation timer
    Public Tip As Single
    Public Hpm As Int16  'horizontal print margin: the percent of the receipt width left blank on the right (Setup.horizontalreceiptmargin)
    Public bDayNoteDays As Int16   'number of days away from current date

    ''' <summary>
    ''' Digits after the decimal point for every FormatNumber call on amounts in this module, both
    ''' in the change message and on receipts.
    ''' </summary>
    Public Decimals1 As Int16

    'Set ver to the version you distribute software as
    Public Ver As String

    ''' <summary>
    ''' A PolePORT of "none", in any case and trimmed, turns off the change display in FinishSale.
    ''' </summary>
    Public PolePORT As String
    ''' <summary>
    ''' KickDrawer sends its bytes only when Output1 is "dec".
    ''' </summary>
    Public Output1 As String

    Public ScalePORT As String

    Public PoleChars As Int16

    ''' <summary>
    ''' Non-blank means FinishSale adds this to the Invoice row. FinishSale clears it once the sale
    ''' is done.
    ''' </summary>
    Public MultiPayAmnts As String

    ''' <summary>
    ''' chargeit matches this case-sensitively, and an unrecognised value opens ChangeProcessor.
    ''' "none" keeps a "CC"-prefixed payment from starting the automatic card reprint.
    ''' </summary>
    Public CCProcessing As String

    Public ForceCust As Boolean
    Public ForceCustNum As Int32
    Public AutoCompleteSetting As Boolean

    Public ForcedReprint As Boolean

    Public TaxCodependent As Boolean
    Public DBPathString As String
    Public ChangeDBpath As Boolean

    Public SmallScreen As String

    ''' <summary>
    ''' Amount strings for the three charge slots. chargeit formats the one chosen by charge1,
    ''' charge2 or charge3 into the processor form.
    ''' </summary>
    Public Form50Text1 As String
    Public Form50Text2 As String
    Public Form50Text3 As String

    'Communiction
    Public Refund As Boolean

    Public UpgradeFrom As String

    Public ModemPort As String
    Public ModemATCommand1 As String
    Public ModemATCommand2 As String

    ''' <summary>
    ''' When True, a payment starting with "CC" does not start the automatic card reprint.
    ''' FinishSale resets it to False whenever no reprint starts.
    ''' </summary>
    Public SignatureCaptureDevice As Boolean
    Public TableReceipt As Boolean

    ''' <summary>
    ''' Both receipt routines reset this to 0 before printing.
    ''' </summary>
    Public QtyTotal As Single

    Public BlackListResult As Boolean
    Public ReceiptReprint As Boolean


    ''' <summary>
    ''' ReceiptPrintSet captures the receipt printer's ScaleWidth here after setting the font.
    ''' </summary>
    Public PrinterPaperWidthOldWay As Single
    Public DoMaintenance As Boolean
    Public PrintingPassedOK As Boolean

    Public EmvReceipt As String
    Public EMV As Boolean
    Public AutoReprint As Boolean
    Public PreAuthorization As Boolean

    Public LayawayBalance As Single

    Public BarcodeFont1 As String

    Public MsgSubject1 As String
    Public MsgBody1 As String

    Public HostedDB As Boolean

    Public MySQLDataSource As String
    Public MySQLPort As String
    Public MySQLUserName As String
    Public MySQLPassword As String
    Public MySQLDatabase As String

    Public dd As String
    Public tt As String

#End Region


#Region "Tax and Printers and merchant accounts"

    Public printeroffData As Boolean
    Public PrinterData As Boolean
    Public tax1Data As String
    Public tax2Data As String
    Public endmsgData As String
    Public endmsg2Data As String
    Public endmsg3Data As String
    ''' <summary>
    ''' printeroff set to True suppresses the receipt in FinishSale. printing records whether
    ''' FinishSale chose the paged Form6 layout.
    ''' </summary>
    Public printeroff As Boolean
    Public printing As Boolean
    ''' <summary>
    ''' Numeric text is used as an index into both Printers and InstalledPrinters. Any other value
    ''' keeps the current printer.
    ''' </summary>
    Public ReceiptPrinterData As String

    Public CustomerName As Boolean
    Public CustomerAddress As Boolean
    Public CustomerPhone As Boolean


#End Region

    Public BarcodeReceipt As Boolean

    Public CompanyAddress As String
    Public CompanyPhone As String
    Public CompanyLocation As String

    Public CompanyName1 As String

    Public EmpFN As String
    Public EmpLN As String

    Public FName As String
    Public Lname As String
    Public Address As String
    Public city As String
    Public State As String
    Public Zip As String
    Public Country As String
    Public home As String
    Public Cell As String
    Public Work As String


    ''' <summary>
    ''' Reads the BarcodePrinter column from the local Setup table, with the last row winning, and
    ''' points SharePrinter at that index. The font is left unchanged. On an error it closes the
    ''' reader and connection, then shows a message box that treats error 9 as a missing printer.
    ''' </summary>
    Public Sub BarcodePrintSet()
        On Error GoTo Err
        Dim BarcodePrinterString As String
        OpenSetup()

        Dim conn As New SQLite.SQLiteConnection(SQLConnectionString)

        conn.Open()

        Dim command As New SQLite.SQLiteCommand("SELECT * FROM " & TableString, conn)
        Dim reader As SQLite.SQLiteDataReader
        reader = command.ExecuteReader()

        While reader.Read()
            BarcodePrinterString = reader.Item("BarcodePrinter").ToString
        End While
        If IsNumeric(BarcodePrinterString) Then
            SharePrinter.Printer = Printers(Val(BarcodePrinterString))
        End If
        reader.Close()
        conn.Close()

        Exit Sub
Err:
        ' reader is still Nothing if the failure came before ExecuteReader returned, hence the
        ' check.
        If reader IsNot Nothing Then reader.Close()
        conn.Close()
        If Err.Number = "9" Then
            MsgBox("The barcode printer you have designated on this machine in Hardware Setup, cannot be found at the moment. Please check your Hardware Setup settings and check your printers and networks to make sure they are accessible to this PC." & vbCrLf & "Error Details: " & Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number)
        Else
            MsgBox("There was an error in trying to print to your reports Printer. Please check your Hardware Setup settings, your Barcode Settings and check your printers and networks." & vbCrLf & "Error Details: " & Err.Description, MsgBoxStyle.Critical, "Error " & Err.Number)

        End If
    End Sub

    ''' <summary>
    ''' With HostedDB the connection string targets a MySQL server built from the MySQL* fields;
    ''' otherwise the table is read from dbpath. The query and table name are the same either way.
    ''' </summary>
    Public Sub OpenCCTransactionLog()
        If HostedDB Then
            SQLConnectionString = "Persist Security Info=False;datasource=" & MySQLDataSource & ";port=" & MySQLPort & ";username=" & MySQLUserName & ";password=" & MySQLPassword & ";database=" & MySQLDatabase
            SqlCommandString = "SELECT * FROM CCTransactionLog"
            TableString = "CCTransactionLog"

        Else
            SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
            SqlCommandString = "SELECT * FROM CCTransactionLog"
            TableString = "CCTransactionLog"

        End If

    End Sub

    ''' <summary>
    ''' Processor settings tables belong to the installation: they live in PM.db3 in the application
    ''' folder, as Setup and SalesGrid do.
    ''' </summary>
    Public Sub OpenMerchantWare()
        SQLConnectionString = "Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM MerchantWare"
        TableString = "MerchantWare"
    End Sub
    Public Sub OpenXCharge()
        SQLConnectionString = "Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM XCharge"
        TableString = "XCharge"
    End Sub
    Public Sub OpenPCCharge()
        SQLConnectionString = "Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM PCCharge"
        TableString = "PCCharge"


    End Sub
    Public Sub OpenChargeItPro()
        SQLConnectionString = "Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM ChargeItPro"
        TableString = "ChargeItPro"


    End Sub
    Public Sub OpenMercuryPay()
        SQLConnectionString = "Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM MercuryPay"
        TableString = "MercuryPay"


    End Sub

    Public Sub OpenMercuryPay2()
        SQLConnectionString = "Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM MercuryPay2"
        TableString = "MercuryPay2"


    End Sub

    Public Sub OpenPackages()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Packages"
        TableString = "Packages"


    End Sub

    Public Sub OpenMainSubMenuButtons()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM MainSubMenuButtons"
        TableString = "MainSubMenuButtons"


    End Sub

    ''' <summary>
    ''' This is the local Setup in PM.db3. OpenSetupNT reads a Setup table from dbpath or the hosted
    ''' server instead, so the two can hold different values.
    ''' </summary>
    Public Sub OpenSetup()
        SQLConnectionString = "Data Source=" & Application.StartupPath & "\PM.db3" & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Setup"
        TableString = "Setup"


    End Sub

    ''' <summary>
    ''' Makes a new database file when DatabaseFile does not exist: it runs PM.sql, which ships
    ''' beside PM.exe and holds every table and the first rows, with the password of the Open*
    ''' routines.
    ''' </summary>
    Public Sub CreateDatabase(ByVal DatabaseFile As String)
        If FExists(DatabaseFile) = False Then
            Dim conn As New SQLite.SQLiteConnection("Data Source=" & DatabaseFile & ";Password=YOUR_DB_PASSWORD")
            ' The whole script runs as one command text, statement by statement. The file is read
            ' before the connection opens, so a missing PM.sql throws before any database file is
            ' created.
            Dim command As New SQLite.SQLiteCommand(System.IO.File.ReadAllText(System.IO.Path.Combine(Application.StartupPath, "PM.sql")), conn)
            conn.Open()
            command.ExecuteNonQuery()
            conn.Close()
        End If
    End Sub
    Public Sub OpenSetup2()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Setup2"
        TableString = "Setup2"


    End Sub
    Public Sub OpenSetup3()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Setup3"
        TableString = "Setup3"


    End Sub


    ''' <summary>
    ''' Reads Setup from dbpath or, with HostedDB, from the hosted server. CustomerInfo uses it for
    ''' the CustNum counter.
    ''' </summary>
    Public Sub OpenSetupNT()
        If HostedDB Then
            SQLConnectionString = "Persist Security Info=False;datasource=" & MySQLDataSource & ";port=" & MySQLPort & ";username=" & MySQLUserName & ";password=" & MySQLPassword & ";database=" & MySQLDatabase
            SqlCommandString = "SELECT * FROM Setup"
            TableString = "Setup"

        Else
            SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
            SqlCommandString = "SELECT * FROM Setup"
            TableString = "Setup"
        End If

    End Sub

    Public Sub OpenAccounting()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Accounting"
        TableString = "Accounting"


    End Sub
    Public Sub OpenAccountingTemp()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM AccountingTemp"
        TableString = "AccountingTemp"


    End Sub

    Public Sub OpenCoupons()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM Coupons"
        TableString = "Coupons"


    End Sub
    Public Sub OpenCouponLines()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM CouponLines"
        TableString = "CouponLines"


    End Sub

    Public Sub OpenCashBalance()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM CashBalance"
        TableString = "CashBalance"


    End Sub

    Public Sub OpenCouponClass()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM CouponClass"
        TableString = "CouponClass"
    End Sub
    Public Sub OpenCouponDate()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM CouponDate"
        TableString = "CouponDate"
    End Sub
    Public Sub OpenCouponDay()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM CouponDay"
        TableString = "CouponDay"
    End Sub
    Public Sub OpenCouponItem()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM CouponItem"
        TableString = "CouponItem"
    End Sub
    Public Sub OpenCouponTime()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM CouponTime"
        TableString = "CouponTime"
    End Sub


    Public Sub OpenAutomatedSales()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM AutomatedSales"
        TableString = "AutomatedSales"
    End Sub
    Public Sub OpenAutomatedSalesDate()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM AutomatedSalesDate"
        TableString = "AutomatedSalesDate"
    End Sub
    Public Sub OpenAutomatedSalesTime()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM AutomatedSalesTime"
        TableString = "AutomatedSalesTime"
    End Sub
    Public Sub OpenAutomatedSalesDay()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM AutomatedSalesDay"
        TableString = "AutomatedSalesDay"
    End Sub
    Public Sub OpenAppointmentsSetup()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM AppointmentsSetup"
        TableString = "AppointmentsSetup"
    End Sub
    Public Sub OpenSavedTickets()
        SQLConnectionString = "Data Source=" & dbpath & ";Password=YOUR_DB_PASSWORD"
        SqlCommandString = "SELECT * FROM SavedTickets"
        TableString = "SavedTickets"


    End Sub

    ''' <summary>
    ''' Routes a payment. charge1, charge2 and charge3 are tested in that order and pick
    ''' Form50Text1, Form50Text2 or Form50Text3 as the amount. CCProcessing then picks the processor
    ''' form, which is shown modally with some buttons hidden and the amount formatted to Decimals1
    ''' places. With no charge flag set, the sale is cash: amtcol comes from Form50.Text4, a
    ''' confirmation appears, CustomerInfo runs and may go on to FinishSale, and Form50 closes.
    ''' </summary>
    Public Sub chargeit()
        If charge1 = True Then
            If CCProcessing = "X-Charge" Then
                With XCHARGE
                    .TextAmount.Text = FormatNumber(Form50Text1, Decimals1)
                    .Button19.Visible = False
                    .Button20.Visible = False
                    .Button5.Visible = False
                    .Button7.Visible = False

                    .ShowDialog()
                End With
            ElseIf CCProcessing = "MerchantWARE" Then
                With MerchantWARE
                    .TextAmount.Text = FormatNumber(Form50Text1, Decimals1)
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
                    .TextAmount.Text = FormatNumber(Form50Text1, Decimals1)

                    .ShowDialog()
                End With

            ElseIf CCProcessing = "ChargeItPro" Then
                With ChargeItPro
                    .TextAmount.Text = FormatNumber(Form50Text1, Decimals1)

                    .Button19.Visible = False
                    .Button20.Visible = False
                    .Button5.Visible = False
                    .ShowDialog()
                End With
            ElseIf CCProcessing = "Mercury" Then
                With MercuryPay
                    .TextAmount.Text = FormatNumber(Form50Text1, Decimals1)

                    .Button19.Visible = False
                    .Button9.Visible = False
                    .Button20.Visible = False
                    .Button7.Visible = False
                    .Button1.Visible = False
                    .Button6.Visible = False

                    .ShowDialog()
                End With
            ElseIf CCProcessing = "Mercury2" Then
                With MercuryPay2
                    .TextAmount.Text = FormatNumber(Form50Text1, Decimals1)

                    .Button19.Visible = False
                    .Button9.Visible = False
                    .Button7.Visible = False
                    .Button1.Visible = False
                    .Button6.Visible = False

                    .ShowDialog()
                End With
            Else
                ' Any CCProcessing value not matched above, including "none", opens
                ' ChangeProcessor instead of charging.
                With ChangeProcessor
                    .ShowDialog()
                End With
            End If
        ElseIf charge2 = True Then
            ' Same dispatch for the second amount slot. For some processor forms, fewer buttons
            ' are hidden than in the first slot.
            If CCProcessing = "X-Charge" Then
                With XCHARGE
                    .TextAmount.Text = FormatNumber(Form50Text2, Decimals1)
                    .Button19.Visible = False
                    .Button20.Visible = False
                    .Button5.Visible = False
                    .Button7.Visible = False

                    .ShowDialog()
                End With
            ElseIf CCProcessing = "MerchantWARE" Then
                With MerchantWARE
                    .TextAmount.Text = FormatNumber(Form50Text2, Decimals1)
                    .Button3.Visible = False
                    .Button5.Visible = False


                    .ShowDialog()
                End With

            ElseIf CCProcessing = "PCCharge" Then
                With PCCharge
                    .Button18.Visible = False
                    .Button19.Visible = False
                    .TextAmount.Text = FormatNumber(Form50Text2, Decimals1)

                    .ShowDialog()
                End With
            ElseIf CCProcessing = "ChargeItPro" Then
                With ChargeItPro
                    .TextAmount.Text = FormatNumber(Form50Text2, Decimals1)

                    .Button19.Visible = False
                    .Button20.Visible = False
                    .Button5.Visible = False

                    .ShowDialog()
                End With
            ElseIf CCProcessing = "Mercury" Then
                With MercuryPay
                    .TextAmount.Text = FormatNumber(Form50Text2, Decimals1)

                    .Button19.Visible = False
                    .Button9.Visible = False
                    .Button20.Visible = False
                    .Button7.Visible = False
                    .Button1.Visible = False
                    .Button6.Visible = False

                    .ShowDialog()
                End With
            ElseIf CCProcessing = "Mercury2" Then
                With MercuryPay2
                    .TextAmount.Text = FormatNumber(Form50Text2, Decimals1)

                    .Button19.Visible = False
                    .Button9.Visible = False
                    .Button7.Visible = False
                    .Button1.Visible = False
                    .Button6.Visible = False

                    .ShowDialog()
                End With
            Else
                With ChangeProcessor
                    .ShowDialog()
                End With
            End If
        ElseIf charge3 = True Then
            ' Same dispatch for the third amount slot.
            If CCProcessing = "X-Charge" Then
                With XCHARGE
                    .TextAmount.Text = FormatNumber(Form50Text3, Decimals1)
                    .Button19.Visible = False
                    .Button20.Visible = False
                    .Button5.Visible = False
                    .Button7.Visible = False

                    .ShowDialog()
                End With
            ElseIf CCProcessing = "MerchantWARE" Then
                With MerchantWARE
                    .TextAmount.Text = FormatNumber(Form50Text3, Decimals1)
                    .Button3.Visible = False
                    .Button5.Visible = False

                    .ShowDialog()
                End With

            ElseIf CCProcessing = "PCCharge" Then
                With PCCharge
                    .Button18.Visible = False
                    .Button19.Visible = False
                    .TextAmount.Text = FormatNumber(Form50Text3, Decimals1)

                    .ShowDialog()
                End With
            ElseIf CCProcessing = "ChargeItPro" Then
                With ChargeItPro
                    .TextAmount.Text = FormatNumber(Form50Text3, Decimals1)

                    .Button19.Visible = False
                    .Button20.Visible = False
                    .Button5.Visible = False

                    .ShowDialog()
                End With
            ElseIf CCProcessing = "Mercury" Then
                With MercuryPay
                    .TextAmount.Text = FormatNumber(Form50Text3, Decimals1)

                    .Button19.Visible = False
                    .Button9.Visible = False
                    .Button20.Visible = False
                    .Button7.Visible = False
                    .Button1.Visible = False
                    .Button6.Visible = False

                    .ShowDialog()
                End With
            ElseIf CCProcessing = "Mercury2" Then
                With MercuryPay2
                    .TextAmount.Text = FormatNumber(Form50Text3, Decimals1)

                    .Button19.Visible = False
                    .Button9.Visible = False
                    .Button7.Visible = False
                    .Button1.Visible = False
                    .Button6.Visible = False

                    .ShowDialog()
                End With
            Else
                With ChangeProcessor
                    .ShowDialog()
                End With
            End If
        Else
            ' Text4 converts implicitly to Single, so a non-numeric entry throws before any sale
            ' record is written.
            amtcol = Form50.Text4.Text

            MsgBox("Transaction done!", MsgBoxStyle.Information, "Thank you!")
            CustomerInfo()
            Form50.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the cash drawer by sending five raw bytes to the printer named by drawer, and does
    ''' nothing unless Output1 is "dec". Each of c1(0) to c1(4) is converted to Integer and then
    ''' Byte, so a value outside 0 to 255 throws. The bytes go into CoTaskMem because
    ''' SendBytesToPrinter takes a pointer. The memory is freed after the call, and the send result
    ''' is ignored.
    ''' </summary>
    Public Sub KickDrawer()
        If Output1 = "dec" Then
            Dim again() As Byte = {CByte(CInt(c1(0))), CByte(CInt(c1(1))), CByte(CInt(c1(2))), CByte(CInt(c1(3))), CByte(CInt(c1(4)))}
            Dim np As IntPtr = New IntPtr(0)
            np = Runtime.InteropServices.Marshal.AllocCoTaskMem(5)
            System.Runtime.InteropServices.Marshal.Copy(again, 0, np, 5)
            RawPrinterHelper.SendBytesToPrinter(drawer, np, 5)

            System.Runtime.InteropServices.Marshal.FreeCoTaskMem(np)
        End If

    End Sub


    ''' <summary>
    ''' Reprints the card receipt without showing Form15. AutoReprint and creprint are set first,
    ''' Form15 is hidden with Frame1 and two buttons turned off, and the invoice number goes into
    ''' Text1. Button8_Click is then invoked directly with a Nothing sender, after which Form15
    ''' closes and Form1 is shown. Both flags stay True afterwards.
    ''' </summary>
    Public Sub CreditReprint()
        AutoReprint = True
        creprint = True
        With Form15
            .Hide()
            .Frame1.Visible = False
            .Button17.Visible = False
            .Button18.Visible = False
            .Text1.Text = invoiceid
            .Button8_Click(Nothing, New System.EventArgs)
            .Close()
            Form1.Show()

        End With
    End Sub
End Module
