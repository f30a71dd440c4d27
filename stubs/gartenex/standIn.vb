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
        carpeta = IO.Path.GetFullPath(If(args.Length > 1, args(1), "solvirioreports"))
        IO.Directory.CreateDirectory(carpeta)
        soapServer.servir(If(args.Length > 0, args(0), "http://localhost:8733/"),
            Function(peticion)
                Dim resultado = responder(peticion.Name.LocalName, valores(peticion))
                Return If(resultado Is Nothing, Nothing, New XElement(tempuri + (peticion.Name.LocalName & "Result"), resultado))
            End Function)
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
