' Main form logic that sizes the window, rebuilds the scene buttons, runs consistency checks over
' text panels (TXT_form) and sound panels (ЗВ_form) inside PANELL, moves the sound panels, and
' opens a text panel at a chosen scene phrase. The three size toggles share the saved
' Top/Left/Width/Height fields, so each one restores whatever values were last saved for its own
' axis. Обновить_кнн_Сцен clears the red frames and the old scene buttons before it adds new ones
' and re-runs the checks, so only faults found in the current run stay marked. The timer handlers
' near the end all call one routine, ТCТ_is_10_т.
Option Compare Text
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.IO
Imports NAudio.Wave
Imports System.Threading


Partial Public Class ФормА
    Inherits Form


#Region "ОБЩИЕ ПЕРЕМЕННЫЕ"

    Public Идёт_загрузка_спектакля_из_шаблона As Boolean 'чтобы в этот момент не запускать ПРОВЕРИТЬ СУЩЕСТВОВАНИЕ ЗВУКОВЫХ ФАЙЛОВ И КАРТИНОК
    Public Активная_ЗВ_form As Form 'текущая активная ЗВ форма
    Public Активная_TXT_form As Form 'текущая активная ТХТ форма
    ''' <summary>
    ''' Read in Сцена_кн_клик to pick the text background colour: the settings colour when False,
    ''' light green when True. Обновить_кнн_Сцен_кн_Click flips it off and back on to repaint the
    ''' edit button.
    ''' </summary>
    Public Ред_TXT_можно As Boolean

    Friend WithEvents Все_БП_ЗВ_панели_наверх_кн As Button
    Friend WithEvents На_весь_экран_кн As Button
    ''' <summary>
    ''' Marker placed 8 px below the top of the last clicked scene button and raised after each
    ''' rebuild so the new buttons do not cover it.
    ''' </summary>
    Friend WithEvents Метка_тек_сцены_PB As PictureBox


#End Region

#Region "ВСЁ О ЧАСТИ"


#End Region

#Region "ВСЁ О ШАПКЕ"

    ''' <summary>
    ''' Previous window bounds, written only when a toggle enlarges the window. They stay zero until
    ''' the first enlargement, so a restore before any save uses zeros. The full-height toggle saves
    ''' only Top/Height and the full-width toggle only Left/Width.
    ''' </summary>
    Private Top_окна_пред As Integer
    Private Left_окна_пред As Integer
    Private Высота_окна_пред As Integer
    Private Ширина_окна_пред As Integer

    Private Sub Шапка_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseDoubleClick, Спектакль_lbl.MouseDoubleClick, На_весь_экран_кн.Click
        ' Enlarges if either side is smaller than the working area and restores only when both
        ' sides already reach it. For example, width 1920 and height 800 on a 1920×1040 working
        ' area still enlarges.
        If Height < My.Computer.Screen.WorkingArea.Height Or Width < My.Computer.Screen.WorkingArea.Width Then
            Top_окна_пред = Top
            Left_окна_пред = Left
            Ширина_окна_пред = Width
            Высота_окна_пред = Height
            ' The window is placed at screen coordinates 0,0, not at the working area's own
            ' origin.
            Top = 0
            Left = 0
            Width = My.Computer.Screen.WorkingArea.Width
            Height = My.Computer.Screen.WorkingArea.Height
            На_весь_экран_кн.Image = My.Resources.Свернуть_до_прежних_размеров
        Else
            ' Restoring puts back all four saved values, including any that the full-height or
            ' full-width toggles wrote later.
            Top = Top_окна_пред
            Left = Left_окна_пред
            Width = Ширина_окна_пред
            Height = Высота_окна_пред
            На_весь_экран_кн.Image = My.Resources.Развернуть_на_весь_экран
        End If
        ' Moves keyboard focus off the clicked control onto Focuss, which every button handler
        ' here also does.
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' After the height toggle the button is raised again because it can be overlapped by
    ''' neighbouring buttons.
    ''' </summary>
    Private Sub На_всю_высоту_кн_Click(sender As Object, e As EventArgs) Handles На_всю_высоту_кн.Click
        Форма_на_всю_высоту_экрана()
        На_всю_высоту_кн.BringToFront()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Same toggle as the full-screen one, but only on the vertical axis. It is public so that
    ''' other code can call it.
    ''' </summary>
    Public Sub Форма_на_всю_высоту_экрана()
        If Height < My.Computer.Screen.WorkingArea.Height Then
            Top_окна_пред = Top
            Высота_окна_пред = Height
            Top = 0
            Height = My.Computer.Screen.WorkingArea.Height
        Else
            Top = Top_окна_пред
            Height = Высота_окна_пред
        End If
    End Sub

    ''' <summary>
    ''' Horizontal counterpart of Форма_на_всю_высоту_экрана, with the same save-then-restore rule
    ''' on Left and Width.
    ''' </summary>
    Private Sub На_всю_ширину_кн_Click(sender As Object, e As EventArgs) Handles На_всю_ширину_кн.Click
        If Width < My.Computer.Screen.WorkingArea.Width Then
            Left_окна_пред = Left
            Ширина_окна_пред = Width
            Left = 0
            Width = My.Computer.Screen.WorkingArea.Width
        Else
            Left = Left_окна_пред
            Width = Ширина_окна_пред
        End If
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Hides all three message boards, then turns the edit mode off and refreshes its button so it
    ''' repaints before the rebuild. The original mode is then restored and the full scene rebuild
    ''' runs.
    ''' </summary>
    Private Sub Обновить_кнн_Сцен_кн_Click(sender As Object, e As EventArgs) Handles Обновить_кнн_Сцен_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()
        Dim Было As Boolean = Ред_TXT_можно
        Ред_TXT_можно = False
        Ред_TXT_можно_нельзя()
        Ред_TXT_кн.Refresh()
        Ред_TXT_можно = Было
        Ред_TXT_можно_нельзя()
        Обновить_кнн_Сцен()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Ordered rebuild: the active sound panel is captured first, red frames are cleared, buttons
    ''' are rebuilt, the overlap, key-word, binding-phrase, file-existence and queue-number checks
    ''' run, and then the active panel is re-activated.
    ''' </summary>
    Public Sub Обновить_кнн_Сцен()

        ' CType gives Nothing when no sound panel is active. It throws if Активная_ЗВ_form holds a
        ' form of another type.
        Dim ЗВ_форма As ЗВ_form = CType(Активная_ЗВ_form, ЗВ_form)
        Снять_красную_рамку_со_всех_ЗВ_и_TXT_панелей()
        Удалить_прежние_кнн_сцен()
        Добавить_кнн_Сцен()
        Метка_тек_сцены_PB.BringToFront()
        Выявить_наложение_ЗВ_панелей(False)
        Выявить_TXT_панели_с_ненайденными_КЛЮЧ_словами()
        Выявить_одинаковые_фразы_привязки_для_каждой_ТХТ_панели()
        ' File-existence checking is skipped while a show is being loaded from a template.
        If Идёт_загрузка_спектакля_из_шаблона = False Then 'чтобы в этот момент не запускать ПРОВЕРИТЬ СУЩЕСТВОВАНИЕ ЗВУКОВЫХ ФАЙЛОВ И КАРТИНОК
            Пров_сущ_роликов_и_картинок()
        End If
        ' Re-activates the previously active sound panel after the rebuild so its properties are
        ' shown again.
        If ЗВ_форма IsNot Nothing Then
            ЗВ_форма.Активировать_ЗВ_form()
            ЗВ_форма.Отразить_Свва_юнита()
        End If
        Dim Все_ЗВ_formы_л As List(Of ЗВ_form) = New List(Of ЗВ_form)
        Все_ЗВ_formы_л = Получить_список_всех_ЗВ_form()
        ' BG_кнопок_Сцен runs once per sound panel inside the loop, and then each panel sets its
        ' pause icon on the scene buttons.
        For Each Ит As ЗВ_form In Все_ЗВ_formы_л
            BG_кнопок_Сцен()
            Ит.На_кнн_сцен_значок_паузы()
        Next
        Проверка_повторных_NN_в_очередях()
        ' Keeps the message board above the freshly added scene buttons when it is showing.
        If Tablo.Visible = True Then Tablo.BringToFront()
    End Sub

    ''' <summary>
    ''' For every text panel in PANELL, checks each sound panel nested in that text panel's own
    ''' PANELL. It counts how often the panel's binding phrase occurs in the scene text, with
    ''' punctuation stripped from both. More than one occurrence posts a message and frames both
    ''' panels red.
    ''' </summary>
    Private Sub Выявить_одинаковые_фразы_привязки_для_каждой_ТХТ_панели()
        Dim Фраза_привяз As String
        Dim Сцена_ТХТ_панели_текст As String
        For Each ТХТ_панель As TXT_form In PANELL.Controls.OfType(Of TXT_form)()
            Dim Количество_повторений As Int16 = 0
            For Each ЗВ_панель As ЗВ_form In ТХТ_панель.PANELL.Controls.OfType(Of ЗВ_form)()
                Фраза_привяз = ЗВ_панель.Привяз
                If Фраза_привяз IsNot Nothing Then
                    Сцена_ТХТ_панели_текст = ТХТ_панель.Сцена_RTB.Text
                    Сцена_ТХТ_панели_текст = Replace(Сцена_ТХТ_панели_текст, "\r?\n", vbLf, , , vbTextCompare)
                    Сцена_ТХТ_панели_текст = Regex.Replace(Сцена_ТХТ_панели_текст, "[^\w\s]", "")  ' в привязке знаки препинания не важны'
                    Фраза_привяз = Regex.Replace(Фраза_привяз, "[^\w\s]", "")  ' в привязке знаки препинания не важны'
                    Количество_повторений = Проверить_колво_ключ_фраз_в_тексте_сцены(Сцена_ТХТ_панели_текст, Фраза_привяз)
                    ' A single occurrence is the expected case. Zero occurrences are not reported
                    ' here; Выявить_TXT_панели_с_ненайденными_КЛЮЧ_словами handles missing
                    ' phrases.
                    If Количество_повторений > 1 Then
                        Dim Раза_раз As String
                        ' Russian plural choice: counts ending in 2, 3 or 4 take "раза" unless
                        ' they end in 12, 13 or 14. So 3 and 22 give "раза", while 5, 12 and 13
                        ' give "раз".
                        If ((Количество_повторений.ToString.EndsWith("2") Or Количество_повторений.ToString.EndsWith("3") _
                        Or Количество_повторений.ToString.EndsWith("4")) _
                        And Not (Количество_повторений.ToString.EndsWith("12") Or Количество_повторений.ToString.EndsWith("13") Or Количество_повторений.ToString.EndsWith("14"))) Then
                            Раза_раз = "  раза"
                        Else
                            Раза_раз = "  раз"
                        End If
                        В_Tablo("В тексте сцены" & vbCr & ТХТ_панель.Назв_сцены_lbl.Text & vbCr & _
                        "используемая фраза привязки" & vbCr & Chr(34) & Фраза_привяз & Chr(34) & _
                        vbCr & "встречается" & "  " & Количество_повторений.ToString & Раза_раз & ".", "Нейтр")
                        ЗВ_панель.Пометить_ЗВ_панель_красной_рамкой()
                        ТХТ_панель.Пометить_TXT_панель_красной_рамкой()
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Counts non-overlapping, case-insensitive ordinal matches by jumping past each match. For
    ''' example, "аа" in "аааа" gives 2, and in "ааа" gives 1.
    ''' </summary>
    Private Function Проверить_колво_ключ_фраз_в_тексте_сцены(Текст_сцены As String, Ключ_фраза As String) As Int16
        ' An empty phrase returns 0 at once. Otherwise IndexOf would keep matching at the same
        ' position.
        If String.IsNullOrEmpty(Ключ_фраза) Then Return 0
        Dim Количество_вхождений As Integer = 0
        Dim ТекПоз As Integer = 0
        ' Each match moves ТекПоз past the phrase, so the loop ends once ТекПоз reaches the text
        ' length or IndexOf returns -1.
        While ТекПоз < Текст_сцены.Length
            ТекПоз = Текст_сцены.IndexOf(Ключ_фраза, ТекПоз, StringComparison.OrdinalIgnoreCase)
            If ТекПоз = -1 Then Exit While
            Количество_вхождений += 1
            ТекПоз += Ключ_фраза.Length
        End While
        ' CShort throws an OverflowException if the count exceeds 32767.
        Return CShort(Количество_вхождений)
    End Function

    ''' <summary>
    ''' Builds one button per .rtf file in the show's scene folder, copying the look of the sample
    ''' button Образец_кн_Сцена. Each button's Tag holds the file's full path.
    ''' </summary>
    Private Sub Обновить_кнн___Сцен___RTF()
        Dim Имя_сцены As String
        Dim Номер_сцены As String = Index_тб.Text
        Номер_сцены = Trim(Номер_сцены)
        Dim Путь_к_папке_car_Сцены As String
        Dim Спект_лбл As String = Спектакль_lbl.Text
        ' A leading "РЕЗЕРВ_" is removed so a reserve copy resolves to the same folder name.
        If Спект_лбл.StartsWith("РЕЗЕРВ_") Then Спект_лбл = Replace(Спект_лбл, "РЕЗЕРВ_", "", , , vbTextCompare)
        Спект_лбл = Trim(Спект_лбл)
        ' With an empty index the folder is "…\<show>\Сцены\". Otherwise it is "…\<show>\Сцены
        ' <index>\", e.g. storage "D:\Спект", label "Гамлет" and index "2" give
        ' "D:\Спект\Гамлет\Сцены 2\".
        If Номер_сцены = "" Then
            Путь_к_папке_car_Сцены = Настр.Папка_хранения_спектаклей_тб.Text & "\" + Спект_лбл & "\Сцены\"
            Путь_к_папке_car_Сцены = Replace(Путь_к_папке_car_Сцены, "\\", "\", , , vbTextCompare)
            Путь_к_папке_car_Сцены = Trim(Путь_к_папке_car_Сцены)
        Else
            Путь_к_папке_car_Сцены = Настр.Папка_хранения_спектаклей_тб.Text & "\" + Спект_лбл & "\Сцены " + Номер_сцены & "\"
            Путь_к_папке_car_Сцены = Replace(Путь_к_папке_car_Сцены, "\\", "\", , , vbTextCompare)
            Путь_к_папке_car_Сцены = Trim(Путь_к_папке_car_Сцены)
        End If
        ' A missing folder posts a message and leaves the existing buttons untouched, because
        ' removal only happens after this check.
        If Not Directory.Exists(Путь_к_папке_car_Сцены) Then
            В_Tablo("Папки со сценами " & vbCr & Path.GetFileNameWithoutExtension(Путь_к_папке_car_Сцены) & vbCr & "не существует." & _
            vbCr & "Заполнить таблицу списка сцен невозможно.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If
        Удалить_прежние_кнн_сцен()
        ' N starts at 0 and counts the created buttons; it sets both the name suffix and the
        ' vertical slot.
        Dim N As Int16
        For Each Файы_сцен As String In Directory.GetFiles(Путь_к_папке_car_Сцены, "*.rtf")
            Имя_сцены = Path.GetFileNameWithoutExtension(Файы_сцен)
            Dim Позиция_верт As Integer = Образец_кн_Сцена.Top
            Dim Позиция_горизонт As Integer = Образец_кн_Сцена.Left
            Dim new_btn As New Button
            ' The "Сцена_N_кннн" pattern is what Удалить_прежние_кнн_сцен matches when clearing
            ' buttons.
            new_btn.Name = "Сцена_" & N.ToString & "_кннн"
            new_btn.Text = Имя_сцены
            ' Stacks buttons directly below the sample. With sample Top 100 and height 30, the
            ' third button (N = 2) gets Top 100 + 60 + 2 = 162. The 2 px offset is added once, not
            ' per button.
            new_btn.Top = Позиция_верт + Образец_кн_Сцена.Height * N + 2
            new_btn.Left = Позиция_горизонт
            new_btn.Size = Образец_кн_Сцена.Size
            new_btn.Anchor = Образец_кн_Сцена.Anchor
            new_btn.BackColor = Образец_кн_Сцена.BackColor
            new_btn.ForeColor = Образец_кн_Сцена.ForeColor
            new_btn.BackgroundImage = Образец_кн_Сцена.BackgroundImage
            new_btn.BackgroundImageLayout = Образец_кн_Сцена.BackgroundImageLayout
            new_btn.Font = Образец_кн_Сцена.Font
            new_btn.Cursor = Образец_кн_Сцена.Cursor
            new_btn.FlatStyle = Образец_кн_Сцена.FlatStyle
            new_btn.FlatAppearance.BorderColor = Образец_кн_Сцена.FlatAppearance.BorderColor
            new_btn.FlatAppearance.BorderSize = Образец_кн_Сцена.FlatAppearance.BorderSize
            ' The full file path is kept in Tag for the click handler.
            new_btn.Tag = Файы_сцен
            new_btn.Visible = True
            Me.Controls.Add(new_btn)
            ' The handler is attached in code because the buttons do not exist at design time.
            AddHandler new_btn.Click, AddressOf Сцена_кн_Click
            new_btn.BringToFront()
            N = CShort(N + 1)
        Next
    End Sub

    ''' <summary>
    ''' Disposes every button on the form whose name starts with "Сцена_" and ends with "_кннн". It
    ''' then resets the refresh button's look, clearing any red text set by the queue check.
    ''' </summary>
    Public Sub Удалить_прежние_кнн_сцен()
        ' The removal pass runs 16 times, while Dispose takes buttons out of Me.Controls during
        ' the enumeration. Later passes remove any buttons an earlier pass did not reach.
        For Index_кннн As Integer = 1 To 16
            For Each btn_сцены As Button In Me.Controls.OfType(Of Button)()   ' Удалить прежние btn_сцены 
                If btn_сцены.Name.StartsWith("Сцена_") And btn_сцены.Name.EndsWith("_кннн") Then
                    btn_сцены.Dispose()
                End If
            Next
        Next
        Обновить_кнн_Сцен_кн.BackgroundImage = My.Resources.Кн_чёрн
        Обновить_кнн_Сцен_кн.ForeColor = Color.Gainsboro
    End Sub

    ''' <summary>
    ''' Finds duplicate queue numbers in two groups: sound panels lying directly in PANELL, then the
    ''' sound panels inside each text panel. A HashSet shorter than its source list means a
    ''' duplicate; for example, [1, 2, 2] gives a set of 2 against a list of 3. Values equal to 8008
    ''' are left out of both checks.
    ''' </summary>
    Public Sub Проверка_повторных_NN_в_очередях()
        Dim N As Short
        Dim НАЙДЕННЫЕ_номера_очереди As List(Of Short) = New List(Of Short)

        For Each ЗВ_form As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
            N = ЗВ_form.Получить_N_очереди()
            If N <> 8008 Then НАЙДЕННЫЕ_номера_очереди.Add(N)
        Next
        '-------Проверка_повторных_NN_в_непривязанной_очереди---------
        Dim hs1 = New HashSet(Of Short)(НАЙДЕННЫЕ_номера_очереди)
        ' A duplicate among the unbound panels turns the refresh button's text tomato. Bound
        ' duplicates instead mark the text panel and its scene button.
        If hs1.Count <> НАЙДЕННЫЕ_номера_очереди.Count Then
            В_Tablo("Среди НЕпривязанных ЗВ панелей" & _
            " есть ЗВ панели с одинаковыми номерами очереди.", "")
            Обновить_кнн_Сцен_кн.ForeColor = Color.Tomato
        End If
        '-------Проверка_повторных_NN_в_привязанной_очереди
        For Each TXT_form As TXT_form In PANELL.Controls.OfType(Of TXT_form)()
            НАЙДЕННЫЕ_номера_очереди.Clear()
            ' The list is cleared per text panel so that each panel is checked only against its
            ' own sound panels.
            For Each ЗВ_form As ЗВ_form In TXT_form.PANELL.Controls.OfType(Of ЗВ_form)()
                N = ЗВ_form.Получить_N_очереди()
                If N <> 8008 Then
                    НАЙДЕННЫЕ_номера_очереди.Add(N)
                End If
            Next
            Dim hs2 = New HashSet(Of Short)(НАЙДЕННЫЕ_номера_очереди)
            If hs2.Count <> НАЙДЕННЫЕ_номера_очереди.Count Then
                В_Tablo("В ТХТ поле " & TXT_form.Назв_TXT_панели_lbl.Text & vbCr & "есть ЗВ панели с одинаковыми номерами очереди.", "")
                TXT_form.Пометить_TXT_панель_красной_рамкой()
                Кн_Сцены_красным(TXT_form)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Derives a scene button's name from the text panel's scene label. For example, "Сцена 3"
    ''' becomes "Сцена_3_кннн", matching names made from the button index. If no such button exists,
    ''' nothing changes.
    ''' </summary>
    Private Sub Кн_Сцены_красным(TXT_форма As TXT_form)
        Dim Назв_сцены_на_кн_сцен As String = Replace(TXT_форма.Назв_сцены_lbl.Text, "Сцена ", "Сцена_", , , vbTextCompare)
        Назв_сцены_на_кн_сцен = Назв_сцены_на_кн_сцен & "_кннн"
        ' Searches only the form's direct children, where the scene buttons are added.
        If Me.Controls.Find(Назв_сцены_на_кн_сцен, False).Length > 0 Then
            CType(Me.Controls.Find(Назв_сцены_на_кн_сцен, False)(0), Button).ForeColor = Color.Tomato
        End If
    End Sub

#End Region

#Region "ВСЁ О ПАНЕЛЕ"

    ''' <summary>
    ''' Runs only when the scroll option is checked. If the cursor is over a visible text panel, the
    ''' sound panels are not moved, but the hidden-panel counts are still refreshed.
    ''' </summary>
    Private Sub PANELL_MouseWheel(sender As Object, e As MouseEventArgs)
        If Настр.Прокручивать_ЗВ_панели_V.Checked = True Then
            Dim mousePos As Point = PANELL.PointToClient(Cursor.Position)
            For Each ТХТ_панель As TXT_form In PANELL.Controls.OfType(Of TXT_form)()
                If ТХТ_панель.Visible Then
                    Dim ТХТ_панель_Bounds As Rectangle = ТХТ_панель.Bounds
                    If ТХТ_панель_Bounds.Contains(mousePos) Then GoTo Проверка_скрытых
                End If
            Next
            Dim pix_delta As Integer
            ' Each wheel event moves the panels 8 px whatever the size of Delta. A positive Delta
            ' moves them down.
            If e.Delta > 0 Then
                pix_delta = 8
            Else
                pix_delta = -8
            End If
            ' Moves every sound panel directly in PANELL by the same amount, then raises ГГ_pnl
            ' above them.
            For Each ЗВ_form As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                With ЗВ_form
                    .Top += pix_delta
                    ЗВ_form.BringToFront()
                End With
            Next
            ГГ_pnl.BringToFront()
Проверка_скрытых:
            Проверить_скрытые_БП_ЗВ_панели()
        End If
    End Sub

    Private Sub Все_БП_ЗВ_панели_наверх_кн_Click(sender As Object, e As EventArgs) Handles Все_БП_ЗВ_панели_наверх_кн.Click
        Все_БП_ЗВ_панели_наверх()
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Shifts all sound panels by one offset so the topmost gets Top 0, keeping their spacing. For
    ''' example, Tops -120 and 40 become 0 and 160.
    ''' </summary>
    Private Sub Все_БП_ЗВ_панели_наверх()
        Dim ВЕРХНЯЯ As ЗВ_form = Nothing
        For Each ЗВ_форма As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
            If ВЕРХНЯЯ Is Nothing OrElse ЗВ_форма.Top < ВЕРХНЯЯ.Top Then
                ВЕРХНЯЯ = ЗВ_форма
            End If
        Next
        ' With no sound panels, nothing moves, but the counts and z-order are still refreshed.
        If ВЕРХНЯЯ IsNot Nothing Then
            Dim Delta_top As Integer = -ВЕРХНЯЯ.Top
            For Each ЗВ_форма As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                With ЗВ_форма
                    .Top += Delta_top
                End With
            Next
        End If
        Проверить_скрытые_БП_ЗВ_панели()
        ' Z-order from the bottom up: the sound panels, then ГГ_pnl, then the message board.
        For Each ЗВ_форма As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
            ЗВ_форма.BringToFront()
        Next
        ГГ_pnl.BringToFront()
        Tablo.BringToFront()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Counts sound panels whose vertical centre lies off-view and shows the counts on the button,
    ''' with the "above" count on the first line and the "below" count on the second.
    ''' </summary>
    Public Sub Проверить_скрытые_БП_ЗВ_панели()
        Dim Все_БП_ЗВ_панели_вверху_скрыты As Int16 = 0
        Dim Все_БП_ЗВ_панели_внизу_скрыты As Int16 = 0
        Все_БП_ЗВ_панели_наверх_кн.Text = ""  'форматировка чтобы текст был ровно отцентрован на кнопке
        For Each ЗВ_форма As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
            ' Centre relative to PANELL. A panel with Top -50 and height 40 has centre -30, so it
            ' counts as hidden above.
            Dim Абс_T As Integer = ЗВ_форма.Top + ЗВ_форма.Height \ 2
            If PANELL.Top + Абс_T < PANELL.Top Then Все_БП_ЗВ_панели_вверху_скрыты = CShort(Все_БП_ЗВ_панели_вверху_скрыты + 1)
            ' "Below" covers two cases: a panel to the right of ГГ_pnl's left edge, minus 4 px,
            ' whose centre is below ГГ_pnl's top, so it sits behind ГГ_pnl; or any panel whose
            ' centre is below PANELL's height. The PANELL.Top added on both sides cancels out.
            If (ЗВ_форма.Left > ГГ_pnl.Left - 4 And PANELL.Top + Абс_T > PANELL.Top + ГГ_pnl.Top) _
            Or PANELL.Top + Абс_T > PANELL.Top + PANELL.Height Then _
            Все_БП_ЗВ_панели_внизу_скрыты = CShort(Все_БП_ЗВ_панели_внизу_скрыты + 1)
        Next
        Dim str_вверх As String = Все_БП_ЗВ_панели_вверху_скрыты.ToString
        Dim str_вниз As String = Все_БП_ЗВ_панели_внизу_скрыты.ToString
        ' A zero count is shown as a space so the two text lines keep their centring.
        If Все_БП_ЗВ_панели_вверху_скрыты = 0 Then str_вверх = " "
        If Все_БП_ЗВ_панели_внизу_скрыты = 0 Then str_вниз = " "
        Все_БП_ЗВ_панели_наверх_кн.Text = str_вверх & vbCr & str_вниз
    End Sub

    ''' <summary>
    ''' Moves all sound panels by one offset so the leftmost gets Left 0, keeping their relative
    ''' positions.
    ''' </summary>
    Private Sub Прижать_к_ЛЕВОМУ_краю_кн_Click(sender As Object, e As EventArgs) Handles Прижать_к_ЛЕВОМУ_краю_кн.Click
        Dim Сам_Левый As ЗВ_form = Nothing
        For Each ЗВ_форма As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
            If Сам_Левый Is Nothing OrElse ЗВ_форма.Left < Сам_Левый.Left Then
                Сам_Левый = ЗВ_форма
            End If
        Next
        If Сам_Левый IsNot Nothing Then
            Dim Delta_Left As Integer = -Сам_Левый.Left
            For Each ЗВ_форма As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                With ЗВ_форма
                    .Left += Delta_Left
                End With
            Next
        End If
        For Each ЗВ_форма As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
            ЗВ_форма.BringToFront()
        Next
        ГГ_pnl.BringToFront()
        Tablo.BringToFront()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Moves all sound panels so the rightmost edge meets PANELL's client width. For example,
    ''' client width 1000 and rightmost Right 1150 give an offset of -150.
    ''' </summary>
    Private Sub Прижать_к_ПРАВОМУ_краю_кн_Click(sender As Object, e As EventArgs) Handles Прижать_к_ПРАВОМУ_краю_кн.Click
        Dim Сам_Правый As ЗВ_form = Nothing
        For Each ЗВ_форма As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
            If Сам_Правый Is Nothing OrElse ЗВ_форма.Right > Сам_Правый.Right Then
                Сам_Правый = ЗВ_форма
            End If
        Next
        If Сам_Правый IsNot Nothing Then
            Dim Размер = PANELL.ClientSize
            Dim Delta_Left As Integer = Размер.Width - Сам_Правый.Right
            For Each ЗВ_форма As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                With ЗВ_форма
                    .Left += Delta_Left
                End With
            Next
        End If
        For Each ЗВ_форма As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
            ЗВ_форма.BringToFront()
        Next
        ГГ_pnl.BringToFront()
        Tablo.BringToFront()
        Focuss.Focus()
    End Sub


#End Region

#Region "ВСЁ ПРО КНОПКИ"


#End Region

#Region "СЦЕНЫ"

    Private Sub Образец_кн_Сцена_Click(sender As Object, e As EventArgs) Handles Образец_кн_Сцена.Click
    End Sub

    ''' <summary>
    ''' sender.Top is late-bound. The marker is moved and shown even when Сцена_кн_клик exits early.
    ''' </summary>
    Private Sub Сцена_кн_Click(sender As Object, e As EventArgs)
        Сцена_кн_клик(sender)
        Метка_тек_сцены_PB.Top = CInt(sender.Top + 8)
        Метка_тек_сцены_PB.Show()
        Метка_тек_сцены_PB.BringToFront()
    End Sub

    ''' <summary>
    ''' Expects a Tag of the form "&lt;text panel name&gt;•&lt;opening phrase&gt;". For example,
    ''' "TXT_3•Действие второе" opens the text panel named TXT_3 and scrolls to "Действие второе".
    ''' </summary>
    Private Sub Сцена_кн_клик(sender As Object)
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()
        Dim SBtn As Button = CType(sender, Button)
        Dim RTB_ID As String = ""
        Dim Сцена As String = ""
        Try
            ' A Tag without "•" makes index 1 out of range. The catch then rewrites the exception
            ' text, turning quotes and ". " into line breaks for the message board.
            RTB_ID = Split(CStr(SBtn.Tag), "•")(0)
            Сцена = Split(CStr(SBtn.Tag), "•")(1)
        Catch ex As Exception
            Dim Текст As String = Replace(ex.Message, " " & Chr(34), vbCr)
            Текст = Replace(Текст, Chr(34) & " ", vbCr)
            Текст = Replace(Текст, Chr(34) & Chr(44), vbCr)
            Текст = Replace(Текст, ". ", "." & vbCr)
            В_Tablo("Ошибка загрузки сцены в текстовое поле." & vbCr & vbCr & "ID_RTB = " & RTB_ID & vbCr & "Сцена = " & _
            Сцена & vbCr & Текст, "Lemon")
            Focuss.Focus()
            Exit Sub
        End Try
        Dim TXT_формА As TXT_form
        Try
            ' A recursive search through PANELL. When nothing is found, the index error is caught
            ' and the result becomes Nothing, as it also does when the found control is not a
            ' TXT_form.
            TXT_формА = CType(PANELL.Controls.Find(RTB_ID, True)(0), TXT_form)
        Catch
            TXT_формА = Nothing
        End Try
        If TXT_формА Is Nothing Then
            В_Tablo("Сцена кнопки  " & SBtn.Text & "  не найдена" & vbCr & "и показана быть не может.", "Нейтр")
            Exit Sub
        End If
        ' Placement rule: when no text panel is visible, the new one goes to 0,0. When the active
        ' one is visible, the new one takes its size and position and the old one is hidden.
        ' Otherwise it is offset to 68,60.
        Dim Есть_уже_открытая_ТХТ_панель_поверх_всего As Boolean
        For Each TXT_form As TXT_form In PANELL.Controls.OfType(Of TXT_form)()
            If TXT_form.Visible Then
                Есть_уже_открытая_ТХТ_панель_поверх_всего = True
                Exit For
            End If
        Next
        If Есть_уже_открытая_ТХТ_панель_поверх_всего Then
            If Активная_TXT_form IsNot Nothing Then
                If Активная_TXT_form.Visible Then
                    TXT_формА.Size = Активная_TXT_form.Size
                    TXT_формА.Location = Активная_TXT_form.Location
                    Активная_TXT_form.Hide()
                Else
                    TXT_формА.Top = 60
                    TXT_формА.Left = 68
                    ' Height fills PANELL below the panel's top, less 2 px.
                    TXT_формА.Height = PANELL.Height - TXT_формА.Top - 2    '-2 чтобы нижняя панель не подразрзалась и Захват_u выступал
                End If
            Else
                TXT_формА.Top = 60
                TXT_формА.Left = 68
                TXT_формА.Height = PANELL.Height - TXT_формА.Top - 2
            End If
        Else
            TXT_формА.Top = 0
            TXT_формА.Left = 0
            TXT_формА.Height = PANELL.Height - TXT_формА.Top - 2
        End If
        TXT_формА.Visible = True
        TXT_формА.BringToFront()
        ' The panel is refreshed, reset to its text start and activated before the phrase is
        ' searched, so the scroll below starts from the start of the text.
        TXT_формА.Обновить_всё_на_RTB()
        TXT_формА.В_начало_текста()  'заполнение начала текса перед курсором при перемещении текстов
        TXT_формА.ВСЕ_ЗВпанели_на_строку_Ключ_слова_перемещать = True
        TXT_формА.Активировать_TXT_form()
        Dim Текст_сцены As String = TXT_формА.Сцена_RTB.Text
        ' The first position comes from a culture-sensitive, case-sensitive search, while the
        ' count below is ordinal and ignores case.
        Dim Позиция_начальной_фразы As Integer = Текст_сцены.IndexOf(Сцена)
        If Позиция_начальной_фразы = -1 Then
            В_Tablo("Начало сцены  " & Сцена & "  (фраза  " & Chr(34) & Сцена & _
            Chr(34) & ")" & vbCr & _
            "в тексте текстовой панели  " & RTB_ID & "  не найдена.", "Нейтр")
            Exit Sub
        End If
        Dim Номер_строки_начальной_фразы As Integer = TXT_формА.Сцена_RTB.GetLineFromCharIndex(Позиция_начальной_фразы)
        Номер_строки_начальной_фразы -= 3
        If Номер_строки_начальной_фразы < 0 Then Номер_строки_начальной_фразы = 0
        ' EM_LINESCROLL scrolls by a number of lines relative to the current first visible line.
        SendMessage(TXT_формА.Сцена_RTB.Handle, EM_LINESCROLL, 0, Номер_строки_начальной_фразы)
        ' Counts overlapping matches, so "аа" in "ааа" gives 2 here.
        Dim Количество_вхождений As Int32 = Count_jccurrences_ignore_case(Текст_сцены, Сцена)
        If Количество_вхождений > 1 Then
            Dim Раза_ли_повтора As String
            ' Counts ending in 2, 3 or 4 take "раза"; all others take "раз".
            If (Количество_вхождений.ToString.EndsWith("2") Or Количество_вхождений.ToString.EndsWith("3") Or _
            Количество_вхождений.ToString.EndsWith("4")) Then
                Раза_ли_повтора = "раза"
            Else
                Раза_ли_повтора = "раз"
            End If
            В_Tablo("Название сцены  " & Chr(34) & Сцена & Chr(34) & vbCr _
            & "в тексте текстовой панели  " & TXT_формА.Name & vbCr _
            & "встречается  " & Количество_вхождений.ToString & "  " & Раза_ли_повтора & "." & vbCr & "Показан первый встреченный случай.", "Нейтр")
        End If
        ' Hides the RichTextBox caret so it does not show while the text is only displayed.
        HideCaret(TXT_формА.Сцена_RTB.Handle)
        ' A text of zero or one line gets a silver background. Longer texts get the normal or
        ' edit-mode colour.
        If TXT_формА.Сцена_RTB.Lines.Count > 1 Then
            ' а то при тормозах и частых нажатиях на кнн_сцен вылезает несколько раз сообщение о "не найденной сцене"
            If Ред_TXT_можно = False Then
                TXT_формА.Сцена_RTB.BackColor = Настр.Цвет_фона_текстовых_полей_кн.BackColor
            Else
                TXT_формА.Сцена_RTB.BackColor = Color.FromArgb(232, 255, 216)
            End If
        Else
            TXT_формА.Сцена_RTB.BackColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' Counts case-insensitive ordinal matches, advancing one character after each hit so that
    ''' overlaps are counted. An empty phrase returns 0.
    ''' </summary>
    Public Function Count_jccurrences_ignore_case(Весь_текст_RTB As String, Фраза As String) As Integer
        If String.IsNullOrEmpty(Фраза) Then Return 0
        Dim Количество_фраз As Integer = 0
        Dim Текущая_позиция As Integer = 0
        While True
            Dim Позиция_найденного_тюкта As Integer = Весь_текст_RTB.IndexOf(Фраза, Текущая_позиция, StringComparison.OrdinalIgnoreCase)
            If Позиция_найденного_тюкта = -1 Then Exit While
            Количество_фраз += 1
            Текущая_позиция = Позиция_найденного_тюкта + 1
        End While
        Return Количество_фраз
    End Function

    ''' <summary>
    ''' Raises the hovered button so a button partly covered by its neighbours is drawn in full. The
    ''' three handlers do the same thing for different groups of buttons.
    ''' </summary>
    Private Sub Кнопку_наверх_00_кн_MouseEnter(sender As Object, e As EventArgs) Handles Проверить_ключ_привязки_кн.MouseEnter, Очистить_спектакль_кн.MouseEnter, Загрузить_спектакль_кн.MouseEnter, Пров_сущ_роликов_и_картинок_кн.MouseEnter, Выявить_наложение_ЗВ_панелей_кн.MouseEnter, Добавить_ЗВ_панель_кн.MouseEnter, Показать_список_недавних_спектаклей_кн.MouseEnter
        CType(sender, Button).BringToFront()
    End Sub

    Private Sub Кнопку_наверх_02_кн_MouseEnter(sender As Object, e As EventArgs) Handles Добавить_TXT_form_кн.MouseEnter, Цвет_шрифта_кн.MouseEnter, LL_кн.MouseEnter, Шрифт_кн.MouseEnter, MM_кн.MouseEnter, RR_кн.MouseEnter, Жирность_кн.MouseEnter, Осн_цвет_кн.MouseEnter, Цв_22_кн.MouseEnter, Цв_метки_звука_кн.MouseEnter, Цв_44_кн.MouseEnter, Цв_33_кн.MouseEnter, Начертание_шрифта_кн.MouseEnter, Ред_TXT_кн.MouseEnter
        CType(sender, Button).BringToFront()
    End Sub

    Private Sub Кнопку_наверх_03_кн_MouseEnter(sender As Object, e As EventArgs) Handles Off_кн.MouseEnter, Настр_окно_кн.MouseEnter, Сохр_настр_кн.MouseEnter, Обновить_настр_кн.MouseEnter, Сохр_спектакль_кн.MouseEnter, Свернуть_кн.MouseEnter, Ред_можно_кн.MouseEnter, Описание_кн.MouseEnter, Создать_новый_спектакль_кн.MouseEnter, На_всю_ширину_кн.MouseEnter, На_всю_высоту_кн.MouseEnter, На_весь_экран_кн.MouseEnter, Шаблоны_кн.MouseEnter, Сузить_до_полн_кн.MouseEnter, График_вправо_кн.MouseEnter, График_влево_кн.MouseEnter, Высота_волны_плюс_кн.MouseEnter, Высота_волны_минус_кн.MouseEnter, Play_I_кн.MouseEnter
        CType(sender, Button).BringToFront()
    End Sub

    ''' <summary>
    ''' Forwards the call to the text panel the sound panel is bound to, but only when that panel's
    ''' runtime type equals the type of the default TXT_form instance.
    ''' </summary>
    Public Sub Сплющить_кн_сцены(ЗВ_форма As ЗВ_form)
        Dim ТХТ_поле As TXT_form
        ТХТ_поле = ЗВ_форма.Форма_привв
        If ТХТ_поле IsNot Nothing Then
            If ТХТ_поле.GetType() = My.Forms.TXT_form.GetType() Then
                ТХТ_поле.Сплющить_кн_сцены()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new Random is created on each tick, and the next interval is drawn between 480000 and
    ''' 719999 ms before the routine runs.
    ''' </summary>
    Private Sub ТCТ_is_10_тк(sender As Object, e As EventArgs) Handles ТCТ_is_10.Tick  'подстраховка для срабатывания 1 раз в 8-12 минут
        Dim Случайно As New Random()
        Dim Набранные_секунды As Integer = Случайно.Next(480000, 720000)
        ТCТ_is_10.Interval = Набранные_секунды
        ТCТ_is_10_т()
    End Sub
    ''' <summary>
    ''' When ППД() returns True, only this timer is stopped and Форвайтон.Разлив is skipped.
    ''' Otherwise Разлив runs on every call.
    ''' </summary>
    Private Sub ТCТ_is_10_т()
        If ППД() Then
            ТCТ_is_10.Stop()
            Exit Sub
        End If

        Форвайтон.Разлив()
    End Sub
    ' Остальные таймеры лицензии: та же проверка (у зарегистрированной копии ППД() их останавливает)
    Private Sub PP_10_тк(sender As Object, e As EventArgs) Handles PP_10.Tick, ТCТ_ic_10.Tick, ТCТ_ic_wn.Tick, ИЧ_ее_wm.Tick, ИЧ_рв.Tick
        ТCТ_is_10_т()
    End Sub
    ' Скрытые метки лицензии: при их смене лицензия проверяется заново, без напоминания
    Private Sub ИЧ_lbl_изменение(sender As Object, e As EventArgs) Handles ИЧ_is_lbl.Click, ИЧ_is_lbl.TextChanged, ИЧ_рв_lbl.Click, ИЧ_рв_lbl.TextChanged
        ППД()
    End Sub

#End Region

End Class
