' Part of the reports form: it holds the report row lists, the sort direction and the saved report
' path, and it serves as delegate for its alert dialogs. Lazy properties cache the
' Spanish-language check and the ignored PC/user list on first read, and rebuild the old-database
' alert after it is discarded. The constructor applies the remote culture before controls are
' built. The alert callbacks close the sender, then act according to which alert it is.
Imports DAL.applicationReportRow, DAL.encryptionReportRow, DAL.fileReportRow

Imports fenviRia
Imports solvirio.informesBrain
Imports System.Threading
Imports System.Globalization
Partial Public Class informes
    Inherits System.Windows.Forms.Form
    Implements alertViewForm.alertViewFormDelegate

    Private _alertOldDatabase As alertViewForm = New alertViewForm(My.Resources.defaults.main_reports, "", My.Resources.defaults.main_reports2, My.Resources.defaults.main_reports3, {My.Resources.defaults.main_reports4})
    ''' <summary>
    ''' The getter rebuilds the alert once it has been set to Nothing, so a discarded dialog is
    ''' replaced on the next read. The setter casts, so a value that is not an alertViewForm throws
    ''' InvalidCastException.
    ''' </summary>
    Public Property alertOldDatabase As Object
        Get
            If _alertOldDatabase Is Nothing Then
                _alertOldDatabase = New alertViewForm(My.Resources.defaults.main_reports, "", My.Resources.defaults.main_reports2, My.Resources.defaults.main_reports3, {My.Resources.defaults.main_reports4})
            End If
            Return _alertOldDatabase
        End Get
        Set(value As Object)
            _alertOldDatabase = CType(value, alertViewForm)
        End Set
    End Property
    Public Property brain As informesBrain = New informesBrain
    Public Property applicationReportRows As List(Of DAL.applicationReportRow)
    Public Property encryptionReportRows As List(Of DAL.encryptionReportRow)
    Public Property fileReportRows As List(Of DAL.fileReportRow)
    Public Property internetReportRows As List(Of DAL.urlStruct)
    Public Property sortAscending As Boolean

    Private languageSet As Boolean = False
    ''' <summary>
    ''' The result is computed once, guarded by languageSet, so later culture changes are not seen.
    ''' </summary>
    ReadOnly Property languageIsSpanish() As Boolean
        Get
            If Not languageSet Then
                _languageIsSpanish = (remoteSettings.currentUICultureString(My.Computer.Name) = "ES-es")
                languageSet = True
            End If

            Return _languageIsSpanish
        End Get
    End Property

    Public Property rutaInforme As String = ""

    ''' <summary>
    ''' The getter loads from brain only while the cache is Nothing. The setter updates
    ''' remoteSettings as well as the cache.
    ''' </summary>
    Private Property listOfIgnored As List(Of String)
        Get
            If _listOfIgnored Is Nothing Then
                _listOfIgnored = brain.getListOfIgnoredPCsOrUsers()
            End If
            Return _listOfIgnored
        End Get
        Set(value As List(Of String))
            remoteSettings.listOfIgnoredComputers = value
            _listOfIgnored = value
        End Set
    End Property

    Public Sub New()
        ' Inicializamos el cultureInfo apropiado
        Dim stringCultureInfo As String = remoteSettings.currentUICultureString(My.Computer.Name)
        ' Both cultures are set before InitializeComponent, so controls built there see this
        ' culture.
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(stringCultureInfo)
        Thread.CurrentThread.CurrentCulture = New CultureInfo(stringCultureInfo)

        InitializeComponent()
    End Sub
    ' The old-database alert opens oldInformes on the connection string typed; the export alert
    ' opens the saved report.
    Public Sub didAccept(ByVal textBoxes As List(Of TextBox), ByVal sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept
        sender.Close()
        ' This compares the field, not the property, so the check never builds a new alert.
        If sender Is _alertOldDatabase Then
            ' Clearing it makes the next read of alertOldDatabase create a fresh dialog.
            alertOldDatabase = Nothing
            solvirioSettings.localSettings.oldConnectionString = textBoxes(0).Text
            Dim formOldInformes As New oldInformes
            formOldInformes.Show()
        ElseIf sender Is alertInformeAplicaciones Then
            Process.Start(rutaInforme)
        End If
    End Sub

    ''' <summary>
    ''' Cancel only closes the dialog and discards the old-database alert; no connection string is
    ''' stored.
    ''' </summary>
    Public Sub didCancel(ByVal sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        sender.Close()
        If sender Is _alertOldDatabase Then alertOldDatabase = Nothing
    End Sub

End Class
