Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace net.merchantware.ps1 
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueKeyedLevel2Sale call, handed to its completion handler.
    ''' Check Error and Cancelled before reading Result, which throws when either is set. Every
    ''' class below follows the same rules and differs only in the operation and the result type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueKeyedLevel2SaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        ''' <summary>
        ''' Holds the values the service call produced, with the operation's return value at index
        ''' 0. It is set once by the constructor and read only by Result, so the array is never
        ''' exposed directly.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly creates these. The results array is kept by
        ''' reference, not copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Visual Basic requires the base constructor call to be the first statement. It stores
            ' exception, cancelled and userState, which the base class exposes as Error, Cancelled
            ' and UserState and which Result checks before touching results.
            MyBase.New(exception, cancelled, userState)
            ' Nothing is validated here: a Nothing or empty array is accepted and only fails
            ' later, when Result indexes it after a call that neither failed nor was cancelled.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Computed on every read rather than cached, so each read repeats the error and
        ''' cancellation check and throws again for as long as the call's outcome is a failure.
        ''' </summary>
        Public ReadOnly Property Result() As RetailLevel2TransactionStatusInfo2
            Get
                ' Throws TargetInvocationException wrapping Error if the call failed, or
                ' InvalidOperationException if it was cancelled. So results(0) is only read after
                ' a completed call; in those two cases results may be Nothing.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 holds the operation's return value. Any other type there throws
                ' InvalidCastException, and a Nothing return comes back as Nothing.
                Return CType(Me.results(0),RetailLevel2TransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueKeyedPreAuth call, with a RetailTransactionStatusInfo2
    ''' result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueKeyedPreAuthCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        ''' <summary>
        ''' Same layout as the level-2 sale class; only index 0 is ever read, so any further
        ''' elements in the array are ignored by this class.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Any flag combination is accepted. If exception is set and cancelled is also True, Result
        ''' reports the error, since the base checks Error before Cancelled.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' userState is passed through unchanged, so a completion handler can tell several
            ' IssueKeyedPreAuth calls apart when more than one is in flight on the same client.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Example: with results holding one status object, exception Nothing and cancelled False,
        ''' the getter returns that object; with results holding Nothing under the same flags it
        ''' returns Nothing instead of throwing.
        ''' </summary>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' Must stay ahead of the index below: after a failed call results may be Nothing,
                ' and reading results(0) first would surface a NullReferenceException instead of
                ' the real error.
                Me.RaiseExceptionIfNecessary
                ' Nothing here runs in a try block, so an InvalidCastException or
                ' IndexOutOfRangeException from this line goes straight to whoever read Result.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueKeyedSale call, with a RetailTransactionStatusInfo2 result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueKeyedSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        ''' <summary>
        ''' Private so callers reach the returned value only through Result and its checks, never by
        ''' reading the array directly.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The four arguments map one to one onto the array field and the base class's Error,
        ''' Cancelled and UserState; no argument is inspected or changed here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept by reference, so any later change to its elements by whoever holds
            ' the same array shows up in what Result returns.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Nine of the fifteen classes here, this one included, return
        ''' RetailTransactionStatusInfo2; the two level-2 sales and the four EBT operations use
        ''' other types.
        ''' </summary>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' Example: when the call was cancelled, reading Result throws
                ' InvalidOperationException here and the cast below never runs, whatever results
                ' holds.
                Me.RaiseExceptionIfNecessary
                ' A successful call whose results array is empty fails at this index with
                ' IndexOutOfRangeException rather than returning Nothing.
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssuePostAuth call, with a RetailTransactionStatusInfo2 result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssuePostAuthCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        ''' <summary>
        ''' Assigned only in the constructor and never reassigned, so Result always reads the array
        ''' that was supplied at construction.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Exception and cancelled are handed to the base unchanged and are not compared with
        ''' results, so a failed call may still carry a filled array that Result will never read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' On a failed IssuePostAuth call this property never yields a value; the failure is only
        ''' reachable through Error or the exception thrown here.
        ''' </summary>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' The TargetInvocationException thrown on failure carries the original error as
                ' its InnerException, which is where the service's failure details are found.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssuePreAuthVoid call, with a RetailTransactionStatusInfo2
    ''' result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssuePreAuthVoidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        ''' <summary>
        ''' Object-typed so the one field can hold whatever the operation returned; the concrete
        ''' type is recovered only by the cast in Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Error, Cancelled and UserState are fixed here for the life of the instance; the base
            ' class gives no way to change them later.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Example: an IssuePreAuthVoid call that completes with results holding one
        ''' RetailTransactionStatusInfo2 and no error returns that same object on every read.
        ''' </summary>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueRefundByReference call, with a RetailTransactionStatusInfo2
    ''' result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueRefundByReferenceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Because only a reference is stored, the same array may be shared with other objects;
            ' this class never writes to it.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading Error, Cancelled or UserState never throws, while reading this property does on
        ''' failure or cancellation; checking Error first avoids the exception.
        ''' </summary>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueRepeatSale call, with a RetailTransactionStatusInfo2 result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueRepeatSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same result type as the keyed and swiped sales; only the operation that produced the
        ''' array differs.
        ''' </summary>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueSwipedEBTBalanceCheck call. All four EBT operations return
    ''' RetailEBTStatusInfo1 rather than RetailTransactionStatusInfo2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueSwipedEBTBalanceCheckCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        ''' <summary>
        ''' For an EBT balance check, index 0 is expected to hold a RetailEBTStatusInfo1 or Nothing;
        ''' a non-Nothing object of another type fails the cast in Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RetailEBTStatusInfo1
            Get
                ' A cancelled balance check throws InvalidOperationException here even if results
                ' was filled before the cancellation was recorded.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailEBTStatusInfo1)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueSwipedEBTCashBenefitSale call, with a RetailEBTStatusInfo1
    ''' result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueSwipedEBTCashBenefitSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RetailEBTStatusInfo1
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailEBTStatusInfo1)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueSwipedEBTFoodStampRefund call, with a RetailEBTStatusInfo1
    ''' result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueSwipedEBTFoodStampRefundCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Each read of a food-stamp refund result performs the same check and cast again; storing
        ''' the value once in a local avoids repeating them.
        ''' </summary>
        Public ReadOnly Property Result() As RetailEBTStatusInfo1
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailEBTStatusInfo1)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueSwipedEBTFoodStampSale call, with a RetailEBTStatusInfo1
    ''' result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueSwipedEBTFoodStampSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RetailEBTStatusInfo1
            Get
                Me.RaiseExceptionIfNecessary
                ' The food-stamp sale result comes back as RetailEBTStatusInfo1, the same type as
                ' the balance check, cash-benefit sale and food-stamp refund.
                Return CType(Me.results(0),RetailEBTStatusInfo1)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueSwipedLevel2Sale call. Like the keyed level-2 sale, it
    ''' returns RetailLevel2TransactionStatusInfo2 rather than RetailTransactionStatusInfo2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueSwipedLevel2SaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        ''' <summary>
        ''' Expected to hold a RetailLevel2TransactionStatusInfo2 at index 0, matching the keyed
        ''' level-2 sale class.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Shares its return type with the keyed level-2 class only; the two classes differ solely
        ''' in which operation produced the results.
        ''' </summary>
        Public ReadOnly Property Result() As RetailLevel2TransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailLevel2TransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueSwipedPreAuth call, with a RetailTransactionStatusInfo2
    ''' result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueSwipedPreAuthCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Swiped pre-auth and keyed pre-auth give the same result type, so one method taking a
        ''' RetailTransactionStatusInfo2 can read either class's Result.
        ''' </summary>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueSwipedSale call, with a RetailTransactionStatusInfo2 result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueSwipedSaleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                ' If the swiped sale failed or was cancelled, execution leaves the getter here and
                ' results is never read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Outcome of an asynchronous IssueVoid call, with a RetailTransactionStatusInfo2 result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1098.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class IssueVoidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs 
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Reading this property after a cancelled void throws InvalidOperationException; after a
        ''' failed one, TargetInvocationException.
        ''' </summary>
        Public ReadOnly Property Result() As RetailTransactionStatusInfo2
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),RetailTransactionStatusInfo2)
            End Get
        End Property
    End Class
    
End Namespace
