' Gives the program a SOAP client for a remote gift card and loyalty service. Each operation comes
' as a blocking call that returns the typed response, plus an asynchronous start call whose result
' arrives through a matching Completed event. Every call sends the merchant name, site id and key,
' then the operation's own text arguments in signature order, through the base protocol's Invoke
' or InvokeAsync. The endpoint is read from application settings at construction. The Url and
' UseDefaultCredentials properties share one flag, so default credentials switched on
' automatically for a localhost endpoint are switched off again when the endpoint moves elsewhere,
' unless the caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace MWGift
    
    ''' <summary>
    ''' The binding attribute names the service binding whose operations the SOAP methods below
    ''' belong to. DebuggerStepThrough makes the debugger step over these members rather than into
    ''' them. The designer category keeps design tools from opening the class on a designer surface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="GiftcardSoap", [Namespace]:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard")>  _
    Public Class Giftcard
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation has one completion delegate field. It stays Nothing until the first
        ''' asynchronous call of that operation, which creates it; every later call reuses that
        ''' instance. The delegate is handed to InvokeAsync as the callback for that operation only.
        ''' </summary>
        Private ActivateCardOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The loyalty operations get their own delegates like the rest, so a finished AddPoints
        ''' call is routed only to AddPointsCompleted and never to another operation's event.
        ''' </summary>
        Private AddPointsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddValueOperationCompleted As System.Threading.SendOrPostCallback
        
        Private BalanceInquiryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ForceSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RedeemPointsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The Keyed operations keep delegates separate from their track-data twins, so a finished
        ''' SaleKeyed call raises SaleKeyedCompleted and never SaleCompleted.
        ''' </summary>
        Private ActivateCardKeyedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddPointsKeyedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddValueKeyedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ApplyTipOperationCompleted As System.Threading.SendOrPostCallback
        
        Private BalanceInquiryKeyedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ForceSaleKeyedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RedeemPointsKeyedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' RetrieveTransactions follows the same pattern even though its request has no invoice or
        ''' card fields.
        ''' </summary>
        Private RetrieveTransactionsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaleKeyedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TransferBalanceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private VoidSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on by the constructor because the
        ''' endpoint is on localhost. Any assignment to UseDefaultCredentials through this class,
        ''' and construction with a non-local address, set it to True. The Url setter reads it to
        ''' decide whether it may switch the credentials off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Builds the client against the address stored in application settings and then decides
        ''' the initial credentials setting from that address. The decision depends on the order of
        ''' the steps below.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The assignment goes through the shadowed Url setter below rather than straight to
            ' the base, so the same credential rule applies here as to any later change of
            ' address.
            Me.Url = My.MySettings.Default.PM_MWGift_Giftcard
            ' An address whose host is localhost and whose port is 1024 or above, for example port
            ' 8080, takes the first branch. Any other address, including localhost on the default
            ' web port, takes the second.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then 
                ' This assignment goes through the shadowed property, which as a side effect sets
                ' the explicit flag to True.
                Me.UseDefaultCredentials = true
                ' Must come after the line above, because it resets the flag the shadowed setter
                ' has just raised. That marks the credentials as chosen automatically, so a later
                ' move to a non-local address may switch them off. With the two lines swapped, the
                ' flag would stay True and the credentials would stay on for good.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local address the current base setting counts as deliberate, so no
                ' later Url change will alter it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url only for code that holds a variable of this class. Code that
        ''' sets Url through a base-class variable reaches the base property directly and skips the
        ''' credential rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold. The old address must be local, the credentials
                ' must not have been set by a caller, and the new address must not be local.
                ' Example: built with localhost on port 8080, then pointed at a remote host on
                ' port 443, gives True, True, True, so the credentials are switched off. Pointed
                ' instead at localhost on port 9000, the last test fails and they stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then 
                    ' Writes the base property directly, so the explicit flag stays False. Going
                    ' through Me.UseDefaultCredentials would mark the setting as caller-chosen, a
                    ' change in behaviour for later Url assignments.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new address is stored in every case, and only after the check, because the
                ' check needs the old address still held in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property so that every assignment made through this class is recorded
        ''' as deliberate. Reads simply return the base value.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The value is applied first, then the flag is raised, so any observer of the flag
                ' sees the final setting already in place.
                MyBase.UseDefaultCredentials = value
                ' Any assignment, True or False, pins the setting. From then on the Url setter
                ' never changes it, whatever addresses follow.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised by the matching private callback when an asynchronous
        ''' call ends, whether with a result, an error or a cancellation. The blocking methods never
        ''' raise these events.
        ''' </summary>
        Public Event ActivateCardCompleted As ActivateCardCompletedEventHandler
        
        Public Event AddPointsCompleted As AddPointsCompletedEventHandler
        
        Public Event AddValueCompleted As AddValueCompletedEventHandler
        
        Public Event BalanceInquiryCompleted As BalanceInquiryCompletedEventHandler
        
        Public Event ForceSaleCompleted As ForceSaleCompletedEventHandler
        
        Public Event RedeemPointsCompleted As RedeemPointsCompletedEventHandler
        
        Public Event SaleCompleted As SaleCompletedEventHandler
        
        ''' <summary>
        ''' The Keyed events mirror the track-data ones, one event per operation, so a handler must
        ''' be attached to the exact variant that was started.
        ''' </summary>
        Public Event ActivateCardKeyedCompleted As ActivateCardKeyedCompletedEventHandler
        
        Public Event AddPointsKeyedCompleted As AddPointsKeyedCompletedEventHandler
        
        Public Event AddValueKeyedCompleted As AddValueKeyedCompletedEventHandler
        
        Public Event ApplyTipCompleted As ApplyTipCompletedEventHandler
        
        Public Event BalanceInquiryKeyedCompleted As BalanceInquiryKeyedCompletedEventHandler
        
        Public Event ForceSaleKeyedCompleted As ForceSaleKeyedCompletedEventHandler
        
        Public Event RedeemPointsKeyedCompleted As RedeemPointsKeyedCompletedEventHandler
        
        ''' <summary>
        ''' Raised for RetrieveTransactionsAsync. Its arguments carry the same four pieces as every
        ''' other event: results, error, cancelled flag and user state.
        ''' </summary>
        Public Event RetrieveTransactionsCompleted As RetrieveTransactionsCompletedEventHandler
        
        Public Event SaleKeyedCompleted As SaleKeyedCompletedEventHandler
        
        Public Event TransferBalanceCompleted As TransferBalanceCompletedEventHandler
        
        Public Event VoidSaleCompleted As VoidSaleCompletedEventHandler
        
        ''' <summary>
        ''' Document/literal wrapped style puts one element named after the operation in the body.
        ''' That element holds one child per parameter, each named after the parameter, and the
        ''' reply is read from the matching response wrapper. The first argument is sent as the
        ''' SOAPAction header. Renaming a parameter therefore changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/ActivateCard", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateCard(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String) As GiftResponse4
            ' Invoke finds the method named by the string on this class to read its SOAP
            ' attribute, serializes the array by position against that method's parameters, and
            ' blocks until the reply arrives. The string and the array order must match the
            ' signature exactly. A server fault surfaces as a SoapException, a transport failure
            ' as a WebException.
            Dim results() As Object = Me.Invoke("ActivateCard", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData})
            ' Element 0 of the results array holds the deserialized return value. The operation
            ' has no ByRef parameters, so nothing else is returned. Amounts and other values are
            ' passed on as the caller's text, with no formatting or checking here.
            Return CType(results(0),GiftResponse4)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as the user state. The call therefore carries
        ''' no state object of its own for CancelAsync or for telling overlapping calls apart in the
        ''' event handler.
        ''' </summary>
        Public Overloads Sub ActivateCardAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String)
            Me.ActivateCardAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is returned untouched in the Completed event and identifies this call to
        ''' CancelAsync. The base class refuses a state object that a still-pending call is using,
        ''' so overlapping calls need distinct states.
        ''' </summary>
        Public Overloads Sub ActivateCardAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String, ByVal userState As Object)
            ' The callback delegate is built on first use and cached in its field, so repeated
            ' asynchronous calls share one instance instead of allocating a new one each time.
            If (Me.ActivateCardOperationCompleted Is Nothing) Then
                Me.ActivateCardOperationCompleted = AddressOf Me.OnActivateCardOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply, a fault or a cancellation arrives, the
            ' base class calls the cached delegate with an InvokeCompletedEventArgs. It posts that
            ' call through the synchronization context captured here, so a caller on a UI thread
            ' receives the event on that thread.
            Me.InvokeAsync("ActivateCard", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData}, Me.ActivateCardOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Takes Object because SendOrPostCallback requires that shape. The value is always the
        ''' InvokeCompletedEventArgs built by the base class for this operation.
        ''' </summary>
        Private Sub OnActivateCardOperationCompleted(ByVal arg As Object)
            ' ActivateCardCompletedEvent is the hidden backing field Visual Basic creates for the
            ' event. With no handler attached, the outcome of the call, including any error, is
            ' not reported anywhere.
            If (Not (Me.ActivateCardCompletedEvent) Is Nothing) Then
                ' The cast gives access to the four fields the event arguments need. Error is set
                ' instead of a usable result when the call failed, and Cancelled is True after
                ' CancelAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array is passed on as it is. On success its element 0 is the
                ' GiftResponse4, matching what the blocking ActivateCard returns.
                RaiseEvent ActivateCardCompleted(Me, New ActivateCardCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Loyalty and balance operations, namely AddPoints, RedeemPoints, BalanceInquiry and their
        ''' Keyed variants, return GiftLoyaltyResponse4. The value and sale operations return
        ''' GiftResponse4, and RetrieveTransactions returns GiftSummary4.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/AddPoints", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPoints(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String) As GiftLoyaltyResponse4
            ' Same seven fields in the same order as ActivateCard; only the operation name and the
            ' expected reply differ.
            Dim results() As Object = Me.Invoke("AddPoints", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData})
            ' The deserialized object's type follows this method's declared return type. Casting
            ' element 0 to GiftResponse4 here instead would throw InvalidCastException.
            Return CType(results(0),GiftLoyaltyResponse4)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the state, as every short overload in this class does.
        ''' </summary>
        Public Overloads Sub AddPointsAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String)
            Me.AddPointsAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same flow as ActivateCardAsync, with the AddPoints delegate and operation name.
        ''' </summary>
        Public Overloads Sub AddPointsAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.AddPointsOperationCompleted Is Nothing) Then
                Me.AddPointsOperationCompleted = AddressOf Me.OnAddPointsOperationCompleted
            End If
            ' The operation name passed here must equal the blocking method's name. The base class
            ' uses it to find the SOAP attribute and parameter list used for serialization.
            Me.InvokeAsync("AddPoints", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData}, Me.AddPointsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the captured synchronization context once an AddPoints request ends.
        ''' </summary>
        Private Sub OnAddPointsOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddPointsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Element 0 of the forwarded results is a GiftLoyaltyResponse4 on success, so
                ' handlers must expect that type rather than GiftResponse4.
                RaiseEvent AddPointsCompleted(Me, New AddPointsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' AddValue shares ActivateCard's parameter list and reply type, so the two differ on the
        ''' wire only in operation name and SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/AddValue", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddValue(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String) As GiftResponse4
            ' The amount is sent as text exactly as the caller formatted it.
            Dim results() As Object = Me.Invoke("AddValue", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData})
            Return CType(results(0),GiftResponse4)
        End Function
        
        Public Overloads Sub AddValueAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String)
            Me.AddValueAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' The AddValue delegate field is filled on first use, independently of the other
        ''' operations' fields.
        ''' </summary>
        Public Overloads Sub AddValueAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.AddValueOperationCompleted Is Nothing) Then
                Me.AddValueOperationCompleted = AddressOf Me.OnAddValueOperationCompleted
            End If
            Me.InvokeAsync("AddValue", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData}, Me.AddValueOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the AddValue outcome only when AddValueCompleted has a handler.
        ''' </summary>
        Private Sub OnAddValueOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddValueCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddValueCompleted(Me, New AddValueCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' BalanceInquiry has six parameters and no amount; the request carries only identity,
        ''' invoice, track data and extra data.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/BalanceInquiry", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BalanceInquiry(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal trackData As String, ByVal extraData As String) As GiftLoyaltyResponse4
            ' The array has six elements matching the six parameters. An extra slot for an amount
            ' would shift trackData into the wrong element and fail serialization against this
            ' signature.
            Dim results() As Object = Me.Invoke("BalanceInquiry", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, trackData, extraData})
            Return CType(results(0),GiftLoyaltyResponse4)
        End Function
        
        ''' <summary>
        ''' The short overload drops only userState; the parameter order matches the blocking call.
        ''' </summary>
        Public Overloads Sub BalanceInquiryAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal trackData As String, ByVal extraData As String)
            Me.BalanceInquiryAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, trackData, extraData, Nothing)
        End Sub
        
        Public Overloads Sub BalanceInquiryAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal trackData As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.BalanceInquiryOperationCompleted Is Nothing) Then
                Me.BalanceInquiryOperationCompleted = AddressOf Me.OnBalanceInquiryOperationCompleted
            End If
            ' Same six-element array as the blocking call, so both paths send identical request
            ' bodies.
            Me.InvokeAsync("BalanceInquiry", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, trackData, extraData}, Me.BalanceInquiryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handlers receive a GiftLoyaltyResponse4 in element 0 when the inquiry succeeds.
        ''' </summary>
        Private Sub OnBalanceInquiryOperationCompleted(ByVal arg As Object)
            If (Not (Me.BalanceInquiryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BalanceInquiryCompleted(Me, New BalanceInquiryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ForceSale has the same inputs as Sale and returns the same GiftResponse4; only the
        ''' operation name and SOAPAction tell them apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/ForceSale", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ForceSale(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String) As GiftResponse4
            ' The operation name string is the sole thing separating this request from Sale, so a
            ' typo here would send a different operation or fail the method lookup.
            Dim results() As Object = Me.Invoke("ForceSale", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData})
            Return CType(results(0),GiftResponse4)
        End Function
        
        Public Overloads Sub ForceSaleAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String)
            Me.ForceSaleAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same caching and dispatch as the other asynchronous starts, keyed on ForceSale.
        ''' </summary>
        Public Overloads Sub ForceSaleAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.ForceSaleOperationCompleted Is Nothing) Then
                Me.ForceSaleOperationCompleted = AddressOf Me.OnForceSaleOperationCompleted
            End If
            Me.InvokeAsync("ForceSale", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData}, Me.ForceSaleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ForceSaleCompleted, never SaleCompleted, because each operation owns its
        ''' callback.
        ''' </summary>
        Private Sub OnForceSaleOperationCompleted(ByVal arg As Object)
            If (Not (Me.ForceSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ForceSaleCompleted(Me, New ForceSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' RedeemPoints takes an amount like AddPoints and returns the loyalty response type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/RedeemPoints", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RedeemPoints(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String) As GiftLoyaltyResponse4
            ' Seven elements in signature order, with the amount in the fifth position.
            Dim results() As Object = Me.Invoke("RedeemPoints", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData})
            Return CType(results(0),GiftLoyaltyResponse4)
        End Function
        
        Public Overloads Sub RedeemPointsAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String)
            Me.RedeemPointsAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState given here comes back in RedeemPointsCompleted and can be passed to
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub RedeemPointsAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.RedeemPointsOperationCompleted Is Nothing) Then
                Me.RedeemPointsOperationCompleted = AddressOf Me.OnRedeemPointsOperationCompleted
            End If
            Me.InvokeAsync("RedeemPoints", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData}, Me.RedeemPointsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the RedeemPoints outcome; with no handler it is not reported.
        ''' </summary>
        Private Sub OnRedeemPointsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RedeemPointsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RedeemPointsCompleted(Me, New RedeemPointsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sale uses swiped track data; SaleKeyed below is its counterpart for a typed card number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/Sale", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Sale(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String) As GiftResponse4
            ' Blocking call; the caller's thread waits until the reply or an exception arrives,
            ' within the timeout set on the base protocol.
            Dim results() As Object = Me.Invoke("Sale", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData})
            Return CType(results(0),GiftResponse4)
        End Function
        
        Public Overloads Sub SaleAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String)
            Me.SaleAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same flow as the other asynchronous starts, with the Sale delegate.
        ''' </summary>
        Public Overloads Sub SaleAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal trackData As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.SaleOperationCompleted Is Nothing) Then
                Me.SaleOperationCompleted = AddressOf Me.OnSaleOperationCompleted
            End If
            Me.InvokeAsync("Sale", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, trackData, extraData}, Me.SaleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Element 0 of the forwarded results is the GiftResponse4 on success.
        ''' </summary>
        Private Sub OnSaleOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaleCompleted(Me, New SaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The Keyed variants put cardNumber where the track-data operations put trackData. The
        ''' position in the array is unchanged, but the element name on the wire becomes cardNumber.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/ActivateCardKeyed", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ActivateCardKeyed(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String) As GiftResponse4
            ' cardNumber occupies the sixth slot, as trackData does in ActivateCard.
            Dim results() As Object = Me.Invoke("ActivateCardKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData})
            Return CType(results(0),GiftResponse4)
        End Function
        
        Public Overloads Sub ActivateCardKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String)
            Me.ActivateCardKeyedAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own delegate, so ActivateCard and ActivateCardKeyed completions never cross.
        ''' </summary>
        Public Overloads Sub ActivateCardKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.ActivateCardKeyedOperationCompleted Is Nothing) Then
                Me.ActivateCardKeyedOperationCompleted = AddressOf Me.OnActivateCardKeyedOperationCompleted
            End If
            Me.InvokeAsync("ActivateCardKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData}, Me.ActivateCardKeyedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises ActivateCardKeyedCompleted with the GiftResponse4 result on success.
        ''' </summary>
        Private Sub OnActivateCardKeyedOperationCompleted(ByVal arg As Object)
            If (Not (Me.ActivateCardKeyedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ActivateCardKeyedCompleted(Me, New ActivateCardKeyedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Keyed form of AddPoints, again returning the loyalty response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/AddPointsKeyed", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPointsKeyed(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String) As GiftLoyaltyResponse4
            ' Same order as AddPoints with cardNumber in place of trackData.
            Dim results() As Object = Me.Invoke("AddPointsKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData})
            Return CType(results(0),GiftLoyaltyResponse4)
        End Function
        
        Public Overloads Sub AddPointsKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String)
            Me.AddPointsKeyedAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts AddPointsKeyed with the cached delegate created on first use.
        ''' </summary>
        Public Overloads Sub AddPointsKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.AddPointsKeyedOperationCompleted Is Nothing) Then
                Me.AddPointsKeyedOperationCompleted = AddressOf Me.OnAddPointsKeyedOperationCompleted
            End If
            Me.InvokeAsync("AddPointsKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData}, Me.AddPointsKeyedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handlers receive a GiftLoyaltyResponse4 in element 0 on success.
        ''' </summary>
        Private Sub OnAddPointsKeyedOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddPointsKeyedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddPointsKeyedCompleted(Me, New AddPointsKeyedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Keyed form of AddValue with the same reply type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/AddValueKeyed", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddValueKeyed(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String) As GiftResponse4
            ' cardNumber sits in the sixth slot, after the amount.
            Dim results() As Object = Me.Invoke("AddValueKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData})
            Return CType(results(0),GiftResponse4)
        End Function
        
        Public Overloads Sub AddValueKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String)
            Me.AddValueKeyedAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same asynchronous pattern, keyed on AddValueKeyed.
        ''' </summary>
        Public Overloads Sub AddValueKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.AddValueKeyedOperationCompleted Is Nothing) Then
                Me.AddValueKeyedOperationCompleted = AddressOf Me.OnAddValueKeyedOperationCompleted
            End If
            Me.InvokeAsync("AddValueKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData}, Me.AddValueKeyedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the outcome to AddValueKeyedCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OnAddValueKeyedOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddValueKeyedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AddValueKeyedCompleted(Me, New AddValueKeyedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ApplyTip takes a token instead of card data in the sixth position, sent as an element
        ''' named token, together with an amount.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/ApplyTip", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ApplyTip(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal token As String, ByVal extraData As String) As GiftResponse4
            ' The token is passed through unchanged; nothing here checks its format.
            Dim results() As Object = Me.Invoke("ApplyTip", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, token, extraData})
            Return CType(results(0),GiftResponse4)
        End Function
        
        Public Overloads Sub ApplyTipAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal token As String, ByVal extraData As String)
            Me.ApplyTipAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, token, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts ApplyTip with its own cached delegate.
        ''' </summary>
        Public Overloads Sub ApplyTipAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal token As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.ApplyTipOperationCompleted Is Nothing) Then
                Me.ApplyTipOperationCompleted = AddressOf Me.OnApplyTipOperationCompleted
            End If
            Me.InvokeAsync("ApplyTip", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, token, extraData}, Me.ApplyTipOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Element 0 is a GiftResponse4 on success, the same type ApplyTip returns when called
        ''' directly.
        ''' </summary>
        Private Sub OnApplyTipOperationCompleted(ByVal arg As Object)
            If (Not (Me.ApplyTipCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ApplyTipCompleted(Me, New ApplyTipCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Keyed balance inquiry: six parameters with cardNumber and no amount.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/BalanceInquiryKeyed", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BalanceInquiryKeyed(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal cardNumber As String, ByVal extraData As String) As GiftLoyaltyResponse4
            ' Six elements, cardNumber fifth, mirroring BalanceInquiry's layout.
            Dim results() As Object = Me.Invoke("BalanceInquiryKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, cardNumber, extraData})
            Return CType(results(0),GiftLoyaltyResponse4)
        End Function
        
        Public Overloads Sub BalanceInquiryKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal cardNumber As String, ByVal extraData As String)
            Me.BalanceInquiryKeyedAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, cardNumber, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' The short overload above forwards here with Nothing as the state.
        ''' </summary>
        Public Overloads Sub BalanceInquiryKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal cardNumber As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.BalanceInquiryKeyedOperationCompleted Is Nothing) Then
                Me.BalanceInquiryKeyedOperationCompleted = AddressOf Me.OnBalanceInquiryKeyedOperationCompleted
            End If
            Me.InvokeAsync("BalanceInquiryKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, cardNumber, extraData}, Me.BalanceInquiryKeyedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handlers receive the loyalty response type for this operation.
        ''' </summary>
        Private Sub OnBalanceInquiryKeyedOperationCompleted(ByVal arg As Object)
            If (Not (Me.BalanceInquiryKeyedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent BalanceInquiryKeyedCompleted(Me, New BalanceInquiryKeyedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Keyed form of ForceSale, identical on the wire to SaleKeyed apart from name and
        ''' SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/ForceSaleKeyed", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ForceSaleKeyed(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String) As GiftResponse4
            ' Amount fifth, cardNumber sixth, extraData last.
            Dim results() As Object = Me.Invoke("ForceSaleKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData})
            Return CType(results(0),GiftResponse4)
        End Function
        
        Public Overloads Sub ForceSaleKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String)
            Me.ForceSaleKeyedAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same caching and dispatch pattern, keyed on ForceSaleKeyed.
        ''' </summary>
        Public Overloads Sub ForceSaleKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.ForceSaleKeyedOperationCompleted Is Nothing) Then
                Me.ForceSaleKeyedOperationCompleted = AddressOf Me.OnForceSaleKeyedOperationCompleted
            End If
            Me.InvokeAsync("ForceSaleKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData}, Me.ForceSaleKeyedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises only ForceSaleKeyedCompleted.
        ''' </summary>
        Private Sub OnForceSaleKeyedOperationCompleted(ByVal arg As Object)
            If (Not (Me.ForceSaleKeyedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ForceSaleKeyedCompleted(Me, New ForceSaleKeyedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Keyed form of RedeemPoints, returning the loyalty response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/RedeemPointsKeyed", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RedeemPointsKeyed(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String) As GiftLoyaltyResponse4
            ' Same seven-element layout as RedeemPoints with cardNumber in place of trackData.
            Dim results() As Object = Me.Invoke("RedeemPointsKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData})
            Return CType(results(0),GiftLoyaltyResponse4)
        End Function
        
        Public Overloads Sub RedeemPointsKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String)
            Me.RedeemPointsKeyedAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts RedeemPointsKeyed with its cached delegate.
        ''' </summary>
        Public Overloads Sub RedeemPointsKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.RedeemPointsKeyedOperationCompleted Is Nothing) Then
                Me.RedeemPointsKeyedOperationCompleted = AddressOf Me.OnRedeemPointsKeyedOperationCompleted
            End If
            Me.InvokeAsync("RedeemPointsKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData}, Me.RedeemPointsKeyedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Element 0 is a GiftLoyaltyResponse4 on success.
        ''' </summary>
        Private Sub OnRedeemPointsKeyedOperationCompleted(ByVal arg As Object)
            If (Not (Me.RedeemPointsKeyedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RedeemPointsKeyedCompleted(Me, New RedeemPointsKeyedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' RetrieveTransactions sends only the merchant identity and extra data, with no invoice,
        ''' amount or card, and returns a GiftSummary4.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/RetrieveTransactions", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RetrieveTransactions(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal extraData As String) As GiftSummary4
            ' Four elements, so the array is shorter than in any other operation here.
            Dim results() As Object = Me.Invoke("RetrieveTransactions", New Object() {merchantName, merchantSiteId, merchantKey, extraData})
            ' Element 0 is read as GiftSummary4, the only operation with that reply type.
            Return CType(results(0),GiftSummary4)
        End Function
        
        Public Overloads Sub RetrieveTransactionsAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal extraData As String)
            Me.RetrieveTransactionsAsync(merchantName, merchantSiteId, merchantKey, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' The state-carrying overload, with four request arguments before userState.
        ''' </summary>
        Public Overloads Sub RetrieveTransactionsAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.RetrieveTransactionsOperationCompleted Is Nothing) Then
                Me.RetrieveTransactionsOperationCompleted = AddressOf Me.OnRetrieveTransactionsOperationCompleted
            End If
            Me.InvokeAsync("RetrieveTransactions", New Object() {merchantName, merchantSiteId, merchantKey, extraData}, Me.RetrieveTransactionsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handlers must expect a GiftSummary4 in element 0 on success.
        ''' </summary>
        Private Sub OnRetrieveTransactionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.RetrieveTransactionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RetrieveTransactionsCompleted(Me, New RetrieveTransactionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed-card form of Sale, with the same inputs and reply type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/SaleKeyed", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaleKeyed(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String) As GiftResponse4
            ' cardNumber sixth, matching the other Keyed operations.
            Dim results() As Object = Me.Invoke("SaleKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData})
            Return CType(results(0),GiftResponse4)
        End Function
        
        Public Overloads Sub SaleKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String)
            Me.SaleKeyedAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts SaleKeyed with its own cached delegate.
        ''' </summary>
        Public Overloads Sub SaleKeyedAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal amount As String, ByVal cardNumber As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.SaleKeyedOperationCompleted Is Nothing) Then
                Me.SaleKeyedOperationCompleted = AddressOf Me.OnSaleKeyedOperationCompleted
            End If
            Me.InvokeAsync("SaleKeyed", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, amount, cardNumber, extraData}, Me.SaleKeyedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises SaleKeyedCompleted, never SaleCompleted.
        ''' </summary>
        Private Sub OnSaleKeyedOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaleKeyedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaleKeyedCompleted(Me, New SaleKeyedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' TransferBalance names two cards, source then recipient, and no amount.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/TransferBalance", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TransferBalance(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal sourceCardNumber As String, ByVal recipientCardNumber As String, ByVal extraData As String) As GiftResponse4
            ' Elements are matched to parameters by position. Arguments swapped at the call site
            ' send each card number under the other's element name.
            Dim results() As Object = Me.Invoke("TransferBalance", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, sourceCardNumber, recipientCardNumber, extraData})
            Return CType(results(0),GiftResponse4)
        End Function
        
        Public Overloads Sub TransferBalanceAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal sourceCardNumber As String, ByVal recipientCardNumber As String, ByVal extraData As String)
            Me.TransferBalanceAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, sourceCardNumber, recipientCardNumber, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps the same source-then-recipient order as the blocking call.
        ''' </summary>
        Public Overloads Sub TransferBalanceAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal sourceCardNumber As String, ByVal recipientCardNumber As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.TransferBalanceOperationCompleted Is Nothing) Then
                Me.TransferBalanceOperationCompleted = AddressOf Me.OnTransferBalanceOperationCompleted
            End If
            Me.InvokeAsync("TransferBalance", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, sourceCardNumber, recipientCardNumber, extraData}, Me.TransferBalanceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Element 0 is a GiftResponse4 on success.
        ''' </summary>
        Private Sub OnTransferBalanceOperationCompleted(ByVal arg As Object)
            If (Not (Me.TransferBalanceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TransferBalanceCompleted(Me, New TransferBalanceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' VoidSale takes a token in the fifth position, has no amount, and uses six parameters
        ''' like the balance inquiries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://schemas.merchantwarehouse.com/merchantware/40/Giftcard/VoidSale", RequestNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", ResponseNamespace:="http://schemas.merchantwarehouse.com/merchantware/40/Giftcard", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VoidSale(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal token As String, ByVal extraData As String) As GiftResponse4
            ' Six elements: the identity fields, invoice, token and extra data.
            Dim results() As Object = Me.Invoke("VoidSale", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, token, extraData})
            Return CType(results(0),GiftResponse4)
        End Function
        
        Public Overloads Sub VoidSaleAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal token As String, ByVal extraData As String)
            Me.VoidSaleAsync(merchantName, merchantSiteId, merchantKey, invoiceNumber, token, extraData, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts VoidSale with its cached delegate.
        ''' </summary>
        Public Overloads Sub VoidSaleAsync(ByVal merchantName As String, ByVal merchantSiteId As String, ByVal merchantKey As String, ByVal invoiceNumber As String, ByVal token As String, ByVal extraData As String, ByVal userState As Object)
            If (Me.VoidSaleOperationCompleted Is Nothing) Then
                Me.VoidSaleOperationCompleted = AddressOf Me.OnVoidSaleOperationCompleted
            End If
            Me.InvokeAsync("VoidSale", New Object() {merchantName, merchantSiteId, merchantKey, invoiceNumber, token, extraData}, Me.VoidSaleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises VoidSaleCompleted with the GiftResponse4 result on success.
        ''' </summary>
        Private Sub OnVoidSaleOperationCompleted(ByVal arg As Object)
            If (Not (Me.VoidSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent VoidSaleCompleted(Me, New VoidSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending call started with this userState.
        ''' That call's Completed event, if handled, then reports Cancelled as True.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as a local endpoint for the credential rule. Only the
        ''' host name and port are checked; the scheme and path are ignored.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns False before the Uri constructor is reached, which would otherwise
            ' throw on a null argument.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address throws UriFormatException here. The exception
            ' propagates out of the Url setter or the constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
