Imports DAL

''' <summary>
''' The reports brain of the current database. It is oldInformesBrain, whose application, file and
''' encryption lists and exports read the old database, with those read from the current one.
''' </summary>
Public Class informesBrain
    Inherits oldInformesBrain

    Shadows Function getApplicationReport(Optional ByVal userFilter As String = "", Optional ByVal processFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As Date = Nothing, Optional ByVal startDateTo As Date = Nothing) As List(Of applicationReportRow)
        Return DAL.DAL.defaultConnection.getApplicationReport(userFilter, processFilter, pcFilter, startDateFrom, startDateTo)
    End Function

    Shadows Function getFileReport(Optional ByVal nameFilter As String = "", Optional ByVal dateFilterFrom As Date = Nothing, Optional ByVal dateFilterTo As Date = Nothing, Optional ByVal typeFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal pcAccessedFilter As String = "", Optional ByVal programUsedFilter As String = "", Optional ByVal userFilter As String = "") As List(Of fileReportRow)
        Return DAL.DAL.defaultConnection.getFileReport(nameFilter, dateFilterFrom, dateFilterTo, typeFilter, pcFilter, pcAccessedFilter, programUsedFilter, userFilter)
    End Function

    Shadows Function getEncryptionReport(Optional ByVal userFilter As String = "", Optional ByVal fileFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As Date = Nothing, Optional ByVal startDateTo As Date = Nothing) As List(Of encryptionReportRow)
        Return DAL.DAL.defaultConnection.getEncryptionReport(userFilter, fileFilter, pcFilter, startDateFrom, startDateTo)
    End Function

    Shadows Function getApplicationReportDataTable(Optional ByVal userFilter As String = "", Optional ByVal processFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As Date = Nothing, Optional ByVal startDateTo As Date = Nothing) As DataTable
        Return DAL.DAL.defaultConnection.getApplicationReportDT(userFilter, processFilter, pcFilter, startDateFrom, startDateTo)
    End Function

    Shadows Function getFileReportDataTable(Optional ByVal nameFilter As String = "", Optional ByVal dateFilterFrom As Date = Nothing, Optional ByVal dateFilterTo As Date = Nothing, Optional ByVal typeFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal pcAccessedFilter As String = "", Optional ByVal programUsedFilter As String = "", Optional ByVal userFilter As String = "") As DataTable
        Return DAL.DAL.defaultConnection.getFileReportDT(nameFilter, dateFilterFrom, dateFilterTo, typeFilter, pcFilter, pcAccessedFilter, programUsedFilter, userFilter)
    End Function

    Shadows Function getEncryptionReportDataTable(Optional ByVal userFilter As String = "", Optional ByVal fileFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As Date = Nothing, Optional ByVal startDateTo As Date = Nothing) As DataTable
        Return DAL.DAL.defaultConnection.getEncryptionReportDT(userFilter, fileFilter, pcFilter, startDateFrom, startDateTo)
    End Function

End Class
