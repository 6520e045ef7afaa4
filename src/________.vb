' Part of a form that controls one sound player's stereo balance and volume with picture-box
' sliders. Each change in the LR slider's position turns into a balance from -100 to 100. That
' balance is shown on the pause button and sent to NApl as a value from -1 to 1. Other methods
' place the slider from a typed value or from labels on ФормА. Переписать_в_Tag_Баланс saves the
' player's current balance back into the form's bullet-separated Tag, and drops onto the form go
' to a shared handler.
Option Compare Text
Imports NAudio.Wave

Partial Public Class ЗВ_form
    Inherits System.Windows.Forms.Form

    Private WithEvents inn_кн As System.Windows.Forms.Button
    Friend WithEvents PAD_Begunok As System.Windows.Forms.PictureBox
    Friend WithEvents pauza_кн As System.Windows.Forms.Button
    Friend WithEvents out_кн As System.Windows.Forms.Button
    Friend WithEvents PAD_LL_RR As System.Windows.Forms.PictureBox
    Friend WithEvents Бегунок_LR As System.Windows.Forms.PictureBox
    Friend WithEvents Норма_баланс_lbl As System.Windows.Forms.Label
    Friend WithEvents Метка_ЦЕНТР_PB As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' Releasing the left button ends a drag, and the slider and centre mark are raised so they are
    ''' drawn above the pad.
    ''' </summary>
    Private Sub Бегунок_LR_MouseUp(sender As Object, e As MouseEventArgs) Handles Бегунок_LR.MouseUp
        If e.Button = MouseButtons.Left Then isDragging_LR = False
        Бегунок_LR.BringToFront()
        Метка_ЦЕНТР_PB.BringToFront()
    End Sub

    ''' <summary>
    ''' Both the pad and the slider first call ФормА's three hide methods, then pass the click to
    ''' PB_Mouse_клик.
    ''' </summary>
    Private Sub PAD_LL_RR_MouseClick(sender As Object, e As MouseEventArgs) Handles PAD_LL_RR.MouseClick
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        PB_Mouse_клик(e)
    End Sub

    Private Sub Бегунок_LR_MouseClick(sender As Object, e As MouseEventArgs) Handles Бегунок_LR.MouseClick
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        PB_Mouse_клик(e)
    End Sub

    ''' <summary>
    ''' Any move of the slider, by dragging or by the set-from-value methods below, reapplies the
    ''' balance.
    ''' </summary>
    Private Sub Бегунок_LR_LocationChanged(sender As Object, e As EventArgs) Handles Бегунок_LR.LocationChanged
        Установить_баланс_плеера_от_бегунка()
    End Sub

    Sub Установить_баланс_плеера_от_бегунка()
        Dim Norm_Diсpl As Integer
        Norm_Diсpl = PAD_LL_RR.Width - Бегунок_LR.Width

        ' When the slider is as wide as the pad there is no travel, and exiting here avoids
        ' dividing by zero.
        If Norm_Diсpl = 0 Then Exit Sub
        Dim x_position As Integer = Бегунок_LR.Location.X
        ' Example: pad 220 and slider 20 give 200; X = 150 gives 15000 \ 200 = 75, then 75 * 2 -
        ' 100 = 50.
        Dim percentage = (x_position * 100) \ Norm_Diсpl
        percentage = percentage * 2 - 100

        Dim ppp = percentage

        ' The two ends and the centre get markers instead of plain numbers.
        Select Case ppp
            Case -100
                pauza_кн.Text = "L     "
            Case 0
                pauza_кн.Text = "0"
            Case 100
                pauza_кн.Text = "   R"
            Case Else
                pauza_кн.Text = ppp.ToString

        End Select

        ' Errors from the player are swallowed so the label below is still updated.
        Try
            NApl.SetPannnn(ppp / 100)
        Catch
        End Try

        ФормА.Пан_служ_lbl.Text = ppp.ToString
    End Sub

    ''' <summary>
    ''' Tag needs at least twelve •-separated fields; fields 7 and 8 are rebuilt from inn and out,
    ''' and the balance from the player's current value times 100.
    ''' </summary>
    Sub Переписать_в_Tag_Баланс()
        If IsNothing(Tag) Then Exit Sub

        Надпись = Split(Tag, "•")(0)
        Поле_прив = Split(Tag, "•")(1)
        Привяз = Split(Tag, "•")(2)
        ППкарт = Split(Tag, "•")(3)
        ППзвук = Split(Tag, "•")(4)
        Громк = Split(Tag, "•")(5)
        Баланс = Split(Tag, "•")(6)
        Звустр = Split(Tag, "•")(9)
        Способ_запуска_inn = CBool(Split(Tag, "•")(10))
        Способ_останов_out = CBool(Split(Tag, "•")(11))

        Баланс = (NApl.balanceProvider.Balance * 100).ToString
        Tag = Надпись + "•" +
            Поле_прив + "•" +
            Привяз + "•" +
            ППкарт + "•" +
            ППзвук + "•" +
            Громк + "•" +
            Баланс + "•" +
            inn + "•" +
            out + "•" +
            Звустр + "•" +
            Способ_запуска_inn.ToString + "•" +
            Способ_останов_out.ToString
    End Sub
    Sub Установить_баланс_плеера_от_цифры()
        Dim Расстояние_под_БЕГУНОК = CShort((PAD_LL_RR.Width - Бегунок_LR.Width))
        ' This maps -100..100 onto the travel; with travel 200, "0" gives 100 and "-100" gives 0.
        Dim Сдвиг As Short = ((CShort(Норма_баланс_lbl.Text) + 100) * Расстояние_под_БЕГУНОК) \ 200
        Бегунок_LR.Left = Сдвиг + PAD_LL_RR.Left
        Try
            NApl.SetPannnn(CShort(Баланс) / 100)
        Catch
        End Try
    End Sub
    Sub Установить_баланс_плеера_от_общего_TrBar()
        Dim Расстояние_под_БЕГУНОК = CShort((PAD_LL_RR.Width - Бегунок_LR.Width))
        ' This uses the same mapping as above, taken from ФормА's pan label.
        Dim Сдвиг As Short = ((CShort(ФормА.Пан_служ_lbl.Text) + 100) * Расстояние_под_БЕГУНОК) \ 200
        Бегунок_LR.Left = Сдвиг + PAD_LL_RR.Left
        Try
            NApl.SetPannnn(CInt(ФормА.Пан_служ_lbl.Text) / 100)
        Catch
        End Try
    End Sub
    Sub Установить_громк_плеера_от_общего_TrBar()
        ' Multiplication runs before \, so PB height 100 and volume 30 give a cover height of 100
        ' - 30 = 70.
        PAD_Begunok.Height = PB.Height - PB.Height * CInt(ФормА.Громк_служ_lbl.Text) \ 100
        Try
            NApl.SetVolume(CInt(ФормА.Громк_служ_lbl.Text) / 100)
            inn_кн.Text = ФормА.Громк_служ_lbl.Text
            out_кн.Text = ФормА.Громк_служ_lbl.Text
        Catch
        End Try
    End Sub

    Private Sub Me_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter

        ' Any dragged data is accepted as a copy.
        e.Effect = DragDropEffects.Copy
    End Sub

    Public Sub Me_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        Me_DragDrop_общий(e)

        e.Effect = DragDropEffects.None
    End Sub


End Class
