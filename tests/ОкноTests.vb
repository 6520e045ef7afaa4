' Checks main-window behaviour: the update check against a file: URI and an unreachable port, the
' ban on closing in performance mode, the window settings in the program's own ini file, and the
' buttons for unused files and show folders. Private handlers and hidden buttons are reached
' through Вызвать. Every test starts with Убрать_спектакль; those that load a show or change
' settings end with Вернуть_программу in Finally, and files they write or delete are removed or
' restored there.
Imports System.Reflection

Public Class ОкноTests

    <Fact>
    Sub Проверка_обновления_без_сервера_версия_число_ответ_читается_недоступный_сервер_неудача()
        Убрать_спектакль()
        ' Пров_свеж_верс_2 сравнивает Application.ProductVersion запущенного Jalbevia.exe без точек как число.
        Dim Версия = GetType(ФормА).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion
        ' Passing Версия as the message shows the offending version when it is not numeric after
        ' removing dots.
        Assert.True(IsNumeric(Replace(Версия, ".", "")), Версия)
        Dim Файл = Application.StartupPath & "\last_vers.txt"
        Try
            ' Файл версии для сервера (буфер "LVPW" при запуске) читается обратно функцией запроса (вместо сервера — file:).
            НаUI(Sub() Вызвать(ФормА, "Авто_создание_файла_last_vers"))
            ' A file: URI from the full path lets the request function read the generated file and
            ' return the running version; port 1 on the loopback address then refuses the
            ' connection for the failure case.
            Assert.Equal(Application.ProductVersion, НаUI(Function() ФормА.Получить_посл_версию_прогр(New Uri(Path.GetFullPath(Файл)).AbsoluteUri)))
            ' Сервер недоступен: текст неудачи, по которому Пров_свеж_верс_2 выходит.
            Assert.Contains("не удалось", НаUI(Function() ФормА.Получить_посл_версию_прогр("http://127.0.0.1:1/last_vers.txt")))
        Finally
            ' The generated file is deleted even when an assertion fails.
            File.Delete(Файл)
        End Try
    End Sub

    <Fact>
    Sub Закрытие_в_режиме_спектакля_запрещено_а_FormClosing_без_Exit_останавливает_плееры()
        Убрать_спектакль()
        Загрузить(Записать_спектакль(Врем_папка(), "Гамлет"))
        Try
            НаUI(Sub() ФормА.Ред_можно_кн.PerformClick())
            ' One click from the loaded show's edit mode switches to performance mode.
            Assert.False(НаUI(Function() ФормА.Ред_можно))
            НаUI(Sub() CType(ФормА.Controls.Find("Off_кн", True)(0), Button).PerformClick())
            Assert.Contains("закрытие программы запрещено", НаUI(Function() ФормА.Tablo.Text))
            ' Off_кн only shows the ban message: the window is still shown and not disposed.
            Assert.True(НаUI(Function() ФормА.Visible AndAlso Not ФормА.IsDisposed))
            ' В режиме редактирования Off_кн закрывает окно и зовёт Application.Exit (конец общей программы тестов);
            ' здесь — только FormClosing окна, который останавливает плееры панелей.
            Dim ЗВ = Панели().Single()
            НаUI(Sub() ЗВ.КН.PerformClick())
            Assert.True(Ждать(Function() ЗВ.NApl.waveOut.PlaybackState = NAudio.Wave.PlaybackState.Playing))
            НаUI(Sub() Вызвать(ФормА, "ФормА_FormClosing", ФормА, New FormClosingEventArgs(CloseReason.UserClosing, False)))
            ' The panel that was playing is stopped by the handler alone.
            Assert.Equal(NAudio.Wave.PlaybackState.Stopped, ЗВ.NApl.waveOut.PlaybackState)
        Finally
            Вернуть_программу()
        End Try
    End Sub

    <Fact>
    Sub Настройки_окна_сохраняются_в_ini_и_обновляются_из_него()
        Убрать_спектакль()
        ' Window settings live in <ProductName>.ini beside the program, not in Настр.ini; its text
        ' is kept for Finally.
        Dim Ini = Application.StartupPath & "\" & Application.ProductName & ".ini"
        Dim Было = File.ReadAllText(Ini)
        Try
            НаUI(Sub()
                     ФормА.SetBounds(10, 20, 1300, 850)
                     ФормА.ЗВ_волна_PB.Height = 95
                     ФормА.Сохр_спектакль_каждые_2_мин_V.Checked = True
                     Вызвать(ФормА, "Сохр_настр_кн_Click", ФормА.Сохр_настр_кн, EventArgs.Empty) ' кнопка скрыта
                     ФормА.SetBounds(0, 0, 1400, 900)
                     ФормА.ЗВ_волна_PB.Height = 75
                     ФормА.Сохр_спектакль_каждые_2_мин_V.Checked = False
                     ФормА.Обновить_настр_кн.PerformClick()
                 End Sub)
            Assert.Contains("Окно_Width=1300", File.ReadAllLines(Ini))
            ' Saving wrote width 1300; the reload after the changes brings back bounds (10, 20,
            ' 1300, 850), strip height 95 and the checkbox.
            Assert.Equal({10, 20, 1300, 850, 95}, НаUI(Function() {ФормА.Left, ФормА.Top, ФормА.Width, ФормА.Height, ФормА.ЗВ_волна_PB.Height}))
            Assert.True(НаUI(Function() ФормА.Сохр_спектакль_каждые_2_мин_V.Checked))
            ' Без файла — сообщение, окно не меняется.
            File.Delete(Ini)
            НаUI(Sub() ФормА.Обновить_настр_кн.PerformClick())
            ' With the file gone the reload only reports it; the width stays at 1300 from the
            ' previous reload.
            Assert.Contains(Сообщения, Function(с) с.Contains("не существует"))
            Assert.Equal(1300, НаUI(Function() ФормА.Width))
        Finally
            ' The saved text is written back and reloaded, and the autosave checkbox is cleared
            ' again.
            File.WriteAllText(Ini, Было)
            НаUI(Sub()
                     ФормА.Обновить_настр_кн.PerformClick()
                     ФормА.Сохр_спектакль_каждые_2_мин_V.Checked = False
                 End Sub)
            Вернуть_программу()
        End Try
    End Sub

    <Fact>
    Sub Удаление_неиспользуемых_файлов_переносит_их_в_Удалённые_файлы()
        Убрать_спектакль()
        Dim Хран = Врем_папка()
        Загрузить(Записать_спектакль(Хран, "Гамлет"))
        Dim Папка = Path.Combine(Хран, "Гамлет")
        Записать_WAV(Path.Combine(Папка, "ЗВУКИ спектакля", "лишний.wav"), 1)
        Directory.CreateDirectory(Path.Combine(Папка, "мКАРТ спектакля"))
        ' The PNG holds three arbitrary bytes: it only needs to exist in the picture folder and be
        ' used by no panel.
        File.WriteAllBytes(Path.Combine(Папка, "мКАРТ спектакля", "лишняя.png"), {1, 2, 3})
        Try
            ' Кнопка доступна после выбора панели.
            НаUI(Sub() ФормА.Получить_список_всех_ЗВ_form().Single().Активировать_ЗВ_form())
            Ответы.Enqueue(DialogResult.Yes)
            НаUI(Sub() ФормА.Удалить_неисп_карт_и_звуки_спектакля_кн.PerformClick())
            ' The sound the panel uses stays where it was.
            Assert.True(File.Exists(Path.Combine(Папка, "ЗВУКИ спектакля", "a.wav")))
            ' OrderBy makes the check independent of the order GetFiles returns.
            Assert.Equal({"лишний.wav", "лишняя.png"}, Directory.GetFiles(Path.Combine(Папка, "Удалённые файлы")).Select(Function(ф) Path.GetFileName(ф)).OrderBy(Function(ф) ф))
            Dim Табло = НаUI(Function() ФормА.Tablo.Text)
            ' The board counts one picture and one sound.
            Assert.Contains("Удалено 1 картинок", Табло)
            Assert.Contains("Удалено 1 звуковых", Табло)
        Finally
            Вернуть_программу()
        End Try
    End Sub

    <Fact>
    Sub Папки_картинок_и_звуков_создаются_по_кнопкам()
        Убрать_спектакль()
        Dim Хран = Врем_папка()
        Загрузить(Записать_спектакль(Хран, "Гамлет"))
        ' Deleting the sound folder first makes the button create it again.
        Directory.Delete(Path.Combine(Хран, "Гамлет", "ЗВУКИ спектакля"), True)
        Try
            НаUI(Sub()
                     ФормА.Получить_список_всех_ЗВ_form().Single().Активировать_ЗВ_form()
                     ФормА.Папка_картинок_кн.PerformClick()
                     ФормА.Папка_звуков_кн.PerformClick()
                 End Sub)
            ' Открытие папки в проводнике (Process.Start) здесь может не удаться — проверяются сами папки.
            Assert.True(Directory.Exists(Path.Combine(Хран, "Гамлет", "мКАРТ спектакля")))
            Assert.True(Directory.Exists(Path.Combine(Хран, "Гамлет", "ЗВУКИ спектакля")))
            ' Без названия спектакля — сообщение.
            НаUI(Sub()
                     ФормА.Спектакль_lbl.Text = ""
                     ФормА.Папка_звуков_кн.PerformClick()
                 End Sub)
            ' With an empty show name the button writes a message instead of creating a folder.
            Assert.Contains("не указано название спектакля", НаUI(Function() ФормА.Tablo.Text))
        Finally
            Вернуть_программу()
        End Try
    End Sub

End Class
