Imports System.Threading

''' <summary>
''' Opens a file with the program associated with it and, when that program ends, raises FinEjecucion
''' on the thread that called Run (the UI thread, whose handler shows a new form).
''' </summary>
Public Class Ejecutar
    Public Event FinEjecucion(ByVal ruta As String)

    Public Sub Run(ByVal ruta As String)
        ' Off Windows the desktop's opener (xdg-open) stands for the shell's file association.
        Dim inicio = If(Environment.OSVersion.Platform = PlatformID.Unix,
                        New ProcessStartInfo("xdg-open", Chr(34) & ruta & Chr(34)) With {.UseShellExecute = False},
                        New ProcessStartInfo(ruta) With {.UseShellExecute = True})
        ' A window of the calling thread carries the end of the program back to that thread.
        Dim aviso As New Control
        Dim ventana = aviso.Handle
        Dim espera As New Thread(Sub()
                                     Try
                                         Using programa = Process.Start(inicio)
                                             If programa IsNot Nothing Then programa.WaitForExit()
                                         End Using
                                     Catch ex As Exception
                                         etencryptSettings.log.Anotacion(ex)
                                     End Try
                                     aviso.BeginInvoke(Sub()
                                                           aviso.Dispose()
                                                           RaiseEvent FinEjecucion(ruta)
                                                       End Sub)
                                 End Sub)
        espera.IsBackground = True
        espera.Start()
    End Sub
End Class
