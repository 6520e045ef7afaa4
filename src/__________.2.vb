''' <summary>
''' Shows a small dialog with two picture boxes that lets the user replace a picture, add an index
''' to it, or leave it unchanged. The result is returned in UserChoice as a fixed string. Pressing
''' and dragging the title label moves the form. Four one-pixel strips redrawn on each resize
''' outline its edges. When first shown, it is placed so its bottom-right corner meets ФормА's.
''' Closing clears both pictures and disposes the form.
''' </summary>
Public Class Выбор_карт

    Private Const WM_NCHITTEST As Integer = &H84I
    Private Const HTCAPTION As Integer = 2
    Public BarX
    Public BarY

    ''' <summary>
    ''' Set by a left press on Top_lbl and cleared by a left release; only while it is set does
    ''' MouseMove shift the form.
    ''' </summary>
    Private Moving As Boolean = False
    Private MouseDownX As Integer
    Private MouseDownY As Integer

    Private Sub Form_MouseDown(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseDown
        If e.Button = MouseButtons.Left Then
            Moving = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub
    Private Sub Form_MouseMove(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseMove
        If Moving Then
            Dim coords As Point
            ' e.X is relative to the label, which moves with the form, so (e.X - MouseDownX) stays
            ' the drag offset. For example, a press at X=10 followed by a move to X=15 shifts the
            ' form 5 pixels right.
            coords.X = Me.Location.X + (e.X - MouseDownX)
            coords.Y = Me.Location.Y + (e.Y - MouseDownY)
            Me.Location = coords
        End If
    End Sub
    Private Sub Form_MouseUp(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseUp
        If e.Button = MouseButtons.Left Then
            Moving = False
        End If
    End Sub

    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Рамка()
    End Sub
    ''' <summary>
    ''' Recomputed on every resize so the strips keep hugging the current edges.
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

        ' Raised last so other controls added to the form cannot cover the outline.
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()

    End Sub
    Private Sub Настр_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Top_lbl.BackColor = Color.FromArgb(72, 104, 96)
    End Sub
    Private Sub Настр_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Top_lbl.BackColor = Color.DimGray
    End Sub
    ''' <summary>
    ''' Keeps the icon's background matching the title label, so the active and inactive colours
    ''' apply to both.
    ''' </summary>
    Private Sub Top_lbl_BackColorChanged(sender As Object, e As EventArgs) Handles Top_lbl.BackColorChanged
        TOP_icon.BackColor = Top_lbl.BackColor
    End Sub
    Private Sub Выбор_карт_Load(sender As Object, e As EventArgs) Handles Me.Load
        Focuss.Text = ""
        Focuss.Focus()
    End Sub
    Private Sub Выбор_карт_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Положение_формы_выбора_карт()
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' For example, if ФормА has Top 100 and Height 500 and this form has Height 200, Top becomes
    ''' 400.
    ''' </summary>
    Public Sub Положение_формы_выбора_карт()

        Top = ФормА.Top + ФормА.Height - Height
        Left = ФормА.Left + ФормА.Width - Width

    End Sub
    Private Sub ФормА_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        Top_lbl.Text = "        " & Me.Text
    End Sub
    Public Property UserChoice As String

    Private Sub Заменить_картинку_кн_Click(sender As Object, e As EventArgs) Handles Заменить_картинку_кн.Click
        ' Every button returns DialogResult.OK, so callers must tell the choices apart by this
        ' string.
        UserChoice = "Заменить_картинку"
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub
    Private Sub Добавить_к_картинке_индекс_кн_Click(sender As Object, e As EventArgs) Handles Добавить_к_картинке_индекс_кн.Click
        UserChoice = "Добавить_к_картинке_индекс"
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub
    Private Sub Не_менять_картинку_кн_Click(sender As Object, e As EventArgs) Handles Не_менять_картинку_кн.Click
        UserChoice = "Не_менять_картинку"
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub
    ''' <summary>
    ''' Closing through this button counts the same as keeping the picture unchanged.
    ''' </summary>
    Private Sub Закрыть_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_кн.Click
        UserChoice = "Не_менять_картинку"
        Me.DialogResult = DialogResult.OK
        Close()
    End Sub
    Private Sub Выбор_карт_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Both images are cleared before Dispose, and because the form disposes itself, the
        ' instance cannot be shown again.
        PB_новая_картинка.BackgroundImage = Nothing
        PB_существ_картинка.BackgroundImage = Nothing
        Dispose()
    End Sub
End Class
