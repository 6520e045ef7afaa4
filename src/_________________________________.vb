' Edits the settings of one sound panel (ЗВ_form) held in Редактируемая_ЗВ_form: caption, binding
' text, key word, picture and sound paths, volume, balance, inn_нисп/out_нисп values, output
' device and start/stop modes. ПРИМЕНИТЬ packs these into a "•"-separated string and writes it to
' the Tag of both the edited panel and ФормА.Активная_ЗВ_form. It then has the panel re-read the
' Tag, re-activate and redraw. The device grid here, ФормА's device grid and Настр's device grid
' are all indexed with the same row number, so they are expected to list devices in the same
' order. Отвязать clears the binding fields and puts the panel back into ФормА.PANELL. Option
' Compare Text makes every string = and <> in this file case-insensitive.
Option Compare Text

Partial Public Class Свва_юнита
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selects the device row for the edited panel and fills the ID, number and name labels from
    ''' it. It does nothing when Редактируемая_ЗВ_form is Nothing. If Настр's "always use this
    ''' device" box is checked, Настр's current row index is used directly. Otherwise ФормА's grid
    ''' is searched for the row whose ID_II equals Звустр. If nothing is found and the grid has
    ''' rows, row 0 is shown as "По умолчанию" in PaleGoldenrod, and Звустр_nn is left unchanged.
    ''' </summary>
    Public Sub Встать_на_строку_ЗВ_устрва_если_его_ID_нашли(Звустр As String)
        ФормА.ЗВ_устрва_табл.ClearSelection()
        ЗВ_устрва_табл.ClearSelection()
        Dim нашлось As Boolean
        If Редактируемая_ЗВ_form IsNot Nothing Then
            If Настр.Всегда_использовать_это_ЗВ_устрво_V.Checked Then
                ' Настр's row number is reused in both other grids; for example, current row 2 in
                ' Настр selects row 2 here and in ФормА.
                Dim НН_устр = Настр.ЗВ_устрва_табл.CurrentRow.Index
                ФормА.ЗВ_устрва_табл.CurrentCell = ФормА.ЗВ_устрва_табл("Полн_назв_II", НН_устр)
                Me.ЗВ_устрва_табл.CurrentCell = Me.ЗВ_устрва_табл("Полн_назв_II", НН_устр)
                Me.ЗВ_устрва_табл("Полн_назв_II", НН_устр).Selected = True
                CType(Редактируемая_ЗВ_form, ЗВ_form).Звустр_nn = НН_устр
                idid_ЗВ_устрва_lbl.Text = "ID:"
                nnnn_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("nn_II", НН_устр).Value
                ID_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("ID_II", НН_устр).Value
                назв_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("Полн_назв_II", НН_устр).Value
                назв_ЗВ_устрва_lbl.ForeColor = Color.DeepSkyBlue
                нашлось = True
            Else
                For I = 0 To ФормА.ЗВ_устрва_табл.Rows.Count - 1
                    ' Compared as text without regard to case, so an ID "ABC1" matches a cell
                    ' "abc1".
                    If ФормА.ЗВ_устрва_табл("ID_II", I).Value = Звустр Then ' А находим ство, которую запустила ЗВ форма
                        ФормА.ЗВ_устрва_табл.CurrentCell = ФормА.ЗВ_устрва_табл("Полн_назв_II", I)
                        ' А устонавливаем табло-цепочку
                        Me.ЗВ_устрва_табл.CurrentCell = Me.ЗВ_устрва_табл("Полн_назв_II", I)
                        ' А устонавливаем табло-цепочку
                        Me.ЗВ_устрва_табл("Полн_назв_II", I).Selected = True
                        ' Ставим имя ЗВ устройства и номер на строку и ЗВ форме
                        CType(Редактируемая_ЗВ_form, ЗВ_form).Звустр_nn = I
                        ' Пишем подробности на этой форме
                        idid_ЗВ_устрва_lbl.Text = "ID:"
                        nnnn_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("nn_II", I).Value
                        ID_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("ID_II", I).Value
                        назв_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("Полн_назв_II", I).Value
                        назв_ЗВ_устрва_lbl.ForeColor = Color.DeepSkyBlue
                        нашлось = True
                        ' The first matching row wins if the same ID appears more than once.
                        Exit For
                    End If
                Next
            End If

            ' With an empty grid and no match, the labels keep whatever they showed before.
            If Not нашлось AndAlso ЗВ_устрва_табл.Rows.Count > 0 Then
                ЗВ_устрва_табл.CurrentCell = ЗВ_устрва_табл("Полн_назв_II", 0)
                idid_ЗВ_устрва_lbl.Text = "ID:"
                nnnn_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("nn_II", 0).Value
                ID_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("ID_II", 0).Value
                назв_ЗВ_устрва_lbl.Text = "По умолчанию"
                назв_ЗВ_устрва_lbl.ForeColor = Color.PaleGoldenrod
                ' The panel's own device label also turns PaleGoldenrod, marking that the default
                ' device is in use.
                CType(Редактируемая_ЗВ_form, ЗВ_form).ЗВ_устр_lbl.ForeColor = Color.PaleGoldenrod
            End If
        End If
    End Sub


    ''' <summary>
    ''' Applies the changes, then moves the caret of both caption boxes back to the start, so the
    ''' beginning of a long caption is what stays visible.
    ''' </summary>
    Private Sub ПРИМЕНИТЬ_кн_Click(sender As Object, e As EventArgs) Handles ПРИМЕНИТЬ_кн.Click
        ПРИМЕНИТЬ()
        Надпись_тб.SelectionStart = 0
        Надпись_тб.SelectionLength = 0
        Надпись_тб.ScrollToCaret()

        Дублир_текста_кн_тб.SelectionStart = 0
        Дублир_текста_кн_тб.SelectionLength = 0
        Дублир_текста_кн_тб.ScrollToCaret()
        Focuss.Focus()
    End Sub

    Private Sub ПРИМЕНИТЬ_и_закрыть_кн_Click(sender As Object, e As EventArgs) Handles ПРИМЕНИТЬ_и_закрыть_кн.Click
        ПРИМЕНИТЬ()
        Focuss.Focus()
        ' Hide keeps this form instance and its field values for the next Show.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Writes the edited settings into the panel. All checks run before any state changes, so an
    ''' early exit leaves both the panel and its Tag as they were. After that the order matters: Tag
    ''' is set before Применить_Tag reads it, and other panels are deactivated before this one is
    ''' activated and its player is given the new parameters.
    ''' </summary>
    Public Sub ПРИМЕНИТЬ()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        ' "•" separates the Tag fields, so a caption containing it would shift every later field;
        ' for example, "A•B" would push the key word into the binding field's slot.
        If Надпись_тб.Text.Contains("•") Then ' Проверка на недопустимность символа "•"
            Dim buf_ss = ""
            Try
                ' Field 0 of the active panel's Tag is its current caption, used only in the
                ' message; any failure leaves buf_ss empty.
                buf_ss = Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(0)
            Catch
            End Try
            ФормА.В_Tablo("Значок ""•"" в названии/тексте кнопки недопустим." & vbCr & vbCr & "Кнопка  """ & buf_ss & """" & vbCr & "в название  """ & Надпись_тб.Text & """" & vbCr &
            "переименована не будет.", "Lemon")
            Exit Sub
        End If
        ' The code below casts and writes both panel references, so it needs both of them to be
        ' set.
        If Редактируемая_ЗВ_form Is Nothing Then
            ФормА.В_Tablo("Активная ЗВ панель не назначена." & vbCr & "Возможно, она была удалена." & vbCr & "Применение свойств ЗВ панели невозможно.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If
        If ФормА.Активная_ЗВ_form Is Nothing Then ' Доп проверка т.к. была большая беда
            ФормА.В_Tablo("Активная ЗВ панель не назначена." & vbCr & "Возможно, она была удалена." & vbCr & "Применение свойств ЗВ панели невозможно.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If
        '----
        Dim ft11 As String
        Dim bab1 As Button
        ' "Какое ЗВ устройство"
        Dim ft4 As String = ЗВ_устрва_табл("Кртк_назв_II", ЗВ_устрва_табл.CurrentRow.Index).Value
        ft4 = ft4.Substring(0, 5)
        ft4 = Trim(ft4)
        CType(Редактируемая_ЗВ_form, ЗВ_form).ЗВ_устр_lbl.Text = ft4
        CType(Редактируемая_ЗВ_form, ЗВ_form).ЗВ_устр_lbl.ForeColor = Color.DeepSkyBlue
        назв_ЗВ_устрва_lbl.ForeColor = Color.DeepSkyBlue
        Dim ft5 = CType(Редактируемая_ЗВ_form, ЗВ_form).Звустр
        ' The device is reassigned only when the selected ID differs from the panel's stored one.
        ' Playback is then restarted on the new device only if it was Playing; a paused or stopped
        ' player is left alone.
        If ЗВ_устрва_табл("ID_II", ЗВ_устрва_табл.CurrentRow.Index).Value.ToString <> ft5 Then 'отличия от предыдущего
            ЗВ_form.NApl.Переназначить_ЗВ_Устрво(ЗВ_устрва_табл.CurrentRow.Index)
            ' Замениения проигрывания на другом устройстве
            If CType(ФормА.Активная_ЗВ_form, ЗВ_form).NApl.waveOut IsNot Nothing Then
                Select Case CType(ФормА.Активная_ЗВ_form, ЗВ_form).NApl.waveOut.PlaybackState
                    Case NAudio.Wave.PlaybackState.Playing
                        CType(ФормА.Активная_ЗВ_form, ЗВ_form).NApl.Play(ПП_звук_тб.Text, ЗВ_устрва_табл.CurrentRow.Index)
                End Select
            End If
        End If
        ' Tag layout by index: 0 caption, 1 binding, 2 key word, 3 picture path, 4 sound path, 5
        ' volume, 6 balance, 7 inn_нисп, 8 out_нисп, 9 device ID, 10 Способ_запуска_inn, 11
        ' Способ_останов_out. Fields 5 and 6 are read back by the label double-click handlers.
        ft11 = Надпись_тб.Text & "•" & RTB_привязки_тб.Text & "•" & КЛЮЧ_слово_тб.Text & "•" & ПП_карт_тб.Text & "•" & ПП_звук_тб.Text & "•" & Дв_громк.Value.ToString & "•" & Дв_балнс.Value.ToString _
            & "•" & inn_нисп.Text & "•" & out_нисп.Text & "•" & ID_ЗВ_устрва_lbl.Text & "•" & Способ_запуска_inn.ToString & "•" & Способ_останов_out.ToString
        Редактируемая_ЗВ_form.Tag = ft11
        ФормА.Активная_ЗВ_form.Tag = ft11
        ' The panel applies its settings from the Tag just written, so this call must come after
        ' the assignment.
        CType(Редактируемая_ЗВ_form, ЗВ_form).Применить_Tag()

        CType(ФормА.Активная_ЗВ_form, ЗВ_form).ДеАктивировать_остальн_ЗВпанели()
        CType(Редактируемая_ЗВ_form, ЗВ_form).Активировать_ЗВ_form()
        CType(Редактируемая_ЗВ_form, ЗВ_form).Присвоение_параметров_плееру()
        ФормА.Обновить_кнн_Сцен()
        ФормА.Зел_маркер_fraction = -1
        ' The waveform of the chosen sound file is redrawn on the panel's button КН.
        bab1 = CType(Редактируемая_ЗВ_form, ЗВ_form).КН
        ФормА.Отрисовать_ЗВ_волну_на_кнопке_КН(ПП_звук_тб.Text, bab1, True)
        ' The panel's Zakr_LL and Zakr_RR strips are sized to the height of the preview box PB.
        CType(Редактируемая_ЗВ_form, ЗВ_form).Zakr_LL.Height = PB.Height
        CType(Редактируемая_ЗВ_form, ЗВ_form).Zakr_RR.Height = PB.Height
        CType(Редактируемая_ЗВ_form, ЗВ_form).Назначить_Способ_запуска_inn(Способ_запуска_inn)
        CType(Редактируемая_ЗВ_form, ЗВ_form).Назначить_Способ_останов_out(Способ_останов_out)

    End Sub
    Private Sub ЗВ_устрва_табл_CurrentCellChanged(sender As Object, e As EventArgs)
        Показать_ЗВ_устрва_над_таблицей()
    End Sub
    ''' <summary>
    ''' Each selection change refreshes the labels above the grid and re-checks whether the Apply
    ''' buttons can be used.
    ''' </summary>
    Private Sub ЗВ_устрва_табл_SelectionChanged(sender As Object, e As EventArgs) Handles ЗВ_устрва_табл.SelectionChanged
        Показать_ЗВ_устрва_над_таблицей()
        Активность_кнн_ПРИМЕНИТЬ()
    End Sub

    Private Sub ЗВ_устрва_табл_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles ЗВ_устрва_табл.CellClick
        Показать_ЗВ_устрва_над_таблицей()
        Активность_кнн_ПРИМЕНИТЬ()
    End Sub
    ''' <summary>
    ''' Runs only when exactly one row is selected; the labels are then filled from CurrentRow, not
    ''' from the selected row.
    ''' </summary>
    Private Sub Показать_ЗВ_устрва_над_таблицей()
        If ЗВ_устрва_табл.SelectedRows.Count = 1 Then
            If ЗВ_устрва_табл.CurrentRow Is Nothing Then
                Exit Sub
            End If
            ID_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("ID_II", ЗВ_устрва_табл.CurrentRow.Index).Value
            nnnn_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("nn_II", ЗВ_устрва_табл.CurrentRow.Index).Value
            назв_ЗВ_устрва_lbl.Text = ЗВ_устрва_табл("Полн_назв_II", ЗВ_устрва_табл.CurrentRow.Index).Value
            ' The "ID:" caption is set only when the row has a number.
            If nnnn_ЗВ_устрва_lbl.Text <> "" Then idid_ЗВ_устрва_lbl.Text = "ID:"
        End If
    End Sub
    ''' <summary>
    ''' The Apply buttons here and in ФормА are enabled only while both the edited panel and the
    ''' active panel are set.
    ''' </summary>
    Public Sub Активность_кнн_ПРИМЕНИТЬ()
        ПРИМЕНИТЬ_кн.Enabled = Редактируемая_ЗВ_form IsNot Nothing And ФормА.Активная_ЗВ_form IsNot Nothing
        ПРИМЕНИТЬ_и_закрыть_кн.Enabled = Редактируемая_ЗВ_form IsNot Nothing And ФормА.Активная_ЗВ_form IsNot Nothing
        ФормА.ПРИМЕНИТЬ_кн.Enabled = Редактируемая_ЗВ_form IsNot Nothing And ФормА.Активная_ЗВ_form IsNot Nothing
    End Sub

    ''' <summary>
    ''' The slider value is shown both on this form and on ФормА's label.
    ''' </summary>
    Private Sub Дв_громк_ValueChanged(sender As Object, e As EventArgs) Handles Дв_громк.ValueChanged
        Громк_00.Text = Дв_громк.Value.ToString()
        ФормА.Громк_служ_lbl.Text = Дв_громк.Value.ToString
    End Sub

    Private Sub Дв_балнс_ValueChanged(sender As Object, e As EventArgs) Handles Дв_балнс.ValueChanged
        Балнс_00.Text = Дв_балнс.Value.ToString()
        ФормА.Пан_служ_lbl.Text = Дв_балнс.Value.ToString
    End Sub

    ''' <summary>
    ''' A double-click restores the slider to the balance last applied (Tag field 6) and resets the
    ''' player's balance.
    ''' </summary>
    Private Sub Балнс_00_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Балнс_00.MouseDoubleClick
        If Not IsNothing(ФормА.Активная_ЗВ_form) Then
            Дв_балнс.Value = CInt(Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(6))
            CType(ФормА.Активная_ЗВ_form, ЗВ_form).Установить_баланс_плеера_в_его_норму()
        End If
    End Sub

    ''' <summary>
    ''' Same for volume: the value comes from Tag field 5, the last applied volume.
    ''' </summary>
    Private Sub Громк_00_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Громк_00.MouseDoubleClick
        If Not IsNothing(ФормА.Активная_ЗВ_form) Then
            Дв_громк.Value = CInt(Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(5))
            CType(ФормА.Активная_ЗВ_form, ЗВ_form).Установить_громк_плеера_в_его_норму()
        End If
    End Sub

    ''' <summary>
    ''' A double-click on an empty box fills in the default picture folder &lt;storage
    ''' folder&gt;\&lt;spectacle&gt;\мКАРТ спектакля\, creating it if needed. The folder of whatever
    ''' path the box holds is then opened with Process.Start.
    ''' </summary>
    Private Sub ПП_карт_тб_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ПП_карт_тб.MouseDoubleClick
        Dim box As TextBox = CType(sender, TextBox)
        If IsNothing(CType(box, TextBox).Text) Then Exit Sub
        Dim fpath_ As String
        If CType(box, TextBox).Text = "" Then ' Если не назначено, то пусть делает саме - только для картинок
            fpath_ = Настр.Папка_хранения_спектаклей_тб.Text & "\" & ФормА.Спектакль_lbl.Text & "\мКАРТ спектакля\"
            CType(box, TextBox).Text = fpath_
            If Not IO.Directory.Exists(fpath_) Then
                Try
                    IO.Directory.CreateDirectory(fpath_)
                    CType(box, TextBox).Text = fpath_
                Catch ex As Exception
                    ' Quotes and sentence breaks in the exception text become line breaks, so the
                    ' message fits the tablo.
                    Dim Edit_ As String = Replace(ex.Message, " """, vbCr)
                    Edit_ = Replace(Edit_, """ ", vbCr)
                    Edit_ = Replace(Edit_, """,", vbCr)
                    Edit_ = Replace(Edit_, ". ", "." & vbCr)
                    ФормА.В_Tablo("Ошибка создания папки с картинками спектакля." & vbCr & vbCr & Edit_, "Lemon")
                    Exit Sub
                End Try
            End If
        End If
        Try
            ' For a path ending in "\" this gives the folder itself; for example, "D:\S\P\мКАРТ
            ' спектакля\" gives "D:\S\P\мКАРТ спектакля". A file path such as "D:\a\b.png" gives
            ' its folder, "D:\a".
            fpath_ = IO.Path.GetDirectoryName(CType(box, TextBox).Text)
        Catch ex As Exception
            Dim Edit_ As String = Replace(ex.Message, " """, vbCr)
            Edit_ = Replace(Edit_, """ ", vbCr)
            Edit_ = Replace(Edit_, """,", vbCr)
            Edit_ = Replace(Edit_, ". ", "." & vbCr)
            ФормА.В_Tablo("Ошибка назначения папки с картинками спектакля." & vbCr & vbCr & Edit_, "Lemon")
            Exit Sub
        End Try
        If IO.Directory.Exists(fpath_) Then
            Process.Start(fpath_)
        Else
            ФормА.В_Tablo("Папки с картинками спектакля" & vbCr & fpath_ & vbCr & "не существует.", "Lemon")
        End If
    End Sub

    ''' <summary>
    ''' Same as the picture box, but the default folder is "ЗВУКИ спектакля".
    ''' </summary>
    Private Sub ПП_звук_тб_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ПП_звук_тб.MouseDoubleClick
        Dim box As TextBox = CType(sender, TextBox)
        If IsNothing(CType(box, TextBox).Text) Then Exit Sub
        Dim fpath_ As String
        If CType(box, TextBox).Text = "" Then ' Если не назначено, то пусть делает сама
            fpath_ = Настр.Папка_хранения_спектаклей_тб.Text & "\" & ФормА.Спектакль_lbl.Text & "\ЗВУКИ спектакля\"
            CType(box, TextBox).Text = fpath_
            If Not IO.Directory.Exists(fpath_) Then
                Try
                    IO.Directory.CreateDirectory(fpath_)
                    CType(box, TextBox).Text = fpath_
                Catch ex As Exception
                    Dim Edit_ As String = Replace(ex.Message, " """, vbCr)
                    Edit_ = Replace(Edit_, """ ", vbCr)
                    Edit_ = Replace(Edit_, """,", vbCr)
                    Edit_ = Replace(Edit_, ". ", "." & vbCr)
                    ФормА.В_Tablo("Ошибка создания папки со звуковыми файлами спектакля." & vbCr & vbCr & Edit_, "Lemon")
                    Exit Sub
                End Try
            End If
        End If
        Try
            fpath_ = IO.Path.GetDirectoryName(CType(box, TextBox).Text)
        Catch ex As Exception
            Dim Edit_ As String = Replace(ex.Message, " """, vbCr)
            Edit_ = Replace(Edit_, """ ", vbCr)
            Edit_ = Replace(Edit_, """,", vbCr)
            Edit_ = Replace(Edit_, ". ", "." & vbCr)
            ФормА.В_Tablo("Ошибка назначения папки со звуковыми файлами спектакля." & vbCr & vbCr & Edit_, "Lemon")
            Exit Sub
        End Try
        If IO.Directory.Exists(fpath_) Then
            Process.Start(fpath_)
        Else
            ФормА.В_Tablo("Папки со звуковыми файлами спектакля" & vbCr & fpath_ & vbCr & "не существует.", "Lemon")
        End If
    End Sub

    Private Sub Свва_юнита_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    Private Sub PB_BackgroundImageChanged(sender As Object, e As EventArgs) Handles PB.BackgroundImageChanged
        If PB.BackgroundImage Is Nothing Then Exit Sub
        ' The image is zoomed to fit if it is larger than the box in either dimension; otherwise
        ' it is centred at its own size. For example, an 800x600 image in a 400x300 box is zoomed.
        If PB.BackgroundImage.Width > PB.Width Or PB.BackgroundImage.Height > PB.Height Then
            PB.BackgroundImageLayout = ImageLayout.Zoom
        Else
            PB.BackgroundImageLayout = ImageLayout.Center
        End If
        Exit Sub
    End Sub

    Private Sub Отвязать_кн_Click(sender As Object, e As EventArgs) Handles Отвязать_кн.Click
        Отвязать()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Removes the key word and binding from the active panel and returns it to ФормА.PANELL. It
    ''' acts only when the active panel exists, sits inside a parent form and ФормА.Ред_TXT_можно is
    ''' True. The parent is cast to TXT_form inside Try, so a failed cast only skips the
    ''' highlighting call.
    ''' </summary>
    Public Sub Отвязать()
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        Dim txtkey As Boolean
        If ФормА.Активная_ЗВ_form IsNot Nothing Then
            If ФормА.Активная_ЗВ_form.ParentForm IsNot Nothing Then
                If ФормА.Ред_TXT_можно Then
                    Try
                        Dim buf_ As TXT_form = CType(ФормА.Активная_ЗВ_form.ParentForm, TXT_form)
                        Dim ss = КЛЮЧ_слово_тб.Text
                        Отвязанное_Ключ_слово_оранжевым(ТХТ_форма:=buf_, Ключ_слово:=ss)
                    Catch ex As Exception
                    End Try
                    ' txtkey is set only when a key word existed and the binding starts with "TXT
                    ' ".
                    If КЛЮЧ_слово_тб.Text.Length > 0 And RTB_привязки_тб.Text.StartsWith("TXT ") Then txtkey = True ' Проверка наличия ключ слова чтоб пересчитал картинки и перевел текст
                    КЛЮЧ_слово_тб.Text = ""
                    RTB_привязки_тб.Text = ""
                    CType(ФормА.Активная_ЗВ_form, ЗВ_form).Привяз = ""
                    CType(ФормА.Активная_ЗВ_form, ЗВ_form).Поле_прив = ""
                    Редактируемая_ЗВ_form.Tag = Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(0) & "•" & "•" & "•" & Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(3) & "•" & Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(4) & "•" _
                        & Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(5) & "•" & Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(6) & "•" & Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(7) & "•" & Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(8) & "•" & Split(CStr(ФормА.Активная_ЗВ_form.Tag), "•")(9)
                    CType(Редактируемая_ЗВ_form, ЗВ_form).Очередь_lbl.Text = ""
                    CType(Редактируемая_ЗВ_form, ЗВ_form).Очередь_lbl.BackColor = Color.FromArgb(80, 80, 80)
                    ' Возврашение ЗВ формы в ПАНЕЛЬ
                    ФормА.PANELL.Controls.Add(Редактируемая_ЗВ_form)
                    ' A panel unbound from a text key word is placed at the top of PANELL, 2
                    ' pixels in from its right edge.
                    If txtkey Then ' Перемещение ЗВ формы вверх и вправо
                        Редактируемая_ЗВ_form.Top = 0
                        Редактируемая_ЗВ_form.Left = ФормА.PANELL.Left + ФормА.PANELL.Width - Редактируемая_ЗВ_form.Width - 2
                    End If
                    ' As in ПРИМЕНИТЬ, other panels are deactivated before this one is activated
                    ' and its player is updated.
                    CType(Редактируемая_ЗВ_form, ЗВ_form).ДеАктивировать_остальн_ЗВпанели()
                    CType(Редактируемая_ЗВ_form, ЗВ_form).Активировать_ЗВ_form()
                    CType(Редактируемая_ЗВ_form, ЗВ_form).Присвоение_параметров_плееру()
                    ФормА.Обновить_кнн_Сцен()
                End If
            End If
        End If
    End Sub

    Public Sub Отвязанное_Ключ_слово_оранжевым(ТХТ_форма As TXT_form, Ключ_слово As String)

    End Sub

    Private Sub RTB_привязки_тб_TextChanged(sender As Object, e As EventArgs) Handles RTB_привязки_тб.TextChanged

    End Sub

    ''' <summary>
    ''' The second caption box always mirrors the main caption box.
    ''' </summary>
    Private Sub Надпись_тб_TextChanged(sender As Object, e As EventArgs) Handles Надпись_тб.TextChanged
        Дублир_текста_кн_тб.Text = Надпись_тб.Text
    End Sub

    ''' <summary>
    ''' Hotkeys are forwarded to the active panel, each only when its option is checked in Настр.
    ''' All of them are ignored while there is no active panel or while ФормА.Ред_TXT_можно is True.
    ''' The first matching key handles the event and exits, and focus returns to Focuss.
    ''' Keys.ControlKey is the Ctrl key and Keys.Menu is the Alt key.
    ''' </summary>
    Private Sub Свва_юнита_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If IsNothing(ФормА.Активная_ЗВ_form) Then Exit Sub
        If ФормА.Ред_TXT_можно Then Exit Sub
        If e.KeyCode = (Keys.NumPad0) And Настр.Старт_старт_V.Checked Then
            CType(ФормА.Активная_ЗВ_form, ЗВ_form).Быстрый_перезапуск_ЗВ_файла()
            Focuss.Focus()
            Exit Sub
        End If
        If e.KeyCode = (Keys.Space) And Настр.Старт_стоп_V.Checked Then
            CType(ФормА.Активная_ЗВ_form, ЗВ_form).КН_клик(sender, e)
            Focuss.Focus()
            Exit Sub
        End If
        If e.KeyCode = (Keys.ControlKey) And Настр.Постеп_увелич_гр_V.Checked Then
            CType(ФормА.Активная_ЗВ_form, ЗВ_form).inn_кн_клик()
            Focuss.Focus()
            Exit Sub
        End If
        If e.KeyCode = (Keys.Menu) And Настр.Постеп_уменьш_гр_V.Checked Then
            CType(ФормА.Активная_ЗВ_form, ЗВ_form).out_кн_клик()
            Focuss.Focus()
            Exit Sub
        End If
        If e.KeyCode = (Keys.F11) And Настр.Пауза_V.Checked Then
            CType(ФормА.Активная_ЗВ_form, ЗВ_form).pauza_кн_клик()
            Focuss.Focus()
            Exit Sub
        End If

        ' F1 opens About whatever the Настр options are.
        If e.KeyCode = (Keys.F1) Then
            About.Show()
            About.BringToFront()
            Focuss.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub Карт_панели_RR_кн_Click(sender As Object, e As EventArgs) Handles Карт_панели_RR_кн.Click
        Карт_панели_RR()
        Focuss.Focus()
    End Sub

End Class
