' Holds the panel tests and their base class ПанелиTests_База. Its helpers start from an empty
' show in edit mode, add panels, drop WAV files on them, and raise mouse, key and click events by
' calling the controls' On... methods through reflection. Playback is checked through each
' player's PlaybackState and the peak meters of ФормА.devices: a test plays a generated 440 Hz
' sine and waits with Ждать until the meter rises or falls to zero. The panel Tag is a
' "•"-separated record whose field positions several tests read directly. Tests that edit
' Настр.ini write the old lines back in Finally.
Imports System.Drawing
Imports System.Reflection
Imports NAudio.Wave

''' <summary>
''' Общее для тестов ЗВ панелей и карточки (базовый класс: имена не сталкиваются с помощниками
''' других файлов); события мыши и клавиш — через On... контролов.
''' </summary>
Public MustInherit Class ПанелиTests_База

    ''' <summary>
    ''' Brings the program to a known state: edit mode on, text editing off, the show cleared and
    ''' the message board hidden, so panel names start again at ЗВ 01.
    ''' </summary>
    Protected Shared Sub Чистый_спектакль()
        Программа.Запустить()
        НаUI(Sub()
                 ФормА.Ред_можно = True : ФормА.Ред_можно_нельзя()
                 ФормА.Ред_TXT_можно = False : ФормА.Ред_TXT_можно_нельзя()
                 Нажать(ФормА.Очистить_спектакль_кн)
                 ФормА.HideTABLOs_Tablo()
             End Sub)
    End Sub

    Protected Shared Function Добавить_панель() As ЗВ_form
        Return НаUI(Function()
                        ' The panel list is read before and after the click; the one new panel is
                        ' the difference, and Single throws if the click added none or more than
                        ' one.
                        Dim Было = ФормА.Получить_список_всех_ЗВ_form()
                        Нажать(ФормА.Добавить_ЗВ_панель_кн)
                        Return ФормА.Получить_список_всех_ЗВ_form().Except(Было).Single()
                    End Function)
    End Function

    ''' <summary>Новая панель, на которую брошен новый WAV.</summary>
    Protected Shared Function Панель_со_звуком(Секунд As Double, Optional Стерео As Boolean = False) As ЗВ_form
        Dim П = Добавить_панель()
        ' Eight hex digits of a new Guid give each call a file of its own.
        Dim Файл = Path.Combine(Врем_папка(), "зв" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".wav")
        If Стерео Then
            ' Stereo files use 8000 Hz, 16 bit, 2 channels; mono files come from Записать_WAV.
            Using w As New WaveFileWriter(Файл, New WaveFormat(8000, 16, 2))
                ' CInt(Секунд * 8000) frames: 3 s gives 24000 frames, each written as the same
                ' sample on the left and the right channel.
                For i = 0 To CInt(Секунд * 8000) - 1
                    ' A 440 Hz sine at amplitude 0.5: at volume 50 the meter should read about 0.5
                    ' × 0.5 = 0.25, and at 100 about 0.5.
                    Dim s = CSng(0.5 * Math.Sin(2 * Math.PI * 440 * i / 8000))
                    w.WriteSample(s) : w.WriteSample(s)
                Next
            End Using
        Else
            Записать_WAV(Файл, Секунд)
        End If
        Бросить(П, Файл)
        Return П
    End Function

    ''' <summary>Drag-Drop файла на панель; На_кнопку — над кнопкой КН.</summary>
    Protected Shared Sub Бросить(П As ЗВ_form, Файл As String, Optional На_кнопку As Boolean = False)
        НаUI(Sub()
                 ' Over the button the drop point is 10 px inside КН in screen coordinates;
                 ' otherwise (-5000, -5000) keeps it away from the button. The data carries one
                 ' path in FileDrop format, with key state 0, Copy allowed and effect None, and
                 ' Me_DragDrop is called directly instead of a real drag.
                 Dim Т = If(На_кнопку, П.PointToScreen(New Point(П.КН.Left + 10, П.КН.Top + 10)), New Point(-5000, -5000))
                 П.Me_DragDrop(П, New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {Файл}), 0, Т.X, Т.Y, DragDropEffects.Copy, DragDropEffects.None))
             End Sub)
    End Sub

    ''' <summary>Вызывает и скрытый метод (Private обработчик, Protected On...).</summary>
    Protected Shared Function Вызвать(Объект As Object, Имя As String, ParamArray Арг() As Object) As Object
        ' Public and non-public instance methods are searched, including protected ones inherited
        ' from WinForms bases; a name with several overloads makes GetMethod throw
        ' AmbiguousMatchException, and an unknown name gives Nothing and a NullReferenceException
        ' on Invoke.
        Return Объект.GetType().GetMethod(Имя, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Объект, Арг)
    End Function

    ''' <summary>
    ''' Builds the arguments with one click and no wheel delta, at (5, 5) by default, and calls On
    ''' plus the event name: "MouseDoubleClick" becomes OnMouseDoubleClick.
    ''' </summary>
    Protected Shared Sub Мышь(К As Control, Событие As String, Optional Кнопка As MouseButtons = MouseButtons.Left, Optional X As Integer = 5, Optional Y As Integer = 5)
        Вызвать(К, "On" & Событие, New MouseEventArgs(Кнопка, 1, X, Y, 0))
    End Sub

    ''' <summary>Click кнопки (PerformClick молчит у скрытой кнопки).</summary>
    Protected Shared Sub Нажать(Кн As Button)
        Вызвать(Кн, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Only down and up are raised, not Click or MouseClick.
    ''' </summary>
    Protected Shared Sub Клик(К As Control, Optional Кнопка As MouseButtons = MouseButtons.Left)
        Мышь(К, "MouseDown", Кнопка) : Мышь(К, "MouseUp", Кнопка)
    End Sub

    ''' <summary>
    ''' Only KeyDown reaches the form; there is no KeyUp.
    ''' </summary>
    Protected Shared Sub Клавиша(Ф As Form, Кл As Keys)
        Вызвать(Ф, "OnKeyDown", New KeyEventArgs(Кл))
    End Sub

    ''' <summary>Последний пик канала (0 левый, 1 правый) на подставном устройстве.</summary>
    Protected Shared Function Пик(Устр As Integer, Optional Канал As Integer = 0) As Single
        ' PeakValues has one value per channel; tests expect 0 from a silent device and above 0.2
        ' while the sine plays.
        Return ФормА.devices(Устр).AudioMeterInformation.PeakValues(Канал)
    End Function

    ''' <summary>Три метки времени панели подряд ("файл НЕ СУЩ" у отсутствующего файла).</summary>
    Protected Shared Function Время(П As ЗВ_form) As String
        ' A space goes only after the first label; for a missing file the whole text reads "файл
        ' НЕ СУЩ".
        Return П.Длитть_lbl.Text & " " & П.Позиция_lbl.Text & П.Осталось_lbl.Text
    End Function

    Protected Shared Function Состояние(П As ЗВ_form) As PlaybackState
        Return П.NApl.waveOut.PlaybackState
    End Function

    Protected Shared Sub Остановить_все()
        НаUI(Sub()
                 ' Every panel gets Быстрый_плавный_СТОП, so no sound carries over into the next
                 ' test.
                 For Each П In ФормА.Получить_список_всех_ЗВ_form()
                     П.Быстрый_плавный_СТОП()
                 Next
             End Sub)
    End Sub

End Class

Public Class ПанелиTests
    Inherits ПанелиTests_База

    <Fact>
    Sub Добавление_ЗВ_панелей_кнопкой_в_свободные_места_с_настройками_по_умолчанию()
        Чистый_спектакль()
        Dim П1 = Добавить_панель(), П2 = Добавить_панель()
        НаUI(Sub()
                 Assert.Equal({"ЗВ 01", "ЗВ 02"}, {П1.Name, П2.Name})
                 ' In an empty show the first two panels are named ЗВ 01 and ЗВ 02 and land in the
                 ' free places (104, 24) and (115, 42).
                 Assert.Equal({New Point(104, 24), New Point(115, 42)}, {П1.Location, П2.Location})
                 ' The default Tag: empty caption, picture and sound, volume 50, balance 0,
                 ' fade-in 2, fade-out 6, device "0", both mode flags False.
                 Assert.Equal("•••••50•0•2•6•0•False•False", CStr(П1.Tag))
                 ' The pause button shows the balance, "0" here, and device "0" shows as "Out 1".
                 Assert.Equal({"50", "0", "Out 1"}, {П1.Норма_громк_lbl.Text, П1.pauza_кн.Text, П1.ЗВ_устр_lbl.Text})
                 Assert.Equal("2", ФормА.Панелей_lbl.Text)
                 ' В режиме спектакля кнопка добавления недоступна
                 Нажать(ФормА.Ред_можно_кн)
                 ' In performance mode the add button is disabled; the second click brings edit
                 ' mode back.
                 Assert.False(ФормА.Добавить_ЗВ_панель_кн.Enabled)
                 Нажать(ФормА.Ред_можно_кн)
                 Assert.True(ФормА.Добавить_ЗВ_панель_кн.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub Удаление_панели_правым_кликом_по_картинке_и_клавишей_Del_только_после_да()
        Чистый_спектакль()
        ' П1 is started before deletion, so deleting it must also stop its player.
        Dim П1 = Панель_со_звуком(2), П2 = Добавить_панель(), П3 = Добавить_панель()
        НаUI(Sub()
                 Нажать(П1.КН)
                 Ответы.Enqueue(DialogResult.No)
                 Клик(П1.PB, MouseButtons.Right)
                 ' The queued No keeps the panel.
                 Assert.False(П1.IsDisposed)
                 Ответы.Enqueue(DialogResult.Yes)
                 Клик(П1.PB, MouseButtons.Right)
                 Assert.Contains("Удалить звуковую панель", Сообщения.Last())
                 ' With Yes the panel is disposed and its player stopped; two panels remain.
                 Assert.True(П1.IsDisposed AndAlso Состояние(П1) = PlaybackState.Stopped)
                 Assert.Equal("2", ФормА.Панелей_lbl.Text)
                 ' Del удаляет панели в зелёной рамке группы
                 П2.Пометить_ЗВ_форму_зелёной_рамкой_группового_перемещения_ЗВ_форм()
                 П3.Пометить_ЗВ_форму_зелёной_рамкой_группового_перемещения_ЗВ_форм()
                 Ответы.Enqueue(DialogResult.Yes)
                 Клавиша(ФормА, Keys.Delete)
                 ' Del on the form removes every panel with the green group frame after one
                 ' confirmation that states their count.
                 Assert.Contains("Есть  2  выделенных звуковых панелей.", Сообщения.Last())
                 Assert.Empty(ФормА.Получить_список_всех_ЗВ_form())
             End Sub)
    End Sub

    <Fact>
    Sub Клик_выбирает_панель_стрелки_ведут_к_соседней_Esc_снимает_зелёные_рамки()
        Чистый_спектакль()
        Dim П = {Добавить_панель(), Добавить_панель(), Добавить_панель()}
        НаUI(Sub()
                 ' Layout: П(0) at (0, 0), П(1) at (300, 0) to its right, П(2) at (300, 100) below
                 ' П(1).
                 For i = 0 To 2
                     П(i).Надпись = "Панель " & i
                     П(i).Location = New Point(If(i = 0, 0, 300), If(i = 2, 100, 0))
                 Next
                 Клик(П(0).PB)
                 ' Each step pairs a key with the panel it should make active: Right 0→1, Down
                 ' 1→2, Up 2→1, Left 1→0; Keys.None checks the state right after the click.
                 For Each Шаг In {(Keys.None, 0), (Keys.Right, 1), (Keys.Down, 2), (Keys.Up, 1), (Keys.Left, 0)}
                     ' ProcessCmdKey gets the key as keyData; an empty Message is passed for the
                     ' message argument.
                     If Шаг.Item1 <> Keys.None Then Вызвать(ФормА, "ProcessCmdKey", New Message(), Шаг.Item1)
                     Assert.Same(П(Шаг.Item2), ФормА.Активная_ЗВ_form)
                     Assert.Equal("Панель " & Шаг.Item2, ФормА.Top_Tablo_RR.Text)
                     ' The header shows the active panel's caption and exactly one panel has the
                     ' SandyBrown marker, so selection moves instead of adding up.
                     Assert.Equal(1, П.Count(Function(x) x.age_TT.BackColor = Color.SandyBrown))
                 Next
                 П(2).Пометить_ЗВ_форму_зелёной_рамкой_группового_перемещения_ЗВ_форм()
                 Клавиша(ФормА, Keys.Escape)
                 ' Esc clears П(2)'s green frame, turning its age_LL back to Gray, while the
                 ' active П(0) keeps SandyBrown.
                 Assert.Equal({Color.SandyBrown, Color.Gray}, {П(0).age_LL.BackColor, П(2).age_LL.BackColor})
             End Sub)
    End Sub

    <Fact>
    Sub Рамка_выделения_и_перетаскивание_двигают_панели_вместе_по_сетке_Прижать_и_Наверх_выравнивают()
        Чистый_спектакль()
        Dim П = {Добавить_панель(), Добавить_панель(), Добавить_панель()}
        НаUI(Sub()
                 П(0).Location = New Point(16, 16) : П(1).Location = New Point(16, 96) : П(2).Location = New Point(600, 400)
                 Мышь(ФормА.PANELL, "MouseDown", MouseButtons.Left, 0, 0)
                 Мышь(ФормА.PANELL, "MouseMove", MouseButtons.Left, 100, 150)
                 Мышь(ФормА.PANELL, "MouseUp", MouseButtons.Left, 100, 150)
                 ' The band from (0, 0) to (100, 150) takes in П(0) at (16, 16) and П(1) at (16,
                 ' 96) but not П(2) at (600, 400).
                 Assert.Equal(2, ФормА.selectedForms.Count)
                 Assert.DoesNotContain(П(2), ФормА.selectedForms)
                 ' Тащим за первую на (+37, +45): обе сдвигаются одинаково, с привязкой к сетке 8 px
                 Cursor.Position = ФормА.PANELL.PointToScreen(New Point(130, 130))
                 Мышь(П(0).PB, "MouseDown", MouseButtons.Left, 14, 14)
                 ' Cursor.Position and the event coordinates both move by (37, 45) between
                 ' MouseDown and MouseMove.
                 Cursor.Position = ФормА.PANELL.PointToScreen(New Point(167, 175))
                 Мышь(П(0).PB, "MouseMove", MouseButtons.Left, 51, 59)
                 Мышь(П(0).PB, "MouseUp", MouseButtons.Left, 51, 59)
                 ' 16 + 37 = 53 snaps to 56 and 16 + 45 = 61 to 64, the nearest multiples of 8;
                 ' П(1) goes from 96 + 45 = 141 to 144; the unselected П(2) stays.
                 Assert.Equal({New Point(56, 64), New Point(56, 144), New Point(600, 400)}, П.Select(Function(x) x.Location))
                 Нажать(ФормА.Прижать_к_ЛЕВОМУ_краю_кн)
                 Нажать(ФормА.Все_БП_ЗВ_панели_наверх_кн)
                 ' The two buttons shift every panel by the same (-56, -64) so the leftmost and
                 ' topmost reach 0: П(1) 144 − 64 = 80, П(2) (600 − 56, 400 − 64) = (544, 336).
                 Assert.Equal({New Point(0, 0), New Point(0, 80), New Point(544, 336)}, П.Select(Function(x) x.Location))
             End Sub)
    End Sub

    <Fact>
    Sub Проверки_отмечают_несуществующий_звук_и_наложение_панелей()
        Чистый_спектакль()
        Dim П1 = Панель_со_звуком(1), П2 = Добавить_панель()
        ' Deleting the file leaves П1's Tag pointing at a missing sound.
        File.Delete(НаUI(Function() П1.ППзвук))
        НаUI(Sub()
                 Нажать(ФормА.Пров_сущ_роликов_и_картинок_кн)
                 Assert.Equal("файл НЕ СУЩ", Время(П1))
                 Assert.Equal(Color.Tomato, П1.age_TT.BackColor)
                 ' Count 2: П1's missing file and П2, which never got a sound.
                 Assert.Contains("Обнаружено  2  несуществующих или неназначенных ЗВ файлов.", ФормА.Tablo.Text)
                 ' Две панели на одном месте
                 ФормА.HideTABLOs_Tablo()
                 П2.Location = П1.Location
                 Нажать(ФормА.Выявить_наложение_ЗВ_панелей_кн)
                 ' At the same spot the two panels count as 2 overlaps and П2's caption turns
                 ' Tomato.
                 Assert.Contains("Обнаружено  2  наложений звуковых панелей.", ФормА.Tablo.Text)
                 Assert.Equal(Color.Tomato, П2.КН.ForeColor)
             End Sub)
    End Sub

    <Fact>
    Sub Бросок_звука_на_кнопку_копирует_его_в_папку_спектакля_и_даёт_надпись_чужие_файлы_отвергаются()
        Чистый_спектакль()
        Dim П = Добавить_панель()
        ' Six hex digits keep the name unique; its "_" later shows as a space in the caption.
        Dim Папка = Врем_папка(), Имя = "Гром_" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Бросить(П, Записать_WAV(Path.Combine(Папка, Имя & ".wav"), 1), На_кнопку:=True)
        ' Dropping on КН copies the file into "ЗВУКИ спектакля" under Хранилище.
        Dim Копия = Path.Combine(Хранилище, "ЗВУКИ спектакля", Имя & ".wav")
        Assert.True(File.Exists(Копия))
        НаUI(Sub()
                 ' ППзвук keeps backslashes; with slashes it equals the copy's path, and field 4
                 ' of the Tag holds it.
                 Assert.Equal(Копия, П.ППзвук.Replace("\", "/"))
                 Assert.Equal(П.ППзвук, Split(CStr(П.Tag), "•")(4))
                 ' The caption is the file name with each "_" turned into a space.
                 Assert.Equal(Имя.Replace("_", " "), П.КН.Text)
                 ' A 1 s file shows 00:01 remaining before playing.
                 Assert.Equal("00:01", П.Осталось_lbl.Text)
             End Sub)
        ' Файл спектакля (*.ini) панели не назначается
        Dim Tag = НаUI(Function() CStr(П.Tag)), Ini = Path.Combine(Папка, "спектакль.ini")
        File.WriteAllText(Ini, "")
        Бросить(П, Ini)
        НаUI(Sub()
                 Assert.Contains("Drag-drop в программу допускается только файлы звуков и картинок.", ФормА.Tablo.Text)
                 ' The rejected .ini leaves the Tag exactly as it was.
                 Assert.Equal(Tag, CStr(П.Tag))
             End Sub)
        ' Картинка копируется в мКАРТ спектакля и показывается на панели
        Directory.CreateDirectory(Path.Combine(Хранилище, "мКАРТ спектакля"))
        Dim Png = Path.Combine(Папка, Имя & ".png")
        Using Б As New Drawing.Bitmap(20, 10)
            Б.Save(Png, Drawing.Imaging.ImageFormat.Png)
        End Using
        Бросить(П, Png)
        ' The 20 × 10 PNG is copied into "мКАРТ спектакля"; field 3 of the Tag holds the picture
        ' path and PB shows it at its 20 px width.
        Assert.True(File.Exists(Path.Combine(Хранилище, "мКАРТ спектакля", Имя & ".png")))
        НаUI(Sub()
                 Assert.Equal(П.ППкарт, Split(CStr(П.Tag), "•")(3))
                 Assert.Equal(20, П.PB.BackgroundImage.Width)
             End Sub)
    End Sub

    <Fact>
    Sub Кнопка_панели_играет_звук_до_конца_останавливает_его_а_без_файла_красная()
        Чистый_спектакль()
        Dim П = Панель_со_звуком(2)
        НаUI(Sub() Нажать(П.КН))
        ' Playing sets a background image on КН.
        Assert.True(НаUI(Function() Состояние(П) = PlaybackState.Playing AndAlso П.КН.BackgroundImage IsNot Nothing))
        ' About 1 s into the 2 s file the remaining time reads 00:01 while device 0 has sound.
        Assert.True(Ждать(Function() Пик(0) > 0.2 AndAlso П.Осталось_lbl.Text = "00:01"))
        ' Доиграл до конца на устройстве
        Assert.True(Ждать(Function() Состояние(П) = PlaybackState.Stopped, 3000))
        ' After stopping by itself at the end, the panel shows the full 00:02 again, drops the
        ' image and the meter falls to 0.
        Assert.True(Ждать(Function() П.Осталось_lbl.Text = "00:02" AndAlso П.КН.BackgroundImage Is Nothing AndAlso Пик(0) = 0))
        ' Второе нажатие во время игры останавливает и ставит белый маркер
        НаUI(Sub() Нажать(П.КН))
        ' 700 ms into a 2 s sound the second press should leave the white marker near 0.35, inside
        ' 0.1–0.9.
        Threading.Thread.Sleep(700)
        НаUI(Sub()
                 Нажать(П.КН)
                 Assert.Equal(PlaybackState.Stopped, Состояние(П))
                 Assert.InRange(П.Бел_маркер_fraction, 0.1, 0.9)
             End Sub)
        ' Кнопка главного окна останавливает активную панель
        НаUI(Sub()
                 Нажать(П.КН)
                 Нажать(ФормА.Стоп_акт_ролик_кн)
                 Assert.Equal(PlaybackState.Stopped, Состояние(П))
             End Sub)
        ' Файла нет: панель красная, в табло сообщение
        File.Delete(НаUI(Function() П.ППзвук))
        НаUI(Sub()
                 Нажать(П.КН)
                 Assert.Equal(PlaybackState.Stopped, Состояние(П))
                 ' With the file gone the press starts nothing and the time labels turn to the
                 ' missing-file text.
                 Assert.Equal("файл НЕ СУЩ", Время(П))
                 Assert.Equal(Color.Tomato, П.КН.ForeColor)
                 Assert.Contains("НЕ существует.", ФормА.Tablo.Text)
             End Sub)
    End Sub

    <Fact>
    Sub Пауза_и_продолжение_с_того_же_места()
        Чистый_спектакль()
        Dim П = Панель_со_звуком(2)
        НаUI(Sub() Нажать(П.КН))
        Threading.Thread.Sleep(500)
        НаUI(Sub() Мышь(П.pauza_кн, "MouseClick"))
        ' After 500 ms of play the pause is clicked and the reader position recorded.
        Dim Позиция = НаUI(Function() П.NApl.audioFile_Reader.Position)
        Threading.Thread.Sleep(300)
        НаUI(Sub()
                 Assert.Equal(PlaybackState.Paused, Состояние(П))
                 Assert.Equal("На паузе", CStr(П.pauza_кн.Tag))
                 ' 300 ms later the position has not moved and device 0 is silent.
                 Assert.Equal(Позиция, П.NApl.audioFile_Reader.Position)
                 Assert.Equal(0, Пик(0))
                 Мышь(П.pauza_кн, "MouseClick")
                 Assert.Equal(PlaybackState.Playing, Состояние(П))
             End Sub)
        ' After resuming, the position passes the recorded one and sound returns.
        Assert.True(Ждать(Function() П.NApl.audioFile_Reader.Position > Позиция AndAlso Пик(0) > 0.2))
        Остановить_все()
    End Sub

    <Fact>
    Sub Ctrl_и_кнопка_inn_плавно_запускают_Alt_и_кнопка_out_плавно_гасят_панель()
        Чистый_спектакль()
        ' The test rewrites fields 7 and 8 (default fade-in 2, fade-out 6) to 1 and 1, and
        ' PB_Mouse_клик makes П the active panel the keys act on.
        Dim П = Панель_со_звуком(4)
        НаUI(Sub()
                 П.Tag = CStr(П.Tag).Replace("•2•6•", "•1•1•")
                 П.PB_Mouse_клик(Nothing)
                 Клавиша(ФормА, Keys.ControlKey)
                 Assert.Equal(PlaybackState.Playing, Состояние(П))
                 ' Ctrl starts at a low volume, at most 0.1, rather than at the norm.
                 Assert.InRange(П.NApl.volumeProvider.Volume, 0F, 0.1F)
             End Sub)
        ' The fade ends at the norm 0.5 (volume 50) with inn_тмр stopped.
        Assert.True(Ждать(Function() П.NApl.volumeProvider.Volume = 0.5F AndAlso Not П.inn_тмр.Enabled, 3000))
        НаUI(Sub() Клавиша(ФормА, Keys.Menu))
        ' Keys.Menu is the Alt key; it fades the panel out until the player stops.
        Assert.True(Ждать(Function() Состояние(П) = PlaybackState.Stopped, 3000))
        ' То же кнопками панели
        НаUI(Sub() Нажать(CType(П.Controls.Find("inn_кн", True)(0), Button)))
        Assert.True(Ждать(Function() Состояние(П) = PlaybackState.Playing AndAlso П.NApl.volumeProvider.Volume = 0.5F, 3000))
        НаUI(Sub() Нажать(П.out_кн))
        ' out_кн fades to a stop with the meter at 0.
        Assert.True(Ждать(Function() Состояние(П) = PlaybackState.Stopped AndAlso Пик(0) = 0, 3000))
    End Sub

    <Fact>
    Sub Ползунки_громкости_и_баланса_меняют_звук_играющей_панели_а_не_её_норму()
        Чистый_спектакль()
        Dim П = Панель_со_звуком(3, Стерео:=True)
        НаUI(Sub() Нажать(П.КН))
        ' Both channels of the stereo sine read above 0.2 before the sliders move.
        Assert.True(Ждать(Function() Пик(0, 0) > 0.2 AndAlso Пик(0, 1) > 0.2))
        НаUI(Sub()
                 ' Громкость вверх до упора, баланс влево до упора
                 Мышь(ФормА.Полз_ГР_кн, "MouseDown")
                 Мышь(ФормА.Полз_ГР_кн, "MouseMove", MouseButtons.Left, 5, -1000)
                 Мышь(ФормА.Полз_ГР_кн, "MouseUp")
                 Мышь(ФормА.Полз_LR_кн, "MouseDown")
                 Мышь(ФормА.Полз_LR_кн, "MouseMove", MouseButtons.Left, -1000, 5)
                 Мышь(ФормА.Полз_LR_кн, "MouseUp")
                 ' Dragging far past the ends clamps the service labels to 100 and -100.
                 Assert.Equal({"100", "-100"}, {ФормА.Громк_служ_lbl.Text, ФормА.Пан_служ_lbl.Text})
                 ' Fields 5 and 6, the panel's norm, keep 50 and 0: the sliders change only the
                 ' playing sound.
                 Assert.Equal({"50", "0"}, Split(CStr(П.Tag), "•").Skip(5).Take(2))
             End Sub)
        ' Full volume with full-left balance: left near 0.5 × 1 = 0.5, right silent.
        Assert.True(Ждать(Function() Пик(0, 0) > 0.45 AndAlso Пик(0, 1) = 0))
        ' Двойной клик по лункам возвращает норму панели
        НаUI(Sub()
                 Мышь(ФормА.Lunka_дв_ГР_pnl, "MouseDoubleClick")
                 Мышь(ФормА.Lunka_дв_LR_pnl, "MouseDoubleClick")
             End Sub)
        ' Back at norm 50 and balance 0 each channel reads about 0.5 × 0.5 = 0.25, within 0.02.
        Assert.True(Ждать(Function() Math.Abs(Пик(0, 0) - 0.25) < 0.02 AndAlso Math.Abs(Пик(0, 1) - 0.25) < 0.02))
        Остановить_все()
    End Sub

    <Fact>
    Sub Наушники_играют_на_устройстве_прослушки_из_Настр_ini_и_не_мешают_штатной_игре()
        Чистый_спектакль()
        ' The old lines are kept to be written back in Finally.
        Dim Ini = Path.Combine(Application.StartupPath, "Настр.ini"), Было = File.ReadAllLines(Ini)
        Try
            ' The headphones device line is appended after the existing lines and names
            ' devices(1).
            File.WriteAllLines(Ini, Было.Concat({"ЗВ_устрво_прослушки=" & НаUI(Function() CStr(ФормА.devices(1).ID))}))
            НаUI(Sub() Настр.Обновить_настр_окна_настр())
            Dim П = Панель_со_звуком(2)
            НаUI(Sub() Нажать(П.Прослушка_кн))
            Assert.True(НаUI(Function() П.Режим_прослушки AndAlso Состояние(П) = PlaybackState.Playing))
            ' Headphone play goes only to device 1.
            Assert.True(Ждать(Function() Пик(1) > 0.2 AndAlso Пик(0) = 0))
            НаUI(Sub()
                     ' Второе нажатие останавливает прослушку
                     Нажать(П.Прослушка_кн)
                     Assert.Equal(PlaybackState.Stopped, Состояние(П))
                     Assert.False(П.Режим_прослушки)
                     ' Во время штатной игры наушники отказывают
                     Нажать(П.КН)
                     Нажать(П.Прослушка_кн)
                     ' During normal play the headphones button only shows a message, and normal
                     ' play goes on, on device 0.
                     Assert.Contains("не допускается.", ФормА.Tablo.Text)
                     Assert.Equal(PlaybackState.Playing, Состояние(П))
                 End Sub)
            Assert.True(Ждать(Function() Пик(0) > 0.2))
            Остановить_все()
        Finally
            ' The original file is written back and reread, so the headphones device set here does
            ' not stay in the settings.
            File.WriteAllLines(Ini, Было)
            НаUI(Sub() Настр.Обновить_настр_окна_настр())
        End Try
    End Sub

    <Fact>
    Sub Красная_очередь_запускает_следующий_номер_и_метит_зелёным_следующий_за_ним()
        Чистый_спектакль()
        Dim П = {Панель_со_звуком(2), Панель_со_звуком(2), Панель_со_звуком(2)}
        НаUI(Sub()
                 For i = 0 To 2
                     Вводы.Enqueue((i + 1).ToString)
                     Мышь(П(i).Очередь_lbl, "MouseClick", MouseButtons.Right)
                     Мышь(П(i).Очередь_lbl, "MouseClick")
                     ' For each panel the queued input i + 1 is the number given on right-click;
                     ' the left click then turns the label dark red (192, 0, 0).
                     Assert.Equal(Color.FromArgb(192, 0, 0), П(i).Очередь_lbl.BackColor)
                 Next
                 ' Первой панели в карточке: останов за 1 с до конца
                 Мышь(П(0).PB, "MouseDoubleClick")
                 Вызвать(Свва_юнита.out_lbl, "OnClick", EventArgs.Empty)
                 Свва_юнита.out_нисп.Text = "1"
                 Нажать(Свва_юнита.ПРИМЕНИТЬ_и_закрыть_кн)
                 Нажать(П(0).КН)
             End Sub)
        ' Within 3 s of starting П(0), whose number is 1, the queue starts number 2.
        Assert.True(Ждать(Function() Состояние(П(1)) = PlaybackState.Playing, 3000))
        НаUI(Sub()
                 Assert.Equal(PlaybackState.Playing, Состояние(П(0)))
                 ' П(0) is still playing, П(1) is active, and П(2), the panel after it, carries
                 ' "КН_след" as the next marker.
                 Assert.Equal("КН_след", CStr(П(2).КН.Tag))
                 Assert.Same(П(1), ФормА.Активная_ЗВ_form)
                 ' Повтор номера очереди
                 Вводы.Enqueue("2")
                 Мышь(П(2).Очередь_lbl, "MouseClick", MouseButtons.Right)
                 ' Giving П(2) the number 2 again produces the duplicate message.
                 Assert.Contains("есть ЗВ панели с одинаковыми номерами очереди.", ФормА.Tablo.Text)
             End Sub)
        Остановить_все()
    End Sub

    <Fact>
    Sub Клавиши_пробел_F11_2_и_0_управляют_активной_панелью_пока_включены_в_настройках()
        Чистый_спектакль()
        Dim П = Панель_со_звуком(3)
        НаUI(Sub()
                 П.PB_Mouse_клик(Nothing)
                 Клавиша(ФормА, Keys.Space)
                 ' Space starts the active panel; F11 pauses it and F11 again resumes.
                 Assert.Equal(PlaybackState.Playing, Состояние(П))
                 Клавиша(ФормА, Keys.F11)
                 Assert.Equal(PlaybackState.Paused, Состояние(П))
                 Клавиша(ФормА, Keys.F11)
                 Assert.Equal(PlaybackState.Playing, Состояние(П))
             End Sub)
        ' 800 ms of play makes sure the white marker lies past the start when space stops it.
        Threading.Thread.Sleep(800)
        НаUI(Sub()
                 Клавиша(ФормА, Keys.Space)
                 Assert.Equal(PlaybackState.Stopped, Состояние(П))
                 ' The marker as a byte position: the fraction times the reader length.
                 Dim Маркер = CLng(П.Бел_маркер_fraction * П.NApl.audioFile_Reader.Length)
                 Assert.True(Маркер > 0)
                 Клавиша(ФормА, Keys.D2)
                 Assert.Equal(PlaybackState.Playing, Состояние(П))
                 ' D2 resumes from the marker, so the position is at or past it.
                 Assert.True(П.NApl.audioFile_Reader.Position >= Маркер)
                 Клавиша(ФормА, Keys.D0)
                 ' D0 moves the position back before the marker.
                 Assert.True(П.NApl.audioFile_Reader.Position < Маркер)
                 Клавиша(ФормА, Keys.Space)
                 Assert.Equal(PlaybackState.Stopped, Состояние(П))
                 ' Пробел, выключенный в настройках, не действует
                 Настр.Старт_стоп_V.Checked = False
                 Клавиша(ФормА, Keys.Space)
                 Настр.Старт_стоп_V.Checked = True
                 ' The setting is switched back before the check, so a failed assertion does not
                 ' leave space disabled.
                 Assert.Equal(PlaybackState.Stopped, Состояние(П))
             End Sub)
    End Sub

    <Fact>
    Sub Длительность_позиция_и_остаток_мм_сс_считаются_по_позиции_плеера()
        Чистый_спектакль()
        Dim П = Панель_со_звуком(65)
        НаUI(Sub()
                 ' 65 s shows as 01:05 remaining before playing.
                 Assert.Equal("01:05", П.Осталось_lbl.Text)
                 Нажать(П.КН)
                 ' Each entry is seconds:position mm:ss:remaining mm:ss, parsed with
                 ' InvariantCulture so "5.2" reads with a dot; 62 s gives 01:02 and 00:03, and 5.2
                 ' s gives 00:05 and 65 − 5.2 = 59.8 s shown as 01:00.
                 For Each Т In {"62:01:02:00:03", "5.2:00:05:01:00"}.Select(Function(x) x.Split(":"c))
                     П.NApl.audioFile_Reader.CurrentTime = TimeSpan.FromSeconds(Double.Parse(Т(0), Globalization.CultureInfo.InvariantCulture))
                     П.Обновить_сост_плеера()
                     Assert.Equal({"01:05", Т(1) & ":" & Т(2), Т(3) & ":" & Т(4)}, {П.Длитть_lbl.Text, П.Позиция_lbl.Text, П.Осталось_lbl.Text})
                 Next
                 ' В конце файла панель останавливается, остаток снова равен длительности
                 П.NApl.audioFile_Reader.Position = П.NApl.audioFile_Reader.Length
                 П.Обновить_сост_плеера()
             End Sub)
        ' Position at Length is the end of the file: the panel stops and remaining shows the full
        ' 01:05 again.
        Assert.True(Ждать(Function() Состояние(П) = PlaybackState.Stopped AndAlso П.Осталось_lbl.Text = "01:05"))
    End Sub

    <Fact>
    Sub Нарастание_до_громкости_панели_за_время_fade_in_затухание_до_тишины_за_fade_out_и_стоп()
        Чистый_спектакль()
        Dim П = Панель_со_звуком(6)
        Dim Громкость = Function() НаUI(Function() П.NApl.volumeProvider.Volume)
        ' fade in 1 с при норме 50: шаги по 0.01 каждые 20 мс от 8 % нормы
        Dim Было = НаUI(Function()
                            П.Tag = CStr(П.Tag).Replace("•2•6•", "•1•1•")
                            П.inn_кн_клик()
                            ' Fade-in steps every 20 ms.
                            Assert.Equal(20, П.inn_тмр.Interval)
                            Return П.NApl.volumeProvider.Volume
                        End Function)
        Dim Начало = Date.Now
        ' The start is 8 % of the norm 0.5, i.e. 0.04; at 0.01 per 20 ms the remaining 0.46 takes
        ' 46 steps, about 0.92 s, so 0.8–4 s leaves room for timer delays.
        Assert.InRange(Было, 0.039F, 0.041F)
        ' Polls every 50 ms, up to 5 s, while the timer runs; the volume must never drop between
        ' polls.
        Do While НаUI(Function() П.inn_тмр.Enabled) AndAlso (Date.Now - Начало).TotalSeconds < 5
            Dim Сейчас = Громкость()
            Assert.True(Сейчас >= Было)
            Было = Сейчас
            Threading.Thread.Sleep(50)
        Loop
        Assert.InRange((Date.Now - Начало).TotalSeconds, 0.8, 4)
        ' The fade ends exactly at the norm 0.5.
        Assert.Equal(0.5F, Громкость())
        ' fade out 1 с: до нуля, стоп, позиция в начало, громкость снова норма
        НаUI(Sub() П.out_кн_клик())
        Начало = Date.Now
        ' Fade-out reaches silence and stops the player within 0.8–4 s; then the position is back
        ' at 0 and the volume at the norm for the next play.
        Assert.True(Ждать(Function() Состояние(П) = PlaybackState.Stopped, 5000))
        Assert.InRange((Date.Now - Начало).TotalSeconds, 0.8, 4)
        НаUI(Sub()
                 Assert.Equal(0L, П.NApl.audioFile_Reader.Position)
                 Assert.Equal(0.5F, П.NApl.volumeProvider.Volume)
                 ' Остановленной панели затухать нечего; fade in 0 с даёт норму сразу
                 П.out_кн_клик()
                 ' A stopped panel does not start the fade-out timer.
                 Assert.False(П.out_тмр.Enabled)
                 П.Tag = CStr(П.Tag).Replace("•1•1•", "•0•1•")
                 П.inn_кн_клик()
                 Assert.False(П.inn_тмр.Enabled)
                 ' With field 7 set to 0 the volume is the norm at once and the fade-in timer
                 ' stays off.
                 Assert.Equal(0.5F, П.NApl.volumeProvider.Volume)
             End Sub)
        Остановить_все()
    End Sub

    <Fact>
    Sub Tag_панели_поля_по_порядку_поля_9_11_необязательны()
        Чистый_спектакль()
        Dim П = Добавить_панель()
        ' The device-1 ID is used to check that field 9 reaches Звустр.
        Dim ID = НаUI(Function() CStr(ФормА.devices(1).ID))
        НаUI(Sub()
                 ' Старый Tag из 9 полей: устройство "0", режимы выключены
                 П.Tag = "Гром ±±±± вдали•••к.png•з.wav•70•-100•3•4"
                 П.Применить_Tag()
                 ' "±±±±" in the caption becomes a line break.
                 Assert.Equal("Гром" & vbCrLf & "вдали", П.КН.Text)
                 ' Balance -100 shows as "L     "; the missing fields 9–11 default to device "0"
                 ' and both modes False; з.wav does not exist, hence "файл НЕ СУЩ".
                 Assert.Equal({"70", "L     ", "3", "4", "0", "False", "False"}, {П.Норма_громк_lbl.Text, П.pauza_кн.Text, П.inn, П.out, П.Звустр, CStr(П.Способ_запуска_inn), CStr(П.Способ_останов_out)})
                 Assert.Equal("файл НЕ СУЩ", Время(П))
                 П.Tag = "Гром•••••20•100•0•1•" & ID & "•True•True"
                 П.Применить_Tag()
                 ' All 12 fields apply: balance 100 shows as "   R", and device and both mode
                 ' flags come from fields 9–11.
                 Assert.Equal({"Гром", "20", "   R", "0", "1", ID, "True", "True"}, {П.КН.Text, П.Норма_громк_lbl.Text, П.pauza_кн.Text, П.inn, П.out, П.Звустр, CStr(П.Способ_запуска_inn), CStr(П.Способ_останов_out)})
             End Sub)
    End Sub

End Class
