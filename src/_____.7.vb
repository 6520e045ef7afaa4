' Saves the current show to an ini text file and then records it in a recent-shows list file.
' Сохр_спектакль works out the target folder and file name and writes the window settings. When
' the show name or storage folder has changed, it copies the old show's sound and card subfolders
' across. It then writes one record per hosted form and nested button, and reloads from the new
' ini when the show was moved. Добавить_в_список_НИС rewrites the list file with the new entry
' first, and Положение_таблицы_НИС places the list panel. The flag Сохранение_резервное is shared
' by both save steps and turns a save into a "РЕЗЕРВ_" backup that changes neither the show label
' nor the list. Under Option Compare Text, the = and <> string tests in this file ignore case.
Option Compare Text

Imports System.IO

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Папка_ini is the storage folder to use; when it is empty, the folder from the settings
    ''' window is used. Назв_спектакля is the show name, and a "РЕЗЕРВ_" prefix on it is ignored
    ''' when checking whether the name is blank.
    ''' </summary>
    Public Sub Сохр_спектакль(ByVal Папка_ini As String, ByVal Назв_спектакля As String)
        Dim ПППуть_ini As String
        Dim ff As Byte = FreeFile()
        Dim Назв_сцены, Назв_ЗВ, ППуть_сцены, Индекс_ini, Путь_актёра, Путь_кино, Тег, Тег_сцены As String
        Dim Спектакль_отличается As Boolean
        Dim Папка_спектаклей As String

        If Папка_ini = "" Then
            Папка_спектаклей = Настр.Папка_хранения_спектаклей_тб.Text & "\"
            Папка_спектаклей = Replace(Папка_спектаклей, "\\", "\")
        Else
            Папка_спектаклей = Папка_ini
        End If


        Dim Шаблоны_папка As String = Application.StartupPath & "\Шаблоны\"
        Шаблоны_папка = Replace(Шаблоны_папка, "\\\", "\")
        Шаблоны_папка = Replace(Шаблоны_папка, "\\", "\")
        ' Both sides have had doubled backslashes collapsed, so a settings path that names the
        ' templates folder matches here. Answering No aborts the save before anything is written.
        If Папка_спектаклей = Шаблоны_папка Then
            Select Case MessageBox.Show("Вы пытаетесь сохранить спектакль в папку Шаблонов." _
               & vbCr & vbCr & "Если данный спектакль Вы хотите сохранить как Шаблон," _
               & vbCr & "нажмите  'Да'," _
               & vbCr & "и спектакль сохранится в папку Шаблонов," _
               & vbCr & "т.е. как Ваш собственный шаблон." _
               & vbCr & vbCr & "Если же данный спектакль нужно сохранить как Спектакль," _
               & vbCr & "• нажмите  'Нет'," _
               & vbCr & "• в окне настроек выберите папку хранения спектаклей" _
               & vbCr & "• и снова сохраните спектакль кнопкой с буквой  'С'  на дискетке.",
              "Сохранение спектакля в папку спектаклей или шаблонов",
              MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button2)

                Case DialogResult.Yes
                    '*** ничего не делать
                Case DialogResult.No
                    Exit Sub
            End Select
        End If


        Dim Назв_сцены_пустая As String = Назв_спектакля
        If Назв_сцены_пустая.StartsWith("РЕЗЕРВ_") Then
            Назв_сцены_пустая = Replace(Назв_сцены_пустая, "РЕЗЕРВ_", "")
        End If
        Назв_сцены_пустая = Trim(Назв_сцены_пустая)

        ' With a blank name the ini folder becomes the settings folder plus an empty segment, and
        ' the index box is cleared. Otherwise the show gets its own subfolder named after it.
        If Назв_сцены_пустая = "" Then
            Папка_ini = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Назв_сцены_пустая & "\"
            Index_тб.Text = ""
        Else
            Назв_сцены_пустая = Назв_спектакля

            Папка_ini = Папка_спектаклей & "\" & Назв_спектакля & "\"
            Папка_ini = Replace(Папка_ini, "\\", "\")
        End If


        Индекс_ini = Index_тб.Text
        Индекс_ini = Trim(Индекс_ini)

        ' Example: folder "D:\Shows\", name "Hamlet", index "2" gives "D:\Shows\Hamlet\Hamlet
        ' 2.ini". With no index it gives "D:\Shows\Hamlet\Hamlet.ini".
        If Индекс_ini = "" Then
            ПППуть_ini = Папка_ini & "\" & Назв_сцены_пустая & ".ini"
        Else
            ПППуть_ini = Папка_ini & "\" & Назв_сцены_пустая & " " & Индекс_ini & ".ini"
        End If

        Папка_ini = Replace(Папка_ini, "\\", "\")

        Папка_ini = Trim(Папка_ini)
        ПППуть_ini = Replace(ПППуть_ini, "\\\", "\")
        ПППуть_ini = Replace(ПППуть_ini, "\\", "\")
        ПППуть_ini = Trim(ПППуть_ini)

        ' A backup save keeps the same folder and only prefixes the file name, e.g.
        ' "D:\Shows\Hamlet\РЕЗЕРВ_Hamlet 2.ini".
        If Сохранение_резервное = True Then
            ПППуть_ini = Path.GetDirectoryName(ПППуть_ini) & "\" & "РЕЗЕРВ_" & Path.GetFileNameWithoutExtension(ПППуть_ini) & Path.GetExtension(ПППуть_ini)
        End If


        Try
            If Not Directory.Exists(Папка_ini) Then Directory.CreateDirectory(Папка_ini) 'создать папку
            ' Simple concatenation works here because Папка_ini was built with a trailing
            ' backslash in both branches above.
            If Not Directory.Exists(Папка_ini & "ЗВУКИ спектакля") Then Directory.CreateDirectory(Папка_ini & "ЗВУКИ спектакля") 'создать папку
            If Not Directory.Exists(Папка_ini & "мКАРТ спектакля") Then Directory.CreateDirectory(Папка_ini & "мКАРТ спектакля") 'создать папку

            ' Scrolling the panel back to the origin first means the Top/Left values saved below
            ' are not shifted by the current scroll offset.
            PANELL.AutoScrollPosition = New Point(0, 0)
            PANELL.Refresh()

            ' Output mode creates the file or overwrites it, so the whole show is rewritten on
            ' every save.
            FileOpen(ff, ПППуть_ini, OpenMode.Output)

            PrintLine(ff, "••••   Настройки окна    ••••")
            PrintLine(ff, "Окно_Top=" & Top)
            PrintLine(ff, "Окно_Left=" & Left)
            PrintLine(ff, "Окно_Width=" & Width)
            PrintLine(ff, "Окно_Height=" & Height)
            PrintLine(ff, "ЗВ_волна_PB_Height=" & ЗВ_волна_PB.Height)

            PrintLine(ff, "Положение_ЗВ_панелей_На_уровне=" & Настр.На_уровне_фразы_привязки_тчк.Checked.ToString)

            Папка_хранения_спектаклей_пред = Trim(Папка_хранения_спектаклей_пред)
            ' A different name or a different previous storage folder means the show is being
            ' saved somewhere new. The old show's subfolders are copied into the new ones, and
            ' Спектакль_отличается triggers a reload at the end.
            If Назв_спектакля <> Спектакль_lbl.Text Or Папка_хранения_спектаклей_пред <> Папка_спектаклей Then

                Dim direct As String = Папка_хранения_спектаклей_пред & "\" & Спектакль_lbl.Text & "\" & "ЗВУКИ спектакля" & "\"
                Dim N_mp3_dir As String = Папка_хранения_спектаклей_пред & "\" & Спектакль_lbl.Text & "\" & "мКАРТ спектакля" & "\"

                Dim direct2 As String = Папка_ini & "\" & "ЗВУКИ спектакля" & "\"
                Dim N_mp3_dir2 As String = Папка_ini & "\" & "мКАРТ спектакля" & "\"

                direct = Replace(direct, "\\", "\")
                N_mp3_dir = Replace(N_mp3_dir, "\\", "\")
                direct2 = Replace(direct2, "\\", "\")
                N_mp3_dir2 = Replace(N_mp3_dir2, "\\", "\")

                ' Each subfolder has its own Try, so a copy error in the sound folder is reported
                ' and the card folder is still attempted. Existing files with the same name are
                ' overwritten.
                Try
                    If Directory.Exists(direct) Then
                        Dim filePaths As String() = Directory.GetFiles(direct)
                        For Each filePath As String In filePaths
                            Dim fileName As String = Path.GetFileName(filePath)
                            Dim destPath As String = Path.Combine(direct2, fileName)
                            File.Copy(filePath, destPath, True)
                        Next
                    End If


                Catch ex As Exception
                    ' Breaks the exception text at quotes and sentence ends so it shows as several
                    ' short lines on the display panel.
                    Dim mess As String = Replace(ex.Message, " """, vbCr)
                    mess = Replace(mess, """ ", vbCr)
                    mess = Replace(mess, """,", vbCr)
                    mess = Replace(mess, ". ", "." & vbCr)
                    В_Tablo("Ошибка переноса файлов и папок спектакля в другую папку." & vbCr & mess, "Lemon")
                End Try

                Try
                    If Directory.Exists(N_mp3_dir) Then
                        Dim filePaths As String() = Directory.GetFiles(N_mp3_dir)
                        For Each filePath As String In filePaths
                            Dim fileName As String = Path.GetFileName(filePath)
                            Dim destPath As String = Path.Combine(N_mp3_dir2, fileName)
                            File.Copy(filePath, destPath, True)
                        Next
                    End If


                Catch ex As Exception
                    Dim mess As String = Replace(ex.Message, " """, vbCr)
                    mess = Replace(mess, """ ", vbCr)
                    mess = Replace(mess, """,", vbCr)
                    mess = Replace(mess, ". ", "." & vbCr)
                    В_Tablo("Ошибка переноса файлов и папок спектакля в другую папку." & vbCr & mess, "Lemon")
                End Try

                Спектакль_отличается = True
            End If

            PrintLine(ff, "•••• Конец настроек окна ••••")

            PrintLine(ff, "")

            PrintLine(ff, "••••   Настройки кнопок    ••••")

            Назв_ЗВ = ""

            Назв_сцены = ""


            Dim frm As Form
            ' Walks the forms hosted in PANELL by index from last to first. Only forms that are
            ' not MDI containers are saved.
            For y = PANELL.Controls.OfType(Of Form).Count - 1 To 0 Step -1
                frm = PANELL.Controls.OfType(Of Form).ElementAtOrDefault(y)
                If Not frm.IsMdiContainer Then ' это сцена

                    ' Top-level button forms are recognised by the "ЗВ " name prefix. Fields 3 and
                    ' 4 of the "•"-separated Tag hold file paths.
                    If frm.Name.StartsWith("ЗВ ") Then

                        Тег = CStr(frm.Tag)
                        Путь_актёра = Split(Тег, "•")(3)
                        Путь_кино = Split(Тег, "•")(4)

                        ' When a path points to an existing file, its folder is removed from the
                        ' whole Tag so only file names are stored. Example: "C:\Snd\a.mp3" removes
                        ' "C:\Snd\" and leaves "a.mp3".
                        If IO.File.Exists(Путь_актёра) Then Путь_актёра = Path.GetDirectoryName(Путь_актёра) & "\"
                        If IO.File.Exists(Путь_кино) Then Путь_кино = Path.GetDirectoryName(Путь_кино) & "\"
                        If Путь_актёра <> "" Then Тег = Тег.Replace(Путь_актёра, "")
                        If Путь_кино <> "" Then Тег = Тег.Replace(Путь_кино, "")

                        Тег = Replace(Тег, "\\", "\")
                        Тег = Replace(Тег, vbCrLf, "^vv^")

                        PrintLine(ff, "Назв=" & frm.Name)
                        PrintLine(ff, "Tag=" & Тег)
                        PrintLine(ff, "TT=" & frm.Top)
                        PrintLine(ff, "LL=" & frm.Left)

                        PrintLine(ff, "ЗВ_visible=" & frm.Visible.ToString)
                        PrintLine(ff, "N_очереди=" & DirectCast(frm, ЗВ_form).Очередь_lbl.Text)
                        ' Stored as True only when the queue label's background is exactly RGB
                        ' 192,0,0.
                        PrintLine(ff, "Циферка_очереди_красная=" & (DirectCast(frm, ЗВ_form).Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0)).ToString)
                        PrintLine(ff, "Позиция_зел_маркера=" & DirectCast(frm, ЗВ_form).Зел_маркер_fraction.ToString)
                        PrintLine(ff, "Позиция_бел_маркера=" & DirectCast(frm, ЗВ_form).Бел_маркер_fraction.ToString)

                        PrintLine(ff, "••••••••••••••••")

                    End If

                    ' Form.ToString includes the form's type name, which is how text-scene forms
                    ' are picked out.
                    If frm.ToString.Contains("TXT_form") Then 'это TXTform


                        Dim panel As Panel

                        Try
                            Назв_сцены = frm.Name
                            Назв_ЗВ = Split(CStr(frm.Tag), "•")(1)

                            ' The scene file lives in a "Сцены" folder beside the ini, suffixed
                            ' with the index when there is one. Only its folder is used here,
                            ' created at the step below.
                            If Индекс_ini = "" Then
                                ППуть_сцены = Path.GetDirectoryName(ПППуть_ini) & "\" & "Сцены" & "\" & Назв_ЗВ & ".rtf"
                            Else
                                ППуть_сцены = Path.GetDirectoryName(ПППуть_ini) & "\" & "Сцены" & " " & Индекс_ini & "\" & Назв_ЗВ & ".rtf"
                            End If

                            If Назв_ЗВ = "" Then
                                В_Tablo("Название сцены TXT поля " & Назв_сцены & " пусто." & vbCr &
                                        "Данная сцена сохранена не будет." & vbCr &
                                        "Всё остальное сохранится." & vbCr &
                                        "Присвойте название безымянной сцене.", "Lemon")
                                ' Skipping here also skips the nested button loop below, so
                                ' neither this scene nor its buttons get records.
                                Continue For
                            End If

                            ППуть_сцены = Replace(ППуть_сцены, "\\", "\")


                            ППуть_сцены = Trim(ППуть_сцены)

                            If Directory.Exists(Path.GetDirectoryName(ППуть_сцены)) = False Then Directory.CreateDirectory(Path.GetDirectoryName(ППуть_сцены))

                            Тег_сцены = Назв_сцены & "•" & Назв_ЗВ
                            PrintLine(ff, "Назв=" & frm.Name)
                            PrintLine(ff, "Tag=" & Тег_сцены)
                            PrintLine(ff, "TT=" & frm.Top)
                            PrintLine(ff, "LL=" & frm.Left)
                            PrintLine(ff, "WW=" & frm.Width)
                            PrintLine(ff, "HH=" & frm.Height)
                            PrintLine(ff, "TXT_visible=" & frm.Visible.ToString)
                            PrintLine(ff, "••••••••••••••••")

                            ' The scene's own text is saved by the form itself, given the show
                            ' folder, show name and scene name.
                            DirectCast(frm, TXT_form).Сохранить_реплику(Папка_ini, Назв_спектакля, Назв_сцены)

                        Catch ex As Exception
                            Dim mess As String = Replace(ex.Message, " """, vbCr)
                            mess = Replace(mess, """ ", vbCr)
                            mess = Replace(mess, """,", vbCr)
                            mess = Replace(mess, ". ", "." & vbCr)
                            В_Tablo("Ошибка сохранения спектакля." _
                                    & vbCr & vbCr & "ID_RTB = " & Назв_сцены _
                                    & vbCr & "Сцена = " & Назв_ЗВ _
                                    & vbCr & vbCr & mess, "Lemon")
                        End Try


                        '=============================================================================
                        panel = CType(frm.Controls.Find("PANELL", True)(0), Panel)


                        ' Nested buttons are written in the same record layout as top-level ones,
                        ' after their scene's record, with the same Tag path stripping and
                        ' line-break encoding.
                        For Each ЗВ_TXT As ЗВ_form In panel.Controls.OfType(Of ЗВ_form)

                            Тег = CStr(ЗВ_TXT.Tag)
                            Путь_актёра = Split(Тег, "•")(3)
                            Путь_кино = Split(Тег, "•")(4)

                            If IO.File.Exists(Путь_актёра) Then Путь_актёра = Path.GetDirectoryName(Путь_актёра) & "\"
                            If IO.File.Exists(Путь_кино) Then Путь_кино = Path.GetDirectoryName(Путь_кино) & "\"
                            If Путь_актёра <> "" Then Тег = Тег.Replace(Путь_актёра, "")
                            If Путь_кино <> "" Then Тег = Тег.Replace(Путь_кино, "")

                            Тег = Replace(Тег, vbCrLf, "^vv^")

                            PrintLine(ff, "Назв=" & ЗВ_TXT.Name)
                            PrintLine(ff, "Tag=" & Тег)
                            PrintLine(ff, "TT=" & CStr(ЗВ_TXT.Top))
                            PrintLine(ff, "LL=" & CStr(ЗВ_TXT.Left))

                            PrintLine(ff, "ЗВ_visible=" & ЗВ_TXT.Visible.ToString)
                            PrintLine(ff, "N_очереди=" & ЗВ_TXT.Очередь_lbl.Text)
                            PrintLine(ff, "Циферка_очереди_красная=" & (ЗВ_TXT.Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0)).ToString)
                            PrintLine(ff, "Позиция_зел_маркера=" & ЗВ_TXT.Зел_маркер_fraction.ToString)
                            PrintLine(ff, "Позиция_бел_маркера=" & ЗВ_TXT.Бел_маркер_fraction.ToString)
                            PrintLine(ff, "••••••••••••••••")
                        Next
                        '=============================================================================


                    End If
                End If

            Next

            PrintLine(ff, "•••• Конец настроек кнопок ••••")

            FileClose(ff)


            Dim Имя_файла_пути_ini_без_индекса As String = IO.Path.GetFileNameWithoutExtension(ПППуть_ini)
            ' Trailing digits are stripped to recover the show name, and the remainder becomes the
            ' index. Example: "Hamlet 2" gives "Hamlet" and "2". A backup name keeps its prefix,
            ' which is why the label is only updated on a normal save.
            Dim СПЕКТАКЛЬ As String = Trim(System.Text.RegularExpressions.Regex.Replace(Имя_файла_пути_ini_без_индекса, "\d+$", ""))
            Индекс_ini = Replace(Имя_файла_пути_ini_без_индекса, СПЕКТАКЛЬ, "")
            Индекс_ini = Trim(Индекс_ini)
            If Сохранение_резервное = False Then Спектакль_lbl.Text = СПЕКТАКЛЬ
            Index_тб.Text = Индекс_ini



        Catch ex As Exception
            Dim mess As String = Replace(ex.Message, " """, vbCr)
            mess = Replace(mess, """ ", vbCr)
            mess = Replace(mess, """,", vbCr)
            mess = Replace(mess, ". ", "." & vbCr)
            В_Tablo("Ошибка сохранения спектакля." & vbCr & mess, "Lemon")
            ' Releases the file number if the error happened while the ini was still open.
            FileClose(ff)
        End Try


        Добавить_в_список_НИС(Path.GetDirectoryName(ПППуть_ini) & "\" & Спектакль_lbl.Text & "•" & Index_тб.Text & Path.GetExtension(ПППуть_ini))


        ' After a move the show is reloaded from the new ini, so the forms refer to the copied
        ' files. The display panels are hidden first.
        If Спектакль_отличается Then
            HideTABLOs()
            HideTABLOs_Tablo()
            HideTABLOs_Подск()
            Загр_спект_по_конкретному_INI(ПППуть_ini)
        End If

        FileClose(ff)
        Ред_TXT_можно_нельзя()
    End Sub


    ''' <summary>
    ''' ППуть arrives as folder\label•index.ext, e.g. "D:\Shows\Hamlet\Hamlet•2.ini". Backup saves
    ''' and "РЕЗЕРВ_" names never enter the list.
    ''' </summary>
    Private Sub Добавить_в_список_НИС(ByVal ППуть As String)
        If Сохранение_резервное = False Then 'не резервное сохранение
            If Path.GetFileNameWithoutExtension(ППуть).StartsWith("РЕЗЕРВ_") Then Exit Sub

            Dim ff As Byte = FreeFile()

            Dim Найденная_строка_файла As String

            Dim Список_НИС As New List(Of String)

            Dim НИС As String = System.Windows.Forms.Application.StartupPath & "\Cписок_НИС.ini"
            ' Creating and closing an empty file lets the read below run the same way on first
            ' use.
            If IO.File.Exists(НИС) = False Then IO.File.Create(НИС).Close()

            Dim ЧчЧч As Byte

            If IO.File.Exists(НИС) Then
                Try
                    ' Closes anything left open on this number before reusing it for reading.
                    FileClose(ff)
                    FileOpen(ff, НИС, OpenMode.Input)

                    While EOF(ff) = False
                        Найденная_строка_файла = LineInput(ff)
                        Найденная_строка_файла = Trim(Найденная_строка_файла)

                        If Найденная_строка_файла <> "" Then

                            ' Reading stops after 11 non-empty lines, so older entries beyond that
                            ' are dropped. Blank lines are skipped and do not count.
                            If ЧчЧч >= 11 Then Exit While

                            Список_НИС.Add(Найденная_строка_файла)
                            ЧчЧч += 1
                        End If
                    End While

                    FileClose(ff)

                Catch ex As Exception


                    Dim mess As String = Replace(ex.Message, " """, vbCr)
                    mess = Replace(mess, """ ", vbCr)
                    mess = Replace(mess, """,", vbCr)
                    mess = Replace(mess, ". ", "." & vbCr)
                    FileClose(ff)
                    MsgBox("Файл недавних спектаклей" & vbCr & vbCr & НИС & vbCr & vbCr & "открыть НЕ удалось." _
                           & vbCr & vbCr & mess)

                    FileClose(ff)

                End Try
            End If

            Dim ff2 As Byte = FreeFile()

            Dim Путь_без_индекса As String

            ' A path without the "•" separator is rewritten to the name•ext form so it can match
            ' entries already in the list.
            If Not ППуть.Contains("•") Then
                Путь_без_индекса = Path.GetDirectoryName(ППуть) & "\" & Path.GetFileNameWithoutExtension(ППуть) & "•" & Path.GetExtension(ППуть)
            Else
                Путь_без_индекса = ППуть

            End If

            Try
                FileOpen(ff2, НИС, OpenMode.Output)

                ' An older copy of the same entry is removed so the show appears only once, at the
                ' top. The new path is written first, then up to 11 older ones.
                If Список_НИС.Contains(Путь_без_индекса) = True Then Список_НИС.Remove(Путь_без_индекса)
                PrintLine(ff2, ППуть)


                If Not Список_НИС.Count <= 0 Then
                    For x = 0 To Список_НИС.Count - 1
                        PrintLine(ff2, Список_НИС(x))
                    Next
                End If

                FileClose(ff2)

            Catch ex As Exception
                Dim mess As String = Replace(ex.Message, " """, vbCr)
                mess = Replace(mess, """ ", vbCr)
                mess = Replace(mess, """,", vbCr)
                mess = Replace(mess, ". ", "." & vbCr)
                FileClose(ff2)
                MsgBox("Ошибка добавления спектакля" & vbCr &
                       "в файл списка недавних спектаклей." & vbCr & vbCr & mess)
            End Try

            Получить_список_НИС_в_таблицу()
            Положение_таблицы_НИС()
            FileClose(ff)
            FileClose(ff2)

        End If
    End Sub

    Private Sub Положение_таблицы_НИС()
        НИС_pnl.Left = 86
        ' The panel sits 86 pixels from the left unless it would overflow PANELL, in which case it
        ' is centred. Example: PANELL 600 wide and panel 550 wide gives 636 > 599, so Left = 300 -
        ' 275 + 2 = 27.
        If НИС_pnl.Left + НИС_pnl.Width > PANELL.Width - 1 Then НИС_pnl.Left = (PANELL.Width \ 2) - (НИС_pnl.Width \ 2) + 2
        НИС_pnl.BringToFront()
        Закрыть_табл_кн.BringToFront()
        ' The display panel, when shown, is kept above the list panel.
        If Tablo.Visible Then
            Tablo.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Closing only hides the panel; Положение_таблицы_НИС brings it back to the front later.
    ''' </summary>
    Private Sub Закрыть_табл_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_табл_кн.Click
        НИС_pnl.Hide()
    End Sub

End Class
