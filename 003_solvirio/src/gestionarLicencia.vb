' Shows how many computers or users the licence allows and how many are in use, and lets the user
' move selected entries between a licensed list and an ignored list. On load, loadText builds the
' explanation from the licence counts, and loadListViews fills both list views from lists that
' brain supplies and the form caches. Each button first checks the counts. It then edits the
' cached ignored list and writes it back through the listOfIgnored setter, which stores it in
' remoteSettings. Finally it reloads both lists and the text. Only the ignored list is ever
' written; the licensed list is only read.
Imports fenviRia
Public Class gestionarLicencia

    Property brain As New gestionarLicenciaBrain
    ''' <summary>
    ''' lic is read once when the form is created, and every count and the computer-or-user choice
    ''' below comes from this same object.
    ''' </summary>
    Dim lic As licenceInfoInDB = remoteSettings.licenceInfo
    Property numeroDeInstanciasDisponibles As Integer = lic.numberOfUsersOrComputersAvailableWithThisLicenceModule
    Property numeroDeInstanciasConsumidas As Integer = lic.numberOfValidPCsOrUsers

    Private Sub gestionarLicencia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadText()
        loadListViews()
    End Sub

    Private Sub loadText()
        ' The counts are read from lic again on each call, so after a button click the text shows
        ' whatever lic holds at that moment.
        numeroDeInstanciasDisponibles = lic.numberOfUsersOrComputersAvailableWithThisLicenceModule
        numeroDeInstanciasConsumidas = lic.numberOfValidPCsOrUsers

        Dim texto As String
        Dim tipoEquipo As String = ""
        If lic.isPerComputer Then
            tipoEquipo = "equipo"
        Else
            tipoEquipo = "usuario"
        End If
        texto = ""
        ' Appending "s" to tipoEquipo makes the plural, for example "equipos" or "usuarios".
        texto &= "Dispone de una licencia para " & numeroDeInstanciasDisponibles.ToString & " " & tipoEquipo & "s" & vbCrLf
        texto &= "Está usando " & numeroDeInstanciasConsumidas.ToString & " " & tipoEquipo & "s" & vbCrLf

        ' For example, 9 in use against 7 available gives an excess of 2 and the warning text,
        ' while 9 in use against 9 available takes the else branch.
        If numeroDeInstanciasConsumidas > numeroDeInstanciasDisponibles Then
            texto &= "Por lo que ha sobrepasado la licencia en " & (numeroDeInstanciasConsumidas - numeroDeInstanciasDisponibles).ToString & " " & tipoEquipo & "s" & vbCrLf
            texto &= "¡No se preocupe! El programa sigue funcionando plenamente, pero no podrá acceder a los informes. Puede ampliar la licencia llamando al 900 00 00 00, o bien ""des-licenciar"" algunos equipos con el selector que hay a continuación."
        Else
            texto &= "A continuación se muestran los " & tipoEquipo & "s licenciados y sin licenciar. Sólo se pueden ""des-licenciar"" equipos si se ha superado el límite de licencias."

        End If

        Me.labelExplicacion.Text = texto
    End Sub

    Private Sub loadListViews()
        ' Assigning Nothing goes through the setters. The next read of each list fetches it again
        ' from brain. For listOfIgnored it also writes Nothing to the ignored list in
        ' remoteSettings.
        listOfIgnored = Nothing
        listOfLicenced = Nothing
        lvEquiposLicenciados.Items.Clear()
        lvEquiposIgnorados.Items.Clear()
        Dim listadoDeEquipos As List(Of String) = remoteSettings.listOfComputers
        Dim listadoDeEquiposIgnorados As List(Of String) = remoteSettings.listOfIgnoredComputers
        ' This first read after the Nothing assignment makes the getter call brain again, so the
        ' view shows brain's current lists and not stale cached ones.
        For Each equipo As String In listOfLicenced
            lvEquiposLicenciados.Items.Add(equipo)
        Next
        For Each equipo As String In listOfIgnored
            lvEquiposIgnorados.Items.Add(equipo)
        Next
    End Sub

    Private Sub btnDeslicenciar_Click(sender As Object, e As EventArgs) Handles btnDeslicenciar.Click
        If Me.puedeDesLicenciar Then
            ' tempListOfIgnored is the cached list object itself, so additions change the cache
            ' directly; the Contains check keeps each name from appearing twice.
            Dim tempListOfIgnored As List(Of String) = listOfIgnored
            For Each equipo As ListViewItem In Me.lvEquiposLicenciados.SelectedItems
                If Not tempListOfIgnored.Contains(equipo.Text) Then tempListOfIgnored.Add(equipo.Text)
            Next
            ' The reassignment is what passes the edited list through the setter into
            ' remoteSettings.
            listOfIgnored = tempListOfIgnored
            Me.loadListViews()
        Else
            Dim tipoEquipo As String = ""
            If lic.isPerComputer Then
                tipoEquipo = "equipo"
            Else
                tipoEquipo = "usuario"
            End If
            MessageBox.Show("Sólo se pueden ""des-licenciar"" " & tipoEquipo & "s si se ha superado el límite de licencias.")
        End If
        ' The text is rebuilt on both branches, including after a refused request.
        Me.loadText()

    End Sub

    Private Function puedeLicenciar() As Boolean
        ' Holding Ctrl and Alt together skips the count check, so the function returns True
        ' whatever the counts are.
        If My.Computer.Keyboard.AltKeyDown And My.Computer.Keyboard.CtrlKeyDown Then

        Else
            ' For example, 5 available and 5 in use gives 0 and returns False, so licensing is
            ' allowed only while at least one slot is free.
            If numeroDeInstanciasDisponibles - numeroDeInstanciasConsumidas <= 0 Then
                'no puede licenciar más
                Return False
            End If
        End If
        Return True
    End Function

    Private Function puedeDesLicenciar() As Boolean
        If My.Computer.Keyboard.AltKeyDown And My.Computer.Keyboard.CtrlKeyDown Then

        Else
            ' Unlicensing needs strictly more in use than available, such as 6 against 5; at 5
            ' against 5 it returns False. Holding Ctrl and Alt overrides this check in the same
            ' way as in puedeLicenciar.
            If numeroDeInstanciasConsumidas <= numeroDeInstanciasDisponibles Then
                'no puede des-licenciar nada, ya está por debajo del número de licencias
                Return False
            End If
        End If
        Return True
    End Function

    Private Sub btnLicenciar_Click(sender As Object, e As EventArgs) Handles btnLicenciar.Click
        If Me.puedeLicenciar Then
            Dim tempListOfIgnored As List(Of String) = listOfIgnored
            For Each equipo As ListViewItem In Me.lvEquiposIgnorados.SelectedItems
                ' Selected names are removed from the ignored list; the reload that follows asks
                ' brain for both lists again.
                If tempListOfIgnored.Contains(equipo.Text) Then tempListOfIgnored.Remove(equipo.Text)
            Next
            listOfIgnored = tempListOfIgnored
            Me.loadListViews()
        Else
            Dim tipoEquipo As String = ""
            If lic.isPerComputer Then tipoEquipo = "equipo" Else tipoEquipo = "usuario"
            MessageBox.Show("Dispone de licencia para " & numeroDeInstanciasDisponibles.ToString & " " & tipoEquipo & "s, y ya tiene consumidas " & numeroDeInstanciasConsumidas.ToString & vbCrLf & "No puede agregar ningún " & tipoEquipo & " más. Puede ampliar la licencia llamando al 900 00 00 00.")
        End If
        Me.loadText()
    End Sub

    Private _listOfLicenced As List(Of String)
    Private Property listOfLicenced As List(Of String)
        Get
            ' The empty Then branch falls through to the fetch. A cached list that is not Nothing
            ' is returned without calling brain, even when it is empty.
            If _listOfLicenced Is Nothing Then
            Else
                Return _listOfLicenced
            End If
            _listOfLicenced = brain.getListOfLicencedPCsOrUsers
            Return _listOfLicenced
        End Get
        Set(value As List(Of String))
            _listOfLicenced = value
        End Set
    End Property

    Private _listOfIgnored As List(Of String)
    Private Property listOfIgnored As List(Of String)
        Get
            ' The list fetched here is cached in the same way as listOfLicenced and is kept until
            ' the setter receives Nothing.
            If _listOfIgnored Is Nothing Then
            Else
                Return _listOfIgnored
            End If
            _listOfIgnored = brain.getListOfIgnoredPCsOrUsers
            Return _listOfIgnored
        End Get
        Set(value As List(Of String))
            ' remoteSettings is written before the local cache is updated, in the list the brain
            ' reads for this licence: computers or users.
            If lic.isPerComputer Then
                remoteSettings.listOfIgnoredComputers = value
            Else
                remoteSettings.listOfIgnoredUsers = value
            End If
            _listOfIgnored = value
        End Set
    End Property

End Class
