' A serializable holder for a Windows account principal and four day and time strings. Its default
' indexed property reads or changes the account's membership in the group found by a fixed SID.
' The lookup uses either the domain context or the local machine context.
Imports System.DirectoryServices.AccountManagement
<Serializable()> Public Class windowsUser

    Public Property properties As UserPrincipal
    Public Property fromDay As String
    Public Property toDay As String
    Public Property fromTime As String
    Public Property toTime As String

    ''' <summary>
    ''' True when the SID of pgp is among the groups returned for gp.
    ''' </summary>
    Private Function IsGroupGroupMember(ByVal gp As GroupPrincipal, ByVal pgp As GroupPrincipal) As Boolean
        Dim foundPrincipal As Principal = gp.GetGroups.Where(Function(g) g.Sid = pgp.Sid).FirstOrDefault()
        If foundPrincipal Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Get returns True when any of the user's groups belongs to that group, or when the user is a
    ''' direct member. Any exception gives False, and the context is disposed either way.
    ''' </summary>
    Default Public Property isAdminMember(ByVal contextEnum As context) As Boolean
        Get
            Dim principalCtx As PrincipalContext
            If contextEnum = context.domain Then
                principalCtx = New PrincipalContext(ContextType.Domain)
            Else
                principalCtx = New PrincipalContext(ContextType.Machine)
            End If

            Try
                Dim _group As GroupPrincipal = GroupPrincipal.FindByIdentity(principalCtx, "S-1-5-32-544")
                For Each group As GroupPrincipal In properties.GetGroups
                    If group.IsMemberOf(_group) = True Then
                        Return True
                    End If
                Next
                Return properties.IsMemberOf(_group)
            Catch ex As Exception
                Return False
            Finally
                principalCtx.Dispose()
            End Try

        End Get
        Set(ByVal value As Boolean)
            ' The setter adds or removes the user and then saves the group. Unlike the getter it
            ' catches nothing, so lookup and save errors reach the caller.
            Dim principalCtx As PrincipalContext
            If contextEnum = context.domain Then
                principalCtx = New PrincipalContext(ContextType.Domain)
            Else
                principalCtx = New PrincipalContext(ContextType.Machine)
            End If

            Using principalCtx
                Using isAdmin As GroupPrincipal = GroupPrincipal.FindByIdentity(principalCtx, "S-1-5-32-544")
                    If value = True Then
                        isAdmin.Members.Add(properties)
                    Else
                        isAdmin.Members.Remove(properties)
                    End If

                    isAdmin.Save()
                End Using
            End Using

        End Set

    End Property

    Sub New()
    End Sub
End Class
