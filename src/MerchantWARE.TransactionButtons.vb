' Runs the card and gift-card operations of the payment form. The void, refund, gift add value,
' gift balance, pre-auth and post-auth buttons each build a request of one-line tagged fields and
' pass it to InputLog. Each then calls KillOutputFile, starts CayGen.exe from the program folder
' and arms its own timer at 2000 ms with the shared Ticks1 counter reset, after which that timer's
' Tick events drive the rest. The credit sale button instead calls the MerchantWARE transport web
' service and shows the returned page in the wb browser. A declined EMV receipt prints through
' PrintDocument1, whose PrintPage handler lays out company details, a failure banner and the
' name=value pairs of EmvReceipt.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Math

Partial Public Class MerchantWARE
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Voids the transaction whose reference number is in txtRefNum. Name and SiteID are sent
    ''' untrimmed here, while MerchantID, UserID, Amount and Invoice are copied trimmed into
    ''' form-level fields. Timer4 drives completion.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim DataToSend As String
        Dim StrSiteId As String
        Dim StrKey As String
        Dim StrRefNum As String
        Dim StrTransType As String

        ' Moves the button down one pixel and back after a short Pause, giving a pressed look. The
        ' same three steps open each request handler in this file.
        Button5.Top = Button5.Top + 1

        Pause(0.04)

        Button5.Top = Button5.Top - 1

        MerchantID = Trim(TextBox1.Text)
        UserID = Trim(Combo1.Text)
        Amount = Trim(TextAmount.Text)
        Invoice = Trim(Text3.Text)

        strName = Combo1.Text

        StrSiteId = TextBox1.Text
        StrKey = TextBox2.Text
        StrRefNum = txtRefNum.Text
        StrTransType = "VOID"

        ' Clears the five result labels so no value from an earlier transaction stays on screen
        ' while this one runs.
        lblResult.Text = ""
        lblRefID.Text = ""
        lblAuthCode.Text = ""
        lblResultURL.Text = ""
        lblLast4Digits.Text = ""


        ' Without the helper next to the program, only a message is shown and nothing is logged,
        ' launched or timed.
        If FExists(Application.StartupPath & "\CayGen.exe") = False Then
            MsgBox("In order to fully utilize the Cayan integration, you will need to install one more file from us (CayGen.exe) on your PC first." & vbCrLf & _
            "The file (CayGen.exe) has to be installed in the SAME folder (" & Application.StartupPath & ") where you installed your POS program." & vbCrLf & _
            "Please contact Alexandria's support team (support@calredex.example) to obtain this file and simple instructions.", MsgBoxStyle.Information, "Error: CayGen.exe cannot be found in the folder" & Application.StartupPath)
        Else

            DataToSend = ""

            ' Each field is one <Tag>value</Tag> line joined by CRLF, with no enclosing root
            ' element, and values go in exactly as typed. For a void, the text starts
            ' "<Command>VOID</Command>", followed by Name, SiteID, Key and RefNum lines.
            DataToSend = DataToSend & "<Command>" & StrTransType & "</Command>"

            DataToSend = DataToSend & vbCrLf & "<Name>" & strName & "</Name>"
            DataToSend = DataToSend & vbCrLf & "<SiteID>" & StrSiteId & "</SiteID>"
            DataToSend = DataToSend & vbCrLf & "<Key>" & StrKey & "</Key>"
            DataToSend = DataToSend & vbCrLf & "<RefNum>" & StrRefNum & "</RefNum>"

            ' The request is handed to InputLog before KillOutputFile runs and before CayGen.exe
            ' is launched.
            InputLog(DataToSend)


            KillOutputFile()
            ' Process.Start returns at once without waiting for the helper, and Button18 stays
            ' hidden while the request is out.
            Process.Start(Application.StartupPath & "\CayGen.exe")
            Button18.Visible = False
            ' Ticks1 is shared by every request timer in this file, so it is reset before this
            ' timer is re-armed. Disabling and then enabling restarts the 2000 ms interval even if
            ' Timer4 was already running.
            Ticks1 = 0 : Timer4.Enabled = False
            Timer4.Interval = 2000
            Timer4.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Refunds against the reference number in txtRefNum for the amount in TextAmount, with every
    ''' field trimmed. Timer3 drives completion.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim DataToSend As String
        Dim StrSiteId As String
        Dim StrKey As String
        Dim StrRefNum As String
        Dim StrTransType As String
        Dim StrRefundAmount As String

        Button3.Top = Button3.Top + 1

        Pause(0.04)

        Button3.Top = Button3.Top - 1


        MerchantID = Trim(TextBox1.Text)
        UserID = Trim(Combo1.Text)
        Amount = Trim(TextAmount.Text)
        Invoice = Trim(Text3.Text)
        strName = Trim(Combo1.Text)

        StrSiteId = Trim(TextBox1.Text)
        StrKey = Trim(TextBox2.Text)
        StrRefNum = Trim(txtRefNum.Text)
        StrRefundAmount = Trim(TextAmount.Text)
        StrTransType = "REFUND"

        lblResult.Text = ""
        lblRefID.Text = ""
        lblAuthCode.Text = ""
        lblResultURL.Text = ""
        lblLast4Digits.Text = ""


        If FExists(Application.StartupPath & "\CayGen.exe") = False Then
            MsgBox("In order to fully utilize the Cayan integration, you will need to install one more file from us (CayGen.exe) on your PC first." & vbCrLf & _
            "The file (CayGen.exe) has to be installed in the SAME folder (" & Application.StartupPath & ") where you installed your POS program." & vbCrLf & _
            "Please contact Alexandria's support team (support@calredex.example) to obtain this file and simple instructions.", MsgBoxStyle.Information, "Error: CayGen.exe cannot be found in the folder" & Application.StartupPath)
        Else

            DataToSend = ""
            DataToSend = DataToSend & "<Command>" & StrTransType & "</Command>"
            DataToSend = DataToSend & vbCrLf & "<Name>" & strName & "</Name>"
            DataToSend = DataToSend & vbCrLf & "<SiteID>" & StrSiteId & "</SiteID>"
            DataToSend = DataToSend & vbCrLf & "<Key>" & StrKey & "</Key>"
            DataToSend = DataToSend & vbCrLf & "<RefNum>" & StrRefNum & "</RefNum>"
            ' Amount is the box's text after TextAmount_TextChanged has removed any commas, so
            ' "1,250.00" is sent as "1250.00".
            DataToSend = DataToSend & vbCrLf & "<Amount>" & StrRefundAmount & "</Amount>"

            InputLog(DataToSend)

            KillOutputFile()
            Process.Start(Application.StartupPath & "\CayGen.exe")
            Button18.Visible = False
            Ticks1 = 0 : Timer3.Enabled = False
            Timer3.Interval = 2000
            Timer3.Enabled = True

        End If

    End Sub


    Private Sub TextAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextAmount.TextChanged
        ' Removes thousands separators, so "1,250.00" becomes "1250.00". The text is set only when
        ' it holds a comma: Mono raises TextChanged again even for the same text (an empty one),
        ' which would call this without end.
        If InStr(TextAmount.Text, ",") > 0 Then TextAmount.Text = Replace(TextAmount.Text, ",", "", 1, -1, vbBinaryCompare)
    End Sub

    ''' <summary>
    ''' Adds value to a gift card whose number is prompted for, with Invoice and Amount taken from
    ''' the form. Timer6 drives completion.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim GCNumber As String
        Dim GCCode As String

        Dim DataToSend As String

        Dim StrKey As String
        Dim strapplication As String

        Button6.Top = Button6.Top + 1

        Pause(0.04)

        Button6.Top = Button6.Top - 1

        UserID = Trim(Combo1.Text)
        MerchantID = Trim(TextBox1.Text)
        Invoice = Trim(Text3.Text)
        StrKey = Trim(TextBox2.Text)
        Amount = Trim(TextAmount.Text)
        ' The card number is not checked. An empty typed entry is still sent; a cancelled prompt ends the request.
        GCNumber = inputbox1("Please type or swipe the Gift Card number", "")
        If CnclChck = True Then
            Exit Sub
        End If

        ' GCCode stays empty, so GiftcardextraData is always sent as an empty element.
        GCCode = ""
        strapplication = "GIFT ADD VALUE"


        ' The labels are cleared only after the prompt, so cancelling it leaves the previous
        ' result on screen.
        lblResult.Text = ""
        lblRefID.Text = ""
        lblAuthCode.Text = ""
        lblResultURL.Text = ""
        lblLast4Digits.Text = ""


        If FExists(Application.StartupPath & "\CayGen.exe") = False Then

            MsgBox("In order to fully utilize the Cayan integration, you will need to install one more file from us (CayGen.exe) on your PC first." & vbCrLf & _
            "The file (CayGen.exe) has to be installed in the SAME folder (" & Application.StartupPath & ") where you installed your POS program." & vbCrLf & _
            "Please contact Alexandria's support team (support@calredex.example) to obtain this file and simple instructions.", MsgBoxStyle.Information, "Error: CayGen.exe cannot be found in the folder" & Application.StartupPath)

        Else

            DataToSend = ""
            DataToSend = DataToSend & "<Command>" & strapplication & "</Command>"
            ' Name and SiteID use the trimmed form-level UserID and MerchantID set above.
            DataToSend = DataToSend & vbCrLf & "<Name>" & UserID & "</Name>"
            DataToSend = DataToSend & vbCrLf & "<SiteID>" & MerchantID & "</SiteID>"
            DataToSend = DataToSend & vbCrLf & "<Key>" & StrKey & "</Key>"
            DataToSend = DataToSend & vbCrLf & "<OrderNum>" & Invoice & "</OrderNum>"
            DataToSend = DataToSend & vbCrLf & "<Amount>" & Amount & "</Amount>"
            DataToSend = DataToSend & vbCrLf & "<GiftcardNumber>" & GCNumber & "</GiftcardNumber>"
            DataToSend = DataToSend & vbCrLf & "<GiftcardextraData>" & GCCode & "</GiftcardextraData>"

            InputLog(DataToSend)


            KillOutputFile()
            Process.Start(Application.StartupPath & "\CayGen.exe")
            Button18.Visible = False
            Ticks1 = 0 : Timer6.Enabled = False
            Timer6.Interval = 2000
            Timer6.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks for a gift card's balance, so no amount is sent. The key is taken untrimmed, and Timer5
    ''' drives completion.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim GCNumber As String

        Dim DataToSend As String

        Dim StrKey As String
        Dim StrOrderNum As String
        Dim strapplication As String
        Dim strCode As String

        Button4.Top = Button4.Top + 1

        Pause(0.04)

        Button4.Top = Button4.Top - 1

        UserID = Trim(Combo1.Text)
        MerchantID = Trim(TextBox1.Text)
        StrKey = TextBox2.Text
        StrOrderNum = Trim(Text3.Text)
        GCNumber = inputbox1("Please type or swipe the Gift Card number", "")
        ' A cancelled prompt ends here, before labels are cleared or anything is sent.
        If CnclChck = True Then
            Exit Sub
        End If
        ' strCode stays empty, so GiftcardextraData is always empty.
        strCode = ""
        strapplication = "GIFT BALANCE"


        lblResult.Text = ""
        lblRefID.Text = ""
        lblAuthCode.Text = ""
        lblResultURL.Text = ""
        lblLast4Digits.Text = ""


        If FExists(Application.StartupPath & "\CayGen.exe") = False Then
            MsgBox("In order to fully utilize the Cayan integration, you will need to install one more file from us (CayGen.exe) on your PC first." & vbCrLf & _
            "The file (CayGen.exe) has to be installed in the SAME folder (" & Application.StartupPath & ") where you installed your POS program." & vbCrLf & _
            "Please contact Alexandria's support team (support@calredex.example) to obtain this file and simple instructions.", MsgBoxStyle.Information, "Error: CayGen.exe cannot be found in the folder" & Application.StartupPath)
        Else

            DataToSend = ""
            DataToSend = DataToSend & "<Command>" & strapplication & "</Command>"
            DataToSend = DataToSend & vbCrLf & "<Name>" & UserID & "</Name>"
            DataToSend = DataToSend & vbCrLf & "<SiteID>" & MerchantID & "</SiteID>"
            DataToSend = DataToSend & vbCrLf & "<Key>" & StrKey & "</Key>"
            DataToSend = DataToSend & vbCrLf & "<OrderNum>" & StrOrderNum & "</OrderNum>"
            DataToSend = DataToSend & vbCrLf & "<GiftcardNumber>" & GCNumber & "</GiftcardNumber>"
            DataToSend = DataToSend & vbCrLf & "<GiftcardextraData>" & strCode & "</GiftcardextraData>"

            InputLog(DataToSend)

            KillOutputFile()
            Process.Start(Application.StartupPath & "\CayGen.exe")
            Button18.Visible = False
            Ticks1 = 0 : Timer5.Enabled = False
            Timer5.Interval = 2000
            Timer5.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Handles a click on CheckBox2, not code that sets Checked. Turning it on shows a tip notice
    ''' and, if CayGen.exe is missing, offers to install it. Turning it off does nothing.
    ''' </summary>
    Private Sub CheckBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.Click

        Dim MyAnswer As String
        Dim Question, Texta, textb As String
        Dim TempVal As Boolean

        If CheckBox2.Checked = True Then
            MsgBox("If you'd like to have the Genius device to show the customers an option for a TIP and to handle the TIPs, please call the Cayan tech support and have them setup your Genius device to prompt for TIPs (have the TIP function enabled on your Genius device).", MsgBoxStyle.Information, "TIP Handling")
            If FExists(Application.StartupPath & "\CayGen.exe") = False Then
                Question = "In order to fully utilize the Cayan integration, you will need to install one more file from us (CayGen.exe) on your PC first. Would you like to downlaod and install it right now?"
                Texta = "Install Now"
                textb = "Not Now"
                TempVal = False

                MyAnswer = msgboxYN(Question, Texta, textb, TempVal)
                ' Only the exact answer "vbYes" from msgboxYN runs the link handler. That handler
                ' gets the first link of LinkLabel1, or Nothing when it has none.
                If MyAnswer = "vbYes" Then LinkLabel1_LinkClicked(LinkLabel1, New LinkLabelLinkClickedEventArgs(If(LinkLabel1.Links.Count > 0, LinkLabel1.Links(0), Nothing)))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prints the declined EMV receipt. ReceiptPrintSet runs first. A numeric ReceiptPrinterData
    ''' picks an installed printer by index, so "2" selects the third installed printer; any other
    ''' value leaves the current printer in place.
    ''' </summary>
    Private Sub PrintDeclinedEMVReceipt()

        ReceiptPrintSet()
        If IsNumeric(ReceiptPrinterData) = True Then
            PrintDocument1.PrinterSettings.PrinterName = PrinterSettings.InstalledPrinters.Item(CInt(Val(ReceiptPrinterData)))

        End If

        ' Zero margins and portrait are set on a fresh PageSettings, so PrintPage starts y at 0
        ' from Margins.Top.
        Dim newPageSettings As New System.Drawing.Printing.PageSettings
        With newPageSettings
            .Margins.Left = 0
            .Margins.Right = 0
            .Margins.Top = 0
            .Margins.Bottom = 0
            .Landscape = False
        End With
        PrintDocument1.DefaultPageSettings = newPageSettings

        ' Print raises PrintPage, and HasMorePages is never set, so everything is drawn on a
        ' single page.
        PrintDocument1.Print()

    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

    End Sub

    Private Sub PrintDocument1_EndPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint


    End Sub

    ''' <summary>
    ''' Draws the receipt top to bottom, moving y down one font height per line. Widths use
    ''' usableWidth = x - x * Hpm / 100, so Hpm acts as a right-hand margin in percent: with x = 280
    ''' and Hpm = 10 the usable width is 252.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim y As Single
        Dim x As Single
        Dim usableWidth As Single

        Dim StrArray1() As String
        Dim StrArray2() As String

        Dim mfont = New System.Drawing.Font(ReceiptFontName, ReceiptFontSize)


        ' Converting through short strings drops the seconds from the printed time.
        dd = CDate(Today.ToShortDateString)
        tt = CDate(TimeOfDay.ToShortTimeString)

        Dim PaperWidth As Double
        PaperWidth = PrinterPaperWidthOldWay / 14.39640911223211

        ' The page width comes from PrinterPaperWidthOldWay scaled by a fixed divisor, but the
        ' graphics clip width is used when the two are within 5 units. A computed 280 with a clip
        ' of 283 gives x = 283; with a clip of 300 it gives x = 280.
        If Abs(PaperWidth - e.Graphics.VisibleClipBounds.Width) < 5 Then
            x = e.Graphics.VisibleClipBounds.Width
        Else
            x = PrinterPaperWidthOldWay / 14.39640911223211
        End If

        Dim TextMessage As String
        Dim TextDateTime As String
        TextMessage = " *** THIS TRANSACTION FAILED *** "
        TextDateTime = "Date and time: "

        y = PrintDocument1.DefaultPageSettings.Margins.Top

        ' Company details, centered
        usableWidth = x - x * Hpm / 100
        Dim textSize As SizeF = e.Graphics.MeasureString(CompanyName1, mfont)
        ' Centres the text within the usable width, so a text 100 wide on a usable width of 252
        ' starts at 76. Text wider than the usable width gets a negative start and is cut on the
        ' left.
        Dim xposition As Single = (usableWidth - textSize.Width) / 2
        e.Graphics.DrawString(CompanyName1, mfont, System.Drawing.Brushes.Black, xposition, y)

        y = y + mfont.Height

        usableWidth = x - x * Hpm / 100
        textSize = e.Graphics.MeasureString(CompanyPhone, mfont)
        xposition = (usableWidth - textSize.Width) / 2
        e.Graphics.DrawString(CompanyPhone, mfont, System.Drawing.Brushes.Black, xposition, y)


        y = y + mfont.Height

        usableWidth = x - x * Hpm / 100
        textSize = e.Graphics.MeasureString(CompanyAddress, mfont)
        xposition = (usableWidth - textSize.Width) / 2
        e.Graphics.DrawString(CompanyAddress, mfont, System.Drawing.Brushes.Black, xposition, y)

        ' HEADER and labels

        y = y + mfont.Height

        y = y + mfont.Height

        ' The date and time print at the left edge, after y was advanced twice to leave a blank
        ' line.
        e.Graphics.DrawString(TextDateTime & dd & " / " & tt, mfont, System.Drawing.Brushes.Black, 0, y)


        y = y + mfont.Height
        ' transaction header
        y = y + mfont.Height

        Line1 = "-"

        ' Dashes are added until the rule is at least as wide as the usable width, so it reaches
        ' or just passes the right margin. The same Line1 is drawn above and below the banner.
        Do While ((x - x * Hpm / 100) > e.Graphics.MeasureString(Line1, mfont).Width)
            Line1 = Line1 & "-"
        Loop
        e.Graphics.DrawString(Line1, mfont, System.Drawing.Brushes.Black, 0, y)
        y = y + mfont.Height

        usableWidth = x - x * Hpm / 100
        textSize = e.Graphics.MeasureString(TextMessage, mfont)
        xposition = (usableWidth - textSize.Width) / 2
        e.Graphics.DrawString(TextMessage, mfont, System.Drawing.Brushes.Black, xposition, y)

        y = y + mfont.Height

        e.Graphics.DrawString(Line1, mfont, System.Drawing.Brushes.Black, 0, y)
        y = y + mfont.Height

        ' EmvReceipt is a list of name=value entries joined by "~". An entry without an "=" or
        ' with an empty name is skipped. Text after a second "=" is dropped.
        ' For example "AMOUNT=12.50~AUTH=0" prints "Amount:" on the left and "12.50" on the right,
        ' then "Auth:" and "0".
        StrArray1 = Trim(EmvReceipt).Split("~")
        ' One blank line separates the banner from the receipt fields.
        y = y + mfont.Height
        For I As Integer = 0 To UBound(StrArray1)
            StrArray2 = Trim(StrArray1(I)).Split("=")
            If StrArray2.Length < 2 OrElse Len(StrArray2(0)) = 0 Then Continue For
            ' The name is printed with only its first letter in upper case. A one-letter name such
            ' as "A" prints as "A:".
            e.Graphics.DrawString(UCase(Microsoft.VisualBasic.Left(StrArray2(0), 1)) & LCase(Microsoft.VisualBasic.Right(StrArray2(0), Microsoft.VisualBasic.Len(StrArray2(0)) - 1)) & ":", mfont, System.Drawing.Brushes.Black, 0, y)

            usableWidth = x - x * Hpm / 100
            textSize = e.Graphics.MeasureString(StrArray2(1), mfont)
            ' Right-aligns values to the usable width, so a value 60 wide on 252 starts at 192.
            xposition = usableWidth - textSize.Width

            e.Graphics.DrawString(StrArray2(1), mfont, System.Drawing.Brushes.Black, xposition, y)
            y = y + mfont.Height
        Next

        ' The font is created for each page and disposed here. The brushes are shared system
        ' brushes and are not disposed.
        mfont.Dispose()

    End Sub


    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings

    End Sub

    ''' <summary>
    ''' Sends a pre-authorization to the payment device at the address in Text6. It needs CheckBox2
    ''' checked, then CayGen.exe present, then an address that is neither empty nor "none". The
    ''' first failing check shows a message and ends the request, and Timer1 drives completion.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Dim DataToSend As String
        Dim StrSiteId As String
        Dim StrKey As String
        Dim StrAddressToSendTo As String
        Dim StrForceDuplicate As String
        Dim StrClerkID As String
        Dim StrDBA As String
        Dim StrOrderNum As String
        Dim StrTransType As String
        Dim StrSoftwareName As String
        Dim StrSoftwareVersion As String


        Button10.Top = Button10.Top + 1
        Pause(0.04)
        Button10.Top = Button10.Top - 1

        ' PreAuthorization is set before the checks below, so it is True even when one of them
        ' ends the request.
        PreAuthorization = True

        strName = Trim(Combo1.Text)


        StrSiteId = Trim(TextBox1.Text)
        StrKey = Trim(TextBox2.Text)
        StrClerkID = Trim(salesperson)
        StrDBA = Trim(Form1.label1.Text)
        strAmount = Trim(TextAmount.Text)
        StrOrderNum = Trim(Text3.Text)
        StrTransType = "PREAUTH"
        StrSoftwareName = "Pos Maid"
        StrSoftwareVersion = Ver

        ' StrForceDuplicate is a String here, so the checkbox state becomes the text "True" or
        ' "False" in the request.
        If CheckBox1.Checked = True Then
            StrForceDuplicate = True
        Else
            StrForceDuplicate = False
        End If

        lblResult.Text = ""
        lblRefID.Text = ""
        lblAuthCode.Text = ""
        lblResultURL.Text = ""
        lblLast4Digits.Text = ""

        If CheckBox2.Checked = False Then
            MsgBox("This option is only available/compatible to the Genius device!", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        ' The trimmed values reach the form-level fields only after the device-mode check passes.
        MerchantID = StrSiteId
        UserID = strName
        Amount = strAmount
        Invoice = StrOrderNum

        If FExists(Application.StartupPath & "\CayGen.exe") = False Then
            MsgBox("In order to fully utilize the Cayan integration, you will need to install one more file from us (CayGen.exe) on your PC first." & vbCrLf & _
                   "The file (CayGen.exe) has to be installed in the SAME folder (" & Application.StartupPath & ") where you installed your POS program." & vbCrLf & _
                   "Please contact Alexandria's support team (support@calredex.example) to obtain this file and simple instructions.", MsgBoxStyle.Information, "Error: CayGen.exe cannot be found in the folder" & Application.StartupPath)
            Exit Sub
        End If

        If Trim(Text6.Text) = "" Or Trim(Text6.Text) = "none" Then
            MsgBox("A proper IP address for the Genius device must be entered!", MsgBoxStyle.Critical, "Critical Error")
            Exit Sub
        Else
            StrAddressToSendTo = Trim(Text6.Text)
        End If


        If CheckBox1.Checked = True Then
            StrForceDuplicate = True
        Else
            StrForceDuplicate = False
        End If

        DataToSend = ""


        DataToSend = DataToSend & "<Command>PREAUTH</Command>"


        DataToSend = DataToSend & vbCrLf & "<Name>" & strName & "</Name>"
        DataToSend = DataToSend & vbCrLf & "<SiteID>" & StrSiteId & "</SiteID>"
        DataToSend = DataToSend & vbCrLf & "<Key>" & StrKey & "</Key>"

        ' Device-mode requests carry IPAddress, TerminalID, ForceDuplicate, ClerkID, DBA,
        ' TransType and software fields, which the void, refund and gift requests do not.
        DataToSend = DataToSend & vbCrLf & "<IPAddress>" & StrAddressToSendTo & "</IPAddress>"

        DataToSend = DataToSend & vbCrLf & "<TerminalID>" & Trim(TextBox3.Text) & "</TerminalID>"
        DataToSend = DataToSend & vbCrLf & "<ForceDuplicate>" & StrForceDuplicate & "</ForceDuplicate>"

        DataToSend = DataToSend & vbCrLf & "<ClerkID>" & StrClerkID & "</ClerkID>"
        DataToSend = DataToSend & vbCrLf & "<DBA>" & StrDBA & "</DBA>"

        DataToSend = DataToSend & vbCrLf & "<OrderNum>" & StrOrderNum & "</OrderNum>"


        DataToSend = DataToSend & vbCrLf & "<TransType>" & StrTransType & "</TransType>"

        DataToSend = DataToSend & vbCrLf & "<SoftwareName>" & StrSoftwareName & "</SoftwareName>"
        DataToSend = DataToSend & vbCrLf & "<SoftwareVersion>" & StrSoftwareVersion & "</SoftwareVersion>"

        DataToSend = DataToSend & vbCrLf & "<Amount>" & strAmount & "</Amount>"

        InputLog(DataToSend)

        KillOutputFile()
        Process.Start(Application.StartupPath & "\CayGen.exe")
        Button18.Visible = False
        Ticks1 = 0 : Timer1.Enabled = False
        Timer1.Interval = 2000
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Completes an earlier pre-authorization for a new total typed at a prompt that starts from
    ''' TextAmount. Unlike the pre-auth button, it does not require CheckBox2. Button9 is hidden and
    ''' the wait cursor shown while Timer2 runs.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Dim DataToSend As String
        Dim StrSiteId As String
        Dim StrKey As String
        Dim StrAddressToSendTo As String
        Dim StrForceDuplicate As Boolean
        Dim StrClerkID As String
        Dim StrDBA As String
        Dim StrOrderNum As String
        Dim StrTransType As String
        Dim StrSoftwareName As String
        Dim StrSoftwareVersion As String
        Dim StrRefNum As String

        Button9.Top = Button9.Top + 1

        Pause(0.04)

        Button9.Top = Button9.Top - 1

        StrRefNum = txtRefNum.Text

        strAmount = inputbox1("Enter the New Total:", TextAmount.Text)


        ' A non-numeric entry becomes 0 and is rejected below. A numeric entry goes through Double
        ' and back to a string, so "12.50" is sent as "12.5".
        If IsNumeric(strAmount) = True Then
            strAmount = CDbl(strAmount)
        Else
            strAmount = 0
        End If

        ' A cancel, or a total of 0 or less, ends the request before any field or label changes.
        If CnclChck = True Or strAmount <= 0 Then
            Exit Sub
        End If

        PreAuthorization = True

        strName = Trim(Combo1.Text)

        StrSiteId = Trim(TextBox1.Text)
        StrKey = Trim(TextBox2.Text)
        StrClerkID = Trim(salesperson)
        StrDBA = Trim(Form1.label1.Text)
        StrOrderNum = Trim(Text3.Text)
        StrTransType = "POSTAUTH"
        StrSoftwareName = "Pos Maid"
        StrSoftwareVersion = Ver

        lblResult.Text = ""
        lblRefID.Text = ""
        lblAuthCode.Text = ""
        lblResultURL.Text = ""
        lblLast4Digits.Text = ""

        MerchantID = StrSiteId
        UserID = strName
        ' Amount keeps the box's text, while the request below carries the new total from the
        ' prompt.
        Amount = TextAmount.Text
        Invoice = StrOrderNum

        If FExists(Application.StartupPath & "\CayGen.exe") = False Then
            MsgBox("In order to fully utilize the Cayan integration, you will need to install one more file from us (CayGen.exe) on your PC first." & vbCrLf & _
                   "The file (CayGen.exe) has to be installed in the SAME folder (" & Application.StartupPath & ") where you installed your POS program." & vbCrLf & _
                   "Please contact Alexandria's support team (support@calredex.example) to obtain this file and simple instructions.", MsgBoxStyle.Information, "Error: CayGen.exe cannot be found in the folder" & Application.StartupPath)
            Exit Sub
        End If

        If Trim(Text6.Text) = "" Or Trim(Text6.Text) = "none" Then
            MsgBox("A proper IP address for the Genius device must be entered!", MsgBoxStyle.Critical, "Critical Error")
            Exit Sub
        Else
            StrAddressToSendTo = Trim(Text6.Text)
        End If

        If CheckBox1.Checked = True Then
            StrForceDuplicate = True
        Else
            StrForceDuplicate = False
        End If

        DataToSend = ""

        DataToSend = DataToSend & "<Command>POSTAUTH</Command>"

        DataToSend = DataToSend & vbCrLf & "<Name>" & strName & "</Name>"
        DataToSend = DataToSend & vbCrLf & "<SiteID>" & StrSiteId & "</SiteID>"
        DataToSend = DataToSend & vbCrLf & "<Key>" & StrKey & "</Key>"

        DataToSend = DataToSend & vbCrLf & "<IPAddress>" & StrAddressToSendTo & "</IPAddress>"

        DataToSend = DataToSend & vbCrLf & "<TerminalID>" & Trim(TextBox3.Text) & "</TerminalID>"
        ' StrForceDuplicate is a Boolean here and is written as "True" or "False".
        DataToSend = DataToSend & vbCrLf & "<ForceDuplicate>" & StrForceDuplicate & "</ForceDuplicate>"


        DataToSend = DataToSend & vbCrLf & "<ClerkID>" & StrClerkID & "</ClerkID>"
        DataToSend = DataToSend & vbCrLf & "<DBA>" & StrDBA & "</DBA>"

        DataToSend = DataToSend & vbCrLf & "<OrderNum>" & StrOrderNum & "</OrderNum>"


        ' RefNum is sent exactly as typed in txtRefNum, untrimmed.
        DataToSend = DataToSend & vbCrLf & "<RefNum>" & StrRefNum & "</RefNum>"

        DataToSend = DataToSend & vbCrLf & "<TransType>" & StrTransType & "</TransType>"

        DataToSend = DataToSend & vbCrLf & "<SoftwareName>" & StrSoftwareName & "</SoftwareName>"
        DataToSend = DataToSend & vbCrLf & "<SoftwareVersion>" & StrSoftwareVersion & "</SoftwareVersion>"

        DataToSend = DataToSend & vbCrLf & "<Amount>" & strAmount & "</Amount>"


        InputLog(DataToSend)
        KillOutputFile()
        Process.Start(Application.StartupPath & "\CayGen.exe")
        Button18.Visible = False
        ' Hiding Button9 keeps a second completion from starting from this form while this one
        ' runs. The cursor remains a wait cursor until something resets it.
        Button9.Visible = False
        Me.Cursor = Cursors.WaitCursor
        Ticks1 = 0 : Timer2.Enabled = False
        Timer2.Interval = 2000
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' Credit sale through the hosted TransportWeb page: CreateTransaction returns a transport key,
    ''' the page for that key opens in wb in place of the account frame, and wb_DocumentCompleted
    ''' takes the result from the Processed.aspx address the page goes to once the card is done.
    ''' </summary>
    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        Dim StrSiteId As String
        Dim StrKey As String
        Dim Transport As New net.merchantware.transport.TransportService
        Dim TransRequest As New net.merchantware.transport.TransportRequest
        Dim TransResponse As net.merchantware.transport.TransportResponse

        Button19.Top = Button19.Top + 1

        Pause(0.04)

        Button19.Top = Button19.Top - 1

        strName = Trim(Combo1.Text)
        StrSiteId = Trim(TextBox1.Text)
        StrKey = Trim(TextBox2.Text)
        strAmount = Trim(TextAmount.Text)
        StrTerminalID = Trim(TextBox3.Text)

        lblResult.Text = ""
        lblRefID.Text = ""
        lblAuthCode.Text = ""
        lblResultURL.Text = ""
        lblLast4Digits.Text = ""

        TransRequest.TransactionType = "SALE"
        ' CDec throws on empty or non-numeric text, before the service is called.
        TransRequest.Amount = CDec(strAmount)
        TransRequest.ClerkId = Trim(salesperson)
        TransRequest.OrderNumber = Trim(Text3.Text)
        TransRequest.Dba = Trim(Form1.label1.Text)
        TransRequest.SoftwareName = "Pos Maid"
        TransRequest.SoftwareVersion = Ver
        TransRequest.ForceDuplicate = CheckBox1.Checked
        TransRequest.TerminalId = StrTerminalID
        TransRequest.RedirectLocation = "https://ps1.merchantware.net/TransPortWeb/Processed.aspx"

        ' CreateTransaction is a synchronous web service call, so the form waits for its reply.
        ' transportKey is kept in a form-level field for later use.
        TransResponse = Transport.CreateTransaction(strName, StrSiteId, StrKey, TransRequest)
        transportKey = TransResponse.TransportKey

        ' Without a key the service names the fields it refused in Messages.
        If Trim(transportKey) = "" Then
            Dim Msg As String = ""
            If Not TransResponse.Messages Is Nothing Then
                For Each Message1 As net.merchantware.transport.Message In TransResponse.Messages
                    ' Each refused field adds a line such as "Amount: " followed by its
                    ' information. When Messages is Nothing, the box shows an empty message.
                    Msg = Msg & Message1.Field & ": " & Message1.Information & vbCrLf
                Next
            End If
            MsgBox(Msg, MsgBoxStyle.Critical, "Error")
            Exit Sub
        End If

        ' Button18 puts the form back: height 207, wb hidden below, Frame1 shown.
        sURL = "https://transport.merchantware.net/v4/transportweb.aspx?transportKey=" & transportKey
        Frame1.Visible = False
        Me.Height = 600
        CenterForm(Me)
        ' wb is moved from its hidden spot to the top-left of the form before it navigates.
        wb.Location = New System.Drawing.Point(12, 4)
        wb.Visible = True
        wb.Navigate(sURL)
    End Sub


End Class
