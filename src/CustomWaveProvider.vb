' Gives NAudio the raw bytes of a stream as playable audio, declaring a fixed 44100 Hz, 16-bit,
' stereo format. The bytes are passed on unchanged, so the stream must already be in that layout.
Imports System.IO
Imports NAudio.Wave

Public Class CustomWaveProvider
    Implements IWaveProvider

    Private ReadOnly _sourceStream As Stream

    Public ReadOnly Property WaveFormat As WaveFormat Implements IWaveProvider.WaveFormat
        Get
            Return New WaveFormat(44100, 16, 2)
        End Get
    End Property

    Public Event OnAudioAvailable As EventHandler(Of AudioDataEventArgs)

    Public Sub New(ByVal sourceStream As Stream)
        Me._sourceStream = sourceStream
    End Sub

    Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer Implements IWaveProvider.Read
        ' Returns whatever the stream yields; a return of 0 at the end of the stream ends
        ' playback.
        Return _sourceStream.Read(buffer, offset, count)
    End Function

    ''' <summary>
    ''' Reads each group of 4 bytes as one float; 16 bytes give an upper bound of 3, so 4 samples.
    ''' </summary>
    Private Function ConvertToFloatArray(ByVal buffer() As Byte, ByVal offset As Integer, ByVal bytesRead As Integer) As Single()
        Dim totalSamples As Single() = New Single(bytesRead / 4 - 1) {}

        For i As Integer = 0 To totalSamples.Length - 1
            totalSamples(i) = BitConverter.ToSingle(buffer, offset + i * 4)
        Next

        Return totalSamples
    End Function

End Class

Public Class AudioDataEventArgs
    Inherits EventArgs

    Public Property Samples() As Single()

    Public Sub New(ByVal samples() As Single)
        Me.Samples = samples
    End Sub

End Class
