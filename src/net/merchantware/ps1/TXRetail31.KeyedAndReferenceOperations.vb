' Wraps eight remote SOAP operations as methods of a proxy derived from SoapHttpClientProtocol;
' every operation takes only strings and returns a status object deserialized from the reply. Each
' operation has the same four-part shape: a blocking function that calls Invoke and casts the
' first result, a short async overload that forwards a Nothing user state, a full async overload
' that lazily caches a completion delegate and calls InvokeAsync, and a private handler that turns
' the framework's InvokeCompletedEventArgs into a typed Completed event. The only state these
' members share is the cached delegate field and the event backing field for each operation. The
' order of values in each object array must match the method's parameter order, because the
' framework maps the array by position onto the wrapped request elements.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace net.merchantware.ps1
    
    Partial Public Class TXRetail31
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The action URI is split with &amp; _ only to shorten the line; VB joins the pieces into
        ''' one constant, which is sent as the SOAPAction header. Literal use with Wrapped style
        ''' writes the eleven arguments as child elements named after the parameters, inside one
        ''' element named after the method in the request namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueKey"& _ 
            "edForce", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueKeyedForce(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAuthCode As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strRegisterNum As String, ByVal strTransactionId As String) As RetailTransactionStatusInfo2
            ' Invoke blocks the calling thread until the reply arrives and serializes the eleven
            ' values in array order; a SOAP fault or transport failure surfaces here as an
            ' exception, not as a returned status.
            Dim results() As Object = Me.Invoke("IssueKeyedForce", New Object() {strName, strSiteId, strKey, strOrderNumber, strAuthCode, strAmount, strPAN, strExpDate, strCardHolder, strRegisterNum, strTransactionId})
            ' results(0) holds the deserialized return element, and with no ByRef parameters
            ' nothing follows it; CType passes Nothing through unchanged when that element is
            ' Nothing.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' Completion is reported only through the IssueKeyedForceCompleted event, so a caller must
        ''' subscribe before the request finishes or the outcome is never seen.
        ''' </summary>
        Public Overloads Sub IssueKeyedForceAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAuthCode As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strRegisterNum As String, ByVal strTransactionId As String)
            ' Every call through this overload uses the same Nothing state, so concurrent calls
            ' cannot be told apart in the event or cancelled one by one.
            Me.IssueKeyedForceAsync(strName, strSiteId, strKey, strOrderNumber, strAuthCode, strAmount, strPAN, strExpDate, strCardHolder, strRegisterNum, strTransactionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is never sent to the server; it travels untouched to the event's UserState and
        ''' is the token CancelAsync takes to cancel this particular call.
        ''' </summary>
        Public Overloads Sub IssueKeyedForceAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAuthCode As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal userState As Object)
            ' The delegate is created on first use and stored, so every later async call of this
            ' operation reuses one instance instead of allocating a new one.
            If (Me.IssueKeyedForceOperationCompleted Is Nothing) Then
                Me.IssueKeyedForceOperationCompleted = AddressOf Me.OnIssueKeyedForceOperationCompleted
            End If
            ' InvokeAsync returns at once and sends the request in the background; on completion
            ' it calls the delegate through the synchronization context captured here, so a call
            ' started on a UI thread completes on that thread.
            Me.InvokeAsync("IssueKeyedForce", New Object() {strName, strSiteId, strKey, strOrderNumber, strAuthCode, strAmount, strPAN, strExpDate, strCardHolder, strRegisterNum, strTransactionId}, Me.IssueKeyedForceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each finished async IssueKeyedForce call, whether it succeeded, failed or
        ''' was cancelled.
        ''' </summary>
        Private Sub OnIssueKeyedForceOperationCompleted(ByVal arg As Object)
            ' IssueKeyedForceCompletedEvent is the backing delegate VB generates for the event;
            ' testing it skips the cast and the args allocation when nobody is listening.
            If (Not (Me.IssueKeyedForceCompletedEvent) Is Nothing) Then
                ' The arg parameter is typed Object to fit the SendOrPostCallback signature that
                ' InvokeAsync expects, hence the explicit cast to the args type InvokeAsync
                ' passes.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A failure arrives as a non-Nothing Error rather than a thrown exception, so
                ' subscribers have to inspect Error and Cancelled before trusting Results.
                RaiseEvent IssueKeyedForceCompleted(Me, New IssueKeyedForceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds customer code, purchase order number and tax amount to the keyed sale's fields and
        ''' returns RetailLevel2TransactionStatusInfo2, so its result cannot go down the same code
        ''' path as the RetailTransactionStatusInfo2 operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueKey"& _ 
            "edLevel2Sale", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueKeyedLevel2Sale(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strCVCode As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String) As RetailLevel2TransactionStatusInfo2
            ' Seventeen values go out; swapping two of these same-typed strings would still
            ' compile but would send each value under the other parameter's element name.
            Dim results() As Object = Me.Invoke("IssueKeyedLevel2Sale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strCardHolder, strAVSStreetAddress, strAVSZipCode, strCVCode, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId})
            ' The serializer builds results(0) as this method's declared return type, so the cast
            ' matches it whenever the element is present.
            Return CType(results(0),RetailLevel2TransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' Forwards all seventeen arguments plus a Nothing state; the result is delivered only by
        ''' IssueKeyedLevel2SaleCompleted.
        ''' </summary>
        Public Overloads Sub IssueKeyedLevel2SaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strCVCode As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String)
            Me.IssueKeyedLevel2SaleAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strCardHolder, strAVSStreetAddress, strAVSZipCode, strCVCode, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Server faults never throw from this overload; they come back in the event's Error, while
        ''' argument problems detected by InvokeAsync itself are thrown here synchronously.
        ''' </summary>
        Public Overloads Sub IssueKeyedLevel2SaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strCVCode As String, ByVal strCustomerCode As String, ByVal strPurchaseOrderNumber As String, ByVal strTaxAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal userState As Object)
            ' Without this check the InvokeAsync call below would receive Nothing as its callback
            ' and no completion event would fire for this operation.
            If (Me.IssueKeyedLevel2SaleOperationCompleted Is Nothing) Then
                Me.IssueKeyedLevel2SaleOperationCompleted = AddressOf Me.OnIssueKeyedLevel2SaleOperationCompleted
            End If
            ' This array repeats the blocking call's array exactly; the two lists must be edited
            ' together or the synchronous and asynchronous paths will send different requests.
            Me.InvokeAsync("IssueKeyedLevel2Sale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strCardHolder, strAVSStreetAddress, strAVSZipCode, strCVCode, strCustomerCode, strPurchaseOrderNumber, strTaxAmount, strAllowDuplicates, strRegisterNum, strTransactionId}, Me.IssueKeyedLevel2SaleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the captured context after the Level2 sale request finishes; it does no network
        ''' work itself and only forwards the outcome to subscribers.
        ''' </summary>
        Private Sub OnIssueKeyedLevel2SaleOperationCompleted(ByVal arg As Object)
            ' The check happens at completion time, so a handler attached after the request was
            ' sent still receives the event.
            If (Not (Me.IssueKeyedLevel2SaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender is the proxy itself, which lets one handler attached to several
                ' proxies tell them apart.
                RaiseEvent IssueKeyedLevel2SaleCompleted(Me, New IssueKeyedLevel2SaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same fourteen parameters, in the same order, as IssueKeyedSale and returns the
        ''' same type; only the operation name and SOAPAction differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueKey"& _ 
            "edPreAuth", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueKeyedPreAuth(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strCVCode As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String) As RetailTransactionStatusInfo2
            ' The name passed to Invoke must equal this method's name, because the framework uses
            ' it to find the method's SOAP attribute and parameter list on this class.
            Dim results() As Object = Me.Invoke("IssueKeyedPreAuth", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strCardHolder, strAVSStreetAddress, strAVSZipCode, strCVCode, strAllowDuplicates, strRegisterNum, strTransactionId})
            ' A Nothing element yields a Nothing return without any error, so callers should test
            ' the status object before using it.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' For callers that need no per-call state; the full overload below does the actual work.
        ''' </summary>
        Public Overloads Sub IssueKeyedPreAuthAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strCVCode As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String)
            Me.IssueKeyedPreAuthAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strCardHolder, strAVSStreetAddress, strAVSZipCode, strCVCode, strAllowDuplicates, strRegisterNum, strTransactionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Exceptions raised by InvokeAsync before the request starts propagate from here, while
        ''' anything that happens afterwards is reported only through the event.
        ''' </summary>
        Public Overloads Sub IssueKeyedPreAuthAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strCVCode As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal userState As Object)
            ' The check and assignment are not locked; if two threads make their first call at
            ' once, each may create a delegate, and both point at the same handler.
            If (Me.IssueKeyedPreAuthOperationCompleted Is Nothing) Then
                Me.IssueKeyedPreAuthOperationCompleted = AddressOf Me.OnIssueKeyedPreAuthOperationCompleted
            End If
            ' Fourteen values are sent; userState is passed beside the array, not inside it, so it
            ' never reaches the wire.
            Me.InvokeAsync("IssueKeyedPreAuth", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strCardHolder, strAVSStreetAddress, strAVSZipCode, strCVCode, strAllowDuplicates, strRegisterNum, strTransactionId}, Me.IssueKeyedPreAuthOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When the proxy has no IssueKeyedPreAuthCompleted subscribers, the outcome, including any
        ''' error, is dropped without notice.
        ''' </summary>
        Private Sub OnIssueKeyedPreAuthOperationCompleted(ByVal arg As Object)
            If (Not (Me.IssueKeyedPreAuthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A fresh args object is built for each completion, so a subscriber can keep it
                ' after its handler returns.
                RaiseEvent IssueKeyedPreAuthCompleted(Me, New IssueKeyedPreAuthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The keyed sale sends fourteen strings, including card number, expiry, holder, address
        ''' fields and verification code; every value is text, so the amount's formatting is
        ''' entirely up to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueKey"& _ 
            "edSale", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueKeyedSale(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strCVCode As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String) As RetailTransactionStatusInfo2
            ' The client does no validation; empty strings and Nothing values are handed to the
            ' serializer as is.
            Dim results() As Object = Me.Invoke("IssueKeyedSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strCardHolder, strAVSStreetAddress, strAVSZipCode, strCVCode, strAllowDuplicates, strRegisterNum, strTransactionId})
            ' The return type is shared with the force, pre-authorization and reference-based
            ' operations, so one result handler can serve all of them.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' Mirrors the synchronous signature exactly, so switching a call site between blocking and
        ''' event-based use needs no argument changes.
        ''' </summary>
        Public Overloads Sub IssueKeyedSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strCVCode As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String)
            Me.IssueKeyedSaleAsync(strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strCardHolder, strAVSStreetAddress, strAVSZipCode, strCVCode, strAllowDuplicates, strRegisterNum, strTransactionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' With InvokeAsync the proxy tracks pending calls by userState; a fresh object per call
        ''' keeps concurrent sales distinguishable in the event.
        ''' </summary>
        Public Overloads Sub IssueKeyedSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strAmount As String, ByVal strPAN As String, ByVal strExpDate As String, ByVal strCardHolder As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strCVCode As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal userState As Object)
            ' Same lazy caching as the other operations, keyed to the sale's own field so its
            ' callbacks never cross with another operation's.
            If (Me.IssueKeyedSaleOperationCompleted Is Nothing) Then
                Me.IssueKeyedSaleOperationCompleted = AddressOf Me.OnIssueKeyedSaleOperationCompleted
            End If
            ' Returns before any network activity completes, so the caller must not assume the
            ' sale happened when this method returns.
            Me.InvokeAsync("IssueKeyedSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strAmount, strPAN, strExpDate, strCardHolder, strAVSStreetAddress, strAVSZipCode, strCVCode, strAllowDuplicates, strRegisterNum, strTransactionId}, Me.IssueKeyedSaleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the framework's generic completion arguments into the sale-specific
        ''' IssueKeyedSaleCompletedEventArgs.
        ''' </summary>
        Private Sub OnIssueKeyedSaleOperationCompleted(ByVal arg As Object)
            If (Not (Me.IssueKeyedSaleCompletedEvent) Is Nothing) Then
                ' Results, Error, Cancelled and UserState are copied across unchanged; nothing is
                ' interpreted here.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IssueKeyedSaleCompleted(Me, New IssueKeyedSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Nine parameters and no card data: the transaction is identified only through
        ''' strOriginalReferenceID together with an amount, the duplicate flag and the register and
        ''' transaction ids.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssuePos"& _ 
            "tAuth", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssuePostAuth(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strOriginalReferenceID As String, ByVal strAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String) As RetailTransactionStatusInfo2
            ' The reference id sits fifth in the array, right after the order number, matching its
            ' position in the signature.
            Dim results() As Object = Me.Invoke("IssuePostAuth", New Object() {strName, strSiteId, strKey, strOrderNumber, strOriginalReferenceID, strAmount, strAllowDuplicates, strRegisterNum, strTransactionId})
            ' Same single-result cast; a Nothing element gives a Nothing status rather than an
            ' exception.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        ''' <summary>
        ''' Supplies Nothing as the state and forwards the nine arguments to the full overload.
        ''' </summary>
        Public Overloads Sub IssuePostAuthAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strOriginalReferenceID As String, ByVal strAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String)
            Me.IssuePostAuthAsync(strName, strSiteId, strKey, strOrderNumber, strOriginalReferenceID, strAmount, strAllowDuplicates, strRegisterNum, strTransactionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The nine-value array here must stay in step with the one in IssuePostAuth.
        ''' </summary>
        Public Overloads Sub IssuePostAuthAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strOriginalReferenceID As String, ByVal strAmount As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal userState As Object)
            ' The handler is bound once per proxy lifetime for this operation, on the first async
            ' call.
            If (Me.IssuePostAuthOperationCompleted Is Nothing) Then
                Me.IssuePostAuthOperationCompleted = AddressOf Me.OnIssuePostAuthOperationCompleted
            End If
            Me.InvokeAsync("IssuePostAuth", New Object() {strName, strSiteId, strKey, strOrderNumber, strOriginalReferenceID, strAmount, strAllowDuplicates, strRegisterNum, strTransactionId}, Me.IssuePostAuthOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Fires IssuePostAuthCompleted only when at least one handler is attached; otherwise the
        ''' completion is ignored.
        ''' </summary>
        Private Sub OnIssuePostAuthOperationCompleted(ByVal arg As Object)
            If (Not (Me.IssuePostAuthCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IssuePostAuthCompleted(Me, New IssuePostAuthCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Seven parameters, the fewest of these operations: no order number, duplicate flag or
        ''' card data, only the reference id and the original amount.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssuePre"& _ 
            "AuthVoid", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssuePreAuthVoid(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOriginalReferenceID As String, ByVal strOriginalAmount As String, ByVal strRegisterNum As String, ByVal strTransactionId As String) As RetailTransactionStatusInfo2
            ' The array has seven entries, so adding a parameter to the signature without adding
            ' it here would shift nothing but silently leave it unsent.
            Dim results() As Object = Me.Invoke("IssuePreAuthVoid", New Object() {strName, strSiteId, strKey, strOriginalReferenceID, strOriginalAmount, strRegisterNum, strTransactionId})
            ' Returns the common status type, so voids share result handling with the other
            ' reference-based calls.
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        Public Overloads Sub IssuePreAuthVoidAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOriginalReferenceID As String, ByVal strOriginalAmount As String, ByVal strRegisterNum As String, ByVal strTransactionId As String)
            Me.IssuePreAuthVoidAsync(strName, strSiteId, strKey, strOriginalReferenceID, strOriginalAmount, strRegisterNum, strTransactionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same pattern as the other operations; the user state is optional and is never
        ''' part of the request.
        ''' </summary>
        Public Overloads Sub IssuePreAuthVoidAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOriginalReferenceID As String, ByVal strOriginalAmount As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal userState As Object)
            If (Me.IssuePreAuthVoidOperationCompleted Is Nothing) Then
                Me.IssuePreAuthVoidOperationCompleted = AddressOf Me.OnIssuePreAuthVoidOperationCompleted
            End If
            ' The callback field is passed by value at call time, so replacing it later does not
            ' redirect a request already in flight.
            Me.InvokeAsync("IssuePreAuthVoid", New Object() {strName, strSiteId, strKey, strOriginalReferenceID, strOriginalAmount, strRegisterNum, strTransactionId}, Me.IssuePreAuthVoidOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Routes completion of the void to IssuePreAuthVoidCompleted with the sender set to this
        ''' proxy.
        ''' </summary>
        Private Sub OnIssuePreAuthVoidOperationCompleted(ByVal arg As Object)
            If (Not (Me.IssuePreAuthVoidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IssuePreAuthVoidCompleted(Me, New IssuePreAuthVoidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Nine parameters: besides the reference id it carries strOverrideAmount and
        ''' strCardHolder, but no card number or expiry.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueRef"& _ 
            "undByReference", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueRefundByReference(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strOriginalReferenceID As String, ByVal strOverrideAmount As String, ByVal strCardHolder As String, ByVal strRegisterNum As String, ByVal strTransactionId As String) As RetailTransactionStatusInfo2
            ' Positions five and six hold the reference id and override amount; keeping them apart
            ' matters because both are plain strings.
            Dim results() As Object = Me.Invoke("IssueRefundByReference", New Object() {strName, strSiteId, strKey, strOrderNumber, strOriginalReferenceID, strOverrideAmount, strCardHolder, strRegisterNum, strTransactionId})
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        Public Overloads Sub IssueRefundByReferenceAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strOriginalReferenceID As String, ByVal strOverrideAmount As String, ByVal strCardHolder As String, ByVal strRegisterNum As String, ByVal strTransactionId As String)
            ' Forwards with Nothing as the state, so an outstanding refund started this way cannot
            ' be cancelled by a specific token.
            Me.IssueRefundByReferenceAsync(strName, strSiteId, strKey, strOrderNumber, strOriginalReferenceID, strOverrideAmount, strCardHolder, strRegisterNum, strTransactionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async refund sends exactly the same nine values as the blocking
        ''' IssueRefundByReference.
        ''' </summary>
        Public Overloads Sub IssueRefundByReferenceAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strOriginalReferenceID As String, ByVal strOverrideAmount As String, ByVal strCardHolder As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal userState As Object)
            If (Me.IssueRefundByReferenceOperationCompleted Is Nothing) Then
                Me.IssueRefundByReferenceOperationCompleted = AddressOf Me.OnIssueRefundByReferenceOperationCompleted
            End If
            Me.InvokeAsync("IssueRefundByReference", New Object() {strName, strSiteId, strKey, strOrderNumber, strOriginalReferenceID, strOverrideAmount, strCardHolder, strRegisterNum, strTransactionId}, Me.IssueRefundByReferenceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises IssueRefundByReferenceCompleted once per finished async refund.
        ''' </summary>
        Private Sub OnIssueRefundByReferenceOperationCompleted(ByVal arg As Object)
            If (Not (Me.IssueRefundByReferenceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IssueRefundByReferenceCompleted(Me, New IssueRefundByReferenceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Thirteen parameters: a reference id and override amount plus holder, expiry and address
        ''' fields, with a duplicate flag, but no card number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail/IssueRep"& _ 
            "eatSale", RequestNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", ResponseNamespace:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IssueRepeatSale(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strOriginalReferenceID As String, ByVal strOverrideAmount As String, ByVal strCardHolder As String, ByVal strExpDate As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String) As RetailTransactionStatusInfo2
            ' The thirteen-entry array follows the signature order, with expiry placed between
            ' holder name and street address.
            Dim results() As Object = Me.Invoke("IssueRepeatSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strOriginalReferenceID, strOverrideAmount, strCardHolder, strExpDate, strAVSStreetAddress, strAVSZipCode, strAllowDuplicates, strRegisterNum, strTransactionId})
            Return CType(results(0),RetailTransactionStatusInfo2)
        End Function
        
        Public Overloads Sub IssueRepeatSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strOriginalReferenceID As String, ByVal strOverrideAmount As String, ByVal strCardHolder As String, ByVal strExpDate As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String)
            Me.IssueRepeatSaleAsync(strName, strSiteId, strKey, strOrderNumber, strOriginalReferenceID, strOverrideAmount, strCardHolder, strExpDate, strAVSStreetAddress, strAVSZipCode, strAllowDuplicates, strRegisterNum, strTransactionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' The last argument is the user state; the twelve before it, with the transaction id, are
        ''' what goes on the wire.
        ''' </summary>
        Public Overloads Sub IssueRepeatSaleAsync(ByVal strName As String, ByVal strSiteId As String, ByVal strKey As String, ByVal strOrderNumber As String, ByVal strOriginalReferenceID As String, ByVal strOverrideAmount As String, ByVal strCardHolder As String, ByVal strExpDate As String, ByVal strAVSStreetAddress As String, ByVal strAVSZipCode As String, ByVal strAllowDuplicates As String, ByVal strRegisterNum As String, ByVal strTransactionId As String, ByVal userState As Object)
            If (Me.IssueRepeatSaleOperationCompleted Is Nothing) Then
                Me.IssueRepeatSaleOperationCompleted = AddressOf Me.OnIssueRepeatSaleOperationCompleted
            End If
            ' The completed delegate and user state are both handed to InvokeAsync so the handler
            ' below can pair the reply with its caller.
            Me.InvokeAsync("IssueRepeatSale", New Object() {strName, strSiteId, strKey, strOrderNumber, strOriginalReferenceID, strOverrideAmount, strCardHolder, strExpDate, strAVSStreetAddress, strAVSZipCode, strAllowDuplicates, strRegisterNum, strTransactionId}, Me.IssueRepeatSaleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Last of the eight handlers; like the others it only repackages the framework's arguments
        ''' into the operation's own event args.
        ''' </summary>
        Private Sub OnIssueRepeatSaleOperationCompleted(ByVal arg As Object)
            If (Not (Me.IssueRepeatSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent IssueRepeatSaleCompleted(Me, New IssueRepeatSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
