' Holds the designer-side half of a report form: a constructor, a disposal routine, and WithEvents
' control fields for two filter panels plus a few private fields. One panel pairs checkboxes with
' text boxes and a from/to date picker pair for internet-log criteria. The other does the same for
' encryption records and sits beside a list view, a status label and query and Excel-export
' toolbar buttons. The class also implements the alert view form's delegate interface.
Imports DevComponents.DotNetBar
Imports System.IO.Compression
Imports System.ServiceProcess
Imports solvirio.DAL
Imports solvirio.auxClasses
Imports System.Data.SqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Security.AccessControl
Imports System.DirectoryServices.AccountManagement

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class oldInformes
    Inherits System.Windows.Forms.Form
    Implements alertViewForm.alertViewFormDelegate

    ''' <summary>
    ''' The only step is InitializeComponent, so any setup added here should come after that call,
    ''' because the control fields it uses are Nothing until they are assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure MyBase.Dispose still runs even if disposing the component
        ' container throws, so the base form's own resources are released.
        Try
            ' Components are released only on an explicit Dispose, where disposing is True; during
            ' finalization other managed objects must not be touched. A container that is Nothing
            ' is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Internet filters come as checkbox/textbox pairs sharing a suffix (Usuario, Ip, Pagina, Host,
    ''' Referer), plus a Fecha checkbox governing the Desde/Hasta pickers.
    ''' </summary>
    Friend WithEvents internetTbEquipo As System.Windows.Forms.TextBox
    Friend WithEvents internetCbUsuario As System.Windows.Forms.CheckBox
    Friend WithEvents internetTbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents internetCbIp As System.Windows.Forms.CheckBox
    Friend WithEvents internetTbIp As System.Windows.Forms.TextBox
    Friend WithEvents internetTbPagina As System.Windows.Forms.TextBox
    Friend WithEvents internetCbHost As System.Windows.Forms.CheckBox
    Friend WithEvents internetCbPagina As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents internetTbHost As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents internetCbFecha As System.Windows.Forms.CheckBox
    Friend WithEvents internetCbReferer As System.Windows.Forms.CheckBox
    Friend WithEvents internetDtHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents internetTbReferer As System.Windows.Forms.TextBox
    Friend WithEvents internetDtDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The encryption results list has four column headers, and the ToolStrip buttons act on it.
    ''' </summary>
    Friend WithEvents lvCifrados As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader20 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader21 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader22 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader24 As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatusStrip4 As System.Windows.Forms.StatusStrip
    Friend WithEvents labelNumEncryptions As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents cifradosConsultar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cifradosExportarExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Encryption filters follow the same pairing (Usuario, Fichero, Equipo), with CifradosCbFecha
    ''' over the Desde/Hasta pickers.
    ''' </summary>
    Friend WithEvents cifradosTbUsuario As System.Windows.Forms.TextBox
    Friend WithEvents CifradosCbFichero As System.Windows.Forms.CheckBox
    Friend WithEvents CifradosCbUsuario As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cifradosTbFichero As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CifradosCbFecha As System.Windows.Forms.CheckBox
    Friend WithEvents CifradosCbEquipo As System.Windows.Forms.CheckBox
    Friend WithEvents cifradosDtHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents cifradosTbEquipo As System.Windows.Forms.TextBox
    Friend WithEvents cifradosDtDesde As System.Windows.Forms.DateTimePicker

#Region "fields"

    ''' <summary>
    ''' Form-level state shared across handlers: a string list, a ListViewItem array with an integer
    ''' index, and an alert form reference, all Nothing or zero until assigned.
    ''' </summary>
    Dim _listOfIgnored As List(Of String)
    Dim myCache As ListViewItem()
    Dim firstItem As Integer
    Dim alertInformeAplicaciones As alertViewForm
#End Region
End Class
