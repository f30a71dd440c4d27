' Partial Windows Forms class that declares the form's designer-managed controls and a few private
' state fields, and implements alertViewForm.alertViewFormDelegate so this form can be handed to
' an alertViewForm as its callback target. The WithEvents control fields let Handles clauses in
' the rest of the class bind event handlers to these controls. Cleanup runs through the Dispose
' override, which releases the designer's component container before base disposal.
Option Strict On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class informes
    Inherits System.Windows.Forms.Form
    Implements alertViewForm.alertViewFormDelegate

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally keeps base disposal running even when releasing the components throws, so
        ' the form's own handle and resources are still freed.
        Try
            ' The components container is only disposed on an explicit Dispose call (disposing
            ' True), and only when the designer created one; a finalizer-driven call skips managed
            ' objects.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal must run last, after the owned components are released, and on both
            ' explicit and finalizer paths.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents means assigning a new instance to the field moves any
    ''' Handles-bound event handlers to that instance automatically.
    ''' </summary>
    Friend WithEvents ficherosCbProgramaUsado As System.Windows.Forms.CheckBox
    Friend WithEvents ficherosTbProgramaUsado As System.Windows.Forms.TextBox
    Friend WithEvents ficherosCbEquipoAccedido As System.Windows.Forms.CheckBox
    Friend WithEvents ficherosTbEquipoAccedido As System.Windows.Forms.TextBox
    Friend WithEvents ficherosCbUsuario As System.Windows.Forms.CheckBox
    Friend WithEvents internetCbEquipo As System.Windows.Forms.CheckBox
    Friend WithEvents internetCbUsuario As System.Windows.Forms.CheckBox
    Friend WithEvents internetCbIp As System.Windows.Forms.CheckBox
    Friend WithEvents internetTbIp As System.Windows.Forms.TextBox
    Friend WithEvents labelNumAplicaciones As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelNumFicheros As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents labelNumWebs As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents InternetContextMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AbrirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopiarDirecciónEnElPortapapelesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RestringirEnEquipoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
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
    Friend WithEvents CifradosCbFichero As System.Windows.Forms.CheckBox
    Friend WithEvents CifradosCbUsuario As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cifradosTbFichero As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CifradosCbFecha As System.Windows.Forms.CheckBox
    Friend WithEvents CifradosCbEquipo As System.Windows.Forms.CheckBox
    Friend WithEvents cifradosDtHasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents cifradosDtDesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents lnkInformes As System.Windows.Forms.LinkLabel
    Friend WithEvents btnProgramarEnvio As System.Windows.Forms.Button
    Friend WithEvents aplicacionesGrafica As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents PieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BarsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents internetGrafica As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The computer and user filters are ComboBoxes on every report, while the program, accessed
    ''' computer, IP and file filters are plain TextBoxes.
    ''' </summary>
    Friend WithEvents txtInfEquipo As System.Windows.Forms.ComboBox
    Friend WithEvents ficherostbequipo As System.Windows.Forms.ComboBox
    Friend WithEvents internetTbEquipo As System.Windows.Forms.ComboBox
    Friend WithEvents cifradosTbEquipo As System.Windows.Forms.ComboBox
    Friend WithEvents txtInfUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents ficherosTbUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents internetTbUsuario As System.Windows.Forms.ComboBox
    Friend WithEvents cifradosTbUsuario As System.Windows.Forms.ComboBox


#Region "Private attributes"

    ''' <summary>
    ''' Defaults to False until set, so any language-dependent text falls back to the non-Spanish
    ''' branch unless it is assigned first.
    ''' </summary>
    Private _languageIsSpanish As Boolean

    ''' <summary>
    ''' Starts as Nothing; code reading it must assign or check it before calling list members.
    ''' </summary>
    Private _listOfIgnored As List(Of String)

    ''' <summary>
    ''' Array of prepared ListViewItem objects, Nothing until allocated, declared next to firstItem.
    ''' </summary>
    Private myCache() As ListViewItem
    ''' <summary>
    ''' Integer defaulting to 0 until assigned.
    ''' </summary>
    Private firstItem As Integer

    ''' <summary>
    ''' Holds the row data for the internet entry last selected, typed by the data layer's
    ''' urlStruct.
    ''' </summary>
    Private _selectedInternetRow As DAL.urlStruct

    ''' <summary>
    ''' Reference to an alert form for the applications report; because this form implements
    ''' alertViewFormDelegate, it can pass itself to that alert form as the receiver of its
    ''' callbacks.
    ''' </summary>
    Private alertInformeAplicaciones As alertViewForm

#End Region

End Class
