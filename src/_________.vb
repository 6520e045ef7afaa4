' Connects a sound player (NApl) with the controls of one ЗВ_form. It can point the player at a
' temporary copy of the wav_00 resource and later back to ППзвук, and it can reset volume and pan
' from the norm labels. Button text colours compare each value with its norm label, and a
' queue-number label is handled on left and right click. Most click handlers first hide ФормА's
' three tablo overlays and then pass the event to PB_Mouse_клик. Default volume and balance come
' from fields 5 and 6 of a Tag string split on "•".
Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices
Imports NAudio.Wave

Partial Public Class ЗВ_form
    Inherits System.Windows.Forms.Form

    Private waveOut As NAudio.Wave.WaveOutEvent
    Public Назв_кн As String
    ''' <summary>
    ''' Reset to False whenever Освободить_файл_плеера runs.
    ''' </summary>
    Private Нажата_кн_out As Boolean 'Для новой процедуры выключения плеера

    Friend WithEvents Норма_громк_lbl As Label
    Friend WithEvents inn_тмр As Timer
    Friend WithEvents Begunok_Img As PictureBox
    Friend WithEvents out_тмр As Timer
    Friend WithEvents Наушники_BIG_PB As PictureBox

#Region "ПЛЕЕР код"


    ''' <summary>
    ''' Stops playback, clears the out flag and replaces the player's reader. The empty Catch
    ''' swallows any failure, so callers go on whether or not each step succeeded.
    ''' </summary>
    Public Sub Освободить_файл_плеера()
        'Точно освободить файл от плеера

        Try
            NApl.waveOut.Stop()
            Нажата_кн_out = False

            NApl.audioFile_Reader = New AudioFileReader(Nothing)

        Catch
        End Try
    End Sub

    Public Sub out_tmr_stop()
        out_тмр.Stop()
    End Sub

    Public Sub inn_tmr_stop()
        inn_тмр.Stop()
    End Sub

    Public Sub Назначить_плееру_временно_другой_звук()
        'Записывает звук 00.wav в папку программы и назначает его плееру
        Dim S As String = Application.StartupPath & "\00.wav"
        ' Collapses a doubled separator when StartupPath already ends in a backslash, e.g. "C:\" &
        ' "\00.wav" gives "C:\\00.wav", which becomes "C:\00.wav".
        S = Replace(S, "\\", "\")
        S = Trim(S)

        'Начинаем накатывать звук на винт
        Try
            ' FileMode.Create overwrites any existing 00.wav. Copy errors are swallowed, so the
            ' File.Exists check below is the only sign that the write failed.
            Using resStream As Stream = My.Resources.wav_00
                Using fileStream As New IO.FileStream(S, IO.FileMode.Create, IO.FileAccess.Write)
                    resStream.CopyTo(fileStream)
                End Using
            End Using
        Catch
        End Try
        ' The warning is only informational: execution still reaches Присвоение_свойств with the
        ' same path, whether or not the file exists.
        If Not File.Exists(S) Then
            ФормА.В_Tablo("Служебный файл" + vbCr + S + vbCr + "не найден." + vbCr +
                          "Возможно, он был удалён пользователем." + vbCr +
                   "Без него назначить ЗВ панели отредактированный" + vbCr +
                   "в стороннем аудиоредакторе звук невозможно.", "Lemon")
        End If
        'Назначаем плееру записанный файл
        NApl.Присвоение_свойств(S)

    End Sub

    ''' <summary>
    ''' Same assignment as Назначить_плееру_отредактированный_звук, but it catches the failure and
    ''' reports it on ФормА's tablo instead of throwing.
    ''' </summary>
    Public Sub Вернуть_плееру_его_изнач_звук()

        Try
            NApl.Присвоение_свойств(ППзвук)
        Catch ex As Exception
            ' Breaks the exception text into lines around quotes and sentence ends. For example,
            ' Cannot open "a.wav" now. Retry becomes four lines: Cannot open / a.wav / now. /
            ' Retry.
            Dim S As String = Replace(ex.Message, " """, vbCr)
            S = Replace(S, """ ", vbCr)
            S = Replace(S, """,", vbCr)
            S = Replace(S, ". ", "." & vbCr)

            ФормА.В_Tablo("Вернуть ЗВ панели её изначальный звук" &
                          vbCr & ППзвук & vbCr & "НЕ удалось." & vbCr & S, "Lemon")
        End Try
    End Sub

    ''' <summary>
    ''' No error handling here, so any exception from Присвоение_свойств reaches the caller.
    ''' </summary>
    Public Sub Назначить_плееру_отредактированный_звук()
        NApl.Присвоение_свойств(ППзвук)
    End Sub

    Public Sub Установить_баланс_плеера_в_его_норму()
        ' The label holds a whole percentage. CShort then "/" gives a Double, e.g. "-50" becomes
        ' -0.5 and "80" becomes 0.8. Non-numeric text makes CShort throw.
        NApl.SetPannnn(CShort(Норма_баланс_lbl.Text) / 100)
    End Sub

    Public Sub Установить_громк_плеера_в_его_норму()
        NApl.SetVolume(CShort(Норма_громк_lbl.Text) / 100)

    End Sub

#End Region


    'Здесь работаем с ползунками и метками громкости и баланса
    Private Sub PAD_Begunok_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PAD_Begunok.MouseClick
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        ' Every click handler of this kind hides the three tablo overlays before passing the same
        ' event args to PB_Mouse_клик.
        PB_Mouse_клик(e)
    End Sub

    Private Sub Begunok_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Begunok.MouseClick
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        PB_Mouse_клик(e)
    End Sub

    Private Sub Норма_громк_lbl_Click(sender As Object, e As EventArgs) Handles Норма_громк_lbl.Click
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        PB_Mouse_клик(e)
    End Sub

    Private Sub Норма_громк_lbl_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Норма_громк_lbl.MouseDoubleClick
        Громк_в_норму()
    End Sub

    ''' <summary>
    ''' Takes field 5 of this form's Tag, e.g. Tag "a•b•c•d•e•75•0" gives "75". A Tag with fewer
    ''' than six fields throws. Writing both button texts fires their TextChanged handlers, which
    ''' recolour them against the norm label.
    ''' </summary>
    Public Sub Громк_в_норму()
        Громк = CStr(Split(Tag, "•")(5))
        inn_кн.Text = Громк
        out_кн.Text = Громк

        ' The properties panel is refreshed only when this form is the one it is editing.
        If Свва_юнита.Редактируемая_ЗВ_form Is Me Then Свва_юнита.Открыть_Свва_юнита(PB, Назв_кн, Надпись, Поле_прив, Привяз, ППкарт, ППзвук, Громк, Баланс, inn, out, Звустр)
    End Sub

    Private Sub Норма_баланс_lbl_Click(sender As Object, e As EventArgs) Handles Норма_баланс_lbl.Click
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        PB_Mouse_клик(e)
    End Sub

    Private Sub Норма_баланс_lbl_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Норма_баланс_lbl.MouseDoubleClick
        Баланс_в_норму()
    End Sub

    ''' <summary>
    ''' Reads field 6 from ФормА.Активная_ЗВ_form's Tag, then always reopens Свва_юнита and moves
    ''' its Дв_балнс control to that value.
    ''' </summary>
    Public Sub Баланс_в_норму()
        Баланс = CStr(Split(ФормА.Активная_ЗВ_form.Tag, "•")(6))

        Свва_юнита.Открыть_Свва_юнита(PB, Назв_кн, Надпись, Поле_прив, Привяз, ППкарт, ППзвук, Громк, Баланс, inn, out, Звустр)

        Свва_юнита.Дв_балнс.Value = CInt(CShort(Баланс))

    End Sub

    Private Sub ЗВ_pnl_Click(sender As Object, e As EventArgs) Handles ЗВ_pnl.Click
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        PB_Mouse_клик(e)
    End Sub

    Private Sub КН_BackgroundImageChanged(sender As Object, e As EventArgs) Handles КН.BackgroundImageChanged, КН.ForeColorChanged
        ' sender.name is resolved late-bound. Controls with an empty Name skip the mirroring and
        ' the scene refresh.
        If sender.name = "" Then Exit Sub

        Повтор_BG_КН_на_общей_кн_Стоп_акт_ролик()
        ФормА.BG_кнопок_Сцен()
    End Sub

    Public Sub Повтор_BG_КН_на_общей_кн_Стоп_акт_ролик()
        ' Forms are matched by Name, so the shared button copies this form's КН only while this
        ' form is being edited.
        If Свва_юнита.Редактируемая_ЗВ_form IsNot Nothing AndAlso Свва_юнита.Редактируемая_ЗВ_form.Name = Name Then
            ФормА.Стоп_акт_ролик_кн.BackgroundImage = КН.BackgroundImage
            ФормА.Стоп_акт_ролик_кн.ForeColor = КН.ForeColor
        End If
    End Sub

    Private Sub Кнопку_наверх_кн_MouseEnter(sender As Object, e As EventArgs) Handles inn_кн.MouseEnter, КН.MouseEnter, pauza_кн.MouseEnter, out_кн.MouseEnter
        ' Each later BringToFront ends up above the earlier ones, so the two pictures stay on top
        ' of the hovered button.
        DirectCast(sender, Button).BringToFront()
        Наушники_BIG_PB.BringToFront()
        Begunok_Img.BringToFront()
    End Sub

    ''' <summary>
    ''' Норма_громк_lbl.TextChanged is also handled by out_кн_TextChanged, so a change to the norm
    ''' recolours both inn_кн and out_кн.
    ''' </summary>
    Private Sub inn_кн_Норма_громк_lbl_TextChanged(sender As Object, e As EventArgs) Handles inn_кн.TextChanged, Норма_громк_lbl.TextChanged
        Цвет_шрифта_и_pad_кнн_inn_out()
        If ФормА.Активная_ЗВ_form Is Me Then ФормА.Полз_ГР_кн.ForeColor = inn_кн.ForeColor
    End Sub

    ''' <summary>
    ''' While inn_тмр runs, only the text colour is updated. Otherwise the background also depends
    ''' on the norm: below 10 it is red (only if the warning option is checked), and at 10 or more
    ''' it is black.
    ''' </summary>
    Private Sub Цвет_шрифта_и_pad_кнн_inn_out()

        If inn_тмр.Enabled Then
            If inn_кн.Text <> Норма_громк_lbl.Text Then
                inn_кн.ForeColor = Color.Tomato
            Else
                inn_кн.ForeColor = Color.Gainsboro
            End If
        Else
            ' Setting "0" raises TextChanged, which re-enters this method once before CInt runs,
            ' so CInt never sees an empty string.
            If Норма_громк_lbl.Text = "" Then Норма_громк_lbl.Text = "0"

            ' Example: norm "7" with the option checked gives a red background and black text.
            ' Norm "7" with the option unchecked leaves everything as it was. Norm "12" gives the
            ' black background, and the text turns Tomato only if it differs from "12".
            If CInt(Норма_громк_lbl.Text) < 10 Then
                If Настр.Предупрежд_о_низк_уровне_шт_громк_V.Checked Then
                    inn_кн.BackgroundImage = My.Resources.Кн_красн
                    inn_кн.Tag = "Кн_красн"
                    inn_кн.ForeColor = Color.Black
                End If
            Else
                Норма_громк_lbl.ForeColor = Color.Gainsboro
                inn_кн.BackgroundImage = My.Resources.Кн_чёрн_пл
                inn_кн.Tag = "Кн_чёрн"
                If inn_кн.Text <> Норма_громк_lbl.Text Then
                    inn_кн.ForeColor = Color.Tomato
                Else
                    inn_кн.ForeColor = Color.Gainsboro
                End If
            End If
        End If


    End Sub



    Private Sub out_кн_TextChanged(sender As Object, e As EventArgs) Handles out_кн.TextChanged, Норма_громк_lbl.TextChanged
        Цвет_шрифта_out_кн_красн_или_белый()
    End Sub

    Private Sub Цвет_шрифта_out_кн_красн_или_белый()
        ' This is a string comparison, not a numeric one, so "080" against "80" still counts as
        ' different and turns Tomato.
        If out_кн.Text <> Норма_громк_lbl.Text Then
            out_кн.ForeColor = Color.Tomato
        Else
            out_кн.ForeColor = Color.Gainsboro
        End If
    End Sub

    Private Sub pauza_кн_TextChanged(sender As Object, e As EventArgs) Handles pauza_кн.TextChanged, Норма_баланс_lbl.TextChanged
        Цвет_шрифта_pauza_кн_красн_или_белый()
        ' Only the active form pushes its pauza_кн colour to ФормА's shared slider button.
        If ФормА.Активная_ЗВ_form Is Me Then ФормА.Полз_LR_кн.ForeColor = pauza_кн.ForeColor
    End Sub

    Private Sub Цвет_шрифта_pauza_кн_красн_или_белый()
        If pauza_кн.Text <> Норма_баланс_lbl.Text Then
            pauza_кн.ForeColor = Color.Tomato
        Else
            pauza_кн.ForeColor = Color.Gainsboro
        End If
    End Sub

    ''' <summary>
    ''' Holds a Point and a tag string. Both are set in the constructor and stay writable through
    ''' the properties.
    ''' </summary>
    Private Class ImageInfo
        Public Property Location As Point
        Public Property Tag As String

        Public Sub New(location As Point, tag As String)
            Me.Location = location
            Me.Tag = tag
        End Sub
    End Class

    ''' <summary>
    ''' Sequential layout keeps the fields in the declared order when marshalled. szFaceName is
    ''' stored inline as a fixed 32-character buffer.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)>
    Private Structure CHARFORMAT2

        Public cbSize As Integer
        Public dwMask As Integer
        Public dwEffects As Integer
        Public yHeight As Integer
        Public yOffset As Integer
        Public dwMaskEffects As Integer
        Public dwReserved As Integer

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)>
        Public szFaceName As String

        Public yHeightOther As Integer
    End Structure

    Private Sub ЗВ_устр_lbl_Click(sender As Object, e As EventArgs) Handles ЗВ_устр_lbl.Click
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()
        PB_Mouse_клик(e)
    End Sub

    ''' <summary>
    ''' Any click first resets КН's background. The left button toggles the red mark, and the right
    ''' button edits the queue number. Both end without side effects when their input is rejected.
    ''' </summary>
    Private Sub Очередь_lbl_MouseClick(sender As Object, e As MouseEventArgs) Handles Очередь_lbl.MouseClick
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        КН.BackgroundImage = My.Resources.Кн_чёрн_пл

        'Выполняем если нажата ЛЕВАЯ кнопка мыши. Инвертируем цвет метки
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ФормА.TXT_панель_с_назначенным_автоСТОПом = Nothing

            ' Red (192,0,0) and gray (80,80,80) toggle. An empty label can lose the red mark but
            ' cannot gain it.
            If Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0) Then
                Очередь_lbl.BackColor = Color.FromArgb(80, 80, 80)
            Else
                If Очередь_lbl.Text = "" Then Exit Sub

                Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0)
            End If

        End If
        'Выполняем если нажата ПРАВАЯ кнопка мыши - назначаем номер очереди
        Dim S As String = ""
        If e.Button = Windows.Forms.MouseButtons.Right Then

            Очередь_lbl.Text = Trim(Очередь_lbl.Text)
            ' InputBox returns "" on Cancel, so cancelling on a gray label clears its number and
            ' on a red label triggers the refusal below.
            S = InputBox("Введите номер данной ЗВ панели в очереди последовательного автостарта",
                         "Назначение номера в очереди автостарта", Очередь_lbl.Text)
            ' Separators are dropped rather than rejected, e.g. "1.5" becomes "15" and "2,0"
            ' becomes "20".
            S = Replace(S, ".", "")
            S = Replace(S, ",", "")
            S = Trim(S)
            ' An empty string passes this check, so it can reach the branch below that clears the
            ' number.
            If Not IsNumeric(S) And S <> "" Then
                ФормА.В_Tablo("Номером очереди может быть только число." & vbCr &
                    "Буквы и другие знаки в качестве номера очереди НЕ допускаются." & vbCr & "Изменение номера очереди не произведено.",
                              "Нейтр")
                Focuss.Focus()
                Return
            End If

            ' A red label must keep a non-empty number. A gray label takes whatever was entered,
            ' including "".
            If Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0) Then
                If S = "" Then
                    ФормА.В_Tablo("У красных значков номера очереди пустое значение НЕ допускается." & vbCr &
                                  "Если нужно сбросить значение очереди до пустого, сначала снимите окраску значка красным." & vbCr &
                                  "Для этого кликните по нему мышкой.", "Нейтр")
                    Exit Sub
                Else
                    Очередь_lbl.Text = S
                End If
            Else
                Очередь_lbl.Text = S
            End If

            ФормА.Проверка_повторных_NN_в_очередях()
            'Если нажата правая кнопка мыши
        End If
    End Sub

    ''Выводит на панель и на "указатель способа запуска ЗВ из списка на этой панели" соотв. картинку в зависимости от того,
    '' с какого бока пришёл 1. Если сплошной, выводится картинка сплошного, если пустой, то кн с картинкой пустого

    Public Sub Назначить_Способ_запуска_inn(Способ_inn As Boolean)

        Способ_запуска_inn = Способ_inn

        ' False selects the hollow image and True the solid one. The flag is stored first, so the
        ' field and the picture always agree.
        Dim Direction = Способ_запуска_inn

        Select Case Direction
            Case False
                inn_кн.Image = My.Resources.inn_ПУСТ
            Case True
                inn_кн.Image = My.Resources.inn_СПЛОШ
        End Select

    End Sub

    Public Sub Назначить_Способ_останов_out(Способ_out As Boolean)

        Способ_останов_out = Способ_out

        ' Same pattern as the inn version, but for the out button and the stop flag.
        Dim Direction = Способ_останов_out

        Select Case Direction
            Case False
                out_кн.Image = My.Resources.out_ПУСТ
            Case True
                out_кн.Image = My.Resources.out_СПЛОШ
        End Select

    End Sub

    Private Sub Наушники_BIG_PB_VisibleChanged(sender As Object, e As EventArgs) Handles Наушники_BIG_PB.VisibleChanged
        ' Each time the picture becomes visible, it is raised above its sibling controls.
        If Наушники_BIG_PB.Visible Then Наушники_BIG_PB.BringToFront()
    End Sub

    Private Sub ЗВ_form_Click(sender As Object, e As EventArgs) Handles Me.Click

        ' Hides the form and immediately shows it again through the base class, then moves
        ' keyboard focus to Focuss.
        Me.Hide()
        MyBase.Show()

        Focuss.Focus()

    End Sub

End Class
