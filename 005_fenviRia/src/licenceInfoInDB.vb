''' <summary>
''' The licence shared through remoteSettings. It copies the fields of solvirioSettings.licenceInfo
''' (the serializer accepts only this library's types here) and derives from them the licence type,
''' the seats and the validity that 001, 003 and 010 check.
''' </summary>
<Serializable()> _
Public Class licenceInfoInDB
    Public Const DIAS_DEMO As Integer = 30
    Public Const DIAS_AVISO As Integer = 7
    Public Const CODIGO_SOFTWARE As String = "solvirio"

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

    Enum licenceTypes
        demo
        perComputer
        perComputerLite
        perUser
        perUserLite
        academicLicense
    End Enum

    ''' <summary>
    ''' Each caller names the valid state its own way; they are one value.
    ''' </summary>
    Enum licenceValidationValue
        licenceIsValid
        Valid = licenceIsValid
        okActivated = licenceIsValid
        isValidCorrectValidation = licenceIsValid
        licenseOutOfRange
        demoExpired
    End Enum

    ''' <summary>
    ''' Seats of the AT-SEGURIDAD Business Server modules 1 to 23 of LicenciasNet's frmRegistro
    ''' (8-14 and 21-23 are LITE; "+300" has no upper limit).
    ''' </summary>
    Private Shared ReadOnly PUESTOS_BUSINESS_SERVER As Integer() = {0, 5, 10, 25, 50, 100, 200, Integer.MaxValue, 5, 10, 25, 50, 100, 200, Integer.MaxValue, 1, 15, 20, 30, 35, 40, 1, 15, 20}

    Public Sub New(ByVal licencia As solvirioSettings.licenceInfo)
        nombre = licencia.nombre
        cif = licencia.cif
        telefono = licencia.telefono
        correoElectronico = licencia.correoElectronico
        personaContacto = licencia.personaContacto
        pmodule = licencia.pmodule
        codigoRegistro = licencia.codigoRegistro
        fechaInstalacionLicencia = licencia.fechaInstalacionLicencia
        codigoLicenciaQueDamosNosotros = licencia.codigoLicenciaQueDamosNosotros
        fechaInicioDemo = licencia.fechaInicioDemo
    End Sub

    ''' <summary>
    ''' Business Server modules count computers, ET-Seguridad modules (30-329, LITE 330-629) count
    ''' users. Without a registration code or a known module the program runs as a demo.
    ''' </summary>
    Public Function licenceMode() As licenceTypes
        If codigoRegistro = "" OrElse numberOfUsersOrComputersAvailableWithThisLicenceModule = 0 Then
            Return licenceTypes.demo
        End If
        Select Case pmodule
            Case 8 To 14, 21 To 23
                Return licenceTypes.perComputerLite
            Case 1 To 23
                Return licenceTypes.perComputer
            Case 30 To 329
                Return licenceTypes.perUser
            Case Else
                Return licenceTypes.perUserLite
        End Select
    End Function

    Public ReadOnly Property numberOfUsersOrComputersAvailableWithThisLicenceModule As Integer
        Get
            Select Case pmodule
                Case 1 To 23
                    Return PUESTOS_BUSINESS_SERVER(pmodule)
                Case 30 To 329
                    Return pmodule - 29
                Case 330 To 629
                    Return pmodule - 329
                Case Else
                    Return 0
            End Select
        End Get
    End Property

    Public ReadOnly Property isPerComputer As Boolean
        Get
            Return licenceMode() = licenceTypes.perComputer OrElse licenceMode() = licenceTypes.perComputerLite
        End Get
    End Property

    Public ReadOnly Property isPerUser As Boolean
        Get
            Return licenceMode() = licenceTypes.perUser OrElse licenceMode() = licenceTypes.perUserLite
        End Get
    End Property

    ''' <summary>
    ''' The computers or users listed in remoteSettings that are not in its ignored list.
    ''' </summary>
    Public ReadOnly Property numberOfValidPCsOrUsers As Integer
        Get
            If isPerComputer Then
                Dim ignorados As List(Of String) = remoteSettings.listOfIgnoredComputers
                Return remoteSettings.listOfComputers.Where(Function(pc) Not ignorados.Contains(pc)).Count
            End If
            Dim ignorados2 As List(Of String) = remoteSettings.listOfIgnoredUsers
            Return remoteSettings.listOfUsers.Where(Function(usuario) Not ignorados2.Contains(usuario)).Count
        End Get
    End Property

    ''' <summary>
    ''' A demo lasts DIAS_DEMO days from fechaInicioDemo. A start date after today leaves no days.
    ''' </summary>
    Public ReadOnly Property daysLeftInDemoMode As Integer
        Get
            If fechaInicioDemo.Date > Today Then
                Return 0
            End If
            Return DIAS_DEMO - (Today - fechaInicioDemo.Date).Days
        End Get
    End Property

    Public Function activeEitherBecauseIsInDemoOrBecauseLicenceIsValid() As licenceValidationValue
        If licenceMode() = licenceTypes.demo Then
            If daysLeftInDemoMode > 0 Then
                Return licenceValidationValue.licenceIsValid
            End If
            Return licenceValidationValue.demoExpired
        End If
        If numberOfValidPCsOrUsers > numberOfUsersOrComputersAvailableWithThisLicenceModule Then
            Return licenceValidationValue.licenseOutOfRange
        End If
        Return licenceValidationValue.licenceIsValid
    End Function

    Public Function needsWarningBecauseLicenceIsGoingToExpire() As Boolean
        Return licenceMode() = licenceTypes.demo AndAlso daysLeftInDemoMode > 0 AndAlso daysLeftInDemoMode <= DIAS_AVISO
    End Function

    ''' <summary>
    ''' Asks the licence-maintenance service whether this CIF has a maintenance contract for the
    ''' program. dataStr receives the reason the server gives. Any failure counts as no maintenance.
    ''' </summary>
    Public Function lookOnTheServerIfHasMaintenance(ByRef dataStr As String) As Boolean
        Try
            Dim servicio As New licenceMaintenance.wsFenleVex
            For Each item As licenceMaintenance.sdtMantenimientosdtMantenimientoItem In servicio.Execute(0, 0, cif, CODIGO_SOFTWARE)
                dataStr = item.DMotivo
                If item.Mantenimiento = "S" Then
                    Return True
                End If
            Next
        Catch ex As Exception
            log.Anotacion(ex)
        End Try
        Return False
    End Function
End Class
