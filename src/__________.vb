' Shows a new sound file and a sound file already in the show folder side by side, and lets the
' user choose what to do with the new one. The caller must set ПП_нов_ЗВ_файлу and ПП_сущ_ЗВ_файлу
' before showing the form, because Shown reads both paths. Shown places the form at the
' bottom-right corner of ФормА, fills two labels with properties read through NAudio, and draws a
' waveform on each preview button. Each waveform button toggles playback through its own
' AudioPlayer. Every exit button sets DialogResult OK, so the caller reads the decision from
' UserChoice.
Option Compare Text
Imports NAudio.Wave
Imports NAudio.Wave.SampleProviders
Imports System.Management

Public Class Выбор_звук
    Private Const WM_NCHITTEST As Integer = &H84
    Private Const HTCAPTION As Integer = &H2

    Public BarX, BarY

    ''' <summary>
    ''' Set by a left press on Top_lbl and cleared by a left release. While it is set, MouseMove
    ''' drags the whole form, so the label acts as a title bar.
    ''' </summary>
    Private Moving As Boolean = False
    Private MouseDownX As Integer
    Private MouseDownY As Integer

    Private Sub Form_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Moving = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub

    Private Sub Form_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseMove
        If Moving Then
            Dim newpoint As Point
            newpoint = New Point()
            ' e.X is relative to Top_lbl, which moves with the form. For a press at X=10 and a
            ' move to e.X=15, the form shifts 5 px right, and the cursor is back at the label's
            ' point 10.
            newpoint.X = Me.Location.X + (e.X - MouseDownX)
            newpoint.Y = Me.Location.Y + (e.Y - MouseDownY)
            Me.Location = newpoint
        End If
    End Sub

    Private Sub Form_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Moving = False
        End If
    End Sub

    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Рамка()
    End Sub
    ''' <summary>
    ''' Builds a 1-pixel frame from four thin controls along the form's edges. It runs on every
    ''' Resize so the frame follows the new size.
    ''' </summary>
    Private Sub Рамка()
        age_LL.Left = 0 : age_LL.Top = 0 : age_LL.Height = Me.Height : age_LL.Width = 1
        age_RR.Left = Me.Width - age_RR.Width : age_RR.Top = 0 : age_RR.Height = Me.Height : age_RR.Width = 1
        age_TT.Left = 0 : age_TT.Top = 0 : age_TT.Width = Me.Width : age_TT.Height = 1
        age_BB.Left = 0 : age_BB.Top = Me.Height - age_BB.Height : age_BB.Width = Me.Width : age_BB.Height = 1
        ' Brings the edge controls to the front so other controls cannot cover the frame.
        age_TT.BringToFront() : age_RR.BringToFront() : age_BB.BringToFront() : age_LL.BringToFront()
    End Sub
    Private Sub Настр_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' The title strip turns coloured while the form is active and grey when it is not. Its
        ' BackColorChanged handler makes TOP_icon follow the same colour.
        Top_lbl.BackColor = Color.FromArgb(72, 104, 96)
    End Sub
    Private Sub Настр_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Top_lbl.BackColor = Color.DimGray
    End Sub
    Private Sub Top_lbl_BackColorChanged(sender As Object, e As EventArgs) Handles Top_lbl.BackColorChanged
        TOP_icon.BackColor = Top_lbl.BackColor
    End Sub
    Private Sub Выбор_звук_Load(sender As Object, e As EventArgs) Handles Me.Load
        Назв_параметра_lbl.BackColor = Me.BackColor
        Свва_нов_ЗВ_файла_lbl.BackColor = Me.BackColor
        Свва_сущ_ЗВ_файла_lbl.BackColor = Me.BackColor
        ' Parks focus on an empty Focuss control. The click handlers return focus there as well.
        Focuss.Text = ""
        Focuss.Focus()
    End Sub
    Private Sub Выбор_звук_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Положение_формы_выбора_звук()
        Отобразить_свва_ЗВ_файлов()
        ' Forces the placed form and its filled labels to paint before the waveform drawing runs.
        Me.Update()
        ФормА.Отрисовать_ЗВ_волну_на_кнопке_КН(ПП_нов_ЗВ_файлу, ЗВ_волна_нов_КН, True)
        ФормА.Отрисовать_ЗВ_волну_на_кнопке_КН(ПП_сущ_ЗВ_файлу, ЗВ_волна_сущ_КН, True)
        Focuss.Focus()
    End Sub
    Private Sub Отобразить_свва_ЗВ_файлов()
        Назв_параметра_lbl.Text = "Длительность    " & vbCr & "Част дискр    Гц" & vbCr & "Каналы             " & vbCr & "Глуб квант    бит" & vbCr & "Ср поток  байт/с" & vbCr & "Битрейт   кбит/с"

        Dim свва_нов_ЗВ_файла As String, свва_сущ_ЗВ_файла As String, канала As String
        '----------------------------------------свойства выбранного файла-----------------------------
        Try
            ' Using closes the reader, and so the file, even when reading a property throws.
            Using WaveReader_нов_ЗВ_файла As New AudioFileReader(ПП_нов_ЗВ_файлу)
                Dim длительность As TimeSpan = WaveReader_нов_ЗВ_файла.TotalTime
                Dim ЧасДискр As Integer = WaveReader_нов_ЗВ_файла.WaveFormat.SampleRate
                Dim каналы As Integer = WaveReader_нов_ЗВ_файла.WaveFormat.Channels
                Dim ГлуКвант As Integer = WaveReader_нов_ЗВ_файла.WaveFormat.BitsPerSample
                Dim СрБайт As Integer = WaveReader_нов_ЗВ_файла.WaveFormat.AverageBytesPerSecond
                ' Turns bytes per second into kilobits per second, for example 176400 * 8 / 1000 =
                ' 1411.2, which is shown as 1411.20.
                Dim СрБит As Double = (СрБайт * 8) / 1000
                канала = каналы
                Select Case каналы
                    Case 1
                        канала = "Моно"
                    Case 2
                        канала = "Стерео"
                End Select

                Dim длительности_str As String = длительность.ToString
                ' TimeSpan.ToString adds a fraction after a dot when one exists, so
                ' "00:03:25.4820000" becomes "00:03:25". Whole-second durations have no dot and
                ' stay as they are.
                If длительности_str.Contains(".") Then
                    Dim str_mass() = Split(длительности_str, ".")
                    длительности_str = str_mass(0)
                End If
                свва_нов_ЗВ_файла = длительности_str & vbCr
                свва_нов_ЗВ_файла = свва_нов_ЗВ_файла & String.Format("{0}", ЧасДискр) & vbCr
                свва_нов_ЗВ_файла = свва_нов_ЗВ_файла & канала & vbCr
                свва_нов_ЗВ_файла = свва_нов_ЗВ_файла & String.Format("{0}", ГлуКвант) & vbCr
                свва_нов_ЗВ_файла = свва_нов_ЗВ_файла & String.Format("{0}", СрБайт) & vbCr
                свва_нов_ЗВ_файла = свва_нов_ЗВ_файла & String.Format("{0:F2}", СрБит) 'чтоб округлить до сотых
                Свва_нов_ЗВ_файла_lbl.Text = свва_нов_ЗВ_файла
            End Using
        Catch ex As Exception
            ' Reformats the message for the Tablo display by turning quotes around names and
            ' sentence breaks into line breaks. For example, 'File "a.wav" not found. Check.'
            ' becomes File / a.wav / not found. / Check.
            Dim mess As String = Replace(ex.Message, " """, vbCr, , , vbTextCompare)
            mess = Replace(mess, """ ", vbCr, , , vbTextCompare)
            mess = Replace(mess, """,", vbCr, , , vbTextCompare)
            mess = Replace(mess, ". ", "." & vbCr, , , vbTextCompare)
            ФормА.В_Tablo("Ошибка получения свойств закидываемого ЗВ файла." & vbCr & mess, "Нейтр")
        End Try
        '----------------------------------------свойства существующего в папке спектакля файла------------
        Try
            ' Reads the existing file in a separate Try, so a failure on one file still lets the
            ' other file's properties appear.
            Using WaveReader_сущ_ЗВ_файла As New AudioFileReader(ПП_сущ_ЗВ_файлу)
                Dim длительность As TimeSpan = WaveReader_сущ_ЗВ_файла.TotalTime
                Dim ЧасДискр As Integer = WaveReader_сущ_ЗВ_файла.WaveFormat.SampleRate
                Dim каналы As Integer = WaveReader_сущ_ЗВ_файла.WaveFormat.Channels
                Dim ГлуКвант As Integer = WaveReader_сущ_ЗВ_файла.WaveFormat.BitsPerSample
                Dim СрБайт As Integer = WaveReader_сущ_ЗВ_файла.WaveFormat.AverageBytesPerSecond
                Dim СрБит As Double = (СрБайт * 8) / 1000
                канала = каналы
                Select Case каналы
                    Case 1
                        канала = "Моно"
                    Case 2
                        канала = "Стерео"
                End Select

                Dim длительности_str As String = длительность.ToString
                If длительности_str.Contains(".") Then
                    Dim str_mass() = Split(длительности_str, ".")
                    длительности_str = str_mass(0)
                End If
                свва_сущ_ЗВ_файла = длительности_str & vbCr
                свва_сущ_ЗВ_файла = свва_сущ_ЗВ_файла & String.Format("{0}", ЧасДискр) & vbCr
                свва_сущ_ЗВ_файла = свва_сущ_ЗВ_файла & канала & vbCr
                свва_сущ_ЗВ_файла = свва_сущ_ЗВ_файла & String.Format("{0}", ГлуКвант) & vbCr
                свва_сущ_ЗВ_файла = свва_сущ_ЗВ_файла & String.Format("{0}", СрБайт) & vbCr
                свва_сущ_ЗВ_файла = свва_сущ_ЗВ_файла & String.Format("{0:F2}", СрБит) 'чтоб округлить до сотых
                Свва_сущ_ЗВ_файла_lbl.Text = свва_сущ_ЗВ_файла
            End Using
        Catch ex As Exception
            Dim mess As String = Replace(ex.Message, " """, vbCr, , , vbTextCompare)
            mess = Replace(mess, """ ", vbCr, , , vbTextCompare)
            mess = Replace(mess, """,", vbCr, , , vbTextCompare)
            mess = Replace(mess, ". ", "." & vbCr, , , vbTextCompare)
            ФормА.В_Tablo("Ошибка получения свойств существующего в папке спектакля ЗВ файла." & vbCr & mess, "Нейтр")
        End Try

    End Sub
    Public Sub Положение_формы_выбора_звук()
        ' Aligns the bottom-right corner with ФормА. For ФормА Top 100 and Height 600 with this
        ' form's Height 200, Top becomes 500.
        Me.Top = ФормА.Top + ФормА.Height - Me.Height
        Me.Left = ФормА.Left + ФормА.Width - Me.Width
    End Sub
    Private Sub ФормА_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        ' The caption drawn in Top_lbl copies the form's Text, padded with eight leading spaces.
        Top_lbl.Text = "        " & Text
    End Sub

    ''' <summary>
    ''' Every exit path sets DialogResult OK, so the caller must read this string to learn the
    ''' decision. The close button counts as "Не_менять_звуковой_файл".
    ''' </summary>
    Public Property UserChoice As String
    Private Sub Заменить_ЗВ_файл_кн_Click(sender As Object, e As EventArgs) Handles Заменить_ЗВ_файл_кн.Click
        UserChoice = "Заменить_звуковой_файл"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Добавить_к_ЗВ_файлу_индекс_кн_Click(sender As Object, e As EventArgs) Handles Добавить_к_ЗВ_файлу_индекс_кн.Click
        UserChoice = "Добавить_к_звуковому_файлу_индекс"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Не_менять_ЗВ_файл_кн_Click(sender As Object, e As EventArgs) Handles Не_менять_ЗВ_файл_кн.Click
        UserChoice = "Не_менять_звуковой_файл"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Закрыть_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_кн.Click
        UserChoice = "Не_менять_звуковой_файл"
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Public ПП_нов_ЗВ_файлу As String
    Public ПП_сущ_ЗВ_файлу As String
    ''' <summary>
    ''' Both players start with an empty path. Each click handler hands them the real file through
    ''' Присвоение_свойств when waveOut is still Nothing.
    ''' </summary>
    Private NApl_нов As New AudioPlayer("")
    Private NApl_сущ As New AudioPlayer("")
    Private Sub ЗВ_волна_нов_КН_Click(sender As Object, e As EventArgs) Handles ЗВ_волна_нов_КН.Click
        If NApl_нов.waveOut Is Nothing Then NApl_нов.Присвоение_свойств(ПП_нов_ЗВ_файлу)
        Dim ЗВ_формА As ЗВ_form
        Dim Ггромк, Ббаланс As Short
        Dim Кканальность As Byte
        If ФормА.Активная_ЗВ_form IsNot Nothing Then
            ЗВ_формА = ФормА.Активная_ЗВ_form
            Ггромк = ЗВ_формА.Громк
            Ббаланс = ЗВ_формА.Баланс
            ' Громк and Баланс are divided by 100, so 80 becomes volume 0.8 and -50 becomes pan
            ' -0.5. Without an active sound form the preview uses 0.8 volume, centre pan and
            ' channel setting 0.
            NApl_нов.SetVolume(Ггромк / 100)
            NApl_нов.SetPannnn(Ббаланс / 100)
            Кканальность = ЗВ_формА.Звустр_nn
        Else
            NApl_нов.SetVolume(0.8)
            NApl_нов.SetPannnn(0)
            Кканальность = 0
        End If
        ' If assigning the file did not produce a waveOut, there is nothing to play, so the
        ' handler only restores focus.
        If NApl_нов.waveOut Is Nothing Then Focuss.Focus() : Exit Sub
        ' A click while playing stops the preview. Any other click rewinds the reader to the start
        ' and plays from the beginning.
        If NApl_нов.waveOut.PlaybackState = PlaybackState.Playing Then
            NApl_нов.StopAudio()
        Else
            NApl_нов.StopAudio()
            NApl_нов.audioFile_Reader.Position = 0
            NApl_нов.Play(ПП_нов_ЗВ_файлу, Кканальность)
        End If
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Mirrors the new-file handler with its own player, so each file keeps its own playback state
    ''' and reader position.
    ''' </summary>
    Private Sub ЗВ_волна_сущ_КН_Click(sender As Object, e As EventArgs) Handles ЗВ_волна_сущ_КН.Click
        If NApl_сущ.waveOut Is Nothing Then NApl_сущ.Присвоение_свойств(ПП_сущ_ЗВ_файлу)
        Dim ЗВ_формА As ЗВ_form
        Dim Ггромк, Ббаланс As Short
        Dim Кканальность As Byte
        If ФормА.Активная_ЗВ_form IsNot Nothing Then
            ЗВ_формА = ФормА.Активная_ЗВ_form
            Ггромк = ЗВ_формА.Громк
            Ббаланс = ЗВ_формА.Баланс
            NApl_сущ.SetVolume(Ггромк / 100)
            NApl_сущ.SetPannnn(Ббаланс / 100)
            Кканальность = ЗВ_формА.Звустр_nn
        Else
            NApl_сущ.SetVolume(0.8)
            NApl_сущ.SetPannnn(0)
            Кканальность = 0
        End If
        ' If assigning the file did not produce a waveOut, there is nothing to play, so the
        ' handler only restores focus.
        If NApl_сущ.waveOut Is Nothing Then Focuss.Focus() : Exit Sub
        If NApl_сущ.waveOut.PlaybackState = PlaybackState.Playing Then
            NApl_сущ.StopAudio()
        Else
            NApl_сущ.StopAudio()
            NApl_сущ.audioFile_Reader.Position = 0
            NApl_сущ.Play(ПП_сущ_ЗВ_файлу, Кканальность)
        End If
        Focuss.Focus()
    End Sub

    Private Sub Выбор_звук_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stops both previews before disposing the players, whether the form was closed by a
        ' button or otherwise.
        NApl_нов.StopAudio()
        NApl_сущ.StopAudio()
        NApl_нов.Disposse()
        NApl_сущ.Disposse()
        Me.Dispose()
    End Sub
End Class
