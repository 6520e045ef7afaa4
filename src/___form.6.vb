' Keeps one sound panel's display in step with its NAudio WaveOut player and handles the clicks
' that activate, unbind or delete the panel. A timer tick calls Обновить_сост_плеера, which shows
' volume and balance, reacts to the Playing, Paused and Stopped states, and while playing calls
' Показать_позицию_ролика_и_уровни_звука_LL_RR for the time labels, slider, level meters and
' automatic chaining to the next clip. The panel shares state with ФормА: ФормА.Активная_ЗВ_form
' marks the selected panel, and ФормА's waveform picture and its own Zakr_LL/Zakr_RR covers are
' updated together with this panel's covers. The panel's settings are also copied into the
' Свва_юнита card. Option Compare Text makes the = and <> string comparisons below
' case-insensitive.
Option Compare Text

Imports NAudio.Wave

Partial Public Class ЗВ_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The heights of Ind_LL and Ind_RR set the full scale of the left and right meters, and the
    ''' Zakr_LL and Zakr_RR covers are sized against them.
    ''' </summary>
    Friend WithEvents Ind_LL As PictureBox
    Friend WithEvents Ind_RR As PictureBox

    ' Для контроля активности пустых звуковых полей и плашки Сцена на оранж фоне


    'Отображение состояния плеера

    'Для восстановления привязанной звуковой панели и передачи в Своствоeies звуковой панели по команде "Открыть карточку звуковой панели"


    Private RR As Integer

    ''' <summary>
    ''' Shows a pause icon on the scene button when any sibling panel is paused. Nothing happens
    ''' without a parent form or while this panel's waveOut is Nothing. The parent's type name picks
    ''' the branch: a TXT_form scene button or ФормА's refresh button.
    ''' </summary>
    Public Sub На_кнн_сцен_значок_паузы()
        If Not ParentForm Is Nothing AndAlso Not Me.NApl.waveOut Is Nothing Then
            If ParentForm.GetType.ToString.Contains("TXT_form") Then
                Dim txt_ТВФ As TXT_form = CType(ParentForm, TXT_form)
                ' Builds the scene button name from the second "•"-separated part of the parent's
                ' Tag, so the Tag must contain a "•". For example, Tag "x•Сцена 3" gives
                ' "Сцена_3", then "Сцена_3_кннн".
                Dim Номер_панели_Потока As String = Replace(Split(txt_ТВФ.Tag, "•", , CompareMethod.Text)(1), "Сцена ", "Сцена_", , , CompareMethod.Text)
                Номер_панели_Потока &= "_кннн"
                ' Find with False searches only ФормА's direct children. If nothing matches,
                ' kn_Сцена stays Nothing and the button image is left untouched.
                Dim Поиск_включ_пар As Control() = ФормА.Controls.Find(Номер_панели_Потока, False)
                Dim Сцена_Активна As Boolean
                Dim kn_Сцена As Button = Nothing

                ' на выходе из проверка есть ли ВЫПОЛНЯЕМЫЕ пар звуковые панели в колекции звуковых панелей каждого запущенного рили
                For Each ЗВ_панель As ЗВ_form In txt_ТВФ.PANELL.Controls.OfType(Of ЗВ_form)

                    If Поиск_включ_пар.Length > 0 Then
                        kn_Сцена = CType(ФормА.Controls.Find(Номер_панели_Потока, False)(0), Button)
                        If Not ЗВ_панель.NApl.waveOut Is Nothing Then
                            ' Only Paused counts, and a panel that is playing does not set the
                            ' flag. The loop stops at the first paused panel.
                            If ЗВ_панель.NApl.waveOut.PlaybackState = PlaybackState.Paused Then
                                Сцена_Активна = True
                                Exit For
                            End If
                        End If
                    End If
                Next
                ' With no paused panel found, the icon is cleared rather than left from an earlier
                ' call.
                If Not kn_Сцена Is Nothing Then
                    If Сцена_Активна Then
                        kn_Сцена.Image = My.Resources.Resources.Pause 'Паузу нарисовать
                    Else
                        kn_Сцена.Image = Nothing 'Паузу снять
                    End If
                End If

            ElseIf ParentForm.GetType.ToString.Contains("ФормА") Then
                Dim Сцена_Активна As Boolean
                For Each ЗВ_панель As ЗВ_form In ФормА.PANELL.Controls.OfType(Of ЗВ_form)
                    If Not ЗВ_панель.NApl.waveOut Is Nothing Then
                        If ЗВ_панель.NApl.waveOut.PlaybackState = PlaybackState.Paused Then
                            Сцена_Активна = True
                            Exit For
                        End If
                    End If
                Next

                If Сцена_Активна Then
                    ФормА.Обновить_кнн_Сцен_кн.Image = My.Resources.Resources.Pause
                Else
                    ФормА.Обновить_кнн_Сцен_кн.Image = My.Resources.Resources.Восклиц_знаки
                End If
            End If
        End If
    End Sub
    Private Sub Сост_плеера_тмр_Tick(sender As Object, e As EventArgs) Handles Сост_плеера_тмр.Tick
        Обновить_сост_плеера()
    End Sub

    ''' <summary>
    ''' Refreshes the panel for the current player state and stops its own timer in every state
    ''' except Playing. A restart has to come from elsewhere. It does nothing while waveOut is
    ''' Nothing.
    ''' </summary>
    Public Sub Обновить_сост_плеера()
        If Not IsNothing(NApl.waveOut) Then

            ' Without a volume provider the timer is stopped at once, so later ticks stop until
            ' the timer is started again.
            If IsNothing(NApl.volumeProvider) Then
                Сост_плеера_тмр.Stop()
                Exit Sub
            Else
                ' Volume runs 0 to 1 and is shown as a rounded percent. For example, 0.756 shows
                ' as 76 on both inn_кн and out_кн.
                inn_кн.Text = Math.Round(NApl.volumeProvider.Volume * 100).ToString
                out_кн.Text = Math.Round(NApl.volumeProvider.Volume * 100).ToString

                ' Balance runs -1 to 1. The exact ends and the centre show as "L", "0" and "R",
                ' padded with spaces. Any other value shows as the raw percent, so 0.25 shows as
                ' "25".
                Dim bal_value = NApl.balanceProvider.Balance * 100
                If bal_value = -100 Then
                    pauza_кн.Text = "L     "
                ElseIf bal_value = 0 Then
                    pauza_кн.Text = "0"
                ElseIf bal_value = 100 Then
                    pauza_кн.Text = "   R"
                Else
                    pauza_кн.Text = (NApl.balanceProvider.Balance * 100).ToString
                End If

                ' The volume is copied to ФормА.Громк_служ_лбл only while age_TT is marked
                ' SandyBrown.
                If age_TT.BackColor = Color.SandyBrown Then
                    ФормА.Громк_служ_lbl.Text = inn_кн.Text
                End If
            End If

            ' A failed start is flagged through this Tag text. Clearing the Tag right away means
            ' the stop, the red button and the listen-mode reset run only once.
            If КН.Tag = "Невозможно запустить проигрывание звука" Then
                КН.BackgroundImage = My.Resources.Resources.Кн_красн
                КН.Tag = ""
                NApl.StopAudio()
                Сост_плеера_тмр.Stop()

                Режим_прослушки = False
                Наушники_BIG_PB.Visible = Режим_прослушки
                Прослушка_кн.BackgroundImage = My.Resources.Resources.Наушники_off
                Exit Sub
            End If

            Select Case NApl.waveOut.PlaybackState
                Case PlaybackState.Playing
                    КН.BackgroundImage = My.Resources.Resources.КН_зелён
                    pauza_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн_пл

                    Показать_позицию_ролика_и_уровни_звука_LL_RR() 'прокрутка бегунка и обновление индикаторов состояния
                    ' The played-part fill on ФормА is drawn only for the active panel and not
                    ' while a show is loading. Its exceptions are swallowed so they cannot break
                    ' the tick.
                    If Not ФормА.Идёт_загрузка_спектакля AndAlso Me Is ФормА.Активная_ЗВ_form Then
                        Try
                            ФормА.Заливка_отыгранной_части()
                        Catch ex As Exception
                        End Try
                    End If

                ' On pause the timer stops and both cover pairs go to full height, so the meters
                ' read empty and stay frozen until the timer restarts.
                Case PlaybackState.Paused
                    КН.BackgroundImage = My.Resources.Resources.КН_зелён
                    pauza_кн.BackgroundImage = My.Resources.Resources.КН_зелён
                    pauza_кн.ForeColor = Color.WhiteSmoke
                    Сост_плеера_тмр.Stop()

                    Zakr_LL.Height = PB.Height
                    Zakr_RR.Height = PB.Height

                    'Для случая наличия на экране в качестве основной формы после занавески ФормА вызов методов для панели Ф2
                    ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                    ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height


                ' On stop the slider goes back to the start, Осталось_lbl shows the clip's full
                ' length, listen mode is turned off, and out_тмр (started by automatic chaining)
                ' is stopped.
                Case PlaybackState.Stopped
                    If Длитть_lbl.Text <> "" Then
                        КН.BackgroundImage = Nothing

                    End If
                    КН.BackgroundImage = Nothing
                    pauza_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн_пл

                    Begunok_Img.Width = 0 ' прокрутка бегунка в начало

                    Осталось_lbl.Text = FF.Длитть_00_00(ППзвук)

                    Zakr_LL.Height = PB.Height
                    Zakr_RR.Height = PB.Height

                    'Для случая наличия на экране в качестве основной формы после занавески ФормА вызов методов для панели Ф2

                    ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                    ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height

                    Режим_прослушки = False
                    Наушники_BIG_PB.Visible = Режим_прослушки
                    Прослушка_кн.BackgroundImage = My.Resources.Resources.Наушники_off

                    ' When Осталось_lbl received "НЕ СУЩ", the message is spread over the three
                    ' time labels to read "файл НЕ СУЩ". The button and the card field turn Tomato
                    ' and the panel gets a red frame. Otherwise both colours are set back to
                    ' neutral.
                    If Осталось_lbl.Text = "НЕ СУЩ" Then
                        Длитть_lbl.Text = "файл"
                        Позиция_lbl.Text = "НЕ "
                        Осталось_lbl.Text = "СУЩ"
                        КН.ForeColor = Color.Tomato ' Меняем цвет кн если вдруг оно ОКАЛЛ
                        Свва_юнита.ПП_звук_тб.BackColor = Color.Tomato

                        ' Пометить ЗВ панель красной рамкой в случае несуществующего файла
                        Пометить_ЗВ_панель_красной_рамкой()

                        Сост_плеера_тмр.Stop()

                        Zakr_LL.Height = PB.Height
                        Zakr_RR.Height = PB.Height

                        'Для случая наличия на экране в качестве основной формы после занавески ФормА вызов методов для панели Ф2
                        ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                        ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height

                        Режим_прослушки = False
                        Наушники_BIG_PB.Visible = Режим_прослушки
                        Прослушка_кн.BackgroundImage = My.Resources.Resources.Наушники_off
                    Else
                        КН.ForeColor = Color.Gainsboro 'Возвращаем его в цвет при запуске при отладке
                        Свва_юнита.ПП_звук_тб.BackColor = Свва_юнита.Цвет_ТБ_нейтр
                    End If
                    out_тмр.Stop()
                    Норма_громк_lbl.ForeColor = Color.Gainsboro
                    out_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн_пл

                    Сост_плеера_тмр.Stop()

                    Zakr_LL.Height = PB.Height
                    Zakr_RR.Height = PB.Height

                    'Для случая наличия на экране в качестве основной формы после занавески ФормА вызов методов для панели Ф2
                    ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                    ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height
                Case Else
                    Begunok_Img.Width = 0
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Updates the time labels, slider and meters from the audio reader and triggers automatic
    ''' chaining. Without a player or reader, it only closes the covers.
    ''' </summary>
    Private Sub Показать_позицию_ролика_и_уровни_звука_LL_RR()

        If IsNothing(NApl) OrElse IsNothing(NApl.audioFile_Reader) Then
            Try
                Zakr_LL.Height = PB.Height
                Zakr_RR.Height = PB.Height
            Catch
            End Try
            Exit Sub
        End If

        ' Position and Length are byte counts of the same stream, so their ratio gives the played
        ' fraction used by the slider and the end check.
        Dim Текущая_позиция_отсчётов_байтов = NApl.audioFile_Reader.Position ' Текущая позиция в отсчетах

        Dim Общее_число_байтов = NApl.audioFile_Reader.Length 'Сумма отсчётов ролика

        Dim Текущая_позиция_времени = NApl.audioFile_Reader.CurrentTime ' Текущая позиция в Timespan
        ' Assigning the Double to a Long rounds to the nearest even number, so 2.5 becomes 2 and
        ' 3.6 becomes 4. Under about half a second, the labels, chaining and slider are skipped,
        ' but the meters still update.
        Dim Текущая_позиция_секунд As Long = Текущая_позиция_времени.TotalSeconds ' Текущая позиция в секундах Long
        If Текущая_позиция_секунд > 0 Then

            Dim Общее_время_секунд As Long = FF.Длитть_0000_в_сек(ППзвук) ' Общая длительность ролика в секундах Long
            Dim Длительность_ролик = FF.Длитть_00_00(ППзвук) ' Общая длительность ролика String

            Длитть_lbl.Text = Длительность_ролик
            Позиция_lbl.Text = Текущая_позиция_времени.Minutes.ToString("D2") & ":" & Текущая_позиция_времени.Seconds.ToString("D2")

            ' Remaining time in minutes and seconds. For example, a total of 185 and a position of
            ' 62 leave 123 seconds, which is 2 minutes and 3 seconds, shown as "02:03".
            Dim Остаток_секунд = CInt(Общее_время_секунд - Текущая_позиция_секунд)
            Dim остаток_минут = Остаток_секунд \ 60
            Dim Секунд_в_минуте = Остаток_секунд - 60 * остаток_минут

            Осталось_lbl.Text = остаток_минут.ToString("D2") & ":" & Секунд_в_минуте.ToString("D2")

            ' The back colour 192,0,0 on Очередь_lbl marks autoplay. Chaining is also skipped in
            ' listen mode.
            If Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0) Then ' АВТОВОСПРОИЗВЕДЕНИЕ

                If Режим_прослушки = False Then

                    ' With the out stop mode on, the next clip starts once the remaining seconds
                    ' fall to the out value or below. For example, with out "5", the tick that
                    ' shows 5 seconds left starts it and runs out_кн_клик and out_тмр.
                    If Способ_останов_out AndAlso Остаток_секунд <= CInt(out) Then
                        ' The flag keeps later ticks in the same window from starting another
                        ' clip. Nothing in this method clears it.
                        If Not След_ролик_запущен_был Then
                            Ищем_след_ролик_и_запускаем_его()
                            out_кн_клик()
                            out_тмр.Start()

                            След_ролик_запущен_был = True ' отметка чтобы на последней секунде в таймер состояния плеера вновь не запускался след ролик
                        End If
                    End If

                End If
            End If

            ' A zero Length makes the integer division throw, and the Try absorbs that, leaving
            ' the slider unchanged. The second assignment is the one that remains, scaled against
            ' КН.Width.
            Try
                Begunok_Img.Width = CInt(Текущая_позиция_отсчётов_байтов * PAD_LL_RR.Width \ Общее_число_байтов) ' Перемещение бегунка
                Begunok_Img.Width = (Текущая_позиция_отсчётов_байтов * КН.Width - 4) \ Общее_число_байтов ' Перемещение бегунка

            Catch
            End Try

            'когда ЗВ-файл доигрался до самого конца — обрабатываем это
            If Текущая_позиция_отсчётов_байтов >= Общее_число_байтов Then

                ЗВ_файл_доигрался_до_конца()


                ' At the end of the stream the end handler runs on every tick that gets here. The
                ' next clip is started only if chaining has not already done so. Both paths exit
                ' before the meter update.
                If След_ролик_запущен_был Then
                    Exit Sub
                Else
                    Ищем_след_ролик_и_запускаем_его()
                    След_ролик_запущен_был = True ' отметка чтобы на последней секунде в таймер состояния плеера вновь не запускался след ролик
                    Exit Sub
                End If

            End If

        End If

        Try
            If NApl Is Nothing Then Exit Sub

            If NApl IsNot Nothing Then

                ' Each peak is squared and smoothed by an exponential moving average with factor
                ' _vuRmsAlpha, and the square root gives an RMS-like level. For example, with
                ' alpha 0.3, a previous value of 0.04 and a peak of 0.5: 0.075 + 0.028 = 0.103,
                ' whose root of about 0.32 shows as 32.
                Dim peakL As Double = NApl.LastPeakLeft
                Dim peakR As Double = NApl.LastPeakRight

                'Получаем величину интегральнго сглаживания
                _emaLeftSq = _vuRmsAlpha * (peakL * peakL) + (1.0 - _vuRmsAlpha) * _emaLeftSq
                _emaRightSq = _vuRmsAlpha * (peakR * peakR) + (1.0 - _vuRmsAlpha) * _emaRightSq

                ' Math.Max keeps Sqrt from ever seeing a negative value and returning NaN.
                Dim uiL = Math.Sqrt(Math.Max(0.0, _emaLeftSq))
                Dim uiR = Math.Sqrt(Math.Max(0.0, _emaRightSq))

                ' Levels are capped at 100, so a peak above 1.0 cannot push the meter past full
                ' scale.
                LL = CInt(Math.Min(100, Math.Round(uiL * 100)))
                RR = CInt(Math.Min(100, Math.Round(uiR * 100)))

            ElseIf Not device Is Nothing Then

                'Нигде не получал вызов этого кода
                LL = Math.Round(device.AudioMeterInformation.PeakValues(0) * 100)
                RR = Math.Round(device.AudioMeterInformation.PeakValues(1) * 100)
            End If


            ' A lower cover shows more of the meter. The level is scaled by 48/79, so LL 79
            ' uncovers 48 pixels and LL 100 uncovers 60 (4800 \ 79).
            Zakr_LL.Height = Ind_LL.Height - (LL * 48 \ 79) ' пиковое значение дБ левого канала, в пикселы заслонки в секунду

            Zakr_RR.Height = Ind_RR.Height - (RR * 48 \ 79) ' пиковое значение дБ правого канала, в пикселы заслонки в секунду

            ' ФормА's covers follow only the active panel, scaled by the waveform height over 79.
            ' Any exception in the meter code is swallowed by the surrounding Try.
            If ФормА.Активная_ЗВ_form Is Me Then
                'Для случая наличия на экране в качестве основной формы после занавески ФормА вызов методов для панели Ф2

                ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height - (LL * ФормА.ЗВ_волна_PB.Height \ 79) ' пиковое значение дБ левого канала, в пикселы заслонки в секунду  
                ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height - (RR * ФормА.ЗВ_волна_PB.Height \ 79) ' пиковое значение дБ правого канала, в пикселы заслонки в секунду
            End If

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' A click on a time label marks Осталось_lbl.Tag, activates the panel through PB_Mouse_клик
    ''' and returns focus to ФормА. A right click on a bound panel (Поле_прив not empty) also offers
    ''' to unbind it.
    ''' </summary>
    Private Sub Хроно_lbls_MouseClick(sender As Object, e As MouseEventArgs) Handles Длитть_lbl.MouseClick, Позиция_lbl.MouseClick, Осталось_lbl.MouseClick
        Осталось_lbl.Tag = "Нажали Осталось"

        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        PB_Mouse_клик(e)

        ФормА.Focuss.Focus()

        Dim sps As DialogResult
        If e.Button = MouseButtons.Right AndAlso Поле_прив <> "" Then

            ' Unbinding is refused outside global edit mode. The hint is placed just below this
            ' panel.
            If ФормА.Ред_можно = False Then
                ФормА.В_Подсказки("В режиме спектакля  (шапка программы зелёная)" & vbCr &
                        "отвязывание ЗВ панелей не допускается." & vbCr &
                        "Для отвязывания ЗВ панели активируйте карандашик в шапке окна программы.", "Lemon")
                ФормА.Подск.Top = Me.Top + Me.Height
                Exit Sub
            End If

            ' A panel bound to a "TXT " field also needs scene editing enabled. StartsWith is not
            ' affected by Option Compare Text, so the prefix must match in case.
            If Привяз.Length > 0 And Поле_прив.StartsWith("TXT ") AndAlso ФормА.Ред_TXT_можно = False Then
                ФормА.В_Подсказки("Отвязывание ЗВ панелей допускается только в режиме редактирования сцены" & vbCr &
                        "Для отвязывания ЗВ панели активируйте карандашик над текстовыми полями.", "Lemon")
                ФормА.Подск.Top = Me.Top + Me.Height
                Exit Sub
            End If

            ' Without a parent form no question is asked, sps keeps its default value rather than
            ' Yes, and nothing is unbound.
            If Not IsNothing(ParentForm) Then
                sps = MsgBox("Отвязать звуковую панель  " + vbCr _
                + vbCr + КН.Text + vbCr _
                + vbCr + "от TXT поля  " + ParentForm.Name + "?", MsgBoxStyle.YesNo, "Запрос на отвязывание звуковой панели от TXT поля")
            End If
            ' The panel count on ФормА is refreshed whatever the answer.
            If sps = DialogResult.Yes Then
                Свва_юнита.Отвязать()
                ФормА.Освободить_память()
            End If
            ФормА.Панелей_lbl.Text = ФормА.Получить_список_всех_ЗВ_form().Count.ToString
        End If
    End Sub

    ''' <summary>
    ''' A single click on PB only hides ФормА's hint panels. A double click opens the card through
    ''' Вызов_карт_ЗВ_панели.
    ''' </summary>
    Public Sub PB_Mouse_Click(sender As Object, e As MouseEventArgs) Handles PB.MouseClick
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
    End Sub

    ''' <summary>
    ''' Makes this panel the only active one and then mirrors it into the card. A stopped player
    ''' gets its parameters applied first. If the sound file exists, its waveform is loaded at full
    ''' view and ФормА's marker timer starts.
    ''' </summary>
    Public Sub PB_Mouse_клик(e As MouseEventArgs)

        ДеАктивировать_остальн_ЗВпанели()

        Активировать_ЗВ_form()

        ' The waveform is cleared for an empty or missing path. The check further down loads it
        ' only when the path exists, so exactly one of the two runs.
        If String.IsNullOrEmpty(ППзвук) OrElse Not IO.File.Exists(ППзвук) Then
            ФормА.ЗВ_волна_PB.Image = Nothing
        End If

        ' Without a waveOut only the card is refreshed, and ФормА's stop button and waveform are
        ' left as they were.
        If NApl.waveOut Is Nothing Then
            Отразить_Свва_юнита()
            Exit Sub
        End If
        If NApl.waveOut.PlaybackState = PlaybackState.Stopped Then
            Присвоение_параметров_плееру()
        End If

        Отразить_Свва_юнита()

        ФормА.Стоп_акт_ролик_кн.BackgroundImage = КН.BackgroundImage

        If Not String.IsNullOrEmpty(ППзвук) And IO.File.Exists(ППзвук) Then

            ФормА.viewLengthFrac = 1 '100% к показу до новой команды сжатия
            ФормА.Load_wave_form(ППзвук)
            ФормА.Обнов_маркеры_тмр.Start()

        End If

        If ФормА.Ред_можно = False Then Exit Sub
    End Sub
    ''' <summary>
    ''' Deletion is guarded twice: global edit mode must be on, and a bound panel also needs scene
    ''' editing. After a Yes the panel is removed and the orange-field flag is cleared. The panel
    ''' count is refreshed whatever the answer.
    ''' </summary>
    Public Sub Удаление_ЗВпанели(Надпись_на_КН As String)
        If ФормА.Ред_можно = False Then
            ФормА.В_Подсказки("В режиме спектакля  (шапка программы зелёная)" & vbCr &
                    "удаление ЗВ панелей не допускается." & vbCr &
                    "Для удаления ЗВ панели активируйте карандашик в шапке окна программы.", "Lemon")
            ФормА.Подск.Top = Me.Top + Me.Height
            Exit Sub
        End If


        If Поле_прив <> "" Then
            If ФормА.Ред_TXT_можно = False Then
                ФормА.В_Подсказки("Редактирование сцены НЕ разрешено (карандашик над сценами неактивен)." & vbCr &
                        "При запрете редактирования сцены удаление привязанных ЗВ панелей не допускается." & vbCr &
                        "Для удаления привязанных ЗВ панелей активируйте карандашик над сценами.", "Lemon")
                ФормА.Подск.Top = Me.Top + Me.Height
                Exit Sub
            End If
        End If

        Dim sps As DialogResult
        ' A blank or all-space caption gives the generic question. Otherwise the caption is shown
        ' on its own line.
        If Trim(Надпись_на_КН) = "" Then
            sps = MsgBox("Удалить звуковую панель?", MsgBoxStyle.YesNo, "Запрос на удаление выделенной ЗВ панели")
        Else
            sps = MsgBox("Удалить звуковую панель" + vbCr + vbCr + Надпись_на_КН + "?", MsgBoxStyle.YesNo, "Запрос на удаление выделенной ЗВ панели")
        End If

        If sps = DialogResult.Yes Then
            Удалить_ЗВ_form()
            ЗВ_форма_на_оранж_поле = False ' Так как происходит очистка поля звуковой панели

            ФормА.Освободить_память()
        End If
        ФормА.Панелей_lbl.Text = ФормА.Получить_список_всех_ЗВ_form().Count.ToString
    End Sub

    'Подгрузка картинки и звука по двойному клику ЗВ панели
    Private Sub Вызов_карт_ЗВ_панели(sender As Object, e As MouseEventArgs) _
                                     Handles PB.MouseDoubleClick,
                                     Длитть_lbl.MouseDoubleClick, Позиция_lbl.MouseDoubleClick, Осталось_lbl.MouseDoubleClick,
                                     ЗВ_устр_lbl.MouseClick

        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        Свва_юнита.Редактируемая_ЗВ_form = Me
        Свва_юнита.Text = "        Карточка ЗВ панели    " & Me.Name

        ФормА.Активная_ЗВ_form = Me

        Свва_юнита.inn_нисп.Text = inn
        Свва_юнита.out_нисп.Text = out

        ' The editable and active panel are set before Отразить_Свва_юнита, because that method
        ' does nothing while Свва_юнита.Редактируемая_ЗВ_form is Nothing.
        If Not Свва_юнита.Visible Then Свва_юнита.Show()
        Свва_юнита.Refresh()

        Отразить_Свва_юнита()

        Свва_юнита.Активность_кнн_ПРИМЕНИТЬ()


        Свва_юнита.BringToFront()

    End Sub

    ''' <summary>
    ''' Copies this panel's settings into the Свва_юнита card, but only when the card has an
    ''' editable panel. Volume and balance are read live from the providers when a reader exists;
    ''' otherwise the stored Громк and Баланс are passed on.
    ''' </summary>
    Public Sub Отразить_Свва_юнита()
        Dim Режим_лок As Boolean = True
        If Not Свва_юнита.Редактируемая_ЗВ_form Is Nothing Then
            Свва_юнита.PB.BackgroundImage = Nothing

            ' The caption comes from the parent's name with "ЗВ " replaced by "КН ", so "ЗВ 12"
            ' becomes "КН 12".
            Dim Надпись_на_КН = Replace(PB.Parent.Name, "ЗВ ", "КН ")
            If Надпись_на_КН = "" Then
                ' An empty name is replaced by one built from the year, the time as hhmmss and the
                ' milliseconds. The form is renamed with the "ЗВ " prefix and the caption with "КН
                ' ".
                Dim KN_name = Now.Year.ToString & " " & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00") & " " & Now.Millisecond.ToString
                Me.Name = "ЗВ " & KN_name
                Надпись_на_КН = "КН " & KN_name
            End If

            If Not IsNothing(NApl.audioFile_Reader) Then

                Громк = (NApl.volumeProvider.Volume * 100).ToString
                Баланс = (NApl.balanceProvider.Balance * 100).ToString
            End If

            Свва_юнита.Способ_запуска_inn = Способ_запуска_inn
            Свва_юнита.Способ_останов_out = Способ_останов_out

            ' Режим_лок is always True here, so False selects the empty image and True selects the
            ' solid one. The same applies to the out image below.
            Select Case Способ_запуска_inn
                Case False
                    Свва_юнита.inn_lbl.Image = My.Resources.Resources.inn_ПУСТ
                Case Режим_лок
                    Свва_юнита.inn_lbl.Image = My.Resources.Resources.inn_СПЛОШ
            End Select

            Select Case Способ_останов_out
                Case False
                    Свва_юнита.out_lbl.Image = My.Resources.Resources.out_ПУСТ
                Case Режим_лок
                    Свва_юнита.out_lbl.Image = My.Resources.Resources.out_СПЛОШ
            End Select

            Свва_юнита.Открыть_Свва_юнита(PB, Надпись_на_КН, Надпись, Поле_прив, Привяз, ППкарт, ППзвук, Громк, Баланс, inn, out, Звустр)

        End If
    End Sub

    ''' <summary>
    ''' Acts on ФормА.Активная_ЗВ_form, not on Me, and does nothing when no panel is active. It
    ''' stops this panel's player, closes and disposes the active panel, drops both references to
    ''' it, resets ФормА's card, sliders and waveform, and disables the file and marker buttons.
    ''' </summary>
    Public Sub Удалить_ЗВ_form() ' Для удаления из памяти объекта пустой формы. Код где происходит его удаление будет отличаться для отвязки и для удаления.
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        If Not ФормА.Активная_ЗВ_form Is Nothing Then

            NApl.StopAudio()

            ' A bound panel's parent is cast to TXT_form so the unbound keyword can be turned
            ' orange. This requires the active panel to sit in a TXT_form.
            If Привяз <> "" Then
                Dim Ключ_слово = Привяз
                Dim аа = CType(ФормА.Активная_ЗВ_form.ParentForm, TXT_form)
                Свва_юнита.Отвязанное_Ключ_слово_оранжевым(аа, Ключ_слово)  'Меняем цвет на оранжевый отвязанного ключевого слова
            End If

            ФормА.Активная_ЗВ_form.Close()
            ФормА.Активная_ЗВ_form.Dispose()
            ФормА.Активная_ЗВ_form = Nothing
            Свва_юнита.Редактируемая_ЗВ_form = Nothing
            ФормА.PB.BackgroundImage = Nothing
            ФормА.Полз_LR_в_положение_по_умолч_50()
            ФормА.Полз_ГР_в_положение_по_умолч_50()
            ФормА.Обнулить_поля_карточки_панели()
            ФормА.Проверить_скрытые_БП_ЗВ_панели()

            ФормА.Очистить_поле_ЗВ_волны()

            ФормА.Удалить_неисп_карт_и_звуки_спектакля_кн.Enabled = False
            ФормА.Открыть_в_аудио_ред_1_кн.Enabled = False
            ФормА.Открыть_в_аудио_ред_2_кн.Enabled = False
            ФормА.Папка_картинок_кн.Enabled = False
            ФормА.Папка_звуков_кн.Enabled = False
            ФормА.Сохр_маркер_кн.Enabled = False
            ФормА.Обнов_маркеры_кн.Enabled = False

            ' DoEvents lets the pending repaints from the reset controls run before control
            ' returns.
            Application.DoEvents()

        End If
    End Sub ' Для удаления из памяти объекта пустой формы. Код где происходит его удаление будет отличаться для отвязки и для удаления.
End Class
