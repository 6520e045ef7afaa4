' Drives the waveform, marker, text-panel and scene-button features through the program's real
' forms. Each test writes a performance .ini (plus sound or RTF files) under Хранилище and loads
' it through the form's private loader. It then presses buttons or raises control events, and
' checks the form's state and the files the program writes. Private handlers and protected On…
' methods are reached by reflection through Вызвать and Событие. A redraw is detected by ФормА
' replacing its waveBmp object, so Перерисовка compares references, not pixels. xUnit builds one
' instance per test and disposes it afterwards, so the cleanup in Dispose runs after every test.
Imports System.Drawing
Imports System.Globalization
Imports System.Reflection

''' <summary>
''' Волна и маркеры, текстовые панели и кнопки сцен (задачи 28–36).
''' Спектакль каждый тест пишет и грузит сам (как после диалога открытия файла) в папке хранения.
''' </summary>
Public Class ВолнаТекстTests
    Implements IDisposable

    ''' <summary>TXT панели и правка текста не переходят в другие тесты.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        НаUI(Sub() Вызвать(ФормА, "Очистить_спектакль"))
    End Sub

    ''' <summary>Закрытый метод программы (обработчик, загрузка после диалога).</summary>
    Friend Shared Function Вызвать(obj As Object, Имя As String, ParamArray args As Object()) As Object
        ' GetMethod matches by name alone, so an overloaded name throws AmbiguousMatchException
        ' and an unknown name gives Nothing, which makes Invoke fail; args must match the
        ' parameter list exactly, e.g. (Nothing, EventArgs.Empty) for a Click handler.
        Return obj.GetType().GetMethod(Имя, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(obj, args)
    End Function

    ''' <summary>Настоящее событие элемента (OnMouseClick, OnMouseWheel ...).</summary>
    Friend Shared Sub Событие(Элемент As Control, Имя As String, e As EventArgs)
        ' The lookup is on Control itself, so only Control's own protected On… methods are found;
        ' Invoke still dispatches to any override in the derived control and raises the real
        ' event.
        GetType(Control).GetMethod(Имя, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Элемент, {e})
    End Sub

    ''' <summary>Пишет спектакль «Имя» (записи кнопок) и загружает его; возвращает папку спектакля.</summary>
    Private Shared Function Загрузить(Имя As String, ParamArray Записи As String()) As String
        Программа.Запустить()
        Dim Папка = Path.Combine(Хранилище, Имя)
        Directory.CreateDirectory(Папка)
        Dim ini = Path.Combine(Папка, Имя & ".ini")
        ' The records go unchanged between the fixed opening and closing lines of the
        ' button-settings block; Панель_со_звуком passes Назв, Tag, TT, LL and a separator line
        ' per panel.
        File.WriteAllLines(ini, {"••••   Настройки кнопок    ••••"}.Concat(Записи).Concat({"•••• Конец настроек кнопок ••••"}))
        НаUI(Sub()
                 Вызвать(ФормА, "Загр_спект_по_конкретному_INI", ini)
                 Настр.Папка_хранения_спектаклей_тб.Text = Хранилище
             End Sub)
        ' Callers use the returned folder to place files such as Сцены\Сцена 01.rtf after loading.
        Return Папка
    End Function

    ''' <summary>Действие, после которого волна перерисовывается (Load_wave_form): ждать новую waveBmp.</summary>
    Friend Shared Function Перерисовка(Действие As Action) As Boolean
        ' Takes the current bitmap reference before acting so that only a newly created waveBmp
        ' counts as a redraw; if the action draws nothing, Ждать's false result fails the caller's
        ' Assert.True.
        Dim Было = НаUI(Function() ФормА.waveBmp)
        НаUI(Действие)
        Return Ждать(Function() ФормА.waveBmp IsNot Было)
    End Function

    ''' <summary>Спектакль с одной ЗВ панелью «ЗВ 01» на звуке a.wav; панель активна, волна нарисована.</summary>
    Friend Shared Function Панель_со_звуком(Имя As String) As ЗВ_form
        Программа.Запустить()
        Записать_WAV(Path.Combine(Хранилище, Имя, "ЗВУКИ спектакля", "a.wav"), 2)
        Загрузить(Имя, "Назв=ЗВ 01", "Tag=Звук••••a.wav•50•0•2•6", "TT=24", "LL=104", "••••••••••••••••")
        ' Single fails the test if the loaded .ini produced no ЗВ panel or more than one.
        Dim П = НаUI(Function() ФормА.PANELL.Controls.OfType(Of ЗВ_form).Single())
        ' A left click at (5,5) on the panel's picture makes it active and draws its wave, shown
        ' by a new waveBmp.
        Assert.True(Перерисовка(Sub() П.PB_Mouse_клик(New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))))
        ' Щелчок запустил и Обнов_маркеры_тмр (через 600 мс маркер из файла): дождаться его
        Assert.True(Ждать(Function() Not ФормА.Обнов_маркеры_тмр.Enabled))
        Return П
    End Function

    ''' <summary>Сцена, как её сохранил бы WordPad: RTF, буквы кроме латиницы — \uN?.</summary>
    Private Shared Sub Записать_RTF(Файл As String, Текст As String)
        Directory.CreateDirectory(Path.GetDirectoryName(Файл))
        File.WriteAllText(Файл, "{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\f0\fs24\uc1 " &
            String.Concat(Текст.Select(Function(c) If(c = vbLf, "\par ", If(AscW(c) < 128, c.ToString(), "\u" & AscW(c) & "?")))) & "\par }")
    End Sub

    ''' <summary>Добавляет TXT панель кнопкой (правка текста включается) и пишет в неё текст.</summary>
    Private Shared Function TXT_панель(Optional Текст As String = Nothing) As TXT_form
        ' Panels present before the click are remembered so that Except leaves exactly the one the
        ' button adds; Single fails if it added none or several.
        Dim Были = НаUI(Function() ФормА.PANELL.Controls.OfType(Of TXT_form).ToList())
        НаUI(Sub() ФормА.Добавить_TXT_form_кн.PerformClick())
        Dim Т = НаUI(Function() ФормА.PANELL.Controls.OfType(Of TXT_form).Except(Были).Single())
        ' Without Текст the panel keeps whatever it read from its scene's RTF file.
        If Текст IsNot Nothing Then НаUI(Sub() Т.Сцена_RTB.Text = Текст)
        Return Т
    End Function

    ''' <summary>
    ''' Модальное окно программы (не MessageBox): нажать его кнопку, когда оно откроется и Когда() истинно
    ''' (но не позже 10 с, чтобы сломанная задача не повесила прогон).
    ''' </summary>
    Friend Shared Sub Нажать_в_окне(Of T As Form)(Кнопка As Func(Of T, Button), Optional Когда As Func(Of Boolean) = Nothing)
        ' The deadline counts from this call, not from the window opening.
        Dim Срок = Date.Now.AddSeconds(10)
        НаUI(Sub()
                 ' A WinForms Timer raises Tick on the thread that created it, so polling every
                 ' 100 ms runs inside the same message loop that shows the modal window; this Sub
                 ' only registers the timer and returns. It must therefore be called before the
                 ' action that opens the window, because ShowDialog blocks that action.
                 Dim Т As New Timer With {.Interval = 100}
                 AddHandler Т.Tick, Sub()
                                        Dim Окно = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                                        ' Keeps waiting while no window of type T is visible or
                                        ' Когда is still false; once the deadline passes, Когда is
                                        ' ignored and the button is pressed as soon as the window
                                        ' exists.
                                        If Окно Is Nothing OrElse (Когда IsNot Nothing AndAlso Date.Now < Срок AndAlso Not Когда()) Then Exit Sub
                                        Т.Stop() : Т.Dispose() : Кнопка(Окно).PerformClick()
                                    End Sub
                 Т.Start()
             End Sub)
    End Sub

    ''' <summary>Шрифт одной буквы сцены (шрифт выделения по буквам под Mono — Nothing).</summary>
    Private Shared Function Шрифт_буквы(Т As TXT_form, i As Integer) As Font
        ' Selecting the letter moves the RTB's selection, so later code sees the selection at i,
        ' not where it was.
        Return НаUI(Function()
                        Т.Сцена_RTB.Select(i, 1)
                        Return Т.Сцена_RTB.SelectionFont
                    End Function)
    End Function

    ''' <summary>Табло сразу после нажатия (таймеры других тестов, например Обнов_маркеры_тмр, его прячут).</summary>
    Private Shared Function Табло_после(Кнопка As Button) As String
        Кнопка.PerformClick()
        ' Read in the same call as the click, before any timer tick can hide the text.
        Return ФормА.Tablo.Text
    End Function

    Private Shared Function Колесо(Вверх As Boolean) As Boolean
        ' A delta of ±120 is one wheel notch; positive zooms in, and the test shows each notch
        ' halves viewLengthFrac.
        Return Перерисовка(Sub() Событие(ФормА.ЗВ_волна_PB, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, If(Вверх, 120, -120))))
    End Function

    ''' <summary>
    ''' X is the fraction of the current bitmap width, e.g. Доля 0.25 on a 400-pixel bitmap clicks
    ''' at X = 100.
    ''' </summary>
    Private Shared Sub Клик_по_волне(Доля As Double)
        НаUI(Sub() Событие(ФормА.ЗВ_волна_PB, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, CInt(ФормА.waveBmp.Width * Доля), 10, 0)))
    End Sub

    <Fact>
    Sub Волна_колесом_приближается_кнопками_возвращается_и_меняет_высоту()
        Dim П = Панель_со_звуком("Волна")
        Dim Высота = НаUI(Function() ФормА.ЗВ_волна_PB.Height)
        ' Two notches in: 1.0 → 0.5 → 0.25; one notch out returns to 0.5.
        Assert.True(Колесо(True) AndAlso Колесо(True))
        Assert.Equal(0.25, НаUI(Function() ФормА.viewLengthFrac))
        Assert.True(Колесо(False))
        Assert.Equal(0.5, НаUI(Function() ФормА.viewLengthFrac))
        Assert.True(Перерисовка(Sub() ФормА.Сузить_до_полн_кн.PerformClick()))
        Assert.Equal(1.0, НаUI(Function() ФормА.viewLengthFrac))
        ' Each plus click adds 20 pixels to the wave height, and one minus click takes them back.
        Assert.True(Перерисовка(Sub() ФормА.Высота_волны_плюс_кн.PerformClick()))
        Assert.Equal(Высота + 20, НаUI(Function() ФормА.ЗВ_волна_PB.Height))
        Assert.True(Перерисовка(Sub() ФормА.Высота_волны_минус_кн.PerformClick()))
        Assert.Equal(Высота, НаUI(Function() ФормА.ЗВ_волна_PB.Height))
        ' Щелчок по счётчику панелей дорисовывает волну на кнопке, где её нет
        НаUI(Sub() П.КН.Image = Nothing)
        НаUI(Sub() Событие(ФормА.Панелей_lbl, "OnClick", EventArgs.Empty))
        Assert.NotNull(НаUI(Function() П.КН.Image))
    End Sub

    <Fact>
    Sub Маркер_кликом_по_волне_сохраняется_в_папке_Маркеры_и_восстанавливается()
        Dim П = Панель_со_звуком("Маркеры")
        Клик_по_волне(0.25)
        ' The third argument compares to 2 decimal places, since the fraction comes from a pixel
        ' position.
        Assert.Equal(0.25, НаUI(Function() П.Зел_маркер_fraction), 2)
        НаUI(Sub() ФормА.Сохр_маркер_кн.PerformClick())
        ' The markers file lives at <storage>\<performance>\Маркеры\<panel name>.ini and starts
        ' with the panel name followed by •.
        Dim Файл = Path.Combine(Хранилище, "Маркеры", "Маркеры", "ЗВ 01.ini")
        Assert.StartsWith("ЗВ 01•", File.ReadAllText(Файл))
        Клик_по_волне(0.75)
        Assert.Equal(0.75, НаUI(Function() П.Зел_маркер_fraction), 2)
        НаUI(Sub() ФормА.Обнов_маркеры_кн.PerformClick())
        Assert.Equal(0.25, НаUI(Function() П.Зел_маркер_fraction), 2)
    End Sub

    <Fact>
    Sub Доля_маркера_берётся_из_вида_хранится_в_культуре_программы_а_негодная_не_читается()
        Dim П = Панель_со_звуком("Доли")
        ' Приближение вдвое и вид к концу звука: клик в начале вида — середина звука
        Assert.True(Колесо(True))
        Assert.True(Перерисовка(Sub() ФормА.График_вправо_кн.PerformClick()))
        Клик_по_волне(0)
        Assert.Equal(0.5, НаUI(Function() П.Зел_маркер_fraction), 2)
        Клик_по_волне(0.5)
        Assert.Equal(0.75, НаUI(Function() П.Зел_маркер_fraction), 2)
        ' Русская культура: доля пишется с запятой и читается обратно
        Dim Файл = Path.Combine(Хранилище, "Доли", "Маркеры", "ЗВ 01.ini")
        ' The culture is restored in Finally so later tests are not parsed or formatted in ru-RU
        ' even if a step throws.
        Dim Была = НаUI(Function() Threading.Thread.CurrentThread.CurrentCulture)
        Try
            НаUI(Sub()
                     Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("ru-RU")
                     ФормА.Сохр_маркер_кн.PerformClick() : П.Зел_маркер_fraction = 0.1 : ФормА.Обнов_маркеры_кн.PerformClick()
                 End Sub)
        Finally
            НаUI(Sub() Threading.Thread.CurrentThread.CurrentCulture = Была)
        End Try
        Assert.StartsWith("ЗВ 01•0,7", File.ReadAllText(Файл))
        Assert.Equal(0.75, НаUI(Function() П.Зел_маркер_fraction), 2)
        ' Негодная доля в файле: сообщение на табло, маркер прежний
        File.WriteAllText(Файл, "ЗВ 01•середина" & vbCrLf)
        Assert.Contains("Ошибка обновления позиции зелёного маркера", НаUI(Function() Табло_после(ФормА.Обнов_маркеры_кн)))
        Assert.Equal(0.75, НаUI(Function() П.Зел_маркер_fraction), 2)
    End Sub

    <Fact>
    Sub Добавленная_TXT_панель_берёт_RTF_своей_сцены_и_включает_правку_текста()
        Dim Папка = Загрузить("Текст")
        Записать_RTF(Path.Combine(Папка, "Сцены", "Сцена 01.rtf"), "Сцена 01" & vbLf & "Быть или не быть")
        Dim Т = TXT_панель()
        Assert.Equal("TXT 01•Сцена 01", НаUI(Function() CStr(Т.Tag)))
        Assert.Equal(New Size(480, 360), НаUI(Function() Т.Size))
        Assert.Contains("Быть или не быть", НаUI(Function() Т.Сцена_RTB.Text))
        Assert.True(НаUI(Function() ФормА.Ред_TXT_можно AndAlso Not Т.Сцена_RTB.ReadOnly))
        ' Следующая панель: следующий номер и сцена после найденной в тексте
        Assert.Equal("TXT 02•Сцена 02", НаUI(Function() CStr(TXT_панель().Tag)))
    End Sub

    <Fact>
    Sub Сцена_правленная_вне_программы_перечитывается_из_RTF()
        Dim Папка = Загрузить("Правка")
        Dim Т = TXT_панель("Сцена 01" & vbLf & "Старый текст")
        ' Без карандаша над сценами файл во внешнем редакторе не открывается
        НаUI(Sub() ФормА.Ред_TXT_кн.PerformClick())
        Assert.True(НаUI(Function() Т.Сцена_RTB.ReadOnly))
        Assert.Contains("карандашик", НаUI(Function() Табло_после(Т.Редактировать_файл_RTF_кн)))
        ' Файл сцены переписан во внешнем редакторе
        Записать_RTF(Path.Combine(Папка, "Сцены", "Сцена 01.rtf"), "Сцена 01" & vbLf & "Новая реплика")
        НаUI(Sub() Т.Обновить_TXT_из_RTF_кн.PerformClick())
        ' TrimEnd drops what the closing \par written by Записать_RTF leaves at the end of the
        ' text.
        Assert.Equal("Сцена 01" & vbLf & "Новая реплика", НаUI(Function() Т.Сцена_RTB.Text.TrimEnd()))
    End Sub

    <Fact>
    Sub TXT_панель_переименовывается_вместе_с_RTF_скрывается_и_удаляется_оставляя_RTF()
        Dim Папка = Загрузить("Управление")
        Dim Старый = Path.Combine(Папка, "Сцены", "Сцена 01.rtf"), Новый = Path.Combine(Папка, "Сцены", "Сцена 05.rtf")
        Записать_RTF(Старый, "Сцена 01" & vbLf & "Реплика")
        Dim Т = TXT_панель()
        Вводы.Enqueue("Сцена 05")
        НаUI(Sub() Т.Переименовать_TXT_панель_кн.PerformClick())
        ' The rename must reach both the label and the second •-field of Tag.
        Assert.Equal({"Сцена 05", "Сцена 05"}, НаUI(Function() {Т.Назв_сцены_lbl.Text, Split(CStr(Т.Tag), "•")(1)}))
        Assert.True(File.Exists(Новый) AndAlso Not File.Exists(Старый))
        ' The scene button name comes from the scene name with the space turned to an underscore
        ' and "_кннн" appended.
        Assert.True(НаUI(Function() ФормА.Controls.ContainsKey("Сцена_05_кннн")))
        НаUI(Sub() Вызвать(Т, "Скрыть_TXT_панель_кн_Click", Nothing, EventArgs.Empty))
        Assert.False(НаUI(Function() Т.Visible OrElse Т.IsDisposed))
        Ответы.Enqueue(DialogResult.Yes)
        НаUI(Sub() Вызвать(Т, "Удалить_TXT_form_кн_Click", Nothing, EventArgs.Empty))
        Assert.True(НаUI(Function() Т.IsDisposed))
        Assert.True(File.Exists(Новый))
    End Sub

    <Fact>
    Sub Выделенный_текст_сцены_форматируется_кнопками()
        Загрузить("Формат")
        Dim Т = TXT_панель("Сцена 01" & vbLf & "Быть или не быть")
        НаUI(Sub()
                 Событие(Т.Назв_сцены_lbl, "OnClick", EventArgs.Empty) : Т.Сцена_RTB.Select(9, 4)
                 ФормА.Жирность_кн.PerformClick() : ФормА.Начертание_шрифта_кн.PerformClick() : ФормА.MM_кн.PerformClick()
                 Событие(ФормА.Цв_22_кн, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
             End Sub)
        Assert.Same(Т, НаUI(Function() ФормА.Активная_TXT_form))
        Assert.Equal(HorizontalAlignment.Center, НаUI(Function() Т.Сцена_RTB.SelectionAlignment))
        Assert.Equal(НаUI(Function() ФормА.Цв_22_кн.ForeColor).ToArgb(), НаUI(Function() Т.Сцена_RTB.SelectionColor).ToArgb())
        ' Наклон меняется по буквам: шрифт у букв выделенного и у буквы после него
        Assert.Equal({"Bold, Italic", "Bold, Italic", "Regular"}, {9, 12, 13}.Select(Function(i) Шрифт_буквы(Т, i).Style.ToString()))
    End Sub

    <Fact>
    Sub Окно_шрифтов_меняет_шрифт_и_размер_выделенного_и_хранит_место_в_Шрифты_ini()
        Загрузить("Шрифты")
        Dim Т = TXT_панель("Сцена 01" & vbLf & "Быть или не быть")
        Dim Ini = Application.StartupPath & "\Шрифты.ini"
        ' Saved position is Top=40, Left=50, so the window must open at Point(50, 40) (X = Left).
        File.WriteAllLines(Ini, {"Top=40", "Left=50"})
        Try
            НаUI(Sub()
                     Событие(Т.Назв_сцены_lbl, "OnClick", EventArgs.Empty) : Т.Сцена_RTB.Select(9, 4) : ФормА.Н_12_кн.PerformClick()
                 End Sub)
            ' Waits until the font list is filled with more than one line before picking from it.
            Assert.True(Ждать(Function() Шрифты.Visible AndAlso Шрифты.НАЗВ_шрифта_RTB.Lines.Length > 1))
            Assert.Equal(New Point(50, 40), НаUI(Function() Шрифты.Location))
            ' Строка списка шрифтов (здесь последняя) задаёт шрифт выделенного текста сцены; размер его не меняет
            Dim Имя = НаUI(Function()
                               ' Placing the caret at the start of the last line is what chooses
                               ' that font for the scene's selection.
                               Dim Л = Шрифты.НАЗВ_шрифта_RTB, N = Л.Lines.Length - 1
                               Л.Select(Л.GetFirstCharIndexFromLine(N), 0)
                               Return Л.Lines(N)
                           End Function)
            НаUI(Sub()
                     Шрифты.РАЗМ_шрифта_lbox.SelectedItem = Шрифты.РАЗМ_шрифта_lbox.Items.Cast(Of Object).First(Function(x) CStr(x) = "20")
                     Шрифты.Размер_шрифта_ПЛЮС_кн.PerformClick()
                 End Sub)
            For i = 9 To 12
                Assert.Equal(Имя & " 21", Шрифт_буквы(Т, i).Name & " " & Шрифт_буквы(Т, i).Size)
            Next
            НаUI(Sub()
                     Шрифты.Location = New Point(70, 80) : Шрифты.Сохр_настр_кн.PerformClick() : Шрифты.Закрыть_кн.PerformClick()
                 End Sub)
            ' The window's new position (70, 80) is saved as Top=80, Left=70; the file is deleted
            ' in Finally so later runs start without it.
            Assert.Equal({"Top=80", "Left=70"}, File.ReadAllLines(Ini).Take(2))
        Finally
            File.Delete(Ini)
        End Try
    End Sub

    <Fact>
    Sub Кнопка_сцены_из_текста_показывает_свою_TXT_панель()
        Загрузить("Кнопки сцен")
        ' Two scene headings in the text give two scene buttons once Обновить_кнн_Сцен_кн is
        ' pressed.
        Dim Т = TXT_панель("Сцена 01" & vbLf & "Раз" & vbLf & "Сцена 02" & vbLf & "Два")
        НаUI(Sub() ФормА.Обновить_кнн_Сцен_кн.PerformClick())
        Dim Кн = НаUI(Function() CType(ФормА.Controls("Сцена_02_кннн"), Button))
        ' The button shows the short "Сц 02", and its Tag names the owning panel TXT 01 and the
        ' scene.
        Assert.Equal({"Сц 02", "TXT 01•Сцена 02", "Сц 01"}, НаUI(Function() {Кн.Text, CStr(Кн.Tag), ФормА.Controls("Сцена_01_кннн").Text}))
        НаUI(Sub() Вызвать(Т, "Скрыть_TXT_панель_кн_Click", Nothing, EventArgs.Empty))
        НаUI(Sub() Кн.PerformClick())
        Assert.True(НаUI(Function() Т.Visible))
        Assert.Same(Т, НаUI(Function() ФормА.Активная_TXT_form))
        ' The current-scene mark appears beside the pressed button, 8 pixels below its top.
        Assert.True(НаUI(Function() ФормА.Метка_тек_сцены_PB.Visible AndAlso ФормА.Метка_тек_сцены_PB.Top = Кн.Top + 8))
        Assert.DoesNotContain("не найден", НаUI(Function() ФормА.Tablo.Text))
    End Sub

    <Fact>
    Sub ЗВ_панель_привязывается_к_выделенной_фразе_сцены_и_отвязывается()
        Dim П = Панель_со_звуком("Привязка")
        Dim Т = TXT_панель("Сцена 01" & vbLf & "Где-то гром гремит вдали" & vbLf & "Конец")
        НаUI(Sub() Т.Сцена_RTB.Select(Т.Сцена_RTB.Text.IndexOf("гром"), 11))
        ' Перетаскивание мышью на заголовок сцены здесь не повторить: панель над ним, как после PB_MouseMove
        НаUI(Sub() П.ЗВ_форма_на_оранж_поле = True)
        НаUI(Sub() П.Форма_привв = Т)
        Нажать_в_окне(Of Выбор_привязки_к_фразе)(Function(f) f.Да_привязать_кн)
        НаUI(Sub() Событие(П.PB, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))
        ' Binding moves the sound panel into the text panel's own PANELL.
        Assert.Same(Т.PANELL, НаUI(Function() П.Parent))
        Assert.Equal({"TXT 01", "гром гремит"}, НаUI(Function() {П.Поле_прив, П.Привяз}))
        ' The binding is stored in the second and third •-fields of Tag as well as in Поле_прив
        ' and Привяз.
        Assert.Equal({"TXT 01", "гром гремит"}, НаUI(Function() Split(CStr(П.Tag), "•").Skip(1).Take(2)))
        Dim Буква = НаUI(Function() Т.Сцена_RTB.Text.IndexOf("гром") + 1)
        ' The bound phrase is marked bold and coloured with Цв_метки_звука_кн's colour.
        Assert.True(Шрифт_буквы(Т, Буква).Bold)
        Assert.Equal(НаUI(Function() ФормА.Цв_метки_звука_кн.ForeColor.ToArgb()), НаUI(Function() Т.Сцена_RTB.SelectionColor.ToArgb()))
        ' A bound panel still draws its wave when clicked.
        Assert.True(Перерисовка(Sub() П.PB_Mouse_клик(New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))))
        НаUI(Sub() Свва_юнита.Отвязать())
        ' Unbinding returns the panel to the main PANELL and clears both the fields and the Tag
        ' entry.
        Assert.Same(НаUI(Function() ФормА.PANELL), НаUI(Function() П.Parent))
        Assert.Equal({"", ""}, НаUI(Function() {П.Поле_прив, Split(CStr(П.Tag), "•")(1)}))
    End Sub

End Class
