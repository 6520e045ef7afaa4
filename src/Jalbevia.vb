' Handles this form's buttons for the list of recent performances, opening templates and loading a
' performance. The list comes from "Cписок_НИС.ini" in the startup folder, one path per line, and
' fills НИС_табл. Double-clicking a row, or choosing a template, goes through
' Загр_спект_по_конкретному_INI. That method calls Загрузить_спектакль twice, first with
' Очищать_спектакль set and then with it cleared. Each button handler first hides the Tablo
' overlays and ends by focusing Focuss.
Option Compare Text

Imports System.IO

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Shows the recent-list panel, reloads the table and places Tablo just below the table, in the
    ''' same coordinates as PANELL.
    ''' </summary>
    Sub Показать_список_недавних_спектаклей_кн_Click(sender As Object, e As EventArgs) Handles Показать_список_недавних_спектаклей_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        НИС_pnl.Visible = True
        If НИС_pnl.Visible Then
            Получить_список_НИС_в_таблицу()
            Положение_таблицы_НИС()
            Tablo.BringToFront()
            ' Tablo's top is the panel top plus the table's offset and height, so its top edge
            ' meets the table's bottom edge.
            Tablo.Top = PANELL.Top + НИС_табл.Top + НИС_табл.Height
        End If

        Focuss.Focus()
    End Sub



    ''' <summary>
    ''' Reloads the list without changing whether НИС_pnl is visible.
    ''' </summary>
    Sub Обновить_НИС_кн_Click(sender As Object, e As EventArgs) Handles Обновить_НИС_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        Получить_список_НИС_в_таблицу()
        Положение_таблицы_НИС()
        Tablo.BringToFront()
        Tablo.Top = PANELL.Top + НИС_табл.Top + НИС_табл.Height
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Rebuilds НИС_табл from the ini file. Rows whose performance file is not found are coloured
    ''' Brown, and " Файл не существ" is appended to their path.
    ''' </summary>
    Private Sub Получить_список_НИС_в_таблицу()
        Dim ПП_спект As String
        Dim Нази_спект As String
        Dim ПП_Папки_спект As String
        Dim Расш_спект_файла As String
        Dim Назв_спект_файла As String

        Dim ПП_к_ini_недавних_спект As String = Application.StartupPath & "\Cписок_НИС.ini"

        ' With no ini file, the table keeps its old rows and only a message is shown.
        If Not File.Exists(ПП_к_ini_недавних_спект) Then
            В_Tablo("Файла ini недавних спектаклей не существует." & vbCr & "Список недавних спектаклей получен не будет.", "Lemon")
            Exit Sub
        End If

        НИС_табл.Rows.Clear()

        НИС_табл.Columns.Item("Дата_II").SortMode = DataGridViewColumnSortMode.NotSortable
        НИС_табл.Sort(НИС_табл.Columns.Item("Дата_II"), System.ComponentModel.ListSortDirection.Ascending)
        НИС_табл.Columns.Item("Дата_II").SortMode = DataGridViewColumnSortMode.Automatic

        ' FreeFile returns a file number not yet in use; the same number is used for every close
        ' below.
        Dim файл_ini_спект_НомерФайла As Byte = CByte(FreeFile())

        Try
            FileClose(файл_ini_спект_НомерФайла)
            FileOpen(файл_ini_спект_НомерФайла, ПП_к_ini_недавних_спект, OpenMode.Input)

            '--- ЧТЕНИЕ ДАННЫХ со списком НИС
            While Not EOF(файл_ini_спект_НомерФайла)
                ПП_спект = LineInput(файл_ini_спект_НомерФайла)
                ПП_спект = Trim(ПП_спект)

                ' Blank or whitespace-only lines add no row.
                If ПП_спект = "" Then
                Else
                    НИС_табл.Rows.Add() 'добавляю ещё одну строку в таблице

                    Нази_спект = Path.GetFileNameWithoutExtension(ПП_спект)

                    Нази_спект = Replace(Нази_спект, "•", " ")
                    Нази_спект = Trim(Нази_спект)
                    НИС_табл.Item("Назв_спект_II", НИС_табл.Rows.Count - 1).Value = Нази_спект

                    НИС_табл.Item("ПП_спект_II", НИС_табл.Rows.Count - 1).Value = ПП_спект

                    ПП_Папки_спект = Path.GetDirectoryName(ПП_спект)
                    Расш_спект_файла = Path.GetExtension(ПП_спект)

                    Назв_спект_файла = ПП_Папки_спект & "\" & Нази_спект & Расш_спект_файла
                    ' The existence check uses the path rebuilt from the cleaned name, so "•"
                    ' becomes a space. For example, "D:\S\Мой•спект.ini" is checked as "D:\S\Мой
                    ' спект.ini", while the path column keeps the raw line.
                    If File.Exists(Назв_спект_файла) Then
                        НИС_табл.Item("Дата_II", НИС_табл.Rows.Count - 1).Value = FileDateTime(Назв_спект_файла).ToString("dd.MM.yy    HH: mm")

                        НИС_табл.Item("Дата_II", НИС_табл.Rows.Count - 1).Style.BackColor = Color.FromArgb(64, 64, 64)

                    Else
                        НИС_табл.Item("Назв_спект_II", НИС_табл.Rows.Count - 1).Style.BackColor = Color.Brown
                        НИС_табл.Item("ПП_спект_II", НИС_табл.Rows.Count - 1).Style.BackColor = Color.Brown
                        НИС_табл.Item("Дата_II", НИС_табл.Rows.Count - 1).Style.BackColor = Color.Brown

                        НИС_табл.Item("ПП_спект_II", НИС_табл.Rows.Count - 1).Value = ПП_спект & "  Файл не существ"
                    End If
                End If
            End While
            FileClose(файл_ini_спект_НомерФайла)
        Catch ex As Exception
            ' Splits the exception text into lines at quote marks and sentence ends, so "Access
            ' denied. Retry." is shown as "Access denied." and "Retry." on separate lines.
            Dim Mess_Er As String = Replace(ex.Message, " """, vbCr)
            Mess_Er = Replace(Mess_Er, """ ", vbCr)
            Mess_Er = Replace(Mess_Er, """,", vbCr)
            Mess_Er = Replace(Mess_Er, ". ", "." & vbCr)
            В_Tablo("Ошибка получения списка недавно используемых спектаклей." & vbCr & Mess_Er, "Lemon")

            FileClose(файл_ini_спект_НомерФайла)
        End Try

        НИС_табл.ClearSelection()
        FileClose(файл_ini_спект_НомерФайла)
    End Sub


    ''' <summary>
    ''' Loads the performance of the current row after applying the same "•" cleaning and path
    ''' rebuilding used when listing.
    ''' </summary>
    Private Sub НИС_табл_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles НИС_табл.CellMouseDoubleClick
        Dim номер_строки_спект As Byte

        номер_строки_спект = CByte(НИС_табл.CurrentCell.RowIndex)

        Dim ПП_к_спектаклю As String = CStr(НИС_табл.Item("ПП_спект_II", номер_строки_спект).Value)

        ПП_к_спектаклю = Replace(ПП_к_спектаклю, "•", " ")
        ПП_к_спектаклю = Trim(ПП_к_спектаклю)

        '--- Пробую получить ПП_к_ini_спект
        ПП_к_спектаклю = Path.GetDirectoryName(ПП_к_спектаклю) & "\" &
                         Trim(Path.GetFileNameWithoutExtension(ПП_к_спектаклю)) &
                         Path.GetExtension(ПП_к_спектаклю)

        ' Rows marked as missing fail here too. Their path column ends with " Файл не существ",
        ' which becomes part of the extension, so the file is never found.
        If Not File.Exists(ПП_к_спектаклю) Then
            В_Tablo("Файла спектакля" & vbCr & vbCr &
                    ПП_к_спектаклю & vbCr & vbCr &
                    "не существует.", "Lemon")
            Exit Sub
        End If

        Загр_спект_по_конкретному_INI(ПП_к_спектаклю)
    End Sub


    ''' <summary>
    ''' Hides the panel first, even for an empty path. During loading PANELL sits at twice the form
    ''' width, outside the visible area, and it returns to 0 when loading finishes.
    ''' </summary>
    Private Sub Загр_спект_по_конкретному_INI(ПП_к_ini_спект As String)
        НИС_pnl.Hide()   'вон панельку

        If ПП_к_ini_спект = "" Then Exit Sub

        ' If Загрузить_спектакль throws, PANELL is not moved back, because nothing here catches
        ' the error.
        PANELL.Left = Me.Width * 2

        Очищать_спектакль = True
        Загрузить_спектакль(ПП_к_ini_спект)

        Очищать_спектакль = False
        Загрузить_спектакль(ПП_к_ini_спект)

        Обновить_кнн_Сцен()

        PANELL.Left = 0
    End Sub


    ''' <summary>
    ''' Opens a template performance. The user picks an ini file, confirms closing the current
    ''' performance, and the template is loaded with the template flags set.
    ''' </summary>
    Private Sub Шаблоны_кн_Click(sender As Object, e As EventArgs) Handles Шаблоны_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()
        НИС_pnl.Hide()   'вон панельку

        Dim НомерФайла As Byte = CByte(FreeFile())

        ' Collapses doubled backslashes. A StartupPath of "C:\" would otherwise give
        ' "C:\\Шаблоны\".
        Dim ПП_к_папке_данных_шаблонов As String = Application.StartupPath & "\Шаблоны\"
        ПП_к_папке_данных_шаблонов = Replace(ПП_к_папке_данных_шаблонов, "\\\", "\")
        ПП_к_папке_данных_шаблонов = Replace(ПП_к_папке_данных_шаблонов, "\\", "\")

        Dim ПП_к_ini_спект_ШАБЛОНА As String
        Dim ДИАЛОГ_открытия_шаблона_спект As New OpenFileDialog

        ' Because the path ends in "\", GetDirectoryName returns the Шаблоны folder itself, so
        ' this checks that the folder exists.
        If Directory.Exists(Path.GetDirectoryName(ПП_к_папке_данных_шаблонов)) Then
            ДИАЛОГ_открытия_шаблона_спект.InitialDirectory = ПП_к_папке_данных_шаблонов
        Else
            ' If the template folder is missing, the dialog opens in the folder typed in
            ' Настр.Папка_хранения_спектаклей_тб.
            MsgBox("Папки шаблонов спектаклей" & vbCr &
                   ПП_к_папке_данных_шаблонов & vbCr &
                   "НЕ существует." &
                   vbCr & vbCr &
                   "Для загрузки спектакля откроется" & vbCr &
                   "последняя используемая папка.")

            ДИАЛОГ_открытия_шаблона_спект.InitialDirectory = Настр.Папка_хранения_спектаклей_тб.Text
        End If

        ДИАЛОГ_открытия_шаблона_спект.Filter = "Text files (*.ini)|*.ini|All files (*.*)|*.*"
        ДИАЛОГ_открытия_шаблона_спект.FilterIndex = 1

        ДИАЛОГ_открытия_шаблона_спект.Title = "Выберите файл ini шаблона спектакля для ЗАГРУЗКИ шаблона"

        ' Cancelling the dialog leaves the current performance and all flags unchanged.
        If ДИАЛОГ_открытия_шаблона_спект.ShowDialog() = DialogResult.OK Then
            ПП_к_ini_спект_ШАБЛОНА = ДИАЛОГ_открытия_шаблона_спект.FileName
        Else
            Focuss.Focus()
            Exit Sub
        End If

        Dim Назв_шаблона_спект As String = Path.GetFileNameWithoutExtension(ПП_к_ini_спект_ШАБЛОНА)

        ' Confirmation is asked only when Спектакль_lbl shows a non-blank name. Answering No keeps
        ' the current performance.
        If Trim(Спектакль_lbl.Text) <> "" Then
            If MsgBox("Вы собираетесь открыть шаблон " & vbCr & """" & Назв_шаблона_спект & """." & vbCr & vbCr &
                      "При этом текущий открытый спектакль" & vbCr & """" & Спектакль_lbl.Text & """" & vbCr &
                      "будет закрыт." & vbCr &
                      "И, если он не был созранён," & vbCr &
                      "последние сделанные в нём изменения будут утеряны." & vbCr &
                      "Открыть шаблон """ & Назв_шаблона_спект & """?", MsgBoxStyle.YesNo) = vbNo Then
                Focuss.Focus()
                Exit Sub
            End If
        End If

        Добавить_панель_кн_нажата = True
        Идёт_загрузка_спектакля = True
        Идёт_загрузка_спектакля_из_шаблона = True

        Загр_спект_по_конкретному_INI(ПП_к_ini_спект_ШАБЛОНА)

        Идёт_загрузка_спектакля_из_шаблона = False
        Идёт_загрузка_спектакля = False
        Добавить_панель_кн_нажата = False

        ' With the full-screen option checked, the form fills the screen working area and the
        ' button image is switched to match.
        If Настр.Шаблоны_на_весь_экран_V.Checked Then
            Me.Top = 0
            Me.Left = 0

            Me.Width = My.Computer.Screen.WorkingArea.Width
            Me.Height = My.Computer.Screen.WorkingArea.Height

            На_весь_экран_кн.Image = My.Resources.Свернуть_до_прежних_размеров
        End If

        ЗВ_form.Hide()

        Focuss.Focus()
    End Sub


    ''' <summary>
    ''' Passes an empty path to Загрузить_спектакль, then puts PANELL back at 0 and hides ЗВ_form.
    ''' </summary>
    Private Sub Загрузить_спектакль_кн_Click(sender As Object, e As EventArgs) Handles Загрузить_спектакль_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        Загрузить_спектакль("")
        PANELL.Left = 0

        ЗВ_form.Hide()
        Focuss.Focus()
    End Sub

End Class
