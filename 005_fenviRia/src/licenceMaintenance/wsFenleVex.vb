' A SOAP client for one remote operation, Execute, which takes two Short codes and two strings and
' returns an array of maintenance items with eight string fields each. The synchronous Execute
' blocks on Invoke. ExecuteAsync starts the call with InvokeAsync and routes completion through a
' private callback, which raises ExecuteCompleted with an ExecuteCompletedEventArgs. The Url and
' UseDefaultCredentials properties share the useDefaultCredentialsSetExplicitly flag. Default
' credentials switched on automatically for a local endpoint are switched off again when Url moves
' to a non-local address.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace licenceMaintenance

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="wsFenleVexSoapBinding", [Namespace]:="http://tempuri.org/")>  _
    Public Class wsFenleVex
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Completion delegate passed to InvokeAsync; it is created on the first ExecuteAsync call
        ''' and reused by every later call.
        ''' </summary>
        Private ExecuteOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' False only while default credentials were switched on by the constructor rather than by
        ''' a caller; the Url setter reads it to decide whether it may switch them off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.fenviRia_licenceMaintenance_wsFenleVex
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly, so useDefaultCredentialsSetExplicitly stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property

        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, including False, marks the setting as explicit, so later Url
                ' changes never override it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        Public Event ExecuteCompleted As ExecuteCompletedEventHandler

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/action/AWSFENLEVEX.Execute", RequestElementName:="wsFenleVex.Execute", RequestNamespace:="http://tempuri.org/", ResponseElementName:="wsFenleVex.ExecuteResponse", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Execute(ByVal Clientesseccod As Short, ByVal Clientescorcod As Short, ByVal Clidni As String, ByVal Tsoftcod As String) As <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="WS_iGest", IsNullable:=false)> <System.Xml.Serialization.XmlArrayAttribute("Sdtmantenimiento")> sdtMantenimientosdtMantenimientoItem()
            ' The argument order must match the remote operation's parameters. results(0) holds
            ' the deserialized return value.
            Dim results() As Object = Me.Invoke("Execute", New Object() {Clientesseccod, Clientescorcod, Clidni, Tsoftcod})
            Return CType(results(0),sdtMantenimientosdtMantenimientoItem())
        End Function

        Public Overloads Sub ExecuteAsync(ByVal Clientesseccod As Short, ByVal Clientescorcod As Short, ByVal Clidni As String, ByVal Tsoftcod As String)
            ' Passes no userState, so this call cannot be told apart from others when cancelling.
            Me.ExecuteAsync(Clientesseccod, Clientescorcod, Clidni, Tsoftcod, Nothing)
        End Sub

        Public Overloads Sub ExecuteAsync(ByVal Clientesseccod As Short, ByVal Clientescorcod As Short, ByVal Clidni As String, ByVal Tsoftcod As String, ByVal userState As Object)
            If (Me.ExecuteOperationCompleted Is Nothing) Then
                Me.ExecuteOperationCompleted = AddressOf Me.OnExecuteOperationCompleted
            End If
            ' userState is handed back in ExecuteCompletedEventArgs and is the key that
            ' CancelAsync matches on.
            Me.InvokeAsync("Execute", New Object() {Clientesseccod, Clientescorcod, Clidni, Tsoftcod}, Me.ExecuteOperationCompleted, userState)
        End Sub

        Private Sub OnExecuteOperationCompleted(ByVal arg As Object)
            ' ExecuteCompletedEvent is the event's backing delegate; it is Nothing when no handler
            ' is attached, and then the completion is dropped silently.
            If (Not (Me.ExecuteCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error and Cancelled are copied from the protocol's args, so handlers
                ' see failures through the event args rather than as thrown exceptions.
                RaiseEvent ExecuteCompleted(Me, New ExecuteCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and empty return False before the Uri constructor runs. A relative or
            ' malformed string still reaches New Uri and throws UriFormatException.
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

    ''' <summary>
    ''' Item type filled by XML deserialization of the response array, in the WS_iGest namespace.
    ''' Each property simply stores and returns its string field, and any field absent from the
    ''' response stays Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="WS_iGest", TypeName:="sdtMantenimiento.sdtMantenimientoItem")>  _
    Public Class sdtMantenimientosdtMantenimientoItem

        Private codigoField As String

        Private clienteCodigoField As String

        Private clienteNombreField As String

        Private aplicacionCodigoField As String

        Private aplicacionNombreField As String

        Private mantenimientoField As String

        Private cMotivoField As String

        Private dMotivoField As String

        Public Property Codigo() As String
            Get
                Return Me.codigoField
            End Get
            Set
                Me.codigoField = value
            End Set
        End Property

        Public Property ClienteCodigo() As String
            Get
                Return Me.clienteCodigoField
            End Get
            Set
                Me.clienteCodigoField = value
            End Set
        End Property

        Public Property ClienteNombre() As String
            Get
                Return Me.clienteNombreField
            End Get
            Set
                Me.clienteNombreField = value
            End Set
        End Property

        Public Property AplicacionCodigo() As String
            Get
                Return Me.aplicacionCodigoField
            End Get
            Set
                Me.aplicacionCodigoField = value
            End Set
        End Property

        Public Property AplicacionNombre() As String
            Get
                Return Me.aplicacionNombreField
            End Get
            Set
                Me.aplicacionNombreField = value
            End Set
        End Property

        Public Property Mantenimiento() As String
            Get
                Return Me.mantenimientoField
            End Get
            Set
                Me.mantenimientoField = value
            End Set
        End Property

        Public Property CMotivo() As String
            Get
                Return Me.cMotivoField
            End Get
            Set
                Me.cMotivoField = value
            End Set
        End Property

        Public Property DMotivo() As String
            Get
                Return Me.dMotivoField
            End Get
            Set
                Me.dMotivoField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Handler signature for ExecuteCompleted; sender is the client instance that ran the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408")>  _
    Public Delegate Sub ExecuteCompletedEventHandler(ByVal sender As Object, ByVal e As ExecuteCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ExecuteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw result array from the asynchronous invocation; only element 0 is read.
        ''' </summary>
        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As sdtMantenimientosdtMantenimientoItem()
            Get
                ' Throws if the call failed or was cancelled: cancellation raises
                ' InvalidOperationException, and an error is wrapped in TargetInvocationException.
                ' Reading Result on a failed call therefore throws instead of returning Nothing.
                Me.RaiseExceptionIfNecessary
                ' Same cast as the synchronous Execute, so both paths yield the same item array
                ' type.
                Return CType(Me.results(0),sdtMantenimientosdtMantenimientoItem())
            End Get
        End Property
    End Class
End Namespace
