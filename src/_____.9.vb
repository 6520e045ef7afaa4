' Draws sound waves on the buttons of sound panels (ЗВ_form), both those placed directly in PANELL
' and those nested inside text panels (TXT_form), then counts buttons still without an image and
' reports the result on the centre board and the red/white counter label. Drawing runs either on
' the UI thread or on a pool thread that hands each UI change back through Invoke. Shared fields
' such as Не_прорисовано_волн and Об_успешной_прорисовке_волн_на_КНопках_НЕ_сообщать carry state
' between the counting and reporting methods. The same form also builds scene buttons from each
' text panel's "ID•Scene" Tag, colours them by the playback and error state of their panels, finds
' sound panels stacked at the same spot, and starts the key-word check. Option Compare Text makes
' every = and <> on strings here case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Text.RegularExpressions
Imports NAudio.Wave

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on a pool thread. Each UI change, the drawing on each button included, goes through
    ''' Invoke, which blocks until the UI thread has applied it. Top-level panels come first, then
    ''' panels inside text panels.
    ''' </summary>
    Private Sub Отрисовать_ЗВ_волну_на_КН_всех_ЗВ_панелей_в_отд_потоке()
        ' Дабы не тормозить программу - рисуем при возникновении нужды каждую волну в отдельности на своей кнопке

        For Each ЗВ_форма In PANELL.Controls.OfType(Of ЗВ_form) : If ЗВ_форма Is Nothing Then Continue For

            ' Path and button are read here on the pool thread and handed to the Invoke'd call;
            ' because Invoke waits, each panel is finished before the loop moves on.
            Dim ППзвук As String = ЗВ_форма.ППзвук
            Dim КН As Button = ЗВ_форма.КН

            ' The status text is reset before every panel, so the board keeps showing it while
            ' each wave is drawn.
            Me.Invoke(Sub() В_Tablo_CENTR("    " & vbCr & "Попытка отрисовки звуковой волны на кнопке" & vbCr & "Поиск звука по кнопке...", "Нейтр"))

            ' This pass passes True as the third argument, while the redraw paths below pass
            ' False.
            Me.Invoke(Sub() Отрисовать_ЗВ_волну_на_кнопке_КН(ППзвук, КН, True)) ' кнопку и общий waveBmp_КН трогает только поток формы

        Next ' ЗВ_форма

        ' Second pass: the same work for sound panels nested inside each text panel.
        For Each TXT_форма In PANELL.Controls.OfType(Of TXT_form)

            For Each ЗВ_форма In TXT_форма.PANELL.Controls.OfType(Of ЗВ_form) : If ЗВ_форма Is Nothing Then Continue For

                Dim ППзвук As String = ЗВ_форма.ППзвук
                Dim КН As Button = ЗВ_форма.КН

                Me.Invoke(Sub() В_Tablo_CENTR("    " & vbCr & "Попытка отрисовки звуковой волны на кнопке" & vbCr & "Поиск звука по кнопке...", "Нейтр"))

                Me.Invoke(Sub() Отрисовать_ЗВ_волну_на_кнопке_КН(ППзвук, КН, True))


            Next ' ЗВ_форма в  TXT_панели
        Next ' TXT_форма

        ' Once both passes are done, the board is cleared and hidden before the check below may
        ' write to it again.
        Me.Invoke(Sub()
                      В_Tablo_CENTR("", "Нейтр")
                      Tablo_CENTR_lbl.Hide()
                  End Sub)

        Dim Осталось_прорисовать As Int16 = CShort(Получить_список_всех_ЗВ_form().Count) - Прорисовано_ЗВ_волн

        Проверить_прорисовалась_ли_волна_на_КН_всех_ЗВ_панелей()

        Me.Invoke(Sub()
                      Me.Cursor = Cursors.Default
                      Tablo_CENTR_lbl.Cursor = Cursors.Hand
                  End Sub)

    End Sub

    ''' <summary>
    ''' Counts the panels whose button still has no image although their sound file exists, then
    ''' either reports success or retries drawing. Панелей_lb_клик calls back into this method, so
    ''' retries nest, and each nested call stops retrying once its count reaches zero.
    ''' </summary>
    Private Sub Проверить_прорисовалась_ли_волна_на_КН_всех_ЗВ_панелей()

        ' Сбросили счётчик не прорисованных
        Не_прорисовано_волн = 0
        Dim NameЗВ As String = ""

        ' The counter label is reset to white first; only Панелей_lb_клик turns it red again.
        Me.Invoke(Sub() Панелей_lbl.ForeColor = Color.WhiteSmoke)

        For Each ЗВ_форма In PANELL.Controls.OfType(Of ЗВ_form)
            If ЗВ_форма Is Nothing Then Continue For

            NameЗВ = Path.GetFileNameWithoutExtension(ЗВ_форма.ППзвук)

            ' A panel counts only if all three hold: no image, a non-empty file name and an
            ' existing file. An empty or Nothing path gives an empty name and is skipped. "And"
            ' evaluates all three, so File.Exists runs even for panels that already have an image.
            If ЗВ_форма.КН.Image Is Nothing And (NameЗВ <> "") And File.Exists(ЗВ_форма.ППзвук) Then Не_прорисовано_волн += 1

        Next

        For Each TXT_форма In PANELL.Controls.OfType(Of TXT_form) ' Панели в ТХТ панелях
            For Each ЗВ_форма In TXT_форма.PANELL.Controls.OfType(Of ЗВ_form)
                If ЗВ_форма Is Nothing Then Continue For

                NameЗВ = Path.GetFileNameWithoutExtension(ЗВ_форма.ППзвук)

                If ЗВ_форма.КН.Image Is Nothing And (NameЗВ <> "") And File.Exists(ЗВ_форма.ППзвук) Then Не_прорисовано_волн += 1
            Next
        Next

        ' With no sound panels at all, nothing is reported, and the counter stays at the zero set
        ' above.
        If Получить_список_всех_ЗВ_form().Count = 0 Then
            Me.Invoke(Sub()
                          Панелей_lbl.ForeColor = Color.WhiteSmoke
                          Me.Cursor = Cursors.Default
                          Tablo_CENTR_lbl.Cursor = Cursors.Hand
                      End Sub)
            Exit Sub
        End If

        If Не_прорисовано_волн = 0 Then
            ' The flag chooses between the green success message and silently hiding the board; a
            ' click on the counter label clears it so the message is shown.
            If Об_успешной_прорисовке_волн_на_КНопках_НЕ_сообщать = False Then
                Dim Идей_ЗВ_панелей As Integer = Получить_список_всех_ЗВ_form().Count
                Me.Invoke(Sub()
                              В_Tablo_CENTR("    " & vbCr & "Все звуковые волны существующих ЗВ файлов на кнопках прорисованы.", "Зелен")
                              Панелей_lbl.ForeColor = Color.WhiteSmoke
                          End Sub)
            Else
                Me.Invoke(Sub()
                              Tablo_CENTR_lbl.Text = ""
                              Tablo_CENTR_lbl.Hide()

                              Me.Cursor = Cursors.Default
                              Tablo_CENTR_lbl.Cursor = Cursors.Hand
                          End Sub)
            End If
        End If

        ' Four redraw passes run in a row; each pass also re-runs this check.
        If Не_прорисовано_волн > 0 Then

            ' четыре раза повторяем допрорисовку
            For ii = 1 To 4 Step 1
                Панелей_lb_клик()
            Next

        End If

        Me.Invoke(Sub()
                      Me.Cursor = Cursors.Default
                      Tablo_CENTR_lbl.Cursor = Cursors.Hand
                  End Sub)

    End Sub

    ''' <summary>
    ''' Clearing the flag first makes a manual click always end with a visible result message.
    ''' </summary>
    Private Sub Панелей_lbl_Click(sender As Object, e As EventArgs) Handles Панелей_lbl.Click
        Об_успешной_прорисовке_волн_на_КНопках_НЕ_сообщать = False
        Панелей_lb_клик()
        ' Focus goes back to Focuss so the label does not keep it.
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Redraws every button on the calling thread with direct UI access, then runs the count and
    ''' shows either the success message or the number still missing. Example: three panels with
    ''' existing files, one still without image → "1  звуковых волн НЕ прорисовано" and the counter
    ''' turns OrangeRed.
    ''' </summary>
    Private Sub Панелей_lb_клик()

        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        Me.Cursor = Cursors.WaitCursor

        В_Tablo_CENTR("    " & vbCr & "Допрорисовка волн на кнопках звуковых панелей", "Нейтр")

        ' Update paints the label at once, because the drawing loop below keeps the UI thread busy
        ' and normal painting would wait.
        Tablo_CENTR_lbl.Update()

        Dim КН_Форм As System.Windows.Forms.Button
        Dim NameЗВ As String

        For Each ЗВ_форма In PANELL.Controls.OfType(Of ЗВ_form)

            КН_Форм = ЗВ_форма.КН
            NameЗВ = ЗВ_форма.ППзвук

            Отрисовать_ЗВ_волну_на_кнопке_КН(NameЗВ, КН_Форм, False)

        Next

        For Each TXT_форма In PANELL.Controls.OfType(Of TXT_form) ' Панели в ТХТ панелях
            For Each ЗВ_форма In TXT_форма.PANELL.Controls.OfType(Of ЗВ_form)

                КН_Форм = ЗВ_форма.КН
                NameЗВ = ЗВ_форма.ППзвук

                Отрисовать_ЗВ_волну_на_кнопке_КН(NameЗВ, КН_Форм, False)

            Next
        Next

        Проверить_прорисовалась_ли_волна_на_КН_всех_ЗВ_панелей()

        ' Same early exit as in the check: no panels means nothing to report.
        If Получить_список_всех_ЗВ_form().Count = 0 Then
            Панелей_lbl.ForeColor = Color.WhiteSmoke
            Me.Cursor = Cursors.Default
            Tablo_CENTR_lbl.Cursor = Cursors.Hand
            Exit Sub
        End If

        ' Не_прорисовано_волн is the value left by the check just above, including any nested
        ' retries it started.
        If Не_прорисовано_волн = 0 Then
            If Об_успешной_прорисовке_волн_на_КНопках_НЕ_сообщать = False Then
                Dim Идей_ЗВ_панелей As Integer = Получить_список_всех_ЗВ_form().Count
                В_Tablo_CENTR("    " & vbCr & "Все звуковые волны существующих ЗВ файлов на кнопках прорисованы.", "Зелен")
                Панелей_lbl.ForeColor = Color.WhiteSmoke
            Else
                Tablo_CENTR_lbl.Text = ""
                Tablo_CENTR_lbl.Hide()

                Me.Cursor = Cursors.Default
                Tablo_CENTR_lbl.Cursor = Cursors.Hand
            End If
        End If

        If Не_прорисовано_волн > 0 Then
            В_Tablo_CENTR("    " & vbCr & Не_прорисовано_волн.ToString & "  звуковых волн НЕ прорисовано." & vbCr &
                          "Для допрорисовки закройте это сообщение и нажмите красный счётчик в левой верхней части окна программы.", "Нейтр")
            Панелей_lbl.ForeColor = Color.OrangeRed
        End If

        Me.Cursor = Cursors.Default
        Tablo_CENTR_lbl.Cursor = Cursors.Hand

    End Sub

    ''' <summary>
    ''' Shows the status text and returns at once; the drawing itself runs on a pool thread in
    ''' дорисовка.
    ''' </summary>
    Private Sub Отрисовать_непрорисованные()

        В_Tablo_CENTR("    " & vbCr & "Допрорисовка волн на кнопках звуковых панелей", "Нейтр")

        Tablo_CENTR_lbl.Update()
        Task.Factory.StartNew(AddressOf дорисовка)
    End Sub

    ''' <summary>
    ''' Runs on a pool thread: draws the wave on each panel button that has none yet, then reports
    ''' on the centre board through BeginInvoke.
    ''' </summary>
    Public Sub дорисовка()
        ' The list is built on the pool thread, and each button is then drawn on the UI thread,
        ' one Invoke per panel.
        For Each ЗВ_форма In Получить_список_всех_ЗВ_form()
            Me.Invoke(Sub() Отрисовать_ЗВ_волну_на_кнопке_КН(ЗВ_форма.ППзвук, ЗВ_форма.КН, False))
        Next
        ' BeginInvoke fails on a form without a window handle, so the final report is skipped if
        ' the handle is gone. Unlike Invoke, it does not wait for the report.
        If Me.IsHandleCreated Then Me.BeginInvoke(New Action(AddressOf ВЫВЕСТИ_Tablo_CENTR_В_ФОНОВЫЙ_ПОТОК))
    End Sub

    ''' <summary>
    ''' Итог прорисовки волн на центральном табло (в потоке формы, после фоновой прорисовки).
    ''' </summary>
    Public Sub ВЫВЕСТИ_Tablo_CENTR_В_ФОНОВЫЙ_ПОТОК()
        ' This count uses AndAlso and has no file-name test, and it does not update
        ' Не_прорисовано_волн. Example: five panels, two without image, one of those files missing
        ' → 1.
        Dim Без_волны As Integer = Получить_список_всех_ЗВ_form().Where(Function(З) З.КН.Image Is Nothing AndAlso File.Exists(З.ППзвук)).Count
        If Без_волны = 0 Then
            В_Tablo_CENTR("    " & vbCr & "Все звуковые волны существующих ЗВ файлов на кнопках прорисованы.", "Зелен")
            Панелей_lbl.ForeColor = Color.WhiteSmoke
        Else
            В_Tablo_CENTR("    " & vbCr & Без_волны.ToString & "  звуковых волн НЕ прорисовано.", "Нейтр")
            Панелей_lbl.ForeColor = Color.OrangeRed
        End If
        Me.Cursor = Cursors.Default
        Tablo_CENTR_lbl.Cursor = Cursors.Hand
    End Sub

    ''' <summary>
    ''' Starts the full drawing pass on a pool thread and reports through
    ''' ВЫВЕСТИ_Tablo_CENTR_В_ФОНОВЫЙ_ПОТОК when it ends.
    ''' </summary>
    Public Sub Отрисовать_все()
        В_Tablo_CENTR("Прорисовка волн на кнопках всех звуковых панелей", "Нейтр")
        Tablo_CENTR_lbl.Update()


        Task.Factory.StartNew(
                                Sub()
                                    Dim ошибка As String = Nothing
                                    ' Exceptions from the pass are caught here so the final report
                                    ' is still posted.
                                    Try
                                        Отрисовать_ЗВ_волну_на_КН_всех_ЗВ_панелей_в_отд_потоке()
                                    Catch ex As Exception
                                        ошибка = ex.Message
                                    End Try

                                    ' The same handle guard as in дорисовка applies before posting
                                    ' the report.
                                    If Me.IsHandleCreated Then
                                        Me.BeginInvoke(New Action(Sub()
                                                                      ВЫВЕСТИ_Tablo_CENTR_В_ФОНОВЫЙ_ПОТОК()
                                                                  End Sub))
                                    End If

                                End Sub
      )

        Проверить_прорисовалась_ли_волна_на_КН_всех_ЗВ_панелей()
    End Sub


    ''' <summary>
    ''' Builds one button per text panel, sorted by the scene part of its Tag, plus a button for
    ''' each inner scene label found in that panel's text. Buttons are numbered by n_сцены, so they
    ''' stack in the order they are added. Each Tag must hold a "•", or Split(...)(1) throws.
    ''' </summary>
    Public Sub Добавить_кнн_Сцен()

        Dim ID_RTB, Сцена As String

        Dim TXT_форм_список As New List(Of TXT_form)
        Dim Найденные_сцены_в_текстах As New List(Of String)
        Dim n_сцены As Int16 = -1

        For Each TXT_форма In Me.PANELL.Controls.OfType(Of TXT_form)
            TXT_форм_список.Add(TXT_форма)
        Next

        ' The sort is by the scene text. Two-digit labels keep the order numeric: "Сцена 02" sorts
        ' before "Сцена 10".
        TXT_форм_список = TXT_форм_список.OrderBy(Function(f) Split(f.Tag, "•")(1)).ToList
        For i = 0 To TXT_форм_список.Count - 1 Step 1

            ID_RTB = Split(TXT_форм_список(i).Tag, "•")(0)
            Сцена = Split(TXT_форм_список(i).Tag, "•")(1)

            Dim name_empty = Trim(Index_тб.Text)

            ' n_сцены starts at -1, so the first button gets slot 0, directly under the template
            ' position.
            n_сцены += 1
            Добавить_кнопку_Сцены(TXT_форм_список(i), ID_RTB, Сцена, n_сцены)
            Найденные_сцены_в_текстах.Add(Сцена)

            Dim Сцены_в_текстах_var As String
            Dim Сцены_в_текстах As String = TXT_форм_список(i).Сцена_RTB.Text
            Dim _СЦЕНА_n As String

            ' --------------------------------------------- Находим внутренние сцены в тексте под анализ текущей сцены
            For Сцены_i As Int16 = 0 To 32 Step 1 ' Допускается максимум 32 сцены (внутренних) в одном тексте

                ' Format pads to two digits: 5 → "05", giving "Сцена 05".
                _СЦЕНА_n = Format(Сцены_i, "00")
                Сцены_в_текстах_var = "Сцена " & _СЦЕНА_n

                ' Contains and IndexOf are case-sensitive and are not affected by Option Compare
                ' Text. Scenes already added, the panel's own scene included, are skipped, so each
                ' label gets at most one inner button.
                If Найденные_сцены_в_текстах.Contains(Сцены_в_текстах_var) = False AndAlso Сцены_в_текстах.IndexOf(Сцены_в_текстах_var) <> -1 Then
                    n_сцены += 1 : Добавить_кнопку_ВНУТРЕННЕЙ_Сцены(TXT_форм_список(i), ID_RTB, Сцены_в_текстах_var, n_сцены)
                    Найденные_сцены_в_текстах.Add(Сцены_в_текстах_var)


                End If
            Next Сцены_i

            ' Text with more than one line gets the normal or editing colour; one line or less is
            ' shown silver.
            If TXT_форм_список(i).Сцена_RTB.Lines.Count > 1 Then
                If Ред_TXT_можно = False Then
                    TXT_форм_список(i).Сцена_RTB.BackColor = Настр.Цвет_фона_текстовых_полей_кн.BackColor
                Else
                    TXT_форм_список(i).Сцена_RTB.BackColor = Color.FromArgb(232, 255, 216)
                End If
            Else
                TXT_форм_список(i).Сцена_RTB.BackColor = Color.Silver
            End If

        Next i

    End Sub

    ''' <summary>
    ''' Clones the look of the template button Образец_кн_Сцена and places the copy nn rows below
    ''' it. Example: template Top 100, Height 24, nn 3 → Top 174. The name "Сцена_02_кннн" built
    ''' from the scene is how BG_кнопок_Сцен finds the button later.
    ''' </summary>
    Private Sub Добавить_кнопку_Сцены(TXT_форма As TXT_form, ID_RTB As String, Сцена As String, nn As Integer)

        Dim Top_обр As Integer = Образец_кн_Сцена.Top
        Dim Left_обр As Integer = Образец_кн_Сцена.Left

        Dim Новая_кнопка_сцен As Button = New Button

        Новая_кнопка_сцен.Name = Replace(Сцена, " ", "_", 1, -1, vbTextCompare) & "_кннн"
        Новая_кнопка_сцен.Text = Replace(Сцена, "Сцена", "Сц", 1, -1, vbTextCompare)

        Новая_кнопка_сцен.Top = Top_обр + (Образец_кн_Сцена.Height * nn) + 2
        Новая_кнопка_сцен.Left = Left_обр
        Новая_кнопка_сцен.Size = Образец_кн_Сцена.Size
        Новая_кнопка_сцен.Anchor = Образец_кн_Сцена.Anchor
        Новая_кнопка_сцен.TextAlign = Образец_кн_Сцена.TextAlign
        Новая_кнопка_сцен.BackColor = Образец_кн_Сцена.BackColor
        Новая_кнопка_сцен.ForeColor = Образец_кн_Сцена.ForeColor
        Новая_кнопка_сцен.BackgroundImage = Образец_кн_Сцена.BackgroundImage
        Новая_кнопка_сцен.BackgroundImageLayout = Образец_кн_Сцена.BackgroundImageLayout
        Новая_кнопка_сцен.Font = Образец_кн_Сцена.Font
        Новая_кнопка_сцен.Cursor = Образец_кн_Сцена.Cursor
        Новая_кнопка_сцен.FlatStyle = Образец_кн_Сцена.FlatStyle
        Новая_кнопка_сцен.ImageAlign = Образец_кн_Сцена.ImageAlign
        Новая_кнопка_сцен.Tag = ID_RTB & "•" & Сцена
        Новая_кнопка_сцен.Visible = True
        ' The button goes into the form's own Controls, not PANELL, so BG_кнопок_Сцен searches
        ' Me.Controls.
        Me.Controls.Add(Новая_кнопка_сцен)

        ' The text panel keeps a reference to this button; an inner-scene button added later for
        ' the same panel replaces it.
        TXT_форма.Кнопка_сцены = Новая_кнопка_сцен
        AddHandler Новая_кнопка_сцен.Click, AddressOf Сцена_кн_Click

        Новая_кнопка_сцен.BringToFront()

        ' Сдвинуть кнопку обновления списка кнопок сцен ниже последней кнопки сцены.
        Обновить_кнн_Сцен_кн.Top = Новая_кнопка_сцен.Top + Новая_кнопка_сцен.Height + Новая_кнопка_сцен.Height

    End Sub

    ''' <summary>
    ''' Builds the same button as Добавить_кнопку_Сцены, for a scene label found inside the text,
    ''' and also makes it the text panel's Кнопка_сцены, replacing the earlier reference.
    ''' </summary>
    Private Sub Добавить_кнопку_ВНУТРЕННЕЙ_Сцены(TXT_форма As TXT_form, ID_RTB As String, Искомая_Сцена As String, n_ВНУТРЕННЕЙ_Сцены As Int16)

        Dim Top_обр As Integer = Образец_кн_Сцена.Top
        Dim Left_обр As Integer = Образец_кн_Сцена.Left

        Dim Новая_кнопка_сцен As Button = New Button

        Новая_кнопка_сцен.Name = Replace(Искомая_Сцена, " ", "_", 1, -1, vbTextCompare) & "_кннн"
        Новая_кнопка_сцен.Text = Replace(Искомая_Сцена, "Сцена", "Сц", 1, -1, vbTextCompare)


        Новая_кнопка_сцен.Top = Top_обр + (Образец_кн_Сцена.Height * n_ВНУТРЕННЕЙ_Сцены) + 2
        Новая_кнопка_сцен.Left = Left_обр
        Новая_кнопка_сцен.Size = Образец_кн_Сцена.Size
        Новая_кнопка_сцен.Anchor = Образец_кн_Сцена.Anchor
        Новая_кнопка_сцен.TextAlign = Образец_кн_Сцена.TextAlign
        Новая_кнопка_сцен.BackColor = Образец_кн_Сцена.BackColor
        Новая_кнопка_сцен.ForeColor = Образец_кн_Сцена.ForeColor
        Новая_кнопка_сцен.BackgroundImage = Образец_кн_Сцена.BackgroundImage
        Новая_кнопка_сцен.BackgroundImageLayout = Образец_кн_Сцена.BackgroundImageLayout
        Новая_кнопка_сцен.Font = Образец_кн_Сцена.Font
        Новая_кнопка_сцен.Cursor = Образец_кн_Сцена.Cursor
        Новая_кнопка_сцен.FlatStyle = Образец_кн_Сцена.FlatStyle
        Новая_кнопка_сцен.ImageAlign = Образец_кн_Сцена.ImageAlign
        Новая_кнопка_сцен.Tag = ID_RTB & "•" & Искомая_Сцена
        Новая_кнопка_сцен.Visible = True
        Me.Controls.Add(Новая_кнопка_сцен)

        TXT_форма.Кнопка_сцены = Новая_кнопка_сцен
        AddHandler Новая_кнопка_сцен.Click, AddressOf Сцена_кн_Click

        Новая_кнопка_сцен.BringToFront()

        ' Сдвинуть кнопку обновления списка кнопок сцен ниже последней кнопки сцены.
        Обновить_кнн_Сцен_кн.Top = Новая_кнопка_сцен.Top + Новая_кнопка_сцен.Height + Новая_кнопка_сцен.Height

    End Sub

    ''' <summary>
    ''' Colours each text panel's scene button from its sound panels. Red text appears if any panel
    ''' has a Tomato button or remaining-time label. If any button has no background, the scene
    ''' button's background is cleared. If any is playing, it is set green; green wins because it is
    ''' applied second. Color equality also compares the colour's name, so only Color.Tomato itself
    ''' matches, not an equal FromArgb value.
    ''' </summary>
    Public Sub BG_кнопок_Сцен()

        ' Находим список кнопок сцен и играющих звучаний на них.
        ' Затем перебираем все панели в каждой текстовой панели, если нужно БЕКГРАУНД кнопки сцены изменяется на зелёный
        Dim есть_фон_свободный, есть_фон_зелёный, есть_красная_рамка_ошибки As Boolean

        For Each TXT_форма In PANELL.Controls.OfType(Of TXT_form)
            ' сброс
            есть_фон_свободный = False
            есть_фон_зелёный = False
            есть_красная_рамка_ошибки = False
            ' Only the first "Сцена " is replaced, which gives the same name as creation for
            ' labels like "Сцена 02" → "Сцена_02_кннн".
            Dim Сцена As String = Replace(Split(TXT_форма.Tag, "•")(1), "Сцена ", "Сцена_",,, vbTextCompare) : Сцена &= "_кннн"

            If Me.Controls.Find(Сцена, False).Length > 0 Then
                Dim Кн_сцены As Button = Me.Controls.Find(Сцена, False)(0)

                For Each ЗВ_форма In TXT_форма.PANELL.Controls.OfType(Of ЗВ_form)

                    If ЗВ_форма.КН.ForeColor = Color.Tomato Then есть_красная_рамка_ошибки = True
                    If ЗВ_форма.Осталось_lbl.BackColor = Color.Tomato Then есть_красная_рамка_ошибки = True
                    If ЗВ_форма.КН.BackgroundImage Is Nothing Then
                        есть_фон_свободный = True
                    Else
                        ' A panel with a background but no output device counts neither as free
                        ' nor as playing.
                        If ЗВ_форма.NApl.waveOut IsNot Nothing Then
                            If ЗВ_форма.NApl.waveOut.PlaybackState = PlaybackState.Playing Then
                                есть_фон_зелёный = True
                            End If
                        End If
                    End If
                Next

                If есть_фон_свободный = True Then Кн_сцены.BackgroundImage = Nothing
                If есть_фон_зелёный = True Then Кн_сцены.BackgroundImage = My.Resources.КН_зелён

                If есть_красная_рамка_ошибки = True Then
                    Кн_сцены.ForeColor = Color.Tomato
                Else
                    Кн_сцены.ForeColor = Color.Gainsboro
                End If
            Else
                ' The first text panel without a matching button ends the loop, so later text
                ' panels keep their old colours.
                Exit For
            End If
        Next


        есть_фон_свободный = False
        есть_фон_зелёный = False
        есть_красная_рамка_ошибки = False
        ' The same rules, applied to top-level panels, colour the refresh button. The flags are
        ' not reset per panel and are applied inside the loop, so the button ends in the state
        ' from the last panel that reached the apply step. With no top-level panels, it is left
        ' unchanged.
        For Each ЗВ_форма In PANELL.Controls.OfType(Of ЗВ_form)

            If ЗВ_форма.КН.ForeColor = Color.Tomato Then есть_красная_рамка_ошибки = True
            If ЗВ_форма.КН.BackgroundImage Is Nothing Then
                есть_фон_свободный = True
            Else
                ' Continue For skips the apply step for this panel, so the previous state stands.
                If ЗВ_форма.NApl.waveOut Is Nothing Then Continue For
                If ЗВ_форма.NApl.waveOut.PlaybackState = PlaybackState.Playing Then есть_фон_зелёный = True
            End If

            If есть_фон_свободный = True Then Обновить_кнн_Сцен_кн.BackgroundImage = Nothing
            If есть_фон_зелёный = True Then Обновить_кнн_Сцен_кн.BackgroundImage = My.Resources.КН_зелён
            If есть_красная_рамка_ошибки = True Then
                Обновить_кнн_Сцен_кн.ForeColor = Color.Tomato
            Else
                Обновить_кнн_Сцен_кн.ForeColor = Color.Gainsboro
            End If

        Next

    End Sub

    ''' <summary>
    ''' Strips a trailing run of digits: "Сцена12" → "Сцена", "abc" stays "abc", "123" → "". A
    ''' Nothing argument makes Regex.Replace throw.
    ''' </summary>
    Public Function Удалить_конечные_цифры(Название As String) As String
        Return Regex.Replace(Название, "\d+$", "")
    End Function

    ''' <summary>
    ''' Marks overlaps with a report, then rebuilds the scene buttons so their red text reflects the
    ''' new marks.
    ''' </summary>
    Private Sub Выявить_наложение_ЗВ_панелей_кн_Click(sender As Object, e As EventArgs) Handles Выявить_наложение_ЗВ_панелей_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        Выявить_наложение_ЗВ_панелей(True)
        Обновить_кнн_Сцен()
        Показать_все_доч_формы()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Two sound panels overlap when they share the scene part of their Tag, the parent name, Left
    ''' and Top, but differ in Name. Each pair is met twice, as (i1,i2) and as (i2,i1), so one
    ''' overlapping pair adds 2 to the count. Example: two panels in the same parent at 10,20 with
    ''' Tag "x•Сцена 01" both give "Сцена 01_PANELL_10 20".
    ''' </summary>
    Public Sub Выявить_наложение_ЗВ_панелей(По_кнопке As Boolean)


        ' Each text panel runs ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова before positions are
        ' compared, so the comparison uses positions after that call.
        For Each TXT_форма In Me.PANELL.Controls.OfType(Of TXT_form)
            TXT_форма.ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
        Next


        Dim наложение As Int16 = 0

        Dim tagЗВ1, tagЗВ2, Различение_ЗВ1, Различение_ЗВ2, IDentiФ_ЗВ1, IDentiФ_ЗВ2 As String
        Dim Найденные_ЗВ_panels As New List(Of ЗВ_form)

        ' Найдём ЗВ_панels в TXT_panels. Все!
        Найденные_ЗВ_panels = Получить_список_всех_ЗВ_form()

        For i1 = 0 To Найденные_ЗВ_panels.Count - 1 Step 1

            ' Name is the identity test, so comparing a panel with itself never counts.
            IDentiФ_ЗВ1 = Найденные_ЗВ_panels(i1).Name
            Различение_ЗВ1 = Найденные_ЗВ_panels(i1).Parent.Name & "_" & Найденные_ЗВ_panels(i1).Left.ToString & " " & Найденные_ЗВ_panels(i1).Top.ToString
            tagЗВ1 = Split(Найденные_ЗВ_panels(i1).Tag, "•")(1) & "_" & Различение_ЗВ1

            For i2 = 0 To Найденные_ЗВ_panels.Count - 1 Step 1

                IDentiФ_ЗВ2 = Найденные_ЗВ_panels(i2).Name
                Различение_ЗВ2 = Найденные_ЗВ_panels(i2).Parent.Name & "_" & Найденные_ЗВ_panels(i2).Left.ToString & " " & Найденные_ЗВ_panels(i2).Top.ToString
                tagЗВ2 = Split(Найденные_ЗВ_panels(i2).Tag, "•")(1) & "_" & Различение_ЗВ2

                ' И собственно | если наложение
                If (tagЗВ2 = tagЗВ1) And (IDentiФ_ЗВ2 <> IDentiФ_ЗВ1) Then

                    наложение += 1
                    Найденные_ЗВ_panels(i1).Пометить_ЗВ_панель_красной_рамкой()
                    Найденные_ЗВ_panels(i2).Пометить_ЗВ_панель_красной_рамкой()

                    Найденные_ЗВ_panels(i1).BringToFront() : Найденные_ЗВ_panels(i2).BringToFront()
                    Найденные_ЗВ_panels(i1).Visible = True : Найденные_ЗВ_panels(i2).Visible = True
                    Найденные_ЗВ_panels(i1).КН.ForeColor = Color.Tomato : Найденные_ЗВ_panels(i2).КН.ForeColor = Color.Tomato

                    ' A panel whose containing form is not the main form is inside a text panel.
                    ' That text panel is shown, raised and marked too, and the cast assumes it is
                    ' a TXT_form.
                    If Найденные_ЗВ_panels(i1).ParentForm.Name <> "ФормА" Then
                        Найденные_ЗВ_panels(i1).ParentForm.Visible = True
                        Найденные_ЗВ_panels(i1).ParentForm.BringToFront()
                        CType(Найденные_ЗВ_panels(i1).ParentForm, TXT_form).Пометить_TXT_панель_красной_рамкой()
                    End If

                End If
            Next
        Next

        ' Only the button path overwrites the counter label, with the total number of sound
        ' panels.
        If По_кнопке = True Then
            Панелей_lbl.Text = Найденные_ЗВ_panels.Count.ToString
            Панелей_lbl.ForeColor = Color.WhiteSmoke
        End If

        If наложение > 0 Then В_Tablo("Обнаружено  " & наложение.ToString & "  наложений звуковых панелей.", "Lemon")
        ' "No overlaps" is reported only when the user asked for the check.
        If наложение = 0 And По_кнопке = True Then В_Top_Tablo("Наложений панелей не обнаружено", "Lemon")

    End Sub

    ''' <summary>
    ''' Returns top-level sound panels first, then the panels inside each text panel, each group in
    ''' Controls order.
    ''' </summary>
    Public Function Получить_список_всех_ЗВ_form() As List(Of ЗВ_form)
        Получить_список_всех_ЗВ_form = New List(Of ЗВ_form)

        For Each ЗВ_форма In PANELL.Controls.OfType(Of ЗВ_form)
            Dim IDентиФ_ЗВ_панели As String = ЗВ_форма.Left.ToString & "_" & ЗВ_форма.Top.ToString
            Получить_список_всех_ЗВ_form.Add(ЗВ_форма)
        Next
        For Each TXT_форма In PANELL.Controls.OfType(Of TXT_form) ' Панели в ТХТ панелях
            For Each ЗВ_форма In TXT_форма.PANELL.Controls.OfType(Of ЗВ_form)
                Dim IDентиФ_ЗВ_панели As String = ЗВ_форма.Left.ToString & "_" & ЗВ_форма.Top.ToString
                Получить_список_всех_ЗВ_form.Add(ЗВ_форма)
            Next
        Next
    End Function

    ''' <summary>
    ''' Red frames are cleared first, so after the check only the current key-word problems stay
    ''' marked.
    ''' </summary>
    Private Sub Проверить_ключ_привязки_кн_Click(sender As Object, e As EventArgs) Handles Проверить_ключ_привязки_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        Снять_красную_рамку_со_всех_ЗВ_и_TXT_панелей()
        Выявить_TXT_панели_с_ненайденными_КЛЮЧ_словами()
        Обновить_кнн_Сцен()

        Focuss.Focus()

    End Sub

    ''' <summary>
    ''' Runs only while text editing is off. Only panels inside text panels are passed to
    ''' ЗВ_form_на_строку_КЛЮЧ_слова. НЕ_найдено_КЛЮЧ_слов is zeroed first and read after all calls,
    ''' so it holds only what this run added.
    ''' </summary>
    Public Sub Выявить_TXT_панели_с_ненайденными_КЛЮЧ_словами()

        If Ред_TXT_можно = False Then

            ' Сбрасываем количество ненайденных ключевых слов при каждой проверке ключевых слов в TXT
            НЕ_найдено_КЛЮЧ_слов = 0

            ' Проверяем наличие ключевых слов в ТХТ ->
            ' Для каждой ТХТ панели перебираем, есть ли вообще ключи, и если тест ключей не пуст, ищем
            ' в каждой ключ в тексте всех прописанных ЗВ панелей -> о результатах докладываем.
            For Each TXT_форма In Me.PANELL.Controls.OfType(Of TXT_form)
                For Each ЗВ_форма In TXT_форма.PANELL.Controls.OfType(Of ЗВ_form)
                    TXT_форма.ЗВ_form_на_строку_КЛЮЧ_слова(ЗВ_форма, True)
                Next
            Next

            ' The report appears only when the count is above zero; a clean check shows nothing.
            If НЕ_найдено_КЛЮЧ_слов > 0 Then
                В_Tablo("Обнаружено  " & НЕ_найдено_КЛЮЧ_слов.ToString & "  звуковых панелей" & vbCr & "с ненайденными в тексте сцены ключевыми словами.", "Lemon")
            End If

        End If

    End Sub


End Class
