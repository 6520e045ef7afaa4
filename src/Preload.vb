''' <summary>
''' Shows a startup window that displays the product version, offers to quit if another process with
''' the same name is already running, and opens ФормА once the window is shown. Dragging with the
''' left button anywhere on the form moves it, using the grab offset recorded at mouse-down. On
''' every resize, four one-pixel edge controls are placed to outline the window. A close button
''' appears when the pointer enters the form.
''' </summary>
Public Class Preload
    ''' <summary>
    ''' True only between a left-button press and release, and MouseMove drags the form only while
    ''' it is set.
    ''' </summary>
    Private Moving As Boolean = False
    Private MouseDownX As Integer
    Private MouseDownY As Integer

    Private Sub Опрогр_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = MouseButtons.Left Then
            Moving = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub

    Private Sub Опрогр_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If e.Button = MouseButtons.Left Then
            Moving = False
        End If
    End Sub

    Private Sub Опрогр_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' Shifts the form by the pointer's offset from where it was grabbed: grabbed at (10,5)
        ' with the pointer now at (14,5), the form moves 4 pixels right, which keeps the grab
        ' point under the pointer.
        If Moving Then Dim p As Point : p = Me.Location : p.X += e.X - MouseDownX : p.Y += e.Y - MouseDownY : Me.Location = p
    End Sub

    Private Sub Preload_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The instance check runs during Load, so declining it exits before the form is shown.
        Vers_lbl.Text = "Версия " + Application.ProductVersion
        Проверить_открыт_ли_2_й_экз_программы()
    End Sub

    Private Sub Preload_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Paints this window fully before the next form opens.
        Refresh()
        ФормА.Show()
    End Sub

    Private Sub Проверить_открыт_ли_2_й_экз_программы()
        If IsAnotherInstanceRunning() Then
            Select Case MsgBox("Другой экземпляр программы  " & vbCr &
                       Application.ProductName & "  уже запущен." & vbCr &
                       "Можно работать и в двух экземплярах," & vbCr &
                       "но будьте внимательны: можно запутаться." & vbCr & vbCr &
                       "Запустить этот 2-й экземпляр?", MsgBoxStyle.YesNo, "Проверка уже запущенного экземпляра программы")
                Case MsgBoxResult.Yes
                ' Any answer but Yes ends the application.
                Case Else
                    Application.Exit()
            End Select
        End If
    End Sub

    Private Function IsAnotherInstanceRunning() As Boolean
        Dim currentProcess = Diagnostics.Process.GetCurrentProcess()
        ' The count includes this process, so more than one means another is running; any program
        ' with the same process name also counts.
        Return Diagnostics.Process.GetProcessesByName(currentProcess.ProcessName).Length > 1
    End Function

    Private Sub Preload_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Preloadd_Resize
    End Sub
    Private Sub Preloadd_Resize()
        Рамка
    End Sub

    Private Sub Рамка()
        ' Lines the four edge controls along the left, top, right and bottom edges, then brings
        ' them to the front so other controls cannot cover the outline.
        age_LL.Left = 0
        age_LL.Top = 0
        age_LL.Height = Height
        age_LL.Width = 1
        age_RR.Left = Width - age_RR.Width
        age_RR.Top = 0
        age_RR.Height = Height
        age_RR.Width = 1
        age_TT.Left = 0
        age_TT.Top = 0
        age_TT.Width = Width
        age_TT.Height = 1
        age_BB.Left = 0
        age_BB.Top = Height - age_BB.Height
        age_BB.Width = Width
        age_BB.Height = 1
        age_TT.BringToFront
        age_RR.BringToFront
        age_BB.BringToFront
        age_LL.BringToFront
    End Sub

    Private Sub Preload_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        Закрыть_кн.Visible = True
    End Sub
    Private Sub Закрыть_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_кн.Click
        Me.Close()
        Dispose()
    End Sub
End Class
