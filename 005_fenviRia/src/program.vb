''' <summary>
''' Marked Serializable so BinaryFormatter can store it. By default, old records are deleted after
''' 24 months, and every hiding option and proactive mode start off.
''' </summary>
<Serializable()> _
Public Class programOptions
    Public Property borrarRegistrosAntiguos() As Boolean = True
    Public Property mantenerRegistrosDuranteMeses() As Integer = 24
    Public Property registrarCifrados() As Boolean = True
    Public Property actualizacionesAutomaticas() As Boolean = True
    Public Property ocultarIconoBarraTareas() As Boolean = False
    Public Property ocultarAccesoDirectoMenuInicio() As Boolean = False
    Public Property ocultarParametrosConexion() As Boolean = False
    Public Property modoProactivo() As Boolean = False

End Class
