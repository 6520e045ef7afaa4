' Declares several controls and handles PB mouse-down, where a left press records drag state
' unless ФормА.Ред_можно is False.
Partial Public Class ЗВ_form
    Inherits Form

    Friend WithEvents Begunok As PictureBox
    Friend WithEvents TT As ToolTip
    Friend WithEvents ЗВ_pnl As Panel
    Friend WithEvents Ист_разм_pnl As Panel
    Friend WithEvents ЗВ_устр_lbl As Label

    '______________________________

    ' Перетаскивание формы ____________________________________________________
    Private Sub PB_MouseDown(sender As Object, e As MouseEventArgs) Handles PB.MouseDown
        PB_Mouse_клик(e)
        ' PB_Mouse_клик has already run; when editing is not allowed, focus goes to ФормА.Focuss
        ' and no drag starts.
        If ФормА.Ред_можно = False Then ФормА.Focuss.Focus() : Exit Sub
        If e.Button <> MouseButtons.Right Then
            If e.Button = MouseButtons.Left Then
                isDragging_ЗВ = True
                ' e.Location is relative to PB, not the screen.
                dragStartPoint_ЗВ = e.Location
            End If
        End If
    End Sub
End Class
