' A form that lists machines, lets the user check which ones receive an export of the source
' machine's settings, and runs that export on a background thread. The form passes itself to
' listaEquiposBrain as the exportProgress receiver. The brain then reports each step through
' stepPerformed, which moves the update onto the UI thread with Invoke. Once an export starts, the
' export button also works as a cancel button.
Imports System.Threading

Public Class listaEquipos
    Implements listaEquiposBrain.exportProgress

    Public Property brain As listaEquiposBrain
    Public Property exportaAplicaciones As Boolean
    Public Property exportaFicheros As Boolean
    Public Property exportaInternet As Boolean
    Public Property selectedPC As String

    Sub New(ByVal _equipoOrigen As String, ByVal _exportaAplicaciones As Boolean, _
            ByVal _exportaFicheros As Boolean, ByVal _exportaInternet As Boolean)
        InitializeComponent()
        Me.exportaAplicaciones = _exportaAplicaciones
        Me.exportaFicheros = _exportaFicheros
        Me.exportaInternet = _exportaInternet
        Me.selectedPC = _equipoOrigen
        ' Me is passed as the progress receiver so the brain can call stepPerformed from the
        ' worker thread.
        Me.brain = New listaEquiposBrain(Me.selectedPC, Me)
    End Sub

    'INICIALIZACION DEL FORMULARIO
    Private Sub listaEquipos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each equipo As String In Me.brain.listaEquipos
            Me.lvEquipos.Items.Add(equipo)
        Next
    End Sub

    ''' <summary>
    ''' True when at least one machine is checked. This value decides whether the export button is
    ''' enabled.
    ''' </summary>
    Private Function verifyCanImportSomething() As Boolean
        If Me.lvEquipos.CheckedItems.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    Private Sub lvEquipos_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvEquipos.SelectedIndexChanged
        Me.btnExportar.Enabled = Me.verifyCanImportSomething()
    End Sub

#Region "EXPORTACION"
    Public Property threadPool As New List(Of Thread)

    Private Sub btnExportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportar.Click
        ' While an export runs the button reads "Cancelar". Clicking it again aborts every thread
        ' that was started and closes the form.
        If Me.btnExportar.Text = "Cancelar" Then
            For Each thrd As Thread In Me.threadPool
                thrd.Abort()
            Next
            Me.Close()
            Exit Sub
        End If
        Me.progressBar.Visible = True
        Me.lvEquipos.Enabled = False
        Me.cbselectall.Enabled = False
        Me.btnExportar.Text = "Cancelar"

        ' The checked names are copied into a plain list on the UI thread, so the worker never
        ' reads the control.
        Dim targetPCs As New List(Of String)
        For Each targetPC As String In Me.lvEquipos.CheckedItems
            targetPCs.Add(targetPC)

        Next
        Dim exportThread As New Thread(AddressOf Me.iniciarExportacion)
        Me.threadPool.Add(exportThread)
        exportThread.Start(targetPCs)
    End Sub


    ''' <summary>
    ''' Runs on the worker thread. On success it shows the resource message and closes the form
    ''' through Invoke. A False result leaves the form open.
    ''' </summary>
    Private Sub iniciarExportacion(ByVal selectedPCs As Object)
        If Me.brain.exportarConfiguracion2(CType(selectedPCs, List(Of String)), Me.exportaAplicaciones, _
                          Me.exportaFicheros, Me.exportaInternet) = True Then
            Dim msg As String = My.Resources.defaults.preferences_export3
            MessageBox.Show(msg)
            If (Me.InvokeRequired) Then
                Dim cd As closeformCallBack = New closeformCallBack(AddressOf closeform)
                Me.Invoke(cd)
            End If
        End If
    End Sub
#End Region

    Private Sub cbselectall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbselectall.CheckedChanged
        For i As Integer = 0 To Me.lvEquipos.Items.Count - 1
            Me.lvEquipos.SetItemChecked(i, Me.cbselectall.Checked)
        Next
        Me.btnExportar.Enabled = Me.verifyCanImportSomething()
    End Sub

    'FUNCIONES NECESARIAS PARA LA INTERACCION CON EL HILO EN QUE SE EJECUTA LA EXPORTACION. (DE TIPO INVOCAR (INVOKE))
    Delegate Sub progressCallBack(ByVal pvalue As Integer)
    Delegate Sub closeformCallBack()

    Public Sub stepPerformed(ByVal stepNum As Integer, ByVal stepTotal As Integer) Implements listaEquiposBrain.exportProgress.stepPerformed
        If (Me.InvokeRequired) Then
            Dim d As progressCallBack = New progressCallBack(AddressOf progress)
            ' The division is floating-point and CInt rounds to the nearest even number, so step 3
            ' of 8 gives 37.5 and then 38. A stepTotal of zero gives a non-finite value and CInt
            ' throws.
            Me.Invoke(d, New Object() {CInt(stepNum / stepTotal * 100)})
        End If
    End Sub

    Private Sub progress(ByVal pvalue As Integer)
        progressBar.Value = pvalue
    End Sub

    Private Sub closeform()
        Me.Close()
    End Sub
End Class
