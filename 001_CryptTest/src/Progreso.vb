Imports System.Threading
Imports System.IO
Imports System.ComponentModel
Imports System.Globalization
Imports CryptTest.cryptoLib
Imports fenviRia

''' <summary>
''' Progress form that encrypts, decrypts or runs one file or a folder tree on a worker thread.
''' Progress events are marshalled back to the UI thread. Failures are collected in errorLog.
''' </summary>
Public Class Progreso
    Public Enum cryptoMode
        normal
        ''' <summary>
        ''' Passed to EncryptFile as its last argument when encrypting. Decrypt and run ignore it.
        ''' </summary>
        prepareToDecryptOnline
    End Enum

    Public Enum cryptoAction
        encrypt
        decrypt
        ''' <summary>
        ''' Run decrypts a single .cryx into destinationFolder, launches it, and re-encrypts it when
        ''' the launched program ends.
        ''' </summary>
        run
    End Enum
    Public Property pathToEncryptOrDecrypt As String
    Public Property destinationFolder As String
    Public Property password As String
    Public Property action As cryptoAction
    Public Property mode As cryptoMode
    Public Property deleteOriginal As Boolean
    ''' <summary>
    ''' Filled by the worker thread before setProgressTotalMaximum is invoked. The UI thread then
    ''' reads its Count in the callbacks.
    ''' </summary>
    Public Property filesToProcess As New List(Of String)
    Public Property numberOfProcessedFiles As Integer = 0
    Public Property threadPool As New List(Of Thread)
    Public Property actionVerb As String
    Public Property errorLog As New List(Of String)
    Public Property closeOnEnd As Boolean
    Public Property isEncryptingAfterRun As Boolean = False
    Public Property isSendingMail As Boolean = False
    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to it. It is created on first use,
    ''' and one instance serves every file.
    ''' </summary>
    Private WithEvents _encrypter As Crypto
    Public ReadOnly Property encrypter As Crypto
        Get
            If _encrypter Is Nothing Then _encrypter = New Crypto()
            Return _encrypter
        End Get
    End Property
    Private WithEvents _runner As Ejecutar
    Public ReadOnly Property runner As Ejecutar
        Get
            If _runner Is Nothing Then _runner = New Ejecutar()
            Return _runner
        End Get
    End Property

    Public Sub New(ByVal paction As cryptoAction,
                   ByVal fileOrFolderPath As String, ByVal ppassword As String,
                   ByVal pmode As cryptoMode,
                   ByVal pdeleteOriginal As Boolean,
                   ByVal destinationFolderPath As String,
                   Optional ByVal closeFormAutomatically As Boolean = False)

        ' The UI culture must be set before InitializeComponent, because ApplyResources reads the
        ' localized resources for the current UI culture.
        Dim language As String = remoteSettings.currentUICultureString(My.Computer.Name)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        password = ppassword
        pathToEncryptOrDecrypt = fileOrFolderPath
        action = paction
        mode = pmode
        deleteOriginal = pdeleteOriginal
        closeOnEnd = closeFormAutomatically
        destinationFolder = destinationFolderPath
        ' Later code builds paths by plain concatenation, so the folder must end in a separator.
        ' For example, "C:\out" becomes "C:\out\" and the output is "C:\out\doc".
        If Not destinationFolder.EndsWith(Path.DirectorySeparatorChar) Then destinationFolder &= Path.DirectorySeparatorChar
        If action = cryptoAction.encrypt Then
            actionVerb = My.Resources.defaults.progress_encrypted & " "
            Me.Text = My.Resources.defaults.progress_encrypting
        Else
            actionVerb = My.Resources.defaults.progress_decrypted & " "
            Me.Text = My.Resources.defaults.progress_decrypting
        End If
    End Sub

    Private Sub _crypto_CryptoProgress(sender As Object, e As CryptoEventArgs) Handles _encrypter.CryptoProgress
        Dim callBack As New cryptoProgressCallBack(AddressOf cryptoProgress)
        ' Crypto raises this on the worker thread. Invoke runs the update on the UI thread and
        ' blocks the worker until it finishes.
        Me.Invoke(callBack, New Object() {e.PercentageDone})
    End Sub

    Private Sub _crypto_CryptoCompleted(sender As Object, e As CryptoEventArgs) Handles _encrypter.CryptoCompleted
        Dim callBack As New cryptoCompletedCallBack(AddressOf cryptoCompleted)
        Me.Invoke(callBack, New Object() {e})
    End Sub

    ''' <summary>
    ''' The button is also the form's CancelButton, so Escape does the same thing: abort every
    ''' worker and end the whole application.
    ''' </summary>
    Private Sub btnAction_Click(sender As System.Object, e As System.EventArgs) Handles btnAction.Click
        For Each worker In threadPool
            worker.Abort()
        Next
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Each action gets its own thread. The Start methods only do work when InvokeRequired is true,
    ''' which holds only off the UI thread. They start once the form is shown: under Mono a worker
    ''' still reads InvokeRequired as False during Load, and would then do nothing.
    ''' </summary>
    Private Sub Progreso_Load(sender As Object, e As EventArgs) Handles MyBase.Shown

        If action = cryptoAction.encrypt Then
            Dim encryptingThread As New Thread(AddressOf StartEncrypt)
            threadPool.Add(encryptingThread)
            encryptingThread.Start()
        ElseIf action = cryptoAction.decrypt Then
            Dim decryptingThread As New Thread(AddressOf StartDecrypt)
            threadPool.Add(decryptingThread)
            decryptingThread.Start()
        ElseIf action = cryptoAction.run Then
            Dim runProgressThread As New Thread(AddressOf StartRun)
            threadPool.Add(runProgressThread)
            runProgressThread.Start()
        End If
    End Sub


    '
    ' Process methods
    '

    Private Sub StartEncrypt()
        If InvokeRequired Then
            '1. First collect the files we will process, we need to know how many there will be before we invoke the callback
            If IO.Directory.Exists(pathToEncryptOrDecrypt) Then
                Dim aux1 As New List(Of String)

                'collect our files and load it into a variable, not filesToProcess yet
                aux1.AddRange(IO.Directory.GetFiles(pathToEncryptOrDecrypt, "*", SearchOption.AllDirectories))

                'Now add to find our valid files to process.
                For Each candidateFile In aux1
                    'Verify here that the file to encrypt is not already encrypted by extension
                    If Not candidateFile.EndsWith(".cryx") And Not candidateFile.EndsWith(".html") And
                        Not candidateFile.EndsWith("Desktop.ini") And Not candidateFile.EndsWith("etencrypt-icon.ico") Then
                        ' Already encrypted output, .html files and the folder's icon files are
                        ' skipped. EndsWith is case-sensitive here. A single file passed directly
                        ' is checked only for .cryx and .html.
                        filesToProcess.Add(candidateFile)
                    End If
                Next
            ElseIf IO.File.Exists(pathToEncryptOrDecrypt) Then
                If Not pathToEncryptOrDecrypt.EndsWith(".cryx") And Not pathToEncryptOrDecrypt.EndsWith(".html") Then
                    filesToProcess.Add(pathToEncryptOrDecrypt)
                End If
            End If

            ' With no files, the loop below has nothing to do, and the application is asked to
            ' exit.
            If filesToProcess.Count = 0 Then
                'if we have no files, then end the App. There is no need to have this running.
                Try
                    Application.Exit()
                Catch e As Exception
                End Try
            End If

            ' The total bar's Maximum must be set before any completion raises
            ' pgbProgressTotal.Value above it.
            Dim setProgressTotalMaximumCall As New setProgressTotalMaximumCallBack(AddressOf setProgressTotalMaximum)
            Try
                Me.Invoke(setProgressTotalMaximumCall)
            Catch ex As Exception
            End Try

            'And now finally we have if to encrypt whatsoever, so proceed to do it:
            Dim encryptedFilesForOneFile As New List(Of String)
            For Each currentFile In filesToProcess
                Dim fi As FileInfo = New FileInfo(currentFile)
                Dim ptt = Path.GetTempPath
                Dim ptf As String = ptt & fi.Name
                Dim ptef As String
                ' A file held open elsewhere is copied to the temp folder, and the copy is
                ' encrypted instead. For example, "C:\docs\a.txt" becomes "%TEMP%\a.txt", and any
                ' older copy with that name is replaced.
                If IsFileLocked(fi) Then
                    If File.Exists(ptf) Then File.Delete(ptf)
                    File.Copy(currentFile, ptf)
                    ptef = ptf
                Else
                    ptef = currentFile
                End If
                'If a folder is provided then encrypt everything in that folder, so we obviate the name of the file in our encrypted files
                'and replace extension with cryx.
                Try
                    Dim fileName As String = New FileInfo(currentFile).Name
                    If fileName.Contains(".") Then
                        ' Only the last extension is dropped. For example, "report.v2.docx"
                        ' becomes "report.v2.cryx". A name without a dot is kept whole.
                        fileName = fileName.Substring(0, fileName.LastIndexOf("."))
                    End If
                    Dim encFileName As String = fileName & ".cryx"
                    Dim encFolderName As String = destinationFolder
                    ' Normally the output goes beside the source. After a run, it goes to
                    ' destinationFolder, which is the folder of the original .cryx.
                    If Not isEncryptingAfterRun Then
                        encFolderName = currentFile.Substring(0, currentFile.LastIndexOf(Path.DirectorySeparatorChar) + 1)
                    End If
                    Dim encryptedFile As String = encFolderName & encFileName
                    If File.Exists(encryptedFile) And Not isEncryptingAfterRun Then
                        ' An existing output is moved aside with a ticks suffix, for example
                        ' "a-<ticks>.cryx". After a run, no rename happens and the same name is
                        ' written.
                        Rename(encryptedFile, encFolderName & fileName & "-" & Now.Ticks.ToString & ".cryx")
                    End If
                    Dim isPrepare As Boolean = (mode = cryptoMode.prepareToDecryptOnline)
                    encrypter.EncryptFile(ptef, encryptedFile, password, isPrepare)

                    If deleteOriginal Then
                        'now We check if we need to delete the original file.
                        File.Delete(currentFile)
                    End If
                    ' This removes a temp-folder file with the source's name, whether or not the
                    ' copy above was made.
                    If File.Exists(ptf) Then
                        File.Delete(ptf)
                    End If
                    encryptedFilesForOneFile.Add(currentFile)
                    ' The application exits after the last file only for a plain encrypt that is
                    ' not sending mail. Run and mail close the form after the first file.
                    If closeOnEnd And filesToProcess.Count = encryptedFilesForOneFile.Count And action = cryptoAction.encrypt And Not isSendingMail Then
                        Application.Exit()
                    Else
                        ' The form is closed on its own thread, not from this worker.
                        If action = cryptoAction.run Then
                            Me.Invoke(Sub() Me.Close())
                        Else
                            If isSendingMail Then Me.Invoke(Sub() Me.Close())
                        End If
                    End If
                Catch ex As Exception
                    'Write the error to the log
                    Dim setVisible As New setPanelVisibleCallback(AddressOf setPanelVisible)
                    ' The panel must be changed on the UI thread. errorLog itself is appended here
                    ' from the worker.
                    Me.Invoke(setVisible)
                    errorLog.Add(currentFile & ": " & ex.Message & vbNewLine & "____________________" & vbNewLine)
                    If currentFile.Contains(".cryx") Or currentFile.Contains(".html") Then
                        Dim errorFile As String = ""
                        If currentFile.EndsWith(".cryx") Then
                            errorFile = currentFile.Substring(0, currentFile.LastIndexOf(".cryx"))
                        ElseIf currentFile.EndsWith(".html") Then
                            errorFile = currentFile.Substring(0, currentFile.LastIndexOf(".html"))
                        End If
                        'If the process decrypts the file and does not remove cryx or html extensions then the decrypted file will be
                        'there and will cause bad results in the future, so we remove it in case it was created.
                        If File.Exists(errorFile) Then File.Delete(errorFile)
                    End If
                End Try
            Next
        End If
    End Sub

    Private Sub StartDecrypt()
        If InvokeRequired Then
            If Directory.Exists(pathToEncryptOrDecrypt) Then
                ' All .cryx files are processed before all .html files. A single file is taken as
                ' given, without an extension check.
                filesToProcess.AddRange(Directory.GetFiles(pathToEncryptOrDecrypt, "*.cryx", SearchOption.AllDirectories))
                filesToProcess.AddRange(Directory.GetFiles(pathToEncryptOrDecrypt, "*.html", SearchOption.AllDirectories))
            ElseIf File.Exists(pathToEncryptOrDecrypt) Then
                filesToProcess.Add(pathToEncryptOrDecrypt)
            End If
            Dim setProgressTotalMaximumCall As New setProgressTotalMaximumCallBack(AddressOf setProgressTotalMaximum)
            Me.Invoke(setProgressTotalMaximumCall)
            If filesToProcess.Count = 0 Then
                'if we have no files, then end the App. There is no need to have this running.
                Try
                    Application.Exit()
                Catch e As Exception
                End Try
            End If
            Dim decryptedFilesForOneFile As New List(Of String)
            For Each currentFile In filesToProcess
                Try
                    Dim fileName As String = New FileInfo(currentFile).Name
                    Dim decFileName As String = ""
                    If currentFile.EndsWith(".cryx") Then
                        ' For example, "doc.cryx" becomes "doc" in the same folder.
                        ' destinationFolder is not used when decrypting. If no suffix matches,
                        ' decFileName stays empty.
                        decFileName = fileName.Substring(0, fileName.LastIndexOf(".cryx"))
                    ElseIf currentFile.EndsWith(".html") Then
                        decFileName = fileName.Substring(0, fileName.LastIndexOf(".html"))
                    ElseIf currentFile.EndsWith(".cryx.htm") Then
                        decFileName = fileName.Substring(0, fileName.LastIndexOf(".cryx.htm"))
                    End If
                    Dim decFolderName As String = currentFile.Substring(0, currentFile.LastIndexOf(Path.DirectorySeparatorChar) + 1)
                    Dim decryptedFile As String = decFolderName & decFileName

                    encrypter.DecryptFile(currentFile, decryptedFile, password)
                    If deleteOriginal Then 'now We check if we need to delete the original file.
                        File.Delete(currentFile)
                    End If
                    decryptedFilesForOneFile.Add(currentFile)
                    If closeOnEnd And filesToProcess.Count = decryptedFilesForOneFile.Count Then
                        Application.Exit()
                    End If
                Catch ex As Exception
                    Dim errorFile As String = ""
                    If currentFile.EndsWith(".cryx") Then
                        errorFile = currentFile.Substring(0, currentFile.LastIndexOf(".cryx"))
                    ElseIf currentFile.EndsWith(".html") Then
                        errorFile = currentFile.Substring(0, currentFile.LastIndexOf(".html"))
                    End If
                    'If the process fails, a partially decrypted file may be left
                    'there and will cause bad results in the future, so we remove it in case it was created.
                    'If the decryption fails the files should be deleted even if the delete original setting is not activated
                    If File.Exists(errorFile) Then File.Delete(errorFile)
                    ' A single failing file is reported as a wrong password and ends the
                    ' application. With several files, Yes stops everything, and No logs the error
                    ' and moves on to the next file.
                    If filesToProcess.Count = 1 Then
                        ' The form is hidden from its own thread: Hide from this worker hangs under Mono.
                        ' Application.Exit inside Invoke leaves Mono's outer message loop running.
                        Me.Invoke(Sub()
                                      Me.Hide()
                                      MessageBox.Show(My.Resources.defaults.progress_incorrect_pass)
                                      Environment.Exit(0)
                                  End Sub)
                    Else
                        If MessageBox.Show(My.Resources.defaults.progress_1 & " " & currentFile & vbNewLine &
                                           My.Resources.defaults.progress_2,
                                           My.Resources.defaults.progress_incorrect_pass,
                                           MessageBoxButtons.YesNo,
                                           MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
                            Application.Exit()
                        End If
                        Dim setVisible As New setPanelVisibleCallback(AddressOf setPanelVisible)
                        Me.Invoke(setVisible)
                        errorLog.Add(currentFile & ": " & ex.Message & vbNewLine & "____________________" & vbNewLine)
                    End If
                End Try
            Next
        End If
    End Sub

    Private Sub StartRun()
        If InvokeRequired Then
            If File.Exists(pathToEncryptOrDecrypt) Then filesToProcess.Add(pathToEncryptOrDecrypt)
            Dim setProgressTotalMaximumCall As New setProgressTotalMaximumCallBack(AddressOf setProgressTotalMaximum)
            Me.Invoke(setProgressTotalMaximumCall)
            For Each currentFile In filesToProcess
                Try
                    Dim fileName As String = New FileInfo(currentFile).Name
                    ' For example, "C:\sec\doc.cryx" is decrypted to destinationFolder & "doc".
                    Dim decFileName As String = fileName.Substring(0, fileName.LastIndexOf(".cryx"))
                    Dim decryptedFile As String = destinationFolder & decFileName
                    encrypter.DecryptFile(currentFile, decryptedFile, password)
                    If deleteOriginal Then 'now we check if we need to delete the original file.
                        File.Delete(currentFile)
                    End If
                Catch ex As Exception
                    Dim errorFile As String = destinationFolder & Path.GetFileName(currentFile.Substring(0, currentFile.LastIndexOf(".cryx")))
                    'If the process fails, a partially decrypted file may be left
                    'there and will cause bad results in the future, so we remove it in case it was created.
                    If File.Exists(errorFile) Then File.Delete(errorFile)
                    ' Any failure in run mode is reported as a wrong password and ends the
                    ' application.
                    Me.Invoke(Sub()
                                  Me.Hide()
                                  MessageBox.Show(My.Resources.defaults.progress_incorrect_pass)
                                  Environment.Exit(0)
                              End Sub)
                End Try
            Next
        End If
    End Sub


    '
    ' Helper Methods
    '

    Protected Overridable Function IsFileLocked(ByVal file As FileInfo) As Boolean
        Dim stream As FileStream = Nothing

        Try
            ' An exclusive read/write open succeeds only if no other handle is open. Only
            ' IOException counts as locked, and any other exception reaches the caller.
            stream = file.Open(FileMode.Open, FileAccess.ReadWrite, FileShare.None)
        Catch ex As IOException
            'the file is unavailable because it is:
            'still being written to
            'or being processed by another thread
            'or does not exist (has already been processed)
            Return True
        Finally
            If Not stream Is Nothing Then
                ' The probe handle is closed at once, so the check itself does not keep the file
                ' locked.
                stream.Close()
            End If
        End Try

        'file is not locked
        Return False
    End Function

    '
    'Invokable callbacks
    '
    Public Delegate Sub setProgressTotalMaximumCallBack()
    Public Delegate Sub cryptoProgressCallBack(percentageDone As Object)
    Public Delegate Sub cryptoCompletedCallBack(cea As CryptoEventArgs)
    Public Delegate Sub setPanelVisibleCallback()

    Private Sub setPanelVisible()
        panelErrores.Visible = True
    End Sub

    Private Sub setProgressTotalMaximum()
        pgbProgressTotal.Maximum = filesToProcess.Count
    End Sub

    Private Sub cryptoProgress(percentageDone As Object)
        ' The value must lie within the bar's Minimum and Maximum, or the assignment throws.
        pgbProgress.Value = CInt(percentageDone)
        ' The count shows files already completed, not including the one in progress.
        lblQueue.Text = actionVerb & numberOfProcessedFiles.ToString & " " & My.Resources.defaults.progress_of & " " & filesToProcess.Count.ToString
    End Sub

    Private Sub cryptoCompleted(cea As CryptoEventArgs)
        ' This runs on the UI thread through Invoke. The total bar advances by one per completed
        ' file.
        Interlocked.Increment(numberOfProcessedFiles)
        pgbProgressTotal.Value = numberOfProcessedFiles
        ' After the last file, run mode hides the form, sets the decrypted file's attributes to
        ' Hidden only (replacing any others), and launches it. The other modes show the end state.
        If numberOfProcessedFiles = filesToProcess.Count Then
            If action = cryptoAction.run Then
                Me.Hide()
                Dim decryptedFile As String = cea.filePath
                Dim fi As New FileInfo(decryptedFile)
                fi.Attributes = FileAttributes.Hidden
                runner.Run(decryptedFile)
            Else
                If closeOnEnd Then Me.Close()
                ' This still runs after Close when closeOnEnd is set.
                lblQueue.Text = actionVerb & My.Resources.defaults.progress_end
                btnAction.Text = My.Resources.defaults.progress_close
                If errorLog.Count > 0 Then panelErrores.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' When the launched program ends, the file is re-encrypted into the folder of the original
    ''' .cryx. deleteOriginal removes the plain copy, and closeOnEnd lets that form exit the
    ''' application. For example, "C:\sec\doc.cryx" gives the folder "C:\sec", and the constructor
    ''' makes it "C:\sec\".
    ''' </summary>
    Private Sub finEjecucion(rutaFicheroEjecutado As String) Handles _runner.FinEjecucion
        'get the destination folder but keep it lean
        Dim ptfolder As String = pathToEncryptOrDecrypt.Substring(0, pathToEncryptOrDecrypt.LastIndexOf(Path.DirectorySeparatorChar))

        'prepare a new encrypter to encrypt back the file
        Dim fileEncrypter As New Progreso(cryptoAction.encrypt, rutaFicheroEjecutado, password,
                                          cryptoMode.normal, True, ptfolder, True)
        ' This must be set before Show, because Load starts the worker, which reads the flag.
        fileEncrypter.isEncryptingAfterRun = True
        fileEncrypter.Show()
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        'show the log
        Dim log As New logErrores(errorLog)
        ' The dialog is modal, so this form waits until the log is closed.
        log.ShowDialog()
    End Sub
End Class
