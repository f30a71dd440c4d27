''' <summary>
''' Form that edits two per-computer lists of file extensions, a whitelist and a blacklist, shown in
''' two list views. Every read and write goes through a filtrosBrain built in the constructor for
''' the PC name, so the form keeps no list data of its own and redraws both views with loadList
''' after each change. Manual entry opens an alertViewForm with this form as its delegate. didAccept
''' then picks the list to update by comparing the sender with the dialog stored for each button.
''' </summary>
Public Class filtros
    Implements alertViewForm.alertViewFormDelegate

#Region "constructor"
    Public Property PCName As String
    Public Sub New(ByVal pc As String)
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        PCName = pc
        ' The brain copies PCName once here, so it must be built after the property is set, and
        ' later changes to the form's PCName do not reach it.
        brain = New filtrosBrain(PCName)
    End Sub
#End Region
    Public Property brain As filtrosBrain

#Region "filtros"

    ''' <summary>
    ''' Clears each view before refilling it from the stored settings so items are not doubled. It
    ''' then selects the last entry so a remove button has a target at once.
    ''' </summary>
    Private Sub loadList()
        Dim filterList As List(Of String)

        lvWhiteList.Items.Clear()
        Dim l As List(Of String) = brain.getWhiteListFilters()
        For Each str As String In l
            lvWhiteList.Items.Add(str)
        Next
        lvWhiteList.Refresh()
        If lvWhiteList.Items.Count > 0 Then
            lvWhiteList.Items(lvWhiteList.Items.Count - 1).Selected = True
        End If

        lvBlackList.Items.Clear()
        filterList = brain.getBlackListFilters()
        For Each str As String In filterList
            lvBlackList.Items.Add(str)
        Next
        lvBlackList.Refresh()
        If lvBlackList.Items.Count > 0 Then
            lvBlackList.Items(lvBlackList.Items.Count - 1).Selected = True
        End If
    End Sub

#End Region

    
    Private Sub filtros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadList()
    End Sub


#Region "dialogs - delegate"

    ''' <summary>
    ''' Both dialogs are modeless and share this callback, so the sender is matched against the form
    ''' held in each property to choose the list. Input is lower-cased and given a leading dot:
    ''' "TXT" becomes ".txt" and ".pdf" stays as is, but surrounding spaces are not trimmed.
    ''' </summary>
    Public Sub didAccept(textBoxes As System.Collections.Generic.List(Of System.Windows.Forms.TextBox), sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didAccept
        '-normal dialog with textbox-
        If sender.Equals(alertEscribirListaBlancaExtensionManualmente) Then
            Dim ext As String = textBoxes(0).Text.ToLower()
            ' Blank or whitespace-only input only closes the dialog, leaving both lists untouched.
            If String.IsNullOrWhiteSpace(ext) Then
                sender.Close()
                Return
            End If

            If Not ext.StartsWith(".") Then
                ext = "." + ext
            End If

            brain.addWhiteListFilter(ext)

            sender.Close()

            ' Reloading makes the view show the stored list, including the case where the brain
            ' skipped a duplicate.
            loadList()

        ElseIf sender.Equals(alertEscribirExtensionListanegraManualmente) Then
            Dim ext As String = textBoxes(0).Text.ToLower()
            If String.IsNullOrWhiteSpace(ext) Then
                sender.Close()
                Return
            End If

            If Not ext.StartsWith(".") Then
                ext = "." + ext
            End If

            brain.addBlackListFilter(ext)

            sender.Close()

            loadList()
        End If
    End Sub

    Public Sub didCancel(sender As alertViewForm) Implements alertViewForm.alertViewFormDelegate.didCancel
        '-normal dialog-
        sender.Close()
    End Sub
#End Region


#Region "actions"
    'Listas blancas
    Private Sub extensionesTipicas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles extensionesTipicas.Click
        ' Preset whitelist entries are all lower-case with a leading dot, matching the form of
        ' typed entries. The brain skips any that are already present, so a second click adds
        ' nothing.
        Dim exts() As String = {".doc", ".docx", ".xls", ".xlsx", ".ppt", ".pptx", ".mdb", ".accdb", ".txt", ".pdf", ".csv", ".odt", ".ods", ".odp", ".odb", ".jpg", ".jpeg", ".png", ".gif", ".tiff"}
        brain.addWhiteListFilters(exts)

        loadList()
    End Sub

    Public Property alertEscribirListaBlancaExtensionManualmente As alertViewForm
    Private Sub EscribirManualmente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscribirManualmente.Click
        ' Each click replaces the stored dialog, and didAccept recognises only the one held here.
        alertEscribirListaBlancaExtensionManualmente = New alertViewForm(My.Resources.defaults.filters_white_0, My.Resources.defaults.filters_white_1, My.Resources.defaults.filters_white_2, My.Resources.defaults.filters_white_3, New String() {My.Resources.defaults.filters_white_4})
        alertEscribirListaBlancaExtensionManualmente.delegateObj = Me
        alertEscribirListaBlancaExtensionManualmente.Show()
    End Sub

    'Listas negras
    Public Property alertEscribirExtensionListanegraManualmente As alertViewForm
    Private Sub btnBlackListAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlackListAdd.Click
        ' Built like the whitelist dialog except for the second resource string.
        alertEscribirExtensionListanegraManualmente = New alertViewForm(My.Resources.defaults.filters_white_0, My.Resources.defaults.filters_black_1, My.Resources.defaults.filters_white_2, My.Resources.defaults.filters_white_3, New String() {My.Resources.defaults.filters_white_4})
        alertEscribirExtensionListanegraManualmente.delegateObj = Me
        alertEscribirExtensionListanegraManualmente.Show()
    End Sub

    ''' <summary>
    ''' Only the first selected item is removed, and with nothing selected the click does nothing.
    ''' </summary>
    Private Sub tsbEliminarExtension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEliminarExtension.Click
        '-remove current selected-
        If lvWhiteList.SelectedItems.Count > 0 Then
            brain.removeWhiteListFilter(lvWhiteList.SelectedItems(0).Text)
            loadList()
        End If
    End Sub

    Private Sub btnBlackListRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBlackListRemove.Click
        If lvBlackList.SelectedItems.Count > 0 Then
            brain.removeBlackListFilter(lvBlackList.SelectedItems(0).Text)
            loadList()
        End If
    End Sub
#End Region



End Class


''' <summary>
''' Reads and edits the white and black extension lists kept in fenviRia.remoteSettings under one PC
''' name, and raises that PC's service-restart flag after each edit.
''' </summary>
Public Class filtrosBrain

#Region "constructor"
    Public Property PCName As String
    Public Sub New(ByVal pc As String)
        PCName = pc
    End Sub
#End Region

#Region "filtros"
    Public Function getBlackListFilters() As List(Of String)
        Return fenviRia.remoteSettings.filtersBlackList(PCName)
    End Function
    ''' <summary>
    ''' The restart flag is set on every call, even when the filter was already in the list.
    ''' </summary>
    Public Sub addBlackListFilter(ByVal newFilter As String)
        Dim l As List(Of String) = fenviRia.remoteSettings.filtersBlackList(PCName)
        ' List.Contains compares strings case-sensitively, so ".PDF" and ".pdf" count as different
        ' entries. The form lower-cases its input before calling.
        If Not l.Contains(newFilter) Then
            l.Add(newFilter)
        End If
        ' The edited list is assigned back through the indexer so the settings setter receives it.
        fenviRia.remoteSettings.filtersBlackList(PCName) = l

        '-avisamos al servicio
        fenviRia.remoteSettings.necesitaReinicioServicio(PCName) = True
    End Sub
    ''' <summary>
    ''' Takes one read of the list, adds the missing filters, then does a single write-back and flag
    ''' update.
    ''' </summary>
    Public Sub addBlackListFilters(ByVal newFilters() As String)
        Dim l As List(Of String) = fenviRia.remoteSettings.filtersBlackList(PCName)
        For Each newFilter As String In newFilters
            If Not l.Contains(newFilter) Then
                l.Add(newFilter)
            End If
        Next

        fenviRia.remoteSettings.filtersBlackList(PCName) = l

        '-avisamos al servicio
        fenviRia.remoteSettings.necesitaReinicioServicio(PCName) = True
    End Sub
    ''' <summary>
    ''' Removing a filter that is absent leaves the list as it was, but the method still stores it
    ''' and sets the restart flag.
    ''' </summary>
    Public Sub removeBlackListFilter(ByVal filter As String)
        Dim l As List(Of String) = fenviRia.remoteSettings.filtersBlackList(PCName)
        ' Remove deletes only the first matching entry.
        If l.Contains(filter) Then l.Remove(filter)

        fenviRia.remoteSettings.filtersBlackList(PCName) = l

        '-avisamos al servicio
        fenviRia.remoteSettings.necesitaReinicioServicio(PCName) = True
    End Sub
    Public Function getWhiteListFilters() As List(Of String)
        Return fenviRia.remoteSettings.filtersWhiteList(PCName)
    End Function
    Public Sub addWhiteListFilter(ByVal newFilter As String)
        Dim l As List(Of String) = fenviRia.remoteSettings.filtersWhiteList(PCName)
        If Not l.Contains(newFilter) Then
            l.Add(newFilter)
        End If
        fenviRia.remoteSettings.filtersWhiteList(PCName) = l
        '-avisamos al servicio
        fenviRia.remoteSettings.necesitaReinicioServicio(PCName) = True
    End Sub
    ''' <summary>
    ''' Each entry is checked against the list as it grows, so a value repeated inside newFilters is
    ''' stored only once.
    ''' </summary>
    Public Sub addWhiteListFilters(ByVal newFilters() As String)
        Dim l As List(Of String) = fenviRia.remoteSettings.filtersWhiteList(PCName)
        For Each newFilter As String In newFilters
            If Not l.Contains(newFilter) Then
                l.Add(newFilter)
            End If
        Next
        fenviRia.remoteSettings.filtersWhiteList(PCName) = l
        '-avisamos al servicio
        fenviRia.remoteSettings.necesitaReinicioServicio(PCName) = True
    End Sub
    ''' <summary>
    ''' Follows the same read, edit, write-back and flag order as the blacklist removal.
    ''' </summary>
    Public Sub removeWhiteListFilter(ByVal filter As String)
        Dim l As List(Of String) = fenviRia.remoteSettings.filtersWhiteList(PCName)

        If l.Contains(filter) Then l.Remove(filter)

        fenviRia.remoteSettings.filtersWhiteList(PCName) = l

        '-avisamos al servicio
        fenviRia.remoteSettings.necesitaReinicioServicio(PCName) = True
    End Sub
#End Region

End Class
