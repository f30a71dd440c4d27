' Decrypts a list of encrypted files into a destination folder, rebuilding each file's subfolder
' relative to an original root. When the form is shown, its Shown handler works through the list
' on the UI thread and calls desencriptar for each file. That method asks the cryptoLib object to
' decrypt the file and can delete the source afterward, while progress events from that object
' drive the two bars through progressBarTick. A failure is added to a text log, reveals an error
' panel and can stop the run through the shared _cancel flag. Closing goes through FormClosing,
' AskCancelEncryption and cancelar, and closeDefinitely lets the final Close through.
Imports System.Threading
Imports System.Security.Cryptography
Imports System.IO
Public Class frmDescifrar
    ''' <summary>
    ''' The caller fills this with the paths of the encrypted files before the form is shown, and
    ''' the Shown handler walks it in order.
    ''' </summary>
    Public aencriptar As New List(Of String)
    Dim pwd As String = ""
    Dim online As Boolean = False
    Dim algoritmo As String = "CAST5"
    ''' <summary>
    ''' semInt is held while done and aencriptar are reset in progressBarTick and cancelar.
    ''' </summary>
    Dim semInt As New Semaphore(1, 1)
    Dim sem As New Semaphore(1, 1)
    Public Shared count As Integer = 0
    'Declaration of delegate
    Public Delegate Sub AddItemCallBack(e As CryptoEventArgs)

    Public destDirectory As String = ""
    Dim folder As String = ""
    Dim queued As Long = 0
    Dim done As Long = 0
    Dim errors As Long = 0
    Dim deleteOriginals As Boolean = True
    ''' <summary>
    ''' Set to True on any decryption failure and never set back.
    ''' </summary>
    Public hayError As Object = False
    Public log As String = ""
    ''' <summary>
    ''' Holds the closeAtEnd argument, which is read once after the whole queue has been processed.
    ''' </summary>
    Dim closeEnd As Object
    ''' <summary>
    ''' originalRootDirectory is the prefix stripped from each encrypted file's folder, so the
    ''' remaining relative path is rebuilt under destinationDirectory.
    ''' </summary>
    Public Sub New(ByVal destinationDirectory As String, ByVal originalRootDirectory As String, ByVal pdeleteOriginals As Boolean, ByVal password As String, Optional ByVal closeAtEnd As Boolean = False)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        Me.destDirectory = destinationDirectory
        Me.folder = originalRootDirectory
        Me.deleteOriginals = pdeleteOriginals
        Me.closeEnd = closeAtEnd
        Me.pwd = password
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub


    ''' <summary>
    ''' WithEvents lets the Handles clause below hook both the progress and the completion events of
    ''' this object.
    ''' </summary>
    Private WithEvents _crypto As New cryptoLib.Crypto
    ''' <summary>
    ''' Set by cancelar or when the user answers No after a failure. The Shown loop reads it, and
    ''' progressBarTick copies it into e.Cancel so the running decryption can also stop.
    ''' </summary>
    Private _cancel As Boolean
    Private enc As Thread
    Private files As List(Of String)
    Private watchfolders As List(Of IO.FileSystemWatcher)

    Private Activado As Boolean = True

    ''' <summary>
    ''' Handles CryptoStatus events from the encryption libray.
    ''' </summary>
    Private Sub _crypto_CryptoStatus(ByVal sender As Object, ByVal e As CryptoEventArgs) Handles _crypto.CryptoCompleted, _crypto.CryptoProgress
        progressBarTick(e)

    End Sub

    Private Sub progressBarTick(e As CryptoEventArgs)
        ' The byte counts are scaled down so that they fit in Int32.
        Dim escala As Long = e.BytesTotal \ Integer.MaxValue + 1
        pgbProgress.Maximum = Convert.ToInt32(e.BytesTotal \ escala)
        pgbProgress.Value = Convert.ToInt32(e.BytesDone \ escala)

        ' The text changes only after at least one file has finished, because done is incremented
        ' after each file returns.
        If done <> 0 Then
            lblQueue.Text = "Descifrados: " & done.ToString() & " de " & aencriptar.Count.ToString()
        End If
        pgbProgressTotal.Maximum = aencriptar.Count
        pgbProgressTotal.Value = done
        If _cancel Then
            e.Cancel = _cancel
        End If

        ' The count's string is converted back to a number here, so this is a numeric test of
        ' whether every queued file has been counted.
        If done >= aencriptar.Count.ToString Then
            btnAction.Text = "Cerrar"

            semInt.WaitOne()
            done = 0
            aencriptar.Clear()
            pgbProgressTotal.Value = pgbProgressTotal.Maximum
            pgbProgressTotal.Update()
            pgbProgress.Maximum = 100
            pgbProgress.Value = 100
            pgbProgress.Update()
            lblQueue.Text = "Desifrado finalizado"
            semInt.Release()
        Else
            btnAction.Text = "Cancelar"
        End If

        ' Decryption runs on the UI thread inside the Shown handler, so pumping messages here is
        ' what repaints the bars and lets a click on the button get handled mid-run.
        Application.DoEvents()

    End Sub


    Private Sub frmDescifrar_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        comprobaciones()
    End Sub
    Private Sub comprobaciones()
        ' Checks the secure folder beside the program (the stick's root).
        ' If it is missing, the process is killed right after the message, and nothing later in
        ' this form runs.
        If Not IO.Directory.Exists(IO.Path.Combine(My.Application.Info.DirectoryPath, "carpeta segura")) Then
            MessageBox.Show("No se ha encontrado ninguna carpeta con el nombre 'Carpeta Segura'.")
            Process.GetCurrentProcess.Kill()
        End If
    End Sub


    Private Sub desencriptar(e As String)
        Dim salida As String = ""
        Try

            Dim filename As String
            Dim carpeta As String
            ' Every occurrence of ".cryx" in the name is removed, not only a trailing one.
            filename = Path.GetFileName(e).Replace(".cryx", "")
            Try
                ' With folder "C:\x", the parent "C:\x\docs" gives "\docs". With an empty
                ' folder, this throws, and the fallback subfolder is used.
                carpeta = Path.GetDirectoryName(e).Replace(folder, "")
            Catch ex As Exception
                carpeta = "descifrados"
            End Try

                If Not Directory.Exists(destDirectory & "\" & carpeta & "\") Then
                    Directory.CreateDirectory(destDirectory & "\" & carpeta & "\")
                End If
            Dim ext As String
            ' An existing file with the output name is removed first, so the decrypted output
            ' never collides with an earlier result.
            If IO.File.Exists(destDirectory & "\" & carpeta & "\" & filename) Then
                File.Delete(destDirectory & "\" & carpeta & "\" & filename)
            End If
            salida = destDirectory & "\" & carpeta & "\" & filename
            ' The returned text is treated as the extension that the output gains. It is used only
            ' for the existence check before the source is deleted.
            ext = "." & _crypto.DecryptFile(e, salida, Me.pwd)

            If deleteOriginals Then
                ' The encrypted file is deleted only when the output, with the returned
                ' extension appended, exists in the destination folder.
                If IO.File.Exists(salida & ext) And IO.File.Exists(e) Then
                    IO.File.Delete(e)
                End If
            End If
        Catch ex As Exception
            hayError = True
            ' Each failure adds the file path, the exception message and a separator line. The
            ' link label then shows this text.
            Me.log &= e & vbNewLine & ex.Message & vbNewLine & vbNewLine & "_______________________________" & vbNewLine


            Me.panelErrores.Visible = True

            'eliminamos el archivo que no se descifró:
            Try
                ' Any partial output is removed, but only under the name without the returned
                ' extension.
                If IO.File.Exists(salida) Then
                    IO.File.Delete(salida)
                End If
            Catch ex2 As Exception
            End Try
            ' With a single file queued there is nothing left to continue, so no question is
            ' asked.
            If aencriptar.Count > 1 Then
                If MessageBox.Show("La contraseña del archivo: " & vbNewLine & e & vbNewLine & "es incorrecta. ¿Desea continuar el descifrado de los demás archivos?", "Contraseña incorrecta", MessageBoxButtons.YesNo, MessageBoxIcon.None) = DialogResult.No Then
                    _cancel = True
                End If
            End If
        Finally
        End Try

    End Sub

    Private Function esCarpeta(ByVal path As String) As Boolean
        Return Directory.Exists(path)
    End Function

    Private Sub btnAction_Click(sender As Object, e As EventArgs) Handles btnAction.Click
        AskCancelEncryption()

    End Sub
    ''' <summary>
    ''' Clears the queue and counters, then closes through showform(False), which sets
    ''' closeDefinitely so FormClosing lets the close proceed.
    ''' </summary>
    Private Sub cancelar()
        Me._cancel = True
        semInt.WaitOne()
        Dim msgfinal As String = "Operación cancelada. " & vbNewLine & _
                                    "Cifrados: " & done.ToString & " de " & aencriptar.Count.ToString()
        aencriptar.Clear()
        done = 0
        aencriptar.Clear()
        semInt.Release()
        showform(False)

        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf Me.Close))
        End If

    End Sub
    Public Delegate Sub showHideForm(show As Boolean)
    ''' <summary>
    ''' Marshals showform onto the UI thread. Called on the UI thread, it does nothing.
    ''' </summary>
    Private Sub showFormFromThread(show As Boolean)
        If Me.InvokeRequired Then
            Dim delegado As New showHideForm(AddressOf showform)

            Me.Invoke(delegado, {show})
        End If
    End Sub
    Private Sub showform(show As Boolean)
        If show Then
                lblQueue.Text = "Descifrando"
                pgbProgressTotal.Value = 0
                pgbProgress.Value = 0
                Me.Opacity = 100
                Me.Show()

            Else
            ' The flag must be set before Close, or FormClosing would cancel the close and ask
            ' again.
            Me.closeDefinitely = True
            Me.Close()

        End If

    End Sub
    Public Property closeDefinitely As Boolean = False

    ''' <summary>
    ''' Any close not flagged is cancelled and routed to AskCancelEncryption. That route ends in
    ''' cancelar, which closes again with the flag set.
    ''' </summary>
    Private Sub frmDescifrar_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not closeDefinitely Then
            e.Cancel = True
            AskCancelEncryption()
        End If

    End Sub
    ''' <summary>
    ''' When the button reads "Cerrar", the run is over and the form closes without asking.
    ''' Otherwise any answer except No cancels and closes.
    ''' </summary>
    Private Sub AskCancelEncryption()
        'pedimos confirmación si queremos cerrar
        If btnAction.Text = "Cerrar" Then
            cancelar()
        Else
            If Not MessageBox.Show("Si cierras la ventana el descifrado de archivos se detendrá, por lo que algunos archivos podrían quedar cifrados. ¿Estás seguro de querer cerrar?", "Cancelar descifrado", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
                cancelar()
            End If

        End If
    End Sub
    ''' <summary>
    ''' The whole queue is processed synchronously here. A cancelled file is not counted, and a
    ''' failed one is, because desencriptar handles its own exceptions.
    ''' </summary>
    Private Sub cifrar_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        For Each afile As String In aencriptar
            desencriptar(afile)
            If _cancel Then
                Exit For
            End If
            done += 1
        Next
        lblQueue.Text = "Descifrados: " & done.ToString() & " de " & aencriptar.Count.ToString()
        btnAction.Text = "Cerrar"
            pgbProgressTotal.Value = pgbProgressTotal.Maximum
            pgbProgress.Value = pgbProgress.Maximum

        If closeEnd Then
            ' This close passes through FormClosing. Because the button already reads "Cerrar", it
            ' goes straight to cancelar without asking the user.
            Me.Close()
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Opens a separate window with the accumulated error text.
        Dim ventanaLog As New logErrores(Me.log)
        ventanaLog.Show()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click

    End Sub
End Class
