' Stand-in for the MerchantWARE transport service that the MerchantWARE sale (Button19) calls:
' CreateTransaction (SOAP, v4/transportService.asmx) checks the merchant and the request and
' hands out a transport key; the hosted card page (v4/transportweb.aspx?transportKey=...) takes
' the card for that key and sends the browser on to the request's RedirectLocation with
' ?Status=...&Token=...&AuthCode=...&AmountApproved=...&CardNumber=..., the query the form
' splits on "&".
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Web
Imports System.Xml

''' <summary>
''' CreateTransaction checks the credentials, a SALE type, an amount above zero and a redirect
''' location; if every check passes, it files the request in memory under a new GUID and returns
''' that as the transport key, otherwise it returns empty keys and the messages. The card page shows
''' a form for that key on GET. On POST it drops the key, so each key works once. It approves only
''' Luhn-valid cards, raising LastToken by one, and redirects with the result.
''' </summary>
Module Transport

    Private Const Ns As String = "http://transport.merchantware.net/v4/"

    Private Class Pending
        Public Amount As Decimal
        Public OrderNumber As String
        Public Dba As String
        Public RedirectLocation As String
    End Class

    Private Transactions As New Dictionary(Of String, Pending)
    ' References are numbered on from the start time, so a restart does not repeat them.
    Private LastToken As Long = 5000000000L + (DateTime.UtcNow.Ticks \ 10000000L) Mod 1000000000L

    Friend Sub Service(ByVal C As HttpListenerContext)
        Dim Doc As New XmlDocument
        Doc.Load(C.Request.InputStream)
        Dim Messages As New List(Of String)
        Dim Amount As Decimal
        If Value(Doc, "merchantName") = "" Or Value(Doc, "merchantSiteId") = "" Or Value(Doc, "merchantKey") = "" Then Messages.Add(Message("Credentials", "The merchant name, site ID and key are required."))
        If UCase(Value(Doc, "TransactionType")) <> "SALE" Then Messages.Add(Message("TransactionType", "Unsupported transaction type: " & Value(Doc, "TransactionType")))
        If Not (Decimal.TryParse(Value(Doc, "Amount"), NumberStyles.Number, CultureInfo.InvariantCulture, Amount) AndAlso Amount > 0) Then Messages.Add(Message("Amount", "The amount must be greater than zero."))
        If Value(Doc, "RedirectLocation") = "" Then Messages.Add(Message("RedirectLocation", "A redirect location is required."))
        Dim Key As String = ""
        If Messages.Count = 0 Then
            Key = Guid.NewGuid().ToString()
            Transactions(Key) = New Pending With {.Amount = Amount, .OrderNumber = Value(Doc, "OrderNumber"), .Dba = Value(Doc, "Dba"), .RedirectLocation = Value(Doc, "RedirectLocation")}
        End If
        Reply(C, 200, "text/xml; charset=utf-8", "<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" &
            "<soap:Body><CreateTransactionResponse xmlns=""" & Ns & """><CreateTransactionResult>" &
            "<TransportKey>" & Key & "</TransportKey><ValidationKey>" & If(Key = "", "", Guid.NewGuid().ToString()) & "</ValidationKey>" &
            "<Messages>" & String.Join("", Messages) & "</Messages>" &
            "</CreateTransactionResult></CreateTransactionResponse></soap:Body></soap:Envelope>")
    End Sub

    Private Function Value(ByVal Doc As XmlDocument, ByVal Name As String) As String
        Dim Nodes As XmlNodeList = Doc.GetElementsByTagName(Name, Ns)
        If Nodes.Count = 0 Then Return ""
        Return Trim(Nodes(0).InnerText)
    End Function

    Private Function Message(ByVal Field As String, ByVal Information As String) As String
        Return "<Message><Field>" & Global.System.Security.SecurityElement.Escape(Field) & "</Field><Information>" & Global.System.Security.SecurityElement.Escape(Information) & "</Information></Message>"
    End Function

    ''' <summary>
    ''' GET shows the card entry page for the transport key; POST charges the card typed there
    ''' (the test card unless changed) and redirects.
    ''' </summary>
    Friend Sub Page(ByVal C As HttpListenerContext)
        Dim Key As String = Trim(C.Request.QueryString("transportKey"))
        If Not Transactions.ContainsKey(Key) Then
            Reply(C, 404, "text/html; charset=utf-8", "<html><body><p>Unknown or already used transport key.</p></body></html>")
            Exit Sub
        End If
        Dim T As Pending = Transactions(Key)
        If C.Request.HttpMethod <> "POST" Then
            Reply(C, 200, "text/html; charset=utf-8", "<html><head><title>MerchantWARE</title></head><body>" &
                "<h3>" & HttpUtility.HtmlEncode(T.Dba) & "</h3><p>Order " & HttpUtility.HtmlEncode(T.OrderNumber) & " &mdash; Amount " & T.Amount.ToString("0.00", CultureInfo.InvariantCulture) & "</p>" &
                "<form method=""post"" action=""transportweb.aspx?transportKey=" & Key & """>Card number <input name=""CardNumber"" value=""" & CardNumber(False) & """> " &
                "<input type=""submit"" value=""Process""></form></body></html>")
            Exit Sub
        End If
        Dim Form As Specialized.NameValueCollection = HttpUtility.ParseQueryString(New StreamReader(C.Request.InputStream).ReadToEnd())
        Dim Card As String = Replace(Trim(Form("CardNumber")), " ", "")
        Transactions.Remove(Key)
        Dim Query As String
        Dim Masked As String = Mask(Card, "X"c)
        If LuhnValid(Card) Then
            LastToken = LastToken + 1
            Query = "Status=APPROVED&Token=" & LastToken & "&AuthCode=" & NewAuthCode() & "&AmountApproved=" & T.Amount.ToString("0.00", CultureInfo.InvariantCulture) & "&CardNumber=" & Masked
        Else
            Query = "Status=DECLINED&Token=&AuthCode=&AmountApproved=0.00&CardNumber=" & Masked & "&ErrorMessage=" & Uri.EscapeDataString("Invalid card number")
        End If
        C.Response.Redirect(T.RedirectLocation & "?" & Query)
        C.Response.Close()
    End Sub

End Module
