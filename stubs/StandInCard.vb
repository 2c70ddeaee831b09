' Shared by the card-processor stand-in programs (stubs/XCharge, stubs/CayGen and
' stubs/ProcessorHost each compile it in): the card the stand-in terminal reads, the checks the
' processors make on it, and the files kept beside the program.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

Module StandInCard

    Friend Function Money(ByVal Amount As Decimal) As String
        Return Amount.ToString("0.00##", CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' The card the terminal reads: STANDIN_CARD, or STANDIN_GIFTCARD for gift cards; test cards
    ''' otherwise.
    ''' </summary>
    Friend Function CardNumber(ByVal Gift As Boolean) As String
        Dim Card As String = Environment.GetEnvironmentVariable(If(Gift, "STANDIN_GIFTCARD", "STANDIN_CARD"))
        If Trim(Card) = "" Then Card = If(Gift, "6050110000000001", "4111111111111111")
        Return Replace(Trim(Card), " ", "")
    End Function

    Friend Function Last4(ByVal Card As String) As String
        If Card.Length <= 4 Then Return Card
        Return Card.Substring(Card.Length - 4)
    End Function

    ''' <summary>The card number with all but its last four digits hidden by the character given.</summary>
    Friend Function Mask(ByVal Card As String, ByVal Hidden As Char) As String
        If Card.Length <= 4 Then Return Card
        Return New String(Hidden, Card.Length - 4) & Last4(Card)
    End Function

    Friend Function LuhnValid(ByVal Card As String) As Boolean
        If Card.Length < 12 Or Not Regex.IsMatch(Card, "^[0-9]+$") Then Return False
        Dim Sum As Integer = 0
        For i As Integer = 0 To Card.Length - 1
            Dim Digit As Integer = AscW(Card(Card.Length - 1 - i)) - 48
            If i Mod 2 = 1 Then
                Digit = Digit * 2
                If Digit > 9 Then Digit = Digit - 9
            End If
            Sum = Sum + Digit
        Next
        Return Sum Mod 10 = 0
    End Function

    Friend Function CardBrand(ByVal Card As String) As String
        Dim Two As Integer = CInt(Val(Left(Card, 2)))
        Dim Four As Integer = CInt(Val(Left(Card, 4)))
        If Card.StartsWith("4") Then Return "VISA"
        If Two = 34 Or Two = 37 Then Return "AMEX"
        If Four = 6011 Or Two = 65 Then Return "DISCOVER"
        If (Two >= 51 And Two <= 55) Or (Four >= 2221 And Four <= 2720) Then Return "MASTERCARD"
        Return "OTHER"
    End Function

    ''' <summary>A file beside the program.</summary>
    Friend Function ProgramFile(ByVal Name As String) As String
        ' Started as "<folder>\<name>.exe" on Mono, the location keeps the backslash.
        Return Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar)), Name)
    End Function

End Module
