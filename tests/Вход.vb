''' <summary>
''' Вход тестов: прогон xunit, затем сразу выход с его кодом. Поток окон программы живёт до конца
''' прогона, а штатное завершение Mono, обрывающее его, иногда падает и портит код выхода.
''' </summary>
Module Вход

    <Runtime.InteropServices.DllImport("libc", EntryPoint:="_exit")>
    Private Sub Выйти_сразу(Код As Integer)
    End Sub

    Function Main(args As String()) As Integer
        Dim Код As Integer = Xunit.Runner.InProc.SystemConsole.ConsoleRunner.Run(args).GetAwaiter().GetResult()
        Console.Out.Flush()
        Выйти_сразу(Код)
        Return Код
    End Function

End Module
