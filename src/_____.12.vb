' Copies the picture and sound files that ЗВ_form panels point to into a new show's folders and
' repoints each panel's Tag at the copies. It also walks script forms for the new show's script
' folder, and clears files that no panel uses out of the current show's folders. Panels are found
' both directly in PANELL and inside each TXT_form's own PANELL. Their Tag is a "•"-separated
' string whose field 3 holds the picture path and field 4 the sound path; the two Tag rewriters
' replace one of these and keep the other fields. The copy routine reads Назв_нов_спектакля, so
' that name must be set first. Option Compare Text makes the = string comparisons here ignore
' letter case.
Option Compare Text

Imports System.IO

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each panel's picture and sound into the new show's "мКАРТ спектакля" and "ЗВУКИ
    ''' спектакля" folders, then rewrites the panel Tag to the new location. Afterwards it shows a
    ''' message box with missing sources, failure counts or success counts.
    ''' </summary>
    Private Sub Перенести_карт_и_звуки_в_нов_спектакль()
        Dim Папка_карт_нов_спект, Папка_звуки_нов_спект, Полный_путь_этой_карт, Полный_путь_этого_звук, Новый_Полный_путь_этой_карт, Новый_Полный_путь_этого_звук As String
        Dim Список_неисп_в_спект_звуков As New List(Of Form)
        ' Success counters for pictures and sounds, plus counters of copies that raised an
        ' exception.
        Dim Перенесено_звук_файлов, Перенесено_маленьк_КАРТ_файлов, Перенесено_звук_файлов_НепереносНеУдалось, Перенесено_маленьк_КАРТ_файлов_НепереносНеУдалось As Short
        ' Collects one line break per failed copy for the final failure message.
        Dim Не_пернось_Полные_пути_пустые As String = ""
        ' Collects source paths that were set in a Tag but had no file on disk.
        Dim Не_пернось_Полные_пути_нет_сущ As String = ""

        Папка_карт_нов_спект = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Назв_нов_спектакля & "\мКАРТ спектакля\"
        Папка_звуки_нов_спект = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Назв_нов_спектакля & "\ЗВУКИ спектакля\"
        Папка_карт_нов_спект = Replace(Папка_карт_нов_спект, "\\", "\")
        Папка_звуки_нов_спект = Replace(Папка_звуки_нов_спект, "\\", "\")
        ' Both target folders are created up front so File.Copy below never fails for a missing
        ' directory.
        If Directory.Exists(Папка_карт_нов_спект) = False Then Directory.CreateDirectory(Папка_карт_нов_спект)
        If Directory.Exists(Папка_звуки_нов_спект) = False Then Directory.CreateDirectory(Папка_звуки_нов_спект)

        '' Создание списка - только панели с картами
        For Each Эта_фОрма In PANELL.Controls.OfType(Of ЗВ_form)() '' собираем неиспользуемые панели исх спектакля (очереди+доп)
            Список_неисп_в_спект_звуков.Add(Эта_фОрма)
        Next
        ' Panels nested in script forms are gathered too, so their files also move to the new
        ' show.
        For Each Эта_доч_форма In PANELL.Controls.OfType(Of TXT_form)() '' собираем панели исх спектакля в доч формах
            For Each Эта_фОрма In Эта_доч_форма.PANELL.Controls.OfType(Of ЗВ_form)() '' собираем неиспользуемые панели спектакля  в доч формах
                Список_неисп_в_спект_звуков.Add(Эта_фОрма)
            Next
        Next

        ' The wait cursor is restored at the end of the method, after the loop and before any
        ' message box.
        Me.Cursor = Cursors.WaitCursor
        ' Fields 3 and 4 of each Tag are the picture and sound paths. Triple backslashes are
        ' collapsed before doubles: "a\\\b" would otherwise become "a\\b" after one pass of the
        ' double rule.
        For Each эта_панель_с_картой As ЗВ_form In Список_неисп_в_спект_звуков  '' перебор форм с картами
            Полный_путь_этой_карт = Split(эта_панель_с_картой.Tag, "•")(3)
            Полный_путь_этого_звук = Split(эта_панель_с_картой.Tag, "•")(4)
            Полный_путь_этой_карт = Replace(Полный_путь_этой_карт, "\\\", "\")
            Полный_путь_этой_карт = Replace(Полный_путь_этой_карт, "\\", "\")
            Полный_путь_этого_звук = Replace(Полный_путь_этого_звук, "\\\", "\")
            Полный_путь_этого_звук = Replace(Полный_путь_этого_звук, "\\", "\")
            Новый_Полный_путь_этой_карт = Папка_карт_нов_спект & Path.GetFileName(Полный_путь_этой_карт)
            Новый_Полный_путь_этого_звук = Папка_звуки_нов_спект & Path.GetFileName(Полный_путь_этого_звук)
            ' Picture and sound are handled in separate Try blocks, so a failed picture copy does
            ' not stop the sound copy for the same panel.
            Try
                ' Reads as (path = "") = False, so an empty picture field skips both the copy and
                ' the Tag rewrite.
                If Полный_путь_этой_карт = "" = False Then
                    If File.Exists(Полный_путь_этой_карт) = True Then
                        ' An existing file of the same name in the target folder is kept and not
                        ' overwritten, yet it is still counted as transferred.
                        If File.Exists(Новый_Полный_путь_этой_карт) = False Then File.Copy(Полный_путь_этой_карт, Новый_Полный_путь_этой_карт)
                        Перенесено_маленьк_КАРТ_файлов += 1
                    Else
                        Не_пернось_Полные_пути_нет_сущ &= vbCr & Полный_путь_этой_карт
                    End If
                    Переписать_Tag_ППкарт_новой_панели(эта_панель_с_картой, Новый_Полный_путь_этой_карт)
                End If
            Catch ex As Exception
                ' Breaks the exception text at quotes and sentence ends so each part shows on its
                ' own line in В_Tablo.
                Dim ошибка = Replace(ex.Message, " """, vbCr)
                ошибка = Replace(ошибка, """ ", vbCr)
                ошибка = Replace(ошибка, """,", vbCr)
                ошибка = Replace(ошибка, ". ", "." & vbCr)
                В_Tablo("Ошибка копирования картинки" & vbCr & Path.GetFileNameWithoutExtension(Полный_путь_этой_карт) & vbCr & "исходного спектакля" & vbCr &
                        "в папку картинок нового спектакля." & vbCr & vbCr & ошибка, "Lemon")
                Не_пернось_Полные_пути_пустые &= vbCr
                Перенесено_маленьк_КАРТ_файлов_НепереносНеУдалось += 1
            End Try
            ' Same steps as the picture block, but with field 4, the sounds folder and the sound
            ' Tag rewriter.
            Try
                If Полный_путь_этого_звук = "" = False Then
                    If File.Exists(Полный_путь_этого_звук) = True Then
                        If File.Exists(Новый_Полный_путь_этого_звук) = False Then File.Copy(Полный_путь_этого_звук, Новый_Полный_путь_этого_звук)
                        Перенесено_звук_файлов += 1
                    Else
                        Не_пернось_Полные_пути_нет_сущ &= vbCr & Полный_путь_этого_звук
                    End If
                    Переписать_Tag_ППзвук_новой_панели(эта_панель_с_картой, Новый_Полный_путь_этого_звук)
                End If
            Catch ex As Exception
                Dim ошибка = Replace(ex.Message, " """, vbCr)
                ошибка = Replace(ошибка, """ ", vbCr)
                ошибка = Replace(ошибка, """,", vbCr)
                ошибка = Replace(ошибка, ". ", "." & vbCr)
                В_Tablo("Ошибка копирования звукового файла" & vbCr & Path.GetFileNameWithoutExtension(Полный_путь_этого_звук) & vbCr & "исходного спектакля" & vbCr &
                        "в папку маленьких картинок нового спектакля." & vbCr & vbCr & ошибка, "Lemon")
                Не_пернось_Полные_пути_пустые &= vbCr
                Перенесено_звук_файлов_НепереносНеУдалось += 1
            End Try
        Next

        ' The message boxes come after the cursor reset so the user is not left with a wait cursor
        ' while reading them.
        Me.Cursor = Cursors.Default
        ' Missing sources are reported separately from copy exceptions; both messages can appear
        ' in one run.
        If Не_пернось_Полные_пути_нет_сущ = "" = False Then MsgBox("Файлы" & vbCr & Не_пернось_Полные_пути_нет_сущ & vbCr & vbCr & "перенести в новый спектакль НЕ удалось," & vbCr & "т.к. они не существуют.")
        ' Any copy exception in either kind suppresses the success message, even if other files
        ' were copied.
        If Перенесено_маленьк_КАРТ_файлов_НепереносНеУдалось + Перенесено_звук_файлов_НепереносНеУдалось > 0 Then
            MsgBox(Перенесено_маленьк_КАРТ_файлов_НепереносНеУдалось.ToString & "  картинок перенести в папку нового спектакля НЕ удалось." & vbCr &
                   Перенесено_звук_файлов_НепереносНеУдалось.ToString & "  звуков   перенести в папку нового спектакля НЕ удалось." & vbCr & vbCr & "Неперенесённые файлы:" & vbCr &
                   Не_пернось_Полные_пути_пустые & vbCr & vbCr & "Возможно, они были заняты каким-либо приложением.")
        Else
            MsgBox("Перенесено успешно " & Перенесено_маленьк_КАРТ_файлов.ToString & " файлов картинок." & vbCr & "Перенесено успешно " & Перенесено_звук_файлов.ToString & " файлов звука.")
        End If
    End Sub

    ''' <summary>
    ''' Walks the TXT_form children of PANELL for the new show's script folder. That folder is the
    ''' show name nested inside a folder of the same name, e.g. "&lt;root&gt;\Show\Show\".
    ''' </summary>
    Private Sub Перенести_сценарии_в_нов_спектакль()
        Dim Не_пернось_Полные_пути_нет_сущ As String = ""
        Dim Исх_Папка_сцен_нов_спект As String
        Dim ЭтОт_сценарий_исход_спектакля As String = ""
        Dim Полный_путь_исход_в_нов_спект As String = ""
        Dim Index_Tglavleniy As String
        Dim Не_перенесено_сценариев_глав, Перенесено_сценариев_глав As Short

        ' Reads the trimmed text of Index_тб into a local.
        Index_Tglavleniy = Trim(Index_тб.Text)

        Исх_Папка_сцен_нов_спект = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Назв_нов_спектакля & "\" & Назв_нов_спектакля & "\"
        Исх_Папка_сцен_нов_спект = Replace(Исх_Папка_сцен_нов_спект, "\\", "\")
        ' The script folder is created before the loop so a copy into it cannot fail on a missing
        ' directory.
        If Directory.Exists(Исх_Папка_сцен_нов_спект) = False Then Directory.CreateDirectory(Исх_Папка_сцен_нов_спект)

        Me.Cursor = Cursors.WaitCursor
        ' Counts down from the last TXT_form in PANELL to the first.
        For Е = PANELL.Controls.OfType(Of TXT_form)().Count - 1 To 0 Step -1
            Dim ДочернЯ_ТХТ_фОрма As Form = PANELL.Controls.OfType(Of TXT_form)()(Е)
            If ДочернЯ_ТХТ_фОрма.IsMdiContainer = False Then '' Сценарий? - страхуемся ещё раз, хотя панели с доч форм имеют теги, говорящие, что это сценарии
                ' A name beginning with "TXT " marks the form as a script.
                If ДочернЯ_ТХТ_фОрма.Name.StartsWith("TXT ") = True Then  '' Сценарий?
                    Try  '' Копируем сценарий в исх папку спектакля
                        ' Copying is attempted only when the source path is non-empty and the
                        ' target does not yet exist.
                        If ЭтОт_сценарий_исход_спектакля = "" = False Then
                            If File.Exists(Полный_путь_исход_в_нов_спект) = False Then
                                File.Copy(ЭтОт_сценарий_исход_спектакля, Полный_путь_исход_в_нов_спект)
                                Перенесено_сценариев_глав += 1
                            End If
                            Перенесено_сценариев_глав += 1
                        End If
                    Catch ex As Exception
                        ' Same message splitting as in the picture and sound copy, shown in
                        ' В_Tablo.
                        Dim ошибка = Replace(ex.Message, " """, vbCr)
                        ошибка = Replace(ошибка, """ ", vbCr)
                        ошибка = Replace(ошибка, """,", vbCr)
                        ошибка = Replace(ошибка, ". ", "." & vbCr)
                        В_Tablo("Ошибка копирования сценария" & vbCr & Path.GetFileNameWithoutExtension(ЭтОт_сценарий_исход_спектакля) & vbCr & "исходного спектакля" & vbCr &
                                          "в папку сценариев нового спектакля." & vbCr & vbCr & ошибка, "Lemon")
                        Не_пернось_Полные_пути_нет_сущ &= vbCr
                        Не_перенесено_сценариев_глав += 1
                    End Try
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
        ' The summary appears only when at least one copy raised an exception. It shows a line
        ' break for each such failure, not file names.
        If Не_перенесено_сценариев_глав + Не_перенесено_сценариев_глав > 0 Then В_Tablo(Не_перенесено_сценариев_глав.ToString & " сценариев перенести в папку нового спектакля НЕ удалось." & vbCr & vbCr & "Неперенесённые файлы:" & vbCr &
               Не_пернось_Полные_пути_нет_сущ & vbCr & vbCr & "Возможно, они были заняты каким-либо другим приложением или этим.", "Lemon")
    End Sub

    ''' <summary>
    ''' Rebuilds the Tag with field 3 (picture path) replaced and fields 0–2 and 4–11 kept. For
    ''' example, "a•b•c•old.png•s.wav•…" becomes "a•b•c•new.png•s.wav•…". A Nothing Tag is left
    ''' alone. A Tag with fewer than 12 fields throws IndexOutOfRangeException, and any fields after
    ''' 11 are dropped.
    ''' </summary>
    Public Sub Переписать_Tag_ППкарт_новой_панели(ByVal оч_доч_форма As ЗВ_form, ByVal ППкарт As String)
        Dim wДобавлено = "False", wЗаставка = "False", Во_временной_очереди, В_постоянной_очереди, code, Порядковый_номер_последней_главы,
            wТекстПерсГлав, ППзвук, wДоб, wДоб2, wДоб3 As String
        ' The Tag is split again for each field. Every index up to 11 must exist, or the rebuild
        ' fails before assignment and the old Tag stays.
        If IsNothing(оч_доч_форма.Tag) = False Then
            Во_временной_очереди = Split(оч_доч_форма.Tag, "•")(0)
            В_постоянной_очереди = Split(оч_доч_форма.Tag, "•")(1)
            code = Split(оч_доч_форма.Tag, "•")(2)
            ППзвук = Split(оч_доч_форма.Tag, "•")(4)
            Порядковый_номер_последней_главы = Split(оч_доч_форма.Tag, "•")(5)
            wТекстПерсГлав = Split(оч_доч_форма.Tag, "•")(6)
            wДоб = Split(оч_доч_форма.Tag, "•")(7)
            wДоб2 = Split(оч_доч_форма.Tag, "•")(8)
            wДоб3 = Split(оч_доч_форма.Tag, "•")(9)
            wДобавлено = Split(оч_доч_форма.Tag, "•")(10)
            wЗаставка = Split(оч_доч_форма.Tag, "•")(11)

            оч_доч_форма.Tag = Во_временной_очереди & "•" & В_постоянной_очереди & "•" & code & "•" & ППкарт & "•" & ППзвук & "•" & Порядковый_номер_последней_главы & "•" & wТекстПерсГлав & "•" & wДоб & "•" & wДоб2 & "•" & wДоб3 & "•" & wДобавлено & "•" & wЗаставка
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of the picture rewriter for field 4 (sound path). It takes any Form, so it can
    ''' run on every form whose Tag follows the same 12-field layout.
    ''' </summary>
    Public Sub Переписать_Tag_ППзвук_новой_панели(ByVal оч_доч_форма As Form, ByVal ППзвук As String)
        Dim wДобавлено = "False", wЗаставка = "False", Во_временной_очереди, В_постоянной_очереди, code, Порядковый_номер_последней_главы,
            wТекстПерсГлав, ППкарт, wДоб, wДоб2, wДоб3 As String
        ' Same guard and field-count rule as the picture rewriter.
        If IsNothing(оч_доч_форма.Tag) = False Then
            Во_временной_очереди = Split(оч_доч_форма.Tag, "•")(0)
            В_постоянной_очереди = Split(оч_доч_форма.Tag, "•")(1)
            code = Split(оч_доч_форма.Tag, "•")(2)
            ППкарт = Split(оч_доч_форма.Tag, "•")(3)
            Порядковый_номер_последней_главы = Split(оч_доч_форма.Tag, "•")(5)
            wТекстПерсГлав = Split(оч_доч_форма.Tag, "•")(6)
            wДоб = Split(оч_доч_форма.Tag, "•")(7)
            wДоб2 = Split(оч_доч_форма.Tag, "•")(8)
            wДоб3 = Split(оч_доч_форма.Tag, "•")(9)
            wДобавлено = Split(оч_доч_форма.Tag, "•")(10)
            wЗаставка = Split(оч_доч_форма.Tag, "•")(11)
            оч_доч_форма.Tag = Во_временной_очереди & "•" & В_постоянной_очереди & "•" & code & "•" & ППкарт & "•" & ППзвук & "•" & Порядковый_номер_последней_главы & "•" & wТекстПерсГлав & "•" & wДоб & "•" & wДоб2 & "•" & wДоб3 & "•" & wДобавлено & "•" & wЗаставка
        End If
    End Sub

    ''' <summary>
    ''' Removes files in the current show's picture and sound folders that no panel Tag refers to.
    ''' Depending on settings, files are deleted for good or moved to "Удалённые файлы" in the show
    ''' folder. It then reports counts and failures in В_Tablo.
    ''' </summary>
    Private Sub Удалить_неисп_карт_и_звуки_спектакля_кн_Click(sender As Object, e As EventArgs) Handles Удалить_неисп_карт_и_звуки_спектакля_кн.Click
        Dim Название_спектакля, Полный_путь_исп, Мелк_Полный_путь_исп, Папка_карт_исход_спектакля, Папка_звуки_исход_спектакля, Папка_удал_не_список_папки As String '' тут - и сценарии, и картинки, и звуки
        Dim Список_имеющихся_файлов() As String
        Dim Список_исп_эл_форм As New List(Of String)
        Dim Удалено_картинок, Удалено_звуков As Short
        Dim Не_удалено_файлы As String = ""
        Dim Не_удалено_сценариев As Short = 0
        Dim Ошибка_удаления_карт As String = ""
        Dim Ошибка_удаления_звук As String = ""
        ' Hides the message panels first so the results shown later are not mixed with older ones.
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        НИС_pnl.Hide()
        Название_спектакля = Trim(Спектакль_lbl.Text) '' убираем пробелы в начале и конце названия папки с файлами
        ' Without a show name the folder paths would point at the storage root itself, so the
        ' method stops here.
        If Название_спектакля = "" Then
            В_Tablo("В шапке программы не указано название спектакля." & vbCr & "Поэтому удаление картинок и звуков спектакля невозможно.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If
        ' Answering No leaves every file untouched.
        If MsgBox("Вы действительно хотите УДАЛИТЬ из папки спектакля" & vbCr & "НЕИСПОЛЬЗУЕМЫЕ в спектакле ЗВУКИ и КАРТИНКИ?", vbYesNo, "Удаление/резерв неиспольз в спектакле звуков и картинок") = vbNo Then Focuss.Focus() : Exit Sub

        '' Собираем список папки1-3 - т е всех очередей+доп+вложенных

        Папка_карт_исход_спектакля = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Название_спектакля & "\мКАРТ спектакля\"
        Папка_звуки_исход_спектакля = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Название_спектакля & "\ЗВУКИ спектакля\"
        Папка_карт_исход_спектакля = Replace(Папка_карт_исход_спектакля, "\\", "\")
        Папка_звуки_исход_спектакля = Replace(Папка_звуки_исход_спектакля, "\\", "\")
        Папка_удал_не_список_папки = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Название_спектакля & "\" & "Удалённые файлы\"
        Освободить_память()
        '' Создание списка всех существующих панелей - карт, звуков и картинок
        For Each Эта_фОрма In PANELL.Controls.OfType(Of ЗВ_form)() '' собираем неиспользуемые панели исх спектакля (очереди+доч)
            Полный_путь_исп = Split(Эта_фОрма.Tag, "•")(3)
            Мелк_Полный_путь_исп = Split(Эта_фОрма.Tag, "•")(4)
            If Полный_путь_исп = "" = False Then Список_исп_эл_форм.Add(Полный_путь_исп)
            If Мелк_Полный_путь_исп = "" = False Then Список_исп_эл_форм.Add(Мелк_Полный_путь_исп)
        Next
        ' Panels inside script forms are included, so their files are not treated as unused.
        For Each Эта_доч_форма In PANELL.Controls.OfType(Of TXT_form)() '' собираем панели исх спектакля в доч формах
            For Each Эта_фОрма In Эта_доч_форма.PANELL.Controls.OfType(Of ЗВ_form)() '' собираем неиспользуемые панели спектакля  в доч формах
                Полный_путь_исп = Split(Эта_фОрма.Tag, "•")(3)
                Мелк_Полный_путь_исп = Split(Эта_фОрма.Tag, "•")(4)
                If Полный_путь_исп = "" = False Then Список_исп_эл_форм.Add(Полный_путь_исп)
                If Мелк_Полный_путь_исп = "" = False Then Список_исп_эл_форм.Add(Мелк_Полный_путь_исп)
            Next
        Next
        ' Paths are compared in full form, so "\" and "/" match (Mono's GetFiles joins the name
        ' with "/").
        Список_исп_эл_форм = Список_исп_эл_форм.ConvertAll(Function(п) Path.GetFullPath(п))

        ' Only files directly in the folder are checked; subfolders are not searched.
        If Directory.Exists(Папка_карт_исход_спектакля) = True Then
            Список_имеющихся_файлов = Directory.GetFiles(Папка_карт_исход_спектакля)
            For НомПутьИмяФайл = 0 To Список_имеющихся_файлов.Count - 1
                Try
                    ' List.Contains compares exact strings and ignores Option Compare Text. A Tag
                    ' path that differs from the file in letter case counts as unused and is removed.
                    If Список_исп_эл_форм.Contains(Path.GetFullPath(Список_имеющихся_файлов(НомПутьИмяФайл))) = False Then
                        ' With this setting checked the file is deleted for good; otherwise it is
                        ' moved to the backup folder.
                        If Настр.Удалять_безвозвратно_тчк.Checked = True Then
                            File.Delete(Список_имеющихся_файлов(НомПутьИмяФайл))
                            Удалено_картинок += 1
                        Else
                            ' The backup target keeps the original file name inside "Удалённые
                            ' файлы".
                            Dim Новый_Полный_путь_этого_вместе_с_файлом As String = Папка_удал_не_список_папки & "\" & Path.GetFileName(Список_имеющихся_файлов(НомПутьИмяФайл))
                            If File.Exists(Новый_Полный_путь_этого_вместе_с_файлом) = True Then
                                ' On a name clash a stamp is appended. Day 05, month 03, hour 14,
                                ' second 07, millisecond 123 gives "050314_07123", so "a.png"
                                ' becomes "a.png_050314_07123.png".
                                Dim Вместо_Времени_сейч_оконч_имени_ФайлЭтотСсуществ As String = Now.Day.ToString("D2") & Now.Month.ToString("D2") & Now.Hour.ToString("D2") & "_" & Now.Second.ToString("D2") & Now.Millisecond.ToString("D3")
                                Новый_Полный_путь_этого_вместе_с_файлом = Path.GetDirectoryName(Новый_Полный_путь_этого_вместе_с_файлом) & "\" & Path.GetFileName(Новый_Полный_путь_этого_вместе_с_файлом) & "_" & Вместо_Времени_сейч_оконч_имени_ФайлЭтотСсуществ.ToString & Path.GetExtension(Новый_Полный_путь_этого_вместе_с_файлом)
                                ' The backup folder is created only when a file is actually moved,
                                ' so runs with nothing to move do not create it.
                                If Directory.Exists(Папка_удал_не_список_папки) = False Then Directory.CreateDirectory(Папка_удал_не_список_папки)
                                File.Move(Список_имеющихся_файлов(НомПутьИмяФайл), Новый_Полный_путь_этого_вместе_с_файлом)
                            Else
                                If Directory.Exists(Папка_удал_не_список_папки) = False Then Directory.CreateDirectory(Папка_удал_не_список_папки)
                                File.Move(Список_имеющихся_файлов(НомПутьИмяФайл), Новый_Полный_путь_этого_вместе_с_файлом)
                            End If
                            Удалено_картинок += 1
                        End If
                    End If
                Catch ex As Exception
                    Ошибка_удаления_карт = Replace(Replace(Replace(Replace(ex.Message, " """, vbCr), """ ", vbCr), """,", vbCr), ". ", "." & vbCr)
                    Не_удалено_файлы &= vbCr & Path.GetFileNameWithoutExtension(Список_имеющихся_файлов(НомПутьИмяФайл)) & Path.GetExtension(Список_имеющихся_файлов(НомПутьИмяФайл))
                    Не_удалено_сценариев += 1
                End Try
            Next
        End If
        If Directory.Exists(Папка_звуки_исход_спектакля) = True Then
            Список_имеющихся_файлов = Directory.GetFiles(Папка_звуки_исход_спектакля)
            For НомПутьИмяФайл = 0 To Список_имеющихся_файлов.Count - 1
                Try
                    ' Sounds are checked against the same combined list as pictures, so a path in
                    ' either field keeps the file.
                    If Список_исп_эл_форм.Contains(Path.GetFullPath(Список_имеющихся_файлов(НомПутьИмяФайл))) = False Then
                        If Настр.Удалять_безвозвратно_тчк.Checked = True Then
                            File.Delete(Список_имеющихся_файлов(НомПутьИмяФайл))
                            Удалено_звуков += 1
                        Else
                            Dim Новый_Полный_путь_этого_вместе_с_файлом As String = Папка_удал_не_список_папки & "\" & Path.GetFileName(Список_имеющихся_файлов(НомПутьИмяФайл))
                            If File.Exists(Новый_Полный_путь_этого_вместе_с_файлом) = True Then
                                Dim Вместо_Времени_сейч_оконч_имени_ФайлЭтотСсуществ As String = Now.Day.ToString("D2") & Now.Month.ToString("D2") & Now.Hour.ToString("D2") & "_" & Now.Second.ToString("D2") & Now.Millisecond.ToString("D3")
                                Новый_Полный_путь_этого_вместе_с_файлом = Path.GetDirectoryName(Новый_Полный_путь_этого_вместе_с_файлом) & "\" & Path.GetFileName(Новый_Полный_путь_этого_вместе_с_файлом) & "_" & Вместо_Времени_сейч_оконч_имени_ФайлЭтотСсуществ.ToString & Path.GetExtension(Новый_Полный_путь_этого_вместе_с_файлом)
                                If Directory.Exists(Папка_удал_не_список_папки) = False Then Directory.CreateDirectory(Папка_удал_не_список_папки)
                                File.Move(Список_имеющихся_файлов(НомПутьИмяФайл), Новый_Полный_путь_этого_вместе_с_файлом)
                            Else
                                If Directory.Exists(Папка_удал_не_список_папки) = False Then Directory.CreateDirectory(Папка_удал_не_список_папки)
                                File.Move(Список_имеющихся_файлов(НомПутьИмяФайл), Новый_Полный_путь_этого_вместе_с_файлом)
                            End If
                            Удалено_звуков += 1
                        End If
                    End If
                Catch ex As Exception
                    Ошибка_удаления_звук = Replace(Replace(Replace(Replace(ex.Message, " """, vbCr), """ ", vbCr), """,", vbCr), ". ", "." & vbCr)
                    Не_удалено_файлы &= vbCr
                    Не_удалено_файлы &= vbCr & Path.GetFileNameWithoutExtension(Список_имеющихся_файлов(НомПутьИмяФайл)) & Path.GetExtension(Список_имеющихся_файлов(НомПутьИмяФайл))
                    Не_удалено_сценариев += 1
                End Try
            Next
        End If

        ' With no failures, only counts are shown. The backup-folder note depends on
        ' Сохранять_в_рез_папку_тчк, not on the delete setting used above.
        If Не_удалено_сценариев = 0 Then
            В_Tablo("Удалено " & Удалено_картинок.ToString & " картинок." & vbCr & "Удалено " & Удалено_звуков.ToString & " звуковых файлов.", "Lemon")
            If Удалено_картинок > 0 Or Удалено_звуков > 0 Then If Настр.Сохранять_в_рез_папку_тчк.Checked = True Then В_Tablo("Они перемещены в резервную папку" & vbCr & Path.GetDirectoryName(Папка_удал_не_список_папки) & "\" & vbCr & "папки спектакля.", "Lemon")
        Else
            В_Tablo("Удалено " & Удалено_картинок.ToString & " картинок." & vbCr & "Удалено " & Удалено_звуков.ToString & " звуковых файлов." & vbCr & vbCr & Не_удалено_сценариев.ToString & " Файлов" & vbCr & vbCr & Не_удалено_файлы & vbCr & vbCr & "удалить НЕ удалось." & vbCr & "Возможно, они были заняты каким-либо приложением." & vbCr & "Ошибка удаления ЗВУКОВ:" & vbCr & Ошибка_удаления_звук & vbCr & "Ошибка удаления КАРТИНОК:" & vbCr & Ошибка_удаления_карт, "Lemon")
        End If
        ' Focus returns to Focuss on every path that reaches the end; the early exits above do the
        ' same.
        Focuss.Focus()
    End Sub

End Class
