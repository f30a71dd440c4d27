Imports System.Data.Common
Imports solvirioSettings
Public Enum requesterEnum
    gartenex
    secpb
    End Enum
Public Class ServiceDAL

    ''' <summary>
    ''' Returns a fresh instance. The class holds no instance fields, so every instance behaves the
    ''' same.
    ''' </summary>
    Public Shared Function defaultConnection() As ServiceDAL
        Return New ServiceDAL
    End Function
    ''' <summary>
    ''' Opens the connection only when its state is Closed. Connections from getSqlConnection arrive
    ''' already open, so there the check does nothing. Any other state is passed through unchanged.
    ''' </summary>
    Public Shared Function getSqlCommandObject(ByVal connection As DbConnection) As DbCommand
        Dim command As DbCommand = New SqlClient.SqlCommand("", connection)

        If command.Connection.State = ConnectionState.Closed Then
            command.Connection.Open()
        End If

        Return command

    End Function
    ''' <summary>
    ''' Builds a command without touching the connection's state, so the caller must pass a
    ''' connection that is already open. rowExists and the request methods meet this by using
    ''' getSqlConnection.
    ''' </summary>
    Public Shared Function getNewSqlCommandObject(ByVal connection As DbConnection) As DbCommand

        Return New SqlClient.SqlCommand("", connection)

    End Function
    ''' <summary>
    ''' Hands back an opened connection that the caller owns and must dispose; every method here
    ''' wraps it in Using. An open failure throws to the caller, because the Open happens outside
    ''' the Try blocks of the methods.
    ''' </summary>
    Public Shared Function getSqlConnection() As DbConnection
        Dim conn As DbConnection
        Dim connectionString As String = localSettings.connectionString
        conn = New SqlClient.SqlConnection(connectionString)
        conn.Open()
        Return conn

    End Function
    ''' <summary>
    ''' Same pattern as getSqlConnection but against the separate licences catalog. Only
    ''' getClientsList uses it.
    ''' </summary>
    Public Shared Function getw2003SqlConnection() As DbConnection
        Dim conn As DbConnection
        Dim connectionString As String = localSettings.w2003connectionstring
        conn = New SqlClient.SqlConnection(connectionString)
        conn.Open()
        Return conn
    End Function
    ''' <summary>
    ''' Values always arrive as String, so callers passing 1 or 0 get the text "1" or "0". For Bit,
    ''' CBool turns that text into True or False before binding. The SqlDbType is set after Add so
    ''' it replaces the type inferred from the value. The lookup by name assumes each parameter name
    ''' appears once in the collection.
    ''' </summary>
    Private Sub addParameter(ByRef comando As DbCommand, ByVal name As String, ByVal value As String, ByVal type As SqlDbType)
        comando.Parameters.Add(New SqlClient.SqlParameter(name, If(type = SqlDbType.Bit, CObj(CBool(value)), value)))
        CType(comando.Parameters(name), SqlClient.SqlParameter).SqlDbType = type
    End Sub

    ''' <summary>
    ''' The row is found by comparing the full serialized report text, so only a row whose stored
    ''' Report matches that serialization exactly is deleted. Errors are logged and swallowed, so
    ''' the caller cannot tell whether anything was removed.
    ''' </summary>
    Public Sub removeReportRow(ByVal report As reportInfoObject)
        Using conn As DbConnection = getSqlConnection()
            Dim comando As DbCommand = getSqlCommandObject(conn)
            comando.CommandText = ""
            Try
                comando.CommandText += "DELETE FROM Reports WHERE Report=@report"
                addParameter(comando, "@report", serializer.objectToString(report), SqlDbType.VarChar)

                log.anotacion(comando.CommandText)
                log.anotacion(serializer.objectToString(report))
                comando.ExecuteNonQuery()

            Catch ex As Exception
                log.anotacion(ex)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Inserts or updates keyed on CIFEmpresa plus equipo. The existence check runs first on its
    ''' own connection, so it is not atomic with the write that follows.
    ''' </summary>
    Public Sub addReportRow(ByVal report As reportInfoObject, ByVal Optional isParentalControl As Boolean = False, ByVal Optional isEnglishVersion As Boolean = False)

        Using conn As DbConnection = getSqlConnection()

            Dim comando As DbCommand = getSqlCommandObject(conn)
            comando.CommandText = ""
            Try

                If rowExists(report) Then
                    ' The UPDATE does not change the server flag; the @serv parameter bound below
                    ' is simply left unused in that case.
                    comando.CommandText += "UPDATE Reports SET Report=@report, lastUpdate=@date, controlParental=@parental, englishVersion=@en WHERE CIFEmpresa=@cif and equipo=@pc"
                Else
                    ' This INSERT is positional, so it depends on the Reports column order being
                    ' cif, report, pc, date, server, parental, english.
                    comando.CommandText += "INSERT INTO Reports VALUES (@cif,@report,@pc,@date,@serv,@parental,@en)"
                End If
                comando.CommandText += ";"

                addParameter(comando, "@report", serializer.objectToString(report), SqlDbType.VarChar)
                addParameter(comando, "@cif", report.companyCIF, SqlDbType.VarChar)
                addParameter(comando, "@pc", report.computerName, SqlDbType.VarChar)
                ' The date is bound as VarChar, so whatever text conversion lastDateServiceActive
                ' yields is what gets stored.
                addParameter(comando, "@date", report.lastDateServiceActive, SqlDbType.VarChar)

                If report.isServer Then
                    addParameter(comando, "@serv", 1, SqlDbType.Bit)
                Else
                    addParameter(comando, "@serv", 0, SqlDbType.Bit)
                End If

                If isParentalControl Then
                    addParameter(comando, "@parental", 1, SqlDbType.Bit)
                Else
                    addParameter(comando, "@parental", 0, SqlDbType.Bit)
                End If

                If isEnglishVersion Then
                    addParameter(comando, "@en", 1, SqlDbType.Bit)
                Else
                    addParameter(comando, "@en", 0, SqlDbType.Bit)
                End If

                comando.ExecuteNonQuery()

            Catch ex As Exception
                log.anotacion(ex)
            End Try
        End Using
    End Sub
    Public Sub addReportRows(ByVal reports As List(Of reportInfoObject), ByVal Optional isEnglishVersion As Boolean = False)
        Using conn As DbConnection = getSqlConnection()

            Dim comando As DbCommand = getSqlCommandObject(conn)
            comando.CommandText = ""
            Try
                Dim rowCounter = 0
                For Each report As reportInfoObject In reports
                    If report.companyCIF = "" Then
                        Continue For
                    End If
                    If rowExists(report) Then
                        ' The batch UPDATE leaves controlParental untouched, so an existing
                        ' parental flag survives; new rows are inserted with 0.
                        comando.CommandText += "UPDATE Reports SET Report=@report" + rowCounter.ToString + ", lastUpdate=@date" + rowCounter.ToString + ", englishVersion=@en" + rowCounter.ToString + " WHERE CIFEmpresa=@cif" + rowCounter.ToString + " and equipo=@pc" + rowCounter.ToString
                    Else
                        comando.CommandText += "INSERT INTO Reports VALUES (@cif" + rowCounter.ToString + ",@report" + rowCounter.ToString + ",@pc" + rowCounter.ToString + ",@date" + rowCounter.ToString + ",@serv" + rowCounter.ToString + ",@parental" + rowCounter.ToString + ",@en" + rowCounter.ToString + ")"
                    End If
                    comando.CommandText += ";"

                    addParameter(comando, "@report" + rowCounter.ToString, serializer.objectToString(report), SqlDbType.VarChar)
                    addParameter(comando, "@cif" + rowCounter.ToString, report.companyCIF, SqlDbType.VarChar)
                    addParameter(comando, "@pc" + rowCounter.ToString, report.computerName, SqlDbType.VarChar)
                    addParameter(comando, "@date" + rowCounter.ToString, report.lastDateServiceActive, SqlDbType.VarChar)
                    addParameter(comando, "@parental" + rowCounter.ToString, 0, SqlDbType.Bit)
                    If report.isServer Then
                        addParameter(comando, "@serv" + rowCounter.ToString, 1, SqlDbType.Bit)
                    Else
                        addParameter(comando, "@serv" + rowCounter.ToString, 0, SqlDbType.Bit)
                    End If

                    If isEnglishVersion Then
                        addParameter(comando, "@en" + rowCounter.ToString, 1, SqlDbType.Bit)
                    Else
                        addParameter(comando, "@en" + rowCounter.ToString, 0, SqlDbType.Bit)
                    End If
                    comando.ExecuteNonQuery()
                    comando.CommandText = ""
                    comando.Parameters.Clear()
                    rowCounter += 1
                Next
            Catch ex As Exception
                log.anotacion(ex)
            End Try
        End Using
    End Sub
    
    ''' <summary>
    ''' Counts matches on both key columns using its own connection, so callers can run it while
    ''' their own command is still being built. Any count above zero, including duplicates, counts
    ''' as existing.
    ''' </summary>
    Private Function rowExists(ByVal report As reportInfoObject) As Boolean
        Dim rowsCounter As Integer
        Using conn As DbConnection = getSqlConnection()

            Dim comando As DbCommand = getNewSqlCommandObject(conn)
            comando.CommandText = "SELECT COUNT(CIFEmpresa) FROM Reports WHERE CIFEmpresa=@cif and equipo=@pc"
            addParameter(comando, "@cif", report.companyCIF, SqlDbType.VarChar)
            addParameter(comando, "@pc", report.computerName, SqlDbType.VarChar)

            rowsCounter = CInt(comando.ExecuteScalar())
        End Using
        Return rowsCounter > 0
    End Function

    ''' <summary>
    ''' Loads every non-parental row with a non-empty CIF and deserializes its Report column. The
    ''' rows are then reordered in memory, so the ORDER BY in the SQL does not decide the final
    ''' order.
    ''' </summary>
    Public Function getReportList() As List(Of reportInfoObject)
        Using conn As DbConnection = getSqlConnection()

            Dim comando As DbCommand = getSqlCommandObject(conn)
            comando.CommandText = ""
            comando.CommandText += "SELECT * FROM Reports where cifempresa <> '' and controlparental=0 order by cifempresa, esservidor desc"

            Dim list As List(Of reportInfoObject)
            Using reader As SqlClient.SqlDataReader = comando.ExecuteReader
                list = New List(Of reportInfoObject)
                While reader.Read
                    Dim report = CType(serializer.stringToObject(reader("Report")), reportInfoObject)
                    list.Add(report)
                End While
            End Using

            ' Newest licence installation comes first. A report with no licence throws here,
            ' outside the Try, and the exception reaches the caller.
            Dim initialList = (From reportInfoObject In list Order By reportInfoObject.licence.fechaInstalacionLicencia Descending).ToList

            list = New List(Of reportInfoObject)
            Dim group = 0
            Try
                ' GroupBy keeps groups in order of first appearance and keeps the items in source
                ' order. Each company's reports therefore come out together, newest first, with
                ' companies ordered by their newest install. The loop ends when ElementAtOrDefault
                ' runs past the last group and returns Nothing; ToList then throws and the Catch
                ' stops the loop. For example, A (newest), B, A becomes A, A, B.
                While (group <> -1)
                    list.AddRange(initialList.GroupBy(Function(reportInfoObject) reportInfoObject.licence.cif).ElementAtOrDefault(group).ToList)
                    group += 1
                End While
            Catch ex As Exception
                group = -1
            End Try
            Return list
        End Using
    End Function
    Public Function getReportList(ByVal numberOfItems As Integer, ByVal offset As Integer) As List(Of reportInfoObject)
        Using conn As DbConnection = getSqlConnection()

            Dim comando As DbCommand = getSqlCommandObject(conn)
            comando.CommandText = ""
            ' ROW_NUMBER is 1-based and ordered by cif, equipo and esservidor. The outer query
            ' keeps rows numbered at or above offset and returns up to numberOfItems of them. With
            ' 20 and 21 that means rows 21 to 40, while offset 0 or 1 both start at the first row.
            comando.CommandText += "select top " + numberOfItems.ToString + " * from (select *, ROW_NUMBER() over (order by cifempresa,equipo,esservidor) as r_n_n from reports where cifempresa <> '') xx where cifempresa <> '' and r_n_n >=" + offset.ToString

            Dim list As List(Of reportInfoObject)
            Using reader As SqlClient.SqlDataReader = comando.ExecuteReader
                list = New List(Of reportInfoObject)
                While reader.Read
                    Dim report = CType(serializer.stringToObject(reader("Report")), reportInfoObject)
                    list.Add(report)
                End While
            End Using

            ' The same regrouping as in the other overload, applied only to the rows on this page.
            Dim initialList = (From reportInfoObject In list Order By reportInfoObject.licence.fechaInstalacionLicencia Descending).ToList

            list = New List(Of reportInfoObject)
            Dim group = 0
            Try
                While (group <> -1)
                    list.AddRange(initialList.GroupBy(Function(reportInfoObject) reportInfoObject.licence.cif).ElementAtOrDefault(group).ToList)
                    group += 1
                End While
            Catch ex As Exception
                group = -1
            End Try
            Return list
        End Using
    End Function

    ''' <summary>
    ''' Same counting approach as rowExists, but against the Requests table.
    ''' </summary>
    Private Function rowForRequestExists(ByVal CIF As String, ByVal equipo As String) As Boolean
        Dim rowsCounter As Integer
        Using conn As DbConnection = getSqlConnection()

            Dim comando As DbCommand = getNewSqlCommandObject(conn)
            comando.CommandText = "SELECT COUNT(CIFEmpresa) FROM Requests WHERE CIFEmpresa=@cif and equipo = @pc"
            addParameter(comando, "@cif", CIF, SqlDbType.VarChar)
            addParameter(comando, "@pc", equipo, SqlDbType.VarChar)

            rowsCounter = CInt(comando.ExecuteScalar())
        End Using
        Return rowsCounter > 0
    End Function
    ''' <summary>
    ''' Inserts or updates the Requests row for the CIF and machine, storing the whole serialized
    ''' request. Errors are logged and swallowed.
    ''' </summary>
    Public Sub setRequestReport(ByVal request As requestObject)

        Using conn As DbConnection = getSqlConnection()

            Dim comando As DbCommand = getNewSqlCommandObject(conn)
            comando.CommandText = ""
            Try

                If rowForRequestExists(request.CIFEmpresa, request.equipo) Then
                    comando.CommandText += "UPDATE Requests SET request=@request WHERE CIFEmpresa=@cif and equipo=@pc"
                Else
                    comando.CommandText += "INSERT INTO Requests(CIFEmpresa,equipo,request) VALUES (@cif,@pc,@request)"
                End If
                comando.CommandText += ";"

                addParameter(comando, "@cif", request.CIFEmpresa, SqlDbType.VarChar)
                addParameter(comando, "@pc", request.equipo, SqlDbType.VarChar)
                addParameter(comando, "@request", solvirioSettings.serializer.objectToString(request), SqlDbType.VarChar)

                comando.ExecuteNonQuery()

            Catch ex As Exception
                log.anotacion(ex)
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' When no row exists, ExecuteScalar yields Nothing, and VB treats Nothing &lt;&gt; "" as
    ''' False, so an empty requestObject is returned. A NULL column fails the String conversion, is
    ''' caught, and also gives an empty object. Callers cannot tell a missing row from a failure.
    ''' </summary>
    Public Function getRequestReport(ByVal cif As String, ByVal equipo As String) As requestObject
        Using conn As DbConnection = getSqlConnection()

            Dim comando As DbCommand = getSqlCommandObject(conn)
            comando.CommandText = ""
            Try

                comando.CommandText += "SELECT request FROM Requests WHERE CIFEmpresa=@cif and equipo=@pc"

                addParameter(comando, "@cif", cif, SqlDbType.VarChar)
                addParameter(comando, "@pc", equipo, SqlDbType.VarChar)


                Dim respuesta As String = comando.ExecuteScalar()
                If respuesta <> "" Then
                    Dim report As requestObject = CType(solvirioSettings.serializer.stringToObject(respuesta), requestObject)
                    Return report
                Else
                    Return New requestObject
                End If

            Catch ex As Exception
                log.anotacion(ex)
                Return New requestObject
            End Try
        End Using
    End Function
    ''' <summary>
    ''' Reads clients whose cliVersionEN is 'False' from the licences database, adding the email
    ''' filter only when one is given. Results are keyed by the uppercased CIF, so duplicate CIFs
    ''' overwrite each other and the last row read wins.
    ''' </summary>
    Public Function getClientsList(ByVal Optional email As String = "") As Dictionary(Of String, clienteSLicencias)
        Using conn As DbConnection = getw2003SqlConnection()

            Dim comando As DbCommand = getSqlCommandObject(conn)
            comando.CommandText = ""

            comando.CommandText += "SELECT * FROM clientes where cliVersionEN='False'"
            If email <> "" Then
                comando.CommandText += " and cliCor=@email"
                addParameter(comando, "@email", email, SqlDbType.VarChar)
            End If

            Using reader As SqlClient.SqlDataReader = comando.ExecuteReader
                Dim list As Dictionary(Of String, clienteSLicencias) = New Dictionary(Of String, clienteSLicencias)
                While reader.Read
                    Dim client As clienteSLicencias = New clienteSLicencias
                    client.nombre = reader("cliNom")
                    client.cif = reader("cliCif").ToString.ToUpper
                    client.telefono = reader("cliTel")
                    client.contacto = reader("cliPCo")
                    client.correo = reader("cliCor")
                    list(client.cif) = client
                End While
                Return list
            End Using
        End Using
    End Function
    Private Function boolToInt(ByVal value As Boolean) As Integer
        If value Then
            Return 1
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' The quoted separators are literal, so the output always uses '-' and ':' regardless of
    ''' culture, and HH gives a 24-hour clock.
    ''' </summary>
    Private Function formatDateToYyMmDdString(ByVal pdate As Date) As String
        Return pdate.ToString("yyyy'-'MM'-'dd HH':'mm':'ss")
    End Function
End Class
