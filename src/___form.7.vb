' Handles activation, status display and volume fades for one sound panel form that sits inside
' the main window's panel or inside a TXT_form. Activation makes this form the main window's
' active sound form, hands its reader to the shared player, and copies its colours onto the main
' window's controls. Пров_сущ_карт_и_звука reads the image and sound paths from the "•"-separated
' Tag and marks the panel red when a file is missing. The fade-in and fade-out buttons each toggle
' a timer whose interval comes from the Tag's fade time and the norm volume. Each tick steps
' NApl's volume until it reaches the norm or zero. With Option Compare Text, every = comparison of
' strings here, including Tag checks, ignores case.
Option Compare Text
Imports NAudio.Wave

Partial Public Class ЗВ_form
    Inherits Form

    ''' <summary>
    ''' Makes this form the active sound form and repaints the main window around it. It resizes the
    ''' main window's waveform shutters, hands NApl's reader to ФормА for playback, selects the
    ''' device row unless in listening mode, and activates a parent TXT_form. It also places the
    ''' active-panel marker and enables the main window's file and marker buttons.
    ''' </summary>
    Public Sub Активировать_ЗВ_form()
        ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
        ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height
        ' The green marker position belongs to one form only, so it is reset to -1 whenever a
        ' different form becomes active.
        If ФормА.Активная_ЗВ_form IsNot Me Then ФормА.Зел_маркер_fraction = -1
        ФормА.Активная_ЗВ_form = Me
        Свва_юнита.Редактируемая_ЗВ_form = Me
        ФормА.audioReaderForPlay = NApl.audioFile_Reader
        ' A sandy-brown frame on all four edges marks the active panel.
        age_TT.BackColor = Color.SandyBrown
        age_RR.BackColor = Color.SandyBrown
        age_BB.BackColor = Color.SandyBrown
        age_LL.BackColor = Color.SandyBrown
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
        Позиция_lbl.ForeColor = Color.Black
        Осталось_lbl.ForeColor = Color.Black
        Длитть_lbl.ForeColor = Color.Black
        Позиция_lbl.BackColor = Color.SandyBrown
        Осталось_lbl.BackColor = Color.SandyBrown
        Длитть_lbl.BackColor = Color.SandyBrown
        ФормА.В_Top_RR_Tablo(Replace(Надпись, vbCrLf, " "), "Actpnl")
        ФормА.PB.BackgroundImage = PB.BackgroundImage
        ФормА.Получить_список_ЗВ_устрв_если_его_нет()
        If Режим_прослушки = False Then
            Свва_юнита.Встать_на_строку_ЗВ_устрва_если_его_ID_нашли(Звустр)
        End If
        Свва_юнита.Text = Me.Name
        ' Any exception from activating the parent text form is discarded, so the rest of the
        ' activation still runs.
        Try
            If ParentForm IsNot Nothing AndAlso ParentForm.GetType.ToString.Contains("TXT_form") Then
                CType(ParentForm, TXT_form).Активировать_TXT_form()
            End If
        Catch
        End Try
        ФормА.Показать_все_доч_формы()
        ' Inside a TXT_form the marker goes next to the scene button, named from the scene label,
        ' e.g. "Сцена 3" becomes "Сцена_3_кннн". Otherwise it goes next to the main refresh
        ' button. If no such scene button exists, the marker is left as it was.
        If TypeOf ParentForm Is TXT_form Then
            Dim name_of_btn As String = Replace(CType(ParentForm, TXT_form).Назв_сцены_lbl.Text, "Сцена ", "Сцена_").ToString
            name_of_btn += "_кннн"
            If ФормА.Controls.Find(name_of_btn, False).Length > 0 Then
                Dim btn As Button = CType(ФормА.Controls.Find(name_of_btn, False)(0), Button)
                ФормА.Метка_акт_ЗВ_панели_PB.Top = btn.Top + btn.Height - ФормА.Метка_акт_ЗВ_панели_PB.Height - 4
                ФормА.Метка_акт_ЗВ_панели_PB.Show()
                ФормА.Метка_акт_ЗВ_панели_PB.BringToFront()
            End If
        Else
            ФормА.Метка_акт_ЗВ_панели_PB.Top = ФормА.Обновить_кнн_Сцен_кн.Top + ФормА.Обновить_кнн_Сцен_кн.Height - ФормА.Метка_акт_ЗВ_панели_PB.Height - 8
            ФормА.Метка_акт_ЗВ_панели_PB.Show()
            ФормА.Метка_акт_ЗВ_панели_PB.BringToFront()
        End If
        ФормА.Удалить_неисп_карт_и_звуки_спектакля_кн.Enabled = True
        ФормА.Открыть_в_аудио_ред_1_кн.Enabled = True
        ФормА.Открыть_в_аудио_ред_2_кн.Enabled = True
        ФормА.Папка_картинок_кн.Enabled = True
        ФормА.Папка_звуков_кн.Enabled = True
        ФормА.Сохр_маркер_кн.Enabled = True
        ФормА.Обнов_маркеры_кн.Enabled = True
        Update()
        BringToFront()
        ' These lines copy this form's button colours and image onto the main window's slider and
        ' stop buttons, but only while this form is still the active one. The image is cloned so
        ' the main button holds its own Bitmap.
        If ФормА.Активная_ЗВ_form Is Me Then ФормА.Полз_ГР_кн.ForeColor = inn_кн.ForeColor
        If ФормА.Активная_ЗВ_form Is Me Then ФормА.Полз_LR_кн.ForeColor = pauza_кн.ForeColor
        If ФормА.Активная_ЗВ_form Is Me Then ФормА.Стоп_акт_ролик_кн.ForeColor = КН.ForeColor
        If ФормА.Активная_ЗВ_form Is Me Then ФормА.Стоп_акт_ролик_кн.BackgroundImage = КН.BackgroundImage
        If ФормА.Активная_ЗВ_form Is Me AndAlso КН.Image IsNot Nothing Then
            ФормА.Стоп_акт_ролик_кн.Image = CType(КН.Image.Clone, Bitmap)
        End If
    End Sub
    ''' <summary>
    ''' A lime-green frame marks the form as part of a group move. This is separate from the
    ''' sandy-brown active frame and the gray inactive frame.
    ''' </summary>
    Public Sub Пометить_ЗВ_форму_зелёной_рамкой_группового_перемещения_ЗВ_форм()
        age_TT.BackColor = Color.LimeGreen
        age_RR.BackColor = Color.LimeGreen
        age_BB.BackColor = Color.LimeGreen
        age_LL.BackColor = Color.LimeGreen
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
        Позиция_lbl.ForeColor = Color.Black
        Осталось_lbl.ForeColor = Color.Black
        Длитть_lbl.ForeColor = Color.Black
        Позиция_lbl.BackColor = Color.ForestGreen
        Осталось_lbl.BackColor = Color.ForestGreen
        Длитть_lbl.BackColor = Color.ForestGreen
    End Sub
    ''' <summary>
    ''' Greys out every sound form in the main panel and those one level down inside each TXT_form,
    ''' this form included, then hides the active-panel marker.
    ''' </summary>
    Public Sub ДеАктивировать_остальн_ЗВпанели()
        For Each ЗВ_фор As ЗВ_form In ФормА.PANELL.Controls.OfType(Of ЗВ_form)
            ЗВ_фор.ДЕактивировать_ЗВ_form()
        Next
        For Each TXT_фор As TXT_form In ФормА.PANELL.Controls.OfType(Of TXT_form)
            For Each ЗВ_фор As ЗВ_form In TXT_фор.PANELL.Controls.OfType(Of ЗВ_form)
                ЗВ_фор.ДЕактивировать_ЗВ_form()
            Next
        Next
        ФормА.Метка_акт_ЗВ_панели_PB.Hide()
    End Sub
    ''' <summary>
    ''' Restores the inactive look: a gray frame, and labels that blend into ЗВ_pnl.
    ''' </summary>
    Public Sub ДЕактивировать_ЗВ_form()
        age_TT.BackColor = Color.Gray
        age_RR.BackColor = Color.Gray
        age_BB.BackColor = Color.Gray
        age_LL.BackColor = Color.Gray
        Позиция_lbl.ForeColor = Color.Gainsboro
        Осталось_lbl.ForeColor = Color.Gainsboro
        Длитть_lbl.ForeColor = Color.Gainsboro
        Позиция_lbl.BackColor = ЗВ_pnl.BackColor
        Осталось_lbl.BackColor = ЗВ_pnl.BackColor
        Длитть_lbl.BackColor = ЗВ_pnl.BackColor
        Update()
    End Sub
    ''' <summary>
    ''' Checks whether the image and sound files named in the Tag exist. Each missing file raises
    ''' the matching counter on ФормА. A missing sound always marks the panel red, while a missing
    ''' image does so only when the red-marking setting is checked.
    ''' </summary>
    Public Sub Пров_сущ_карт_и_звука()
        Dim Картин_файл = "", Зв_файл = ""
        Dim Ячей_DB_Tag As String = "••••••••"
        ' An empty Tag is replaced with eight separators, so the split below still has fields 3
        ' and 4.
        If Tag = Nothing Then
            Tag = "••••••••"
            Ячей_DB_Tag = CStr(Tag)
        Else
            Ячей_DB_Tag = CStr(Tag)
        End If
        ' The Tag is a "•"-separated record: field 3 is the image path and field 4 is the sound
        ' path. Fields 7 and 8 are read elsewhere as fade times in seconds.
        If Ячей_DB_Tag.Contains("•") = True Then
            Картин_файл = Split(Ячей_DB_Tag, "•")(3)
            Зв_файл = Split(Ячей_DB_Tag, "•")(4)
        End If
        If IO.File.Exists(Картин_файл) = True Then
            Свва_юнита.ПП_карт_тб.BackColor = Свва_юнита.Цвет_ТБ_нейтр
        Else
            ' The picture is cleared whatever the setting, so a missing image never leaves a stale
            ' one shown.
            PB.Image = Nothing
            If Настр.Красным_помечать_тчк.Checked = True Then
                PB.BackColor = Color.Tomato
                КН.ForeColor = Color.Tomato
                Свва_юнита.ПП_карт_тб.BackColor = Color.Tomato
                Пометить_ЗВ_панель_красной_рамкой()
                BringToFront()
                Сост_плеера_тмр.Stop()
                ' Closing both shutters to full picture height hides any level display left from
                ' playback.
                Zakr_LL.Height = PB.Height
                Zakr_RR.Height = PB.Height
                ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height
                If ParentForm.GetType.ToString.Contains("TXT_form") Then
                    CType(ParentForm, TXT_form).Пометить_TXT_панель_красной_рамкой()
                End If
            End If
            ФормА.Несущ_карт += 1US
        End If
        ' When the sound exists, its duration goes into the remaining-time label and the other two
        ' labels are blanked.
        If IO.File.Exists(Зв_файл) = True Then
            Свва_юнита.ПП_звук_тб.BackColor = Свва_юнита.Цвет_ТБ_нейтр
            Длитть_lbl.Text = ""
            Позиция_lbl.Text = " "
            Осталось_lbl.Text = FF.Длитть_00_00(Зв_файл)
        Else
            КН.ForeColor = Color.Tomato
            Свва_юнита.ПП_звук_тб.BackColor = Color.Tomato
            Длитть_lbl.Text = "файл"
            Позиция_lbl.Text = "НЕ "
            Осталось_lbl.Text = "СУЩ"
            Пометить_ЗВ_панель_красной_рамкой()
            BringToFront()
            Сост_плеера_тмр.Stop()
            Zakr_LL.Height = PB.Height
            Zakr_RR.Height = PB.Height
            ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
            ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height
            If ParentForm.GetType.ToString.Contains("TXT_form") Then
                CType(ParentForm, TXT_form).Пометить_TXT_панель_красной_рамкой()
            End If
            ФормА.Несущ_звук += 1US
        End If
        ' The three labels are read together as one word, so an error text in the remaining-time
        ' label is split as "О", "ШИБ ", "КА" across them. A missing file is shown the same way as
        ' "файл", "НЕ ", "СУЩ".
        If Осталось_lbl.Text = "ОШИБКА" Then
            КН.ForeColor = Color.Tomato
            Свва_юнита.ПП_звук_тб.BackColor = Color.Tomato
            Длитть_lbl.Text = "О"
            Позиция_lbl.Text = "ШИБ "
            Осталось_lbl.Text = "КА"
            Пометить_ЗВ_панель_красной_рамкой()
            BringToFront()
            If ParentForm.GetType.ToString.Contains("TXT_form") Then
                CType(ParentForm, TXT_form).Пометить_TXT_панель_красной_рамкой()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Activating this window asks the main form to deactivate the sound panels. Losing activation
    ''' below greys this form out directly.
    ''' </summary>
    Private Sub ЗВ_form_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ФормА.ДеАктивировать_ЗВпанели()
    End Sub
    Private Sub ЗВ_form_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ДЕактивировать_ЗВ_form()
    End Sub
    ''' <summary>
    ''' Closes any open tooltips first. Without a player it only returns focus.
    ''' </summary>
    Private Sub inn_кн_Click(sender As Object, e As EventArgs) Handles inn_кн.Click
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        If NApl.waveOut Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If
        PB_Mouse_клик(Nothing) ' Click приходит и без координат мыши (клавиатура, Mono), а e здесь не нужен
        inn_кн_клик()
        Update()
        ФормА.Tablo.BringToFront()
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Toggles the fade-in. It first cancels any fade-out and resets the out button, so the two
    ''' fades never run together. When the timer turns on, it sets a starting volume, works out the
    ''' tick interval, and starts playback if needed.
    ''' </summary>
    Public Sub inn_кн_клик()
        If NApl.waveOut Is Nothing = True Then Exit Sub
        out_тмр.Stop()
        out_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
        out_кн.Tag = "Кн_чёрн"
        Позиция_lbl.Visible = True
        inn_тмр.Enabled = Not inn_тмр.Enabled
        If inn_тмр.Enabled = True Then
            inn_кн.BackgroundImage = My.Resources.КН_зелён
            inn_кн.Tag = "КН_зелён"
            inn_кн.ForeColor = Color.WhiteSmoke
            След_ролик_запущен_был = False
            Назначить_nn_ЗВ_устрва()
            ' A stopped or unknown player starts at 8% of the norm, e.g. norm 50 gives 50 × 0.08 /
            ' 100 = 0.04. A playing or paused player keeps its current volume.
            Select Case NApl.waveOut.PlaybackState
                Case Is = PlaybackState.Playing
                    NApl.volumeProvider.Volume = NApl.volumeProvider.Volume
                Case Is = PlaybackState.Paused
                    NApl.volumeProvider.Volume = NApl.volumeProvider.Volume
                Case Is = PlaybackState.Stopped
                    NApl.volumeProvider.Volume = Норма_гр * 0.08 / 100
                Case Else
                    NApl.volumeProvider.Volume = Норма_гр * 0.08 / 100
            End Select
            ' Tag field 7 is the fade-in time in seconds, turned into milliseconds here.
            Dim Longgg As Integer = CInt(Split(Tag, "•")(7)) * 1000
            Шаг = 0.01F
            Норма_гр = Норма_громк_lbl.Text
            ' Interval = fade ms × step / target level. For example, 5 s and norm 50 give 5000 ×
            ' 0.01 / 0.5 = 100 ms. A norm of 0 uses 0.01 as the divisor instead of dividing by
            ' zero. A fade time of 0 skips the fade, sets the norm volume at once, and shows the
            ' button as off.
            If Норма_гр < 10 Then
                If Longgg > 0 Then
                    If Норма_гр = 0US Then
                        inn_тмр.Interval = CInt(Longgg * Шаг / 0.01)
                    Else
                        inn_тмр.Interval = CInt(Longgg * Шаг / (Норма_гр / 100))
                    End If
                Else
                    inn_тмр.Stop()
                    NApl.volumeProvider.Volume = Норма_гр / 100
                    inn_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
                    inn_кн.Tag = "Кн_чёрн"
                End If
            Else
                If Longgg > 0 Then
                    inn_тмр.Interval = CInt(Longgg * Шаг / (Норма_гр / 100))
                Else
                    inn_тмр.Stop()
                    NApl.volumeProvider.Volume = Норма_гр / 100
                    inn_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
                    inn_кн.Tag = "Кн_чёрн"
                End If
            End If
            ' Only a stopped or paused player is started. Starting also fades out the previous
            ' queued clip and marks in green the one that will start next.
            If NApl.waveOut.PlaybackState = PlaybackState.Stopped Or NApl.waveOut.PlaybackState = PlaybackState.Paused Then
                NApl.Play(ППзвук, Звустр_nn)
                Dim N_очереди As Short = CShort(Получить_N_очереди() - 1)
                If N_очереди <> "8008" Then
                    Остановка_пред_ролика()
                    Пометка_зелёным_ролика_который_запустится_следующим(N_очереди)
                End If
            End If
            ' The player-state timer is started only if it is not already running.
            If Not Сост_плеера_тмр.Enabled = True Then
                Сост_плеера_тмр.Start()
            End If
        Else
            ' The timer has just been switched off, so the fade-in stops where it is and the
            ' button colours are refreshed.
            out_кн.Tag = "тмр_ВЫКЛючен"
            Цвет_шрифта_и_pad_кнн_inn_out()
        End If
    End Sub
    ''' <summary>
    ''' When the button is tagged red, the hover shows a warning that the clip's norm volume is too
    ''' low. The warning is placed left of the form, or against the panel's right edge if it would
    ''' not fit, e.g. Left 150 with a 300-wide Tablo gives -150, so it goes right.
    ''' </summary>
    Private Sub inn_кн_MouseHover(sender As Object, e As EventArgs) Handles inn_кн.MouseHover
        If inn_кн.Tag = "Кн_красн" Then
            Норма_гр = Норма_громк_lbl.Text
            ФормА.В_Tablo("Ролик" & vbCr & Chr(34) & КН.Text & Chr(34) & vbCr & "зв" & "учать не будет" & vbCr & "или будет звучать слишком тихо," & vbCr & "т.к. его штатная громкость слишком мала" & ":" &
                          " =  " & Норма_гр.ToString & "." & vbCr & "Можно плавно добавить громкость вручную" & vbCr & "об" & "щим движком громкости.", "Lemon")
            If (Left - ФормА.Tablo.Width) < 1 Then
                ФормА.Tablo.Left = ФормА.PANELL.Width - ФормА.Tablo.Width
            Else
                ФормА.Tablo.Left = Left - ФормА.Tablo.Width
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only closes the tooltip if it is still showing this warning, so other messages are left
    ''' alone.
    ''' </summary>
    Private Sub inn_кн_MouseLeave(sender As Object, e As EventArgs) Handles inn_кн.MouseLeave
        If inn_кн.Tag = "Кн_красн" AndAlso ФормА.Tablo.Text.Contains("или будет звучать слишком тихо") Then
            ФормА.HideTABLOs_Tablo()
        End If
    End Sub
    ''' <summary>
    ''' Setting Нажата_кн_out before the call makes out_кн_клик use the Tag's own fade-out time
    ''' rather than the quick queue fade.
    ''' </summary>
    Private Sub out_кн_Click(sender As Object, e As EventArgs) Handles out_кн.Click
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        If NApl.waveOut Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If
        Нажата_кн_out = True
        out_кн_клик()
        Update()
        PB_Mouse_клик(Nothing)
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Toggles the fade-out, but only while playing; otherwise the out timer is stopped. The tick
    ''' interval is worked out from the current volume and the chosen fade length.
    ''' </summary>
    Public Sub out_кн_клик()
        If NApl.waveOut Is Nothing = True Then Exit Sub
        inn_тмр.Stop()
        If NApl.waveOut.PlaybackState <> PlaybackState.Playing Then
            out_тмр.Stop()
            Focuss.Focus()
            Exit Sub
        End If
        out_тмр.Enabled = Not out_тмр.Enabled
        If out_тмр.Enabled = True Then
            out_кн.BackgroundImage = My.Resources.КН_зелён
            out_кн.Tag = "КН_зелён"
            out_кн.ForeColor = Color.WhiteSmoke
            out_кн.Tag = "тмр_ВКЛючен"
        End If
        Шаг = 0.01F
        If NApl.volumeProvider.Volume <> 0 Then
            Dim longggOut As Integer
            ' A manual press uses Tag field 8 in seconds. An automatic stop of a queue clip with a
            ' dark-red label uses a 2 s fade with step 0.1. For example, volume 0.5 gives 2000 ×
            ' 0.1 / 0.5 = 400 ms.
            If Нажата_кн_out = True Then
                longggOut = CInt(Split(Tag, "•")(8)) * 1000
            Else
                If Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0) Then
                    Шаг = 0.1F
                    longggOut = 2000
                Else
                    longggOut = CInt(Split(Tag, "•")(8)) * 1000
                End If
            End If
            ' The volume is clamped to 1 so the interval is worked out from a level no higher than
            ' full.
            If NApl.volumeProvider.Volume > 1 Then
                NApl.volumeProvider.Volume = 1
            End If
            Dim p As Integer
            ' If the interval calculation throws, the volume is reset to the norm and the interval
            ' is recomputed from that level.
            Try

                p = CInt(longggOut * Шаг / NApl.volumeProvider.Volume)

            Catch ex As Exception

                NApl.volumeProvider.Volume = Норма_гр / 100
            End Try
            p = CInt(longggOut * Шаг / NApl.volumeProvider.Volume)
            ' A Windows Forms timer interval must be at least 1, so a result of 0 or less becomes
            ' 1 ms.
            If p > 0 Then
                out_тмр.Interval = p
            Else
                out_тмр.Interval = 1
            End If
            Цвет_шрифта_и_pad_кнн_inn_out()
            Нажата_кн_out = False
        End If
    End Sub

    ''' <summary>
    ''' Finds the sibling clip whose queue number is one less than this clip's and fades it out. The
    ''' sibling must be marked dark red and be playing. It searches the parent TXT_form's panel or
    ''' the main panel, handles only the first match, and leaves a clip alone if it is already
    ''' fading out.
    ''' </summary>
    Private Sub Остановка_пред_ролика()

        ' Остановка_пред_ролика
        Dim N_очереди As Short = Получить_N_очереди()

        ' A queue number of 8008 skips the search entirely.
        If N_очереди <> 8008 Then
            If ParentForm.GetType.ToString.Contains("TXT_form") Then
                Dim ПАРЕНТ_форм As TXT_form = CType(ParentForm, TXT_form)
                For Each ЗВ_фор As ЗВ_form In ПАРЕНТ_форм.PANELL.Controls.OfType(Of ЗВ_form)
                    If ЗВ_фор.Очередь_lbl.Text = (N_очереди - 1).ToString AndAlso
                       Not IsNothing(ЗВ_фор.NApl.waveOut) AndAlso
                       ЗВ_фор.Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0) AndAlso
                       ЗВ_фор.NApl.waveOut.PlaybackState = PlaybackState.Playing Then

                        If ЗВ_фор.out_тмр.Enabled Then
                            Exit For
                        Else
                            ЗВ_фор.out_кн_клик()
                            ЗВ_фор.КН.Tag = "КН_Автоостановлен"
                        End If
                        Exit For
                    End If
                Next
            End If
            If ParentForm.GetType.ToString.Contains("ФормА") Then
                For Each ЗВ_фор As ЗВ_form In ФормА.PANELL.Controls.OfType(Of ЗВ_form)
                    If ЗВ_фор.Очередь_lbl.Text = (N_очереди - 1).ToString AndAlso
                                      Not IsNothing(ЗВ_фор.NApl.waveOut) AndAlso
                                      ЗВ_фор.Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0) AndAlso
                                      ЗВ_фор.NApl.waveOut.PlaybackState = PlaybackState.Playing Then

                        If ЗВ_фор.out_тмр.Enabled Then
                            Exit For
                        Else
                            ЗВ_фор.out_кн_клик()
                            ЗВ_фор.КН.Tag = "КН_Автоостановлен"
                        End If
                        Exit For
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Cancels both fades at once and resets both buttons and the norm labels to their idle look.
    ''' </summary>
    Public Sub Остановить_плавное_увВ_и_Умм_громкости()
        inn_тмр.Stop()
        out_тмр.Stop()
        out_кн.Tag = "тмр_ВЫКЛючен"
        inn_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
        inn_кн.Tag = "Кн_чёрн"
        out_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
        Норма_громк_lbl.ForeColor = Color.Gainsboro
        Норма_баланс_lbl.ForeColor = Color.Gainsboro
        Цвет_шрифта_pauza_кн_красн_или_белый()
    End Sub
    Private Sub inn_тмр_Tick(sender As Object, e As EventArgs) Handles inn_тмр.Tick
        inn_тмр_тик()
    End Sub
    ''' <summary>
    ''' Raises the volume one step per tick and blinks the norm label orange. At or above norm/100
    ''' it clamps the volume to the norm and stops the timer.
    ''' </summary>
    Public Sub inn_тмр_тик()

        NApl.Volume_Up(Шаг)
        If Норма_громк_lbl.ForeColor = Color.FromArgb(255, 146, 0) Then
            Норма_громк_lbl.ForeColor = Color.Gainsboro
        Else
            Норма_громк_lbl.ForeColor = Color.FromArgb(255, 146, 0)
        End If
        If NApl.volumeProvider.Volume >= Норма_гр / 100 Then
            NApl.volumeProvider.Volume = Норма_гр / 100
            Норма_громк_lbl.ForeColor = Color.Gainsboro
            inn_тмр.Stop()
            Цвет_шрифта_и_pad_кнн_inn_out()
        End If
    End Sub
    Private Sub out_тмр_Tick(sender As Object, e As EventArgs) Handles out_тмр.Tick
        out_тмр_тик()
    End Sub
    ''' <summary>
    ''' Lowers the volume one step per tick and blinks the norm label green. At zero it stops
    ''' playback and rewinds to the start. It then resets the position and remaining-time labels and
    ''' the level peaks, and restores volume and balance from the norm labels, e.g. "80" becomes
    ''' 0.8, so the next start plays at the norm.
    ''' </summary>
    Public Sub out_тмр_тик()
        ' Without a reader there is nothing to fade, so the timer stops and the shutters close.
        If IsNothing(NApl.audioFile_Reader) Then
            out_тмр.Stop()
            Zakr_LL.Height = PB.Height
            Zakr_RR.Height = PB.Height
            Exit Sub
        End If
        NApl.Volume_Dn(Шаг)
        If Норма_громк_lbl.ForeColor = Color.LimeGreen Then
            Норма_громк_lbl.ForeColor = Color.Gainsboro
        Else
            Норма_громк_lbl.ForeColor = Color.LimeGreen
        End If
        If NApl.volumeProvider.Volume <= 0 Then
            NApl.volumeProvider.Volume = 0
            NApl.StopAudio()
            out_тмр.Stop()
            Нажата_кн_out = False
            out_кн.Tag = "тмр_ВЫКЛючен"
            Норма_громк_lbl.ForeColor = Color.Gainsboro
            out_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
            pauza_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
            КН.BackgroundImage = Nothing
            Begunok_Img.Width = 0
            NApl.audioFile_Reader.Position = 0
            Позиция_lbl.Text = "00:00"
            If ППзвук <> "" Then
                Dim p As String = FF.Длитть_00_00(ППзвук)
                If p <> "" Then
                    Осталось_lbl.Text = p
                End If
            End If
            NApl.waveOut.Stop()
            Нажата_кн_out = False
            Zakr_LL.Height = PB.Height
            Zakr_RR.Height = PB.Height
            NApl.LastPeakLeft = 0
            NApl.LastPeakRight = 0
            Громк = Норма_гр.ToString
            Баланс = Норма_баланс_lbl.Text
            inn_кн.Text = Громк
            out_кн.Text = Громк
            pauza_кн.Text = Баланс
            NApl.volumeProvider.Volume = CShort(Громк) / 100
            NApl.balanceProvider.Balance = CShort(Баланс) / 100
            Zakr_LL.Height = PB.Height
            Zakr_RR.Height = PB.Height

        End If
    End Sub

    ''' <summary>
    ''' Stops the output directly and clears the manual fade-out flag, so a later automatic fade
    ''' uses the short queue timing.
    ''' </summary>
    Public Sub waveOut_stop()
        NApl.waveOut.Stop()
        Нажата_кн_out = False
    End Sub

End Class
