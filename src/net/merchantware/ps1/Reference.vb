' A SOAP client proxy for a retail card transaction web service, built on SoapHttpClientProtocol
' and bound by its attributes to a named SOAP binding and XML namespace. The constructor reads the
' endpoint address from application settings. Url and UseDefaultCredentials shadow the base
' properties so the class can track whether credentials were chosen by the caller. That lets it
' drop default credentials when the endpoint moves from a local file system address to another
' kind of address. It also declares per-operation SendOrPostCallback fields and public Completed
' events, named after the service operations, for asynchronous use.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace net.merchantware.ps1
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TXRetail31Soap", [Namespace]:="http://merchantwarehouse.com/MerchantWARE/Client3_1/TransactionRetail"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ITransactionResponse))>  _
    Partial Public Class TXRetail31
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' These per-operation fields are all typed SendOrPostCallback, the delegate form accepted
        ''' by SynchronizationContext.Post, so a completion handler stored here can be posted back
        ''' to the caller's synchronization context. Nothing in the constructor or properties below
        ''' assigns any of them.
        ''' </summary>
        Private ApplyTipOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueBatchOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueDebitSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedDebitSaleMagensa10OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedDebitSaleMagensa20OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedDebitSaleMagTek10OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedDebitSaleMagTek20OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedLevel2SaleIdTechOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedLevel2SaleMagensa10OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedLevel2SaleMagensa20OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedLevel2SaleMagTek10OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedLevel2SaleMagTek20OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedPreAuthIdTechOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedPreAuthMagensa10OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedPreAuthMagensa20OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedPreAuthMagTek10OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedPreAuthMagTek20OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedSaleIdTechOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedSaleMagensa10OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedSaleMagensa20OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedSaleMagTek10OperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueEncryptedSaleMagTek20OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The EBT balance, cash benefit and food stamp operations come in keyed and swiped pairs
        ''' further down, each pair with its own callback field.
        ''' </summary>
        Private IssueKeyedEBTBalanceCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueKeyedEBTCashBenefitSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueKeyedEBTFoodStampRefundOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueKeyedEBTFoodStampSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueKeyedForceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueKeyedLevel2SaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueKeyedPreAuthOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueKeyedSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssuePostAuthOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssuePreAuthVoidOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueRefundByReferenceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueRepeatSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueSwipedEBTBalanceCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueSwipedEBTCashBenefitSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueSwipedEBTFoodStampRefundOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueSwipedEBTFoodStampSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueSwipedLevel2SaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueSwipedPreAuthOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IssueSwipedSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The last callback field in the group; no operation name is repeated among these fields.
        ''' </summary>
        Private IssueVoidOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This flag is False only when the constructor itself turned on default credentials for a
        ''' local file system endpoint. It becomes True once a caller assigns UseDefaultCredentials,
        ''' or when the configured endpoint is not local. The Url setter reads it to decide whether
        ''' it may turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first so the inherited protocol state exists before the
            ' URL and credentials are assigned.
            MyBase.New
            ' The endpoint comes from the application settings entry. Assigning through Me.Url
            ' runs the shadowed setter below while the tracking flag still holds its default value
            ' of False.
            Me.Url = Global.PM.My.MySettings.Default.PM_net_merchantware_ps1_TXRetail31
            ' IsLocalFileSystemWebService is an inherited test of whether a URL names a local file
            ' system service rather than a network endpoint.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed property, which sets the tracking flag to True as
                ' a side effect, so the next line must follow it. In the reverse order the flag
                ' would stay True, and later Url changes would never turn these credentials off.
                Me.UseDefaultCredentials = true
                ' Marks default credentials as this constructor's own choice, so the Url setter is
                ' still free to undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint, the flag is True from the start, so later Url changes
                ' leave UseDefaultCredentials as it is.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than Overrides, so the tracking logic runs only when the object is used
        ''' through this class's type. Code that holds it as a SoapHttpClientProtocol reaches the
        ''' base property directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are turned off only when three things hold together: the
                ' current URL is local, the constructor chose the credentials, and the new URL is
                ' not local. For example, with a local configured endpoint the flag is False and
                ' credentials are on, so setting a network URL turns them off. If the caller had
                ' assigned UseDefaultCredentials, the flag is True and their choice is kept.
                ' Moving from one local URL to another keeps the credentials on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the tracking flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored only after the test, because the test must read the old
                ' value from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment made through this class counts as an explicit caller
        ''' choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The value goes to the base property unchanged. There is no check against the
                ' current value, so even reassigning the same value counts as explicit.
                MyBase.UseDefaultCredentials = value
                ' Once this is set, the Url setter never again changes UseDefaultCredentials for
                ' this instance, because nothing shown here sets the flag back to False.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event ApplyTipCompleted As ApplyTipCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueBatchCompleted As IssueBatchCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueDebitSaleCompleted As IssueDebitSaleCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedDebitSaleMagensa10Completed As IssueEncryptedDebitSaleMagensa10CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedDebitSaleMagensa20Completed As IssueEncryptedDebitSaleMagensa20CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedDebitSaleMagTek10Completed As IssueEncryptedDebitSaleMagTek10CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedDebitSaleMagTek20Completed As IssueEncryptedDebitSaleMagTek20CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedLevel2SaleIdTechCompleted As IssueEncryptedLevel2SaleIdTechCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedLevel2SaleMagensa10Completed As IssueEncryptedLevel2SaleMagensa10CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedLevel2SaleMagensa20Completed As IssueEncryptedLevel2SaleMagensa20CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedLevel2SaleMagTek10Completed As IssueEncryptedLevel2SaleMagTek10CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedLevel2SaleMagTek20Completed As IssueEncryptedLevel2SaleMagTek20CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedPreAuthIdTechCompleted As IssueEncryptedPreAuthIdTechCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedPreAuthMagensa10Completed As IssueEncryptedPreAuthMagensa10CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedPreAuthMagensa20Completed As IssueEncryptedPreAuthMagensa20CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedPreAuthMagTek10Completed As IssueEncryptedPreAuthMagTek10CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedPreAuthMagTek20Completed As IssueEncryptedPreAuthMagTek20CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedSaleIdTechCompleted As IssueEncryptedSaleIdTechCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedSaleMagensa10Completed As IssueEncryptedSaleMagensa10CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedSaleMagensa20Completed As IssueEncryptedSaleMagensa20CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedSaleMagTek10Completed As IssueEncryptedSaleMagTek10CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueEncryptedSaleMagTek20Completed As IssueEncryptedSaleMagTek20CompletedEventHandler
        
        '''<remarks/>
        Public Event IssueKeyedEBTBalanceCheckCompleted As IssueKeyedEBTBalanceCheckCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueKeyedEBTCashBenefitSaleCompleted As IssueKeyedEBTCashBenefitSaleCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueKeyedEBTFoodStampRefundCompleted As IssueKeyedEBTFoodStampRefundCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueKeyedEBTFoodStampSaleCompleted As IssueKeyedEBTFoodStampSaleCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueKeyedForceCompleted As IssueKeyedForceCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueKeyedLevel2SaleCompleted As IssueKeyedLevel2SaleCompletedEventHandler
        
        '''<remarks/>
        Public Event IssueKeyedPreAuthCompleted As IssueKeyedPreAuthCompletedEventHandler
        
    End Class
    
End Namespace
