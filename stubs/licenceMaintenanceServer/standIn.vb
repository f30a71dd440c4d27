' STAND-IN: the licence-maintenance web service (SOAP 1.1, operation wsFenleVex.Execute, namespace http://tempuri.org/,
' client 005 fenviRia.licenceMaintenance.wsFenleVex), a licence server that can't be reached from here. A plain SOAP
' server on this machine that ALWAYS REFUSES: for the customer (Clidni) and software (Tsoftcod) asked about it answers
' one item with Mantenimiento "N", as it holds no maintenance contracts.
' Usage: licenceMaintenanceServer.exe [prefix, default http://localhost:8731/servicio/]
Public Module standIn
    ReadOnly soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    ReadOnly tempuri As XNamespace = "http://tempuri.org/"
    ReadOnly iGest As XNamespace = "WS_iGest"

    Sub Main(ByVal args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://localhost:8731/servicio/"))
        listener.Start()
        Console.WriteLine("listening")
        Do
            Dim ctx = listener.GetContext()
            Try
                Dim peticion = XDocument.Load(ctx.Request.InputStream).Root.Element(soap + "Body").Element(tempuri + "wsFenleVex.Execute")
                Dim valor = Function(k As String) CStr(peticion.Element(tempuri + k))
                Dim sobre = New XElement(soap + "Envelope",
                    New XElement(soap + "Body",
                        New XElement(tempuri + "wsFenleVex.ExecuteResponse",
                            New XElement(tempuri + "Sdtmantenimiento",
                                New XElement(iGest + "sdtMantenimiento.sdtMantenimientoItem",
                                    New XElement(iGest + "Codigo", ""),
                                    New XElement(iGest + "ClienteCodigo", valor("Clidni")),
                                    New XElement(iGest + "ClienteNombre", ""),
                                    New XElement(iGest + "AplicacionCodigo", valor("Tsoftcod")),
                                    New XElement(iGest + "AplicacionNombre", ""),
                                    New XElement(iGest + "Mantenimiento", "N"),
                                    New XElement(iGest + "CMotivo", "0"),
                                    New XElement(iGest + "DMotivo", "Sin contrato de mantenimiento"))))))
                Dim bytes = Text.Encoding.UTF8.GetBytes(sobre.ToString(SaveOptions.DisableFormatting))
                ctx.Response.ContentType = "text/xml; charset=utf-8"
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            Catch ex As Exception
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        Loop
    End Sub
End Module
