' Runs a font picker window that lists every installed font family, each line drawn in its own
' face, and passes the picked family name or size to the window held in ФормА.Активная_TXT_form
' through TXT_form methods. Top_lbl serves as the drag handle that moves the window, and four
' one-pixel edge strips resize it. Every resize step also re-snaps Свва_юнита panels when that
' window is visible. The list's selection handling shares _suppressSelectionChanged with a paired
' off/on method pair, so bulk reformatting or reselection does not loop back into the apply step.
' Position and size persist as key=value lines in Шрифты.ini in the startup folder, read on load
' and written by a button.
Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices

Public Class Шрифты

#Region "ПрочиеФункции"

    ''' <summary>
    ''' Must be paired with the enable method below and called first. Painting stops, the current
    ''' RichEdit notification mask is saved, and a zero mask is set so the control raises no change
    ''' notifications while formatting is rewritten.
    ''' </summary>
    Public Sub ОТКЛючить_реакцию_списка_шрифтов_на_выделение_его_строки()
        ' Отключаем отображение и события
        _suppressSelectionChanged = True

        ' WM_SETREDRAW with wParam 0 freezes painting of the list until the enable method sends
        ' wParam 1.
        SendMessage(Me.НАЗВ_шрифта_RTB.Handle, WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)
        ' The returned mask is kept in _savedEventMask so the enable method can put back exactly
        ' what was there, not a fixed value.
        _savedEventMask = SendMessage(Me.НАЗВ_шрифта_RTB.Handle, EM_GETEVENTMASK, IntPtr.Zero, IntPtr.Zero)
        SendMessage(Me.НАЗВ_шрифта_RTB.Handle, EM_SETEVENTMASK, IntPtr.Zero, IntPtr.Zero)

        ' Тут выполняешь массовые изменения форматирования — все они не будут вызывать события и не будут отображаться
    End Sub
    ''' <summary>
    ''' Undoes the disable method in reverse order. It restores the saved mask and redraw, then
    ''' forces a repaint, because nothing painted while redraw was off. If the disable method never
    ''' ran, the restored mask is IntPtr.Zero.
    ''' </summary>
    Public Sub ВКЛючить_реакцию_списка_шрифтов_на_выделение_его_строки()
        ' В конце
        SendMessage(Me.НАЗВ_шрифта_RTB.Handle, EM_SETEVENTMASK, IntPtr.Zero, _savedEventMask)
        ' Turning redraw back on does not repaint by itself, so Invalidate and Refresh follow to
        ' show the changes made meanwhile.
        SendMessage(Me.НАЗВ_шрифта_RTB.Handle, WM_SETREDRAW, CType(1, IntPtr), IntPtr.Zero)
        Me.НАЗВ_шрифта_RTB.Invalidate()
        Me.НАЗВ_шрифта_RTB.Refresh()

        ' Cleared last so the managed handler stays muted until the native state is fully
        ' restored.
        _suppressSelectionChanged = False
    End Sub
#Region "Переопределения Form1"

    Private Const WM_USER As Integer = &H400
    Private Const WM_SETREDRAW As Integer = 11 ' Сообщение для управления перерисовкой
    ''' <summary>
    ''' RichEdit messages are numbered from WM_USER; these two read and replace the control's
    ''' notification mask.
    ''' </summary>
    Private Const EM_GETEVENTMASK As Integer = WM_USER + &H3B
    Private Const EM_SETEVENTMASK As Integer = WM_USER + &H45
    ' Флаг для блокировки событий SelectionChanged
    Private _suppressSelectionChanged As Boolean = False
    ''' <summary>
    ''' Holds the mask only between the disable and enable calls.
    ''' </summary>
    Private _savedEventMask As IntPtr = IntPtr.Zero

    ''' <summary>
    ''' Raw user32 SendMessage; its IntPtr return carries the mask value for EM_GETEVENTMASK.
    ''' </summary>
    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Shared Function SendMessage(
        hWnd As IntPtr,
        msg As Integer,
        wParam As IntPtr,
        lParam As IntPtr
    ) As IntPtr

    End Function

    Private Const WM_NCHITTEST As Integer = &H84
    Private Const HTCAPTION As Integer = 2
#End Region

    ''' <summary>
    ''' Untyped fields holding the press offset inside whichever edge strip was grabbed. All four
    ''' strips share them, because only one drag runs at a time.
    ''' </summary>
    Public BarX
    Public BarY

    Private Moving As Boolean = False
    Private MouseDownX As Integer
    Private MouseDownY As Integer
    ''' <summary>
    ''' Set on press by any edge strip and cleared by the shared MouseUp handler. Move events act
    ''' only while it is set.
    ''' </summary>
    Private is_Dragging_ages As Boolean
    ''' <summary>
    ''' Bottom edge captured when the top strip is pressed, so the bottom stays fixed while the top
    ''' is dragged.
    ''' </summary>
    Dim NIZ As Integer
    ''' <summary>
    ''' Right edge captured when the left strip is pressed, so the right side stays fixed while the
    ''' left is dragged.
    ''' </summary>
    Dim ПРАВО As Integer
    ''' <summary>
    ''' Pressing the title label records the cursor offset inside the label; moves then shift the
    ''' window by the change from that offset.
    ''' </summary>
    Private Sub Form_MouseDown(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseDown
        If e.Button = MouseButtons.Left Then
            Moving = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If
    End Sub
    Private Sub Form_MouseMove(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseMove
        If Moving Then
            Dim newLocation As New Drawing.Point
            ' e.X is relative to Top_lbl, which moves with the form. Pressed at X 40 and now at X
            ' 47, the form shifts 7 pixels right, and the offset returns to 40.
            newLocation.X = Location.X + (e.X - MouseDownX)
            newLocation.Y = Location.Y + (e.Y - MouseDownY)
            Location = newLocation
        End If
    End Sub
    Private Sub Form_MouseUp(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseUp
        If e.Button = MouseButtons.Left Then
            Moving = False
        End If
    End Sub


    Private Sub age_TT_MouseDown(sender As Object, e As MouseEventArgs) Handles age_TT.MouseDown
        ' Taken before the button check, so any press refreshes the anchor.
        NIZ = (Me.Top + Me.Height)
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
            is_Dragging_ages = True
        End If
    End Sub
    Private Sub age_TT_MouseMove(sender As Object, e As MouseEventArgs) Handles age_TT.MouseMove
        If is_Dragging_ages = True Then
            If e.Button = MouseButtons.Left Then
                Me.Height = Me.Height - e.Y - BarY
                ' Re-anchors the top from the saved bottom: with NIZ 400 and a new Height of 320,
                ' Top becomes 80, so the bottom edge stays at 400.
                Me.Top = NIZ - Me.Height
            End If
            ' Runs on every drag step, so a snapped panel follows the new size as the edge moves.
            If Свва_юнита.Visible Then
                If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL = True Then
                    Свва_юнита.Карт_панели_LL()
                ElseIf Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR = True Then
                    Свва_юнита.Карт_панели_RR()
                End If
            End If
        End If
    End Sub

    Private Sub age_BB_MouseDown(sender As Object, e As MouseEventArgs) Handles age_BB.MouseDown
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
            is_Dragging_ages = True
        End If
    End Sub
    Private Sub age_BB_MouseMove(sender As Object, e As MouseEventArgs) Handles age_BB.MouseMove
        If is_Dragging_ages = True Then
            ' Growth equals the cursor's travel past the press point inside the strip: pressed at
            ' Y 0 and now at Y 6 adds 6 pixels.
            If e.Button = MouseButtons.Left Then Me.Height = Me.Height + e.Y - BarY
            If Свва_юнита.Visible Then
                If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL = True Then
                    Свва_юнита.Карт_панели_LL()
                ElseIf Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR = True Then
                    Свва_юнита.Карт_панели_RR()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the right edge before resizing so the next handler can move Left while the right side
    ''' stays put.
    ''' </summary>
    Private Sub age_LL_MouseDown(sender As Object, e As MouseEventArgs) Handles age_LL.MouseDown
        ПРАВО = (Me.Left + Me.Width)
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
            is_Dragging_ages = True
        End If
    End Sub
    Private Sub age_LL_MouseMove(sender As Object, e As MouseEventArgs) Handles age_LL.MouseMove
        If is_Dragging_ages = True Then
            If e.Button = MouseButtons.Left Then
                Me.Width = Me.Width - e.X - BarX
                ' With ПРАВО 900 and a new Width of 310, Left becomes 590, keeping the right edge
                ' at 900.
                Me.Left = ПРАВО - Me.Width
            End If
            If Свва_юнита.Visible Then
                If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL = True Then
                    Свва_юнита.Карт_панели_LL()
                ElseIf Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR = True Then
                    Свва_юнита.Карт_панели_RR()
                End If
            End If
        End If
    End Sub

    Private Sub age_RR_MouseDown(sender As Object, e As MouseEventArgs) Handles age_RR.MouseDown
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
            is_Dragging_ages = True
        End If
    End Sub
    Private Sub age_RR_MouseMove(sender As Object, e As MouseEventArgs) Handles age_RR.MouseMove
        If is_Dragging_ages = True Then
            ' Pressed at X 0 and now at X 5 widens the window by 5 pixels; the left edge is not
            ' touched.
            If e.Button = MouseButtons.Left Then Me.Width = Me.Width + e.X - BarX
            If Свва_юнита.Visible Then
                If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL = True Then
                    Свва_юнита.Карт_панели_LL()
                ElseIf Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR = True Then
                    Свва_юнита.Карт_панели_RR()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' One handler ends a drag from any of the four strips.
    ''' </summary>
    Private Sub ages_LL_RR_TT_BB_MouseUp(sender As Object, e As MouseEventArgs) Handles age_LL.MouseUp, age_BB.MouseUp, age_TT.MouseUp, age_RR.MouseUp
        is_Dragging_ages = False
    End Sub

    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Рамка()
    End Sub
    ''' <summary>
    ''' Lays the four strips one pixel thick along the current edges on every resize. BringToFront
    ''' keeps them above the other controls so they receive the mouse.
    ''' </summary>
    Private Sub Рамка()
        age_LL.Left = 0 : age_LL.Top = 0 : age_LL.Height = Me.Height : age_LL.Width = 1
        age_RR.Left = (Me.Width - age_RR.Width) : age_RR.Top = 0 : age_RR.Height = Me.Height : age_RR.Width = 1
        age_TT.Left = 0 : age_TT.Top = 0 : age_TT.Width = Me.Width : age_TT.Height = 1
        age_BB.Left = 0 : age_BB.Top = (Me.Height - age_BB.Height) : age_BB.Width = Me.Width : age_BB.Height = 1
        age_TT.BringToFront() : age_RR.BringToFront() : age_BB.BringToFront() : age_LL.BringToFront()
    End Sub

    ''' <summary>
    ''' The title colour marks whether the window is active; the BackColorChanged handler copies it
    ''' to the icon.
    ''' </summary>
    Private Sub Настр_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Top_lbl.BackColor = Color.FromArgb(72, 104, 96)
    End Sub
    Private Sub Настр_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Top_lbl.BackColor = Color.DimGray
    End Sub

    Private Sub Top_lbl_BackColorChanged(sender As Object, e As EventArgs) Handles Top_lbl.BackColorChanged
        TOP_icon.BackColor = Top_lbl.BackColor
    End Sub

    ''' <summary>
    ''' Saved geometry is applied at Load, before the window is first shown.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Обновить_настр_окна()
        Focuss.Text = ""
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' The font list is filled in Shown, after the window is visible, since building it formats
    ''' every line of the list.
    ''' </summary>
    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Получить_список_шрифтов()
        Focuss.Focus()
    End Sub

    ''' <summary>
    ''' Builds the list in three passes: append family names separated by LF, sort
    ''' case-insensitively, then render each line in its own font. The SelectionChanged handler is
    ''' detached for the formatting pass, because each Select would otherwise apply a font to the
    ''' scene.
    ''' </summary>
    Public Sub Получить_список_шрифтов()
        ' Получаем все доступные семейства шрифтов
        НАЗВ_шрифта_RTB.Clear()
        For Each fontFamily As FontFamily In FontFamily.Families
            If НАЗВ_шрифта_RTB.Text = "" Then
                НАЗВ_шрифта_RTB.Text = fontFamily.Name
            Else
                ' vbLf, not Chr(13): Mono's RichTextBox breaks lines only at LF, so with CR the whole
                ' list was one line and no font could be picked from it.
                НАЗВ_шрифта_RTB.Text += vbLf & fontFamily.Name
            End If
        Next

        ' Sorting goes through the Lines array, and writing it back replaces the text, so
        ' formatting is applied only after sorting.
        Dim lines = НАЗВ_шрифта_RTB.Lines ' Получаем массив строк из TextBox
        Array.Sort(lines, StringComparer.CurrentCultureIgnoreCase) ' Сортируем строки
        НАЗВ_шрифта_RTB.Lines = lines ' Возвращаем отсортированные строки в TextBox

        ' Обработка текстового поля при старте
        RemoveHandler НАЗВ_шрифта_RTB.SelectionChanged, AddressOf НАЗВ_шрифта_RTB_SelectionChanged
        ' Line i of the sorted text is family name i; each is selected and given its own font so
        ' the list previews the faces.
        For i As Integer = 0 To НАЗВ_шрифта_RTB.Lines.Count - 1
            Dim fontName = НАЗВ_шрифта_RTB.Lines(i).ToString()
            Try
                ' Size 11 is for display only. Any exception from building the font or selecting
                ' is swallowed, and that line keeps its current formatting.
                Dim fon As New Font(fontName, 11)
                Dim start As Integer = НАЗВ_шрифта_RTB.GetFirstCharIndexFromLine(i)
                ' GetFirstCharIndexFromLine gives -1 for a line index beyond the text.
                If start <> -1 Then
                    Dim length As Integer = НАЗВ_шрифта_RTB.Lines(i).Length
                    Dim [end] As Integer = start + length - 1
                    НАЗВ_шрифта_RTB.Select(start, length)
                    НАЗВ_шрифта_RTB.SelectionFont = fon
                Else
                    MessageBox.Show("Строка не найдена.")
                End If
                НАЗВ_шрифта_RTB.Select(0, 0)
            Catch
            End Try
        Next
        AddHandler НАЗВ_шрифта_RTB.SelectionChanged, AddressOf НАЗВ_шрифта_RTB_SelectionChanged


        НАЗВ_шрифта_RTB.Focus()
    End Sub
    ''' <summary>
    ''' Centres vertically on ФормА and aligns the right edges: with ФормА at Top 100, Height 600
    ''' and this form 200 high, Top is 100 + 300 - 100 = 300; with ФормА at Left 50, Width 800 and
    ''' this form 250 wide, Left is 600.
    ''' </summary>
    Public Sub Положение_формы()
        Me.Top = ФормА.Top + ФормА.Height \ 2 - Me.Height \ 2
        Me.Left = ФормА.Left + ФормА.Width - Me.Width
    End Sub

    ''' <summary>
    ''' Mirrors the form title into the drawn title label, after leading spaces.
    ''' </summary>
    Private Sub ФормА_TextChanged(sender As Object, e As EventArgs) Handles MyBase.TextChanged
        Top_lbl.Text = "        " & Me.Text
    End Sub
    Public Property Result_text As String = ""

    Sub Setup(Назв_спект_по_умолч As String)

    End Sub

    ''' <summary>
    ''' Both close buttons close and then dispose the window.
    ''' </summary>
    Private Sub Закрыть_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_кн.Click, Закрыть_окно_кн.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' A click resolves the character under the pointer and hands it to the shared line handler.
    ''' </summary>
    Private Sub НАЗВ_шрифта_RTB_MouseClick(sender As Object, e As MouseEventArgs) Handles НАЗВ_шрифта_RTB.MouseClick
        If Not ФормА.Активная_TXT_form Is Nothing Then
            Dim charIndex As Integer
            ' Получаем индекс символа, куда кликнули мышью
            charIndex = Me.НАЗВ_шрифта_RTB.GetCharIndexFromPosition(e.Location)
            НАЗВ_шрифта_RTB_при_изменении_выделенной_строки(charIndex)
        Else
            ФормА.В_Tablo("Ни одна сцена не выделена.", "Lemon")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Uses the caret position, so keyboard navigation applies fonts too; it is skipped while the
    ''' suppression flag is set.
    ''' </summary>
    Public Sub НАЗВ_шрифта_RTB_SelectionChanged(sender As Object, e As EventArgs) Handles НАЗВ_шрифта_RTB.SelectionChanged
        ' Проверяем, нужно ли блокировать обработку
        If _suppressSelectionChanged Then Exit Sub
        If Not ФормА.Активная_TXT_form Is Nothing Then
            ' Получаем индекс начала выделения
            Dim charIndex As Integer = Me.НАЗВ_шрифта_RTB.SelectionStart
            НАЗВ_шрифта_RTB_при_изменении_выделенной_строки(charIndex)
        Else
            ФормА.В_Tablo("Ни одна сцена не выделена.", "Lemon")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Expands the index to its whole line, reads that line's SelectionFont name (the family it was
    ''' drawn in), and sends it to the active TXT_form. An index of 0, the first character of the
    ''' list, is ignored by the &gt; 0 test.
    ''' </summary>
    Public Sub НАЗВ_шрифта_RTB_при_изменении_выделенной_строки(charIndex)
        ' Убеждаемся, что индекс больше нуля
        If charIndex > 0 Then
            If Not ФормА.Активная_TXT_form Is Nothing Then
                ' Получаем номер строки, в которой находится выделенный символ
                Dim lineIndex As Integer = НАЗВ_шрифта_RTB.GetLineFromCharIndex(charIndex)

                ' Получаем индекс первого символа в этой строке
                Dim lineStartIndex As Integer = НАЗВ_шрифта_RTB.GetFirstCharIndexFromLine(lineIndex)

                ' Получаем длину строки
                Dim lineLength As Integer = НАЗВ_шрифта_RTB.Lines(lineIndex).Length

                ' Устанавливаем выделение всей строки
                ' Mono raises SelectionChanged for every selection set here, even an unchanged one,
                ' which re-entered this method without end; the flag mutes the list's own handler.
                _suppressSelectionChanged = True
                НАЗВ_шрифта_RTB.SelectionStart = lineStartIndex
                НАЗВ_шрифта_RTB.SelectionLength = lineLength
                _suppressSelectionChanged = False

                ' Получаем название шрифта выделенной строки
                Dim selectedFont = НАЗВ_шрифта_RTB.SelectionFont.Name

                ' The scene form is cast to TXT_form here, so the active form must be of that
                ' type.
                CType(ФормА.Активная_TXT_form, TXT_form).Изменить_назв_шрифта(selectedFont)

                НАЗВ_шрифта_RTB.Focus()  ' это после выделения - возвращает фокус списку шрифтов
            End If
        End If
    End Sub

    ''' <summary>
    ''' Both cancel buttons restore the scene text saved in TXT_form, with its formatting. An empty
    ''' saved value leaves the current text unchanged.
    ''' </summary>
    Private Sub Отменить_РАЗМ_и_НАЗВ_шрифта_кн_Click(sender As Object, e As EventArgs) Handles Отменить_НАЗВ_шрифта_кн.Click, Отменить_РАЗМ_шрифта_кн.Click
        If CType(ФормА.Активная_TXT_form, TXT_form) Is Nothing Then
            ФормА.В_Tablo("Ни одна сцена не выделена.", "Lemon")
            Focuss.Focus()
            Exit Sub
        Else
            'очищаем прежний текст в Сцена_RTB и выводим в него старый, сохранённый ранее
            If Not String.IsNullOrEmpty(CType(ФормА.Активная_TXT_form, TXT_form).Сохраненный_текст_сцены_с_форматированием) Then _
CType(ФормА.Активная_TXT_form, TXT_form).Сцена_RTB.Rtf = CType(ФормА.Активная_TXT_form, TXT_form).Сохраненный_текст_сцены_с_форматированием
            ' Reselects the range stored in Изм_НАЗВ_шрифта_Sel_Start and Изм_НАЗВ_шрифта_Sel_Lenn
            ' after the Rtf reload.
            CType(ФормА.Активная_TXT_form, TXT_form).Сцена_RTB.Select(CType(ФормА.Активная_TXT_form, TXT_form).Изм_НАЗВ_шрифта_Sel_Start, CType(ФормА.Активная_TXT_form, TXT_form).Изм_НАЗВ_шрифта_Sel_Lenn)
            ФормА.HideTABLOs()
            ФормА.HideTABLOs_Tablo()
            ФормА.HideTABLOs_Подск()
        End If
        Focuss.Focus()
    End Sub
#End Region
    ''' <summary>
    ''' Asks the active TXT_form to step the size by +1. With no active scene the picker closes and
    ''' reports it instead.
    ''' </summary>
    Private Sub Размер_шрифта_ПЛЮС_кн_Click(sender As Object, e As EventArgs) Handles Размер_шрифта_ПЛЮС_кн.Click
        If CType(ФормА.Активная_TXT_form, TXT_form) Is Nothing Then
            Me.Close()
            Me.Dispose()
            ФормА.В_Tablo("Ни одна сцена не выделена.", "Lemon")
            Focuss.Focus()
            Exit Sub
        Else : CType(ФормА.Активная_TXT_form, TXT_form).Изменить_размер_шрифта_кнопками_ПЛЮС_и_МИНУС(1)
        End If
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Same as the plus button, with a step of -1.
    ''' </summary>
    Private Sub Размер_шрифта_МИНУС_кн_Click(sender As Object, e As EventArgs) Handles Размер_шрифта_МИНУС_кн.Click
        If CType(ФормА.Активная_TXT_form, TXT_form) Is Nothing Then
            Me.Close()
            Me.Dispose()
            ФормА.В_Tablo("Ни одна сцена не выделена.", "Lemon")
            Focuss.Focus()
            Exit Sub
        Else : CType(ФормА.Активная_TXT_form, TXT_form).Изменить_размер_шрифта_кнопками_ПЛЮС_и_МИНУС(-1)
        End If
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Handles both Click and SelectedIndexChanged, so one mouse pick can apply the same size
    ''' twice.
    ''' </summary>
    Private Sub РАЗМ_шрифта_lbox_Click(sender As Object, e As EventArgs) Handles РАЗМ_шрифта_lbox.Click, РАЗМ_шрифта_lbox.SelectedIndexChanged
        If ФормА.Активная_TXT_form Is Nothing Then
            ФормА.В_Tablo("Ни одна сцена не выделена.", "Lemon")
            Exit Sub
        Else
            If РАЗМ_шрифта_lbox.SelectedItems.Count <> 0 Then
                ' The selected item is converted to Single before being handed to
                ' Изменить_размер_шрифта_циферкой.
                Dim ЦИФерка = CType(РАЗМ_шрифта_lbox.SelectedItem, Single)
                If IsNothing(ЦИФерка) Then
                    ФормА.В_Tablo("Размер шрифта задан неверно.", "Lemon")
                    Exit Sub
                Else
                    CType(ФормА.Активная_TXT_form, TXT_form).Изменить_размер_шрифта_циферкой(ЦИФерка)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Applies the selected size like the click handler, through the same conversion.
    ''' </summary>
    Private Sub РАЗМ_шрифта_lbox_DoubleClick(sender As Object, e As EventArgs)
        If РАЗМ_шрифта_lbox.SelectedItems.Count <> 0 Then
            Dim ЦИФерка = CType(РАЗМ_шрифта_lbox.SelectedItem, Single)
            If IsNothing(ЦИФерка) Then
                ФормА.В_Tablo("Размер шрифта задан неверно.", "Lemon")
                Exit Sub
            Else
                CType(ФормА.Активная_TXT_form, TXT_form).Изменить_размер_шрифта_циферкой(ЦИФерка)
            End If
        End If
    End Sub
    Private Sub Сохр_настр_кн_Click(sender As Object, e As EventArgs) Handles Сохр_настр_кн.Click
        ФормА.HideTABLOs()
        Сохр_настр_окна()
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Writes Top, Left, Width and Height as key=value lines, for example Top=120, in the format
    ''' Обновить_настр_окна parses. On failure the file handle is closed and a message is shown.
    ''' </summary>
    Private Sub Сохр_настр_окна()
        Dim FileNum As Byte
        Dim ПровFile As String
        FileNum = FreeFile()
        ПровFile = Application.StartupPath & "\Шрифты.ini"
        Try
            ' OpenMode.Output creates the file or overwrites it, so only the four current values
            ' remain.
            FileOpen(FileNum, ПровFile, OpenMode.Output)
            PrintLine(FileNum, "Top=" & Me.Top.ToString)
            PrintLine(FileNum, "Left=" & Me.Left.ToString)
            PrintLine(FileNum, "Width=" & Me.Width.ToString)
            PrintLine(FileNum, "Height=" & Me.Height.ToString)
            FileClose(FileNum)
        Catch
            FileClose(FileNum)
            MsgBox("Ошибка сохранения настроек окна выбора шрифта.", , Me.ProductName)
        End Try
        FileClose(FileNum)
    End Sub

    Private Sub Обновить_настр_кн_Click(sender As Object, e As EventArgs) Handles Обнов_настр_кн.Click
        ФормА.HideTABLOs()
        Обновить_настр_окна()
        Focuss.Focus()
    End Sub
    ''' <summary>
    ''' Reads Шрифты.ini line by line and applies each known key. If the file is missing, it shows a
    ''' notice, places the form next to ФормА and returns.
    ''' </summary>
    Public Sub Обновить_настр_окна()
        Dim Stroke_file As String
        Dim КонфигМассив(1) As String
        Dim FileNum As Byte = FreeFile()
        Dim ПровFile As String = Application.StartupPath & "\Шрифты.ini"
        If Not File.Exists(ПровFile) Then MessageBox.Show("Файла ini настроек окна выбора шрифта " & Chr(13) & ПровFile & Chr(13) & "не существует." & Chr(13) & "Окно выбора шрифта будет настроено по умолчанию.", Application.ProductName) : Положение_формы() : Exit Sub
        Try
            FileClose(FileNum)
            FileOpen(FileNum, ПровFile, OpenMode.Input)
            ' Keys may come in any order, and unknown lines are skipped. Values are parsed one at
            ' a time, so a line that fails stops the loop but keeps values already applied.
            While EOF(FileNum) <> True
                Stroke_file = LineInput(FileNum)
                КонфигМассив = Stroke_file.Split("=")
                If Stroke_file.StartsWith("Top=") Then
                    ' The text after '=' is implicitly converted to Integer when assigned to the
                    ' form property.
                    Me.Top = КонфигМассив(1)
                ElseIf Stroke_file.StartsWith("Left=") Then
                    Me.Left = КонфигМассив(1)
                ElseIf Stroke_file.StartsWith("Width=") Then
                    Me.Width = КонфигМассив(1)
                ElseIf Stroke_file.StartsWith("Height=") Then
                    Me.Height = КонфигМассив(1)
                End If
            End While
            ' The handle is closed on success and in the Catch, so the file is released either
            ' way.
            FileClose(FileNum)
        Catch
            FileClose(FileNum)
        End Try
    End Sub

End Class
