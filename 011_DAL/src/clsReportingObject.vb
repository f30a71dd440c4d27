Imports solvirioSettings

''' <summary>
''' Marked serializable so the .NET serializers can copy an instance field by field. Binary
''' serialization also needs each field's type, including licenceInfo, aplicacion and directorio, to
''' be serializable. Adding a field of a non-serializable type would make serializing a whole report
''' fail.
''' </summary>
<Serializable()> _
Public Class reportInfoObject
    ''' <summary>
    ''' Each field keeps its type's default until set: strings and lists are Nothing, integers 0,
    ''' Booleans False, and each Date is Date.MinValue. A consumer therefore can't tell an unset
    ''' date from one explicitly set to the minimum.
    ''' </summary>
    Private _lastActiveUserName As String
    Private _lastDateServiceActive As Date
    ''' <summary>
    ''' The licence object sits beside the separate count, per-computer and validity fields below.
    ''' Nothing in this class copies values between them, so whoever fills a report has to keep them
    ''' in agreement.
    ''' </summary>
    Private _licence As licenceInfo
    Private _licenceNumberOfLicencesAvailable As Integer
    Private _licenceNumberOfPCorUsersConsumingLicence As Integer
    Private _licenceIsPerComputer As Boolean
    Private _licenceIsValid As Boolean
    Private _version As String
    Private _connectionString As String
    ''' <summary>
    ''' The list setters store the caller's reference, not a copy. Later changes to the list passed
    ''' in show through this report, and the getters hand out that same live list.
    ''' </summary>
    Private _applications As List(Of aplicacion)
    Private _files As List(Of directorio)
    Private _isServer As Boolean
    Private _computerName As String
    Private _domainName As String
    ''' <summary>
    ''' Typed as System.OperatingSystem, which carries a platform and a version and is itself
    ''' serializable.
    ''' </summary>
    Private _operatingSystem As OperatingSystem
    Private _serviceActive As Boolean
    Private _monitorizingInternet As Boolean
    Private _restrictingInternet As Boolean
    Private _listOfBlockedWebs As List(Of String)
    Private _fechaUltimoRegistroAplicacion As Date
    Private _fechaUltimoRegistroFichero As Date
    Private _fechaUltimoRegistroInternet As Date
    Private _nombreIdentificador As String

#Region "Getters/Setters"
    Public Property lastActiveUserName() As String
        Get
            Return _lastActiveUserName
        End Get
        Set(value As String)
            _lastActiveUserName = value
        End Set
    End Property
    Public Property lastDateServiceActive() As Date
        Get
            Return _lastDateServiceActive
        End Get
        Set(value As Date)
            _lastDateServiceActive = value
        End Set
    End Property
    Public Property licence() As licenceInfo
        Get
            Return _licence
        End Get
        Set(value As licenceInfo)
            _licence = value
        End Set
    End Property
    Public Property licenceNumberOfLicencesAvailable() As Integer
        Get
            Return _licenceNumberOfLicencesAvailable
        End Get
        Set(value As Integer)
            _licenceNumberOfLicencesAvailable = value
        End Set
    End Property
    Public Property licenceNumberOfPCorUsersConsumingLicence() As Integer
        Get
            Return _licenceNumberOfPCorUsersConsumingLicence
        End Get
        Set(value As Integer)
            _licenceNumberOfPCorUsersConsumingLicence = value
        End Set
    End Property
    Public Property licenceIsPerComputer() As Boolean
        Get
            Return _licenceIsPerComputer
        End Get
        Set(value As Boolean)
            _licenceIsPerComputer = value
        End Set
    End Property
    Public Property licenceIsValid() As Boolean
        Get
            Return _licenceIsValid
        End Get
        Set(value As Boolean)
            _licenceIsValid = value
        End Set
    End Property
    Public Property version() As String
        Get
            Return _version
        End Get
        Set(value As String)
            _version = value
        End Set
    End Property
    Public Property connectionString() As String
        Get
            Return _connectionString
        End Get
        Set(value As String)
            _connectionString = value
        End Set
    End Property
    Public Property applications() As List(Of aplicacion)
        Get
            Return _applications
        End Get
        Set(value As List(Of aplicacion))
            _applications = value
        End Set
    End Property
    Public Property files() As List(Of directorio)
        Get
            Return _files
        End Get
        Set(value As List(Of directorio))
            _files = value
        End Set
    End Property
    Public Property isServer() As Boolean
        Get
            Return _isServer
        End Get
        Set(value As Boolean)
            _isServer = value
        End Set
    End Property
    Public Property computerName() As String
        Get
            Return _computerName
        End Get
        Set(value As String)
            _computerName = value
        End Set
    End Property
    Public Property domainName() As String
        Get
            Return _domainName
        End Get
        Set(value As String)
            _domainName = value
        End Set
    End Property
    Public Property operatingSystem() As OperatingSystem
        Get
            Return _operatingSystem
        End Get
        Set(value As OperatingSystem)
            _operatingSystem = value
        End Set
    End Property
    Public Property serviceActive() As Boolean
        Get
            Return _serviceActive
        End Get
        Set(value As Boolean)
            _serviceActive = value
        End Set
    End Property
    Public Property monitorizingInternet() As Boolean
        Get
            Return _monitorizingInternet
        End Get
        Set(value As Boolean)
            _monitorizingInternet = value
        End Set
    End Property
    Public Property restrictingInternet() As Boolean
        Get
            Return _restrictingInternet
        End Get
        Set(value As Boolean)
            _restrictingInternet = value
        End Set
    End Property
    Public Property listOfBlockedWebs() As List(Of String)
        Get
            Return _listOfBlockedWebs
        End Get
        Set(value As List(Of String))
            _listOfBlockedWebs = value
        End Set
    End Property
    Public Property fechaUltimoRegistroAplicacion() As Date
        Get
            Return _fechaUltimoRegistroAplicacion
        End Get
        Set(value As Date)
            _fechaUltimoRegistroAplicacion = value
        End Set
    End Property
    Public Property fechaUltimoRegistroFichero() As Date
        Get
            Return _fechaUltimoRegistroFichero
        End Get
        Set(value As Date)
            _fechaUltimoRegistroFichero = value
        End Set
    End Property
    Public Property fechaUltimoRegistroInternet() As Date
        Get
            Return _fechaUltimoRegistroInternet
        End Get
        Set(value As Date)
            _fechaUltimoRegistroInternet = value
        End Set
    End Property
    Public Property nombreIdentificador() As String
        Get
            Return _nombreIdentificador
        End Get
        Set(value As String)
            _nombreIdentificador = value
        End Set
    End Property

    ''' <summary>
    ''' Derived on each read, with no backing field, so serialization doesn't include it: the
    ''' attached licence's cif in upper case, for example "b123" gives "B123". It needs both licence
    ''' and licence.cif to be set; if either is Nothing, reading it throws a NullReferenceException.
    ''' ToUpper follows the current culture's casing rules.
    ''' </summary>
    Public ReadOnly Property companyCIF() As String
        Get
            Return Me.licence.cif.ToUpper
        End Get
    End Property
#End Region

    ''' <summary>
    ''' Writes this single report through the shared default ServiceDAL connection, passing itself
    ''' and both flags unchanged. Both flags default to False, so a plain call saves it as neither
    ''' parental-control nor English-version.
    ''' </summary>
    Public Sub saveToDatabase(Optional ByVal isParentalControl As Boolean = False, Optional ByVal isEnglishVersion As Boolean = False)
        Dim dbConnection As ServiceDAL = ServiceDAL.defaultConnection

        dbConnection.addReportRow(Me, isParentalControl, isEnglishVersion)
    End Sub


    ''' <summary>
    ''' Shared batch form: hands the whole list to addReportRows in one call rather than looping
    ''' over saveToDatabase. Unlike the single save it takes no parental-control flag, so only
    ''' isEnglishVersion is forwarded for the batch.
    ''' </summary>
    Public Shared Sub saveMultipleReportsToDatabase(ByVal rows As List(Of reportInfoObject), Optional ByVal isEnglishVersion As Boolean = False)
        Dim dbConnection As ServiceDAL = ServiceDAL.defaultConnection

        dbConnection.addReportRows(rows, isEnglishVersion)
    End Sub
End Class

''' <summary>
''' Serializable like the report, so its fields, including the requesterEnum value, travel together.
''' Its properties carry no access modifier and are therefore Public, the VB default for class
''' members.
''' </summary>
<Serializable()> _
Public Class requestObject

#Region "Getters/Setters"
    Private _CIFEmpresa As String
    Private _equipo As String
    Private _request As Boolean
    Private _requestFrom As Date
    Private _requestTo As Date
    ''' <summary>
    ''' Unlike the other fields, requester has an explicit initial value, so a new request holds
    ''' requesterEnum.gartenex until the setter is called.
    ''' </summary>
    Private _requester As requesterEnum = requesterEnum.gartenex
    Property CIFEmpresa() As String
        Get
            Return _CIFEmpresa
        End Get
        Set(value As String)
            _CIFEmpresa = value
        End Set
    End Property
    Property equipo() As String
        Get
            Return _equipo
        End Get
        Set(value As String)
            _equipo = value
        End Set
    End Property
    Property request() As Boolean
        Get
            Return _request
        End Get
        Set(value As Boolean)
            _request = value
        End Set
    End Property
    ''' <summary>
    ''' requestFrom and requestTo are stored as given, and nothing checks that requestFrom comes
    ''' before requestTo. Both stay Date.MinValue if never set.
    ''' </summary>
    Property requestFrom() As Date
        Get
            Return _requestFrom
        End Get
        Set(value As Date)
            _requestFrom = value
        End Set
    End Property
    Property requestTo() As Date
        Get
            Return _requestTo
        End Get
        Set(value As Date)
            _requestTo = value
        End Set
    End Property
    Property requester() As requesterEnum
        Get
            Return _requester
        End Get
        Set(value As requesterEnum)
            _requester = value
        End Set
    End Property

#End Region

End Class

''' <summary>
''' Bare data carrier with public fields, no properties and no Serializable attribute. Unlike the
''' two classes above it can't be binary-serialized on its own, and any code may write its fields
''' directly without checks.
''' </summary>
Public Class urlStruct
    ''' <summary>
    ''' Short limits the id to -32768 through 32767. Assigning a larger Integer or Long value throws
    ''' an OverflowException under VB's default checked conversion.
    ''' </summary>
    Public _id As Short
    Public _url As String
    Public _host As String
    Public _referer As String
    Public _ip As String
    Public _usuario As String
    Public _equipo As String
    Public _tipoUsuario As String
    ''' <summary>
    ''' The time is kept as a String, not a Date, so nothing here parses or validates it, and
    ''' comparing two values orders them as text rather than by time.
    ''' </summary>
    Public _hora As String
End Class

''' <summary>
''' Plain holder of five string values with pass-through properties. It has no Serializable
''' attribute and no logic, so each property is Nothing until assigned.
''' </summary>
Public Class clienteSLicencias
    Private _nombre As String
    Private _cif As String
    Private _telefono As String
    Private _contacto As String
    Private _correo As String

#Region "Getters/Setters"
    Public Property nombre() As String
        Get
            Return _nombre
        End Get
        Set(value As String)
            _nombre = value
        End Set
    End Property
    Public Property cif() As String
        Get
            Return _cif
        End Get
        Set(value As String)
            _cif = value
        End Set
    End Property
    Public Property telefono() As String
        Get
            Return _telefono
        End Get
        Set(value As String)
            _telefono = value
        End Set
    End Property
    Public Property contacto() As String
        Get
            Return _contacto
        End Get
        Set(value As String)
            _contacto = value
        End Set
    End Property
    Public Property correo() As String
        Get
            Return _correo
        End Get
        Set(value As String)
            _correo = value
        End Set
    End Property

#End Region

End Class
