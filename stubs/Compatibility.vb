' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 compatibility library): list items,
' twips and pixels, font changes and Format, as the program calls them.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support

        ' A twip is 1/1440 inch; at 96 dots per inch one pixel is 15 twips.
        Private Const TwipsPerPixel As Double = 1440.0 / 96.0

        ' The text of item Index of a ListBox or ComboBox, as the list shows it.
        Public Function GetItemString(ByVal LB As Object, ByVal Index As Integer) As String
            Dim list As ListControl = DirectCast(LB, ListControl)
            Return list.GetItemText(ItemsOf(LB)(Index))
        End Function

        Public Sub SetItemString(ByVal LB As Object, ByVal Index As Integer, ByVal Item As String)
            ItemsOf(LB)(Index) = Item
        End Sub

        Private Function ItemsOf(ByVal LB As Object) As System.Collections.IList
            If TypeOf LB Is ListBox Then Return DirectCast(LB, ListBox).Items
            Return DirectCast(LB, ComboBox).Items
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            ' The ratio here is always 96 DPI, unlike the compatibility library, which uses the
            ' screen's actual DPI. At 120 DPI that library counts 12 twips per pixel, so 100
            ' pixels there gives 1200 twips, but 1500 here.
            Return X * TwipsPerPixel
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * TwipsPerPixel
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X / TwipsPerPixel
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y / TwipsPerPixel
        End Function

        Public Function FontChangeName(ByVal CurrentFont As Font, ByVal Name As String) As Font
            Return New Font(Name, CurrentFont.Size, CurrentFont.Style, CurrentFont.Unit)
        End Function

        Public Function FontChangeSize(ByVal CurrentFont As Font, ByVal Size As Single) As Font
            Return New Font(CurrentFont.FontFamily, Size, CurrentFont.Style, CurrentFont.Unit)
        End Function

        Public Function FontChangeBold(ByVal CurrentFont As Font, ByVal Bold As Boolean) As Font
            Return WithStyle(CurrentFont, FontStyle.Bold, Bold)
        End Function

        Public Function FontChangeItalic(ByVal CurrentFont As Font, ByVal Italic As Boolean) As Font
            Return WithStyle(CurrentFont, FontStyle.Italic, Italic)
        End Function

        Public Function FontChangeUnderline(ByVal CurrentFont As Font, ByVal Underline As Boolean) As Font
            Return WithStyle(CurrentFont, FontStyle.Underline, Underline)
        End Function

        Public Function FontChangeStrikeout(ByVal CurrentFont As Font, ByVal Strikeout As Boolean) As Font
            Return WithStyle(CurrentFont, FontStyle.Strikeout, Strikeout)
        End Function

        Private Function WithStyle(ByVal CurrentFont As Font, ByVal flag As FontStyle, ByVal turnOn As Boolean) As Font
            Dim style As FontStyle = If(turnOn, CurrentFont.Style Or flag, CurrentFont.Style And Not flag)
            Return New Font(CurrentFont, style)
        End Function

        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function

    End Module

End Namespace
