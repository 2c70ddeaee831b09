' Shared by the card-processor stand-ins (ChargeItPro, PCCharge, Mercury): the card that is "swiped"
' (declined when it fails the Luhn check),
' the gift balances, and the authorisation codes and references each answer hands out.
Imports System.Globalization

Namespace StandIn

    Friend Module TestCard

        ' The card the stand-in readers report: PM_TEST_CARD if set, else the usual Visa test number.
        Friend ReadOnly Property Number As String
            Get
                Dim card As String = Environment.GetEnvironmentVariable("PM_TEST_CARD")
                If String.IsNullOrEmpty(card) Then card = "4111111111111111"
                Return card
            End Get
        End Property

        Friend ReadOnly Property Masked As String
            Get
                Return New String("X"c, Number.Length - 4) & Number.Substring(Number.Length - 4)
            End Get
        End Property

        ' False for a number that fails the Luhn check: the processors decline it.
        Friend ReadOnly Property Valid As Boolean
            Get
                Dim sum As Integer = 0
                For i As Integer = 0 To Number.Length - 1
                    Dim digit As Integer = AscW(Number(Number.Length - 1 - i)) - 48
                    If digit < 0 Or digit > 9 Then Return False
                    If i Mod 2 = 1 Then digit = If(digit * 2 > 9, digit * 2 - 9, digit * 2)
                    sum += digit
                Next
                Return Number.Length >= 12 And sum Mod 10 = 0
            End Get
        End Property

        ' Card brand by its leading digits.
        Friend ReadOnly Property Brand As String
            Get
                If Number.StartsWith("4") Then Return "VISA"
                If Number.StartsWith("5") Then Return "MASTERCARD"
                If Number.StartsWith("34") OrElse Number.StartsWith("37") Then Return "AMEX"
                If Number.StartsWith("6") Then Return "DISCOVER"
                Return "OTHER"
            End Get
        End Property

        ' Gift card balances kept for this run of the program, by card number.
        Friend ReadOnly GiftBalances As New Dictionary(Of String, Decimal)

        Private ReadOnly Dice As New Random()
        Private Counter As Integer

        ' The amount a request asks for, read as CSng reads it (current culture); Nothing when it
        ' is missing, not a number, or not above zero.
        Friend Function AmountAsked(ByVal text As Object) As Decimal?
            Dim value As Decimal
            If text Is Nothing OrElse Not Decimal.TryParse(CStr(text).Trim(), NumberStyles.Number Or NumberStyles.AllowCurrencySymbol, CultureInfo.CurrentCulture, value) Then Return Nothing
            If value <= 0D Then Return Nothing
            Return value
        End Function

        Friend Function NextAuthCode() As String
            Return Dice.Next(0, 1000000).ToString("000000")
        End Function

        ' Time of the answer plus a per-run counter, so references differ between calls and runs.
        Friend Function NextReference() As String
            Counter += 1
            Return Date.Now.ToString("yyMMddHHmmss") & (Counter Mod 100).ToString("00")
        End Function

    End Module

End Namespace
