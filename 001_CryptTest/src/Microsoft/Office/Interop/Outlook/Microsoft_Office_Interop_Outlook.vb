Imports CryptTest
Imports System.Runtime.InteropServices

Namespace Global.Microsoft.Office.Interop.Outlook
<ComImport(), Guid("00063006-0000-0000-C000-000000000046"), TypeIdentifier()>Public Interface MAPIFolder
    <DispId(12544)> ReadOnly Property Items As <MarshalAs(UnmanagedType.Interface)> Items
End Interface
''' <summary>
''' Values must equal Outlook's OlDefaultFolders constants. The gaps are values not declared here.
''' </summary>
<TypeIdentifier("00062fff-0000-0000-c000-000000000046", "Microsoft.Office.Interop.Outlook.OlDefaultFolders")>Public Enum OlDefaultFolders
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
<ComImport(), Guid("00063002-0000-0000-C000-000000000046"), TypeIdentifier()>Public Interface _NameSpace
    <DispId(8459)> Function GetDefaultFolder(<[In]()> FolderType As OlDefaultFolders) As <MarshalAs(UnmanagedType.Interface)> MAPIFolder
    <DispId(8454)> Sub Logoff()
    <DispId(8453)> Sub Logon(<[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal Profile As Object = Nothing, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal Password As Object = Nothing, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal ShowDialog As Object = Nothing, <[In](), MarshalAs(UnmanagedType.Struct)> Optional ByVal NewSession As Object = Nothing)
End Interface
End Namespace
