''' <summary>
''' The processes of the program name.exe. Under Mono a program runs as "mono name.exe", so its
''' process name is mono's and the program is read from its command line.
''' </summary>
Public Class procesos
    Public Shared Function getProcessesByProgramName(ByVal name As String) As List(Of Process)
        Dim lista As New List(Of Process)(Process.GetProcessesByName(name))
        For Each proceso As Process In Process.GetProcesses()
            Try
                Dim commandLine() As String = File.ReadAllText("/proc/" & proceso.Id & "/cmdline").Split(ChrW(0))
                If commandLine.Length > 1 AndAlso Path.GetFileName(commandLine(1)) = name & ".exe" AndAlso Not lista.Exists(Function(p) p.Id = proceso.Id) Then lista.Add(proceso)
            Catch ex As Exception
            End Try
        Next
        Return lista
    End Function
End Class
