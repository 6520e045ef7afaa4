' Drives the ЗВ panel card (Свва_юнита) with simulated double-clicks, button clicks and keys, and
' checks what reaches the panel: its Tag string, labels, output device and player. Each test
' starts from Чистый_спектакль, so the first panel is always named ЗВ 01. Control work runs inside
' НаUI, while Ждать polls the device meters from outside it. The first test moves the main window
' and sticks the card to it, so its Finally unsticks and hides the card and puts the window back.
Imports System.Drawing
Imports NAudio.Wave

''' <summary>
''' Карточка ЗВ панели (Свва_юнита): открытие, применение, прилипание к окну, устройство вывода,
''' рамка захвата картинок. Помощники — в ПанелиTests_База (ПанелиTests.vb).
''' </summary>
Public Class КарточкаTests
    Inherits ПанелиTests_База

    <Fact>
    Sub Карточка_открывается_двойным_кликом_применяет_Tag_из_12_полей_и_прилипает_к_окну_слева()
        Чистый_спектакль()
        Dim П = Панель_со_звуком(1)
        ' The window position is kept so Finally can put the window back after the sticking checks
        ' move it.
        Dim Место = НаUI(Function() ФормА.Location)
        Try
            НаUI(Sub()
                     Мышь(П.PB, "MouseDoubleClick")
                     Assert.True(Свва_юнита.Visible)
                     Assert.Equal("        Карточка ЗВ панели    ЗВ 01", Свва_юнита.Top_lbl.Text)
                     Assert.Equal(П.ППзвук, Свва_юнита.ПП_звук_тб.Text)
                     Свва_юнита.Надпись_тб.Text = "Гром"
                     Свва_юнита.Дв_громк.Value = 80
                     Свва_юнита.inn_нисп.Text = "3"
                     Нажать(Свва_юнита.ПРИМЕНИТЬ_кн)
                     ' Tag holds 12 "•"-separated fields: 0 caption, 3 picture, 4 sound path, 5
                     ' volume, 6 balance, 7 fade-in, 8 fade-out, 9 device ID, 10 and 11 the two
                     ' mode flags; here 80, 0, 3, 6 are the new volume, untouched balance, new
                     ' fade-in and default fade-out.
                     Assert.Equal("Гром••••" & П.ППзвук & "•80•0•3•6•" & CStr(ФормА.devices(0).ID) & "•False•False", CStr(П.Tag))
                     Assert.Equal({"Гром", "80", "3"}, {П.КН.Text, П.Норма_громк_lbl.Text, П.inn})
                     ' "•" в надписи не применяется
                     Свва_юнита.Надпись_тб.Text = "Гр•ом"
                     Нажать(Свва_юнита.ПРИМЕНИТЬ_кн)
                     ' A caption containing the field separator is refused: the message appears
                     ' and the button keeps its last applied caption.
                     Assert.Contains("Значок ""•"" в названии/тексте кнопки недопустим.", ФормА.Tablo.Text)
                     Assert.Equal("Гром", П.КН.Text)
                     ' Надпись из имени звукового файла и возврат прежней
                     Нажать(Свва_юнита.Из_назв_звук_в_надпись_КН_кн)
                     ' The suggested caption is the last "\"-separated segment of the sound path
                     ' without ".wav", so ППзвук is expected to use backslashes.
                     Assert.Equal(П.ППзвук.Split("\"c).Last().Replace(".wav", ""), Свва_юнита.Надпись_тб.Text)
                     Нажать(Свва_юнита.Вернуть_надпись_кн)
                     Assert.Equal("Гром", Свва_юнита.Надпись_тб.Text)
                     ' Прилипает слева, низом к низу окна, и снова прилипает при следующем показе
                     ФормА.Location = New Point(Свва_юнита.Width + 20, 40)
                     Нажать(Свва_юнита.Карт_панели_LL_кн)
                     ' The card's right edge meets the window's left edge and their bottoms line
                     ' up; the window was first moved to x = card width + 20 so there is room on
                     ' its left.
                     Assert.Equal(New Point(ФормА.Left, ФормА.Bottom), New Point(Свва_юнита.Right, Свва_юнита.Bottom))
                     Нажать(Свва_юнита.Закрыть_кн)
                     Assert.False(Свва_юнита.Visible)
                     ФормА.Left += 8
                     Мышь(П.PB, "MouseDoubleClick")
                     ' After moving the window 8 px and reopening the card by double-click, it
                     ' sticks again: its right edge follows the new left edge.
                     Assert.Equal(ФормА.Left, Свва_юнита.Right)
                 End Sub)
        Finally
            НаUI(Sub()
                     Свва_юнита.Карт_панели_отвязать()
                     Свва_юнита.Hide()
                     ФормА.Location = Место
                 End Sub)
        End Try
    End Sub

    <Fact>
    Sub Устройство_из_карточки_пишется_в_Tag_и_играющая_панель_переходит_на_него()
        Чистый_спектакль()
        Dim П = Панель_со_звуком(3)
        Dim ID1 = НаUI(Function() CStr(ФормА.devices(1).ID))
        НаUI(Sub() Нажать(П.КН))
        ' Device 0's meter rising above 0.2 shows the panel is playing before the card changes its
        ' device.
        Assert.True(Ждать(Function() Пик(0) > 0.2))
        НаUI(Sub()
                 Мышь(П.PB, "MouseDoubleClick")
                 Свва_юнита.ЗВ_устрва_табл.CurrentCell = Свва_юнита.ЗВ_устрва_табл("Полн_назв_II", 1)
                 ' Choosing row 1 of the card's device table shows the ID of ФормА.devices(1).
                 Assert.Equal(ID1, Свва_юнита.ID_ЗВ_устрва_lbl.Text)
                 Нажать(Свва_юнита.ПРИМЕНИТЬ_и_закрыть_кн)
                 Assert.False(Свва_юнита.Visible)
                 ' Field 9 of the Tag is the output device ID.
                 Assert.Equal(ID1, Split(CStr(П.Tag), "•")(9))
                 Assert.Equal("Out 2", П.ЗВ_устр_lbl.Text)
                 Assert.Equal(PlaybackState.Playing, Состояние(П))
             End Sub)
        ' The switch happens while playing: device 1 now carries the sound and device 0 is silent.
        Assert.True(Ждать(Function() Пик(1) > 0.2 AndAlso Пик(0) = 0))
        ' Следующий запуск — тоже на выбранном устройстве
        НаUI(Sub()
                 Нажать(П.КН)
                 Нажать(П.КН)
             End Sub)
        ' The two presses stop and start again; the restarted sound still goes to device 1.
        Assert.True(Ждать(Function() Состояние(П) = PlaybackState.Playing AndAlso Пик(1) > 0.2 AndAlso Пик(0) = 0))
        Остановить_все()
    End Sub

    ''' <summary>
    ''' Сохранение захвата в файл и картинка из буфера обмена здесь не проверяются: libgdiplus
    ''' (Image.Save/FromFile) не понимает путей с "\", а буфер обмена Mono не отдаёт картинок.
    ''' </summary>
    <Fact>
    Sub Рамка_захвата_ходит_стрелками_растёт_вокруг_центра_и_показывает_экран_до_сохранения_файла()
        Чистый_спектакль()
        Dim П = Добавить_панель()
        НаUI(Sub()
                 Мышь(П.PB, "MouseDoubleClick")
                 ' Без картинки в буфере обмена панели ничего не назначается
                 Clipboard.SetText("текст")
                 Нажать(Свва_юнита.Картинку_из_БО_кн)
                 ' With only text on the clipboard the picture button writes a message and leaves
                 ' PB without a background image.
                 Assert.Contains("Буфер обмена не содержит изображения.", ФормА.Tablo.Text)
                 Assert.Null(П.PB.BackgroundImage)
                 Нажать(Свва_юнита.Захват_картинок_кн)
                 Assert.True(Рамка_захвата.Visible)
                 Рамка_захвата.Bounds = New Rectangle(300, 300, 144, 144)
                 Dim Было = Рамка_захвата.Bounds
                 Клавиша(Рамка_захвата, Keys.Right)
                 Клавиша(Рамка_захвата, Keys.Down)
                 ' Each arrow key moves the frame by 1 px, so Right then Down gives (301, 301).
                 Assert.Equal(Было.Location + New Size(1, 1), Рамка_захвата.Location)
                 Нажать(CType(Рамка_захвата.Controls.Find("Размер_рамки_плюс_кн", True)(0), Button))
                 Dim Стало = Рамка_захвата.Bounds
                 ' The plus button adds 20 to width and height and moves the corner back by 10 to
                 ' keep the centre: (301, 301, 144, 144) becomes (291, 291, 164, 164), which is
                 ' Было + (-9, -9) because of the arrow moves.
                 Assert.Equal(Было.Size + New Size(20, 20), Стало.Size)
                 Assert.Equal(Было.Location + New Size(-9, -9), Стало.Location)
                 Assert.Equal(Стало.Width & " x " & Стало.Height, Рамка_захвата.Размер_карт_lbl.Text)
                 ' The size label reads "164 x 164" and the card's preview image has the frame's
                 ' size.
                 Assert.Equal(Стало.Size, Свва_юнита.PB_предв_просм.BackgroundImage.Size)
                 Рамка_захвата.СкрытьРамку()
                 Свва_юнита.Hide()
             End Sub)
    End Sub

End Class
