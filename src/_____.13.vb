' Manages the text (TXT) panels on PANELL and opens the performance's picture and sound folders.
' The folder buttons take the performance folder name from Спектакль_lbl without the "РЕЗЕРВ_"
' text, create any missing folders under the storage folder set in Настр, open them through the
' shell, and report failures on the tablo. The add button runs Добавить_пустую_TXT_панель, which
' picks a free position, scene and ID, then Добавить_TXT_form, which builds the panel, tags it
' "name•scene", loads its .rtf file and colours it. The flags Ред_можно, Ред_TXT_можно and
' Очищать_спектакль are shared state: Ред_TXT_кн_клик toggles Ред_TXT_можно, Ред_TXT_можно_нельзя
' pushes it to every panel's Сцена_RTB, and the formatting buttons act on Активная_TXT_form.
' Option Compare Text makes the = and <> string tests in this class case-insensitive.
Option Compare Text

Partial Public Class ФормА
    Inherits Form





    Private Sub Index_тб_TextChanged(sender As Object, e As EventArgs) Handles Index_тб.TextChanged

        ' Writing the trimmed text back raises TextChanged again only when the text changed, and
        ' the second pass finds nothing to trim, so this cannot loop; spaces typed at either end
        ' are removed at once.
        Index_тб.Text = Trim(Index_тб.Text)

        ' IsNumeric accepts any string VB can convert to a number, so input such as "-3" or "1.5"
        ' also passes this test; an empty field is allowed.
        If Index_тб.Text <> "" AndAlso Not IsNumeric(Index_тб.Text) Then
            MsgBox("В поле цифрового индекса спектакля" & vbCr &
                   "могут быть только цифры." & vbCr &
                   "Буквы НЕ допускаются." & vbCr &
                   "Иначе при сохранении спектакля" & vbCr &
                   "будет создана новая папка спектакля," & vbCr &
                   "и в неё будут автоматически перенесены" & vbCr &
                   "все картинки и звуки из прежнего спектакля." & vbCr & vbCr &
                   "Введите ЦИФРОВОЙ индекс спектакля" & vbCr &
                   "или оставьте это поле пустым.", vbOKOnly, Me.ProductName & "    Проверка цифрового индекса спектакля.")
            ' Clearing the field raises TextChanged once more, and that pass ends quietly because
            ' the text is empty.
            Index_тб.Text = ""
        End If
    End Sub


    Private Sub ПРИМЕНИТЬ_кн_Click(sender As Object, e As EventArgs) Handles ПРИМЕНИТЬ_кн.Click
        Свва_юнита.ПРИМЕНИТЬ()
        Focuss.Focus()
    End Sub


    Private Sub Папка_картинок_кн_Click(sender As Object, e As EventArgs) Handles Папка_картинок_кн.Click

        ' Hides all tablo and hint overlays and the НИС panel first, so the messages below are not
        ' covered by stale ones.
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        НИС_pnl.Hide()

        Dim Папка_спектакля As String = Спектакль_lbl.Text    ' имя спектакля 
        ' Replace removes every "РЕЗЕРВ_" in the name, not only a leading one: "РЕЗЕРВ_Гамлет"
        ' becomes "Гамлет", the folder shared with the non-reserve copy.
        If Папка_спектакля.StartsWith("РЕЗЕРВ_") Then Папка_спектакля = Replace(Папка_спектакля, "РЕЗЕРВ_", "")
        Папка_спектакля = Trim(Папка_спектакля)

        If Папка_спектакля = "" Then
            В_Tablo("В шапке программы не указано название спектакля." & vbCr &
                    "Поэтому открыть папку картинок спектакля невозможно.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If

        ' The separators are always added, so the doubled backslash from a storage path that
        ' already ends in "\" is collapsed next: "D:\Спектакли\" + "\" + "Гамлет" + "\" gives
        ' "D:\Спектакли\Гамлет\". The result always ends in "\", which the subfolder names below
        ' rely on.
        Dim ПОЛНЫЙ_путь_спектакля As String = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Папка_спектакля & "\"
        ПОЛНЫЙ_путь_спектакля = Replace(ПОЛНЫЙ_путь_спектакля, "\\", "\")
        ПОЛНЫЙ_путь_спектакля = Trim(ПОЛНЫЙ_путь_спектакля)
        ' A failure here is only reported; execution goes on to the open step, whose Exists check
        ' then reports the missing folder as well.
        Try
            If Not System.IO.Directory.Exists(ПОЛНЫЙ_путь_спектакля) Then System.IO.Directory.CreateDirectory(ПОЛНЫЙ_путь_спектакля)

            If Not System.IO.Directory.Exists(ПОЛНЫЙ_путь_спектакля & "мКАРТ спектакля") Then System.IO.Directory.CreateDirectory(ПОЛНЫЙ_путь_спектакля & "мКАРТ спектакля")
        Catch ex As Exception
            ' Exception texts quote paths, so quote boundaries and ". " are turned into line
            ' breaks to split the message across short tablo lines.
            Dim сообщение As String = Replace(ex.Message, " """, vbCr)
            сообщение = Replace(сообщение, """ ", vbCr)
            сообщение = Replace(сообщение, """,", vbCr)
            сообщение = Replace(сообщение, ". ", "." & vbCr)

            В_Tablo("Ошибка создания папки картинок спектакля." & vbCr & сообщение, "Lemon")
        End Try

        Try
            If System.IO.Directory.Exists(ПОЛНЫЙ_путь_спектакля & "мКАРТ спектакля") Then
                ' With a folder path, Process.Start hands it to the shell, which opens the folder
                ' in the file browser.
                Diagnostics.Process.Start(ПОЛНЫЙ_путь_спектакля & "мКАРТ спектакля")
            Else
                В_Tablo("Папки картинок спектакля" & vbCr & vbCr & ПОЛНЫЙ_путь_спектакля & "мКАРТ спектакля" & vbCr & vbCr & "не существует" & vbCr & "Открыть её невозможно.", "Lemon")
                Focuss.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            Dim сообщение As String = Replace(ex.Message, " """, vbCr)
            сообщение = Replace(сообщение, """ ", vbCr)
            сообщение = Replace(сообщение, """,", vbCr)
            сообщение = Replace(сообщение, ". ", "." & vbCr)

            В_Tablo("Ошибка открытия папки картинок спектакля." & vbCr & сообщение, "Lemon")
        End Try

        Focuss.Focus()
    End Sub


    Private Sub Папка_звуков_кн_Click(sender As Object, e As EventArgs) Handles Папка_звуков_кн.Click

        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        НИС_pnl.Hide()

        Dim Папка_спектакля As String = Спектакль_lbl.Text    ' имя спектакля 
        If Папка_спектакля.StartsWith("РЕЗЕРВ_") Then Папка_спектакля = Replace(Папка_спектакля, "РЕЗЕРВ_", "")
        Папка_спектакля = Trim(Папка_спектакля)

        If Папка_спектакля = "" Then
            В_Tablo("В шапке программы не указано название спектакля." & vbCr &
                    "Поэтому открыть папку звуков спектакля невозможно.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If

        ' Built the same way as for pictures, but here each failure step exits at once instead of
        ' falling through.
        Dim ПОЛНЫЙ_путь_спектакля As String = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Папка_спектакля & "\"
        ПОЛНЫЙ_путь_спектакля = Replace(ПОЛНЫЙ_путь_спектакля, "\\", "\")
        ПОЛНЫЙ_путь_спектакля = Trim(ПОЛНЫЙ_путь_спектакля)
        Try
            If Not System.IO.Directory.Exists(ПОЛНЫЙ_путь_спектакля) Then System.IO.Directory.CreateDirectory(ПОЛНЫЙ_путь_спектакля)

        Catch ex As Exception
            Dim сообщение As String = Replace(ex.Message, " """, vbCr)
            сообщение = Replace(сообщение, """ ", vbCr)
            сообщение = Replace(сообщение, """,", vbCr)
            сообщение = Replace(сообщение, ". ", "." & vbCr)

            В_Tablo("Ошибка создания папки спектакля" & vbCr & vbCr & ПОЛНЫЙ_путь_спектакля & "." & vbCr & vbCr & сообщение, "Lemon")
            Focuss.Focus()
            Exit Sub
        End Try

        ' The performance path already ends in "\", so this joins two backslashes, and the Replace
        ' below collapses them.
        Dim ПОЛНЫЙ_путь_звуков As String = ПОЛНЫЙ_путь_спектакля & "\ЗВУКИ спектакля"
        ПОЛНЫЙ_путь_звуков = Replace(ПОЛНЫЙ_путь_звуков, "\\", "\")
        ПОЛНЫЙ_путь_звуков = Trim(ПОЛНЫЙ_путь_звуков)
        Try
            If Not System.IO.Directory.Exists(ПОЛНЫЙ_путь_звуков) Then System.IO.Directory.CreateDirectory(ПОЛНЫЙ_путь_звуков)

        Catch ex As Exception
            Dim сообщение As String = Replace(ex.Message, " """, vbCr)
            сообщение = Replace(сообщение, """ ", vbCr)
            сообщение = Replace(сообщение, """,", vbCr)
            сообщение = Replace(сообщение, ". ", "." & vbCr)

            В_Tablo("Ошибка создания папки звуков спектакля" & vbCr & vbCr & ПОЛНЫЙ_путь_звуков & "." & vbCr & vbCr & сообщение, "Lemon")
            Focuss.Focus()
            Exit Sub
        End Try

        ' The Exists check repeats the creation test because CreateDirectory may have been skipped
        ' or may have failed silently under another path form.
        Try
            If System.IO.Directory.Exists(ПОЛНЫЙ_путь_звуков) Then
                Diagnostics.Process.Start(ПОЛНЫЙ_путь_звуков)
            Else
                В_Tablo("Папки звуков спектакля" & vbCr & vbCr & ПОЛНЫЙ_путь_звуков & vbCr & vbCr & "не существует" & vbCr & "Открыть её невозможно.", "Lemon")
                Focuss.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            Dim сообщение As String = Replace(ex.Message, " """, vbCr)
            сообщение = Replace(сообщение, """ ", vbCr)
            сообщение = Replace(сообщение, """,", vbCr)
            сообщение = Replace(сообщение, ". ", "." & vbCr)

            В_Tablo("Ошибка открытия папки звуков спектакля" & vbCr & vbCr & ПОЛНЫЙ_путь_звуков & "." & vbCr & vbCr & сообщение, "Lemon")
            Focuss.Focus()
            Exit Sub
        End Try
        Focuss.Focus()

    End Sub


    Private Sub Описание_кн_Click(sender As Object, e As EventArgs) Handles Описание_кн.Click

        Try
            ' Process.Start on a web address opens it in the default browser; errors are shown in
            ' a message box rather than on the tablo.
            Diagnostics.Process.Start("http://www.program-help.example/opisanie.htm")
        Catch ex As Exception
            Dim сообщение As String = Replace(ex.Message, " """, vbCr)
            сообщение = Replace(сообщение, """ ", vbCr)
            сообщение = Replace(сообщение, """,", vbCr)
            сообщение = Replace(сообщение, ". ", "." & vbCr)

            MessageBox.Show("Невозможно открыть указанную ссылку." & vbCr & сообщение, Me.ProductName)
            Focuss.Focus()
            Exit Sub
        End Try

        Focuss.Focus()
    End Sub


    Private Sub Добавить_TXT_form_кн_Click(sender As Object, e As EventArgs) Handles Добавить_TXT_form_кн.Click
        ' Sets Очищать_спектакль before adding, because Добавить_TXT_form only inserts the new
        ' panel into PANELL when this flag is True; the scene-button calls run after the panel
        ' exists.
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        НИС_pnl.Hide()

        Очищать_спектакль = True
        Добавить_пустую_TXT_панель()
        Удалить_прежние_кнн_сцен()
        Добавить_кнн_Сцен()


        ' открытие для ввода реплики
        Ред_TXT_можно = False ' сбрасывание разрешения редактирования текста
        Ред_TXT_кн_клик()
        ' Ред_TXT_можно is forced to False just before Ред_TXT_кн_клик, which toggles it, so after
        ' adding at least one panel edit mode is always switched on and the new panel is ready for
        ' typing.
        Focuss.Focus()
    End Sub


    Private Sub Добавить_пустую_TXT_панель()
        ' Does nothing unless Ред_можно is set; no panel is created then.
        If Ред_можно = False Then
            Focuss.Focus()
            Exit Sub
        End If

        TXT_form.Visible = False

        Dim новый_ID_ТХТ As String = ""
        Dim новая_сцена As String = ""
        Dim новый_Теч_top As Integer = 0        ' smm  расчётные координаты и ширина с высотой  новой добавляемой TXT-панели
        Dim новый_Теч_Left As Integer = 0       ' smm  координаты новой TXT-панели
        Dim новая_ширина As String = "480"       ' smm   TXT_form.Width
        Dim новая_высота As String = "360"       ' smm   TXT_form.Height
        Dim Видимость_новог_TXT As Boolean = True  ' видимость устанавливаемой новой TXT_form.Visible

        ' Both lists start empty; with no panels the loops below leave ID "" and the scene is set
        ' to "Сцена 01" at the end.
        Dim Список_TXT_форм As New List(Of TXT_form)
        Dim Список_имён_TXT_форм As New List(Of String)

        Dim Сцена_по_стр As String

        Dim Последняя_Сцена_ID As String

        Dim Строка_Счёт_цифр As String


        ' определение нового места новой TXT_form
        For К As Integer = 0 To Me.PANELL.Controls.Count - 1
            ' Walks a diagonal from (0,0) in steps of 23 right and 24 down, restarting the scan
            ' from the first control (К = -1 becomes 0 after Next) each time any panel shares the
            ' candidate's Left or its Top. Example: panels at (0,0) and (23,24) push the candidate
            ' to (23,24), then to (46,48), where nothing matches, so the new panel goes there.
            If TypeOf PANELL.Controls(К) Is TXT_form Then
                Dim TXT_form01 As TXT_form = CType(PANELL.Controls(К), TXT_form)
                If TXT_form01.Left = новый_Теч_Left Or TXT_form01.Top = новый_Теч_top Then
                    новый_Теч_Left += 23                                    ' smm  координаты тестовой точки проверки наличия TXT-панели
                    новый_Теч_top += 24
                    К = -1
                End If
            End If
        Next К


        ' формирование списка TXT_form объектов на панели
        For Each TXT_ As TXT_form In Me.PANELL.Controls.OfType(Of TXT_form)()
            Список_TXT_форм.Add(TXT_)               ' добавление в список TXT_форм
            Список_имён_TXT_форм.Add(TXT_.Name)     ' добавление в список имён TXT_форм
        Next TXT_


        Список_TXT_форм = Список_TXT_форм.OrderBy(Function(f) Split(f.Tag, "•")(1)).ToList()    ' сортировка списка TXT_форм по сценам
        Список_имён_TXT_форм.Sort()
        Список_имён_TXT_форм.Reverse()


        ' последняя сцена
        For К As Integer = 0 To Список_TXT_форм.Count - 1

            новый_ID_ТХТ = Split(Список_TXT_форм(К).Tag, "•")(0)

            новая_сцена = Split(Список_TXT_форм(К).Tag, "•")(1)

            Сцена_по_стр = Список_TXT_форм(К).Сцена_RTB.Text
            ' счёт, где остановилась цифирка с последней запоненной сцены
            For Счёт_цифр As Short = 32 To 0 Step -1
                Строка_Счёт_цифр = Format(Счёт_цифр, "00")                  ' изучаемое значение счёт1
                Строка_Счёт_цифр = "Сцена " & CType(Строка_Счёт_цифр, String)                                                  ' ПОСЛЕДНЕЕ ИЗВЕСТНОЕ ЗНАЧЕНИЕ.  последняя известная сцена из всех сцен
                If Сцена_по_стр.IndexOf(Строка_Счёт_цифр) <> -1 Then
                    Счёт_цифр += 1
                    Последняя_Сцена_ID = Format(Счёт_цифр, "00")
                    новая_сцена = "Сцена " & Последняя_Сцена_ID
                    Exit For
                End If
            Next
        Next


        ' последняя TXT-панель
        For Счёт_цифр As Short = 32 To 0 Step -1

            Строка_Счёт_цифр = Format(Счёт_цифр, "00")                  ' изучаемое значение счёт2
            Строка_Счёт_цифр = "TXT " & CType(Строка_Счёт_цифр, String)

            If Список_имён_TXT_форм.Contains(Строка_Счёт_цифр) Then


                Счёт_цифр += 1
                Последняя_Сцена_ID = Format(Счёт_цифр, "00")
                новый_ID_ТХТ = "TXT " & Последняя_Сцена_ID


                Exit For
            End If
        Next


        If Список_TXT_форм.Count = 0 Then новая_сцена = "Сцена 01"


        Добавить_TXT_form(новый_ID_ТХТ, новая_сцена, новый_Теч_top.ToString(), новый_Теч_Left.ToString(), новая_ширина, новая_высота, Видимость_новог_TXT)
    End Sub


    ''' <summary>
    ''' Добавление новой TXT-панели
    ''' </summary>
    ''' <param name="ID_ТХТ"></param>
    ''' <param name="Сцена"></param>
    ''' <param name="TT"></param>
    ''' <param name="LL"></param>
    ''' <param name="WW"></param>
    ''' <param name="HH"></param>
    Private Sub Добавить_TXT_form(ID_ТХТ As String, Сцена As String, TT As String, LL As String, WW As String, HH As String, TXT_visible As Boolean)   ' WW - ширина     HH - высота     TXT_visible -   видимость устанавлиаемой новой TXT_form.Visible,

        ' The parameters are strings: TT and LL give Top and Left; WW and HH give the size, or the
        ' sentinels "WW" and "HH" to copy ЗВ_form.Ист_разм_pnl; TXT_visible is applied only when
        ' Очищать_спектакль is False.
        Dim Новая_TXT_form As New TXT_form

        ' No Owner: a child panel needs none, and under Mono Dispose then unhooks it from its owner
        ' by clearing its Parent, so it stayed in PANELL.Controls after Очистить_спектакль.
        Новая_TXT_form.TopLevel = False

        ' An empty ID means the caller found no usable name, so the lowest free number from 1 to
        ' 998 is taken: two digits below 100 ("TXT 07"), three digits from 100 ("TXT 100").
        If ID_ТХТ = "" Then
            ' определения номера новой TXT_form
            Dim Новый_счёт_TXT As String

            Dim Список_имён_TXT As New List(Of String)
            For Each добавляемая_TXT_форм In Me.PANELL.Controls.OfType(Of TXT_form)()
                Список_имён_TXT.Add(добавляемая_TXT_форм.Name)
            Next добавляемая_TXT_форм

            For Счёт As Integer = 1 To 998
                If Счёт < 100 Then
                    Новый_счёт_TXT = Счёт.ToString("D2")
                Else
                    Новый_счёт_TXT = Счёт.ToString("D3")
                End If
                If Not Список_имён_TXT.Contains("TXT " & Новый_счёт_TXT) Then
                    Новая_TXT_form.Name = "TXT " & Новый_счёт_TXT
                    Exit For
                End If
            Next Счёт
        Else
            Новая_TXT_form.Name = ID_ТХТ
        End If

        Новая_TXT_form.Tag = Новая_TXT_form.Name & "•" & Сцена
        Новая_TXT_form.Visible = True
        ' When Очищать_спектакль is False, the new form is not placed on PANELL here.
        If Очищать_спектакль Then Me.PANELL.Controls.Add(Новая_TXT_form)

        ' CType throws on text that is not a number, so callers must pass digits or the "WW"/"HH"
        ' sentinels.
        If TT = "0" Then Новая_TXT_form.Top = 0 Else Новая_TXT_form.Top = CType(TT, Integer)
        If LL = "0" Then Новая_TXT_form.Left = 0 Else Новая_TXT_form.Left = CType(LL, Integer)
        If WW = "WW" Then Новая_TXT_form.Width = ЗВ_form.Ист_разм_pnl.Width Else Новая_TXT_form.Width = CType(WW, Integer)
        If HH = "HH" Then Новая_TXT_form.Height = ЗВ_form.Ист_разм_pnl.Height Else Новая_TXT_form.Height = CType(HH, Integer)


        ' добавление новой TXT
        ' заполнение новой TXT_form данными по новой TXT_form
        Dim ПУТЬ_к_папке_новой_TXT_формы As String ' папка новой ТХТ-панели
        Dim Текущий_Указанный_Индекс_спектакля As String = Trim(Index_тб.Text)     ' индекс номера спектакля
        Dim Папка_спектакля As String = Спектакль_lbl.Text    ' имя спектакля 
        If Папка_спектакля.StartsWith("РЕЗЕРВ_") Then Папка_спектакля = Replace(Папка_спектакля, "РЕЗЕРВ_", "")
        Папка_спектакля = Trim(Папка_спектакля)

        ' With no index, the file is "<storage>\<name>\Сцены\<scene>.rtf", otherwise "...\Сцены
        ' 5\<scene>.rtf" for index 5. If that file is missing, the fallback "<name>\<name>[
        ' index]\<scene>.rtf" is used without checking that it exists.
        If Текущий_Указанный_Индекс_спектакля = "" Then
            ПУТЬ_к_папке_новой_TXT_формы = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Папка_спектакля & "\Сцены" & Текущий_Указанный_Индекс_спектакля & "\" & Сцена & ".rtf"

            If Not IO.File.Exists(ПУТЬ_к_папке_новой_TXT_формы) Then ПУТЬ_к_папке_новой_TXT_формы = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Папка_спектакля & "\" & Папка_спектакля & Текущий_Указанный_Индекс_спектакля & "\" & Сцена & ".rtf"
        Else
            ПУТЬ_к_папке_новой_TXT_формы = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Папка_спектакля & "\Сцены " & Текущий_Указанный_Индекс_спектакля & "\" & Сцена & ".rtf"

            If Not IO.File.Exists(ПУТЬ_к_папке_новой_TXT_формы) Then ПУТЬ_к_папке_новой_TXT_формы = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Папка_спектакля & "\" & Папка_спектакля & " " & Текущий_Указанный_Индекс_спектакля & "\" & Сцена & ".rtf"
        End If
        ' если есть, то грузится и заполняется и становится видимой
        ПУТЬ_к_папке_новой_TXT_формы = Replace(ПУТЬ_к_папке_новой_TXT_формы, "\\", "\")
        ПУТЬ_к_папке_новой_TXT_формы = Trim(ПУТЬ_к_папке_новой_TXT_формы)

        Новая_TXT_form.Загрузить_реплику(ПУТЬ_к_папке_новой_TXT_формы)

        ' изменение цвета фона при пустом тексте
        If Новая_TXT_form.Сцена_RTB.Lines.Count > 1 Then
            If Ред_TXT_можно = False Then
                Новая_TXT_form.Сцена_RTB.BackColor = Настр.Цвет_фона_текстовых_полей_кн.BackColor
            Else
                Новая_TXT_form.Сцена_RTB.BackColor = Color.FromArgb(232, 255, 216)
            End If
        Else
            Новая_TXT_form.Сцена_RTB.BackColor = Color.Silver
        End If
        Новая_TXT_form.Назв_TXT_панели_lbl.Text = Новая_TXT_form.Name

        Новая_TXT_form.ДеАктивировать_остальн_TXTпанели()        ' деактивация всех открытых TXT_form


        ' разрешение редактирования текста RunchTextBox-ам объектам
        For Each TXT_ As RichTextBox In Новая_TXT_form.PANELL.Controls.OfType(Of RichTextBox)()
            If TXT_.Name = "Сцена_RTB" Then
                TXT_.ReadOnly = False
            End If
        Next TXT_

        Новая_TXT_form.Visible = True
        Новая_TXT_form.BringToFront() ' вывести для ввода реплики новую TXT-панель на передний план
        ' Here a panel already on PANELL whose Name equals ID_ТХТ is looked up and given
        ' TXT_visible; with an empty ID_ТХТ none matches.
        If Очищать_спектакль = False Then
            For Each v_tag In Me.PANELL.Controls.OfType(Of TXT_form)()          ' OfType   поиск в коллекции только TXT_form объектов
                If v_tag.Name = ID_ТХТ Then
                    v_tag.Visible = TXT_visible     ' делаем TXT-форму видимой
                End If
            Next v_tag
        End If
        Отобразить_CPU_RAM()
    End Sub


    ''' <summary>
    ''' After toggling edit mode, puts the add button level with Добавить_ЗВ_панель_кн at a fixed
    ''' Left of 219 and makes it usable.
    ''' </summary>
    Private Sub Ред_TXT_кн_Click(sender As Object, e As EventArgs) Handles Ред_TXT_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        Ред_TXT_кн_клик()

        Добавить_TXT_form_кн.Top = Добавить_ЗВ_панель_кн.Top
        Добавить_TXT_form_кн.Left = 219
        Добавить_TXT_form_кн.Visible = True
        Добавить_TXT_form_кн.Enabled = True
        Добавить_TXT_form_кн.BringToFront()

        Focuss.Focus()
    End Sub


    Public Sub Ред_TXT_кн_клик()
        НИС_pnl.Hide()

        ' With no panels there is nothing to edit, so the flag is not toggled and the non-edit
        ' look is forced; CPU_RAM_pnl is then left as it is.
        Dim счёт As Int16 = 0
        For Each TXT_ As TXT_form In Me.PANELL.Controls.OfType(Of TXT_form)()
            счёт += 1
        Next TXT_

        If счёт = 0 Then
            Ред_TXT_нельзяя()
            Добавить_TXT_form_кн.Enabled = True
            Exit Sub
        Else
            Ред_TXT_можно = Not Ред_TXT_можно
            Ред_TXT_можно_нельзя()
        End If

        CPU_RAM_pnl.Hide()
    End Sub


    ''' <summary>
    ''' Applies the current Ред_TXT_можно to icon, colours, the formatting panel's Enabled state and
    ''' ReadOnly on every Сцена_RTB, so it must run after the flag changes.
    ''' </summary>
    Public Sub Ред_TXT_можно_нельзя()
        ' сброс разрешения редактирования у кнопки и у панели форматирования
        If Ред_TXT_можно = True Then
            Ред_TXT_можноо()   ' разрешение перемещение TXT-панелей по закладке Управление и изменение в них размеров
        Else
            Ред_TXT_нельзяя() ' запрет перемещение TXT-панелей по закладке Управление и изменение в них размеров
        End If


        Кнопки_форматир_текста_pnl.Enabled = Ред_TXT_можно


        For Each TXT_form_В_списке In Me.PANELL.Controls.OfType(Of TXT_form)()
            ' разрешение редактирования текста RunchTextBox-ам объектам
            For Each TXT_ As RichTextBox In TXT_form_В_списке.PANELL.Controls.OfType(Of RichTextBox)()
                If TXT_.Name = "Сцена_RTB" Then
                    TXT_.ReadOnly = Not Ред_TXT_можно
                End If
            Next TXT_
        Next TXT_form_В_списке
    End Sub


    ''' <summary>
    ''' The light green (232, 255, 216) is the same edit-mode colour that Добавить_TXT_form gives a
    ''' filled panel.
    ''' </summary>
    Public Sub Ред_TXT_можноо()
        Ред_TXT_кн.Image = My.Resources.Кар_ТХТ_можно

        For Each TXT_form_В_списке In Me.PANELL.Controls.OfType(Of TXT_form)()
            ' подкраска светло-зелёным фона RunchTextBox-ов всех TXT-сцен
            For Each TXT_ As RichTextBox In TXT_form_В_списке.PANELL.Controls.OfType(Of RichTextBox)()
                If TXT_.Name = "Сцена_RTB" Then TXT_.BackColor = Color.FromArgb(232, 255, 216)
            Next TXT_
        Next TXT_form_В_списке

        Top_Tablo_MM.Hide()
        Кнопки_форматир_текста_pnl.Visible = True
        Кнопки_форматир_текста_pnl.BringToFront()
    End Sub


    ''' <summary>
    ''' Update repaints the button at once. The formatting panel keeps its visibility here;
    ''' Ред_TXT_можно_нельзя only disables it.
    ''' </summary>
    Public Sub Ред_TXT_нельзяя()
        Ред_TXT_кн.Image = My.Resources.Кар_ТХТ_нельзя
        Ред_TXT_кн.Update()

        For Each TXT_form_В_списке In Me.PANELL.Controls.OfType(Of TXT_form)()
            ' подкраска обычным фона RunchTextBox-ов всех TXT-сцен
            For Each TXT_ As RichTextBox In TXT_form_В_списке.PANELL.Controls.OfType(Of RichTextBox)()
                If TXT_.Name = "Сцена_RTB" Then TXT_.BackColor = Настр.Цвет_фона_текстовых_полей_кн.BackColor
            Next TXT_
        Next TXT_form_В_списке
    End Sub


    ''' <summary>
    ''' This and the following formatting handlers do nothing without an active panel; the cast
    ''' throws if Активная_TXT_form holds anything other than a TXT_form.
    ''' </summary>
    Private Sub Шрифт_кн_Click(sender As Object, e As EventArgs) Handles Шрифт_кн.Click
        If Активная_TXT_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        CType(Активная_TXT_form, TXT_form).Шрифт() ' выбор шрифта текста реплик
        Focuss.Focus()
    End Sub


    Private Sub Цвет_шрифта_кн_Click(sender As Object, e As EventArgs) Handles Цвет_шрифта_кн.Click
        If Активная_TXT_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        CType(Активная_TXT_form, TXT_form).Цвет_шрифта_из_диалога_выбора_цвета() ' выбор цвета шрифта текста реплик
        Focuss.Focus()
    End Sub


    Private Sub LL_кн_Click(sender As Object, e As EventArgs) Handles LL_кн.Click
        If Активная_TXT_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        CType(Активная_TXT_form, TXT_form).LL() ' выравнивание текста реплик левым краем
        Focuss.Focus()
    End Sub


    Private Sub MM_кн_Click(sender As Object, e As EventArgs) Handles MM_кн.Click
        If Активная_TXT_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        CType(Активная_TXT_form, TXT_form).MM() ' выравнивание текста реплик по центру
        Focuss.Focus()
    End Sub


    Private Sub RR_кн_Click(sender As Object, e As EventArgs) Handles RR_кн.Click
        If Активная_TXT_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        CType(Активная_TXT_form, TXT_form).RR() ' выравнивание текста реплик правым краем
        Focuss.Focus()
    End Sub


    Private Sub Жирность_кн_Click(sender As Object, e As EventArgs) Handles Жирность_кн.Click
        If Активная_TXT_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        CType(Активная_TXT_form, TXT_form).Жирность() ' включение жирности текста реплик
        Focuss.Focus()
    End Sub


    ''' <summary>
    ''' DoEvents lets pending layout and paint messages from the drag finish before the text box is
    ''' resized, then the drag flag is cleared.
    ''' </summary>
    Private Sub age_TT_MouseUp(sender As Object, e As MouseEventArgs) Handles age_TT.MouseUp
        Application.DoEvents()
        TXT_form.RTB_по_всей_высоте_окна()
        is_Dragging_ages = False
    End Sub


    ''' <summary>
    ''' Same end-of-drag handling as for age_TT, for the bottom edge.
    ''' </summary>
    Private Sub age_BB_MouseUp(sender As Object, e As MouseEventArgs) Handles age_BB.MouseUp
        Application.DoEvents()
        TXT_form.RTB_по_всей_высоте_окна()
        is_Dragging_ages = False
    End Sub


    Private Sub Добавить_TXT_form_кн_MouseEnter(sender As Object, e As EventArgs) Handles Жирность_кн.MouseEnter, Н_12_кн.MouseEnter, Начертание_шрифта_кн.MouseEnter, Добавить_TXT_form_кн.MouseEnter, Цвет_шрифта_кн.MouseEnter, Шрифт_кн.MouseEnter, Цв_44_кн.MouseEnter, Цв_33_кн.MouseEnter, Цв_22_кн.MouseEnter, RR_кн.MouseEnter, MM_кн.MouseEnter, LL_кн.MouseEnter, Цв_метки_звука_кн.MouseEnter, Осн_цвет_кн.MouseEnter
        ' sender is an Object, so this is a late-bound call (VB name lookup ignores case); it
        ' lifts the hovered button above overlapping siblings.
        sender.bringToFront()
    End Sub


    Private Sub Осн_цвет_кн_MouseClick(sender As Object, e As MouseEventArgs) Handles Осн_цвет_кн.MouseClick, Цв_метки_звука_кн.MouseClick, Цв_44_кн.MouseClick, Цв_33_кн.MouseClick, Цв_22_кн.MouseClick
        If Активная_TXT_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        ' Uses the clicked button's ForeColor, late-bound; SelectionColor affects only the
        ' selected text, or what is typed next at the caret.
        CType(Активная_TXT_form, TXT_form).Сцена_RTB.SelectionColor = sender.ForeColor ' выбор цвета шрифта для выделенного текста
        Focuss.Focus()
    End Sub


    ''' <summary>
    ''' Shows the font form without a modal wait, and needs no active panel.
    ''' </summary>
    Private Sub Н_12_кн_Click(sender As Object, e As EventArgs) Handles Н_12_кн.Click
        Шрифты.Show()
        Focuss.Focus()
    End Sub


    ''' <summary>
    ''' Same guard as the other formatting buttons before changing the active panel's font style.
    ''' </summary>
    Private Sub Начертание_шрифта_кн_Click(sender As Object, e As EventArgs) Handles Начертание_шрифта_кн.Click
        If Активная_TXT_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        CType(Активная_TXT_form, TXT_form).Изменить_наклон_шрифта()
        Focuss.Focus()
    End Sub
End Class
