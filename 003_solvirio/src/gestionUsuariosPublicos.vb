Imports DAL
Imports DAL.DAL
Imports auxClasses
Imports solvirioSettings
Imports fenviRia

''' <summary>
''' Manages the public users of one selected application in a window. The user tree is filled from
''' listOfUsers, which is loaded lazily through gestionUsuariosBrain. Selecting a node copies that
''' user's data into the editors. Each editor change compares the editors with the selected user to
''' show or hide the apply button, and applying writes the values back through brain. Adding and
''' removing open modal alertViewForm dialogs that call back into didAccept or didCancel; the form
''' tells the dialogs apart by comparing the sender with addUserAlert or removeUserAlert, then
''' reloads the tree. currentApplicationPermission keeps the permission last read or saved for the
''' selected user, so the checkbox can be compared against it.
''' </summary>
Public Class gestionUsuariosPublicos
    Implements alertViewForm.alertViewFormDelegate

    ''' <summary>
    ''' Set once in the constructor. Its pro value is added to several labels, and its id keys every
    ''' permission read and write.
    ''' </summary>
    Private Property currentApplication As aplicacion
    ''' <summary>
    ''' Refreshed on every AfterSelect and overwritten by apply. comprobarSiHayCambios compares
    ''' cbPermisoAplicacion against it.
    ''' </summary>
    Private Property currentApplicationPermission As applicationPermissionForUser
    Private Property brain As gestionUsuariosBrain = New gestionUsuariosBrain

    Public Sub New(ByVal selectedApplication As aplicacion)
        ' The UI culture is set before InitializeComponent so that the resources read during
        ' component setup and the My.Resources strings below use the culture configured for this
        ' machine.
        Dim culture As String = remoteSettings.currentUICultureString(My.Computer.Name)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(culture)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.currentApplication = selectedApplication
        ' Appends the application's pro to the hint text already set by the designer.
        Me.txtPasswordHint.Text += currentApplication.pro
        Me.cbPermisoAplicacion.Text = My.Resources.defaults.users_checkbox1 & " " & currentApplication.pro
        Me.txtTitlePermiso.Text = My.Resources.defaults.users_title1 & " (" & currentApplication.pro & ")"

    End Sub

    Private Sub gestionUsuariosPublicos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.loadListOfUsersTreeView()
    End Sub

    Private Sub loadListOfUsersTreeView()
        ' Clearing the cache makes the listOfUsers getter fetch again from brain, so the tree
        ' shows the latest adds, removes and renames.
        listOfUsers = Nothing

        tvUsuarios.Nodes.Clear()
        Dim lastPublicUserLogged As String = localSettings.lastPublicUserLogged
        ' Stays True unless some listed user has the stored last-logged name. When no user
        ' matches, the stored name is cleared to "".
        Dim lastPublicUserLoggedMustBeErased As Boolean = True
        For Each user As publicUser In listOfUsers
            Dim newNode = New TreeNode
            newNode.Text = user.nombre
            newNode.Tag = user
            tvUsuarios.Nodes.Add(newNode)
            If user.nombre = lastPublicUserLogged Then lastPublicUserLoggedMustBeErased = False
        Next

        If lastPublicUserLoggedMustBeErased Then localSettings.lastPublicUserLogged = ""

        tvUsuarios.Refresh()
        ' Selecting the last node fires AfterSelect, which fills the editors. With no nodes the
        ' name field is hidden.
        If tvUsuarios.Nodes.Count > 0 Then
            Me.tvUsuarios.SelectedNode = Me.tvUsuarios.Nodes.Item(tvUsuarios.Nodes.Count - 1)
            Me.txtNombre.Visible = True
        Else
            Me.txtNombre.Visible = False
        End If

        Me.showOrHideTutorialPanel()

    End Sub

    Private Sub showOrHideTutorialPanel()
        ' With zero users the tutorial panel shows, and its VisibleChanged handler swaps the other
        ' panels.
        Me.panelSinUsuarios.Visible = (Me.listOfUsers.Count = 0)
    End Sub

    Private Sub LinkLabelCerrar_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabelCerrar.LinkClicked
        Me.Close()
    End Sub

    Public Property addUserAlert As alertViewForm

    Private Sub tsbAnadirUsuario_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAnadirUsuario.Click

        ' The dialog has one text box named "Nombre". Its result arrives in didAccept or didCancel
        ' through delegateObj.
        addUserAlert = New alertViewForm("Nuevo usuario", _
                                "Introduce el nombre del nuevo usuario.", _
                                "Cancelar", _
                                "Crear usuario", _
                                New String() {"Nombre"})
        addUserAlert.delegateObj = Me
        addUserAlert.ShowDialog()


    End Sub

    Public Sub didAccept(ByVal textBoxes As System.Collections.Generic.List(Of System.Windows.Forms.TextBox), ByVal sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept
        ' The dialog is identified by reference against the stored alert properties, so each
        ' dialog's reply runs only its own branch.
        If sender.Equals(addUserAlert) Then
            sender.Close()
            Dim nombre As String = textBoxes(0).Text
            ' An empty name creates nothing, but the tree is still reloaded below.
            If Not nombre = "" Then
                ' The 1900-01-01 value is the sentinel AfterSelect reads as "no expiry" and
                ' unchecks the matching box. The other date is 365 days from now, and both text
                ' fields start empty.
                Dim userToAdd As New publicUser(nombre, New DateTime(1900, 1, 1), Now.Add(New TimeSpan(365, 0, 0, 0)), "", "")

                brain.addUser(userToAdd)
            End If
        ElseIf sender.Equals(Me.removeUserAlert) Then
            sender.Close()
            ' Removes the user behind the selected node. The selection cannot change while the
            ' modal dialog is open.
            Dim selectedUser As publicUser = tvUsuarios.SelectedNode.Tag
            brain.removeUser(selectedUser)
        End If
        ' The tree is reloaded after either dialog, and this also moves the selection to the last
        ' node.
        Me.loadListOfUsersTreeView()
    End Sub

    Public Sub didCancel(ByVal sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        sender.Close()
    End Sub

    Public Property removeUserAlert As alertViewForm
    Private Sub tsbEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminar.Click
        ' Without nodes nothing happens. Both the prompt and the button label show the selected
        ' node's text.
        If tvUsuarios.Nodes.Count > 0 Then
            Me.removeUserAlert = New alertViewForm("Eliminar usuario", _
                                                   "¿Seguro que desear eliminar el usuario " & tvUsuarios.SelectedNode.Text & "?", _
                                                   "Cancelar", _
                                                   "Eliminar " & tvUsuarios.SelectedNode.Text, _
                                                   New String() {})
            Me.removeUserAlert.delegateObj = Me
            Me.removeUserAlert.ShowDialog()
        End If
    End Sub

    Private Sub gestionUsuariosPublicos_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Keys.Add and Keys.Subtract are the numeric keypad plus and minus keys, and they reuse
        ' the toolbar handlers.
        If e.KeyCode = Keys.Add Then
            tsbAnadirUsuario_Click(Me, Nothing)
        ElseIf e.KeyCode = Keys.Subtract Then
            tsbEliminar_Click(Me, Nothing)
        End If
    End Sub

    Private Sub btnVerPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerPassword.Click
        tbPwd.UseSystemPasswordChar = Not tbPwd.UseSystemPasswordChar
    End Sub

    Private Sub tvUsuarios_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvUsuarios.AfterLabelEdit
        Dim selectedUser As publicUser = tvUsuarios.SelectedNode.Tag
        ' e.Label is Nothing when the edit is cancelled. An unchanged name also skips saving.
        If e.Label Is Nothing OrElse selectedUser.nombre = e.Label Then Exit Sub
        selectedUser.nombre = e.Label
        ' The renamed existing user is stored through addUser, the same call that apply uses to
        ' save edits.
        brain.addUser(selectedUser)
    End Sub

    Private Sub cbCaducidadPwd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCaducidadPwd.CheckedChanged
        ' Checking the box sets the date to one year ahead, for example 365 days from today.
        ' Unchecking it sets the 1900-01-01 sentinel that AfterSelect tests.
        dtCaducidadPwd.Enabled = cbCaducidadPwd.Checked
        If cbCaducidadPwd.Checked Then
            dtCaducidadPwd.Value = Now.Add(New TimeSpan(365, 0, 0, 0))
        Else
            dtCaducidadPwd.Value = New DateTime(1900, 1, 1)

        End If
    End Sub

    Private Sub cbCaducidad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCaducidad.CheckedChanged
        dtCaducidadCuenta.Enabled = cbCaducidad.Checked
        If cbCaducidad.Checked Then
            dtCaducidadCuenta.Value = Now.Add(New TimeSpan(365, 0, 0, 0))
        Else
            dtCaducidadCuenta.Value = New DateTime(1900, 1, 1)

        End If
    End Sub

    Private Sub tbPwd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbPwd.TextChanged

        ' Every editor change recomputes whether the selected user differs from the editors.
        btnAplicarUsuarios.Visible = comprobarSiHayCambios()

    End Sub

    Private Sub dtCaducidadPwd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtCaducidadPwd.ValueChanged

        btnAplicarUsuarios.Visible = comprobarSiHayCambios()

    End Sub

    Private Sub dtCaducidadCuenta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtCaducidadCuenta.ValueChanged

        btnAplicarUsuarios.Visible = comprobarSiHayCambios()

    End Sub

    Private Sub tbOsbervaciones_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOsbervaciones.TextChanged

        btnAplicarUsuarios.Visible = comprobarSiHayCambios()

    End Sub

    Private Sub cbPermisoAplicacion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbPermisoAplicacion.CheckedChanged

        btnAplicarUsuarios.Visible = comprobarSiHayCambios()

    End Sub

    ''' <summary>
    ''' Returns True at the first field that differs. Dates are compared as short date strings, so a
    ''' time of 14:00 against a stored 09:00 on the same day counts as unchanged.
    ''' </summary>
    Private Function comprobarSiHayCambios() As Boolean
        Dim selectedUser As publicUser = tvUsuarios.SelectedNode.Tag

        If tbPwd.Text <> selectedUser.password Then Return True
        If dtCaducidadPwd.Value.ToShortDateString <> selectedUser.CaducidadPassword.ToShortDateString Then Return True
        If dtCaducidadCuenta.Value.ToShortDateString <> selectedUser.CaducidadCuenta.ToShortDateString Then Return True
        If tbOsbervaciones.Text <> selectedUser.observaciones Then Return True
        ' The checkbox is compared with the permission cached at selection or at the last apply,
        ' not with a fresh read.
        If cbPermisoAplicacion.Checked Then
            If currentApplicationPermission = applicationPermissionForUser.notHasPermission Then Return True
        Else
            If currentApplicationPermission = applicationPermissionForUser.hasPermission Then Return True
        End If

        Return False
    End Function

    Private Sub btnAplicarUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAplicarUsuarios.Click
        ' The user object in the node's Tag is changed in place, so the tree keeps the new values
        ' even if saving fails.
        Dim selectedUser As publicUser = tvUsuarios.SelectedNode.Tag

        selectedUser.observaciones = tbOsbervaciones.Text
        selectedUser.CaducidadCuenta = dtCaducidadCuenta.Value
        selectedUser.CaducidadPassword = dtCaducidadPwd.Value
        selectedUser.password = tbPwd.Text

        ' The permission is taken from the checkbox before saving, and the cache is updated even
        ' when the save returns False.
        If cbPermisoAplicacion.Checked Then
            currentApplicationPermission = applicationPermissionForUser.hasPermission
        Else
            currentApplicationPermission = applicationPermissionForUser.notHasPermission
        End If

        ' The permission is saved and the button hidden only when addUser reports success.
        If brain.addUser(selectedUser) Then
            brain.addPublicuserPermissionForApplication(selectedUser.id, currentApplication.id, currentApplicationPermission)
            btnAplicarUsuarios.Visible = False
        End If

        ' Emptying the password of the remembered last-logged user also clears that remembered
        ' name.
        If localSettings.lastPublicUserLogged = selectedUser.nombre And tbPwd.Text = "" Then localSettings.lastPublicUserLogged = ""

    End Sub

    Private Sub tvUsuarios_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvUsuarios.AfterSelect
        Dim selectedUser As publicUser = tvUsuarios.SelectedNode.Tag

        tbOsbervaciones.Text = selectedUser.observaciones
        tbPwd.Text = selectedUser.password
        ' The checkboxes are set before the dates because their CheckedChanged handlers overwrite
        ' the pickers. Assigning the stored values afterwards keeps them.
        Me.cbCaducidad.Checked = (Not selectedUser.CaducidadCuenta = New DateTime(1900, 1, 1))
        Me.cbCaducidadPwd.Checked = (Not selectedUser.CaducidadPassword = New DateTime(1900, 1, 1))
        Me.dtCaducidadCuenta.Value = selectedUser.CaducidadCuenta
        Me.dtCaducidadPwd.Value = selectedUser.CaducidadPassword
        txtNombre.Text = selectedUser.nombre
        ' Read fresh for each selected user and cached for change detection and apply.
        currentApplicationPermission = brain.getPublicuserPermissionForApplication(selectedUser.id, currentApplication.id)
        cbPermisoAplicacion.Checked = (currentApplicationPermission = applicationPermissionForUser.hasPermission)
    End Sub

    Private Sub panelSinUsuarios_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelSinUsuarios.VisibleChanged
        If panelSinUsuarios.Visible Then
            ' ToolStrip2 is highlighted green only while the no-users tutorial panel is visible.
            Me.Highlighter1.SetHighlightColor(Me.ToolStrip2, DevComponents.DotNetBar.Validator.eHighlightColor.Green)
        Else
            Me.Highlighter1.SetHighlightColor(Me.ToolStrip2, DevComponents.DotNetBar.Validator.eHighlightColor.None)
        End If

        ' Only one of the two panels is visible at a time, and delete is enabled only while there
        ' are users.
        Me.panelConUsuarios.Visible = Not panelSinUsuarios.Visible
        Me.tsbEliminar.Enabled = Me.panelConUsuarios.Visible
    End Sub

    Public Property listOfUsers As List(Of publicUser)
        Get
            ' Nothing means the list is not loaded, so the next read fetches it from brain.
            ' loadListOfUsersTreeView relies on this after setting it to Nothing.
            If _listOfUsers Is Nothing Then _listOfUsers = brain.getListOfUsers()
            Return _listOfUsers
        End Get
        Set(ByVal value As List(Of publicUser))
            _listOfUsers = value
        End Set
    End Property

    Private _listOfUsers As List(Of publicUser)
End Class
