''' <summary>
''' A form that lets the user choose which parts of an exported settings bundle to apply to this
''' computer, and passes each chosen part to an importBrain. The importBrain is built in the
''' constructor, and building it unpacks the bundle. Each position in the checked list maps to a
''' fixed import step. Position 6, public users, is removed on load when SQL runs in private mode.
''' Import runs every checked step, then finishImport, shows one success or failure message,
''' notifies delegateObj and closes. Cancel only deletes the unpacked folder.
''' </summary>
Public Class import
    Property exportedFilePath As String
    Property brain As importBrain
    ''' <summary>
    ''' es llamado cuando se da click en importar
    ''' </summary>
    ''' <remarks></remarks>
    Property delegateObj As importDelegate
    ''' <summary>
    ''' Implemented by the caller to learn when an import run has ended; it is never called when the
    ''' user cancels.
    ''' </summary>
    Interface importDelegate
        Sub didFinishImport(ByVal sender As import)
    End Interface

    Public Sub New(ByVal pExportedFilePath As String)
        InitializeComponent()
        Me.exportedFilePath = pExportedFilePath
        ' The bundle is unpacked here, when the form is created, not when Import is clicked.
        brain = New importBrain(exportedFilePath)
    End Sub


    Private Sub cbSelectAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles cbSelectAll.CheckedChanged
        Dim i As Integer
        For i = 0 To cbList.Items.Count - 1
            cbList.SetItemChecked(i, cbSelectAll.Checked)
        Next
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Nothing was imported, so only the extracted bundle is removed; no restart is flagged.
        Try
            IO.Directory.Delete(brain.tempPath, True)
        Catch ex As Exception
        End Try
        Me.Close()
    End Sub

    Private Sub btnImport_Click(sender As System.Object, e As System.EventArgs) Handles btnImport.Click
        ' Set by any step that throws; each step has its own Try, so one failure does not stop the
        ' steps after it.
        Dim hayError As Boolean = False

        If cbList.GetItemChecked(0) = True Then
            Try
                brain.importApplications()
            Catch ex As Exception
                hayError = True
            End Try
        End If

        If cbList.GetItemChecked(1) = True Then
            Try
                brain.importFilesFiltersAndIgnoredApplications()
            Catch ex As Exception
                hayError = True
            End Try
        End If

        If cbList.GetItemChecked(2) = True Then
            'forbidden URLs And monitor Internet
            Try
                brain.importInternetConfiguration()
            Catch ex As Exception
                hayError = True
            End Try
        End If

        If cbList.GetItemChecked(3) = True Then
            'program options
            Try
                brain.importSettings()
            Catch ex As Exception
                hayError = True
            End Try
        End If


        'import sendReportByEmailConfig
        If cbList.GetItemChecked(4) = True Then
            Try
                brain.importEmailSettings()
            Catch ex As Exception
                hayError = True
            End Try
        End If

        If cbList.GetItemChecked(5) = True Then
            'windows directives for this pc
            Try
                brain.importWindowsLocalDirectives()
            Catch ex As Exception
                hayError = True
            End Try
        End If

        ' Item 6 exists only if import_Load left it in place, so the count is checked before
        ' reading it.
        If cbList.Items.Count > 6 AndAlso cbList.GetItemChecked(6) = True Then
            If solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.publicMode Then
                'solo si esta en modo publico
                Try
                    brain.importPublicUsers()
                Catch ex As Exception
                    hayError = True
                End Try
            End If
        End If

        ' Runs even when nothing was checked, so both restart flags are always set and the
        ' unpacked folder is removed.
        brain.finishImport()
        If hayError = False Then
            MessageBox.Show(My.Resources.defaults.import_msg1)
        Else
            MessageBox.Show(My.Resources.defaults.import_msg2)

        End If

        ' The caller is told only after the message box is dismissed, when every chosen step has
        ' already been written.
        If Not delegateObj Is Nothing Then
            'finalice la importacion
            delegateObj.didFinishImport(Me)
        End If
        Me.Close()
    End Sub

    Private Sub import_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If solvirioSettings.localSettings.sqlMode = solvirioSettings.localSettings.sqlModeValue.privateMode Then
            ' Index 6 is the public-users entry, which is imported only in public mode.
            cbList.Items.RemoveAt(6)
        End If
    End Sub

End Class
