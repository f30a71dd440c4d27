' STAND-IN: the licence web service (SOAP, namespace http://solvonia.net/, operations Registrar and RegistrarEN,
' client 009 net.solvonia.licencias.registro), a licence server that can't be reached from here. A plain SOAP 1.1
' server on this machine that ALWAYS REFUSES: it issues no licence, so every request gets an ER00xx answer:
' ER0002 for a code that is not XXXX-XXXX-XXXX-XXXX, ER0003 when a new customer's name or telephone is missing,
' and ER0012 (unknown code) for the rest, as it holds no codes.
' Usage: LicenciasServer.exe [prefix, default http://localhost:8735/]
Imports System.Text.RegularExpressions

Module standIn
    ReadOnly solvonia As XNamespace = "http://solvonia.net/"

    Sub Main(ByVal args As String())
        soapServer.servir(If(args.Length > 0, args(0), "http://localhost:8735/"),
            Function(peticion) New XElement(solvonia + (peticion.Name.LocalName & "Result"), rechazo(peticion.Name.LocalName, valores(peticion))))
    End Sub

    Function rechazo(ByVal operacion As String, ByVal v As Dictionary(Of String, String)) As String
        Dim valor = Function(k As String) If(v.ContainsKey(k), v(k).Trim(), "")
        If Not Regex.IsMatch(valor("codigo"), "^\w{4}-\w{4}-\w{4}-\w{4}$") Then Return "ER0002"
        If operacion = "Registrar" AndAlso (valor("nombre") = "" OrElse valor("telefono") = "") Then Return "ER0003"
        Return "ER0012"
    End Function
End Module
