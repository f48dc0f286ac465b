Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WSSM
    
    ''' <summary>
    ''' This delegate has the same name as the one in SM.WSVersion, but it is a separate type. A
    ''' handler typed for one cannot be used where the other is expected, even though the signatures
    ''' match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    ''' <summary>
    ''' The e passed to this handler is the base AsyncCompletedEventArgs itself, not a subclass. A
    ''' method that serves several pending deletes at once must compare e.UserState with the token
    ''' it supplied when each call was started.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub LIQUIDACIONES_DELETECompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' The handler signature names LIQUIDACIONES_EXISTECompletedEventArgs for e, so a method
    ''' attached with AddressOf must accept that type. The sender arrives as Object and needs a cast
    ''' before use.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub LIQUIDACIONES_EXISTECompletedEventHandler(ByVal sender As Object, ByVal e As LIQUIDACIONES_EXISTECompletedEventArgs)
    
    ''' <summary>
    ''' INSERT carries no result, so Error is the only sign that the row was not written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub LIQUIDACIONES_INSERTCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' LOGIN returns no value here. Success can only be inferred from Error being Nothing and
    ''' Cancelled being False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub LOGINCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' Of the RECIBOS handlers, COUNT and EXISTE are the two whose e is a specific type. DELETE,
    ''' DELETE_ALL and INSERT receive the plain AsyncCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub RECIBOS_COUNTCompletedEventHandler(ByVal sender As Object, ByVal e As RECIBOS_COUNTCompletedEventArgs)
    
    ''' <summary>
    ''' A deletion that completes without error tells the handler nothing more. The arguments carry
    ''' only Error, Cancelled and UserState, so no count or confirmation value is available here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub RECIBOS_DELETECompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' DELETE_ALL carries no result either, so its outcome is known only from Error and Cancelled.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub RECIBOS_DELETE_ALLCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' As with LIQUIDACIONES_EXISTE, e has its own type here. Compare RECIBOS_INSERT next, whose
    ''' handler gets only the base class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub RECIBOS_EXISTECompletedEventHandler(ByVal sender As Object, ByVal e As RECIBOS_EXISTECompletedEventArgs)
    
    ''' <summary>
    ''' A handler that treats Error = Nothing and Cancelled = False as success relies only on the
    ''' absence of a reported failure. No value comes back that could confirm it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub RECIBOS_INSERTCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' The password change gives no result back, so Error is the only way to learn that it failed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub USUARIOS_CAMBIAR_PASSWORDCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' Among the USUARIOS handlers, only EXISTE has a typed e. DELETE, INSERT and CAMBIAR_PASSWORD
    ''' all receive the base class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub USUARIOS_DELETECompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    ''' <summary>
    ''' A handler of this type is invoked with the same (sender, e) shape whether the call
    ''' succeeded, failed or was cancelled. Checking e.Error and e.Cancelled therefore comes before
    ''' any other use of e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub USUARIOS_EXISTECompletedEventHandler(ByVal sender As Object, ByVal e As USUARIOS_EXISTECompletedEventArgs)
    
    ''' <summary>
    ''' Declared as a Delegate Sub, the type is multicast. Several handlers can be combined, and
    ''' each runs in turn with the same sender and the same e instance.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub USUARIOS_INSERTCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
End Namespace

Namespace WSVersion
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members, so an exception thrown
    ''' inside Result appears at the caller's line. DesignerCategory("code") makes Visual Studio
    ''' open the file as code, not in the component designer. The same attributes, and the same
    ''' rules, apply to every class below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array is stored by reference, exactly as the constructor received it. Its length is
        ''' never checked, so an empty array makes Result throw IndexOutOfRangeException after the
        ''' error check has passed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend means only code in this assembly can create these arguments. The exception,
        ''' cancelled and userState values go to the base class, which exposes them as Error,
        ''' Cancelled and UserState. UserState is what lets a handler tell apart several calls that
        ''' are still pending.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Visual Basic requires the MyBase.New call to be the first statement of a
            ' constructor, so Error, Cancelled and UserState are fixed before results is stored.
            ' The base class exposes them read-only, and nothing afterwards changes them.
            MyBase.New(exception, cancelled, userState)
            ' Me. is required here because the parameter has the same name as the field. A bare
            ' results = results would assign the parameter to itself, leave the field Nothing, and
            ' make a later read of Result throw NullReferenceException.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Result does no caching. Each read repeats the error check and the conversion of
        ''' results(0), so for a failed or cancelled call it throws again on every read.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result first runs the base-class check. If the call failed, it throws a
                ' TargetInvocationException with Error as the inner exception. If the call was
                ' cancelled, it throws an InvalidOperationException. Handlers must test e.Error
                ' and e.Cancelled before reading Result, or catch these exceptions.
                Me.RaiseExceptionIfNecessary
                ' Only the first element of results is read. A Nothing value comes back as
                ' Nothing. Because Option Strict is Off, a non-string value is converted to text
                ' rather than raising a cast error.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This is a separate type from the HelloWorld delegate in SM.WSSM, despite the identical name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    ''' <summary>
    ''' Result is a String and follows the same error check as the other classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class dummyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values handed to the constructor. Result reads index 0 only, so any further
        ''' elements are kept but never exposed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({"ok"}, Nothing, False, token) gives e.Error = Nothing, e.Cancelled =
        ''' False, e.UserState = token, and Result = "ok".
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' If exception is not Nothing, the base class reports it through Error even when
            ' cancelled is False. If cancelled is True and exception is Nothing, Result still
            ' throws.
            MyBase.New(exception, cancelled, userState)
            ' After this line the object holds no other state of its own. Result depends only on
            ' this array and the three base-class values.
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The property has a Get only, so a handler cannot write a different result back. A
        ''' handler that needs an altered value must keep its own copy.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' Example: with results = {"x"} and cancelled = True, this line throws before
                ' index 0 is touched, so "x" is never returned.
                Me.RaiseExceptionIfNecessary
                ' A Nothing in results(0) is returned as Nothing. The VB = operator treats Nothing
                ' and "" as equal for strings, so If e.Result = "" Then is true in both cases.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' A method attached with AddressOf must match (Object, dummyCompletedEventArgs). VB's relaxed
    ''' delegate conversion also accepts a method that declares no parameters at all.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub dummyCompletedEventHandler(ByVal sender As Object, ByVal e As dummyCompletedEventArgs)
    
    ''' <summary>
    ''' Result is a String and may be Nothing if the service sent no value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class URLInstaladoresCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Uses the same layout as the other argument classes: one Object slot per returned value,
        ''' with the answer expected at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({Nothing}, Nothing, False, Nothing) describes a call that succeeded but
        ''' returned no value. Result then gives Nothing rather than throwing.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passing an exception here is what later makes Result throw. In that case the value
            ' in results(0) is never returned, even if it is filled.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' A caller using this text should test it for Nothing and for an empty string first, since
        ''' both pass the error check unchanged.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The handler runs once per completed call. Its e is a new URLInstaladoresCompletedEventArgs
    ''' built by the Friend constructor above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub URLInstaladoresCompletedEventHandler(ByVal sender As Object, ByVal e As URLInstaladoresCompletedEventArgs)
    
    ''' <summary>
    ''' Same shape as the URLInstaladores arguments above: a String result read from index 0 after
    ''' the base-class error check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class USERInstaladoresCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private, and assigned only in the constructor below; no other member writes it.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The userState given here comes back untouched as e.UserState. It can be any object,
        ''' including Nothing when the caller supplied none.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns Nothing when results(0) is Nothing. Otherwise it returns the text held there,
        ''' with no trimming or other change.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' This check must come before the Return. If the order were swapped, a failed call
                ' whose results array is Nothing would throw NullReferenceException instead of the
                ' exception that explains the failure.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' sender is typed Object. A handler that needs the object that raised the event must cast it
    ''' with CType or DirectCast.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub USERInstaladoresCompletedEventHandler(ByVal sender As Object, ByVal e As USERInstaladoresCompletedEventArgs)
    
    ''' <summary>
    ''' Same layout again: a String answer at index 0, guarded by the base-class check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PASSWORDInstaladoresCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Kept as Object() so that the conversion to the property's type happens on each read of
        ''' Result, not at construction.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New(Nothing, ex, False, Nothing) still produces a usable object. Result throws
        ''' at the error check before the Nothing array is ever indexed.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Read-only. It returns whatever string results(0) holds, or Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Because Option Strict is Off, this CType is resolved at run time, not at compile
                ' time. A boxed String passes through unchanged.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The e parameter is PASSWORDInstaladoresCompletedEventArgs. A handler written for another
    ''' completion type in this file does not fit this delegate unless it declares no parameters.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub PASSWORDInstaladoresCompletedEventHandler(ByVal sender As Object, ByVal e As PASSWORDInstaladoresCompletedEventArgs)
    
    ''' <summary>
    ''' A String result at index 0, guarded by the same check as the classes above.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VersionCPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' One slot per returned value; only the first is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor does nothing beyond handing three values to the base class and keeping
        ''' the array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Example: results = {"1.2"} with no error gives Result = "1.2". The same array with
        ''' cancelled = True throws InvalidOperationException instead.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Each completed call invokes every handler attached to the event with a fresh
    ''' VersionCPCompletedEventArgs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub VersionCPCompletedEventHandler(ByVal sender As Object, ByVal e As VersionCPCompletedEventArgs)
    
    ''' <summary>
    ''' Result is a Date. Unlike the String results, a missing value becomes 1/1/0001 rather than
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FechaVersionCPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the Date answer as a boxed value in element 0, or Nothing when no value came back.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({#3/5/2020#}, Nothing, False, Nothing) makes Result return that Date. With
        ''' {Nothing} instead, Result returns 1/1/0001.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The error and cancel state are decided here, once. The Date stored in results plays
            ' no part in that decision.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Date is a value type, so this property can never return Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As Date
            Get
                ' A Date cannot signal absence, so this check is the only thing that separates a
                ' failed call from a real answer. Once it passes, 1/1/0001 may still mean that no
                ' value was sent.
                Me.RaiseExceptionIfNecessary
                ' If the first element of results is Nothing, CType gives back the default Date
                ' (1/1/0001 00:00) instead of failing. A missing release date therefore looks the
                ' same as Date.MinValue.
                Return CType(Me.results(0),Date)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers comparing e.Result with another Date should first rule out Date.MinValue, since a
    ''' missing value arrives as that.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub FechaVersionCPCompletedEventHandler(ByVal sender As Object, ByVal e As FechaVersionCPCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0, following the same check as VersionCP.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ResumenVersionCPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private, assigned once in the constructor; Result is its only reader.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The arguments are passed through without change: exception, cancelled and userState to
        ''' the base class, results to the field.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns Nothing for a missing answer. Code that calls methods on the text must test for
        ''' that first, or it throws NullReferenceException.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                ' Cancelled is checked here, so a handler that only inspects e.Error and then
                ' reads Result can still throw InvalidOperationException for a cancelled call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The delegate passes e by reference to the same object. If several handlers are attached,
    ''' each reads the same Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ResumenVersionCPCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionCPCompletedEventArgs)
    
    ''' <summary>
    ''' Result is a String array. It is the only multi-value result for the CP product, next to the
    ''' single-string ResumenVersionCP.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ResumenVersionCPPrecisoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is expected to hold a String() for this class. Any other kind of value fails
        ''' the cast in Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({New String() {"a", "b"}}, Nothing, False, Nothing) makes Result return a
        ''' two-element array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The return type is an array. Callers should check for Nothing before reading Length.
        ''' </summary>
        Public ReadOnly Property Result() As String()
            Get
                ' If this throws, the array in results(0) is never returned. A cancelled call
                ' gives InvalidOperationException even when a complete array was received.
                Me.RaiseExceptionIfNecessary
                ' The array is returned as is, not copied. Every read of Result gives the same
                ' array, and a change made by one reader is seen by the next. It may also be
                ' Nothing or empty, so check both before indexing.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' A handler that loops over e.Result should guard both the Nothing and the zero-length case
    ''' before the loop.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ResumenVersionCPPrecisoCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionCPPrecisoCompletedEventArgs)
    
    ''' <summary>
    ''' String answer at index 0, with the shared error check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NAMEInstaladorCPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only index 0 is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The exception argument decides whether Result throws. Nothing here inspects its type or
        ''' message.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the text at index 0 as held, or Nothing when that element is Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for the NAMEInstaladorCP completion; e carries this call's Error,
    ''' Cancelled, UserState and Result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub NAMEInstaladorCPCompletedEventHandler(ByVal sender As Object, ByVal e As NAMEInstaladorCPCompletedEventArgs)
    
    ''' <summary>
    ''' Same String-at-index-0 pattern as NAMEInstaladorCP.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PATHTInstaladorCPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private; set once by the constructor.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({"x"}, Nothing, True, Nothing) builds arguments for a cancelled call.
        ''' Reading Result on it throws InvalidOperationException, and "x" is not returned.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The value is whatever text came back, unchanged. The property does not check that it is
        ''' non-empty or well formed.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' sender is Object; cast it before using members of the object that raised the event.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub PATHTInstaladorCPCompletedEventHandler(ByVal sender As Object, ByVal e As PATHTInstaladorCPCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0, guarded by the base-class check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VersionGTCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the values passed to the constructor; Result reads element 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Passing cancelled = True and an exception together is allowed. Reading Result then
        ''' throws, and e.Error still holds the exception for the handler to inspect.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Example: results = {"3.0"} with no error returns "3.0". results = {Nothing} returns
        ''' Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the VersionGT completion; it is invoked once for each finished call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub VersionGTCompletedEventHandler(ByVal sender As Object, ByVal e As VersionGTCompletedEventArgs)
    
    ''' <summary>
    ''' Result is a Date, with the same 1/1/0001 fallback for a missing value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FechaVersionGTCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 holds a boxed Date, a Nothing, or a value the runtime tries to convert.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({Nothing}, Nothing, False, Nothing) makes Result return 1/1/0001, with no
        ''' exception and no sign that the value was absent.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Date
            Get
                ' If results(0) holds text rather than a boxed Date, Option Strict Off lets CType
                ' parse it at run time. Text that is not a valid date throws InvalidCastException
                ' here.
                Me.RaiseExceptionIfNecessary
                ' As in FechaVersionCP, a Nothing value comes back as the default Date, 1/1/0001,
                ' not as an error.
                Return CType(Me.results(0),Date)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' A handler that shows or compares e.Result should treat Date.MinValue as no value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub FechaVersionGTCompletedEventHandler(ByVal sender As Object, ByVal e As FechaVersionGTCompletedEventArgs)
    
    ''' <summary>
    ''' String answer at index 0, following the same check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ResumenVersionGTCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private, and written only in the constructor.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The three base-class values are fixed from this point; the base class exposes them
        ''' read-only.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns Nothing when the service sent none. A handler that concatenates it gets "" in
        ''' its place, because the VB &amp; operator treats Nothing as an empty string.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the ResumenVersionGT completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ResumenVersionGTCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionGTCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0 under the shared check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NAMEInstaladorGTCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({"setup"}, Nothing, False, token) makes Result return "setup", with
        ''' e.UserState = token.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The property has a Get only. Each read converts results(0) again and returns the same
        ''' string reference.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the NAMEInstaladorGT completion; e is a new instance for each call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub NAMEInstaladorGTCompletedEventHandler(ByVal sender As Object, ByVal e As NAMEInstaladorGTCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0 under the shared check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PATHTInstaladorGTCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Set once in the constructor.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The arguments are taken as given; results is not copied.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the held text or Nothing. No path handling or trimming takes place.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the PATHTInstaladorGT completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub PATHTInstaladorGTCompletedEventHandler(ByVal sender As Object, ByVal e As PATHTInstaladorGTCompletedEventArgs)
    
    ''' <summary>
    ''' Result is a String array, shared by reference between all readers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ResumenVersionGTPrecisoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 is expected to be a String(). Element 0 holding an Object() of strings still
        ''' fails the cast.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({New String() {}}, Nothing, False, Nothing) makes Result return an empty
        ''' array of length 0, not Nothing.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' The check runs before the cast, so a failed call reports its own exception
                ' rather than an InvalidCastException from a missing array.
                Me.RaiseExceptionIfNecessary
                ' The same array instance is returned on every read, and it may be Nothing or
                ' empty.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers should test e.Result for Nothing, then for Length = 0, before indexing it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ResumenVersionGTPrecisoCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionGTPrecisoCompletedEventArgs)
    
    ''' <summary>
    ''' String answer at index 0 with the shared check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VersionSMCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the constructor's array; element 0 is the answer.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' exception, cancelled and userState go to the base class unchanged.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Example: results = {"5"} returns "5". A boxed integer 5 would also come back as "5"
        ''' through run-time conversion.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the VersionSM completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub VersionSMCompletedEventHandler(ByVal sender As Object, ByVal e As VersionSMCompletedEventArgs)
    
    ''' <summary>
    ''' Result is a Date, and a missing value reads as 1/1/0001.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FechaVersionSMCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 holds the Date answer, boxed, or Nothing.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({#1/1/0001#}, Nothing, False, Nothing) and New({Nothing}, Nothing, False,
        ''' Nothing) give the same Result, so a handler cannot tell them apart.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Date
            Get
                ' Throws for failed or cancelled calls. Only after this does the Date conversion
                ' below run.
                Me.RaiseExceptionIfNecessary
                ' A Nothing value comes back here as the default Date, 1/1/0001, with no
                ' exception.
                Return CType(Me.results(0),Date)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handlers comparing release dates should treat Date.MinValue as no value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub FechaVersionSMCompletedEventHandler(ByVal sender As Object, ByVal e As FechaVersionSMCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0, same check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ResumenVersionSMCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private, assigned only by the constructor.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Nothing here checks the array. Its contents are read only when Result is accessed.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the text unchanged, or Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the ResumenVersionSM completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ResumenVersionSMCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionSMCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0, same pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PATHTInstaladorSMCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Set once in the constructor; Result is its only reader.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({"C:\x"}, Nothing, False, Nothing) makes Result return "C:\x" exactly as
        ''' given.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The property does not check whether the text names an existing location; it returns it
        ''' as held.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the PATHTInstaladorSM completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub PATHTInstaladorSMCompletedEventHandler(ByVal sender As Object, ByVal e As PATHTInstaladorSMCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0, same pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NAMEInstaladorSMCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only element 0 is used.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The base class stores exception and cancelled. Result reads them through the error check
        ''' on every access.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the held text or Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the NAMEInstaladorSM completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub NAMEInstaladorSMCompletedEventHandler(ByVal sender As Object, ByVal e As NAMEInstaladorSMCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0 under the shared check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class VersionTPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the constructor's array; Result reads element 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({"2"}, Nothing, False, Nothing) makes Result return "2".
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The property returns text, not a number. Comparing versions as strings orders "10"
        ''' before "9", so convert the text before comparing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the VersionTP completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub VersionTPCompletedEventHandler(ByVal sender As Object, ByVal e As VersionTPCompletedEventArgs)
    
    ''' <summary>
    ''' Result is a Date, and a missing value reads as 1/1/0001.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FechaVersionTPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element 0 holds the Date answer, boxed, or Nothing.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' As with the other Fecha classes, a results array of {Nothing} produces 1/1/0001 rather
        ''' than an error.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Date
            Get
                ' Throws before the Date conversion, so a failed call never reaches the fallback
                ' to 1/1/0001.
                Me.RaiseExceptionIfNecessary
                ' A Nothing value turns into 1/1/0001 here. Comparisons against a real date will
                ' see it as older than any release.
                Return CType(Me.results(0),Date)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the FechaVersionTP completion; treat Date.MinValue as missing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub FechaVersionTPCompletedEventHandler(ByVal sender As Object, ByVal e As FechaVersionTPCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0 under the shared check.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ResumenVersionTPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Set once in the constructor.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the text unchanged, or Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the ResumenVersionTP completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub ResumenVersionTPCompletedEventHandler(ByVal sender As Object, ByVal e As ResumenVersionTPCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0, same pattern.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class NAMEInstaladorTPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the held text or Nothing.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the NAMEInstaladorTP completion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub NAMEInstaladorTPCompletedEventHandler(ByVal sender As Object, ByVal e As NAMEInstaladorTPCompletedEventArgs)
    
    ''' <summary>
    ''' String result at index 0, same pattern as the other PATHTInstalador classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PATHTInstaladorTPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Private, assigned only in the constructor.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Example: New({Nothing}, Nothing, False, Nothing) makes Result return Nothing, with no
        ''' exception.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Returns the held text as is, with no check that it is non-empty.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler type for the PATHTInstaladorTP completion; sender is Object and e is a new instance
    ''' for each call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub PATHTInstaladorTPCompletedEventHandler(ByVal sender As Object, ByVal e As PATHTInstaladorTPCompletedEventArgs)
    
End Namespace
