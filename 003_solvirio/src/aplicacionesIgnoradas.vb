''' <summary>
''' Shows the ignored application names for one PC in the list view and lets the user add or remove
''' them. Every read and write goes through an aplicacionesIgnoradasBrain that the constructor
''' builds from the PC name. After each change loadList rebuilds the list from what the brain
''' returns, so the view always shows saved state rather than local edits, and it selects the last
''' row. Manual entry opens a non-modal alertViewForm with this form as its delegate. didAccept acts
''' only when the sender is that stored alert: it lowercases the text, skips blank input, appends
''' ".exe" when missing (so "Notepad" becomes "notepad.exe") and closes the alert. Removal uses only
''' the first selected item.
''' </summary>
Public Class aplicacionesIgnoradas
    Implements alertViewForm.alertViewFormDelegate

    Property PCName As String
    Sub New(ByVal pc As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        PCName = pc
        brain = New aplicacionesIgnoradasBrain(PCName)
    End Sub


    Property brain As aplicacionesIgnoradasBrain


    Private Sub loadList()
        lvIgnoredApps.Items.Clear()
        Dim apps As List(Of String) = brain.getIgnoredApps
        For Each ap As String In apps
            lvIgnoredApps.Items.Add(ap)
        Next
        lvIgnoredApps.Refresh()

        If lvIgnoredApps.Items.Count > 0 Then
            lvIgnoredApps.Items(lvIgnoredApps.Items.Count - 1).Selected = True
        End If
    End Sub

    Private Sub aplicacionesIgnoradas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadList()

    End Sub


    Private Sub antivirusTipicos_Click(sender As Object, e As EventArgs) Handles antivirusTipicos.Click
        Dim appsToIgnore() As String = {"rtvscan.exe", "pccntmon.exe", "ashserv.exe", "msmpeng.exe"}
        brain.addIgnoredApps(appsToIgnore)
        loadList()
    End Sub


    Private Sub tsbEliminarCarpeta_Click(sender As Object, e As EventArgs) Handles tsbEliminarCarpeta.Click
        If lvIgnoredApps.SelectedItems.Count > 0 Then
            brain.removeIgnoredApp(lvIgnoredApps.SelectedItems(0).Text)
            loadList()
        End If
    End Sub

    Sub didAccept(textBoxes As System.Collections.Generic.List(Of System.Windows.Forms.TextBox), sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept
        If sender.Equals(alertEscribirNombreManualmente) Then
            Dim appName As String = textBoxes(0).Text.ToLower
            If String.IsNullOrWhiteSpace(appName) Then
                sender.Close()
                Return
            End If
            If Not appName.EndsWith(".exe") Then appName += ".exe"
            brain.addIgnoredApp(appName)
            sender.Close()
            loadList()
        End If
    End Sub

    Sub didCancel(sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        sender.Close()
    End Sub
    Property alertEscribirNombreManualmente As alertViewForm

    Private Sub EscribirManualmente_Click(sender As Object, e As EventArgs) Handles EscribirManualmente.Click
        alertEscribirNombreManualmente = New alertViewForm("Escribir el nombre del ejecutable", "Escribe el nombre de la aplicación, incluyendo la extensión .exe", "Cancelar", "Añadir", {"Nombre de la aplicación (incluyendo .exe)"})
        alertEscribirNombreManualmente.delegateObj = Me
        alertEscribirNombreManualmente.Show()
    End Sub

End Class
