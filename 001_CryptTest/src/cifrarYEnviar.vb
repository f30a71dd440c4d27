' Encrypts one file with a password typed twice, then opens a mail window with the encrypted
' result attached and, optionally, a form for sending the password by SMS. Encryption runs in a
' modal Progreso dialog. Only after that dialog closes is the mail built, with an attachment name
' derived from the original file name and the online-decryption checkbox. The form also acts as
' the delegate of the agendaOutlook contact picker, which calls didAddContacts to fill in the
' recipients and, for a single contact, the password.
Imports System.Globalization
Imports System.Threading
Imports fenviRia
Imports etencryptSettings

Public Class cifrarYEnviar
    Implements agendaOutlook.agendaOutlookDelegate
    Public Property pathToEncrypt As String
    Public Property deleteOriginal As Boolean
    Public Property prepareOnline As Progreso.cryptoMode

    ''' <summary>
    ''' The UI culture is set before InitializeComponent so the form's localized resources load in
    ''' the culture chosen by the remote settings.
    ''' </summary>
    Public Sub New(fileOrFolderPath As String)
        Dim culture = remoteSettings.currentUICultureString(My.Computer.Name)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(culture)
        InitializeComponent()
        Application.EnableVisualStyles()
        Me.pathToEncrypt = fileOrFolderPath
    End Sub

    Private Sub cifrarYEnviar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Restores the saved online-decryption choice; if this changes the checkbox state,
        ' CheckedChanged updates prepareOnline.
        cbDescifrarOnline.Checked = userSettings.prepareOnline()
    End Sub

    Private Sub btnCancelar_Click(sender As System.Object, e As System.EventArgs) Handles btnCancelar.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Keeps prepareOnline in step with the checkbox, since prepareOnline is the crypto mode passed
    ''' to Progreso.
    ''' </summary>
    Private Sub cbDescifrarOnline_CheckedChanged(sender As Object, e As EventArgs) Handles cbDescifrarOnline.CheckedChanged
        If cbDescifrarOnline.Checked Then
            prepareOnline = Progreso.cryptoMode.prepareToDecryptOnline
        Else
            prepareOnline = Progreso.cryptoMode.normal
        End If
    End Sub

    Private Sub btnCifrar_Click(sender As System.Object, e As System.EventArgs) Handles btnCifrar.Click
        ' An empty password does nothing; passwords that do not match show a message and select
        ' the first box for retyping.
        If Not TextBox1.Text = "" Then
            If Not TextBox1.Text = TextBox2.Text Then
                MessageBox.Show(My.Resources.defaults.Mail_1)
                TextBox1.SelectAll()
            Else

                Dim path As String = ""
                If IO.File.Exists(Me.pathToEncrypt) Then
                    ' The output folder is the input file's folder, so C:\docs\a.pdf gives
                    ' C:\docs.
                    path = Me.pathToEncrypt.Substring(0, Me.pathToEncrypt.LastIndexOf(IO.Path.DirectorySeparatorChar))
                Else
                    Application.Exit()
                End If
                Dim fileInfo = New IO.FileInfo(pathToEncrypt)
                ' ShowDialog blocks until Progreso finishes, so the attachment is only looked up
                ' after encryption has run.
                Dim pProgreso = New Progreso(Progreso.cryptoAction.encrypt, Me.pathToEncrypt, TextBox1.Text, Me.prepareOnline, Me.deleteOriginal, path, True)
                Me.Hide()
                pProgreso.isSendingMail = True
                pProgreso.ShowDialog()

                ' The checkbox choice is saved only after encryption, to be restored the next time
                ' the form loads.
                userSettings.prepareOnline = cbDescifrarOnline.Checked
                Dim cryxFileName As String
                Dim tosend As String
                If cbDescifrarOnline.Checked Then
                    ' For report.pdf, the attachment is report.html with online decryption, or
                    ' report.cryx otherwise, taken from the same folder as the source.
                    cryxFileName = IO.Path.GetFileNameWithoutExtension(fileInfo.Name) & ".html"
                    tosend = My.Resources.defaults.Mail_2 & vbNewLine & cryxFileName & vbNewLine & vbNewLine & My.Resources.defaults.Mail_3
                Else
                    cryxFileName = IO.Path.GetFileNameWithoutExtension(fileInfo.Name) & ".cryx"
                    tosend = My.Resources.defaults.Mail_4 & vbNewLine & cryxFileName & vbNewLine & vbNewLine & My.Resources.defaults.Mail_5
                End If
                Dim filePath As String = path & IO.Path.DirectorySeparatorChar & cryxFileName
                Dim SnewMAPI As New SendFileTo.MAPI
                Try
                    SnewMAPI.AddAttachment(filePath)

                    ' A comma-separated list puts every trimmed address in BCC; a single address
                    ' goes in To; an empty box adds no recipient.
                    If tbDestinatarios.Text.Contains(",") Then
                        Dim contacts = tbDestinatarios.Text.Split(","c)
                        For Each mail In contacts
                            SnewMAPI.AddRecipientBCC(mail.Trim())
                        Next
                    ElseIf tbDestinatarios.Text <> "" Then
                        SnewMAPI.AddRecipientTo(tbDestinatarios.Text)
                    End If

                    SnewMAPI.SendMailPopup(My.Resources.defaults.Mail_6 & " " & cryxFileName, tosend)
                    If cbSMS.Checked Then
                        Dim smsForm As New enviarSMSForm(TextBox1.Text)
                        smsForm.ShowDialog()
                    End If
                    ' The encrypted copy is deleted once the mail window and the SMS form return;
                    ' any exception shows its message and closes the form.
                    If IO.File.Exists(filePath) Then IO.File.Delete(filePath)
                    Me.Close()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Me.Close()
                End Try

            End If
        End If
    End Sub

    Private Sub lnkContacto_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkContacto.LinkClicked
        Dim agOutlook As New agendaOutlook(True)
        agOutlook.delegateObj = Me
        agOutlook.ShowDialog()
    End Sub

    ''' <summary>
    ''' With one contact, the recipients box is replaced and both password boxes take the contact's
    ''' stored password. With several contacts, their addresses are appended to the recipients and
    ''' the passwords are left alone. With none, nothing changes.
    ''' </summary>
    Public Sub didAddContacts(contacts As System.Collections.Generic.List(Of agendaOutlookContact), sender As agendaOutlook) Implements agendaOutlook.agendaOutlookDelegate.didAddContacts
        If contacts.Count = 1 Then
            tbDestinatarios.Text = contacts(0).mail
            TextBox1.Text = contacts(0).password
            TextBox2.Text = contacts(0).password
            If contacts(0).password <> "" Then txtPwdInfo.Visible = True
        ElseIf contacts.Count > 1 Then
            txtPwdInfo.Visible = False
            If Not tbDestinatarios.Text = "" Then
                tbDestinatarios.Text &= ","
            End If
            For Each contact In contacts
                tbDestinatarios.Text &= contact.mail & ","
            Next
            ' Strips the trailing comma, so "a@x" plus contacts b and c becomes "a@x,b,c".
            tbDestinatarios.Text = tbDestinatarios.Text.Substring(0, tbDestinatarios.Text.LastIndexOf(","))
        End If
    End Sub

End Class
