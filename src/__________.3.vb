' A window that shows and edits one panel's settings and floats beside the main form ФормА. The
' user drags it by its header labels, and it keeps a one-pixel frame drawn around its edges.
' Открыть_Свва_юнита fills the fields from its arguments, previews the picture file with its size
' and file details, and colours the path boxes by whether the files exist. The placement flags set
' by В_сАмом_углу and НЕ_в_сАмом_углу are read later by Положение_карточки_панели to repeat the
' last chosen placement. Files dropped on the card are passed to the form being edited.
Option Compare Text
Imports System.IO
Partial Public Class Свва_юнита
    Inherits System.Windows.Forms.Form

    Private WithEvents Захватить_кн As Button
    Private WithEvents Flip_РЗ_по_горизонт_кн As Button
    Private WithEvents Flip_БО_по_горизонт_кн As Button

#Region "Таскать карточку ЗВ панели за верхнюю строку"
    ''' <summary>
    ''' Both header labels share these handlers. The press point is kept in label-local coordinates,
    ''' and MouseMove measures every later offset against it.
    ''' </summary>
    Private Sub Top_lbl_MouseDown(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseDown, Размр_карт_lbl.MouseDown
        If e.Button = MouseButtons.Left Then
            Moving = True
            drag_Start_point_Свва_юнита = e.Location
        End If
    End Sub
    Private Sub Top_lbl_MouseMove(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseMove, Размр_карт_lbl.MouseMove
        If Moving Then
            Dim p As Point = Me.Location
            ' The label moves with the form, so e.Location stays relative to the label. For
            ' example, a press at (10,5) and a move to (30,8) shift the form 20 right and 3 down.
            p.X += e.X - drag_Start_point_Свва_юнита.X
            p.Y += e.Y - drag_Start_point_Свва_юнита.Y
            ' The form is held inside the screen working area only while this setting is checked.
            ' For example, with a working width of 1920, a form width of 300 and p.X of 1700, p.X
            ' becomes 1620.
            If Настр.Карт_панели_за_пределы_экрана_V.Checked = True Then
                If p.X <= 0 Then p.X = 0
                If p.Y <= 0 Then p.Y = 0

                If p.X + Me.Width > My.Computer.Screen.WorkingArea.Width Then p.X = My.Computer.Screen.WorkingArea.Width - Me.Width
                If p.Y + Me.Height > My.Computer.Screen.WorkingArea.Height Then p.Y = My.Computer.Screen.WorkingArea.Height - Me.Height
            End If
            Me.Location = p
        End If
    End Sub
    Private Sub Top_lbl_MouseUp(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseUp, Размр_карт_lbl.MouseUp
        If e.Button = MouseButtons.Left Then
            Moving = False
        End If
    End Sub
#End Region

    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Рамка()
    End Sub
    ''' <summary>
    ''' Lays the four edge controls one pixel thick along the form's borders, then brings them to
    ''' the front so other controls cannot hide the frame.
    ''' </summary>
    Private Sub Рамка()
        age_LL.Left = 0
        age_LL.Top = 0
        age_LL.Height = Height
        age_LL.Width = 1
        age_RR.Left = Me.Width - age_RR.Width
        age_RR.Top = 0
        age_RR.Height = Height
        age_RR.Width = 1
        age_TT.Left = 0
        age_TT.Top = 0
        age_TT.Width = Width
        age_TT.Height = 1
        age_BB.Left = 0
        age_BB.Top = Me.Height - age_BB.Height
        age_BB.Width = Width
        age_BB.Height = 1

        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
    End Sub
    ''' <summary>
    ''' The header colour marks whether the card is active, and BackColorChanged copies that colour
    ''' to the icon and size label.
    ''' </summary>
    Private Sub Настр_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Top_lbl.BackColor = Color.FromArgb(72, 104, 96)
    End Sub
    Private Sub Настр_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Top_lbl.BackColor = Color.DimGray
    End Sub

    Private Sub Top_lbl_BackColorChanged(sender As Object, e As EventArgs) Handles Top_lbl.BackColorChanged
        TOP_icon.BackColor = Top_lbl.BackColor
        Размр_карт_lbl.BackColor = Top_lbl.BackColor
    End Sub
    ''' <summary>
    ''' Clears the picture info labels so no stale values show before a panel is opened, then places
    ''' the card by the saved placement flags.
    ''' </summary>
    Public Sub Свва_юнита_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Focuss.Text = ""
        Размр_карт_lbl.Text = ""
        Объём_карт_lbl.Text = ""
        Назвв_карт_lbl.Text = ""
        Расш_карт_lbl.Text = ""

        Положение_карточки_панели()

        Focuss.Focus()
    End Sub

    Private Sub Свва_юнита_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The active form's Tag is split on "•", and parts 7 and 8 fill the start and stop fields,
        ' so the Tag needs at least nine parts or this throws.
        Dim Разд As String = ФормА.Активная_ЗВ_form.Tag
        Dim ЧастиРазд() As String = Split(Разд, "•")
        inn_нисп.Text = ЧастиРазд(7)
        out_нисп.Text = ЧастиРазд(8)
        ' The device list is fetched again if either table is empty.
        If ЗВ_устрва_табл.Rows.Count = 0 Or ФормА.ЗВ_устрва_табл.Rows.Count = 0 Then ФормА.Получить_список_ЗВ_устрв()
        Показать_ЗВ_устрва_над_таблицей()
        Активность_кнн_ПРИМЕНИТЬ()
        Text = ФормА.Активная_ЗВ_form.Name
        Focuss.Focus()
    End Sub

    Private Sub Обновить_список_ЗВ_устрв_кн_Click(sender As Object, e As EventArgs) Handles Обновить_список_ЗВ_устрв_кн.Click
        ФормА.Получить_список_ЗВ_устрв()
        Focuss.Focus()

    End Sub
    Private Sub НЕ_в_сАмом_углу_кн_Click(sender As Object, e As EventArgs) Handles НЕ_в_сАмом_углу_кн.Click
        НЕ_в_сАмом_углу()
        Focuss.Focus()
    End Sub
    Public Sub НЕ_в_сАмом_углу()
        ' Puts the card at the bottom-right of PANELL in screen coordinates, 49 pixels above
        ' PANELL's bottom edge. For example, with form Top 100, PANELL Top 30, PANELL Height 500
        ' and card Height 200, Top is 381.
        Top = ФормА.Top + ФормА.PANELL.Top + ФормА.PANELL.Height - Height - 49
        Left = ФормА.Left + ФормА.PANELL.Left + ФормА.PANELL.Width - Width

        If Top <= 0 Then Top = 0
        If Left <= 0 Then Left = 0
        В_сАмом_углу_bln = False
        НЕ_в_сАмом_углу_bln = True
        Прилипать_Карт_панели_к_осн_окну_LL = False
        Прилипать_Карт_панели_к_осн_окну_RR = False
    End Sub
    Private Sub В_сАмом_углу_кн_Click(sender As Object, e As EventArgs) Handles В_сАмом_углу_кн.Click
        В_сАмом_углу()
        Focuss.Focus()
    End Sub
    Public Sub В_сАмом_углу()
        ' Aligns the card with the main form's bottom-right corner, clamped so it stays at
        ' non-negative coordinates.
        Top = ФормА.Top + ФормА.Height - Height
        Left = ФормА.Left + ФормА.Width - Width

        If Top <= 0 Then Top = 0
        If Left <= 0 Then Left = 0
        В_сАмом_углу_bln = True
        НЕ_в_сАмом_углу_bln = False
        Прилипать_Карт_панели_к_осн_окну_LL = False
        Прилипать_Карт_панели_к_осн_окну_RR = False
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and the first true flag wins. If no flag is set, the card
    ''' stays where it is.
    ''' </summary>
    Public Sub Положение_карточки_панели()
        If НЕ_в_сАмом_углу_bln = True Then НЕ_в_сАмом_углу() : Exit Sub
        If В_сАмом_углу_bln = True Then В_сАмом_углу() : Exit Sub
        If НЕ_привязана_к_осн_окну = True Then Карт_панели_отвязать() : Exit Sub

        If Прилипать_Карт_панели_к_осн_окну_LL = True Then Карт_панели_LL() : Exit Sub
        If Прилипать_Карт_панели_к_осн_окну_RR = True Then Карт_панели_RR() : Exit Sub
    End Sub

    Private Sub Свва_юнита_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        ' The header shows the edited form's name only when a form is being edited and the card's
        ' Text is not empty.
        If Редактируемая_ЗВ_form Is Nothing Or Text = "" Then
            Top_lbl.Text = "        Карточка ЗВ панели"
        Else
            Top_lbl.Text = "        Карточка ЗВ панели    " & Редактируемая_ЗВ_form.Name
        End If
    End Sub

    Private Sub Me_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' DragEnter always accepts a copy. The drop goes to the edited form's shared handler and is
    ''' ignored when no form is being edited.
    ''' </summary>
    Public Sub Me_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop

        If Not Редактируемая_ЗВ_form Is Nothing Then
            CType(Редактируемая_ЗВ_form, ЗВ_form).Me_DragDrop_общий(e)

            Focuss.Focus()
        End If

    End Sub

    ''' <summary>
    ''' CShort throws on non-numeric volume or balance text, and the result must lie within the
    ''' range of the numeric controls.
    ''' </summary>
    Public Sub Открыть_Свва_юнита(Кннн As Control, Назв_кн As String, Надпись As String, Поле_прив As String, Поясн As String, ППкарт As String, ППзвук As String, Громк As String, Баланс As String, inn As String, out As String, Звустр As String)
        Надпись_тб.Text = Надпись
        RTB_привязки_тб.Text = Поле_прив
        КЛЮЧ_слово_тб.Text = Поясн
        ПП_карт_тб.Text = ППкарт
        ПП_звук_тб.Text = ППзвук
        Громк_00.Text = Громк
        Балнс_00.Text = Баланс
        inn_нисп.Text = inn
        out_нисп.Text = out
        Дв_громк.Value = CShort(Громк)
        Дв_балнс.Value = CShort(Баланс)

        Размр_карт_lbl.Text = ""
        Объём_карт_lbl.Text = ""
        Назвв_карт_lbl.Text = ""
        Расш_карт_lbl.Text = ""

        ' The device row is selected by its ID only when the edited form is not in listening mode.
        If CType(Редактируемая_ЗВ_form, ЗВ_form).Режим_прослушки = False Then Встать_на_строку_ЗВ_устрва_если_его_ID_нашли(Звустр)

        If File.Exists(ППкарт) = True Then
            ' The picture is copied into a new Bitmap, so the preview keeps its own image after
            ' the Using block disposes the one loaded from the file.
            Using img As Image = Image.FromFile(ППкарт)
                PB.BackgroundImage = New Bitmap(img)
                Dim infoReader As System.IO.FileInfo
                infoReader = New System.IO.FileInfo(ППкарт)
                ' The division gives a fractional result, and assigning it to a Long rounds it.
                ' For example, 1536 bytes gives 1.5, which becomes 2 кб.
                Dim Объём As Long = infoReader.Length / 1024

                Dim шир As Integer
                Dim выс As Integer

                Using BMPP As Image = img
                    шир = BMPP.Width
                    выс = BMPP.Height
                End Using
                Размр_карт_lbl.Text = шир.ToString & " х " & выс.ToString
                Объём_карт_lbl.Text = Объём & " кб"
                Назвв_карт_lbl.Text = Path.GetFileNameWithoutExtension(ППкарт)
                Расш_карт_lbl.Text = (Replace(Path.GetExtension(ППкарт), ".", ""))
            End Using

            ' Pictures larger than the box in either dimension are zoomed to fit, and smaller ones
            ' are centred.
            Try
                If PB.BackgroundImage.Width > PB.Width Or PB.BackgroundImage.Height > PB.Height Then
                    PB.BackgroundImageLayout = ImageLayout.Zoom
                Else
                    PB.BackgroundImageLayout = ImageLayout.Center
                End If
            Catch ex As Exception
                ' The error message is split onto new lines at quotes and sentence ends before it
                ' is shown as a hint.
                Dim Выкл_карт As String = Replace(ex.Message, " " & Chr(34), vbCr)
                Выкл_карт = Replace(Выкл_карт, Chr(34) & " ", vbCr)
                Выкл_карт = Replace(Выкл_карт, Chr(34) & ",", vbCr)
                Выкл_карт = Replace(Выкл_карт, ". ", "." & vbCr)
                If Настр.Красным_помечать_тчк.Checked = True Then
                    ФормА.В_Подсказки("Не удалось загрузить картинку" & vbCr & ППкарт & vbCr & "на панель" & vbCr & Надпись & vbCr & vbCr & Выкл_карт, "Lemon")
                    ПП_карт_тб.BackColor = Color.SandyBrown
                End If
            End Try
            ПП_карт_тб.BackColor = Цвет_ТБ_нейтр
        Else
            ' A missing picture is marked red only when the setting is checked, while a missing
            ' sound file below is always marked red.
            If Настр.Красным_помечать_тчк.Checked = True Then ПП_карт_тб.BackColor = Color.Tomato

        End If

        If System.IO.File.Exists(ППзвук) = True Then
            ПП_звук_тб.BackColor = Цвет_ТБ_нейтр
        Else
            ПП_звук_тб.BackColor = Color.Tomato
        End If
        ' The start and stop icons switch between the hollow and solid images to show the current
        ' start and stop modes.
        Select Case Способ_запуска_inn
            Case False
                inn_lbl.Image = My.Resources.inn_ПУСТ
            Case True
                inn_lbl.Image = My.Resources.inn_СПЛОШ
        End Select

        Select Case Способ_останов_out
            Case False
                out_lbl.Image = My.Resources.out_ПУСТ
            Case True
                out_lbl.Image = My.Resources.out_СПЛОШ
        End Select
    End Sub


End Class
