' Shows a semi-transparent frame that the user moves and resizes over the screen; whatever lies
' under it is copied into preview images on Свва_юнита. Each move, resize, click or pointer entry
' refreshes that preview. Enter or the capture button saves the area as a PNG in the show's folder
' and assigns it to the active ЗВ_form. Position, size and the hide option persist in
' Рамка_захвата.ini next to the executable: they are read on Load and written on closing, on the
' hide button and whenever the form becomes invisible. Handlers keep returning focus to a text box
' placed below the form's height, while KeyPreview sends keys to Захват_KeyDown.
Option Compare Text

Public Class Рамка_захвата
    ''' <summary>
    ''' Passed as the compare argument of Replace, so "РЕЗЕРВ_" and the message fragments below
    ''' match regardless of case.
    ''' </summary>
    Private Const vbText As CompareMethod = CompareMethod.Text ' способ сравнения для Replace
    ''' <summary>
    ''' Win32 call used after wheel resizing to put the pointer back at the frame's centre in screen
    ''' coordinates.
    ''' </summary>
    Private Declare Function SetCursorPos Lib "user32.dll" (ByVal x As Integer, ByVal y As Integer) As Boolean
    ''' <summary>
    ''' BarX/BarY hold the left-button press point inside Рамка_PB. They are Object, so the
    ''' arithmetic in MouseMove is late-bound.
    ''' </summary>
    Public BarX As Object
    Public BarY As Object

    Private Sub Рамка_PB_MouseDown(sender As Object, e As MouseEventArgs) Handles Рамка_PB.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                BarX = e.X
                BarY = e.Y
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Рамка_PB moves with the form, so e.X is measured from the new position. Adding e.X - BarX
    ''' shifts the form by the pointer's offset from the anchor. Example: anchor 10, pointer at 15
    ''' gives Left += 5, and the pointer is back at 10 in client terms. Errors are swallowed.
    ''' </summary>
    Private Sub Рамка_PB_MouseMove(sender As Object, e As MouseEventArgs) Handles Рамка_PB.MouseMove
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                Me.Top = Me.Top + e.Y - BarY
                Me.Left = Me.Left + e.X - BarX
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Рамка_захвата_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form's KeyDown sees arrow keys and Enter before the focused text box does.
        Me.KeyPreview = True
        Размер_карт_lbl.Text = ""
        ' Wired here rather than with Handles; wheel turns over the picture resize the frame.
        AddHandler Рамка_PB.MouseWheel, AddressOf Рамка_захвата_MouseWheel
        Обновить_рамку_захвата()
    End Sub
    ''' <summary>
    ''' The text box sits 20 pixels below the form's height. Activating and focusing it lets keys
    ''' reach the form as soon as it appears.
    ''' </summary>
    Private Sub Рамка_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Top = Height + 20
        Activate()
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub

    Private Sub Рамка_FormClosing(sender As Object, e As EventArgs) Handles Me.FormClosing
        Сохр_рамку_захвата()
    End Sub
    ''' <summary>
    ''' Rewrites the whole ini as five key=value lines. The checkbox is written as True/False, which
    ''' the loader reads back with CBool. The loader matches by prefix, so line order does not
    ''' matter.
    ''' </summary>
    Private Sub Сохр_рамку_захвата()
        Dim varFile As Byte

        ' FreeFile gives the next unused file number, narrowed to Byte for the VB file functions.
        varFile = CByte(FreeFile())
        Try
            FileOpen(varFile, Application.StartupPath & "\Рамка_захвата.ini", OpenMode.Output)
            PrintLine(varFile, "Окно_Top=" & Top)
            PrintLine(varFile, "Окно_Left=" & Left)
            PrintLine(varFile, "Окно_Width=" & Width)
            PrintLine(varFile, "Окно_Height=" & Height)
            PrintLine(varFile, "Скрывать_рамку_захвата_V=" & Скрывать_рамку_захвата_V.Checked.ToString)
            FileClose(varFile)
        Catch
            FileClose(varFile)
            MsgBox("Ошибка сохранения настроек рамки захвата картинок.", , Me.ProductName)
        End Try
        FileClose(varFile)
    End Sub

    ''' <summary>
    ''' With no ini, it applies a 144x144 frame at Top 330, Left 84, unchecked, and returns.
    ''' Otherwise each line is matched by prefix and unknown lines are ignored. Assigning Width or
    ''' Height raises Resize, which refreshes the preview.
    ''' </summary>
    Private Sub Обновить_рамку_захвата()
        Dim strLine As String
        Dim strSplit() As String
        Dim varFile As Byte
        Dim straPС_info As String = Application.StartupPath & "\Рамка_захвата.ini"


        varFile = CByte(FreeFile())
        If System.IO.File.Exists(straPС_info) = False Then
            MessageBox.Show("Файла ini настроек рамки захвата картинок " & Chr(13) & straPС_info & Chr(13) & "не существует." & Chr(13) & "Рамка захвата картинок будет настроена по умолчанию.", Application.ProductName)
            Top = 330
            Left = 84
            Width = 144
            Height = 144
            Скрывать_рамку_захвата_V.Checked = False
            Exit Sub
        End If
        Try
            ' Closes the number in case it is still open from an earlier call before reopening it
            ' for input.
            FileClose(varFile)
            FileOpen(varFile, straPС_info, OpenMode.Input)
            Do While EOF(varFile) = False
                strLine = LineInput(varFile)
                ' strSplit(1) is the text after the first '='. "Окно_Top=" gives an empty string,
                ' which CInt rejects; the Catch then closes the file, keeps values already applied
                ' and skips the remaining lines.
                strSplit = strLine.Split("="c)
                If strLine.StartsWith("Окно_Top=") Then
                    Top = CInt(strSplit(1))
                ElseIf strLine.StartsWith("Окно_Left=") Then
                    Left = CInt(strSplit(1))
                ElseIf strLine.StartsWith("Окно_Width=") Then
                    Width = CInt(strSplit(1))
                ElseIf strLine.StartsWith("Окно_Height=") Then
                    Height = CInt(strSplit(1))
                ElseIf strLine.StartsWith("Скрывать_рамку_захвата_V=") Then
                    Скрывать_рамку_захвата_V.Checked = CBool(strSplit(1))
                End If
            Loop
            FileClose(varFile)
        Catch
            FileClose(varFile)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the screen pixels under the form's Bounds into a new bitmap and shows the same bitmap
    ''' in both preview boxes, mirrored when Flip_РЗ_по_горизонт is set. Any exception, such as a
    ''' zero-sized bitmap, is ignored.
    ''' </summary>
    Public Sub ОбновлениеКартинки()
        Try
            Dim viewBounds As Rectangle = Bounds
            Dim viewArea As Bitmap = New Bitmap(viewBounds.Width, viewBounds.Height, Imaging.PixelFormat.Format32bppRgb)
            Dim viewTarget As Graphics = Graphics.FromImage(viewArea)
            ' The frame is made nearly invisible during the copy so it barely tints the captured
            ' pixels.
            Opacity = 0.01
            viewTarget.CopyFromScreen(viewBounds.X,
                                         viewBounds.Y,
                                         0, 0,
                                         viewBounds.Size,
                                         CopyPixelOperation.SourceCopy)
            ' 0.4 is the frame's normal see-through level, also restored after the full capture.
            Opacity = 0.4
            If Свва_юнита.Flip_РЗ_по_горизонт Then viewArea.RotateFlip(RotateFlipType.RotateNoneFlipX)
            Свва_юнита.PB_предв_просм.BackgroundImage = viewArea
            Свва_юнита.PB_48.BackgroundImage = viewArea


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Рамка_PB fills the form with a 1-pixel margin; a 144x144 form gives a 142x142 box at (1,1).
    ''' </summary>
    Private Sub Рамка_захвата_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Top = Height + 20
        Рамка_PB.Left = 1
        Рамка_PB.Top = 1
        Рамка_PB.Width = Width - 2
        Рамка_PB.Height = Height - 2
        ОбновлениеКартинки()
    End Sub

    Private Sub Размер_рамки_плюс_кн_Click(sender As Object, e As EventArgs) Handles Размер_рамки_плюс_кн.Click
        Размер_рамки_плюс()
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub
    ''' <summary>
    ''' Grows 20 pixels and shifts 10 up and left, so the centre stays put. Example: Width 144, Left
    ''' 100 becomes Width 164, Left 90. Nothing happens below width 144.
    ''' </summary>
    Private Sub Размер_рамки_плюс()
        If Width >= 144 Then
            Width += 20
            Height += 20
            Top -= 10
            Left -= 10
        End If
    End Sub

    Private Sub Размер_рамки_минус_кн_Click(sender As Object, e As EventArgs) Handles Размер_рамки_минус_кн.Click
        Размер_рамки_минус()
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub
    ''' <summary>
    ''' Shrinks only while wider than 144, recentring by 10; 164 returns to 144, and 144 stays.
    ''' </summary>
    Private Sub Размер_рамки_минус()
        If Width > 144 Then
            Width -= 20
            Height -= 20
            Top += 10
            Left += 10
        End If
    End Sub

    Private Sub Размер_карт_lbl_Click(sender As Object, e As EventArgs) Handles Размер_карт_lbl.Click
        ОбновлениеКартинки()
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub
    Private Sub Скрывать_рамку_захвата_V_MouseClick(sender As Object, e As MouseEventArgs) Handles Скрывать_рамку_захвата_V.MouseClick
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub

    Private Sub Рамка_захвата_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        ОбновлениеКартинки()
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub
    ''' <summary>
    ''' Shows the preview box if it was hidden, so hovering always gives a visible, fresh preview.
    ''' </summary>
    Private Sub Рамка_PB_MouseEnter(sender As Object, e As EventArgs) Handles Рамка_PB.MouseEnter
        If Not Свва_юнита.PB_предв_просм.Visible Then Свва_юнита.PB_предв_просм.Show()
        ОбновлениеКартинки()
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub
    ''' <summary>
    ''' Only the exact Ctrl modifier gives 20-pixel steps; no modifier, or any other combination
    ''' such as Ctrl+Shift, gives 2-pixel steps recentred by 1. Turning down only shrinks while
    ''' Width exceeds 144; Height follows Width without its own check.
    ''' </summary>
    Private Sub Рамка_захвата_MouseWheel(sender As Object, e As MouseEventArgs)
        If Control.ModifierKeys <> Keys.Control Then
            If e.Delta > 0 Then 'крутнули вверх
                Width += 2
                Height += 2
                Top -= 1
                Left -= 1
            ElseIf Width > 144 Then 'крутнули вниз
                Width -= 2
                Height -= 2
                Top += 1
                Left += 1
            End If
        End If

        If Control.ModifierKeys = Keys.Control Then
            If e.Delta > 0 Then 'крутнули вверх
                Width += 20
                Height += 20
                Top -= 10
                Left -= 10
            ElseIf Width > 144 Then 'крутнули вниз
                Width -= 20
                Height -= 20
                Top += 10
                Left += 10
            End If
        End If
        ' Integer division picks the centre; Left 100, Width 145 puts x at 172.
        SetCursorPos(Left + Width \ 2, Top + Height \ 2)
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub
    ''' <summary>
    ''' Runs on both moves and resizes, refreshing the preview and the size label, e.g. "164 x 164".
    ''' </summary>
    Private Sub Рамка_захвата_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged, Me.SizeChanged
        ОбновлениеКартинки()
        Размер_карт_lbl.Text = Width.ToString & " x " & Height.ToString
    End Sub

    ''' <summary>
    ''' Arrows nudge by one pixel; each nudge raises LocationChanged and so refreshes the preview.
    ''' Enter captures.
    ''' </summary>
    Private Sub Захват_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Left Then Left -= 1
        If e.KeyCode = Keys.Right Then Left += 1
        If e.KeyCode = Keys.Up Then Top -= 1
        If e.KeyCode = Keys.Down Then Top += 1
        If e.KeyCode = Keys.Enter Then Сохранить_на_ЗВ_панель()
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
    End Sub
    Private Sub Захватить_кн_Click(sender As Object, e As EventArgs) Handles Захватить_кн.Click
        Сохранить_на_ЗВ_панель()

        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()


    End Sub
    ''' <summary>
    ''' Does nothing unless Свва_юнита.Редактируемая_ЗВ_form is set. Otherwise it saves the
    ''' full-resolution capture, shrinks it or places it in the show's мКАРТ folder, and assigns the
    ''' final file to ФормА.Активная_ЗВ_form through its ППкарт, its PB and Отразить_Свва_юнита.
    ''' </summary>
    Public Sub Сохранить_на_ЗВ_панель()
        Dim _Изначальный_фПут_Захв_Карт As String
        Dim Точный_Размер_Рамки As Rectangle
        Dim Захваченная_Картинка As Bitmap
        Dim Не_уменьш_g As Graphics
        Dim Спектакль As String = ФормА.Спектакль_lbl.Text
        Dim date_Захв_Картинки As String
        Dim сек_Захв_Картинки As String
        Dim _Фпут_КАРТП_спектакля As String
        Dim ФПутПапка_захв_картинки As String
        Dim ппПП As String


        ' Replace removes every "РЕЗЕРВ_" in the name, in any case, not only the leading one; the
        ' trimmed result names the show's folder.
        If Спектакль.StartsWith("РЕЗЕРВ_") Then
            Спектакль = Replace(Спектакль, "РЕЗЕРВ_", "", 1, -1, vbText)
        End If


        Спектакль = Trim(Спектакль)
        ' Builds <storage folder>\<show>\мКАРТ спектакля\. Collapsing "\\" covers a storage path
        ' typed with a trailing slash.
        _Фпут_КАРТП_спектакля = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Спектакль & "\мКАРТ спектакля\"
        _Фпут_КАРТП_спектакля = Replace(_Фпут_КАРТП_спектакля, "\\", "\") 'Вдруг случайно ТБ_пп_карт_спектакля окончился бы слешем
        ' Minute and millisecond, zero-padded, form the file name; minute 7, millisecond 45 gives
        ' "07045". The same name can recur, and an existing file is then deleted before saving.
        date_Захв_Картинки = Now.Minute.ToString("D2") & Now.Millisecond.ToString("D3")
        сек_Захв_Картинки = date_Захв_Картинки
        _Изначальный_фПут_Захв_Карт = _Фпут_КАРТП_спектакля & сек_Захв_Картинки & ".png"
        If Свва_юнита.Редактируемая_ЗВ_form Is Nothing = False Then
            ' Fully transparent here, unlike the 0.01 preview copy, so the saved image contains no
            ' trace of the frame.
            Opacity = 0
            Точный_Размер_Рамки = Bounds
            Захваченная_Картинка = New Bitmap(Точный_Размер_Рамки.Width, Точный_Размер_Рамки.Height, Imaging.PixelFormat.Format32bppRgb)
            Не_уменьш_g = Graphics.FromImage(Захваченная_Картинка)
            Не_уменьш_g.CopyFromScreen(Точный_Размер_Рамки.X, Точный_Размер_Рамки.Y, 0, 0, Точный_Размер_Рамки.Size, CopyPixelOperation.SourceCopy)
            Opacity = 0.4

            Try
                If System.IO.File.Exists(_Изначальный_фПут_Захв_Карт) Then
                    System.IO.File.Delete(_Изначальный_фПут_Захв_Карт)
                End If

                If Свва_юнита.Flip_РЗ_по_горизонт Then Захваченная_Картинка.RotateFlip(RotateFlipType.RotateNoneFlipX)

                Захваченная_Картинка.Save(_Изначальный_фПут_Захв_Карт)

            Catch r As Exception
                MsgBox("Захватываемую картинку " & Chr(13) & _Изначальный_фПут_Захв_Карт & Chr(13) & "Сохранить не удалось." & Chr(13) & r.Message)
            End Try
            Захваченная_Картинка.Dispose()
            Не_уменьш_g.Dispose()

            ФормА.BringToFront()
            BringToFront()
            ' The saved file is read through a stream and copied into a new Bitmap before the
            ' stream closes, so the dimensions can be checked without keeping the image tied to
            ' the file.
            Try

                Dim original As Image
                Dim capture As Image

                Using fs As New System.IO.FileStream(_Изначальный_фПут_Захв_Карт, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    original = Image.FromStream(fs)
                    capture = New Bitmap(original)
                    original.Dispose()
                End Using

                ' Either side over 144 sends the file through Уменьшить_картинку. The check copy
                ' is disposed first, and Уменьш_image is then written back over the same path.
                If capture.Width > 144 Or capture.Height > 144 Then


                    capture.Dispose()
                    CType(ФормА.Активная_ЗВ_form, ЗВ_form).Уменьшить_картинку(_Изначальный_фПут_Захв_Карт)
                    'png даёт возможность сохранить и прозрачность
                    If System.IO.File.Exists(_Изначальный_фПут_Захв_Карт) Then
                        ' These background images are cleared and Освободить_память is called
                        ' before the file at this path is overwritten. On failure the message is
                        ' broken into lines at quotes and sentence ends for В_Tablo, and the
                        ' unshrunk file stays in use.
                        Try
                            If CType(ФормА.Активная_ЗВ_form, ЗВ_form).PB.BackgroundImage Is Nothing = False Then CType(ФормА.Активная_ЗВ_form, ЗВ_form).PB.BackgroundImage = Nothing
                            If ФормА.PB.BackgroundImage Is Nothing = False Then ФормА.PB.BackgroundImage = Nothing
                            If Свва_юнита.PB.BackgroundImage Is Nothing = False Then Свва_юнита.PB.BackgroundImage = Nothing
                            If Выбор_карт.PB_новая_картинка.BackgroundImage Is Nothing = False Then Выбор_карт.PB_новая_картинка.BackgroundImage = Nothing
                            If Выбор_карт.PB_существ_картинка.BackgroundImage Is Nothing = False Then Выбор_карт.PB_существ_картинка.BackgroundImage = Nothing
                            ФормА.Освободить_память()
                            CType(ФормА.Активная_ЗВ_form, ЗВ_form).Уменьш_image.Save(_Изначальный_фПут_Захв_Карт, Drawing.Imaging.ImageFormat.Png)
                            CType(ФормА.Активная_ЗВ_form, ЗВ_form).ППкарт = _Изначальный_фПут_Захв_Карт
                            Exit Try


                        Catch c As Exception
                            ппПП = Replace(c.Message, " """, vbCr, 1, -1, vbText)
                            ппПП = Replace(ппПП, """ ", vbCr, 1, -1, vbText)
                            ппПП = Replace(ппПП, """,", vbCr, 1, -1, vbText)
                            ппПП = Replace(ппПП, ". ", "." & vbCr, 1, -1, vbText)
                            ФормА.В_Tablo("Уменьшенную картинку сохранить и назначить НЕ удалось." & vbCr &
                                          "Останется назначена неуменьшенная картинка." & vbCr &
                                          "Т.е. такая, какая она уже была в папке  мКАРТ спектакля." & vbCr &
                                            ппПП, "")
                        End Try
                    Else
                        ' If the file has vanished, the shrunk image is simply written to the
                        ' path.
                        CType(ФормА.Активная_ЗВ_form, ЗВ_form).Уменьш_image.Save(_Изначальный_фПут_Захв_Карт, Drawing.Imaging.ImageFormat.Png)
                    End If

                    ФПутПапка_захв_картинки = _Изначальный_фПут_Захв_Карт

                Else
                    'кАРТИНКА МАЛЕНЬКОГО формата
                    Try
                        'Если файл ещё не скопирован в папку маленьких картинок, то скопировать
                        Dim _Изначальный_фПут_Захв_Карт_в_мКАРТ As String = _Фпут_КАРТП_спектакля & IO.Path.GetFileName(_Изначальный_фПут_Захв_Карт)
                        Свва_юнита.ПП_карт_тб.Text = _Изначальный_фПут_Захв_Карт
                        ' The capture was saved into this same folder, so both paths name one
                        ' file. The ElseIf compares the directory plus a backslash with the folder
                        ' path; under Option Compare Text this = ignores case.
                        If Not IO.File.Exists(_Изначальный_фПут_Захв_Карт_в_мКАРТ) Then
                            System.IO.File.Copy(_Изначальный_фПут_Захв_Карт, _Изначальный_фПут_Захв_Карт_в_мКАРТ)
                            Свва_юнита.ПП_карт_тб.Text = _Изначальный_фПут_Захв_Карт
                            ФПутПапка_захв_картинки = _Изначальный_фПут_Захв_Карт_в_мКАРТ
                        ElseIf IO.Path.GetDirectoryName(_Изначальный_фПут_Захв_Карт) & "\" = _Фпут_КАРТП_спектакля Then
                            Свва_юнита.ПП_карт_тб.Text = _Изначальный_фПут_Захв_Карт
                            ФПутПапка_захв_картинки = _Изначальный_фПут_Захв_Карт
                        Else
                            'Захвачена новая картинка, которая не назначена ЗВ, но, как выясняется, такое название уже существует
                            ФормА.Освободить_память()
                            ' The dialog's answer is compared as text, case-insensitively.
                            ' "Заменить_картинку" overwrites; "Не_менять_картинку" restores focus
                            ' to ФормА.Focuss and leaves without assigning anything.
                            Dim ВыборДействияДляФайлаКаринки As String = CType(ФормА.Активная_ЗВ_form, ЗВ_form).Показать_форму_Выбора_действий_при_сущ_карт(_Изначальный_фПут_Захв_Карт, _Изначальный_фПут_Захв_Карт_в_мКАРТ, date_Захв_Картинки)
                            ФормА.Освободить_память()
                            If ВыборДействияДляФайлаКаринки = "Заменить_картинку" Then
                                System.IO.File.Copy(_Изначальный_фПут_Захв_Карт, _Изначальный_фПут_Захв_Карт_в_мКАРТ, True)
                                Свва_юнита.ПП_карт_тб.Text = _Изначальный_фПут_Захв_Карт
                                ФПутПапка_захв_картинки = _Изначальный_фПут_Захв_Карт_в_мКАРТ

                            ElseIf ВыборДействияДляФайлаКаринки = "Добавить_к_картинке_индекс" Then
                                ' Adds "-" plus a fresh minute and millisecond before the
                                ' extension, e.g. "07045-08123.png".
                                Dim фПут_индекс As String = _Фпут_КАРТП_спектакля & IO.Path.GetFileNameWithoutExtension(_Изначальный_фПут_Захв_Карт) _
                                & "-" & Now.Minute.ToString("D2") & Now.Millisecond.ToString("D3") & IO.Path.GetExtension(_Изначальный_фПут_Захв_Карт)

                                System.IO.File.Copy(_Изначальный_фПут_Захв_Карт, фПут_индекс)
                                Свва_юнита.ПП_карт_тб.Text = фПут_индекс
                                ФПутПапка_захв_картинки = фПут_индекс
                            ElseIf ВыборДействияДляФайлаКаринки = "Не_менять_картинку" Then
                                ФормА.Focuss.Focus()
                                Exit Sub
                            End If
                        End If
                    Catch c As Exception
                        ппПП = Replace(c.Message, " """, vbCr, 1, -1, vbText)
                        ппПП = Replace(ппПП, """ ", vbCr, 1, -1, vbText)
                        ппПП = Replace(ппПП, """,", vbCr, 1, -1, vbText)
                        ппПП = Replace(ппПП, ". ", "." & vbCr, 1, -1, vbText)
                        ФормА.В_Tablo("Ошибка копирования картинки в папку маленьких картинок." & vbCr & ппПП, "Lemon")
                    End Try
                End If

                ' Each picture box gets its own Bitmap copy. The Using block disposes the image
                ' read from the file once both copies exist.
                Using ТекущаяКартинка As Drawing.Image = Drawing.Image.FromFile(ФПутПапка_захв_картинки)
                    CType(ФормА.Активная_ЗВ_form, ЗВ_form).PB.BackgroundImage = New Bitmap(ТекущаяКартинка)
                    Свва_юнита.PB.BackgroundImage = New Bitmap(ТекущаяКартинка)
                End Using
                ' ППкарт must hold the final path before Отразить_Свва_юнита runs.
                CType(ФормА.Активная_ЗВ_form, ЗВ_form).ППкарт = ФПутПапка_захв_картинки
                CType(ФормА.Активная_ЗВ_form, ЗВ_form).Отразить_Свва_юнита()
            Catch a As Exception
                ппПП = Replace(a.Message, " """, vbCr, 1, -1, vbText)
                ппПП = Replace(ппПП, """ ", vbCr, 1, -1, vbText)
                ппПП = Replace(ппПП, """,", vbCr, 1, -1, vbText)
                ппПП = Replace(ппПП, ". ", "." & vbCr, 1, -1, vbText)
                ФормА.В_Подсказки("Ошибка назначения ЗВ панели картинки захваченного файла" & vbCr & _Изначальный_фПут_Захв_Карт & vbCr & "ЗВ панели" & vbCr & CType(ФормА.Активная_ЗВ_form, ЗВ_form).Надпись & vbCr & ппПП, "Lemon")
                ' Any failure is reported with the panel's Надпись and leaves the method early.
                ' The size label is then not cleared and the frame not hidden.
                Exit Sub
            End Try


            Свва_юнита.Размер_карт_БО_lbl.Text = ""
            ' Hide raises VisibleChanged, which saves the ini.
            If Скрывать_рамку_захвата_V.Checked Then Hide()
        End If 'Свва_юнита.Редактируемая_ЗВ_form Is Nothing = False
    End Sub
    ''' <summary>
    ''' Saves explicitly, then hides; the hide saves once more through VisibleChanged.
    ''' </summary>
    Public Sub СкрытьРамку_кн_кл(sender As Object, e As EventArgs) Handles СкрытьРамку_кн.Click
        Сохр_рамку_захвата()
        ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
        СкрытьРамку()

    End Sub
    Public Sub СкрытьРамку()
        Hide()
    End Sub

    ''' <summary>
    ''' Hiding from anywhere, including СкрытьРамку and the checkbox option after capture, writes
    ''' the ini. Showing the form refocuses the text box so the arrow keys work.
    ''' </summary>
    Private Sub Рамка_захвата_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Focus()
        Else
            Сохр_рамку_захвата()
        End If
    End Sub
End Class
