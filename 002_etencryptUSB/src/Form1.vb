''' <summary>
''' Wrapper for Native headers
''' </summary>
Friend NotInheritable Class NativeConstants
    ''' <summary>
    ''' Windows message sent when an inactive window is clicked; its handler answers with one of the
    ''' MA_ values below.
    ''' </summary>
    Friend Const WM_MOUSEACTIVATE As UInt32 = &H21

    Friend Const MA_ACTIVATE As UInt32 = 1
    Friend Const MA_ACTIVATEANDEAT As UInt32 = 2
    Friend Const MA_NOACTIVATE As UInt32 = 3
    Friend Const MA_NOACTIVATEANDEAT As UInt32 = 4

    ''' <summary>
    ''' Private constructor so the class cannot be instantiated and holds only constants.
    ''' </summary>
    Private Sub New()

    End Sub


End Class


Public Enum frmPwdMode
    encrypt
    decrypt
    decryptSome
End Enum
