' Handles the main form's keyboard input and creates new shows; Option Compare Text makes the =
' and Like string comparisons and the Select Case string matches below case-insensitive. Keys are
' checked in a fixed order. F1 and Escape always act. Playback keys drive the panel held in
' Активная_ЗВ_form only while Ред_TXT_можно is False. Delete removes LimeGreen-marked panels only
' while Ред_можно is True. ProcessCmdKey catches arrow keys before focused controls get them and
' passes them to Переключить_на_другую_ЗВ_панель, which activates the nearest visible panel in
' that direction through its PB_Mouse_клик. Creating a show checks the new name, lets the user
' carry over or close text panels, unbound and bound sound panels, then saves and reloads under
' the new name.
Option Compare Text

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Pumps pending window messages, forces a full garbage collection, waits for pending
    ''' finalizers, then pumps messages again. Any exception is swallowed, so callers never see a
    ''' failure. The Delete branch below calls it after disposing panels.
    ''' </summary>
    Public Sub Освободить_память()
        Try
            System.Windows.Forms.Application.DoEvents()

            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()

            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each handled branch returns focus to Focuss and exits, so at most one action runs per key
    ''' press. F1 and Escape are checked before any state test. Playback keys need an active panel
    ''' and Ред_TXT_можно False. Delete needs Ред_можно True.
    ''' </summary>
    Private Sub ФормА_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then
            About.Show()
            About.BringToFront()
            ' TopMost is raised and then dropped, so About comes above other windows once without
            ' staying pinned there.
            About.TopMost = True
            Focuss.Focus()
            About.TopMost = False
            Exit Sub
        End If

        If e.KeyCode = Keys.Escape Then
            Сбросить_зелёное_выделение()
            Focuss.Focus()
            Exit Sub

        End If

        If Not IsNothing(Активная_ЗВ_form) Then
            If Not Ред_TXT_можно Then
                ' запуск на старт аудио через нажимание кнопок 0 1 2
                If Not Index_тб.Focused Then    'только если не фокус на Index_тб
                    ' 0 (top row or numpad) calls Play_I(0) on the active panel itself. 1 or minus
                    ' calls this form's Play_I, and 2 or plus calls Play_II. Each key works only
                    ' when its option checkbox in Настр is ticked.
                    If (e.KeyCode = Keys.NumPad0 Or e.KeyCode = Keys.D0) And Настр.Старт_старт_V.Checked Then
                        CType(Активная_ЗВ_form, ЗВ_form).Play_I(0)
                        Me.Focuss.Focus()
                        Exit Sub
                    ElseIf (e.KeyCode = Keys.NumPad1 Or e.KeyCode = Keys.OemMinus Or e.KeyCode = Keys.D1) And Настр.Старт_I_V.Checked Then
                        Play_I()
                        Me.Focuss.Focus()
                        Exit Sub
                    ElseIf (e.KeyCode = Keys.NumPad2 Or e.KeyCode = Keys.Oemplus Or e.KeyCode = Keys.D2) And Настр.Старт_I_V.Checked Then
                        Play_II()
                        Me.Focuss.Focus()
                        Exit Sub
                    End If
                End If

                ' Space forwards this KeyDown's own sender and args to the panel's КН_клик. F11
                ' calls pauza_кн_клик. Each key is gated by its own Настр checkbox.
                If e.KeyCode = Keys.Space And Настр.Старт_стоп_V.Checked Then  'пробел
                    CType(Активная_ЗВ_form, ЗВ_form).КН_клик(sender, e)
                    Me.Focuss.Focus()
                    Exit Sub
                ElseIf e.KeyCode = Keys.F11 And Настр.Пауза_V.Checked Then
                    CType(Активная_ЗВ_form, ЗВ_form).pauza_кн_клик()
                    Me.Focuss.Focus()
                    Exit Sub
                ElseIf e.KeyCode = Keys.ControlKey And Настр.Постеп_увелич_гр_V.Checked Then
                    CType(Активная_ЗВ_form, ЗВ_form).inn_кн_клик()
                    Me.Focuss.Focus()
                    Exit Sub
                ElseIf e.KeyCode = Keys.Menu And Настр.Постеп_уменьш_гр_V.Checked Then
                    CType(Активная_ЗВ_form, ЗВ_form).out_кн_клик()
                    Me.Focuss.Focus()
                    Exit Sub

                End If
            End If
        End If

        ' удаление выделенных звуковых панелей
        If Ред_можно Then
            ' Delete is gated by the same Настр.Пауза_V checkbox as F11.
            If e.KeyCode = Keys.Delete And Настр.Пауза_V.Checked Then  'Del 

                ' Selected panels are collected into a separate list first. Closing and disposing
                ' controls while enumerating PANELL.Controls would change that collection during
                ' the loop.
                Dim Выделенные_ЗВуки As New List(Of Form)

                For Each LL As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                    ' A panel counts as selected only when both age_LL and age_RR are LimeGreen.
                    ' One green side is not enough.
                    If LL.age_LL.BackColor = Color.LimeGreen And LL.age_RR.BackColor = Color.LimeGreen Then

                        Выделенные_ЗВуки.Add(LL)

                    End If
                Next LL

                Dim mr As MsgBoxResult
                If Выделенные_ЗВуки.Count > 0 Then

                    ' MessageBox.Show returns a DialogResult, and it is compared with
                    ' MsgBoxResult.Yes; both Yes values are 6. Button2 (No) is the default. No and
                    ' Cancel both leave every panel in place.
                    mr = MessageBox.Show("Есть  " & Выделенные_ЗВуки.Count.ToString & "  выделенных звуковых панелей." & Chr(13) & "Удалить их?",
                "Запрос на удаление выделенных звуковых панелей",
                           MessageBoxButtons.YesNoCancel, MessageBoxIcon.None, MessageBoxDefaultButton.Button2)

                    If mr = MsgBoxResult.Yes Then
                        For Each АУД_ As ЗВ_form In Выделенные_ЗВуки
                            ' For each panel, audio is stopped before Close and Dispose. Clearing
                            ' АУД_ only clears the loop variable. The editing reference, card
                            ' picture, sliders (reset to 50) and card fields are reset after every
                            ' deleted panel, not once.
                            If АУД_ IsNot Nothing Then

                                АУД_.NApl.StopAudio()
                                АУД_.Close()
                                АУД_.Dispose()
                                АУД_ = Nothing

                                Свва_юнита.Редактируемая_ЗВ_form = Nothing

                                PB.BackgroundImage = Nothing

                                Полз_LR_в_положение_по_умолч_50()
                                Полз_ГР_в_положение_по_умолч_50()
                                Обнулить_поля_карточки_панели()

                                ' Lets the form repaint between deletions.
                                System.Windows.Forms.Application.DoEvents()

                            End If
                        Next АУД_

                        Выделенные_ЗВуки.Clear()

                        Освободить_память()

                        Exit Sub

                    End If


                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Runs before the focused control gets the key, so arrows are taken for panel navigation
    ''' instead of moving focus between controls. While Ред_TXT_можно is True it returns False
    ''' without calling the base method, so arrows reach text fields unchanged.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' отслеживаем состояние кнопок Вверх Вниз Влево Вправо
        'при Этом в тестовых полях ТХТ они не должны обрабатываться
        If Ред_TXT_можно Then
            Return False
        Else
            ' Masking with Keys.KeyCode drops modifier bits, so Shift or Ctrl with an arrow still
            ' navigates. Returning True marks the key as consumed. Any other key goes to the base
            ' processing.
            Select Case keyData And Keys.KeyCode
                Case Keys.Right
                    'стрелка СПРАВА
                    Переключить_на_другую_ЗВ_панель(">>>>")
                    Return True
                Case Keys.Left
                    'стрелка СЛЕВА
                    Переключить_на_другую_ЗВ_панель("<<<<")
                    Return True
                Case Keys.Up
                    'стрелка СВЕРХУ
                    Переключить_на_другую_ЗВ_панель("^^^^")
                    Return True
                Case Keys.Down
                    'стрелка СНИЗУ
                    Переключить_на_другую_ЗВ_панель("vvvv")
                    Return True
            End Select
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If


    End Function

    ''' <summary>
    ''' Panels directly on the main form are searched in PANELL. Left and right keep the candidates
    ''' in the same row; up and down keep those in the same column, and the nearest one is
    ''' activated. Panels inside a form whose name starts with "TXT " respond only to up and down,
    ''' among panels of that same form. With no active panel nothing happens.
    ''' </summary>
    Private Sub Переключить_на_другую_ЗВ_панель(Стрелка As String)

        If Активная_ЗВ_form Is Nothing Then
            Exit Sub
        End If

        ' mm is never assigned, so every PB_Mouse_клик call below receives Nothing as its mouse
        ' argument.
        Dim mm As MouseEventArgs

        Dim Нов_ЗВ_форм, Нов_ЗВ_форм_ВУ As ЗВ_form

        If CType(Активная_ЗВ_form, ЗВ_form).ParentForm.Name = "ФормА" Then

            ' Stored as Short, so a position outside −32768..32767 raises an overflow on this
            ' conversion.
            Dim Top_Активн_ЗВ_лев_угол As Short = Активная_ЗВ_form.Top
            Dim Left_Активн_ЗВ_лев_угол As Short = Активная_ЗВ_form.Left

            Select Case Стрелка
                Case "<<<<"
                    Dim Спиись_Нов_ЗВ_форм As New List(Of ЗВ_form)
                    For Each nn As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                        If nn.Visible = True Then
                            If nn IsNot Активная_ЗВ_form Then
                                Dim Top_nn As Short = nn.Top
                                ' Same row means the tops differ by less than half the active
                                ' panel's height. Example: active Top 100 and Height 80 give a
                                ' limit of 40. A panel at Top 130 qualifies (difference 30), one
                                ' at Top 150 does not (difference 50).
                                If nn.Left < Активная_ЗВ_form.Left And Math.Abs(Top_nn - Top_Активн_ЗВ_лев_угол) < Активная_ЗВ_form.Height \ 2 Then
                                    Спиись_Нов_ЗВ_форм.Add(nn)
                                End If
                            End If
                        End If
                    Next nn
                    Нов_ЗВ_форм = Спиись_Нов_ЗВ_форм.OrderBy(Function(f) f.Location.X).LastOrDefault

                    ' Candidates were sorted by X and the last one was taken. That is the largest
                    ' X still left of the active panel, which is the nearest one.
                    If Нов_ЗВ_форм IsNot Nothing Then
                        Нов_ЗВ_форм.PB_Mouse_клик(mm)
                    End If

                Case ">>>>"
                    Dim Спиись_Нов_ЗВ_форм As New List(Of ЗВ_form)
                    For Each nn As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                        If nn.Visible = True Then
                            If nn IsNot Активная_ЗВ_form Then
                                Dim Top_nn As Short = nn.Top
                                If nn.Left > Активная_ЗВ_form.Left And Math.Abs(Top_nn - Top_Активн_ЗВ_лев_угол) < Активная_ЗВ_form.Height \ 2 Then
                                    Спиись_Нов_ЗВ_форм.Add(nn)
                                End If
                            End If
                        End If
                    Next nn
                    Нов_ЗВ_форм = Спиись_Нов_ЗВ_форм.OrderBy(Function(f) f.Location.X).FirstOrDefault
                    ' Sorting by X and taking the first gives the smallest X right of the active
                    ' panel, the nearest one. If none exist, nothing changes.
                    If Нов_ЗВ_форм IsNot Nothing Then
                        Нов_ЗВ_форм.PB_Mouse_клик(mm)
                    End If

                Case "^^^^"
                    Dim Спиись_Нов_ЗВ_форм As New List(Of ЗВ_form)
                    For Each nn As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                        If nn.Visible = True Then
                            If nn IsNot Активная_ЗВ_form Then
                                Dim Left_nn As Short = nn.Left
                                ' Same column means the lefts differ by less than half the active
                                ' panel's width. Example: Width 120 gives a limit of 60, so a
                                ' panel whose Left is 50 pixels off qualifies and one 70 pixels
                                ' off does not.
                                If nn.Top < Активная_ЗВ_form.Top And Math.Abs(Left_nn - Left_Активн_ЗВ_лев_угол) < Активная_ЗВ_form.Width \ 2 Then
                                    Спиись_Нов_ЗВ_форм.Add(nn)
                                End If
                            End If
                        End If
                    Next nn
                    Нов_ЗВ_форм_ВУ = Спиись_Нов_ЗВ_форм.OrderByDescending(Function(f) f.Location.Y).FirstOrDefault

                    ' Descending Y with the first taken gives the lowest panel above the active
                    ' one, the nearest above.
                    If Нов_ЗВ_форм_ВУ IsNot Nothing Then
                        Нов_ЗВ_форм_ВУ.PB_Mouse_клик(mm)
                    End If

                Case "vvvv"
                    Dim Спиись_Нов_ЗВ_форм As New List(Of ЗВ_form)
                    For Each nn As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                        If nn.Visible = True Then
                            If nn IsNot Активная_ЗВ_form Then
                                Dim Left_nn As Short = nn.Left
                                If nn.Top > Активная_ЗВ_form.Top And Math.Abs(Left_nn - Left_Активн_ЗВ_лев_угол) < Активная_ЗВ_form.Width \ 2 Then
                                    Спиись_Нов_ЗВ_форм.Add(nn)
                                End If
                            End If
                        End If
                    Next nn
                    Нов_ЗВ_форм_ВУ = Спиись_Нов_ЗВ_форм.OrderByDescending(Function(f) f.Location.Y).LastOrDefault
                    ' Descending Y with the last taken gives the smallest Y below the active one,
                    ' the nearest below.
                    If Нов_ЗВ_форм_ВУ IsNot Nothing Then
                        Нов_ЗВ_форм_ВУ.PB_Mouse_клик(mm)
                    End If

            End Select

        End If

        ' Uses StartsWith, a .NET method, so this test stays case-sensitive even under Option
        ' Compare Text. Candidates come from the active panel's parent control and must share its
        ' ParentForm.
        If CType(Активная_ЗВ_form, ЗВ_form).ParentForm.Name.StartsWith("TXT ") Then

            If Стрелка = "^^^^" Then

                Dim Спиись_Все_ЗВ_панели_TXT_форм_выше_данной As New List(Of ЗВ_form)

                For Each nn As ЗВ_form In CType(Активная_ЗВ_form, ЗВ_form).Parent.Controls.OfType(Of ЗВ_form)()
                    If nn.ParentForm.Name.StartsWith("TXT ") AndAlso
                        nn.ParentForm Is Активная_ЗВ_form.ParentForm AndAlso
                        nn.Visible AndAlso nn IsNot Активная_ЗВ_form AndAlso
                        nn.Top < Активная_ЗВ_form.Top Then
                        Спиись_Все_ЗВ_панели_TXT_форм_выше_данной.Add(nn)
                    End If
                Next nn

                Dim Ближ_ЗВ_панель As ЗВ_form = Спиись_Все_ЗВ_панели_TXT_форм_выше_данной.OrderByDescending(Function(f) f.Location.Y).FirstOrDefault
                If Ближ_ЗВ_панель IsNot Nothing Then
                    Ближ_ЗВ_панель.PB_Mouse_клик(mm)
                    ' A Top below zero means the chosen panel has scrolled above the visible area.
                    ' The TXT form's ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова is called, then
                    ' this form's PB_Mouse_клик(False).
                    If Ближ_ЗВ_панель.Top < 0 Then
                        CType(Ближ_ЗВ_панель.ParentForm, TXT_form).ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
                        PB_Mouse_клик(False)
                    End If
                End If


            End If

            If Стрелка = "vvvv" Then

                Dim Спиись_Все_ЗВ_панели_TXT_форм_ниже_данной As New List(Of ЗВ_form)

                For Each nn As ЗВ_form In CType(Активная_ЗВ_form, ЗВ_form).Parent.Controls.OfType(Of ЗВ_form)()
                    If nn.ParentForm.Name.StartsWith("TXT ") AndAlso
                        nn.ParentForm Is Активная_ЗВ_form.ParentForm AndAlso
                        nn.Visible AndAlso nn IsNot Активная_ЗВ_form AndAlso
                        nn.Top > Активная_ЗВ_form.Top Then
                        Спиись_Все_ЗВ_панели_TXT_форм_ниже_данной.Add(nn)
                    End If
                Next nn

                Dim Ближ_ЗВ_панель As ЗВ_form = Спиись_Все_ЗВ_панели_TXT_форм_ниже_данной.OrderByDescending(Function(f) f.Location.Y).LastOrDefault
                If Ближ_ЗВ_панель IsNot Nothing Then
                    Ближ_ЗВ_панель.PB_Mouse_клик(mm)
                    ' Triggers when the chosen panel's top sits lower than the form height minus
                    ' the panel height. Example: a form Height of 600 and a panel Height of 80
                    ' trigger when Top > 520.
                    If Ближ_ЗВ_панель.Top > Ближ_ЗВ_панель.ParentForm.Height - Ближ_ЗВ_панель.Height Then
                        CType(Ближ_ЗВ_панель.ParentForm, TXT_form).ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
                        PB_Mouse_клик(False)
                    End If
                End If


            End If

        End If


    End Sub

    Private Sub Создать_новый_спектакль_кн_Click(sender As Object, e As EventArgs) Handles Создать_новый_спектакль_кн.Click

        ' When Ред_можно is False the click only returns focus; no show is created.
        If Ред_можно = False Then
            Focuss.Focus()
            Exit Sub
        End If
        Создать_новый_спектакль()

        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' The order is: ask for a name and validate it, handle text panels, then unbound sound panels,
    ''' then bound ones. After that the card fields are cleared, the show is saved under the new
    ''' name and reloaded from folder\name\name.ini. Text editing is switched on and the scene
    ''' buttons are refreshed.
    ''' </summary>
    Private Sub Создать_новый_спектакль()

        Dim ИД_исх_спектакля As String = Спектакль_lbl.Text
        ' Replace removes every "РЕЗЕРВ_" occurrence in the label, not only the leading one,
        ' before the label is offered as the default name.
        If ИД_исх_спектакля.StartsWith("РЕЗЕРВ_") Then
            ИД_исх_спектакля = Replace(ИД_исх_спектакля, "РЕЗЕРВ_", "")
        End If
        ИД_исх_спектакля = Trim(ИД_исх_спектакля)


        Dim sss As String =
        InputBox("Введите название создаваемого спектакля" & Chr(13) &
                         "Цифры в конце названия НЕ ДОПУСКАЮТСЯ." & Chr(13) &
                         "Новый спектакль будет создан в папке," & Chr(13) &
                         "указанной в настройках программы.",
         "Создание нового спектакля",
         ИД_исх_спектакля, , )

        sss = Trim(sss)

        ' InputBox returns an empty string on Cancel too, so cancelling and entering only spaces
        ' both abort.
        If sss = "" Then
            Exit Sub
        End If

        ' # in Like matches one digit, so "*#" rejects any name ending in a digit. "Act2" is
        ' rejected, "Act2b" is accepted.
        If sss Like "*#" Then
            MsgBox("Название спектакля не должно заканчиваться на цифру." & Chr(13) &
                   "Цифровой индекс к названию спектакля можно добавлять" & Chr(13) &
                   "только в специальном поле справа от названия спектакля." & Chr(13) & Chr(13) &
                   "Дайте создаваемому спектаклю другое название (без цифр в конце).")
            Exit Sub
        End If

        ' Doubled backslashes are collapsed, so a folder setting ending in "\" still builds one
        ' path. Example: "C:\Data\" gives "C:\Data\\Act\" and then "C:\Data\Act\". The new name
        ' must not already exist as a folder.
        If IO.Directory.Exists(Trim(Replace(Настр.Папка_хранения_спектаклей_тб.Text & "\" & sss & "\", "\\", "\"))) Then
            MsgBox("Папка для спектакля с названием" & Chr(13) &
                   Chr(34) & sss & Chr(34) & Chr(13) &
                   "уже существует." & Chr(13) & Chr(13) &
                   "Дайте создаваемому спектаклю другое название." & Chr(13) & Chr(13) &
                   "Цифры в конце названия НЕ ДОПУСКАЮТСЯ.")
            Exit Sub
        End If

        Назв_исх_спектакля = Спектакль_lbl.Text
        Назв_нов_спектакля = sss


        Dim ПрежЗВФорм_спис, ПрежТХТФорм_спис As New List(Of Form)

        ' Counts only TXT_form controls placed directly in the main PANELL.
        Dim Колич_ТХТформ As Short = Me.PANELL.Controls.OfType(Of TXT_form).Count

        If Колич_ТХТформ > 0 Then

            If MsgBox("В прежнем спектакле" & Chr(13) & Chr(13) &
                      Chr(34) & Спектакль_lbl.Text & " " & Index_тб.Text & Chr(34) & Chr(13) & Chr(13) &
                      "имеется " & Колич_ТХТформ.ToString & " ТЕКСТОВЫХ панелей." & Chr(13) &
                       "ПЕРЕНЕСТИ их в новый спектакль" & Chr(13) & Chr(13) &
                      Chr(34) & sss & Chr(34) & "?",
                       MsgBoxStyle.YesNo) = MsgBoxResult.No Then

                ' Disposing a panel removes it from PANELL.Controls during enumeration, which can
                ' skip the next item. The pass is repeated nine times so skipped ones are closed
                ' on later passes; all nine passes run regardless.
                For n As Integer = 0 To 8
                    For Each tt As TXT_form In Me.PANELL.Controls.OfType(Of TXT_form)
                        tt.Close()
                        tt.Dispose()
                    Next tt
                Next n
            Else
                Перенести_сценарии_в_нов_спектакль()

            End If

        End If

        ' Unbound panels are the ЗВ_form controls placed directly in the main PANELL, not inside
        ' any text panel.
        For Each ЗВ As ЗВ_form In Me.PANELL.Controls.OfType(Of ЗВ_form)
            ПрежЗВФорм_спис.Add(ЗВ)
        Next ЗВ

        If ПрежЗВФорм_спис.Count > 0 Then

            If MsgBox("В прежнем спектакле" & Chr(13) & Chr(13) &
                      Chr(34) & Спектакль_lbl.Text & " " & Index_тб.Text & Chr(34) & Chr(13) & Chr(13) &
                      "имеется " & ПрежЗВФорм_спис.Count.ToString &
                      " НЕпривязанных ЗВУКОВЫХ панелей." & Chr(13) &
                       "ПЕРЕНЕСТИ их в новый спектакль" & Chr(13) & Chr(13) &
                      Chr(34) & sss & Chr(34) & "?",
                       MsgBoxStyle.YesNo) = MsgBoxResult.No Then

                For n As Integer = 0 To 8
                    For Each ЗВ As ЗВ_form In Me.PANELL.Controls.OfType(Of ЗВ_form)
                        ЗВ.Close()
                        ЗВ.Dispose()
                    Next ЗВ
                Next n

                Me.PB.BackgroundImage = Nothing
                Полз_LR_в_положение_по_умолч_50()
                Полз_ГР_в_положение_по_умолч_50()
            Else
                Перенести_карт_и_звуки_в_нов_спектакль()
            End If

        End If

        ' Bound panels are those inside each remaining TXT form's own PANELL. If the text panels
        ' were closed above, this list can only hold panels of forms still present.
        For Each ТХ_ф As TXT_form In Me.PANELL.Controls.OfType(Of TXT_form)
            For Each ЗВ As ЗВ_form In ТХ_ф.PANELL.Controls.OfType(Of ЗВ_form)
                ПрежТХТФорм_спис.Add(ЗВ)
            Next ЗВ
        Next ТХ_ф

        If ПрежТХТФорм_спис.Count > 0 Then

            If MsgBox("В прежнем спектакле" & Chr(13) & Chr(13) &
                      Chr(34) & Спектакль_lbl.Text & " " & Index_тб.Text & Chr(34) & Chr(13) & Chr(13) &
                      "имеется " & ПрежТХТФорм_спис.Count.ToString &
                      " ПРИВЯЗАННЫХ ЗВУКОВЫХ  панелей." & Chr(13) &
                       "ПЕРЕНЕСТИ их в новый спектакль" & Chr(13) & Chr(13) &
                      Chr(34) & sss & Chr(34) & "?",
                       MsgBoxStyle.YesNo) = MsgBoxResult.No Then

                ' The nested nine-pass loops repeat the closing for both the text forms and their
                ' panels, for the same skipped-item reason as above.
                For n As Integer = 0 To 8
                    For Each ТХТ_f As TXT_form In Me.PANELL.Controls.OfType(Of TXT_form)
                        For m As Integer = 0 To 8
                            For Each ЗВ_ As ЗВ_form In ТХТ_f.PANELL.Controls.OfType(Of ЗВ_form)
                                ЗВ_.Close()
                                ЗВ_.Dispose()
                            Next ЗВ_
                        Next m
                    Next ТХТ_f
                Next n

                ' Both the unbound and the bound "Yes" answers call the same
                ' Перенести_карт_и_звуки_в_нов_спектакль. A "No" for either clears the card
                ' picture and resets both sliders.
                Me.PB.BackgroundImage = Nothing
                Полз_LR_в_положение_по_умолч_50()
                Полз_ГР_в_положение_по_умолч_50()
            Else
                Перенести_карт_и_звуки_в_нов_спектакль()
            End If

        End If

        Обнулить_поля_карточки_панели()
        Сохр_спектакль("", Назв_нов_спектакля)
        Загрузить_спектакль(Настр.Папка_хранения_спектаклей_тб.Text & "\" & Назв_нов_спектакля & "\" & Назв_нов_спектакля & ".ini")

        Ред_TXT_можно = True
        Ред_TXT_можно_нельзя()
        Обновить_кнн_Сцен()

    End Sub

End Class
