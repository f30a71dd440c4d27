' STAND-IN for ETEncryptService (etencryptService.exe), the Windows service that Encrypt2 registers with
' sc and that is not in the first commit. It does the work Encrypt2 leaves to it: every two seconds it
' encrypts, with the store's password, each plain file that has settled in a registered secure store
' (etencryptSettings.localSettings.almacenesSeguros) into a .cryx beside it (an .html for an Online
' store) and deletes the original, as Encrypt2 does for a folder; it reloads the stores when Encrypt2
' sets necesitaReinicioServicio. Start it with `mono bin/etencryptService.exe`; it runs until stopped.
Imports System.IO
Imports System.Threading
Imports etencryptSettings

Module servicio
    Sub Main()
        Dim almacenes = localSettings.almacenesSeguros
        Using crypto As New CryptTest.cryptoLib.Crypto
            Do
                If localSettings.necesitaReinicioServicio Then
                    almacenes = localSettings.almacenesSeguros
                    localSettings.necesitaReinicioServicio = False
                End If
                For Each almacen In almacenes.Where(Function(a) Directory.Exists(a.ruta))
                    For Each archivo In Directory.GetFiles(almacen.ruta, "*", SearchOption.AllDirectories)
                        Dim nombre = Path.GetFileName(archivo)
                        If nombre.EndsWith(".cryx") OrElse nombre.EndsWith(".html") OrElse nombre = "Desktop.ini" OrElse nombre = "etencrypt-icon.ico" OrElse
                           File.GetLastWriteTime(archivo) > Now.AddSeconds(-2) Then Continue For
                        Dim cifrado = Path.ChangeExtension(archivo, ".cryx")
                        If File.Exists(cifrado) Then cifrado = Path.ChangeExtension(archivo, Nothing) & "-" & Now.Ticks & ".cryx"
                        Try
                            crypto.EncryptFile(archivo, cifrado, almacen.contraseña, almacen.modo = almacenSeguro.encryptMode.Online)
                            File.Delete(archivo)
                        Catch ex As IOException
                            log.Anotacion(ex)
                        End Try
                    Next
                Next
                Thread.Sleep(2000)
            Loop
        End Using
    End Sub
End Module
