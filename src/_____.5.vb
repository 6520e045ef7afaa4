' Handles the main window's own behaviour: dragging it by its title labels while keeping it inside
' the screen's working area and next to an attached card-properties panel, resizing it through
' four one-pixel edge strips, and dragging the Tablo and Подск panels inside it. Load blanks
' labels, wires mouse-wheel handlers and builds the edge strips, and Resize refits the TXT panels,
' the Fonn overlay and those strips. Each drag starts on mouse-down, which stores a start point
' and sets a flag; the matching move handler reads the flag and mouse-up clears it. A version
' check downloads a version string, compares it as an integer with the running version, and can
' download, swap in and relaunch the executable. Option Compare Text makes = and <> string
' comparisons in this file ignore case.
Option Compare Text

Imports System.ComponentModel.TypeDescriptor
Imports NAudio.Wave
Imports System.Management
Imports Microsoft.VisualBasic.FileIO

Partial Public Class ФормА
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only while the left button is held on Top_lbl or Спектакль_lbl; Top_lbl_MouseMove moves
    ''' the window only while it is True.
    ''' </summary>
    Dim Moving As Boolean = False


    '''Зона_главн_формы
#Region "'''Зона_главн_формы"   ' код от Зона_главн_формы() до #End Region

    '''Зона_главн_формы_перем
#Region "'''Зона_главн_формы_перем"

    '''Перед_маркер_pic
#Region "'''Перед_маркер_pic"
    Dim Перед_маркер_pic As Image
#End Region

    '''КН_нач_миним_окна
#Region "    '''КН_нач_миним_размер_окна"
    Dim Нач_минимизированный_размер_окна_Height As Integer
    Dim Нач_минимизированный_размер_окна_Width As Integer
    Dim Нач_минимизированный_размер_окна_Location As Drawing.Point
#End Region

    '''Цвет_шапки_окна
#Region "'''Цвет_шапки_окна"
    ''' <summary>
    ''' Title-bar colour, built from ARGB components with full opacity.
    ''' </summary>
    Private Цвет_шапки_окна As Drawing.Color = Drawing.Color.FromArgb(72, 104, 96)
#End Region

    'Fonn
    Dim WithEvents Fonn As New Fon

#Region "Перетаскивание-мышкой-вправо-влево-ЗВ-РАЗВЁРТКИ"

    ''' <summary>
    ''' Nothing in this file reads this flag or the drag flags and values below; their starting
    ''' values are True, False and 50.
    ''' </summary>
    Public Ред_можно As Boolean = True
    Dim isDragging_гр As Boolean = False


#End Region

#Region "Громкость_ПЕРЕТАСКИВАНИЕМ"

    Dim _громкость As Integer = 50
    Dim isDragging_LR As Boolean = False

#End Region

#Region "Панорама_ПЕРЕТАСКИВАНИЕМ"

    Dim _панорама As Integer = 50

#End Region


#End Region


    '======КОНЕЦ_ОБЪВЛЕНИЯ_ПЕРЕМЕННЫХ
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "Смена_размеров_ФОРМЫ"

    'Прокладка_TXT_форм_плотно
    Private Sub Все_TXT_панели_в_пределах_высоты_их_зоны()
        ' Skipped while minimized, so the TXT panels keep their heights until the window is
        ' restored.
        If Me.WindowState <> FormWindowState.Minimized Then
            For Each Каждый_TXT_Panel As TXT_form In PANELL.Controls.OfType(Of TXT_form)
                ' When the option is checked, every TXT panel is stretched down to 2 px above
                ' PANELL's bottom, whatever its current height.
                If Настр.TXT_поля_по_размеру_окна_V.Checked Then
                    Каждый_TXT_Panel.Height = PANELL.Height - Каждый_TXT_Panel.Top - 2
                Else
                    ' Otherwise only a panel that runs past PANELL.Height - 4 is changed: it moves
                    ' to the top and fills the height. Example: PANELL.Height 500, Top 300, Height
                    ' 250 gives 550 > 496, so Top becomes 0 and Height 498.
                    If Каждый_TXT_Panel.Top + Каждый_TXT_Panel.Height > PANELL.Height - 4 Then
                        Каждый_TXT_Panel.Top = 0
                        Каждый_TXT_Panel.Height = PANELL.Height - Каждый_TXT_Panel.Top - 2
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Runs on every size change, including those made by the edge-strip handlers, so the overlay,
    ''' TXT panels, closer controls and frame strips follow each new size.
    ''' </summary>
    Private Sub ФормА_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Fonn is repositioned only while visible, so a hidden overlay is not moved.
        If Fonn IsNot Nothing Then
            If Fonn.Visible Then
                Положение_мути()
            End If
        End If

        'Прокладка_TXT_форм_плотно
        Все_TXT_панели_в_пределах_высоты_их_зоны()
        '=======================================
        Zakr_LL.Left = Ind_LL.Left
        ' Keeps each Zakr control horizontally lined up with its Ind control after the layout
        ' changes.
        Zakr_RR.Left = Ind_RR.Left
        Рамка()
    End Sub
#End Region

    '||| ========== ФОРМА_НЕ_ЭКРАНЕ_ПЕРЕТАСКИВАНИЕ ==============================
#Region "Перетаскивание формы мышью по экрану"

    ''' <summary>
    ''' Drag flags for the Tablo and Подск panels, each set on its own mouse-down and cleared on its
    ''' own mouse-up.
    ''' </summary>
    Private isDragging_Tablo As Boolean = False

    Private isDragging_Подск As Boolean = False

    ''' <summary>
    ''' Both title labels share these handlers, so the window can be dragged by either one. The
    ''' start point is in label coordinates.
    ''' </summary>
    Private Sub Top_lbl_MouseDown(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseDown, Спектакль_lbl.MouseDown
        If e.Button = MouseButtons.Left Then
            Moving = True
            drag_Start_point_ФормА = e.Location
        End If
    End Sub

    ''' <summary>
    ''' The label moves with the window, so e minus the start point is the cursor's movement since
    ''' the last move. Adding it to the window location keeps the grabbed spot under the cursor.
    ''' </summary>
    Private Sub Top_lbl_MouseMove(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseMove, Спектакль_lbl.MouseMove
        If Moving Then
            Dim loc As Point = Me.Location
            loc.X += e.X - drag_Start_point_ФормА.X
            loc.Y += e.Y - drag_Start_point_ФормА.Y

            ' Plain screen clamping is used when the card panel is hidden or stuck to neither
            ' side.
            If Not Свва_юнита.Visible Or (Not Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL And Not Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR) Then

                ''' ЕСЛИ-НЕ-ВИДИМО-ТО
                If Настр.Осн_окну_за_пределы_экрана_V.Checked Then
                    If loc.X <= 0 Then
                        loc.X = 0
                    End If
                    If loc.Y <= 0 Then
                        loc.Y = 0
                    End If
                    If loc.X + Me.Width > My.Computer.Screen.WorkingArea.Width Then
                        loc.X = My.Computer.Screen.WorkingArea.Width - Me.Width
                    End If
                    If loc.Y + Me.Height > My.Computer.Screen.WorkingArea.Height Then
                        loc.Y = My.Computer.Screen.WorkingArea.Height - Me.Height
                    End If
                End If

            End If
            ''' ЕСЛИ-ВИДИМО-ТО
            If Свва_юнита.Visible Then
                ' With the card panel stuck on the left, the panel is placed first, and the
                ' window's left edge is kept at least one panel width from the screen edge so the
                ' panel stays on screen.
                If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL Then
                    If Настр.Карт_панели_за_пределы_экрана_V.Checked Then
                        Свва_юнита.Карт_панели_LL()
                        If loc.X <= Свва_юнита.Width Then
                            loc.X = Свва_юнита.Width
                        End If
                        If loc.Y <= 0 Then
                            loc.Y = 0
                        End If
                        If loc.X + Me.Width >= My.Computer.Screen.WorkingArea.Width Then
                            loc.X = My.Computer.Screen.WorkingArea.Width - Me.Width
                        End If
                        If loc.Y + Me.Height >= My.Computer.Screen.WorkingArea.Height Then
                            loc.Y = My.Computer.Screen.WorkingArea.Height - Me.Height
                        End If
                    End If
                End If

                ' With the card panel stuck on the right, the window's right clamp also leaves
                ' room for the panel. Example: area 1920, panel 300, window 800 gives a maximum X
                ' of 820.
                If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR Then
                    If Настр.Карт_панели_за_пределы_экрана_V.Checked Then
                        Свва_юнита.Карт_панели_RR()
                        If loc.X <= 0 Then
                            loc.X = 0
                        End If
                        If loc.Y <= 0 Then
                            loc.Y = 0
                        End If
                        If loc.Y + Me.Height >= My.Computer.Screen.WorkingArea.Height Then
                            loc.Y = My.Computer.Screen.WorkingArea.Height - Me.Height
                        End If
                        If loc.X + Me.Width + Свва_юнита.Width >= My.Computer.Screen.WorkingArea.Width Then
                            loc.X = My.Computer.Screen.WorkingArea.Width - Свва_юнита.Width - Me.Width
                            ' If the window plus panel is wider than the working area, X goes
                            ' negative; the panel is then pinned to the right edge of the screen
                            ' instead.
                            If loc.X < 0 Then
                                Свва_юнита.Left = My.Computer.Screen.WorkingArea.Width - Свва_юнита.Width
                            End If
                        End If

                    End If
                End If
            End If
            ' The clamped location is applied in one assignment, so the window never shows at an
            ' unclamped position.
            Me.Location = loc
        End If
    End Sub

    ''' <summary>
    ''' Only a left-button release ends the drag, matching the button that started it.
    ''' </summary>
    Private Sub Top_lbl_MouseUp(sender As Object, e As MouseEventArgs) Handles Top_lbl.MouseUp, Спектакль_lbl.MouseUp
        If e.Button = MouseButtons.Left Then
            Moving = False

        End If
    End Sub

#End Region

#Region "Размер_рамки_формы"

    ''' <summary>
    ''' NIZ records the bottom edge before the drag, so the top-edge drag can keep the bottom fixed
    ''' while the height changes.
    ''' </summary>
    Private Sub age_TT_MouseDown(sender As Object, e As MouseEventArgs) Handles age_TT.MouseDown
        NIZ = Me.Top + Me.Height
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
            ' One flag serves all four edge strips; the shared MouseUp handler clears it.
            is_Dragging_ages = True
        End If

    End Sub
    ''' <summary>
    ''' Height changes with the vertical mouse movement, and Top is then recomputed from NIZ, so
    ''' only the top edge appears to move.
    ''' </summary>
    Private Sub age_TT_MouseMove(sender As Object, e As MouseEventArgs) Handles age_TT.MouseMove
        If is_Dragging_ages Then
            If e.Button = MouseButtons.Left Then
                Me.Height = Me.Height - e.Y - BarY
                Me.Top = NIZ - Me.Height
            End If

            ' After each resize step, an attached card panel is re-placed on its side. Only one
            ' side is handled, and left is checked first.
            If Свва_юнита.Visible Then
                If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL Then
                    Свва_юнита.Карт_панели_LL()
                ElseIf Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR Then
                    Свва_юнита.Карт_панели_RR()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The bottom edge needs no anchor, because changing Height already keeps Top fixed.
    ''' </summary>
    Private Sub age_BB_MouseDown(sender As Object, e As MouseEventArgs) Handles age_BB.MouseDown
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
            is_Dragging_ages = True
        End If
    End Sub
    ''' <summary>
    ''' Height grows by the cursor's vertical offset from the point grabbed in the bottom strip.
    ''' </summary>
    Private Sub age_BB_MouseMove(sender As Object, e As MouseEventArgs) Handles age_BB.MouseMove
        If is_Dragging_ages Then
            If e.Button = MouseButtons.Left Then
                Me.Height = Me.Height + e.Y - BarY
            End If

            If Свва_юнита.Visible Then
                If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL Then
                    Свва_юнита.Карт_панели_LL()
                ElseIf Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR Then
                    Свва_юнита.Карт_панели_RR()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' ПРАВО records the right edge before the drag, so the left-edge drag can keep that edge
    ''' fixed.
    ''' </summary>
    Private Sub age_LL_MouseDown(sender As Object, e As MouseEventArgs) Handles age_LL.MouseDown
        ПРАВО = Me.Left + Me.Width
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
            is_Dragging_ages = True
        End If
    End Sub
    ''' <summary>
    ''' Width changes with the horizontal mouse movement, and Left is recomputed from ПРАВО, so only
    ''' the left edge appears to move.
    ''' </summary>
    Private Sub age_LL_MouseMove(sender As Object, e As MouseEventArgs) Handles age_LL.MouseMove
        If is_Dragging_ages Then
            If e.Button = MouseButtons.Left Then
                Me.Width = Me.Width - e.X - BarX
                Me.Left = ПРАВО - Me.Width
            End If

            If Свва_юнита.Visible Then
                If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL Then
                    Свва_юнита.Карт_панели_LL()
                ElseIf Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR Then
                    Свва_юнита.Карт_панели_RR()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The right edge needs no anchor, because changing Width already keeps Left fixed.
    ''' </summary>
    Private Sub age_RR_MouseDown(sender As Object, e As MouseEventArgs) Handles age_RR.MouseDown
        If e.Button = MouseButtons.Left Then
            BarX = e.X
            BarY = e.Y
            is_Dragging_ages = True
        End If
    End Sub
    ''' <summary>
    ''' Width grows by the cursor's horizontal offset from the point grabbed in the right strip.
    ''' </summary>
    Private Sub age_RR_MouseMove(sender As Object, e As MouseEventArgs) Handles age_RR.MouseMove
        If is_Dragging_ages Then
            If e.Button = MouseButtons.Left Then
                Me.Width = Me.Width + e.X - BarX
            End If

            If Свва_юнита.Visible Then
                If Свва_юнита.Прилипать_Карт_панели_к_осн_окну_LL Then
                    Свва_юнита.Карт_панели_LL()
                ElseIf Свва_юнита.Прилипать_Карт_панели_к_осн_окну_RR Then
                    Свва_юнита.Карт_панели_RR()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A release on any of the four strips ends every edge drag.
    ''' </summary>
    Private Sub ages_LL_RR_TT_BB_MouseUp(sender As Object, e As MouseEventArgs) Handles age_TT.MouseUp, age_RR.MouseUp, age_BB.MouseUp, age_LL.MouseUp

        is_Dragging_ages = False

    End Sub

#End Region

#Region "Табло"

    ''' <summary>
    ''' Tablo is raised and repainted on any button press; only the left button starts a drag.
    ''' </summary>
    Private Sub Tablo_MouseDown(sender As Object, e As MouseEventArgs) Handles Tablo.MouseDown
        If e.Button = MouseButtons.Left Then
            isDragging_Tablo = True
            startPoint_Tablo = New Point(e.X, e.Y)

        End If
        Tablo.BringToFront()
        Tablo.Refresh()
    End Sub

    ''' <summary>
    ''' Same delta method as the window drag, but it moves the panel inside the form.
    ''' </summary>
    Private Sub Tablo_MouseMove(sender As Object, e As MouseEventArgs) Handles Tablo.MouseMove
        If isDragging_Tablo Then
            Dim newPoint As Point = Tablo.Location
            newPoint.X += e.X - startPoint_Tablo.X
            newPoint.Y += e.Y - startPoint_Tablo.Y
            Tablo.Location = newPoint
        End If
    End Sub
    ''' <summary>
    ''' The drag ends only when the left button is released.
    ''' </summary>
    Private Sub Tablo_MouseUp(sender As Object, e As MouseEventArgs) Handles Tablo.MouseUp
        If e.Button = MouseButtons.Left Then
            isDragging_Tablo = False

        End If
    End Sub

    '-------

    Private Sub Подск_MouseDown(sender As Object, e As MouseEventArgs) Handles Подск.MouseDown
        ' Подск is raised on every press, but only the left button starts dragging it.
        If e.Button = MouseButtons.Left Then
            isDragging_Подск = True
            startPoint_Подск = New Point(e.X, e.Y)

        End If
        Подск.BringToFront()
    End Sub

    ''' <summary>
    ''' Moves Подск by the cursor's offset from the grabbed point, relative to its parent.
    ''' </summary>
    Private Sub Подск_MouseMove(sender As Object, e As MouseEventArgs) Handles Подск.MouseMove
        If isDragging_Подск Then
            Dim newPoint As Point = Подск.Location
            newPoint.X += e.X - startPoint_Подск.X
            newPoint.Y += e.Y - startPoint_Подск.Y
            Подск.Location = newPoint
        End If
    End Sub
    ''' <summary>
    ''' The drag flag is cleared only by the left button.
    ''' </summary>
    Private Sub Подск_MouseUp(sender As Object, e As MouseEventArgs) Handles Подск.MouseUp
        If e.Button = MouseButtons.Left Then
            isDragging_Подск = False

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Lays the four edge strips along the form border as 1-pixel lines, so the resize handlers
    ''' have a grab area on each edge. Called from Load and from every Resize.
    ''' </summary>
    Private Sub Рамка()

        'LLL
        age_LL.Left = 0
        ' The left strip spans the full form height at X 0.
        age_LL.Top = 0
        age_LL.Height = Me.Height
        age_LL.Width = 1
        'RRR
        age_RR.Left = Me.Width - age_RR.Width
        ' The right strip's Left is computed from its current width before that width is set to 1.
        age_RR.Top = 0
        age_RR.Height = Me.Height
        age_RR.Width = 1
        'TTT
        age_TT.Left = 0
        ' The top strip spans the full form width at Y 0.
        age_TT.Top = 0
        age_TT.Width = Me.Width
        age_TT.Height = 1
        age_BB.Left = 0
        ' The bottom strip's Top is computed from its current height before that height is set to
        ' 1.
        age_BB.Top = Me.Height - age_BB.Height
        age_BB.Width = Me.Width
        age_BB.Height = 1

        ' Bringing the strips to the front keeps other controls from covering them and taking
        ' their mouse events.
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()

    End Sub

    ''' <summary>
    ''' Setup order matters: the loading flag is raised first and lowered only after all settings
    ''' and the frame have been applied.
    ''' </summary>
    Private Sub ФормА_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The three Tablo panels are hidden before anything else is shown.
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()

        НИС_pnl.Visible = False

        Идёт_загрузка_программы = True

        Настр.Show()
        Настр.Обновить_настр_окна_настр()
        Настр.Visible = False

        ' The status and header labels start blank until later code fills them.
        Focuss.Text = ""
        Top_Tablo_RR.Text = ""
        Top_Tablo_MM.Text = ""
        Панелей_lbl.Text = ""
        Спектакль_lbl.Text = ""
        ' Clears the index box along with the labels.
        Index_тб.Text = ""

        Свва_юнита.Размер_карт_БО_lbl.Text = ""

        Свва_юнита.PB_предв_просм.Top = Свва_юнита.PB.Top
        Свва_юнита.PB_предв_просм.Height = Свва_юнита.PB.Height

        Все_БП_ЗВ_панели_наверх_кн.Text = ""

        В_Top_RR_Tablo("", "Нейтр")

        ' Fixes the centre label's vertical position in Tablo.
        Tablo_CENTR_lbl.Top = 28

        ' The caption is the product name with underscores turned into spaces, e.g. "My_App"
        ' becomes "My App".
        Me.Text = Replace(Application.ProductName, "_", " ")


        ' CPU and RAM bars start with zero width, shown as empty.
        CPU_pb.Width = 0
        RAM_pb.Width = 0

        ГГ_pnl.BringToFront()

        ИЧ_is_lbl.SendToBack()
        ИЧ_рв_lbl.SendToBack()

        ИЧ_is_lbl.Visible = False
        ИЧ_рв_lbl.Visible = False

        Сузить_до_полн_кн.SendToBack()
        График_влево_кн.SendToBack()
        График_вправо_кн.SendToBack()

        Кнопки_форматир_текста_pnl.Location = CPU_RAM_pnl.Location
        ' The text-formatting buttons take the CPU/RAM panel's place, and exactly one of the two
        ' panels is visible.
        CPU_RAM_pnl.Visible = False
        Кнопки_форматир_текста_pnl.Visible = Not CPU_RAM_pnl.Visible

        Выбор_карт.Размр_нов_карт_lbl.Text = ""
        Выбор_карт.Объём_нов_карт_lbl.Text = ""
        Выбор_карт.Назвв_нов_карт_lbl.Text = ""
        Выбор_карт.Размр_сущ_карт_lbl.Text = ""
        Выбор_карт.Объём_сущ_карт_lbl.Text = ""
        Выбор_карт.Назвв_сущ_карт_lbl.Text = ""
        Выбор_карт.Расш_сущ_карт_lbl.Text = ""
        Выбор_карт.Расш_нов_карт_lbl.Text = ""

        Выбор_звук.Размер_нов_ЗВ_файла_lbl.Text = ""
        Выбор_звук.Назвв_нов_ЗВ_файла_lbl.Text = ""
        Выбор_звук.Размер_сущ_ЗВ_файла_lbl.Text = ""
        Выбор_звук.Назвв_сущ_ЗВ_файла_lbl.Text = ""
        Выбор_звук.Расш_сущ_ЗВ_файла_lbl.Text = ""
        Выбор_звук.Расш_нов_ЗВ_файла_lbl.Text = ""
        Выбор_звук.Свва_нов_ЗВ_файла_lbl.Text = ""
        Выбор_звук.Свва_сущ_ЗВ_файла_lbl.Text = ""


        ' The closer controls are sized to the waveform box's height and raised above it.
        Zakr_LL.Height = ЗВ_волна_PB.Height
        Zakr_RR.Height = ЗВ_волна_PB.Height
        Zakr_LL.BringToFront()
        Zakr_RR.BringToFront()

        Добавить_TXT_form_кн.Visible = True
        Добавить_TXT_form_кн.Enabled = True
        Добавить_TXT_form_кн.BringToFront()

        ' Double buffering cuts flicker while the form repaints during drags and resizes.
        Me.DoubleBuffered = True

        '=======

        'ЗВ волна
        AddHandler ЗВ_волна_PB.MouseClick, AddressOf ЗВ_волна_PB_MouseClick
        ' Wheel and click handlers for the waveform box are attached here in code, not through
        ' Handles.
        AddHandler ЗВ_волна_PB.MouseWheel, AddressOf ЗВ_волна_PB_MouseWheel




        'ЗВ панель
        AddHandler PANELL.MouseWheel, AddressOf PANELL_MouseWheel

        ' Only ЗВ_form controls already inside PANELL at load time get the wheel handler here.
        For Each ЗВП As ЗВ_form In PANELL.Controls.OfType(Of ЗВ_form)
            If TypeOf ЗВП Is ЗВ_form Then
                AddHandler ЗВП.MouseWheel, AddressOf PANELL_MouseWheel
            End If
        Next

#Region "Громкость_ПЕРЕТАСКИВАНИЕМ"

        ' Wheel handlers for the volume and pan controls and for ГГ_pnl.
        AddHandler Lunka_дв_ГР_pnl.MouseWheel, AddressOf Lunka_дв_ГР_pnl_MouseWheel
        AddHandler Lunka_дв_LR_pnl.MouseWheel, AddressOf Lunka_дв_LR_pnl_MouseWheel
        AddHandler ГГ_pnl.MouseWheel, AddressOf ГГ_pnl_MouseWheel

#End Region

        Ред_TXT_можно = True
        Ред_TXT_можно_нельзя()

        Обновить_настр_осн_окна()

        Рамка()
        Нормализовывать = True
        Идёт_загрузка_программы = False

        ' Ends Load with keyboard focus on the Focuss control.
        Focuss.Focus()

    End Sub

#Region "Получение_обновлений"

    Private Sub TOP_icon_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TOP_icon.MouseDoubleClick

    End Sub

    ''' <summary>
    ''' Downloads the new executable to a temp file, deletes any earlier backup (ignoring errors),
    ''' renames the running executable to a backup, copies the download over the original path,
    ''' deletes the temp file and starts the new copy.
    ''' </summary>
    Private Sub DownloadAndReplaceFile(url As String, targetPath As String)
        Using wc As New Net.WebClient
            ' Создаем временный файл для загрузки
            Dim tempFilePath As String = IO.Path.GetTempFileName()

            ' Скачиваем файл
            wc.DownloadFile(url, tempFilePath)

            ' A failed delete of the old backup is ignored, so the update goes on.
            Try
                ' Удаляем прежний файл, если он существует
                IO.File.Delete(targetPath & ".прежняя_версия")
            Catch ex As Exception
                ' Обработка исключения при удалении файла
            End Try
            ' Закрываем программу
            Application.Exit()

            ' Заменяем текущий файл на новый
            IO.File.Move(targetPath, targetPath & ".прежняя_версия") 'Переименовываем текущий файл программы, чтобы он был сохранён
            ' как прежняя версия
            IO.File.Copy(tempFilePath, targetPath, True)
            ' The temp file is removed only after the copy has succeeded.
            IO.File.Delete(tempFilePath)

            ' Перезапускаем программу
            Process.Start(targetPath)

        End Using
    End Sub


    ''' <summary>
    ''' Checks for a newer version. Failure and "already latest" messages are shown only when the
    ''' check was started by the button flag in Настр; the not-a-number message is always shown.
    ''' </summary>
    Public Sub Пров_свеж_верс_2()

        ' Any open Tablo panels are hidden before the result is shown.
        HideTABLOs()
        HideTABLOs_Tablo()
        HideTABLOs_Подск()
        ' URL на файл last_vers.txt на сервере
        Dim serverUrl As String = "https://elvidex.example/IIIelest/last_vers.txt"

        'Получаем_макс_последнюю_версию
        Dim Последняя_версия_из_Интернета As String = ""
        'Получаем последнюю версию программы из файла с версией
        Последняя_версия_из_Интернета = Получить_посл_версию_прогр(serverUrl)

        ' The fetch function reports failure by returning a message with one of these phrases,
        ' which is how failure is told apart from a version string.
        If Последняя_версия_из_Интернета.Contains("Неудача") Or Последняя_версия_из_Интернета.Contains("не удалось") Then
            ' A failure message is shown only for a button-started check.
            If Настр.Пров_свежей_версии_прогр_по_кнопке Then
                В_Tablo(Последняя_версия_из_Интернета, "")
                Настр.SendToBack()
                ' The main form and Tablo are raised above Настр so the message can be seen.
                Me.BringToFront()
                Tablo.BringToFront()
            End If
            ' Leaves before the version comparison; the button flag is not reset on this path.
            Exit Sub
        End If

        Dim Теку_версия As Integer = Replace(Application.ProductVersion, ".", "")

        ' The trimmed text is kept for display in the dialog, while the dot-less copy is used for
        ' the numeric check.
        Dim LastVersion As String = Последняя_версия_из_Интернета
        Dim LastVersion_Trim As String = Trim(LastVersion)
        LastVersion = Replace(LastVersion, ".", "")

        ' Проверяем, что строка содержит только числовые символы
        If IsNumeric(LastVersion) Then
            ' Приводим строку к типу Integer
            Dim Номер_последней_версии As Integer = CInt(LastVersion)

            If Номер_последней_версии > Теку_версия Then
                ' The executable is downloaded from a fixed address on the server and written over
                ' the running program's own path.
                Dim url As String = "https://elvidex.example/IIIelest/Jalbevia.exe" 'адреc полной программы на сервере
                ' Application.ExecutablePath is the running program's file, which becomes the
                ' update's target.
                Dim targetPath As String = Application.ExecutablePath
                If MessageBox.Show("Доступно обновление программы  " & Application.ProductName & "  с версии" & vbCr & Application.ProductVersion & "    до версии" & vbCr & LastVersion_Trim &
                vbCr & vbCr & "После обновления программа будет перезапущена." & vbCr & "Прежняя версия сохранится в файле с пометкой  " & Chr(34) & "прежняя_версия" & Chr(34) & "." &
                vbCr & vbCr & "Обновить программу до версии  " & LastVersion_Trim & "?",
                    "Доступно обновление программы " & Application.ProductName, MessageBoxButtons.YesNo) = vbYes Then
                    ' Скачиваем и заменяем файл

                    DownloadAndReplaceFile(url, targetPath)

                End If

            Else
                ' An equal or lower remote number is reported only for a button-started check.
                If Настр.Пров_свежей_версии_прогр_по_кнопке Then
                    В_Tablo("У Вас последняя версия программы = " & Application.ProductVersion, "Нейтр")
                    Настр.SendToBack()
                    ' The main form and Tablo are raised above Настр so the result can be seen.
                    Me.BringToFront()
                    Tablo.BringToFront()
                End If
            End If
        Else
            В_Tablo("Номер последней версии программы получен, но он не является числом:" & vbCr & LastVersion & vbCr & "Проверка версии в этом случае бесполезна." & vbCr & "Программа до новой версии обновлена быть не может.", "Нейтр")
            Настр.SendToBack()
            ' The not-a-number message is shown and raised even for checks not started by the
            ' button.
            Me.BringToFront()
            Tablo.BringToFront()
        End If
        Настр.Пров_свежей_версии_прогр_по_кнопке = False
        ' Focus goes back to the form's focus control after the check.
        Focuss.Focus()

    End Sub


    ''' <summary>
    ''' Returns the version text, or a Russian message containing "не удалось" when the fetch fails.
    ''' </summary>
    Function Получить_посл_версию_прогр(url As String) As String

        ' URL на файл last_vers.txt на сервере
        Dim serverUrl As String = url

        ' Получаем последнюю версию программы из файла с версией
        Dim СтрочкФайл_Последней_Версии As String = ""
        ' Holds the raw download before line breaks are removed.
        Dim latestVersion As String = ""
        latestVersion = String.Empty '''на случай попытки повтора попытки получения последней версии в случае неудачи 1-й
        ' Attempt counter: a retry happens only after an empty download or a non-web exception. A
        ' WebException returns at once.
        Dim i1 As Integer = 1
repeat:
        ' i1 starts at 1 and is checked after each retry-worthy attempt, so there are at most four
        ' attempts; after the fourth, i1 is 5 and the loop ends.
        Try
            ' The WebClient is disposed at the end of each attempt, so every retry creates a new
            ' one.
            Using wc As New Net.WebClient

                ' Теперь получаем содержимое файла с версией
                latestVersion = wc.DownloadString(serverUrl)

                ' Only a non-empty download returns at once.
                Dim Переработан_latestVersion_1 As String = latestVersion
                If Переработан_latestVersion_1 <> "" Then

                    Переработан_latestVersion_1 = Replace(Переработан_latestVersion_1, vbCrLf, "")

                    ' CR-LF pairs are removed, so a file ending in a newline still returns only
                    ' the version text.
                    Return Переработан_latestVersion_1
                End If

            End Using
        Catch ex1 As Net.WebException

            ' Breaks the exception message into lines at quotes, full stops and colons, so it
            ' reads well in Tablo.
            Dim Переработан_latestVersion_2 As String = Replace(Replace(Replace(Replace(Replace(ex1.Message, " " & Chr(34), vbCr), Chr(34) & " ", vbCr), Chr(34) & ",", vbCr), ". ", "." & vbCr), ": ", ":" & vbCr)

            ' A secure-channel failure is found by matching the localized WebException message
            ' text.
            If Переработан_latestVersion_2.Contains("Не удалось создать защищенный канал SSL/TLS") Then
                СтрочкФайл_Последней_Версии = "Информацию о последней версии программы получить не удалось." & vbCr & "Узнать о наличии новой версии можно на сайте программы (в самом начале странички)." & vbCr & Переработан_latestVersion_2
                Return СтрочкФайл_Последней_Версии
            ElseIf Переработан_latestVersion_2.Contains("Не удалось установить доверительные отношения для защищенного канала SSL/TLS") Then
                СтрочкФайл_Последней_Версии = "Информацию о последней версии программы получить не удалось." & vbCr & "Узнать о наличии новой версии можно на сайте программы (в самом начале странички)." & vbCr & Переработан_latestVersion_2
                Return СтрочкФайл_Последней_Версии
            Else
                ' Without a response, for example when the connection fails, the generic message
                ' is returned.
                If ex1.Response IsNot Nothing Then
                    ' HTTP 404 and 403 get their own explanations. Any other status falls through
                    ' to the generic message.
                    If CType(ex1.Response, Net.HttpWebResponse).StatusCode = Net.HttpStatusCode.NotFound Then
                        СтрочкФайл_Последней_Версии = "Информацию о последней версии программы получить не удалось." & vbCr & "Информации о последней версии программы на сервере нет." & vbCr & "Узнать о наличии новой версии можно на сайте программы (в самом начале странички)." & vbCr & Переработан_latestVersion_2
                        Return СтрочкФайл_Последней_Версии
                    ElseIf CType(ex1.Response, Net.HttpWebResponse).StatusCode = Net.HttpStatusCode.Forbidden Then
                        СтрочкФайл_Последней_Версии = "Информацию о последней версии программы получить не удалось." & vbCr & "Возможно, иформации о последней версии программы на сервере нет." & vbCr & "Узнать о наличии новой версии можно на сайте программы (в самом начале странички)." & vbCr & Переработан_latestVersion_2
                        Return СтрочкФайл_Последней_Версии
                    Else
                        СтрочкФайл_Последней_Версии = "Информацию о последней версии программы получить не удалось." & vbCr & Переработан_latestVersion_2 & vbCr & "Узнать о наличии новой версии можно на сайте программы (в самом начале странички)." & vbCr & Переработан_latestVersion_2
                        Return СтрочкФайл_Последней_Версии
                    End If
                Else
                    СтрочкФайл_Последней_Версии = "Информацию о последней версии программы получить не удалось." & vbCr & Переработан_latestVersion_2 & vbCr & "Узнать о наличии новой версии можно на сайте программы (в самом начале странички)." & vbCr & Переработан_latestVersion_2
                    Return СтрочкФайл_Последней_Версии
                End If
            End If
        Catch ex2 As Exception
            ' After a non-web exception the generic message is stored, and the loop may try again.
            Replace(Replace(Replace(Replace(Replace(ex2.Message, " " & Chr(34), vbCr), Chr(34) & " ", vbCr), Chr(34) & ",", vbCr), ". ", "." & vbCr), ": ", ":" & vbCr)
            СтрочкФайл_Последней_Версии = "Информацию о последней версии программы получить не удалось." & vbCr & "Узнать о наличии новой версии можно на сайте программы (в самом начале странички)."
        End Try
        ' The counter is reached only when no Return was taken in this attempt.
        i1 = i1 + 1

        ' If all four attempts downloaded empty text, the function returns an empty string. The
        ' caller then finds no failure phrase, IsNumeric fails, and it shows the not-a-number
        ' message.
        If i1 <= 4 Then
            GoTo repeat
        End If

        ' Result of the last retry-worthy attempt.
        Return СтрочкФайл_Последней_Версии

    End Function

#End Region

#Region "ФОНН"
    Private Sub Добавить_Fonn()
    End Sub

    ''' <summary>
    ''' Places the Fonn overlay over PANELL in screen coordinates, 1 px inside on every side.
    ''' Example: PANELL 600 x 400 gives a 598 x 398 overlay.
    ''' </summary>
    Public Sub Положение_мути()
        ' The overlay's top and left come from the form's screen position plus PANELL's offset.
        Fonn.Top = Me.Top + PANELL.Top + 1
        Fonn.Left = Me.Left + PANELL.Left + 1
        Fonn.Width = PANELL.Width - 2
        Fonn.Height = PANELL.Height - 2
    End Sub


#End Region

#Region "Выделение мышкой форм ПАНЕЛИ С  ПЕРЕТАСКИВАНИЕМ их потом "

    'Перетаскивание набора выделенных форм 
    Dim isDragging As Boolean = False
    'Перетаскивание_([A]) - объявляется здесь и больше нигде
    Public dragStartPositions As New Dictionary(Of Form, Point)


#End Region


    '||||||| ----- ФАЙЛЫ_ПАПКИ -----
#Region "Файлы, папки,"

    Public Врем_папка As String = ""

#End Region

End Class
