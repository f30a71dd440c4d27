' Declares the fields and designer controls of the application's main window, a form whose tab
' pages are named for a summary, applications, files and internet. Four brain objects whose names
' match those four tabs sit beside the current selection (application, directory, PC name), lists
' of applications, directories and forbidden URLs, folder-path templates, alert dialogs, a
' semaphore and a loading form. The class implements callback interfaces from alertViewForm, both
' registration forms, preferencias and import, so it can be handed to those forms as the object
' they call back. Dispose releases the designer's component container and then always lets the
' base form finish its own disposal.
Imports solvirioSettings
Imports solvirio.auxFunciones
Imports System.Windows.Forms.VisualStyles
Imports System.Threading
Imports System.Windows.Forms.DataVisualization
Imports System.ServiceProcess
Imports DAL
Imports fenviRia.Settings
Imports System.Security.Principal
Imports System.DirectoryServices.AccountManagement
Imports LicenciasNet
Imports auxClasses.Mail
Imports System.Net.Mail
Imports auxClasses.Forms
Imports DevComponents.DotNetBar.Validator

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class main
    Inherits System.Windows.Forms.Form
    Implements alertViewForm.alertViewFormDelegate, LicenciasNet.frmRegistro.frmRegistroDelegate, _
        LicenciasNet.frmRegistroEN.frmRegistroENDelegate, preferencias.uiCultureChangeDelegate, import.importDelegate

#Region "Variables"
    ''' <summary>
    ''' Dim at class level in Visual Basic is Private, so this field is visible only inside this
    ''' partial class, like the Private fields below it.
    ''' </summary>
    Dim _sqlMode As solvirioSettings.localSettings.sqlModeValue

    ''' <summary>
    ''' These four brain fields have no initializer, so each stays Nothing until code elsewhere in
    ''' the class assigns it; touching a member before then raises NullReferenceException.
    ''' </summary>
    Private _resumenBrain As resumenBrain
    Private _appBrain As aplicacionesBrain
    Private _fileBrain As ficherosBrain
    Private _internetBrain As internetBrain

    ''' <summary>
    ''' The selected application and directory are reference types that start as Nothing, so code
    ''' reading them must allow for the state where nothing has been selected yet.
    ''' </summary>
    Private _currentlySelectedApp As DAL.aplicacion
    Private _currentlySelectedDirectory As DAL.directorio
    Private _selectedPCName As String


    ''' <summary>
    ''' Neither list is created here; they stay Nothing until assigned, so calling Add or Count on
    ''' them first throws instead of acting on an empty list.
    ''' </summary>
    Private _listOfApplications As List(Of DAL.aplicacion)
    Private _listOfDirectories As List(Of DAL.directorio)

    ''' <summary>
    ''' Like the lists above, this list of forbidden URL strings starts as Nothing rather than
    ''' empty.
    ''' </summary>
    Private _listOfForbiddenURLs As List(Of String)

    ''' <summary>
    ''' The %HOMEDRIVE% and %HOMEPATH% tokens are Windows environment-variable references, so the
    ''' text is not a usable path until expanded; with HOMEDRIVE set to C: and HOMEPATH to \Users\x
    ''' it becomes C:\Users\x\Desktop.
    ''' </summary>
    Private Const desktopPath As String = "%HOMEDRIVE%%HOMEPATH%\Desktop"
    ''' <summary>
    ''' This is the same folder under its Spanish name, paired with desktopPath; the documents
    ''' constants below form the same kind of pair.
    ''' </summary>
    Private Const desktopPathXP As String = "%HOMEDRIVE%%HOMEPATH%\Escritorio"
    Private Const documentsPath As String = "%HOMEDRIVE%%HOMEPATH%\Documents"
    Private Const documentsPathXP As String = "%HOMEDRIVE%%HOMEPATH%\Mis documentos"
    ''' <summary>
    ''' Downloads has only this one form, with no Spanish-named counterpart declared beside it.
    ''' </summary>
    Private Const downloadPath As String = "%HOMEDRIVE%%HOMEPATH%\Downloads"

    ''' <summary>
    ''' A String field defaults to Nothing, not an empty string, until it is assigned.
    ''' </summary>
    Private _idioma As String

    ''' <summary>
    ''' Each prompt gets its own alertViewForm field, so the add-folder, delete-folder, delete-USB
    ''' and add-web alerts remain distinct references that can be told apart.
    ''' </summary>
    Private _alertViewAñadirCarpeta As alertViewForm
    Private _alertViewEliminarCarpeta As alertViewForm

    Private _alertViewEliminarUSB As alertViewForm

    Private _alertAñadirWeb As alertViewForm

    ''' <summary>
    ''' System.Threading.Semaphore wraps an operating-system handle and implements IDisposable; this
    ''' field holds Nothing until one is created.
    ''' </summary>
    Private _sem As Semaphore

    Private _f As loadingIndeterminate

#End Region

#Region "Componentes Windows Forms"
    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method and treat it as code not
    ''' written by the user.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures MyBase.Dispose runs even when disposing the component container
        ' throws, so the form's own handle and controls are still released.
        Try
            ' Managed components are released only when disposing is True; on the finalizer path
            ' other managed objects may already be gone, and components is Nothing when the
            ' designer created no non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    ''' <summary>
    ''' WithEvents lets methods in other parts of this partial class attach with Handles clauses;
    ''' assigning a different control to one of these fields moves those handlers to the new control
    ''' and detaches them from the old one.
    ''' </summary>
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabAplicaciones As System.Windows.Forms.TabPage
    Friend WithEvents TabFicheros As System.Windows.Forms.TabPage
    Friend WithEvents TabResumen As System.Windows.Forms.TabPage
    Friend WithEvents TabInternet As System.Windows.Forms.TabPage
    Friend WithEvents Información As System.Windows.Forms.GroupBox
    Friend WithEvents labelActivoDetenido As System.Windows.Forms.Label
    Friend WithEvents pbActivoInactivo As System.Windows.Forms.PictureBox
    Friend WithEvents mainContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tvAplicaciones As System.Windows.Forms.TreeView
    Friend WithEvents linkUsuariosSinAcceso As System.Windows.Forms.LinkLabel
    Friend WithEvents cbPedirPwd As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ExaminarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents AplicacionesMicrosoftOfficeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtNombreEjecutable As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AplicacionesMicrosoftOfficeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AplicacionesA3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AplicacionesEurowinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WinsuiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EscribirNombreManualmenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTextBox1 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents EscribaElNombreDeLaAplicaciónYPulseIntroToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents panelConAplicaciones As System.Windows.Forms.Panel
    Friend WithEvents panelSinAplicaciones As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer4 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer5 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents tvFicheros As System.Windows.Forms.TreeView
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiBuscarCarpeta As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemEscritorio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbEliminarCarpeta As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelConCarpetas As System.Windows.Forms.Panel
    Friend WithEvents cbMonitorizarCarpeta As System.Windows.Forms.CheckBox
    Friend WithEvents txtRutaCarpeta As System.Windows.Forms.Label
    Friend WithEvents txtNombreCarpeta As System.Windows.Forms.Label
    Friend WithEvents panelSinCarpetas As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents labelBreadCrumb As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' A ToolStripComboBox can accept typed text as well as a pick from its list, depending on its
    ''' DropDownStyle setting.
    ''' </summary>
    Friend WithEvents searchBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents stripRojoVerde As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents labelServicioActivo As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnActivarDetener As System.Windows.Forms.Button
    Friend WithEvents labelModoLicencia As System.Windows.Forms.ToolStripLabel
    Friend WithEvents labelRegistrarAplicacion As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pbInfo3 As System.Windows.Forms.PictureBox
    Friend WithEvents pbInfo2 As System.Windows.Forms.PictureBox
    Friend WithEvents pbInfo1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAnadirAplicacion As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmiExaminar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOffice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiA3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEurowin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiEscribirManual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbEliminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmiTodasAnteriores As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cbGenerarInforme As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The Highlighter comes from the DevComponents validator library imported above and is a
    ''' designer component, not a visible control.
    ''' </summary>
    Friend WithEvents Highlighter1 As DevComponents.DotNetBar.Validator.Highlighter
    ''' <summary>
    ''' A System.Windows.Forms.Timer raises Tick on the UI thread, so its handler may touch these
    ''' controls directly but blocks the window while it runs.
    ''' </summary>
    Friend WithEvents TimerCheckCLOPD As System.Windows.Forms.Timer
    Friend WithEvents btnPreferencias As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This combo box lives in a tool strip, so it is a ToolStripComboBox item rather than a full
    ''' Control.
    ''' </summary>
    Friend WithEvents cbEquipos As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents labelInfo1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labelInfo3 As System.Windows.Forms.LinkLabel
    Friend WithEvents labelInfo2 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnVerInformes As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnAplicarAplicaciones As System.Windows.Forms.Button
    Friend WithEvents labelEquipo As System.Windows.Forms.ToolStripLabel

    Friend WithEvents DescargasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DToolStripMenuItem As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TodasLasAnterioresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Two separate ToolTip components, this one and balloonControl, let each keep its own settings
    ''' such as balloon style and delays.
    ''' </summary>
    Friend WithEvents toolTipControl As System.Windows.Forms.ToolTip
    Friend WithEvents linkRutaCarpeta As System.Windows.Forms.LinkLabel
    Friend WithEvents btnAplicarFicheros As System.Windows.Forms.Button
    Friend WithEvents linkEstablecerFiltros As System.Windows.Forms.LinkLabel
    Friend WithEvents linkAplicacionesIgnoradas As System.Windows.Forms.LinkLabel
    Friend WithEvents balloonControl As System.Windows.Forms.ToolTip
    Friend WithEvents EscribirManualmenteLaRutaDeLaCarpetaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents pbUsuarios As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A ContextMenuStrip appears only where a control's ContextMenuStrip property refers to it or
    ''' where code shows it.
    ''' </summary>
    Friend WithEvents ContextMenuStripPathClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopiarRutaEnElPortapapelesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This ListView's columns are defined by ColumnHeader1, declared further down.
    ''' </summary>
    Friend WithEvents lvWebsRestringidas As System.Windows.Forms.ListView
    Friend WithEvents cbImpedirWebs As System.Windows.Forms.CheckBox
    Friend WithEvents cbMonitorizarInternet As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbAñadirPaginaRestringida As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbEliminarPaginaRestringida As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelInternet As System.Windows.Forms.Panel
    Friend WithEvents btnAplicarInternet As System.Windows.Forms.Button
    Friend WithEvents labelLiteFicheros As System.Windows.Forms.Label
    Friend WithEvents labelLiteInternet As System.Windows.Forms.Label
    ''' <summary>
    ''' This is the only ColumnHeader field declared here.
    ''' </summary>
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UnidadesUSBToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtUnidadesUSB As System.Windows.Forms.Label
    Friend WithEvents txtFiltrosTip As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' This field is the final designer control; new designer controls are declared in this region
    ''' alongside the others.
    ''' </summary>
    Friend WithEvents cbBloquearUSB As System.Windows.Forms.CheckBox

#End Region


End Class
