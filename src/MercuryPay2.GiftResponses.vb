' Declares four nested data holders with no logic: GiftSale, GiftRefund, GiftAddValue and
' GiftBalance, each carrying a result code, auth code, card type, last four, message and reference
' ID.
Partial Public Class MercuryPay2
    Inherits Form

    ''' <summary>
    ''' The properties have no As clause, so each is typed Object and accepts any value without
    ''' conversion.
    ''' </summary>
    Public Class GiftSale
        Public Property ResultCode
        Public Property AuthCode
        Public Property Amount
        Public Property CardType
        Public Property Last4
        Public Property Message
        Public Property RefID
    End Class
    Public Class GiftRefund
        Public Property ResultCode
        Public Property AuthCode
        Public Property Amount
        Public Property CardType
        Public Property Last4
        Public Property Message
        Public Property RefID
    End Class
    Public Class GiftAddValue
        Public Property ResultCode
        Public Property AuthCode
        Public Property Amount
        Public Property CardType
        Public Property Last4
        Public Property Message
        Public Property RefID
    End Class
    Public Class GiftBalance
        Public Property ResultCode
        Public Property AuthCode
        ''' <summary>
        ''' This takes the place of the Amount property that the other three classes have, so code
        ''' filling or reading them must pick the field by class.
        ''' </summary>
        Public Property GiftCardBalance
        Public Property CardType
        Public Property Last4
        Public Property Message
        Public Property RefID
    End Class
End Class
