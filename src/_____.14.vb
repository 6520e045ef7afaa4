' Option Compare Text makes every string "=" and Select Case in this file case-insensitive,
' including the sound-path matches below. The code selects sound panels on PANELL with a
' rubber-band rectangle and drags the selected group with grid snapping, magnetic edges and
' panel-edge clamps. It also keeps the device-list buttons pinned to their table and the tip
' inside PANELL. It opens a panel's sound file in an external editor: it works on a temporary
' copy, releases every player holding the original, and copies the edited file back after a modal
' dialog. It then reloads those players and redraws their waveforms.
Option Compare Text

Imports System.IO
Imports System.Threading
Imports NAudio.Wave

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form

    'переменные прямоугольного выделения нескольких форм на ЗВ панели путём
    'нажатия и протягивания мышью от пустого места панели на нём до другого,
    'выделяя таким прямоугольником группу форм

    'переменные перетаскивания группы выделенных форм на ЗВ панели

    Private Sub PANELL_MouseDown(sender As Object, e As MouseEventArgs) Handles PANELL.MouseDown
        ' Every mouse handler here returns at once while Ред_можно is False, so selecting and
        ' dragging work only in edit mode.
        If Not Ред_можно Then Exit Sub
        If e.Button = MouseButtons.Left Then
            isSelecting = True
            selectionStartPoint = e.Location
            selectionRect = New Rectangle(e.Location, Size.Empty)
            ' Starting a new rectangle drops the previous group, so a click on an empty spot of
            ' PANELL also deselects everything.
            selectedForms.Clear()
            PANELL.Invalidate()
        End If
    End Sub

    Private Sub PANELL_MouseMove(sender As Object, e As MouseEventArgs) Handles PANELL.MouseMove

        If Not Ред_можно Then Exit Sub
        If isSelecting Then
            ' The rectangle is normalised so that it can be dragged in any direction; start
            ' (50,80) and cursor (20,100) give X=20, Y=80, Width=30, Height=20.
            Dim x As Integer = Math.Min(selectionStartPoint.X, e.X)
            Dim y As Integer = Math.Min(selectionStartPoint.Y, e.Y)
            Dim width As Integer = Math.Abs(selectionStartPoint.X - e.X)
            Dim height As Integer = Math.Abs(selectionStartPoint.Y - e.Y)
            selectionRect = New Rectangle(x, y, width, height)
            PANELL.Invalidate()
        End If
    End Sub


    Private Sub PANELL_MouseUp(sender As Object, e As MouseEventArgs) Handles PANELL.MouseUp

        If Not Ред_можно Then Exit Sub
        If isSelecting Then
            isSelecting = False
            selectedForms.Clear()
            ' Any overlap with the rectangle is enough to select a panel, and it need not lie
            ' fully inside. Only child forms whose type name is ЗВ_form are taken, so other forms
            ' on PANELL are never selected.
            For Each ctrl As Control In PANELL.Controls
                If TypeOf ctrl Is Form Then
                    Dim frm As Form = CType(ctrl, Form)
                    If selectionRect.IntersectsWith(frm.Bounds) AndAlso frm.GetType.Name = "ЗВ_form" Then

                        selectedForms.Add(frm)
                    End If
                End If
            Next
            ' isSelecting is already False here, so this repaint erases the green frame that
            ' PANELL_Paint drew.
            PANELL.Invalidate()
        End If

    End Sub

    ' Рамка выделения рисуется, пока мышь протягивается по PANELL
    Private Sub PANELL_Paint(sender As Object, e As PaintEventArgs) Handles PANELL.Paint
        If isSelecting Then e.Graphics.DrawRectangle(Pens.LimeGreen, selectionRect)
    End Sub


    Private Sub ФормА_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown

        If Not Ред_можно Then Exit Sub
        ' A group drag needs at least two selected panels; with one or none the selection is
        ' emptied and nothing moves.
        If selectedForms.Count <= 1 Then
            selectedForms.Clear()
            Exit Sub
        End If

        If e.Button = MouseButtons.Left Then
            If IsNothing(sender.parent) Then Exit Sub
            ' The clicked panel is taken as the sender's grandparent, so the sender must sit two
            ' levels inside an ЗВ_form. A sender with no parent ends the handler.
            Dim frm As Form = sender.parent.parent
            If selectedForms.Contains(frm) Then
                ' Вместо выхода сейчас начинаем перетаскивание для каждой выделенной формы
                isDragging = True
                ' The start point is read from Cursor.Position in PANELL client coordinates,
                ' whichever control raised the event, so it matches the coordinates used in
                ' ФормА_MouseMove.
                dragStartPoint = PANELL.PointToClient(Cursor.Position)
                dragStartPositions.Clear()
                For Each selForm In selectedForms
                    ' Each panel's starting location is stored so that every move is computed from
                    ' its origin plus the total offset, not added step by step; grid rounding
                    ' therefore never accumulates.
                    dragStartPositions(selForm) = selForm.Location
                Next
            Else
                ' Если форма не выделена, очищаем выделение, выделяем форму и начинаем перетаскивание
                selectedForms.Clear()
                selectedForms.Add(frm)
                PANELL.Invalidate() ' перерисовываем PANELL
                isDragging = True
                dragStartPoint = PANELL.PointToClient(Cursor.Position)
                dragStartPositions.Clear()
                For Each selForm In selectedForms
                    dragStartPositions(selForm) = selForm.Location
                Next
            End If
        End If
    End Sub


    Private Sub ФормА_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If Not Ред_можно Then Exit Sub
        If isDragging Then
            Dim dragCur As Point = PANELL.PointToClient(Cursor.Position)
            Dim dx As Integer = dragCur.X - dragStartPoint.X
            Dim dy As Integer = dragCur.Y - dragStartPoint.Y
            ' Moves smaller than 4 px on both axes from the start point are ignored, so a plain
            ' click does not shift the group.
            If Math.Abs(e.X - dragStartPoint.X) < 4 And Math.Abs(e.Y - dragStartPoint.Y) < 4 Then Exit Sub

            Const MagnetThreshold As Integer = 6

            Dim stepY As Integer = 8 ' Шаг перемещения по оси Y
            Dim stepX As Integer = 8 ' Шаг перемещения по оси X
            ' Every entry in selectedForms is cast to ЗВ_form here, and the cast fails for any
            ' other form type.
            For Each frm As ЗВ_form In selectedForms
                Dim initPos = dragStartPositions(frm)
                Dim newLocation As Point = New Point(initPos.X + dx, initPos.Y + dy)
                ' Positions snap to an 8-px grid with Math.Round's banker's rounding. Origin
                ' (100,50) moved by (13,-3) gives (113,47), which becomes (112,48). A value of
                ' exactly 20 gives 2.5, which rounds to 2, so the result is 16.
                newLocation.X = Math.Round(newLocation.X / stepX) * stepX
                newLocation.Y = Math.Round(newLocation.Y / stepY) * stepY

                ' Magnet step: only a panel on the same row (equal Top) counts, and both panels
                ' must have an empty Поле_прив. If the other panel's right edge lies within 6 px
                ' of the new X, the panel butts against it. For example, Left 203 and Width 120
                ' give a right edge of 323, so X=328 becomes 323, off the grid. The first match
                ' wins through GoTo 1.
                For Each frm1 In PANELL.Controls.OfType(Of ЗВ_form)()
                    If frm1.Top = newLocation.Y AndAlso (frm.Поле_прив = "" And frm1.Поле_прив = "") Then
                        If frm1.Left + frm1.Width < newLocation.X + MagnetThreshold And frm1.Left + frm1.Width > newLocation.X - MagnetThreshold Then
                            newLocation.X = frm1.Left + frm1.Width
                            GoTo 1
                        ElseIf newLocation.X + frm1.Width < frm1.Left + MagnetThreshold And newLocation.X + frm1.Width > frm1.Left - MagnetThreshold Then
                            ' This places the panel one width of frm1 to the left of frm1.
                            newLocation.X = frm1.Left - frm1.Width
                            GoTo 1
                        End If
                    End If
                Next
1:

                ' Only one bound is corrected per move because of the ElseIf chain, with the left
                ' edge checked first. Touching the top or bottom also ends the drag, but the
                ' remaining panels in this pass still move.
                If newLocation.X < 0 Then
                    newLocation.X = 0
                ElseIf newLocation.Y < 0 Then
                    newLocation.Y = 0
                    isDragging = False
                ElseIf newLocation.X + frm.Width > frm.Parent.Width - 2 Then
                    newLocation.X = frm.Parent.Width - frm.Width - 2
                ElseIf newLocation.Y + frm.Height > frm.Parent.Height Then
                    newLocation.Y = frm.Parent.Height - frm.Height - 2
                    isDragging = False
                End If
                frm.Location = newLocation
            Next
        End If
    End Sub


    Private Sub ФормА_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If Not Ред_можно Then Exit Sub

        If isDragging Then
            isDragging = False
        End If

        ' On release, a visible Tablo is raised above the panels that may have been dragged over
        ' it.
        If Tablo.Visible Then Tablo.BringToFront()
    End Sub

    ''' <summary>
    ''' The refresh and close buttons follow the device table at fixed offsets (+334 and +635 px, 2
    ''' px below its top). They are raised after the table so they stay on top of it.
    ''' </summary>
    Private Sub ЗВ_устрва_табл_LocationChanged(sender As Object, e As EventArgs) Handles ЗВ_устрва_табл.LocationChanged
        Обновить_список_ЗВ_устрв_кн.Top = ЗВ_устрва_табл.Top + 2
        Обновить_список_ЗВ_устрв_кн.Left = ЗВ_устрва_табл.Left + 334
        Закрытть_список_ЗВ_устрв_кн.Top = ЗВ_устрва_табл.Top + 2
        Закрытть_список_ЗВ_устрв_кн.Left = ЗВ_устрва_табл.Left + 635
        ЗВ_устрва_табл.BringToFront()
        Обновить_список_ЗВ_устрв_кн.BringToFront()
        Закрытть_список_ЗВ_устрв_кн.BringToFront()
    End Sub

    ''' <summary>
    ''' The table and both of its buttons are hidden together, and focus goes back to Focuss.
    ''' </summary>
    Private Sub Закрытть_список_ЗВ_устрв_кн_Click(sender As Object, e As EventArgs) Handles Закрытть_список_ЗВ_устрв_кн.Click
        ЗВ_устрва_табл.Hide()
        Обновить_список_ЗВ_устрв_кн.Visible = False
        Закрытть_список_ЗВ_устрв_кн.Visible = False
        Focuss.Focus()
    End Sub

    Private Sub Обновить_список_ЗВ_устрв_кн_Click(sender As Object, e As EventArgs) Handles Обновить_список_ЗВ_устрв_кн.Click
        Получить_список_ЗВ_устрв()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' The tip is kept vertically inside PANELL, with its top between 0 and PANELL.Height minus its
    ''' own height.
    ''' </summary>
    Private Sub Подск_LocationChanged(sender As Object, e As EventArgs) Handles Подск.LocationChanged
        If Подск.Top < 0 Then Подск.Top = 0
        If Подск.Top + Подск.Height > PANELL.Height Then Подск.Top = PANELL.Height - Подск.Height
    End Sub

    Private Sub Открыть_в_аудио_ред_кн_Click(sender As Object, e As EventArgs) Handles Открыть_в_аудио_ред_1_кн.Click, Открыть_в_аудио_ред_2_кн.Click

        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()
        НИС_pnl.Hide()

        ' The clipboard is emptied now because it later receives the temporary folder path.
        Clipboard.Clear()

        If Активная_ЗВ_form Is Nothing Then
            В_Tablo("Ни одна звуковая панель не выделена." + vbCr +
                    "Для открытия ЗВ файла в стороннем аудио редакторе" + vbCr +
                    "выделите нужную ЗВ панель и повторите попытку.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If

        Dim Путь_к_Аудио_РЕД As String = ""
        ' The clicked button's name picks which editor path from the settings form (first or
        ' second) is used.
        Select Case sender.name

            Case Открыть_в_аудио_ред_1_кн.Name
                Путь_к_Аудио_РЕД = Настр.ПП_ехе_аудио_ред_1_тб.Text
            Case Открыть_в_аудио_ред_2_кн.Name
                Путь_к_Аудио_РЕД = Настр.ПП_ехе_аудио_ред_2_тб.Text

        End Select

        Путь_к_Аудио_РЕД = Trim(Путь_к_Аудио_РЕД)

        If Путь_к_Аудио_РЕД = "" Then
            В_Tablo("Путь к файлу exe запуска стороннего аудио редактора пуст." + vbCr +
                    "Звуковой файл спектакля открыть для редактирования невозможно.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If

        ' File.Exists also returns False for a folder or an unreadable path, so those cases get
        ' the same message.
        If System.IO.File.Exists(Путь_к_Аудио_РЕД) = False Then
            В_Tablo("Файл exe запуска стороннего аудио редактора" + vbCr +
                    Путь_к_Аудио_РЕД + vbCr +
                    "НЕ найден." + vbCr +
                    "Звуковой файл спектакля открыть для редактирования невозможно.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If

        ' The fifth "•"-separated field of the panel's Tag holds the sound path. A Tag with fewer
        ' than five fields throws here, and this handler does not catch it.
        Dim Пут_Звук_фал_своств_панели As String = Split(Активная_ЗВ_form.Tag, "•")(4)

        If System.IO.File.Exists(Пут_Звук_фал_своств_панели) = False Then
            В_Tablo("Файл звуковой панели, выбранный для редактирования," + vbCr +
                    Пут_Звук_фал_своств_панели + vbCr +
                    "НЕ найден." + vbCr +
                    "Звуковой файл спектакля открыть для редактирования невозможно." + vbCr +
                    "Файл может оказаться ненайденным по причине" + vbCr +
                    "изменения его расширения при редактировании в стороннем редакторе.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If


        Dim Имя_только_Звук_фал_своств_панели As String = Path.GetFileNameWithoutExtension(Пут_Звук_фал_своств_панели)
        Dim Расш_звук_фала As String = Path.GetExtension(Пут_Звук_фал_своств_панели)

        ' Инициализируем Врем_папка
        Врем_папка = ""
        ' The temporary folder is the path with its last two parts dropped, meaning the parent of
        ' the file's folder. For example, "C:\Shows\Sounds\a.wav" splits into 4 parts, the loop
        ' keeps parts 0 to 1, and the result is "C:\Shows\". For "C:\a.wav" the loop never runs
        ' and the result is just "\".
        For i As Integer = 0 To UBound(Split(Пут_Звук_фал_своств_панели, "\")) - 2
            If Врем_папка = "" Then
                Врем_папка = Split(Пут_Звук_фал_своств_панели, "\")(i)
            Else
                Врем_папка = Врем_папка + "\" + Split(Пут_Звук_фал_своств_панели, "\")(i)
            End If
        Next
        Врем_папка += "\"

        ' The temporary copy keeps the original name and extension, one folder level above the
        ' original.
        Dim Путь_к_Врем_Звук_фалу As String = Врем_папка +
                                        Имя_только_Звук_фал_своств_панели +
                                        Расш_звук_фала

        'здесь не FileSystem.CurrentDirectory
        If System.IO.File.Exists(Пут_Звук_фал_своств_панели) Then
            Try
                ' The copy overwrites any earlier file of the same name in the temporary folder.
                System.IO.File.Copy(Пут_Звук_фал_своств_панели,
                                    Путь_к_Врем_Звук_фалу, True)
            Catch ex As Exception
                ' The error text is split into lines at quote boundaries and at sentence ends. For
                ' example, 'Could not find file "C:\x.wav".' becomes 'Could not find file', then a
                ' line break, then 'C:\x.wav".'.
                Dim MsgT As String = Replace(ex.Message, " """, vbCr)
                MsgT = Replace(MsgT, """ ", vbCr)
                MsgT = Replace(MsgT, """,", vbCr)
                MsgT = Replace(MsgT, ". ", "." & vbCr)

                В_Tablo("Ошибка возврата и назначения звуковой панели" & vbCr &
                        "отредактированного в стороннем редакторе звука" & vbCr &
                        Пут_Звук_фал_своств_панели & vbCr &
                        "(ошибка копирования врем файла в исходную папку.)" & vbCr & vbCr &
                        MsgT, "Lemon")
                Focuss.Focus()
                Exit Sub
            End Try
        Else
            В_Tablo("Сохранить отредактированный в стороннем аудио редакторе звуковой файл" & vbCr &
                    Пут_Звук_фал_своств_панели & vbCr & "не удалось, т.к. этот файл не существует.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If

        ' The path is quoted so that folders containing spaces reach the editor as one argument.
        ' The editor is another program, so under Mono the "\" of the path becomes "/" for it
        ' (MONO_IOMAP serves only this program's own file access); on Windows nothing changes.
        Dim startInfo As New ProcessStartInfo With {
            .FileName = Путь_к_Аудио_РЕД,
            .Arguments = $"""{Путь_к_Врем_Звук_фалу.Replace("\"c, IO.Path.DirectorySeparatorChar)}""",
            .UseShellExecute = True,
            .WorkingDirectory = IO.Path.GetDirectoryName(Пут_Звук_фал_своств_панели)
        }


        ' Every player holding the original file must release it, so the edited copy can later
        ' overwrite it. This covers panels placed directly on PANELL and panels nested inside each
        ' TXT_form's own PANELL.
        If System.IO.File.Exists(Пут_Звук_фал_своств_панели) Then

            For Each frm As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                If frm IsNot Nothing Then
                    ' Option Compare Text makes this path match case-insensitive.
                    If frm.ППзвук = Пут_Звук_фал_своств_панели Then
                        frm.Быстрый_плавный_СТОП()
                        frm.Сост_плеера_тмр.Stop()
                        frm.inn_tmr_stop()
                        frm.out_tmr_stop()
                        frm.Zakr_LL.Height = PB.Height
                        frm.Zakr_RR.Height = PB.Height
                        If frm.NApl.audioFile_Reader IsNot Nothing Then
                            frm.NApl.audioFile_Reader.Dispose()
                            frm.NApl.audioFile_Reader = Nothing
                        End If
                    End If
                End If
            Next

            For Each TXTT_fr As TXT_form In PANELL.Controls.OfType(Of TXT_form)()
                For Each frm As ЗВ_form In TXTT_fr.PANELL.Controls.OfType(Of ЗВ_form)()
                    If frm IsNot Nothing Then
                        If frm.ППзвук = Пут_Звук_фал_своств_панели Then
                            frm.Быстрый_плавный_СТОП()
                            frm.Сост_плеера_тмр.Stop()
                            frm.inn_tmr_stop()
                            frm.out_tmr_stop()
                            frm.Zakr_LL.Height = PB.Height
                            frm.Zakr_RR.Height = PB.Height
                            If frm.NApl.audioFile_Reader IsNot Nothing Then
                                frm.NApl.audioFile_Reader.Dispose()
                                frm.NApl.audioFile_Reader = Nothing
                            End If
                        End If
                    End If
                Next
            Next


            ' This only drops the reference; it does not dispose the reader.
            If audioReaderForPlay IsNot Nothing Then
                audioReaderForPlay = Nothing
            End If

            ' The active panel's reader is released again on its own. Only IOException is caught
            ' here, so any other exception leaves the handler.
            Try
                If CType(Активная_ЗВ_form, ЗВ_form).NApl.audioFile_Reader IsNot Nothing Then
                    CType(Активная_ЗВ_form, ЗВ_form).NApl.audioFile_Reader.Dispose()
                    CType(Активная_ЗВ_form, ЗВ_form).NApl.audioFile_Reader = Nothing
                End If

            Catch ex As IOException
                Dim MsgT As String = Replace(ex.Message, " """, vbCr)
                MsgT = Replace(MsgT, """ ", vbCr)
                MsgT = Replace(MsgT, """,", vbCr)
                MsgT = Replace(MsgT, ". ", "." & vbCr)

                В_Tablo("Ошибка освобождения файла" & vbCr &
                        "перед его редактированием в стороннем аудио редакторе." & vbCr &
                        MsgT, "Lemon")

                ' Обработка ошибки, если файл заблокирован или у пользователя нет прав доступа
            End Try


            ' Errors from Stop are ignored so that the output device is still disposed and
            ' cleared.
            If waveOut IsNot Nothing Then
                Try
                    waveOut.Stop()
                Catch ex As Exception

                End Try
                waveOut.Dispose()
                waveOut = Nothing
            End If

            Освободить_память()
            ' The form's thread is blocked for 100 ms between releasing the files and starting the
            ' editor.
            Thread.Sleep(100)
            Try
                Process.Start(startInfo)
            Catch ex As Exception
                Dim MsgT As String = Replace(ex.Message, " """, vbCr)
                MsgT = Replace(MsgT, """ ", vbCr)
                MsgT = Replace(MsgT, """,", vbCr)
                MsgT = Replace(MsgT, ". ", "." & vbCr)

                В_Tablo("Ошибка открытия ЗВ файла" & vbCr & Пут_Звук_фал_своств_панели & vbCr &
                       "ЗВ панели" & vbCr & Акт_ЗВ_панель.Надпись & vbCr &
                       "в стороннем аудио редакторе." & vbCr & vbCr & MsgT, "Lemon")
                Focuss.Focus()
                Exit Sub
            End Try

        Else
            В_Tablo("ЗВ файл" + vbCr + Пут_Звук_фал_своств_панели + vbCr + "ЗВ панели" + vbCr +
                   Акт_ЗВ_панель.Надпись + vbCr + "НЕ существует.", "Lemon")
            Focuss.Focus()
            Exit Sub
        End If


        ' The main form goes behind other windows before the modal dialog is shown.
        Me.SendToBack()

        Clipboard.Clear()
        ' The temporary folder path is put on the clipboard while the dialog is open.
        If Trim(Врем_папка) <> "" Then
            My.Computer.Clipboard.SetText(Trim(Врем_папка))
        End If

        Dim Папка_врем_хранения_ЗВ_файла As New Папка_врем_хранения_ЗВ_файла
        Папка_врем_хранения_ЗВ_файла.TOP_icon.Image = sender.Image

        ' Cancel gives the active panel back its original sound and leaves the temporary copy
        ' where it is. Any other result copies the edited file over the original and deletes the
        ' temporary copy.
        If Папка_врем_хранения_ЗВ_файла.ShowDialog = DialogResult.Cancel Then

            CType(Активная_ЗВ_form, ЗВ_form).Вернуть_плееру_его_изнач_звук()
            Папка_врем_хранения_ЗВ_файла.Close()
            Папка_врем_хранения_ЗВ_файла.Dispose()

        Else
            Папка_врем_хранения_ЗВ_файла.Close()
            Папка_врем_хранения_ЗВ_файла.Dispose()

            Освободить_память()

            Try
                Clipboard.Clear()
                ' If the temporary file is gone, nothing is copied and no message appears. If the
                ' copy throws, the delete is skipped, the error is shown, and the reassignment
                ' below still runs.
                If System.IO.File.Exists(Путь_к_Врем_Звук_фалу) Then

                    System.IO.File.Copy(Путь_к_Врем_Звук_фалу,
                             Пут_Звук_фал_своств_панели, True)

                    System.IO.File.Delete(Путь_к_Врем_Звук_фалу)

                End If


            Catch ex As Exception
                Dim MsgT As String = Replace(ex.Message, " """, vbCr)
                MsgT = Replace(MsgT, """ ", vbCr)
                MsgT = Replace(MsgT, """,", vbCr)
                MsgT = Replace(MsgT, ". ", "." & vbCr)

                В_Tablo("Ошибка возврата и назначения звуковой панели" & vbCr &
                        "отредактированного в стороннем редакторе звука" & vbCr &
                        Пут_Звук_фал_своств_панели & "." & vbCr & vbCr & MsgT, "Lemon")

                ' Обработка ошибки, если файл заблокирован или у пользователя нет прав доступа
            End Try

            Try
                ' The active panel gets the edited sound, the small waveform on its button КН is
                ' redrawn, and the large waveform is reloaded in the background by Load_wave_form.
                CType(Активная_ЗВ_form, ЗВ_form).Назначить_плееру_отредактированный_звук()
                Dim КН As Button = CType(Активная_ЗВ_form, ЗВ_form).КН
                Отрисовать_ЗВ_волну_на_кнопке_КН(Пут_Звук_фал_своств_панели, КН, True)
                Load_wave_form(Пут_Звук_фал_своств_панели)

            Catch ex As Exception
                Dim MsgT As String = Replace(ex.Message, " """, vbCr)
                MsgT = Replace(MsgT, """ ", vbCr)
                MsgT = Replace(MsgT, """,", vbCr)
                MsgT = Replace(MsgT, ". ", "." & vbCr)

                В_Tablo("Ошибка назначения звуковой панели" & vbCr &
                        "отредактированного в стороннем редакторе звука" & vbCr &
                        Пут_Звук_фал_своств_панели + "." & vbCr & vbCr & MsgT, "Lemon")

                ' Обработка ошибки, если файл заблокирован или у пользователя нет прав доступа
            End Try

        End If


        ' This runs after either dialog result. Every panel released above whose reader is still
        ' empty is reinitialised from the same path, including nested panels, so after Cancel they
        ' reopen the unchanged original. Each one gets its properties reassigned, its button
        ' waveform redrawn, volume and balance reset, and its start and stop routines called in
        ' that order before its state is refreshed.
        For Each frm As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()

            If frm.NApl.audioFile_Reader Is Nothing AndAlso frm IsNot Nothing Then
                If frm.ППзвук = Пут_Звук_фал_своств_панели Then

                    frm.NApl.Присвоение_свойств(frm.ППзвук)
                    Dim КН As Button = frm.КН
                    Отрисовать_ЗВ_волну_на_кнопке_КН(Пут_Звук_фал_своств_панели, КН, True)

                    frm.Присвоение_параметров_плееру()
                    frm.Громк_в_норму()
                    frm.Баланс_в_норму()
                    frm.СТАРТ_ролик()
                    frm.Просто_СТОП()
                    frm.Обновить_сост_плеера()

                    frm.Zakr_LL.Height = PB.Height
                    frm.Zakr_RR.Height = PB.Height

                End If
            End If
        Next

        For Each TXTT_fr As TXT_form In PANELL.Controls.OfType(Of TXT_form)()
            For Each frm As ЗВ_form In TXTT_fr.PANELL.Controls.OfType(Of ЗВ_form)()

                If frm.NApl.audioFile_Reader Is Nothing AndAlso frm IsNot Nothing Then
                    If frm.ППзвук = Пут_Звук_фал_своств_панели Then
                        frm.NApl.Присвоение_свойств(frm.ППзвук)
                        Dim КН As Button = frm.КН
                        Отрисовать_ЗВ_волну_на_кнопке_КН(Пут_Звук_фал_своств_панели, КН, True)

                        frm.Присвоение_параметров_плееру()
                        frm.Громк_в_норму()
                        frm.Баланс_в_норму()
                        frm.СТАРТ_ролик()
                        frm.Просто_СТОП()
                        frm.Обновить_сост_плеера()

                        frm.Zakr_LL.Height = PB.Height
                        frm.Zakr_RR.Height = PB.Height
                    End If
                End If
            Next
        Next

        Focuss.Focus()
    End Sub


    ''' <summary>
    ''' The waveform is drawn from a thread-pool task, after the caller returns. An exception inside
    ''' it is stored in the Task and never reaches the caller.
    ''' </summary>
    Public Sub Load_wave_form(ByVal ППзвук As String)

        ' Запускаем метод Нарисовать_ЗВ_волну в отдельном потоке Task.Factory
        ' The drawing itself runs on the form's thread (Invoke): it replaces and disposes the
        ' picture of ЗВ_волна_PB, which the form's thread may be painting at the same moment
        ' (under Mono that corrupted the heap and killed the program).
        Task.Factory.StartNew(Sub()

                                  ' Invoke, unlike BeginInvoke, keeps the pool thread waiting
                                  ' until the drawing on the form's thread has finished.
                                  Me.Invoke(Sub() Нарисовать_ЗВ_волну(ППзвук))

                              End Sub)

    End Sub

    Public Sub Обнов_маркеры_отд_потоком()
        ' Обнов_маркеры runs on a pool thread, not on the form's thread, and any exception it
        ' raises is discarded. The caller returns immediately.
        Task.Factory.StartNew(Sub()
                                  Try
                                      Обнов_маркеры()

                                  Catch ex As Exception

                                  End Try

                              End Sub)
    End Sub

    ''' <summary>
    ''' Without an active panel the toggle does nothing. Otherwise the normalisation flag and its
    ''' icon flip, and the active panel's waveform is redrawn at once on the form's thread.
    ''' </summary>
    Private Sub Нормализация_ЗВ_волны_кн_Click(sender As Object, e As EventArgs) Handles Нормализация_ЗВ_волны_кн.Click
        If Активная_ЗВ_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        Нормализовывать = Not Нормализовывать
        If Нормализовывать Then
            Нормализация_ЗВ_волны_кн.Image = My.Resources.norm_ДА
        Else
            Нормализация_ЗВ_волны_кн.Image = My.Resources.norm_НЕТ
        End If

        Dim ППзвук = CType(Активная_ЗВ_form, ЗВ_form).ППзвук
        Нарисовать_ЗВ_волну(ППзвук)
        Focuss.Focus()
    End Sub

End Class
