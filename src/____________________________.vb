' A borderless window that shows a folder path, lets the user drag it by its title label, copy the
' path to the clipboard, and close it. On Shown it moves to the bottom centre of the screen's
' working area and fills its path label from ФормА.Врем_папка. Dragging uses three mouse handlers
' that share Moving and the press offset. Resize redraws a one-pixel frame made of four controls.
' Activated and Deactivate recolour the title label, which in turn recolours the icon.
Option Compare Text


Public Class Папка_врем_хранения_ЗВ_файла

    Private Const WM_NCHITTEST As Integer = 132
    Private Const HTCAPTION As Integer = 2

    Public BarX, BarY
    Dim Moving As Boolean = False
    Dim MouseDownX As Integer
    Dim MouseDownY As Integer
    ''' <summary>
    ''' Stores the press point in label coordinates, and only the left button starts a drag.
    ''' </summary>
    Private Sub Form_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Moving = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub

    Private Sub Form_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseMove
        If Moving Then
            Dim newLocation As New Point()
            ' The label stays fixed relative to the form, so e.X minus the press X is the cursor's
            ' displacement. For example, pressing at 40 and moving to 55 shifts the form 15 pixels
            ' right.
            newLocation.X = Me.Location.X + (e.X - MouseDownX)
            newLocation.Y = Me.Location.Y + (e.Y - MouseDownY)
            Me.Location = newLocation

        End If
    End Sub

    Private Sub Form_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Top_lbl.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Moving = False
        End If
    End Sub


#Region "Рамка"
    Private Sub Me_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Рамка()
    End Sub

    ''' <summary>
    ''' Each edge is a control stretched to the form's current size. The right and bottom edges are
    ''' placed using the thickness they had before it is set to 1.
    ''' </summary>
    Private Sub Рамка()
        'Выставление границ - рамки формы

        'левая граница
        age_LL.Left = 0 : age_LL.Top = 0 : age_LL.Height = Me.Height : age_LL.Width = 1

        'правая
        age_RR.Left = Me.Width - age_RR.Width : age_RR.Top = 0 : age_RR.Height = Me.Height : age_RR.Width = 1

        'верхняя
        age_TT.Left = 0 : age_TT.Top = 0 : age_TT.Width = Me.Width : age_TT.Height = 1

        'нижняя
        age_BB.Left = 0 : age_BB.Top = Me.Height - age_BB.Height : age_BB.Width = Me.Width : age_BB.Height = 1

        ' Raised above the other controls so that content cannot cover the frame.
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
    End Sub
#End Region

    Private Sub Настр_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Top_lbl.BackColor = Color.FromArgb(72, 104, 96)
    End Sub

    Private Sub Настр_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        Top_lbl.BackColor = System.Drawing.Color.DimGray
    End Sub

    ''' <summary>
    ''' Keeps the icon's background matched to the title colour in both active and inactive states.
    ''' </summary>
    Private Sub Top_lbl_BackColorChanged(sender As Object, e As EventArgs) Handles Top_lbl.BackColorChanged
        TOP_icon.BackColor = Top_lbl.BackColor
    End Sub

    Private Sub ПП_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Focuss.Text = ""
        Focuss.Focus()
    End Sub

    Private Sub ПП_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Положение_окна_ПП_к_ЗВ_файлу()
        Показать_папку_сохранения_файла_стор_редактором(ФормА.Врем_папка)
        Focuss.Focus()
    End Sub

    Public Sub Положение_окна_ПП_к_ЗВ_файлу()
        ' Integer division centres the form. A working width of 1920 and a form width of 400 give
        ' Left 760.
        Me.Top = My.Computer.Screen.WorkingArea.Height - Me.Height
        Me.Left = (My.Computer.Screen.WorkingArea.Width \ 2 - Me.Width \ 2)
        Me.BringToFront()
    End Sub


    Private Sub OK_кн_Click(sender As Object, e As EventArgs) Handles OK_кн.Click
        ' Setting DialogResult lets a ShowDialog caller see OK after the form closes.
        DialogResult = DialogResult.OK
        Close()
        ФормА.BringToFront()
    End Sub

    Public Sub Показать_папку_сохранения_файла_стор_редактором(Врем_папка As String)
        ПП_к_ред_ЗВ_файлу_lbl.Text = Врем_папка
    End Sub

    Private Sub Me_TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged
        ' The leading spaces shift the caption to the right inside the label.
        Top_lbl.Text = "          " & Me.Text
    End Sub

    Private Sub ПП_к_ред_ЗВ_файлу_lbl_Click(sender As Object, e As EventArgs) Handles ПП_к_ред_ЗВ_файлу_lbl.Click
        ' Clearing first means a blank path leaves the clipboard empty instead of keeping older
        ' contents.
        Clipboard.Clear()
        If Trim(ПП_к_ред_ЗВ_файлу_lbl.Text) <> "" Then My.Computer.Clipboard.SetText(Trim(ПП_к_ред_ЗВ_файлу_lbl.Text))
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Does the same copy as clicking the path label.
    ''' </summary>
    Private Sub Скопировать_ПП_в_БО_кн_Click(sender As Object, e As EventArgs) Handles Скопировать_ПП_в_БО_кн.Click
        Clipboard.Clear()
        If Trim(ПП_к_ред_ЗВ_файлу_lbl.Text) <> "" Then My.Computer.Clipboard.SetText(Trim(ПП_к_ред_ЗВ_файлу_lbl.Text))
        Focuss.Focus()
    End Sub

    Private Sub Закрыть_окно_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_окно_кн.Click
        Focuss.Focus()
        Close()
    End Sub

    Private Sub Закрыть_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_кн.Click
        Close()
    End Sub
End Class
