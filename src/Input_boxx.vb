' Implements a borderless rename dialog for a show title. Setup fills the text box with a default
' name. The OK button trims the text, stores it in Result_text and sets DialogResult to OK only
' when the name does not end in a digit. Both other buttons return Cancel. The form is dragged by
' its top label, outlined by four one-pixel edge controls, and centred over ФормА each time it is
' shown.
Option Explicit On
Public Class Input_boxx

    Private Const WM_NCHITTEST As Integer = &H84
    Private Const HTCAPTION As Integer = 2
    Public BarX, BarY

    'Придание пустотелой формы свойствам перетаскивания
    Dim Moving As Boolean = False
    Dim MouseDownX As Integer
    Dim MouseDownY As Integer
    ''' <summary>
    ''' Records the press point relative to Top_lbl. The label moves with the form, so later offsets
    ''' are measured from the same spot.
    ''' </summary>
    Private Sub Form_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Moving = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub
    Private Sub Form_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseMove
        If Moving Then
            Dim newpos As System.Drawing.Point = New System.Drawing.Point
            ' For example, a press at e.X=10 then a move to e.X=15 shifts the form 5 pixels right,
            ' which puts the cursor back at X=10 on the label.
            newpos.X = Me.Location.X + (e.X - MouseDownX)
            newpos.Y = Me.Location.Y + (e.Y - MouseDownY)
            Me.Location = newpos
        End If
    End Sub
    Private Sub Form_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Moving = False
        End If
    End Sub

    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Рамка()
    End Sub
    ''' <summary>
    ''' Stretches the four edge controls along the form's sides. They are brought to the front so
    ''' other controls cannot cover the outline. It runs on every resize to keep the outline matched
    ''' to the new size.
    ''' </summary>
    Private Sub Рамка()
        age_LL.Left = 0 : age_LL.Top = 0 : age_LL.Height = Me.Height : age_LL.Width = 1
        age_RR.Left = Me.Width - age_RR.Width : age_RR.Top = 0 : age_RR.Height = Me.Height : age_RR.Width = 1
        age_TT.Left = 0 : age_TT.Top = 0 : age_TT.Width = Me.Width : age_TT.Height = 1
        age_BB.Left = 0 : age_BB.Top = Me.Height - age_BB.Height : age_BB.Width = Me.Width : age_BB.Height = 1
        age_TT.BringToFront() : age_RR.BringToFront() : age_BB.BringToFront() : age_LL.BringToFront()
    End Sub

    Private Sub Настр_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Top_lbl.BackColor = Color.FromArgb(72, 104, 96) 'Цвет Верхнего лэйбла и иконки
    End Sub
    Private Sub Настр_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Top_lbl.BackColor = Color.DimGray ' регулировка формы в случае перехода фокуса
    End Sub
    ''' <summary>
    ''' Keeps TOP_icon in the same colour whenever the activate or deactivate handlers recolour the
    ''' title label.
    ''' </summary>
    Private Sub Top_lbl_BackColorChanged(sender As Object, e As System.EventArgs) Handles Top_lbl.BackColorChanged
        TOP_icon.BackColor = Top_lbl.BackColor
    End Sub

    Private Sub Input_boxx_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Focuss.Text = ""
        Focuss.Focus()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Положение_формы_Input_box()
        ' Focus is requested again here because the form is only visible from Shown onwards.
        Focuss.Focus()
    End Sub
    Sub Положение_формы_Input_box() ' для этой формы, конкретно
        ' Integer division centres the dialog. With ФормА.Top=100, ФормА.Height=600 and
        ' Me.Height=200 this gives 100+300-100=300.
        Me.Top = ФормА.Top + ФормА.Height \ 2 - Me.Height \ 2
        Me.Left = ФормА.Left + ФормА.Width \ 2 - Me.Width \ 2
    End Sub

    Private Sub ФормА_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        ' Текст верхнего мини лэйбла нужно синхронизировать "автоматически" с текстом этой формы:
        Top_lbl.Text = "        " & Me.Text
    End Sub

    Property Result_text As String = ""

    Public Sub Setup(Назв_спект_по_умолч As String)
        Новое_назв_спект_ТБ.Text = Назв_спект_по_умолч
    End Sub

    Private Sub Переименовать_спектакль_кн_Click(sender As Object, e As EventArgs) Handles Переименовать_спектакль_кн.Click
        Dim Строка = Новое_назв_спект_ТБ.Text
        Строка = Trim(Новое_назв_спект_ТБ.Text)
        ' Result_text is set before the check, so it holds the trimmed text even when the name is
        ' rejected.
        Result_text = Строка
        ' А теперь проверяю конец строки на наличие цифры.
        Dim Вар = Strings.Right(Строка, 1)
        '....и если пошла циферка - сообщаем, что нельзя ЦИФРЫ В КОНЦЕ НАЗВАНИЯ СПЕКТАКЛЯ НЕ ДОПУСКАЮТСЯ:
        If IsNumeric(Вар) = True Then
            ' MsgBox style 0 shows only an OK button. The dialog stays open so the user can edit
            ' the name. An empty name gives an empty last character, which IsNumeric rejects, so
            ' it passes the check.
            MsgBox("Название спектакля не должно заканчиваться на цифру." & Chr(13) & _
            "Цифра в конце названия спектакля," & Chr(13) & _
            "как очередная его модификация," & Chr(13) & _
            "добавляется автоматически из поля индекса" & Chr(13) & _
            "в шапке окна спектакля." & Chr(13) & Chr(13) & _
            "Переименуйте спектакль так," & Chr(13) & _
            "чтобы циферки в конце его названия не было.", 0 + 0 + 0, "Проверка нового названия спектакля")
            Exit Sub
        End If
        ' Setting DialogResult closes a dialog shown with ShowDialog, and the caller then reads
        ' Result_text.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Отмена_кн_Click(sender As Object, e As EventArgs) Handles Отмена_кн.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Закрыть_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_кн.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Me_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub
End Class
