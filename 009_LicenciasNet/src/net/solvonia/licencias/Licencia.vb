Namespace net.solvonia.licencias
Public Class Licencia
    Private _Modulo As Integer
    Public Property Modulo() As Integer
        Get
            Return _Modulo
        End Get
        Set(ByVal value As Integer)
            _Modulo = value
        End Set
    End Property

    Private _aplNumber As String
    Public Property aplNum() As String
        Get
            Return _aplNumber
        End Get
        Set(ByVal value As String)
            _aplNumber = value
        End Set
    End Property

    Public Sub New()

    End Sub

    Public Sub New(ByVal pNumber As String, ByVal pModule As Integer)
        Me._aplNumber = pNumber
        Me._Modulo = pModule
    End Sub

    ' A licence of the registration table: its name, number and module, and where its key is kept.
    Public Sub New(ByVal nombre As String, ByVal pNumber As String, ByVal pModule As Integer, ByVal rutaRegistro As String, ByVal valorRegistro As String, ByVal a As Integer, ByVal b As Integer, ByVal c As Integer)
        Me.New(pNumber, pModule)
    End Sub
End Class
End Namespace
