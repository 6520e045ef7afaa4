' Supports tests of show files and runs them. Вызвать reaches private ФормА members by name.
' Записать_спектакль lays out a show on disk the way the program stores it, and Загрузить hands a
' file to the loader the open dialog would call. Each test begins with Убрать_спектакль, which
' starts the program once and empties the show. It ends with Вернуть_программу, so the next test
' sees the same state. Tests queue InputBox text and MessageBox answers before a click, then check
' files, labels, panels and captured messages.
Imports System.Reflection

''' <summary>
''' Для тестов файлов спектакля: вызов закрытых методов ФормА, спектакль на диске, уборка после теста.
''' </summary>
Module ШоуTests_помощь

    Function Вызвать(Объект As Object, Имя As String, ParamArray Арг() As Object) As Object
        ' The lookup is by name only, so an overloaded name throws AmbiguousMatchException and an
        ' unknown one leaves Nothing to call. An exception from the method arrives wrapped in
        ' TargetInvocationException, and НаUI wraps it again.
        Return Объект.GetType().GetMethod(Имя, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Объект, Арг)
    End Function

    ''' <summary>
    ''' Пишет спектакль, как его пишет программа: &lt;хран&gt;\&lt;имя&gt;\&lt;имя&gt;[ индекс].ini с текстовой панелью
    ''' TXT 01 (сцена "Сцена 01" в RTF) и звуковой панелью ЗВ 01 (a.wav из "ЗВУКИ спектакля").
    ''' Путь — через "\", как его собирает программа.
    ''' </summary>
    Function Записать_спектакль(Хран As String, Имя As String, Optional Индекс As String = "") As String
        Dim Папка = Path.Combine(Хран, Имя)
        Записать_WAV(Path.Combine(Папка, "ЗВУКИ спектакля", "a.wav"), 1)
        ' An index adds a space suffix to the scenes folder: index "2" gives "Сцены 2", which the
        ' save test checks for.
        Dim Сцены = Path.Combine(Папка, "Сцены" & If(Индекс = "", "", " " & Индекс))
        Directory.CreateDirectory(Сцены)
        ' Minimal RTF whose plain text the load test later finds in the scene editor.
        File.WriteAllText(Path.Combine(Сцены, "Сцена 01.rtf"), "{\rtf1\ansi To be, or not to be\par}")
        ' Built by string concatenation, like the program does: Хран C:\T, Имя Гамлет, Индекс 2
        ' gives C:\T\Гамлет\Гамлет 2.ini.
        Dim Файл = Хран & "\" & Имя & "\" & Имя & If(Индекс = "", "", " " & Индекс) & ".ini"
        ' The header marker, one bullet row closing each panel block, and the end marker frame two
        ' panels. The ЗВ Tag holds the button text, sound file and settings separated by "•"; the
        ' load test expects "Гром", queue 3 in red and "60" on the volume label.
        File.WriteAllLines(Файл, {"••••   Настройки кнопок    ••••",
            "Назв=TXT 01", "Tag=TXT 01•Сцена 01", "TT=0", "LL=400", "WW=480", "HH=360", "TXT_visible=True", "••••••••••••••••",
            "Назв=ЗВ 01", "Tag=Гром••••a.wav•60•10•2•6•0•False•False", "TT=24", "LL=104", "ЗВ_visible=True",
            "N_очереди=3", "Циферка_очереди_красная=True", "Позиция_зел_маркера=0", "Позиция_бел_маркера=0", "••••••••••••••••",
            "•••• Конец настроек кнопок ••••"})
        Return Файл
    End Function

    ''' <summary>Загрузка файла спектакля так, как её ведёт программа после OpenFileDialog.</summary>
    Sub Загрузить(Файл As String)
        НаUI(Sub() Вызвать(ФормА, "Загр_спект_по_конкретному_INI", Файл))
    End Sub

    Function Панели() As List(Of ЗВ_form)
        ' The list is built on the window thread; its panels are still UI objects, so their
        ' properties should be read inside НаUI.
        Return НаUI(Function() ФормА.Получить_список_всех_ЗВ_form())
    End Function

    ''' <summary>
    ''' Пустой спектакль, режим редактирования, папка хранения из Настр.ini. Волны на кнопках звуковых
    ''' панелей (их рисует поток пула по живым панелям) на время теста выключены: тест убирает панели
    ''' сразу после загрузки, и GDI+ под Mono рушится.
    ''' </summary>
    Sub Убрать_спектакль(Optional Волны_на_кнопках As Boolean = False)
        Программа.Запустить()
        НаUI(Sub()
                 Вызвать(ФормА, "Очистить_спектакль")
                 ФормА.Ред_можно = True
                 ФормА.Ред_можно_нельзя()
                 Настр.Папка_хранения_спектаклей_тб.Text = Хранилище
                 Настр.ЗВ_волна_на_ЗВ_панелях_V.Checked = Волны_на_кнопках
             End Sub)
        Сообщения.Clear()
    End Sub

    ''' <summary>После теста — как после запуска.</summary>
    Sub Вернуть_программу()
        Убрать_спектакль()
    End Sub

End Module

''' <summary>
''' Each test uses its own storage folder or template path and restores the program in Finally, so
''' tests do not depend on each other's order.
''' </summary>
Public Class ШоуTests

    <Fact>
    Sub Новый_спектакль_из_окна_ввода_с_переносом_панелей()
        Убрать_спектакль()
        ' A separate folder keeps created shows apart from the shared Хранилище.
        Dim Хран = Врем_папка()
        Try
            НаUI(Sub()
                     Настр.Папка_хранения_спектаклей_тб.Text = Хран
                     ФормА.Добавить_ЗВ_панель_кн.PerformClick()
                 End Sub)
            ' Цифра в конце названия не допускается.
            Вводы.Enqueue("Новый1")
            НаUI(Sub() ФормА.Создать_новый_спектакль_кн.PerformClick())
            ' A name ending in a digit is refused before anything is written, and the reason is
            ' shown in a message box.
            Assert.False(Directory.Exists(Path.Combine(Хран, "Новый1")))
            Assert.Contains(Сообщения, Function(с) с.Contains("не должно заканчиваться на цифру"))
            ' Да: несвязанная панель переносится в новый спектакль.
            Вводы.Enqueue("Новый")
            Ответы.Enqueue(DialogResult.Yes)
            НаUI(Sub() ФормА.Создать_новый_спектакль_кн.PerformClick())
            ' The Yes answer to the transfer question moves the unlinked panel added earlier into
            ' the new show, so it is the only panel.
            Assert.True(File.Exists(Path.Combine(Хран, "Новый", "Новый.ini")))
            Assert.Equal("Новый", НаUI(Function() ФормА.Спектакль_lbl.Text))
            Assert.Equal({"ЗВ 01"}, Панели().Select(Function(п) п.Name))
            ' Папка с таким названием уже есть.
            Вводы.Enqueue("Новый")
            НаUI(Sub() ФормА.Создать_новый_спектакль_кн.PerformClick())
            ' The third InputBox answer repeats "Новый", whose folder now exists.
            Assert.Contains(Сообщения, Function(с) с.Contains("уже существует"))
        Finally
            Вернуть_программу()
        End Try
    End Sub

    <Fact>
    Sub Сохранение_спектакля_с_индексом_пишет_ini_сцены_и_список_НИС()
        Убрать_спектакль()
        Dim Хран = Врем_папка()
        Try
            Загрузить(Записать_спектакль(Хран, "Гамлет"))
            НаUI(Sub()
                     ФормА.Получить_список_всех_ЗВ_form()(0).Left = 200
                     ФормА.Index_тб.Text = "2x" ' только цифры: поле очищается
                     ФормА.Index_тб.Text = "2"
                     ФормА.Сохр_спектакль_кн.PerformClick()
                 End Sub)
            Assert.Contains(Сообщения, Function(с) с.Contains("могут быть только цифры"))
            Dim Ini = File.ReadAllLines(Path.Combine(Хран, "Гамлет", "Гамлет 2.ini"))
            Assert.Contains("LL=200", Ini)
            ' Only the start and end of the Tag are checked; the fields between them are not fixed
            ' by this test.
            Assert.Contains(Ini, Function(с) с.StartsWith("Tag=Гром••••") AndAlso с.EndsWith("a.wav•60•10•2•6•0•False•False"))
            Assert.True(File.Exists(Path.Combine(Хран, "Гамлет", "Сцены 2", "Сцена 01.rtf")))
            ' The recent-shows list stores the path with "•" before the index, and the newest
            ' entry is first.
            Assert.EndsWith("Гамлет•2.ini", File.ReadLines(Application.StartupPath & "\Cписок_НИС.ini").First())
            ' Saving also writes the window geometry to the program's ini.
            Assert.Contains("Окно_Width=", File.ReadAllText(Application.StartupPath & "\" & Application.ProductName & ".ini"))
        Finally
            Вернуть_программу()
        End Try
    End Sub

    <Fact>
    Sub Сохранить_как_окно_названия_до_диалога_и_копия_после_диалога()
        Убрать_спектакль()
        Dim Хран = Врем_папка()
        Try
            Загрузить(Записать_спектакль(Хран, "Гамлет"))
            ' До SaveFileDialog: окно названия с текущим названием, цифра в конце отклоняется, Отмена ничего не пишет.
            НаUI(Sub() ФормА.BeginInvoke(New Action(Sub() ФормА.Сохр_спектакль_как_кн.PerformClick())))
            Assert.True(Ждать(Function() Input_boxx.Visible))
            Assert.Equal("Гамлет", НаUI(Function() Input_boxx.Новое_назв_спект_ТБ.Text))
            НаUI(Sub()
                     Input_boxx.Новое_назв_спект_ТБ.Text = "Копия2"
                     Input_boxx.Переименовать_спектакль_кн.PerformClick()
                 End Sub)
            ' After the refused name "Копия2" the window stays open.
            Assert.True(НаUI(Function() Input_boxx.Visible))
            Assert.Contains(Сообщения, Function(с) с.Contains("не должно заканчиваться на цифру"))
            НаUI(Sub() Input_boxx.Отмена_кн.PerformClick())
            Assert.True(Ждать(Function() Application.OpenForms.OfType(Of Input_boxx).Count = 0))
            ' После диалога (выбран <хран>\Копия.ini): копия с файлами, прежняя папка остаётся.
            НаUI(Sub() ФормА.Сохр_спектакль(Хран & "\", "Копия"))
            Assert.True(File.Exists(Path.Combine(Хран, "Копия", "Копия.ini")))
            Assert.True(File.Exists(Path.Combine(Хран, "Копия", "ЗВУКИ спектакля", "a.wav")))
            ' Save-as copies the show and leaves the original folder in place.
            Assert.True(File.Exists(Path.Combine(Хран, "Гамлет", "Гамлет.ini")))
            Assert.Equal("Копия", НаUI(Function() ФормА.Спектакль_lbl.Text))
            ' The panel's sound path now points into the copy.
            Assert.Contains("Копия", Панели().Single().ППзвук)
        Finally
            Вернуть_программу()
        End Try
    End Sub

    <Fact>
    Sub Автосохранение_по_тику_часов_в_чётную_минуту()
        Убрать_спектакль()
        Dim Хран = Врем_папка()
        Dim Резерв = Path.Combine(Хран, "РЕЗЕРВ_.ini")
        Dim Минута As Integer
        Try
            Загрузить(Записать_спектакль(Хран, "Гамлет"))
            Dim НИС = File.ReadAllText(Application.StartupPath & "\Cписок_НИС.ini")
            НаUI(Sub()
                     ФормА.Сохр_спектакль_каждые_2_мин_V.Checked = True
                     ' If the minute changes between reading it and the tick, the loop repeats, so
                     ' Минута is the minute the tick really saw.
                     Do ' тик на стыке минут повторяется
                         File.Delete(Резерв)
                         Минута = Now.Minute
                         ФормА.ЭлКлк_Л.Text = ""
                         Вызвать(ФормА, "ЭлКлк_тмр_Tick", ФормА.ЭлКлк_тмр, EventArgs.Empty)
                     Loop Until Now.Minute = Минута
                 End Sub)
            ' In an odd minute, for example 37, the tick must not save, so the test calls the save
            ' method itself and the remaining checks hold either way.
            If Минута Mod 2 = 1 Then
                Assert.False(File.Exists(Резерв))
                НаUI(Sub() Вызвать(ФормА, "Сохранение_спект_каждые_2_мин")) ' то, что тик делает в чётную минуту
            End If
            ' Сохр_спектакль("", "") резервный: в корень папки хранения, название спектакля не меняется, в НИС не попадает.
            Assert.Contains("Назв=ЗВ 01", File.ReadAllLines(Резерв))
            ' The backup also copies the show's sounds into the storage root.
            Assert.True(File.Exists(Path.Combine(Хран, "ЗВУКИ спектакля", "a.wav")))
            Assert.Equal("Гамлет", НаUI(Function() ФормА.Спектакль_lbl.Text))
            ' The recent-shows file must be byte-for-byte unchanged, since a backup is never added
            ' to it.
            Assert.Equal(НИС, File.ReadAllText(Application.StartupPath & "\Cписок_НИС.ini"))
        Finally
            НаUI(Sub() ФормА.Сохр_спектакль_каждые_2_мин_V.Checked = False)
            Вернуть_программу()
        End Try
    End Sub

    <Fact>
    Sub Загрузка_спектакля_после_диалога_и_отказ_без_постоянного_устройства()
        Убрать_спектакль()
        Dim Хран = Врем_папка()
        ' The file is written before Try; only the checks below need cleanup.
        Dim Файл = Записать_спектакль(Хран, "Гамлет", "2")
        Try
            ' До диалога: «для ВСЕХ» без выбранного устройства — загрузка остановлена.
            НаUI(Sub()
                     Настр.Всегда_использовать_это_ЗВ_устрво_V.Checked = True
                     Настр.ID_пост_ЗВ_устрва = ""
                     ФормА.Загрузить_спектакль_кн.PerformClick()
                     Настр.Всегда_использовать_это_ЗВ_устрво_V.Checked = False
                 End Sub)
            ' "Always use this device" with an empty device ID stops loading before any dialog;
            ' the checkbox is reset inside the same action.
            Assert.Contains("Загрузка спектакля остановлена", НаUI(Function() ФормА.Tablo.Text))
            ' После диалога: выбран "Гамлет 2.ini".
            Загрузить(Файл)
            Assert.Equal("Гамлет", НаUI(Function() ФормА.Спектакль_lbl.Text))
            Assert.Equal("2", НаUI(Function() ФормА.Index_тб.Text))
            ' The storage folder is taken from the loaded file's location, with a trailing "\".
            Assert.Equal(Хран & "\", НаUI(Function() Настр.Папка_хранения_спектаклей_тб.Text))
            Dim ЗВ = Панели().Single()
            Assert.Equal(Хран & "\Гамлет\ЗВУКИ спектакля\a.wav", ЗВ.ППзвук)
            Assert.Equal({"Гром", "24", "104", "3", "60"}, НаUI(Function() {ЗВ.КН.Text, ЗВ.Top.ToString, ЗВ.Left.ToString, ЗВ.Очередь_lbl.Text, ЗВ.Норма_громк_lbl.Text}))
            ' The red queue flag from the ini gives the colour (192, 0, 0).
            Assert.Equal(Drawing.Color.FromArgb(192, 0, 0), НаUI(Function() ЗВ.Очередь_lbl.BackColor))
            Assert.Contains("To be, or not to be", НаUI(Function() ФормА.PANELL.Controls.OfType(Of TXT_form).Single().Сцена_RTB.Text))
            Assert.EndsWith("Гамлет•2.ini", File.ReadLines(Application.StartupPath & "\Cписок_НИС.ini").First())
        Finally
            Вернуть_программу()
        End Try
    End Sub

    <Fact>
    Sub Недавние_спектакли_в_таблице_и_загрузка_двойным_щелчком()
        Убрать_спектакль()
        Dim Хран = Врем_папка()
        Записать_спектакль(Хран, "Гамлет", "2")
        Записать_спектакль(Хран, "Ревизор")
        ' Three entries; the third points to a show that does not exist on disk.
        File.WriteAllLines(Application.StartupPath & "\Cписок_НИС.ini",
            {Хран & "\Гамлет\Гамлет•2.ini", Хран & "\Ревизор\Ревизор•.ini", Хран & "\Нет\Нет•.ini"})
        Try
            НаUI(Sub() ФормА.Показать_список_недавних_спектаклей_кн.PerformClick())
            Dim Табл = НаUI(Function() ФормА.НИС_табл)
            ' "Гамлет•2.ini" is shown as "Гамлет 2" and "Ревизор•.ini" as "Ревизор".
            Assert.Equal({"Гамлет 2", "Ревизор", "Нет"}, НаUI(Function() Табл.Rows.Cast(Of DataGridViewRow).Select(Function(р) CStr(р.Cells("Назв_спект_II").Value)).ToArray()))
            ' Only the row whose file is missing is coloured brown.
            Assert.Equal(Drawing.Color.Brown, НаUI(Function() Табл.Item("Назв_спект_II", 2).Style.BackColor))
            Assert.NotEqual(Drawing.Color.Brown, НаUI(Function() Табл.Item("Назв_спект_II", 1).Style.BackColor))
            НаUI(Sub()
                     Табл.CurrentCell = Табл.Item("Назв_спект_II", 1)
                     Вызвать(ФормА, "НИС_табл_CellMouseDoubleClick", Табл, New DataGridViewCellMouseEventArgs(0, 1, 5, 5, New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)))
                 End Sub)
            Assert.Equal("Ревизор", НаUI(Function() ФормА.Спектакль_lbl.Text))
            ' A show saved with no index leaves the index field empty, and the recent-shows panel
            ' is hidden after loading.
            Assert.Equal("", НаUI(Function() ФормА.Index_тб.Text))
            Assert.Single(Панели())
            Assert.False(НаUI(Function() ФормА.НИС_pnl.Visible))
        Finally
            Вернуть_программу()
        End Try
    End Sub

    <Fact>
    Sub Шаблон_сохраняется_в_Шаблоны_по_Да_и_загружается_после_диалога()
        Убрать_спектакль()
        Dim Шаблоны = Application.StartupPath & "\Шаблоны\"
        Try
            Загрузить(Записать_спектакль(Врем_папка(), "Гамлет"))
            ' Нет: в папку шаблонов ничего не пишется.
            Ответы.Enqueue(DialogResult.No)
            НаUI(Sub() ФормА.Сохр_спектакль(Шаблоны, "Шаблон_тест"))
            Assert.False(Directory.Exists(Шаблоны & "Шаблон_тест"))
            Ответы.Enqueue(DialogResult.Yes)
            НаUI(Sub() ФормА.Сохр_спектакль(Шаблоны, "Шаблон_тест"))
            Dim Файл = Шаблоны & "Шаблон_тест\Шаблон_тест.ini"
            Assert.True(File.Exists(Файл))
            Assert.Contains(Сообщения, Function(с) с.Contains("папку Шаблонов"))
            ' После OpenFileDialog шаблонов: загрузка выбранного файла.
            Убрать_спектакль()
            Загрузить(Файл)
            Assert.Equal("Шаблон_тест", НаUI(Function() ФормА.Спектакль_lbl.Text))
            Assert.Single(Панели())
        Finally
            Вернуть_программу()
            ' The templates folder lies next to the exe, not in the temp folder, so the test's
            ' template is removed explicitly.
            If Directory.Exists(Шаблоны & "Шаблон_тест") Then Directory.Delete(Шаблоны & "Шаблон_тест", True)
        End Try
    End Sub

    <Fact>
    Sub Очистка_спектакля_останавливает_и_убирает_панели()
        Убрать_спектакль()
        Загрузить(Записать_спектакль(Врем_папка(), "Гамлет", "2"))
        Dim ЗВ = Панели().Single()
        НаUI(Sub() ЗВ.КН.PerformClick())
        ' Waits until playback has started before clearing.
        Assert.True(Ждать(Function() ЗВ.NApl.waveOut.PlaybackState = NAudio.Wave.PlaybackState.Playing))
        НаUI(Sub() ФормА.Очистить_спектакль_кн.PerformClick())
        ' Clearing stops the sound, disposes the panel and empties PANELL, the show name and the
        ' index.
        Assert.Equal(NAudio.Wave.PlaybackState.Stopped, ЗВ.NApl.waveOut.PlaybackState)
        Assert.True(ЗВ.IsDisposed)
        Assert.Empty(НаUI(Function() ФормА.PANELL.Controls.OfType(Of Form).ToList()))
        Assert.Equal({"", ""}, НаUI(Function() {ФормА.Спектакль_lbl.Text, ФормА.Index_тб.Text}))
        Вернуть_программу()
    End Sub

    <Fact>
    Sub Файл_спектакля_правила_чтения_и_записи()
        Убрать_спектакль()
        Dim Хран = Врем_папка()
        Записать_спектакль(Хран, "Ревизор")
        ' Резервная копия в папке спектакля: маркеры разделов и пустые строки пропускаются, поля Tag 9–11
        ' необязательны, значения переходят из записи в запись, ^vv^ — перевод строки, дроби в культуре.
        Dim Резерв = Хран & "\Ревизор\РЕЗЕРВ_Ревизор 3.ini"
        ' The second block has only Назв and a shorter Tag, to test omitted fields and values
        ' carried over from the previous block.
        File.WriteAllLines(Резерв, {"••••   Настройки кнопок    ••••", "",
            "Назв=ЗВ 01", "Tag=Первая^vv^строка••••a.wav•70•-20•1•5", "TT=32", "LL=120", "ЗВ_visible=False", "N_очереди=1",
            "Циферка_очереди_красная=False", "Позиция_зел_маркера=0,25", "Позиция_бел_маркера=0,5", "••••••••••••••••",
            "Назв=ЗВ 02", "Tag=Вторая••••a.wav•40•0•2•6•1•True•True", "••••••••••••••••", "•••• Конец настроек кнопок ••••"})
        ' Культура потока теста переходит в вызовы НаUI (контекст выполнения Invoke).
        Dim Культура = Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' ru-RU uses a comma as the decimal separator, so "0,25" reads as 0.25 on both the
            ' load and the save.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ru-RU")
            Загрузить(Резерв)
            ' The show name is the file name before the space, including the "РЕЗЕРВ_" prefix, and
            ' the index is "3".
            Assert.Equal({"РЕЗЕРВ_Ревизор", "3"}, НаUI(Function() {ФормА.Спектакль_lbl.Text, ФормА.Index_тб.Text}))
            Dim Пан = Панели().OrderBy(Function(п) п.Name).ToList()
            ' "^vv^" in the Tag becomes a line break in the button text.
            Assert.Equal("Первая" & vbCrLf & "строка", Пан(0).КН.Text)
            ' The missing Tag fields 9–11 are filled with 0, False, False.
            Assert.EndsWith("a.wav•70•-20•1•5•0•False•False", CStr(Пан(0).Tag))
            Assert.Equal(Хран & "\Ревизор\ЗВУКИ спектакля\a.wav", Пан(0).ППзвук)
            Assert.True(НаUI(Function() Пан(0).Visible))
            Assert.Equal(0.25, Пан(0).Зел_маркер_fraction)
            ' The second panel gives no TT, LL, queue number or marker, so it keeps the first
            ' panel's 32, 120, 1 and 0,25.
            Assert.Equal({"32", "120", "1", "0,25"}, НаUI(Function() {Пан(1).Top.ToString, Пан(1).Left.ToString, Пан(1).Очередь_lbl.Text, Пан(1).Зел_маркер_fraction.ToString}))
            ' Запись в той же культуре и чтение обратно (перезагрузка после переименования).
            НаUI(Sub() ФормА.Сохр_спектакль(Хран & "\", "Копия"))
            Dim Копия = File.ReadAllLines(Path.Combine(Хран, "Копия", "Копия 3.ini"))
            Assert.Contains("Позиция_зел_маркера=0,25", Копия)
            Assert.Contains(Копия, Function(с) с.StartsWith("Tag=Первая^vv^строка••••"))
            Assert.Equal(0.25, Панели().First(Function(п) п.Name = "ЗВ 01").Зел_маркер_fraction)
            ' Нечисловой TT обрывает загрузку с сообщением.
            Dim Плохой = Хран & "\Ревизор\Ревизор.ini"
            ' "верх" is not a number, so reading TT fails.
            File.WriteAllLines(Плохой, {"Назв=ЗВ 01", "Tag=Гром••••a.wav•60•10•2•6", "TT=верх", "LL=0", "••••••••••••••••"})
            Загрузить(Плохой)
            Assert.Contains("Ошибка загрузки спектакля", НаUI(Function() ФормА.Tablo.Text))
            ' A failed load leaves no panels behind.
            Assert.Empty(Панели())
        Finally
            ' The test thread's culture is restored even when an assertion fails.
            Threading.Thread.CurrentThread.CurrentCulture = Культура
            Вернуть_программу()
        End Try
    End Sub

    <Fact>
    Sub Список_НИС_новые_сверху_не_больше_12_без_повторов_и_резервных()
        Убрать_спектакль()
        Dim НИС = Application.StartupPath & "\Cписок_НИС.ini"
        File.Delete(НИС)
        ' For и = 3 this gives "X:\Спект\С3\С3•.ini".
        Dim Путь = Function(и As Integer) "X:\Спект\С" & и & "\С" & и & "•.ini"
        НаUI(Sub()
                 For и = 1 To 13
                     Вызвать(ФормА, "Добавить_в_список_НИС", Путь(и))
                 Next
             End Sub)
        ' Thirteen entries with a cap of 12: the oldest (1) is dropped, leaving 13 down to 2,
        ' newest first.
        Assert.Equal(Enumerable.Range(2, 12).Reverse().Select(Путь), File.ReadAllLines(НИС))
        ' Повтор поднимается наверх без копии; резервная копия не записывается.
        НаUI(Sub()
                 Вызвать(ФормА, "Добавить_в_список_НИС", Путь(5))
                 Вызвать(ФормА, "Добавить_в_список_НИС", "X:\Спект\С7\РЕЗЕРВ_С7•2.ini")
             End Sub)
        Dim Строки = File.ReadAllLines(НИС)
        ' Adding 5 again moves it to the top with no second copy, and the backup path is not
        ' added.
        Assert.Equal(Путь(5), Строки(0))
        Assert.Single(Строки, Путь(5))
        Assert.DoesNotContain(Строки, Function(с) с.Contains("РЕЗЕРВ_"))
        Вернуть_программу()
    End Sub

End Class
