' Prints a till receipt for the current sale and fills the form's quick-menu and sub-menu buttons
' from database tables. The receipt handler draws a logo, an optional barcode, a company header,
' item lines and tax and total lines down the page, moving one vertical cursor. As it prints, it
' deletes each printed item from the sales table, so printing empties the sale. The button
' routines clear their slots, read button rows ordered by ButtonOrder then ButtonName, and pass
' each name to an Add function that fills the first hidden slot and reports when the slots run
' out. State passes through form fields such as SQLConnectionString, TableString,
' SqlCommandString, MainSubMenu and the totals gt, tx, tx2 and QtyTotal.
Imports Microsoft.VisualBasic.PowerPacks
Imports Microsoft.Office.Interop
Imports DSIPDCXLib
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Globalization.CultureInfo
Imports System.Data.SQLite
Imports System.Data.SqlServerCe
Imports Newtonsoft

Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub PrintDocument1_QueryPageSettings(sender As System.Object, e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
    End Sub

    Private Sub PrintDocument2_BeginPrint(sender As System.Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument2.BeginPrint

    End Sub

    Private Sub PrintDocument2_EndPrint(sender As System.Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument2.EndPrint


    End Sub

    ''' <summary>
    ''' Draws the whole receipt on one page, since HasMorePages is never set. It also deletes the
    ''' rows of the sales table as it goes, so a second print of the same sale finds that table
    ''' empty.
    ''' </summary>
    Private Sub PrintDocument2_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage

        Dim f1 As New Font(ReceiptFontName, ReceiptFontSize)

        Dim sqlconn As SQLiteConnection
        Dim sqlcomW As SQLiteCommand
        Dim sdrW As SQLiteDataReader

        Dim NotFinished As Boolean
        Dim ReceiptMessage As String
        Dim ItemNo As Short
        Dim Price As Single
        Dim Qty As Single
        '
        Dim ItemID As String
        '
        Dim ReceiptWidth As Single

        ' The totals are reset first, so with an empty sales table the tax and total lines print
        ' as zero.
        gt = 0
        tx = 0
        tx2 = 0
        Dim DataGridRecordCount As Short = DataGridView1.RowCount
        Dim counter As Integer = 0
        QtyTotal = 0

        ' Going through the short date and time strings drops the seconds from the printed time.
        dd = CDate(Today.ToShortDateString)
        tt = CDate(TimeOfDay.ToShortTimeString)
        '
        Dim width2 As Double = PrinterPaperWidthOldWay / 14.39640911223211
        ' width2 is the configured paper width scaled by a fixed divisor. The printer's visible
        ' clip width is used when it lies within 5 units of that value; otherwise the scaled value
        ' is used. With a scaled width of 280, a clip of 283.5 is kept, while a clip of 300 falls
        ' back to 280.
        If Math.Abs(width2 - e.Graphics.VisibleClipBounds.Width) < 5 Then ' got paper width
            ReceiptWidth = e.Graphics.VisibleClipBounds.Width
        Else
            ReceiptWidth = CSng(PrinterPaperWidthOldWay / 14.39640911223211)
        End If

        Dim Docnum As String = "Invoice #: "
        Dim reg As String = "Register ID: "
        Dim loc As String = "Location: "
        Dim Date_Time As String = "Date and time: "
        Dim user As String = "Employee: "

        ' topMargin is the vertical cursor for every line below; each drawn line adds the height
        ' of its font.
        Dim topMargin As Single = PrintDocument1.DefaultPageSettings.Margins.Top
        ' The logo is drawn only when a path is set, the file exists and the ReceiptLogo option is
        ' on.
        If Not logo = "none" And FExists(logo) = True And ReceiptLogo = True Then
            Dim logoImage As Image = Image.FromFile(logo)
            ' The usable width is ReceiptWidth less Hpm percent of it. With ReceiptWidth 280 and
            ' Hpm 10 it is 252, so a 504×100 logo gets ratio 0.5 and is drawn at 252×50.
            If logoImage.Width > (ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) Then
                Dim ratio As Single = (ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) / logoImage.Width
                Dim newWidth As Single = logoImage.Width * ratio
                Dim newHeight As Single = logoImage.Height * ratio
                e.Graphics.DrawImage(logoImage, 0, 0, newWidth, newHeight)
                topMargin = topMargin + newHeight
            ElseIf logoImage.Width < (ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) Then
                Dim centerX = (ReceiptWidth - ((ReceiptWidth * Hpm) / 100) - logoImage.Width) / 2
                e.Graphics.DrawImage(logoImage, centerX, 0)
                topMargin = topMargin + logoImage.Height
            Else
                e.Graphics.DrawImage(logoImage, 0, 0)
                topMargin = topMargin + logoImage.Height
            End If
            ' One blank text line separates the logo from the text below.
            topMargin = topMargin + f1.Height
            ' Disposing the image releases the logo file that Image.FromFile holds open.
            logoImage.Dispose()
        End If

        OpenSetupNT()
        Dim sqlconn1 As New SQLiteConnection(SQLConnectionString)
        Dim sdrC As SQLiteDataReader
        Dim sqlcomC As New SQLiteCommand(SqlCommandString, sqlconn1)
        sqlconn1.Open()
        sdrC = sqlcomC.ExecuteReader
        ' Only the first row read is used: its invnum plus one becomes invoiceid, so invnum 1041
        ' prints as invoice 1042. Nothing is written back here.
        While sdrC.Read()
            bii = CInt(sdrC.Item("invnum").ToString)
            invoiceid = CStr(bii + 1)
            Exit While
        End While
        sdrC.Close()
        sqlconn1.Close()

        ' The invoice number is wrapped in asterisks and drawn in the barcode font. After that the
        ' receipt font is restored and a blank line is added.
        If BarcodeReceipt = True Then
            f1.Dispose()
            f1 = New Font(BarcodeFont1, ReceiptFontSize)
            Dim centerX = ((ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) - e.Graphics.MeasureString("*" & invoiceid & "*", f1).Width) / 2
            e.Graphics.DrawString("*" & invoiceid & "*", f1, Brushes.Black, centerX, topMargin)
            topMargin = topMargin + f1.Height
            f1.Dispose()
            f1 = New Font(ReceiptFontName, ReceiptFontSize)
            topMargin = topMargin + f1.Height
        End If

        ' Centring subtracts the text width from the usable width and halves the rest. With 252
        ' usable and text 100 wide, x is 76.
        Dim centerX2 = ((ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) - e.Graphics.MeasureString(CompanyName1, f1).Width) / 2
        e.Graphics.DrawString(CompanyName1, f1, Brushes.Black, centerX2, topMargin)
        topMargin = topMargin + f1.Height
        centerX2 = ((ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) - e.Graphics.MeasureString(CompanyPhone, f1).Width) / 2
        e.Graphics.DrawString(CompanyPhone, f1, Brushes.Black, centerX2, topMargin)
        topMargin = topMargin + f1.Height
        centerX2 = ((ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) - e.Graphics.MeasureString(CompanyAddress, f1).Width) / 2
        e.Graphics.DrawString(CompanyAddress, f1, Brushes.Black, centerX2, topMargin)
        topMargin = topMargin + f1.Height
        topMargin = topMargin + f1.Height

        e.Graphics.DrawString(Docnum & invoiceid, f1, Brushes.Black, 0, topMargin)
        topMargin = topMargin + f1.Height
        topMargin = topMargin + f1.Height
        ' The cursor does not advance after the register line, so the location is drawn on the
        ' same row.
        e.Graphics.DrawString(reg & register, f1, Brushes.Black, 0, topMargin)

        ' Without the halving, this x right-aligns the location text against the usable width.
        centerX2 = ((ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) - e.Graphics.MeasureString(loc & CompanyLocation, f1).Width)
        e.Graphics.DrawString(loc & CompanyLocation, f1, Brushes.Black, centerX2, topMargin)
        topMargin = topMargin + f1.Height


        e.Graphics.DrawString(Date_Time & dd & " / " & tt, f1, Brushes.Black, 0, topMargin)
        topMargin = topMargin + f1.Height
        ' The employee line appears only when salesperson is neither "none" nor empty.
        If Not salesperson = "none" And Not salesperson = "" Then
            e.Graphics.DrawString(user & EmpFN & " " & EmpLN, f1, Brushes.Black, 0, topMargin)
            topMargin = topMargin + f1.Height
        End If

        topMargin = topMargin + f1.Height

        ' Dashes are added while the rule is still narrower than the usable width, so the rule can
        ' overrun it by up to one dash.
        Line1 = "-"
        While ReceiptWidth - ((ReceiptWidth * Hpm) / 100) > e.Graphics.MeasureString(Line1, f1).Width
            Line1 = Line1 + "-"
        End While
        e.Graphics.DrawString(Line1, f1, Brushes.Black, 0, topMargin)
        topMargin = topMargin + f1.Height


        ' The count decides whether the item loop runs at all; a count of zero skips it.
        OpenSalesGrid()
        sqlconn1 = New SQLiteConnection(SQLConnectionString)
        sqlcomC = New SQLiteCommand("SELECT COUNT(*) FROM " & TableString, sqlconn1)
        sqlconn1.Open()

        DataGridRecordCount = sqlcomC.ExecuteScalar()

        sqlconn1.Close()
        If DataGridRecordCount = 0 Then NotFinished = True

        QtyTotal = 0
        ' Each pass reads only the first sales row, deletes every row with that itemno and counts
        ' what is left. The loop ends when the count is zero, so printing empties the sales table.
        ' Rows that share an itemno print as one line. With an empty table the body does not
        ' run.
        While NotFinished = False ' FOR the total number of records (grand total of all records)
            OpenSalesGrid()

            sqlconn1 = New SQLiteConnection(SQLConnectionString)
            Dim sqlcom1 As SQLiteCommand
            Dim sdr1 As SQLiteDataReader
            sqlcom1 = New SQLiteCommand(SqlCommandString, sqlconn1)
            sqlconn1.Open()
            sdr1 = sqlcom1.ExecuteReader()
            ' Only the first row is read. Its price and qty stand for every row with the same
            ' itemno that the delete below removes.
            While sdr1.Read()
                ItemNo = CShort(sdr1.Item("itemno").ToString)
                Price = CSng(sdr1.Item("price").ToString)
                Qty = CSng(sdr1.Item("qty").ToString)

                ItemID = sdr1.Item("ItemID").ToString
                ' gt is taken from the Text5 box on each pass, not summed from the rows, so the
                ' printed total is whatever that box holds.
                gt = FormatNumber(CSng(Text5.Text), Decimals1)
                Exit While
            End While

            ' The delete runs on the connection whose reader is still open and removes every row
            ' with this itemno, which is what moves the loop forward.
            sqlcom1 = New SQLiteCommand("DELETE FROM " & TableString & " WHERE itemno = @itemno", sqlconn1)
            sqlcom1.Parameters.AddWithValue("@itemno", ItemNo)
            sqlcom1.ExecuteNonQuery()
            sdr1.Close()
            sqlconn1.Close()


            ' A fresh count after the delete ends the loop once the table is empty.
            sqlconn1 = New SQLiteConnection(SQLConnectionString)
            sqlcom1 = New SQLiteCommand("SELECT COUNT(*) FROM " & TableString, sqlconn1)
            sqlconn1.Open()
            Dim icount As Integer = sqlcom1.ExecuteScalar
            If icount = 0 Then
                NotFinished = True
            End If
            sqlconn1.Close()

            ' Both tax amounts come from the Text2 and Text8 boxes and are rounded to Decimals1
            ' places.
            tx = FormatNumber(CSng(Text2.Text), Decimals1)
            tx2 = FormatNumber(CSng(Text8.Text), Decimals1)


            ' The whole inventory table is scanned for each printed item. When several rows match,
            ' the last one's description wins.
            OpenInventory()
            sqlconn = New SQLiteConnection(SQLConnectionString)
            sqlcomW = New SQLiteCommand(SqlCommandString, sqlconn)
            sqlconn.Open()

            sdrW = sqlcomW.ExecuteReader()
            While sdrW.Read()
                ' Trimming and upper-casing both sides make the ItemID match ignore case and
                ' padding.
                If UCase(Trim(ItemID)) = UCase(Trim(sdrW.Item("ItemID").ToString)) Then ' to use barcode
                    ReceiptMessage = sdrW.Item("itemdescription").ToString
                End If
            End While
            sdrW.Close()
            sqlconn.Close()

            ' Each item adds two lines: quantity with description, then the indented ItemID with
            ' the price right-aligned on the same row.
            QtyTotal = QtyTotal + Qty
            e.Graphics.DrawString(Qty & " " & ReceiptMessage, f1, Brushes.Black, 0, topMargin)
            topMargin = topMargin + f1.Height
            e.Graphics.DrawString("   " & ItemID, f1, Brushes.Black, 0, topMargin)
            centerX2 = ((ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) - e.Graphics.MeasureString("  " & FormatNumber(Price, Decimals1), f1).Width)
            e.Graphics.DrawString("  " & FormatNumber(Price, Decimals1), f1, Brushes.Black, centerX2, topMargin)
            topMargin = topMargin + f1.Height

        End While
        ' The closing rule reuses the dash string built for the header rule, so both have the same
        ' length.
        e.Graphics.DrawString(Line1, f1, Brushes.Black, 0, topMargin)
        topMargin = topMargin + f1.Height

        Dim Total As String = "TOTAL: "

        topMargin = topMargin + f1.Height
        ' The first tax line always prints; its amount is right-aligned with the currency sign in
        ' front.
        e.Graphics.DrawString(taxname1 & ": ", f1, Brushes.Black, 0, topMargin)
        Dim centerX3 = ((ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) - e.Graphics.MeasureString(sign & "  " & FormatNumber(tx, Decimals1), f1).Width)
        e.Graphics.DrawString(sign & "  " & FormatNumber(tx, Decimals1), f1, Brushes.Black, centerX3, topMargin)
        topMargin = topMargin + f1.Height
        ' The second tax line is left out when taxname2, once trimmed, is "none".
        If Not Trim(taxname2) = "none" Then
            e.Graphics.DrawString(taxname2 & ": ", f1, Brushes.Black, 0, topMargin)
            centerX3 = ((ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) - e.Graphics.MeasureString(sign & "  " & FormatNumber(tx2, Decimals1), f1).Width)
            e.Graphics.DrawString(sign & "  " & FormatNumber(tx2, Decimals1), f1, Brushes.Black, centerX3, topMargin)
            topMargin = topMargin + f1.Height
        End If
        e.Graphics.DrawString(Total, f1, Brushes.Black, 0, topMargin)
        centerX3 = ((ReceiptWidth - ((ReceiptWidth * Hpm) / 100)) - e.Graphics.MeasureString(sign & "  " & FormatNumber(gt, Decimals1), f1).Width)
        e.Graphics.DrawString(sign & "  " & FormatNumber(gt, Decimals1), f1, Brushes.Black, centerX3, topMargin)
        topMargin = topMargin + f1.Height
        topMargin = topMargin + f1.Height
        ' The font is disposed at the end, after its last use for drawing.
        f1.Dispose()
    End Sub

    Private Sub PrintDocument2_QueryPageSettings(sender As System.Object, e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument2.QueryPageSettings

    End Sub

    Sub Maintenance()






    End Sub

    ''' <summary>
    ''' Rebuilds the sub-menu strip: it clears its slots, refills them from the sub-menu table, and
    ''' either opens the first sub-menu or hides the whole quick-button area.
    ''' </summary>
    Sub RefreshSubMenuButtons()
        HideSubMenuButton17()
        HideSubMenuButton18()
        HideSubMenuButton19()
        HideSubMenuButton20()
        HideSubMenuButton21()
        HideSubMenuButton22()
        HideSubMenuButton23()
        HideSubMenuButton24()
        Button16.Visible = False
        Button15.Visible = False
        Dim ButtonShown As Boolean 'flag indicating there are no buttons to show (see-no need to go on)
        OpenQuickSubMenuButtons()
        Dim sqlconn As New SQLiteConnection(SQLConnectionString)
        Dim sdr As SQLiteDataReader
        Dim sqlcom As New SQLiteCommand("SELECT * FROM " & TableString & " ORDER BY ButtonOrder,ButtonName", sqlconn)
        sqlconn.Open()
        sdr = sqlcom.ExecuteReader()
        ' Names that read "none" in any case or padding are skipped. The read stops once
        ' AddQuickSubMenuButton reports that the last slot is taken, so any rows beyond eight are
        ' ignored.
        While sdr.Read()
            If Trim(LCase(sdr.Item("ButtonName").ToString)) <> "none" Then
                If AddQuickSubMenuButton(Trim(sdr.Item("ButtonName").ToString)) = True Then
                    ButtonShown = True
                    Exit While
                Else
                    ButtonShown = True
                End If
            End If
        End While
        sdr.Close()
        sqlconn.Close()
        If ButtonShown = True Then 'if there is at least 1 button to bring
            Button16.Visible = True
            Button15.Visible = True
            'begin of code to activate the first button
            Button17_Click(Button17, New System.EventArgs) 'cause a click on the first button Button17 menu

        Else 'hide
            ' With no sub-menu names at all, the quick buttons 5 to 8 and 10 to 12 and the arrows
            ' Button13 and Button14 are hidden too.
            HideQuickButton5()
            HideQuickButton6()
            HideQuickButton7()
            HideQuickButton8()

            HideQuickButton10()
            HideQuickButton11()
            HideQuickButton12()
            Button14.Visible = False
            Button13.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Puts the name on the first hidden button from Button17 to Button24, so the slots must be
    ''' hidden before the first call. It returns True when Button24 has just been filled or every
    ''' slot was already visible; in the second case the name is dropped.
    ''' </summary>
    Private Function AddQuickSubMenuButton(ButtonName As String) As Boolean
        Dim bflag As Boolean = False
        If Button17.Visible = False Then
            Button17.Text = ButtonName
            Button17.Visible = True
        ElseIf Button18.Visible = False Then
            Button18.Text = ButtonName
            Button18.Visible = True
        ElseIf Button19.Visible = False Then
            Button19.Text = ButtonName
            Button19.Visible = True
        ElseIf Button20.Visible = False Then
            Button20.Text = ButtonName
            Button20.Visible = True
        ElseIf Button21.Visible = False Then
            Button21.Text = ButtonName
            Button21.Visible = True
        ElseIf Button22.Visible = False Then
            Button22.Text = ButtonName
            Button22.Visible = True
        ElseIf Button23.Visible = False Then
            Button23.Text = ButtonName
            Button23.Visible = True
        ElseIf Button24.Visible = False Then
            Button24.Text = ButtonName
            Button24.Visible = True
            ' Filling the eighth slot already signals full, so the caller stops reading without
            ' one more call.
            bflag = True
        Else
            bflag = True
        End If

        Return bflag
    End Function

    ''' <summary>
    ''' Rebuilds the quick buttons for the sub-menu held in MainSubMenu. It hides all seven slots
    ''' and the arrows, refills the slots from matching rows, and shows the arrows when any button
    ''' was added.
    ''' </summary>
    Sub RefreshQuickButtons()

        HideQuickButton5()
        HideQuickButton6()
        HideQuickButton7()
        HideQuickButton8()

        HideQuickButton10()
        HideQuickButton11()
        HideQuickButton12()
        Button14.Visible = False
        Button13.Visible = False
        Dim ButtonShown As Boolean 'flag indicating there are no buttons to show (see-no need to go on)
        OpenQuickButtons()
        Dim sqlconn As New SQLiteConnection(SQLConnectionString)
        Dim sdr As SQLiteDataReader
        ' The sub-menu name is passed as a parameter, while the table name is joined into the SQL
        ' text.
        Dim sqlcom As New SQLiteCommand("SELECT * FROM " & TableString & " WHERE SubMenu = @SubMenu ORDER BY ButtonOrder,ButtonName", sqlconn)
        sqlcom.Parameters.AddWithValue("@SubMenu", MainSubMenu)
        sqlconn.Open()
        sdr = sqlcom.ExecuteReader()
        While sdr.Read()
            If Trim(LCase(sdr.Item("ButtonName").ToString)) <> "none" Then
                If AddQuickButton(Trim(sdr.Item("ButtonName").ToString), Trim(sdr.Item("ButtonPicture").ToString)) = True Then
                    ButtonShown = True
                    Exit While
                Else
                    ButtonShown = True
                End If
            End If
        End While
        sdr.Close()
        sqlconn.Close()
        If ButtonShown = True Then 'if there is at least 1 button to bring
            Button14.Visible = True
            Button13.Visible = True


        End If
        ' Focus goes back to Text1 after the buttons are refreshed.
        Text1.Focus()
    End Sub
    ''' <summary>
    ''' Uses the same first-free-slot rule as AddQuickSubMenuButton. The slots are 5, 6, 7, 8, 10,
    ''' 11 and 12; a slot counts as free while its label is hidden. It returns True once slot 12 is
    ''' filled or all seven were taken.
    ''' </summary>
    Private Function AddQuickButton(ButtonName As String, ButtonPicture As String) As Boolean
        Dim bflag As Boolean = False
        If LblCom5.Visible = False Then
            ' The old picture is disposed before it is replaced, which releases its file. The slot
            ' is left without a picture when the path is "none" or the file is missing.
            If PicCom5.Image IsNot Nothing Then PicCom5.Image.Dispose()
            If Not ButtonPicture = "none" And FExists(ButtonPicture) = True Then
                PicCom5.Image = Image.FromFile(ButtonPicture)
            Else
                PicCom5.Image = Nothing
            End If
            LblCom5.Text = ButtonName
            ShowQuickButton5()
        ElseIf LblCom6.Visible = False Then
            If PicCom6.Image IsNot Nothing Then PicCom6.Image.Dispose()
            If Not ButtonPicture = "none" And FExists(ButtonPicture) = True Then
                PicCom6.Image = Image.FromFile(ButtonPicture)
            Else
                PicCom6.Image = Nothing
            End If
            LblCom6.Text = ButtonName
            ShowQuickButton6()
        ElseIf LblCom7.Visible = False Then
            If PicCom7.Image IsNot Nothing Then PicCom7.Image.Dispose()
            If Not ButtonPicture = "none" And FExists(ButtonPicture) = True Then
                PicCom7.Image = Image.FromFile(ButtonPicture)
            Else
                PicCom7.Image = Nothing
            End If
            LblCom7.Text = ButtonName
            ShowQuickButton7()
        ElseIf LblCom8.Visible = False Then
            If PicCom8.Image IsNot Nothing Then PicCom8.Image.Dispose()
            If Not ButtonPicture = "none" And FExists(ButtonPicture) = True Then
                PicCom8.Image = Image.FromFile(ButtonPicture)
            Else
                PicCom8.Image = Nothing
            End If
            LblCom8.Text = ButtonName
            ShowQuickButton8()
        ElseIf LblCom10.Visible = False Then
            If PicCom10.Image IsNot Nothing Then PicCom10.Image.Dispose()
            If Not ButtonPicture = "none" And FExists(ButtonPicture) = True Then
                PicCom10.Image = Image.FromFile(ButtonPicture)
            Else
                PicCom10.Image = Nothing
            End If
            LblCom10.Text = ButtonName
            ShowQuickButton10()
        ElseIf LblCom11.Visible = False Then
            If PicCom11.Image IsNot Nothing Then PicCom11.Image.Dispose()
            If Not ButtonPicture = "none" And FExists(ButtonPicture) = True Then
                PicCom11.Image = Image.FromFile(ButtonPicture)
            Else
                PicCom11.Image = Nothing
            End If
            LblCom11.Text = ButtonName
            ShowQuickButton11()
        ElseIf LblCom12.Visible = False Then
            If PicCom12.Image IsNot Nothing Then PicCom12.Image.Dispose()
            If Not ButtonPicture = "none" And FExists(ButtonPicture) = True Then
                PicCom12.Image = Image.FromFile(ButtonPicture)
            Else
                PicCom12.Image = Nothing
            End If
            LblCom12.Text = ButtonName
            ShowQuickButton12()
            bflag = True
        Else
            bflag = True
        End If

        Return bflag
    End Function


    ''' <summary>
    ''' Shows each of Button17 to Button24 whose text is not "none". For Button17 the click routine
    ''' is called instead of a show routine.
    ''' </summary>
    Private Sub ShowSubMenuButtons()
        Dim Done As Boolean  'flag indicating we're done since we've reached the max number of buttons
        'here we will decide how many buttons to show
        If Not Me.Button17.Text = "none" Then
            ClickSubMenuButton17()
            Done = True
        End If
        If Not Me.Button18.Text = "none" Then
            ShowSubMenuButton18()
            Done = True
        End If
        If Not Me.Button19.Text = "none" Then
            ShowSubMenuButton19()
            Done = True
        End If
        If Not Me.Button20.Text = "none" Then
            ShowSubMenuButton20()
            Done = True
        End If
        If Not Me.Button21.Text = "none" Then
            ShowSubMenuButton21()

            Done = True
        End If
        If Not Me.Button22.Text = "none" Then
            ShowSubMenuButton22()
            Done = True
        End If
        If Not Me.Button23.Text = "none" Then
            ShowSubMenuButton23()
            Done = True
        End If
        If Not Me.Button24.Text = "none" Then
            ShowSubMenuButton24()
            Done = True
        End If

        ' Done is True when at least one button text is not "none"; only then are Button15 and
        ' Button16 shown.
        If Done = True Then
            Me.Button16.Visible = True
            Me.Button15.Visible = True
        End If
    End Sub

End Class
