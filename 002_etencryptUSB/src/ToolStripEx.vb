''' <summary>
''' ToolStrip whose buttons act on the first click even while its window is not active (ClickThrough).
''' </summary>
Public Class ToolStripEx
    Inherits ToolStrip

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property ClickThrough As Boolean

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If ClickThrough AndAlso m.Msg = NativeConstants.WM_MOUSEACTIVATE AndAlso m.Result = New IntPtr(NativeConstants.MA_ACTIVATEANDEAT) Then
            m.Result = New IntPtr(NativeConstants.MA_ACTIVATE)
        End If
    End Sub
End Class
