''' <summary>
''' Declares a public class with no members of its own, so it adds no state or behavior beyond
''' Object.
''' </summary>
Public Class almacenesSegurosBrain

End Class
