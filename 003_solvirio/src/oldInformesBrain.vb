' Serves the report screens by passing their filter values to the shared default DAL connection.
' The DAL returns the application, file, internet and encryption reports either as typed row lists
' or as DataTables. The licence info decides whether the ignore list holds computers or users.
' Forbidden URLs are added per computer in remoteSettings, together with that computer's blocking
' flags. isServer compares this machine's name with the one in the connection string.
Imports System
Imports System.Collections.Generic
Imports DAL
Imports fenviRia
Imports solvirioSettings


Public Class oldInformesBrain
    Private WithEvents connection As DAL.DAL = DAL.DAL.defaultConnection
    ''' <summary>
    ''' Assigned from remoteSettings.licenceInfo when the instance is created. It is public, so a
    ''' caller may replace it before asking for the ignore list.
    ''' </summary>
    Public lic As fenviRia.licenceInfoInDB = fenviRia.remoteSettings.licenceInfo

    Public Function getListOfIgnoredPCsOrUsers() As List(Of String)
        ' With a per-computer licence the ignored entries are computer names; otherwise they are
        ' user names.
        If lic.isPerComputer Then
            Return fenviRia.remoteSettings.listOfIgnoredComputers
        Else
            Return fenviRia.remoteSettings.listOfIgnoredUsers
        End If
    End Function


    ''' <summary>
    ''' The default filters are empty strings and a Date of Nothing, which VB treats as 01/01/0001
    ''' 00:00:00. They reach the DAL unchanged.
    ''' </summary>
    Function getApplicationReport(Optional ByVal userFilter As String = "", Optional ByVal processFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As Date = Nothing, Optional ByVal startDateTo As Date = Nothing) As List(Of applicationReportRow)
        Return connection.getOldApplicationReport(userFilter, processFilter, pcFilter, startDateFrom, startDateTo)
    End Function
    Function getFileReport(Optional ByVal nameFilter As String = "", Optional ByVal dateFilterFrom As Date = Nothing, Optional ByVal dateFilterTo As Date = Nothing, Optional ByVal typeFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal pcAccessedFilter As String = "", Optional ByVal programUsedFilter As String = "", Optional ByVal userFilter As String = "") As List(Of fileReportRow)
        Return connection.getOldFileReport(nameFilter, dateFilterFrom, dateFilterTo, typeFilter, pcFilter, pcAccessedFilter, programUsedFilter, userFilter)
    End Function

    Function getInternetReport(Optional ByVal url As String = "", Optional ByVal host As String = "", Optional ByVal referer As String = "", Optional ByVal ip As String = "", Optional ByVal usuario As String = "", Optional ByVal equipo As String = "", Optional ByVal tipoUsuario As String = "", Optional ByVal fechaDesde As Date = Nothing, Optional ByVal fechaHasta As Date = Nothing) As List(Of DAL.urlStruct)
        Return connection.getInternetReport(url, host, referer, ip, usuario, equipo, tipoUsuario, fechaDesde, fechaHasta)
    End Function
    Function getEncryptionReport(Optional ByVal userFilter As String = "", Optional ByVal fileFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As Date = Nothing, Optional ByVal startDateTo As Date = Nothing) As List(Of encryptionReportRow)
        Return connection.getOldEncryptionReport(userFilter, fileFilter, pcFilter, startDateFrom, startDateTo)
    End Function


    ''' <summary>
    ''' Each DataTable variant takes the same parameters, in the same order, as its list variant
    ''' above and calls the DAL's DT counterpart.
    ''' </summary>
    Function getApplicationReportDataTable(Optional ByVal userFilter As String = "", Optional ByVal processFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As Date = Nothing, Optional ByVal startDateTo As Date = Nothing) As DataTable
        Return connection.getOldApplicationReportDT(userFilter, processFilter, pcFilter, startDateFrom, startDateTo)
    End Function
    Function getEncryptionReportDataTable(Optional ByVal userFilter As String = "", Optional ByVal fileFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal startDateFrom As Date = Nothing, Optional ByVal startDateTo As Date = Nothing) As DataTable
        Return connection.getOldEncryptionReportDT(userFilter, fileFilter, pcFilter, startDateFrom, startDateTo)
    End Function
    Function getFileReportDataTable(Optional ByVal nameFilter As String = "", Optional ByVal dateFilterFrom As Date = Nothing, Optional ByVal dateFilterTo As Date = Nothing, Optional ByVal typeFilter As String = "", Optional ByVal pcFilter As String = "", Optional ByVal pcAccessedFilter As String = "", Optional ByVal programUsedFilter As String = "", Optional ByVal userFilter As String = "") As DataTable
        Return connection.getOldFileReportDT(nameFilter, dateFilterFrom, dateFilterTo, typeFilter, pcFilter, pcAccessedFilter, programUsedFilter, userFilter)
    End Function
    Function getInternetReportDataTable(Optional ByVal url As String = "", Optional ByVal host As String = "", Optional ByVal referer As String = "", Optional ByVal ip As String = "", Optional ByVal usuario As String = "", Optional ByVal equipo As String = "", Optional ByVal tipoUsuario As String = "", Optional ByVal fechaDesde As Date = Nothing, Optional ByVal fechaHasta As Date = Nothing) As DataTable
        Return connection.getInternetReportDT(url, host, referer, ip, usuario, equipo, tipoUsuario, fechaDesde, fechaHasta)
    End Function

    Function addForbiddenURL(ByVal url As String, ByVal pcname As String) As Boolean
        Try
            ' Reads this computer's current list and adds the URL only if it is absent, so
            ' repeated calls never duplicate it. The whole list is then written back.
            Dim list As List(Of String) = remoteSettings.listOfForbiddenURLs(pcname)
            If Not list.Contains(url) Then list.Add(url)
            remoteSettings.listOfForbiddenURLs(pcname) = list
            ' Blocking and the necesitaReinicioServicio flag are set under "Everyone" even when
            ' the URL was already listed.
            remoteSettings.forbidAccessToSomeInternetWebsites(pcname, "Everyone") = True
            remoteSettings.necesitaReinicioServicio(pcname, "Everyone") = True
            Return True
        Catch ex As Exception
            ' Any exception from the settings reads or writes is logged and returned as False.
            ' Writes made earlier in the Try stay in place.
            log.Anotacion(ex)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Compares the two names case-insensitively, so "SRV01" and "srv01" match and the method
    ''' returns True.
    ''' </summary>
    Function isServer() As Boolean
        Return localSettings.pcNameInConnectionString.ToLower = My.Computer.Name.ToLower
    End Function


End Class
