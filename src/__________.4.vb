' Moves this form beside ФормА and manages the editing controls for the item held in
' Редактируемая_ЗВ_form. Four flags record the docking mode: the RR and LL routines set exactly
' one of the two docking flags and clear the two corner flags, and VisibleChanged re-applies the
' mode each time the form is shown. The remaining handlers toggle the inn and out states, fill
' Надпись_тб from a file name, and open images in mspaint. Clipboard images are previewed in
' PB_предв_просм and PB_48, and a visibility switch swaps those preview controls with the
' text-editing controls. Option Compare Text makes = and <> string comparisons in this file
' case-insensitive.
Option Compare Text


Partial Public Class Свва_юнита
    Inherits Form


    ''' <summary>
    ''' Docks this form to the right of ФормА with their bottom edges aligned, then keeps it inside
    ''' the working area. If it would run off the right edge, ФормА is shifted left so the two still
    ''' touch. Example: width 1920, Me.Width 400, ФормА.Width 1000, ФормА.Left 800 gives Me.Left
    ''' 1800, which is clamped to 1520, and ФормА.Left becomes 1920-400-1000 = 520.
    ''' </summary>
    Public Sub Карт_панели_RR()
        Me.Left = ФормА.Left + ФормА.Width
        ' Aligns the bottom edges: the top is ФормА's bottom minus this form's height.
        Me.Top = ФормА.Top + ФормА.Height - Me.Height
        Прилипать_Карт_панели_к_осн_окну_RR = True
        Прилипать_Карт_панели_к_осн_окну_LL = False
        В_сАмом_углу_bln = False
        НЕ_в_сАмом_углу_bln = False
        ' Clamps to the top and left edges first, then to the bottom and right edges of the
        ' working area, measured from 0.
        If Me.Top < 0 Then Me.Top = 0
        If Me.Left < 0 Then Me.Left = 0
        If Me.Top + Me.Height > My.Computer.Screen.WorkingArea.Height Then Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height
        If Me.Left + Me.Width > My.Computer.Screen.WorkingArea.Width Then
            Me.Left = My.Computer.Screen.WorkingArea.Width - Me.Width

            ' A negative result means the two forms cannot fit side by side, so ФормА goes to 0
            ' and the forms overlap.
            If My.Computer.Screen.WorkingArea.Width - Me.Width - ФормА.Width < 0 Then
                ФормА.Left = 0
            Else
                ФормА.Left = My.Computer.Screen.WorkingArea.Width - Me.Width - ФормА.Width
            End If
        End If

    End Sub


    ''' <summary>
    ''' Docks to the left, then returns keyboard focus to Focuss, as most button handlers here do.
    ''' </summary>
    Private Sub Карт_панели_LL_кн_Click(sender As Object, e As EventArgs) Handles Карт_панели_LL_кн.Click

        Карт_панели_LL()
        Focuss.Focus()

    End Sub


    ''' <summary>
    ''' Mirror of Карт_панели_RR: it places this form against ФормА's left edge, bottom-aligned,
    ''' sets the LL flag and clears the other three.
    ''' </summary>
    Public Sub Карт_панели_LL()
        Me.Left = ФормА.Left - Me.Width
        Me.Top = ФормА.Top + ФормА.Height - Me.Height

        Прилипать_Карт_панели_к_осн_окну_LL = True
        Прилипать_Карт_панели_к_осн_окну_RR = False
        В_сАмом_углу_bln = False
        НЕ_в_сАмом_углу_bln = False
        If Me.Top < 0 Then Me.Top = 0
        ' If this form would start off-screen, it is pinned at 0 and ФормА is moved to Me.Width to
        ' keep them touching. When both together are wider than the working area, ФормА is pushed
        ' flush right and overlaps instead. Example: Me.Width 400 with ФормА.Left 100 gives
        ' Me.Left -300, which becomes 0, and ФормА.Left becomes 400.
        If Me.Left < 0 Then
            Me.Left = 0
            If Me.Width + ФормА.Width > My.Computer.Screen.WorkingArea.Width Then
                ФормА.Left = My.Computer.Screen.WorkingArea.Width - ФормА.Width
            Else
                ФормА.Left = Me.Width
            End If
        End If
        If Me.Top + Me.Height > My.Computer.Screen.WorkingArea.Height Then Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height
        If Me.Left + Me.Width > My.Computer.Screen.WorkingArea.Width Then Me.Left = My.Computer.Screen.WorkingArea.Width - Me.Width

    End Sub


    Private Sub Карт_панели_отвязать_кн_Click(sender As Object, e As EventArgs) Handles Карт_панели_отлепить_кн.Click
        Карт_панели_отвязать()
        Focuss.Focus()

    End Sub

    ''' <summary>
    ''' Clears all four flags without moving the form, so later shows go through
    ''' Положение_карточки_панели instead of re-docking.
    ''' </summary>
    Public Sub Карт_панели_отвязать()
        Прилипать_Карт_панели_к_осн_окну_LL = False
        Прилипать_Карт_панели_к_осн_окну_RR = False
        В_сАмом_углу_bln = False
        НЕ_в_сАмом_углу_bln = False

    End Sub


    ''' <summary>
    ''' Re-applies the stored docking mode whenever the form becomes visible, because ФормА may have
    ''' moved while this form was hidden.
    ''' </summary>
    Private Sub Свва_юнита_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible Then
            If Прилипать_Карт_панели_к_осн_окну_LL Then
                Карт_панели_LL()
            End If
            If Прилипать_Карт_панели_к_осн_окну_RR Then
                Карт_панели_RR()
            End If
            ' This runs only when neither docking flag is set.
            If Прилипать_Карт_панели_к_осн_окну_LL = False And Прилипать_Карт_панели_к_осн_окну_RR = False Then Положение_карточки_панели()
        End If

        ' Refreshes the Paint button state on every show, because the file named in ПП_карт_тб may
        ' have appeared or disappeared in the meantime.
        If Me.Visible Then Активация_деактивация_мал_кн_Paint()

    End Sub

    ''' <summary>
    ''' Does nothing without an edited item. Otherwise it flips Способ_запуска_inn, shows the
    ''' matching icon and pushes the new value to the item. The CType requires the held object to be
    ''' a ЗВ_form.
    ''' </summary>
    Private Sub inn_lbl_Click(sender As Object, e As EventArgs) Handles inn_lbl.Click
        If Редактируемая_ЗВ_form Is Nothing Then Exit Sub

        Способ_запуска_inn = Not Способ_запуска_inn
        Select Case Способ_запуска_inn
            Case False
                inn_lbl.Image = My.Resources.inn_ПУСТ
            Case True
                inn_lbl.Image = My.Resources.inn_СПЛОШ
        End Select
        CType(Редактируемая_ЗВ_form, ЗВ_form).Назначить_Способ_запуска_inn(Способ_запуска_inn)

    End Sub

    ''' <summary>
    ''' Same toggle pattern as inn_lbl_Click, applied to Способ_останов_out and
    ''' Назначить_Способ_останов_out.
    ''' </summary>
    Private Sub out_lbl_Click(sender As Object, e As EventArgs) Handles out_lbl.Click
        If Редактируемая_ЗВ_form Is Nothing Then Exit Sub

        Способ_останов_out = Not Способ_останов_out
        Select Case Способ_останов_out
            Case False
                out_lbl.Image = My.Resources.out_ПУСТ
            Case True
                out_lbl.Image = My.Resources.out_СПЛОШ
        End Select
        CType(Редактируемая_ЗВ_form, ЗВ_form).Назначить_Способ_останов_out(Способ_останов_out)

    End Sub


    ''' <summary>
    ''' Copies the file name, without folder or extension, into Надпись_тб, but only when the path
    ''' names an existing file. Example: "C:\img\ Sun .png" gives " Sun ", which is trimmed to
    ''' "Sun". Any exception is swallowed and leaves the text unchanged.
    ''' </summary>
    Private Sub Из_назв_карт_в_надпись_КН_кн_Click(sender As Object, e As EventArgs) Handles Из_назв_карт_в_надпись_КН_кн.Click
        Dim передНазвание As String
        Dim назван As String

        передНазвание = ПП_карт_тб.Text
        Try
            If IO.File.Exists(ПП_карт_тб.Text) Then
                назван = IO.Path.GetFileNameWithoutExtension(ПП_карт_тб.Text)
                назван = Trim(назван)
                Надпись_тб.Text = назван
            End If
        Catch ex As Exception

        End Try
        Focuss.Focus()

    End Sub

    ''' <summary>
    ''' Same as the picture-name button, but takes the name from ПП_звук_тб.
    ''' </summary>
    Private Sub Из_назв_звук_в_надпись_КН_кн_Click(sender As Object, e As EventArgs) Handles Из_назв_звук_в_надпись_КН_кн.Click
        Dim передНазвание As String
        Dim назван As String


        передНазвание = ПП_звук_тб.Text
        Try
            If IO.File.Exists(ПП_звук_тб.Text) Then
                назван = IO.Path.GetFileNameWithoutExtension(ПП_звук_тб.Text)
                назван = Trim(назван)
                Надпись_тб.Text = назван

            End If
        Catch ex As Exception

        End Try
        Focuss.Focus()

    End Sub

    ''' <summary>
    ''' Restores Надпись_тб from the Text of the edited item's КН member, discarding unsaved edits.
    ''' </summary>
    Private Sub Вернуть_надпись_кн_Click(sender As Object, e As EventArgs) Handles Вернуть_надпись_кн.Click
        If Редактируемая_ЗВ_form Is Nothing Then Focuss.Focus() : Exit Sub

        Надпись_тб.Text = CType(Редактируемая_ЗВ_form, ЗВ_form).КН.Text

        Focuss.Focus()

    End Sub

    Private Sub Картинку_из_БО_кн_Click(sender As Object, e As EventArgs) Handles Картинку_из_БО_кн.Click
        Картинку_из_БО()
        Focuss.Focus()

    End Sub

    ''' <summary>
    ''' Delegates to the edited item when there is one. The front-ordering runs either way and
    ''' brings ФормА forward first, so this form ends up on top of it.
    ''' </summary>
    Public Sub Картинку_из_БО()
        If Редактируемая_ЗВ_form IsNot Nothing Then
            CType(Редактируемая_ЗВ_form, ЗВ_form).Назначить_картинку_из_БО()
        End If
        ФормА.BringToFront()
        Me.BringToFront()

    End Sub

    Private Sub ПП_карт_тб_TextChanged(sender As Object, e As EventArgs) Handles ПП_карт_тб.TextChanged
        Активация_деактивация_мал_кн_Paint()

    End Sub

    ''' <summary>
    ''' Enables the Paint button only for a non-empty, trimmed path to an existing file.
    ''' </summary>
    Private Sub Активация_деактивация_мал_кн_Paint()
        Dim пкарт As String

        пкарт = ПП_карт_тб.Text
        пкарт = Trim(пкарт)

        Открыть_мал_картинку_в_Paintе_кн.Enabled = (пкарт <> "" And IO.File.Exists(пкарт))

    End Sub

    ''' <summary>
    ''' Hides ФормА's TABLO panels and НИС_pnl first, so only the message from this handler is shown
    ''' afterwards.
    ''' </summary>
    Private Sub Открыть_мал_картинку_в_Paintе_кн_Click(sender As Object, e As EventArgs) Handles Открыть_мал_картинку_в_Paintе_кн.Click

        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        ФормА.НИС_pnl.Hide()

        Dim ext As String
        Dim p_ка_р_тинка As String


        p_ка_р_тинка = ПП_карт_тб.Text
        p_ка_р_тинка = Trim(p_ка_р_тинка)

        ' Each failure path shows a message through ФормА.В_Tablo, restores focus and leaves
        ' without launching anything.
        If p_ка_р_тинка = "" Then
            ФормА.В_Tablo("Поле пути к файлу картинки пусто." & vbCr & "Открыть картинку для редактирования невозможно.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If

        If Not (IO.File.Exists(p_ка_р_тинка)) Then
            ФормА.В_Tablo("Файл редактируемой картинки" & vbCr & p_ка_р_тинка & vbCr & "НЕ найден." & vbCr & "Открыть его для редактирования невозможно.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If

        Try
            ' The extension is lowercased, and with Option Compare Text the comparisons below
            ' would ignore case anyway. Only these seven extensions are passed to Paint.
            ext = IO.Path.GetExtension(p_ка_р_тинка).ToLower()
            If ext = ".bmp" OrElse ext = ".jpg" OrElse ext = ".jpeg" _
            OrElse ext = ".gif" OrElse ext = ".png" OrElse ext = ".tif" OrElse ext = ".tiff" Then
                If IO.File.Exists(p_ка_р_тинка) Then
                    ' The path is wrapped in double quotes so a path containing spaces reaches
                    ' mspaint as one argument.
                    Process.Start("mspaint.exe", """" & p_ка_р_тинка & """")
                Else
                    ФормА.В_Tablo("Файл " & vbCr & p_ка_р_тинка & vbCr & "не существует", "")
                End If
            Else
                ФормА.В_Tablo("Формат файла картинки не поддерживается программой Paint.", "")
            End If

        Catch ex As Exception
            ' Puts line breaks at quote boundaries and sentence ends so the message wraps in
            ' В_Tablo. Example: 'Access denied "X" now' becomes 'Access denied', 'X' and 'now' on
            ' separate lines.
            Dim ошибПринимающ As String
            ошибПринимающ = Replace(ex.Message, " """, vbCr, , , vbTextCompare)
            ошибПринимающ = Replace(ошибПринимающ, """ ", vbCr, , , vbTextCompare)
            ошибПринимающ = Replace(ошибПринимающ, """,", vbCr, , , vbTextCompare)
            ошибПринимающ = Replace(ошибПринимающ, ". ", "." & vbCr, , , vbTextCompare)
            ФормА.В_Tablo("Ошибка открытия файла картинки." & vbCr & ошибПринимающ, "")
        End Try

        ФормА.Освободить_память()
        Focuss.Focus()

    End Sub

    ''' <summary>
    ''' Saves the clipboard image as a PNG in the temp folder and opens it in mspaint. The outer Try
    ''' covers the clipboard check, the inner one covers fetching, saving and launching, and "(2)"
    ''' in the message tells which of them failed.
    ''' </summary>
    Private Sub Открыть_исх_картинку_из_БО_в_Paintе_кн_Click(sender As Object, e As EventArgs) Handles Открыть_исх_картинку_из_БО_в_Paintе_кн.Click

        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        ФормА.НИС_pnl.Hide()

        Try
            If Clipboard.ContainsImage() Then    'наличие в буфере обмена изображения
                'Получение изображения
                Try
                    Dim img As Image = Clipboard.GetImage()
                    ' The name is fixed, so every call reuses the same temp file, and the old copy
                    ' is deleted before saving.
                    Dim pic_name As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "img_БО.png")

                    If IO.File.Exists(pic_name) Then IO.File.Delete(pic_name)

                    img.Save(pic_name, System.Drawing.Imaging.ImageFormat.Png)
                    If IO.File.Exists(pic_name) Then
                        Process.Start("mspaint.exe", pic_name)
                    End If
                Catch ex As Exception
                    Dim ошибПринимающ As String
                    ошибПринимающ = Replace(ex.Message, " """, vbCr, , , vbTextCompare)
                    ошибПринимающ = Replace(ошибПринимающ, """ ", vbCr, , , vbTextCompare)
                    ошибПринимающ = Replace(ошибПринимающ, """,", vbCr, , , vbTextCompare)
                    ошибПринимающ = Replace(ошибПринимающ, ". ", "." & vbCr, , , vbTextCompare)
                    ФормА.В_Tablo("Ошибка открытия в редакторе Paint картинки из буфера обмена." & vbCr & ошибПринимающ, "")
                End Try
            Else
                ФормА.В_Tablo("В буфере обмена компьютера данных изображения нет." & vbCr & "Открыть картинку из буфера обмена в программе Paint невозможно.", "")
            End If
        Catch ex As Exception
            Dim ошибПринимающ As String
            ошибПринимающ = Replace(ex.Message, " """, vbCr, , , vbTextCompare)
            ошибПринимающ = Replace(ошибПринимающ, """ ", vbCr, , , vbTextCompare)
            ошибПринимающ = Replace(ошибПринимающ, """,", vbCr, , , vbTextCompare)
            ошибПринимающ = Replace(ошибПринимающ, ". ", "." & vbCr, , , vbTextCompare)
            ФормА.В_Tablo("Ошибка открытия в редакторе Paint картинки из буфера обмена (2)." & vbCr & ошибПринимающ, "")
        End Try

        ФормА.Освободить_память()
        Focuss.Focus()

    End Sub


    ''' <summary>
    ''' Accepts a drag over PB only when it carries bitmap data, and then only as a copy. Any other
    ''' data gets None.
    ''' </summary>
    Private Sub TargetControl_DragEnter(sender As Object, e As DragEventArgs) Handles PB.DragEnter
        If e.Data.GetDataPresent(DataFormats.Bitmap) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    Private Sub TargetControl_DragDrop(sender As Object, e As DragEventArgs) Handles PB.DragDrop
        Dim img As Image = CType(e.Data.GetData(DataFormats.Bitmap), Image)

    End Sub

    ''' <summary>
    ''' Toggles the horizontal-flip flag for clipboard images, swaps the icon, and redraws the
    ''' preview so the change shows immediately.
    ''' </summary>
    Private Sub Flip_БО_по_горизонт_кн_Click(sender As Object, e As EventArgs) Handles Flip_БО_по_горизонт_кн.Click

        Flip_БО_по_горизонт = Not Flip_БО_по_горизонт

        If Flip_БО_по_горизонт Then
            Flip_БО_по_горизонт_кн.Image = My.Resources.Flip_гориз_ДА
        Else
            Flip_БО_по_горизонт_кн.Image = My.Resources.Flip_гориз_НЕТ
        End If

        Focuss.Focus()
        Отобразить_картинку_из_БО()

    End Sub

    ''' <summary>
    ''' Hovering over any of these three buttons refreshes the preview, but only when the clipboard
    ''' holds an image. An empty clipboard therefore leaves existing previews untouched.
    ''' </summary>
    Private Sub Картинку_из_БО_кн_MouseEnter(sender As Object, e As EventArgs) Handles Картинку_из_БО_кн.MouseEnter, Открыть_исх_картинку_из_БО_в_Paintе_кн.MouseEnter, Flip_БО_по_горизонт_кн.MouseEnter

        'проверка наличия изображения в буфере обмена
        If My.Computer.Clipboard.ContainsImage Then Отобразить_картинку_из_БО()

    End Sub

    ''' <summary>
    ''' Fetches the clipboard image, flips it if requested, and shows its size in
    ''' Размер_карт_БО_lbl, for example "640 х 480". It puts separate clones into PB_предв_просм and
    ''' PB_48 as background images. Every failure or empty case clears and hides the label and
    ''' previews, and ФормА.Освободить_память is called on every exit.
    ''' </summary>
    Private Sub Отобразить_картинку_из_БО()

        Dim img As Image = Nothing

        Try
            If Clipboard.ContainsImage() Then    'наличие в буфере обмена изображения
                'Получение изображения
                img = Clipboard.GetImage()
                ' The flip is applied to the fetched image before it is measured and cloned. A
                ' horizontal flip leaves the width and height unchanged.
                If Flip_БО_по_горизонт = True Then img.RotateFlip(RotateFlipType.RotateNoneFlipX)
            Else
                Размер_карт_БО_lbl.Text = ""
                Размер_карт_БО_lbl.Hide()
                ' With an empty clipboard, the previews are cleared only while Рамка_захвата is
                ' hidden, so a capture preview it is showing survives.
                If Рамка_захвата.Visible = False Then
                    PB_предв_просм.BackgroundImage = Nothing
                    PB_предв_просм.Hide()
                    PB_48.BackgroundImage = Nothing
                    PB_48.Hide()
                End If

                ФормА.Освободить_память()
                Exit Sub
            End If

        Catch ex As Exception

            ' Unlike the empty-clipboard branch, an error clears the previews whether or not
            ' Рамка_захвата is visible.
            Dim ошибПринимающ As String
            ошибПринимающ = Replace(ex.Message, " """, vbCr, , , vbTextCompare)
            ошибПринимающ = Replace(ошибПринимающ, """ ", vbCr, , , vbTextCompare)
            ошибПринимающ = Replace(ошибПринимающ, """,", vbCr, , , vbTextCompare)
            ошибПринимающ = Replace(ошибПринимающ, ". ", "." & vbCr, , , vbTextCompare)
            ФормА.В_Tablo("Ошибка получения размеров изображения в буфере обмена." & vbCr & ошибПринимающ, "")
            Размер_карт_БО_lbl.Text = ""
            Размер_карт_БО_lbl.Hide()
            PB_предв_просм.BackgroundImage = Nothing
            PB_предв_просм.Hide()
            PB_48.BackgroundImage = Nothing
            PB_48.Hide()

            ФормА.Освободить_память()
            Exit Sub
            ' клипборд вероятно содержит изображение НЕВО3ЖНО получить, недостаточно памяти, изображение создано в формате, к-рый НЕ является форматом изображения
        End Try

        If img Is Nothing Then
            Размер_карт_БО_lbl.Text = ""
            Размер_карт_БО_lbl.Hide()
            PB_предв_просм.BackgroundImage = Nothing
            PB_предв_просм.Hide()
            PB_48.BackgroundImage = Nothing
            PB_48.Hide()

            ФормА.Освободить_память()
            Exit Sub

        End If

        Try
            Размер_карт_БО_lbl.Text = img.Width.ToString & " х " & img.Height.ToString
            Размер_карт_БО_lbl.Show()

            ' Each PictureBox gets its own clone, so disposing the fetched image at End Using does
            ' not take their backgrounds with it.
            Using img
                PB_предв_просм.BackgroundImage = CType(img.Clone, Bitmap)
                PB_48.BackgroundImage = CType(img.Clone, Bitmap)
            End Using

            PB_предв_просм.Show()
            PB_48.Show()

        Catch ex As Exception
            ' PB не может загружать изображение, достигнут лимит горизонтальных или вертикальных размеров

            Размер_карт_БО_lbl.Text = ""
            Размер_карт_БО_lbl.Hide()
            PB_предв_просм.BackgroundImage = Nothing
            PB_предв_просм.Hide()
            PB_48.BackgroundImage = Nothing
            PB_48.Hide()
        End Try

        ФормА.Освободить_память()

    End Sub

    Private Sub Картинку_из_БО_кн_MouseLeave(sender As Object, e As EventArgs) Handles Картинку_из_БО_кн.MouseLeave, Открыть_исх_картинку_из_БО_в_Paintе_кн.MouseLeave

    End Sub

    ''' <summary>
    ''' Hides rather than closes, which keeps the form's state and lets VisibleChanged re-dock it on
    ''' the next show.
    ''' </summary>
    Private Sub Закрыть_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_кн.Click
        Focuss.Focus()
        Hide()

    End Sub

    ''' <summary>
    ''' Resets a negative numeric value to 0 and warns, quoting Надпись_тб. Non-numeric text is
    ''' ignored. Setting Text raises this handler again, but by then the value is no longer
    ''' negative. Example: "-5" becomes "0".
    ''' </summary>
    Private Sub inn_нисп_TextChanged(sender As Object, e As EventArgs) Handles inn_нисп.TextChanged
        If IsNumeric(inn_нисп.Text) = True Then
            If CInt(inn_нисп.Text) < 0 Then
                inn_нисп.Text = 0
                ФормА.В_Tablo("Значение времени  Fade in  не может быть меньше 0." & vbCr & "Проверьте значение параметра  Fade in  в карточке ЗВ панели" & vbCr & Надпись_тб.Text, "")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Saves through Рамка_захвата, then moves focus away from the button and onto Рамка_захвата's
    ''' ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ control.
    ''' </summary>
    Private Sub Захватить_кн_Click(sender As Object, e As EventArgs) Handles Захватить_кн.Click
        Рамка_захвата.Сохранить_на_ЗВ_панель()
        Focuss.Focus()
        Рамка_захвата.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub

    ''' <summary>
    ''' Shows Рамка_захвата together with the capture button and both previews, refreshes its
    ''' picture, and activates it. Showing PB_предв_просм also triggers the visibility swap below.
    ''' </summary>
    Private Sub Захват_картинок_кн_Click(sender As Object, e As EventArgs) Handles Захват_картинок_кн.Click
        Рамка_захвата.Show()

        Захватить_кн.Show()
        PB_предв_просм.Show()
        PB_48.Show()

        Рамка_захвата.ОбновлениеКартинки()
        Focuss.Focus()
        Рамка_захвата.Activate()
        Рамка_захвата.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub

    ''' <summary>
    ''' Keeps two groups in opposite states: the preview and capture controls follow
    ''' PB_предв_просм.Visible, while the caption and link editing controls take the opposite value.
    ''' </summary>
    Private Sub PB_предв_просм_VisibleChanged(sender As Object, e As EventArgs) Handles PB_предв_просм.VisibleChanged
        Захватить_кн.Visible = PB_предв_просм.Visible
        Flip_РЗ_по_горизонт_кн.Visible = PB_предв_просм.Visible
        Поясн_к_PB_предв_просм_lbl.Visible = PB_предв_просм.Visible

        Очередь_lbl.SendToBack()
        PB_48.Visible = PB_предв_просм.Visible
        Прослушка_кн.Visible = PB_предв_просм.Visible
        Очередь_lbl.Visible = PB_предв_просм.Visible

        ' Successive BringToFront calls leave Очередь_lbl topmost, then Прослушка_кн, then PB_48.
        PB_48.BringToFront()
        Прослушка_кн.BringToFront()
        Очередь_lbl.BringToFront()

        Надпись_видим_часть_lbl.Visible = Not PB_предв_просм.Visible
        Надпись_НЕвидим_часть_lbl.Visible = Not PB_предв_просм.Visible
        ТХТ_поле_прив_lbl.Visible = Not PB_предв_просм.Visible
        RTB_привязки_тб.Visible = Not PB_предв_просм.Visible
        Надпись_тб.Visible = Not PB_предв_просм.Visible
        Дублир_текста_кн_тб.Visible = Not PB_предв_просм.Visible
        Отвязать_кн.Visible = Not PB_предв_просм.Visible

    End Sub

    ''' <summary>
    ''' Toggles the horizontal flip for Рамка_захвата, swaps the icon, and asks Рамка_захвата to
    ''' redraw so the flip appears at once.
    ''' </summary>
    Private Sub Flip_РЗ_по_горизонт_кн_Click(sender As Object, e As EventArgs) Handles Flip_РЗ_по_горизонт_кн.Click
        Flip_РЗ_по_горизонт = Not Flip_РЗ_по_горизонт

        If Flip_РЗ_по_горизонт Then
            Flip_РЗ_по_горизонт_кн.Image = My.Resources.Flip_гориз_ДА
        Else
            Flip_РЗ_по_горизонт_кн.Image = My.Resources.Flip_гориз_НЕТ
        End If

        Focuss.Focus()
        Рамка_захвата.ОбновлениеКартинки()

    End Sub

    ''' <summary>
    ''' Double-clicking either preview clears and hides PB_предв_просм. Its VisibleChanged handler
    ''' then hides PB_48 and brings the text-editing controls back.
    ''' </summary>
    Private Sub PB_предв_просм_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PB_предв_просм.MouseDoubleClick, PB_48.MouseDoubleClick
        PB_предв_просм.Image = Nothing
        PB_предв_просм.Hide()
        Захватить_кн.Hide()
        Размер_карт_БО_lbl.Hide()
        Focuss.Focus()

    End Sub

    ''' <summary>
    ''' Hovering over the capture or flip button refreshes Рамка_захвата's picture and activates it,
    ''' so its arrow-key control has focus.
    ''' </summary>
    Private Sub Захватить_кн_MouseEnter(sender As Object, e As EventArgs) Handles Захватить_кн.MouseEnter, Flip_РЗ_по_горизонт_кн.MouseEnter
        Рамка_захвата.ОбновлениеКартинки()
        Рамка_захвата.Activate()
        Рамка_захвата.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()

    End Sub

End Class
