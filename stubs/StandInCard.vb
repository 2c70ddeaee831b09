' Shared by the card-processor stand-ins, those inside Stubs.dll (ChargeItPro, PCCharge, DsiPDCX)
' and the programs stubs/XCharge, stubs/CayGen and stubs/ProcessorHost (each compiles it in): the
' card the stand-in terminal reads, the checks the processors make on it, the amount a request
' asks for, and the files kept beside the program.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

Module StandInCard

    Friend Function Money(ByVal Amount As Decimal) As String
        Return Amount.ToString("0.00##", CultureInfo.CurrentCulture)
    End Function

    ''' <summary>
    ''' The card the terminal reads: STANDIN_CARD, or STANDIN_GIFTCARD for gift cards in the stand-in
    ''' programs; test cards otherwise. The stand-ins inside Stubs.dll read STANDIN_CARD for every job.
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

    ''' <summary>The amount a request asks for, read as CSng reads it (current culture); False when it is missing, not a number, or not above zero.</summary>
    Friend Function ParseAmount(ByVal Text As String, ByRef Amount As Decimal) As Boolean
        Return Decimal.TryParse(Trim(Text), NumberStyles.Number Or NumberStyles.AllowCurrencySymbol, CultureInfo.CurrentCulture, Amount) AndAlso Amount > 0
    End Function

    ' Gift card balances the stand-ins inside Stubs.dll keep for this run of the program, by card number.
    Friend ReadOnly GiftBalances As New Dictionary(Of String, Decimal)

    Private ReadOnly Dice As New Random()
    Private Counter As Integer

    Friend Function NextAuthCode() As String
        Return Dice.Next(0, 1000000).ToString("000000")
    End Function

    ' Time of the answer plus a per-run counter, so references differ between calls and runs.
    Friend Function NextReference() As String
        Counter += 1
        Return Date.Now.ToString("yyMMddHHmmss") & (Counter Mod 100).ToString("00")
    End Function

    ''' <summary>A file beside the program.</summary>
    Friend Function ProgramFile(ByVal Name As String) As String
        ' Started as "<folder>\<name>.exe" on Mono, the location keeps the backslash.
        Return Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\"c, Path.DirectorySeparatorChar)), Name)
    End Function

End Module
