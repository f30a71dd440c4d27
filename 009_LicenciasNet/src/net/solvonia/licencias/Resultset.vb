Namespace net.solvonia.licencias
Public Class Resultset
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
End Class
End Namespace
