''' <summary>
''' An application watched on one PC (table Procesos). modo is stored as '113' (modo113) or 'win'.
''' </summary>
<Serializable()> _
Public Class aplicacion
    Public Enum modoMonitorizacion
        modo113 = 0
        modoWindows = 1
        pedirPassword = modo113
        avisada = modoWindows
    End Enum

    Public Property id As Integer
    Public Property pro As String
    Public Property equipo As String
    Public Property modo As modoMonitorizacion
    Public Property monitorizado As Boolean

    Public Sub New(ByVal pro As String, ByVal equipo As String, ByVal modo As modoMonitorizacion, ByVal monitorizado As Boolean)
        Me.pro = pro
        Me.equipo = equipo
        Me.modo = modo
        Me.monitorizado = monitorizado
    End Sub
End Class

''' <summary>
''' A folder audited on one PC (table Unidades).
''' </summary>
<Serializable()> _
Public Class directorio
    Public Property id As Integer
    Public Property nombre As String
    Public Property equipo As String
    Public Property monitorizado As Boolean
    Public Property indexando As Boolean

    Public Sub New(ByVal nombre As String, ByVal equipo As String, ByVal monitorizado As Boolean, ByVal indexando As Boolean)
        Me.nombre = nombre
        Me.equipo = equipo
        Me.monitorizado = monitorizado
        Me.indexando = indexando
    End Sub
End Class

''' <summary>
''' A public ("113") user (table usuarios113). A date of 1900-01-01 means it never expires.
''' </summary>
<Serializable()> _
Public Class publicUser
    Public Property id As Integer
    Public Property nombre As String
    Public Property CaducidadCuenta As Date
    Public Property CaducidadPassword As Date
    Public Property password As String
    Public Property observaciones As String

    Public Sub New(ByVal nombre As String, ByVal CaducidadCuenta As Date, ByVal CaducidadPassword As Date, ByVal password As String, ByVal observaciones As String)
        Me.nombre = nombre
        Me.CaducidadCuenta = CaducidadCuenta
        Me.CaducidadPassword = CaducidadPassword
        Me.password = password
        Me.observaciones = observaciones
    End Sub
End Class

Public Class applicationReportRow
    Public Property Equipo As String
    Public Property Usuario As String
    Public Property Proceso As String
    Public Property FecIni As String
    Public Property FecFin As String
    Public Property Permitido As Boolean
End Class

Public Class encryptionReportRow
    Public Property Equipo As String
    Public Property Fichero As String
    Public Property Usuario As String
    Public Property FecIni As String
End Class

Public Class fileReportRow
    Public Property NombreFichero As String
    Public Property FechaAcceso As String
    Public Property TipoAcceso As String
    Public Property Equipo As String
    Public Property EquipoAccedido As String
    Public Property ProgramaUsado As String
    Public Property Usuario As String
    Public Property Oculto As Boolean
End Class

''' <summary>
''' File accesses read from the audit event log, written to table ficheros by addNewFileAccess.
''' </summary>
Public Class eventLogRows
    Public Property log As New List(Of EventLogRow)
End Class

Public Class EventLogRow
    Public Enum tipoDeAcceso
        Accedido
        Creado
        Modificado
        Eliminado
    End Enum

    Public Property fichero As String
    Public Property equipoUsado As String
    Public Property usuario As String
    Public Property equipoAccedido As String
    Public Property programa As String
    Public Property fecha As Date
    Public Property tipoAcceso As tipoDeAcceso
End Class

''' <summary>
''' What the login form entered, kept to create the database when it is missing.
''' authenticationMode holds the caller's sqlAuthenticationMode value.
''' </summary>
Public Class databasePropertiesStruct
    Public Property serverName As String
    Public Property databaseName As String
    Public Property programPassword As String
    Public Property authenticationMode As Integer
    Public Property sqlUser As String
    Public Property sqlPassword As String
End Class
