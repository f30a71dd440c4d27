' Encrypts a list of files one after another in a progress window and deletes each original once
' its encrypted copy exists. The caller fills aencriptar and passes the password and a
' close-at-end flag to the constructor. On load the form checks for the secure folder, and when
' shown it walks the list through encriptar, which hands each file to the Crypto object. Crypto's
' progress and completion events drive progressBarTick, which updates both bars and passes the
' cancel flag back. Closing the window always goes through a confirmation, and cancelar resets the
' shared counters under semInt before closing for good.
Imports System.IO
Imports System.Threading
Imports System.Runtime.InteropServices
Imports etencrypt_USB.cryptoLib

Public Class frmCifrar

    ''' <summary>
    ''' Paths to encrypt, filled by the caller before the form is shown; its Count is the total
    ''' shown in the label and the overall bar.
    ''' </summary>
    Public aencriptar As New List(Of String)
    Dim pwd As String = ""
    Dim online As Boolean = False
    Dim algoritmo As String = "CAST5"
    ''' <summary>
    ''' Held while done and aencriptar are reset, both at completion in progressBarTick and in
    ''' cancelar.
    ''' </summary>
    Dim semInt As New Semaphore(1, 1)
    Dim sem As New Semaphore(1, 1)
    Dim queued As Long = 0
    ''' <summary>
    ''' Incremented in cifrar_Shown after each encriptar returns, so during a file's progress events
    ''' it counts only the files before it.
    ''' </summary>
    Dim done As Long = 0
    Dim errors As Long = 0
    Dim hayError = False
    ''' <summary>
    ''' One text block per failed file, shown by logErrores from the link label.
    ''' </summary>
    Dim log As String = ""
    Dim provider As System.Security.Cryptography.SymmetricAlgorithm

    ''' <summary>
    ''' When true, cifrar_Shown closes the form once the list has been processed.
    ''' </summary>
    Dim closeend As Boolean
    Public Sub New(ByVal closeAtEnd As Boolean, ByVal password As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        closeend = closeAtEnd
        pwd = password
    End Sub
    Private WithEvents _crypto As New Crypto
    Dim _cancel As Boolean
    Dim files As List(Of String)
    Dim watchfolders As List(Of FileSystemWatcher)
    Dim Activado As Boolean = True
    Private Sub _crypto_CryptoStatus(sender As Object, e As CryptoEventArgs) Handles _crypto.CryptoProgress, _crypto.CryptoCompleted
        progressBarTick(e)
    End Sub
    Delegate Sub AddItemCallBack(ByVal e As CryptoEventArgs)
    Private Sub progressBarTick(e As CryptoEventArgs)
        ' Maximum is set before Value so the new value stays in range. The byte counts are
        ' scaled down so that they fit in Int32.
        Dim escala As Long = e.BytesTotal \ Integer.MaxValue + 1
        pgbProgress.Maximum = Convert.ToInt32(e.BytesTotal \ escala)
        pgbProgress.Value = Convert.ToInt32(e.BytesDone \ escala)

        If done <> 0 Then
            lblQueue.Text = "Cifrados: " & done.ToString & " de " & aencriptar.Count.ToString
        End If

        pgbProgressTotal.Maximum = aencriptar.Count
        pgbProgressTotal.Value = done

        ' Once cancelar has set _cancel, the flag goes back to the crypto object through the event
        ' args on the next event.
        If _cancel Then e.Cancel = _cancel

        ' Completion needs every queued file counted and the current file's bar full; then the
        ' button becomes "Cerrar" and the counters are reset.
        If done >= aencriptar.Count.ToString And pgbProgress.Value = pgbProgress.Maximum Then
            btnAction.Text = "Cerrar"
            semInt.WaitOne()
            done = 0
            aencriptar.Clear()
            pgbProgressTotal.Value = pgbProgressTotal.Maximum
            pgbProgressTotal.Update()
            pgbProgress.Maximum = 100
            pgbProgress.Value = 100
            pgbProgress.Update()
            lblQueue.Text = "Cifrado finalizado"
            semInt.Release(1)
        Else
            btnAction.Text = "Cancelar"
        End If
        ' Pumps pending window messages so the bars repaint and the button can be clicked while
        ' the Shown handler's loop keeps the UI thread busy.
        Application.DoEvents()
    End Sub

    Private Sub frmCifrar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        comprobaciones()
    End Sub
    Private Sub comprobaciones()
        ' The secure folder is the one beside the program (the stick's root). Without it the
        ' whole process is killed.
        If Not Directory.Exists(IO.Path.Combine(My.Application.Info.DirectoryPath, "carpeta segura")) Then
            MessageBox.Show("No se ha encontrado ninguna carpeta con el nombre 'Carpeta Segura'.")
            Process.GetCurrentProcess.Kill()
        End If
    End Sub
    ''' <summary>
    ''' The extension and "~" checks are case-sensitive and look at the whole path, so
    ''' "E:\PROGRA~1\a.docx" is skipped but "a.CRYX" is not.
    ''' </summary>
    Private Function debeIgnorarse(ByVal e As String) As Boolean
        If esCarpeta(e) Then
            'Si es carpeta, ignorar.
            Return True
        End If
        If Not File.Exists(e) Then
            'Si no existe, ignorar
            Return True
        End If
        If (File.GetAttributes(e) And FileAttributes.Hidden) = FileAttributes.Hidden Then
            'Si es archivo oculto, ignorar.
            Return True
        End If
        If e.EndsWith(".htm") Then Return True 'Archivos htm que se crean de manera automática por ejemplo con el SIP.
        If e.EndsWith(".cryx") Or e.Contains("~") Or e.EndsWith(".tmp") Then
            'No cifrar archivos temporales
            Return True
        End If
        Return False
    End Function
    Private Sub encriptar(ByVal e As String)
        Try
            ' Swaps the last extension for ".cryx", so "E:\docs\report.docx" becomes
            ' "E:\docs\report.cryx"; a name without extension gets ".cryx" added.
            Dim tempcrxypath = Path.ChangeExtension(e, ".cryx")
            _crypto.EncryptFile(e, tempcrxypath, pwd, False)
            ' The original is removed only when both files exist, so a call that throws or writes
            ' nothing leaves the source in place.
            If File.Exists(tempcrxypath) And File.Exists(e) Then
                File.Delete(e)
            End If
        Catch ex As Exception
            hayError = True
            log = log + e + vbNewLine + ex.Message + vbNewLine + vbNewLine + "_______________________________" + vbNewLine
            ' Errors do not stop the loop; they are logged and the error panel is revealed so the
            ' log can be opened.
            panelErrores.Visible = True
        Finally

        End Try
    End Sub
    Private Function esCarpeta(path As String) As Boolean
        Return Directory.Exists(path)
    End Function
    Private Sub btnAction_Click(sender As Object, e As EventArgs) Handles btnAction.Click
        AskCancelEncryption()
    End Sub
    ''' <summary>
    ''' Also the normal close path once the button reads "Cerrar".
    ''' </summary>
    Private Sub cancelar()
        'Se ha pedido cancelar la encriptación
        _cancel = True
        semInt.WaitOne()
        Dim msg = "Operación cancelada. Cifrados: " + done.ToString() & " de " + aencriptar.Count.ToString()
        aencriptar.Clear()
        done = 0
        aencriptar.Clear()
        semInt.Release(1)
        showform(False)
    End Sub

    Delegate Sub showHideForm(show As Boolean)
    Private Sub showFormFromThread(show As Boolean)
        If Me.InvokeRequired Then
            Dim d As New showHideForm(AddressOf showform)
            Me.Invoke(d, New Object() {show})
        End If
    End Sub
    Private Sub showform(show As Boolean)
        If show Then
            lblQueue.Text = "Cifrando"
            pgbProgressTotal.Value = 0
            pgbProgress.Value = 0
            Me.Opacity = 100
            Me.Show()
        Else
            ' Set before Close so FormClosing lets this close through instead of asking again.
            Me.closeDefinitely = True
            Me.Close()
        End If
    End Sub
    Public Shared count As Integer = 0
    Dim _closeDefinitely As Boolean

    Public Property closeDefinitely As Boolean
        Get
            Return _closeDefinitely
        End Get
        Set(value As Boolean)
            _closeDefinitely = value
        End Set
    End Property

    Private Sub frmCifrar_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close not started by showform(False) is cancelled and turned into the confirmation
        ' flow.
        If Not Me.closeDefinitely Then
            e.Cancel = True
            AskCancelEncryption()
        End If
    End Sub

    Private Sub AskCancelEncryption()
        If btnAction.Text = "Cerrar" Then
            cancelar()
        Else
            ' Only an explicit No keeps the encryption running.
            If MessageBox.Show("Si cierras la ventana el cifrado de archivos se detendrá, por lo que algunos archivos podrían quedar sin cifrar. ¿Estás seguro de querer cerrar?", "Cancelar cifrado", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) <> Windows.Forms.DialogResult.No Then
                cancelar()
            End If
        End If
    End Sub

    Private Sub cifrar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            ' Each file counts as done whether or not encriptar recorded an error.
            For Each f As String In aencriptar
                encriptar(f)
                done = done + 1
            Next

            lblQueue.Text = "Cifrados: " & done.ToString & " de " & aencriptar.Count.ToString
            btnAction.Text = "Cerrar"
            pgbProgressTotal.Value = pgbProgressTotal.Maximum
            pgbProgress.Value = pgbProgress.Maximum
            ' This Close goes through FormClosing; since the button reads "Cerrar",
            ' AskCancelEncryption calls cancelar, which closes the form for good.
            If closeend Then Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim fmr As New logErrores(log)
        fmr.Show()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
End Class
