' Handles a sound panel that has a picture and a player. It assigns a clipboard picture to the
' panel, scaled to fit 144 px and saved as PNG in the show's folder. It shows dialogs that compare
' a new picture or sound file with an existing one, or that choose a phrase binding. It shrinks an
' image file into Уменьш_image, and it prepares the NApl player with the file, volume, balance and
' output device. Panel data comes from Me.Tag split on "•", Свва_юнита mirrors the panel's
' properties, and ФормА shows messages. Option Compare Text makes "=" string comparisons here
' case-insensitive, such as Me.Name = "ЗВ_form" and the "ОШИБКА" check.
Option Compare Text

Imports Microsoft.VisualBasic.FileIO
Imports NAudio
Imports NAudio.Wave

Partial Public Class ЗВ_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Headphone-listening toggle button; КН_Click resets its image to the "off" picture whenever
    ''' the main button is pressed.
    ''' </summary>
    Friend WithEvents Прослушка_кн As Button

    ''' <summary>
    ''' Row index in Настр.ЗВ_устрва_табл whose ID_II equals Звустр; also used as the index into
    ''' ФормА.devices and passed to NApl.Play.
    ''' </summary>
    Public Звустр_nn As Int16
    ''' <summary>
    ''' Volume in percent, divided by 100 before NApl.SetVolume, so 80 becomes 0.8.
    ''' </summary>
    Public Норма_гр As Integer
    ''' <summary>
    ''' When True, Присвоение_параметров_плееру only looks up the device by ID and returns before
    ''' Назначить_nn_ЗВ_устрва; КН_Click always sets it back to False.
    ''' </summary>
    Public Режим_прослушки As Boolean


    ''' <summary>
    ''' Takes an image from the clipboard and saves it as a new PNG in the show's picture folder,
    ''' shrinking it if either side exceeds 144 px. It then shows the image on this panel's PB and
    ''' on the unit-properties PB, and resets КН to the black button image. Every exit path after
    ''' the edit-mode check calls ФормА.Освободить_память.
    ''' </summary>
    Public Sub Назначить_картинку_из_БО()
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        ' In show mode nothing is assigned; the hint is placed just below this panel and focus
        ' moves to Focuss.
        If ФормА.Ред_можно = False Then
            ФормА.В_Подсказки("В режиме спектакля  (шапка программы зелёная)" + vbCr +
                              "Drag-Drop файлов не допускается." + vbCr +
                              "Для назначения звуков и картинок ЗВ панелям активируйте карандашик в шапке окна программы.", "Lemon")
            ФормА.Подск.Top = Me.Top + Me.Height
            Focuss.Focus()
            Exit Sub
        End If

        Надпись = Split(Me.Tag, "•")(0)         'Label -- Здесь надпись осн
        Поле_прив = Split(Me.Tag, "•")(1)       'TextBox  --  Здесь текст фразы привязки
        Привяз = Split(Me.Tag, "•")(2)          'Здесь координаты Точки привязки  (x__y)
        ППзвук = Split(Me.Tag, "•")(4)          'Здесь ПП к ЗВ файлу
        Громк = Split(Me.Tag, "•")(5)           'Здесь текст Громкости
        Баланс = Split(Me.Tag, "•")(6)          'Здесь текст Баланса
        inn = Split(Me.Tag, "•")(7)             'Здесь  Время живого входа. Текст   m.s.msms
        out = Split(Me.Tag, "•")(8)             'Здесь  Время живого Выхода. Текст  m.s.msms
        Звустр = Split(Me.Tag, "•")(9)          'Здесь  ID_устрва 
        ' A Tag with fewer than twelve "•" fields throws IndexOutOfRangeException here, and the
        ' empty Catch leaves both start and stop modes at their previous values.
        Try
            Способ_запуска_inn = Split(Me.Tag, "•")(10)     ' True - устр. старт в любом случае  False - если плеер уже не играет, иначе другая панель остановилась б.
            Способ_останов_out = Split(Me.Tag, "•")(11)     ' True - устр. стоп в любом случае False - устр стопится только если  устр. уже играет
        Catch
        End Try

        Свва_юнита.Редактируемая_ЗВ_form = Me
        ФормА.Активная_ЗВ_form = Me

        ' The show name comes from the header label; every "РЕЗЕРВ_" occurrence is removed and
        ' spaces trimmed, so " РЕЗЕРВ_X " maps to the same folder "X" as the main copy.
        Dim cчет As String = ФормА.Спектакль_lbl.Text
        If cчет.StartsWith("РЕЗЕРВ_") Then cчет = Replace(cчет, "РЕЗЕРВ_", "", 1, -1, CompareMethod.Text)
        cчет = Trim(cчет)
        ' Collapses doubled backslashes that appear when the storage-folder setting already ends
        ' with "\".
        Dim Путь_к_папке_спетакля As String = Replace(Настр.Папка_хранения_спектаклей_тб.Text + "\" + cчет + "\мКАРТ спектакля\", "\\", "\")
        ' Minute as two digits plus millisecond as three digits form the file name, e.g. minute 7
        ' and millisecond 45 give "07045.png".
        Dim Min_Ms As String = DateAndTime.Now.Minute.ToString("D2") +  '  - Записываем время  в минутах и секундах и милисекундах. Чтобы имя файла было уникальным
                               DateAndTime.Now.Millisecond.ToString("D3")
        Dim ПП_к_новой_карт As String = Путь_к_папке_спетакля + Min_Ms + ".png"
        ' img is consumed and disposed by the Using in the resize branch, while
        ' ВРЕМЕНННОЕ_ХРАНЕНИЕ_КАРТ is what the small-image branch saves and displays.
        Dim img As Image = Nothing, ВРЕМЕНННОЕ_ХРАНЕНИЕ_КАРТ As Image = Nothing
        Try
            If Clipboard.ContainsImage Then
                ' GetImage is called twice so the two variables hold separate objects and
                ' disposing one leaves the other usable.
                img = Clipboard.GetImage
                ВРЕМЕНННОЕ_ХРАНЕНИЕ_КАРТ = Clipboard.GetImage
                ' Both copies are mirrored so that either branch below uses the flipped picture.
                If Свва_юнита.Flip_БО_по_горизонт Then
                    img.RotateFlip(RotateFlipType.RotateNoneFlipX)
                    ВРЕМЕНННОЕ_ХРАНЕНИЕ_КАРТ.RotateFlip(RotateFlipType.RotateNoneFlipX)
                End If
            Else
                ФормА.В_Tablo("Назначить картинку из буфера обмена НЕ удалось." + vbCr + "Буфер обмена не содержит изображения.", "")
                ФормА.Освободить_память()
                Exit Sub
            End If
        Catch ex As Exception
            ' Turns quote marks and ". " sentence breaks into line breaks so the exception text
            ' fits the tablo display; the same reformatting appears in the other Catch blocks.
            Dim ТЕКСТ As String = Replace(ex.Message, " " + Chr(34), vbCr)
            ТЕКСТ = Replace(ТЕКСТ, Chr(34) + " ", vbCr)
            ТЕКСТ = Replace(ТЕКСТ, Chr(34) + ",", vbCr)
            ТЕКСТ = Replace(ТЕКСТ, ". ", "." + vbCr)
            ФормА.В_Tablo("Ошибка загрузки изображения из буфера обмена." + vbCr + ТЕКСТ, "")
            ФормА.Освободить_память()
            Exit Sub
        End Try

        If img Is Nothing Then
            ФормА.В_Tablo("Назначить картинку из буфера обмена НЕ удалось." + vbCr + "Буфер обмена не содержит изображения.", "")
            ФормА.Освободить_память()
            Exit Sub
        End If

        ' Scaling happens only when a side exceeds 144; e.g. 288x144 gives KOEF = min(0.5, 1) =
        ' 0.5 and a 144x72 bitmap, keeping the aspect ratio.
        If img.Width > 144 Or img.Height > 144 Then
            Try
                ' The Using disposes the clipboard image once it has been drawn into the smaller
                ' bitmap.
                Using im As Drawing.Image = img
                    Dim KOEF As Double = Math.Min(144 / im.Width, 144 / im.Height)
                    Dim max_Ширина, max_Высота As Integer
                    max_Ширина = CInt(im.Width * KOEF)
                    max_Высота = CInt(im.Height * KOEF)
                    Using мяч As Bitmap = New Bitmap(max_Ширина, max_Высота)
                        Using мяка_Графика As Graphics = Graphics.FromImage(мяч)
                            мяка_Графика.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                            мяка_Графика.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                            мяка_Графика.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                            мяка_Графика.DrawImage(im, 0, 0, max_Ширина, max_Высота)
                        End Using
                        ' FileMode.Create overwrites a file that already has the same
                        ' minute-millisecond name.
                        Using Fs As New System.IO.FileStream(ПП_к_новой_карт, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
                            мяч.Save(Fs, System.Drawing.Imaging.ImageFormat.Png)
                        End Using
                    End Using
                End Using

                ' The saved PNG is reloaded and copied with New Bitmap and Clone so both picture
                ' boxes keep images after im is disposed and the file handle is released.
                Using im As Drawing.Image = Drawing.Image.FromFile(ПП_к_новой_карт)
                    PB.BackgroundImage = New Bitmap(im)  'Ф. мн.
                    Свва_юнита.PB.BackgroundImage = CType(im.Clone, Bitmap) 'ф. юн.
                End Using
                ППкарт = ПП_к_новой_карт
                Split(Me.Tag, "•")(3) = ПП_к_новой_карт
                Свва_юнита.ПП_карт_тб.Text = ПП_к_новой_карт

            Catch ex As Exception
                Dim ТЕКСТ As String = Replace(ex.Message, " " + Chr(34), vbCr)
                ТЕКСТ = Replace(ТЕКСТ, Chr(34) + " ", vbCr)
                ТЕКСТ = Replace(ТЕКСТ, Chr(34) + ",", vbCr)
                ТЕКСТ = Replace(ТЕКСТ, ". ", "." + vbCr)
                ФормА.В_Tablo("Картинку уменьшить и назначить НЕ удалось." + vbCr + ТЕКСТ, "")
            End Try
            ФормА.Освободить_память()
        Else
            ' Images within 144x144 are saved unscaled as PNG to the same path.
            Using Fs As New System.IO.FileStream(ПП_к_новой_карт, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)
                ВРЕМЕНННОЕ_ХРАНЕНИЕ_КАРТ.Save(Fs, System.Drawing.Imaging.ImageFormat.Png)
            End Using

            Using im As Drawing.Image = ВРЕМЕНННОЕ_ХРАНЕНИЕ_КАРТ
                PB.BackgroundImage = New Bitmap(im)                 ' ф. мн.
                Свва_юнита.PB.BackgroundImage = CType(im.Clone, Bitmap)        'ф. юн.
            End Using
        End If
        КН.BackgroundImage = My.Resources.Кн_чёрн_пл
        ФормА.Освободить_память()
    End Sub

    ''' <summary>
    ''' Fills the comparison dialog with size in pixels, KB, name and extension of the new and
    ''' existing pictures. It returns the dialog's UserChoice when the user confirms with OK, and
    ''' String.Empty otherwise. KB is bytes/1024 with one decimal, e.g. 2560 bytes show as "2.5 кб"
    ''' (the decimal separator follows the current culture).
    ''' </summary>
    Public Function Показать_форму_Выбора_действий_при_сущ_карт(ПП_к_нов_карт As String, ПП_к_сущ_карт As String, index_к_назв_файла As String) As String
        Dim Инфо_по_нов_файлу As New IO.FileInfo(ПП_к_нов_карт)
        Dim Инфо_по_сущ_файлу As New IO.FileInfo(ПП_к_сущ_карт)
        Dim Объём_нов_карт As String = (Инфо_по_нов_файлу.Length / 1024).ToString("F1")
        Dim Объём_сущ_карт As String = (Инфо_по_сущ_файлу.Length / 1024).ToString("F1")
        Dim Нов_карт_Шир As Integer
        Dim Сущ_карт_Шир As Integer
        Dim Нов_карт_Выс As Integer
        Dim Сущ_карт_Выс As Integer
        ' Dimensions are read inside Using blocks so each file is closed before the dialog opens.
        Using Climg As Drawing.Image = Drawing.Image.FromFile(ПП_к_нов_карт)
            Нов_карт_Шир = Climg.Width
            Нов_карт_Выс = Climg.Height
        End Using
        Using Climg As Drawing.Image = Drawing.Image.FromFile(ПП_к_сущ_карт)
            Сущ_карт_Шир = Climg.Width
            Сущ_карт_Выс = Climg.Height
        End Using

        Using Выб_карт As New Выбор_карт
            Выб_карт.Размр_нов_карт_lbl.Text = ""
            Выб_карт.Размр_сущ_карт_lbl.Text = ""
            Выб_карт.Объём_нов_карт_lbl.Text = ""
            Выб_карт.Объём_сущ_карт_lbl.Text = ""
            Выб_карт.Назвв_нов_карт_lbl.Text = ""
            Выб_карт.Назвв_сущ_карт_lbl.Text = ""
            Выб_карт.Расш_нов_карт_lbl.Text = ""
            Выб_карт.Расш_сущ_карт_lbl.Text = ""
            Выб_карт.Размр_нов_карт_lbl.Text = Нов_карт_Шир.ToString + " х " + Нов_карт_Выс.ToString
            Выб_карт.Объём_нов_карт_lbl.Text = Объём_нов_карт + " кб"
            Выб_карт.Назвв_нов_карт_lbl.Text = IO.Path.GetFileNameWithoutExtension(ПП_к_нов_карт)
            Выб_карт.Размр_сущ_карт_lbl.Text = Сущ_карт_Шир.ToString + " х " + Сущ_карт_Выс.ToString
            Выб_карт.Объём_сущ_карт_lbl.Text = Объём_сущ_карт + " кб"
            Выб_карт.Назвв_сущ_карт_lbl.Text = IO.Path.GetFileNameWithoutExtension(ПП_к_сущ_карт)
            Выб_карт.Расш_нов_карт_lbl.Text = Replace(IO.Path.GetExtension(ПП_к_нов_карт), ".", "")
            Выб_карт.Расш_сущ_карт_lbl.Text = Replace(IO.Path.GetExtension(ПП_к_сущ_карт), ".", "")
            Выб_карт.Добавить_к_картинке_индекс_кн.Text = "Добавить индекс" + vbCr + index_к_назв_файла + vbCr + "к назв картинки"
            Using Climg As Drawing.Image = CType(Drawing.Bitmap.FromFile(ПП_к_нов_карт).Clone(), Bitmap)
                Выб_карт.PB_новая_картинка.BackgroundImage = New Bitmap(Climg)
            End Using
            Using Climg As Drawing.Image = CType(Drawing.Bitmap.FromFile(ПП_к_сущ_карт).Clone(), Bitmap)
                Выб_карт.PB_существ_картинка.BackgroundImage = New Bitmap(Climg)
            End Using

            ' Pictures bigger than the box are zoomed, smaller ones centred; both width and height
            ' are compared against the box's width.
            If Выб_карт.PB_новая_картинка.BackgroundImage IsNot Nothing Then
                If Выб_карт.PB_новая_картинка.BackgroundImage.Width > Выб_карт.PB_новая_картинка.Width Or Выб_карт.PB_новая_картинка.BackgroundImage.Height > Выб_карт.PB_новая_картинка.Width Then
                    Выб_карт.PB_новая_картинка.BackgroundImageLayout = ImageLayout.Zoom
                Else : Выб_карт.PB_новая_картинка.BackgroundImageLayout = ImageLayout.Center
                End If
            End If
            If Выб_карт.PB_существ_картинка.BackgroundImage IsNot Nothing Then
                If Выб_карт.PB_существ_картинка.BackgroundImage.Width > Выб_карт.PB_существ_картинка.Width Or Выб_карт.PB_существ_картинка.BackgroundImage.Height > Выб_карт.PB_существ_картинка.Width Then
                    Выб_карт.PB_существ_картинка.BackgroundImageLayout = ImageLayout.Zoom
                Else : Выб_карт.PB_существ_картинка.BackgroundImageLayout = ImageLayout.Center
                End If
            End If

            ' Background images are cleared before Close and Dispose so the dialog's disposal
            ' doesn't involve the bitmaps created above.
            If Выб_карт.ShowDialog() = DialogResult.OK Then
                Dim UserChoice As String = Выб_карт.UserChoice
                Выб_карт.PB_новая_картинка.BackgroundImage = Nothing
                Выб_карт.PB_существ_картинка.BackgroundImage = Nothing
                Выб_карт.Close()
                Выб_карт.Dispose()
                Return UserChoice
            Else
                Dim UserChoice As String = String.Empty
                Выб_карт.PB_новая_картинка.BackgroundImage = Nothing
                Выб_карт.PB_существ_картинка.BackgroundImage = Nothing
                Выб_карт.Close()
                Выб_карт.Dispose()
                Return UserChoice
            End If
        End Using
    End Function

    ''' <summary>
    ''' Shows the sound-file comparison dialog and returns its UserChoice whatever button closed it.
    ''' Sizes are bytes/1024/1000 with one decimal, e.g. 5 120 000 bytes show as "5.0 Мб". Both
    ''' paths are handed to the dialog through ПП_нов_ЗВ_файлу and ПП_сущ_ЗВ_файлу.
    ''' </summary>
    Private Function Показать_форму_Выбора_действий_при_сущ_звук(ПП_к_нов_звук As String, ПП_к_сущ_звук As String, index_к_назв_файла As String) As String
        Dim Инфо_по_нов_файлу As New IO.FileInfo(ПП_к_нов_звук)
        Dim Инфо_по_сущ_файлу As New IO.FileInfo(ПП_к_сущ_звук)
        Dim Объём_нов_файла As String = (Инфо_по_нов_файлу.Length / 1024 / 1000).ToString("F1")
        Dim Объём_сущ_файла As String = (Инфо_по_сущ_файлу.Length / 1024 / 1000).ToString("F1")
        Using Выб_звук As New Выбор_звук
            Выб_звук.Расш_нов_ЗВ_файла_lbl.Text = ""
            Выб_звук.Расш_сущ_ЗВ_файла_lbl.Text = ""
            Выб_звук.Размер_нов_ЗВ_файла_lbl.Text = ""
            Выб_звук.Размер_сущ_ЗВ_файла_lbl.Text = ""
            Выб_звук.Назвв_нов_ЗВ_файла_lbl.Text = ""
            Выб_звук.Назвв_сущ_ЗВ_файла_lbl.Text = ""
            Выб_звук.Свва_нов_ЗВ_файла_lbl.Text = ""
            Выб_звук.Свва_сущ_ЗВ_файла_lbl.Text = ""
            Выб_звук.ПП_нов_ЗВ_файлу = ПП_к_нов_звук
            Выб_звук.ПП_сущ_ЗВ_файлу = ПП_к_сущ_звук
            Выб_звук.Размер_нов_ЗВ_файла_lbl.Text = Объём_нов_файла + " Мб"
            Выб_звук.Назвв_нов_ЗВ_файла_lbl.Text = IO.Path.GetFileNameWithoutExtension(ПП_к_нов_звук)
            Выб_звук.Размер_сущ_ЗВ_файла_lbl.Text = Объём_сущ_файла + " Мб"
            Выб_звук.Назвв_сущ_ЗВ_файла_lbl.Text = IO.Path.GetFileNameWithoutExtension(ПП_к_сущ_звук)
            Выб_звук.Расш_нов_ЗВ_файла_lbl.Text = Replace(IO.Path.GetExtension(ПП_к_нов_звук), ".", "")
            Выб_звук.Расш_сущ_ЗВ_файла_lbl.Text = Replace(IO.Path.GetExtension(ПП_к_сущ_звук), ".", "")
            Выб_звук.Добавить_к_ЗВ_файлу_индекс_кн.Text = "Добавить индекс" + vbCr + index_к_назв_файла + vbCr + "к назв ЗВ файла"
            Выб_звук.ShowDialog()
            Dim UserChoice As String = Выб_звук.UserChoice
            Выб_звук.Dispose()
            Return UserChoice
        End Using
    End Function

    ''' <summary>
    ''' Asks which phrase the panel should be bound to, showing the panel's picture when ППкарт
    ''' exists plus the text panel name and selected phrase; returns UserChoice only on OK,
    ''' otherwise String.Empty.
    ''' </summary>
    Private Function Показать_форму_Выбора_привязки(TXT_форма_Name As String, Выделенная_фраза As String, ППкарт As String) As String
        Using Выбор_привязки As New Выбор_привязки_к_фразе
            If IO.File.Exists(ППкарт) Then
                Using img As Drawing.Image = Drawing.Image.FromFile(ППкарт)
                    Выбор_привязки.Картинка_перемещаемой_ЗВпанели_PB.BackgroundImage = New Bitmap(img)
                    ' Zoom versus Center is decided against this panel's own PB width, not the
                    ' dialog box's size.
                    If Выбор_привязки.Картинка_перемещаемой_ЗВпанели_PB.BackgroundImage.Width > PB.Width _
                        Or Выбор_привязки.Картинка_перемещаемой_ЗВпанели_PB.BackgroundImage.Height > PB.Width Then
                        Выбор_привязки.Картинка_перемещаемой_ЗВпанели_PB.BackgroundImageLayout = ImageLayout.Zoom
                    Else : Выбор_привязки.Картинка_перемещаемой_ЗВпанели_PB.BackgroundImageLayout = ImageLayout.Center
                    End If
                End Using
            End If
            Выбор_привязки.TXT_панель_lbl.Text = TXT_форма_Name
            Выбор_привязки.Выделенная_фраза_lbl.Text = Выделенная_фраза

            If Выбор_привязки.ShowDialog() = DialogResult.OK Then
                Return Выбор_привязки.UserChoice
            End If
            Return String.Empty
        End Using
    End Function

    ''' <summary>
    ''' Loads an image file and stores in Уменьш_image a copy scaled to fit a 144x144 box. Unlike
    ''' the clipboard path, it scales every image, so small pictures are enlarged: 72x36 gives KOEF
    ''' = min(2, 4) = 2 and a 144x72 result. On failure the panel gets a red frame and the message
    ''' goes to the tablo.
    ''' </summary>
    Public Sub Уменьшить_картинку(ПП_исх_карт As String)
        Try
            Using fs As New System.IO.FileStream(ПП_исх_карт, IO.FileMode.Open, IO.FileAccess.Read)
                Dim img As Drawing.Image = System.Drawing.Image.FromStream(fs)
                Dim KOEF As Double = Math.Min(144 / img.Width, 144 / img.Height)
                Dim max_Ширина, max_Высота As Integer
                max_Ширина = CInt(img.Width * KOEF)
                max_Высота = CInt(img.Height * KOEF)
                Using bmp As Bitmap = New Bitmap(max_Ширина, max_Высота)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                        g.DrawImage(img, 0, 0, max_Ширина, max_Высота)
                    End Using
                    Уменьш_image = CType(bmp.Clone, Bitmap)
                End Using
            End Using
        Catch ex As Exception
            Dim ТЕКСТ As String = Replace(ex.Message, " " + Chr(34), vbCr)
            ТЕКСТ = Replace(ТЕКСТ, Chr(34) + " ", vbCr)
            ТЕКСТ = Replace(ТЕКСТ, Chr(34) + ",", vbCr)
            ТЕКСТ = Replace(ТЕКСТ, ". ", "." + vbCr)
            Пометить_ЗВ_панель_красной_рамкой() : ФормА.В_Tablo("Картинку уменьшить НЕ удалось." + vbCr + ТЕКСТ, "")
        End Try
        ФормА.Освободить_память()
    End Sub

    ''' <summary>
    ''' Prepares the player for this panel's sound file and refreshes the labels. A missing or
    ''' unassigned file is reported and ends the call. When waveOut is absent, or the panel was
    ''' previously marked missing, the player is re-created with volume Норма_гр/100 and balance
    ''' Баланс/100. Finally, it applies the volume and balance from the panel's buttons and selects
    ''' the output device.
    ''' </summary>
    Public Sub Присвоение_параметров_плееру()
        Позиция_lbl.Visible = True
        ' The panel named "ЗВ_form" gets no player set up.
        If Me.Name = "ЗВ_form" Then Exit Sub
        ' Nothing and "" get the same treatment; the message is suppressed while a panel is being
        ' added or text editing is on, but focus still moves.
        If ППзвук Is Nothing Then
            If ФормА.Идёт_добавление_ЗВ_панели = False AndAlso ФормА.Ред_TXT_можно = False Then ФормА.В_Tablo("Кнопке  " + vbCr + "  " + КН.Text + "  " + vbCr + "ЗВ файл не назначен  " + vbCr + "    ", "Lemon")
            Focuss.Focus() : Exit Sub
        ElseIf ППзвук = "" Then
            If ФормА.Идёт_добавление_ЗВ_панели = False AndAlso ФормА.Ред_TXT_можно = False Then ФормА.В_Tablo("Кнопке  " + vbCr + "  " + КН.Text + "  " + vbCr + "ЗВ файл не назначен  " + vbCr + "    ", "Lemon")
            Focuss.Focus() : Exit Sub
        ElseIf IO.File.Exists(ППзвук) = False Then
            ' For a missing file, the three labels spell "файл НЕ СУЩ", the button and path box
            ' turn tomato and the state timer stops.
            If ФормА.Идёт_добавление_ЗВ_панели = False And ФормА.Идёт_загрузка_спектакля_из_шаблона = False Then ФормА.В_Tablo("ЗВ файл" + vbCr + System.IO.Path.GetFileName(ППзвук) + vbCr + "в папке" + vbCr + System.IO.Path.GetDirectoryName(ППзвук) + "\" + vbCr + "НЕ существует." + vbCr + "    ", "Lemon")
            Длитть_lbl.Text = "файл" : Позиция_lbl.Text = "НЕ " : Осталось_lbl.Text = "СУЩ"
            КН.ForeColor = Color.Tomato : Свва_юнита.ПП_звук_тб.BackColor = Color.Tomato
            Пометить_ЗВ_панель_красной_рамкой()
            Сост_плеера_тмр.Stop()
            ' The Zakr markers are stretched to full height on both this panel and the main
            ' waveform.
            Zakr_LL.Height = PB.Height
            Zakr_RR.Height = PB.Height
            ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
            ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height
            Focuss.Focus()
            Exit Sub
        ElseIf NApl.waveOut Is Nothing Then
            ' Balance text such as "-50" becomes -0.5 through CShort(Баланс) / 100.
            NApl.Присвоение_свойств(ППзвук)
            NApl.SetVolume(Норма_гр / 100)
            NApl.SetPannnn(CShort(Баланс) / 100)
            КН.ForeColor = Color.Gainsboro
            Свва_юнита.ПП_звук_тб.BackColor = Свва_юнита.Цвет_ТБ_нейтр
            Длитть_lbl.Text = "" : Позиция_lbl.Text = "" : Осталось_lbl.Text = FF.Длитть_00_00(ППзвук)
        End If
        ' When the remaining-time label reads "ОШИБКА", the labels spell "О ШИБ КА" and the panel
        ' and its text-panel parent are marked red.
        If Осталось_lbl.Text = "ОШИБКА" Then
            КН.ForeColor = Color.Tomato
            Свва_юнита.ПП_звук_тб.BackColor = Color.Tomato
            Длитть_lbl.Text = "О" : Позиция_lbl.Text = "ШИБ " : Осталось_lbl.Text = "КА"
            Пометить_ЗВ_панель_красной_рамкой()
            Me.BringToFront()
            ' The parent is cast only when its type name contains "TXT_form", so other parents are
            ' left untouched.
            If Me.ParentForm.GetType.ToString.Contains("TXT_form") Then CType(Me.ParentForm, TXT_form).Пометить_TXT_панель_красной_рамкой()
        End If
        ' "НЕ " is left over from an earlier call that found the file missing; since this call got
        ' past the existence check, the player is rebuilt and the labels restored.
        If Позиция_lbl.Text = "НЕ " Then
            NApl.Присвоение_свойств(ППзвук)
            NApl.SetVolume(Норма_гр / 100)
            NApl.SetPannnn(CShort(Баланс) / 100)
            КН.ForeColor = Color.Gainsboro
            Длитть_lbl.Text = "" : Позиция_lbl.Text = "" : Осталось_lbl.Text = FF.Длитть_00_00(ППзвук)
        End If
        If NApl.waveOut IsNot Nothing Then
            Try
                ' While out_тмр isn't running, volume and balance are taken from the inn_кн and
                ' pauza_кн texts as percents; a non-numeric text throws and the empty Catch skips
                ' the rest, including Отразить_Свва_юнита.
                If out_тмр.Enabled = False Then
                    Свва_юнита.Громк_00.Text = CType(inn_кн.Text, Int16)
                    Свва_юнита.Балнс_00.Text = CType(pauza_кн.Text, Int16)
                    NApl.SetVolume(CType(inn_кн.Text, Int16) / 100)
                    NApl.SetPannnn(CType(pauza_кн.Text, Int16) / 100)
                End If
                Отразить_Свва_юнита()
            Catch
            End Try

            ' In listening mode the device index is found by matching Звустр against ID_II; if no
            ' row matches, Звустр_nn and device keep their previous values.
            If Режим_прослушки Then 'Прослушка в наушники
                For i = 0 To Настр.ЗВ_устрва_табл.Rows.Count - 1
                    If Настр.ЗВ_устрва_табл.Item("ID_II", i).Value = Звустр Then
                        Звустр_nn = i
                        device = ФормА.devices(Звустр_nn)
                        Exit For
                    End If
                Next
                Exit Sub
            End If
            ' Outside listening mode the stored Звустр_nn picks the device, and
            ' Назначить_nn_ЗВ_устрва then applies it.
            device = ФормА.devices(Звустр_nn) : Назначить_nn_ЗВ_устрва()
        End If
    End Sub

    ''' <summary>
    ''' Restarts the sound from the beginning on the current device; it reads NApl.audioFile_Reader
    ''' directly, so the player must already be set up.
    ''' </summary>
    Public Sub Быстрый_перезапуск_ЗВ_файла()
        NApl.audioFile_Reader.Position = 0
        NApl.Play(ППзвук, Звустр_nn)
        Begunok_Img.Width = 0
        Позиция_lbl.Text = "00:00"
        Осталось_lbl.Text = Длитть_lbl.Text
        ' Starts the state timer only if it is stopped, so a running timer isn't restarted.
        If Сост_плеера_тмр.Enabled = False Then Сост_плеера_тмр.Start()
    End Sub

    ''' <summary>
    ''' Pressing the main button always leaves listening mode first, so КН_клик plays through the
    ''' normal device; the progress image is then brought to the front and focus moved off the
    ''' button.
    ''' </summary>
    Private Sub КН_Click(sender As Object, e As EventArgs) Handles КН.Click
        Режим_прослушки = False : Наушники_BIG_PB.Visible = Режим_прослушки : Прослушка_кн.BackgroundImage = My.Resources.Наушники_off
        КН_клик(sender, e)
        Begunok_Img.BringToFront()
        Focuss.Focus()
    End Sub
End Class
