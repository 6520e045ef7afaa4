' Tears down everything hosted in PANELL, resets the editor card Свва_юнита, releases audio and
' waveform objects, drives the custom volume and pan sliders, keeps the active ЗВ_form highlighted
' and shows a CPU/RAM readout. The two sliders share one pattern: dragging, the wheel, the default
' buttons and PANN all write a number into Громк_служ_lbl or Пан_служ_lbl. That label's
' TextChanged handler then places the slider button, passes the value to the active ЗВ_form and
' copies it into the card. Активная_ЗВ_form is the shared pointer that clicks, stop, highlight and
' slider handlers all read, and the teardown methods set it back to Nothing.
Option Compare Text
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Drawing.Drawing2D
Imports NAudio
Imports NAudio.Wave
Imports NAudio.Dsp
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Management
Imports Microsoft.VisualBasic.Devices
Partial Public Class ФормА
    Inherits Form

    ''' <summary>
    ''' Stops and disposes every ЗВ_form, including those nested inside each TXT_form, before
    ''' closing the remaining forms. It then resets the labels, sliders and buttons and clears both
    ''' active-panel references.
    ''' </summary>
    Private Sub Очистить_спектакль()
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()
        Несущ_карт = 0
        Несущ_звук = 0
        Top_Tablo_RR.Text = ""
        Очистить_поле_ЗВ_волны()
        Метка_тек_сцены_PB.Hide()
        Метка_акт_ЗВ_панели_PB.Hide()
        Dim Панель As Form
        ' Each of the five passes queries PANELL.Controls again, so a panel that one pass leaves
        ' in the collection is disposed on a later pass.
        For j As Integer = 0 To 4
            For Each ЗВ_пан As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
                ЗВ_пан.NApl.StopAudio()
                ЗВ_пан.Dispose()
            Next
            For Each T_form As TXT_form In PANELL.Controls.OfType(Of TXT_form)()
                ' A TXT_form has its own PANELL, so its ЗВ_form children are stopped and disposed
                ' before the TXT_form itself is disposed.
                For Each ЗВ_пан As ЗВ_form In T_form.PANELL.Controls.OfType(Of ЗВ_form)()
                    ЗВ_пан.NApl.StopAudio()
                    ЗВ_пан.Dispose()
                Next
                T_form.Dispose()
            Next
        Next
        For j As Integer = 0 To 4
            ' Walks the index from the end, so closing a form does not shift the positions of the
            ' forms still to visit.
            For c As Integer = PANELL.Controls.OfType(Of Form)().Count - 1 To 0 Step -1
                Панель = PANELL.Controls.OfType(Of Form)()(c)
                If Панель IsNot Nothing Then
                    Панель.Close()
                    Панель.Dispose()
                    Панель = Nothing
                End If
                ' Lets queued window messages from Close run before the next form is taken.
                Application.DoEvents()
            Next
        Next
        Удалить_прежние_кнн_сцен()
        Спектакль_lbl.Text = ""
        Index_тб.Text = ""
        Назв_нов_спектакля = ""
        Все_БП_ЗВ_панели_наверх_кн.Text = ""

        Полз_LR_в_положение_по_умолч_50()
        Полз_ГР_в_положение_по_умолч_50()
        Полз_LR_кн.ForeColor = Color.Black
        Полз_ГР_кн.ForeColor = Color.Black

        PB.BackgroundImage = Nothing
        Стоп_акт_ролик_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
        Стоп_акт_ролик_кн.Image = Nothing
        Ред_TXT_можно = False
        Ред_TXT_можно_нельзя()
        Панелей_lbl.Text = Получить_список_всех_ЗВ_form.Count.ToString
        Панелей_lbl.ForeColor = Color.WhiteSmoke
        Обнулить_поля_карточки_панели()
        Обновить_кнн_Сцен_кн.Top = 128
        Обновить_кнн_Сцен_кн.Top = Образец_кн_Сцена.Top
        Удалить_неисп_карт_и_звуки_спектакля_кн.Enabled = False
        Открыть_в_аудио_ред_1_кн.Enabled = False
        Открыть_в_аудио_ред_2_кн.Enabled = False
        Папка_картинок_кн.Enabled = False
        Папка_звуков_кн.Enabled = False
        Сохр_маркер_кн.Enabled = False
        Обнов_маркеры_кн.Enabled = False
        Активная_ЗВ_form = Nothing
        Свва_юнита.Редактируемая_ЗВ_form = Nothing
        Освободить_память()
        Cursor = Cursors.Hand

    End Sub
    ''' <summary>
    ''' Each release step sits in its own Try, so one failing Dispose or Stop does not stop the
    ''' later steps from running.
    ''' </summary>
    Private Sub Освободить_ресурсы_спектакля()
        Try
            ' The player is stopped before it is disposed, and the field is set to Nothing even if
            ' either call throws.
            If waveOut IsNot Nothing Then
                Try
                    waveOut.Stop()
                Catch
                End Try
                Try
                    waveOut.Dispose()
                Catch
                End Try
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
            If waveBmp_КН IsNot Nothing Then
                waveBmp_КН.Dispose()
                waveBmp_КН = Nothing
            End If
        Catch
        End Try
        'Очистка PictureBoxes :
        Try
            ' Detaches the image from the PictureBox before disposing it, so the control never
            ' paints a disposed image.
            If ЗВ_волна_PB IsNot Nothing Then
                Dim img As Image = ЗВ_волна_PB.Image
                If img IsNot Nothing Then
                    ЗВ_волна_PB.Image = Nothing
                    img.Dispose()
                End If
            End If
        Catch
        End Try
        'Очистка списков выделений (если используются):
        Try
            selectedForms?.Clear()
        Catch
        End Try
        Try
            dragStartPositions?.Clear()
        Catch
        End Try
        'принудительная сборка мусора и сжатие буферов:
        Try
            ' The second Collect reclaims objects whose finalizers ran during
            ' WaitForPendingFinalizers.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.Collect()
        Catch
        End Try
        Try
            ' Passing -1 for both sizes asks Windows to trim the process working set.
            SetProcessWorkingSetSize(Process.GetCurrentProcess.Handle, -1, -1)
        Catch
        End Try
    End Sub
    '--------------------------------------
    Public Sub Очистить_поле_ЗВ_волны()
        If waveBmp IsNot Nothing Then
            Dim oldWaveBmp As Bitmap = waveBmp
            waveBmp = Nothing ' сначала уберём ссылку
            oldWaveBmp.Dispose() ' потом безопасно уничтожим
        End If
        ЗВ_волна_PB.Image = waveBmp
        ЗВ_волна_PB.Image = Nothing
        ' Sets each Zakr bar to the full height of its Ind counterpart.
        Zakr_LL.Height = Ind_LL.Height
        Zakr_RR.Height = Ind_RR.Height
    End Sub
    ''' <summary>
    ''' Balance 0 and volume 50 here match the defaults set by Полз_LR_в_положение_по_умолч_50 and
    ''' Полз_ГР_в_положение_по_умолч_50.
    ''' </summary>
    Public Sub Обнулить_поля_карточки_панели()
        Свва_юнита.Text = ""
        Свва_юнита.Надпись_тб.Text = ""
        Свва_юнита.Дублир_текста_кн_тб.Text = ""
        Свва_юнита.RTB_привязки_тб.Text = ""
        Свва_юнита.КЛЮЧ_слово_тб.Text = ""
        Свва_юнита.ПП_карт_тб.Text = ""
        Свва_юнита.ПП_звук_тб.Text = ""
        Свва_юнита.ПП_карт_тб.BackColor = Свва_юнита.RTB_привязки_тб.BackColor
        Свва_юнита.ПП_звук_тб.BackColor = Свва_юнита.RTB_привязки_тб.BackColor
        Свва_юнита.idid_ЗВ_устрва_lbl.Text = ""
        Свва_юнита.nnnn_ЗВ_устрва_lbl.Text = ""
        Свва_юнита.ID_ЗВ_устрва_lbl.Text = ""
        Свва_юнита.назв_ЗВ_устрва_lbl.Text = ""
        Свва_юнита.Дв_балнс.Value = 0
        Свва_юнита.Дв_громк.Value = 50
        Свва_юнита.Размр_карт_lbl.Text = ""
        Свва_юнита.Объём_карт_lbl.Text = ""
        Свва_юнита.Назвв_карт_lbl.Text = ""
        Свва_юнита.Расш_карт_lbl.Text = ""
        Свва_юнита.PB.BackgroundImage = Nothing
        Свва_юнита.PB_предв_просм.BackgroundImage = Nothing
        Свва_юнита.PB_48.BackgroundImage = Nothing
        Свва_юнита.ЗВ_устрва_табл.ClearSelection()
        Свва_юнита.ПРИМЕНИТЬ_кн.Enabled = False
        Свва_юнита.ПРИМЕНИТЬ_и_закрыть_кн.Enabled = False
        ПРИМЕНИТЬ_кн.Enabled = False
    End Sub
    Private Sub Пров_сущ_роликов_и_картинок_кн_Click(sender As Object, e As EventArgs) Handles Пров_сущ_роликов_и_картинок_кн.Click
        Пров_сущ_роликов_и_картинок()
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Both counters are zeroed before the scan and read after every top-level and nested ЗВ_form
    ''' has been checked, so the report covers only this pass.
    ''' </summary>
    Public Sub Пров_сущ_роликов_и_картинок()
        Несущ_карт = 0
        Несущ_звук = 0
        For Each ЗВ_пан As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)()
            ЗВ_пан.Пров_сущ_карт_и_звука()
        Next
        For Each T_form As TXT_form In PANELL.Controls.OfType(Of TXT_form)()
            For Each ЗВ_пан As ЗВ_form In T_form.PANELL.Controls.OfType(Of ЗВ_form)()
                ЗВ_пан.Пров_сущ_карт_и_звука()
            Next
        Next
        ' With the checkbox on, picture and sound counts pick one of three messages; for example 2
        ' pictures and 0 sounds gives only the picture message. With it off, only missing sounds
        ' are reported.
        If Настр.Красным_помечать_тчк.Checked Then
            If Несущ_карт > 0 And Несущ_звук = 0 Then В_Tablo("Обнаружено  " & Несущ_карт.ToString & "  несуществующих или неназначенных картинок.", "Lemon")
            If Несущ_карт = 0 And Несущ_звук > 0 Then В_Tablo("Обнаружено  " & Несущ_звук.ToString & "  несуществующих или неназначенных ЗВ файлов.", "Lemon")
            If Несущ_карт > 0 And Несущ_звук > 0 Then В_Tablo("Обнаружено  " & Несущ_карт.ToString & "  несуществующих или неназначенных картинок." & vbCr & "Обнаружено  " & Несущ_звук.ToString & "  несуществующих или неназначенных ЗВ файлов.", "Lemon")
        Else
            If Несущ_звук > 0 Then В_Tablo("Обнаружено  " & Несущ_звук.ToString & "  несуществующих или неназначенных ЗВ файлов.", "Lemon")
        End If
    End Sub

    ''' <summary>
    ''' Goes through Application.OpenForms rather than PANELL.Controls, so it reaches every open
    ''' ЗВ_form whatever its parent.
    ''' </summary>
    Public Sub ДеАктивировать_ЗВпанели()
        For Each panel As Form In Application.OpenForms
            If TypeOf panel Is ЗВ_form Then
                CType(panel, ЗВ_form).ДЕактивировать_ЗВ_form()
            End If
        Next
    End Sub

    Private Sub Полз_гр_кн_MouseDown(sender As Object, e As MouseEventArgs) Handles Полз_ГР_кн.MouseDown
        ' если кнопку зажали 
        If e.Button = MouseButtons.Left Then
            isDragging_гр = True
            ' Stores where inside the button the press landed, so the move handler shifts the
            ' button by the mouse delta instead of jumping to the cursor.
            mouseOffset_гр = New Point(0, e.Y)
        End If
    End Sub

    Private Sub Полз_гр_кн_MouseMove(sender As Object, e As MouseEventArgs) Handles Полз_ГР_кн.MouseMove
        If isDragging_гр Then
            ' новая позиция (доп проверка, чтобы ползунок оставался в пределах панели)
            Dim НовВысота As Integer = Полз_ГР_кн.Top + e.Y - mouseOffset_гр.Y
            If НовВысота < 0 Then НовВысота = 0
            If НовВысота > Lunka_дв_ГР_pnl.Height - Полз_ГР_кн.Height Then НовВысота = Lunka_дв_ГР_pnl.Height - Полз_ГР_кн.Height

            Полз_ГР_кн.Top = НовВысота
            ' Recomputes the volume from the new Top and writes it to the service label.
            Update_Громкость()

        End If
    End Sub
    Private Sub Lunka_дв_ГР_pnl_MouseWheel(sender As Object, e As MouseEventArgs)
        ' Определяем направление прокрутки.
        Dim Шаг As Integer
        ' Each wheel event moves the volume by exactly one, whatever the size of Delta.
        If e.Delta > 0 Then
            Шаг = +1 ' Прокрутка вверх.
        Else
            Шаг = -1 ' Прокрутка вниз.
        End If
        ' Takes the current value from the service label, clamps it to 0–100 and writes it back;
        ' setting the label's text runs the slider and player update.
        Dim ThisVolume As Integer = CInt(Громк_служ_lbl.Text)
        ThisVolume += Шаг
        Select Case ThisVolume
            Case > 100 : ThisVolume = 100
            Case < 0 : ThisVolume = 0
        End Select
        Громк_служ_lbl.Text = ThisVolume.ToString ' бросаем измен значение в служлэйбл.
    End Sub
    Private Sub Lunka_дв_LR_pnl_MouseWheel(sender As Object, e As MouseEventArgs)
    End Sub
    Private Sub ГГ_pnl_MouseWheel(sender As Object, e As MouseEventArgs)
        ' Marks the wheel event as handled so ГГ_pnl does not scroll on it.
        CType(e, HandledMouseEventArgs).Handled = True
    End Sub

    Private Sub Полз_гр_кн_MouseUp(sender As Object, e As MouseEventArgs) Handles Полз_ГР_кн.MouseUp
        ' если кнопку отпустили 
        isDragging_гр = False
    End Sub
    Public Property Громкость As Integer
        Get
            Return _громкость
        End Get
        Set(value As Integer)
            ' Out-of-range values are clamped; for example, 130 is stored as 100 and -5 as 0.
            _громкость = Math.Max(0, Math.Min(100, value))
        End Set
    End Property
    Private Sub Update_Громкость()
        Dim ДиапВысот As Integer = Lunka_дв_ГР_pnl.Height - Полз_ГР_кн.Height
        Dim КнопкаТоп As Integer = Полз_ГР_кн.Top
        ' Top 0 gives 100 and the bottom of the range gives 0; with a range of 160, Top 40 gives
        ' 100 - 25 = 75.
        _громкость = CInt(100 - КнопкаТоп * 100 / ДиапВысот)
        _громкость = Math.Max(0, Math.Min(100, _громкость))
        Громк_служ_lbl.Text = _громкость.ToString
    End Sub

    Private Sub Громк_служ_lbl_TextChanged(sender As Object, e As EventArgs) Handles Громк_служ_lbl.TextChanged
        Полз_ГР_кн.Text = Громк_служ_lbl.Text
        ' During a drag the mouse already placed the button, so it is only repositioned when the
        ' value came from elsewhere. With a 200-pixel well and a 40-pixel button, value 75 puts
        ' Top at 200 - 120 - 40 = 40, the inverse of Update_Громкость.
        If Not isDragging_гр Then
            Полз_ГР_в_положение_от_DD(CInt(Громк_служ_lbl.Text))
        End If
        If Not IsNothing(Активная_ЗВ_form) Then
            CType(Активная_ЗВ_form, ЗВ_form).Установить_громк_плеера_от_общего_TrBar()
            ' Any error from setting the card's Дв_громк value is swallowed, so the player still
            ' gets the new volume.
            Try
                Свва_юнита.Дв_громк.Value = CInt(Громк_служ_lbl.Text)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Centres the button, then sets the label to 50, whose TextChanged handler places the button
    ''' again from that value.
    ''' </summary>
    Public Sub Полз_ГР_в_положение_по_умолч_50()
        Полз_ГР_кн.Top = Lunka_дв_ГР_pnl.Height \ 2 - Полз_ГР_кн.Height \ 2
        Громк_служ_lbl.Text = CStr(50)
    End Sub
    '---------- аплит ГР с основной звуковой громкостью
    Public Sub Полз_ГР_в_положение_от_DD(DD As Integer)
        ' диапазон смещения для кнопки в лунке
        Dim Диапазон As Integer = Lunka_дв_ГР_pnl.Height - Полз_ГР_кн.Height ' высота - высота ползуна
        ' нов позиция кн относительно dd
        Полз_ГР_кн.Top = Lunka_дв_ГР_pnl.Height - DD * Диапазон \ 100 - Полз_ГР_кн.Height
    End Sub
    '-------------------
    Private Sub Полз_LR_кн_MouseDown(sender As Object, e As MouseEventArgs) Handles Полз_LR_кн.MouseDown
        ' если кнопку зажали 
        If e.Button = MouseButtons.Left Then
            isDragging_LR = True
            mouseOffset_LR = New Point(0, e.X)
        End If
    End Sub

    Private Sub Полз_LR_кн_MouseMove(sender As Object, e As MouseEventArgs) Handles Полз_LR_кн.MouseMove
        ' Centres the button on the cursor's X position rather than keeping the grab offset.
        If isDragging_LR Then
            ' новая позиция (доп проверка, чтобы ползунок оставался в пределах панели)
            Dim newLeft As Integer = CInt(Полз_LR_кн.Left + e.X - Полз_LR_кн.Width / 2)
            ' ограничиваем координаты, чтобы ползунок не выходил за границы панели
            newLeft = Math.Max(0, newLeft)
            newLeft = Math.Min(Lunka_дв_LR_pnl.Width - Полз_LR_кн.Width, newLeft)
            Полз_LR_кн.Left = newLeft
            Update_LR()
        End If
    End Sub

    Private Sub Полз_LR_кн_MouseUp(sender As Object, e As MouseEventArgs) Handles Полз_LR_кн.MouseUp
        ' если кнопку отпустили 
        isDragging_LR = False
    End Sub
    Public Property Панорама As Integer
        Get
            Return _панорама
        End Get
        Set(value As Integer)
            _панорама = Math.Max(-100, Math.Min(100, value))
        End Set
    End Property
    ''' <summary>
    ''' Maps Left 0 to -100, the centre to 0 and the right end to 100; with a range of 160, Left 120
    ''' gives 120/160*200 - 100 = 50. A zero range yields 0.
    ''' </summary>
    Private Sub Update_LR()
        Dim leftPos As Integer = Полз_LR_кн.Left
        Dim range As Integer = Lunka_дв_LR_pnl.Width - Полз_LR_кн.Width
        If range = 0 Then
            PAN = 0
        Else
            PAN = CInt(leftPos / range * 200 - 100)
        End If
        Пан_служ_lbl.Text = PAN.ToString
    End Sub

    Private Sub Пан_служ_lbl_TextChanged(sender As Object, e As EventArgs) Handles Пан_служ_lbl.TextChanged
        Полз_LR_кн.Text = Пан_служ_lbl.Text
        ' As with volume, the button is repositioned from the label only when the change did not
        ' come from dragging.
        If Not isDragging_LR Then
            Полз_LR_в_положение_от_PAN(CInt(Пан_служ_lbl.Text))
        End If
        If Not IsNothing(Активная_ЗВ_form) Then
            CType(Активная_ЗВ_form, ЗВ_form).Установить_баланс_плеера_от_общего_TrBar()
            ' Any error from setting the card's Дв_балнс value is swallowed, so the player still
            ' gets the new balance.
            Try
                Свва_юнита.Дв_балнс.Value = CInt(Пан_служ_lbl.Text)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' If the label already reads 0, no TextChanged is raised, so the active panel is not notified
    ''' again.
    ''' </summary>
    Public Sub Полз_LR_в_положение_по_умолч_50()
        Полз_LR_кн.Left = Lunka_дв_LR_pnl.Width \ 2 - Полз_LR_кн.Width \ 2
        Пан_служ_lbl.Text = CStr(0)
    End Sub
    '---------- аплит LR в положение через PAN (с основным стерео балансом)
    Public Property PANN() As Integer
        Get
            Return PAN
        End Get
        Set(ByVal value As Integer)
            ' Clamps to -100..100 before the button is moved.
            PAN = Math.Max(-100, Math.Min(100, value)) ' Ensure the value is within -100 to 100
            Полз_LR_в_положение_от_PAN(PAN)
        End Set
    End Property
    Public Sub Полз_LR_в_положение_от_PAN(PAN As Integer)
        ' текущие размер лунки и ползунка кн
        Dim cw As Integer = Lunka_дв_LR_pnl.ClientSize.Width
        ' Left = (PAN + 100) / 200 * range; with a range of 160, PAN 50 gives 120. Writing the
        ' label re-enters this method through TextChanged with the same value, which leaves the
        ' text unchanged and stops there.
        Dim bw As Integer = Полз_LR_кн.Width
        ' диапазон смещения для кнопки в лунке
        Dim range As Integer = cw - bw

        ' новая позиция кн относительно панорамы 0-200
        Dim newLeft As Integer = CInt(((PAN - (-100)) / 200) * range)

        Полз_LR_кн.Left = newLeft
        Пан_служ_lbl.Text = PAN.ToString
    End Sub
    '-------------------

    Private Sub Деакт_все_TXT_панели_кн_Click(sender As Object, e As EventArgs) Handles Деакт_все_TXT_панели_кн.Click
        Деакт_все_TXT_панели()
        Focuss.Focus()
    End Sub
    Private Sub PANELL_Click(sender As Object, e As EventArgs) Handles PANELL.Click
        PANELL_клик()
    End Sub
    ''' <summary>
    ''' Keeps Ред_TXT_можно off while each TXT_form moves its sound panels, then restores the
    ''' earlier value and applies it through Ред_TXT_можно_нельзя.
    ''' </summary>
    Public Sub PANELL_клик()
        Сбросить_зелёное_выделение()
        Деакт_все_TXT_панели()
        Dim StateBefore As Boolean = Ред_TXT_можно
        Ред_TXT_можно = False
        For Each TXT_панн As TXT_form In PANELL.Controls.OfType(Of TXT_form)()
            TXT_панн.ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
        Next
        Показать_все_доч_формы()
        Ред_TXT_можно = StateBefore
        Ред_TXT_можно_нельзя()
    End Sub

    ''' <summary>
    ''' Clears the multi-selection, then re-activates the current active ЗВ_form and marks its edges
    ''' and time labels SandyBrown. With no active panel, the type-level call deactivates every
    ''' ЗВ_form.
    ''' </summary>
    Private Sub Сбросить_зелёное_выделение()
        Показать_все_доч_формы() 'сначала показать все ТХТ формы.
        Деакт_все_TXT_панели()
        selectedForms.Clear()
        If Активная_ЗВ_form IsNot Nothing Then
            Акт_ЗВ_панель = CType(Активная_ЗВ_form, ЗВ_form)
            CType(Активная_ЗВ_form, ЗВ_form).ДеАктивировать_остальн_ЗВпанели()
            CType(Активная_ЗВ_form, ЗВ_form).Активировать_ЗВ_form()
            Активная_ЗВ_form = Акт_ЗВ_панель
            Свва_юнита.Редактируемая_ЗВ_form = Акт_ЗВ_панель
            Акт_ЗВ_панель.age_TT.BackColor = Color.SandyBrown
            Акт_ЗВ_панель.age_RR.BackColor = Color.SandyBrown
            Акт_ЗВ_панель.age_BB.BackColor = Color.SandyBrown
            Акт_ЗВ_панель.age_LL.BackColor = Color.SandyBrown
            Акт_ЗВ_панель.age_TT.BringToFront()
            Акт_ЗВ_панель.age_RR.BringToFront()
            Акт_ЗВ_панель.age_BB.BringToFront()
            Акт_ЗВ_панель.age_LL.BringToFront()
            Акт_ЗВ_панель.Позиция_lbl.ForeColor = Color.Black
            Акт_ЗВ_панель.Осталось_lbl.ForeColor = Color.Black
            Акт_ЗВ_панель.Длитть_lbl.ForeColor = Color.Black
            Акт_ЗВ_панель.Позиция_lbl.BackColor = Color.SandyBrown
            Акт_ЗВ_панель.Осталось_lbl.BackColor = Color.SandyBrown
            Акт_ЗВ_панель.Длитть_lbl.BackColor = Color.SandyBrown
            В_Top_RR_Tablo(Replace(Акт_ЗВ_панель.Надпись, vbCrLf, " "), "Actpnl")
            ' Shows the active panel's picture in the main PB as well.
            PB.BackgroundImage = Акт_ЗВ_панель.PB.BackgroundImage
            Акт_ЗВ_панель.BringToFront()
        Else
            ЗВ_form.ДеАктивировать_остальн_ЗВпанели()
        End If
        Focuss.Focus()
    End Sub
    Private Sub Деакт_все_TXT_панели()
        ' Called on the type, so it deactivates every TXT_form before the active reference is
        ' cleared.
        TXT_form.ДеАктивировать_остальн_TXTпанели()
        Активная_TXT_form = Nothing
    End Sub
    Private Sub PB_MouseHover(sender As Object, e As EventArgs) Handles PB.MouseHover
    End Sub

    Private Sub PB_MouseClick(sender As Object, e As MouseEventArgs) Handles PB.MouseClick
        Dim Моргать As Boolean = True
        PB_Mouse_клик(Моргать)
    End Sub
    ''' <summary>
    ''' Brings the active ЗВ_form into view: shows its TXT_form parent if it has one, lifts panels
    ''' if this one is out of sight, activates it and can blink it.
    ''' </summary>
    Private Sub PB_Mouse_клик(Моргать As Boolean)
        If Активная_ЗВ_form IsNot Nothing Then
            Dim тек_тхт_форм As TXT_form = Nothing
            ' Tells a TXT_form parent apart by its type name; for any other parent, тек_тхт_форм
            ' stays Nothing.
            If CType(Активная_ЗВ_form.ParentForm, Form).GetType.ToString.Contains("TXT_form") Then
                тек_тхт_форм = CType(Активная_ЗВ_form.ParentForm, TXT_form)
            End If
            If тек_тхт_форм IsNot Nothing Then
                Try
                    ' A hidden TXT_form is moved to 52,68 before it is shown.
                    If Not тек_тхт_форм.Visible Then
                        тек_тхт_форм.Top = 52
                        тек_тхт_форм.Left = 68
                    End If
                    тек_тхт_форм.Visible = True
                    тек_тхт_форм.BringToFront()
                    тек_тхт_форм.Активировать_TXT_form()
                    тек_тхт_форм.Сцена_RTB.SelectionStart = тек_тхт_форм.Сцена_RTB.SelectionStart
                    тек_тхт_форм.Сцена_RTB.Focus()
                    тек_тхт_форм.Сцена_RTB.SelectionLength = 0
                Catch
                End Try
            End If
            If Активная_ЗВ_form IsNot Nothing Then
                Dim ыышш As Short = 0
                Dim аварневидно As Short = 0
                Try
                    ' Reduces to Top + Height\2 < 0, meaning more than half the panel lies above
                    ' PANELL; for example, Top -60 and Height 100 gives -10, which is counted.
                    If PANELL.Top + Активная_ЗВ_form.Top + Активная_ЗВ_form.Height \ 2 < PANELL.Top Then
                        ыышш += 1S
                    End If
                    ' Also counts a panel whose right edge reaches ГГ_pnl while its bottom is
                    ' below ГГ_pnl's top, or whose bottom is past PANELL's bottom.
                    If (Активная_ЗВ_form.Left + Активная_ЗВ_form.Width > ГГ_pnl.Left - 1 And PANELL.Top + Активная_ЗВ_form.Top + Активная_ЗВ_form.Height > PANELL.Top + ГГ_pnl.Top) Or PANELL.Top + Активная_ЗВ_form.Top + Активная_ЗВ_form.Height > PANELL.Top + PANELL.Height Then
                        аварневидно += 1S
                    End If
                Catch ex As Exception

                End Try
                If ыышш > 0 Or аварневидно > 0 Then
                    Все_БП_ЗВ_панели_наверх()
                End If
                Try
                    CType(Активная_ЗВ_form, ЗВ_form).ДеАктивировать_остальн_ЗВпанели()
                    CType(Активная_ЗВ_form, ЗВ_form).Активировать_ЗВ_form()
                    Активная_ЗВ_form.BringToFront()
                    If Моргать Then
                        ' Two hide/show cycles with 50 ms sleeps block the UI thread for about 200
                        ' ms.
                        For j As Integer = 1 To 2
                            Активная_ЗВ_form.Visible = False
                            Активная_ЗВ_form.SendToBack()
                            Активная_ЗВ_form.Refresh()
                            Thread.Sleep(50)
                            Активная_ЗВ_form.Visible = True
                            Активная_ЗВ_form.BringToFront()
                            Активная_ЗВ_form.Refresh()
                            Thread.Sleep(50)
                        Next
                    End If
                    CType(Активная_ЗВ_form, ЗВ_form).Focuss.Focus()
                Catch
                End Try
            End If
        End If
    End Sub

    Private Sub Стоп_акт_ролик_кн_Click(sender As Object, e As EventArgs) Handles Стоп_акт_ролик_кн.Click
        НИС_pnl.Hide()
        ' Stopping needs an active panel; without one, only a message is shown.
        If Активная_ЗВ_form Is Nothing Then
            В_Tablo("Активная ЗВ панель не назначена." & vbCr & "Возможно, она была удалена." & vbCr & "Для остановки звука ЗВ панель должна быть активирована.", "Lemon")
            Focuss.Focus()
        Else
            CType(Активная_ЗВ_form, ЗВ_form).Быстрый_плавный_СТОП()
            Focuss.Focus()
        End If
    End Sub

    Private Sub CPU_RAM_тмр_Tick(sender As Object, e As EventArgs) Handles CPU_RAM_тмр.Tick
        Отобразить_CPU_RAM()
    End Sub
    Private Sub Отобразить_CPU_RAM()
        Dim privateBytes As Long = System.Diagnostics.Process.GetCurrentProcess.PrivateMemorySize64
        ' Integer division gives whole megabytes; the fraction is dropped.
        Dim pblocal As Double = privateBytes \ (1024 * 1024)
        RAM_Mb_lbl.Text = pblocal.ToString & " Mb"
        Dim totalRAM As Long = CType(New ComputerInfo().TotalPhysicalMemory, Long) ' полное кол-во физической памяти
        Dim loadPB As Double = privateBytes / totalRAM * 100
        RAM_проц_lbl.Text = loadPB.ToString
        ' The bar width is the percentage rounded and then cut to a multiple of 8; for example,
        ' 37.6 rounds to 38, which becomes 32.
        RAM_pb.Width = CInt(CLng(loadPB) \ 8 * 8)
        CPU = CByte(CPU_ctr.NextValue)
        CPU_сум = CType(CPU_пред + CPU, Byte)
        ' Shows the mean of this sample and the previous one; for example, 30 and 50 give 40.
        CPU_сра = CByte(CPU_сум \ 2)
        CPU_проц_lbl.Text = CStr(CPU_сра)
        CPU_pb.Width = CInt(CPU_сра \ 8 * 8)
        CPU_пред = CPU
    End Sub

    Private Sub ЭлКлк_Л_MouseClick(sender As Object, e As MouseEventArgs) Handles ЭлКлкSS_Л.MouseClick, ЭлКлк_Л.MouseClick
        CPU_RAM_pnl.Visible = Not CPU_RAM_pnl.Visible
        ' The timer runs only while the readout is visible, and the text-formatting buttons take
        ' its place when it is hidden.
        CPU_RAM_тмр.Enabled = CPU_RAM_pnl.Visible
        If CPU_RAM_pnl.Visible Then CPU_RAM_pnl.BringToFront() Else Кнопки_форматир_текста_pnl.BringToFront()
        Кнопки_форматир_текста_pnl.Visible = Not CPU_RAM_pnl.Visible
        Top_Tablo_MM.Visible = False
        Ред_TXT_кн.BringToFront()
        Tablo_CENTR_lbl.Text = ""
        Tablo_CENTR_lbl.Hide()

    End Sub

    ''' <summary>
    ''' Hides all three tablo groups before releasing memory.
    ''' </summary>
    Private Sub Освободить_память_кн_Click(sender As Object, e As EventArgs) Handles Освободить_память_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()
        Освободить_память()
        Focuss.Focus()
    End Sub

End Class
