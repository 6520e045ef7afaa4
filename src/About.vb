' Implements the About window, which the user can drag with the left mouse button and which has a
' one-pixel edge on all four sides. On Shown it fills in the product name, a status text and the
' version. Which status text appears depends on Форвайтон.РЕ, and one of the two branches also
' stops timers on ФормА and Настр. Clicking the status label passes its text to Registr_Frm.
' Option Compare Text makes every "=" string comparison below case-insensitive; StartsWith is a
' .NET method and is not affected.
Option Compare Text

Public NotInheritable Class About

    '=============================== О_Программе ==================================

    Private Moving As Boolean = False '//--Указывает, перемещается ли сейчас форма. По умолчанию -- False. Используем для перемещения формы
    ''' <summary>
    ''' The press point is relative to the control that was clicked, and MouseMove arrives from that
    ''' same control, so both offsets use the same origin.
    ''' </summary>
    Private MouseDownX As Integer 'Координата Х точки клика мыши на форме
    Private MouseDownY As Integer 'Координата Y точки клика мыши на форме

    Private Sub Опрогр_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyClass.MouseDown, AboutPicture_PB.MouseDown, НазваниеПрограммы_lbl.MouseDown, Верхняя_заставка_PB.MouseDown, Описание_lbl.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Moving = True
            MouseDownX = e.X
            MouseDownY = e.Y
        End If

    End Sub

    Private Sub Опрогр_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyClass.MouseUp, AboutPicture_PB.MouseUp, НазваниеПрограммы_lbl.MouseUp, Верхняя_заставка_PB.MouseUp, Описание_lbl.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Moving = False
        End If

    End Sub

    ''' <summary>
    ''' The form moves by the cursor's offset from the press point. Pressing at (10,5) and moving to
    ''' (14,3) shifts the form by +4 on X and -2 on Y.
    ''' </summary>
    Private Sub Опрогр_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyClass.MouseMove, AboutPicture_PB.MouseMove, НазваниеПрограммы_lbl.MouseMove, Верхняя_заставка_PB.MouseMove, Описание_lbl.MouseMove

        If Moving Then

            Dim newLocation As Point = Me.Location
            newLocation.X += (e.X - MouseDownX)
            newLocation.Y += (e.Y - MouseDownY)
            Me.Location = newLocation
        End If
    End Sub

#Region "Поправляем рамку при открытии и изменении размеров формы"

    Private Sub Опрогр_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyClass.Resize
        Опрогр_Resize()
    End Sub

    Private Sub Опрогр_Resize()
        Рамка()
    End Sub

    ''' <summary>
    ''' Places four one-pixel controls along the left, right, top and bottom edges of the form. The
    ''' right and bottom positions use the Width and Height that control has before it is set to 1.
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

        ' Each BringToFront puts a control above the one raised before it, so the edges stay over
        ' the other controls and the left edge ends up topmost.
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()

    End Sub
#End Region

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim загол As String 'Заголовок окна
        загол = My.Application.Info.Title
        ' If the project has no title, the assembly name is used instead, cut at its last dot (for
        ' example "My.Tool" gives "My").
        If загол = "" Then 'В свойствах проекта нет заголовка.
            загол = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("О программе {0}", загол)

    End Sub

    ''' <summary>
    ''' Fills the labels only once the form is showing, then moves focus to the version label.
    ''' </summary>
    Private Sub AboutProg_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Заполняем_на_кого()
        Focus_Out()
    End Sub

    Public Sub Заполняем_на_кого()
        НазваниеПрограммы_lbl.Text = Replace(Application.ProductName, "_", " ")
        ' The status text is assembled by removing every "•" from the literal. In this branch the
        ' owner name from Форвайтон.на_кого is appended, the text turns gray, and the listed
        ' timers on ФормА and Настр are stopped.
        If Форвайтон.РЕ = "++++" Then
            Рли_Л.Text = Replace("•П•р•о•г•р•а•м•м•а• •з•а•р•е•г•и•с•т•р•и•р•о•в•а•н•а• •н•а• •э•т•о•т• •к•о•м•п•ь•ю•т•е•р•.•" & vbCr & "•В•л•а•д•е•л•е•ц• •л•и•ц•е•н•з•и•и•:• ", "•", "") & Форвайтон.на_кого 'Заполняем Рли_Л владельцем лицензии
            Рли_Л.ForeColor = Color.Gainsboro

            Vers_lbl.Text = Replace("•B•e•p•с•и•я•  " & Me.ProductVersion, "•", "")

            ФормА.ТСТ_нач.Stop() 'Выключаем таймер
            ФормА.ТСТ_случ.Stop() 'Выключаем таймер
            ФормА.ТСТ.Stop() 'Выключаем таймер
            ФормА.ТСТХ.Stop() 'Выключаем таймер

            ФормА.ТCТ_is_10.Stop() 'Таймер ТCТ_is_10
            ФормА.ТCТ_ic_10.Stop() 'Таймер ТCТ_ic_10
            ФормА.PP_10.Stop() 'Таймер PP_10
            ФормА.ТCТ_ic_wn.Stop() 'Таймер ТCТ_ic_wn

            ФормА.ИЧ_ее_wm.Stop() 'Таймер ИЧ_ее_wm
            ФормА.ИЧ_рв.Stop() 'Таймер ИЧ_рв

            Настр.SD.Stop() 'Таймер SD
            Настр.ТCТ_ic_сс.Stop() 'Таймер ТCТ_ic_сс
            Настр.СT_н_т.Stop() 'Таймер СT_н_т

        Else
            Рли_Л.Text = Replace("•П•р•о•г•р•а•м•м•а• •H•Е• •з•а•р•е•г•и•с•т•р•и•р•о•в•а•н•а•.•" & vbCrLf & "•Д•л•я• •о•т•п•р•а•в•к•и• •з•а•я•в•к•и• •н•а• •р•е•г•и•с•т•р•а•ц•и•ю•" & vbCrLf & "•н•а•ж•м•и•т•е• •э•т•у• •н•а•д•п•и•с•ь•.•" & vbCrLf & "•П•р•о•г•р•а•м•м•а• •д•о•л•ж•н•а• •б•ы•т•ь• •о•п•л•а•ч•е•н•а•.•", "•", "")
            Рли_Л.ForeColor = Color.FromArgb(255, 192, 130)

            ' The other branch uses an orange colour and adds a suffix to the version text.
            Vers_lbl.Text = Replace("•B•e•p•с•и•я•  " & Me.ProductVersion & "  •D••Е••M••О•", "•", "")
        End If


    End Sub

    Private Sub Рли_Л_Click(sender As Object, e As EventArgs) Handles Рли_Л.Click

        Focus_Out()
        Рли_Л_клк()

    End Sub

    ''' <summary>
    ''' Public so other code can call it. It shows Registr_Frm, restores it if minimized, raises it
    ''' and copies the current status text into its Статус_Л.
    ''' </summary>
    Public Sub Рли_Л_клк()

        Registr_Frm.Show()
        Registr_Frm.WindowState = FormWindowState.Normal
        Registr_Frm.BringToFront()
        Registr_Frm.Статус_Л.Text = Рли_Л.Text

    End Sub


    Private Sub Рли_Л_MouseEnter(sender As Object, e As EventArgs) Handles Рли_Л.MouseEnter

        Рли_Л.ForeColor = Color.FromArgb(255, 192, 130)

    End Sub

    Private Sub Рли_Л_MouseLeave(sender As Object, e As EventArgs) Handles Рли_Л.MouseLeave

        ' Keeps the orange colour used by the second branch of Заполняем_на_кого when the text
        ' equals the given prompt or starts with the given prefix. In every other case it goes
        ' back to the first branch's gray.
        If Рли_Л.Text = "Peгистрaция пpoгрaммы" Or Рли_Л.Text.StartsWith("Программа HЕ") Then
            Рли_Л.ForeColor = Color.FromArgb(255, 192, 130)
        Else
            Рли_Л.ForeColor = Color.Gainsboro
        End If
    End Sub

    Private Sub SiteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SiteLink.LinkClicked

        Try
            ' The link is marked visited before the start attempt, so it is marked even if opening
            ' fails.
            SiteLink.LinkVisited = True
            System.Diagnostics.Process.Start("http://www.vendor.example/IIIelest.htm")
        Catch ex As Exception
            ' Puts quoted parts and sentences on separate lines. For example, File "a b" not
            ' found. Retry becomes File / a b / not found. / Retry.
            Dim m As String = Replace(Replace(Replace(Replace(ex.Message, " """, vbCr), """ ", vbCr), """,", vbCr), ". ", "." & vbCr)
            MessageBox.Show("Невозможно открыть указанную ссылку." & vbCr & m, Me.ProductName)
        End Try

        Focus_Out()
    End Sub
    Private Sub SiteLink_MouseEnter(sender As Object, e As EventArgs) Handles SiteLink.MouseEnter
        SiteLink.LinkColor = Color.FromArgb(255, 192, 130)
    End Sub
    Private Sub SiteLink_MouseLeave(sender As Object, e As EventArgs) Handles SiteLink.MouseLeave
        SiteLink.LinkColor = Color.DodgerBlue
    End Sub

    Private Sub Email_Lbl_MouseEnter(sender As Object, e As EventArgs) Handles Email_Lbl.MouseEnter
        Me.Email_Lbl.ForeColor = Color.FromArgb(255, 192, 130)
    End Sub

    Private Sub Email_Lbl_MouseLeave(sender As Object, e As EventArgs) Handles Email_Lbl.MouseLeave
        Me.Email_Lbl.ForeColor = Color.DodgerBlue
    End Sub

    Private Sub Phone_Lbl_MouseEnter(sender As Object, e As EventArgs) Handles Phone_lbl.MouseEnter
    End Sub

    Private Sub Phone_Lbl_MouseLeave(sender As Object, e As EventArgs) Handles Phone_lbl.MouseLeave
    End Sub

    Private Sub Email_Lbl_клк(sender As Object, e As EventArgs) Handles Email_Lbl.Click
        ' The label text is trimmed of spaces before it is copied and shown.
        My.Computer.Clipboard.SetText(Trim(Email_Lbl.Text))
        MessageBox.Show("Адрес электронной почты производителя программы" & vbCr & Trim(Email_Lbl.Text) & vbCr & "cкопирован в буфер обмена.", Me.ProductName)
        Focus_Out()
    End Sub

    Private Sub Phone_Lbl_клк(sender As Object, e As EventArgs) Handles Phone_lbl.Click
    End Sub

    Private Sub Описание_lbl_клк(sender As Object, e As EventArgs) Handles Описание_lbl.Click

        Focus_Out()
    End Sub
    Private Sub Закрыть_кн_Click(sender As Object, e As EventArgs) Handles Закрыть_кн.Click
        Me.Close()
        ' Close is followed by an explicit Dispose of the form.
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Moves keyboard focus to Vers_lbl, away from the control that was just clicked.
    ''' </summary>
    Private Sub Focus_Out()
        Vers_lbl.Focus()
    End Sub


    Private Sub About_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub

End Class
