''' <summary>
''' Общее для тестов: временная папка и WAV файл, который тест пишет сам.
''' </summary>
Module Помощь

    Function Врем_папка() As String
        Dim Папка = Path.Combine(Path.GetTempPath(), "jalbevia_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Папка)
        Return Папка
    End Function

    ''' <summary>Пишет WAV (16 бит, моно) заданной длительности: синус 440 Гц.</summary>
    Function Записать_WAV(Файл As String, Секунд As Double, Optional Частота As Integer = 8000) As String
        Dim Формат As New NAudio.Wave.WaveFormat(Частота, 16, 1)
        Using Писатель As New NAudio.Wave.WaveFileWriter(Файл, Формат)
            Dim Отсчётов As Integer = CInt(Секунд * Частота)
            For i = 0 To Отсчётов - 1
                Писатель.WriteSample(CSng(0.5 * Math.Sin(2 * Math.PI * 440 * i / Частота)))
            Next
        End Using
        Return Файл
    End Function

End Module
