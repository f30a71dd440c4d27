''' <summary>
''' The licence registered on this PC, kept in licenceInfo.txt. fechaInicioDemo starts the demo clock.
''' </summary>
<Serializable()> Public Class licenceInfo
    Public nombre As String = ""
    Public cif As String = ""
    Public telefono As String = ""
    Public correoElectronico As String = ""
    Public personaContacto As String = ""
    Public pmodule As Integer
    Public codigoRegistro As String = ""
    Public fechaInstalacionLicencia As Date
    Public codigoLicenciaQueDamosNosotros As String = ""
    Public fechaInicioDemo As Date

    Public Sub New()
    End Sub

    Public Sub New(ByVal nombre As String, ByVal cif As String, ByVal telefono As String, ByVal correoElectronico As String, ByVal personaContacto As String, ByVal pmodule As Integer, ByVal codigoRegistro As String, ByVal fechaInstalacionLicencia As Date, ByVal codigoLicenciaQueDamosNosotros As String)
        Me.nombre = nombre
        Me.cif = cif
        Me.telefono = telefono
        Me.correoElectronico = correoElectronico
        Me.personaContacto = personaContacto
        Me.pmodule = pmodule
        Me.codigoRegistro = codigoRegistro
        Me.fechaInstalacionLicencia = fechaInstalacionLicencia
        Me.codigoLicenciaQueDamosNosotros = codigoLicenciaQueDamosNosotros
    End Sub
End Class
