''' <summary>
''' Запускает программу один раз на все тесты, как её запускает пользователь: Настр.ini и
''' Jalbevia.ini лежат рядом с exe, папка хранения спектаклей — временная, главное окно показано.
''' Волны на кнопках панелей выключены: их рисует поток пула по живым панелям, и GDI+ под Mono
''' от этого временами рушится (тест, которому волны нужны, включает их сам).
''' </summary>
Module Программа

    Public Хранилище As String
    Private Запущена As Boolean

    Sub Запустить()
        If Запущена Then Exit Sub
        Запущена = True
        Хранилище = Врем_папка()
        File.WriteAllLines(Application.StartupPath & "\Настр.ini",
            {"Папка_хранения_спектаклей_тб=" & Хранилище, "Пауза_V=True", "Старт_I_V=True", "Старт_стоп_V=True", "ЗВ_волна_на_ЗВ_панелях_V=False"})
        File.WriteAllLines(Application.StartupPath & "\" & Application.ProductName & ".ini",
            {"Окно_Top=0", "Окно_Left=0", "Окно_Width=1400", "Окно_Height=900"})
        НаUI(Sub() ФормА.Show())
        Ждать(Function() ФормА.НИС_pnl.Visible)
    End Sub

End Module
