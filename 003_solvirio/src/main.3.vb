' Runs the main window of the monitoring tool. On load it fills the licence banner, the computer
' selector, the tree of monitored applications, the folder and forbidden-URL views, the internet
' tab and the CLOPD service status panel, and then applies licence and fork restrictions. Choosing
' another computer sets the brain objects and lists to Nothing and runs the view loaders again, so
' the application, folder, URL, internet and service views follow the chosen machine. Application
' changes go through appBrain, and each one is followed by clearing listOfApplications and
' rebuilding the tree. The service is started or stopped on a worker thread, and a flag keeps the
' status timer from refreshing the panel during the change.
Imports System.IO

Imports System.Threading
Imports System.Globalization

Imports System.Security
Imports System.Security.Permissions
Imports System.Security.AccessControl
Imports System.Net.Mail
Imports System.Net.Mime.MediaTypeNames
Imports System.ServiceProcess
Imports DAL
Imports LicenciasNet

Partial Public Class main
    Inherits System.Windows.Forms.Form
    Implements frmRegistro.frmRegistroDelegate, frmRegistroEN.frmRegistroENDelegate

    ''' <summary>
    ''' Starts as the local computer and changes when the user picks another entry in cbEquipos. The
    ''' service status labels show this name in remote SQL mode.
    ''' </summary>
    Private selectedPCName As String = My.Computer.Name
    Private sem As Semaphore = New Semaphore(1, 1)
    ''' <summary>
    ''' Culture name read in the constructor, kept so the registration click handler can choose the
    ''' Spanish or English form.
    ''' </summary>
    Private idioma As String

#Region "Constructor"

    ''' <summary>
    ''' The UI culture is set on the current thread before InitializeComponent. That way the
    ''' localized resources used while building the controls, and the balloon title read afterwards,
    ''' come from the culture stored for this computer.
    ''' </summary>
    Public Sub New()
        ' Cambio de cultura
        idioma = fenviRia.remoteSettings.currentUICultureString(My.Computer.Name)
        ' A culture name the framework does not recognise makes this constructor throw, and then
        ' the form is never built.
        Dim Cultura As New CultureInfo(idioma)
        Thread.CurrentThread.CurrentUICulture = Cultura

        ' Cargamos los recursos del idioma seleccionado
        ' Esto lo hace solo!

        ' Inicializamos contexto
        InitializeComponent()

        ' Init strings having to do with CultureInfo with code
        balloonControl.ToolTipTitle = My.Resources.defaults.main_balloon_title
    End Sub
#End Region

#Region "Carga inicial del programa"
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initializeActions()
    End Sub

    ''' <summary>
    ''' Runs every loader once and then applies the restrictions. The lite-licence and fork blocks
    ''' come after the loaders, so they override whatever state the loaders left. For example,
    ''' selecting the last application node sets cbGenerarInforme.Checked from that application, and
    ''' the lite block then forces it to False. The mail popup is shown last, over a fully built
    ''' form.
    ''' </summary>
    Public Sub initializeActions()
        loadLicenceInfo()
        loadPCsComboBox()
        loadListOfApplicationsTreeView()
        loadListOfDirectoriesTreeView()
        loadListOfForbiddenURLs()
        loadInternetTab()
        updateServiceStatusInterface()

        setAlertMessages()

        ' loadPCsComboBox fills the selector only in Remote mode, so in Local mode the empty
        ' selector and its label are hidden.
        If solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.Local Then
            labelEquipo.Visible = False
            cbEquipos.Visible = False
        End If

        ' Comprobamos si esta activado el "modo lite" por licencia para desactivar las funciones que no correspondan
        Dim licenceInfo As fenviRia.licenceInfoInDB = fenviRia.remoteSettings.licenceInfo
        ' The tabs are disabled by position (index 2 and 3), so reordering the pages of TabControl
        ' changes which features a lite licence blocks.
        If licenceInfo.licenceMode = fenviRia.licenceInfoInDB.licenceTypes.perUserLite Or licenceInfo.licenceMode = fenviRia.licenceInfoInDB.licenceTypes.perComputerLite Then
            TabControl.TabPages(2).Enabled = False
            TabControl.TabPages(3).Enabled = False

            labelLiteFicheros.Visible = True
            labelLiteInternet.Visible = True

            ' Setting Checked to False raises cbGenerarInforme_CheckedChanged. If the selected
            ' application was marked as monitored, that handler can show the apply button.
            cbGenerarInforme.Enabled = False
            cbGenerarInforme.Text = My.Resources.defaults.main_cbGenerarInforme
            cbGenerarInforme.Checked = False
        End If

        ' Ocultamos elementos de la fork
        If solvirioSettings.localSettings.fork = solvirioSettings.localSettings.forkValue.EN Then
            tsmiA3.Visible = False
            tsmiTodasAnteriores.Visible = False
            ToolStripSeparator6.Visible = False
        End If

        showMailPopup()
    End Sub

#Region "Vista para indicar al usuario que no se ha puesto un email para resumir los informes gerenciales (solo fork EN)"
    Public Property alertMail As alertViewForm
    ''' <summary>
    ''' The popup appears only in the EN fork, and only when no report recipient is configured. The
    ''' main form is disabled and made fully transparent, so only the top-most alert can be used.
    ''' delegateObj is set to Me so the alert reports its outcome back to this form.
    ''' </summary>
    Public Sub showMailPopup()
        If solvirioSettings.localSettings.fork = solvirioSettings.localSettings.forkValue.EN AndAlso fenviRia.remoteSettings.sendReportByMailConfig.destinatario = "" Then
            alertMail = New alertViewForm(My.Resources.defaults.main_alertMail1, My.Resources.defaults.main_alertMail2, My.Resources.defaults.main_alertMail3, My.Resources.defaults.main_alertMail4, New String() {My.Resources.defaults.main_alertMail5})
            alertMail.delegateObj = Me

            alertMail.TopMost = True
            alertMail.Show()
            Me.Enabled = False
            Me.Opacity = 0

            alertMail.Focus()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The tutorial panels appear when there are no applications or no folder nodes. Because the
    ''' test is &lt;= 0, a count of zero is enough to show them.
    ''' </summary>
    Private Sub showOrHideTutorialPanels()
        panelSinAplicaciones.Visible = (listOfApplications.Count <= 0)
        panelSinCarpetas.Visible = (tvFicheros.Nodes.Count <= 0)
    End Sub

    ''' <summary>
    ''' Only acts in Remote SQL mode. The combo is cleared first, so calling this again does not
    ''' duplicate entries.
    ''' </summary>
    Public Sub loadPCsComboBox()
        If solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.Remote Then

            ' Eliminamos el contenido anterior del combobox
            cbEquipos.Items.Clear()

            Dim todos As List(Of String) = resumenBrain.listaEquipos
            Dim pcs As List(Of String) = New List(Of String)(todos)
            pcs.RemoveAll(Function(pc As String) Me.resumenBrain.listaEquiposIgnorados.Contains(pc))
            ' The local computer is always offered, even if it is in the ignored list.
            ' listaEquipos is written back only when the local name had to be added, and then the
            ' full list, ignored computers included, is what gets stored.
            If Not pcs.Contains(My.Computer.Name) Then
                pcs.Add(My.Computer.Name)
                If Not todos.Contains(My.Computer.Name) Then todos.Add(My.Computer.Name)
                Me.resumenBrain.listaEquipos = todos
            End If

            cbEquipos.Items.AddRange(pcs.ToArray)

            ' Setting the selection raises SelectedIndexChanged, so cbEquipos_Click runs and
            ' rebuilds the views for the local computer. During initializeActions the loaders that
            ' follow this call then run once more.
            cbEquipos.SelectedItem = My.Computer.Name
        End If
    End Sub
    ''' <summary>
    ''' Despite its name, this handler is wired to SelectedIndexChanged. It is therefore also
    ''' triggered by the programmatic selection in loadPCsComboBox.
    ''' </summary>
    Private Sub cbEquipos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbEquipos.SelectedIndexChanged
        selectedPCName = CStr(cbEquipos.SelectedItem)
        resetInterfaceWithNewPCName()
    End Sub

    ''' <summary>
    ''' The brains and cached lists are set to Nothing before the loaders run. As a result, the
    ''' loaders read these members again rather than reusing what was held for the previous
    ''' computer. The licence banner and the computer list are not reloaded here.
    ''' </summary>
    Private Sub resetInterfaceWithNewPCName()
        ' Reset memory of brains and list of objects
        Me.appBrain = Nothing
        Me.fileBrain = Nothing
        Me.internetBrain = Nothing
        Me.resumenBrain = Nothing
        Me.listOfApplications = Nothing
        Me.listOfDirectories = Nothing
        Me.listOfForbiddenURLs = Nothing

        ' Reset interface
        loadListOfApplicationsTreeView()
        loadListOfDirectoriesTreeView()
        loadListOfForbiddenURLs()
        loadInternetTab()
        updateServiceStatusInterface()

        ' Reset alert messages
        setAlertMessages()
    End Sub
#End Region

#Region "Métodos para informar de cuál es el estado actual de la licencia y darle la posibilidad de cambiarlo"
    ''' <summary>
    ''' Builds the banner text from the licence mode and its validation result. Demo shows the days
    ''' left, academic shows a fixed text and exits, and a valid or out-of-range licence shows the
    ''' user or computer count. Any other validation value shows a generic text. Example: demo with
    ''' 5 days left gives main_labelModoLicencia &amp; "5" &amp; main_labelModoLicencia2.
    ''' </summary>
    Private Sub loadLicenceInfo()
        Try
            ' The label is cleared first, so an exception caught below leaves it empty rather than
            ' showing stale text.
            labelModoLicencia.Text = ""

            Dim licenceInfo As fenviRia.licenceInfoInDB = fenviRia.remoteSettings.licenceInfo
            Dim validationValue As fenviRia.licenceInfoInDB.licenceValidationValue = licenceInfo.activeEitherBecauseIsInDemoOrBecauseLicenceIsValid

            If licenceInfo.licenceMode = fenviRia.licenceInfoInDB.licenceTypes.demo Then
                labelModoLicencia.Text = My.Resources.defaults.main_labelModoLicencia & licenceInfo.daysLeftInDemoMode.ToString & My.Resources.defaults.main_labelModoLicencia2
                ' Zero or negative days replaces the countdown text with the expired-demo message.
                If licenceInfo.daysLeftInDemoMode <= 0 Then
                    labelModoLicencia.Text = My.Resources.defaults.main_labelModoLicencia3
                End If
            Else
                If licenceInfo.licenceMode = fenviRia.licenceInfoInDB.licenceTypes.academicLicense Then
                    labelModoLicencia.Text = My.Resources.defaults.main_labelModoLicencia4
                    labelRegistrarAplicacion.Text = My.Resources.defaults.main_labelRegistrarAplicacion
                    ' Leaves early, so the validation branches below never run for academic
                    ' licences.
                    Exit Sub

                End If
                If validationValue = fenviRia.licenceInfoInDB.licenceValidationValue.licenceIsValid Then
                    If licenceInfo.isPerComputer Then
                        labelModoLicencia.Text = My.Resources.defaults.main_labelModoLicencia5 & " (" & licenceInfo.numberOfUsersOrComputersAvailableWithThisLicenceModule.ToString & " " & My.Resources.defaults.main_labelModoLicencia6 & ")"
                        labelRegistrarAplicacion.Text = My.Resources.defaults.main_labelRegistrarAplicacion
                    ElseIf licenceInfo.isPerUser Then
                        labelModoLicencia.Text = My.Resources.defaults.main_labelModoLicencia5 & " (" & licenceInfo.numberOfUsersOrComputersAvailableWithThisLicenceModule.ToString & " " & My.Resources.defaults.main_labelModoLicencia7 & ")"
                        labelRegistrarAplicacion.Text = My.Resources.defaults.main_labelRegistrarAplicacion
                    End If

                ElseIf validationValue = fenviRia.licenceInfoInDB.licenceValidationValue.licenseOutOfRange Then

                    If licenceInfo.isPerComputer Then
                        labelModoLicencia.Text = My.Resources.defaults.main_labelModoLicencia8 & " " & licenceInfo.numberOfUsersOrComputersAvailableWithThisLicenceModule.ToString & " " & My.Resources.defaults.main_labelModoLicencia6 & ")"
                        labelRegistrarAplicacion.Text = My.Resources.defaults.main_labelRegistrarAplicacion2
                    ElseIf licenceInfo.isPerUser Then
                        labelModoLicencia.Text = My.Resources.defaults.main_labelModoLicencia9 & " " & licenceInfo.numberOfUsersOrComputersAvailableWithThisLicenceModule.ToString & " " & My.Resources.defaults.main_labelModoLicencia7 & ")"
                        labelRegistrarAplicacion.Text = My.Resources.defaults.main_labelRegistrarAplicacion2
                    End If

                Else
                    ' Reached for any validation value other than valid or out of range.
                    ' labelRegistrarAplicacion keeps its previous text in this case.
                    labelModoLicencia.Text = My.Resources.defaults.main_labelModoLicencia10
                End If
            End If

        Catch ex As Exception
            ' do nothing
        End Try
    End Sub
    ''' <summary>
    ''' Picks the registration form from three things: whether a registration code exists, the fork,
    ''' and whether the UI culture starts with "es". The EN fork always opens the lite English form
    ''' with LinkLabel1 hidden. That form is prefilled with the report recipient when unregistered,
    ''' and with the stored email once registered.
    ''' </summary>
    Private Sub labelRegistrarAplicacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles labelRegistrarAplicacion.Click
        Dim licenceInfo As fenviRia.licenceInfoInDB = fenviRia.remoteSettings.licenceInfo

        If licenceInfo.codigoRegistro = "" Then
            If solvirioSettings.localSettings.fork = solvirioSettings.localSettings.forkValue.EN Then
                Dim regEN As New frmRegistroEN(Me, fenviRia.remoteSettings.sendReportByMailConfig.destinatario, LicenciasNet.frmRegistroEN.versionValue.enLite)
                regEN.LinkLabel1.Visible = False
                regEN.Show()
            Else
                ' Matches any Spanish culture, such as es-ES or es-MX. All other cultures get the
                ' normal English form.
                If (idioma.StartsWith("es")) Then
                    Dim regES As New frmRegistro(Me)
                    regES.Show()
                Else
                    Dim regEN As New frmRegistroEN(Me, frmRegistroEN.versionValue.enNormal)
                    regEN.Show()
                End If
            End If

        Else
            If solvirioSettings.localSettings.fork = solvirioSettings.localSettings.forkValue.EN Then
                Dim regEN As New frmRegistroEN(Me, licenceInfo.correoElectronico, LicenciasNet.frmRegistroEN.versionValue.enLite)
                regEN.LinkLabel1.Visible = False
                regEN.Show()
            Else
                If (idioma.StartsWith("es")) Then
                    ' When already registered, the Spanish form is prefilled with every stored
                    ' licence field, so the user edits the current data instead of retyping it.
                    Dim regES As New frmRegistro(licenceInfo.nombre, licenceInfo.cif, licenceInfo.telefono, licenceInfo.correoElectronico, licenceInfo.personaContacto, licenceInfo.codigoRegistro, licenceInfo.codigoLicenciaQueDamosNosotros, Me)
                    regES.Show()
                Else
                    Dim regEN As New frmRegistroEN(Me, licenceInfo.correoElectronico, frmRegistroEN.versionValue.enNormal)
                    regEN.Show()
                End If
            End If
        End If
    End Sub

#Region "Delegate sobre el formulario de registro (frmRegistro)"

    ' Se ha terminado el registro de la aplicación
    Public Overloads Sub didFinishRegistration(ByVal sender As frmRegistro, ByVal nombre As String, ByVal cif As String, ByVal telefono As String, ByVal correoElectronico As String, ByVal personaContacto As String, ByVal pmodule As Integer, ByVal codigoRegistro As String, ByVal codigoLicenciaQueDamosNosotros As String) Implements frmRegistro.frmRegistroDelegate.didFinishRegistration

        ' The licence is stored locally with the current time as its timestamp. Because isServer
        ' returns True, it is then copied into the remote settings as a licenceInfoInDB.
        Dim licenceInfo As New solvirioSettings.licenceInfo(nombre, cif, telefono, correoElectronico, personaContacto, pmodule, codigoRegistro, Now, codigoLicenciaQueDamosNosotros)
        solvirioSettings.localSettings.licenceInfo = licenceInfo

        If isServer() Then
            fenviRia.remoteSettings.licenceInfo = New fenviRia.licenceInfoInDB(licenceInfo)
        End If

        ' loadLicenceInfo reads fenviRia.remoteSettings.licenceInfo, so the banner shows the
        ' licence just written above.
        loadLicenceInfo()

        ' Only in the EN fork does this form close the registration window.
        If solvirioSettings.localSettings.fork = solvirioSettings.localSettings.forkValue.EN Then sender.Close()
    End Sub

    Public Overloads Sub didFinishRegistration(ByVal sender As LicenciasNet.frmRegistroEN, ByVal correoElectronico As String, ByVal pmodule As Integer, ByVal codigoRegistro As String, ByVal codigoLicenciaQueDamosNosotros As String) Implements frmRegistroEN.frmRegistroENDelegate.didFinishRegistration
        ' The English form supplies only the email, so name, tax id, phone and contact are stored
        ' as empty strings.
        Dim licenceInfo As New solvirioSettings.licenceInfo("", "", "", correoElectronico, "", pmodule, codigoRegistro, Now, codigoLicenciaQueDamosNosotros)
        solvirioSettings.localSettings.licenceInfo = licenceInfo

        If isServer() Then
            fenviRia.remoteSettings.licenceInfo = New fenviRia.licenceInfoInDB(licenceInfo)
        End If

        loadLicenceInfo()

        If solvirioSettings.localSettings.fork = solvirioSettings.localSettings.forkValue.EN Then sender.Close()

    End Sub

#End Region

    ''' <summary>
    ''' Returns True unconditionally, so both registration callbacks copy the licence into the
    ''' remote settings.
    ''' </summary>
    Private Function isServer() As Boolean
        Return True
    End Function
#End Region

#Region "Métodos para gestión de aplicaciones"

    ''' <summary>
    ''' Each node carries its aplicacion object in Tag, and tvAplicaciones_AfterSelect reads it back
    ''' from there. Selecting the last node raises AfterSelect, which fills the detail panel for
    ''' that application.
    ''' </summary>
    Private Sub loadListOfApplicationsTreeView()
        Me.tvAplicaciones.Nodes.Clear()

        Dim nodo As TreeNode
        For Each datos As aplicacion In listOfApplications
            nodo = New TreeNode
            nodo.Text = datos.pro
            nodo.Tag = datos
            Me.tvAplicaciones.Nodes.Add(nodo)
        Next

        Me.tvAplicaciones.Refresh()
        If Me.tvAplicaciones.Nodes.Count > 0 Then Me.tvAplicaciones.SelectedNode = Me.tvAplicaciones.Nodes(Me.tvAplicaciones.Nodes.Count - 1)

        showOrHideTutorialPanels()
    End Sub

    Public Property alertViewAñadirAplicacion As alertViewForm
    Private Sub tsmiEscribirManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiEscribirManual.Click

        ' Modal alert for typing an application name by hand. delegateObj is Me so the alert
        ' reports its result to this form.
        alertViewAñadirAplicacion = New alertViewForm(My.Resources.defaults.main_applications_alertViewAñadirAplicacion, My.Resources.defaults.main_applications_alertViewAñadirAplicacion2, My.Resources.defaults.main_applications_alertViewAñadirAplicacion3, My.Resources.defaults.main_applications_alertViewAñadirAplicacion4, New String() {My.Resources.defaults.main_applications_alertViewAñadirAplicacion5})
        alertViewAñadirAplicacion.delegateObj = Me
        alertViewAñadirAplicacion.ShowDialog()

    End Sub
    ''' <summary>
    ''' While the no-applications panel is visible, the toolbar is highlighted in green to point the
    ''' user at it. The detail panel is shown whenever the tutorial panel is hidden, and the delete
    ''' button is enabled only when at least one application exists.
    ''' </summary>
    Private Sub panelSinAplicaciones_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelSinAplicaciones.VisibleChanged
        If panelSinAplicaciones.Visible Then
            Highlighter1.SetHighlightColor(ToolStrip2, DevComponents.DotNetBar.Validator.eHighlightColor.Green)
        Else
            Highlighter1.SetHighlightColor(ToolStrip2, DevComponents.DotNetBar.Validator.eHighlightColor.None)
        End If

        panelConAplicaciones.Visible = Not panelSinAplicaciones.Visible
        tsbEliminar.Enabled = listOfApplications.Count > 0

    End Sub
    Private currentlySelectedApp As aplicacion
    ''' <summary>
    ''' currentlySelectedApp is assigned before the checkboxes are set. The CheckedChanged handlers
    ''' compare against it, and whichever handler fires last sees both boxes in their final state.
    ''' So loading an application leaves the apply button hidden.
    ''' </summary>
    Private Sub tvAplicaciones_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvAplicaciones.AfterSelect
        panelConAplicaciones.Visible = True
        currentlySelectedApp = CType(tvAplicaciones.SelectedNode.Tag, aplicacion)

        txtNombreEjecutable.Text = currentlySelectedApp.pro
        cbGenerarInforme.Checked = currentlySelectedApp.monitorizado
        cbPedirPwd.Checked = If(currentlySelectedApp.modo = aplicacion.modoMonitorizacion.pedirPassword, True, False)
    End Sub
    Public Property alertViewEliminarAplicacion As alertViewForm
    ''' <summary>
    ''' Asks for confirmation only when a node is selected, and puts the node text into the message
    ''' and the action label.
    ''' </summary>
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        If tvAplicaciones.SelectedNode IsNot Nothing Then
            alertViewEliminarAplicacion = New alertViewForm(My.Resources.defaults.main_applications_alertViewEliminarAplicacion, My.Resources.defaults.main_applications_alertViewEliminarAplicacion2 & " " & tvAplicaciones.SelectedNode.Text & " " & My.Resources.defaults.main_applications_alertViewEliminarAplicacion3, My.Resources.defaults.main_applications_alertViewEliminarAplicacion4, My.Resources.defaults.main_applications_alertViewEliminarAplicacion5 & " " & tvAplicaciones.SelectedNode.Text, New String() {})
            alertViewEliminarAplicacion.delegateObj = Me
            alertViewEliminarAplicacion.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick one or more .exe or .bin files, starting in Common Program Files. Only
    ''' the file name is kept; for example C:\Tools\app.exe becomes app.exe. If the dialog is
    ''' cancelled, FileNames is empty and nothing is added.
    ''' </summary>
    Private Sub tsmiExaminar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiExaminar.Click
        Dim ofd As OpenFileDialog = New OpenFileDialog

        ofd.Multiselect = True
        ofd.Filter = My.Resources.defaults.main_applications_0 & " |*.exe;*.bin"
        ofd.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles)
        ofd.ShowDialog()

        ' Creating list we need to add. 
        Dim fileNamesList As List(Of String) = New List(Of String)
        If ofd.FileNames.Count > 0 Then
            For Each filename As String In ofd.FileNames
                Dim filenameWithoutPath As String = New System.IO.FileInfo(filename).Name
                fileNamesList.Add(filenameWithoutPath)
            Next
        End If

        ' Adding to database
        Dim success As Boolean
        ' addApplications is called only when at least one file name was picked.
        If fileNamesList.Count > 0 Then success = appBrain.addApplications(fileNamesList)

        ' Reloading
        listOfApplications = Nothing
        loadListOfApplicationsTreeView()
    End Sub


    Private Sub tsmiOffice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiOffice.Click
        ' Generamos la lista de ficheros a añadir
        Dim fileNamesList As List(Of String) = New List(Of String)
        ' Office executables added by name, exactly as written here.
        fileNamesList.AddRange(New String() {"winword.exe", "excel.exe", "msaccess.exe", "outlook.exe", "powerpnt.exe", "onenote.exe"})
        addMultipleApplicationsToDatabase(fileNamesList)

        ' Reloading
        listOfApplications = Nothing
        loadListOfApplicationsTreeView()
    End Sub

    Private Sub tsmiA3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiA3.Click
        ' Generamos la lista de ficheros a añadir
        Dim fileNamesList As List(Of String) = New List(Of String)
        fileNamesList.AddRange(New String() {"ECOMENU.EXE", "RENMENU.EXE", "NOMMENU.EXE", "GESMENU.EXE", "ASEMENU.EXE"})
        addMultipleApplicationsToDatabase(fileNamesList)

        ' Reloading
        listOfApplications = Nothing
        loadListOfApplicationsTreeView()
    End Sub
    Private Sub tsmiEurowin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiEurowin.Click
        ' Generamos la lista de ficheros a añadir
        Dim fileNamesList As List(Of String) = New List(Of String)
        fileNamesList.AddRange(New String() {"eurowin.exe"})
        addMultipleApplicationsToDatabase(fileNamesList)

        ' Reloading
        listOfApplications = Nothing
        loadListOfApplicationsTreeView()
    End Sub

    ''' <summary>
    ''' Adds the union of the Office and A3 presets. The Eurowin preset is not included.
    ''' </summary>
    Private Sub tsmiTodasAnteriores_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmiTodasAnteriores.Click
        ' Generamos la lista de ficheros a añadir
        Dim fileNamesList As List(Of String) = New List(Of String)
        fileNamesList.AddRange(New String() {"winword.exe", "excel.exe", "msaccess.exe", "outlook.exe", "powerpnt.exe", "onenote.exe"})
        fileNamesList.AddRange(New String() {"ECOMENU.EXE", "RENMENU.EXE", "NOMMENU.EXE", "GESMENU.EXE", "ASEMENU.EXE"})
        addMultipleApplicationsToDatabase(fileNamesList)

        ' Reloading
        listOfApplications = Nothing
        loadListOfApplicationsTreeView()
    End Sub
    ''' <summary>
    ''' Sends the whole list to appBrain.addApplications in a single call.
    ''' </summary>
    Private Sub addMultipleApplicationsToDatabase(ByVal filenames As List(Of String))
        Dim success As Boolean = appBrain.addApplications(filenames)
    End Sub


    ''' <summary>
    ''' Re-evaluates whether the form differs from the stored application. The users-without-access
    ''' link and its icon appear only in password mode.
    ''' </summary>
    Private Sub cbPedirPwd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPedirPwd.CheckedChanged
        Dim showAplicarAplicaciones As Boolean = comprobarSiHayCambios()
        btnAplicarAplicaciones.Visible = showAplicarAplicaciones

        linkUsuariosSinAcceso.Visible = cbPedirPwd.Checked
        pbUsuarios.Visible = cbPedirPwd.Checked
    End Sub
    Private Sub cbGenerarInforme_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGenerarInforme.CheckedChanged
        Dim showAplicarAplicaciones As Boolean = comprobarSiHayCambios()
        btnAplicarAplicaciones.Visible = showAplicarAplicaciones
    End Sub
    ''' <summary>
    ''' Copies both checkbox states into currentlySelectedApp and saves it through
    ''' appBrain.updateApplication. The apply button is hidden only if the update does not throw. On
    ''' an exception it stays visible so the user can retry.
    ''' </summary>
    Private Sub btnAplicarAplicaciones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarAplicaciones.Click
        Try
            currentlySelectedApp.monitorizado = cbGenerarInforme.Checked
            ' The password box maps to exactly two modes: pedirPassword when checked and avisada
            ' when unchecked.
            If cbPedirPwd.Checked Then currentlySelectedApp.modo = aplicacion.modoMonitorizacion.pedirPassword Else currentlySelectedApp.modo = aplicacion.modoMonitorizacion.avisada
            appBrain.updateApplication(currentlySelectedApp)
            btnAplicarAplicaciones.Visible = False
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the stored application differs from the checkboxes. Example: monitorizado
    ''' False with the box checked evaluates False = Not True, which is True, so there is a change.
    ''' Otherwise it returns True when the stored mode does not match the password checkbox.
    ''' </summary>
    Private Function comprobarSiHayCambios() As Boolean
        If currentlySelectedApp.monitorizado = Not cbGenerarInforme.Checked Then
            Return True
        Else
            If cbPedirPwd.Checked Then
                If currentlySelectedApp.modo <> aplicacion.modoMonitorizacion.pedirPassword Then
                    Return True
                End If
            Else
                If currentlySelectedApp.modo <> aplicacion.modoMonitorizacion.avisada Then
                    Return True
                End If
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Opens the public-users dialog for the selected application as a modal window.
    ''' </summary>
    Private Sub linkUsuariosSinAcceso_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkUsuariosSinAcceso.LinkClicked
        Dim gestionUsuarios As gestionUsuariosPublicos = New gestionUsuariosPublicos(currentlySelectedApp)
        gestionUsuarios.ShowDialog()
    End Sub

#End Region

#Region "Métodos de control del servicio CLOPD"

    ''' <summary>
    ''' The button stays disabled until updateServiceStatusInterface enables it again on a later
    ''' timer tick, which prevents a second toggle while one is in progress.
    ''' </summary>
    Private Sub btnActivarDetener_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivarDetener.Click
        'We change the service state in a separate thread in order to avoid freezing the application.
        btnActivarDetener.Enabled = False
        Dim activarDetenerCLOPD As Thread = New Thread(AddressOf activarDetener)
        activarDetenerCLOPD.Start()
    End Sub

    ' This method changes the state of the service.
    ' If it is active, then it will be deactivated.
    ' If it is deactivated, then it will be activated.
    Public Property serviceIsUpdating As Boolean
    ''' <summary>
    ''' Runs on the worker thread started by btnActivarDetener_Click. A running service is stopped
    ''' and a stopped one is started. Any other state, such as a pending start or stop, is left
    ''' unchanged, and the flag is then cleared.
    ''' </summary>
    Private Sub activarDetener()
        ' We set a flag to not let the timer act while we are updating the service.
        serviceIsUpdating = True

        Dim serviceStatus As ServiceControllerStatus = Me.resumenBrain.getServiceStatus

        If serviceStatus = ServiceControllerStatus.Running Then
            Me.resumenBrain.detenerServicioCLOPD()
        ElseIf serviceStatus = ServiceControllerStatus.Stopped Then
            Me.resumenBrain.activarServicioCLOPD()
        End If

        ' After updating it we set the flag to allow the timer act on the service and update the status of it.
        serviceIsUpdating = False
    End Sub

    ' This timer is set to detect service status modifications produced by something but not the interface.
    ' This can be, for example, a trusted user stopping the service it by hand, and we have to update the interface
    Private Sub TimerCheckCLOPD_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerCheckCLOPD.Tick
        ' If we are updating the service with the interface it is insignificant,
        ' so we only check the state when there is no update running
        If Not serviceIsUpdating Then
            ' The timer is paused while the panel is rebuilt and resumed afterwards.
            TimerCheckCLOPD.Enabled = False
            updateServiceStatusInterface()
            TimerCheckCLOPD.Enabled = True
        End If
    End Sub

    ' This method is called at the beginig of the program flow
    ' to configure the service status interface
    Private Sub updateServiceStatusInterface()
        ' Running has two looks. It shows an amber warning when no folders and no applications are
        ' configured, and a green OK otherwise. Stopped shows red with an activate button. Any
        ' other status leaves the labels as they were but still re-enables the button below.
        If Me.resumenBrain.getServiceStatus = ServiceControllerStatus.Running Then
            btnActivarDetener.Visible = True

            ' The service is running but has nothing to monitor, so the warning colour and icon
            ' are used.
            If thereIsNothingConfigured() Then ' if service is deactivated
                labelActivoDetenido.Text = My.Resources.defaults.main_summary_labelActivoDetenido3 & " " & selectedPCName & ") " & My.Resources.defaults.main_summary_labelActivoDetenido2

                ' In remote mode the label includes selectedPCName, so the user sees which
                ' computer the status refers to.
                If sqlMode = solvirioSettings.localSettings.sqlModeValue.Remote Then
                    labelServicioActivo.Text = My.Resources.defaults.main_summary_labelActivoDetenido3 + " " + selectedPCName + ")"
                Else
                    labelServicioActivo.Text = My.Resources.defaults.main_summary_labelActivoDetenido4
                End If

                labelActivoDetenido.ForeColor = Drawing.Color.FromArgb(246, 185, 21)
                stripRojoVerde.BackColor = Drawing.Color.FromArgb(246, 185, 21)
                pbActivoInactivo.Image = My.Resources.general_warning
            Else
                labelActivoDetenido.Text = My.Resources.defaults.main_summary_serviceActiveLabel

                If sqlMode = solvirioSettings.localSettings.sqlModeValue.Remote Then
                    labelServicioActivo.Text = My.Resources.defaults.main_summary_labelActivoDetenido3 + " " + selectedPCName + ")"
                Else
                    labelServicioActivo.Text = My.Resources.defaults.main_summary_labelActivoDetenido4
                End If

                labelActivoDetenido.ForeColor = Drawing.Color.Green
                stripRojoVerde.BackColor = Drawing.Color.Green
                pbActivoInactivo.Image = My.Resources.general_ok
            End If

            btnActivarDetener.Text = My.Resources.defaults.main_summary_stop
        ElseIf Me.resumenBrain.getServiceStatus = ServiceControllerStatus.Stopped Then
            btnActivarDetener.Visible = True

            labelActivoDetenido.Text = My.Resources.defaults.main_summary_serviceStoppedLabel

            If sqlMode = solvirioSettings.localSettings.sqlModeValue.Remote Then
                labelServicioActivo.Text = My.Resources.defaults.main_summary_labelActivoDetenido5 + " " + selectedPCName + ")"
            Else
                labelServicioActivo.Text = My.Resources.defaults.main_summary_labelActivoDetenido6
            End If

            labelActivoDetenido.ForeColor = Drawing.Color.FromArgb(192, 0, 0)
            stripRojoVerde.BackColor = Drawing.Color.FromArgb(192, 0, 0)
            pbActivoInactivo.Image = My.Resources.general_ko

            btnActivarDetener.Text = My.Resources.defaults.main_summary_activate
        End If

        ' btnVerInformes is placed 145 pixels to the right of the status label's width. For
        ' example, a label 200 wide puts the button at X 345, so it follows the label whatever its
        ' text.
        btnVerInformes.Location = New Point(labelActivoDetenido.Size.Width + 145, btnVerInformes.Location.Y)
        ' Re-enables the button disabled by btnActivarDetener_Click.
        btnActivarDetener.Enabled = True
    End Sub

    ' Returns true if there are no folders selected and there are no applications added for monitoring
    Private Function thereIsNothingConfigured() As Boolean
        ' True only when both the folder list and the application list are empty. And evaluates
        ' both counts.
        Return (listOfDirectories.Count = 0) And (listOfApplications.Count = 0)
    End Function
#End Region

End Class
