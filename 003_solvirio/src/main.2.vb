Imports System.ServiceProcess
Imports System.Windows.Forms.DataVisualization.Charting
Imports DevComponents.DotNetBar

Partial Public Class main
    Inherits System.Windows.Forms.Form
    Implements import.importDelegate, LicenciasNet.frmRegistro.frmRegistroDelegate, LicenciasNet.frmRegistroEN.frmRegistroENDelegate
    Implements preferencias.uiCultureChangeDelegate
    Implements alertViewForm.alertViewFormDelegate

#Region "Brains and lists of the selected computer (created on first use, cleared by resetInterfaceWithNewPCName)"
    ''' <summary>
    ''' Each brain is built once, for the value of selectedPCName at the moment of its first read. A
    ''' later change of computer reaches it only after the field is set back to Nothing, which the
    ''' setter allows, so the next read builds a fresh one.
    ''' </summary>
    Public Property appBrain As aplicacionesBrain
        Get
            If _appBrain Is Nothing Then _appBrain = New aplicacionesBrain(selectedPCName)
            Return _appBrain
        End Get
        Set(ByVal value As aplicacionesBrain)
            _appBrain = value
        End Set
    End Property

    Public Property fileBrain As ficherosBrain
        Get
            ' As with appBrain, the ficherosBrain holds the computer name it was created with.
            If _fileBrain Is Nothing Then _fileBrain = New ficherosBrain(selectedPCName)
            Return _fileBrain
        End Get
        Set(ByVal value As ficherosBrain)
            _fileBrain = value
        End Set
    End Property

    Public Property internetBrain As internetBrain
        Get
            If _internetBrain Is Nothing Then _internetBrain = New internetBrain(selectedPCName)
            Return _internetBrain
        End Get
        Set(ByVal value As internetBrain)
            _internetBrain = value
        End Set
    End Property

    Public Property resumenBrain As resumenBrain
        Get
            If _resumenBrain Is Nothing Then _resumenBrain = New resumenBrain(selectedPCName)
            Return _resumenBrain
        End Get
        Set(ByVal value As resumenBrain)
            _resumenBrain = value
        End Set
    End Property

    ''' <summary>
    ''' The list is fetched through appBrain, so a first read here may create the brain as well.
    ''' Later reads return the cached list, so changes made elsewhere show only if they edit this
    ''' same list or reset it.
    ''' </summary>
    Public Property listOfApplications As List(Of DAL.aplicacion)
        Get
            If _listOfApplications Is Nothing Then _listOfApplications = appBrain.getListOfApplications(selectedPCName)
            Return _listOfApplications
        End Get
        Set(ByVal value As List(Of DAL.aplicacion))
            _listOfApplications = value
        End Set
    End Property

    Public Property listOfDirectories As List(Of DAL.directorio)
        Get
            If _listOfDirectories Is Nothing Then _listOfDirectories = fileBrain.getListOfDirectories(selectedPCName)
            Return _listOfDirectories
        End Get
        Set(ByVal value As List(Of DAL.directorio))
            _listOfDirectories = value
        End Set
    End Property

    ''' <summary>
    ''' No computer name is passed here; the URLs come from the internetBrain, which was created
    ''' with selectedPCName.
    ''' </summary>
    Public Property listOfForbiddenURLs As List(Of String)
        Get
            If _listOfForbiddenURLs Is Nothing Then _listOfForbiddenURLs = internetBrain.getListOfForbiddenURLs()
            Return _listOfForbiddenURLs
        End Get
        Set(ByVal value As List(Of String))
            _listOfForbiddenURLs = value
        End Set
    End Property

    Public ReadOnly Property sqlMode As solvirioSettings.localSettings.sqlModeValue
        Get
            ' Unlike the cached members above, settings are read again on every access; _sqlMode
            ' only keeps the last value read.
            _sqlMode = solvirioSettings.localSettings.sqlMode
            Return _sqlMode
        End Get
    End Property
#End Region

#Region "Summary tab"
    ''' <summary>
    ''' The three summary lines: protected applications, watched folders and USB drives, and web
    ''' logging of the selected computer; a warning icon where nothing is configured.
    ''' </summary>
    Private Sub setAlertMessages()
        ' An empty list selects the warning text and icon. In that case no application count is
        ' shown.
        If listOfApplications.Count = 0 Then
            labelInfo1.Text = My.Resources.defaults.main_summary_labelInfo1_1 & " " & My.Resources.defaults.main_summary_labelInfo1_4
            pbInfo1.Image = My.Resources.general_warning
        Else
            ' The first count covers every application and the second only those with monitorizado
            ' set. For example, 5 applications with 3 monitored give the text "…2 5, …3 3".
            labelInfo1.Text = My.Resources.defaults.main_summary_labelInfo1_2 & " " & listOfApplications.Count & ", " & My.Resources.defaults.main_summary_labelInfo1_3 & " " & listOfApplications.FindAll(Function(a) a.monitorizado).Count
            pbInfo1.Image = My.Resources.general_ok
        End If

        ' The USB wording is chosen once and added to either folder message. The warning icon
        ' depends only on the folder count, so an active USB monitor with no folders still shows a
        ' warning.
        Dim usb As String = If(fileBrain.monitorUSBIsActive, My.Resources.defaults.main_summary_labelInfo2_3, My.Resources.defaults.main_summary_labelInfo2_4)
        If listOfDirectories.Count = 0 Then
            labelInfo2.Text = My.Resources.defaults.main_summary_labelInfo2_1 & " " & usb
            pbInfo2.Image = My.Resources.general_warning
        Else
            labelInfo2.Text = My.Resources.defaults.main_summary_labelInfo2_2 & " " & listOfDirectories.Count & ". " & usb
            pbInfo2.Image = My.Resources.general_ok
        End If

        ' The internet line is read from the remote settings for this computer on every refresh.
        ' It does not use a cached brain, so it reflects the current remote value.
        If fenviRia.remoteSettings.monitorInternet(selectedPCName) Then
            labelInfo3.Text = My.Resources.defaults.main_summary_labelInfo3_1
            pbInfo3.Image = My.Resources.general_ok
        Else
            labelInfo3.Text = My.Resources.defaults.main_summary_labelInfo3_2
            pbInfo3.Image = My.Resources.general_warning
        End If
    End Sub

    ' Back on the summary, its lines are refreshed with what the other tabs changed.
    Private Sub TabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl.SelectedIndexChanged
        ' The work runs only when the summary tab becomes selected. The service status is
        ' refreshed before the three lines.
        If TabControl.SelectedTab Is TabResumen Then
            updateServiceStatusInterface()
            setAlertMessages()
        End If
    End Sub

    ' As in the public users form: "+" adds and "-" removes in the list of the open tab.
    Private Sub main_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Keys.Add and Keys.Subtract are the numeric keypad keys, so the "+" and "-" on the main
        ' row do not trigger this.
        If e.KeyCode = Keys.Add Then
            ' Handlers are called with Nothing as their event arguments, so they must not read e.
            ' Only one tab is selected at a time, so at most one of these calls runs.
            If TabControl.SelectedTab Is TabAplicaciones Then tsmiEscribirManual_Click(Me, Nothing)
            If TabControl.SelectedTab Is TabFicheros Then EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem_Click(Me, Nothing)
            If TabControl.SelectedTab Is TabInternet Then tsbAñadirPaginaRestringida_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.Subtract Then
            ' The removal handlers are reached the same way, with Nothing as arguments, and act on
            ' the list of the open tab.
            If TabControl.SelectedTab Is TabAplicaciones Then tsbEliminar_Click(Me, Nothing)
            If TabControl.SelectedTab Is TabFicheros Then tsbEliminarCarpeta_Click(Me, Nothing)
            If TabControl.SelectedTab Is TabInternet Then tsbEliminarPaginaRestringida_Click(Me, Nothing)
        End If
    End Sub
#End Region

End Class
