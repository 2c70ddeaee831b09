' Stand-in for the PowerPacks VB6 Printer and Printers compatibility objects: Print records text at
' CurrentX/CurrentY (twips, the VB6 default scale) in the current font, and EndDoc prints the pages
' through a System.Drawing.Printing.PrintDocument on the printer named by DeviceName.
Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    Public Class Printer

        Private Const TwipsPerPoint As Single = 20.0F

        Private Class PrintedText
            Public X As Single
            Public Y As Single
            Public Text As String
            Public Font As Font
            Public Color As Color
        End Class

        Private ReadOnly pages As New List(Of List(Of PrintedText))
        Private ReadOnly printerName As String
        Private printableArea As RectangleF = RectangleF.Empty

        Public CurrentX As Single
        Public CurrentY As Single
        Public ForeColor As Integer
        Public Font As Font = New Font("Arial", 10.0F)

        ' The default printer.
        Public Sub New()
            printerName = New PrinterSettings().PrinterName
        End Sub

        Friend Sub New(ByVal deviceName As String)
            printerName = deviceName
        End Sub

        Public ReadOnly Property DeviceName As String
            Get
                Return printerName
            End Get
        End Property

        Public Property FontName As String
            Get
                Return Font.Name
            End Get
            Set(ByVal value As String)
                Font = New Font(value, Font.SizeInPoints, Font.Style)
            End Set
        End Property

        Public Property FontSize As Single
            Get
                Return Font.SizeInPoints
            End Get
            Set(ByVal value As Single)
                Font = New Font(Font.FontFamily, value, Font.Style)
            End Set
        End Property

        Public Property FontBold As Boolean
            Get
                Return Font.Bold
            End Get
            Set(ByVal value As Boolean)
                SetStyle(FontStyle.Bold, value)
            End Set
        End Property

        Public Property FontItalic As Boolean
            Get
                Return Font.Italic
            End Get
            Set(ByVal value As Boolean)
                SetStyle(FontStyle.Italic, value)
            End Set
        End Property

        Public Property FontUnderline As Boolean
            Get
                Return Font.Underline
            End Get
            Set(ByVal value As Boolean)
                SetStyle(FontStyle.Underline, value)
            End Set
        End Property

        Public Property FontStrikethru As Boolean
            Get
                Return Font.Strikeout
            End Get
            Set(ByVal value As Boolean)
                SetStyle(FontStyle.Strikeout, value)
            End Set
        End Property

        Private Sub SetStyle(ByVal flag As FontStyle, ByVal turnOn As Boolean)
            Font = New Font(Font, If(turnOn, Font.Style Or flag, Font.Style And Not flag))
        End Sub

        ' The printable width and height of the page, in twips.
        Public ReadOnly Property ScaleWidth As Single
            Get
                Return Area.Width * 14.4F
            End Get
        End Property

        Public ReadOnly Property ScaleHeight As Single
            Get
                Return Area.Height * 14.4F
            End Get
        End Property

        ' PrintableArea is in hundredths of an inch; a twip is 1/1440 inch. Mono reports no
        ' printable area and no hard margins, so there the whole paper is printable.
        Private ReadOnly Property Area As RectangleF
            Get
                If printableArea.IsEmpty Then
                    Dim settings As New PrinterSettings()
                    If printerName <> "" Then settings.PrinterName = printerName
                    Dim page As PageSettings = settings.DefaultPageSettings
                    printableArea = page.PrintableArea
                    If printableArea.IsEmpty Then printableArea = New RectangleF(0, 0, page.PaperSize.Width, page.PaperSize.Height)
                End If
                Return printableArea
            End Get
        End Property

        Public Function TextWidth(ByVal Text As String) As Single
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                g.PageUnit = GraphicsUnit.Point
                Return g.MeasureString(Text, Font, PointF.Empty, Layout).Width * TwipsPerPoint
            End Using
        End Function

        ' Height of one line of the current font, in twips (1440 twips per inch).
        Private Function LineHeight() As Single
            Return Font.GetHeight(1440.0F)
        End Function

        ' Prints the text at CurrentX, CurrentY, then moves to the start of the next line; a line that
        ' would pass the bottom of the page starts a new page.
        Public Sub Print(ByVal Text As Object)
            If pages.Count = 0 Then pages.Add(New List(Of PrintedText))
            If CurrentY + LineHeight() > ScaleHeight AndAlso pages(pages.Count - 1).Count > 0 Then
                pages.Add(New List(Of PrintedText))
                CurrentY = 0
            End If
            Dim item As New PrintedText
            item.X = CurrentX
            item.Y = CurrentY
            item.Text = CStr(Text)
            item.Font = Font
            item.Color = ColorTranslator.FromOle(ForeColor)
            pages(pages.Count - 1).Add(item)
            CurrentX = 0
            CurrentY += LineHeight()
        End Sub

        ' Ends the document: the pages go to the printer and the Printer starts again at the top.
        Public Sub EndDoc()
            If pages.Count > 0 Then
                Dim pageIndex As Integer = 0
                Using document As New PrintDocument()
                    If printerName <> "" Then document.PrinterSettings.PrinterName = printerName
                    document.PrintController = New StandardPrintController()
                    AddHandler document.PrintPage,
                        Sub(sender As Object, e As PrintPageEventArgs)
                            e.Graphics.PageUnit = GraphicsUnit.Point
                            For Each item As PrintedText In pages(pageIndex)
                                Using brush As New SolidBrush(item.Color)
                                    e.Graphics.DrawString(item.Text, item.Font, brush, item.X / TwipsPerPoint, item.Y / TwipsPerPoint, Layout)
                                End Using
                            Next
                            pageIndex += 1
                            e.HasMorePages = pageIndex < pages.Count
                        End Sub
                    document.Print()
                End Using
            End If
            pages.Clear()
            CurrentX = 0
            CurrentY = 0
        End Sub

        Private Shared ReadOnly Property Layout As StringFormat
            Get
                Dim format As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
                format.FormatFlags = format.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
                Return format
            End Get
        End Property

    End Class

    ' The printers installed on this machine, in the order PrinterSettings.InstalledPrinters lists them.
    Public Class PrinterCollection
        Public ReadOnly Property Count As Integer
            Get
                Return PrinterSettings.InstalledPrinters.Count
            End Get
        End Property

        ' An index past the end is "subscript out of range" (Err.Number 9), as callers expect.
        Default Public ReadOnly Property Item(ByVal index As Integer) As Printer
            Get
                If index < 0 OrElse index >= Count Then Throw New IndexOutOfRangeException()
                Return New Printer(PrinterSettings.InstalledPrinters(index))
            End Get
        End Property
    End Class

    Public Module PrinterGlobals
        Public ReadOnly Property Printers As New PrinterCollection
    End Module

End Namespace
