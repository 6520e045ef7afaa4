' Loads a saved performance from a line-based INI text file and rebuilds its sound and text panels
' on the form. The path either comes from the caller or is chosen in an OpenFileDialog that starts
' from the settings folder, the Спектакль_lbl name and the Index_тб index. The file is read line
' by line: window-geometry keys are applied at once, while per-panel keys build up in local
' variables until a line of bullets creates a ЗВ_form or TXT_form panel from them. The two marker
' handlers write and read the active panel's green-marker fraction in a Маркеры subfolder of the
' performance folder. Option Compare Text makes the = and <> string comparisons in this file
' case-insensitive.
Option Compare Text

Partial Class ФормА
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty ППуть means the path is built from the UI and confirmed in a dialog. A non-empty
    ''' ППуть is loaded directly, and only the settings folder is derived from it.
    ''' </summary>
    Private Sub Загрузить_спектакль(ППуть As String)
        ' When the settings require one fixed sound device but none is chosen, the load stops
        ' here, before any panel or file is touched.
        If Настр.Всегда_использовать_это_ЗВ_устрво_V.Checked = True Then
            If Настр.ID_пост_ЗВ_устрва = "" Then
                В_Tablo("В настройках программы не выбрано постоянное звуковое устройство," & vbCr &
                        "через которое должны воспроизводиться ролики всех звуковых панелей." & vbCr &
                        "Загрузка спектакля остановлена." & vbCr &
                        "Выберите в настройках постоянное звуковое устройство и повторите загрузку спектакля.", "Нейтр")
                Exit Sub
            End If
        End If

        Ред_TXT_нельзяя()
        Ред_TXT_кн.Update()
        ' FreeFile returns the next unused legacy file number. The same number is used for
        ' FileOpen, LineInput, EOF and FileClose below.
        Dim FreeFileInt As Byte = FreeFile()
        ' The block of locals below holds the per-panel values between a panel's key lines and its
        ' closing bullet line. None of them is reset after a panel is created, so a block that
        ' omits a key reuses the previous block's value.
        Dim Строка_из_INI As String
        Dim Разделитель() As String
        Dim Назв As String = ""
        Dim id_звуков_нн As String = ""
        Dim ППуть_карт As String = ""
        Dim ППуть_ЗВ As String = ""
        Dim ГРОМОКОСТЬ As String = ""
        Dim Причём_если_громкость_равна_и As String = ""
        Dim ID_за_сценой_и_состояние As String = ""
        Dim ID_постановщики = ""
        Dim ID_звуковой_панели As String = ""
        Dim Последств_спектакля As String = ""
        Dim Тип_ЗВ_панели As String = ""
        Dim ЗВ_DeAct_в_фоне As String = "False"
        Dim ЗВ_доп_признак As String = "False"
        Dim TT As Integer
        Dim LL As Integer
        Dim WW As Integer
        Dim HH As Integer
        Dim ЗВ_visible As Boolean = True
        Dim N_очереди As String = ""
        Dim N_очереди_красная_циферка As String = "False"
        Dim Зел_маркер As String = "0"
        Dim Бел_маркер As String = "0"
        Dim TXT_Visible As Boolean = True
        Dim Счётчик_ЗВ_панелей As Integer = 0
        Dim Счётчик_ТХТ_панелей As Short = 0

        PANELL.AutoScrollPosition = New Point(0, 0) '<-- чтобы правильно определилась координата "0" окна панелей при сдвиге его через .AutoScrollPosition, когда при подгрузке не было видимой полоски прокрутки для нередактируемых ГГ, a после - была добавлена в таких ГГ кнопка "+ фраза"

        Dim Индекс As String = Index_тб.Text
        Индекс = Trim(Индекс)
        ' Worked example: settings folder "D:\Спект\", label "РЕЗЕРВ_Пьеса", index "2". This gives
        ' the folder "D:\Спект\Пьеса\" and the path "D:\Спект\Пьеса\РЕЗЕРВ_Пьеса 2.ini". The
        ' folder drops the РЕЗЕРВ_ prefix, but the file name keeps the full label text.
        If ППуть = "" Then
            Dim Назв_спектакля_СОКР As String = Спектакль_lbl.Text
            If Назв_спектакля_СОКР.StartsWith("РЕЗЕРВ_") Then 'если есть непосредственно упоминание резерва в СОКР назв спектакля
                Назв_спектакля_СОКР = Replace(Назв_спектакля_СОКР, "РЕЗЕРВ_", "")
            End If
            Назв_спектакля_СОКР = Trim(Назв_спектакля_СОКР)
            ' Joining the parts can produce doubled separators. "\\\" is collapsed before "\\" so
            ' that three backslashes also end as one.
            Dim Папка_хранения_спектаклей As String = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Назв_спектакля_СОКР & "\"
            Папка_хранения_спектаклей = Replace(Папка_хранения_спектаклей, "\\\", "\")
            Папка_хранения_спектаклей = Replace(Папка_хранения_спектаклей, "\\", "\")
            If Индекс = "" Then
                ППуть = Папка_хранения_спектаклей & "\" & Спектакль_lbl.Text & ".ini" 'пусть сразу по умолчанию и даётся без индекса, чтобы не искать файл в папке с маской имени
            Else
                ППуть = Папка_хранения_спектаклей & "\" & Спектакль_lbl.Text & " " & Индекс & ".ini"
            End If
            ППуть = Replace(ППуть, "\\\", "\")
            ППуть = Replace(ППуть, "\\", "\")

            Dim ОткрДиалаг = New OpenFileDialog()
            Dim Имя_ini As String
            ' For a path ending in "\", GetDirectoryName returns that same folder without the
            ' trailing slash, so this checks that the performance folder itself exists.
            If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(Папка_хранения_спектаклей)) Then
                ОткрДиалаг.InitialDirectory = Папка_хранения_спектаклей
                ОткрДиалаг.FileName = ППуть
            Else
                MsgBox("Папки спектакля" & vbCr &
                       Папка_хранения_спектаклей & vbCr &
                       "НЕ существует." & vbCr & vbCr &
                       "Для загрузки спектакля откроется" & vbCr &
                       "последняя используемая папка.")
                ОткрДиалаг.InitialDirectory = Настр.Папка_хранения_спектаклей_тб.Text
            End If
            ОткрДиалаг.Filter = "Text files (*.ini)|*.ini|All files (*.*)|*.*"
            ОткрДиалаг.FilterIndex = 1
            ОткрДиалаг.Title = "Выберите файл ini спектакля для ЗАГРУЗКИ спектакля"
            ' Cancelling the dialog exits here. By this point only Ред_TXT_нельзяя and the scroll
            ' reset have run.
            If ОткрДиалаг.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ППуть = ОткрДиалаг.FileName
                Имя_ini = System.IO.Path.GetFileName(ППуть)
                Назв_спектакля_СОКР = System.IO.Path.GetFileNameWithoutExtension(ППуть) 'получить имя файла без расширения
                ' Replace removes every "РЕЗЕРВ_", and the regex then strips trailing digits.
                ' Example: "РЕЗЕРВ_Пьеса 12" becomes "Пьеса 12", then "Пьеса ", and after Trim
                ' "Пьеса".
                If Назв_спектакля_СОКР.StartsWith("РЕЗЕРВ_") Then 'уберём ключевое Слово Резерв в начале имени файла 
                    Назв_спектакля_СОКР = Replace(Назв_спектакля_СОКР, "РЕЗЕРВ_", "")
                End If
                Назв_спектакля_СОКР = System.Text.RegularExpressions.Regex.Replace(Назв_спектакля_СОКР, "\d+$", "") 'в этом имени файла уберём пробел и дату/индекс в конце имени файла
                Назв_спектакля_СОКР = Trim(Назв_спектакля_СОКР)

                Папка_спектаклей = ППуть.Replace(Имя_ini, "")
                Папка_спектаклей = Папка_спектаклей.Replace(Назв_спектакля_СОКР, "")
                Папка_спектаклей = Replace(Папка_спектаклей, "\\\", "\")
                Папка_спектаклей = Replace(Папка_спектаклей, "\\", "\")
                Папка_спектаклей = Trim(Папка_спектаклей)
                Настр.Папка_хранения_спектаклей_тб.Text = Папка_спектаклей
                Загр_спект_по_конкретному_INI(ППуть)
            Else
                ' Control only reaches the loading code below when the dialog returned OK. After
                ' Загр_спект_по_конкретному_INI returns, execution continues into that code with
                ' the same ППуть.
                Exit Sub
            End If
        Else
            ' This direct-path branch strips digits before the prefix, while the dialog branch
            ' does it the other way round. For a name such as "РЕЗЕРВ_Пьеса 12" both orders give
            ' "Пьеса".
            Dim Имя_ini As String = System.IO.Path.GetFileName(ППуть)
            Dim Назв_спектакля_СОКР As String = System.IO.Path.GetFileNameWithoutExtension(ППуть) 'получить имя файла без расширения
            Назв_спектакля_СОКР = System.Text.RegularExpressions.Regex.Replace(Назв_спектакля_СОКР, "\d+$", "") 'в этом имени файла уберём пробел и дату/индекс в конце имени файла

            Назв_спектакля_СОКР = Trim(Назв_спектакля_СОКР)
            If Назв_спектакля_СОКР.StartsWith("РЕЗЕРВ_") Then 'уберём ключевое Слово Резерв в начале имени файла 
                Назв_спектакля_СОКР = Replace(Назв_спектакля_СОКР, "РЕЗЕРВ_", "")
            End If

            Назв_спектакля_СОКР = Trim(Назв_спектакля_СОКР)
            ' A file name made only of digits, such as "123.ini", leaves an empty name. The load
            ' then ends after clearing the top board text and hiding Fonn.
            If Назв_спектакля_СОКР = "" Then
                Top_Tablo_RR.Text = ""
                Идёт_загрузка_спектакля = False
                Fonn.Hide()
                Exit Sub
            End If

            Папка_спектаклей = ППуть.Replace(Имя_ini, "")
            Папка_спектаклей = Папка_спектаклей.Replace(Назв_спектакля_СОКР, "")
            Папка_спектаклей = Replace(Папка_спектаклей, "\\\", "\")
            Папка_спектаклей = Replace(Папка_спектаклей, "\\", "\")
            Папка_спектаклей = Trim(Папка_спектаклей)
            Настр.Папка_хранения_спектаклей_тб.Text = Папка_спектаклей
        End If

        Идёт_загрузка_спектакля = True

        НИС_pnl.Hide()
        ' Очищать_спектакль also gates the creation of ЗВ panels further down. When it is False,
        ' existing panels stay and only TXT panels are added from the file.
        If Очищать_спектакль = True Then
            Очистить_спектакль()
        End If
        Me.Refresh()

        ' AutoScroll stays off while panels are being placed.
        PANELL.AutoScroll = False

        Me.Cursor = Cursors.WaitCursor
        Tablo_CENTR_lbl.Cursor = Cursors.WaitCursor

        Dim Имя_спект As String
        Dim Панель As String
        Dim Текст As String
        Try
            ' The index is whatever the name removal leaves. Example: "Пьеса 12" gives the name
            ' "Пьеса" and the index "12". Here the РЕЗЕРВ_ prefix is not removed, so it stays in
            ' Спектакль_lbl.
            Dim Имя_ини As String = System.IO.Path.GetFileNameWithoutExtension(ППуть)
            Имя_спект = Trim(System.Text.RegularExpressions.Regex.Replace(Имя_ини, "\d+$", "")) 'в этом имени файла уберём пробел и дату/индекс в конце имени файла
            Индекс = Replace(Имя_ини, Имя_спект, "")
            Индекс = Trim(Индекс)
            Панель = ""
            Текст = ""

            Спектакль_lbl.Text = Имя_спект
            Index_тб.Text = Индекс

            Панелей_lbl.Text = Получить_список_всех_ЗВ_form().Count.ToString
            Панелей_lbl.ForeColor = Color.WhiteSmoke

            FileOpen(FreeFileInt, ППуть, OpenMode.Input)
            While Not EOF(FreeFileInt)
                Строка_из_INI = LineInput(FreeFileInt)
                ' Comment lines start with four bullets and a space. The separator line of sixteen
                ' bullets has no space after its fourth bullet, so it passes this test and is
                ' handled below.
                If Строка_из_INI.StartsWith("•••• ") = False Then
                    If Trim(Строка_из_INI) = "" Then Continue While 'пропускаем пустые строки
                    Строка_из_INI = Replace(Строка_из_INI, "^vv^", vbCrLf)
                    Разделитель = Строка_из_INI.Split("=")

                    ' Geometry values are converted implicitly from strings. A non-numeric value
                    ' throws, and the outer Catch then aborts the whole load.
                    If Строка_из_INI.StartsWith("Окно_Top=") Then
                        Me.Top = Разделитель(1)
                    ElseIf Строка_из_INI.StartsWith("Окно_Left=") Then
                        Me.Left = Разделитель(1)
                    ElseIf Строка_из_INI.StartsWith("Окно_Width=") Then
                        Me.Width = Разделитель(1)
                    ElseIf Строка_из_INI.StartsWith("Окно_Height=") Then
                        Me.Height = Разделитель(1)
                    Else
                        ' This runs for every non-geometry line, so the Свва_юнита card panels are
                        ' realigned each time while the form's geometry is being set.
                        If Свва_юнита.Visible = True Then
                            If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL = True Then Свва_юнита.Карт_панели_LL()
                            If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR = True Then Свва_юнита.Карт_панели_RR()
                        End If

                        If Строка_из_INI.StartsWith("ЗВ_волна_PB_Height=") Then
                            ЗВ_волна_PB.Height = Разделитель(1)
                            ' PANELL fills the space below the waveform box. Example: a form
                            ' height of 800 with the box at top 100 and height 150 gives 800 − 100
                            ' − 150 + 1 = 551.
                            PANELL.Height = Me.Height - ЗВ_волна_PB.Top - ЗВ_волна_PB.Height + 1
                            Me.Update()
                        ElseIf Строка_из_INI.StartsWith("Положение_ЗВ_панелей_На_уровне=") Then
                            Настр.На_уровне_фразы_привязки_тчк.Checked = Разделитель(1)
                            Настр.Ниже_фразы_привязки_тчк.Checked = Not CBool(Разделитель(1))
                        ElseIf Строка_из_INI.StartsWith("Назв=") Then
                            Назв = Разделитель(1)
                        ElseIf (Строка_из_INI.StartsWith("Tag=") = True) AndAlso Строка_из_INI.Contains("•") Then 'если в значении ключа Tag есть •
                            ' The Назв line of the block must come before its Tag line, because
                            ' Назв decides how the bullet-separated fields are read.
                            Dim Текст_не_унич As String = Разделитель(1) 'ID_XXX•Текст
                            Dim ТХТ() As String = Текст_не_унич.Split("•")
                            If Назв.StartsWith("TXT ") Then
                                Панель = ТХТ(0) 'ID_XXX
                                Текст = ТХТ(1) 'Текст
                                ' Continue While skips the key checks below, which could not match
                                ' a "Tag=" line anyway.
                                Continue While
                            ElseIf Назв.StartsWith("ЗВ ") Then
                                ' Fields 0 to 8 are required. A shorter Tag throws
                                ' IndexOutOfRangeException, which ends the whole load in the outer
                                ' Catch. Only the file names of the picture and sound paths are
                                ' kept.
                                id_звуков_нн = ТХТ(0)
                                ГРОМОКОСТЬ = ТХТ(1)
                                Причём_если_громкость_равна_и = ТХТ(2)
                                ППуть_карт = ТХТ(3)
                                ППуть_ЗВ = ТХТ(4)
                                ID_за_сценой_и_состояние = ТХТ(5)
                                ID_постановщики = ТХТ(6)
                                ID_звуковой_панели = ТХТ(7)
                                Последств_спектакля = ТХТ(8)
                                ППуть_карт = System.IO.Path.GetFileName(ППуть_карт)
                                ППуть_ЗВ = System.IO.Path.GetFileName(ППуть_ЗВ)
                                ' Fields 9 to 11 are optional. When they are missing, the type
                                ' becomes "0" and both flags become "False".
                                Try
                                    Тип_ЗВ_панели = ТХТ(9)
                                Catch
                                    Тип_ЗВ_панели = "0"
                                End Try
                                Try
                                    ЗВ_DeAct_в_фоне = ТХТ(10)
                                Catch
                                    ЗВ_DeAct_в_фоне = "False"
                                End Try
                                Try
                                    ЗВ_доп_признак = ТХТ(11)
                                Catch
                                    ЗВ_доп_признак = "False"
                                End Try
                                Continue While
                            End If
                        End If
                        If Строка_из_INI.StartsWith("TT=") Then
                            TT = Разделитель(1)
                        ElseIf Строка_из_INI.StartsWith("LL=") Then
                            LL = Разделитель(1)
                        ElseIf Строка_из_INI.StartsWith("WW=") Then
                            WW = Разделитель(1)
                        ElseIf Строка_из_INI.StartsWith("HH=") Then
                            HH = Разделитель(1)
                        ElseIf Строка_из_INI.StartsWith("ЗВ_visible=") Then
                            ЗВ_visible = Разделитель(1)
                            ЗВ_visible = True '<-- это нужно, чтобы при доб панелей по ходу ренилсала фон кнопки панели не оставался тёмным
                        ElseIf Строка_из_INI.StartsWith("N_очереди=") Then
                            N_очереди = Разделитель(1)
                        ElseIf Строка_из_INI.StartsWith("Циферка_очереди_красная=") Then
                            ' CStr(CBool(...)) normalises the stored value to "True" or "False"
                            ' before it is passed on as a string.
                            N_очереди_красная_циферка = CStr(CBool(Разделитель(1)))
                        ElseIf Строка_из_INI.StartsWith("Позиция_зел_маркера=") Then
                            Зел_маркер = Разделитель(1)
                        ElseIf Строка_из_INI.StartsWith("Позиция_бел_маркера=") Then
                            Бел_маркер = Разделитель(1)
                        ElseIf Строка_из_INI.StartsWith("TXT_visible=") Then
                            TXT_Visible = Разделитель(1)
                        ElseIf Строка_из_INI.StartsWith("••••••••••••••••") Then
                            ' The bullet line closes a panel block and hands all values gathered
                            ' so far to the matching Добавить_ method. The ЗВ counter is still
                            ' increased when creation is skipped, and the label is refreshed so
                            ' progress shows during a long load.
                            If Назв.StartsWith("ЗВ ") Then
                                If Очищать_спектакль = True Then
                                    Добавить_ЗВ_form(Назв, id_звуков_нн, ГРОМОКОСТЬ, Причём_если_громкость_равна_и, ППуть_карт, ППуть_ЗВ, ID_за_сценой_и_состояние, ID_постановщики, ID_звуковой_панели, Последств_спектакля, TT, LL, ЗВ_visible, Тип_ЗВ_панели, ЗВ_DeAct_в_фоне, ЗВ_доп_признак, N_очереди, N_очереди_красная_циферка, Зел_маркер, Бел_маркер)
                                End If
                                Счётчик_ЗВ_панелей = Счётчик_ЗВ_панелей + 1
                                Панелей_lbl.Text = Счётчик_ЗВ_панелей.ToString
                                Панелей_lbl.Refresh()
                            End If
                            ' TXT panels are created whatever the value of Очищать_спектакль.
                            ' Their counter is increased but never displayed.
                            If Назв.StartsWith("TXT ") Then
                                Счётчик_ТХТ_панелей = Счётчик_ТХТ_панелей + 1
                                Добавить_TXT_form(Панель, Текст, TT, LL, WW, HH, TXT_Visible)
                            End If
                        End If
                    End If
                End If
            End While
            ' The file is closed here only on success. The Catch below closes it on failure.
            FileClose(FreeFileInt)

            Папка_хранения_спектаклей_пред = Настр.Папка_хранения_спектаклей_тб.Text
        Catch ex As Exception
            ' The exception text is split at quotes and sentence ends so that it fits the message
            ' board as separate lines.
            Dim СООБ As String = Replace(ex.Message, " """, vbCr)
            СООБ = Replace(СООБ, """ ", vbCr)
            СООБ = Replace(СООБ, """,", vbCr)
            СООБ = Replace(СООБ, ". ", "." & vbCr)
            В_Tablo("Ошибка загрузки спектакля" & vbCr & System.IO.Path.GetFileNameWithoutExtension(ППуть) & "." & vbCr & СООБ, "Lemon")
            FileClose(FreeFileInt)
            Идёт_загрузка_спектакля = False

            Top_Tablo_RR.Text = ""
            Метка_тек_сцены_PB.Hide()
            Метка_акт_ЗВ_панели_PB.Hide()
            Me.Cursor = Cursors.Default
            Fonn.Hide()
            Exit Sub
        End Try

        ' This builds the same folder and extension with "•" between the name and the index.
        ' Example: "D:\Спект\Пьеса\Пьеса 12.ini" becomes "D:\Спект\Пьеса\Пьеса•12.ini".
        Dim Путь_нового_итога_спектакля As String = System.IO.Path.GetDirectoryName(ППуть) & "\" & Спектакль_lbl.Text & "•" & Index_тб.Text & System.IO.Path.GetExtension(ППуть)
        Добавить_в_список_НИС(Путь_нового_итога_спектакля)

        Активная_ЗВ_form = Nothing
        Свва_юнита.Редактируемая_ЗВ_form = Nothing
        ' After a load no panel is active, so the picture box and both sliders go back to their
        ' defaults.
        PB.BackgroundImage = Nothing
        Полз_LR_в_положение_по_умолч_50()
        Полз_ГР_в_положение_по_умолч_50()

        PANELL.AutoScrollPosition = New Point(0, 0) '<-- чтобы правильно определилась координата "0" окна панелей при сдвиге его через .AutoScrollPosition, когда при подгрузке не было видимой полоски прокрутки для нередактируемых ГГ, a после - была добавлена в таких ГГ кнопка "+ фраза"

        PANELL.Refresh()
        PANELL.SendToBack()

        Сузить_до_полн_кн.SendToBack()
        График_влево_кн.SendToBack()
        График_вправо_кн.SendToBack()

        Все_TXT_панели_в_пределах_высоты_их_зоны()
        ' The loop body does not use i, so the same call runs four times over every TXT_form
        ' inside PANELL.
        For i = 1 To 4
            For Each Elem As TXT_form In PANELL.Controls.OfType(Of TXT_form)
                Elem.ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
            Next
        Next

        Настр.Цвет_фона_остальных_кнопок_и_всех_текстовых_полей()
        Ред_TXT_можно = False
        Ред_TXT_можно_нельзя()
        Деакт_все_TXT_панели()
        ГГ_pnl.BringToFront()

        Обнулить_поля_карточки_панели()

        Проверить_скрытые_БП_ЗВ_панели()
        Идёт_загрузка_спектакля = False
        ' The board is hidden only while it still shows the loading notice, so any other message
        ' raised during the load stays visible.
        If Tablo.Text.Contains("Идёт загрузка спектакля.") = True Then
            HideTABLOs_Tablo()
        End If

        Об_успешной_прорисовке_волн_на_КНопках_НЕ_сообщать = True
        If Настр.ЗВ_волна_на_ЗВ_панелях_V.Checked = True Then
            В_Tablo_CENTR("Прорисовка волн на кнопках звуковых панелей", "Нейтр")
            Tablo_CENTR_lbl.Update()
            ' Waveform drawing runs on a thread-pool task. Any exception is caught into СООБ_КОНЦА
            ' instead of escaping the task.
            Task.Factory.StartNew(Sub()
                                      Dim СООБ_КОНЦА As String
                                      Try
                                          Отрисовать_ЗВ_волну_на_КН_всех_ЗВ_панелей_в_отд_потоке()
                                      Catch ex As Exception
                                          СООБ_КОНЦА = ex.Message
                                      End Try

                                      ' The empty BeginInvoke is only posted while the form still
                                      ' has a window handle, because BeginInvoke needs one.
                                      If Me.IsHandleCreated Then
                                          Me.BeginInvoke(
                                              New Action(
                                                  Sub()
                                                  End Sub))
                                      End If
                                  End Sub)
        Else
            ' Without waveform drawing, the cursors go back to normal at once. In the other branch
            ' Tablo_CENTR_lbl keeps the wait cursor.
            Me.Cursor = Cursors.Default
            Tablo_CENTR_lbl.Cursor = Cursors.Hand
        End If

        Top_Tablo_RR.Text = ""

        Метка_тек_сцены_PB.Hide()
        Метка_акт_ЗВ_панели_PB.Hide()

        ЗВ_form.ДеАктивировать_остальн_ЗВпанели()

        Удалить_неисп_карт_и_звуки_спектакля_кн.Enabled = False
        Открыть_в_аудио_ред_1_кн.Enabled = False
        Открыть_в_аудио_ред_2_кн.Enabled = False
        Папка_картинок_кн.Enabled = False
        Папка_звуков_кн.Enabled = False
        Сохр_маркер_кн.Enabled = False
        Обнов_маркеры_кн.Enabled = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Saves the green-marker fraction for the active panel. The file is named after the panel and
    ''' overwritten on each save.
    ''' </summary>
    Private Sub Сохр_маркер_кн_Click(sender As Object, e As EventArgs) Handles Сохр_маркер_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        ' Without an active panel there is no marker to save, so focus goes back to Focuss.
        If Активная_ЗВ_form Is Nothing = True Then
            Focuss.Focus()
            Exit Sub
        End If

        Dim Сценарий_в_ТХТ_звук_панели As String
        Dim Спект As String = Спектакль_lbl.Text
        ' The folder name drops the РЕЗЕРВ_ prefix, matching how Загрузить_спектакль builds the
        ' performance folder.
        If Спект.StartsWith("РЕЗЕРВ_") Then 'если есть непосредственно упоминание резерва в СОКР назв спектакля
            Спект = Replace(Спект, "РЕЗЕРВ_", "")
        End If
        Спект = Trim(Спект)
        If Спект = "" Then
            В_Tablo("Название спектакля не указано." & vbCr & "Сохранить положение маркера в неизвестно каком спектакле невозможно.", "")
            Focuss.Focus()
            Exit Sub
        Else
            Сценарий_в_ТХТ_звук_панели = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Спект & "\"
        End If


        Dim Папка_спектакля As String = Сценарий_в_ТХТ_звук_панели

        Dim Индекс As String = Index_тб.Text
        Индекс = Trim(Индекс)

        Папка_спектакля = Replace(Папка_спектакля, "\\", "\")
        Папка_спектакля = Trim(Папка_спектакля)
        ' The file number is taken before the Try, so the FileClose after it can always refer to
        ' it.
        Dim FreeFileInt As Byte = FreeFile()
        Dim id_и_имя_зв_панели_для_маркера As String = Активная_ЗВ_form.Name '<-- имя панели, которой принадлежит данный маркер
        Dim Путь_папки_маркеров As String = Папка_спектакля & "Маркеры\"
        Dim Путь_и_имя_Маркера = Путь_папки_маркеров & id_и_имя_зв_панели_для_маркера & ".ini"
        ' The Маркеры folder is created on first use.
        If Not System.IO.Directory.Exists(Путь_папки_маркеров) Then System.IO.Directory.CreateDirectory(Путь_папки_маркеров)

        Try
            ' OpenMode.Output creates the file or truncates it, so it holds a single
            ' "name•fraction" line.
            FileOpen(FreeFileInt, Путь_и_имя_Маркера, OpenMode.Output)
            PrintLine(FreeFileInt, id_и_имя_зв_панели_для_маркера & "•" & Зел_маркер_fraction.ToString)
        Catch ex As Exception
            Dim СООБ As String = Replace(ex.Message, " """, vbCr)
            СООБ = Replace(СООБ, """ ", vbCr)
            СООБ = Replace(СООБ, """,", vbCr)
            СООБ = Replace(СООБ, ". ", "." & vbCr)
            В_Tablo("Ошибка сохранения положения зелёного маркера." & vbCr & СООБ, "Lemon")
        End Try
        ' This runs on both paths, closing the file after success or after the reported error.
        FileClose(FreeFileInt)

        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Public so that code outside this handler can reuse the reload through Обнов_маркеры.
    ''' </summary>
    Public Sub Обнов_маркеры_кн_Click(sender As Object, e As EventArgs) Handles Обнов_маркеры_кн.Click
        Обнов_маркеры()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Reads back the fraction written by Сохр_маркер_кн_Click for the active panel and redraws the
    ''' markers. Nothing happens when no marker file exists yet.
    ''' </summary>
    Public Sub Обнов_маркеры()

        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        If Активная_ЗВ_form Is Nothing = True Then
            Exit Sub
        End If

        Dim Сценарий_в_ТХТ_звук_панели As String
        Dim Спект As String = Спектакль_lbl.Text
        If Спект.StartsWith("РЕЗЕРВ_") Then 'если есть непосредственно упоминание резерва в СОКР назв спектакля
            Спект = Replace(Спект, "РЕЗЕРВ_", "")
        End If
        Спект = Trim(Спект)
        ' An empty performance name would point to the settings folder itself, so the reload is
        ' refused.
        If Спект = "" Then
            В_Tablo("Название спектакля не указано." & vbCr & "Обновить положение маркера в неизвестно каком спектакле невозможно.", "")
            Exit Sub
        Else
            Сценарий_в_ТХТ_звук_панели = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Спект & "\"
        End If

        Dim Путь_к_файлу_спектакля As String
        Dim Индекс As String = Index_тб.Text
        Индекс = Trim(Индекс)
        If Индекс = "" Then
            Путь_к_файлу_спектакля = Сценарий_в_ТХТ_звук_панели & "\" & Спект & ".ini"
        Else
            Путь_к_файлу_спектакля = Сценарий_в_ТХТ_звук_панели & "\" & Спект & " " & Индекс & ".ini"
        End If
        Сценарий_в_ТХТ_звук_панели = Replace(Сценарий_в_ТХТ_звук_панели, "\\", "\")
        Сценарий_в_ТХТ_звук_панели = Trim(Сценарий_в_ТХТ_звук_панели)
        Путь_к_файлу_спектакля = Replace(Путь_к_файлу_спектакля, "\\", "\")
        Путь_к_файлу_спектакля = Trim(Путь_к_файлу_спектакля)

        Dim FreeFileInt As Byte = FreeFile()
        Dim id_и_имя_зв_панели_для_маркера As String = Активная_ЗВ_form.Name '<-- имя панели, которой принадлежит данный маркер
        Dim Путь_папки_маркеров As String = Сценарий_в_ТХТ_звук_панели & "Маркеры\"
        Dim Путь_и_имя_Маркера = Путь_папки_маркеров & id_и_имя_зв_панели_для_маркера & ".ini"
        ' The folder is created even on a read-only reload, so later saves find it.
        If Not System.IO.Directory.Exists(Путь_папки_маркеров) Then System.IO.Directory.CreateDirectory(Путь_папки_маркеров)
        If System.IO.File.Exists(Путь_и_имя_Маркера) = True Then
            Try
                FileOpen(FreeFileInt, Путь_и_имя_Маркера, OpenMode.Input)
                Dim Разделитель() As String
                While Not EOF(FreeFileInt)
                    Dim Строка_из_INI As String = LineInput(FreeFileInt)
                    If Trim(Строка_из_INI) = "" Then Continue While
                    Разделитель = Строка_из_INI.Split("•")
                    ' The first line that starts with the panel's name wins.
                    If Строка_из_INI.StartsWith(id_и_имя_зв_панели_для_маркера) Then
                        DirectCast(Активная_ЗВ_form, ЗВ_form).Зел_маркер_fraction = Разделитель(1)
                        Рисуем_маркеры()
                        Exit While '<-- достаточно установить расположение зелёного маркера только одной текущей звуковой панели
                    End If
                End While
                FileClose(FreeFileInt)
            Catch ex As Exception
                Dim СООБ As String = Replace(ex.Message, " """, vbCr)
                СООБ = Replace(СООБ, """ ", vbCr)
                СООБ = Replace(СООБ, """,", vbCr)
                СООБ = Replace(СООБ, ". ", "." & vbCr)
                В_Tablo("Ошибка обновления позиции зелёного маркера" & vbCr & vbCr & СООБ, "Lemon")
                FileClose(FreeFileInt)
            End Try
            FileClose(FreeFileInt)

            ' The cursor is reset only when a marker file existed.
            Me.Cursor = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Clicks, through Сцена_кн_клик, every button directly on the form whose name starts with
    ''' "Сцена_" and ends with "_кннн". The outer loop repeats this sixteen times.
    ''' </summary>
    Private Sub Пронажимать_все_кнн_Сцен()
        For i = 1 To 16
            For Each Element As Control In Me.Controls.OfType(Of Button)
                If Element.Name.StartsWith("Сцена_") And Element.Name.EndsWith("_кннн") = True Then Сцена_кн_клик(Element)
            Next
        Next
    End Sub


End Class
