' Stand-in for DSIPDCXLib.DsiPDCX, the Mercury (Datacap) card-processing control: ProcessTransaction
' reads the XML request (TStream/Admin or TStream/Transaction) and answers with an RStream reply
' computed from it (amount approved = amount asked) with the card of StandInCard.
Imports System.Xml

Namespace DSIPDCXLib

    Public Class DsiPDCX

        Private hostList As String = ""
        Private connectTimeout As Short
        Private responseTimeout As Short

        ''' <summary>
        ''' This stub only stores the host list and ignores processControl, and the timeouts below
        ''' are stored but never read, because no host is ever contacted; the real control sends
        ''' each transaction to these servers.
        ''' </summary>
        Public Sub ServerIPConfig(ByVal hosts As String, ByVal processControl As Short)
            hostList = hosts
        End Sub

        Public Sub SetConnectTimeout(ByVal seconds As Short)
            connectTimeout = seconds
        End Sub

        Public Sub SetResponseTimeout(ByVal seconds As Short)
            responseTimeout = seconds
        End Sub

        Public Function ProcessTransaction(ByVal request As String, ByVal processControl As Short, ByVal clientServerPassword As String, ByVal userTrace As String) As String
            Dim doc As New XmlDocument()
            doc.LoadXml(request)
            Dim tranType As String = Field(doc, "TranType")
            Dim tranCode As String = Field(doc, "TranCode")

            ' Admin requests (SecureDeviceInit) only set up the card reader.
            If doc.GetElementsByTagName("Admin").Count > 0 Then
                Return Reply(Status("Success", "Secure device initialized"))
            End If

            Dim reason As String = ""
            Dim amount As Decimal
            Dim asked As Boolean = ParseAmount(Field(doc, "Purchase"), amount)
            If Field(doc, "MerchantID") = "" Then
                reason = "MERCHANT ID MISSING"
            ElseIf tranCode = "VoidSaleByRecordNo" Then
                If Field(doc, "RecordNo") = "" Then reason = "RECORD NUMBER MISSING"
            ElseIf tranCode <> "Balance" AndAlso Not asked Then
                reason = "INVALID AMOUNT"
            ElseIf Not LuhnValid(CardNumber(False)) Then
                reason = "INVALID CARD NUMBER"
            End If
            If reason <> "" Then
                Return Reply(Status("Declined", reason) & "<TranResponse>" & Element("TranCode", tranCode) & "</TranResponse>")
            End If

            ' Prepaid (gift) cards keep their balance for this run of the program.
            Dim balance As String = ""
            If tranType = "PrePaid" Then
                Dim current As Decimal
                GiftBalances.TryGetValue(CardNumber(False), current)
                Select Case tranCode
                    Case "Issue", "Reload", "Return"
                        current += amount
                    Case "Sale"
                        If amount > current Then
                            Return Reply(Status("Declined", "INSUFFICIENT FUNDS") & "<TranResponse>" & Element("TranCode", tranCode) & "</TranResponse>")
                        End If
                        current -= amount
                End Select
                GiftBalances(CardNumber(False)) = current
                balance = "<Balance>" & current.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & "</Balance>"
            End If

            Dim approved As String = If(asked, amount.ToString("0.00", Globalization.CultureInfo.InvariantCulture), "0.00")
            Dim reference As String = NextReference()
            Dim tran As New Text.StringBuilder()
            tran.Append("<TranResponse>")
            tran.Append(Element("MerchantID", Field(doc, "MerchantID")))
            tran.Append(Element("AcctNo", Mask(CardNumber(False), "X"c)))
            tran.Append(Element("CardType", If(tranType = "PrePaid", "OTHER", If(tranType = "Debit", "DEBIT", CardBrand(CardNumber(False))))))
            tran.Append(Element("TranCode", tranCode))
            tran.Append(Element("AuthCode", NextAuthCode()))
            tran.Append(Element("CaptureStatus", "Captured"))
            tran.Append(Element("RefNo", reference))
            tran.Append(Element("InvoiceNo", Field(doc, "InvoiceNo")))
            tran.Append(Element("OperatorID", Field(doc, "OperatorID")))
            tran.Append("<Amount>" & Element("Purchase", approved) & Element("Authorize", approved) & balance & "</Amount>")
            tran.Append(Element("RecordNo", If(tranCode = "VoidSaleByRecordNo", Field(doc, "RecordNo"), "R" & reference)))
            tran.Append("</TranResponse>")
            Return Reply(Status("Approved", "APPROVED") & tran.ToString())
        End Function

        ' Text of the first element of that name anywhere in the request, or "".
        Private Shared Function Field(ByVal doc As XmlDocument, ByVal name As String) As String
            Dim nodes As XmlNodeList = doc.GetElementsByTagName(name)
            If nodes.Count = 0 Then Return ""
            Return nodes(0).InnerText.Trim()
        End Function

        Private Shared Function Element(ByVal name As String, ByVal value As String) As String
            Return "<" & name & ">" & Security.SecurityElement.Escape(value) & "</" & name & ">"
        End Function

        Private Shared Function Status(ByVal cmdStatus As String, ByVal textResponse As String) As String
            Return "<CmdResponse>" & Element("CmdStatus", cmdStatus) & Element("TextResponse", textResponse) & "</CmdResponse>"
        End Function

        Private Shared Function Reply(ByVal body As String) As String
            Return "<RStream>" & body & "</RStream>"
        End Function

    End Class

End Namespace
