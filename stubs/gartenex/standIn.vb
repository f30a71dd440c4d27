' STAND-IN: the gartenex sign-in service (SOAP contract "WAS", client 007 com.gartenex.id.Service1) and
' the SolviRio reports service (WCF contract 007 reportsRequest.solvirioreports), neither of which can be
' reached from here. A plain SOAP 1.1 server on this machine: it hands out tokens and checks them, and
' keeps the reports and report requests it is sent as files in a folder.
' Usage: gartenexStandIn.exe [prefix, default http://localhost:8733/] [folder, default ./solvirioreports]
Module standIn
    ReadOnly tokens As New Dictionary(Of String, String())
    ReadOnly tempuri As XNamespace = "http://tempuri.org/"
    Dim carpeta As String

    Sub Main(ByVal args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://localhost:8733/"))
        carpeta = IO.Path.GetFullPath(If(args.Length > 1, args(1), "solvirioreports"))
        IO.Directory.CreateDirectory(carpeta)
        listener.Start()
        Console.WriteLine("listening")
        Do
            Dim ctx = listener.GetContext()
            Try
                Dim peticion = XDocument.Load(ctx.Request.InputStream).Root.Descendants().First(Function(e) e.Name.LocalName = "Body").Elements().First()
                Dim valores = peticion.Elements().ToDictionary(Function(e) e.Name.LocalName, Function(e) e.Value)
                Dim resultado = responder(peticion.Name.LocalName, valores)
                Dim respuesta As New XElement(tempuri + (peticion.Name.LocalName & "Response"))
                If resultado IsNot Nothing Then respuesta.Add(New XElement(tempuri + (peticion.Name.LocalName & "Result"), resultado))
                Dim sobre = New XElement(XNamespace.Get("http://schemas.xmlsoap.org/soap/envelope/") + "Envelope", New XElement(XNamespace.Get("http://schemas.xmlsoap.org/soap/envelope/") + "Body", respuesta))
                Dim bytes = Text.Encoding.UTF8.GetBytes(sobre.ToString(SaveOptions.DisableFormatting))
                ctx.Response.ContentType = "text/xml; charset=utf-8"
                ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            Catch ex As Exception
                ctx.Response.StatusCode = 500
            End Try
            ctx.Response.Close()
        Loop
    End Sub

    Function responder(ByVal operacion As String, ByVal v As Dictionary(Of String, String)) As Object
        Select Case operacion
            Case "requestToken"
                Dim token = Guid.NewGuid().ToString("N")
                tokens(token) = {v("email"), v("uniqueId")}
                Return token
            Case "tokenIsValid"
                Return tokens.ContainsKey(v("token")) AndAlso tokens(v("token"))(1) = v("uniqueID")
            Case "getUserByToken"
                Return If(tokens.ContainsKey(v("token")), tokens(v("token"))(0), "")
            Case "getUserApplications"
                Return ""
            Case "getMd5Password"
                Return ""
            Case "saveReport", "saveReport2", "saveMultipleReports", "saveMultipleReports2"
                IO.File.WriteAllText(IO.Path.Combine(carpeta, Now.Ticks & "." & operacion & ".txt"), v.Values.First())
                Return Nothing
            Case "setRequestReport"
                IO.File.WriteAllText(fichero(v), v("request") & " " & v("dateFrom") & " " & v("dateTo"))
                Return Nothing
            Case "getRequestReport"
                Dim f = fichero(v)
                Return If(IO.File.Exists(f), IO.File.ReadAllText(f), "")
        End Select
        Throw New NotSupportedException(operacion)
    End Function

    Function fichero(ByVal v As Dictionary(Of String, String)) As String
        Return IO.Path.Combine(carpeta, ("request." & v("encryptedCif") & "." & v("encryptedPCName") & ".txt").Replace("/", "_"))
    End Function
End Module
