''' <summary>
''' Form that opens other tools and mirrors one local setting. The constructor sets the thread's UI
''' culture from fenviRia.remoteSettings.currentUICultureString for this machine's name before
''' InitializeComponent, so the designer's resources load in that language. The links open
''' agendaOutlook, almacenesSeguros and enviarSMSForm as modal dialogs, and btnVerComoFunciona
''' starts Encrypt2.exe from the application folder with /welcome. cbCifrarAnterior writes its state
''' to localSettings.cifradoAntiguo. On load the handler is detached while the box is set from that
''' value and reattached afterwards, so this first sync does not write the value back.
''' </summary>
Public Class configurador

    Public Sub New()

        Dim userLanguage As String = fenviRia.remoteSettings.currentUICultureString(My.Computer.Name)

        ' Cambiamos el idioma de la aplicacion
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(userLanguage)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Application.EnableVisualStyles()
    End Sub

    Private Sub btnVerComoFunciona_Click(sender As System.Object, e As System.EventArgs) Handles btnVerComoFunciona.Click
        Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "Encrypt2.exe"), "/welcome")
    End Sub

    Private Sub lnkDestinatarios_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDestinatarios.LinkClicked
        Dim frm As New agendaOutlook(False)
        frm.ShowDialog()

    End Sub

    Private Sub lnkAlmacenesSeguros_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAlmacenesSeguros.LinkClicked
        Dim frm As New almacenesSeguros()
        frm.ShowDialog()
    End Sub

    Private Sub lnkSMS_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSMS.LinkClicked
        Dim frm As New enviarSMSForm("")
        frm.ShowDialog()
    End Sub

    Private Sub cbCifrarAnterior_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbCifrarAnterior.CheckedChanged
        etencryptSettings.localSettings.cifradoAntiguo = cbCifrarAnterior.Checked

    End Sub

    Private Sub configurador_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        RemoveHandler cbCifrarAnterior.CheckedChanged, AddressOf cbCifrarAnterior_CheckedChanged
        cbCifrarAnterior.Checked = etencryptSettings.localSettings.cifradoAntiguo
        AddHandler cbCifrarAnterior.CheckedChanged, AddressOf cbCifrarAnterior_CheckedChanged
    End Sub
End Class
