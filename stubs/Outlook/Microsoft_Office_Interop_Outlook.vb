' STAND-IN for Microsoft Outlook (its Microsoft.Office.Interop.Outlook types), which does not exist here.
' The interface declarations are the ones 001_CryptTest embedded; the classes below serve the Contacts
' folder from the text file outlook-contacts.txt (one "Full name;e-mail" per line) in the stand-ins folder
' ($ETENCRYPT_STANDINS, else <temp>/etencrypt-standins). Without that file Outlook counts as not installed.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Outlook
<Guid("00063006-0000-0000-C000-000000000046")>Public Interface MAPIFolder
    <DispId(12544)> ReadOnly Property Items As <MarshalAs(UnmanagedType.Interface)> Items
End Interface
''' <summary>
''' Values must equal Outlook's OlDefaultFolders constants. The gaps are values not declared here.
''' </summary>
Public Enum OlDefaultFolders
    olFolderDeletedItems = 3
    olFolderOutbox = 4
    olFolderSentMail = 5
    olFolderInbox = 6
    olFolderCalendar = 9
    olFolderContacts = 10
    olFolderJournal = 11
    olFolderNotes = 12
    olFolderTasks = 13
    olFolderDrafts = 16
    olPublicFoldersAllPublicFolders = 18
    olFolderConflicts = 19
    olFolderSyncIssues = 20
    olFolderLocalFailures = 21
    olFolderServerFailures = 22
    olFolderJunk = 23
    olFolderRssFeeds = 25
    olFolderToDo = 28
    olFolderManagedEmail = 29
    olFolderSuggestedContacts = 30
End Enum
<Guid("00063002-0000-0000-C000-000000000046")>Public Interface _NameSpace
    <DispId(8459)> Function GetDefaultFolder(<[In]()> FolderType As OlDefaultFolders) As <MarshalAs(UnmanagedType.Interface)> MAPIFolder
    <DispId(8454)> Sub Logoff()
    <DispId(8453)> Sub Logon(<[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal Profile As Object = Nothing, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal Password As Object = Nothing, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal ShowDialog As Object = Nothing, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal NewSession As Object = Nothing)
End Interface

Public Class Application
    Friend Shared ReadOnly contactsFile As String = Path.Combine(If(Environment.GetEnvironmentVariable("ETENCRYPT_STANDINS"), Path.Combine(Path.GetTempPath(), "etencrypt-standins")), "outlook-contacts.txt")

    Public Sub New()
        If Not File.Exists(contactsFile) Then Throw New COMException("Outlook is not installed (no " & contactsFile & ").")
    End Sub

    ''' <summary>
    ''' Type is ignored here; Outlook accepts only "MAPI".
    ''' </summary>
    Public Function GetNamespace(ByVal Type As String) As [NameSpace]
        Return New [NameSpace]
    End Function
End Class

Public Class [NameSpace]
    Implements _NameSpace

    ''' <summary>
    ''' Any folder but Contacts throws here, whereas Outlook returns the requested default folder.
    ''' </summary>
    Public Function GetDefaultFolder(FolderType As OlDefaultFolders) As MAPIFolder Implements _NameSpace.GetDefaultFolder
        If FolderType <> OlDefaultFolders.olFolderContacts Then Throw New COMException("Only the Contacts folder is served.")
        Return New ContactsFolder
    End Function

    ''' <summary>
    ''' Empty here; Outlook ends the MAPI session.
    ''' </summary>
    Public Sub Logoff() Implements _NameSpace.Logoff
    End Sub

    ''' <summary>
    ''' Empty here, so all arguments are ignored; Outlook logs on to a MAPI profile.
    ''' </summary>
    Public Sub Logon(Optional Profile As Object = Nothing, Optional Password As Object = Nothing, Optional ShowDialog As Object = Nothing, Optional NewSession As Object = Nothing) Implements _NameSpace.Logon
    End Sub
End Class

Public Class ContactsFolder
    Implements MAPIFolder

    Public ReadOnly Property Items As Items Implements MAPIFolder.Items
        Get
            Dim lista As New Items
            For Each linea In File.ReadAllLines(Application.contactsFile)
                Dim campos = linea.Split(";"c)
                If campos.Length >= 2 Then lista.contactos.Add(New ContactItem With {.FullName = campos(0).Trim, .Email1Address = campos(1).Trim})
            Next
            Return lista
        End Get
    End Property
End Class

''' <summary>Outlook's collections count from 1.</summary>
Public Class Items
    Friend contactos As New List(Of ContactItem)

    Public ReadOnly Property Count As Integer
        Get
            Return contactos.Count
        End Get
    End Property

    ''' <summary>
    ''' Only numeric positions work here; Outlook also accepts a name as Index.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Index As Object) As Object
        Get
            Return contactos(CInt(Index) - 1)
        End Get
    End Property
End Class

Public Class ContactItem
    Public Property FullName As String
    Public Property Email1Address As String
End Class
End Namespace
