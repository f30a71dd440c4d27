' Acts as a SOAP-over-HTTP client for a registration service, exposing two remote operations,
' Registrar with seven string arguments and RegistrarEN with three, each callable synchronously or
' asynchronously. Synchronous calls go through Invoke and return the first element of the response
' as a string. Asynchronous calls go through InvokeAsync with a callback that wraps the completion
' data in a typed event-args class and raises the matching event. The endpoint address is read
' from application settings at construction. Url and UseDefaultCredentials hide the base members
' so that default credentials switched on automatically for a localhost endpoint are switched off
' again when the address moves elsewhere.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace net.solvonia.licencias
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="registroSoap", [Namespace]:="http://solvonia.net/")>  _
    Public Class registro
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first RegistrarAsync call and reused for every later call, so InvokeAsync
        ''' always gets the same delegate instance.
        ''' </summary>
        Private RegistrarOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegistrarENOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen UseDefaultCredentials (or the endpoint was not local at
        ''' construction); the Url setter only clears credentials while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigns through the hiding Url setter below, not directly to the base property.
            Me.Url = My.MySettings.Default.LicenciasNet_net_solvonia_licencias_registro
            ' The property setter marks the choice as explicit, so the flag is reset to False
            ' afterwards; swapping these two lines would leave it True and stop the Url setter
            ' from ever clearing these automatic credentials.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local endpoint counts as explicitly configured, so later Url changes never
                ' touch the credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the old address is local, credentials were only
                ' enabled automatically, and the new address is not local. Example: built for
                ' localhost:8080, then set to a remote host on port 80, so credentials are
                ' cleared.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property so the explicit flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned after the check because the check reads the old address from
                ' MyBase.Url.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, counts as an explicit choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event RegistrarCompleted As RegistrarCompletedEventHandler
        
        Public Event RegistrarENCompleted As RegistrarENCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://solvonia.net/Registrar", RequestNamespace:="http://solvonia.net/", ResponseNamespace:="http://solvonia.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Registrar(ByVal cif As String, ByVal nombre As String, ByVal telefono As String, ByVal correo As String, ByVal contacto As String, ByVal codigo As String, ByVal PC As String) As String
            ' Arguments are passed by position in the order the wrapped request lists them;
            ' results(0) holds the returned string.
            Dim results() As Object = Me.Invoke("Registrar", New Object() {cif, nombre, telefono, correo, contacto, codigo, PC})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RegistrarAsync(ByVal cif As String, ByVal nombre As String, ByVal telefono As String, ByVal correo As String, ByVal contacto As String, ByVal codigo As String, ByVal PC As String)
            Me.RegistrarAsync(cif, nombre, telefono, correo, contacto, codigo, PC, Nothing)
        End Sub
        
        Public Overloads Sub RegistrarAsync(ByVal cif As String, ByVal nombre As String, ByVal telefono As String, ByVal correo As String, ByVal contacto As String, ByVal codigo As String, ByVal PC As String, ByVal userState As Object)
            If (Me.RegistrarOperationCompleted Is Nothing) Then
                Me.RegistrarOperationCompleted = AddressOf Me.OnRegistrarOperationCompleted
            End If
            Me.InvokeAsync("Registrar", New Object() {cif, nombre, telefono, correo, contacto, codigo, PC}, Me.RegistrarOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegistrarOperationCompleted(ByVal arg As Object)
            ' RegistrarCompletedEvent is the backing delegate of the RegistrarCompleted event;
            ' when no handler is attached, the completion is dropped without building event args.
            If (Not (Me.RegistrarCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegistrarCompleted(Me, New RegistrarCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://solvonia.net/RegistrarEN", RequestNamespace:="http://solvonia.net/", ResponseNamespace:="http://solvonia.net/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegistrarEN(ByVal correo As String, ByVal codigo As String, ByVal PC As String) As String
            ' Same pattern as Registrar with three arguments; results(0) is the returned string.
            Dim results() As Object = Me.Invoke("RegistrarEN", New Object() {correo, codigo, PC})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RegistrarENAsync(ByVal correo As String, ByVal codigo As String, ByVal PC As String)
            Me.RegistrarENAsync(correo, codigo, PC, Nothing)
        End Sub
        
        Public Overloads Sub RegistrarENAsync(ByVal correo As String, ByVal codigo As String, ByVal PC As String, ByVal userState As Object)
            ' Lazily created and then reused, like the Registrar callback.
            If (Me.RegistrarENOperationCompleted Is Nothing) Then
                Me.RegistrarENOperationCompleted = AddressOf Me.OnRegistrarENOperationCompleted
            End If
            Me.InvokeAsync("RegistrarEN", New Object() {correo, codigo, PC}, Me.RegistrarENOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegistrarENOperationCompleted(ByVal arg As Object)
            ' Raises nothing when no handler is attached to RegistrarENCompleted.
            If (Not (Me.RegistrarENCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegistrarENCompleted(Me, New RegistrarENCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending asynchronous call started with this same userState object, so
            ' concurrent calls need distinct state objects to be cancelled individually.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegistrarCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array as received from InvokeAsync; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed or was cancelled, so a value is returned only for a
                ' successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegistrarENCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array for RegistrarEN; only element 0 is read.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Same rule as Registrar: the stored error or cancellation surfaces here before
                ' element 0 is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler signature for RegistrarCompleted. The sender is the registro instance that made the
    ''' call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegistrarCompletedEventHandler(ByVal sender As Object, ByVal e As RegistrarCompletedEventArgs)
    
    ''' <summary>
    ''' Handler signature for RegistrarENCompleted. The sender is the registro instance that made
    ''' the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub RegistrarENCompletedEventHandler(ByVal sender As Object, ByVal e As RegistrarENCompletedEventArgs)
    
End Namespace
