Imports LicenciasNet.net.solvonia.licencias

Public Class frmRegistroEN

#Region "Objetos"

    Public Interface frmRegistroENDelegate
        Sub didFinishRegistration(ByVal sender As frmRegistroEN, ByVal correoElectronico As String, ByVal pmodule As Integer, ByVal codigoRegistro As String, ByVal codigoLicenciaQueDamosNosotros As String)
        Sub registerProductClick(ByVal sender As frmRegistroEN)
    End Interface
    Public Property delegateObj As frmRegistroENDelegate

    Public Enum versionValue
        std
        enNormal
        enLite
    End Enum
    Public Property version As versionValue

#End Region

    Private Licencias As Hashtable

    Public Sub New(ByVal delegateObject As frmRegistroENDelegate, ByVal version As versionValue)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.delegateObj = delegateObject
        Me.version = version
    End Sub

    Public Sub New(ByVal delegateObject As frmRegistroENDelegate, ByVal correo As String, ByVal version As versionValue)
        Me.New(delegateObject, version)
        Me.txtCorreo.Text = correo
    End Sub

    Private Sub frmRegistroEN_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The same administrator check and licence table as the Spanish form.
        Using es As New frmRegistro(Nothing)
            If Not es.EsAdministrador Then MsgBox("Administrator rights are needed to install the licence. Log on with an administrator account.") : Me.Close()
            es.llenarLicencias()
            Me.Licencias = es.Licencias
        End Using
    End Sub

    Private Sub btnRegistrar_Click(sender As Object, e As EventArgs) Handles btnRegistrar.Click
        If btnRegistrar.Text = "Close" Then
            Me.Close()
            Exit Sub
        End If

        If txtCodigo.Text.Length <> 19 Then
            Me.lblInfo.Text = "Incorrect code"
            Exit Sub
        End If

        Dim resultado = (New registro).RegistrarEN(txtCorreo.Text, txtCodigo.Text, System.Environment.MachineName)
        If HayErrores(resultado) Then Exit Sub

        Dim lic As Licencia = Licencias(resultado.Trim)
        If lic Is Nothing Then Me.lblInfo.Text = "Please update the registration program" : Exit Sub

        Dim codigoRegistro = (New winseeday.Ampa).GetSerial("solvirio")
        delegateObj.didFinishRegistration(Me, txtCorreo.Text, lic.Modulo, codigoRegistro, txtCodigo.Text)

        Me.lblInfo.Text = "Product registered"
        Me.btnRegistrar.Text = "Close"
    End Sub

    Private Function HayErrores(ByVal errorX As String) As Boolean
        HayErrores = True
        Select Case errorX
            Case "ER0012"
                Me.lblInfo.Text = "Incorrect code - Error 12"
            Case "ER0011"
                Me.lblInfo.Text = "The code is already in use - Error 11"
            Case "ER0002"
                Me.lblInfo.Text = "The code has no valid format - Error 2"
            Case Else
                HayErrores = errorX.StartsWith("ER00")
                If HayErrores Then Me.lblInfo.Text = "The licence server refused the registration - " & errorX
        End Select
    End Function

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        delegateObj.registerProductClick(Me)
    End Sub
End Class
