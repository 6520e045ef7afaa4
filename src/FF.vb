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
        If Not IO.File.Exists(Файл) Then Return 0
        Try
            Using Чтец As New AudioFileReader(Файл)
                Return CLng(Чтец.TotalTime.TotalSeconds)
            End Using
        Catch
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Длительность звукового файла как "мм:сс"; "НЕ СУЩ" для отсутствующего файла, "" если он не читается.
    ''' </summary>
    Public Function Длитть_00_00(Файл As String) As String
        If Not IO.File.Exists(Файл) Then Return "НЕ СУЩ"
        Try
            Using Чтец As New AudioFileReader(Файл)
                Dim Секунд As Long = CLng(Чтец.TotalTime.TotalSeconds)
                Return (Секунд \ 60).ToString("D2") & ":" & (Секунд Mod 60).ToString("D2")
            End Using
        Catch
            Return ""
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
