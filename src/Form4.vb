' Handles the File menu actions of the main form: saving and reloading the window layout in an ini
' file beside the executable, and saving the current performance under its current or a new name.
' The ini writer and reader use one key=value format with identical key spellings, so a key
' renamed on one side must be renamed on the other. Save and Save As both write the layout first,
' then pass a folder and a trimmed name to Сохр_спектакль. Save passes an empty folder, while Save
' As passes the parent folder of the file picked in the dialog.
Option Compare Text

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its Checked state is stored in the ini as True or False under a key equal to its name, and
    ''' restored from that text on reload.
    ''' </summary>
    Friend WithEvents Сохр_спектакль_каждые_2_мин_V As System.Windows.Forms.CheckBox

#Region "Меню Файл"


    ''' <summary>
    ''' Clicking the hint raises it above any control that overlaps it.
    ''' </summary>
    Private Sub Подск_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Подск.Click
        Подск.BringToFront()
    End Sub


#Region "Сохранить настройки проигрывателя"


    ''' <summary>
    ''' Hides the three tablo overlays before saving, then returns focus to Focuss.
    ''' </summary>
    Private Sub Сохр_настр_кн_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Сохр_настр_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        Сохр_настр_осн_окна()

        Focuss.Focus()
    End Sub

    Private Sub Сохр_настр_осн_окна()

        Dim file_int As Byte
        file_int = FreeFile()
        Dim file_name_out As String
        Try
            ' The path is fixed per install: ProductName "Player" run from C:\App gives
            ' C:\App\Player.ini. OpenMode.Output truncates the file, so every save rewrites all
            ' six keys.
            file_name_out = Application.StartupPath & "\" & Application.ProductName & ".ini"
            FileOpen(file_int, file_name_out, OpenMode.Output)
            PrintLine(file_int, "Окно_Top=" & Me.Top)
            PrintLine(file_int, "Окно_Left=" & Me.Left)
            PrintLine(file_int, "Окно_Width=" & Me.Width)
            PrintLine(file_int, "Окно_Height=" & Me.Height)
            PrintLine(file_int, "ЗВ_волна_PB_Height=" & ЗВ_волна_PB.Height)

            ' Boolean.ToString writes "True" or "False", which the reader converts back by
            ' implicit conversion.
            PrintLine(file_int, "Сохр_спектакль_каждые_2_мин_V=" & Сохр_спектакль_каждые_2_мин_V.Checked.ToString)

            FileClose(file_int)

        Catch
            FileClose(file_int)
            MsgBox("Ошибка сохранения настроек программы.", MsgBoxStyle.OkOnly, Me.ProductName)
        End Try

        FileClose(file_int)
    End Sub


    ''' <summary>
    ''' The settings window is refreshed first, then the main window geometry. The card panel is
    ''' repositioned only after that, so it sees the reloaded size and position.
    ''' </summary>
    Private Sub Обновить_настр_кн_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Обновить_настр_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()


        Настр.Обновить_настр_окна_настр()

        Обновить_настр_осн_окна()



        Focuss.Focus()


        If Свва_юнита.Visible = True Then
            Свва_юнита.Положение_карточки_панели()
            Focuss.Focus()
        End If

    End Sub
    Private Sub Обновить_настр_осн_окна()
        Dim file_line, err_str(), file_name_in As String
        Dim file_int As Byte
        file_name_in = Application.StartupPath & "\" & Application.ProductName & ".ini"
        file_int = FreeFile()

        ' A missing file returns before the icon assignment at the end, so that step runs only
        ' when the ini exists.
        If Not System.IO.File.Exists(file_name_in) Then
            MessageBox.Show("Файла ini настроек программы " & Application.ProductName & vbCr & file_name_in & vbCr & "не существует." & vbCr & "Программа будет настроена по умолчанию.", Application.ProductName)
            Exit Sub
        Else
            Try
                FileClose(file_int)
                FileOpen(file_int, file_name_in, OpenMode.Input)


                ' Example: "Окно_Top=120" splits into {"Окно_Top", "120"}, and "120" is implicitly
                ' converted and assigned to Top.
                Do While Not EOF(file_int)
                    file_line = LineInput(file_int)
                    ' Only element 1 is used, so a value containing a second '=' would be cut at
                    ' it.
                    err_str = file_line.Split("="c)

                    ' Each line is matched on its own by key prefix, so line order in the file
                    ' does not matter and unknown lines are skipped.
                    If file_line.StartsWith("Окно_Top=") Then
                        Me.Top = err_str(1)
                    ElseIf file_line.StartsWith("Окно_Left=") Then
                        Me.Left = err_str(1)
                    ElseIf file_line.StartsWith("Окно_Width=") Then
                        Me.Width = err_str(1)
                    ElseIf file_line.StartsWith("Окно_Height=") Then
                        Me.Height = err_str(1)
                    ElseIf file_line.StartsWith("ЗВ_волна_PB_Height=") Then
                        ЗВ_волна_PB.Height = err_str(1)
                    ElseIf file_line.StartsWith("Сохр_спектакль_каждые_2_мин_V=") Then
                        Сохр_спектакль_каждые_2_мин_V.Checked = err_str(1)
                    End If

                Loop
                FileClose(file_int)

            Catch
                FileClose(file_int)
            End Try
        End If

        Назначить_иконки_кнопкам_сторонних_аудио_редакторов(Nothing)

    End Sub

#End Region


#Region "Сохранить спектакль"


    Private Sub Сохр_спектакль_кн_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Сохр_спектакль_кн.Click
        Dim Спектакль_нов_название As String

        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        Сохр_настр_осн_окна()


        Спектакль_нов_название = Спектакль_lbl.Text
        Спектакль_нов_название = Trim(Спектакль_нов_название)


        ' A blank title means no performance is loaded yet, so a new one is created instead of
        ' saving.
        If Trim(Спектакль_нов_название) = "" Then
            Создать_новый_спектакль()
            Focuss.Focus()
            Exit Sub
        End If


        ' The active sound panel is made the only one holding the recorder and pushes its
        ' parameters to the player before saving. Any error here is ignored so the save still
        ' proceeds.
        If Not Активная_ЗВ_form Is Nothing Then
            Try
                CType(Активная_ЗВ_form, ЗВ_form).ДеАктивировать_остальн_ЗВпанели()  'Здесь присвоение рекордера отменяется у всех панелей, кроме активной
                CType(Активная_ЗВ_form, ЗВ_form).Активировать_ЗВ_form()
                CType(Активная_ЗВ_form, ЗВ_form).Присвоение_параметров_плееру()

            Catch
            End Try
        End If


        Сохр_спектакль("", Спектакль_нов_название)


        Focuss.Focus()
    End Sub


    Private Sub Сохр_спектакль_как_кн_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Сохр_спектакль_как_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        ' The input box is prefilled with the current title.
        Input_boxx.Setup(Trim(Спектакль_lbl.Text))



        If Input_boxx.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim Спектакль_нов_название As String
            Dim ОБЩАЯ_ПАПКА_нов_название As String


            Спектакль_нов_название = Input_boxx.Result_text


            Спектакль_нов_название = Trim(Спектакль_нов_название)


            If Спектакль_нов_название = "" Then
                MsgBox("Новое название спектакля пусто." & vbCr & "Сохранять спектакль под пустым названием не имеет смысла." & vbCr & "Спектакль сохранён не будет.", MsgBoxStyle.OkOnly, "Сохранение спектакля под другим именем")
                Input_boxx.Dispose()
                Focuss.Focus()
                Exit Sub
            End If


            ' Mid with start = Length takes the last character; "Гамлет2" ends in "2" and is
            ' rejected.
            If IsNumeric(Mid(Спектакль_нов_название, Спектакль_нов_название.Length, 1)) Then
                MsgBox("Цифры в конце названия спектакля не допускаются." & vbCr & "Спектакль сохранён не будет.", MsgBoxStyle.OkOnly, "Сохранение спектакля под другим именем")
                Input_boxx.Dispose()
                Focuss.Focus()
                Exit Sub
            End If


            ОБЩАЯ_ПАПКА_нов_название = Настр.Папка_хранения_спектаклей_тб.Text & "\"
            ОБЩАЯ_ПАПКА_нов_название = Replace(ОБЩАЯ_ПАПКА_нов_название, "\\", "\")


            ' The folder from settings gets a trailing backslash with doubled ones collapsed
            ' (D:\Plays\ becomes D:\Plays\\ and then D:\Plays\). It seeds the dialog's start
            ' directory, and the new title seeds its file name.
            Dim sfd As New SaveFileDialog()
            Dim file_path As String

            sfd.Filter = "Text files (*.ini)|*.ini|All files (*.*)|*.*"
            sfd.FilterIndex = 1

            sfd.InitialDirectory = ОБЩАЯ_ПАПКА_нов_название

            sfd.FileName = Спектакль_нов_название
            sfd.Title = "Уточните ОБЩУЮ ПАПКУ для сохранения спектакля. Папка по названию спектакля будет создана в ней автоматически."


            ' A missing folder is created only on Yes; No abandons the save.
            If Not IO.Directory.Exists(ОБЩАЯ_ПАПКА_нов_название) Then
                Dim stt As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Папки с новым названием сохраняемого спектакля" & vbCr & ОБЩАЯ_ПАПКА_нов_название & vbCr & "НЕ существует." & vbCr & "Создать папку по названию спектакля" & vbCr & "и продолжить сохранение спектакля?", MsgBoxStyle.YesNo, "Сохранение спектакля под другим именем или в другой папке")

                If stt = MsgBoxResult.No Then
                    Input_boxx.Dispose()
                    Focuss.Focus()
                    Exit Sub
                ElseIf stt = MsgBoxResult.Yes Then
                    IO.Directory.CreateDirectory(ОБЩАЯ_ПАПКА_нов_название)
                End If
            End If


            If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
                file_path = sfd.FileName

                ' Appending "\" makes GetDirectoryName return the picked path itself, so Parent is
                ' its folder. D:\Plays\Гамлет.ini gives folder D:\Plays\ and title Гамлет.
                Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(IO.Path.GetDirectoryName(file_path & "\"))
                ОБЩАЯ_ПАПКА_нов_название = di.Parent.FullName & "\"
                ОБЩАЯ_ПАПКА_нов_название = Replace(ОБЩАЯ_ПАПКА_нов_название, "\\", "\")

                Спектакль_нов_название = System.IO.Path.GetFileNameWithoutExtension(file_path)
                Спектакль_нов_название = Trim(Спектакль_нов_название)
            Else

                Свва_юнита.TopMost = True
                ' On cancel, Свва_юнита is set topmost and the save is abandoned.
                Input_boxx.Dispose()
                Focuss.Focus()
                Exit Sub
            End If


            Сохр_настр_осн_окна()


            Сохр_спектакль(ОБЩАЯ_ПАПКА_нов_название, Спектакль_нов_название)
        End If


        ' Reached both after a completed save and after the input box is cancelled, so the box is
        ' disposed on every exit path.
        Input_boxx.Dispose()
        Focuss.Focus()


    End Sub


#End Region

#End Region

End Class
