''' <summary>
''' A borderless dialog that asks a yes/no question and reports the answer through UserChoice plus
''' DialogResult.OK. The window is dragged by its Top_lbl header, which turns teal while active and
''' grey while inactive. A one-pixel frame is redrawn on every resize. When shown, the dialog is
''' placed horizontally centred over ФормА and aligned with the top of its PANELL. It then takes
''' focus back onto Focuss so that no other control shows a selection.
''' </summary>
Public Class Выбор_привязки_к_фразе
    Const WM_NCHITTEST As Integer = &H84
    Const HTCAPTION As Integer = 2
    Public BarX
    Public BarY


#Region "Перетаскивание формы"
    ''' <summary>
    ''' Moving is true only between a left-button press and its release on Top_lbl. MouseDownX and
    ''' MouseDownY hold the grab point in label coordinates.
    ''' </summary>
    Dim Moving As Boolean = False, MouseDownX As Integer,
    MouseDownY As Integer

    Private Sub Form_MouseDown(ByVal sender As Object,
      ByVal e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseDown
        If e.Button = MouseButtons.Left Then
            Moving = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub

    Private Sub Form_MouseMove(ByVal sender As Object,
      ByVal e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseMove
        If Moving Then
            Dim newlocation As Point = Me.Location
            ' The label moves with the form, so e.X stays relative to the grab point. For example,
            ' if the grab was at X=40 and the mouse now reports X=55, the form shifts 15 pixels
            ' right.
            newlocation.X += e.X - MouseDownX
            newlocation.Y += e.Y - MouseDownY
            Me.Location = newlocation
        End If
    End Sub

    Private Sub Form_MouseUp(ByVal sender As Object,
      ByVal e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseUp
        If e.Button = MouseButtons.Left Then
            Moving = False
        End If
    End Sub
#End Region '/////////////////////////////////////////////////////////

#Region "Рамки окна"
    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Рамка()
    End Sub

    ''' <summary>
    ''' Places four controls as one-pixel lines along the left, right, top and bottom edges.
    ''' BringToFront keeps them drawn above any other controls.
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

        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
    End Sub
#End Region

#Region "Смена картинки шапки"
    Private Sub Настр_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Top_lbl.BackColor = Color.FromArgb(72, 104, 96)
    End Sub

    Private Sub Настр_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Top_lbl.BackColor = Color.DimGray
    End Sub

    ''' <summary>
    ''' Copying the colour here means Activated and Deactivate only need to set the label.
    ''' </summary>
    Private Sub Top_lbl_BackColorChanged(sender As Object, e As EventArgs) Handles Top_lbl.BackColorChanged
        TOP_icon.BackColor = Top_lbl.BackColor
    End Sub
#End Region

    Private Sub Выбор_привязки_к_фразе_Load(sender As Object, e As EventArgs) Handles Me.Load
        Focuss.Text = ""  'чтобы Focuss не выделялся на момент Me.Shown
        Focuss.Focus()    'чтобы убрать выделение  wen выводилось KEY
    End Sub

    Private Sub Выбор_привязки_к_фразе_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Положение_карточки_панели()
        Activate()
        Focuss.Focus()    'чтобы убрать выделение в случае показания панели обработки Джингла.
    End Sub
    Public Sub Положение_карточки_панели()
        ' Integer division centres the dialog over ФормА. With ФормА.Left=100, ФормА.Width=800 and
        ' Me.Width=300, Left is 100+400-150=350.
        Me.Top = ФормА.Top + ФормА.PANELL.Top + 2
        Me.Left = ФормА.Left + ФормА.Width \ 2 - Me.Width \ 2
    End Sub

    Private Sub Выбор_привязки_к_фразе_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        Top_lbl.Text = "       " & Me.Text
    End Sub

    ''' <summary>
    ''' Stays unset if the dialog is closed through Закрыть_кн, so read it only when DialogResult is
    ''' OK.
    ''' </summary>
    Public Property UserChoice As String
    Private Sub Да_привязать_кн_Click(sender As Object, e As EventArgs) Handles Да_привязать_кн.Click
        UserChoice = "Да_привязать"
        Me.DialogResult = DialogResult.OK                ' Устанавливаем результат выполнения
        Me.Close()
    End Sub
    Private Sub Не_менять_картинку_кн_Click(sender As Object, e As EventArgs) Handles Нет_кн.Click
        UserChoice = "Нет_не_привязывать"
        Me.DialogResult = DialogResult.OK                ' Устанавливаем результат выполнения
        Me.Close()
    End Sub
    ''' <summary>
    ''' Closes without setting UserChoice or DialogResult.OK, so a caller can tell a dismissal from
    ''' an answer.
    ''' </summary>
    Private Sub Закрыть_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_кн.Click
        Me.Close()
        MyBase.Dispose()
    End Sub
End Class
