' Groups an HTTP request, its response stream, a byte buffer, a UTF-8 decoder and a text
' accumulator.
Imports System.Text
Imports System.Net
Imports System.IO

Public Class RequestState

   ' This class stores the State of the request.
   Public RequestData As New StringBuilder("")
   ''' <summary>
   ''' Upper bound 1024 makes 1025 bytes.
   ''' </summary>
   Public BufferRead(1024) As Byte
   Public Request As HttpWebRequest
   Public ResponseStream As Stream
   Public StreamDecode As Decoder = System.Text.Encoding.UTF8.GetDecoder()

   Public Sub New()
      Request = Nothing
      ResponseStream = Nothing
   End Sub

End Class
