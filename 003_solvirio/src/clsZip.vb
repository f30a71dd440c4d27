' Gathers pairs of a file on disk and its name inside the archive, then writes them into a zip
' through SharpZipLib's ZipOutputStream. It can also read an existing zip with ZipInputStream to
' extract one entry or all of them into a folder. The archive path is fixed at construction, and
' the optional password applies to both writing and reading. Extraction converts entry names from
' forward slashes to backslashes, creates parent folders as needed, replaces existing files, and
' skips entries that IsInsideFolder places outside the target folder.
Imports solvirio.RegistryClass

Public Class clsZip
    Public Structure sFiles
        Dim PhysicalFile As String
        Dim MappedFile As String
    End Structure
    Private _Password As String
    Private _Zip_File As String

    Private _Compression As eCompression = eCompression.None

    ''' <summary>
    ''' A 1-based list of files to archive. Slot 0 stays empty, and NbFiles is both the count and
    ''' the highest used index, so CreateZip loops from 1 to NbFiles.
    ''' </summary>
    Private Files() As sFiles
    Private NbFiles As Integer
    ''' <summary>
    ''' Buffer size for CreateZip. ReDim with an upper bound of 1024 gives 1025 bytes, which still
    ''' fits the Short read counter.
    ''' </summary>
    Private UnByte As Long = 1024

    ''' <summary>
    ''' Raised after every AddFile, after each folder level of AddFolder, and at the end of Extract
    ''' and the single-argument ExtractAll; CreateZip and the exclusion overload of ExtractAll do
    ''' not raise it.
    ''' </summary>
    Public Event Fin()

    Public Sub New(ByVal Zip_File As String, Optional ByVal Password As String = "")
        _Zip_File = Zip_File
        _Password = Password
        NbFiles = 0
        ' Creates the unused slot 0, so the first AddFile grows the array to index 1.
        ReDim Files(NbFiles)
    End Sub

    Public ReadOnly Property ZipFile() As String
        Get
            ZipFile = _Zip_File
        End Get
    End Property

    Public Property Password() As String
        Get
            Password = _Password
        End Get
        Set(ByVal Value As String)
            _Password = Value
        End Set
    End Property
    Public Property Compression() As eCompression
        Get
            Compression = _Compression
        End Get
        Set(ByVal Value As eCompression)
            _Compression = Value
        End Set
    End Property
    Public Sub AddFile(ByVal PhysicalFile As String, Optional ByVal MappedFile As String = "")
        NbFiles += 1
        ReDim Preserve Files(NbFiles)
        If MappedFile = "" Then
            ' Defaults the archive name to the text after the last backslash, e.g. "C:\data\a.txt"
            ' becomes "a.txt". A path without a backslash is kept whole, because LastIndexOf
            ' returns -1.
            MappedFile = PhysicalFile.Substring(PhysicalFile.LastIndexOf("\") + 1)
        End If
        Files(NbFiles).PhysicalFile = PhysicalFile
        Files(NbFiles).MappedFile = MappedFile
        RaiseEvent Fin()
    End Sub
    ''' <summary>
    ''' Adds the folder's own files, then recurses into each subfolder with the subfolder's name
    ''' appended to the mapped path. E.g. from "C:\src" with no mapped path, "C:\src\a.txt" maps to
    ''' "a.txt" and "C:\src\img\b.png" maps to "img\b.png".
    ''' </summary>
    Public Sub AddFolder(ByVal Folder As String, Optional ByVal MappedPath As String = "")
        Dim F As String
        If MappedPath <> "" Then
            If Not MappedPath.EndsWith("\") Then
                MappedPath += "\"
            End If
        End If
        AddFiles(Folder, MappedPath)
        For Each F In System.IO.Directory.GetDirectories(Folder)
            AddFolder(F, MappedPath & F.Substring(F.LastIndexOf("\") + 1))
        Next
        RaiseEvent Fin()
    End Sub
    Public Sub AddFiles(ByVal Folder As String, Optional ByVal MappedPath As String = "")
        Dim FileName As String
        ' Only the folder's direct files are listed here; subfolders are handled by AddFolder.
        Dim AllFiles() As String = System.IO.Directory.GetFiles(Folder)
        If MappedPath <> "" Then
            If Not MappedPath.EndsWith("\") Then
                MappedPath += "\"
            End If
        End If
        For Each FileName In AllFiles
            AddFile(FileName, MappedPath & System.IO.Path.GetFileName(FileName))
        Next
    End Sub

    Public Sub CreateZip()
        Dim Buffer() As Byte
        Dim InS As System.IO.FileStream
        Dim Out As System.IO.FileStream = System.IO.File.Create(_Zip_File)
        ReDim Buffer(UnByte)
        Dim ReadLen As Short = 1
        Dim WriteLen As Integer
        Dim File As Integer
        Dim Entry As ICSharpCode.SharpZipLib.Zip.ZipEntry
        Dim Zip As New ICSharpCode.SharpZipLib.Zip.ZipOutputStream(Out)
        ' The password is set before any entry is added, so every entry written by this call is
        ' encrypted with it.
        If _Password <> "" Then Zip.Password = _Password
        Try
            For File = 1 To NbFiles
                InS = New System.IO.FileStream(Files(File).PhysicalFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Entry = New ICSharpCode.SharpZipLib.Zip.ZipEntry(Files(File).MappedFile)
                Zip.PutNextEntry(Entry)
                Zip.SetLevel(6)
                ' The first read happens before the loop, so an empty file writes zero bytes and
                ' the test 0 < 0 ends the loop at once. Larger files keep reading until the bytes
                ' written reach the file's length.
                WriteLen = InS.Read(Buffer, 0, Buffer.Length)
                Zip.Write(Buffer, 0, WriteLen)
                Try
                    Do While WriteLen < InS.Length
                        ReadLen = InS.Read(Buffer, 0, Buffer.Length)
                        Zip.Write(Buffer, 0, ReadLen)
                        WriteLen += ReadLen
                    Loop
                Catch ex As Exception
                    Throw ex
                End Try
                InS.Close()
            Next
            Zip.Finish()
            Zip.Close()
        Finally
            ' The output file is closed even when reading or compressing fails, and the exception
            ' still reaches the caller.
            Out.Close()
        End Try
    End Sub
    ''' <summary>
    ''' FileToExtract must use backslashes and match the entry's full name ignoring case, e.g.
    ''' "docs\a.txt" for the entry "docs/a.txt". When no entry matches, nothing is written and no
    ''' error is raised, but Fin is still raised.
    ''' </summary>
    Public Sub Extract(ByVal FileToExtract As String, ByVal Folder As String)
        If FileToExtract = "" Then
            Exit Sub
        End If
        If Folder = "" Then
            Exit Sub
        End If
        If Not Folder.EndsWith("\") Then
            Folder += "\"
        End If
        Dim Entry As ICSharpCode.SharpZipLib.Zip.ZipEntry
        Dim FileFound As Boolean = False
        Dim Zip As New ICSharpCode.SharpZipLib.Zip.ZipInputStream(System.IO.File.OpenRead(_Zip_File))
        If _Password <> "" Then Zip.Password = _Password
        Dim Out As System.IO.FileStream = Nothing
        Try
            ' Entries are scanned in order, and the loop stops at the first match. This leaves the
            ' stream positioned at that entry's data, so the reads below return its contents.
            Do
                Entry = Zip.GetNextEntry()
                If Entry Is Nothing Then
                    Exit Do
                End If
                If LCase(Entry.Name.Replace("/", "\")) = LCase(FileToExtract) Then
                    FileFound = True
                    Exit Do
                End If
            Loop
            If FileFound AndAlso IsInsideFolder(Folder, FileToExtract) Then
                Dim Buffer() As Byte
                Dim Dirs() As String = FileToExtract.Split("\")
                Dim Dir As Short
                Dim DirTemp As String
                ' Creates each parent folder in turn, stopping before the last segment, which is
                ' the file name; for "a\b\c.txt" that is Folder\a\ and then Folder\a\b\.
                For Dir = 0 To Dirs.Length - 2
                    If Not System.IO.Directory.Exists(Folder & Dirs(Dir)) Then
                        DirTemp = Folder
                        For C5 As Short = 0 To Dir
                            DirTemp += Dirs(C5) & "\"
                        Next
                        System.IO.Directory.CreateDirectory(DirTemp)
                    End If
                Next
                If System.IO.File.Exists(Folder & FileToExtract) Then
                    Try
                        System.IO.File.Delete(Folder & FileToExtract)
                    Catch ex As Exception
                        Throw ex
                    End Try
                End If
                Out = System.IO.File.Create(Folder & FileToExtract)
                ' An upper bound of 2048 gives a 2049-byte buffer. The same variable then holds
                ' each read count until Read returns 0 at the end of the entry.
                Dim UnByte As Short = 2048
                ReDim Buffer(UnByte)
                Do
                    UnByte = Zip.Read(Buffer, 0, Buffer.Length)
                    If UnByte <= 0 Then Exit Do
                    Out.Write(Buffer, 0, UnByte)
                Loop
            End If
        Finally
            If Out IsNot Nothing Then Out.Close()
            Zip.Close()
        End Try
        RaiseEvent Fin()
    End Sub
    Public Sub ExtractAll(ByVal Folder As String)
        If Folder = "" Then
            Exit Sub
        End If
        If Not Folder.EndsWith("\") Then
            Folder += "\"
        End If
        Dim Entry As ICSharpCode.SharpZipLib.Zip.ZipEntry
        Dim EntryName As String
        Dim Zip As New ICSharpCode.SharpZipLib.Zip.ZipInputStream(System.IO.File.OpenRead(_Zip_File))
        If _Password <> "" Then Zip.Password = _Password
        ' Entries that fail IsInsideFolder are skipped without creating anything. The next entry
        ' is fetched before Continue, because the loop itself does not advance.
        Entry = Zip.GetNextEntry()
        Do While Not Entry Is Nothing
            EntryName = Entry.Name.Replace("/", "\")
            If Not IsInsideFolder(Folder, EntryName) Then
                Entry = Zip.GetNextEntry()
                Continue Do
            End If
            ' Every segment but the last is a folder to create. A directory entry such as "a/"
            ' splits into "a" and an empty name, so it creates Folder\a\ and is then skipped
            ' before any file is written.
            Dim Dirs() As String = EntryName.Split("\")
            Dim Dir As Short
            Dim CurDir As String = Folder
            For Dir = 0 To Dirs.Length - 2
                CurDir += Dirs(Dir)
                If Not CurDir.EndsWith("\") Then
                    CurDir += "\"
                End If
                If Not System.IO.Directory.Exists(CurDir) Then
                    System.IO.Directory.CreateDirectory(CurDir)
                End If
            Next
            If Entry.IsDirectory Then
                Entry = Zip.GetNextEntry()
                Continue Do
            End If
            If System.IO.File.Exists(Folder & EntryName) Then
                Try
                    System.IO.File.Delete(Folder & EntryName)
                Catch ex As Exception
                    Throw ex
                End Try
            End If
            ' Ensures the target folder exists for entries at the archive root, where the loop
            ' above creates nothing; CreateDirectory does nothing when the folder already exists.
            System.IO.Directory.CreateDirectory(Folder)
            Dim Out As System.IO.FileStream = System.IO.File.Create(Folder & EntryName)
            Dim Buffer() As Byte
            Dim UnByte As Short = 2048
            ReDim Buffer(UnByte)
            Do
                UnByte = Zip.Read(Buffer, 0, Buffer.Length)
                If UnByte <= 0 Then Exit Do
                Out.Write(Buffer, 0, UnByte)
            Loop
            Out.Close()
            Entry = Zip.GetNextEntry()
        Loop
        Zip.Close()
        RaiseEvent Fin()
    End Sub
    ''' <summary>
    ''' Works like the other overload, except that names listed in ExcludeFiles are skipped by a
    ''' case-insensitive comparison against the full backslash path. Directory entries are never
    ''' created on their own, so only folders that contain extracted files appear.
    ''' </summary>
    Public Sub ExtractAll(ByVal Folder As String, ByVal ExcludeFiles() As String)
        If Folder = "" Then
            Exit Sub
        End If
        If Not Folder.EndsWith("\") Then
            Folder += "\"
        End If
        Dim Exclude As Short
        Dim Entry As ICSharpCode.SharpZipLib.Zip.ZipEntry
        Dim EntryName As String
        Dim VerifyFile As Boolean = False
        Dim Zip As New ICSharpCode.SharpZipLib.Zip.ZipInputStream(System.IO.File.OpenRead(_Zip_File))
        If _Password <> "" Then Zip.Password = _Password
        Entry = Zip.GetNextEntry()
        Do While Not Entry Is Nothing
            EntryName = Entry.Name.Replace("/", "\")
            VerifyFile = False
            For Exclude = 0 To ExcludeFiles.Length - 1
                If LCase(EntryName) = LCase(ExcludeFiles(Exclude)) Then
                    VerifyFile = True
                    Exit For
                End If
            Next
            If Not VerifyFile AndAlso Not Entry.IsDirectory AndAlso IsInsideFolder(Folder, EntryName) Then
                Dim Dirs() As String = EntryName.Split("\")
                Dim Dir As Short
                Dim CurDir As String = Folder
                For Dir = 0 To Dirs.Length - 2
                    CurDir += Dirs(Dir)
                    If Not CurDir.EndsWith("\") Then
                        CurDir += "\"
                    End If
                    If Not System.IO.Directory.Exists(CurDir) Then
                        System.IO.Directory.CreateDirectory(CurDir)
                    End If
                Next
                If System.IO.File.Exists(Folder & EntryName) Then
                    Try
                        System.IO.File.Delete(Folder & EntryName)
                    Catch ex As Exception
                        Throw ex
                    End Try
                End If
                Dim Out As System.IO.FileStream = System.IO.File.Create(Folder & EntryName)
                Dim Buffer() As Byte
                Dim UnByte As Short = 2048
                ReDim Buffer(UnByte)
                Do
                    UnByte = Zip.Read(Buffer, 0, Buffer.Length)
                    If UnByte <= 0 Then Exit Do
                    Out.Write(Buffer, 0, UnByte)
                Loop
                Out.Close()
            End If
            Entry = Zip.GetNextEntry()
        Loop
        Zip.Close()
    End Sub

    ''' <summary>
    ''' Resolves both paths with GetFullPath so ".." segments count, then requires the target to
    ''' start with the base plus the platform's separator. E.g. base "C:\out\" rejects "..\x" and also
    ''' "C:\out2\x". A rooted EntryName replaces Folder in Combine and is judged as given.
    ''' </summary>
    Private Shared Function IsInsideFolder(ByVal Folder As String, ByVal EntryName As String) As Boolean
        Dim BasePath As String = System.IO.Path.GetFullPath(Folder)
        If Not BasePath.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
            BasePath += System.IO.Path.DirectorySeparatorChar
        End If
        Dim TargetPath As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(Folder, EntryName))
        Return TargetPath.StartsWith(BasePath, StringComparison.OrdinalIgnoreCase)
    End Function

    Enum eCompression
        None = 0
        Standard = 5
        Maximum = 10
    End Enum
End Class
