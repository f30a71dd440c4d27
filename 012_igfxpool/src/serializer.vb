Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Public Class serializer

    ''' <summary>
    ''' Serializes with BinaryFormatter and Base64-encodes the bytes so the result fits a text
    ''' column. A Nothing value is replaced by an empty String first, so it round-trips as "" rather
    ''' than Nothing.
    ''' </summary>
    Public Shared Function objectToString(ByVal value As Object) As String
        Dim formatter = New BinaryFormatter


        Using ms As MemoryStream = New MemoryStream
            If value Is Nothing OrElse value.GetType().Name = "String" Then
                If value = Nothing Then
                    value = ""
                End If
            End If
            formatter.Serialize(ms, value)
            Dim array() As Byte = ms.ToArray()

            Dim base64String As String = System.Convert.ToBase64String(array)
            Return base64String
        End Using
    End Function
    ''' <summary>
    ''' The inverse of objectToString. The input must be Base64 of BinaryFormatter output, or
    ''' Convert and Deserialize throw. The caller casts the returned object to the expected type.
    ''' </summary>
    Public Shared Function stringToObject(ByVal value As String) As Object

        Dim array() As Byte = System.Convert.FromBase64String(value)
        Dim ms As MemoryStream = New MemoryStream()
        ms.Write(array, 0, array.Length)
        Dim formatter = New BinaryFormatter
        Using ms
            ms.Position = 0
            Dim obj As Object = formatter.Deserialize(ms)
            Return obj
        End Using


    End Function
End Class
