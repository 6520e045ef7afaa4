' Handles the main form's header bar and its sound (ЗВ) panels: it reveals hidden or off-field
' panels, clears red frames, creates new panels and places them on the main PANELL or inside a TXT
' form's own PANELL, switches edit mode, autosaves on the clock, shuts down and runs timer-driven
' licence checks. Each ЗВ panel's Tag holds its settings as a "•"-separated string whose second
' field names the TXT form it is bound to, and the reveal scan relies on that layout. Ред_можно
' gates adding panels, autosave and closing. Ред_можно_нельзя sets the header colour, and
' Top_lbl_BackColorChanged copies it to the other header controls.
Option Compare Text
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Imaging.ColorMatrix
Imports System.Drawing.Imaging.ImageAttributes
Imports NAudio.Wave
Imports System.Management
Partial Public Class ФормА
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears the tablo and hint areas and every red frame first, so after the scan the only red
    ''' frames are on panels this click moved or revealed. The whole scan runs four times, and
    ''' counts add up over the passes.
    ''' </summary>
    Private Sub Показать_все_ЗВ_панели_кн_Click(sender As Object, e As EventArgs) Handles Показать_все_ЗВ_панели_кн.Click
        HideTABLOs()
        HideTABLOs_Tablo()         ' (На табло)
        HideTABLOs_Подск()         ' (На подсказки)
        Снять_красную_рамку_со_всех_ЗВ_и_TXT_панелей()


        ' ii counts hidden ЗВ panels already placed on the current TXT field, so the next one sits
        ' further to the right.
        Dim ii As Short
        Dim N_скрытых As Short = 0
        ' Counts panels pulled back from outside the field. The same panel adds one for each edge
        ' it crossed, and each also adds to N_скрытых, which picks the final message.
        Dim N_беспризорников As Short = 0
        Dim ЗВ_frm As System.Windows.Forms.Form
        Dim TXT_frm As System.Windows.Forms.Form
        Dim c As Integer
        ' Ищем скрытые ЗВ панели, помечаем их КРАСНЫМ
        ' и притягиваем на поле своей ТКСТ панели
        For c = 1 To 4
            ' Walks backward by index over the child forms of PANELL. Every ЗВ check happens
            ' inside this TXT loop, so with no TXT form on PANELL nothing is moved.
            For t = PANELL.Controls.OfType(Of System.Windows.Forms.Form).Count - 1 To 0 Step -1
                TXT_frm = (PANELL.Controls.OfType(Of Form)()(t))
                If TXT_frm.Name.StartsWith("TXT ") Then
                    ii = 0
                    ' Ищем ЗВ панель
                    For x = PANELL.Controls.OfType(Of System.Windows.Forms.Form).Count - 1 To 0 Step -1
                        ЗВ_frm = (PANELL.Controls.OfType(Of Form)()(x))
                        If ЗВ_frm.Name.StartsWith("ЗВ ") Then
                            ' Index 1 of the Tag is the Поле_прив field, so this matches a hidden
                            ' panel to the TXT form named there. Option Compare Text makes the
                            ' name comparison ignore case. A Tag with no "•" would make index 1
                            ' fail.
                            If Not ЗВ_frm.Visible AndAlso TXT_frm.Name = Split(ЗВ_frm.Tag, "•")(1) Then
                                ' Placement trace for TXT Left 100, Width 200 and panel width 80:
                                ' the first panel gets 102, which the next check lifts to 104; the
                                ' second gets 148, the third 196. A fourth would get 244, ending
                                ' at 324, which is past 300, so it is pulled back to 218.
                                If ii = 0 Then ЗВ_frm.Left = TXT_frm.Left + 2
                                If ii > 0 Then ЗВ_frm.Left = TXT_frm.Left + 48 * ii
                                If ЗВ_frm.Left <= TXT_frm.Left + 2 Then ЗВ_frm.Left = TXT_frm.Left + 4 ' ЗВ не должен быть ближе 4 к левому краю поля прив
                                If (ЗВ_frm.Left + ЗВ_frm.Width) > (TXT_frm.Left + TXT_frm.Width) Then ЗВ_frm.Left = TXT_frm.Left + TXT_frm.Width - ЗВ_frm.Width - 2
                                ЗВ_frm.BringToFront()
                                ЗВ_frm.Visible = True
                                CType(ЗВ_frm, ЗВ_form).Пометить_ЗВ_панель_красной_рамкой()
                                ii += 1
                                N_скрытых += 1
                            Else
                                ' This branch takes panels that are visible or bound to another
                                ' field. Each edge check moves the panel inside the black field,
                                ' frames it red and counts it. A panel past the bottom goes to Top
                                ' 24, not to the lower edge.
                                If ЗВ_frm.Left <= 0 Then
                                    ЗВ_frm.Left = 6
                                    CType(ЗВ_frm, ЗВ_form).Пометить_ЗВ_панель_красной_рамкой()
                                    ЗВ_frm.BringToFront()
                                    ЗВ_frm.Visible = True
                                    N_беспризорников += 1
                                    N_скрытых += 1
                                End If
                                If (ЗВ_frm.Left + ЗВ_frm.Width) > (PANELL.Left + PANELL.Width + 1) Then
                                    ЗВ_frm.Left = PANELL.Left + PANELL.Width - ЗВ_frm.Width - 2
                                    CType(ЗВ_frm, ЗВ_form).Пометить_ЗВ_панель_красной_рамкой()
                                    ЗВ_frm.BringToFront()
                                    ЗВ_frm.Visible = True
                                    N_беспризорников += 1
                                    N_скрытых += 1
                                End If
                                If ЗВ_frm.Top < 0 Then
                                    ЗВ_frm.Top = 0
                                    CType(ЗВ_frm, ЗВ_form).Пометить_ЗВ_панель_красной_рамкой()
                                    ЗВ_frm.BringToFront()
                                    ЗВ_frm.Visible = True
                                    N_беспризорников += 1
                                    N_скрытых += 1
                                End If
                                If ЗВ_frm.Top > PANELL.Top + PANELL.Height - 2 Then
                                    ЗВ_frm.Top = 24
                                    CType(ЗВ_frm, ЗВ_form).Пометить_ЗВ_панель_красной_рамкой()
                                    ЗВ_frm.BringToFront()
                                    ЗВ_frm.Visible = True
                                    N_беспризорников += 1
                                    N_скрытых += 1
                                End If
                            End If
                        End If
                    Next
                End If

            Next

        Next

        ' Any moved or revealed panel gives the hint message. Only when nothing was found does the
        ' short tablo notice appear.
        If N_скрытых > 0 Then
            В_Подсказки("Обнаружены скрытые звуковые панели." & vbCr &
                "Они сделаны видимыми," & vbCr &
                "помечены красной рамкой" & vbCr &
                "до первого касания)" & vbCr &
                "и находятся посередине своих текстовых полей" & vbCr &
                "или на чёрном поле (беспризорные).", "Lemon")
        End If
        If N_скрытых = 0 Then
            В_Top_Tablo("Скрытых панелей не обнаружено", "Lemon")
        End If

        ' Puts keyboard focus back on Focuss, as most handlers in this form do when they finish.
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Clears red frames only on ЗВ forms placed directly on the main PANELL and skips MDI
    ''' containers. Panels nested in TXT fields are left as they are.
    ''' </summary>
    Sub Снять_красную_рамку_со_всех_ЗВ_панелей__НЕ_ИСПОЛЬЗУЮ__СДЕЛАЛ_ЛУЧШЕ() ' СОЗДАЛ ПОДПРОГРАММУ ВЫШЕ
        Dim Temp As System.Windows.Forms.Form
        For rr = PANELL.Controls.OfType(Of System.Windows.Forms.Form).Count - 1 To 0 Step -1
            Temp = (PANELL.Controls.OfType(Of Form)()(rr))
            If Temp.IsMdiContainer = True Then Continue For
            If Temp.Name.StartsWith("ЗВ ") Then
                CType(Temp, ЗВ_form).Снять_красную_рамку_ЗВ_панели()
                Continue For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Passes straight to the routine below, which also covers TXT forms and nested panels.
    ''' </summary>
    Sub Снять_красную_рамку_со_всех_ЗВ_и_TXT_панелей__НЕ_ИСПОЛЬЗУЮ__СДЕЛАЛ_ЛУЧШЕ() ' СОЗДАЛ ПОДПРОГРАММУ ВЫШЕ
        Снять_красную_рамку_со_всех_ЗВ_и_TXT_панелей()
    End Sub
    ''' <summary>
    ''' Clears frames on two levels: ЗВ panels on the main PANELL, then each TXT form's own frame
    ''' and the ЗВ panels inside that TXT form's PANELL.
    ''' </summary>
    Public Sub Снять_красную_рамку_со_всех_ЗВ_и_TXT_панелей()
        For Each ЗВ_frm In PANELL.Controls.OfType(Of ЗВ_form)
            ЗВ_frm.Снять_красную_рамку_ЗВ_панели()
        Next

        Dim TXT_frm As TXT_form
        For Each TXT_frm In PANELL.Controls.OfType(Of TXT_form)
            TXT_frm.Снять_красную_рамку_у_TXT_панели()
            For Each ЗВ_frm In TXT_frm.PANELL.Controls.OfType(Of ЗВ_form)
                ЗВ_frm.Снять_красную_рамку_ЗВ_панели()
            Next
        Next
    End Sub
    ''' <summary>
    ''' Brings every ЗВ panel to the front, first the unbound ones and then those inside each TXT
    ''' field. ГГ_pnl is raised last, so it stays above all of them.
    ''' </summary>
    Public Sub Показать_все_доч_формы()
        Dim TXT_frm As TXT_form


        ' Повыводим все ЗВ на передний план
        For Each ЗВ_frm In PANELL.Controls.OfType(Of ЗВ_form)
            ЗВ_frm.BringToFront()
        Next

        ' Повыводим все ЗВ на поля всех ТКСТ форм
        For Each TXT_frm In PANELL.Controls.OfType(Of TXT_form)
            For Each ЗВ_frm In TXT_frm.PANELL.Controls.OfType(Of ЗВ_form)
                ЗВ_frm.BringToFront()
            Next
        Next
        ГГ_pnl.BringToFront()
    End Sub

    ''' <summary>
    ''' Toggles the settings window. When shown it is restored from minimised, raised and given
    ''' focus on its own Focuss control.
    ''' </summary>
    Private Sub Настр_окно_кн_Click(sender As Object, e As EventArgs) Handles Настр_окно_кн.Click
        Focuss.Focus()
        Настр.Visible = Not Настр.Visible
        If Настр.Visible = True Then
            Настр.WindowState = FormWindowState.Normal
            Настр.BringToFront()
            Настр.Focuss.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The clock label shows only hours and minutes, so its text changes once a minute. The seconds
    ''' sit in a separate label.
    ''' </summary>
    Private Sub ЭлКлк_тмр_Tick(sender As Object, e As EventArgs) Handles ЭлКлк_тмр.Tick
        ЭлКлк_Л.Text = Format(Now.Hour, "00") & ":" & Format(Now.Minute, "00")
        ЭлКлкSS_Л.Text = "." & Format(Now.Second, "00")
    End Sub
    ''' <summary>
    ''' Runs on each change of the minute display. With autosave ticked, edit mode on and a show
    ''' loaded, only even minutes save, which gives the two-minute rhythm: 14:06 saves and 14:07
    ''' does not.
    ''' </summary>
    Private Sub ЭлКлк_Л_TextChanged(sender As Object, e As EventArgs) Handles ЭлКлк_Л.TextChanged
        If Сохр_спектакль_каждые_2_мин_V.Checked Then
            If Ред_можно Then
                If (Now.Minute And 1) = 0 Then
                    If Trim(Спектакль_lbl.Text) = "" Then Exit Sub
                    Сохранение_спект_каждые_2_мин()
                    Exit Sub
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Skips while a show is loading. Сохранение_резервное stays True for the whole save, and the
    ''' button icon switches to the autosave picture; Refresh repaints it before the save blocks the
    ''' UI thread, and the normal icon returns afterwards.
    ''' </summary>
    Private Sub Сохранение_спект_каждые_2_мин()
        If Идёт_загрузка_спектакля = True Then Exit Sub
        Сохранение_резервное = True
        Сохр_спектакль_кн.Image = My.Resources.Disketa_автосохр
        Сохр_спектакль_кн.Refresh()
        Сохр_спектакль("", "")
        Сохр_спектакль_кн.Image = My.Resources.Disketa_СС
        Сохранение_резервное = False
    End Sub

    Private Sub Свернуть_кн_Click(sender As Object, e As EventArgs) Handles Свернуть_кн.Click
        Focuss.Focus()
        Свернуть()
    End Sub
    ''' <summary>
    ''' 6 is the Win32 ShowWindow code for minimising the window.
    ''' </summary>
    Sub Свернуть()
        ShowWindow(Me.Handle, 6)
    End Sub
    ''' <summary>
    ''' Closing is refused outside edit mode. In edit mode the Preload and Настр forms are closed,
    ''' disposed and set to Nothing before the main form closes and the application exits.
    ''' </summary>
    Private Sub Off_кн_Click(sender As Object, e As EventArgs) Handles Off_кн.Click
        If Ред_можно = False Then
            В_Tablo("В режиме спектакля закрытие программы запрещено." & vbCr &
        "Для закрытия программы перейдите в режим редактирования," & vbCr &
        "активировав зелёный карандашик," & vbCr &
        "и закройте программу этой же (красной) кнопкой.", "Lemon")
            НИС_pnl.Hide()
            Focuss.Focus()
            Exit Sub
        End If


        Preload.Close()
        Preload.Dispose()
        Preload = Nothing
        Настр.Close()
        Настр.Dispose()
        Настр = Nothing
        Close()
        MyBase.Dispose()
        Application.Exit()

    End Sub
    ''' <summary>
    ''' The start timer picks a new random delay for ТСТ_случ. Next(220, 460) gives 220 to 459,
    ''' times 600 ms: 300 gives 180000 ms, three minutes. After the first tick it re-arms every
    ''' 900000 ms, so a new delay is drawn every 15 minutes.
    ''' </summary>
    Private Sub ТСТ_нач_тк(sender As Object, e As EventArgs) Handles ТСТ_нач.Tick


        Dim ST_int As Integer
        ST_int = New Random().Next(220, 460)
        ТСТ_случ.Stop()
        ТСТ_случ.Interval = ST_int * 60 * 10    ' интервал случайного таймера
        ТСТ_случ.Start()

        ТСТ_нач.Interval = 900000


    End Sub
    Private Sub ТСТ_случ_тк(sender As Object, e As EventArgs) Handles ТСТ_случ.Tick
        ПП_случ_т()
    End Sub
    ''' <summary>
    ''' When ППД returns True, all four timers stop, so no later tick reaches this check. Otherwise
    ''' Форвайтон.Разлив runs on every random-timer tick.
    ''' </summary>
    Private Sub ПП_случ_т()
        If ППД() Then
            ТСТ_нач.Stop()
            ТСТ_случ.Stop()
            ТСТ.Stop()
            ТСТХ.Stop()
            Exit Sub

        End If

        Форвайтон.Разлив()
    End Sub
    ''' <summary>
    ''' Проверка лицензии: True только для зарегистрированной копии (ключ совпал с этим компьютером).
    ''' </summary>
    Friend Function ППД() As Boolean
        Форвайтон.Проф_в_НТФР()
        ' Проф_в_НТФР runs before РЕ is read on every call, and only the exact text "++++" gives
        ' True.
        Return Форвайтон.РЕ = "++++"
    End Function
    ''' <summary>
    ''' While the pointer is over the icon, the title shows the product name with underscores turned
    ''' into spaces, plus the version. MouseLeave takes the version off again.
    ''' </summary>
    Private Sub TOP_icon_MouseHover(sender As Object, e As EventArgs) Handles TOP_icon.MouseHover
        Me.Text = Replace(Application.ProductName, "_", " ") &
            "  " & Application.ProductVersion
    End Sub
    Private Sub TOP_icon_MouseLeave(sender As Object, e As EventArgs) Handles TOP_icon.MouseLeave
        Me.Text = Replace(Application.ProductName, "_", " ")
    End Sub
    ''' <summary>
    ''' Every title change is copied into Top_lbl after six leading spaces, so the header label
    ''' always follows Me.Text.
    ''' </summary>
    Private Sub ФормА_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        Top_lbl.Text = "      " & Me.Text
    End Sub
    ''' <summary>
    ''' Sends a ping with a 2000 ms timeout and returns whether the host answered.
    ''' </summary>
    Private Function ПСП(Писетс As String) As Boolean
        Return My.Computer.Network.Ping(Писетс, 2000)
    End Function
    ''' <summary>
    ''' On activation Ред_можно_нельзя sets the header back to the mode colour, and Deactivate greys
    ''' it out. Both changes go on to the other header controls through BackColorChanged.
    ''' </summary>
    Private Sub ФормА_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Ред_можно_нельзя()
    End Sub
    Private Sub ФормА_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Top_lbl.BackColor = Color.DimGray
    End Sub
    ''' <summary>
    ''' Header controls take the same colour, and Index_тб gets each channel scaled by 0.8 and
    ''' rounded: Brown 165,42,42 becomes 132,34,34, and DimGray 105 becomes 84.
    ''' </summary>
    Private Sub Top_lbl_BackColorChanged(sender As Object, e As EventArgs) Handles Top_lbl.BackColorChanged
        TOP_icon.BackColor = Top_lbl.BackColor
        ЭлКлк_Л.BackColor = Top_lbl.BackColor
        ЭлКлкSS_Л.BackColor = Top_lbl.BackColor
        Спектакль_lbl.BackColor = Top_lbl.BackColor
        Сохр_спектакль_каждые_2_мин_V.BackColor = Top_lbl.BackColor
        Index_тб.BackColor = Color.FromArgb(Top_lbl.BackColor.A, CInt(Top_lbl.BackColor.R * 0.8), CInt(Top_lbl.BackColor.G * 0.8), CInt(Top_lbl.BackColor.B * 0.8))

    End Sub

#Region "ЗВ панели"


    ''' <summary>
    ''' Adds an empty ЗВ panel, only in edit mode. The locals are the defaults of a new panel:
    ''' volume 50, balance 0, inn 2, out 6, device 0, markers 0, and no picture, sound or bound
    ''' field.
    ''' </summary>
    Private Sub Добавить_ЗВ_панель_кн_Click(sender As Object, e As EventArgs) Handles Добавить_ЗВ_панель_кн.Click 'Добавление ЗВ фомы
        HideTABLOs()
        HideTABLOs_Tablo()         ' (На табло)
        HideTABLOs_Подск()         ' (На подсказки)
        НИС_pnl.Hide()
        If Ред_можно = False Then
            Focuss.Focus()
            Exit Sub
        End If

        Добавить_панель_кн_нажата = True
        ЗВ_form.Visible = False ' нужно для отключения окна загрузки картинки при ее отмене 

        Dim Назв_кн As String = ""
        Dim Написание As String = ""
        Dim Поле_прив = ""
        Dim Привя As String = ""
        Dim ППкарт As String = ""
        Dim ППзвук As String = ""
        Dim Громк As String = "50"
        Dim Баланс As String = "0"
        Dim inn As String = "2"
        Dim out As String = "6"
        Dim Звустр As String = "0"
        Dim Способ_запуска_inn As String = "False"
        Dim Способ_останов_out As String = "False"
        Dim N_очереди As String = ""
        Dim Циферка_очереди_красная As String = "False"
        Dim Позиция_зел_маркера As String = "0"
        Dim Позиция_бел_маркера As String = "0"


        ' Start position for a new panel. It shifts until no unbound panel on PANELL shares its
        ' Left or Top.
        Dim TT As Integer = 24
        Dim LL As Integer = 104

        ' Setting i to -1 restarts the scan from index 0 after each shift. Example: a panel at
        ' 104,24 moves the new one to 115,42, and another at Left 115 moves it on to 126,60.
        For i = 0 To PANELL.Controls.Count - 1
            If TypeOf PANELL.Controls(i) Is ЗВ_form Then
                With CType(PANELL.Controls(i), ЗВ_form)
                    If .Left = LL Or .Top = TT Then
                        LL += 11
                        TT += 18
                        i = -1
                    End If
                End With
            End If
        Next

        ' Passed in the ЗВ_visible position of Добавить_ЗВ_form.
        Dim ЭтотиушкаК_сказки_о_детстве_военном As Boolean = True

        Идёт_добавление_ЗВ_панели = True
        Добавить_ЗВ_form(Назв_кн, Написание, Поле_прив, Привя, ППкарт, ППзвук, Громк, Баланс, inn, out, TT.ToString, LL.ToString, ЭтотиушкаК_сказки_о_детстве_военном, Звустр, Способ_запуска_inn, Способ_останов_out, N_очереди, Циферка_очереди_красная, Позиция_зел_маркера, Позиция_бел_маркера)
        Панелей_lbl.Text = Получить_список_всех_ЗВ_form.Count.ToString
        Панелей_lbl.ForeColor = Color.WhiteSmoke
        Идёт_добавление_ЗВ_панели = False

        Добавить_панель_кн_нажата = False
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Builds one ЗВ panel from settings given as strings, either from the add button or from the
    ''' caller that loads a show. Добавить_панель_кн_нажата tells the two cases apart: only a button
    ''' add configures the player and keeps empty paths in the Tag.
    ''' </summary>
    Private Sub Добавить_ЗВ_form(ByVal Назв_кн As String, ByVal Надпись As String, ByVal Поле_прив As String, ByVal Привяз As String, ByVal ППкарт As String, ByVal ППзвук As String, Громк As String, Баланс As String, inn As String, out As String, TT As String, LL As String, ЗВ_visible As Boolean, Звустр As String, Способ_запуска_inn As String, Способ_останов_out As String, N_очереди As String, Циферка_очереди_красная As String, Позиция_зел_маркера As String, Позиция_бел_маркера As String)
        Dim ЗВ_frm As New Jalbevia.ЗВ_form
        ЗВ_frm.Очередь_lbl.Text = ""
        Dim countЗВ As Byte = ЗВ_form.Controls.Count
        ЗВ_frm.TopLevel = False
        Dim Name As String
        ' Проверяем имя на неповторимость 
        Dim tempList As New List(Of String)
        Dim Проб As Boolean

        ' Existing names are collected only for an empty name, from unbound panels and from panels
        ' nested in every TXT field. For the literal name "Назв_кн" the list stays empty, so "ЗВ
        ' 01" is taken.
        If Назв_кн = "" Then
            For Each ЗВ_frm1 In PANELL.Controls.OfType(Of ЗВ_form)
                tempList.Add(ЗВ_frm1.Name)
            Next
            For Each TXT_frm1 In PANELL.Controls.OfType(Of TXT_form)
                For Each ЗВ_frm2 In TXT_frm1.PANELL.Controls.OfType(Of ЗВ_form)
                    tempList.Add(ЗВ_frm2.Name)
                Next
            Next
        End If

        If Назв_кн = "Назв_кн" Or Назв_кн = "" Then
            For x = 1 To 998
                ' Numbers below 100 get two digits: 1 gives "ЗВ 01" and 100 gives "ЗВ 100". The
                ' first number not in the list is used.
                If x < 100 Then Name = x.ToString("D2") Else Name = x.ToString("D3")
                If tempList.Contains("ЗВ " & Name) Then
                    ' При совпадении имён, делаем следующий круг итераций выше
                Else
                    'Если имя ранее не использовалось, присваиваем его нашей новой форме
                    ЗВ_frm.Name = "ЗВ " & Name
                    Exit For
                End If
            Next
        Else
            ЗВ_frm.Name = Назв_кн
        End If

        Dim ZZ As String = Trim(Index_тб.Text)
        ЗВ_frm.КН.Text = Надпись
        ЗВ_frm.Норма_громк_lbl.Text = Громк
        ЗВ_frm.Норма_баланс_lbl.Text = Баланс

        ' The settings radio buttons choose the caption alignment. If more than one is checked,
        ' the last check applied wins.
        If Настр.Надпись_LL_тчк.Checked Then ЗВ_frm.КН.TextAlign = Drawing.ContentAlignment.TopLeft
        If Настр.Надпись_CC_тчк.Checked Then ЗВ_frm.КН.TextAlign = Drawing.ContentAlignment.TopCenter
        If Настр.Надпись_RR_тчк.Checked Then ЗВ_frm.КН.TextAlign = Drawing.ContentAlignment.TopRight
        Dim L_спектакля As String = Спектакль_lbl.Text
        ' Drops "РЕЗЕРВ_" so a backup show resolves to the same show folder: "РЕЗЕРВ_Гамлет"
        ' becomes "Гамлет". Replace removes every occurrence, not only the prefix.
        If L_спектакля.StartsWith("РЕЗЕРВ_") Then L_спектакля = Replace(L_спектакля, "РЕЗЕРВ_", "")
        L_спектакля = Trim(L_спектакля)

        ' A relative picture name becomes a full path under the show folder, and a doubled
        ' backslash from a folder ending in "\" is collapsed. An empty name stays empty, fails
        ' File.Exists and clears the picture.
        If ППкарт <> "" Then
            ППкарт = Настр.Папка_хранения_спектаклей_тб.Text & "\" & L_спектакля & "\" & "мКАРТ спектакля" & "\" & ППкарт
            ППкарт = Replace(ППкарт, "\\", "\")
            ППкарт = Trim(ППкарт)
        End If
        If File.Exists(ППкарт) Then 'Provides static methods for the creation, copying, deletion, moving, and opening of a single file
            Try
                If File.Exists(ППкарт) Then
                    ' The clone is kept on the picture box, and the loaded original is disposed at
                    ' End Using.
                    Using bmpTemp As Drawing.Image = Drawing.Image.FromFile(ППкарт)
                        ЗВ_frm.PB.BackgroundImage = CType(bmpTemp.Clone(), Drawing.Bitmap)
                    End Using
                    ' Larger than the box in either dimension gives Zoom, otherwise Center. An
                    ' 800x600 image in a 120x90 box is zoomed, and a 64x64 one is centred.
                    If ЗВ_frm.PB.BackgroundImage.Width > ЗВ_frm.PB.Width Or ЗВ_frm.PB.BackgroundImage.Height > ЗВ_frm.PB.Height Then
                        ЗВ_frm.PB.BackgroundImageLayout = ImageLayout.Zoom
                    Else
                        ЗВ_frm.PB.BackgroundImageLayout = ImageLayout.Center
                    End If
                End If
            Catch ex As Exception
                ' Breaks the exception text at quotes and sentence ends so the hint panel shows it
                ' over several lines.
                Dim m As String = Replace(ex.Message, " """, vbCr)
                m = Replace(m, """ ", vbCr)
                m = Replace(m, """,", vbCr)
                m = Replace(m, ". ", "." & vbCr)
                В_Подсказки("Не удалось загрузить картинку" & vbCr &
                         ППкарт & vbCr &
                         "на панель" & vbCr &
                          Надпись & vbCr &
                         m, "Lemon")
            End Try
        Else
            ЗВ_frm.PB.Image = Nothing
        End If

        ЗВ_frm.Надпись = Надпись
        ЗВ_frm.Поле_прив = Поле_прив
        ЗВ_frm.Привяз = Привяз
        ППзвук = Настр.Папка_хранения_спектаклей_тб.Text & "\" & L_спектакля & "\" & "ЗВУКИ спектакля" & "\" & ППзвук
        ППзвук = Replace(ППзвук, "\\", "\")
        ППзвук = Trim(ППзвук)
        ЗВ_frm.ППкарт = ППкарт
        ЗВ_frm.ППзвук = ППзвук
        ЗВ_frm.Громк = Громк
        ЗВ_frm.Баланс = Баланс
        ЗВ_frm.inn = inn
        ЗВ_frm.out = out
        ЗВ_frm.Звустр = Звустр
        ' A button add stores empty paths in the Tag while the properties keep full paths. The Tag
        ' has twelve fields, in this order: caption, bound field, Привяз, picture, sound, volume,
        ' balance, inn, out, device, start mode, stop mode.
        If Добавить_панель_кн_нажата = True Then
            ППкарт = ""
            ППзвук = ""
        End If
        ЗВ_frm.Tag = Надпись & "•" & Поле_прив & "•" & Привяз & "•" & ППкарт & "•" & ППзвук & "•" & Громк & "•" & Баланс & "•" & inn & "•" & out & "•" & Звустр & "•" & Способ_запуска_inn & "•" & Способ_останов_out 'Форма родитель — ловушка!

        ЗВ_frm.Очередь_lbl.Text = N_очереди
        ' The string is converted to Boolean for the comparison, so "True" gives a red queue
        ' number and anything that converts to False gives grey.
        If Циферка_очереди_красная = True Then ЗВ_frm.Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0) Else ЗВ_frm.Очередь_lbl.BackColor = Color.FromArgb(80, 80, 80)
        ЗВ_frm.Width = ЗВ_form.Ист_разм_pnl.Width
        ЗВ_frm.Height = ЗВ_form.Ист_разм_pnl.Height
        ЗВ_frm.Anchor = AnchorStyles.Top Or AnchorStyles.Right

        ' An unbound panel goes on the main PANELL. A bound one goes on the PANELL inside the TXT
        ' form found by name, searching nested controls. If no form has that name, taking element
        ' 0 fails.
        If Поле_прив = "" Then
            PANELL.Controls.Add(ЗВ_frm)
            ЗВ_frm.Форма_привв = Nothing
        Else
            Dim TXT_frm As TXT_form = CType(PANELL.Controls.Find(Поле_прив, True)(0), TXT_form)
            Dim ЗВ_PANELL As Panel = CType(TXT_frm.Controls.Find("PANELL", True)(0), Panel)
            ЗВ_frm.Очередь_lbl.Visible = True
            ЗВ_frm.Очередь_lbl.BringToFront()
            ЗВ_PANELL.Controls.Add(ЗВ_frm)
            ЗВ_frm.Форма_привв = TXT_frm
        End If

        ' "TT" and "LL" stand for 0. Any other value must convert with CInt. TTop keeps the
        ' starting Top.
        If TT = "TT" Then ЗВ_frm.Top = 0 Else ЗВ_frm.Top = CInt(TT)
        If LL = "LL" Then ЗВ_frm.Left = 0 Else ЗВ_frm.Left = CInt(LL)
        ЗВ_frm.TTop = ЗВ_frm.Top
        ' Only a button add sets up the player and copies the panel's button image to the stop
        ' button.
        If Добавить_панель_кн_нажата Then
            ЗВ_frm.Присвоение_параметров_плееру()
            Стоп_акт_ролик_кн.BackgroundImage = ЗВ_frm.КН.BackgroundImage
        End If
        ЗВ_устрва_табл.ClearSelection()
        Свва_юнита.ЗВ_устрва_табл.ClearSelection()
        ' Finds the device row whose ID_II equals Звустр. The label shows the first five
        ' characters of the short name, trimmed, so "Headphones" becomes "Headp"; a short name
        ' under five characters would make Substring fail.
        For EEE = 0 To ЗВ_устрва_табл.Rows.Count - 1
            If ЗВ_устрва_табл.Item("ID_II", EEE).Value = Звустр Then
                ЗВ_устрва_табл.CurrentCell = ЗВ_устрва_табл.Item("ID_II", EEE)
                Dim Некороткий_назв As String = ЗВ_устрва_табл.Item("Кртк_назв_II", EEE).Value
                Некороткий_назв = Некороткий_назв.Substring(0, 5)
                Некороткий_назв = Trim(Некороткий_назв)
                ЗВ_frm.ЗВ_устр_lbl.Text = Некороткий_назв
                ЗВ_frm.ЗВ_устр_lbl.ForeColor = Color.DeepSkyBlue
                Свва_юнита.назв_ЗВ_устрва_lbl.ForeColor = Color.DeepSkyBlue
                Проб = True
                Dim III As Short = EEE
                Exit For
            End If
        Next
        ' With no matching device, the first row is selected and labelled "По умолчанию" in
        ' PaleGoldenrod. With an empty table the device label is left unchanged.
        If Проб = False Then
            If ЗВ_устрва_табл.Rows.Count > 0 Then
                ЗВ_устрва_табл.CurrentCell = ЗВ_устрва_табл.Item("Полн_назв_II", 0)
                Свва_юнита.назв_ЗВ_устрва_lbl.Text = "По умолчанию"
                Свва_юнита.назв_ЗВ_устрва_lbl.ForeColor = Color.PaleGoldenrod
                Dim Некороткий_назв As String = ЗВ_устрва_табл.Item("Кртк_назв_II", 0).Value
                Некороткий_назв = Некороткий_назв.Substring(0, 5)
                Некороткий_назв = Trim(Некороткий_назв)
                ЗВ_frm.ЗВ_устр_lbl.Text = Некороткий_назв
                ЗВ_frm.ЗВ_устр_lbl.ForeColor = Color.PaleGoldenrod
            End If
        End If
        ЗВ_frm.Способ_запуска_inn = Способ_запуска_inn
        ЗВ_frm.Способ_останов_out = Способ_останов_out
        ЗВ_frm.Назначить_Способ_запуска_inn(Способ_запуска_inn)
        ЗВ_frm.Назначить_Способ_останов_out(Способ_останов_out)
        ЗВ_frm.Зел_маркер_fraction = Позиция_зел_маркера
        ЗВ_frm.Бел_маркер_fraction = Позиция_бел_маркера

        ' The picture box's mouse events go to the form's own MouseDown, MouseMove and MouseUp
        ' handlers.
        AddHandler ЗВ_frm.PB.MouseDown, AddressOf ФормА_MouseDown
        AddHandler ЗВ_frm.PB.MouseMove, AddressOf ФормА_MouseMove
        AddHandler ЗВ_frm.PB.MouseUp, AddressOf ФормА_MouseUp

        Активная_TXT_form = Nothing
        ЗВ_frm.Visible = True
        ЗВ_frm.BringToFront()
        ЗВ_frm.Focuss.Focus()
        Отобразить_CPU_RAM()
    End Sub

#End Region

    ''' <summary>
    ''' Flips edit mode and reapplies everything that depends on it.
    ''' </summary>
    Private Sub Ред_кн_Click(sender As Object, e As EventArgs) Handles Ред_можно_кн.Click

        Ред_можно = Not Ред_можно
        Ред_можно_нельзя()
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Sets icons, buttons and header colour for the current mode. The colour change reaches the
    ''' clock, show label and autosave box through Top_lbl_BackColorChanged. Adding TXT forms stays
    ''' enabled in both modes.
    ''' </summary>
    Public Sub Ред_можно_нельзя()
        If Ред_можно = True Then
            Ред_можно_кн.Image = My.Resources.Ред_можно
            Открыть_в_аудио_ред_1_кн.Enabled = True
            Открыть_в_аудио_ред_2_кн.Enabled = True
            Прижать_к_ЛЕВОМУ_краю_кн.Visible = True
            Прижать_к_ПРАВОМУ_краю_кн.Visible = True
            Top_lbl.BackColor = Color.Brown
            Сохр_спектакль_каждые_2_мин_V.Show()
            Удалить_неисп_карт_и_звуки_спектакля_кн.Enabled = True
        Else
            Ред_можно_кн.Image = My.Resources.Ред_нельзя
            Открыть_в_аудио_ред_1_кн.Enabled = False
            Открыть_в_аудио_ред_2_кн.Enabled = False
            Прижать_к_ЛЕВОМУ_краю_кн.Visible = False
            Прижать_к_ПРАВОМУ_краю_кн.Visible = False
            Top_lbl.BackColor = Color.FromArgb(72, 104, 96)
            Сохр_спектакль_каждые_2_мин_V.Hide()
            Удалить_неисп_карт_и_звуки_спектакля_кн.Enabled = False
        End If
        Очистить_спектакль_кн.Enabled = Ред_можно
        Загрузить_спектакль_кн.Enabled = Ред_можно
        Создать_новый_спектакль_кн.Enabled = Ред_можно

        Добавить_ЗВ_панель_кн.Enabled = Ред_можно
        Добавить_TXT_form_кн.Enabled = True
        Показать_список_недавних_спектаклей_кн.Enabled = Ред_можно
    End Sub

    ''' <summary>
    ''' Hides the НИС panel before clearing the show and returns focus afterwards.
    ''' </summary>
    Private Sub Очистить_спектакль_кн_Click(sender As Object, e As EventArgs) Handles Очистить_спектакль_кн.Click
        НИС_pnl.Hide()
        Очистить_спектакль()
        Focuss.Focus()
    End Sub
End Class
