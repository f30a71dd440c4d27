' STAND-IN support: the SOAP 1.1 server loop shared by the web-service stand-ins of stubs/ (gartenex,
' LicenciasServer, licenceMaintenanceServer). It answers each request with <op>Response, in the request's
' namespace, holding what the stand-in's own answer function gives; a request it can't answer gets HTTP 500.
Public Module soapServer
    ReadOnly soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Public Sub servir(ByVal prefijo As String, ByVal responder As Func(Of XElement, XElement))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(prefijo)
        listener.Start()
        Console.WriteLine("listening")
        Do
            Dim ctx = listener.GetContext()
            Try
                Dim peticion = XDocument.Load(ctx.Request.InputStream).Root.Element(soap + "Body").Elements().First()
                Dim sobre = New XElement(soap + "Envelope", New XElement(soap + "Body",
                    New XElement(peticion.Name.Namespace + (peticion.Name.LocalName & "Response"), responder(peticion))))
                Dim bytes = Text.Encoding.UTF8.GetBytes(sobre.ToString(SaveOptions.DisableFormatting))
                ctx.Response.ContentType = "text/xml; charset=utf-8"
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            Catch ex As Exception
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        Loop
    End Sub

    ''' <summary>The request's parameters by name.</summary>
    Public Function valores(ByVal peticion As XElement) As Dictionary(Of String, String)
        Return peticion.Elements().ToDictionary(Function(e) e.Name.LocalName, Function(e) e.Value)
    End Function
End Module
