' Builds and copies the lists of active audio output devices, runs the form's startup sequence,
' sets the icons of the two external editor buttons, and shows or hides the form's message labels.
' Active render endpoints from NAudio are written into three grids: the form's own grid, the grid
' on Свва_юнита and the grid on Настр. The field devices keeps the enumerated collection for a
' second pass that sets row numbers. Each message method maps a colour keyword to a Color and
' shows one label; each hide method clears and hides its own labels. With Option Compare Text,
' string "=" and Select Case ignore case, so "lemon" matches Case "Lemon".
Option Compare Text

Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.Win32
Imports NAudio.Wave
Imports System.Char
Imports NAudio.Dsp
Imports System.Security.Permissions
Imports NAudio.CoreAudioApi

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form


#Region "ЗВ устр"

    ''' <summary>
    ''' Clears the three grids and both unit labels, then adds one row per active device to all
    ''' three grids at once. It ends by calling Свва_юнита.Активность_кнн_ПРИМЕНИТЬ so that form can
    ''' update its controls for the new list.
    ''' </summary>
    Public Sub Получить_список_ЗВ_устрв()
        ЗВ_устрва_табл.Rows.Clear()
        Свва_юнита.ЗВ_устрва_табл.Rows.Clear()
        Настр.ЗВ_устрва_табл.Rows.Clear()
        Свва_юнита.idid_ЗВ_устрва_lbl.Text = ""
        Свва_юнита.nnnn_ЗВ_устрва_lbl.Text = ""

        Dim devEnum = New MMDeviceEnumerator()
        ' devices is a form field, not a local. The second pass below reads it by index, so it
        ' must still hold this enumeration when that pass runs.
        devices = devEnum.EnumerateAudioEndPoints(DataFlow.Render, DeviceState.Active)
        Dim id, name, repl As String
        ' The running row number starts at 0 and is stored as text in nn_II, so the first device
        ' shows "0".
        Dim ii As Short = 0
        Dim s_id As String
        ' Each pass adds one row to each of the three grids. After the clearing above they stay
        ' the same length, so the alignment lines can index the other two grids with the main
        ' grid's row count.
        For Each d As MMDevice In devices
            ЗВ_устрва_табл.Rows.Add()
            Свва_юнита.ЗВ_устрва_табл.Rows.Add()
            Настр.ЗВ_устрва_табл.Rows.Add()
            id = d.ID
            name = d.FriendlyName
            repl = d.DeviceFriendlyName
            ' Only the short name is changed. A dash followed by a space loses the space, so "Out
            ' - 2" becomes "Out -2".
            repl = Replace(repl, "- ", "-")
            ЗВ_устрва_табл.Item("nn_II", ЗВ_устрва_табл.Rows.Count - 1).Value = ii.ToString
            ЗВ_устрва_табл.Item("ID_II", ЗВ_устрва_табл.Rows.Count - 1).Value = id
            ЗВ_устрва_табл.Item("Полн_назв_II", ЗВ_устрва_табл.Rows.Count - 1).Value = name
            ЗВ_устрва_табл.Item("Кртк_назв_II", ЗВ_устрва_табл.Rows.Count - 1).Value = repl

            Свва_юнита.ЗВ_устрва_табл.Item("nn_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = ii.ToString
            Свва_юнита.ЗВ_устрва_табл.Item("ID_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = id
            Свва_юнита.ЗВ_устрва_табл.Item("Полн_назв_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = name
            Свва_юнита.ЗВ_устрва_табл.Item("Кртк_назв_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = repl

            Настр.ЗВ_устрва_табл.Item("nn_II", Настр.ЗВ_устрва_табл.Rows.Count - 1).Value = ii.ToString
            Настр.ЗВ_устрва_табл.Item("ID_II", Настр.ЗВ_устрва_табл.Rows.Count - 1).Value = id
            Настр.ЗВ_устрва_табл.Item("Полн_назв_II", Настр.ЗВ_устрва_табл.Rows.Count - 1).Value = name
            Настр.ЗВ_устрва_табл.Item("Кртк_назв_II", Настр.ЗВ_устрва_табл.Rows.Count - 1).Value = repl

            Свва_юнита.ЗВ_устрва_табл.Item("ID_II", ЗВ_устрва_табл.Rows.Count - 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Свва_юнита.ЗВ_устрва_табл.Item("Полн_назв_II", ЗВ_устрва_табл.Rows.Count - 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight

            Настр.ЗВ_устрва_табл.Item("ID_II", ЗВ_устрва_табл.Rows.Count - 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight
            Настр.ЗВ_устрва_табл.Item("Полн_назв_II", ЗВ_устрва_табл.Rows.Count - 1).Style.Alignment = DataGridViewContentAlignment.MiddleRight

            ' The counter goes up only after all three rows are written, so nn_II in every grid
            ' matches the row index.
            ii += 1

        Next

        ' The second pass overwrites nn_II in the main and Свва_юнита grids with the device's
        ' index in devices. Настр keeps the value from the first pass.
        For i = 0 To ЗВ_устрва_табл.Rows.Count - 1
            s_id = ЗВ_устрва_табл.Item("ID_II", i).Value
            ' This is a linear search by ID, so every row costs up to devices.Count comparisons.
            For n As Integer = 0 To devices.Count - 1
                id = devices(n).ID
                ' Under Option Compare Text, IDs that differ only in case count as equal.
                If id = s_id Then
                    ЗВ_устрва_табл.Item("nn_II", i).Value = n.ToString
                    Свва_юнита.ЗВ_устрва_табл.Item("nn_II", i).Value = n.ToString
                    ' The first matching device wins, and the search moves on to the next row.
                    Exit For
                End If
            Next
        Next

        ЗВ_устрва_табл.ClearSelection()
        Свва_юнита.ЗВ_устрва_табл.ClearSelection()

        Свва_юнита.Активность_кнн_ПРИМЕНИТЬ()


    End Sub

    ''' <summary>
    ''' Copies the device list into the Свва_юнита grid when its row count differs from the main
    ''' grid's. If both grids are empty, it enumerates the devices from scratch instead.
    ''' </summary>
    Public Sub Получить_список_ЗВ_устрв_если_его_нет()
        ' This branch runs whenever the counts differ. For example, if the main grid has 3 rows
        ' and the unit grid has 0, the loop appends 3 copied rows.
        If (Свва_юнита.ЗВ_устрва_табл.Rows.Count = 0 And ЗВ_устрва_табл.Rows.Count > 0) Or
           Свва_юнита.ЗВ_устрва_табл.Rows.Count <> ЗВ_устрва_табл.Rows.Count Then
            ' Rows are appended without first clearing the Свва_юнита grid. All four columns are
            ' copied by row index from the main grid.
            For i = 0 To ЗВ_устрва_табл.Rows.Count - 1
                Свва_юнита.ЗВ_устрва_табл.Rows.Add()
                Свва_юнита.ЗВ_устрва_табл.Item("nn_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = ЗВ_устрва_табл.Item("nn_II", i).Value
                Свва_юнита.ЗВ_устрва_табл.Item("ID_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = ЗВ_устрва_табл.Item("ID_II", i).Value
                Свва_юнита.ЗВ_устрва_табл.Item("Полн_назв_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = ЗВ_устрва_табл.Item("Полн_назв_II", i).Value
                Свва_юнита.ЗВ_устрва_табл.Item("Кртк_назв_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = ЗВ_устрва_табл.Item("Кртк_назв_II", i).Value
            Next
        ElseIf Свва_юнита.ЗВ_устрва_табл.Rows.Count = 0 And ЗВ_устрва_табл.Rows.Count = 0 Then
            Получить_список_ЗВ_устрв()
            Свва_юнита.ЗВ_устрва_табл.Item("nn_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = ЗВ_устрва_табл.Item("nn_II", ЗВ_устрва_табл.Rows.Count - 1).Value
            Свва_юнита.ЗВ_устрва_табл.Item("ID_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = ЗВ_устрва_табл.Item("ID_II", ЗВ_устрва_табл.Rows.Count - 1).Value
            Свва_юнита.ЗВ_устрва_табл.Item("Полн_назв_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = ЗВ_устрва_табл.Item("Полн_назв_II", ЗВ_устрва_табл.Rows.Count - 1).Value
            Свва_юнита.ЗВ_устрва_табл.Item("Кртк_назв_II", Свва_юнита.ЗВ_устрва_табл.Rows.Count - 1).Value = ЗВ_устрва_табл.Item("Кртк_назв_II", ЗВ_устрва_табл.Rows.Count - 1).Value
        End If

        Свва_юнита.Активность_кнн_ПРИМЕНИТЬ()

    End Sub

#End Region

    ''' <summary>
    ''' Startup runs in this order: hide all labels, check the audio library, size the overlays,
    ''' load the device and НИС lists, close the splash form, set icons, place Tablo, refresh
    ''' settings, then apply the optional startup actions.
    ''' </summary>
    Private Sub ФормА_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        ' NAudio.dll must sit in the executable's folder. If it is missing, the splash form is
        ' closed and released, a message explains why, and the application is told to exit.
        If Not File.Exists(Application.StartupPath & "\NAudio.dll") Then
            Preload.Close()
            Preload.Dispose()
            My.Forms.Preload = Nothing
            MessageBox.Show("В папке с исполняемым файлом exe нет библиотеки" & vbCrLf &
                         "NAudio.dll." & vbCrLf &
                         "Без неё программа работать не может и будет закрыта.")
            Close()
            Dispose()
            Application.Exit()
        End If

        ' Both Zakr panels take the waveform picture box's height and are brought to the front, so
        ' they cover it from top to bottom.
        Zakr_LL.Height = ЗВ_волна_PB.Height
        Zakr_RR.Height = ЗВ_волна_PB.Height

        Zakr_LL.BringToFront()
        Zakr_RR.BringToFront()


        Форвэбаут()
        ИЧ_is_lbl.Text = "00"
        ИЧ_рв_lbl.Text = "00"
        Получить_список_ЗВ_устрв()
        Получить_список_НИС_в_таблицу()
        Положение_таблицы_НИС()
        НИС_pnl.Visible = True
        ' The splash form is closed only after both lists have loaded, so it stays up during
        ' device enumeration. Clearing My.Forms.Preload makes the default instance a fresh one if
        ' it is used again.
        Preload.Close()
        Preload.Dispose()
        My.Forms.Preload = Nothing
        Назначить_иконки_кнопкам_сторонних_аудио_редакторов(sender)

        ' Tablo is placed just below НИС_табл, measured from the top of PANELL.
        Tablo.BringToFront()
        Tablo.Top = PANELL.Top + НИС_табл.Top + НИС_табл.Height


        Настр.Обновить_настр_окна_настр()
        Сохр_спектакль_каждые_2_мин_V.Visible = True
        Добавить_TXT_form_кн.Visible = True
        Добавить_TXT_form_кн.Enabled = True
        Добавить_TXT_form_кн.BringToFront()

        Cursor = Cursors.Default
        ' The clipboard text "LVPW" at startup triggers Авто_создание_файла_last_vers. The
        ' comparison ignores case.
        If My.Computer.Clipboard.GetText = "LVPW" Then
            Авто_создание_файла_last_vers()
        End If
        ' The update check runs only when the matching checkbox on Настр is ticked.
        If Настр.При_запуске_прогр_тчк.Checked = True Then
            Пров_свеж_верс_2()
        End If

        Удалить_неисп_карт_и_звуки_спектакля_кн.Enabled = False
        Открыть_в_аудио_ред_1_кн.Enabled = False
        Открыть_в_аудио_ред_2_кн.Enabled = False
        Папка_картинок_кн.Enabled = False
        Папка_звуков_кн.Enabled = False
        Сохр_маркер_кн.Enabled = False
        Обнов_маркеры_кн.Enabled = False

        ' Input focus is handed to Focuss after the buttons above are disabled.
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Gives each external editor button the icon of its configured exe, or the default waveform
    ''' image. Messages appear only when sender is one of the two chooser buttons. Shown passes the
    ''' form itself, so startup failures stay silent.
    ''' </summary>
    Public Sub Назначить_иконки_кнопкам_сторонних_аудио_редакторов(sender As Object)
        Dim б_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн As Boolean
        Dim s_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн As String = ""
        ' Name is read through late binding. AndAlso skips the check when sender is Nothing; Or
        ' then tests both names.
        If sender IsNot Nothing AndAlso (sender.name = "Выбор_файла_ехе_ПП_аудио_ред_1_кн" Or sender.name = "Выбор_файла_ехе_ПП_аудио_ред_2_кн") Then
            б_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн = True
            s_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн = sender.name
        End If
        Открыть_в_аудио_ред_1_кн.Image = My.Resources.Зв_волна_20_16
        Открыть_в_аудио_ред_2_кн.Image = My.Resources.Зв_волна_20_16
        ' Both paths come from the text boxes on Настр and are trimmed, so a path of only spaces
        ' counts as empty.
        Dim txt_folder_audio_1_exe, txt_folder_audio_2_exe As String
        txt_folder_audio_1_exe = Настр.ПП_ехе_аудио_ред_1_тб.Text
        txt_folder_audio_2_exe = Настр.ПП_ехе_аудио_ред_2_тб.Text
        txt_folder_audio_1_exe = Trim(txt_folder_audio_1_exe)
        txt_folder_audio_2_exe = Trim(txt_folder_audio_2_exe)

        ' An empty path is reported only for the editor whose chooser button raised the call.
        If б_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн Then

            If txt_folder_audio_1_exe = "" AndAlso
            s_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн = "Выбор_файла_ехе_ПП_аудио_ред_1_кн" Then
                В_Tablo("Путь к файлу ехе стороннего редактора 1 не указан." & vbCr &
                         "Его иконка не может быть получена.",
                         "Lemon")
            End If
            If txt_folder_audio_2_exe = "" AndAlso s_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн = "Выбор_файла_ехе_ПП_аудио_ред_2_кн" Then
                В_Tablo("Путь к файлу ехе стороннего редактора 2 не указан." & vbCr &
                         "Его иконка не может быть получена.",
                         "Lemon")
            End If
        End If
        ' An empty path leaves the default image set above. A path that gives an icon replaces the
        ' image and clears the button text.
        If txt_folder_audio_1_exe <> "" Then
            Try
                Dim Icon1 As Icon = FF.GetIconFromExe(txt_folder_audio_1_exe)
                If Icon1 IsNot Nothing Then
                    Открыть_в_аудио_ред_1_кн.Image = Icon1.ToBitmap
                    Открыть_в_аудио_ред_1_кн.Text = ""
                Else
                    ' When no icon comes back, a message appears only if this editor's chooser
                    ' button made the call.
                    If s_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн = "Выбор_файла_ехе_ПП_аудио_ред_1_кн" Then
                        If б_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн Then
                            В_Tablo("Иконка стороннего редактора 1" & vbCr &
                                     txt_folder_audio_1_exe & vbCr &
                                     "не найдена или ошибка",
                                     "Lemon")
                        End If
                    End If
                End If
            Catch ex As Exception
                ' The exception text is split into lines at quotes and sentence ends. For example,
                ' Error "x" here. Next becomes Error, x, here. and Next on four lines.
                Dim m As String = Replace(ex.Message, " """, vbCr)
                m = Replace(m, """ ", vbCr)
                m = Replace(m, """,", vbCr)
                m = Replace(m, ". ", "." & vbCr)
                If s_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн = "Выбор_файла_ехе_ПП_аудио_ред_1_кн" Then
                    If б_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн Then
                        В_Tablo("Ошибка получения иконки стороннего аудио редактора 1" & vbCr & m,
                                 "Lemon")
                    End If
                End If
            End Try
        End If
        ' This repeats the editor 1 steps for editor 2, with its own button and message text.
        If txt_folder_audio_2_exe <> "" Then
            Try
                Dim Icon2 As Icon = FF.GetIconFromExe(txt_folder_audio_2_exe)
                If Icon2 IsNot Nothing Then
                    Открыть_в_аудио_ред_2_кн.Image = Icon2.ToBitmap
                    Открыть_в_аудио_ред_2_кн.Text = ""
                Else
                    If s_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн = "Выбор_файла_ехе_ПП_аудио_ред_2_кн" Then
                        If б_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн Then
                            В_Tablo("Иконка стороннего редактора 2" & vbCr &
                                     txt_folder_audio_2_exe & vbCr &
                                     "не найдена или ошибка",
                                     "Lemon")
                        End If
                    End If
                End If
            Catch ex As Exception
                Dim m As String = Replace(ex.Message, " """, vbCr)
                m = Replace(m, """ ", vbCr)
                m = Replace(m, """,", vbCr)
                m = Replace(m, ". ", "." & vbCr)
                If s_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн = "Выбор_файла_ехе_ПП_аудио_ред_2_кн" Then
                    If б_Выбор_файла_ехе_ПП_аудио_ред_1_2_кн Then
                        В_Tablo("Ошибка получения иконки стороннего аудио редактора 2" & vbCr & m,
                                 "Lemon")
                    End If
                End If
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Calls Форвайтон.Проф_в_НТФР and then About.Заполняем_на_кого. Shown runs this before
    ''' building the device lists.
    ''' </summary>
    Private Sub Форвэбаут()
        Форвайтон.Проф_в_НТФР()
        About.Заполняем_на_кого()
    End Sub

    ''' <summary>
    ''' Embeds a new ЗВ_form as a child control at (1,1). TopLevel must be False before
    ''' Controls.Add, because WinForms refuses to add a top-level form to a control collection.
    ''' </summary>
    Private Sub Добавить_доч_формы()
        Dim ЗВ_Form As New ЗВ_form
        ЗВ_Form.Owner = Me
        ЗВ_Form.FormBorderStyle = FormBorderStyle.FixedToolWindow
        ЗВ_Form.TopLevel = False
        Controls.Add(ЗВ_Form)

        ЗВ_Form.Location = New Point(1, 1)
        ЗВ_Form.Show()
    End Sub

    ''' <summary>
    ''' Only this method knows the "Actpnl" keyword. An unknown keyword leaves clr as an empty
    ''' Color, so the label uses its parent's ForeColor.
    ''' </summary>
    Public Sub В_Top_RR_Tablo(Сообщ As String, Цвет As String)
        Dim clr As Color
        Select Case Цвет
            Case "Actpnl"
                clr = Color.FromArgb(245, 179, 124)
            Case "Зелен"
                clr = Color.LimeGreen
            Case "Красн"
                clr = Color.OrangeRed
            Case "Tomat"
                clr = Color.Tomato
            Case "Оранж"
                clr = Color.FromArgb(255, 236, 172)
            Case "Нейтр"
                clr = Color.WhiteSmoke
            Case "Lemon"
                clr = Color.LemonChiffon
        End Select

        ' Each call replaces the text rather than appending to it, unlike В_Tablo.
        Top_Tablo_RR.Text = Сообщ
        Top_Tablo_RR.ForeColor = clr

        Top_Tablo_RR.Visible = True
        Top_Tablo_RR.BringToFront()

    End Sub

    ''' <summary>
    ''' This uses the same keyword-to-colour map as В_Top_RR_Tablo, but without "Actpnl". It writes
    ''' to Top_Tablo_MM, which HideTABLOs clears.
    ''' </summary>
    Public Sub В_Top_Tablo(Сообщ As String, Цвет As String)
        Dim clr As Color
        Select Case Цвет
            Case "Зелен"
                clr = Color.LimeGreen
            Case "Красн"
                clr = Color.OrangeRed
            Case "Tomat"
                clr = Color.Tomato
            Case "Оранж"
                clr = Color.FromArgb(255, 236, 172)
            Case "Нейтр"
                clr = Color.WhiteSmoke
            Case "Lemon"
                clr = Color.LemonChiffon
        End Select

        Top_Tablo_MM.Text = Сообщ
        Top_Tablo_MM.ForeColor = clr

        Top_Tablo_MM.Visible = True
        Top_Tablo_MM.BringToFront()

    End Sub

    ''' <summary>
    ''' Besides setting the text and colour, this stretches the label to the waveform picture box's
    ''' width so it spans the waveform.
    ''' </summary>
    Public Sub В_Tablo_CENTR(Сообщ As String, Цвет As String)
        Dim clr As Color
        Select Case Цвет
            Case "Зелен"
                clr = Color.LimeGreen
            Case "Красн"
                clr = Color.OrangeRed
            Case "Tomat"
                clr = Color.Tomato
            Case "Оранж"
                clr = Color.FromArgb(255, 236, 172)
            Case "Нейтр"
                clr = Color.WhiteSmoke
            Case "Lemon"
                clr = Color.LemonChiffon
        End Select

        Tablo_CENTR_lbl.Text = Сообщ
        Tablo_CENTR_lbl.ForeColor = clr
        Tablo_CENTR_lbl.Width = ЗВ_волна_PB.Width

        Tablo_CENTR_lbl.Visible = True
        Tablo_CENTR_lbl.BringToFront()

    End Sub

    ''' <summary>
    ''' Messages build up in Tablo, separated by a blank line. A message already contained in the
    ''' text is skipped; String.Contains is case-sensitive even under Option Compare Text. "Lemon"
    ''' and "" both give WhiteSmoke here.
    ''' </summary>
    Public Sub В_Tablo(Сообщ As String, Цвет As String)
        Dim clr As Color
        Select Case Цвет
            Case "Зелен"
                clr = Color.LimeGreen
            Case "Красн"
                clr = Color.OrangeRed
            Case "Tomat"
                clr = Color.Tomato
            Case "Оранж"
                clr = Color.FromArgb(255, 236, 172)
            Case "Нейтр"
                clr = Color.WhiteSmoke
            Case ""
                clr = Color.WhiteSmoke
            Case "Lemon"
                clr = Color.WhiteSmoke
        End Select
        If Tablo.Text = "" Then
            Tablo.Text = Сообщ
        ElseIf Not Tablo.Text.Contains(Сообщ) Then
            Tablo.Text = Tablo.Text & vbCr & vbCr & Сообщ
        End If
        Tablo.ForeColor = clr
        ' AutoSize is switched on before positioning, so Height and Width reflect the new text.
        Tablo.AutoSize = True
        ' Tablo starts at half the panel height and moves up only if it would overflow. With a
        ' panel height of 400 and a Tablo height of 250, Top goes from 200 to 200 - 125 = 75. With
        ' a height of 150, Top stays 200.
        Tablo.Top = PANELL.Height \ 2
        ' This centres Tablo on the form's width, not the panel's.
        Tablo.Left = Width \ 2 - Tablo.Width \ 2
        If Tablo.Top + Tablo.Height >= PANELL.Height Then
            Tablo.Top = (PANELL.Height \ 2 - Tablo.Height \ 2)
        End If

        Tablo.Visible = True
        ' Tablo is raised first and Подск second, so a visible hint stays above Tablo.
        Tablo.BringToFront()
        Подск.BringToFront()
        ' Refresh paints the label at once, even when the caller goes on with long work.
        Tablo.Refresh()

    End Sub

    ''' <summary>
    ''' Replaces the hint text, sizes the hint by whether it has line breaks, and centres it
    ''' horizontally. It then places the hint vertically, shifting Tablo when Tablo is visible.
    ''' </summary>
    Public Sub В_Подсказки(Сообщ As String, Цвет As String)
        Dim clr As Color
        Select Case Цвет
            Case "Зелен"
                clr = Color.LimeGreen
            Case "Красн"
                clr = Color.OrangeRed
            Case "Tomat"
                clr = Color.Tomato
            Case "Оранж"
                clr = Color.FromArgb(255, 236, 172)
            Case "Нейтр"
                clr = Color.WhiteSmoke
            Case "Lemon"
                clr = Color.WhiteSmoke
        End Select
        Подск.Text = Сообщ
        Подск.ForeColor = clr

        ' Multi-line hints grow to fit. Single-line hints keep their fixed size.
        If Сообщ.Contains(vbLf) Or Сообщ.Contains(vbCr) Then
            Подск.AutoSize = True
        Else
            Подск.AutoSize = False
        End If

        Подск.Left = Me.Width \ 2 - Подск.Width \ 2
        ' A message containing this phrase keeps the hint's current Top and Tablo's position.
        If Not Сообщ.Contains("(фраза привязки) НЕ выделена") Then
            If Not Tablo.Visible Then
                Подск.Top = (PANELL.Height \ 2 - Подск.Height \ 2)
            Else
                ' The pair is centred by their combined height. With a panel height of 400, Tablo
                ' at 100 and Подск at 40, Tablo.Top becomes 200 - 70 = 130 and Подск.Top becomes
                ' 134.
                Dim tabloh_podskh As Integer = Tablo.Height + Подск.Height
                Tablo.Top = (PANELL.Height \ 2 - tabloh_podskh \ 2)
                Подск.Top = Tablo.Top + 4
            End If
        End If

        Подск.Visible = True
        Подск.BringToFront()
        ' Here Tablo is raised last, so it ends up above the hint; В_Tablo does the opposite.
        Tablo.BringToFront()
        Подск.Refresh()
    End Sub

    Private Sub Top_Tablo_RR_MouseEnter(sender As Object, e As System.EventArgs) Handles Top_Tablo_RR.MouseEnter
    End Sub

    ''' <summary>
    ''' One click on the top label hides it along with the centre label.
    ''' </summary>
    Private Sub Top_Tablo_Click(sender As Object, e As System.EventArgs) Handles Top_Tablo_MM.Click
        HideTABLOs()
    End Sub

    ''' <summary>
    ''' Resets only Top_Tablo_MM and Tablo_CENTR_lbl. Tablo and Подск have their own hide methods,
    ''' and Top_Tablo_RR is left alone.
    ''' </summary>
    Public Sub HideTABLOs()
        Tablo_CENTR_lbl.Text = ""
        Top_Tablo_MM.Visible = False
        Tablo_CENTR_lbl.Visible = False
        Top_Tablo_MM.ForeColor = Color.WhiteSmoke
        Tablo_CENTR_lbl.ForeColor = Color.WhiteSmoke
    End Sub

    ''' <summary>
    ''' A click empties and hides the centre label, then returns focus to Focuss.
    ''' </summary>
    Private Sub Tablo_CENTR_lbl_Click(sender As Object, e As System.EventArgs) Handles Tablo_CENTR_lbl.Click
        Tablo_CENTR_lbl.Text = ""
        Tablo_CENTR_lbl.Hide()
        Focuss.Focus()
    End Sub

    Private Sub Tablo_DoubleClick(sender As Object, e As System.EventArgs) Handles Tablo.DoubleClick
        HideTABLOs_Tablo()
    End Sub

    ''' <summary>
    ''' Emptying the text matters because В_Tablo appends to whatever is there. After this, the next
    ''' message starts a new list.
    ''' </summary>
    Public Sub HideTABLOs_Tablo()
        Tablo.Text = ""
        Tablo.Visible = False
        Tablo.ForeColor = Color.WhiteSmoke
    End Sub

    Private Sub Подск_DoubleClick(sender As Object, e As System.EventArgs) Handles Подск.DoubleClick
        HideTABLOs_Подск()
    End Sub

    Public Sub HideTABLOs_Подск()
        Подск.Text = ""
        Подск.Visible = False
        Подск.ForeColor = Color.WhiteSmoke
    End Sub

    ''' <summary>
    ''' A single click only raises Tablo above other controls, such as the hint. A double-click
    ''' hides it.
    ''' </summary>
    Private Sub Tablo_Click(sender As Object, e As System.EventArgs) Handles Tablo.Click
        Tablo.BringToFront()
    End Sub
End Class
