' Stand-in for SIM.Charge, the library that talks to the PCCharge payment server: Process answers
' from the request itself (amount approved = amount asked) with the card of StandInCard.
Namespace SIM

    Public Class Charge

        ' Nested, because PCCharge's field named SIM hides this namespace inside that form.
        Public Enum PaymentSoftware
            PCCharge
        End Enum

        Public Enum CommType
            TCPIP
        End Enum

        Public Enum Command
            Charge
            CreditVoid
            CreditReturn
        End Enum

        Public UseUSBCardReader As Boolean
        Public USBDeviceIndex As Integer
        Public SSL As Boolean
        Public PaymentEngine As PaymentSoftware
        Public CommMethod As CommType
        Public Action As Command
        Public MerchantNumber As String = ""
        Public Processor As String = ""
        Public UserID As String = ""
        Public IPAddress As String = ""
        Public Port As String = ""
        Public Amount As String = ""
        Public Ticket As String = ""
        Public TroutD As String = ""
        Public Timeout As String = ""
        Public SwipeTimeout As String = ""
        Public LoggingLevel As String = ""
        Public MaxLogSize As String = ""

        Public ErrorCode As Integer
        Public ErrorDescription As String = ""

        Private result As String = ""
        Private resultCode As String = ""
        Private responseText As String = ""
        Private authCode As String = ""
        Private reference As String = ""
        Private troutDResult As String = ""
        Private card As String = ""

        ''' <summary>
        ''' This stub always gives this one fixed entry, whatever is plugged in; the real library
        ''' lists the USB card readers it finds.
        ''' </summary>
        Public Function GetUSBDeviceList() As List(Of String)
            Return New List(Of String) From {"USB card reader"}
        End Function

        ' True when the request reached the payment server (always, here); the answer itself is
        ' in GetResult: CAPTURED, or NOT CAPTURED with the reason in GetAuthCode.
        Public Function Process() As Boolean
            Dim reason As String = ""
            Dim asked As Decimal
            If Action = Command.CreditVoid Then
                If Trim(TroutD) = "" Then reason = "INVALID TROUTD"
            ElseIf Not ParseAmount(Amount, asked) Then
                reason = "INVALID AMOUNT"
            ElseIf Not LuhnValid(CardNumber(False)) Then
                reason = "INVALID CARD NUMBER"
            End If
            card = Mask(CardNumber(False), "X"c)
            ' The errors are always cleared because this stub never contacts a server: IPAddress,
            ' Port and Timeout are never read, while the real library reports failed connections
            ' here.
            ErrorCode = 0
            ErrorDescription = ""
            If reason = "" Then
                result = "CAPTURED"
                resultCode = "0"
                authCode = NextAuthCode()
                reference = NextReference()
                troutDResult = If(Action = Command.CreditVoid, TroutD, NextReference())
                responseText = "APPROVED " & authCode
            Else
                result = "NOT CAPTURED"
                resultCode = "1"
                authCode = reason
                reference = ""
                troutDResult = ""
                responseText = "DECLINED: " & reason
            End If
            Return True
        End Function

        Public Function GetResult() As String
            Return result
        End Function

        Public Function GetResultCode() As String
            Return resultCode
        End Function

        Public Function GetResponseText() As String
            Return responseText
        End Function

        Public Function GetAuthCode() As String
            Return authCode
        End Function

        Public Function GetReference() As String
            Return reference
        End Function

        Public Function GetTroutD() As String
            Return troutDResult
        End Function

        Public Function GetCard() As String
            Return card
        End Function

        Public Sub ClearProps()
            MerchantNumber = "" : Processor = "" : UserID = "" : IPAddress = "" : Port = ""
            Amount = "" : Ticket = "" : TroutD = "" : Timeout = "" : SwipeTimeout = "" : LoggingLevel = "" : MaxLogSize = ""
            result = "" : resultCode = "" : responseText = "" : authCode = "" : reference = "" : troutDResult = "" : card = ""
            ErrorCode = 0 : ErrorDescription = ""
        End Sub

    End Class

End Namespace
