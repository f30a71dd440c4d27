Imports solvirioSettings
Imports fenviRia

Public Class listaEquiposBrain
    Property connection As DAL.DAL = DAL.DAL.defaultConnection()
    Property delegateObj As exportProgress
    Property equipoOrigen As String

    Sub New(ByVal _equipoOrigen As String, ByVal pdelegate As Object)
        equipoOrigen = _equipoOrigen
        delegateObj = CType(pdelegate, exportProgress)
    End Sub

    ''' <summary>
    ''' The source computer is left out so its settings are never copied onto itself. Remove drops
    ''' only the first matching name and does nothing if it is absent.
    ''' </summary>
    ReadOnly Property listaEquipos() As List(Of String)
        Get
            Dim _list = remoteSettings.listOfComputers
            _list.Remove(equipoOrigen)
            Return _list
        End Get
    End Property

    ''' <summary>
    ''' Always reports four fixed steps, including those for options that were not selected. Any
    ''' exception skips the remaining exports and returns False.
    ''' </summary>
    Function exportarConfiguracion2(ByVal plistaEquipos As List(Of String), ByVal exportaAplicaciones As Boolean, ByVal exportaFicheros As Boolean, ByVal exportaInternet As Boolean) As Boolean
        Try
            delegateObj.stepPerformed(1, 4)

            If exportaInternet Then
                connection.exportInternet(plistaEquipos, Me.equipoOrigen)
            End If
            delegateObj.stepPerformed(2, 4)

            If exportaAplicaciones Then
                connection.exportAplicaciones(plistaEquipos, Me.equipoOrigen)
            End If
            delegateObj.stepPerformed(3, 4)

            If exportaFicheros Then
                connection.exportFicheros(plistaEquipos, Me.equipoOrigen)
            End If
            delegateObj.stepPerformed(4, 4)

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Function exportarConfiguracion(ByVal plistaEquipos As List(Of String), ByVal exportaAplicaciones As Boolean, ByVal exportaFicheros As Boolean, ByVal exportaInternet As Boolean) As Boolean
        Try
            Dim currentStep As Integer = 0
            Dim exportacionCompleta As Boolean = True
            ' In VB, negating True gives 1, so iStep counts the selected options. Example:
            ' internet and applications selected, files not, gives 1 + 1 + 0 = 2; with three
            ' target computers maxSteps is 6.
            Dim iStep As Integer = Math.Abs((-exportaAplicaciones) + (-exportaFicheros) + (-exportaInternet))
            Dim maxSteps = plistaEquipos.Count * iStep

            For Each _equipo In plistaEquipos
                ' A failure on one computer abandons the rest of its steps and moves on to the
                ' next computer. Progress then stops short of maxSteps, the error is logged and
                ' the method returns False.
                Try
                    'Exportar restricciones de Internet
                    If exportaInternet = True Then
                        remoteSettings.forbidAccessToSomeInternetWebsites(_equipo, "Everyone") = remoteSettings.forbidAccessToSomeInternetWebsites(Me.equipoOrigen, "Everyone")
                        System.Threading.Thread.Sleep(200)
                        remoteSettings.listOfForbiddenURLs(_equipo) = remoteSettings.listOfForbiddenURLs(Me.equipoOrigen)
                        System.Threading.Thread.Sleep(200)
                        remoteSettings.monitorInternet(_equipo, "Everyone") = remoteSettings.monitorInternet(Me.equipoOrigen, "Everyone")
                        System.Threading.Thread.Sleep(200)

                        currentStep = currentStep + 1
                        delegateObj.stepPerformed(currentStep, maxSteps)

                        'Exportar restricciones de aplicaciones
                    End If
                    If exportaAplicaciones = True Then
                        Dim listaAplicaciones As New List(Of DAL.aplicacion)
                        ' The origin's application records are pointed at the target by setting
                        ' equipo before they are added.
                        For Each _app In connection.getListOfApplications(Me.equipoOrigen)
                            _app.equipo = _equipo
                            listaAplicaciones.Add(_app)
                        Next

                        If listaAplicaciones.Count > 0 Then
                            connection.AddAplication(listaAplicaciones)
                            System.Threading.Thread.Sleep(200)
                        End If

                        currentStep = currentStep + 1
                        delegateObj.stepPerformed(currentStep, maxSteps)

                    End If

                    'Exportar ficheros
                    If exportaFicheros = True Then
                        Dim listaFicheros As New List(Of DAL.directorio)
                        For Each _app In connection.getListOfDirectories(Me.equipoOrigen)
                            _app.equipo = _equipo
                            listaFicheros.Add(_app)
                        Next

                        If listaFicheros.Count > 0 Then
                            For Each _file In listaFicheros
                                connection.AddDirectory(_file)
                                System.Threading.Thread.Sleep(200)
                            Next
                        End If

                        ' These settings are copied together with the file option, not with the
                        ' applications option.
                        remoteSettings.ignoredApplications(_equipo, "Everyone") = remoteSettings.ignoredApplications(Me.equipoOrigen, "Everyone")
                        System.Threading.Thread.Sleep(100)
                        remoteSettings.filtersBlackList(_equipo) = remoteSettings.filtersBlackList(Me.equipoOrigen)
                        System.Threading.Thread.Sleep(100)
                        remoteSettings.filtersWhiteList(_equipo) = remoteSettings.filtersWhiteList(Me.equipoOrigen)
                        System.Threading.Thread.Sleep(100)
                        remoteSettings.monitorUSB(_equipo, "Everyone") = remoteSettings.monitorUSB(Me.equipoOrigen, "Everyone")
                        System.Threading.Thread.Sleep(100)

                        currentStep = currentStep + 1
                        delegateObj.stepPerformed(currentStep, maxSteps)

                    End If

                    ' Both restart flags are set on every target, even when no option was
                    ' selected.
                    remoteSettings.necesitaReinicioHelper(_equipo, "Everyone") = True
                    remoteSettings.necesitaReinicioServicio(_equipo, "Everyone") = True
                    System.Threading.Thread.Sleep(200)

                Catch ex As Exception
                    log.Anotacion(ex)
                    exportacionCompleta = False
                End Try
            Next

            Return exportacionCompleta
        Catch ex As Exception
            ' Reached only for errors outside the per-computer block, such as plistaEquipos being
            ' Nothing.
            MessageBox.Show("Se ha producido un error durante la exportación. Puede que no todos los datos se haya exportado correctamente.")
            log.Anotacion(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' stepNum runs from 1 up to stepTotal.
    ''' </summary>
    Interface exportProgress
        Sub stepPerformed(ByVal stepNum As Integer, ByVal stepTotal As Integer)
    End Interface

End Class
