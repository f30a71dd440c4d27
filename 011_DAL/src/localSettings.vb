''' <summary>
''' Builds the connection strings used by ServiceDAL. The main string depends on a deployment mode
''' taken from the machine name: one specific host counts as production and every other machine as
''' debug. Both modes append the same report catalog name as the initial catalog. The licences
''' string is fixed and does not depend on the mode.
''' </summary>
Friend Class localSettings

    Private Shared Property DATABASE_NAME = "SolviRio Reports"

    Public Enum deploymentModeValue
        debug
        production
    End Enum

    Private Shared ReadOnly Property deploymentMode As deploymentModeValue
        Get
            If My.Computer.Name = "MELTAVEL-EXT-01" Then
                Return deploymentModeValue.production
            End If
            Return deploymentModeValue.debug
        End Get
    End Property
    Public Shared ReadOnly Property connectionString As String
        Get
            Select Case deploymentMode
                Case deploymentModeValue.production
                    Return "Server=MELTAVEL-EXT-01;Uid=sa;Pwd=<password>;initial catalog=" & DATABASE_NAME
                Case deploymentModeValue.debug
                    Return "Server=websvr\sqlwebsvr;Uid=sa;Pwd=<password>;initial catalog=" & DATABASE_NAME
                Case Else
                    Return ""
            End Select
        End Get
    End Property
    Public Shared ReadOnly Property w2003connectionstring As String
        Get
            Return "Server=w2003svr\sql2005;Uid=sa;Pwd=<password>;initial catalog=SLicencias"
        End Get
    End Property
End Class
