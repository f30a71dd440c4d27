''' <summary>
''' Serializable is required because instances are stored through serializer. Auto-property names
''' also name the stored fields, so renaming one can stop existing records from deserializing.
''' </summary>
<Serializable()> _
Public Class opcionesContrasenaOptions
    ''' <summary>
    ''' Se bloqueará el ordenador si no hay actividad del usuario despues de este tiempo (minutos).
    ''' Si es 0, no se bloqueará automaticamente por inactividad del usuario.
    ''' </summary>
    Public Property tiempoInactividadEnMinutos() As Integer = 0
    ''' <summary>
    ''' Mínima longitud.
    ''' Aunque no se utiliza para comprobar en todas las contraseñas,
    ''' se incluye a modo informativo, para no ser menor de 14, ya que es la longitud mas segura que KeePass permite.
    ''' </summary>
    Public Property longitudMinimaContrasenaMaximo14() As Integer = 0
    ''' <summary>
    ''' Si se configura, avisa cuando pase xx dias desde la última modificación.
    ''' </summary> 
    Public Property vigenciaMaximaEnDias() As Integer = 0
    ''' <summary>
    ''' Si se configura, avisa cuando pase xx dias desde la última modificación: si es menor que vigenciaMaximaEnDias.
    ''' </summary>
    Public Property vigenciaMinimaEnDias() As Integer = 0
    ''' <summary>
    ''' Bloquea por xx dias fechas de las modificaciones de contraseñas.
    ''' </summary>
    Public Property diasHistorial() As Integer = 0
    Public Property hayCambios() As Boolean = False
    Public Property hayCambiosParaHelper() As Boolean = False
    ''' <summary>
    ''' xx intentos antes de bloquear.
    ''' </summary>
    Public Property intentosAntesDeBloqueo() As Integer = 0
    ''' <summary>
    ''' xx minutos que el Ordenador se quedará bloqueado.
    ''' </summary>
    Public Property minutosParaDesbloqueo() As Integer = 2
End Class
