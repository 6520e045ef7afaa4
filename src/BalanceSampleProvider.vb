Imports NAudio.Wave

''' <summary>
''' Attenuates one channel of interleaved stereo and leaves the other at full level, so balance
''' never boosts either side.
''' </summary>
Public Class BalanceSampleProvider
    Implements ISampleProvider

    Private source As ISampleProvider
    ''' <summary>
    ''' Writing this field directly skips the clamp in Balance.
    ''' </summary>
    Public balance_LR As Single

    Public Sub New(source As ISampleProvider, ball As Single)
        Me.source = source
        Me.WaveFormat = source.WaveFormat
        Me.Balance = ball
    End Sub

    Public Property WaveFormat As WaveFormat Implements ISampleProvider.WaveFormat

    Public Property Balance As Single

        Get
            Return balance_LR
        End Get

        Set(value As Single)
            'Отрицательные значения x — смещают сигнал в левый канал,
            'положительные в правый канал. 
            If value < -1 Then value = -1
            If value > 1 Then value = 1
            balance_LR = value
        End Set
    End Property

    'Чтение чередующихся (interleaved) стерео отсчётов с применением баланса
    Public Function Read(ByVal buffer() As Single, ByVal offset As Integer, ByVal count As Integer) As Integer Implements ISampleProvider.Read

        '  source  - VolumeSampleProvider, или другие провайдеры
        ' offset, count — диапазон сэмплов (в сэмплах, а не байтах), буфер содержит сэмплы для обеих каналов (interleaved)

        Dim samplesRead As Int32
        ' A source failure returns 0 samples, which ends playback.
        Try
            samplesRead = Me.source.Read(buffer, offset, count)
        Catch ex As Exception
            Return 0
        End Try

        ' предполагаем, что не получили один моно-сэмпл, а ровно несколько фреймов
        Dim n As Integer = 0
        Dim channels As Integer = Me.WaveFormat.Channels

        ' One iteration per frame: position 0 of the frame is left, 1 is right.
        For n = 0 To samplesRead - 1 Step channels ' Шаг = channels — индекс фрейма
            Dim leftIndex As Integer = offset + n
            Dim rightIndex As Integer = offset + n + 1
            Dim leftSample As Single = buffer(leftIndex)
            Dim rightSample As Single = buffer(rightIndex)

            Dim leftMult As Single = 1.0F
            Dim rightMult As Single = 1.0F

            ' Применяем балансировку.
            If Me.balance_LR < 0 Then
                leftMult = 1.0F
                rightMult = 1.0F + Me.balance_LR
            ElseIf Me.balance_LR > 0 Then
                leftMult = 1.0F - Me.balance_LR
                rightMult = 1.0F
            End If
            buffer(leftIndex) = leftSample * leftMult
            buffer(rightIndex) = rightSample * rightMult
        Next
        ' The sample count is passed through unchanged, because balance changes only levels.
        Return samplesRead

    End Function
End Class
