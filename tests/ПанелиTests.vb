Imports System.Drawing
Imports System.Reflection
Imports NAudio.Wave

''' <summary>
''' Общее для тестов ЗВ панелей и карточки: чистый спектакль, панели кнопкой программы, звук
''' броском файла (Drag-Drop), события мыши и клавиш через On... методы контролов.
''' </summary>
Module Панели_помощь

    ''' <summary>Очищает спектакль кнопкой программы, режим редактирования, плееры стоят.</summary>
    Sub Чистый_спектакль()
        Программа.Запустить()
        НаUI(Sub()
                 ФормА.Ред_можно = True : ФормА.Ред_можно_нельзя()
                 ФормА.Ред_TXT_можно = False : ФормА.Ред_TXT_можно_нельзя()
                 Нажать(ФормА.Очистить_спектакль_кн)
                 ФормА.HideTABLOs_Tablo()
             End Sub)
    End Sub

    Function Добавить_панель() As ЗВ_form
        Return НаUI(Function()
                        Dim Было = ФормА.Получить_список_всех_ЗВ_form()
                        Нажать(ФормА.Добавить_ЗВ_панель_кн)
                        Return ФормА.Получить_список_всех_ЗВ_form().Except(Было).Single()
                    End Function)
    End Function

    ''' <summary>Новая панель, на которую брошен новый WAV (в папке спектакля он ещё не лежит).</summary>
    Function Панель_со_звуком(Секунд As Double, Optional Стерео As Boolean = False) As ЗВ_form
        Dim П = Добавить_панель()
        Dim Файл = Path.Combine(Врем_папка(), "зв" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".wav")
        If Стерео Then
            Using w As New WaveFileWriter(Файл, New WaveFormat(8000, 16, 2))
                For i = 0 To CInt(Секунд * 8000) - 1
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

    ''' <summary>Drag-Drop файла на панель; На_кнопку — в точку над кнопкой КН (экранные координаты).</summary>
    Sub Бросить(П As ЗВ_form, Файл As String, Optional На_кнопку As Boolean = False)
        НаUI(Sub()
                 Dim Т = If(На_кнопку, П.PointToScreen(New Point(П.КН.Left + 10, П.КН.Top + 10)), New Point(-5000, -5000))
                 П.Me_DragDrop(П, New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {Файл}), 0, Т.X, Т.Y, DragDropEffects.Copy, DragDropEffects.None))
             End Sub)
    End Sub

    ''' <summary>Вызывает метод объекта, в том числе скрытый (Private обработчик, Protected On...).</summary>
    Function Вызвать(Объект As Object, Имя As String, ParamArray Арг() As Object) As Object
        Dim Т = Объект.GetType()
        Do
            Dim М = Т.GetMethod(Имя, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly)
            If М IsNot Nothing Then Return М.Invoke(Объект, Арг)
            Т = Т.BaseType
        Loop
    End Function

    ''' <summary>Событие мыши контрола (MouseDown, MouseUp, MouseMove, MouseClick, MouseDoubleClick).</summary>
    Sub Мышь(К As Control, Событие As String, Кнопка As MouseButtons, Optional X As Integer = 5, Optional Y As Integer = 5)
        Вызвать(К, "On" & Событие, New MouseEventArgs(Кнопка, 1, X, Y, 0))
    End Sub

    ''' <summary>Нажатие кнопки программы: событие Click (PerformClick молчит у скрытой кнопки).</summary>
    Sub Нажать(Кн As Button)
        Вызвать(Кн, "OnClick", EventArgs.Empty)
    End Sub

    Sub Клик(К As Control, Optional Кнопка As MouseButtons = MouseButtons.Left)
        Мышь(К, "MouseDown", Кнопка) : Мышь(К, "MouseUp", Кнопка)
    End Sub

    Sub Клавиша(Ф As Form, Кл As Keys)
        Вызвать(Ф, "OnKeyDown", New KeyEventArgs(Кл))
    End Sub

    ''' <summary>Последний пик левого (0) или правого (1) канала на подставном устройстве.</summary>
    Function Пик(Устр As Integer, Optional Канал As Integer = 0) As Single
        Return ФормА.devices(Устр).AudioMeterInformation.PeakValues(Канал)
    End Function

    Function Состояние(П As ЗВ_form) As PlaybackState
        Return П.NApl.waveOut.PlaybackState
    End Function

    Sub Остановить_все()
        НаUI(Sub()
                 For Each П In ФормА.Получить_список_всех_ЗВ_form()
                     П.Быстрый_плавный_СТОП()
                 Next
             End Sub)
    End Sub

End Module

Public Class ПанелиTests

    <Fact>
    Sub Добавление_ЗВ_панелей_кнопкой_в_свободные_места_с_настройками_по_умолчанию()
        Чистый_спектакль()
        Dim П1 = Добавить_панель(), П2 = Добавить_панель()
        НаUI(Sub()
                 Assert.Equal({"ЗВ 01", "ЗВ 02"}, {П1.Name, П2.Name})
                 Assert.Equal(New Point(104, 24), П1.Location)
                 Assert.Equal(New Point(115, 42), П2.Location)
                 Assert.Equal("•••••50•0•2•6•0•False•False", CStr(П1.Tag))
                 Assert.Equal({"50", "0", "Out 1"}, {П1.Норма_громк_lbl.Text, П1.pauza_кн.Text, П1.ЗВ_устр_lbl.Text})
                 Assert.Equal("2", ФормА.Панелей_lbl.Text)
                 ' В режиме спектакля кнопка добавления недоступна
                 Нажать(ФормА.Ред_можно_кн)
                 Assert.False(ФормА.Добавить_ЗВ_панель_кн.Enabled)
                 Нажать(ФормА.Ред_можно_кн)
                 Assert.True(ФормА.Добавить_ЗВ_панель_кн.Enabled)
             End Sub)
    End Sub

    <Fact>
    Sub Проверки_отмечают_несуществующий_звук_и_наложение_панелей()
        Чистый_спектакль()
        Dim П1 = Панель_со_звуком(1), П2 = Добавить_панель()
        File.Delete(НаUI(Function() П1.ППзвук))
        НаUI(Sub()
                 Нажать(ФормА.Пров_сущ_роликов_и_картинок_кн)
                 Assert.Equal("файл НЕ СУЩ", П1.Длитть_lbl.Text & " " & П1.Позиция_lbl.Text & П1.Осталось_lbl.Text)
                 Assert.Equal(Color.Tomato, П1.age_TT.BackColor)
                 Assert.Contains("Обнаружено  2  несуществующих или неназначенных ЗВ файлов.", ФормА.Tablo.Text)
                 ' Две панели на одном месте
                 ФормА.HideTABLOs_Tablo()
                 П2.Location = П1.Location
                 Нажать(ФормА.Выявить_наложение_ЗВ_панелей_кн)
                 Assert.Contains("Обнаружено  2  наложений звуковых панелей.", ФормА.Tablo.Text)
                 Assert.Equal(Color.Tomato, П2.КН.ForeColor)
             End Sub)
    End Sub

    <Fact>
    Sub Бросок_звука_на_кнопку_копирует_его_в_папку_спектакля_и_даёт_надпись_чужие_файлы_отвергаются()
        Чистый_спектакль()
        Dim П = Добавить_панель()
        Dim Папка = Врем_папка(), Имя = "Гром_" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim Звук = Записать_WAV(Path.Combine(Папка, Имя & ".wav"), 1)
        Бросить(П, Звук, На_кнопку:=True)
        Dim Копия = Path.Combine(Хранилище, "ЗВУКИ спектакля", Имя & ".wav")
        Assert.True(File.Exists(Копия))
        НаUI(Sub()
                 Assert.Equal(Копия, П.ППзвук.Replace("\", "/"))
                 Assert.Equal(П.ППзвук, Split(CStr(П.Tag), "•")(4))
                 Assert.Equal(Имя.Replace("_", " "), П.КН.Text)
                 Assert.Equal("00:01", П.Осталось_lbl.Text)
             End Sub)
        ' Файл спектакля (*.ini) панели не назначается
        Dim Tag = НаUI(Function() CStr(П.Tag))
        Dim Ini = Path.Combine(Папка, "спектакль.ini")
        File.WriteAllText(Ini, "")
        Бросить(П, Ini)
        НаUI(Sub()
                 Assert.Contains("Drag-drop в программу допускается только файлы звуков и картинок.", ФормА.Tablo.Text)
                 Assert.Equal(Tag, CStr(П.Tag))
                 ' В режиме спектакля бросок отвергается
                 ФормА.Ред_можно = False
             End Sub)
        Бросить(П, Записать_WAV(Path.Combine(Папка, "ещё.wav"), 1))
        НаUI(Sub()
                 ФормА.Ред_можно = True
                 Assert.Contains("Drag-Drop файлов не допускается.", ФормА.Подск.Text)
                 Assert.Equal(Tag, CStr(П.Tag))
             End Sub)
    End Sub

    <Fact>
    Sub Кнопка_панели_играет_звук_до_конца_останавливает_его_а_без_файла_красная()
        Чистый_спектакль()
        Dim П = Панель_со_звуком(2)
        НаUI(Sub() Нажать(П.КН))
        Assert.True(НаUI(Function() Состояние(П) = PlaybackState.Playing AndAlso П.КН.BackgroundImage IsNot Nothing))
        Assert.True(Ждать(Function() Пик(0) > 0.2 AndAlso П.Осталось_lbl.Text = "00:01"))
        ' Доиграл до конца на устройстве
        Assert.True(Ждать(Function() Состояние(П) = PlaybackState.Stopped, 3000))
        Assert.True(Ждать(Function() П.Осталось_lbl.Text = "00:02" AndAlso П.КН.BackgroundImage Is Nothing AndAlso Пик(0) = 0))
        ' Второе нажатие во время игры останавливает и ставит белый маркер
        НаUI(Sub() Нажать(П.КН))
        Threading.Thread.Sleep(700)
        НаUI(Sub() Нажать(П.КН))
        НаUI(Sub()
                 Assert.Equal(PlaybackState.Stopped, Состояние(П))
                 Assert.InRange(П.Бел_маркер_fraction, 0.1, 0.9)
             End Sub)
        ' Кнопка главного окна останавливает активную панель
        НаUI(Sub() Нажать(П.КН))
        НаUI(Sub()
                 Нажать(ФормА.Стоп_акт_ролик_кн)
                 Assert.Equal(PlaybackState.Stopped, Состояние(П))
             End Sub)
        ' Файла нет: панель красная, в табло сообщение
        File.Delete(НаUI(Function() П.ППзвук))
        НаUI(Sub()
                 Нажать(П.КН)
                 Assert.Equal(PlaybackState.Stopped, Состояние(П))
                 Assert.Equal("файл НЕ СУЩ", П.Длитть_lbl.Text & " " & П.Позиция_lbl.Text & П.Осталось_lbl.Text)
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
        НаUI(Sub() Мышь(П.pauza_кн, "MouseClick", MouseButtons.Left))
        Dim Позиция = НаUI(Function() П.NApl.audioFile_Reader.Position)
        Threading.Thread.Sleep(300)
        НаUI(Sub()
                 Assert.Equal(PlaybackState.Paused, Состояние(П))
                 Assert.Equal("На паузе", CStr(П.pauza_кн.Tag))
                 Assert.Equal(Позиция, П.NApl.audioFile_Reader.Position)
                 Assert.Equal(0, Пик(0))
                 Мышь(П.pauza_кн, "MouseClick", MouseButtons.Left)
                 Assert.Equal(PlaybackState.Playing, Состояние(П))
             End Sub)
        Assert.True(Ждать(Function() П.NApl.audioFile_Reader.Position > Позиция AndAlso Пик(0) > 0.2))
        Остановить_все()
    End Sub

End Class
