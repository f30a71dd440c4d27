' Windows form that lists the enabled accounts of the local machine or the domain, shows the
' selected account's password and expiration settings, and lets the user edit them, set or expire
' the password, or add and remove accounts. Directory work goes through
' gestionarUsuariosWindowsBrain, whose results come back through didFinishLoadingUsers or
' didFailLoadingUsers. Each tree node carries its windowsUser in Tag, and selectedUser reads it
' back, so every action applies to the highlighted node. Dialogs are alertViewForm instances kept
' in separate properties, and didAccept tells them apart by reference. The domain list needs a
' domain-admin identity; otherwise credentials are requested and the thread is impersonated until
' the form closes.
Imports System.DirectoryServices.AccountManagement
Imports System.Security.Principal
Imports System.ComponentModel

Public Class gestionarUsuariosWindows
    Implements gestionarUsuariosWindowsBrainDelegate
    Implements alertViewForm.alertViewFormDelegate


    ''' <summary>
    ''' Which list the form is showing. The add and remove branches of didAccept pick
    ''' ContextType.Domain or ContextType.Machine from it, and didCancel resets it to local when the
    ''' credentials prompt is dismissed.
    ''' </summary>
    Public Property selectedContext As context = context.local

    'brain
    Public Property brain As gestionarUsuariosWindowsBrain = New gestionarUsuariosWindowsBrain

    ''' <summary>
    ''' Returns the windowsUser that didFinishLoadingUsers stored in the highlighted node's Tag, or
    ''' a fresh windowsUser when the tree is empty. It is read again on every access, so edits and
    ''' checks always target the node selected at that moment.
    ''' </summary>
    Public ReadOnly Property selectedUser As windowsUser
        Get
            If tvUsuarios.Nodes.Count > 0 Then
                Return CType(tvUsuarios.SelectedNode.Tag, windowsUser)
            End If
            Return New windowsUser
        End Get
    End Property


    Private Sub gestionarUsuariosWindows_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must be set before the first loadUsers call so the brain's callbacks reach this form.
        brain.delegateObj = Me

        ' The form always opens on the local machine's accounts.
        selectContextButton(context.local)
        loadUsers(ContextType.Machine)

        ' Without a domain the domain button is hidden, so loadDomainInfo cannot be reached.
        If brain.computerIsConnectedToADomain() = False Then
            btnDomain.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Empties the tree and shows the loading indicator before asking the brain for users;
    ''' didFinishLoadingUsers refills the tree and hides the indicator.
    ''' </summary>
    Sub loadUsers(context As ContextType)
        tvUsuarios.Nodes.Clear()
        loadingGif.Visible = True

        brain.getUsers(context)
    End Sub

    Public Sub didFailLoadingUsers(message As String, sender As gestionarUsuariosWindowsBrain) Implements gestionarUsuariosWindowsBrainDelegate.didFailLoadingUsers
        MessageBox.Show(message)
    End Sub

    Public Sub didFinishLoadingUsers(users As List(Of windowsUser), sender As gestionarUsuariosWindowsBrain) Implements gestionarUsuariosWindowsBrainDelegate.didFinishLoadingUsers
        ' Only enabled accounts become nodes, each with its windowsUser in Tag.
        For Each user In users
            If user.properties.Enabled = True Then
                Dim node As New TreeNode(user.properties.Name)
                node.Tag = user
                tvUsuarios.Nodes.Add(node)
            End If
        Next
        If tvUsuarios.Nodes.Count > 0 Then
            ' Selecting the first node raises AfterSelect, which fills the detail fields for it;
            ' with no nodes the fields keep their previous values.
            tvUsuarios.SelectedNode = tvUsuarios.Nodes(0)
            tvUsuarios.Focus()
        End If
        loadingGif.Visible = False
    End Sub

    Delegate Sub AddItemCallBack(ByVal item As TreeNode)
    Private Sub cambiarlabel(ByVal item As TreeNode)
        tvUsuarios.Nodes.Add(item)
        loadingGif.Visible = False
    End Sub

    Private Sub btnLocal_Click(sender As Object, e As EventArgs) Handles btnLocal.Click
        selectedContext = context.local
        selectContextButton(selectedContext)
        loadUsers(ContextType.Machine)
    End Sub

    Public Property alertCredentials As alertViewForm

    Private Sub btnDomain_Click(sender As Object, e As EventArgs) Handles btnDomain.Click
        selectedContext = context.domain
        selectContextButton(selectedContext)

        ' Users are not reloaded here: loadDomainInfo either loads domain users or first opens the
        ' credentials prompt.
        loadDomainInfo()
    End Sub

    Private Sub selectContextButton(context As context)

        ' The active source gets a Gainsboro background; any value other than domain is shown as
        ' local.
        Select Case context
            Case context.domain
                btnLocal.BackColor = Color.Transparent
                btnDomain.BackColor = Color.Gainsboro
            Case Else

                btnLocal.BackColor = Color.Gainsboro
                btnDomain.BackColor = Color.Transparent

        End Select

    End Sub

    Private Sub loadDomainInfo()
        ' WindowsIdentity.GetCurrent reflects an impersonation started in didAccept, so after
        ' valid admin credentials this check passes and the domain list loads.
        If brain.IsDomainAdmin(WindowsIdentity.GetCurrent) = False Then
            'Mirar si esta impersonated el usuario
            alertCredentials = New alertViewForm(My.Resources.defaults.manageUsers_alert1, My.Resources.defaults.manageUsers_alert2, My.Resources.defaults.manageUsers_alert3, My.Resources.defaults.manageUsers_alert4, New String() {My.Resources.defaults.manageUsers_alert5, My.Resources.defaults.manageUsers_alert6})
            ' Accepting or cancelling the prompt continues in didAccept or didCancel; until then
            ' the tree keeps its current list.
            alertCredentials.delegateObj = Me
            alertCredentials.Show()
            Exit Sub
        End If
        loadUsers(ContextType.Domain)
    End Sub

    Private Sub tvUsuarios_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvUsuarios.AfterSelect
        cargarInfoUsuario(CType(tvUsuarios.SelectedNode.Tag, windowsUser))
    End Sub

    ''' <summary>
    ''' Setting the check boxes raises their CheckedChanged handlers, which recompute whether
    ''' btnAplicar shows. The two password boxes show the inverse of the account flags, so
    ''' UserCannotChangePassword False appears as a checked box.
    ''' </summary>
    Private Sub cargarInfoUsuario(user As windowsUser)
        txtNombre.Text = user.properties.Name
        cbNuncaExpira.Checked = user.properties.PasswordNeverExpires

        If user.properties.AccountExpirationDate IsNot Nothing Then
            dtCaducidadCuenta.Enabled = True
            dtCaducidadCuenta.Value = CDate(user.properties.AccountExpirationDate)
        Else
            ' MinDate here is the picker's lowest date, which btnAplicar_Click reads as "no
            ' expiration date to write".
            dtCaducidadCuenta.Value = dtCaducidadCuenta.MinDate
        End If

        cbPuedeCambiarPwd.Checked = Not user.properties.UserCannotChangePassword
        cbContraseñaObligatoria.Checked = Not user.properties.PasswordNotRequired

        ' The role lookup runs on a BackgroundWorker, off the UI thread. The "..." placeholder
        ' stays until roleSearchCompleted replaces it, and WinForms runs that handler back on the
        ' UI thread.
        txtRole.Text = "..."
        Dim worker As BackgroundWorker = New BackgroundWorker
        worker.WorkerSupportsCancellation = True
        'Añade el EventHandler DowrkCompleeted
        AddHandler worker.RunWorkerCompleted, AddressOf roleSearchCompleted
        AddHandler worker.DoWork, AddressOf roleSearch
        worker.RunWorkerAsync(user)
    End Sub

    Private Sub roleSearch(sender As BackgroundWorker, e As DoWorkEventArgs)
        ' Runs on the worker thread and touches no controls. It only sets e.Result to one of two
        ' resource labels, chosen by the Boolean that user(context.local) returns.
        Dim user As windowsUser = CType(e.Argument, windowsUser)

        If user(context.local) = True Then
            e.Result = My.Resources.defaults.manageUsers_label1
        Else
            e.Result = My.Resources.defaults.manageUsers_label2
        End If

    End Sub

    Private Sub roleSearchCompleted(sender As BackgroundWorker, e As RunWorkerCompletedEventArgs)
        txtRole.Text = CStr(e.Result)
    End Sub

    Private Sub gestionarUsuariosWindows_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Ends any impersonation started from the credentials prompt so it does not outlive the
        ' form.
        If iu IsNot Nothing Then
            iu.Undo()
        End If
    End Sub

    Private Function comprobarSiHayCambios() As Boolean
        ' Returns True when any of the three boxes differs from the selected account. The first
        ' two checks use = because those boxes are inverted. For example, with
        ' UserCannotChangePassword False the box loads checked (True); unchecking it gives False =
        ' False, which counts as a change. The expiration picker is not part of this check.
        If cbPuedeCambiarPwd.Checked = selectedUser.properties.UserCannotChangePassword Then
            Return True
        End If

        If cbContraseñaObligatoria.Checked = selectedUser.properties.PasswordNotRequired Then
            Return True
        End If

        If cbNuncaExpira.Checked <> selectedUser.properties.PasswordNeverExpires Then
            Return True
        End If

        Return False
    End Function

    Property iu As ImpersonateUser

    Public Sub didAccept(textBoxes As List(Of TextBox), sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept
        ' The branch is chosen by comparing sender with the alert stored for each action, so only
        ' the most recently opened alert of each kind is recognised. Each Exit Sub leaves the
        ' alert open for another try; only a branch that runs to the end reaches sender.Close.
        If sender.Equals(alertCredentials) Then

            ' The typed name and password are tried against the current user's domain name. On
            ' success the thread runs as that account, held in iu until FormClosed undoes it.
            iu = New ImpersonateUser
            'Si se ha hecho correctamente el impersonate...
            If iu.Impersonate(System.Environment.UserDomainName, textBoxes(0).Text, textBoxes(1).Text) Then
                'Compruebe si el usuario impersonated tiene acceso.
                If brain.IsDomainAdmin(WindowsIdentity.GetCurrent) = False Then
                    ' A non-admin account is dropped at once, so the thread returns to the
                    ' original identity.
                    iu.Undo()
                    MessageBox.Show(My.Resources.defaults.manage_Users_msg2, My.Resources.defaults.manage_Users_msg1)
                    Exit Sub
                End If
            Else
                MessageBox.Show(My.Resources.defaults.manage_Users_msg3, My.Resources.defaults.manage_Users_msg1)
                Exit Sub
            End If

            ' Runs the admin check again, which now sees the impersonated identity and loads the
            ' domain users.
            loadDomainInfo()

        ElseIf sender.Equals(alertChangePassword) Then
            ' The first field holds the new password and the second its confirmation. An empty
            ' password is refused before the two are compared.
            If textBoxes(0).Text = "" Then
                MessageBox.Show(My.Resources.defaults.manage_Users_msg4)
                Exit Sub
            End If
            If textBoxes(0).Text <> textBoxes(1).Text Then
                MessageBox.Show(My.Resources.defaults.manage_Users_msg10)
                Exit Sub
            End If
            Try
                selectedUser.properties.SetPassword(textBoxes(0).Text)
                MessageBox.Show(My.Resources.defaults.manage_Users_msg5)
            Catch ex As Exception
                ' The exception message is shown and the alert stays open.
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

        ElseIf sender.Equals(alertExpirePassword) Then
            Try
                selectedUser.properties.ExpirePasswordNow()
                MessageBox.Show(My.Resources.defaults.manage_Users_msg6)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

        ElseIf sender.Equals(alertAnadirUsuarioAdmin) Then
            Try
                ' This branch differs from the alertAnadirUsuario branch only in passing True to
                ' createNewUser. The list is reloaded in the same context so the new account shows
                ' up.
                Select Case selectedContext
                    Case context.domain
                        brain.createNewUser(textBoxes(0).Text, ContextType.Domain, True)
                        loadUsers(ContextType.Domain)
                    Case context.local
                        brain.createNewUser(textBoxes(0).Text, ContextType.Machine, True)
                        loadUsers(ContextType.Machine)
                End Select

                MessageBox.Show(My.Resources.defaults.manage_Users_msg7)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

        ElseIf sender.Equals(alertAnadirUsuario) Then
            Try
                Select Case selectedContext
                    Case context.domain
                        brain.createNewUser(textBoxes(0).Text, ContextType.Domain, False)
                        loadUsers(ContextType.Domain)
                    Case context.local
                        brain.createNewUser(textBoxes(0).Text, ContextType.Machine, False)
                        loadUsers(ContextType.Machine)
                End Select

                MessageBox.Show(My.Resources.defaults.manage_Users_msg7)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

        ElseIf sender.Equals(alertEliminarUsuario) Then
            Try
                Select Case selectedContext
                    Case context.domain
                        ' The account is identified by its SID string, and the list is then
                        ' rebuilt for the same context.
                        brain.removeUser(selectedUser.properties.Sid.ToString, ContextType.Domain)
                        loadUsers(ContextType.Domain)
                    Case context.local
                        brain.removeUser(selectedUser.properties.Sid.ToString, ContextType.Machine)
                        loadUsers(ContextType.Machine)
                End Select

                MessageBox.Show(My.Resources.defaults.manage_Users_msg8)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try
        End If

        sender.Close()
    End Sub

    Public Sub didCancel(sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        If sender.Equals(alertCredentials) Then
            ' Dismissing the credentials prompt falls back to local, so selectedContext and the
            ' highlight match the list, which loadDomainInfo never cleared.
            selectedContext = context.local
            selectContextButton(selectedContext)
        End If

        sender.Close()
    End Sub

    Private Sub cbPuedeCambiarPwd_CheckedChanged(sender As Object, e As EventArgs) Handles cbPuedeCambiarPwd.CheckedChanged
        btnAplicar.Visible = comprobarSiHayCambios()
    End Sub

    Private Sub cbContraseñaObligatoria_CheckedChanged(sender As Object, e As EventArgs) Handles cbContraseñaObligatoria.CheckedChanged
        btnAplicar.Visible = comprobarSiHayCambios()
    End Sub

    Private Sub cbNuncaExpira_CheckedChanged(sender As Object, e As EventArgs) Handles cbNuncaExpira.CheckedChanged
        ' When the password never expires, the account expiration picker is disabled.
        dtCaducidadCuenta.Enabled = Not cbNuncaExpira.Checked
        btnAplicar.Visible = comprobarSiHayCambios()
    End Sub

    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        ' Writes the boxes back to the account, undoing the inversion used in cargarInfoUsuario;
        ' Save then persists the changes.
        selectedUser.properties.UserCannotChangePassword = Not cbPuedeCambiarPwd.Checked
        selectedUser.properties.PasswordNotRequired = Not cbContraseñaObligatoria.Checked
        selectedUser.properties.PasswordNeverExpires = cbNuncaExpira.Checked

        ' A picker left at MinDate writes no expiration date, so the account keeps its current
        ' value.
        If dtCaducidadCuenta.Value <> dtCaducidadCuenta.MinDate Then
            selectedUser.properties.AccountExpirationDate = dtCaducidadCuenta.Value
        End If

        selectedUser.properties.Save()
        ' After saving, the flags match the boxes, so comprobarSiHayCambios returns False and the
        ' button hides again.
        btnAplicar.Visible = comprobarSiHayCambios()
    End Sub

    Property alertChangePassword As alertViewForm

    Private Sub btnChangePassword_Click(sender As Object, e As EventArgs) Handles btnChangePassword.Click
        ' Each action keeps its alert in its own property so didAccept can recognise the sender.
        ' The two entries of the array line up with the two text boxes read there.
        alertChangePassword = New alertViewForm(My.Resources.defaults.manageUsers_changePassword_alert1, My.Resources.defaults.manageUsers_changePassword_alert2, My.Resources.defaults.manageUsers_changePassword_alert3, My.Resources.defaults.manageUsers_changePassword_alert4, New String() {My.Resources.defaults.manageUsers_changePassword_alert5, My.Resources.defaults.manageUsers_changePassword_alert7})
        alertChangePassword.delegateObj = Me
        alertChangePassword.Show()
    End Sub

    Property alertExpirePassword As alertViewForm
    Private Sub btnExpirePassword_Click(sender As Object, e As EventArgs) Handles btnExpirePassword.Click
        ' The empty array fits this branch, since didAccept reads no text for it and only
        ' confirms.
        alertExpirePassword = New alertViewForm(My.Resources.defaults.manageUsers_expirePassword_alert1, My.Resources.defaults.manageUsers_expirePassword_alert2, My.Resources.defaults.manageUsers_expirePassword_alert3, My.Resources.defaults.manageUsers_expirePassword_alert4, New String() {})
        alertExpirePassword.delegateObj = Me
        alertExpirePassword.Show()
    End Sub

    Property alertAnadirUsuarioAdmin As alertViewForm
    Private Sub AdminUsercanInstallProgramsToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles AdminUsercanInstallProgramsToolStripMenuItem.Click
        ' Uses the same texts as the regular-user alert. Only the property it is stored in
        ' differs, and with it the True passed to createNewUser.
        alertAnadirUsuarioAdmin = New alertViewForm(My.Resources.defaults.manageUsers_addUser_alert1, My.Resources.defaults.manageUsers_addUser_alert2, My.Resources.defaults.manageUsers_addUser_alert3, My.Resources.defaults.manageUsers_addUser_alert4, New String() {My.Resources.defaults.manageUsers_addUser_alert5})
        alertAnadirUsuarioAdmin.delegateObj = Me
        alertAnadirUsuarioAdmin.Show()
    End Sub

    Property alertAnadirUsuario As alertViewForm
    Private Sub RegularUsercannotInstallProgramsToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles RegularUsercannotInstallProgramsToolStripMenuItem.Click
        alertAnadirUsuario = New alertViewForm(My.Resources.defaults.manageUsers_addUser_alert1, My.Resources.defaults.manageUsers_addUser_alert2, My.Resources.defaults.manageUsers_addUser_alert3, My.Resources.defaults.manageUsers_addUser_alert4, New String() {My.Resources.defaults.manageUsers_addUser_alert5})
        alertAnadirUsuario.delegateObj = Me
        alertAnadirUsuario.Show()
    End Sub

    Property alertEliminarUsuario As alertViewForm
    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        ' Removal uses selectedUser at the moment the alert is accepted, not when it was opened.
        alertEliminarUsuario = New alertViewForm(My.Resources.defaults.manageUsers_removeUser_alert1, My.Resources.defaults.manageUsers_removeUser_alert2, My.Resources.defaults.manageUsers_removeUser_alert3, My.Resources.defaults.manageUsers_removeUser_alert4, New String() {})
        alertEliminarUsuario.delegateObj = Me
        alertEliminarUsuario.Show()
    End Sub

    Private Sub cbDomainAdministrator_CheckedChanged(sender As Object, e As EventArgs)

    End Sub


End Class
