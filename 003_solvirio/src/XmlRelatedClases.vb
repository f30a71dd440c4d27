''' <summary>
''' Two option sets: a domain-or-local context, and SQL Server-or-Windows authentication mode.
''' </summary>
Public Enum context
    domain
    local
End Enum
Public Enum sqlAuthenticationMode
    sqlServer
    windows
End Enum
