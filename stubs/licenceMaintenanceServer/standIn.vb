' STAND-IN: the licence-maintenance web service (SOAP 1.1, operation wsFenleVex.Execute, namespace http://tempuri.org/,
' client 005 fenviRia.licenceMaintenance.wsFenleVex), a licence server that can't be reached from here. A plain SOAP
' server on this machine that ALWAYS REFUSES: for the customer (Clidni) and software (Tsoftcod) asked about it answers
' one item with Mantenimiento "N", as it holds no maintenance contracts.
' Usage: licenceMaintenanceServer.exe [prefix, default http://localhost:8731/servicio/]
Public Module standIn
    ReadOnly tempuri As XNamespace = "http://tempuri.org/"
    ReadOnly iGest As XNamespace = "WS_iGest"

    Sub Main(ByVal args As String())
        soapServer.servir(If(args.Length > 0, args(0), "http://localhost:8731/servicio/"),
            Function(peticion)
                Dim valor = Function(k As String) CStr(peticion.Element(tempuri + k))
                Return New XElement(tempuri + "Sdtmantenimiento",
                    New XElement(iGest + "sdtMantenimiento.sdtMantenimientoItem",
                        New XElement(iGest + "Codigo", ""),
                        New XElement(iGest + "ClienteCodigo", valor("Clidni")),
                        New XElement(iGest + "ClienteNombre", ""),
                        New XElement(iGest + "AplicacionCodigo", valor("Tsoftcod")),
                        New XElement(iGest + "AplicacionNombre", ""),
                        New XElement(iGest + "Mantenimiento", "N"),
                        New XElement(iGest + "CMotivo", "0"),
                        New XElement(iGest + "DMotivo", "Sin contrato de mantenimiento")))
            End Function)
    End Sub
End Module
