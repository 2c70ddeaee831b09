' Stand-in for the card processors' web services the program reaches over HTTP: the eConduit API
' that the MercuryPay2 form calls (services/api.asmx/pairTerminal and runTransaction, JSON
' answers; see EConduit.vb) and the MerchantWARE transport service that the MerchantWARE sale
' calls (v4/transportService.asmx CreateTransaction over SOAP, and its hosted card page
' v4/transportweb.aspx; see Transport.vb). It answers on http://127.0.0.1:<port>/, port 8089
' unless another is given as the first argument; PM.exe.config points the program here.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Module ProcessorHost

    Private Rnd As New Random(Guid.NewGuid().GetHashCode())

    Sub Main(ByVal args() As String)
        Dim Port As Integer = 8089
        If args.Length > 0 Then Port = CInt(args(0))
        EConduit.Load()
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Listener.Start()
        Console.WriteLine("Processor stand-in listening on http://127.0.0.1:" & Port & "/")
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Try
                Handle(Context)
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
                Try
                    Reply(Context, 500, "text/plain; charset=utf-8", ex.Message)
                Catch
                End Try
            End Try
        Loop
    End Sub

    Private Sub Handle(ByVal C As HttpListenerContext)
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture) & " " & C.Request.HttpMethod & " " & C.Request.Url.AbsolutePath & " " & C.Request.QueryString("command"))
        Select Case LCase(C.Request.Url.AbsolutePath)
            Case "/services/api.asmx/pairterminal"
                Reply(C, 200, "application/json; charset=utf-8", EConduit.PairTerminal(C.Request.QueryString))
            Case "/services/api.asmx/runtransaction"
                Reply(C, 200, "application/json; charset=utf-8", EConduit.RunTransaction(C.Request.QueryString))
            Case "/v4/transportservice.asmx"
                Transport.Service(C)
            Case "/v4/transportweb.aspx"
                Transport.Page(C)
            Case Else
                Reply(C, 404, "text/plain; charset=utf-8", "Not found: " & C.Request.Url.AbsolutePath)
        End Select
    End Sub

    Friend Sub Reply(ByVal C As HttpListenerContext, ByVal Status As Integer, ByVal ContentType As String, ByVal Body As String)
        Dim Bytes() As Byte = New UTF8Encoding(False).GetBytes(Body)
        C.Response.StatusCode = Status
        C.Response.ContentType = ContentType
        C.Response.ContentLength64 = Bytes.Length
        C.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
        C.Response.OutputStream.Close()
    End Sub

    ''' <summary>
    ''' A JSON object from name, value pairs: strings quoted, Decimal values as numbers.
    ''' </summary>
    Friend Function Json(ByVal ParamArray NameValues() As Object) As String
        Dim Parts As New List(Of String)
        For i As Integer = 0 To NameValues.Length - 2 Step 2
            Dim Value As Object = NameValues(i + 1)
            Dim Text As String
            If TypeOf Value Is Decimal Then
                Text = CDec(Value).ToString(CultureInfo.InvariantCulture)
            Else
                Text = """" & If(Value Is Nothing, "", CStr(Value)).Replace("\", "\\").Replace("""", "\""").Replace(vbCr, "\r").Replace(vbLf, "\n") & """"
            End If
            Parts.Add("""" & CStr(NameValues(i)) & """:" & Text)
        Next
        Return "{" & String.Join(",", Parts) & "}"
    End Function

    ''' <summary>
    ''' A new approval code: six digits, no leading zero.
    ''' </summary>
    Friend Function NewAuthCode() As String
        Return CStr(Rnd.Next(100000, 1000000))
    End Function

End Module
