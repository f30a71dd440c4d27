' Loads the user's Outlook contacts on a background thread, pairs each one with a password saved
' under the same full name in etencryptSettings.userSettings.outlookContacts, and shows them in a
' virtual ListView. RetrieveVirtualItem builds rows on demand from either the full list or the
' filtered list, chosen by isSearching, which the search box sets. The loader sends the clearing
' and final display steps to the UI thread with Invoke. contactsLock guards listOfContacts between
' the loader and the search filter. The main button passes the selected contacts to delegateObj,
' and it also closes the form when the form is not sending mail.
Imports Microsoft.Office.Interop

Public Class agendaOutlook

    Public Property listOfContacts As List(Of etencryptSettings.agendaOutlookContact) = New List(Of etencryptSettings.agendaOutlookContact)
    Public Property listOfContactsSearchResults As List(Of etencryptSettings.agendaOutlookContact) = New List(Of etencryptSettings.agendaOutlookContact)

    Public Property delegateObj As agendaOutlookDelegate
    Public Property isSearching As Boolean = False
    Public Property isSendingMail As Boolean = True

    Private ReadOnly contactsLock As New Object

    ''' <summary>
    ''' The UI culture is read from remote settings for this machine's name and set before
    ''' InitializeComponent, so the designer resources load in that culture.
    ''' </summary>
    Public Sub New(_isSendingMail As Boolean)

        Dim currentUICulture As String
        currentUICulture = fenviRia.remoteSettings.currentUICultureString(My.Computer.Name)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(currentUICulture)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Me.isSendingMail = _isSendingMail

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub


    ''' <summary>
    ''' Runs once the form is shown: under Mono the loading thread still reads InvokeRequired as False
    ''' during Load, and would then load nothing.
    ''' </summary>
    Private Sub agendaOutlook_Load(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' In view-only mode the main button is relabelled as a close button, and its click handler
        ' closes the form.
        If Me.isSendingMail = False Then
            Me.btnAgregarSeleccionados.Text = My.Resources.defaults.progress_close
        End If

        ' Loading runs on its own thread so that InvokeRequired is True in Recuperar_Contactos;
        ' the method does nothing when it runs on the UI thread.
        Dim thread = New System.Threading.Thread(AddressOf cargarCorreo)
        thread.Start()
    End Sub

    Private Sub cargarCorreo()
        Recuperar_Contactos()
    End Sub

    Public Delegate Sub callBack()

    Private Sub Recuperar_Contactos()

        Dim objApp As Microsoft.Office.Interop.Outlook.Application, objNs As Microsoft.Office.Interop.Outlook.NameSpace
        Dim myFolder As Microsoft.Office.Interop.Outlook.MAPIFolder
        Dim myItems As Microsoft.Office.Interop.Outlook.Items
        Dim myContact As Microsoft.Office.Interop.Outlook.ContactItem
        Dim i As Short
        Try
            ' Every step sits inside this check, so both the list clearing and the final display
            ' go through Invoke to the UI thread.
            If (Me.InvokeRequired) Then
                Dim d As New callBack(AddressOf vaciarLv)
                Me.Invoke(d)
                objApp = New Outlook.Application
                objNs = objApp.GetNamespace("mapi")
                ' This logs on with no profile and no dialog, using a new session.
                objNs.Logon("", , False, True)
                ' Get the Contacts folder.
                myFolder = objNs.GetDefaultFolder(Microsoft.Office.Interop.Outlook.OlDefaultFolders.olFolderContacts)

                ' Get the Items collection in the Contacts folder.
                myItems = myFolder.Items
                myContact = Nothing
                ' Outlook's Items collection is indexed from 1 up to Count.
                For i = 1 To myItems.Count
                    Try
                        ' Items that are not contacts make this assignment throw. myContact then
                        ' stays Nothing, because it is reset at the end of each pass, and the item
                        ' is skipped.
                        myContact = myItems(i)
                    Catch ex As Exception

                    End Try


                    If Not myContact Is Nothing Then
                        ' A contact is listed only when both its first e-mail address and its full
                        ' name are present.
                        If Not (myContact.Email1Address Is Nothing Or myContact.FullName Is Nothing) Then

                            Try
                                ' When no saved contact shares this full name, the password is
                                ' empty, and the list later shows the contacts_assign prompt for
                                ' it.
                                Dim contact As etencryptSettings.agendaOutlookContact = New etencryptSettings.agendaOutlookContact(myContact.FullName, myContact.Email1Address, getContactWithMail(myContact.FullName).password)
                                SyncLock contactsLock
                                    Me.listOfContacts.Add(contact)
                                End SyncLock
                            Catch ex As Exception

                            End Try

                        End If


                    End If
                    myContact = Nothing
                Next
                objNs.Logoff()
                objApp = Nothing
                objNs = Nothing
                myItems = Nothing
                myContact = Nothing

                ' VirtualListSize is set only after the whole folder is read, so no rows appear
                ' while loading.
                Dim c As New callBack(AddressOf cambiarlabel)
                Me.Invoke(c)


            End If
        Catch ex As Exception
            ' Any failure, such as Outlook not being available, shows the contacts_nooutlook
            ' message in the status label.
            cambiarlabel2()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first saved contact whose nombre equals the name. When there is none, it returns
    ''' a placeholder with empty name, mail and password.
    ''' </summary>
    Private Function getContactWithMail(ByVal name As String) As etencryptSettings.agendaOutlookContact


        For Each contact As etencryptSettings.agendaOutlookContact In etencryptSettings.userSettings.outlookContacts
            If contact.nombre = name Then
                Return contact
            End If
        Next
        Return New etencryptSettings.agendaOutlookContact("", "", "")
    End Function

    Private Sub cambiarlabel()
        Me.lblEstado.Visible = False
        Me.ListView1.Visible = True
        Me.ListView1.VirtualListSize = Me.listOfContacts.Count
    End Sub

    Private Sub cambiarlabel2()
        lblEstado.Text = My.Resources.defaults.contacts_nooutlook
    End Sub

    Private Sub vaciarLv()
        Me.ListView1.VirtualListSize = 0
        Me.listOfContacts.Clear()
    End Sub

    Private myCache() As ListViewItem
    Private firstItem As Integer

    Private Sub ListView1_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles ListView1.RetrieveVirtualItem
        Try


            If (Not (myCache) Is Nothing AndAlso e.ItemIndex >= firstItem AndAlso e.ItemIndex < firstItem + myCache.Length) Then
                e.Item = myCache(e.ItemIndex - firstItem)
            Else
                ' The index is looked up in the list that isSearching selects. That list must be
                ' the one VirtualListSize was last set from.
                Dim contactForIndex As etencryptSettings.agendaOutlookContact
                If (Me.isSearching) Then
                    contactForIndex = Me.listOfContactsSearchResults(e.ItemIndex)
                Else
                    contactForIndex = Me.listOfContacts(e.ItemIndex)
                End If
                Dim item As New ListViewItem(contactForIndex.nombre)
                item.SubItems.Add(contactForIndex.mail)
                ' An empty password shows the assign prompt; any other value is masked.
                If contactForIndex.password = "" Then
                    item.SubItems.Add(My.Resources.defaults.contacts_assign)
                Else
                    item.SubItems.Add("******")
                End If


                e.Item = item
            End If
        Catch ex As Exception
            ' A failed lookup empties the list, so the ListView stops asking for rows.
            Me.ListView1.VirtualListSize = 0
        End Try
    End Sub

    Private Sub btnAgregarSeleccionados_Click(sender As Object, e As EventArgs) Handles btnAgregarSeleccionados.Click

        If Me.isSendingMail = False Then
            Me.Close()
        End If

        Dim contacts As List(Of etencryptSettings.agendaOutlookContact) = New List(Of etencryptSettings.agendaOutlookContact)

        ' Selected indices refer to the rows on screen, so the same isSearching switch maps them
        ' back to contacts.
        For Each myindex As Integer In Me.ListView1.SelectedIndices
            If (Me.isSearching) Then
                contacts.Add(Me.listOfContactsSearchResults(myindex))
            Else
                contacts.Add(Me.listOfContacts(myindex))
            End If
        Next
        If Not Me.delegateObj Is Nothing Then
            Me.delegateObj.didAddContacts(contacts, Me)
        End If
        ' With nothing selected the form stays open.
        If contacts.Count > 0 Then
            Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' Double-clicking opens editarContacto as a modal dialog on the first selected contact object.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        If Me.ListView1.SelectedIndices.Count = 0 Then
            Exit Sub
        End If
        Dim index As Integer = Me.ListView1.SelectedIndices(0)
        If (Me.isSearching) Then
            Dim neditarCorreo As New editarContacto(Me.listOfContactsSearchResults(index))
            neditarCorreo.ShowDialog()
        Else
            Dim neditarCorreo As New editarContacto(Me.listOfContacts(index))
            neditarCorreo.ShowDialog()
        End If
    End Sub

    Public Interface agendaOutlookDelegate
        Sub didAddContacts(ByVal contacts As List(Of etencryptSettings.agendaOutlookContact), ByVal sender As agendaOutlook)
    End Interface

    ''' <summary>
    ''' The filter is a case-insensitive substring match on mail or name; for example, "ana" matches
    ''' "Mariana". Clearing the box restores the full list. The results are rebuilt on every change,
    ''' under contactsLock, because the loader may still be adding contacts.
    ''' </summary>
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim text As String = Me.TextBox1.Text.ToLower
        If text = "" Then
            Me.isSearching = False
            Me.ListView1.VirtualListSize = Me.listOfContacts.Count
        Else
            Me.isSearching = True
            Me.listOfContactsSearchResults.Clear()
            SyncLock contactsLock
                For Each contact As etencryptSettings.agendaOutlookContact In Me.listOfContacts
                    If contact.mail.ToLower.Contains(text) Or contact.nombre.ToLower.Contains(text) Then
                        Me.listOfContactsSearchResults.Add(contact)
                    End If
                Next
            End SyncLock
            Me.ListView1.VirtualListSize = Me.listOfContactsSearchResults.Count
        End If

    End Sub
End Class
