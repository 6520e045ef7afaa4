Option Compare Text

Imports System.IO
Imports System.Drawing.Imaging
Imports System.Math
Imports System.Text
Imports System.Threading
Imports NAudio                          'NAudio-1.9.0 07.05.2019
Imports NAudio.Wave                     'NAudio-1.9.0 07.05.2019
Imports System.Management               'требует установки NugetPackage "System.Management" версии 4.5.0
Imports System.Globalization            'чтобы задавать региональные настройки
Imports System.Reflection               'нужно для Шелеста - для вывода на экран номера версии
Imports System.Deployment.Application   'нужно для Шелеста - для получения номера версии из файла приложения
Imports System.Text.RegularExpressions  'использую для: If Regex.IsMatch(ValueText, "[a-z]", RegexOptions.IgnoreCase) Then
Imports System.Drawing.Drawing2D        'нужно для PenAlignment - иначе линии рисуются с нецелочисленными координатами

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form

    'Нарисовать_ЗВ_волну_на_панели_ЗВ
    Private Sub Нарисовать_ЗВ_волну(ППзвук As String) 'Обновление волны: обрабатываем только нужный диапазон при зуме/пане
        ' Returns without drawing while the form is minimized, so the previous image and the view
        ' fields stay unchanged until a later call.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        'Останавливаем воспроизведение, чтобы не было конфликтов/блокировок
        If waveOut IsNot Nothing Then
            ' Stop may throw depending on the player's state. The error is ignored so that Dispose
            ' and the reset below still run.
            Try
                waveOut.Stop()
            Catch ex As Exception

            End Try
            waveOut.Dispose()
            ' From here waveOut is Nothing, so the double-click handler in this class returns at
            ' its second check until a player is assigned again.
            waveOut = Nothing
        End If

        If String.IsNullOrEmpty(ППзвук) OrElse Not File.Exists(ППзвук) Then
            ЗВ_волна_PB.Image = Nothing
            Exit Sub
        End If

        Dim w As Integer = Math.Max(1, ЗВ_волна_PB.Width)
        Dim h As Integer = Math.Max(1, ЗВ_волна_PB.Height)

        Dim mins(w - 1) As Single
        Dim maxs(w - 1) As Single
        For i = 0 To w - 1
            mins(i) = Single.MaxValue
            maxs(i) = Single.MinValue
        Next
        Dim maxAbs As Single = 0.0F

        Using reader As New AudioFileReader(ППзвук)
            Dim bytesPerSample As Integer = Math.Max(1, reader.WaveFormat.BitsPerSample \ 8)
            ' AudioFileReader delivers 32-bit float samples, so this divides by 4 and counts
            ' samples over all channels interleaved. For example, 10 s of 44.1 kHz stereo is
            ' 3,528,000 bytes, which gives 882,000 samples.
            totalSamples = Math.Max(1L, reader.Length \ bytesPerSample)

            'Ограничение/коррекция диапазона вида
            viewStartFrac = Math.Max(0.0, Math.Min(1.0, viewStartFrac))
            ' The view is never shorter than one sample. With 882,000 samples the smallest length
            ' is 1/882000.
            viewLengthFrac = Math.Max(1.0 / totalSamples, Math.Min(1.0, viewLengthFrac))
            ' Keeps the view inside 0..1 by moving the start and leaving the length as clamped.
            If viewStartFrac + viewLengthFrac > 1.0 Then viewStartFrac = 1.0 - viewLengthFrac

            'Диапазон по семплам
            Dim startSample As Long = CLng(Math.Floor(viewStartFrac * totalSamples))
            ' Example with start 0.25, length 0.5 and 882,000 samples: startSample 220,500,
            ' lenSamples 441,000, endSample 661,499.
            Dim lenSamples As Long = CLng(Math.Floor(viewLengthFrac * totalSamples))
            If lenSamples < 1 Then lenSamples = 1
            Dim endSample As Long = Math.Min(totalSamples - 1, startSample + lenSamples - 1)

            Dim chunkSize = 8192
            Dim buffer(chunkSize - 1) As Single
            Dim samplesRead As Integer
            ' Reading always begins at the file start. Samples before startSample only feed
            ' maxAbs, so maxAbs is the peak from the file start up to endSample, not the peak of
            ' the whole file.
            Dim globalIndex As Long = 0

            Do
                samplesRead = reader.Read(buffer, 0, buffer.Length)
                If samplesRead <= 0 Then Exit Do

                For i = 0 To samplesRead - 1
                    Dim v = buffer(i)
                    Dim av = Math.Abs(v)
                    If av > maxAbs Then maxAbs = av

                    'Обрабатываем только семплы внутри выбранного диапазона
                    If globalIndex >= startSample AndAlso globalIndex <= endSample Then
                        Dim relIndex As Long = globalIndex - startSample
                        Dim denom As Double = Math.Max(1.0, CDbl(endSample - startSample + 1))
                        ' Spreads the visible samples evenly over w columns. With denom 441,000
                        ' and w 800, relIndex 220,500 lands in column 400.
                        Dim px As Integer = CInt(relIndex / denom * w)
                        If px < 0 Then px = 0
                        If px >= w Then px = w - 1
                        If v < mins(px) Then mins(px) = v
                        If v > maxs(px) Then maxs(px) = v
                    End If

                    globalIndex += 1
                    ' Exit Do inside the For leaves the outer Do as well, so the rest of the file
                    ' is never read.
                    If globalIndex > endSample Then Exit Do
                Next
            Loop Until globalIndex > endSample

        End Using

        ' A silent range gives maxAbs 0. Using 1 avoids dividing by zero when normalizing.
        If maxAbs = 0.0F Then maxAbs = 1.0F

        'Создаем изображение и Graphics
        Dim bmp As Bitmap = New Bitmap(w, h, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.FromArgb(64, 64, 64)) 'фон весь: серо-черный
            g.SmoothingMode = Drawing2D.SmoothingMode.None
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.None
            g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            g.CompositingMode = Drawing2D.CompositingMode.SourceOver

            'Массив точек для контура (внешний — max, внутренний — min)
            Dim outerPoints As New List(Of Point)(w)
            Dim innerPoints As New List(Of Point)(w)

            For i = 0 To w - 1
                Dim mn As Single = mins(i)
                Dim mx As Single = maxs(i)
                If mn = Single.MaxValue AndAlso mx = Single.MinValue Then
                    mn = 0.0F : mx = 0.0F
                End If
                If Нормализовывать Then
                    mn = mn / maxAbs : mx = mx / maxAbs
                End If
                ' Sample 0 maps to h/2, -1 to the top and +1 to the bottom, clamped to h-1. With h
                ' = 100, a value of 0.5 gives y 75.
                Dim ymin As Integer = CInt(mn * (h / 2) + h / 2)
                Dim ymax As Integer = CInt(mx * (h / 2) + h / 2)
                If ymin < 0 Then ymin = 0
                If ymin >= h Then ymin = h - 1
                If ymax < 0 Then ymax = 0
                If ymax >= h Then ymax = h - 1
                outerPoints.Add(New Point(i, ymax))  'верхний контур (max)
                innerPoints.Add(New Point(i, ymin))  'нижний контур (min) - мы пока сохраняем для формирования полигона
            Next

            'Закрашиваем контур, создавая один полигон: прямой обход outerPoints, затем обратный обход innerPoints
            Using pathOuter As New Drawing2D.GraphicsPath()
                If outerPoints.Count > 0 Then
                    ' Holds 2·w points: the max contour left to right, then the min contour right
                    ' to left. Together they form one closed outline.
                    Dim poly(0 To outerPoints.Count + innerPoints.Count - 1) As Point
                    Dim idxp = 0
                    'прямой по верхнему контуру
                    For i = 0 To outerPoints.Count - 1
                        poly(idxp) = outerPoints(i)
                        idxp += 1
                    Next
                    'обратный по нижнему контуру (из innerPoints)
                    For i = innerPoints.Count - 1 To 0 Step -1
                        poly(idxp) = innerPoints(i)
                        idxp += 1
                    Next
                    pathOuter.AddPolygon(poly)
                    ' Winding fills every area the outline encloses, including spots where the two
                    ' contours touch.
                    pathOuter.FillMode = Drawing2D.FillMode.Winding

                    Using brush As New SolidBrush(Color.SandyBrown)
                        g.FillPath(brush, pathOuter)
                    End Using
                End If
            End Using
        End Using

        'Назначаем результат в PictureBox и waveBmp
        If ЗВ_волна_PB.Image IsNot Nothing Then
            ' The old image is detached before it is disposed, so the PictureBox never holds a
            ' disposed image.
            Dim old = ЗВ_волна_PB.Image
            ЗВ_волна_PB.Image = Nothing
            old.Dispose()
        End If

        ' waveBmp keeps the bare waveform without markers. The PictureBox gets a clone, and the
        ' marker routines always redraw from waveBmp.
        waveBmp = bmp
        ЗВ_волна_PB.Image = CType(waveBmp.Clone(), Bitmap)
        Заливка_отыгранной_части()

    End Sub

    ''' <summary>
    ''' Stopping after the first tick makes the timer a one-shot delay before Обнов_маркеры runs.
    ''' </summary>
    Private Sub Обнов_маркеры_тмр_Tick(sender As Object, e As EventArgs) Handles Обнов_маркеры_тмр.Tick
        Обнов_маркеры()
        Обнов_маркеры_тмр.Stop()
    End Sub

    'Отрисовка ЗВ волн на кнопках
    'Вызывать когда назначается звук в какую-то ЗВ или при запуске приложения, когда очищается текстовое поле ЗВ... 
    'А именно Sub Save_settings_to_reestr() и Sub Загрузить_настройки()  и при назначении файла кнопкой в одной из ЗВ
    Public Sub Отрисовать_ЗВ_волну_на_кнопке_КН(ППзвук As String, КН As Button, Перерисовать_волну_даже_при_её_наличии As Boolean) 'Обновление волны: обрабатываем только нужный диапазон при зуме/пане
        If Not File.Exists(ППзвук) Then
            КН.Image = Nothing
            Exit Sub
        End If

        ' Without the force flag, a button that already has an image keeps it.
        If Not Перерисовать_волну_даже_при_её_наличии Then
            If КН.Image IsNot Nothing Then Exit Sub 'нарисовать волну только если ещё она не нарисована
        End If

        ' The button holds a clone, so disposing this bitmap does not affect any button image.
        If waveBmp_КН IsNot Nothing Then
            waveBmp_КН.Dispose()
            waveBmp_КН = Nothing
        End If

        'Останавливаем воспроизведение, чтобы не было конфликтов/блокировок
        If waveOut IsNot Nothing Then
            Try
                waveOut.Stop()
            Catch ex As Exception

            End Try
            waveOut.Dispose()
            waveOut = Nothing
        End If

        If String.IsNullOrEmpty(ППзвук) OrElse Not File.Exists(ППзвук) Then
            КН.Image = Nothing
            Exit Sub
        End If

        ' The preview is 3 px narrower than the button and half its height.
        Dim w As Integer = Math.Max(1, КН.Width - 3)
        Dim h As Integer = Math.Max(1, КН.Height \ 2)

        Dim mins(w - 1) As Single
        Dim maxs(w - 1) As Single
        For i = 0 To w - 1
            mins(i) = Single.MaxValue
            maxs(i) = Single.MinValue
        Next
        Dim maxAbs As Single = 0.0F

        Using reader As New AudioFileReader(ППзвук)
            Dim bytesPerSample As Integer = Math.Max(1, reader.WaveFormat.BitsPerSample \ 8)
            totalSamples = Math.Max(1L, reader.Length \ bytesPerSample)

            'Ограничение/коррекция диапазона вида
            viewStartFrac = Math.Max(0.0, Math.Min(1.0, viewStartFrac))
            ' Uses and clamps the shared view fields and overwrites the shared totalSamples. The
            ' thumbnail therefore shows the same fraction of its file as the main waveform shows
            ' of its own.
            viewLengthFrac = Math.Max(1.0 / totalSamples, Math.Min(1.0, viewLengthFrac))
            If viewStartFrac + viewLengthFrac > 1.0 Then viewStartFrac = 1.0 - viewLengthFrac

            'Диапазон по семплам 
            Dim startSample As Long = CLng(Math.Floor(viewStartFrac * totalSamples))
            Dim lenSamples As Long = CLng(Math.Floor(viewLengthFrac * totalSamples))
            If lenSamples < 1 Then lenSamples = 1
            Dim endSample As Long = Math.Min(totalSamples - 1, startSample + lenSamples - 1) 'получаем самый последний семпл

            Dim chunkSize = 8192
            Dim buffer(chunkSize - 1) As Single
            Dim samplesRead As Integer
            Dim globalIndex As Long = 0

            Do
                samplesRead = reader.Read(buffer, 0, buffer.Length) 'считываем от самого первого семпла
                If samplesRead <= 0 Then Exit Do

                For i = 0 To samplesRead - 1        'В цикле проходим по каждому семплу из того, что сейчас прочитали
                    Dim v = buffer(i)
                    Dim av = Math.Abs(v)
                    If av > maxAbs Then maxAbs = av

                    'Обрабатываем только фрагменты, которые хочет показать пользователь
                    If globalIndex >= startSample AndAlso globalIndex <= endSample Then
                        Dim relIndex As Long = globalIndex - startSample
                        Dim denom As Double = Math.Max(1.0, CDbl(endSample - startSample + 1))
                        Dim px As Integer = CInt(relIndex / denom * w)
                        If px < 0 Then px = 0
                        If px >= w Then px = w - 1
                        If v < mins(px) Then mins(px) = v
                        If v > maxs(px) Then maxs(px) = v
                    End If

                    globalIndex += 1
                    If globalIndex > endSample Then Exit Do
                Next
            Loop Until globalIndex > endSample

        End Using

        If maxAbs = 0.0F Then maxAbs = 1.0F

        'Создаем изображение и Graphics
        Dim bmp As Bitmap = New Bitmap(w, h, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            ' Alpha 0 makes the background fully transparent, so the button face shows around the
            ' shape.
            g.Clear(Color.FromArgb(0, 64, 64, 64)) 'фон весь полностью прозрачнй, с серо-черными указанными составляющими
            g.SmoothingMode = Drawing2D.SmoothingMode.None
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.None
            g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
            g.CompositingMode = Drawing2D.CompositingMode.SourceOver

            'Массив точек
            Dim outerPoints As New List(Of Point)(w)
            Dim innerPoints As New List(Of Point)(w)

            'Для нижнего контура (innerPoints) храню y=h-1 для всех x (вместо center)
            Dim bottomY As Integer = h - 1
            ' When no column has a positive peak, nothing is filled and the button image stays
            ' fully transparent.
            Dim anySample As Boolean = False 'True, если хотя бы один семпл принес ненулевую высоту

            For i = 0 To w - 1
                'Берём только максимальные значения (mx = maxs(i)), без учёта отрицательных (mn).
                'Это даёт "половинную" заливку от нижнего края (центр) вверх.
                Dim mx As Single = maxs(i)
                If mx = Single.MinValue Then mx = 0.0F

                ' Only positive peaks are used, so the shape rises from the bottom edge and
                ' negative halves are not shown.
                Dim rawPos As Single = Math.Max(0.0F, mx)
                If rawPos > 0.0F Then anySample = True

                Dim valueForGeometry As Single = rawPos / maxAbs
                ' Example with h = 20 (bottomY 19) and a value of 0.5: CInt(9.5) rounds to even,
                ' so ymax is 10. A value of 1 gives the top row.
                Dim ymax As Integer = CInt((1.0F - valueForGeometry) * bottomY)
                If ymax < 0 Then ymax = 0
                If ymax > bottomY Then ymax = bottomY

                outerPoints.Add(New Point(i, ymax))     'верхний контур
                innerPoints.Add(New Point(i, bottomY))   'нижний контур всегда по низу
            Next

            Using pathOuter As New Drawing2D.GraphicsPath()
                If anySample AndAlso outerPoints.Count > 0 Then
                    Dim poly(0 To outerPoints.Count + innerPoints.Count - 1) As Point
                    Dim idxp = 0
                    For i = 0 To outerPoints.Count - 1 'прямой обход по верхнему контуру
                        poly(idxp) = outerPoints(i)
                        idxp += 1
                    Next
                    For i = innerPoints.Count - 1 To 0 Step -1 'обратный обход по нижнему контуру (innerPoints = bottomY)
                        poly(idxp) = innerPoints(i)
                        idxp += 1
                    Next

                    pathOuter.AddPolygon(poly)
                    pathOuter.FillMode = Drawing2D.FillMode.Winding

                    Using brush As New SolidBrush(Color.FromArgb(80, 80, 80))
                        g.FillPath(brush, pathOuter)
                    End Using
                End If
            End Using
        End Using

        'Назначаем результат в кнопку и waveBmp_КН
        If КН.Image IsNot Nothing Then
            Dim old = КН.Image
            КН.Image = Nothing
            old.Dispose()
        End If

        waveBmp_КН = bmp
        КН.Image = CType(waveBmp_КН.Clone(), Bitmap)

        Прорисовано_ЗВ_волн += 1   'увеличиваем счетчик отрисованных волн

    End Sub

    ''' <summary>
    ''' Negative or positive e.Delta only selects the direction. The anchor is the cursor's column
    ''' clamped to 0..Width-1.
    ''' </summary>
    Private Sub ЗВ_волна_PB_MouseWheel(sender As Object, e As MouseEventArgs)
        e_Delta = e.Delta
        Dim screenPos = Cursor.Position
        Dim clientPos = ЗВ_волна_PB.PointToClient(screenPos)    'координаты с учётом позиции ЗВ_волна_PB
        Dim mousePos As Integer = Math.Max(0, Math.Min(ЗВ_волна_PB.Width - 1, clientPos.X))
        ЗВ_волна_PB_MouseWheellll(sender, e_Delta, mousePos)
    End Sub

    Private Sub ЗВ_волна_PB_MouseWheellll(sender, e_Delta, Поз_привязки)
        If Активная_ЗВ_form Is Nothing Then Exit Sub
        Dim ППзвук = CType(Активная_ЗВ_form, ЗВ_form).ППзвук
        If String.IsNullOrEmpty(ППзвук) OrElse Not File.Exists(ППзвук) Then ЗВ_волна_PB.Image = Nothing : Exit Sub
        ' totalSamples is set by the last waveform or thumbnail drawn and is used below as the
        ' minimum-length limit.
        If totalSamples <= 0 Then Exit Sub

        'Позиция курсора в единицах массива (0 .. Width-1), т.е. количество пикселей слева
        Dim mousePixel As Integer = Math.Max(0, Math.Min(ЗВ_волна_PB.Width - 1, Поз_привязки))
        'Положение курсора в якорной (фиксированной) точке до зума (в долях от 0 до 1)
        Dim anchorFrac As Double = CDbl(mousePixel) / Math.Max(1, ЗВ_волна_PB.Width)
        'Положение якоря в долях от всей длины звука
        Dim rawBase As Double = viewStartFrac + (anchorFrac * viewLengthFrac)
        rawBase = Math.Max(0.0, Math.Min(1.0, rawBase))

        'Сдвиг видимой области
        'Удерживая шифт при крутке колёсика, происходит сдвиг всей видимой части на 0,1 от длины видимой части или доходит до начала/конца аудио
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            ' Shift pans by 10% of the view length. A positive delta moves toward the end, and the
            ' start is kept within 0..1-length.
            Dim shiftFrac As Double = viewLengthFrac * 0.1
            If e_Delta > 0 Then viewStartFrac += shiftFrac Else viewStartFrac -= shiftFrac
            viewStartFrac = Math.Max(0.0, Math.Min(1.0 - viewLengthFrac, viewStartFrac))
        Else 'если шифт не зажат, то идёт расчет ниже
            'Нормальный режим Zoom
            Dim factor = If(e_Delta > 0, 0.5, 2.0) 'при увеличении длина вида уменьшается в 2 раза, при уменьшении - увеличивается в 2 раза
            Dim newLengthFrac As Double = viewLengthFrac * factor
            Dim minFrac As Double = 1.0 / Math.Max(1L, totalSamples)
            If newLengthFrac < minFrac Then newLengthFrac = minFrac
            If newLengthFrac > 1.0 Then newLengthFrac = 1.0

            'Доля положения якоря внутри текущего вида
            Dim anchorRadio As Double = 0.5
            ' Keeps the sample under the cursor at the same column. Example: anchor 0.375, ratio
            ' 0.25, new length 0.25 give a new start of 0.3125, and 0.3125 + 0.25·0.25 = 0.375.
            If viewLengthFrac > 0 Then anchorRadio = (rawBase - viewStartFrac) / viewLengthFrac 'где rawBase это все еще анкор в числах
            anchorRadio = Math.Max(0.0, Math.Min(1.0, anchorRadio))

            Dim newStartFrac As Double = rawBase - (anchorRadio * newLengthFrac)
            ' At the sound's edges this clamp shifts the anchor away from the cursor.
            newStartFrac = Math.Max(0.0, Math.Min(1.0 - newLengthFrac, newStartFrac))


            'Обновляем состояние вида
            viewStartFrac = newStartFrac
            viewLengthFrac = newLengthFrac
        End If 'после этого Load_wave_form прорисуется вместе с новым видом
        Load_wave_form(ППзвук)
        Заливка_отыгранной_части()
    End Sub

    Private Sub ЗВ_волна_PB_MouseClick(sender As Object, e As MouseEventArgs)
        If waveBmp Is Nothing Then Exit Sub

        Dim pxInt As Integer = e.X  'Координаты с учётом позиции ЗВ_волна_PB координаты нажатия

        'Границы
        If pxInt < 0 Then pxInt = 0
        If pxInt >= waveBmp.Width Then pxInt = waveBmp.Width - 1

        ' Example: click at 400 of 800 with view 0.25..0.75 puts the marker at 0.5.
        Dim frac As Double = pxInt / Math.Max(1, waveBmp.Width)
        Зел_маркер_fraction = viewStartFrac + frac * viewLengthFrac
        'Определяем границы (от 0 до 1)
        Зел_маркер_fraction = Math.Max(0.0, Math.Min(1.0, Зел_маркер_fraction))

        ' When the panel has no reader, the value is not stored there. Рисуем_маркеры then reloads
        ' the panel's value, so the drawn marker does not move.
        If Активная_ЗВ_form IsNot Nothing AndAlso CType(Активная_ЗВ_form, ЗВ_form).NApl.audioFile_Reader IsNot Nothing Then
            CType(Активная_ЗВ_form, ЗВ_form).Зел_маркер_fraction = Зел_маркер_fraction 'Сохраняем в соответствующей ЗВ
        End If

        Рисуем_маркеры()
    End Sub

    'Риосвание и перерисовка маркеров
    Public Sub Рисуем_маркеры()
        If Активная_ЗВ_form Is Nothing Then Exit Sub
        If waveBmp Is Nothing Then Exit Sub

        ' Drawing on a fresh clone of waveBmp keeps markers from previous draws from piling up.
        Dim tempBmp = CType(waveBmp.Clone(), Bitmap)
        Using gg As Graphics = Graphics.FromImage(tempBmp)
            gg.SmoothingMode = Drawing2D.SmoothingMode.None
            gg.PixelOffsetMode = Drawing2D.PixelOffsetMode.None

            'Нарисовать зелёный маркер на tempBmp, если он в пределах вида - в центре pixel:
            Зел_маркер_fraction = CType(Активная_ЗВ_form, ЗВ_form).Зел_маркер_fraction
            ' A negative fraction hides the marker, and so does a position outside the visible
            ' range.
            If Зел_маркер_fraction >= 0 AndAlso Зел_маркер_fraction >= viewStartFrac AndAlso Зел_маркер_fraction <= viewStartFrac + viewLengthFrac Then
                ' Example: marker 0.5, view start 0.25, length 0.5 and width 800 give column 400.
                Dim markerPx As Integer = CInt(((Зел_маркер_fraction - viewStartFrac) / viewLengthFrac) * tempBmp.Width)
                markerPx = Math.Max(0, Math.Min(tempBmp.Width - 1, markerPx))
                Using pen As New Pen(Color.LimeGreen, 1)
                    pen.Alignment = PenAlignment.Center
                    gg.DrawLine(pen, markerPx, 0, markerPx, tempBmp.Height - 1)
                End Using
            End If

            'добавляем белый маркер звука на tempBmp, если он в пределах вида (после зелёного, чтобы оказаться выше него) - в центре pixel
            Бел_маркер_fraction = CType(Активная_ЗВ_form, ЗВ_form).Бел_маркер_fraction
            If Бел_маркер_fraction >= 0 AndAlso Бел_маркер_fraction >= viewStartFrac AndAlso Бел_маркер_fraction <= viewStartFrac + viewLengthFrac Then
                Dim markerPx As Integer = CInt(((Бел_маркер_fraction - viewStartFrac) / viewLengthFrac) * tempBmp.Width)
                markerPx = Math.Max(0, Math.Min(tempBmp.Width - 1, markerPx))
                Using penBelMarker = New Pen(Color.Gainsboro, 1)
                    penBelMarker.Alignment = PenAlignment.Center
                    gg.DrawLine(penBelMarker, markerPx, 0, markerPx, tempBmp.Height - 1)
                End Using
            End If
        End Using

        'Заменяем PictureBox
        If ЗВ_волна_PB.Image IsNot Nothing Then
            Dim oldBmp = CType(ЗВ_волна_PB.Image.Clone(), Bitmap)
            ЗВ_волна_PB.Image.Dispose()
            oldBmp.Dispose()
        End If
        ЗВ_волна_PB.Image = CType(tempBmp.Clone(), Bitmap)
        tempBmp.Dispose()

    End Sub

    'Перерисовка Зеленых маркеров назад из настроек спектра
    Public Sub Рисуем_маркеры_зел_из_наср_спект()
        If Активная_ЗВ_form Is Nothing Then Exit Sub
        If waveBmp Is Nothing Then Exit Sub

        Dim tempBmp = CType(waveBmp.Clone(), Bitmap)
        Using gg As Graphics = Graphics.FromImage(tempBmp)
            gg.SmoothingMode = Drawing2D.SmoothingMode.None
            gg.PixelOffsetMode = Drawing2D.PixelOffsetMode.None

            'Нарисовать зелёный маркер на tempBmp, если он в пределах вида - в центре pixel:
            Зел_маркер_fraction = CType(Активная_ЗВ_form, ЗВ_form).Зел_маркер_fraction
            If Зел_маркер_fraction >= 0 AndAlso Зел_маркер_fraction >= viewStartFrac AndAlso Зел_маркер_fraction <= viewStartFrac + viewLengthFrac Then
                Dim markerPx As Integer = CInt(((Зел_маркер_fraction - viewStartFrac) / viewLengthFrac) * tempBmp.Width)
                markerPx = Math.Max(0, Math.Min(tempBmp.Width - 1, markerPx))
                Using pen As New Pen(Color.LimeGreen, 1)
                    pen.Alignment = PenAlignment.Center
                    gg.DrawLine(pen, markerPx, 0, markerPx, tempBmp.Height - 1)
                End Using
            End If

            'добавляем белый маркер звука на tempBmp, если он в пределах вида (после зелёного, чтобы оказаться выше него) - в центре pixel
            Бел_маркер_fraction = CType(Активная_ЗВ_form, ЗВ_form).Бел_маркер_fraction
            If Бел_маркер_fraction >= 0 AndAlso Бел_маркер_fraction >= viewStartFrac AndAlso Бел_маркер_fraction <= viewStartFrac + viewLengthFrac Then
                Dim markerPx As Integer = CInt(((Бел_маркер_fraction - viewStartFrac) / viewLengthFrac) * tempBmp.Width)
                markerPx = Math.Max(0, Math.Min(tempBmp.Width - 1, markerPx))
                Using penBelMarker = New Pen(Color.Gainsboro, 1)
                    penBelMarker.Alignment = PenAlignment.Center
                    gg.DrawLine(penBelMarker, markerPx, 0, markerPx, tempBmp.Height - 1)
                End Using
            End If
        End Using

        'Заменяем PictureBox
        If ЗВ_волна_PB.Image IsNot Nothing Then
            Dim oldBmp = CType(ЗВ_волна_PB.Image.Clone(), Bitmap)
            ЗВ_волна_PB.Image.Dispose()
            oldBmp.Dispose()
        End If
        ЗВ_волна_PB.Image = CType(tempBmp.Clone(), Bitmap)
        tempBmp.Dispose()

    End Sub

    Public Sub Рисуем_бел_маркер()
        If Активная_ЗВ_form Is Nothing Then Exit Sub
        Dim pbW As Integer = Math.Max(1, ЗВ_волна_PB.Width)
        Dim pbH As Integer = Math.Max(1, ЗВ_волна_PB.Height)

        Dim bmp As Bitmap = New Bitmap(pbW, pbH, PixelFormat.Format32bppArgb)

        If bmp IsNot Nothing Then
            Dim tempBmp = CType(bmp.Clone(), Bitmap)
            Using gg As Graphics = Graphics.FromImage(tempBmp)
                gg.SmoothingMode = Drawing2D.SmoothingMode.None
                gg.PixelOffsetMode = Drawing2D.PixelOffsetMode.None

                'добавляем белый маркер звука на tempBmp, если он в пределах вида (после зелёного, чтобы оказаться выше него) - в центре pixel
                Бел_маркер_fraction = CType(Активная_ЗВ_form, ЗВ_form).Бел_маркер_fraction
                If Бел_маркер_fraction >= 0 AndAlso Бел_маркер_fraction >= viewStartFrac AndAlso Бел_маркер_fraction <= viewStartFrac + viewLengthFrac Then
                    Dim markerPx As Integer = CInt(((Бел_маркер_fraction - viewStartFrac) / viewLengthFrac) * tempBmp.Width)
                    markerPx = Math.Max(0, Math.Min(tempBmp.Width - 1, markerPx))
                    Using penBelMarker = New Pen(Color.LimeGreen, 1)
                        penBelMarker.Alignment = PenAlignment.Center
                        gg.DrawLine(penBelMarker, markerPx, 0, markerPx, tempBmp.Height - 1)
                    End Using
                End If
            End Using

            If ЗВ_волна_PB.Image IsNot Nothing Then
                Dim oldBmp = CType(ЗВ_волна_PB.Image.Clone(), Bitmap)
                oldBmp.Dispose()
            End If
            tempBmp.Dispose()
        End If
    End Sub

    'Перерисовка Белых маркеров на ЗВ покадрово со звуком
    Public Sub Воткнуть_бел_маркер_в_тек_позицию()
        If Активная_ЗВ_form Is Nothing Then Exit Sub
        ' At position 0 nothing is updated, so the white marker and fill first appear once
        ' playback has advanced.
        If CType(Активная_ЗВ_form, ЗВ_form).NApl.audioFile_Reader.Position = 0 Then Exit Sub
        audioReaderFor_белый_маркер = CType(Активная_ЗВ_form, ЗВ_form).NApl.audioFile_Reader 'назначаем ЗВ с белым маркером
        If audioReaderFor_белый_маркер IsNot Nothing AndAlso waveBmp IsNot Nothing Then
            Dim w As Integer = waveBmp.Width
            Dim h As Integer = waveBmp.Height

            ' читаем позицию проигрывания и получаем фракцию
            Try
                ' A byte-based ratio. Example: Position 1,764,000 of Length 3,528,000 gives 0.5.
                If audioReaderFor_белый_маркер.Length > 0 Then
                    Бел_маркер_fraction = audioReaderFor_белый_маркер.Position / audioReaderFor_белый_маркер.Length
                Else
                    Бел_маркер_fraction = 0.0
                End If
            Catch
                Бел_маркер_fraction = 0.0
            End Try
            Бел_маркер_fraction = Math.Max(0.0, Math.Min(1.0, Бел_маркер_fraction))
            CType(Активная_ЗВ_form, ЗВ_form).Бел_маркер_fraction = Бел_маркер_fraction

            'определяем координаты позиции белого маркера на ЗВ с учётом расширения её на ЗВ_волна_PB (на разных мониторах по-разному - ноут и два десктопа)
            'здесь перевожу из координат всего звука в координаты видимой ЗВ
            Dim fraction As Double = (Бел_маркер_fraction - viewStartFrac) / viewLengthFrac
            playedPixels = 0 'это количество окрашиваемых пикс в зел фон на всю ширину ЗВ_волна_PB
            ' A fraction of 0 or less leaves no fill. Past the view end, the fill covers the full
            ' width.
            If fraction > 0 Then playedPixels = CInt(Math.Max(0, Math.Min(1, fraction)) * w)

            Dim tempBmp = CType(waveBmp.Clone(), Bitmap)
            Using g As Graphics = Graphics.FromImage(tempBmp)
                g.CompositingMode = Drawing2D.CompositingMode.SourceOver
                g.SmoothingMode = Drawing2D.SmoothingMode.None
                g.PixelOffsetMode = Drawing2D.PixelOffsetMode.None

                'зел фон всей обл от 0 до бел маркера
                If Настр.Оставлять_зел_заливку_при_ост_ролика_V.Checked Then
                    If playedPixels > 0 Then
                        ' Alpha 90 lets the waveform show through the played area.
                        Using brushPassed = New SolidBrush(Color.FromArgb(90, Color.LimeGreen))
                            g.FillRectangle(brushPassed, 0, 0, playedPixels, h)
                        End Using
                    End If
                End If

                'добавляем белый маркер на tempBmp, если он в пределах вида - в центре pixel
                If Бел_маркер_fraction >= 0 AndAlso Бел_маркер_fraction >= viewStartFrac AndAlso Бел_маркер_fraction <= viewStartFrac + viewLengthFrac Then
                    Dim markerPx As Integer = CInt(((Бел_маркер_fraction - viewStartFrac) / viewLengthFrac) * w)
                    markerPx = Math.Max(0, Math.Min(w - 1, markerPx))
                    Using penBelMarker = New Pen(Color.Gainsboro, 1)
                        penBelMarker.Alignment = PenAlignment.Center
                        g.DrawLine(penBelMarker, markerPx, 0, markerPx, h - 1)
                    End Using
                End If

                'добавляем зел маркер на tempBmp, если он в пределах вида - в центре pixel
                If Зел_маркер_fraction >= 0 AndAlso Зел_маркер_fraction >= viewStartFrac AndAlso Зел_маркер_fraction <= viewStartFrac + viewLengthFrac Then
                    fraction = (Зел_маркер_fraction - viewStartFrac) / viewLengthFrac
                    Dim markerPx As Integer = CInt(fraction * tempBmp.Width)
                    markerPx = Math.Max(0, Math.Min(tempBmp.Width - 1, markerPx))
                    Using penGreenMarker = New Pen(Color.LimeGreen, 1)
                        penGreenMarker.Alignment = PenAlignment.Center
                        g.DrawLine(penGreenMarker, markerPx, 0, markerPx, tempBmp.Height - 1)
                    End Using
                End If
            End Using

            'Заменяем PictureBox
            If ЗВ_волна_PB.Image IsNot Nothing Then
                Dim oldBmp = ЗВ_волна_PB.Image
                ЗВ_волна_PB.Image = Nothing
                oldBmp.Dispose()
            End If
            ЗВ_волна_PB.Image = CType(tempBmp.Clone(), Bitmap)
        End If
    End Sub

    'Звук в координатах кликнутой позиции с изменением сдвига и длительности передается в ЗВ
    Private Sub ЗВ_волна_PB_MouseDoubleClick(sender As Object, e As MouseEventArgs)
        If audioReaderForPlay Is Nothing Then Exit Sub
        If waveOut Is Nothing Then Exit Sub
        If waveBmp Is Nothing Then Exit Sub
        'Получаем координаты двойного клика на ЗВ_волна_PB
        Dim pxInt As Integer = Math.Max(0, Math.Min(waveBmp.Width - 1, e.X))
        ' Example: double-click at 200 of 800 with view 0.25..0.75 gives 0.375.
        Dim frac As Double = pxInt / Math.Max(1, waveBmp.Width)

        'Вычисляем позицию нового зеленого маркера
        Зел_маркер_fraction = viewStartFrac + frac * viewLengthFrac
        'Определяем границы (от 0 до 1)
        Зел_маркер_fraction = Math.Max(0.0, Math.Min(1.0, Зел_маркер_fraction))

        If Активная_ЗВ_form Is Nothing Then 'если ни одна из звуковых панелей не активна
            В_Tablo("Активная ЗВ панель не назначена." & vbCr &
            "Запустить звук невозможно." & vbCr &
            "Активируйте нужную звуковую панель" & vbCr &
            "и повторите попытку запустить звук с позиции маркера.", "Lemon")
            Exit Sub
        Else
            CType(Активная_ЗВ_form, ЗВ_form).Play_from_зел_маркер()
        End If
    End Sub

End Class
