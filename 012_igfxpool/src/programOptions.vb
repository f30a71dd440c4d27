''' <summary>The program options of this PC (the shared ones are fenviRia.programOptions).</summary>
<Serializable()> _
Public Class programOptions
    Public Property mostrarAvisoLOPD() As Boolean = False
    Public Property actualizacionesPrueba() As Boolean = False
End Class
