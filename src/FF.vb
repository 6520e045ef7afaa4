Option Compare Text

Imports NAudio.Wave

''' <summary>
''' Общие функции файлов: длительность звукового файла и иконка внешней программы.
''' </summary>
Module FF

    ''' <summary>
    ''' Длительность звукового файла в целых секундах (0, если файла нет или он не читается).
    ''' </summary>
    Public Function Длитть_0000_в_сек(Файл As String) As Long
        Return If(Секунд_в_файле(Файл), 0)
    End Function

    ''' <summary>
    ''' Длительность звукового файла как "мм:сс"; "НЕ СУЩ" для отсутствующего файла, "" если он не читается.
    ''' </summary>
    Public Function Длитть_00_00(Файл As String) As String
        If Not IO.File.Exists(Файл) Then Return "НЕ СУЩ"
        Dim Секунд As Long? = Секунд_в_файле(Файл)
        If Секунд Is Nothing Then Return ""
        Return (Секунд.Value \ 60).ToString("D2") & ":" & (Секунд.Value Mod 60).ToString("D2")
    End Function

    ''' <summary>
    ''' Целые секунды звукового файла; Nothing, если файла нет или он не читается.
    ''' </summary>
    Private Function Секунд_в_файле(Файл As String) As Long?
        If Not IO.File.Exists(Файл) Then Return Nothing
        Try
            Using Чтец As New AudioFileReader(Файл)
                Return CLng(Чтец.TotalTime.TotalSeconds)
            End Using
        Catch
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Иконка exe файла (Nothing, если её не получить).
    ''' </summary>
    Public Function GetIconFromExe(Файл_ехе As String) As Icon
        Try
            Return Icon.ExtractAssociatedIcon(Файл_ехе)
        Catch
            Return Nothing
        End Try
    End Function

End Module
