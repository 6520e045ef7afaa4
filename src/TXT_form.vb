Option Compare Text
Imports System.Text.RegularExpressions
Public Class TXT_form

    Const WM_NCHITTEST As Integer = &H84
    Const HTCAPTION As Integer = &H2

    ''' <summary>
    ''' Press point recorded by every edge grip's MouseDown and compared with the pointer in the
    ''' matching MouseMove. Both are declared without a type, so they are Object and the
    ''' subtractions are late-bound. All four grips share this one pair.
    ''' </summary>
    Public BarX
    Public BarY
    Dim Moving As Boolean = False
    Dim MouseDownX As Integer
    Dim MouseDownY As Integer

    ''' <summary>
    ''' Set by a non-right press on a title label and cleared on the matching release; MouseMove
    ''' moves the panel only while it is True.
    ''' </summary>
    Private isDragging_TX As Boolean = False
    ''' <summary>
    ''' Press point in the label's own coordinates. The label travels with the panel, so e.Location
    ''' minus this point is the pointer's travel since the last move, and each MouseMove adds only
    ''' that increment to the panel's location.
    ''' </summary>
    Private dragStartPoint_TX As Point
    ''' <summary>
    ''' Master switch for ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова; while it is False that
    ''' routine returns at once and no sound panel is repositioned.
    ''' </summary>
    Public ВСЕ_ЗВпанели_на_строку_Ключ_слова_перемещать As Boolean = True
    ''' <summary>
    ''' Button whose background image Сплющить_кн_сцены clears; it has to be assigned before that
    ''' call, or the call throws.
    ''' </summary>
    Public Кнопка_сцены As Button
    ''' <summary>
    ''' Caret position cached on activation and on mouse down in the text. Clicks on the title
    ''' labels use it to mark the scene button, because a label click has no caret of its own.
    ''' </summary>
    Dim Тек_позиция_в_Сцене As Integer
    ''' <summary>
    ''' RTF snapshot of the whole text, refreshed on left mouse up only when something is selected.
    ''' </summary>
    Public Сохраненный_текст_сцены_с_форматированием As String = ""
    Public Изм_РАЗМ_шрифта_Sel_Start As Integer
    Public Изм_РАЗМ_шрифта_Sel_Lenn As Integer
    ''' <summary>
    ''' Selection saved on left mouse up in the text; Подсветить_НАЗВ_шрифта selects it again after
    ''' highlighting the font list.
    ''' </summary>
    Public Изм_НАЗВ_шрифта_Sel_Start As Integer
    Public Изм_НАЗВ_шрифта_Sel_Lenn As Integer

    ''' <summary>
    ''' Top and height remembered by RTB_по_всей_высоте_окна before it expands to full height, and
    ''' restored on the next toggle; until the first expansion both are 0.
    ''' </summary>
    Dim Top_окна_пред As Integer
    Dim Высота_окна_пред As Integer

    ''' <summary>
    ''' Character index at which Курсор_на_строку_DragEnter puts the caret.
    ''' </summary>
    Dim First_line_start_n As Integer

    ''' <summary>
    ''' Starts a drag from either title label. When ФормА.Ред_можно is False the press only moves
    ''' focus to ФормА.Focuss, so the layout can't change outside edit mode; otherwise it also makes
    ''' this panel the active one.
    ''' </summary>
    Private Sub Перемещ_MouseDown(sender As Object, e As MouseEventArgs) Handles Назв_TXT_панели_lbl.MouseDown, Назв_сцены_lbl.MouseDown
        Dim Upr As Control = CType(sender, Control)

        If ФормА.Ред_можно = False Then
            ФормА.Focuss.Focus()
            Exit Sub
        End If

        ' The right button never starts a drag.
        If Not e.Button = MouseButtons.Right Then
            isDragging_TX = True
            dragStartPoint_TX = e.Location

            ФормА.Активная_TXT_form = Me : Активировать_TXT_form()
        End If
    End Sub

    ''' <summary>
    ''' Moves the panel while the left button is held after a press on a title label; the same
    ''' edit-mode guard as in MouseDown applies.
    ''' </summary>
    Private Sub Перемещ_MouseMove(sender As Object, e As MouseEventArgs) Handles Назв_TXT_панели_lbl.MouseMove, Назв_сцены_lbl.MouseMove
        If ФормА.Ред_можно = False Then
            ФормА.Focuss.Focus()
            Exit Sub
        End If

        ' Dead zone: nothing moves until the pointer is 4 or more pixels from the press point on
        ' at least one axis, so a plain click does not nudge the panel.
        If ФормА.Ред_можно AndAlso e.Button = MouseButtons.Left AndAlso Not (Math.Abs(e.X - dragStartPoint_TX.X) < 4 And Math.Abs(e.Y - dragStartPoint_TX.Y) < 4) Then

            Dim Шаг_XX As Integer = 4 'В дизайне ёлочка ёлочку на 4 наезжает.
            Dim Шаг_YY As Integer = 4

            If isDragging_TX Then
                Dim newLocation As Point = Me.Location
                newLocation.X += e.X - dragStartPoint_TX.X
                newLocation.Y += e.Y - dragStartPoint_TX.Y
                ' X is rounded to a multiple of 4 and then shifted by 4; Y is only rounded.
                ' Math.Round rounds halves to even: X 103 gives 25.75, 26, 104 and then 108; Y 102
                ' gives 25.5, 26, 104, while Y 98 gives 24.5, 24, 96.
                newLocation.X = CInt(Math.Round(newLocation.X / Шаг_XX) * Шаг_XX + 4) 'Изменение координат с Шаг_XX=4 пикс.
                newLocation.Y = CInt(Math.Round(newLocation.Y / Шаг_YY) * Шаг_YY) 'Изменение координат с Шаг_YY=4 пикс.
                '---Перетягивание текст панели вплотную к другой по X
                For Each Форм As TXT_form In ФормА.PANELL.Controls.OfType(Of TXT_form)()
                    ' Snaps to the first panel in PANELL order whose edge is within 6 pixels. In
                    ' the first case a panel at Left 0 with Width 300 ends at 300, so a new X of
                    ' 296 becomes 300. The second case uses that panel's width: Left 400, Width
                    ' 300 and a new X of 98 give 398, which is within 6 of 400, so X becomes 100.
                    If Форм.Left + Форм.Width < newLocation.X + 6 And Форм.Left + Форм.Width > newLocation.X - 6 Then
                        newLocation.X = Форм.Left + Форм.Width
                        Exit For
                    ElseIf newLocation.X + Форм.Width < Форм.Left + 6 And newLocation.X + Форм.Width > Форм.Left - 6 Then
                        newLocation.X = Форм.Left - Форм.Width
                        Exit For
                    End If
                Next

                ' The border clamps run after grid and sibling snapping, so the container's edges
                ' win over both.
                If newLocation.X < 0 Then newLocation.X = 0
                If newLocation.Y < 0 Then newLocation.Y = 0

                ' Проверка выхода за нижнюю границу
                If newLocation.Y + Me.Height > ФормА.PANELL.Height - 2 Then
                    ' Keeps a 2-pixel gap above the bottom of ФормА.PANELL. Example: with a
                    ' container height of 600, an own height of 200 and Y 450, Y becomes 398.
                    newLocation.Y = ФормА.PANELL.Height - Me.Height - 2
                End If

                ' Проверка выхода за правую границу
                If newLocation.X + Me.Width > ФормА.PANELL.Width - 3 Then
                    ' Keeps a 3-pixel gap at the right side. With a container width of 1000, an
                    ' own width of 300 and X 750, X becomes 697.
                    newLocation.X = ФормА.PANELL.Width - Me.Width - 3
                End If

                ' Setting Location raises LocationChanged, whose handler clamps the top again and
                ' re-aligns the sound panels on every drag step.
                Me.Location = newLocation
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag, shows the parent's child windows again and brings ГГ_pnl and the full-height
    ''' button to the front.
    ''' </summary>
    Private Sub Перемещ_MouseUp(sender As Object, e As MouseEventArgs) Handles Назв_TXT_панели_lbl.MouseUp, Назв_сцены_lbl.MouseUp
        If ФормА.Ред_можно = False Then
            ФормА.Focuss.Focus() : Exit Sub
        End If

        If ФормА.Ред_можно = False Then
            ФормА.Focuss.Focus() : Exit Sub
        End If

        ' Only a non-right release clears the drag flag, mirroring MouseDown.
        If Not e.Button = MouseButtons.Right Then
            isDragging_TX = False
            ФормА.Показать_все_доч_формы()
            ФормА.ГГ_pnl.BringToFront()
            На_всю_высоту_кн.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Aligns every sound panel in this form's PANELL in two passes. The first pass places each
    ''' panel by its key phrase; the second stacks active or playing panels whose targets lie near
    ''' the top into rows. Nothing happens while text editing (ФормА.Ред_TXT_можно) is on, so
    ''' callers that must align during editing, such as the double-click handler, clear that flag
    ''' around the call.
    ''' </summary>
    Sub ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
        If ВСЕ_ЗВпанели_на_строку_Ключ_слова_перемещать = False Then Exit Sub

        If ФормА.Ред_TXT_можно = True Then Exit Sub
        Dim UnsortedЗВ_forms As New List(Of ЗВ_form)
        For Each Панель_ЗВ As ЗВ_form In Me.PANELL.Controls.OfType(Of ЗВ_form)()
            ' True when the panel has no output device; otherwise True only when it is neither the
            ' active sound panel nor playing. VB evaluates Is and = left to right at equal
            ' precedence, so the middle test reads (panel Is active) = False. When the value is
            ' False, the first pass still updates TTop but leaves Top alone.
            Dim Реально_перемещать As Boolean
            Реально_перемещать = If(Панель_ЗВ.NApl.waveOut Is Nothing, True, If(Панель_ЗВ Is ФормА.Активная_ЗВ_form = False And Панель_ЗВ.NApl.waveOut.PlaybackState <> NAudio.Wave.PlaybackState.Playing, True, False))
            ЗВ_form_на_строку_КЛЮЧ_слова(Панель_ЗВ, Реально_перемещать)
            UnsortedЗВ_forms.Add(Панель_ЗВ)
        Next
        ' Sorting by target top lets the stacking pass below hand out rows from the top down.
        UnsortedЗВ_forms.Sort(Function(x, y) x.TTop.CompareTo(y.TTop))
        ' One flag per row slot, rows 0 to 5; a slot counts as taken once a panel has been put
        ' there.
        Dim Счётчик_1 = False : Dim Счётчик_2 = False : Dim Счётчик_3 = False : Dim Счётчик_4 = False : Dim Счётчик_5 = False : Dim Счётчик_6 = False
        For Each ЗВпанель As ЗВ_form In UnsortedЗВ_forms
            ' Only panels with an output device that are active or playing take part, and only
            ' while some sound panel is active.
            If ФормА.Активная_ЗВ_form IsNot Nothing AndAlso ЗВпанель.NApl.waveOut IsNot Nothing AndAlso (ЗВпанель Is ФормА.Активная_ЗВ_form Or ЗВпанель.NApl.waveOut.PlaybackState = NAudio.Wave.PlaybackState.Playing) Then
                ' TTop + Height > Height + 1 reduces to TTop > 1, so a target below the first
                ' pixel row is applied directly; for example, TTop 40 gives Top 40.
                If ЗВпанель.TTop + ЗВпанель.Height > ЗВпанель.Height + 1 Then ЗВпанель.Top = ЗВпанель.TTop
                ' The first panel with a negative TTop goes to row 0. Each later panel whose TTop
                ' is above row k goes to row k only when rows 0 to k−1 are filled. With Height 30
                ' and targets −10, 20 and 50, the tops become 0, 30 and 60. If no target is
                ' negative, row 0 is never taken and no later branch fires.
                If ЗВпанель.TTop < 0 AndAlso Not Счётчик_1 Then
                    ЗВпанель.Top = 0 : ЗВпанель.BringToFront() : Счётчик_1 = True
                ElseIf ЗВпанель.TTop < (ЗВпанель.Height * 1) AndAlso Счётчик_1 And Not Счётчик_2 Then
                    ЗВпанель.Top = (ЗВпанель.Height * 1) : ЗВпанель.BringToFront() : Счётчик_2 = True
                ElseIf ЗВпанель.TTop < (ЗВпанель.Height * 2) AndAlso Счётчик_1 And Счётчик_2 And Not Счётчик_3 Then
                    ЗВпанель.Top = (ЗВпанель.Height * 2) : ЗВпанель.BringToFront() : Счётчик_3 = True
                ElseIf ЗВпанель.TTop < (ЗВпанель.Height * 3) AndAlso Счётчик_1 And Счётчик_2 And Счётчик_3 And Not Счётчик_4 Then
                    ЗВпанель.Top = (ЗВпанель.Height * 3) : ЗВпанель.BringToFront() : Счётчик_4 = True
                ElseIf ЗВпанель.TTop < (ЗВпанель.Height * 4) AndAlso Счётчик_1 And Счётчик_2 And Счётчик_3 And Счётчик_4 And Not Счётчик_5 Then
                    ЗВпанель.Top = (ЗВпанель.Height * 4) : ЗВпанель.BringToFront() : Счётчик_5 = True
                ElseIf ЗВпанель.TTop < (ЗВпанель.Height * 5) AndAlso Счётчик_1 And Счётчик_2 And Счётчик_3 And Счётчик_4 And Счётчик_5 And Not Счётчик_6 Then
                    ЗВпанель.Top = (ЗВпанель.Height * 5) : ЗВпанель.BringToFront() : Счётчик_6 = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Each grip's MouseDown stores the left-button press point in BarX and BarY, for its MouseMove
    ''' to compare against.
    ''' </summary>
    Private Sub age_TT_MouseDown(sender As Object, e As MouseEventArgs) Handles age_TT.MouseDown
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
        End If
    End Sub

    ''' <summary>
    ''' Drags the top edge in 8-pixel steps. An offset of exactly −8, or −12 and below, grows the
    ''' panel upward; an offset of +8, or +12 and above, shrinks it from the top; other offsets do
    ''' nothing. The grip moves with the top edge, so after each step the offset moves 8 back toward
    ''' zero and the next step waits for more pointer travel.
    ''' </summary>
    Private Sub age_TT_MouseMove(sender As Object, e As MouseEventArgs) Handles age_TT.MouseMove
        Dim НА_спуск As Integer = 8
        Dim min_Height As Integer = Me.Height
        If e.Button = MouseButtons.Left Then
            If (e.Y - BarY = -НА_спуск) Or (e.Y - BarY <= (-НА_спуск - 4)) Then
                ' Growing stops at the top border: a step that would reach Top 0 or above only
                ' pins Top at 0. Example: Top 200 with Height 300 becomes Top 192 with Height 308,
                ' while Top 6 becomes Top 0 with the height unchanged.
                If Me.Top - НА_спуск <= 0 Then
                    Me.Top = 0
                Else
                    Me.Height = Me.Height + НА_спуск
                    Me.Top = Me.Top - НА_спуск
                End If
            ElseIf e.Y - BarY = НА_спуск Or e.Y - BarY >= (НА_спуск + 4) Then
                min_Height = (Me.Height - НА_спуск)
                ' Shrinking is refused once the new height would not stay above
                ' MinimumSize.Height.
                If min_Height > Me.MinimumSize.Height Then
                    If min_Height < НА_спуск Then
                        Me.Height = НА_спуск
                    Else
                        Me.Height = Me.Height - НА_спуск
                        Me.Top = Me.Top + НА_спуск
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub age_BB_MouseDown(sender As Object, e As MouseEventArgs) Handles age_BB.MouseDown
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
        End If
    End Sub

    ''' <summary>
    ''' Drags the bottom edge in 8-pixel steps; only Height changes, never Top.
    ''' </summary>
    Private Sub age_BB_MouseMove(sender As Object, e As MouseEventArgs) Handles age_BB.MouseMove
        Dim НА_спуск As Integer = 8
        Dim min_Height As Integer = Me.Height
        If e.Button = MouseButtons.Left Then
            If (e.Y - BarY = -НА_спуск) Or (e.Y - BarY <= (НА_спуск - 4)) Then
                min_Height = Me.Height - НА_спуск
                ' Shrinking never goes below 8 pixels.
                If min_Height < НА_спуск Then
                    Me.Height = НА_спуск
                Else
                    Me.Height = min_Height
                End If
            ElseIf e.Y - BarY = НА_спуск Or e.Y - BarY >= (НА_спуск + 4) Then
                ' Growth stops near the bottom of ФормА.PANELL. When the bottom edge is already
                ' past the container's height minus 8, the height is set so the bottom sits 2
                ' pixels above it. Example: with a container of 600, Top 100 and Height 495, the
                ' panel ends at 595 > 592, so Height becomes 498.
                If Me.Top + Me.Height > ФормА.PANELL.Height - 8 Then
                    Me.Height = ФормА.PANELL.Height - Me.Top - 2
                Else
                    Me.Height = Me.Height + НА_спуск
                End If
            End If
        End If
    End Sub

    Private Sub age_LL_MouseDown(sender As Object, e As MouseEventArgs) Handles age_LL.MouseDown
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
        End If
    End Sub

    ''' <summary>
    ''' Drags the left edge in 4-pixel steps. An offset of exactly 4, or above 8, moves the left
    ''' edge right; a negative offset moves it left.
    ''' </summary>
    Private Sub age_LL_MouseMove(sender As Object, e As MouseEventArgs) Handles age_LL.MouseMove
        Dim НА_спуск As Integer = 4
        If e.Button = MouseButtons.Left Then
            If (e.X - BarX = НА_спуск) Or (e.X - BarX > НА_спуск + 4) Then
                Dim min_width As Integer = Me.Width - НА_спуск
                ' Shrinking stops at MinimumSize.Width; below 16 pixels the width is set to 16
                ' without moving Left.
                If min_width > Me.MinimumSize.Width Then
                    If min_width < (НА_спуск * 4) Then
                        Me.Width = НА_спуск * 4
                    Else
                        Me.Left = Me.Left + НА_спуск
                        Me.Width = min_width
                    End If
                End If
            ElseIf (e.X - BarX = -НА_спуск) Or (e.X - BarX < -НА_спуск + 4) Then
                ' Growing to the left is refused when it would pass the container's left border.
                If Me.Left - НА_спуск < 0 Then
                    Exit Sub
                Else
                    Me.Width = Me.Width + НА_спуск : Me.Left = Me.Left - НА_спуск - 1
                End If
            End If
        End If
    End Sub

    Private Sub age_RR_MouseDown(sender As Object, e As MouseEventArgs) Handles age_RR.MouseDown
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
        End If
    End Sub

    ''' <summary>
    ''' Drags the right edge in 4-pixel steps; only Width changes.
    ''' </summary>
    Private Sub age_RR_MouseMove(sender As Object, e As MouseEventArgs) Handles age_RR.MouseMove
        Dim НА_спуск As Integer = 4
        Dim min_width As Integer = Me.Width
        If e.Button = MouseButtons.Left Then
            If (e.X + BarX = НА_спуск) Or (e.X + BarX > НА_спуск + 4) Then
                ' Growth stops 3 pixels inside ФормА.PANELL. With a container width of 1000, Left
                ' 700 and Width 296, 700 + 296 + 4 = 1000 reaches 997, so Width becomes 297.
                If Me.Left + Me.Width + НА_спуск >= ФормА.PANELL.Width - 3 Then
                    Me.Width = ФормА.PANELL.Width - Me.Left - 3
                Else
                    Me.Width = Me.Width + НА_спуск
                End If
            ElseIf e.X + BarX = -НА_спуск Or (e.X + BarX < -НА_спуск + 4) Then
                Me.Width = Me.Width - НА_спуск
            End If
        End If
    End Sub

    Private Sub TXT_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' Losing activation paints both title labels dim grey, a third look beside the green-grey of
    ''' the active panel and the WhiteSmoke that ДеАктивировать_остальн_TXTпанели sets.
    ''' </summary>
    Private Sub TXT_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Назв_сцены_lbl.BackColor = Color.DimGray : Назв_сцены_lbl.ForeColor = Color.Black
        Назв_TXT_панели_lbl.BackColor = Color.DimGray : Назв_TXT_панели_lbl.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Every size change lays out the border grips again so they stay on the new edges.
    ''' </summary>
    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Рамка()
    End Sub

    ''' <summary>
    ''' Places the four grips as 2-pixel strips along the left, right, top and bottom edges. It then
    ''' raises them above the text and labels so they keep receiving the mouse.
    ''' </summary>
    Public Sub Рамка()
        age_LL.Left = 0 : age_LL.Top = 0 : age_LL.Height = Me.Height : age_LL.Width = 2
        age_RR.Left = Me.Width - age_RR.Width : age_RR.Top = 0 : age_RR.Height = Me.Height : age_RR.Width = 2
        age_TT.Left = 0 : age_TT.Top = 0 : age_TT.Width = Me.Width : age_TT.Height = 2
        age_BB.Left = 0 : age_BB.Top = Me.Height - age_BB.Height : age_BB.Width = Me.Width : age_BB.Height = 2
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
    End Sub

    ''' <summary>
    ''' Gives the panel a Tomato border on all four grips; ЗВ_form_на_строку_КЛЮЧ_слова calls it
    ''' when a key phrase is not found. Raising the grips keeps the colour visible over the text.
    ''' </summary>
    Public Sub Пометить_TXT_панель_красной_рамкой()
        age_TT.BackColor = Color.Tomato
        age_RR.BackColor = Color.Tomato
        age_BB.BackColor = Color.Tomato
        age_LL.BackColor = Color.Tomato
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
    End Sub

    ''' <summary>
    ''' Restores the grey border and keeps the grips on top.
    ''' </summary>
    Public Sub Снять_красную_рамку_у_TXT_панели()
        age_TT.BackColor = Color.Gray
        age_RR.BackColor = Color.Gray
        age_BB.BackColor = Color.Gray
        age_LL.BackColor = Color.Gray
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
    End Sub

    ''' <summary>
    ''' Colours only the left and right grips, in Tomato; the top and bottom grips keep their
    ''' current colour.
    ''' </summary>
    Public Sub Пометить_панели_с_перенесёнными_ЗВУКАМИ_ЗЕЛЁНОЙ_рамкой()
        age_LL.BackColor = Color.Tomato
        age_RR.BackColor = Color.Tomato
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
    End Sub
    ''' <summary>
    ''' Colours only the top and bottom grips, in Tomato; the left and right grips keep their
    ''' current colour.
    ''' </summary>
    Public Sub Пометить_панели_с_перенесёнными_КАРТИНКАМИ_СИНЕЙ_рамкой()
        age_TT.BackColor = Color.Tomato
        age_BB.BackColor = Color.Tomato
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
    End Sub

    ''' <summary>
    ''' Sizes the inner PANELL and the text 4 pixels narrower than the form, which leaves room for
    ''' the 2-pixel side grips. It also wires scrolling to re-align the sound panels. Drops are
    ''' enabled on the text, but DragOver sets DragDropEffects.None, so nothing can be dropped into
    ''' it.
    ''' </summary>
    Private Sub TXT_form_Load(sender As Object, e As EventArgs) Handles Me.Load
        Focuss.Text = ""
        PANELL.Width = Me.Width - 4
        Сцена_RTB.Width = PANELL.Width
        AddHandler Сцена_RTB.VScroll, AddressOf Сцена_RTB_Scroll
        Сцена_RTB.AllowDrop = True
        AddHandler Сцена_RTB.DragOver, AddressOf Сцена_RTB_DragOver

        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Lays out the grips again once the form has its shown size.
    ''' </summary>
    Private Sub TXT_form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Рамка()
    End Sub

    ''' <summary>
    ''' Disposes the form after it closes.
    ''' </summary>
    Private Sub TXT_form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        sender.Dispose()
    End Sub

    ''' <summary>
    ''' Places one sound panel beside the text line that holds its key phrase. The panel's Tag is
    ''' split on "•": field 1 names the text panel it belongs to and field 2 is the phrase, so a Tag
    ''' with fewer than three fields throws here. Panels that belong to another text panel are left
    ''' alone.
    ''' </summary>
    Sub ЗВ_form_на_строку_КЛЮЧ_слова(ЗВ_pnl As ЗВ_form, Реально_перемещать As Boolean)
        ФормА.Focuss.Focus()
        Dim str() As String = Split(ЗВ_pnl.Tag, "•")
        Dim Назв_текст_панели As String = str(1)
        Dim Фраза_для_поиска_в_TXT_панели As String = str(2)

        ' Under Option Compare Text this name match ignores case.
        If Назв_текст_панели = Me.Name Then
            ' Normalises the scene text. Line feeds, and every character that is neither a word
            ' character nor whitespace, become "±"; runs of two or more whitespace characters
            ' collapse to one space; the ends are trimmed; and the remaining spaces become "±".
            ' Example: "Hello, world!" + LF + "Bye" becomes "Hello±±world±±Bye". Each replacement
            ' is one character for one, so a match index equals the same index in Сцена_RTB.Text
            ' as long as no collapsed run or trimmed whitespace comes before it.
            Dim Сцена_очищ_от_пунктуации As String = Replace(Trim(Regex.Replace(Regex.Replace(Replace(Сцена_RTB.Text, "\r?\n", vbLf).Replace(vbLf, "±"), "[^\w\s]", "±"), "\s{2,}", " ")), " ", "±")
            Dim Длина_фразы_привязки_для_поиска_в_TXT_панели As Integer = Фраза_для_поиска_в_TXT_панели.Length

            ' Преобразуем строку фразы привязки
            Фраза_для_поиска_в_TXT_панели = Trim(Фраза_для_поиска_в_TXT_панели)
            Фраза_для_поиска_в_TXT_панели = Replace(Фраза_для_поиска_в_TXT_панели, "\r?\n", vbLf)
            Фраза_для_поиска_в_TXT_панели = Фраза_для_поиска_в_TXT_панели.Replace(vbLf, "±")
            Фраза_для_поиска_в_TXT_панели = Regex.Replace(Фраза_для_поиска_в_TXT_панели, "[^\w\s]", "±")
            Фраза_для_поиска_в_TXT_панели = Фраза_для_поиска_в_TXT_панели.Replace(" ", "±")
            Фраза_для_поиска_в_TXT_панели = Regex.Replace(Фраза_для_поиска_в_TXT_панели, "\s{2,}", " ")
            Фраза_для_поиска_в_TXT_панели = Trim(Фраза_для_поиска_в_TXT_панели)

            ' The phrase went through the same mapping, except that its spaces become "±" before
            ' the whitespace collapse, so "world!" becomes "world±". Both sides are lower-cased,
            ' and in "hello±±world±±bye" the phrase is found at 7.
            Dim Стартовая_позиция_фразы_привязки_в_TXT_панели As Integer = Сцена_очищ_от_пунктуации.ToLower.IndexOf(Фраза_для_поиска_в_TXT_панели.ToLower)

            ' The anchor is the character just after the phrase: 7 + 6 = 13, which in the example
            ' is the line feed after "world!". Only the active sound panel also moves the caret
            ' there.
            If Стартовая_позиция_фразы_привязки_в_TXT_панели <> -1 Then
                Стартовая_позиция_фразы_привязки_в_TXT_панели = Стартовая_позиция_фразы_привязки_в_TXT_панели + Фраза_для_поиска_в_TXT_панели.Length
                If ЗВ_pnl Is ФормА.Активная_ЗВ_form Then
                    Сцена_RTB.SelectionStart = Стартовая_позиция_фразы_привязки_в_TXT_панели : Сцена_RTB.SelectionLength = 0
                End If

                ' Определение строки, содержащей точку вхождения
                Dim Стартовая_позиция_фразы_привязки_в_TXT_панели_через_Selection As Integer = Стартовая_позиция_фразы_привязки_в_TXT_панели
                ' With WordWrap on, this is the displayed line, so a wrapped paragraph anchors to
                ' the row where the phrase ends.
                Dim lineIndex As Integer = Сцена_RTB.GetLineFromCharIndex(Стартовая_позиция_фразы_привязки_в_TXT_панели_через_Selection)

                ' Получение координат начала и конца строки
                Dim lineStartPoint As Point = Сцена_RTB.GetPositionFromCharIndex(Сцена_RTB.GetFirstCharIndexFromLine(lineIndex))
                ' The Y of the next line's first character is the bottom of the anchor line. Both
                ' points are in the text box's client coordinates, so they change as the text
                ' scrolls, which is why the scroll handler re-runs the alignment.
                Dim lineEndPoint As Point = Сцена_RTB.GetPositionFromCharIndex(Сцена_RTB.GetFirstCharIndexFromLine(lineIndex + 1))
                Dim Стартовая_Т_координата_строки As Integer = lineStartPoint.Y
                Dim Финишная_Т_координата_строки As Integer = lineEndPoint.Y

                ' When the setting is checked the panel's bottom meets the line's bottom;
                ' otherwise its top does. With a line bottom at 120 and a panel height of 30, the
                ' target is 90 or 120. TTop is always updated so the stacking pass can use it, but
                ' Top changes only when moving is allowed.
                If Реально_перемещать Then
                    If Настр.На_уровне_фразы_привязки_тчк.Checked Then
                        ЗВ_pnl.TTop = Финишная_Т_координата_строки - ЗВ_pnl.Height
                    Else
                        ЗВ_pnl.TTop = Финишная_Т_координата_строки
                    End If
                    ЗВ_pnl.Top = ЗВ_pnl.TTop
                Else
                    If Настр.На_уровне_фразы_привязки_тчк.Checked Then
                        ЗВ_pnl.TTop = Финишная_Т_координата_строки - ЗВ_pnl.Height
                    Else
                        ЗВ_pnl.TTop = Финишная_Т_координата_строки
                    End If
                End If

                ЗВ_pnl.Left = Me.Width - ЗВ_pnl.Width - 6

            Else
                'Сбрасывать панели, не найденные механизмом привязки, на верхнюю границу и помеч. их красной рамкой.
                ЗВ_pnl.Top = 28 : ЗВ_pnl.Left = 6
                Пометить_TXT_панель_красной_рамкой()
                ' A missing phrase makes both the text panel and the sound panel visible and
                ' red-framed. It also adds one to ФормА.НЕ_найдено_КЛЮЧ_слов on every call, so
                ' each re-alignment counts the same panel again.
                Me.Visible = True
                ЗВ_pnl.Visible = True
                ЗВ_pnl.Пометить_ЗВ_панель_красной_рамкой()
                ЗВ_pnl.BringToFront()
                ФормА.НЕ_найдено_КЛЮЧ_слов += 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes this the active text panel. All panels' title labels go to WhiteSmoke, this one's
    ''' grips are raised and its labels turn green-grey. The caret position is then cached and the
    ''' scene button it refers to is marked. Refresh repaints the labels before the scene-button
    ''' search runs.
    ''' </summary>
    Public Sub Активировать_TXT_form()
        ДеАктивировать_остальн_TXTпанели()
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()

        ФормА.Активная_TXT_form = Me
        Назв_сцены_lbl.BackColor = Color.FromArgb(72, 104, 96) : Назв_сцены_lbl.ForeColor = Color.WhiteSmoke
        Назв_TXT_панели_lbl.BackColor = Color.FromArgb(72, 104, 96) : Назв_TXT_панели_lbl.ForeColor = Color.WhiteSmoke

        Назв_сцены_lbl.Refresh() : Назв_TXT_панели_lbl.Refresh()

        Тек_позиция_в_Сцене = Сцена_RTB.SelectionStart
        Пометить_кн_вызова_тек_Сцены(Тек_позиция_в_Сцене)

        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Resets the title labels of every text panel in ФормА.PANELL, this one included, so the
    ''' caller can then colour only its own.
    ''' </summary>
    Public Sub ДеАктивировать_остальн_TXTпанели()
        For Each Форм As TXT_form In ФормА.PANELL.Controls.OfType(Of TXT_form)()
            Форм.Назв_сцены_lbl.BackColor = Color.WhiteSmoke : Форм.Назв_сцены_lbl.ForeColor = Color.Black
            Форм.Назв_TXT_панели_lbl.BackColor = Color.WhiteSmoke : Форм.Назв_TXT_панели_lbl.ForeColor = Color.Black
            Назв_сцены_lbl.Refresh() : Назв_TXT_панели_lbl.Refresh()
        Next
    End Sub

    ''' <summary>
    ''' Only greys the border grips; the label colours are left alone.
    ''' </summary>
    Public Sub ДЕактивировать_TXT_form()
        age_TT.BackColor = Color.Gray
        age_RR.BackColor = Color.Gray
        age_BB.BackColor = Color.Gray
        age_LL.BackColor = Color.Gray
    End Sub

    ''' <summary>
    ''' A press in the text caches the caret, marks its scene button and activates the panel; the
    ''' parent's child windows are then shown again.
    ''' </summary>
    Private Sub Сцена_RTB_MouseDown(sender As Object, e As MouseEventArgs) Handles Сцена_RTB.MouseDown
        Тек_позиция_в_Сцене = Сцена_RTB.SelectionStart
        Пометить_кн_вызова_тек_Сцены(Тек_позиция_в_Сцене)

        Активировать_TXT_form()
        ФормА.Показать_все_доч_формы()
    End Sub
    ''' <summary>
    ''' Shared click handler for the text and both labels. It hides the three overlay boards,
    ''' activates and raises the panel, and then marks the scene button.
    ''' </summary>
    Private Sub TXT_Click(sender As Object, e As EventArgs) Handles Сцена_RTB.Click, Назв_сцены_lbl.Click, Назв_TXT_панели_lbl.Click
        ФормА.HideTABLOs() : ФормА.HideTABLOs_Tablo() : ФормА.HideTABLOs_Подск()

        Активировать_TXT_form()
        Me.BringToFront()

        'ещё Сцена_RTB_MouseClick и Сцена_RTB_MouseDoubleClick

        Dim позиция_в_Сцене_отдельная_от_Тек_позиция_в_Сцене As Integer
        ' A click in the text uses the live caret, while a label click falls back to the cached
        ' position because the labels carry no caret. sender.name is resolved late-bound.
        If sender.name = "Сцена_RTB" Then
            позиция_в_Сцене_отдельная_от_Тек_позиция_в_Сцене = Сцена_RTB.SelectionStart
        Else
            позиция_в_Сцене_отдельная_от_Тек_позиция_в_Сцене = Тек_позиция_в_Сцене
        End If
        Пометить_кн_вызова_тек_Сцены(позиция_в_Сцене_отдельная_от_Тек_позиция_в_Сцене)
        ' If the Tablo board is still visible, it is raised above this panel again.
        If ФормА.Tablo.Visible = True Then ФормА.Tablo.BringToFront()
    End Sub

    ''' <summary>
    ''' A left single click re-aligns the sound panels, but only outside text-edit mode.
    ''' </summary>
    Private Sub Сцена_RTB_MouseClick(sender As Object, e As MouseEventArgs) Handles Сцена_RTB.MouseClick
        ФормА.HideTABLOs() : ФормА.HideTABLOs_Tablo() : ФормА.HideTABLOs_Подск()
        If e.Button = MouseButtons.Left Then
            If ФормА.Ред_TXT_можно = False Then
                'В этом месте срабатывает только одинарный клик.
                ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
                ФормА.Показать_все_доч_формы()
            End If
        End If
    End Sub

    ''' <summary>
    ''' A left release remembers the selection and reads the font under the pointer. It highlights
    ''' that font in Шрифты between the calls that switch that list's selection reaction off and
    ''' back on.
    ''' </summary>
    Private Sub Сцена_RTB_MouseUp(sender As Object, e As MouseEventArgs) Handles Сцена_RTB.MouseUp
        ФормА.HideTABLOs() : ФормА.HideTABLOs_Tablo() : ФормА.HideTABLOs_Подск()
        If e.Button = MouseButtons.Left Then
            Изм_НАЗВ_шрифта_Sel_Start = Сцена_RTB.SelectionStart : Изм_НАЗВ_шрифта_Sel_Lenn = Сцена_RTB.SelectionLength
            Шрифты.ОТКЛючить_реакцию_списка_шрифтов_на_выделение_его_строки()
            Получение_назв_и_разм_шрифта_кликнутого_места_ТХТ(e)
            Шрифты.ВКЛючить_реакцию_списка_шрифтов_на_выделение_его_строки()
            ' The formatted text is snapshotted only when the release left a selection.
            If Изм_НАЗВ_шрифта_Sel_Lenn > 0 Then Сохраненный_текст_сцены_с_форматированием = Сцена_RTB.Rtf
        End If
        ' A right release goes to ФормА.Ред_TXT_кн_клик.
        If e.Button = MouseButtons.Right Then
            ФормА.Ред_TXT_кн_клик()
        End If
        ФормА.Показать_все_доч_формы()
    End Sub

    ''' <summary>
    ''' A double click aligns even in edit mode. The edit flag is cleared for the call, because the
    ''' alignment routine returns while it is True, and is then restored to its saved value.
    ''' </summary>
    Private Sub Сцена_RTB_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles Сцена_RTB.MouseDoubleClick
        Dim save_Ред_TXT_можно As Boolean = ФормА.Ред_TXT_можно
        ФормА.Ред_TXT_можно = False
        ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
        ФормА.Ред_TXT_можно = save_Ред_TXT_можно
        ФормА.Показать_все_доч_формы()
    End Sub

    ''' <summary>
    ''' Reads the font of the character under the pointer by selecting that character alone. It then
    ''' puts the user's selection back before highlighting the font name and size in Шрифты.
    ''' </summary>
    Private Sub Получение_назв_и_разм_шрифта_кликнутого_места_ТХТ(e As MouseEventArgs)
        Dim charIndex As Integer = Сцена_RTB.GetCharIndexFromPosition(e.Location)
        ' The index check skips clicks on empty text or beyond the last character.
        If charIndex < Сцена_RTB.TextLength Then
            Dim selectionStart As Integer = Сцена_RTB.SelectionStart
            Dim selectionLength As Integer = Сцена_RTB.SelectionLength
            Сцена_RTB.Select(charIndex, 1)
            Dim selectedFont As Font = Сцена_RTB.SelectionFont
            Сцена_RTB.Select(selectionStart, selectionLength)
            ' SelectionFont can be Nothing, in which case nothing is highlighted.
            If selectedFont IsNot Nothing Then
                Подсветить_НАЗВ_шрифта(selectedFont.Name)
                Подсветить_РАЗМ_шрифта(selectedFont.Size)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Highlights a font name in Шрифты.НАЗВ_шрифта_RTB: the whole list is painted LightGray, the
    ''' first occurrence of the name SandyBrown, and the list scrolls to it. Find matches text
    ''' anywhere, so the first occurrence may sit inside a longer family name.
    ''' </summary>
    Private Sub Подсветить_НАЗВ_шрифта(fontName As String)
        Dim index As Integer = Шрифты.НАЗВ_шрифта_RTB.Find(fontName, RichTextBoxFinds.None)
        If index <> -1 Then
            Шрифты.НАЗВ_шрифта_RTB.Select(0, Шрифты.НАЗВ_шрифта_RTB.TextLength)
            Шрифты.НАЗВ_шрифта_RTB.SelectionBackColor = Color.LightGray
            Шрифты.НАЗВ_шрифта_RTB.Select(index, fontName.Length)
            Шрифты.НАЗВ_шрифта_RTB.SelectionBackColor = Color.SandyBrown
            Шрифты.НАЗВ_шрифта_RTB.ScrollToCaret()
            Сцена_RTB.Select(Изм_НАЗВ_шрифта_Sel_Start, Изм_НАЗВ_шрифта_Sel_Lenn) 'Возврат на былое выделение, ибо вышеприведённая строка его аннулирует.
        End If
    End Sub

    ''' <summary>
    ''' Looks up the size as a whole-number string; for example, 12.0 becomes "12". FindStringExact
    ''' ignores case and matches whole items only, and a size not in the list leaves the list's
    ''' selection as it was.
    ''' </summary>
    Private Sub Подсветить_РАЗМ_шрифта(fontSize As Single)
        Dim fontSizeStr As String = fontSize.ToString("0")
        Dim index As Integer = Шрифты.РАЗМ_шрифта_lbox.FindStringExact(fontSizeStr)
        If index <> -1 Then
            Шрифты.РАЗМ_шрифта_lbox.SelectedIndex = index
            Шрифты.РАЗМ_шрифта_lbox.TopIndex = index
        End If
    End Sub
    ''' <summary>
    ''' Marks the scene button named by the nearest "Сцена " reference before the given position.
    ''' The text up to that position is searched and the letters and digits after the match are
    ''' added, so "Сцена 05" becomes the control name "Сцена_05_кннн". A direct child of ФормА with
    ''' that name gets the marker 8 pixels below its top. The marker stays hidden when nothing
    ''' matches, and any exception ends the search silently.
    ''' </summary>
    Private Sub Пометить_кн_вызова_тек_Сцены(index_начала_поиска As Integer) 'Находит кнопку, вызвавшую активную сцену.
        ФормА.Метка_тек_сцены_PB.Hide()

        Try
            Dim start_i As Integer
            Dim Ост_Текста_Сцены As String
            ' Position 0 means the caret is at the start, so the whole text is searched instead of
            ' an empty prefix.
            If index_начала_поиска <> 0 Then
                start_i = 0
                Ост_Текста_Сцены = Сцена_RTB.Text.Substring(start_i, index_начала_поиска)
            Else
                start_i = Сцена_RTB.Text.Length
                Ост_Текста_Сцены = Сцена_RTB.Text.Substring(index_начала_поиска, start_i)
            End If
            Do
                Dim str As String = "Сцена "
                Dim index As Integer = Ост_Текста_Сцены.LastIndexOf(str)
                If index = -1 Then
                    Exit Sub
                End If
                Dim index_end As Integer = index + str.Length
                ' The scene number is read from the full text, so it may run past the search
                ' position.
                While index_end < Сцена_RTB.Text.Length AndAlso Char.IsLetterOrDigit(Сцена_RTB.Text(index_end))
                    index_end += 1
                End While
                Dim Назв_вызвавшей_кнопки_сцены As String = Replace(Сцена_RTB.Text.Substring(index, index_end - index), "Сцена ", "Сцена_")
                Назв_вызвавшей_кнопки_сцены = Назв_вызвавшей_кнопки_сцены + "_кннн"
                Dim Вызвавшая_кн_Сцены As Button
                ' Only direct children of ФормА are searched, because searchAllChildren is False.
                If ФормА.Controls.Find(Назв_вызвавшей_кнопки_сцены, False).Length > 0 Then
                    Вызвавшая_кн_Сцены = CType(ФормА.Controls.Find(Назв_вызвавшей_кнопки_сцены, False)(0), Button)
                    ФормА.Метка_тек_сцены_PB.Top = Вызвавшая_кн_Сцены.Top + 8
                    ФормА.Метка_тек_сцены_PB.Show()
                    ФормА.Метка_тек_сцены_PB.BringToFront()
                    Exit Do 'Вызвавшая кнопка сцены найдена, поэтому выходим с находа.
                Else
                    If index = 0 Then Exit Sub 'Если вызвавшая кнопка сцены и её номер НЕ найдены, то поиск окончен.
                    If index = index_начала_поиска + 1 Then Exit Sub 'Если указатель на текущую позицию в тексте сцены на том же месте, где и прежде, то останавливаем поиск. .
                    index_начала_поиска = index - 1 : Continue Do 'Реинкремент стартового указателя на 1 меньше, чтобы он не попадал в почти то же самое место текста и сам поиск продолжается до предыдущего вызова той же сцены.
                End If
            Loop
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Re-aligns the sound panels around the current caret. It makes this panel active and front,
    ''' but returns early while text is selected or the panel has no Tag. After alignment the caret
    ''' is restored and focused, and the active sound panel is activated again, with any error
    ''' ignored.
    ''' </summary>
    Sub Обновить_всё_на_RTB()
        ФормА.Активная_TXT_form = Me
        Me.BringToFront()
        If Сцена_RTB.SelectionLength > 0 OrElse (Me.Tag Is Nothing) Then Exit Sub 'В этом случае процедура прерывается
        Dim К_позиции_в_Сцене As Integer = Сцена_RTB.SelectionStart
        ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
        ФормА.Показать_все_доч_формы()
        Сцена_RTB.SelectionStart = К_позиции_в_Сцене
        Сцена_RTB.Focus()
        Сцена_RTB.SelectionLength = 0
        If ФормА.Активная_ЗВ_form IsNot Nothing Then
            Try
                CType(ФормА.Активная_ЗВ_form, ЗВ_form).ДеАктивировать_остальн_ЗВпанели()
                CType(ФормА.Активная_ЗВ_form, ЗВ_form).Активировать_ЗВ_form()
            Catch ex As Exception
            End Try
        End If
        ФормА.ГГ_pnl.BringToFront()
    End Sub

    ''' <summary>
    ''' Right-button path that asks for confirmation; only Yes closes the panel and frees memory,
    ''' while No and Cancel keep it.
    ''' </summary>
    Private Sub Удаление_TXTпанели(e As MouseEventArgs)  'Удаление ТХТпанели при перемещении её в левый верх на кнопку структуры
        If e.Button = MouseButtons.Right Then
            Dim ответ_на_запрос_удал_ЗВ_панели As MsgBoxResult
            Dim Количество_панелей As Short = 0
            ответ_на_запрос_удал_ЗВ_панели = MsgBox("Удалить текстовую панель?", MsgBoxStyle.YesNoCancel, "Запрос на удаление выделенной текстовой панели")
            If ответ_на_запрос_удал_ЗВ_панели = MsgBoxResult.Yes Then
                Удалить_TXT_form()
                ФормА.Освободить_память()
            End If
            For x As Integer = ФормА.PANELL.Controls.OfType(Of Form).Count - 1 To 0 Step -1
                If Not ФормА.PANELL.Controls.OfType(Of Form).ElementAtOrDefault(x).IsMdiContainer Then
                    Количество_панелей += 1
                End If
            Next
        End If
    End Sub

    Private Sub Переименовать_TXT_панель_кн_Click(sender As Object, e As EventArgs) Handles Переименовать_TXT_панель_кн.Click
        Переименовать_TXT_панель(sender)
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Renames the scene. It proposes the next number and checks the answer, then renames or writes
    ''' the RTF file, rewrites Tag and rebuilds ФормА's scene buttons.
    ''' </summary>
    Public Sub Переименовать_TXT_панель(sender As Object)
        ФормА.Активная_TXT_form = Me
        Активировать_TXT_form()
        Dim Прежнее_назв_сцены As String
        Dim Назв_сцены_по_умолчанию As String
        Dim Новое_назв_сцены As String
        Dim Кнопки_сцен As New List(Of Button)
        Dim Номер_сцены As Short
        Dim Путь_к_файлу_ТХТпанели_RTF As String
        Dim Index As String
        Dim СПЕКТАКЛЬ As String
        Dim Путь_к_папке_файла_ТХТпанели_RTF As String
        Dim Новый_путь_к_файлу_ТХТпанели_RTF As String

        ' The default number is one more than the count of scene buttons on ФормА, padded to two
        ' digits below 100: seven buttons give "Сцена 08", and 99 give "Сцена 100".
        For Each Кн As Button In ФормА.Controls.OfType(Of Button)()
            If Кн.Name.StartsWith("Сцена_") And Кн.Name.EndsWith("_кннн") Then
                Кнопки_сцен.Add(Кн)
            End If
        Next
        Номер_сцены = CShort(Кнопки_сцен.Count)
        Номер_сцены += 1
        If Номер_сцены < 100 Then
            Назв_сцены_по_умолчанию = "Сцена " & Номер_сцены.ToString("D2")
        Else
            Назв_сцены_по_умолчанию = "Сцена " & Номер_сцены.ToString("D3")
        End If
        Новое_назв_сцены = Назв_сцены_по_умолчанию
        Прежнее_назв_сцены = Назв_сцены_lbl.Text
        Новое_назв_сцены = InputBox("Текущая сцена называется """ & Прежнее_назв_сцены & """." & vbCr & "Для того, чтобы кнопки сцен" & vbCr & "в колонке кнопок в правой части окна" & vbCr & "располагались по порядку," & vbCr & "сцены должны нумероваться по порядку.", "Перенумерование сцены", Назв_сцены_по_умолчанию)
        If IsNothing(Новое_назв_сцены) Then
            Focuss.Focus() : Exit Sub
        End If
        Новое_назв_сцены = Trim(Новое_назв_сцены)
        ' InputBox returns an empty string on Cancel, so both Cancel and blank input end here.
        If Новое_назв_сцены = "" Then
            Focuss.Focus() : Exit Sub
        End If
        ' The "Сцена " prefix is required because Пометить_кн_вызова_тек_Сцены finds scene
        ' references by it and turns it into the button prefix "Сцена_".
        If Not Новое_назв_сцены.StartsWith("Сцена ") Then
            ФормА.В_Tablo("Название сцены должно начинаться со слова 'Сцена '" & vbCr & "с обязательным одиночным пробелом в конце!" & vbCr & "Переименование сцены отменено.", "Lemon")
            Focuss.Focus() : Exit Sub
        End If

        Index = Trim(ФормА.Index_тб.Text)
        СПЕКТАКЛЬ = ФормА.Спектакль_lbl.Text
        ' A "РЕЗЕРВ_" prefix is dropped from the show name before it becomes a folder name.
        If СПЕКТАКЛЬ.StartsWith("РЕЗЕРВ_") Then СПЕКТАКЛЬ = Replace(СПЕКТАКЛЬ, "РЕЗЕРВ_", "")
        СПЕКТАКЛЬ = Trim(СПЕКТАКЛЬ)

        ' The old file is looked up under the old scene title, the name it was saved under, and
        ' the new file is named after the new scene title. With Index "2" the folder is "…\Сцены 2\".
        If Not Index = "" Then
            Путь_к_файлу_ТХТпанели_RTF = Настр.Папка_хранения_спектаклей_тб.Text & "\" & СПЕКТАКЛЬ & "\Сцены " & Index & "\" & Прежнее_назв_сцены & ".rtf"
        Else
            Путь_к_файлу_ТХТпанели_RTF = Настр.Папка_хранения_спектаклей_тб.Text & "\" & СПЕКТАКЛЬ & "\Сцены\" & Прежнее_назв_сцены & ".rtf"
        End If
        Путь_к_файлу_ТХТпанели_RTF = Replace(Путь_к_файлу_ТХТпанели_RTF, "\\", "\") : Путь_к_файлу_ТХТпанели_RTF = Trim(Путь_к_файлу_ТХТпанели_RTF)

        Путь_к_папке_файла_ТХТпанели_RTF = IO.Path.GetDirectoryName(Путь_к_файлу_ТХТпанели_RTF)
        ' The folder is created if it is missing, so the move or save below has a target.
        If Not IO.Directory.Exists(Путь_к_папке_файла_ТХТпанели_RTF) Then
            IO.Directory.CreateDirectory(Путь_к_папке_файла_ТХТпанели_RTF)
        End If
        Новый_путь_к_файлу_ТХТпанели_RTF = Путь_к_папке_файла_ТХТпанели_RTF & "\" & Новое_назв_сцены & ".rtf"

        ' An existing file is renamed in place, and Tag takes the new title and path. If the move
        ' fails, for example because the file is in use or the target name already exists, the
        ' reason goes to the Tablo board and Tag keeps its old values.
        If IO.File.Exists(Путь_к_файлу_ТХТпанели_RTF) Then
            Try
                IO.File.Move(Путь_к_файлу_ТХТпанели_RTF, Новый_путь_к_файлу_ТХТпанели_RTF)
                Me.Tag = Me.Name & "•" & Новое_назв_сцены & "•" & Новый_путь_к_файлу_ТХТпанели_RTF
            Catch ex As Exception
                ' Breaks the exception text into lines at quotes and sentence ends before showing
                ' it.
                Dim ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после As String = Replace(ex.Message, " """, vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, """ ", vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, """,", vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, ". ", "." & vbCr)
                ФормА.В_Tablo("Текстовую панель" & vbCr & vbCr & Me.Name & vbCr & vbCr & "Переименовать не удалось." & vbCr & "Возможная причина:" & vbCr & "её файл RTF в папке спектакля занят другим приложением." & vbCr & vbCr & ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, "Lemon")
            End Try
        Else
            Сцена_RTB.SaveFile(Новый_путь_к_файлу_ТХТпанели_RTF, RichTextBoxStreamType.RichText)
            ' When no file exists under the old title, the current text has just been saved under
            ' the new one. Tag is then rewritten as name•title•path, the layout that every
            ' Split(Tag, "•")(1) in this class reads.
            Me.Tag = Me.Name & "•" & Новое_назв_сцены & "•" & Новый_путь_к_файлу_ТХТпанели_RTF
        End If

        Назв_сцены_lbl.Text = Новое_назв_сцены
        ФормА.Удалить_прежние_кнн_сцен()
        ФормА.Добавить_кнн_Сцен()
        Назв_сцены_lbl.Text = Новое_назв_сцены

        ' Background rule shared with saving and loading: more than one line gives the configured
        ' colour, or light green in edit mode, while a single line, such as a bare title, gives
        ' Silver.
        If Сцена_RTB.Lines.Count > 1 Then
            If ФормА.Ред_TXT_можно = False Then
                Сцена_RTB.BackColor = Настр.Цвет_фона_текстовых_полей_кн.BackColor
            Else
                Сцена_RTB.BackColor = Color.FromArgb(232, 255, 216)
            End If
        Else
            Сцена_RTB.BackColor = Color.Silver
        End If
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Deleting needs edit mode. After a Yes the panel closes and the scene buttons are rebuilt,
    ''' while its RTF file is kept. Memory is released after either answer.
    ''' </summary>
    Private Sub Удалить_TXT_form_кн_Click(sender As Object, e As EventArgs) Handles Удалить_TXT_form_кн.Click
        ФормА.Активная_TXT_form = Me
        Активировать_TXT_form()
        If ФормА.Ред_можно = False Then
            Focuss.Focus() : Exit Sub
        End If
        If MsgBox("Удалить текстовую панель" & vbCr & vbCr & Назв_сцены_lbl.Text & "    " & Me.Name & " ?" & vbCr & vbCr & "Связанный с этой панелью текстовый файл .rtf" & vbCr & "в папке спектакля на всякий случай останется.", MsgBoxStyle.YesNo, "Запрос на удаление текстовой панели") = MsgBoxResult.Yes Then
            Удалить_TXT_form()
            ФормА.Удалить_прежние_кнн_сцен()
            ФормА.Добавить_кнн_Сцен()
        End If
        ФормА.Освободить_память()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing and FormClosed, and the latter disposes the form. DoEvents then
    ''' lets the removal repaint before the scene marker is hidden.
    ''' </summary>
    Public Sub Удалить_TXT_form()
        If Me IsNot Nothing Then
            Close()
            MyBase.Dispose()
            Application.DoEvents()
        End If
        Application.DoEvents()
        ФормА.Метка_тек_сцены_PB.Hide()
    End Sub

    ''' <summary>
    ''' Hiding keeps the panel and its text; only the scene marker is cleared.
    ''' </summary>
    Private Sub Скрыть_TXT_панель_кн_Click(sender As Object, e As EventArgs) Handles Скрыть_TXT_панель_кн.Click
        Focuss.Focus()
        Me.Hide()
        ФормА.Метка_тек_сцены_PB.Hide()
    End Sub

    Private Sub TXT_form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim Назв_кн_сцены As String = Replace(Split(Me.Tag, "•")(1), "Сцена ", "Сцена_") & "_кннн"
    End Sub

    ''' <summary>
    ''' Saves the text to an RTF file named after the scene title in Tag. With no Index the folder
    ''' is Папка_ini\Сцены\, otherwise Папка_ini\Сцены N\. When that folder does not exist, the path
    ''' falls back to storage\show\show\ or storage\show\show N\. Example: Index "2" and title
    ''' "Сцена 03" give Папка_ini\Сцены 2\Сцена 03.rtf. Doubled backslashes from the joins are
    ''' collapsed, and a missing folder is created.
    ''' </summary>
    Public Sub Сохранить_реплику(Папка_ini As String, Назв_спектакля As String, ID_RTB As String)
        Dim Index As String = ФормА.Index_тб.Text
        Index = Trim(Index)
        Dim Путь_к_папке_спектакля As String
        Dim Путь_к_файлу_RTF_панели As String

        ' Определяем путь к папке спектакля
        Dim СПЕКТАКЛЬ As String = Назв_спектакля
        If СПЕКТАКЛЬ.StartsWith("РЕЗЕРВ_") Then
            СПЕКТАКЛЬ = Replace(СПЕКТАКЛЬ, "РЕЗЕРВ_", "")
        End If
        СПЕКТАКЛЬ = Trim(СПЕКТАКЛЬ)

        If Index = "" Then
            Путь_к_папке_спектакля = Папка_ini + "\Сцены\"
            If Not IO.Directory.Exists(Путь_к_папке_спектакля) Then
                Путь_к_папке_спектакля = Настр.Папка_хранения_спектаклей_тб.Text + "\" + СПЕКТАКЛЬ + "\" + СПЕКТАКЛЬ + "\"
                Путь_к_папке_спектакля = Настр.Папка_хранения_спектаклей_тб.Text + "\" + СПЕКТАКЛЬ + "\" + СПЕКТАКЛЬ + "\"
            End If
        Else
            Путь_к_папке_спектакля = Папка_ini + "\Сцены " + Index + "\"
            If Not IO.Directory.Exists(Путь_к_папке_спектакля) Then
                Путь_к_папке_спектакля = Настр.Папка_хранения_спектаклей_тб.Text + "\" + СПЕКТАКЛЬ + "\" + СПЕКТАКЛЬ + " " + Index + "\"
            End If
        End If
        Путь_к_папке_спектакля = Replace(Путь_к_папке_спектакля, "\\", "\") : Путь_к_папке_спектакля = Trim(Путь_к_папке_спектакля)

        If Not IO.Directory.Exists(Путь_к_папке_спектакля) Then
            IO.Directory.CreateDirectory(Путь_к_папке_спектакля)
        End If

        Dim Имя_сохраняемой_панели_рамка_длин As String = Split(Tag, "•")(1)
        Путь_к_файлу_RTF_панели = Путь_к_папке_спектакля & Имя_сохраняемой_панели_рамка_длин & ".rtf" : Путь_к_файлу_RTF_панели = Replace(Путь_к_файлу_RTF_панели, "\\", "\") : Путь_к_файлу_RTF_панели = Trim(Путь_к_файлу_RTF_панели)
        Сцена_RTB.SaveFile(Путь_к_файлу_RTF_панели, RichTextBoxStreamType.RichText)

        If Сцена_RTB.Lines.Count > 1 Then
            If ФормА.Ред_TXT_можно = False Then
                Сцена_RTB.BackColor = Настр.Цвет_фона_текстовых_полей_кн.BackColor
            Else
                Сцена_RTB.BackColor = Color.FromArgb(232, 255, 216)
            End If
        Else
            Сцена_RTB.BackColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' Loads the scene RTF if it exists, reporting a locked or unreadable file in a message box. It
    ''' then titles the label from Tag and fits the text below it with a 4-pixel margin.
    ''' </summary>
    Public Sub Загрузить_реплику(ПП_RTF As String)
        If IO.File.Exists(ПП_RTF) Then
            Try
                Сцена_RTB.LoadFile(ПП_RTF, RichTextBoxStreamType.RichText)
            Catch ex As Exception
                Dim ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после As String = Replace(ex.Message, " """, vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, """ ", vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, """,", vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, ". ", "." & vbCr)
                MsgBox("Ошибка загрузки TXT панели " & System.IO.Path.GetFileNameWithoutExtension(ПП_RTF) & "." & vbCr & "Закройте файл RTF сцены, если он открыт вне этой программы," & vbCr & "и повторите загрузку." & vbCr & vbCr & ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, MsgBoxStyle.OkOnly, "Загрузка текста сцены из файла RTF")
            End Try
        End If
        Назв_сцены_lbl.Text = Split(Tag, "•")(1)
        Сцена_RTB.Width = Me.Width - 4 : Сцена_RTB.Height = Me.Height - Назв_сцены_lbl.Top - Назв_сцены_lbl.Height - 4
        ' An empty scene gets its title as text at size 18; SelectAll first makes the size change
        ' cover every character. The text box's grandparent must be this TXT_form for the cast to
        ' succeed.
        If Сцена_RTB.TextLength = 0 Then
            Сцена_RTB.Text = Назв_сцены_lbl.Text
            Dim ДефолтныйРАЗМ_шрифта As Single = 18.0F
            Сцена_RTB.SelectAll()
            CType(Сцена_RTB.Parent.Parent, TXT_form).Изменить_размер_шрифта_циферкой(ДефолтныйРАЗМ_шрифта)
        End If
        Сцена_RTB.SelectAll()
        Сцена_RTB.SelectionIndent = 4
        Сцена_RTB.SelectionRightIndent = 2
        Сцена_RTB.DeselectAll()
        Сцена_RTB.WordWrap = True

        If Сцена_RTB.Lines.Count > 1 Then
            If ФормА.Ред_TXT_можно = False Then
                Сцена_RTB.BackColor = Настр.Цвет_фона_текстовых_полей_кн.BackColor
            Else
                Сцена_RTB.BackColor = Color.FromArgb(232, 255, 216)
            End If
        Else
            Сцена_RTB.BackColor = Color.Silver
        End If
    End Sub

    Private Sub В_начало_текста_кн_Click(sender As Object, e As EventArgs) Handles В_начало_текста_кн.Click
        В_начало_текста()
        ФормА.PANELL_клик()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Moves the caret to the start, repeating the assignment until the box reports 0, and then
    ''' scrolls it into view.
    ''' </summary>
    Public Sub В_начало_текста()
        Сцена_RTB.SelectionStart = 0
        While Сцена_RTB.SelectionStart <> 0
            Сцена_RTB.SelectionStart = 0
        End While
        Сцена_RTB.SelectionLength = 0
        Сцена_RTB.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Applies a font chosen in the standard dialog to the selection; the dialog starts from the
    ''' selection's font only when text is selected.
    ''' </summary>
    Public Sub Шрифт()
        If Сцена_RTB.Text = "" Then Exit Sub
        Using FontDialog As New FontDialog
            If Сцена_RTB.SelectionLength > 0 Then FontDialog.Font = Сцена_RTB.SelectionFont
            If FontDialog.ShowDialog = DialogResult.OK Then
                Сцена_RTB.SelectionFont = FontDialog.Font
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Changes only the font family of the selection, one character at a time, so each character
    ''' keeps its own size, style and unit. Setting SelectionFont once on a mixed selection would
    ''' give every character the same font. A character whose font can't be built is skipped. The
    ''' last font built is shown in Шрифты.Размер_шрифта_lbl, and the selection is restored.
    ''' </summary>
    Public Sub Изменить_назв_шрифта(Назв_шрифта_кликнутой_строки As String)
        If Сцена_RTB.Text = "" Then Exit Sub
        Dim selStart As Integer
        Dim selLength As Integer
        ' CDbl(Trim(CStr(...))) = 0 is simply a zero-length check; without a selection the user is
        ' told and nothing changes.
        If CDbl(Trim(CStr(Сцена_RTB.SelectionLength))) = 0 Then ФормА.В_Tablo("Выделите текст для изменения шрифта", "Lemon") : Exit Sub
        selStart = Сцена_RTB.SelectionStart
        selLength = Сцена_RTB.SelectionLength

        Dim newFont As Font
        ' The wait cursor on both forms covers the per-character loop, which makes one Select call
        ' per character.
        Me.Cursor = Cursors.WaitCursor : ФормА.Cursor = Cursors.WaitCursor
        For i As Integer = 0 To selLength - 1
            Сцена_RTB.Select(selStart + i, 1)
            Dim currentFont As Font = Сцена_RTB.SelectionFont

            If currentFont Is Nothing Then
                currentFont = Сцена_RTB.Font
            End If
            Try
                newFont = New Font(Назв_шрифта_кликнутой_строки, currentFont.Size, currentFont.Style, currentFont.Unit)
                Сцена_RTB.SelectionFont = newFont
            Catch
                ' Handle case where font is not available
            End Try
        Next

        Шрифты.Размер_шрифта_lbl.Font = newFont

        Me.Cursor = Cursors.Default : ФормА.Cursor = Cursors.Default : Сцена_RTB.Select(selStart, selLength)
    End Sub

    ''' <summary>
    ''' Toggles italic over the selection. The first pass stops as soon as it has seen both italic
    ''' and upright characters. A mixed selection then loses italic everywhere, while a uniform one
    ''' flips. Example: "ab" with only "a" italic becomes all upright; all italic becomes upright;
    ''' all upright becomes italic.
    ''' </summary>
    Public Sub Изменить_наклон_шрифта()
        ФормА.HideTABLOs() : ФормА.HideTABLOs_Tablo() : ФормА.HideTABLOs_Подск()
        If Сцена_RTB.Text = "" Then Exit Sub
        If Сцена_RTB.SelectionLength = 0 Then
            ФормА.В_Tablo("В активной сцене выделенного текста НЕТ.", "Lemon")
            Exit Sub
        End If

        Dim selStart As Integer = Сцена_RTB.SelectionStart
        Dim selLength As Integer = Сцена_RTB.SelectionLength
        Dim norm_font As Boolean = False
        Dim ital_font As Boolean = False

        Me.Cursor = Cursors.WaitCursor : ФормА.Cursor = Cursors.WaitCursor
        For i As Integer = 0 To selLength - 1
            Сцена_RTB.Select(selStart + i, 1)
            Dim currentFont As Font = Сцена_RTB.SelectionFont
            If currentFont IsNot Nothing Then
                If currentFont.Italic Then
                    norm_font = True
                Else
                    ital_font = True
                End If
            End If
            If norm_font And ital_font Then Exit For
        Next

        If norm_font And ital_font Then
            For i As Integer = 0 To selLength - 1
                Сцена_RTB.Select(selStart + i, 1)
                Dim currentFont As Font = Сцена_RTB.SelectionFont
                If currentFont IsNot Nothing Then
                    ' Clearing only the Italic bit keeps bold, underline and strikeout.
                    Dim newStyle As FontStyle = currentFont.Style And Not FontStyle.Italic
                    Сцена_RTB.SelectionFont = New Font(currentFont.Name, currentFont.Size, newStyle)
                End If
            Next
        Else
            For i As Integer = 0 To selLength - 1
                Сцена_RTB.Select(selStart + i, 1)
                Dim currentFont As Font = Сцена_RTB.SelectionFont
                If currentFont IsNot Nothing Then
                    Dim newStyle As FontStyle
                    If currentFont.Italic Then
                        newStyle = currentFont.Style And Not FontStyle.Italic
                    Else
                        newStyle = currentFont.Style Or FontStyle.Italic
                    End If
                    Сцена_RTB.SelectionFont = New Font(currentFont.Name, currentFont.Size, newStyle)
                End If
            Next
        End If
        Me.Cursor = Cursors.Default : ФормА.Cursor = Cursors.Default : Сцена_RTB.Select(selStart, selLength)
    End Sub

    ''' <summary>
    ''' Sets one size on every selected character while keeping each character's family, style and
    ''' unit. The size is clamped to 6–72, so 100 gives 72 and 4 gives 6. Afterwards Шрифты shows
    ''' the size, and the font-name list highlight is refreshed. Загрузить_реплику calls this with
    ''' the whole text selected.
    ''' </summary>
    Public Sub Изменить_размер_шрифта_циферкой(Размер_шрифта As Single)
        If Сцена_RTB.Text = "" Then Exit Sub
        Dim selStart As Integer = Сцена_RTB.SelectionStart
        Dim selLength As Integer = Сцена_RTB.SelectionLength
        Dim newFont As Font
        Me.Cursor = Cursors.WaitCursor : ФормА.Cursor = Cursors.WaitCursor
        For i As Integer = 0 To selLength - 1
            Сцена_RTB.Select(selStart + i, 1)
            Dim currentFont As Font = Сцена_RTB.SelectionFont

            If currentFont Is Nothing Then currentFont = Сцена_RTB.Font

            If Размер_шрифта < 6.0F Then Размер_шрифта = 6.0F
            If Размер_шрифта > 72.0F Then Размер_шрифта = 72.0F

            newFont = New Font(currentFont.Name, Размер_шрифта, currentFont.Style, currentFont.Unit)
            Сцена_RTB.SelectionFont = newFont
        Next

        '-----------------------------------------------------------
        'Подсветка размера активной строки (курсор TXT на той строке)
        Шрифты.РАЗМ_шрифта_lbox.SelectedItem = Размер_шрифта
        Шрифты.Размер_шрифта_lbl.Text = Размер_шрифта.ToString
        Шрифты.Размер_шрифта_lbl.Font = newFont

        'ВОЗВРАТ СИНЕЙ ПОДСВЕТКИ ВЫДЕЛЕННОЙ СТРОКИ ШРИФТОВ в RTBox_Шрифты ПРИ ИЗМЕНЕНИИ РАЗМЕРА шрифта ЦИФЕРКОЙ.
        Dim selStart_в_НАЗВ_шрифта_RTB As Integer = Шрифты.НАЗВ_шрифта_RTB.SelectionStart
        Шрифты.НАЗВ_шрифта_RTB_при_изменении_выделенной_строки(selStart_в_НАЗВ_шрифта_RTB)

        'Конец подсветки активной строки

        Me.Cursor = Cursors.Default : ФормА.Cursor = Cursors.Default : Сцена_RTB.Select(selStart, selLength)
    End Sub

    ''' <summary>
    ''' Adds ПЛЮС_или_МИНУС to each character's own size, so relative differences survive unless the
    ''' 6–72 clamp applies. Sizes 10 and 14 with +2 become 12 and 16, and 71 with +2 becomes 72.
    ''' Шрифты then shows the size of the last character.
    ''' </summary>
    Public Sub Изменить_размер_шрифта_кнопками_ПЛЮС_и_МИНУС(ПЛЮС_или_МИНУС As Single)
        If Сцена_RTB.Text = "" Then Exit Sub
        If CDbl(Trim(CStr(Сцена_RTB.SelectionLength))) = 0 Then ФормА.В_Tablo("Выделите текст для изменения размера шрифта", "Lemon") : Exit Sub
        Dim selStart As Integer = Сцена_RTB.SelectionStart
        Dim selLength As Integer = Сцена_RTB.SelectionLength
        Dim Размер_шрифта As Single
        Dim newFont As Font
        Me.Cursor = Cursors.WaitCursor : ФормА.Cursor = Cursors.WaitCursor
        For i As Integer = 0 To selLength - 1
            Сцена_RTB.Select(selStart + i, 1)
            Dim currentFont As Font = Сцена_RTB.SelectionFont

            If currentFont Is Nothing Then
                currentFont = Сцена_RTB.Font
            End If

            Размер_шрифта = currentFont.Size + ПЛЮС_или_МИНУС
            If Размер_шрифта < 6.0F Then Размер_шрифта = 6.0F
            If Размер_шрифта > 72.0F Then Размер_шрифта = 72.0F
            newFont = New Font(currentFont.Name, Размер_шрифта, currentFont.Style, currentFont.Unit)
            Сцена_RTB.SelectionFont = newFont
        Next


        '-----------------------------------------------------------
        'Подсветка размера активной строки (курсор TXT на той строке)
        Шрифты.РАЗМ_шрифта_lbox.SelectedItem = Размер_шрифта
        Шрифты.Размер_шрифта_lbl.Text = Размер_шрифта.ToString
        Шрифты.Размер_шрифта_lbl.Font = newFont

        'ВОЗВРАТ СИНЕЙ ПОДСВЕТКИ ВЫДЕЛЕННОЙ СТРОКИ ШРИФТОВ в RTBox_Шрифты ПРИ ИЗМЕНЕНИИ РАЗМЕРА шрифта ЦИФЕРКОЙ.
        Dim selStart_в_НАЗВ_шрифта_RTB As Integer = Шрифты.НАЗВ_шрифта_RTB.SelectionStart
        Шрифты.НАЗВ_шрифта_RTB_при_изменении_выделенной_строки(selStart_в_НАЗВ_шрифта_RTB)
        'Конец подсветки активной строки
        Me.Cursor = Cursors.Default : ФормА.Cursor = Cursors.Default : Сцена_RTB.Select(selStart, selLength)
    End Sub
    ''' <summary>
    ''' Colours the selected text from the standard colour dialog, starting from the selection's
    ''' colour when there is one.
    ''' </summary>
    Public Sub Цвет_шрифта_из_диалога_выбора_цвета()
        If Сцена_RTB.Text = "" Then Exit Sub
        Using colorDialog As New ColorDialog
            If Сцена_RTB.SelectionLength > 0 Then colorDialog.Color = Сцена_RTB.SelectionColor
            If colorDialog.ShowDialog = DialogResult.OK Then
                Сцена_RTB.SelectionColor = colorDialog.Color
            End If
        End Using
    End Sub

    ''' <summary>
    ''' LL, MM and RR set left, centre or right alignment on the paragraphs the selection touches;
    ''' empty text is left alone.
    ''' </summary>
    Public Sub LL()
        If Сцена_RTB.Text = "" Then Exit Sub
        Сцена_RTB.SelectionAlignment = HorizontalAlignment.Left
    End Sub

    Public Sub MM()
        If Сцена_RTB.Text = "" Then Exit Sub
        Сцена_RTB.SelectionAlignment = HorizontalAlignment.Center
    End Sub

    Public Sub RR()
        If Сцена_RTB.Text = "" Then Exit Sub
        Сцена_RTB.SelectionAlignment = HorizontalAlignment.Right
    End Sub

    ''' <summary>
    ''' Toggles bold on the whole selection at once. The new style is plain Bold or Regular, so
    ''' italic, underline and strikeout are dropped: bold italic becomes Regular. With mixed fonts
    ''' SelectionFont is Nothing and nothing changes.
    ''' </summary>
    Public Sub Жирность()
        If Сцена_RTB.Text = "" Then Exit Sub
        If Сцена_RTB.SelectionLength <= 0 Then Exit Sub
        With Сцена_RTB
            Dim selectionFont As Font = Сцена_RTB.SelectionFont
            If selectionFont IsNot Nothing Then
                Dim newStyle As FontStyle
                If selectionFont.Bold Then
                    newStyle = FontStyle.Regular
                Else
                    newStyle = FontStyle.Bold
                End If
                Сцена_RTB.SelectionFont = New Font(selectionFont, newStyle)
            End If
        End With
    End Sub

    Private Sub На_всю_высоту_кн_Click(sender As Object, e As EventArgs) Handles На_всю_высоту_кн.Click
        RTB_по_всей_высоте_окна()
        На_всю_высоту_кн.BringToFront()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Toggles full height. A panel shorter than ФормА.PANELL minus 2 remembers its top and height
    ''' and fills the container from Top 0; a panel already at full height goes back to the
    ''' remembered values.
    ''' </summary>
    Public Sub RTB_по_всей_высоте_окна()
        ФормА.Активная_TXT_form = Me
        Активировать_TXT_form()
        If Me.Height < ФормА.PANELL.Height - 2 Then
            Top_окна_пред = Me.Top
            Высота_окна_пред = Me.Height
            Me.Top = 0
            Me.Height = ФормА.PANELL.Height - 2
        Else
            Me.Top = Top_окна_пред
            Me.Height = Высота_окна_пред
        End If
    End Sub

    ''' <summary>
    ''' Scrolling moves the text lines, so the sound panels are re-aligned to the new line
    ''' positions.
    ''' </summary>
    Private Sub Сцена_RTB_Scroll(sender As Object, e As EventArgs)
        ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
        ФормА.ГГ_pnl.BringToFront()
    End Sub

    ''' <summary>
    ''' Keeps the panel from going above its container; PANELL here is this form's own inner panel,
    ''' not ФормА.PANELL. Setting Top re-enters this handler, which then finds Top 0 and goes
    ''' straight to re-aligning.
    ''' </summary>
    Private Sub TXT_form_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        If Me.Top < 0 Then
            Me.Top = 0
            ' With the size-to-window setting, the height always fills down to 2 pixels above
            ' PANELL's bottom. Without it, only a panel reaching past PANELL's height minus 4 is
            ' shortened.
            If Настр.TXT_поля_по_размеру_окна_V.Checked Then
                Me.Height = PANELL.Height - Me.Top - 2
            Else
                If Me.Top + Me.Height > PANELL.Height - 4 Then
                    Me.Top = 0 : Me.Height = PANELL.Height - Me.Top - 2
                End If
            End If
        End If
        ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
    End Sub

    ''' <summary>
    ''' Hovering raises any of the six header buttons above its neighbours.
    ''' </summary>
    Private Sub На_всю_высоту_кн_MouseEnter(sender As Object, e As EventArgs) Handles На_всю_высоту_кн.MouseEnter, Удалить_TXT_form_кн.MouseEnter, Скрыть_TXT_панель_кн.MouseEnter, Переименовать_TXT_панель_кн.MouseEnter, Редактировать_файл_RTF_кн.MouseEnter, Обновить_TXT_из_RTF_кн.MouseEnter
        CType(sender, Button).BringToFront()
    End Sub

    Public Sub Сплющить_кн_сцены()
        Кнопка_сцены.BackgroundImage = Nothing
    End Sub

    Private Sub Редактировать_файл_RTF_кн_Click(sender As Object, e As EventArgs) Handles Редактировать_файл_RTF_кн.Click
        ФормА.HideTABLOs() : ФормА.HideTABLOs_Tablo() : ФормА.HideTABLOs_Подск()
        Редактировать_файл_RTF()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Opens the scene RTF through Process.Start; edit mode is required. The file is looked for
    ''' under storage\show\Сцены N\ (or \Сцены\ with no Index), then under storage\show\show N\ (or
    ''' show\show\). A missing file or a failed start is reported on the Tablo board.
    ''' </summary>
    Private Sub Редактировать_файл_RTF()
        If ФормА.Ред_TXT_можно = False Then
            ФормА.В_Tablo("Для редактирования сцен" & vbCr & "зелёный карандашик над текстовыми панелями" & vbCr & "должен быть активирован.", "Lemon")
            Exit Sub
        End If

        Dim Назв_ТХТпанели As String = Split(Me.Tag, "•")(1)
        Dim Путь_к_файлу_ТХТпанели_RTF As String
        Dim Index As String = ФормА.Index_тб.Text
        Index = Trim(Index)

        Dim СПЕКТАКЛЬ As String = ФормА.Спектакль_lbl.Text
        If СПЕКТАКЛЬ.StartsWith("РЕЗЕРВ_") Then СПЕКТАКЛЬ = Replace(СПЕКТАКЛЬ, "РЕЗЕРВ_", "")
        СПЕКТАКЛЬ = Trim(СПЕКТАКЛЬ)
        If Not Index = "" Then
            Путь_к_файлу_ТХТпанели_RTF = Настр.Папка_хранения_спектаклей_тб.Text & "\" & СПЕКТАКЛЬ & "\Сцены " & Index & "\" & Назв_ТХТпанели & ".rtf"
            If Not IO.File.Exists(Путь_к_файлу_ТХТпанели_RTF) Then
                Путь_к_файлу_ТХТпанели_RTF = Настр.Папка_хранения_спектаклей_тб.Text & "\" & СПЕКТАКЛЬ & "\" & СПЕКТАКЛЬ & " " & Index & "\" & Назв_ТХТпанели & ".rtf"
            End If
        Else
            Путь_к_файлу_ТХТпанели_RTF = Настр.Папка_хранения_спектаклей_тб.Text & "\" & СПЕКТАКЛЬ & "\Сцены\" & Назв_ТХТпанели & ".rtf"
            If Not IO.File.Exists(Путь_к_файлу_ТХТпанели_RTF) Then Путь_к_файлу_ТХТпанели_RTF = Настр.Папка_хранения_спектаклей_тб.Text & "\" & СПЕКТАКЛЬ & "\" & СПЕКТАКЛЬ & "\" & Назв_ТХТпанели & ".rtf"
        End If
        Путь_к_файлу_ТХТпанели_RTF = Replace(Путь_к_файлу_ТХТпанели_RTF, "\\", "\") : Путь_к_файлу_ТХТпанели_RTF = Trim(Путь_к_файлу_ТХТпанели_RTF)
        If IO.File.Exists(Путь_к_файлу_ТХТпанели_RTF) Then
            Try
                System.Diagnostics.Process.Start(Путь_к_файлу_ТХТпанели_RTF)
            Catch ex As Exception
                Dim ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после As String = Replace(ex.Message, " """, vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, """ ", vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, """,", vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, ". ", "." & vbCr)
                ФормА.В_Tablo("Файл RTF сцены" & vbCr & Путь_к_файлу_ТХТпанели_RTF & vbCr & "Открыть НЕ удалось." & vbCr & vbCr & ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, "Lemon")
            End Try
        Else
            ФормА.В_Tablo("Файл RTF сцены" & vbCr & Путь_к_файлу_ТХТпанели_RTF & vbCr & "Открыть НЕ удалось, т.к. он не существует.", "Lemon")
        End If
    End Sub

    ''' <summary>
    ''' Reloads the text from the scene RTF under storage\show\Сцены N\ (or \Сцены\), without the
    ''' fallback folder used for editing. On failure the board shows why and the scene buttons are
    ''' left as they are; on success ФормА.Обновить_кнн_Сцен refreshes them.
    ''' </summary>
    Private Sub Обновить_TXT_из_RTF_кн_Click(sender As Object, e As EventArgs) Handles Обновить_TXT_из_RTF_кн.Click
        ФормА.HideTABLOs() : ФормА.HideTABLOs_Tablo() : ФормА.HideTABLOs_Подск()
        Dim Назв_ТХТпанели As String = Split(Me.Tag, "•")(1)
        Dim Путь_к_файлу_ТХТпанели_RTF As String
        Dim Путь_к_папке_файла_ТХТпанели_RTF As String
        Dim Index As String = ФормА.Index_тб.Text
        Index = Trim(Index)

        Dim СПЕКТАКЛЬ As String = ФормА.Спектакль_lbl.Text
        If СПЕКТАКЛЬ.StartsWith("РЕЗЕРВ_") Then СПЕКТАКЛЬ = Replace(СПЕКТАКЛЬ, "РЕЗЕРВ_", "")
        СПЕКТАКЛЬ = Trim(СПЕКТАКЛЬ)

        If Index = "" Then
            Путь_к_папке_файла_ТХТпанели_RTF = Replace(Настр.Папка_хранения_спектаклей_тб.Text & "\" & СПЕКТАКЛЬ & "\Сцены\", "\\", "\") : Путь_к_папке_файла_ТХТпанели_RTF = Trim(Путь_к_папке_файла_ТХТпанели_RTF)
        Else
            Путь_к_папке_файла_ТХТпанели_RTF = Replace(Настр.Папка_хранения_спектаклей_тб.Text & "\" & СПЕКТАКЛЬ & "\Сцены " & Index & "\", "\\", "\") : Путь_к_папке_файла_ТХТпанели_RTF = Trim(Путь_к_папке_файла_ТХТпанели_RTF)
        End If

        If Not Index = "" Then
            Путь_к_файлу_ТХТпанели_RTF = Настр.Папка_хранения_спектаклей_тб.Text & "\" & СПЕКТАКЛЬ & "\Сцены " & Index & "\" & Назв_ТХТпанели & ".rtf"
        Else
            Путь_к_файлу_ТХТпанели_RTF = Настр.Папка_хранения_спектаклей_тб.Text & "\" & СПЕКТАКЛЬ & "\Сцены\" & Назв_ТХТпанели & ".rtf"
        End If
        Путь_к_файлу_ТХТпанели_RTF = Replace(Путь_к_файлу_ТХТпанели_RTF, "\\", "\") : Путь_к_файлу_ТХТпанели_RTF = Trim(Путь_к_файлу_ТХТпанели_RTF)

        If IO.File.Exists(Путь_к_файлу_ТХТпанели_RTF) Then
            Try
                Сцена_RTB.LoadFile(Путь_к_файлу_ТХТпанели_RTF, RichTextBoxStreamType.RichText)
            Catch ex As Exception
                Dim ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после As String = Replace(ex.Message, " """, vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, """ ", vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, """,", vbCr) : ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после = Replace(ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, ". ", "." & vbCr)
                ФормА.В_Tablo("Текст в TXT поле из файла RTF" & vbCr & Путь_к_файлу_ТХТпанели_RTF & vbCr & "Загрузить НЕ удалось." & vbCr & "Закройте файл RTF сцены, если он открыт вне этой программы," & vbCr &
                             "и повторите загрузку." & vbCr & vbCr & ТЕКСТ_ошибки_с_кавычками_вместо_пробелов_перед_и_после, "Lemon")
                Focuss.Focus() : Exit Sub
            End Try
        Else
            ФормА.В_Tablo("Текст в TXT поле из файла RTF" & vbCr & Путь_к_файлу_ТХТпанели_RTF & vbCr & "Загрузить НЕ удалось, т.к. он не существует.", "Lemon")
            Focuss.Focus() : Exit Sub
        End If
        ФормА.Обновить_кнн_Сцен()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' When the scene label's colour changes while a sound panel is active, that panel's
    ''' ЗВ_форма_на_оранж_поле flag is cleared unless the other title label is SandyBrown.
    ''' </summary>
    Private Sub Назв_сцены_lbl_BackColorChanged(sender As Object, e As EventArgs) Handles Назв_сцены_lbl.BackColorChanged
        If ФормА.Активная_ЗВ_form IsNot Nothing Then
            If Назв_TXT_панели_lbl.BackColor <> Color.SandyBrown Then CType(ФормА.Активная_ЗВ_form, ЗВ_form).ЗВ_форма_на_оранж_поле = False
        End If
    End Sub

    Private Sub Сцена_RTB_DragEnter(sender As Object, e As DragEventArgs)
    End Sub

    ''' <summary>
    ''' Every drag over the text is refused.
    ''' </summary>
    Private Sub Сцена_RTB_DragOver(sender As Object, e As DragEventArgs)
        e.Effect = DragDropEffects.None
    End Sub

    Private Sub Сцена_RTB_DragLeave(sender As Object, e As DragEventArgs)
        Console.WriteLine("Курсор покинул RichTextBox в режиме Drag-Drop")
    End Sub

    ''' <summary>
    ''' Puts a collapsed caret at First_line_start_n.
    ''' </summary>
    Public Sub Курсор_на_строку_DragEnter()

        Сцена_RTB.SelectionStart = First_line_start_n
        Сцена_RTB.SelectionLength = 0

    End Sub
End Class
