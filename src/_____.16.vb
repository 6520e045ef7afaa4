' Paints playback progress and two marker lines over a cached waveform bitmap, keeps the controls
' around the waveform picture box in step with its size, and routes play buttons and double-clicks
' to the active sound panel. The visible part of the file is set by viewStartFrac and
' viewLengthFrac as fractions of its length. The zoom and scroll handlers change those fractions
' and then call Load_wave_form. Drawing reads state the form shares with the rest of the program:
' Активная_ЗВ_form, waveBmp and the marker fractions. On closing, the form stops every sound panel
' and releases its own output, reader and bitmap.
Imports NAudio.Wave
Imports System.IO
Partial Public Class ФормА
    Inherits System.Windows.Forms.Form

#Region "Переменные"

#End Region

    ''' <summary>
    ''' Builds a fresh frame on each call from the unmarked waveBmp: it clones it, paints the played
    ''' region and both marker lines, then swaps the result into the picture box. Starting from
    ''' waveBmp every time keeps earlier overlays from piling up, and the method quietly does
    ''' nothing when there is no active panel or waveform.
    ''' </summary>
    Public Sub Заливка_отыгранной_части()
        If Активная_ЗВ_form Is Nothing OrElse waveBmp Is Nothing Then Exit Sub

        Dim bmpW As Integer = waveBmp.Width
        Dim bmpH As Integer = waveBmp.Height

        ' Drawing goes onto a copy so that waveBmp stays clean for the next call.
        Dim temp = DirectCast(waveBmp.Clone(), Bitmap)

        Using g As Graphics = Graphics.FromImage(temp)

            ' The played-area fill appears only once the reader has moved past position zero; the
            ' markers below are drawn either way.
            If DirectCast(Активная_ЗВ_form, ЗВ_form).NApl.audioFile_Reader.Position > 0 Then
                ' Stores the active panel's reader in the form-level field, which FormClosing
                ' later disposes.
                audioReaderForPlay = DirectCast(Активная_ЗВ_form, ЗВ_form).NApl.audioFile_Reader
                If audioReaderForPlay Is Nothing OrElse waveBmp Is Nothing Then Exit Sub

                ' доля проигрывания [0..1]
                Dim fracPlayed As Double
                ' An exception while reading Length or Position counts as no progress, so the
                ' redraw still finishes.
                Try
                    If audioReaderForPlay.Length > 0 Then
                        fracPlayed = CDbl(audioReaderForPlay.Position) / CDbl(audioReaderForPlay.Length)
                    Else
                        fracPlayed = 0.0
                    End If
                Catch
                    fracPlayed = 0.0
                End Try
                fracPlayed = Math.Max(0.0, Math.Min(1.0, fracPlayed))

                ' переводим в координаты текущего view
                Dim fracInView As Double = (fracPlayed - viewStartFrac) / viewLengthFrac
                Dim xMarker As Integer = 0

                ' Example: played 0.5 with view start 0.25 and length 0.5 gives fracInView 0.5, so
                ' on an 800 px bitmap xMarker is 400. Playback before the view gives no fill, and
                ' playback past the view is clamped to the full width.
                If fracInView > 0.0 Then
                    xMarker = CInt(Math.Max(0.0, Math.Min(1.0, fracInView)) * bmpW)
                Else
                    xMarker = 0
                End If

                ' режим композитинга/сглаживание
                g.CompositingMode = Drawing2D.CompositingMode.SourceOver
                ' Without antialiasing or a half-pixel offset, the edge of the fill lands on whole
                ' pixels.
                g.SmoothingMode = Drawing2D.SmoothingMode.None
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.None

                If xMarker > 0 Then
                    ' An alpha of 90 out of 255 tints the played part green while the waveform
                    ' stays visible.
                    Using semiBrush As New SolidBrush(Color.FromArgb(90, Color.LimeGreen))
                        g.FillRectangle(semiBrush, 0, 0, xMarker, bmpH)
                    End Using
                End If
            End If


            Зел_маркер_fraction = DirectCast(Активная_ЗВ_form, ЗВ_form).Зел_маркер_fraction
            ' ===== зеленый маркер =====
            If Зел_маркер_fraction >= 0.0 AndAlso Зел_маркер_fraction >= viewStartFrac AndAlso Зел_маркер_fraction <= viewStartFrac + viewLengthFrac Then
                ' A negative fraction means the marker is not set, and a marker outside the view
                ' is skipped. Example: fraction 0.3 with view 0.25 to 0.75 on 800 px gives
                ' (0.05/0.5)*800 = 80. Clamping to bmpW-1 keeps a marker at exactly the right edge
                ' on the bitmap.
                Dim px As Integer = CInt(((Зел_маркер_fraction - viewStartFrac) / viewLengthFrac) * bmpW)
                px = Math.Max(0, Math.Min(bmpW - 1, px))
                Using pen As New Pen(Color.LimeGreen, 1.0F)
                    pen.Alignment = Drawing2D.PenAlignment.Center
                    g.DrawLine(pen, px, 0, px, bmpH - 1)
                End Using
            End If

            ' ===== белый маркер
            If Бел_маркер_fraction >= 0.0 AndAlso Бел_маркер_fraction >= viewStartFrac AndAlso Бел_маркер_fraction <= viewStartFrac + viewLengthFrac Then
                ' The white marker uses the form's own fraction rather than a value copied from
                ' the panel, and maps to pixels the same way.
                Dim px As Integer = CInt(((Бел_маркер_fraction - viewStartFrac) / viewLengthFrac) * bmpW)
                px = Math.Max(0, Math.Min(bmpW - 1, px))
                Using pen As New Pen(Color.Gainsboro, 1.0F)
                    pen.Alignment = Drawing2D.PenAlignment.Center
                    g.DrawLine(pen, px, 0, px, bmpH - 1)
                End Using
            End If

        End Using

        ' показываем итоговый битмап
        If ЗВ_волна_PB.Image IsNot Nothing Then
            ' The old image is detached before it is disposed so the picture box never holds a
            ' disposed bitmap. A further clone is shown, so temp itself is not the displayed
            ' image.
            Dim oldImg = ЗВ_волна_PB.Image
            ЗВ_волна_PB.Image = Nothing
            oldImg.Dispose()
        End If
        ЗВ_волна_PB.Image = DirectCast(temp.Clone(), Bitmap)
    End Sub
    ''' <summary>
    ''' Runs on every resize of the waveform box: moves PANELL so it overlaps the box's bottom edge
    ''' by one pixel, stretches the label and side strips to match, then redraws the waveform at the
    ''' new size.
    ''' </summary>
    Private Sub ЗВ_волна_PB_SizeChanged(sender As Object, e As EventArgs) Handles ЗВ_волна_PB.SizeChanged
        ' ====== 1. Синхронизируем позицию PANELL под волной ======
        ' PANELL.Top = НИЗ(ЗВ_волна_PB) - 1, чтобы первая линия панели совпадала с нижней кромкой волны
        PANELL.Top = ЗВ_волна_PB.Top + ЗВ_волна_PB.Height - 1

        ' ====== 2. Обновляем Tablo_CENTR_lbl (не трогаем его позицию, только масштабируем) ======
        Tablo_CENTR_lbl.Height = PANELL.Top - Tablo_CENTR_lbl.Top + 1
        Tablo_CENTR_lbl.Width = ЗВ_волна_PB.Width
        Tablo_CENTR_lbl.BringToFront()

        ' ====== 3. Индикаторы LL/RR (полоски) ======
        Zakr_LL.Left = Ind_LL.Left
        ' The Zakr strips are lined up horizontally with the Ind strips, and all four take the box
        ' height.
        Zakr_RR.Left = Ind_RR.Left
        ' Одинаковая высота
        Ind_LL.Height = ЗВ_волна_PB.Height
        Ind_RR.Height = ЗВ_волна_PB.Height
        Zakr_LL.Height = ЗВ_волна_PB.Height
        Zakr_RR.Height = ЗВ_волна_PB.Height

        Zakr_LL.BringToFront()
        Zakr_RR.BringToFront()

        ' ====== 4. Перерисовываем волну, если она есть ======
        If Not IsNothing(Активная_ЗВ_form) Then
            ' Redraws only when the active panel names a file that exists; otherwise the layout
            ' changes but the old image stays.
            Dim xx As String = (DirectCast(Активная_ЗВ_form, ЗВ_form).ППзвук)
            If Not String.IsNullOrEmpty(xx) AndAlso System.IO.File.Exists(xx) Then
                Load_wave_form(xx)
            End If
        End If
    End Sub


    Private Sub ЗВ_волна_PB_MouseDoubleClick_1(sender As Object, e As MouseEventArgs) Handles ЗВ_волна_PB.MouseDoubleClick
        Play_I()
    End Sub

    Private Sub Play_I_кн_Click(sender As Object, e As EventArgs) Handles Play_I_кн.Click
        Play_I()
    End Sub
    Private Sub Play_II_кн_Click(sender As Object, e As EventArgs) Handles Play_II_кн.Click
        Play_II()
    End Sub
    ''' <summary>
    ''' Starts the active panel playing from the green marker, or shows a message through В_Tablo
    ''' when no panel is active. Exceptions from the panel are swallowed, and focus always goes back
    ''' to Focuss.
    ''' </summary>
    Private Sub Play_I()
        Try
            If Активная_ЗВ_form Is Nothing Then
                В_Tablo("Активная ЗВ панель не назначена." & vbCr & "Запустить звук невозможно." & vbCr & "Активируйте нужную звуковую панель" & vbCr &
                "и повторите попытку запустить звук с позиции зелёного маркера.", "Lemon")
            Else
                DirectCast(Активная_ЗВ_form, ЗВ_form).Play_from_зел_маркер()
            End If

        Catch
        End Try
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' The same as Play_I, but it starts from the white marker.
    ''' </summary>
    Private Sub Play_II()
        Try
            If Активная_ЗВ_form Is Nothing Then
                В_Tablo("Активная ЗВ панель не назначена." & vbCr & "Запустить звук невозможно." & vbCr & "Активируйте нужную звуковую панель" & vbCr &
            "и повторите попытку запустить звук с позиции белого маркера.", "Lemon")
            Else
                DirectCast(Активная_ЗВ_form, ЗВ_form).Play_from_бел_маркер()
            End If
        Catch
        End Try
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Stops the timer and audio of every sound panel, both those placed directly in PANELL and
    ''' those nested in each TXT_form's own PANELL, before releasing form-level objects.
    ''' </summary>
    Private Sub ФормА_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        For Each ff In PANELL.Controls.OfType(Of ЗВ_form)
            ff.Сост_плеера_тмр.Stop()
            ff.NApl.StopAudio()

            ' The strip heights are set from PB's height.
            ff.Zakr_LL.Height = PB.Height
            ff.Zakr_RR.Height = PB.Height
        Next

        For Each txt In PANELL.Controls.OfType(Of TXT_form)
            For Each ff In txt.PANELL.Controls.OfType(Of ЗВ_form)
                ff.Сост_плеера_тмр.Stop()
                ff.NApl.StopAudio()

                ff.Zakr_LL.Height = PB.Height
                ff.Zakr_RR.Height = PB.Height
            Next
        Next


        ' Each release has its own Try so that one failure does not skip the others. Fields are
        ' set to Nothing so that later IsNot Nothing checks pass them by.
        Try
            If waveOut IsNot Nothing Then
                waveOut.Stop()
                waveOut.Dispose()
                waveOut = Nothing
            End If
        Catch
        End Try
        Try
            If audioReaderForPlay IsNot Nothing Then
                audioReaderForPlay.Dispose()
                audioReaderForPlay = Nothing
            End If
        Catch
        End Try

        Try
            If waveBmp IsNot Nothing Then
                waveBmp.Dispose()
                waveBmp = Nothing
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Makes the waveform 20 px taller and gives PANELL the height that is left. Example: form
    ''' height 600, box top 40 and new height 120 give 600-40-120+1 = 441.
    ''' </summary>
    Private Sub Высота_волны_плюс_кн_Click(sender As Object, e As EventArgs) Handles Высота_волны_плюс_кн.Click
        ЗВ_волна_PB.Height += 20
        PANELL.Height = Me.Height - ЗВ_волна_PB.Top - ЗВ_волна_PB.Height + 1

        For Each tx In PANELL.Controls.OfType(Of TXT_form)
            If tx.Visible = True Then
                ' With the setting checked, every visible TXT_form stretches to 2 px above the
                ' bottom. Otherwise only a field that reaches within 4 px of the bottom is moved
                ' to the top and stretched.
                If Настр.TXT_поля_по_размеру_окна_V.Checked = True Then
                    tx.Height = PANELL.Height - tx.Top - 2
                Else
                    If tx.Top + tx.Height > PANELL.Height - 4 Then
                        tx.Top = 0
                        tx.Height = PANELL.Height - tx.Top - 2
                    End If
                End If
            End If
        Next
        Focuss.Focus()
    End Sub

    Private Sub Высота_волны_минус_кн_Click(sender As Object, e As EventArgs) Handles Высота_волны_минус_кн.Click
        Сузить_до_полн_кн.SendToBack()
        График_влево_кн.SendToBack()
        График_вправо_кн.SendToBack()
        ' Shrinks by 20 px with a floor of 30: a height of 45 would give 25, so it becomes 30. The
        ' three buttons were sent to the back beforehand.
        If (ЗВ_волна_PB.Height - 20) <= 30 Then
            ЗВ_волна_PB.Height = 30
        Else
            ЗВ_волна_PB.Height -= 20
        End If

        PANELL.Height = Me.Height - ЗВ_волна_PB.Top - ЗВ_волна_PB.Height + 1

        For Each tx In PANELL.Controls.OfType(Of TXT_form)
            If tx.Visible = True Then
                If Настр.TXT_поля_по_размеру_окна_V.Checked = True Then
                    tx.Height = PANELL.Height - tx.Top - 2
                Else
                    If tx.Top + tx.Height > PANELL.Height - 4 Then
                        tx.Top = 0
                        tx.Height = PANELL.Height - tx.Top - 2
                    End If
                End If
            End If
        Next
        Focuss.Focus()
    End Sub
    Private Sub Сузить_до_полн_кн_Click(sender As Object, e As EventArgs) Handles Сузить_до_полн_кн.Click
        Сузить_до_полн()
        ' Focus passes to the panel's Focuss and then to the form's, so the form's Focuss ends up
        ' with it.
        DirectCast(Активная_ЗВ_form, ЗВ_form).Focuss.Focus()
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Only viewLengthFrac is reset, to the full length, and the waveform is reloaded; nothing
    ''' happens when the view already covers the whole file.
    ''' </summary>
    Private Sub Сузить_до_полн()
        If Активная_ЗВ_form IsNot Nothing Then
            If viewLengthFrac < 1 Then
                viewLengthFrac = 1
                Dim tx As String = DirectCast(Активная_ЗВ_form, ЗВ_form).ППзвук
                Load_wave_form(tx)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Jumps the view to the start of the file and keeps the zoom length; the two checks keep the
    ''' start within 0 to 1-length.
    ''' </summary>
    Private Sub График_влево_кн_Click(sender As Object, e As EventArgs) Handles График_влево_кн.Click
        If Активная_ЗВ_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        If viewLengthFrac = 1 Then
            Focuss.Focus()
            Exit Sub ' окно и так показывает весь файл
        End If

        viewStartFrac = 0
        If viewStartFrac + viewLengthFrac > 1.0 Then viewStartFrac = 1.0 - viewLengthFrac
        If viewStartFrac < 0.0 Then viewStartFrac = 0.0

        Dim tx As String = DirectCast(Активная_ЗВ_form, ЗВ_form).ППзвук

        Load_wave_form(tx)

        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Jumps the view to the end of the file: the start becomes 1 minus the length, so a length of
    ''' 0.25 gives a start of 0.75.
    ''' </summary>
    Private Sub График_вправо_кн_Click(sender As Object, e As EventArgs) Handles График_вправо_кн.Click
        If Активная_ЗВ_form Is Nothing Then
            Focuss.Focus()
            Exit Sub
        End If

        If viewLengthFrac = 1 Then
            Focuss.Focus()
            Exit Sub ' окно и так показывает весь файл
        End If

        viewStartFrac = 1
        viewStartFrac = viewStartFrac - viewLengthFrac
        If viewStartFrac < 0 Then
            viewStartFrac = 0
        End If
        If viewStartFrac + viewLengthFrac > 1.0 Then viewStartFrac = 1.0 - viewLengthFrac

        Dim tx As String = DirectCast(Активная_ЗВ_form, ЗВ_form).ППзвук

        Load_wave_form(tx)
        Focuss.Focus()
    End Sub
    Private Sub Lunka_дв_ГР_pnl_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Lunka_дв_ГР_pnl.MouseDoubleClick

        ' Passed to the active panel; nothing happens without one.
        If Активная_ЗВ_form IsNot Nothing Then DirectCast(Активная_ЗВ_form, ЗВ_form).Громк_в_норму()
    End Sub

    Private Sub Lunka_дв_LR_pnl_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Lunka_дв_LR_pnl.MouseDoubleClick
        If Активная_ЗВ_form IsNot Nothing Then DirectCast(Активная_ЗВ_form, ЗВ_form).Баланс_в_норму()
    End Sub

    Private Sub ФормА_Click(sender As Object, e As EventArgs) Handles Me.Click
        PANELL_клик()
    End Sub

    Private Sub ФормА_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        ' Calls Положение_мути on each move, but only while Fonn exists and is visible.
        If Fonn IsNot Nothing AndAlso Fonn.Visible Then Положение_мути()
    End Sub
    ''' <summary>
    ''' Writes the application version as a single line to last_vers.txt in the startup folder,
    ''' replacing any earlier file; errors while deleting or writing are ignored.
    ''' </summary>
    Private Sub Авто_создание_файла_last_vers()
        ' FreeFile supplies an unused file number for the Visual Basic FileOpen, PrintLine and
        ' FileClose calls.
        Dim Нов As Byte = CByte(FreeFile())
        Dim TxtFilePath As String = Application.StartupPath & "\last_vers.txt"
        If File.Exists(TxtFilePath) Then
            Try
                File.Delete(TxtFilePath)
            Catch ex As Exception
            End Try
        End If
        Try
            FileOpen(Нов, TxtFilePath, OpenMode.Output)
            PrintLine(Нов, Application.ProductVersion)
            FileClose(Нов)
        Catch
            FileClose(Нов)
        End Try
        FileClose(Нов)
    End Sub
    Private Sub CPU_RAM_pnl_VisibleChanged(sender As Object, e As EventArgs) Handles CPU_RAM_pnl.VisibleChanged
        ' The timer runs only while its panel is visible.
        CPU_RAM_тмр.Enabled = CPU_RAM_pnl.Visible
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The designer's components container is released first, and Finally makes sure the
            ' base Dispose runs even if that throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
