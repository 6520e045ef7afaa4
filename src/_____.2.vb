Partial Public Class Настр
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form body and the header label share these drag handlers, so the window can be dragged
    ''' by either.
    ''' </summary>
    Private Sub Form_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown, Top_lbl.MouseDown
        'Запоминаем стартовые параметры точки мыши при начале перетаскивания формы
        If e.Button = MouseButtons.Left Then
            ' Only the left button starts a drag, and only its release in MouseUp ends it.
            Moving = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub
    Private Sub Form_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove, Top_lbl.MouseMove
        'Перетягивание формы
        If Moving Then
            Dim p = New Point
            ' e.X and MouseDownX are both relative to the control under the mouse, which moves
            ' with the form, so only the difference counts. Pressed at X=10 and now at X=25 moves
            ' the form 15 pixels right.
            p.X = Me.Location.X + (e.X - MouseDownX)
            p.Y = Me.Location.Y + (e.Y - MouseDownY)
            Me.Location = p
        End If
    End Sub
    Private Sub Настр_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            'Вывод на экран справки
            About.Show()
            About.BringToFront() 'Перемещаем форму на передний план
            About.TopMost = True 'Поверх всех окон
            Focuss.Focus() 'Устанавливаем фокус на Focuss
            About.TopMost = False 'Возвращаем состояние формы немного назад, иначе дальше не работает сворачивание
        End If
    End Sub

    Private Sub Form_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp, Top_lbl.MouseUp
        'Сброс поля Moving при отпускании кнопки мыши, окончание таскания формы
        If e.Button = MouseButtons.Left Then
            Moving = False
        End If
    End Sub

    'Изменение размера рамки формы при её изменении
    Private Sub Настр_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Рамка()
    End Sub
    ''' <summary>
    ''' Lays four 1-pixel picture boxes along the form's edges to act as the frame of the borderless
    ''' window. It runs on every resize, so the strips always follow the current size.
    ''' </summary>
    Private Sub Рамка()
        age_LL.Left = 0
        age_LL.Top = 0
        age_LL.Height = Me.Height
        age_LL.Width = 1

        age_RR.Left = Me.Width - age_RR.Width
        age_RR.Top = 0
        age_RR.Height = Me.Height
        age_RR.Width = 1

        age_TT.Left = 0
        age_TT.Top = 0
        age_TT.Width = Me.Width
        age_TT.Height = 1

        age_BB.Left = 0
        age_BB.Top = Me.Height - age_BB.Height
        age_BB.Width = Me.Width
        age_BB.Height = 1

        ' Each BringToFront puts its strip on top, so age_LL, called last, ends up above the
        ' others where the strips overlap at the corners.
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
    End Sub
    'Изменение цвета заливки Верхней области формы в зависимости от, активного окна или нет.
    Private Sub Настр_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Tint for the active window. Deactivate switches it back to DimGray.
        Top_lbl.BackColor = Color.FromArgb(72, 104, 96)
    End Sub
    Private Sub Настр_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Top_lbl.BackColor = Color.DimGray
    End Sub
    Private Sub Top_lbl_BackColorChanged(sender As Object, e As EventArgs) Handles Top_lbl.BackColorChanged
        ' Keeps the header icon the same colour as the header label, so the active and inactive
        ' tints cover both.
        TOP_icon.BackColor = Top_lbl.BackColor
    End Sub

    Private Sub Настр_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Убираем фокус с 'Text(каккой то)'
        Focuss.Text = ""
        'Фокусируемся на начало формы
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Focus is set again here because in Load the form is not yet visible and the label cannot
    ''' take focus yet.
    ''' </summary>
    Private Sub Настр_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Фокусируемся на начало формы
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Hides the main window's panels before the settings are stored.
    ''' </summary>
    Private Sub Сохр_настр_кн_Click(sender As Object, e As EventArgs) Handles Сохр_настр_кн.Click
        ФормА.HideTABLOs() ' НА ВСЯКИЙ ПОЖАРНЫЙ
        Сохр_настр_окна_настр()

        ' Focus goes back to the empty label so no input control stays selected after saving.
        Focuss.Focus()
    End Sub
End Class
