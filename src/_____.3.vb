' Backs the settings window: its controls are written to Настр.ini beside the executable as one
' Key=Value line per setting, and read back by matching each line's key, with errors caught around
' the whole pass. Reading also marks the listening and single-use sound devices in the
' ЗВ_устрва_табл grid, copies the button colors to the same-named buttons on ФормА and derives the
' Свва_юнита docking flags from the option controls. The other handlers pick the editor
' executables, the shows folder and the colors, show paths that do not exist in Tomato, and hide
' or minimize the window. Three timers stop themselves once ФормА.ППД returns True. With Option
' Compare Text, string comparisons made with = in this file ignore case, such as the device ID
' match in the single-device branch.
Option Compare Text
Imports System.IO

Partial Public Class Настр
    Inherits Form

    ''' <summary>
    ''' Writes each setting in a fixed order, one Key=Value line each, replacing the whole file.
    ''' Each key must match the StartsWith test in Обновить_настр_окна_настр exactly, including the
    ''' trailing =, or its value is ignored on load.
    ''' </summary>
    Private Sub Сохр_настр_окна_настр()
        ' FreeFile without an argument returns a number from 1 to 255, so a Byte holds it for the
        ' legacy FileOpen and PrintLine calls.
        Dim ini_file As Byte = FreeFile()
        Dim ini_путь_и_файл As String = Application.StartupPath & "\Настр.ini"
        Try
            ' OpenMode.Output creates the file or truncates an existing one, so any key not
            ' printed below is gone from it afterwards.
            FileOpen(ini_file, ini_путь_и_файл, OpenMode.Output)
            ' Window position is saved as plain integers. The loader converts them back
            ' implicitly, so a non-numeric value there stops the load.
            PrintLine(ini_file, "Top=" & Me.Top.ToString)
            PrintLine(ini_file, "Left=" & Me.Left.ToString)
            PrintLine(ini_file, "ПП_ехе_аудио_ред_1_тб=" & ПП_ехе_аудио_ред_1_тб.Text)
            PrintLine(ini_file, "ПП_ехе_аудио_ред_2_тб=" & ПП_ехе_аудио_ред_2_тб.Text)
            PrintLine(ini_file, "Папка_хранения_спектаклей_тб=" & Папка_хранения_спектаклей_тб.Text)
            ' Boolean.ToString gives True or False, which the loader assigns straight back to
            ' Checked.
            PrintLine(ini_file, "TXT_поля_по_размеру_окна_V=" & TXT_поля_по_размеру_окна_V.Checked.ToString)
            PrintLine(ini_file, "НЕпривязана_к_осн_окну_тчк=" & НЕпривязана_к_осн_окну_тчк.Checked.ToString)
            PrintLine(ini_file, "Слева_от_осн_окна_тчк=" & Слева_от_осн_окна_тчк.Checked.ToString)
            PrintLine(ini_file, "Справа_от_осн_окна_тчк=" & Справа_от_осн_окна_тчк.Checked.ToString)
            PrintLine(ini_file, "НЕ_в_сАмом_углу_тчк=" & НЕ_в_сАмом_углу_тчк.Checked.ToString)
            PrintLine(ini_file, "В_сАмом_углу_тчк=" & В_сАмом_углу_тчк.Checked.ToString)

            ' ColorTranslator.ToHtml gives a name for known colors and #RRGGBB otherwise, e.g.
            ' Color.Red gives Red and RGB 0,162,220 gives #00A2DC. FromHtml in the loader accepts
            ' both forms.
            PrintLine(ini_file, "Осн_цвет_кн=" & System.Drawing.ColorTranslator.ToHtml(Осн_цвет_кн.ForeColor))

            PrintLine(ini_file, "Цв_22_кн=" & System.Drawing.ColorTranslator.ToHtml(Цв_22_кн.ForeColor))
            PrintLine(ini_file, "Цв_33_кн=" & System.Drawing.ColorTranslator.ToHtml(Цв_33_кн.ForeColor))
            PrintLine(ini_file, "Цв_44_кн=" & System.Drawing.ColorTranslator.ToHtml(Цв_44_кн.ForeColor))

            PrintLine(ini_file, "Цв_метки_звука_кн=" & System.Drawing.ColorTranslator.ToHtml(Цв_метки_звука_кн.ForeColor))
            ' Only this button keeps its color in BackColor, which matches the click handler: it
            ' edits the background of this button alone.
            PrintLine(ini_file, "Цвет_фона_текстовых_полей_кн=" & System.Drawing.ColorTranslator.ToHtml(Цвет_фона_текстовых_полей_кн.BackColor))

            PrintLine(ini_file, "Старт_стоп_V=" & Старт_стоп_V.Checked.ToString)
            PrintLine(ini_file, "Пауза_V=" & Пауза_V.Checked.ToString)
            PrintLine(ini_file, "Старт_I_V=" & Старт_I_V.Checked.ToString)
            PrintLine(ini_file, "Старт_старт_V=" & Старт_старт_V.Checked.ToString)
            PrintLine(ini_file, "Постеп_увелич_гр_V=" & Постеп_увелич_гр_V.Checked.ToString)
            PrintLine(ini_file, "Постеп_уменьш_гр_V=" & Постеп_уменьш_гр_V.Checked.ToString)
            PrintLine(ini_file, "Осн_окну_за_пределы_экрана_V=" & Осн_окну_за_пределы_экрана_V.Checked.ToString)
            PrintLine(ini_file, "Карт_панели_за_пределы_экрана_V=" & Карт_панели_за_пределы_экрана_V.Checked.ToString)
            PrintLine(ini_file, "Красным_помечать_тчк=" & Красным_помечать_тчк.Checked.ToString)

            PrintLine(ini_file, "Предупрежд_о_низк_уровне_шт_громк_V=" & Предупрежд_о_низк_уровне_шт_громк_V.Checked.ToString)


            PrintLine(ini_file, "Удалять_безвозвратно_тчк=" & Удалять_безвозвратно_тчк.Checked.ToString)
            PrintLine(ini_file, "Сохранять_в_рез_папку_тчк=" & Сохранять_в_рез_папку_тчк.Checked.ToString)

            PrintLine(ini_file, "ЗВ_волна_на_ЗВ_панелях_V=" & ЗВ_волна_на_ЗВ_панелях_V.Checked.ToString)
            PrintLine(ini_file, "Надпись_LL_тчк=" & Надпись_LL_тчк.Checked.ToString)
            PrintLine(ini_file, "Надпись_CC_тчк=" & Надпись_CC_тчк.Checked.ToString)
            PrintLine(ini_file, "Надпись_RR_тчк=" & Надпись_RR_тчк.Checked.ToString)
            PrintLine(ini_file, "Шаблоны_на_весь_экран_V=" & Шаблоны_на_весь_экран_V.Checked.ToString)
            PrintLine(ini_file, "Прокручивать_ЗВ_панели_V=" & Прокручивать_ЗВ_панели_V.Checked.ToString)

            ' ID_устрва_прослушки is concatenated as it is, so if it is Nothing the line is
            ' written with an empty value.
            PrintLine(ini_file, "ЗВ_устрво_прослушки=" & ID_устрва_прослушки)
            ' The single-use device is whichever grid row is current, read from its ID_II cell.
            ' With no current row, or an empty ID cell, this throws and the Catch runs, leaving
            ' Настр.ini with only the lines already printed. The loader moves the current cell to
            ' the saved device, so a load followed by a save writes the same ID back.
            PrintLine(ini_file, "Единственно_используемое_ЗВ_устрво=" & ЗВ_устрва_табл.Item("ID_II", ЗВ_устрва_табл.CurrentRow.Index).Value.ToString)
            PrintLine(ini_file, "Всегда_использовать_это_ЗВ_устрво_V=" & Всегда_использовать_это_ЗВ_устрво_V.Checked.ToString)
            PrintLine(ini_file, "На_уровне_фразы_привязки_тчк=" & На_уровне_фразы_привязки_тчк.Checked.ToString)
            PrintLine(ini_file, "Ниже_фразы_привязки_тчк=" & Ниже_фразы_привязки_тчк.Checked.ToString)
            PrintLine(ini_file, "Автонадпись_на_КН_V=" & Автонадпись_на_КН_V.Checked.ToString)
            PrintLine(ini_file, "При_запуске_прогр_тчк=" & При_запуске_прогр_тчк.Checked.ToString)
            PrintLine(ini_file, "Проверять_только_вручную_тчк=" & Проверять_только_вручную_тчк.Checked.ToString)
            PrintLine(ini_file, "Активировать_след_ЗВ_V=" & Активировать_след_ЗВ_V.Checked.ToString)
            PrintLine(ini_file, "Оставлять_зел_заливку_при_ост_ролика_V=" & Оставлять_зел_заливку_при_ост_ролика_V.Checked.ToString)
            ' The file is closed on both paths and again after the Try, so the number is released
            ' whichever way the block ended.
            FileClose(ini_file)
        Catch
            FileClose(ini_file)
            ' Only saving reports a failure to the user. The loader's Catch says nothing.
            MsgBox("Ошибка сохранения настроек программы.", , Me.ProductName)
        End Try
        ' After closing, the icon update on ФормА runs whether or not saving succeeded, with
        ' Nothing as its sender.
        FileClose(ini_file)
        ФормА.Назначить_иконки_кнопкам_сторонних_аудио_редакторов(Nothing)
    End Sub

    ''' <summary>
    ''' Re-reading Настр.ini drops unsaved edits in this window, because every key found overwrites
    ''' its control.
    ''' </summary>
    Private Sub Обновить_настр_кн_Click(sender As Object, e As EventArgs) Handles Обнов_настр_кн.Click
        ФормА.HideTABLOs()
        Обновить_настр_окна_настр()
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Loads Настр.ini line by line into this window's controls, then pushes the colors to ФормА
    ''' and sets the Свва_юнита docking flags from the option controls.
    ''' </summary>
    Public Sub Обновить_настр_окна_настр()
        Dim ini_файл_строка As String
        ' Holds a line split on =, and element 1 is the value. A line with more than one = keeps
        ' only the text up to the second one, e.g. ПП_ехе_аудио_ред_1_тб=C:\a=b\ed.exe loads as
        ' C:\a.
        Dim ini_файл_табло(1) As String
        ' Both device IDs are cleared first. If the file lacks their keys, they stay empty instead
        ' of keeping values from an earlier load.
        ID_устрва_прослушки = Nothing
        ID_пост_ЗВ_устрва = ""

        Dim ini_file As Byte = FreeFile()
        Dim ini_путь_и_файл As String = Application.StartupPath & "\Настр.ini"

        ' Each row's headphone cell is reset to the empty image before reading, so only rows that
        ' match the saved listening ID end up marked. The Tag records the name of the resource
        ' shown.
        For q As Int16 = 0 To ЗВ_устрва_табл.Rows.Count - 1
            ЗВ_устрва_табл.Rows(q).Cells("Наушники_II").Value = My.Resources.Пуст_картинка
            ЗВ_устрва_табл.Rows(q).Cells("Наушники_II").Tag = "Пуст_картинка"
        Next

        ' Without the file the method returns here. The controls keep their current values, no
        ' colors are copied to ФормА and the Свва_юнита flags below stay as they were.
        If Not File.Exists(ini_путь_и_файл) Then
            MessageBox.Show("Файла ini настроек программы " & Application.ProductName & vbCr & ini_путь_и_файл & vbCr & "не существует." & vbCr & "Программа будет настроена по умолчанию.", Application.ProductName)
            Exit Sub
        End If

        Try
            FileClose(ini_file)
            FileOpen(ini_file, ini_путь_и_файл, OpenMode.Input)
            ' Lines are read until end of file, so their order does not matter. A key that appears
            ' twice is applied twice, and the later value wins.
            Do Until EOF(ini_file)   ' Цикл чтений из файла.
                ini_файл_строка = (LineInput(ini_file)) ' Считываем строку целиком

                ini_файл_табло = ini_файл_строка.Split("="c)
                ' Each test includes the =, so a key matches only its own full name and not a
                ' longer key with the same start. Lines with unknown keys fall through every test
                ' and are ignored.
                If ini_файл_строка.StartsWith("Top=") Then
                    ' The conversion from String to Integer is implicit. A value that is not a
                    ' number throws, and the Catch ends the whole read, so later lines are not
                    ' applied and no colors are copied to ФормА.
                    Me.Top = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Left=") Then
                    Me.Left = ini_файл_табло(1)


                ElseIf ini_файл_строка.StartsWith("ПП_ехе_аудио_ред_1_тб=") Then
                    ПП_ехе_аудио_ред_1_тб.Text = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("ПП_ехе_аудио_ред_2_тб=") Then
                    ПП_ехе_аудио_ред_2_тб.Text = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Папка_хранения_спектаклей_тб=") Then
                    Папка_хранения_спектаклей_тб.Text = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("TXT_поля_по_размеру_окна_V=") Then
                    ' The text True or False converts implicitly to Boolean. Any other text throws
                    ' and stops the read, as a bad number does.
                    TXT_поля_по_размеру_окна_V.Checked = ini_файл_табло(1)


                ElseIf ini_файл_строка.StartsWith("НЕпривязана_к_осн_окну_тчк=") Then
                    НЕпривязана_к_осн_окну_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Слева_от_осн_окна_тчк=") Then
                    Слева_от_осн_окна_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Справа_от_осн_окна_тчк=") Then
                    Справа_от_осн_окна_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("НЕ_в_сАмом_углу_тчк=") Then
                    НЕ_в_сАмом_углу_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("В_сАмом_углу_тчк=") Then
                    В_сАмом_углу_тчк.Checked = ini_файл_табло(1)

                ElseIf ini_файл_строка.StartsWith("Осн_цвет_кн=") Then
                    Осн_цвет_кн.ForeColor = System.Drawing.ColorTranslator.FromHtml(ini_файл_табло(1))


                ElseIf ini_файл_строка.StartsWith("Цв_22_кн=") Then
                    Цв_22_кн.ForeColor = System.Drawing.ColorTranslator.FromHtml(ini_файл_табло(1))
                ElseIf ini_файл_строка.StartsWith("Цв_33_кн=") Then
                    Цв_33_кн.ForeColor = System.Drawing.ColorTranslator.FromHtml(ini_файл_табло(1))
                ElseIf ini_файл_строка.StartsWith("Цв_44_кн=") Then
                    Цв_44_кн.ForeColor = System.Drawing.ColorTranslator.FromHtml(ini_файл_табло(1))

                ElseIf ini_файл_строка.StartsWith("Цв_метки_звука_кн=") Then
                    Цв_метки_звука_кн.ForeColor = System.Drawing.ColorTranslator.FromHtml(ini_файл_табло(1))
                ElseIf ini_файл_строка.StartsWith("Цвет_фона_текстовых_полей_кн=") Then
                    Цвет_фона_текстовых_полей_кн.BackColor = System.Drawing.ColorTranslator.FromHtml(ini_файл_табло(1))

                ElseIf ini_файл_строка.StartsWith("Старт_стоп_V=") Then
                    Старт_стоп_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Пауза_V=") Then
                    Пауза_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Старт_I_V=") Then
                    Старт_I_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Старт_старт_V=") Then
                    Старт_старт_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Постеп_увелич_гр_V=") Then
                    Постеп_увелич_гр_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Постеп_уменьш_гр_V=") Then
                    Постеп_уменьш_гр_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Осн_окну_за_пределы_экрана_V=") Then
                    Осн_окну_за_пределы_экрана_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Карт_панели_за_пределы_экрана_V=") Then
                    Карт_панели_за_пределы_экрана_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Красным_помечать_тчк=") Then
                    Красным_помечать_тчк.Checked = ini_файл_табло(1)


                ElseIf ini_файл_строка.StartsWith("Предупрежд_о_низк_уровне_шт_громк_V=") Then
                    Предупрежд_о_низк_уровне_шт_громк_V.Checked = ini_файл_табло(1)

                ElseIf ini_файл_строка.StartsWith("Удалять_безвозвратно_тчк=") Then
                    Удалять_безвозвратно_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Сохранять_в_рез_папку_тчк=") Then
                    Сохранять_в_рез_папку_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("ЗВ_волна_на_ЗВ_панелях_V=") Then
                    ЗВ_волна_на_ЗВ_панелях_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Надпись_LL_тчк=") Then
                    Надпись_LL_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Надпись_CC_тчк=") Then
                    Надпись_CC_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Надпись_RR_тчк=") Then
                    Надпись_RR_тчк.Checked = ini_файл_табло(1)

                ElseIf ini_файл_строка.StartsWith("Шаблоны_на_весь_экран_V=") Then
                    Шаблоны_на_весь_экран_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Прокручивать_ЗВ_панели_V=") Then
                    Прокручивать_ЗВ_панели_V.Checked = ini_файл_табло(1)

                ElseIf ini_файл_строка.StartsWith("ЗВ_устрво_прослушки=") Then
                    ' The saved listening ID replaces the Nothing set at the start of the method.
                    ID_устрва_прослушки = ini_файл_табло(1)

                    For q As Int16 = 0 To ЗВ_устрва_табл.Rows.Count - 1

                        ' The two values are compared late bound. Each matching row gets the
                        ' Наушники_off image and tag, and the other rows keep the empty image from
                        ' the reset above.
                        If ЗВ_устрва_табл.Rows(q).Cells("ID_II").Value = ID_устрва_прослушки Then
                            ЗВ_устрва_табл.Rows(q).Cells("Наушники_II").Value = My.Resources.Наушники_off
                            ЗВ_устрва_табл.Rows(q).Cells("Наушники_II").Tag = "Наушники_off"
                        End If
                    Next

                ElseIf ini_файл_строка.StartsWith("Единственно_используемое_ЗВ_устрво=") Then
                    ' Highlights the saved single-use device. The row whose ID_II text equals the
                    ' value gets its four text cells filled with RGB 0,162,220, and its
                    ' Полн_назв_II cell becomes current, which is the row the saver reads back
                    ' through CurrentRow. Every other row is reset to the grid color, and the
                    ' headphone cell always keeps the grid color. If no row matches, nothing is
                    ' highlighted and ID_пост_ЗВ_устрва stays empty.
                    For s1 As Int16 = 0 To ЗВ_устрва_табл.Rows.Count - 1
                        ' An ID_II cell holding Nothing makes ToString throw, which ends the read
                        ' through the Catch.
                        If ЗВ_устрва_табл.Item("ID_II", s1).Value.ToString = ini_файл_табло(1) Then
                            ЗВ_устрва_табл.Item("nn_II", s1).Style.BackColor = Color.FromArgb(0, 162, 220)
                            ЗВ_устрва_табл.Item("ID_II", s1).Style.BackColor = Color.FromArgb(0, 162, 220)
                            ЗВ_устрва_табл.Item("Полн_назв_II", s1).Style.BackColor = Color.FromArgb(0, 162, 220)
                            ЗВ_устрва_табл.Item("Кртк_назв_II", s1).Style.BackColor = Color.FromArgb(0, 162, 220)
                            ЗВ_устрва_табл.CurrentCell = ЗВ_устрва_табл.Item("Полн_назв_II", s1)
                            ID_пост_ЗВ_устрва = ini_файл_табло(1) 'НАЗНАЧ для заполнен настроеч формы обновл 
                        Else
                            ЗВ_устрва_табл.Item("nn_II", s1).Style.BackColor = ЗВ_устрва_табл.BackColor
                            ЗВ_устрва_табл.Item("ID_II", s1).Style.BackColor = ЗВ_устрва_табл.BackColor
                            ЗВ_устрва_табл.Item("Полн_назв_II", s1).Style.BackColor = ЗВ_устрва_табл.BackColor
                            ЗВ_устрва_табл.Item("Кртк_назв_II", s1).Style.BackColor = ЗВ_устрва_табл.BackColor
                        End If
                        ЗВ_устрва_табл.Item("Наушники_II", s1).Style.BackColor = ЗВ_устрва_табл.BackColor
                    Next


                ElseIf ini_файл_строка.StartsWith("Всегда_использовать_это_ЗВ_устрво_V=") Then
                    Всегда_использовать_это_ЗВ_устрво_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("На_уровне_фразы_привязки_тчк=") Then
                    На_уровне_фразы_привязки_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Ниже_фразы_привязки_тчк=") Then
                    Ниже_фразы_привязки_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Автонадпись_на_КН_V=") Then
                    Автонадпись_на_КН_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("При_запуске_прогр_тчк=") Then
                    При_запуске_прогр_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Проверять_только_вручную_тчк=") Then
                    Проверять_только_вручную_тчк.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Активировать_след_ЗВ_V=") Then
                    Активировать_след_ЗВ_V.Checked = ini_файл_табло(1)
                ElseIf ini_файл_строка.StartsWith("Оставлять_зел_заливку_при_ост_ролика_V=") Then
                    Оставлять_зел_заливку_при_ост_ролика_V.Checked = ini_файл_табло(1)

                End If
            Loop
            ' The colors are copied here whether or not this window is visible. Then the text
            ' panels take the background color that was just loaded.
            FileClose(ini_file)

            ФормА.Осн_цвет_кн.ForeColor = Осн_цвет_кн.ForeColor
            ФормА.Цв_22_кн.ForeColor = Цв_22_кн.ForeColor
            ФормА.Цв_33_кн.ForeColor = Цв_33_кн.ForeColor
            ФормА.Цв_44_кн.ForeColor = Цв_44_кн.ForeColor
            ФормА.Цв_метки_звука_кн.ForeColor = Цв_метки_звука_кн.ForeColor
            Цвет_фона_остальных_кнопок_и_всех_текстовых_полей()
        Catch
            ' Any failure while reading closes the file and is otherwise ignored. Values applied
            ' from earlier lines stay in place.
            FileClose(ini_file)
        End Try

        ' The docking flags are set after the Try, so they are set even when reading stopped
        ' partway, using whatever the option controls show now. The blocks run in order, and later
        ' ones overwrite LL, RR and both corner flags. For example, with both Слева and
        ' В_сАмом_углу checked, the result is LL False and В_сАмом_углу_bln True. This method only
        ' ever sets НЕ_привязана_к_осн_окну to True.
        If НЕпривязана_к_осн_окну_тчк.Checked Then
            Свва_юнита.НЕ_привязана_к_осн_окну = True
            Свва_юнита.В_сАмом_углу_bln = False
            Свва_юнита.НЕ_в_сАмом_углу_bln = False
            Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL = False
            Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR = False
        End If
        If Слева_от_осн_окна_тчк.Checked Then
            Свва_юнита.В_сАмом_углу_bln = False
            Свва_юнита.НЕ_в_сАмом_углу_bln = False
            Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL = True
            Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR = False
        End If
        If Справа_от_осн_окна_тчк.Checked Then
            Свва_юнита.В_сАмом_углу_bln = False
            Свва_юнита.НЕ_в_сАмом_углу_bln = False
            Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL = False
            Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR = True
        End If
        If НЕ_в_сАмом_углу_тчк.Checked Then
            Свва_юнита.В_сАмом_углу_bln = False
            Свва_юнита.НЕ_в_сАмом_углу_bln = True
            Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL = False
            Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR = False
        End If
        If В_сАмом_углу_тчк.Checked Then
            Свва_юнита.В_сАмом_углу_bln = True
            Свва_юнита.НЕ_в_сАмом_углу_bln = False
            Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL = False
            Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR = False
        End If

    End Sub 'ЧИТАЕТ строки файла Настр.ini, и ПРИМЕН настр к форме программы. и Вызыв основ форму прогр

    ''' <summary>
    ''' Like the other handlers here, this moves focus to Focuss before acting, so the clicked
    ''' button does not keep it. It then passes this window's own handle to ShowWindow.
    ''' </summary>
    Private Sub Свернуть_кн_Click(sender As Object, e As EventArgs) Handles Свернуть_кн.Click
        Focuss.Focus()
        ShowWindow(Handle, 6)
    End Sub  'Кнопка скрыть
    Private Sub Закрыть_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_кн.Click
        Focuss.Focus()
        ' Hiding keeps the form instance and all its control values, which the saver and loader go
        ' on using. While the window is hidden, the ForeColorChanged handler stops mirroring
        ' colors to ФормА.
        Me.Visible = False
    End Sub  'Кнопка закрыть

#Region " Кнопки запуска реальных сторонних аудио редакторов "
    Private Sub Опрогр_кн_клк(sender As Object, e As EventArgs) Handles Опрогр_кн.Click
        ' BringToFront raises the About window if it was already open behind other windows.
        About.Show()
        About.BringToFront()
        Focuss.Focus()
    End Sub 'Открыв форма о программе.

    ''' <summary>
    ''' Each editor picker first hides ФормА's tablo and hint panels, then opens the dialog in the
    ''' folder of the current path.
    ''' </summary>
    Private Sub Выбор_файла_ехе_ПП_аудио_ред_1_кн_Click(sender As Object, e As EventArgs) Handles Выбор_файла_ехе_ПП_аудио_ред_1_кн.Click
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        Dim opfile As New OpenFileDialog
        Dim ВыбФайл As String = ""
        Dim tbText As String = ""

        tbText = ПП_ехе_аудио_ред_1_тб.Text
        tbText = Trim(tbText)
        If tbText = "" Then
            tbText = "C:\"
        End If

        opfile.Title = "Выберите файл ехе запуска стороннего аудио редактора"
        ' GetDirectoryName takes the folder part, e.g. D:\Tools\ed.exe gives D:\Tools. For the
        ' root C:\ it returns Nothing, which the test below treats as empty and replaces with C:\.
        opfile.InitialDirectory = System.IO.Path.GetDirectoryName(tbText)
        If opfile.InitialDirectory = "" Then
            opfile.InitialDirectory = "C:\"
        End If
        opfile.Multiselect = False
        opfile.Filter = "Exe files (*.exe)|*.exe|All files (*.*)|*.*"

        ' On Cancel the text box keeps its path. Setting Text on OK triggers the coloring in
        ' ПП_тб_TextChanged, and the icon update below runs in both cases.
        If opfile.ShowDialog() = DialogResult.OK Then
            ВыбФайл = opfile.FileName
            ПП_ехе_аудио_ред_1_тб.Text = ВыбФайл
        End If

        ФормА.Назначить_иконки_кнопкам_сторонних_аудио_редакторов(sender)
        Focuss.Focus()
    End Sub 'Выбор путей аудре_1

    ''' <summary>
    ''' Same steps as the first editor picker, applied to the second editor's text box.
    ''' </summary>
    Private Sub Выбор_файла_ехе_ПП_аудио_ред_2_кн_Click(sender As Object, e As EventArgs) Handles Выбор_файла_ехе_ПП_аудио_ред_2_кн.Click
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        Dim opfile As New OpenFileDialog
        Dim ВыбФайл As String = ""
        Dim tbText As String = ""
        tbText = ПП_ехе_аудио_ред_2_тб.Text
        tbText = Trim(tbText)
        If tbText = "" Then
            tbText = "C:\"
        End If

        opfile.Title = "Выберите файл ехе запуска стороннего аудио редактора"
        opfile.InitialDirectory = System.IO.Path.GetDirectoryName(tbText)
        If opfile.InitialDirectory = "" Then
            opfile.InitialDirectory = "C:\"
        End If
        opfile.Multiselect = False
        opfile.Filter = "Exe files (*.exe)|*.exe|All files (*.*)|*.*"
        If opfile.ShowDialog() = DialogResult.OK Then
            ВыбФайл = opfile.FileName
            ПП_ехе_аудио_ред_2_тб.Text = ВыбФайл
        End If

        ФормА.Назначить_иконки_кнопкам_сторонних_аудио_редакторов(sender)
        Focuss.Focus()
    End Sub 'Выбор путей аудре_2
#End Region

    ''' <summary>
    ''' Красит фон текстовых полей всех текстовых панелей цветом, выбранным кнопкой Цвет_фона_текстовых_полей_кн.
    ''' </summary>
    Public Sub Цвет_фона_остальных_кнопок_и_всех_текстовых_полей()
        ' Only TXT_form controls that are direct children of ФормА.PANELL are recolored. Each
        ' one's Сцена_RTB takes this button's background color.
        For Each TXT_ As TXT_form In ФормА.PANELL.Controls.OfType(Of TXT_form)
            TXT_.Сцена_RTB.BackColor = Цвет_фона_текстовых_полей_кн.BackColor
        Next
    End Sub

    ' Цвет выбирается в диалоге: у кнопки фона текстовых полей фон, у остальных цвет шрифта
    Private Sub Осн_цвет_кн_Click(sender As Object, e As EventArgs) Handles Осн_цвет_кн.Click, Цв_22_кн.Click, Цв_33_кн.Click, Цв_44_кн.Click, Цв_метки_звука_кн.Click, Цвет_фона_текстовых_полей_кн.Click
        ' One handler serves six color buttons. Sender is compared by reference to find the
        ' background button, and its properties are read and set through late binding.
        Dim Фон As Boolean = sender Is Цвет_фона_текстовых_полей_кн
        Using colorDialog As New ColorDialog
            ' The dialog opens on the button's current color. Cancel leaves the color unchanged.
            colorDialog.Color = If(Фон, sender.BackColor, sender.ForeColor)
            If colorDialog.ShowDialog = DialogResult.OK Then
                If Фон Then
                    sender.BackColor = colorDialog.Color
                    Цвет_фона_остальных_кнопок_и_всех_текстовых_полей()
                Else
                    ' Setting ForeColor raises ForeColorChanged, which copies the color onto ФормА
                    ' while this window is visible.
                    sender.ForeColor = colorDialog.Color
                End If
            End If
        End Using
        Focuss.Focus()
    End Sub

    ' Цвет повторяется на одноимённой кнопке ФормА; пока окно скрыто (создание, чтение Настр.ini), их переносит Обновить_настр_окна_настр
    Private Sub Осн_цвет_кн_ForeColorChanged(sender As Object, e As EventArgs) Handles Осн_цвет_кн.ForeColorChanged, Цв_22_кн.ForeColorChanged, Цв_33_кн.ForeColorChanged, Цв_44_кн.ForeColorChanged, Цв_метки_звука_кн.ForeColorChanged
        ' Controls.Find searches ФормА recursively for this button's name. ФормА must hold a
        ' control with that name, otherwise indexing the empty result throws.
        If Not Visible Then Exit Sub
        ФормА.Controls.Find(sender.Name, True)(0).ForeColor = sender.ForeColor
    End Sub

    Private Sub Выбрать_папку_хранения_спектаклей_кн_Click(sender As Object, e As EventArgs) Handles Выбрать_папку_хранения_спектаклей_кн.Click
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        Using folderDialog As New FolderBrowserDialog
            folderDialog.Description = "Выберите папку хранения спектаклей"
            ' The dialog starts at the trimmed current folder. Cancel leaves the text box as it
            ' was.
            folderDialog.SelectedPath = Trim(Папка_хранения_спектаклей_тб.Text)
            If folderDialog.ShowDialog() = DialogResult.OK Then
                Папка_хранения_спектаклей_тб.Text = folderDialog.SelectedPath
            End If
        End Using
        Focuss.Focus()
    End Sub

    ' Несуществующий путь пишется красным; пустой путь редактора допустим
    Private Sub ПП_тб_TextChanged(sender As Object, e As EventArgs) Handles ПП_ехе_аудио_ред_1_тб.TextChanged, ПП_ехе_аудио_ред_2_тб.TextChanged, Папка_хранения_спектаклей_тб.TextChanged
        ' The same test applies to all three boxes. Empty text, an existing file or an existing
        ' directory gives Gainsboro, and anything else gives Tomato, e.g. C:\missing\ed.exe shows
        ' in Tomato. Text set by the loader passes through here too.
        Dim ПП As String = Trim(sender.Text)
        sender.ForeColor = If(ПП = "" OrElse File.Exists(ПП) OrElse Directory.Exists(ПП), Color.Gainsboro, Color.Tomato)
    End Sub

    ' По кнопке сообщается и неудача проверки, и то, что версия последняя
    Private Sub Пров_наличие_нов_верс_кн_Click(sender As Object, e As EventArgs) Handles Пров_наличие_нов_верс_кн.Click
        Пров_свежей_версии_прогр_по_кнопке = True
        ФормА.Пров_свеж_верс_2()
    End Sub

    Private Sub Кнопку_наверх_кн_MouseEnter(sender As Object, e As EventArgs) Handles Закрыть_кн.MouseEnter, Свернуть_кн.MouseEnter, Опрогр_кн.MouseEnter, Обнов_настр_кн.MouseEnter, Сохр_настр_кн.MouseEnter
        ' Raises the hovered button above its siblings in z-order, so it is drawn on top of any
        ' control it overlaps.
        CType(sender, Button).BringToFront()
    End Sub

    ' Таймеры лицензии: та же проверка, что у таймеров ФормА (ППД)
    Private Sub SD_тк(sender As Object, e As EventArgs) Handles SD.Tick, ТCТ_ic_сс.Tick, СT_н_т.Tick
        ' Three timers share this handler. Once ФормА.ППД returns True, only the timer that ticked
        ' is stopped and Разлив is skipped. Otherwise Форвайтон.Разлив runs on every tick.
        If ФормА.ППД() Then
            CType(sender, Timer).Stop()
            Exit Sub
        End If
        Форвайтон.Разлив()
    End Sub

End Class
