' Asks for a password and hands a file or folder to a modal Progreso dialog. In decrypt mode it
' decrypts the item in place; in run mode it decrypts into the temp folder for opening. The
' constructor fixes the path and the mode, Load retitles the form for run mode, and the button
' click picks the Progreso action from the mode. Decrypting a folder that is registered as a safe
' store first removes it from the stored list, flags a service restart, and deletes the icon and
' Desktop.ini files that the encrypt form created.
Imports etencryptSettings
Imports System.IO
Imports System.Threading
Imports System.Globalization

Public Class pedirPwdDescifrado
    Property pathToDecrypt As String
    Property mode As decryptMode
    ''' <summary>
    ''' decrypt writes the result next to the source; run targets the temp path and passes False
    ''' where decrypt passes True.
    ''' </summary>
    Enum decryptMode
        decrypt
        run
    End Enum

    Public Sub New(ByVal fileOrFolderPath As String, ByVal decryptMode As decryptMode)
        ' Establece la cultura actual del usuario
        Dim currentUICultureString As String = fenviRia.remoteSettings.currentUICultureString(My.Computer.Name)
        ' The UI culture is set before InitializeComponent so localized resources load in that
        ' culture.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(currentUICultureString)


        ' El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()
        Application.EnableVisualStyles()
        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Me.pathToDecrypt = fileOrFolderPath
        Me.mode = decryptMode
    End Sub

    Private Sub btnDescifrar_Click(sender As Object, e As EventArgs) Handles btnDescifrar.Click
        If mode = decryptMode.decrypt Then
            Dim MyProgress As Progreso
            Dim parentDir As String
            parentDir = ""

            If Directory.Exists(Me.pathToDecrypt) = True Then       'Descifrando directorio
                'Directorio padre (resultado)
                parentDir = Me.pathToDecrypt

                'Comprobar si es un almacén seguro y borrar registro y keys
                For Each safeFolder As almacenSeguro In etencryptSettings.localSettings.almacenesSeguros
                    ' Paths are compared as exact strings, so a trailing separator or a different
                    ' letter case gives no match.
                    If Me.pathToDecrypt = safeFolder.ruta Then
                        'Borrar almacén seguro
                        Dim List = etencryptSettings.localSettings.almacenesSeguros
                        List.Remove(safeFolder)
                        ' RemoveAll also drops any other entries with the same path, so no
                        ' duplicate survives.
                        List.RemoveAll(Function(safeFolderF As almacenSeguro) safeFolderF.ruta = Me.pathToDecrypt)
                        etencryptSettings.localSettings.almacenesSeguros = List
                        etencryptSettings.localSettings.necesitaReinicioServicio = True

                        'Eliminar icono e ini
                        Try
                            ' The separator added here stays on pathToDecrypt and is what Progreso
                            ' receives.
                            If Not Me.pathToDecrypt.EndsWith(Path.DirectorySeparatorChar) Then
                                Me.pathToDecrypt = Me.pathToDecrypt + Path.DirectorySeparatorChar
                            End If
                            If File.Exists(Me.pathToDecrypt & "etencrypt-icon.ico") Then
                                File.Delete(Me.pathToDecrypt & "etencrypt-icon.ico")
                            End If
                            If File.Exists(Me.pathToDecrypt & "Desktop.ini") Then
                                File.Delete(Me.pathToDecrypt & "Desktop.ini")
                            End If
                        Catch ex As Exception

                        End Try
                        ' Exit For leaves the loop right after the list is changed, so at most one
                        ' store is handled.
                        Exit For
                    End If
                Next


            ElseIf File.Exists(Me.pathToDecrypt) = True Then        'Descifrando fichero
                'Directorio padre (resultado)
                parentDir = Me.pathToDecrypt.Substring(0, Me.pathToDecrypt.LastIndexOf(Path.DirectorySeparatorChar))
            End If

            ' Decryption always uses normal mode and passes True in the position the encrypt form
            ' uses for deleteOriginal.
            MyProgress = New Progreso(Progreso.cryptoAction.decrypt, Me.pathToDecrypt, TextBox1.Text, Progreso.cryptoMode.normal, True, parentDir, False)
            Me.Hide()
            MyProgress.ShowDialog()

        ElseIf mode = decryptMode.run Then
            Dim MyProgress As New Progreso(Progreso.cryptoAction.run, Me.pathToDecrypt, TextBox1.Text, Progreso.cryptoMode.normal, False, Path.GetTempPath, False)
            Me.Hide()
            MyProgress.ShowDialog()
        End If
    End Sub

    Private Sub btnCancelar_Click(sender As Object, e As EventArgs) Handles btnCancelar.Click
        Application.Exit()
    End Sub

    Private Sub pedirPwdDescifrado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If mode = decryptMode.run Then
            btnDescifrar.Text = "Abrir"
            ' For example, a path ending in a.cryx gives the form the title Abrir a.cryx.
            Me.Text = "Abrir " & New FileInfo(Me.pathToDecrypt).Name
        End If

        TextBox1.Select()
    End Sub
End Class
