' Drives playback of one sound panel's clip through the shared NApl player. A panel button press
' or the Space key starts, restarts or stops the clip, the pause button toggles pause, and the
' marker methods seek to a fraction of the track before playing. Each start path resolves an
' output device index into Звустр_nn, calls NApl.Play with ППзвук, sets pauza_кн.Tag to "Playing",
' starts Сост_плеера_тмр and highlights the next queued clip. Stop paths clear Begunok_Img, halt
' the state timer and stretch Zakr_LL/Zakr_RR on this panel and on ФормА. The fade helpers step
' NApl.volumeProvider.Volume in about ten increments, with short sleeps on the calling thread.
Option Compare Text

Imports System.IO
Imports NAudio.Wave

Partial Public Class ЗВ_form
    Inherits System.Windows.Forms.Form


    'Объявление глобальных переменных режимов нужное для присвоения ролика к нужному плееру-режиму 

    Public Бел_маркер_fraction As Double  ' дробные значения положений обоих маркеров от 0 до 1 (занимает маркер относительно полной длительности трека
    ''' <summary>
    ''' Holds the entry of ФормА.devices that matches the index chosen for the current start; it
    ''' keeps its old value when no device row matches.
    ''' </summary>
    Private device As Object
    ''' <summary>
    ''' Reset to False by every start path in this class, so each new playback begins with this flag
    ''' cleared.
    ''' </summary>
    Private След_ролик_запущен_был As Boolean
    ''' <summary>
    ''' Passed as the second argument of ФормА.В_Tablo, which picks the message colour from it.
    ''' </summary>
    Private Const Tablo_Flag_Lemon As String = "Lemon" ' цвет сообщения для ФормА.В_Tablo

    ''' <summary>
    ''' Toggles the headphone listening mode: when the player is stopped it enters the mode and
    ''' starts the clip, and when it is playing or paused it only stops a clip that was started in
    ''' this mode.
    ''' </summary>
    Private Sub Прослушка_кн_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Прослушка_кн.Click
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        ' Without an output object no state can be read, so the click does nothing except return
        ' focus.
        If IsNothing(NApl.waveOut) = True Then
            Focuss.Focus()
            Exit Sub
        End If

        ' Listening can only begin from a stopped player, and it needs the headphone device ID
        ' from the settings, because КН_клик routes this button's presses to that device.
        If NApl.waveOut.PlaybackState = PlaybackState.Stopped Then
            If Настр.ID_устрва_прослушки Is Nothing Then
                ФормА.В_Tablo("Предварительная прослушка на наушники невозможна," & vbCr &
                              "т.к. в окне настроек не выбрано устройство прослушки на наушники." & vbCr & vbCr &
                              "Если есть необходимость прослушки звуковых роликов через отдельное звуковое устройство на наушники," & vbCr &
                              "выберите это устройство в настройках программы.", Tablo_Flag_Lemon)

                ' Focus goes back to Focuss on each exit path, so keyboard shortcuts such as Space
                ' keep reaching the form.
                Focuss.Focus()
                Exit Sub
            End If


            Режим_прослушки = True
            Наушники_BIG_PB.Visible = Режим_прослушки
            Прослушка_кн.BackgroundImage = My.Resources.Наушники_onn

            КН_клик(sender, e)

        Else  'если играется какоейта зв дорожка, например
            ' A clip that is already running may only be stopped here when it was started in
            ' listening mode; a normal playback or pause is left alone and only a neutral warning
            ' is shown.
            If Режим_прослушки = True Then

                Быстрый_плавный_СТОП()

                Режим_прослушки = False
                Наушники_BIG_PB.Visible = Режим_прослушки
                Прослушка_кн.BackgroundImage = My.Resources.Наушники_off

            Else
                ФормА.В_Tablo("Во время штатного проигрывания ролика или паузы" & vbCr &
                              "дежурная прослушка через наушники" & vbCr &
                              "и остановка ролика кнопкой дежурной прослушки" & vbCr &
                              "не допускается.", "Нейтр")


            End If


        End If

        ' Focus is returned once more after either branch finishes.
        Focuss.Focus()
    End Sub


    ''' <summary>
    ''' Entry point shared by the panel button, the Space key and the listening button. It activates
    ''' this panel, checks the file, picks the output device from the sender and then starts,
    ''' restarts or stops the clip based on the current PlaybackState.
    ''' </summary>
    Public Sub КН_клик(sender, e)

        'Если нажатие кн ав воспроизведения названия зв роликов - не надо спрашивать документ Ок/Отмена, т.к. во время проигрыша записывать ролики не разрешается

        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        Позиция_lbl.Visible = True                                                                          'показываем Позицию (на время проигрыша ролика ) и Мастер громкость 


        ДеАктивировать_остальн_ЗВпанели()                                                                   'При нажатии на другую ЗВ-панель - деактивировать статус выделения(аквариум) предыдущей активной
        Активировать_ЗВ_form()                                                                              'При нажатии кн. ЗВ панели - Активировать панель обнаккер 

        Присвоение_параметров_плееру()             'і при первом запуске и в режиме прослушки (сразу после присвоения ему значений

        ' An empty path ends the press with the button and its settings textbox painted Tomato,
        ' the panel outlined in red and the state timer stopped, so the clip position display
        ' stays frozen.
        If ППзвук = "" Then
            ФормА.В_Tablo("Кнопке  " & vbCr &
                          "  " & КН.Text & "  " & vbCr &
                          "ЗВ файл не назначен", "Lemon")

            КН.ForeColor = Color.Tomato
            Свва_юнита.ПП_звук_тб.BackColor = Color.Tomato
            Пометить_ЗВ_панель_красной_рамкой()

            Сост_плеера_тмр.Stop()

            ' The two Zakr overlays are stretched to the full height of PB, and the copies on the
            ' main form to ЗВ_волна_PB, which resets the level display when nothing will play.
            Zakr_LL.Height = PB.Height
            Zakr_RR.Height = PB.Height

            ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
            ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height


            ' Focus is returned before the early exit.
            Focuss.Focus()

            ' Playback is never attempted without a path.
            Exit Sub
        End If

        ' A path that is set but points to no file goes to the Else branch, which shows the "файл
        ' НЕ СУЩ" text in the three time labels and marks the panel red.
        If File.Exists(ППзвук) = True Then  ' если зв файл для этой кн присвоен и обнаружен

            КН.ForeColor = Color.Gainsboro
            Свва_юнита.ПП_звук_тб.BackColor = Свва_юнита.Цвет_ТБ_нейтр

        Else
            ' The warning is added only when the board does not already hold the same text, so
            ' repeated presses do not stack duplicate messages.
            If ФормА.Tablo.Text.Contains("ЗВ файл" & vbCr &
                               Path.GetFileName(ППзвук) & vbCr &
                               "в папке" & vbCr &
                               Path.GetDirectoryName(ППзвук) & "\" & vbCr &
                               "НЕ существует.") = False Then

                ФормА.В_Tablo("ЗВ файл" & vbCr &
                          Path.GetFileName(ППзвук) & vbCr &
                          "в папке" & vbCr &
                          Path.GetDirectoryName(ППзвук) & "\" & vbCr &
                          "НЕ существует." & vbCr &
                          "    ", "Lemon")

            End If


            Длитть_lbl.Text = "файл"
            Позиция_lbl.Text = "НЕ "
            Осталось_lbl.Text = "СУЩ"

            КН.ForeColor = Color.Tomato
            Свва_юнита.ПП_звук_тб.BackColor = Color.Tomato
            Пометить_ЗВ_панель_красной_рамкой()

            Сост_плеера_тмр.Stop()

            ' Same overlay reset as in the empty-path case.
            Zakr_LL.Height = PB.Height
            Zakr_RR.Height = PB.Height

            ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
            ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height
            ' Focus is returned before leaving.
            Focuss.Focus()

            ' Nothing after this point runs for a missing file.
            Exit Sub

        End If


        ' All device selection and playback below requires an existing output object.
        If IsNothing(NApl.waveOut) = False Then

            ' The sender's name is read through late binding. The listening button plays to the
            ' headphone device from the settings, while any other sender uses field 9, the tenth
            ' "•"-separated field, of this form's Tag.
            If sender.name = "Прослушка_кн" Then 'ГОРЯЧАЯ Прослушка  ЗВ

                Звустр = Настр.ID_устрва_прослушки

            Else     'штатный запуск
                Звустр = Split(Tag, "•")(9)
            End If


            ' In listening mode the device is located by scanning the settings table for the row
            ' whose ID_II cell equals Звустр. That row's index also indexes ФормА.devices, so both
            ' lists must stay in the same order.
            If Режим_прослушки = True Then  'в режиме прослушки проверяю, чтобы НИ ОДНО устройство НЕ играло
                ' For example, if the ID matches row 2, Звустр_nn becomes 2 and device becomes
                ' ФормА.devices(2). With no match, both keep their previous values.
                For i = 0 To Настр.ЗВ_устрва_табл.Rows.Count - 1
                    If Настр.ЗВ_устрва_табл.Rows(i).Cells("ID_II").Value = Звустр Then
                        Звустр_nn = i
                        ' The index taken from the settings table also selects the device object
                        ' on the main form.
                        device = ФормА.devices(Звустр_nn)

                        ' The first matching row wins.
                        Exit For
                    End If
                Next
            Else
                ' In normal mode, device is read with the Звустр_nn that is current at this
                ' moment, and Назначить_nn_ЗВ_устрва then sets Звустр_nn again from the unit's
                ' device table.
                device = ФормА.devices(Звустр_nn)

                Назначить_nn_ЗВ_устрва()
            End If


            ' The output object is checked again before the player is used.
            If IsNothing(NApl.waveOut) = True Then
                Focuss.Focus()
                Exit Sub
            End If

            ' The queue label's number selects which clip is highlighted as next; non-numeric text
            ' gives 8008.
            Dim ОчередьN As Int16 = Получить_N_очереди()
            ОчередьN = ОчередьN - 1  'т.к. pauza_кн.Tag = "Playing" уже состоялась и очередь сдвинуолась на 1

            ' The Button and Space branches in each case do the same work, so a mouse press and
            ' the Space key act alike. Any other key exits without changes.
            Select Case NApl.waveOut.PlaybackState
                ' From a stopped player the clip starts from the beginning.
                Case PlaybackState.Stopped

                    ' The sender's type name is compared as a string, so only a plain Button
                    ' counts as a click. For any other sender, e is cast to KeyEventArgs.
                    If sender.GetType.Name = "Button" Then

                        ' The reader is rewound before stopping, so the next Play starts at byte
                        ' 0.
                        NApl.audioFile_Reader.Position = 0  'это добавляю после фиксации 
                        NApl.StopAudio()

                        ' The position bar is cleared here because the state timer is stopped and
                        ' would not redraw it.
                        Begunok_Img.Width = 0   ' это добавляю чтобы обновлять визуально Позицию трека с начала т.к. стандартный второй таймер сюда не доходит - т.к. стоит 
                        ' Звустр_nn was set above, so the clip goes to the device chosen for this
                        ' sender.
                        NApl.Play(ППзвук, Звустр_nn)

                        Пометка_зелёным_ролика_который_запустится_следующим(ОчередьN)

                        ' The state timer is started only if it is off, so one that is already
                        ' running is not restarted.
                        If Сост_плеера_тмр.Enabled = False Then Сост_плеера_тмр.Start()

                        КН.BackgroundImage = My.Resources.КН_зелён
                        КН.Update()

                        ' The pause button's Tag records the state that pauza_кн_клик and
                        ' pauza_кн_MouseClick read later.
                        pauza_кн.Tag = "Playing"

                        След_ролик_запущен_был = False

                        'ниже раскрашиваем Зел-полосу - в этом режиме с последующим роликом не срабатывает

                        If sender.name <> "Прослушка_кн" Then

                            ' The previous clip is stopped only for normal starts, so a listening
                            ' start leaves the main output running. The call is skipped when
                            ' ОчередьN equals 8008.
                            If ОчередьN <> 8008 Then Остановка_пред_ролика()

                        End If

                        ФормА.Load_wave_form(ППзвук)
                        ' The waveform of the new file is drawn on the main form before leaving.
                        Exit Sub

                    ElseIf CType(e, KeyEventArgs).KeyData = Keys.Space Then

                        ' The Space key repeats the Button path, without the check on the
                        ' listening sender.
                        NApl.audioFile_Reader.Position = 0  'это добавляю после фиксации 
                        NApl.StopAudio()

                        ' The position bar is cleared, as on a click.
                        Begunok_Img.Width = 0   ' это добавляю чтобы обновлять визуально Позицию трека с начала т.к. стандартный второй таймер сюда не доходит - т.к. стоит 
                        ' The clip starts on the chosen device.
                        NApl.Play(ППзвук, Звустр_nn)

                        Пометка_зелёным_ролика_который_запустится_следующим(ОчередьN)

                        ' The timer is started only if it is off.
                        If Сост_плеера_тмр.Enabled = False Then Сост_плеера_тмр.Start()

                        КН.BackgroundImage = My.Resources.КН_зелён
                        КН.Update()

                        ' The state is recorded for the pause handlers.
                        pauza_кн.Tag = "Playing"

                        След_ролик_запущен_был = False


                        ' Only the 8008 value from Получить_N_очереди skips stopping the previous
                        ' clip here.
                        If ОчередьN <> 8008 Then Остановка_пред_ролика()


                        ФормА.Load_wave_form(ППзвук)
                        ' Exit after the waveform is loaded.
                        Exit Sub

                    Else
                        ' Other keys are ignored in the stopped state.
                        Exit Sub
                    End If

                ' A paused clip is not resumed here; it is stopped, rewound and played from the
                ' start. Resuming is handled by pauza_кн_клик.
                Case PlaybackState.Paused

                    ' Click path for the paused state.
                    If sender.GetType.Name = "Button" Then

                        ' The player is stopped before rewinding, which is the reverse of the
                        ' order used in the stopped case.
                        NApl.StopAudio()
                        ' The position bar is cleared.
                        Begunok_Img.Width = 0  ' это чтобы обновлять визуально Позицию трека с начала
                        ' The reader is set back to byte 0.
                        NApl.audioFile_Reader.Position = 0
                        ' Playback restarts on the current device.
                        NApl.Play(ППзвук, Звустр_nn)

                        Пометка_зелёным_ролика_который_запустится_следующим(ОчередьN)


                        ' The timer is restarted if it is off.
                        If Сост_плеера_тмр.Enabled = False Then Сост_плеера_тмр.Start()

                        ' The state changes from "На паузе" to "Playing".
                        pauza_кн.Tag = "Playing"

                        След_ролик_запущен_был = False

                        ФормА.Load_wave_form(ППзвук)
                        ' The previous clip is not stopped on this path.
                        Exit Sub


                    ElseIf CType(e, KeyEventArgs).KeyData = Keys.Space Then

                        ' The Space key does the same restart from pause.
                        NApl.StopAudio()
                        ' The position bar is cleared.
                        Begunok_Img.Width = 0
                        ' The reader is rewound.
                        NApl.audioFile_Reader.Position = 0
                        ' The clip is played again.
                        NApl.Play(ППзвук, Звустр_nn)

                        Пометка_зелёным_ролика_который_запустится_следующим(ОчередьN)


                        ' The timer is started if needed.
                        If Сост_плеера_тмр.Enabled = False Then Сост_плеера_тмр.Start()

                        ' The state is recorded as playing.
                        pauza_кн.Tag = "Playing"

                        След_ролик_запущен_был = False

                        ФормА.Load_wave_form(ППзвук)
                        ' Exit after the waveform load.
                        Exit Sub

                    Else
                        ' Other keys are ignored while paused.
                        Exit Sub
                    End If


                ' A press during playback stops the clip. The white marker is first set at the
                ' current position, so Play_from_бел_маркер can continue from there.
                Case PlaybackState.Playing

                    ' Click path for the playing state.
                    If sender.GetType.Name = "Button" Then

                        ФормА.Воткнуть_бел_маркер_в_тек_позицию()
                        Быстрый_плавный_СТОП()  'при запуске нового звроля все статические кн-таймеры стопируем

                        ' Both fade timers are stopped, so no fade keeps changing the volume after
                        ' the stop.
                        inn_тмр.Stop()
                        ' The out timer is also stopped by Быстрый_плавный_СТОП; stopping it again
                        ' has no further effect.
                        out_тмр.Stop()


                        Цвет_шрифта_и_pad_кнн_inn_out()

                        КН.BackgroundImage = Nothing
                        КН.Update()

                        ' The position bar is cleared.
                        Begunok_Img.Width = 0

                        ' The Tag becomes "Stopped" without the player being rewound here.
                        pauza_кн.Tag = "Stopped"
                        ' No new playback starts on this path.
                        Exit Sub


                    ElseIf CType(e, KeyEventArgs).KeyData = Keys.Space Then

                        ФормА.Воткнуть_бел_маркер_в_тек_позицию()
                        Быстрый_плавный_СТОП()  'при запуске нового звроля все статические кн-таймеры стопируем

                        ' The same stop sequence runs for the Space key.
                        inn_тмр.Stop()
                        ' The out timer is stopped.
                        out_тмр.Stop()


                        Цвет_шрифта_и_pad_кнн_inn_out()

                        КН.BackgroundImage = Nothing
                        КН.Update()

                        ' The position bar is cleared.
                        Begunok_Img.Width = 0

                        ' The state is recorded as stopped.
                        pauza_кн.Tag = "Stopped"
                        ' Exit without restarting.
                        Exit Sub

                    Else
                        ' Other keys are ignored while playing.
                        Exit Sub
                    End If


            End Select

            NApl.Play(ППзвук, Звустр_nn)

            'ниже раскрашиваем Зел-полосу - в этом режиме с последующим роликом не срабатывает

            Пометка_зелёным_ролика_который_запустится_следующим(ОчередьN)

            КН.BackgroundImage = My.Resources.КН_зелён
            КН.Update()

            pauza_кн.Tag = "Playing"

            If Очередь_lbl.BackColor <> Color.Tomato Then Остановка_пред_ролика()

        End If

    End Sub

    ''' <summary>
    ''' Reads the queue number from Очередь_lbl. For example, "12" gives 12, and "" or "—" gives
    ''' 8008. Numeric text above 32767 raises an overflow exception when it is assigned to Int16.
    ''' </summary>
    Public Function Получить_N_очереди() As Int16
        Dim ОчерN As Int16

        If IsNumeric(Очередь_lbl.Text) Then
            ОчерN = CInt(Очередь_lbl.Text)
        Else
            ОчерN = 8008
        End If

        Return ОчерN
    End Function


    ''' <summary>
    ''' Starts this panel's clip with no user input. It resolves the device from the unit table
    ''' first and, when the file is missing, only outlines the panel in red.
    ''' </summary>
    Public Sub СТАРТ_ролик() 'вызывается при окончании ЗВ ролика через FFCH.waveOut_PlaybackStopped - и при авто-переходах на самописанный след имя в конце
        Назначить_nn_ЗВ_устрва()

        ' File.Exists returns False for an empty or null path, so no separate empty check is
        ' needed.
        Dim СТАРТ_След As Boolean = File.Exists(ППзвук)

        If СТАРТ_След = True Then

            ' The previous output is stopped before Play.
            NApl.StopAudio()
            ' The position bar is cleared.
            Begunok_Img.Width = 0  ' это чтобы обновлять визуально Позицию трека с начала
            ' The clip plays on the device index that Назначить_nn_ЗВ_устрва just set.
            NApl.Play(ППзвук, Звустр_nn)

            ' The timer is started if it is off.
            If Сост_плеера_тмр.Enabled = False Then Сост_плеера_тмр.Start()

            ' The state is recorded for the pause button.
            pauza_кн.Tag = "Playing"

        Else    'ЗВ ролик не найден
            Пометить_ЗВ_панель_красной_рамкой()

        End If
    End Sub
    ''' <summary>
    ''' Seeks to targetPos, a byte offset in the reader, and plays from there. The empty Catch ends
    ''' the method silently at the first failing step, so the steps after it do not run.
    ''' </summary>
    Public Sub Play_I(targetPos As Long)

        ' Any exception is swallowed.
        Try
            ' The position is set before StopAudio and Play are called.
            NApl.audioFile_Reader.Position = targetPos  'это добавляю после фиксации 
            NApl.StopAudio()
            ' The position bar is cleared.
            Begunok_Img.Width = 0   ' это добавляю чтобы обновлять визуально Позицию трека с начала т.к. стандартный второй таймер сюда не доходит - т.к. стоит 
            ' The clip plays on the current device.
            NApl.Play(ППзвук, Звустр_nn)

            ' The timer is started if needed.
            If Сост_плеера_тмр.Enabled = False Then Сост_плеера_тмр.Start()

            ' The state is recorded as playing.
            pauza_кн.Tag = "Playing"

            Нажата_кн_out = False

            ' The next clip in the queue is highlighted after the start.
            Dim ОчередьN As Int16 = Получить_N_очереди()
            ОчередьN = ОчередьN - 1  'т.к. pauza_кн.Tag = "Playing" уже состоялась и очередь сдвинуолась на 1

            Пометка_зелёным_ролика_который_запустится_следующим(ОчередьN)

        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Stops the clip, seeks to the green marker's fraction and plays. The three separate Try
    ''' blocks let a failure in stopping or seeking still allow the play attempt.
    ''' </summary>
    Public Sub Play_from_зел_маркер()

        ' A negative fraction on the main form is raised to 0.
        If ФормА.Зел_маркер_fraction < 0 Then ФормА.Зел_маркер_fraction = 0  'на случай щелчка по паузе до запуска ролика

        ' The file must exist before any stop or seek happens.
        If Not String.IsNullOrEmpty(ППзвук) AndAlso File.Exists(ППзвук) Then

            ' First block: stop and reset the display.
            Try

                ' Playback is halted before the seek.
                NApl.StopAudio()  ' это остановка

                ' The bar is cleared and the timer stopped until playback restarts.
                Begunok_Img.Width = 0
                Сост_плеера_тмр.Stop()

                Нажата_кн_out = False

                ' The Tag shows "Stopped" only briefly, until the third block sets "Playing".
                pauza_кн.Tag = "Stopped"


                ' The overlays are reset on both forms.
                Zakr_LL.Height = PB.Height
                Zakr_RR.Height = PB.Height

                ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height

            Catch
            End Try

            ' Second block: seek.
            Try

                ' The fraction is clamped to 0..1 and multiplied by the length in bytes. For
                ' example, 0.25 × 4,000,000 gives position 1,000,000, and 1.7 is clamped to 1,
                ' which gives the end of the file.
                If NApl.audioFile_Reader.Length > 0 Then
                    ' CLng rounds the product to a whole byte offset.
                    NApl.audioFile_Reader.Position = CLng((Math.Max(0, Math.Min(1, Зел_маркер_fraction))) * NApl.audioFile_Reader.Length)
                Else
                    ' An empty file is kept at position 0.
                    NApl.audioFile_Reader.Position = 0
                End If

            Catch
            End Try

            ' Third block: play and update the state.
            Try

                ' The clip plays on the current device.
                NApl.Play(ППзвук, Звустр_nn)

                ' The state is recorded as playing.
                pauza_кн.Tag = "Playing"

                Сост_плеера_тмр.Start()

                След_ролик_запущен_был = False

                ' The next clip in the queue is highlighted.
                Dim ОчередьN As Int16 = Получить_N_очереди()
                ОчередьN = ОчередьN - 1  'т.к. pauza_кн.Tag = "Playing" уже состоялась и очередь сдвинуолась на 1

                Пометка_зелёным_ролика_который_запустится_следующим(ОчередьN)

            Catch
            End Try

        End If

    End Sub


    ''' <summary>
    ''' Same three-block sequence as Play_from_зел_маркер, but it seeks to the white marker, which
    ''' is set by a press during playback.
    ''' </summary>
    Public Sub Play_from_бел_маркер()

        ' A negative fraction on the main form is raised to 0.
        If ФормА.Бел_маркер_fraction < 0 Then ФормА.Бел_маркер_fraction = 0  'на случай щелчка по паузе до запуска ролика

        ' The file must exist.
        If Not String.IsNullOrEmpty(ППзвук) AndAlso File.Exists(ППзвук) Then

            ' First block: stop and reset.
            Try

                ' Playback is halted.
                NApl.StopAudio()  ' это остановка
                ' The position bar is cleared.
                Begunok_Img.Width = 0
                Сост_плеера_тмр.Stop()

                Нажата_кн_out = False

                ' Temporary state until the play block sets "Playing".
                pauza_кн.Tag = "Stopped"

                ' The overlays are reset on both forms.
                Zakr_LL.Height = PB.Height
                Zakr_RR.Height = PB.Height

                ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height

            Catch
            End Try

            ' Second block: seek.
            Try

                ' Example: a fraction of 0.5 and a length of 2,000,000 bytes give position
                ' 1,000,000.
                If NApl.audioFile_Reader.Length > 0 Then
                    ' Values outside 0..1 are clamped first.
                    NApl.audioFile_Reader.Position = CLng((Math.Max(0, Math.Min(1, Бел_маркер_fraction))) * NApl.audioFile_Reader.Length)
                Else
                    ' An empty file stays at position 0.
                    NApl.audioFile_Reader.Position = 0
                End If

            Catch
            End Try

            ' Third block: play.
            Try

                ' The clip plays from the position just set.
                NApl.Play(ППзвук, Звустр_nn)

                ' The state is recorded as playing.
                pauza_кн.Tag = "Playing"

                Сост_плеера_тмр.Start()

                След_ролик_запущен_был = False

                ' The next clip is highlighted.
                Dim ОчередьN As Int16 = Получить_N_очереди()
                ОчередьN = ОчередьN - 1  'т.к. pauza_кн.Tag = "Playing" уже состоялась и очередь сдвинуолась на 1

                Пометка_зелёным_ролика_который_запустится_следующим(ОчередьN)

            Catch
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Sets Звустр_nn to the row index of the current device. Outside listening mode it first asks
    ''' Свва_юнита to select the row whose ID is Звустр; in listening mode it takes whatever row is
    ''' current.
    ''' </summary>
    Private Sub Назначить_nn_ЗВ_устрва()
        Звустр_nn = 0

        ' The row lookup is skipped in listening mode.
        If Режим_прослушки = False Then
            Свва_юнита.Встать_на_строку_ЗВ_устрва_если_его_ID_нашли(Звустр)
        End If

        Звустр_nn = Свва_юнита.ЗВ_устрва_табл.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Stops playback at once and returns the panel to idle: the fade timer is off, the buttons are
    ''' black, the clip button image is cleared, the time shows 00:00 and the overlays are at full
    ''' height. The reader position is not rewound here.
    ''' </summary>
    Public Sub Быстрый_плавный_СТОП()

        ' The player is stopped first.
        NApl.StopAudio()
        ' The fade-out timer is stopped.
        out_тмр.Stop()

        ' The Tag marks the out timer as off.
        out_кн.Tag = "тмр_ВЫКЛючен"

        Норма_громк_lbl.ForeColor = Color.Gainsboro
        ' The out and pause buttons get the black image.
        out_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
        ' Changing this image also fires pauza_кн_BackgroundImageChanged.
        pauza_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
        КН.BackgroundImage = Nothing

        ' The position bar is cleared.
        Begunok_Img.Width = 0

        Позиция_lbl.Text = "00:00"

        ' FF.Длитть_00_00 is called only when a path is set.
        If ППзвук <> "" Then
            ' Called with the current path.
            FF.Длитть_00_00(ППзвук)
        End If


        ' The waveOut stop and the flag reset are skipped when no output exists.
        If IsNothing(NApl.waveOut) = False Then
            ' The output is stopped directly.
            NApl.waveOut.Stop()
            Нажата_кн_out = False


        End If

        Сост_плеера_тмр.Stop()

        ' The overlays are reset on both forms.
        Zakr_LL.Height = PB.Height
        Zakr_RR.Height = PB.Height

        ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
        ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height

    End Sub

    ''' <summary>
    ''' Same reset as Быстрый_плавный_СТОП, but it also rewinds the reader to 0 and keeps the clip
    ''' button image. It calls waveOut.Stop without a check, so the output must already exist.
    ''' </summary>
    Public Sub Просто_СТОП()
        ' The player is stopped.
        NApl.StopAudio()

        ' The fade-out timer is stopped.
        out_тмр.Stop()

        ' The out timer is marked as off.
        out_кн.Tag = "тмр_ВЫКЛючен"

        Норма_громк_lbl.ForeColor = Color.Gainsboro
        ' The buttons get the black image.
        out_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
        ' This also updates the pause icon through the image-changed handler.
        pauza_кн.BackgroundImage = My.Resources.Кн_чёрн_пл

        ' The position bar is cleared.
        Begunok_Img.Width = 0

        ' The rewind is skipped when no reader is open.
        If Not IsNothing(NApl.audioFile_Reader) Then
            NApl.audioFile_Reader.Position = 0
        End If


        Позиция_lbl.Text = "00:00"

        ' The duration is shown only when a path is set.
        If ППзвук <> "" Then
            ' Called with the current path.
            FF.Длитть_00_00(ППзвук)

        End If

        ' There is no null check on this line.
        NApl.waveOut.Stop()

        Сост_плеера_тмр.Stop()

        Нажата_кн_out = False

        ' The overlays are reset on both forms.
        Zakr_LL.Height = PB.Height
        Zakr_RR.Height = PB.Height

        ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
        ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height

    End Sub


    ''' <summary>
    ''' Fades the volume to 0 in about ten steps and then pauses. Example: volume 0.8 gives 80 and a
    ''' step of 8, so the level drops 72, 64 … 0, with 2 ms sleeps that block the caller for about
    ''' 20 ms.
    ''' </summary>
    Public Sub Быстрый_плавный_ПАУЗА()

        ' The 0..1 volume is scaled to a whole percentage.
        Dim ТекГромкость_Int16 As Int16 = CShort(NApl.volumeProvider.Volume * 100)

        ' Ten steps.
        Dim ИНТ_шага_измен_Byte As Byte = 10

        ' Integer division gives the step size; 80 \ 10 = 8.
        Dim Шаг_измен_Int16 As Byte = ТекГромкость_Int16 \ ИНТ_шага_измен_Byte

        For i = ТекГромкость_Int16 To 0 Step -Шаг_измен_Int16
            ТекГромкость_Int16 = ТекГромкость_Int16 - Шаг_измен_Int16
            ' The level is clamped so the last step never goes negative.
            If ТекГромкость_Int16 <= 0 Then ТекГромкость_Int16 = 0
            ' Converted back to the 0..1 scale.
            NApl.volumeProvider.Volume = ТекГромкость_Int16 / 100

            ' A short pause between steps spreads the fade out in time.
            Threading.Thread.Sleep(2)
        Next
        ' The volume is forced to exactly 0 before pausing.
        NApl.volumeProvider.Volume = 0

        ' The player is paused while silent.
        NApl.PauseAudio()

        NApl.volumeProvider.Volume = ТекГромкость_Int16

    End Sub
    ''' <summary>
    ''' Starts the output at volume 0 and raises it toward Норма_гр in about ten steps. Example:
    ''' Норма_гр 70 gives a step of 7 and levels 7, 14 … 70. The final volume is always set to
    ''' Норма_гр/100, whatever Верхняя_громк is.
    ''' </summary>
    Public Sub Быстрый_плавный_СТАРТ(Верхняя_громк As Int16)

        ' The volume is 0 before Play, so no sound is heard at full level.
        NApl.volumeProvider.Volume = 0
        ' The output resumes from its current position.
        NApl.waveOut.Play()

        Dim ТекГромкость As Int16 = 0

        ' Ten steps.
        Dim ИНТ_шага_измен_Byte As Byte = 10
        ' Integer division; 70 \ 10 = 7.
        Dim Шаг_измен_Int16 As Byte = Норма_гр \ ИНТ_шага_измен_Byte

        For i = 0 To Норма_гр Step Шаг_измен_Int16
            ТекГромкость = ТекГромкость + Шаг_измен_Int16
            ' Once the level reaches Норма_гр it is replaced by Верхняя_громк.
            If ТекГромкость >= Норма_гр Then ТекГромкость = Верхняя_громк
            ' Converted to the 0..1 scale.
            NApl.volumeProvider.Volume = ТекГромкость / 100
            ' A 2 ms pause between steps.
            Threading.Thread.Sleep(2)
        Next
        ' Ends at the normal level.
        NApl.volumeProvider.Volume = Норма_гр / 100

    End Sub

    ''' <summary>
    ''' Fades out, rewinds to byte 0 and fades back in. The same ten-step arithmetic is used in both
    ''' directions, so the clip restarts from the beginning without a hard cut.
    ''' </summary>
    Public Sub Быстрый_плавный_ПЕРЕЗАПУСК(Верхняя_громк As Int16)

        ' Integer percentage of the volume.
        Dim ТекГромкость As Int16

        ' Number of steps.
        Dim ИНТ_шага_измен_Byte As Byte
        ' Step size.
        Dim Шаг_измен_Int16 As Byte

        ТекГромкость = NApl.volumeProvider.Volume * 100

        ИНТ_шага_измен_Byte = 10

        Шаг_измен_Int16 = ТекГромкость \ ИНТ_шага_измен_Byte


        ' Fade-out loop; for example, 60 falls by 6 per step to 0.
        For i = ТекГромкость To 0 Step -Шаг_измен_Int16
            ТекГромкость = ТекГромкость - Шаг_измен_Int16
            ' The level is clamped at 0.
            If ТекГромкость <= 0 Then ТекГромкость = 0
            ' Converted to the 0..1 scale.
            NApl.volumeProvider.Volume = ТекГромкость / 100

            ' A 2 ms pause between steps.
            Threading.Thread.Sleep(2)
        Next
        ' The volume is forced to exactly 0.
        NApl.volumeProvider.Volume = 0

        ' Stop, rewind and play run while the output is silent.
        NApl.StopAudio()
        ' The reader is set back to byte 0.
        NApl.audioFile_Reader.Position = 0
        ' Playback restarts at volume 0.
        NApl.waveOut.Play()

        ТекГромкость = 0
        Шаг_измен_Int16 = Норма_гр \ ИНТ_шага_измен_Byte
        ' The fade-in step is based on Норма_гр, not on the old volume.
        For i = 0 To Норма_гр Step Шаг_измен_Int16
            ТекГромкость = ТекГромкость + Шаг_измен_Int16
            ' Verhnyaya_gromk replaces the level once Норма_гр is reached.
            If ТекГромкость >= Норма_гр Then ТекГромкость = Верхняя_громк
            ' Converted to the 0..1 scale.
            NApl.volumeProvider.Volume = ТекГромкость / 100
            ' A 2 ms pause between steps.
            Threading.Thread.Sleep(2)
        Next

        ' Ends at the normal level.
        NApl.volumeProvider.Volume = Норма_гр / 100
    End Sub

    ''' <summary>
    ''' Toggles pause first, then activates this panel. When the player ends up stopped, player
    ''' parameters are reapplied; the waveform is reloaded unless the click has just paused.
    ''' </summary>
    Private Sub pauza_кн_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pauza_кн.MouseClick
        'Если нажатие кн ав воспроизведения названия зв роликов - не надо спрашивать документ Ок/Отмена, т.к. во время проигрыша записывать ролики не разрешается

        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        ' The toggle runs before panel activation, so the state and Tag checked below already
        ' reflect the click.
        pauza_кн_клик()

        ДеАктивировать_остальн_ЗВпанели()  'При нажатии на другую ЗВ-панель - деактивировать статус выделения(аквариум) предыдущей активной
        Активировать_ЗВ_form()             'При нажатии кн. ЗВ панели - Активировать панель обнаккер 

        ' With no output, only the panel data is redrawn.
        If IsNothing(NApl.waveOut) = True Then
            Отразить_Свва_юнита()

            ' Nothing below runs without an output.
            Exit Sub

        End If

        ' Parameters are reassigned only from the stopped state, so a running or paused clip keeps
        ' its settings.
        If NApl.waveOut.PlaybackState = PlaybackState.Stopped Then Присвоение_параметров_плееру()  'і при первом запуске и в режиме прослушки (сразу после присвоения ему значений

        Отразить_Свва_юнита() 'перерисовка данных на панели 


        ' And evaluates both operands; File.Exists is False for an empty path, so the result is
        ' the same as with AndAlso.
        If Not String.IsNullOrEmpty(ППзвук) And File.Exists(ППзвук) Then

            ' After a click that paused, the Tag is "На паузе" and the waveform is left as it is.
            If pauza_кн.Tag <> "На паузе" Then
                ФормА.Load_wave_form(ППзвук)

            End If
        End If

        ' Focus returns to the form.
        Focuss.Focus()

    End Sub


    ''' <summary>
    ''' Pause or resume only; a stopped player is left unchanged. Pausing stops both fade timers and
    ''' resets the in and out buttons; resuming restores the volume from inn_кн's number.
    ''' </summary>
    Public Sub pauza_кн_клик()
        ' The toggle needs an existing output.
        If IsNothing(NApl.waveOut) = True Then
            Focuss.Focus()

            ' Return when there is no output.
            Exit Sub
        End If

        ' Only the Playing and Paused states act.
        Select Case NApl.waveOut.PlaybackState
            ' Playing: pause and reset the fade controls.
            Case PlaybackState.Playing
                ' The player pauses at its current position.
                NApl.PauseAudio()

                ' Both fade timers stop, so no fade continues while paused.
                inn_тмр.Stop()
                out_тмр.Stop()

                ' The out timer is marked as off.
                out_кн.Tag = "тмр_ВЫКЛючен"

                ' The in button returns to black, and its Tag matches the image.
                inn_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
                ' The Tag is kept in step with the image.
                inn_кн.Tag = "Кн_чёрн"
                ' The out button returns to black.
                out_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
                ' Green marks the pause button as active; the image change also triggers the scene
                ' icon update.
                pauza_кн.BackgroundImage = My.Resources.КН_зелён

                Норма_громк_lbl.ForeColor = Color.Gainsboro
                ' Neutral text colour.
                pauza_кн.ForeColor = Color.Gainsboro

                ' This value is what pauza_кн_MouseClick checks to skip the waveform reload.
                pauza_кн.Tag = "На паузе"

                Сост_плеера_тмр.Stop()

                ' The overlays are reset on both forms.
                Zakr_LL.Height = PB.Height
                Zakr_RR.Height = PB.Height

                ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height
                ' The button is redrawn at once.
                pauza_кн.Refresh()

            ' Paused: resume at the level shown on inn_кн.
            Case PlaybackState.Paused

                ' inn_кн's text is a percentage, so "80" gives 0.8. Text that is not a number
                ' makes CShort throw.
                NApl.SetVolume(CShort(inn_кн.Text) / 100)

                ' The output resumes from the paused position, not from the start.
                NApl.waveOut.Play()

                Сост_плеера_тмр.Start()

                ' Black marks the pause as released.
                pauza_кн.BackgroundImage = My.Resources.Кн_чёрн_пл

                ' The state is recorded as playing.
                pauza_кн.Tag = "Playing"

                ' The button is redrawn at once.
                pauza_кн.Refresh()
        End Select


        ' Focus returns to the form.
        Focuss.Focus()

    End Sub

    ''' <summary>
    ''' Each change of the pause button's image, whether from pause, resume or a stop, runs this
    ''' handler, so the pause icon on the scene buttons follows it.
    ''' </summary>
    Private Sub pauza_кн_BackgroundImageChanged(sender As Object, e As EventArgs) Handles pauza_кн.BackgroundImageChanged
        На_кнн_сцен_значок_паузы()

    End Sub

End Class
