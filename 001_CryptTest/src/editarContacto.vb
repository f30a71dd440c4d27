' Shows one contact's mail and name in a dialog and lets the user edit its stored password. On
' apply, the password is saved to the contact list in userSettings, matched by mail address.
' Matching entries are updated; if none match, the contact is appended.
Imports System.Globalization
Imports System.Threading
Imports fenviRia
Imports etencryptSettings

Public Class editarContacto

    Public Property contact() As agendaOutlookContact

    Public Sub New(_contact As agendaOutlookContact)
        Dim culture = remoteSettings.currentUICultureString(My.Computer.Name)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(culture)
        InitializeComponent()
        lblMail.Text = _contact.mail
        lblNombre.Text = _contact.nombre
        tbPwd.Text = _contact.password
        Me.contact = _contact
    End Sub
    Private Sub editarContacto_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnVerPwd_Click(sender As Object, e As EventArgs) Handles btnVerPwd.Click
        ' Toggles between masked and plain display of the password.
        tbPwd.UseSystemPasswordChar = Not tbPwd.UseSystemPasswordChar
    End Sub

    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        Dim currentContacts = userSettings.outlookContacts()
        Me.contact.password = tbPwd.Text
        ' Every saved entry with the same mail gets the new password, duplicates included, and the
        ' whole list is written back.
        If contactAlreadyExists(currentContacts) Then
            For Each sContact In currentContacts
                If sContact.mail = Me.contact.mail Then
                    sContact.password = Me.contact.password
                End If
            Next
            userSettings.outlookContacts = currentContacts
        Else
            currentContacts.Add(Me.contact)
            userSettings.outlookContacts = currentContacts
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' A linear search that reports whether any saved entry has this contact's mail.
    ''' </summary>
    Private Function contactAlreadyExists(savedContacts As List(Of agendaOutlookContact))
        For Each savedContact In savedContacts
            If savedContact.mail = Me.contact.mail Then
                Return True
            End If
        Next
        Return False
    End Function
End Class
