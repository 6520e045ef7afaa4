' Checks the edit/performance modes, the CPU and memory panel, the external audio editor, the
' settings window with its Настр.ini file, the About window and the registration form, by clicking
' buttons and raising events through reflection and the helpers of ВолнаТекстTests. Tests that
' write Настр.ini run inside С_Настр_ini, which keeps the file's lines, writes them back in
' Finally even when an assertion fails, then hides the settings window and rereads the file into
' it. The last test pins down the reading rules: key by line start, last line wins, value up to
' the second "=", and a bad value ending the read.
Imports System.Drawing
Imports System.Reflection

''' <summary>
''' Режимы, счётчик ЦП/памяти, внешний аудио редактор, окно настроек (Настр.ini), «О программе»,
''' регистрация (задачи 37, 41–45) и правила чтения Настр.ini.
''' </summary>
Public Class НастройкиTests

    ''' <summary>Элемент формы по имени (и закрытый: Отправить_запрос_кн, Табло ...).</summary>
    Private Shared Function Элемент(Of T As Control)(Форма As Form, Имя As String) As T
        ' Nested controls are searched too, so private fields can be reached by name; Single
        ' throws when the name matches no control or several.
        Return CType(Форма.Controls.Find(Имя, True).Single(), T)
    End Function

    ''' <summary>Настр.ini теста; после него прежний файл возвращается и перечитывается, окно настроек прячется.</summary>
    Private Shared Sub С_Настр_ini(Тест As Action)
        Программа.Запустить()
        Dim Ini = Application.StartupPath & "\Настр.ini"
        ' The file is read as lines before the test so Finally can write it back unchanged.
        Dim Было = File.ReadAllLines(Ini)
        Try
            Тест()
        Finally
            File.WriteAllLines(Ini, Было)
            НаUI(Sub()
                     Настр.Visible = False : Настр.Обновить_настр_окна_настр()
                 End Sub)
        End Try
    End Sub

    <Fact>
    Sub Карандаш_в_шапке_переключает_режим_спектакля_и_правки()
        Программа.Запустить()
        ' Finally forces edit mode back through Ред_можно_нельзя whatever the assertions did, so
        ' later tests start editable.
        Try
            НаUI(Sub() ФормА.Ред_можно_кн.PerformClick())
            ' Reads the mode flag and five edit-only buttons in one window-thread call; all six
            ' follow the mode together.
            Dim Правка = Function() НаUI(Function() {ФормА.Ред_можно, ФормА.Добавить_ЗВ_панель_кн.Enabled, ФормА.Загрузить_спектакль_кн.Enabled,
                ФормА.Создать_новый_спектакль_кн.Enabled, ФормА.Очистить_спектакль_кн.Enabled, ФормА.Открыть_в_аудио_ред_1_кн.Enabled})
            ' From edit mode the first click switches to performance mode: everything is disabled
            ' and the header turns dark green (72, 104, 96).
            Assert.Equal({False, False, False, False, False, False}, Правка())
            Assert.Equal(Color.FromArgb(72, 104, 96), НаUI(Function() ФормА.Top_lbl.BackColor))
            НаUI(Sub() ФормА.Ред_можно_кн.PerformClick())
            Assert.Equal({True, True, True, True, True, True}, Правка())
            Assert.Equal(Color.Brown, НаUI(Function() ФормА.Top_lbl.BackColor))
        Finally
            НаUI(Sub()
                     ФормА.Ред_можно = True : ФормА.Ред_можно_нельзя()
                 End Sub)
        End Try
    End Sub

    <Fact>
    Sub Щелчок_по_часам_показывает_загрузку_ЦП_и_память_а_повторный_прячет()
        Программа.Запустить()
        Dim Часы = Sub() ВолнаТекстTests.Событие(ФормА.ЭлКлк_Л, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
        НаUI(Sub()
                 ' Each click toggles the panel, so one already shown is hidden first; clearing
                 ' the RAM label lets the later wait see a fresh write from the timer.
                 If ФормА.CPU_RAM_pnl.Visible Then Часы()
                 ФормА.RAM_Mb_lbl.Text = ""
                 Часы()
             End Sub)
        Assert.True(НаUI(Function() ФормА.CPU_RAM_pnl.Visible AndAlso ФормА.CPU_RAM_тмр.Enabled))
        ' Таймер (250 мс) пишет память процесса в Мб и загрузку ЦП (заменитель счётчика) в процентах
        Assert.True(Ждать(Function() ФормА.RAM_Mb_lbl.Text.EndsWith(" Mb"), 3000))
        ' The label looks like "123 Mb": the number before the space must lie between 1 and
        ' 100000.
        Assert.InRange(CInt(НаUI(Function() ФормА.RAM_Mb_lbl.Text).Split(" "c)(0)), 1, 100000)
        Assert.InRange(CInt(НаUI(Function() ФормА.CPU_проц_lbl.Text)), 0, 100)
        НаUI(Sub() ФормА.Освободить_память_кн.PerformClick())
        НаUI(Sub() Часы())
        ' The repeated click both hides the panel and stops its timer, and the text-format buttons
        ' panel is shown instead.
        Assert.False(НаUI(Function() ФормА.CPU_RAM_pnl.Visible OrElse ФормА.CPU_RAM_тмр.Enabled))
        Assert.True(НаUI(Function() ФормА.Кнопки_форматир_текста_pnl.Visible))
    End Sub

    <Fact>
    Sub Звук_правится_во_внешнем_редакторе_и_по_OK_возвращается_в_панель()
        С_Настр_ini(
            Sub()
                Dim П = ВолнаТекстTests.Панель_со_звуком("Редактор")
                Dim Звук = Path.Combine(Хранилище, "Редактор", "ЗВУКИ спектакля", "a.wav")
                Dim Копия = Path.Combine(Хранилище, "Редактор", "a.wav")
                ' Редактор — скрипт: «сохраняет» в копию звук длиной 3 с
                Dim Папка = Врем_папка()
                ' b.wav lasts 3 s, so the edit shows up as a new duration of a.wav.
                Dim Правка = Записать_WAV(Path.Combine(Папка, "b.wav"), 3)
                Dim Редактор = Path.Combine(Папка, "редактор.sh")
                ' The script copies b.wav over its first argument, which the test then expects to
                ' be the copy a.wav beside the show folder.
                File.WriteAllText(Редактор, "#!/bin/sh" & vbLf & "cp '" & Правка & "' ""$1""" & vbLf)
                ' chmod +x makes the script runnable; WaitForExit keeps the test from using it
                ' before chmod ends.
                Process.Start("chmod", "+x """ & Редактор & """").WaitForExit()
                НаUI(Sub() Настр.ПП_ехе_аудио_ред_1_тб.Text = Редактор)
                Dim Буфер As String = Nothing
                ВолнаТекстTests.Нажать_в_окне(Of Папка_врем_хранения_ЗВ_файла)(Function(f) f.OK_кн,
                    Function()
                        ' OK in the waiting window is pressed only once the copy exists with
                        ' b.wav's length; the clipboard is read at that moment, while the window
                        ' is still open.
                        If Not File.Exists(Копия) OrElse New FileInfo(Копия).Length <> New FileInfo(Правка).Length Then Return False
                        Буфер = Clipboard.GetText()
                        Return True
                    End Function)
                Assert.True(ВолнаТекстTests.Перерисовка(Sub() ФормА.Открыть_в_аудио_ред_1_кн.PerformClick()))
                ' Пока окно ожидания открыто, в буфере папка копии
                Assert.Equal(Path.Combine(Хранилище, "Редактор") & "/", Path.GetFullPath(Буфер.Replace("\", "/")))
                ' After OK the edited sound has replaced a.wav (3 s), the copy is gone and the
                ' panel's reader has reopened the 3 s file.
                Assert.Equal(3L, FF.Длитть_0000_в_сек(Звук))
                Assert.False(File.Exists(Копия))
                Assert.Equal(3, CInt(НаUI(Function() П.NApl.audioFile_Reader.TotalTime.TotalSeconds)))
            End Sub)
    End Sub

    <Fact>
    Sub Настройки_сохраняются_в_Настр_ini_и_перечитываются()
        С_Настр_ini(
            Sub()
                Dim Ini = Application.StartupPath & "\Настр.ini"
                НаUI(Sub() ФормА.Настр_окно_кн.PerformClick())
                Assert.True(НаUI(Function() Настр.Visible))
                НаUI(Sub()
                         Настр.Пауза_V.Checked = False : Настр.ПП_ехе_аудио_ред_2_тб.Text = "/bin/true" : Настр.Сохр_настр_кн.PerformClick()
                     End Sub)
                Dim Строки = File.ReadAllLines(Ini)
                ' Except leaves nothing only when all three lines are in the file, in any order.
                Assert.Empty({"Пауза_V=False", "ПП_ехе_аудио_ред_2_тб=/bin/true", "Папка_хранения_спектаклей_тб=" & Хранилище}.Except(Строки))
                ' Файл дописан до конца (строка устройства посередине не оборвала запись)
                Assert.StartsWith("Оставлять_зел_заливку_при_ост_ролика_V=", Строки.Last())
                НаUI(Sub()
                         Настр.Пауза_V.Checked = True : Настр.ПП_ехе_аудио_ред_2_тб.Text = "" : Настр.Обнов_настр_кн.PerformClick()
                     End Sub)
                ' The reread undoes the unsaved changes: the checkbox comes back False and the
                ' path /bin/true.
                Assert.Equal("False /bin/true", НаUI(Function() Настр.Пауза_V.Checked & " " & Настр.ПП_ехе_аудио_ред_2_тб.Text))
                НаUI(Sub() Элемент(Of Button)(Настр, "Закрыть_кн").PerformClick())
                Assert.False(НаUI(Function() Настр.Visible))
            End Sub)
    End Sub

    <Fact>
    Sub Цвет_после_диалога_виден_в_главном_окне_и_переживает_сохранение_и_перечитывание()
        С_Настр_ini(
            Sub()
                ' (12, 34, 56) is hex 0C, 22, 38, so the saved line must be "Цв_33_кн=#0C2238".
                Dim Цвет = Color.FromArgb(12, 34, 56)
                НаUI(Sub() ФормА.Настр_окно_кн.PerformClick())
                ' Диалог выбора цвета вернул Цвет: кнопка берёт его, её ForeColorChanged переносит цвет на ФормА
                НаUI(Sub() Настр.Цв_33_кн.ForeColor = Цвет)
                Assert.Equal(Цвет.ToArgb(), НаUI(Function() ФормА.Цв_33_кн.ForeColor.ToArgb()))
                НаUI(Sub() Настр.Сохр_настр_кн.PerformClick())
                Assert.Contains("Цв_33_кн=#0C2238", File.ReadAllLines(Application.StartupPath & "\Настр.ini"))
                НаUI(Sub()
                         Настр.Цв_33_кн.ForeColor = Color.White : Настр.Обнов_настр_кн.PerformClick()
                     End Sub)
                ' The reread replaces the temporary White with the saved colour in the settings
                ' button and, through the same transfer, in ФормА.
                Assert.Equal({Цвет.ToArgb(), Цвет.ToArgb()}, НаUI(Function() {Настр.Цв_33_кн.ForeColor.ToArgb(), ФормА.Цв_33_кн.ForeColor.ToArgb()}))
            End Sub)
    End Sub

    <Fact>
    Sub F1_открывает_О_программе_а_щелчок_по_почте_кладёт_адрес_в_буфер()
        Программа.Запустить()
        НаUI(Sub() ВолнаТекстTests.Событие(ФормА, "OnKeyDown", New KeyEventArgs(Keys.F1)))
        ' F1 goes through the form's OnKeyDown; the test then waits for the About window.
        Assert.True(Ждать(Function() About.Visible))
        Assert.StartsWith("Программа HЕ", НаUI(Function() About.Рли_Л.Text))
        ' Spaces around the label text are trimmed; the clipboard must hold exactly the trimmed
        ' text.
        Dim Почта = НаUI(Function() Trim(About.Email_Lbl.Text))
        НаUI(Sub() ВолнаТекстTests.Событие(About.Email_Lbl, "OnClick", EventArgs.Empty))
        Assert.Equal(Почта, НаUI(Function() Clipboard.GetText()))
        Assert.Contains("cкопирован в буфер обмена", Сообщения.Last())
        НаUI(Sub() Элемент(Of Button)(About, "Закрыть_кн").PerformClick())
        ' The close button disposes About rather than hiding it: no About remains among the open
        ' forms.
        Assert.False(НаUI(Function() Application.OpenForms.OfType(Of About).Any()))
    End Sub

    <Fact>
    Sub Напоминание_незарегистрированной_копии_ведёт_к_заявке_на_регистрацию_до_отправки()
        Программа.Запустить()
        ' Случайный таймер лицензии сработал: напоминание (cmd.exe) и окно «О программе»
        НаUI(Sub() GetType(Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ФормА.ТСТ_случ, {EventArgs.Empty}))
        ' OnTick is protected in Timer, so reflection fires ТСТ_случ once without waiting for its
        ' interval; the About window is then awaited.
        Assert.True(Ждать(Function() About.Visible))
        Assert.StartsWith("Программа HЕ", НаUI(Function() About.Рли_Л.Text))
        НаUI(Sub() ВолнаТекстTests.Событие(About.Рли_Л, "OnClick", EventArgs.Empty))
        Assert.True(Ждать(Function() Registr_Frm.Visible))
        ' The registration form repeats the status text that About shows.
        Assert.Equal(НаUI(Function() About.Рли_Л.Text), НаUI(Function() Registr_Frm.Статус_Л.Text))
        Assert.StartsWith("Зaявкa нa регистрацию", НаUI(Function() Элемент(Of Label)(Registr_Frm, "Табло").Text))
        ' Отправка (SMTP) здесь недостижима: проверяется форма до неё — кнопка только при имени и адресе
        Dim Отправить = НаUI(Function() Элемент(Of Button)(Registr_Frm, "Отправить_запрос_кн"))
        НаUI(Sub()
                 Элемент(Of TextBox)(Registr_Frm, "ИмяПольз_ТБ").Text = "Иван"
                 Элемент(Of TextBox)(Registr_Frm, "ЭлПочта_ТБ").Text = "ivan"
             End Sub)
        ' With a name but an e-mail value without "@" the send button stays disabled; a full
        ' address enables it.
        Assert.False(НаUI(Function() Отправить.Enabled))
        НаUI(Sub() Элемент(Of TextBox)(Registr_Frm, "ЭлПочта_ТБ").Text = "ivan@mail.example")
        Assert.True(НаUI(Function() Отправить.Enabled))
        НаUI(Sub()
                 ' Both windows are closed so later tests start without them.
                 Registr_Frm.Close() : About.Close()
             End Sub)
    End Sub

    <Fact>
    Sub Настр_ini_читается_по_началу_строки_последняя_строка_побеждает_негодное_значение_обрывает_чтение()
        С_Настр_ini(
            Sub()
                НаUI(Sub()
                         Настр.Visible = False : Настр.Старт_I_V.Checked = True : ФормА.Цв_22_кн.ForeColor = Color.White
                     End Sub)
                ' Before the read Старт_I_V is True and ФормА's Цв_22 is White, so values after
                ' the bad line can be seen to stay unread.
                File.WriteAllLines(Application.StartupPath & "\Настр.ini", {
                    "Папка_хранения_спектаклей_тб=" & Хранилище,
                    "Пауза_V=False", "Пауза_V=True",
                    "ПП_ехе_аудио_ред_1_тб=/opt/ред=1/ed",
                    "Неизвестный_ключ=1",
                    "Цв_22_кн=#102030",
                    "Top=сверху",
                    "Старт_I_V=False"})
                НаUI(Sub() Настр.Обновить_настр_окна_настр())
                ' Of the two Пауза_V lines the later one, True, wins.
                Assert.True(НаUI(Function() Настр.Пауза_V.Checked))
                ' Значение — между первым и вторым «=»
                Assert.Equal("/opt/ред", НаUI(Function() Настр.ПП_ехе_аудио_ред_1_тб.Text))
                ' The unknown key is skipped without stopping the read, since the colour after it
                ' is applied: #102030 gives (16, 32, 48).
                Assert.Equal(Color.FromArgb(&H10, &H20, &H30).ToArgb(), НаUI(Function() Настр.Цв_22_кн.ForeColor.ToArgb()))
                ' После негодного Top: остальное не прочитано, цвета в ФормА не перенесены
                Assert.True(НаUI(Function() Настр.Старт_I_V.Checked AndAlso ФормА.Цв_22_кн.ForeColor = Color.White))
            End Sub)
    End Sub

End Class
