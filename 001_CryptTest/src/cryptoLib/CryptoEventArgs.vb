''' <summary>
''' Progress of one Crypto operation, raised with CryptoProgress and CryptoCompleted. The handler sets
''' Cancel to stop the loop. Shared by Encrypt2 (001) and etencrypt USB (002), which link this file.
''' </summary>
Public Class CryptoEventArgs
    Inherits EventArgs
    Implements IDisposable

    Public Property Cancel As Boolean
    Public Property filePath As String = ""

    Friend Property StartTimeInternal As Date
    Friend Property EndTimeInternal As Date
    Friend Property BytesTotalInternal As Long
    Friend Property BytesDoneInternal As Long

    Public ReadOnly Property BytesTotal As Long
        Get
            Return BytesTotalInternal
        End Get
    End Property

    Public ReadOnly Property BytesDone As Long
        Get
            Return BytesDoneInternal
        End Get
    End Property

    ''' <summary>0 to 100; an empty file counts as done.</summary>
    Public ReadOnly Property PercentageDone As Integer
        Get
            If BytesTotalInternal = 0 Then Return 100
            Return CInt(BytesDoneInternal * 100 \ BytesTotalInternal)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
