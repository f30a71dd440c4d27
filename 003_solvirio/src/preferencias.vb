''' <summary>
''' The preferences form. main implements its culture-change delegate: beforeChangeUICulture runs
''' before the language is switched and didChangeUICulture after it.
''' </summary>
Public Class preferencias
    Inherits System.Windows.Forms.Form

    Public Interface uiCultureChangeDelegate
        Function beforeChangeUICulture()
        Function didChangeUICulture()
    End Interface

End Class
