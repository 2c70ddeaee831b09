''' <summary>
''' Full-page receipt. FinishSale, PrntTblRcpt and the Form15 reprint fill it without showing it:
''' the lines go into List1-5, 7 and 8 (line, description, item ID, warranty, shipping, qty,
''' price), 21 to a page, and the totals into Label10-12, 19 and 20, made visible on the last page
''' only. PrintForm6 prints the page as laid out here on the receipt printer.
''' </summary>
Friend Class Form6
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls to put on paper, with their own Visible setting, collected by PrintForm6.
    ''' </summary>
    Dim PageControls As New List(Of Control)

    ''' <summary>
    ''' Fills the header from the shared settings and prints one page. The date is the sale's own
    ''' date and time (dd, tt) on a reprint and now otherwise. Form15 appends the register to l4
    ''' itself; the other callers leave it to this routine.
    ''' </summary>
    Public Sub PrintForm6()
        Label1.Text = CompanyName1
        Label2.Text = CompanyAddress
        Label3.Text = CompanyPhone
        Label4.Text = "Invoice #: " & invoiceid
        If l4.Text = "Register ID: " Then l4.Text = l4.Text & register
        Label6.Text = "Location: " & CompanyLocation
        If ReceiptReprint = True Then
            Label5.Text = "Date and time: " & dd & " / " & tt
            Label8.Text = ""
        Else
            Label5.Text = "Date and time: " & Today.ToShortDateString & " / " & TimeOfDay.ToShortTimeString
            If Not salesperson = "none" And Not salesperson = "" Then
                Label8.Text = "Employee: " & EmpFN & " " & EmpLN
            Else
                Label8.Text = ""
            End If
        End If
        Label23.Text = endmsg
        Label24.Text = endmsg2
        Label25.Text = endmsg3

        ' Visible also answers for the parent, and this form is never shown, so each control's own
        ' setting is read while it is briefly taken off the form.
        PageControls.Clear()
        Dim all As New List(Of Control)
        For Each c As Control In Controls
            all.Add(c)
        Next
        For Each c As Control In all
            Dim index As Integer = Controls.GetChildIndex(c)
            Controls.Remove(c)
            If c.Visible Then PageControls.Add(c)
            Controls.Add(c)
            Controls.SetChildIndex(c, index)
        Next

        ' The receipt printer is picked the same way as for the slip receipt: a numeric setting is
        ' an index into the installed printers.
        If IsNumeric(ReceiptPrinterData) Then
            PrintDocument1.PrinterSettings.PrinterName = System.Drawing.Printing.PrinterSettings.InstalledPrinters(CInt(Val(ReceiptPrinterData)))
        End If
        Dim pmgs As New System.Drawing.Printing.PageSettings
        With pmgs
            .Margins.Left = 0 : .Margins.Right = 0 : .Margins.Top = 0 : .Margins.Bottom = 0 : .Landscape = False
        End With
        PrintDocument1.DefaultPageSettings = pmgs
        PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' Draws the collected controls at their places on the form, a screen pixel (1/96 inch) to a
    ''' pixel, with the page centred on the paper. Print units are points (1/72 inch): Mono places
    ''' text in points whatever the page unit, so shapes and text are both given in points.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        e.Graphics.PageUnit = GraphicsUnit.Point
        Dim f As Single = 72.0! / 96.0!
        Dim ox As Single = Math.Max(0, (e.PageBounds.Width * 0.72! - ClientSize.Width * f) / 2)
        Dim oy As Single = Math.Max(0, (e.PageBounds.Height * 0.72! - ClientSize.Height * f) / 2)

        For Each c As Control In PageControls
            Dim r As New RectangleF(ox + c.Left * f, oy + c.Top * f, c.Width * f, c.Height * f)
            If TypeOf c Is ListBox Then
                Dim lb As ListBox = CType(c, ListBox)
                If lb.BorderStyle <> BorderStyle.None Then
                    e.Graphics.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
                End If
                Dim rowHeight As Single = lb.Font.GetHeight(e.Graphics) * 1.5!
                Dim y As Single = r.Y + 2
                For Each item As Object In lb.Items
                    If y + rowHeight > r.Bottom Then Exit For
                    ' Text is drawn at a point: Mono prints nothing for text given a layout rectangle.
                    e.Graphics.DrawString(CStr(item), lb.Font, Brushes.Black, r.X + 2, y)
                    y = y + rowHeight
                Next
            ElseIf TypeOf c Is PictureBox Then
                Dim pb As PictureBox = CType(c, PictureBox)
                If Not pb.Image Is Nothing Then
                    ' The logo keeps its proportions inside the box.
                    Dim ratio As Single = Math.Min(r.Width / pb.Image.Width, r.Height / pb.Image.Height)
                    e.Graphics.DrawImage(pb.Image, r.X, r.Y, pb.Image.Width * ratio, pb.Image.Height * ratio)
                End If
            ElseIf TypeOf c Is Label Then
                Dim lbl As Label = CType(c, Label)
                Dim caption As String = lbl.Text
                ' The first page carries no number of its own.
                If lbl Is Label7 And caption = "Page # " Then caption = "Page # 1"
                Dim x As Single = r.X
                Dim w As Single = e.Graphics.MeasureString(caption, lbl.Font).Width
                Select Case lbl.TextAlign
                    Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                        x = r.X + (r.Width - w) / 2
                    Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                        x = r.Right - w
                End Select
                e.Graphics.DrawString(caption, lbl.Font, Brushes.Black, x, r.Y)
            End If
        Next
        e.HasMorePages = False
    End Sub
End Class
