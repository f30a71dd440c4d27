' Stand-in for System.DirectoryServices.AccountManagement, the Windows account store (local SAM or
' Active Directory), which Mono lacks. Only the members 003 calls. The machine store keeps what it is
' told in Mono's file registry, HKLM\SAM\Users\<name> (Sid, Enabled, flags, expiry date, password
' hash, groups) and HKLM\SAM\Groups\<sid>. On first use it holds the current account, member of
' Administrators (S-1-5-32-544). There is no domain here: a Domain context throws.
Imports Microsoft.Win32
Imports System.Security.Principal

Namespace Global.System.DirectoryServices.AccountManagement

    Public Enum ContextType
        Machine = 0
        Domain = 1
        ApplicationDirectory = 2
    End Enum

    Public Enum IdentityType
        SamAccountName = 0
        Name = 1
        UserPrincipalName = 2
        DistinguishedName = 3
        Sid = 4
        Guid = 5
    End Enum

    Public Class PrincipalContext
        Implements IDisposable
        Public ReadOnly Property ContextType As ContextType

        Public Sub New(ByVal contextType As ContextType)
            If contextType <> ContextType.Machine Then Throw New InvalidOperationException("No domain can be contacted from this computer.")
            Me.ContextType = contextType
            ensureStore()
        End Sub

        Friend Const USERS As String = "SAM\Users\"
        Friend Const GROUPS As String = "SAM\Groups\"
        Friend Const ADMINISTRATORS As String = "S-1-5-32-544"

        Private Shared Sub ensureStore()
            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(GROUPS & ADMINISTRATORS)
                If k.GetValue("Name") IsNot Nothing Then Return
                k.SetValue("Name", "Administrators")
            End Using
            Dim yo As New UserPrincipal(Nothing, Environment.UserName, "", True)
            yo.Save()
            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(USERS & Environment.UserName)
                k.SetValue("Groups", New String() {ADMINISTRATORS})
            End Using
        End Sub

        ''' <summary>Each call opens and closes its own registry keys, so nothing is left to release.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public MustInherit Class Principal
        Implements IDisposable
        Public Property Context As PrincipalContext
        Public Property Name As String
        Public Property Sid As SecurityIdentifier
        Friend MustOverride ReadOnly Property keyPath As String

        ''' <summary>Finds a user by name or SID, or the Administrators group by its SID.</summary>
        Public Shared Function FindByIdentity(ByVal context As PrincipalContext, ByVal identityValue As String) As Principal
            If identityValue = PrincipalContext.ADMINISTRATORS Then Return GroupPrincipal.FindByIdentity(context, identityValue)
            Dim u As UserPrincipal = UserPrincipal.FindByIdentity(context, IdentityType.Sid, identityValue)
            If u Is Nothing Then u = UserPrincipal.FindByIdentity(context, IdentityType.SamAccountName, identityValue)
            Return u
        End Function

        Public Function GetGroups() As PrincipalSearchResult(Of Principal)
            Dim result As New PrincipalSearchResult(Of Principal)
            Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(keyPath)
                If k IsNot Nothing Then
                    For Each sid As String In CType(k.GetValue("Groups", New String() {}), String())
                        Dim g As GroupPrincipal = GroupPrincipal.FindByIdentity(Context, sid)
                        If g IsNot Nothing Then result.Add(g)
                    Next
                End If
            End Using
            Return result
        End Function

        Public Function IsMemberOf(ByVal group As GroupPrincipal) As Boolean
            Return group IsNot Nothing AndAlso GetGroups().Any(Function(g) g.Sid = group.Sid)
        End Function

        Public MustOverride Sub Save()

        Public Sub Delete()
            Registry.LocalMachine.DeleteSubKeyTree(keyPath, False)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class PrincipalSearchResult(Of T)
        Inherits List(Of T)
    End Class

    Public Class UserPrincipal
        Inherits Principal

        Public Property Enabled As Boolean?
        Public Property PasswordNeverExpires As Boolean
        Public Property UserCannotChangePassword As Boolean
        Public Property PasswordNotRequired As Boolean
        Public Property AccountExpirationDate As Date?
        Private passwordHash As String = ""
        Private passwordExpired As Boolean

        Friend Overrides ReadOnly Property keyPath As String
            Get
                Return PrincipalContext.USERS & Name
            End Get
        End Property

        ''' <summary>A query template: PrincipalSearcher lists every user.</summary>
        Public Sub New(ByVal context As PrincipalContext)
            Me.Context = context
        End Sub

        Public Sub New(ByVal context As PrincipalContext, ByVal samAccountName As String, ByVal password As String, ByVal enabled As Boolean)
            Me.Context = context
            Me.Name = samAccountName
            Me.Enabled = enabled
            SetPassword(password)
        End Sub

        Public Shared Shadows Function FindByIdentity(ByVal context As PrincipalContext, ByVal identityType As IdentityType, ByVal identityValue As String) As UserPrincipal
            Using usuarios As RegistryKey = Registry.LocalMachine.OpenSubKey(PrincipalContext.USERS)
                If usuarios Is Nothing Then Return Nothing
                For Each nombre As String In usuarios.GetSubKeyNames()
                    Using k As RegistryKey = usuarios.OpenSubKey(nombre)
                        Dim found As Boolean
                        If identityType = IdentityType.Sid Then
                            found = CStr(k.GetValue("Sid")) = identityValue
                        Else
                            found = String.Equals(nombre, identityValue, StringComparison.OrdinalIgnoreCase)
                        End If
                        If found Then Return load(context, nombre, k)
                    End Using
                Next
            End Using
            Return Nothing
        End Function

        Private Shared Function load(ByVal context As PrincipalContext, ByVal nombre As String, ByVal k As RegistryKey) As UserPrincipal
            Dim u As New UserPrincipal(context)
            u.Name = CStr(k.GetValue("Name", nombre)) ' the file registry keeps key names in lower case
            u.Sid = New SecurityIdentifier(CStr(k.GetValue("Sid")))
            u.Enabled = CInt(k.GetValue("Enabled", 1)) = 1
            u.PasswordNeverExpires = CInt(k.GetValue("PasswordNeverExpires", 0)) = 1
            u.UserCannotChangePassword = CInt(k.GetValue("UserCannotChangePassword", 0)) = 1
            u.PasswordNotRequired = CInt(k.GetValue("PasswordNotRequired", 0)) = 1
            u.passwordExpired = CInt(k.GetValue("PasswordExpired", 0)) = 1
            u.passwordHash = CStr(k.GetValue("PasswordHash", ""))
            Dim caduca As String = CStr(k.GetValue("AccountExpirationDate", ""))
            If caduca <> "" Then u.AccountExpirationDate = Date.Parse(caduca, Globalization.CultureInfo.InvariantCulture)
            Return u
        End Function

        ''' <summary>Keeps a SHA-256 of the password, never the password itself.</summary>
        Public Sub SetPassword(ByVal newPassword As String)
            Using sha As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
                passwordHash = Convert.ToBase64String(sha.ComputeHash(Text.Encoding.UTF8.GetBytes(newPassword)))
            End Using
            passwordExpired = False
            If Sid IsNot Nothing Then Save()
        End Sub

        Public Sub ExpirePasswordNow()
            passwordExpired = True
            Save()
        End Sub

        ''' <summary>A new account gets the next free relative id under this machine's SID.</summary>
        Public Overrides Sub Save()
            If Sid Is Nothing Then
                Dim siguiente As Integer = 1000
                Using usuarios As RegistryKey = Registry.LocalMachine.CreateSubKey(PrincipalContext.USERS)
                    For Each nombre As String In usuarios.GetSubKeyNames()
                        Using k As RegistryKey = usuarios.OpenSubKey(nombre)
                            Dim s As String = CStr(k.GetValue("Sid"))
                            siguiente = Math.Max(siguiente, CInt(s.Substring(s.LastIndexOf("-"c) + 1)) + 1)
                        End Using
                    Next
                End Using
                Sid = New SecurityIdentifier("S-1-5-21-1004336348-1177238915-682003330-" & siguiente)
            End If
            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(keyPath)
                k.SetValue("Name", Name)
                k.SetValue("Sid", Sid.ToString())
                k.SetValue("Enabled", If(Enabled.GetValueOrDefault(True), 1, 0))
                k.SetValue("PasswordNeverExpires", If(PasswordNeverExpires, 1, 0))
                k.SetValue("UserCannotChangePassword", If(UserCannotChangePassword, 1, 0))
                k.SetValue("PasswordNotRequired", If(PasswordNotRequired, 1, 0))
                k.SetValue("PasswordExpired", If(passwordExpired, 1, 0))
                k.SetValue("PasswordHash", passwordHash)
                k.SetValue("AccountExpirationDate", If(AccountExpirationDate.HasValue, AccountExpirationDate.Value.ToString("s"), ""))
            End Using
        End Sub
    End Class

    Public Class GroupPrincipal
        Inherits Principal

        Public ReadOnly Property Members As New PrincipalCollection

        Friend Overrides ReadOnly Property keyPath As String
            Get
                Return PrincipalContext.GROUPS & Sid.ToString()
            End Get
        End Property

        Public Shared Shadows Function FindByIdentity(ByVal context As PrincipalContext, ByVal identityValue As String) As GroupPrincipal
            Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(PrincipalContext.GROUPS & identityValue)
                If k Is Nothing Then Return Nothing
                Dim g As New GroupPrincipal
                g.Context = context
                g.Sid = New SecurityIdentifier(identityValue)
                g.Name = CStr(k.GetValue("Name"))
                Return g
            End Using
        End Function

        ''' <summary>Writes the members added or removed since the group was found.</summary>
        Public Overrides Sub Save()
            For Each cambio As KeyValuePair(Of Principal, Boolean) In Members.cambios
                Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(cambio.Key.keyPath)
                    Dim grupos As New List(Of String)(CType(k.GetValue("Groups", New String() {}), String()))
                    grupos.Remove(Sid.ToString())
                    If cambio.Value Then grupos.Add(Sid.ToString())
                    k.SetValue("Groups", grupos.ToArray())
                End Using
            Next
            Members.cambios.Clear()
        End Sub
    End Class

    Public Class PrincipalCollection
        Friend ReadOnly cambios As New List(Of KeyValuePair(Of Principal, Boolean))

        Public Sub Add(ByVal principal As Principal)
            cambios.Add(New KeyValuePair(Of Principal, Boolean)(principal, True))
        End Sub

        Public Function Remove(ByVal principal As Principal) As Boolean
            cambios.Add(New KeyValuePair(Of Principal, Boolean)(principal, False))
            Return True
        End Function
    End Class

    Public Class PrincipalSearcher
        Private ReadOnly queryFilter As Principal

        Public Sub New(ByVal queryFilter As Principal)
            Me.queryFilter = queryFilter
        End Sub

        Public Function FindAll() As PrincipalSearchResult(Of Principal)
            Dim result As New PrincipalSearchResult(Of Principal)
            Using usuarios As RegistryKey = Registry.LocalMachine.OpenSubKey(PrincipalContext.USERS)
                If usuarios IsNot Nothing Then
                    For Each nombre As String In usuarios.GetSubKeyNames()
                        result.Add(UserPrincipal.FindByIdentity(queryFilter.Context, IdentityType.SamAccountName, nombre))
                    Next
                End If
            End Using
            Return result
        End Function
    End Class

End Namespace
