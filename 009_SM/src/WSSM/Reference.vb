' Wraps a SOAP web service in a client class whose LOGIN, USUARIOS, LIQUIDACIONES and RECIBOS
' operations each send one request, and either block for the reply or return at once and raise a
' completion event later. Every synchronous method packs its arguments into an object array in
' parameter order, hands it to the base Invoke, and casts the first result when the operation
' returns a value. Each asynchronous pair funnels into the overload that takes userState; that
' overload lazily creates a cached callback delegate and calls InvokeAsync, and the callback later
' turns the framework's completion data into the matching public event. The endpoint comes from
' application settings in the constructor. The shadowing Url and UseDefaultCredentials properties
' share one flag, so default credentials stay on only while the endpoint is a localhost address on
' a high port and no caller has set them explicitly.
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
    ''' The binding name ties these methods to the WSSMSoap binding of the service description.
    ''' DebuggerStepThrough makes the debugger step over these members. DesignerCategory set to code
    ''' makes the IDE open the class in the code editor instead of a component designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="WSSMSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class WSSM
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these fourteen delegate fields caches the completion callback for one operation.
        ''' A field stays Nothing until the first async call of its operation and is then reused, so
        ''' repeated async calls of that operation never build a new delegate.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LOGINOperationCompleted As System.Threading.SendOrPostCallback
        
        Private USUARIOS_INSERTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private USUARIOS_DELETEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private USUARIOS_EXISTEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private USUARIOS_CAMBIAR_PASSWORDOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LIQUIDACIONES_EXISTEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LIQUIDACIONES_INSERTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private LIQUIDACIONES_DELETEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RECIBOS_INSERTOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RECIBOS_EXISTEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RECIBOS_DELETEOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RECIBOS_DELETE_ALLOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RECIBOS_COUNTOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials count as a deliberate choice, made either through the
        ''' UseDefaultCredentials setter or by the constructor for a non-local endpoint. While it is
        ''' False, the Url setter may switch default credentials off on its own when the endpoint
        ''' leaves localhost.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' This goes through the shadowing Url setter. The base Url holds no address yet, so
            ' the local check returns False for the old value and the setter stores the configured
            ' address without touching credentials.
            Me.Url = Global.SM.My.MySettings.Default.SM_WSSM_WSSM
            ' A localhost endpoint on a port of 1024 or above, such as 8080, gets the current
            ' Windows user's default credentials. Any other address, including localhost on port
            ' 80, takes the Else branch.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This must follow the line above, because the shadowing setter it calls has just
                ' set the flag to True. Resetting the flag to False marks the credentials as
                ' automatic, so a later move to a non-local Url can turn them off again.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote endpoint counts as an explicit choice from the start, so later Url
                ' changes never touch UseDefaultCredentials. The property keeps whatever value the
                ' base class started with unless a caller assigns it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' This property uses Shadows rather than Overrides, so its logic runs only when the
        ''' caller's reference is typed as this class. Code that holds the object as a
        ''' SoapHttpClientProtocol sets the base Url directly and skips the credential check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, the credentials
                ' were set automatically, and the new address is not local. Traced: moving from
                ' localhost port 8080 to a remote host on port 80 turns default credentials off.
                ' Moving between two localhost ports, or any change made after an explicit
                ' credential choice, leaves them as they are. A malformed new value makes the Uri
                ' parse throw before anything is stored.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly so the explicit flag stays False.
                    ' Going through Me.UseDefaultCredentials would record this automatic change as
                    ' a deliberate one and block later automatic changes.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored only after the check, because the check reads the previous
                ' address from MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property also uses Shadows, so only assignments through this type record the
        ''' choice. Any assignment, True or False, sets the flag and locks the credentials against
        ''' the Url setter's automatic switch-off.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        '''<remarks/>
        Public Event LOGINCompleted As LOGINCompletedEventHandler
        
        '''<remarks/>
        Public Event USUARIOS_INSERTCompleted As USUARIOS_INSERTCompletedEventHandler
        
        '''<remarks/>
        Public Event USUARIOS_DELETECompleted As USUARIOS_DELETECompletedEventHandler
        
        '''<remarks/>
        Public Event USUARIOS_EXISTECompleted As USUARIOS_EXISTECompletedEventHandler
        
        '''<remarks/>
        Public Event USUARIOS_CAMBIAR_PASSWORDCompleted As USUARIOS_CAMBIAR_PASSWORDCompletedEventHandler
        
        '''<remarks/>
        Public Event LIQUIDACIONES_EXISTECompleted As LIQUIDACIONES_EXISTECompletedEventHandler
        
        '''<remarks/>
        Public Event LIQUIDACIONES_INSERTCompleted As LIQUIDACIONES_INSERTCompletedEventHandler
        
        '''<remarks/>
        Public Event LIQUIDACIONES_DELETECompleted As LIQUIDACIONES_DELETECompletedEventHandler
        
        '''<remarks/>
        Public Event RECIBOS_INSERTCompleted As RECIBOS_INSERTCompletedEventHandler
        
        '''<remarks/>
        Public Event RECIBOS_EXISTECompleted As RECIBOS_EXISTECompletedEventHandler
        
        '''<remarks/>
        Public Event RECIBOS_DELETECompleted As RECIBOS_DELETECompletedEventHandler
        
        '''<remarks/>
        Public Event RECIBOS_DELETE_ALLCompleted As RECIBOS_DELETE_ALLCompletedEventHandler
        
        '''<remarks/>
        Public Event RECIBOS_COUNTCompleted As RECIBOS_COUNTCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is an empty array, because -1 is its upper bound, so the request
            ' carries no parameters. Invoke returns the operation's return value as the first
            ' element of the results array.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            ' CType converts the boxed result to String. A Nothing element stays Nothing, so
            ' callers must handle a missing string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync()
            ' The overload without userState forwards Nothing, so the completion event reports
            ' Nothing as its UserState.
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The callback delegate is built on first use and kept in the field, so every later
            ' HelloWorld async call passes the same delegate instance.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            ' Returns immediately while the request runs in the background. The framework calls
            ' the cached callback once with an InvokeCompletedEventArgs holding results, error,
            ' cancellation flag and userState. The callback is posted through the synchronization
            ' context captured when InvokeAsync ran, so a Windows Forms caller receives it on its
            ' UI thread.
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The framework passes its completion data as Object, so the data is cast back to
        ''' InvokeCompletedEventArgs before any field is read.
        ''' </summary>
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' HelloWorldCompletedEvent is the hidden backing field that Visual Basic creates for
            ' the event. When no handler is attached, nothing is built or raised, and the outcome
            ' of the call, including any error, is dropped.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array goes to HelloWorldCompletedEventArgs together with Error,
                ' Cancelled and the caller's UserState, so a handler can tell a failed or
                ' cancelled call from a completed one.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LOGIN", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LOGIN(ByVal nombre As String, ByVal password As String)
            ' LOGIN returns nothing, so the results from Invoke are ignored. A server-side failure
            ' reaches the caller as an exception thrown by Invoke, such as a SoapException for a
            ' SOAP fault. With wrapped parameters, the names nombre and password become the XML
            ' element names, so renaming them changes the request the server sees.
            Me.Invoke("LOGIN", New Object() {nombre, password})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LOGINAsync(ByVal nombre As String, ByVal password As String)
            ' Forwards to the overload below with Nothing as userState, so the LOGINCompleted
            ' event reports no caller state.
            Me.LOGINAsync(nombre, password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LOGINAsync(ByVal nombre As String, ByVal password As String, ByVal userState As Object)
            ' The LOGIN callback field is filled once and then reused for every later async login
            ' attempt on this instance.
            If (Me.LOGINOperationCompleted Is Nothing) Then
                Me.LOGINOperationCompleted = AddressOf Me.OnLOGINOperationCompleted
            End If
            ' This array must stay in the same order as the synchronous LOGIN array and the
            ' parameter list, or the server receives nombre and password in each other's elements.
            Me.InvokeAsync("LOGIN", New Object() {nombre, password}, Me.LOGINOperationCompleted, userState)
        End Sub
        
        Private Sub OnLOGINOperationCompleted(ByVal arg As Object)
            If (Not (Me.LOGINCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' LOGIN has no return value, so a plain AsyncCompletedEventArgs without results is
                ' raised. Handlers learn of failure only through its Error property, and of
                ' cancellation through Cancelled.
                RaiseEvent LOGINCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/USUARIOS_INSERT", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub USUARIOS_INSERT(ByVal legajo As Long, ByVal nombre As String, ByVal numero_documento As String, ByVal password As String, ByVal cambiar_password As Boolean, ByVal habilitado As Boolean)
            ' Sends six values in parameter order: legajo as a 64-bit Long, three strings, and
            ' cambiar_password and habilitado as Booleans, which the XML serializer writes as true
            ' or false.
            Me.Invoke("USUARIOS_INSERT", New Object() {legajo, nombre, numero_documento, password, cambiar_password, habilitado})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub USUARIOS_INSERTAsync(ByVal legajo As Long, ByVal nombre As String, ByVal numero_documento As String, ByVal password As String, ByVal cambiar_password As Boolean, ByVal habilitado As Boolean)
            ' Passes all six values unchanged and adds Nothing as userState.
            Me.USUARIOS_INSERTAsync(legajo, nombre, numero_documento, password, cambiar_password, habilitado, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub USUARIOS_INSERTAsync(ByVal legajo As Long, ByVal nombre As String, ByVal numero_documento As String, ByVal password As String, ByVal cambiar_password As Boolean, ByVal habilitado As Boolean, ByVal userState As Object)
            If (Me.USUARIOS_INSERTOperationCompleted Is Nothing) Then
                Me.USUARIOS_INSERTOperationCompleted = AddressOf Me.OnUSUARIOS_INSERTOperationCompleted
            End If
            ' The argument array mirrors the synchronous USUARIOS_INSERT exactly. If a parameter
            ' is added to one call, the other and the parameter lists must change in the same
            ' order.
            Me.InvokeAsync("USUARIOS_INSERT", New Object() {legajo, nombre, numero_documento, password, cambiar_password, habilitado}, Me.USUARIOS_INSERTOperationCompleted, userState)
        End Sub
        
        Private Sub OnUSUARIOS_INSERTOperationCompleted(ByVal arg As Object)
            If (Not (Me.USUARIOS_INSERTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The insert returns no value, so the event carries only Error, Cancelled and
                ' UserState.
                RaiseEvent USUARIOS_INSERTCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/USUARIOS_DELETE", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub USUARIOS_DELETE(ByVal legajo As Long)
            ' Only legajo is sent and no result is read. Whatever the server does with an unknown
            ' legajo surfaces here only as an exception from Invoke.
            Me.Invoke("USUARIOS_DELETE", New Object() {legajo})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub USUARIOS_DELETEAsync(ByVal legajo As Long)
            Me.USUARIOS_DELETEAsync(legajo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub USUARIOS_DELETEAsync(ByVal legajo As Long, ByVal userState As Object)
            If (Me.USUARIOS_DELETEOperationCompleted Is Nothing) Then
                Me.USUARIOS_DELETEOperationCompleted = AddressOf Me.OnUSUARIOS_DELETEOperationCompleted
            End If
            ' Same single-value array as the synchronous delete, with the cached callback routing
            ' completion to USUARIOS_DELETECompleted.
            Me.InvokeAsync("USUARIOS_DELETE", New Object() {legajo}, Me.USUARIOS_DELETEOperationCompleted, userState)
        End Sub
        
        Private Sub OnUSUARIOS_DELETEOperationCompleted(ByVal arg As Object)
            If (Not (Me.USUARIOS_DELETECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent USUARIOS_DELETECompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/USUARIOS_EXISTE", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function USUARIOS_EXISTE(ByVal legajo As Long) As Boolean
            ' The Boolean answer arrives as the first element of the results array.
            Dim results() As Object = Me.Invoke("USUARIOS_EXISTE", New Object() {legajo})
            ' CType unboxes the result. A Nothing element becomes False rather than raising an
            ' error, so a missing answer reads the same as a negative one.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub USUARIOS_EXISTEAsync(ByVal legajo As Long)
            Me.USUARIOS_EXISTEAsync(legajo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub USUARIOS_EXISTEAsync(ByVal legajo As Long, ByVal userState As Object)
            If (Me.USUARIOS_EXISTEOperationCompleted Is Nothing) Then
                Me.USUARIOS_EXISTEOperationCompleted = AddressOf Me.OnUSUARIOS_EXISTEOperationCompleted
            End If
            Me.InvokeAsync("USUARIOS_EXISTE", New Object() {legajo}, Me.USUARIOS_EXISTEOperationCompleted, userState)
        End Sub
        
        Private Sub OnUSUARIOS_EXISTEOperationCompleted(ByVal arg As Object)
            If (Not (Me.USUARIOS_EXISTECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the void operations, this handler passes the Results array to
                ' USUARIOS_EXISTECompletedEventArgs so the answer reaches the subscriber.
                RaiseEvent USUARIOS_EXISTECompleted(Me, New USUARIOS_EXISTECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/USUARIOS_CAMBIAR_PASSWORD", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub USUARIOS_CAMBIAR_PASSWORD(ByVal legajo As Integer, ByVal cambiar_password As Boolean)
            ' Here legajo is an Integer, while the other USUARIOS calls take a Long. A legajo
            ' above Integer.MaxValue, 2147483647, therefore cannot be passed through this method
            ' or its async forms.
            Me.Invoke("USUARIOS_CAMBIAR_PASSWORD", New Object() {legajo, cambiar_password})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub USUARIOS_CAMBIAR_PASSWORDAsync(ByVal legajo As Integer, ByVal cambiar_password As Boolean)
            Me.USUARIOS_CAMBIAR_PASSWORDAsync(legajo, cambiar_password, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub USUARIOS_CAMBIAR_PASSWORDAsync(ByVal legajo As Integer, ByVal cambiar_password As Boolean, ByVal userState As Object)
            If (Me.USUARIOS_CAMBIAR_PASSWORDOperationCompleted Is Nothing) Then
                Me.USUARIOS_CAMBIAR_PASSWORDOperationCompleted = AddressOf Me.OnUSUARIOS_CAMBIAR_PASSWORDOperationCompleted
            End If
            ' The Integer legajo and the Boolean flag go out in this order, matching the
            ' synchronous call.
            Me.InvokeAsync("USUARIOS_CAMBIAR_PASSWORD", New Object() {legajo, cambiar_password}, Me.USUARIOS_CAMBIAR_PASSWORDOperationCompleted, userState)
        End Sub
        
        Private Sub OnUSUARIOS_CAMBIAR_PASSWORDOperationCompleted(ByVal arg As Object)
            If (Not (Me.USUARIOS_CAMBIAR_PASSWORDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent USUARIOS_CAMBIAR_PASSWORDCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LIQUIDACIONES_EXISTE", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LIQUIDACIONES_EXISTE(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short) As Boolean
            ' anio, mes and liquidacion are Shorts sent in this order, so each is limited to the
            ' range -32768 to 32767 and the client does no further range check. The Boolean result
            ' is unboxed the same way as in the other EXISTE calls.
            Dim results() As Object = Me.Invoke("LIQUIDACIONES_EXISTE", New Object() {anio, mes, liquidacion})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub LIQUIDACIONES_EXISTEAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short)
            Me.LIQUIDACIONES_EXISTEAsync(anio, mes, liquidacion, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LIQUIDACIONES_EXISTEAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal userState As Object)
            If (Me.LIQUIDACIONES_EXISTEOperationCompleted Is Nothing) Then
                Me.LIQUIDACIONES_EXISTEOperationCompleted = AddressOf Me.OnLIQUIDACIONES_EXISTEOperationCompleted
            End If
            ' The three key values are passed exactly as in the synchronous LIQUIDACIONES_EXISTE,
            ' and completion goes to LIQUIDACIONES_EXISTECompleted with the results attached.
            Me.InvokeAsync("LIQUIDACIONES_EXISTE", New Object() {anio, mes, liquidacion}, Me.LIQUIDACIONES_EXISTEOperationCompleted, userState)
        End Sub
        
        Private Sub OnLIQUIDACIONES_EXISTEOperationCompleted(ByVal arg As Object)
            If (Not (Me.LIQUIDACIONES_EXISTECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LIQUIDACIONES_EXISTECompleted(Me, New LIQUIDACIONES_EXISTECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LIQUIDACIONES_INSERT", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LIQUIDACIONES_INSERT(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal tipo As String, ByVal descripcion As String, ByVal grupo As String, ByVal comentarios As String, ByVal cerrado As Boolean, ByVal fecha_retencion As Date, ByVal lugar_retencion As String, ByVal clase As Short, ByVal desde As Date, ByVal hasta As Date, ByVal fecha_liquidacion As Date)
            ' Sends fourteen values in parameter order. The four Date parameters are value types
            ' and can never be Nothing, so a date the caller leaves unset is sent as
            ' DateTime.MinValue instead of being omitted. The clase parameter is a Short, like the
            ' three key values at the front.
            Me.Invoke("LIQUIDACIONES_INSERT", New Object() {anio, mes, liquidacion, tipo, descripcion, grupo, comentarios, cerrado, fecha_retencion, lugar_retencion, clase, desde, hasta, fecha_liquidacion})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LIQUIDACIONES_INSERTAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal tipo As String, ByVal descripcion As String, ByVal grupo As String, ByVal comentarios As String, ByVal cerrado As Boolean, ByVal fecha_retencion As Date, ByVal lugar_retencion As String, ByVal clase As Short, ByVal desde As Date, ByVal hasta As Date, ByVal fecha_liquidacion As Date)
            Me.LIQUIDACIONES_INSERTAsync(anio, mes, liquidacion, tipo, descripcion, grupo, comentarios, cerrado, fecha_retencion, lugar_retencion, clase, desde, hasta, fecha_liquidacion, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LIQUIDACIONES_INSERTAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal tipo As String, ByVal descripcion As String, ByVal grupo As String, ByVal comentarios As String, ByVal cerrado As Boolean, ByVal fecha_retencion As Date, ByVal lugar_retencion As String, ByVal clase As Short, ByVal desde As Date, ByVal hasta As Date, ByVal fecha_liquidacion As Date, ByVal userState As Object)
            If (Me.LIQUIDACIONES_INSERTOperationCompleted Is Nothing) Then
                Me.LIQUIDACIONES_INSERTOperationCompleted = AddressOf Me.OnLIQUIDACIONES_INSERTOperationCompleted
            End If
            ' This argument list repeats all fourteen values of the synchronous insert. A
            ' reordering in one place without the other would send the values under the wrong
            ' elements, with no compile error when the types match.
            Me.InvokeAsync("LIQUIDACIONES_INSERT", New Object() {anio, mes, liquidacion, tipo, descripcion, grupo, comentarios, cerrado, fecha_retencion, lugar_retencion, clase, desde, hasta, fecha_liquidacion}, Me.LIQUIDACIONES_INSERTOperationCompleted, userState)
        End Sub
        
        Private Sub OnLIQUIDACIONES_INSERTOperationCompleted(ByVal arg As Object)
            If (Not (Me.LIQUIDACIONES_INSERTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LIQUIDACIONES_INSERTCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/LIQUIDACIONES_DELETE", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LIQUIDACIONES_DELETE(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short)
            ' Uses the same three Short values as LIQUIDACIONES_EXISTE and reads no result.
            Me.Invoke("LIQUIDACIONES_DELETE", New Object() {anio, mes, liquidacion})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LIQUIDACIONES_DELETEAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short)
            Me.LIQUIDACIONES_DELETEAsync(anio, mes, liquidacion, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub LIQUIDACIONES_DELETEAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal userState As Object)
            If (Me.LIQUIDACIONES_DELETEOperationCompleted Is Nothing) Then
                Me.LIQUIDACIONES_DELETEOperationCompleted = AddressOf Me.OnLIQUIDACIONES_DELETEOperationCompleted
            End If
            ' The async delete sends the same three values and raises
            ' LIQUIDACIONES_DELETECompleted without results.
            Me.InvokeAsync("LIQUIDACIONES_DELETE", New Object() {anio, mes, liquidacion}, Me.LIQUIDACIONES_DELETEOperationCompleted, userState)
        End Sub
        
        Private Sub OnLIQUIDACIONES_DELETEOperationCompleted(ByVal arg As Object)
            If (Not (Me.LIQUIDACIONES_DELETECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent LIQUIDACIONES_DELETECompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RECIBOS_INSERT", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RECIBOS_INSERT(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal nombre As String, ByVal fecha As Date, ByVal tipo_documento As String, ByVal numero_documento As String, ByVal cuil As String, ByVal sexo As String, ByVal estado_civil As String, ByVal titulo As String, ByVal ingreso As Date, ByVal egreso As Date, ByVal antiguedad_acumulada As Single, ByVal condicion As Byte, ByVal codigo_situacion As Short, ByVal descripcion_situacion As String, ByVal antiguedad As Short, ByVal adherentes_os As Short, ByVal adherentes_sf As Short, ByVal dejos_regjub As Short, ByVal codigo_categoria As Integer, ByVal descripcion_categoria As String, ByVal fecha_categoria As Date, ByVal codigo_convenio As Integer, ByVal descripcion_convenio As String, ByVal funcion As String, ByVal codigo_area As Short, ByVal descripcion_area As String, ByVal codigo_particion As Short, ByVal descripcion_particion As String, ByVal corte_control As String, ByVal numero_planilla As Integer, ByVal numero_recibo As Long, ByVal basico As Decimal, ByVal neto As Decimal, ByVal compromiso As Decimal, ByVal tipo_tabla_deduccion_ganancias As Short, ByVal dtConceptos As System.Data.DataTable)
            ' Sends forty values in exact parameter order. A swap between two same-typed
            ' neighbours, such as basico and neto, would compile and send wrong data without any
            ' error. The Decimal amounts keep their exact value in the XML. antiguedad_acumulada
            ' is a Single and condicion a Byte, limited to 0 through 255. dtConceptos is
            ' serialized as XML, and a DataTable without a TableName cannot be serialized, so
            ' Invoke fails for an unnamed table.
            Me.Invoke("RECIBOS_INSERT", New Object() {anio, mes, liquidacion, legajo, nombre, fecha, tipo_documento, numero_documento, cuil, sexo, estado_civil, titulo, ingreso, egreso, antiguedad_acumulada, condicion, codigo_situacion, descripcion_situacion, antiguedad, adherentes_os, adherentes_sf, dejos_regjub, codigo_categoria, descripcion_categoria, fecha_categoria, codigo_convenio, descripcion_convenio, funcion, codigo_area, descripcion_area, codigo_particion, descripcion_particion, corte_control, numero_planilla, numero_recibo, basico, neto, compromiso, tipo_tabla_deduccion_ganancias, dtConceptos})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RECIBOS_INSERTAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal nombre As String, ByVal fecha As Date, ByVal tipo_documento As String, ByVal numero_documento As String, ByVal cuil As String, ByVal sexo As String, ByVal estado_civil As String, ByVal titulo As String, ByVal ingreso As Date, ByVal egreso As Date, ByVal antiguedad_acumulada As Single, ByVal condicion As Byte, ByVal codigo_situacion As Short, ByVal descripcion_situacion As String, ByVal antiguedad As Short, ByVal adherentes_os As Short, ByVal adherentes_sf As Short, ByVal dejos_regjub As Short, ByVal codigo_categoria As Integer, ByVal descripcion_categoria As String, ByVal fecha_categoria As Date, ByVal codigo_convenio As Integer, ByVal descripcion_convenio As String, ByVal funcion As String, ByVal codigo_area As Short, ByVal descripcion_area As String, ByVal codigo_particion As Short, ByVal descripcion_particion As String, ByVal corte_control As String, ByVal numero_planilla As Integer, ByVal numero_recibo As Long, ByVal basico As Decimal, ByVal neto As Decimal, ByVal compromiso As Decimal, ByVal tipo_tabla_deduccion_ganancias As Short, ByVal dtConceptos As System.Data.DataTable)
            ' Passes all forty values through unchanged and appends Nothing as userState.
            Me.RECIBOS_INSERTAsync(anio, mes, liquidacion, legajo, nombre, fecha, tipo_documento, numero_documento, cuil, sexo, estado_civil, titulo, ingreso, egreso, antiguedad_acumulada, condicion, codigo_situacion, descripcion_situacion, antiguedad, adherentes_os, adherentes_sf, dejos_regjub, codigo_categoria, descripcion_categoria, fecha_categoria, codigo_convenio, descripcion_convenio, funcion, codigo_area, descripcion_area, codigo_particion, descripcion_particion, corte_control, numero_planilla, numero_recibo, basico, neto, compromiso, tipo_tabla_deduccion_ganancias, dtConceptos, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RECIBOS_INSERTAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal nombre As String, ByVal fecha As Date, ByVal tipo_documento As String, ByVal numero_documento As String, ByVal cuil As String, ByVal sexo As String, ByVal estado_civil As String, ByVal titulo As String, ByVal ingreso As Date, ByVal egreso As Date, ByVal antiguedad_acumulada As Single, ByVal condicion As Byte, ByVal codigo_situacion As Short, ByVal descripcion_situacion As String, ByVal antiguedad As Short, ByVal adherentes_os As Short, ByVal adherentes_sf As Short, ByVal dejos_regjub As Short, ByVal codigo_categoria As Integer, ByVal descripcion_categoria As String, ByVal fecha_categoria As Date, ByVal codigo_convenio As Integer, ByVal descripcion_convenio As String, ByVal funcion As String, ByVal codigo_area As Short, ByVal descripcion_area As String, ByVal codigo_particion As Short, ByVal descripcion_particion As String, ByVal corte_control As String, ByVal numero_planilla As Integer, ByVal numero_recibo As Long, ByVal basico As Decimal, ByVal neto As Decimal, ByVal compromiso As Decimal, ByVal tipo_tabla_deduccion_ganancias As Short, ByVal dtConceptos As System.Data.DataTable, ByVal userState As Object)
            If (Me.RECIBOS_INSERTOperationCompleted Is Nothing) Then
                Me.RECIBOS_INSERTOperationCompleted = AddressOf Me.OnRECIBOS_INSERTOperationCompleted
            End If
            ' This list must match the synchronous RECIBOS_INSERT array element for element,
            ' including dtConceptos last. The DataTable is serialized only when the background
            ' request runs, so changing it before completion can alter what is sent.
            Me.InvokeAsync("RECIBOS_INSERT", New Object() {anio, mes, liquidacion, legajo, nombre, fecha, tipo_documento, numero_documento, cuil, sexo, estado_civil, titulo, ingreso, egreso, antiguedad_acumulada, condicion, codigo_situacion, descripcion_situacion, antiguedad, adherentes_os, adherentes_sf, dejos_regjub, codigo_categoria, descripcion_categoria, fecha_categoria, codigo_convenio, descripcion_convenio, funcion, codigo_area, descripcion_area, codigo_particion, descripcion_particion, corte_control, numero_planilla, numero_recibo, basico, neto, compromiso, tipo_tabla_deduccion_ganancias, dtConceptos}, Me.RECIBOS_INSERTOperationCompleted, userState)
        End Sub
        
        Private Sub OnRECIBOS_INSERTOperationCompleted(ByVal arg As Object)
            If (Not (Me.RECIBOS_INSERTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RECIBOS_INSERTCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RECIBOS_EXISTE", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RECIBOS_EXISTE(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long) As Boolean
            ' Adds legajo as a fourth value after the three Short values, and returns the unboxed
            ' Boolean from the first result.
            Dim results() As Object = Me.Invoke("RECIBOS_EXISTE", New Object() {anio, mes, liquidacion, legajo})
            ' As with the other EXISTE calls, a Nothing result becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RECIBOS_EXISTEAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long)
            Me.RECIBOS_EXISTEAsync(anio, mes, liquidacion, legajo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RECIBOS_EXISTEAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal userState As Object)
            If (Me.RECIBOS_EXISTEOperationCompleted Is Nothing) Then
                Me.RECIBOS_EXISTEOperationCompleted = AddressOf Me.OnRECIBOS_EXISTEOperationCompleted
            End If
            ' Same four values as the synchronous check, and RECIBOS_EXISTECompleted receives the
            ' results array.
            Me.InvokeAsync("RECIBOS_EXISTE", New Object() {anio, mes, liquidacion, legajo}, Me.RECIBOS_EXISTEOperationCompleted, userState)
        End Sub
        
        Private Sub OnRECIBOS_EXISTEOperationCompleted(ByVal arg As Object)
            If (Not (Me.RECIBOS_EXISTECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RECIBOS_EXISTECompleted(Me, New RECIBOS_EXISTECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RECIBOS_DELETE", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RECIBOS_DELETE(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long)
            ' Sends the same four values as RECIBOS_EXISTE and ignores the empty result.
            Me.Invoke("RECIBOS_DELETE", New Object() {anio, mes, liquidacion, legajo})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RECIBOS_DELETEAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long)
            Me.RECIBOS_DELETEAsync(anio, mes, liquidacion, legajo, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RECIBOS_DELETEAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal legajo As Long, ByVal userState As Object)
            If (Me.RECIBOS_DELETEOperationCompleted Is Nothing) Then
                Me.RECIBOS_DELETEOperationCompleted = AddressOf Me.OnRECIBOS_DELETEOperationCompleted
            End If
            Me.InvokeAsync("RECIBOS_DELETE", New Object() {anio, mes, liquidacion, legajo}, Me.RECIBOS_DELETEOperationCompleted, userState)
        End Sub
        
        Private Sub OnRECIBOS_DELETEOperationCompleted(ByVal arg As Object)
            If (Not (Me.RECIBOS_DELETECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RECIBOS_DELETECompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RECIBOS_DELETE_ALL", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub RECIBOS_DELETE_ALL(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short)
            ' Takes only the three Short values, without legajo, and reads no result.
            Me.Invoke("RECIBOS_DELETE_ALL", New Object() {anio, mes, liquidacion})
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RECIBOS_DELETE_ALLAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short)
            Me.RECIBOS_DELETE_ALLAsync(anio, mes, liquidacion, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RECIBOS_DELETE_ALLAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal userState As Object)
            If (Me.RECIBOS_DELETE_ALLOperationCompleted Is Nothing) Then
                Me.RECIBOS_DELETE_ALLOperationCompleted = AddressOf Me.OnRECIBOS_DELETE_ALLOperationCompleted
            End If
            ' The three values go out asynchronously, and RECIBOS_DELETE_ALLCompleted is raised
            ' without results.
            Me.InvokeAsync("RECIBOS_DELETE_ALL", New Object() {anio, mes, liquidacion}, Me.RECIBOS_DELETE_ALLOperationCompleted, userState)
        End Sub
        
        Private Sub OnRECIBOS_DELETE_ALLOperationCompleted(ByVal arg As Object)
            If (Not (Me.RECIBOS_DELETE_ALLCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RECIBOS_DELETE_ALLCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RECIBOS_COUNT", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RECIBOS_COUNT(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short) As Integer
            ' The Integer result arrives as the first element of the results array.
            Dim results() As Object = Me.Invoke("RECIBOS_COUNT", New Object() {anio, mes, liquidacion})
            ' CType turns a Nothing element into 0, which callers cannot tell apart from a real
            ' count of zero.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RECIBOS_COUNTAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short)
            Me.RECIBOS_COUNTAsync(anio, mes, liquidacion, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RECIBOS_COUNTAsync(ByVal anio As Short, ByVal mes As Short, ByVal liquidacion As Short, ByVal userState As Object)
            If (Me.RECIBOS_COUNTOperationCompleted Is Nothing) Then
                Me.RECIBOS_COUNTOperationCompleted = AddressOf Me.OnRECIBOS_COUNTOperationCompleted
            End If
            ' The async count sends the same three values, and RECIBOS_COUNTCompletedEventArgs
            ' later receives the results array.
            Me.InvokeAsync("RECIBOS_COUNT", New Object() {anio, mes, liquidacion}, Me.RECIBOS_COUNTOperationCompleted, userState)
        End Sub
        
        Private Sub OnRECIBOS_COUNTOperationCompleted(ByVal arg As Object)
            If (Not (Me.RECIBOS_COUNTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is passed on so a handler can read the count, while Error
                ' still reports failures.
                RaiseEvent RECIBOS_COUNTCompleted(Me, New RECIBOS_COUNTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base method to cancel the pending async call started with the same
            ' userState object. After that, the call's completion event reports Cancelled as True.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as a local endpoint. It returns True only for the host
        ''' localhost, compared ordinally and case-insensitively, so LOCALHOST also matches,
        ''' together with a port of 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and empty input return False before the Uri constructor runs, because that
            ' constructor throws on both.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw UriFormatException,
            ' which propagates out of the Url setter and the class constructor.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Port comes from the parsed Uri, so an address without an explicit port uses the
            ' scheme default. Traced: plain http on port 80 and https on port 443 fail the test,
            ' while localhost on port 8080 passes. A numeric loopback address or the machine's own
            ' name does not match the host string and counts as remote.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
