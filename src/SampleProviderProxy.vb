Imports NAudio.Wave

'Обёртка, чтобы позволять менять источник во время воспроизведения без пересоздания цепочки
Public Class SampleProviderProxy
    Implements ISampleProvider

    ''' <summary>
    ''' The lock guards only the source reference. Read copies it and reads outside the lock, so
    ''' a swap during a read takes effect on the next block.
    ''' </summary>
    Private _sync As New Object()
    Private _source As ISampleProvider

    ' Свойство WaveFormat, требуемое интерфейсом ISampleProvider;
    ' обновляется при смене источника
    Public Property WaveFormat As WaveFormat Implements ISampleProvider.WaveFormat

    Public Property Source As ISampleProvider
        Get
            SyncLock _sync
                Return _source
            End SyncLock
        End Get
        Set(value As ISampleProvider)
            SyncLock _sync
                _source = value
                If value IsNot Nothing Then
                    ' Обновляем WaveFormat по формату нового источника
                    WaveFormat = value.WaveFormat
                End If
            End SyncLock
        End Set
    End Property

    Public Function Read(buffer() As Single, offset As Integer, count As Integer) As Integer Implements ISampleProvider.Read
        Dim src As ISampleProvider = Nothing
        SyncLock _sync
            src = _source
        End SyncLock
        ' Returning 0 tells the NAudio output that the stream ended, so playback stops.
        If src Is Nothing Then
            Array.Clear(buffer, offset, count)
            Return 0
        End If

        Return src.Read(buffer, offset, count)
    End Function
End Class
