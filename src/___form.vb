' A draggable sound panel that lives inside the main form's PANELL or inside a text panel's
' PANELL, and that can be bound to a key phrase in a scene. PB_MouseMove moves it on a grid while
' the left button is held, snaps it to neighbouring panels and clamps it to the parent. While it
' hovers a text panel's title labels with text editing on, it records that panel in Форма_привв
' and sets ЗВ_форма_на_оранж_поле. PB_MouseUp reads that flag and calls
' Привязать_перепривязать_ЗВ_панель_к_сцене. That routine checks the selected phrase, asks the
' choice dialog, reparents the panel and rewrites Me.Tag as a "•"-separated record. Рамка and the
' red-frame method paint the four one-pixel edge strips that serve as a border.
Option Compare Text

Imports System.Drawing.Imaging
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Partial Public Class ЗВ_form
    Inherits System.Windows.Forms.Form

    Friend WithEvents КН As Button
    Friend WithEvents PB As PictureBox
    ''' <summary>
    ''' age_LL, age_RR, age_TT and age_BB are one-pixel strips that Рамка lays along the edges;
    ''' recolouring them draws a visible border around the panel.
    ''' </summary>
    Friend WithEvents age_BB As PictureBox
    Friend WithEvents age_RR As PictureBox
    Friend WithEvents age_LL As PictureBox
    Friend WithEvents age_TT As PictureBox
    Friend WithEvents Focuss As Label
    Friend WithEvents Длитть_lbl As Label
    Friend WithEvents Позиция_lbl As Label
    Friend WithEvents Осталось_lbl As Label
    Friend WithEvents Очередь_lbl As Label

    ''' <summary>
    ''' Pointer position inside PB where the drag began, in PB coordinates; PB_MouseMove uses it
    ''' both for the 4-pixel start threshold and as the offset added to Location.
    ''' </summary>
    Private dragStartPoint_ЗВ As Point

    ''' <summary>
    ''' Text panel under the pointer during a drag, set in PB_MouseMove and used by PB_MouseUp and
    ''' the binding routine; it is Nothing when no title label is hovered.
    ''' </summary>
    Public Форма_привв As TXT_form
    ''' <summary>
    ''' True only while the drop point lies on a text panel's title labels with text editing
    ''' allowed; PB_MouseUp binds only when this is set.
    ''' </summary>
    Public ЗВ_форма_на_оранж_поле As Boolean

    ''' <summary>
    ''' Message and mask bit used with SendMessage in GetImagesFromRichTextBox.
    ''' </summary>
    Private Const EM_GETCHARFORMAT As Integer = &H440
    Private Const CF_EMBOSS As Integer = &H8002

    ''' <summary>
    ''' These string fields mirror the "•"-separated Tag record in this order: Надпись, Поле_прив,
    ''' Привяз, ППкарт, ППзвук, Громк, Баланс, inn, out, Звустр, then the two booleans at indexes 10
    ''' and 11.
    ''' </summary>
    Public Надпись As String
    ''' <summary>
    ''' An empty value means the panel is not bound to a text panel; snapping, hover position and
    ''' binding all branch on this.
    ''' </summary>
    Public Поле_прив As String    ' TXT_form.Name
    Public Привяз As String
    Public ППкарт As String
    Public ППзвук As String
    Public Громк As String
    Public Баланс As String
    Public inn As String
    Public out As String
    Public Звустр As String
    Public Способ_запуска_inn As Boolean
    Public Способ_останов_out As Boolean


    ''' <summary>
    ''' Runs only when ФормА.Ред_можно allows editing, the right button is not the one reported, and
    ''' the left button is physically down.
    ''' </summary>
    Private Sub PB_MouseMove(sender As Object, e As MouseEventArgs) Handles PB.MouseMove

        If ФормА.Ред_можно Then
            If e.Button <> Windows.Forms.MouseButtons.Right Then
                If (Control.MouseButtons And MouseButtons.Left) = MouseButtons.Left Then
                    ' Or means a 4-pixel move on either axis starts the move, so small jitter
                    ' during a click leaves the panel in place.
                    If Math.Abs(e.X - dragStartPoint_ЗВ.X) >= 4 Or Math.Abs(e.Y - dragStartPoint_ЗВ.Y) >= 4 Then
                        If isDragging_ЗВ Then
                            Dim xShag, yShag As Integer
                            Dim startPoint = Location
                            startPoint.X += e.X - dragStartPoint_ЗВ.X
                            startPoint.Y += e.Y - dragStartPoint_ЗВ.Y
                            ' Over a visible text panel the grid is 8 by 8; elsewhere the vertical
                            ' step is a seventh of the panel height, so a height of 35 gives rows
                            ' every 5 pixels.
                            If CheckControlPosition(Me) = False Then  ' под ЗВ формой не ТХТ форма
                                xShag = 8
                                yShag = Me.Height \ 7
                            Else
                                xShag = 8
                                yShag = 8
                            End If
                            ' Rounds to the nearest grid multiple. With step 8, X 13 gives 13/8 =
                            ' 1.625, which rounds to 2, so X becomes 16.
                            startPoint.X = Math.Round(startPoint.X / xShag) * xShag
                            startPoint.Y = Math.Round(startPoint.Y / yShag) * yShag

                            ' Проверяет не накладывается ли одна формы на другую

                            For Each f In ФормА.PANELL.Controls.OfType(Of ЗВ_form)()
                                ' Edge snapping applies only to panels on exactly the same row,
                                ' and only when both this panel and f are unbound. The first match
                                ' found ends the loop.
                                If f.Top = startPoint.Y Then
                                    If Поле_прив = "" And f.Поле_прив = "" Then  ' ЗВ панель должна быть непривязанной в Т панели
                                        ' Example: f at Left 100 with Width 80 has its right edge
                                        ' at 180. A new X of 176 satisfies 180 < 182 and 180 >
                                        ' 170, so X becomes 180 and the panels touch. The second
                                        ' branch instead places this panel at f.Left - f.Width.
                                        If f.Left + f.Width < startPoint.X + 6 And f.Left + f.Width > startPoint.X - 6 Then
                                            startPoint.X = f.Left + f.Width
                                            Exit For
                                        ElseIf startPoint.X + f.Width < f.Left + 6 And startPoint.X + f.Width > f.Left - 6 Then
                                            startPoint.X = f.Left - f.Width
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next

                            ' Clamps the panel inside the parent. Left and top go to 0, whichever
                            ' form hosts it.
                            If startPoint.X <= 0 Then startPoint.X = 0
                            If startPoint.Y <= 0 Then
                                If Me.ParentForm Is My.Forms.m_ФормА Then
                                    startPoint.Y = 0
                                Else
                                    startPoint.Y = 0
                                End If
                            End If

                            ' Keeps a 2-pixel margin on the right. With a parent width of 500 and
                            ' a panel width of 80, X 430 gives 510 >= 498, so X becomes 418. The
                            ' bottom edge works the same way.
                            If startPoint.X + Me.Width >= Me.Parent.Width - 2 Then
                                startPoint.X = Me.Parent.Width - Me.Width - 2
                            End If

                            If startPoint.Y + Me.Height >= Me.Parent.Height Then
                                startPoint.Y = Me.Parent.Height - Me.Height - 2
                            End If

                            Location = startPoint

                            ' Hover detection runs over visible text panels. Both title label
                            ' rectangles and the test point are expressed in the coordinate space
                            ' that contains ФормА.PANELL.
                            For Each f In ФормА.PANELL.Controls.OfType(Of TXT_form)()
                                If f.Visible = True Then
                                    ' Each text panel must have both named labels as direct
                                    ' children, because index 0 of Find is taken unconditionally.
                                    Dim Назв_сцены_lbl = CType(f.Controls.Find("Назв_сцены_lbl", False)(0), Label)
                                    Dim Назв_TXT_панели_lbl = CType(f.Controls.Find("Назв_TXT_панели_lbl", False)(0), Label)

                                    Dim panel1Bounds = New Rectangle(ФормА.PANELL.Location + f.Location + Назв_сцены_lbl.Location, Назв_сцены_lbl.Size)
                                    Dim panel2Bounds = New Rectangle(ФормА.PANELL.Location + f.Location + Назв_TXT_панели_lbl.Location, Назв_TXT_панели_lbl.Size)

                                    ' For an unbound panel its own location already lies in
                                    ' ФормА.PANELL. Otherwise the examined text panel's location
                                    ' is added and the point is shifted 5 pixels inward.
                                    Dim Panel3Bounds As Point
                                    If Поле_прив = "" Then
                                        Panel3Bounds = ФормА.PANELL.Location + Me.Location
                                    Else
                                        Panel3Bounds = ФормА.PANELL.Location + f.Location + Me.Location
                                        Panel3Bounds = New Point(Panel3Bounds.X + 5, Panel3Bounds.Y + 5)
                                    End If

                                    ' With text editing on, touching either title label turns both
                                    ' labels SandyBrown and records f as the binding target.
                                    If ФормА.Ред_TXT_можно = True Then
                                        If panel1Bounds.Contains(Panel3Bounds) Or panel2Bounds.Contains(Panel3Bounds) Then
                                            Назв_сцены_lbl.BackColor = Color.SandyBrown
                                            Назв_TXT_панели_lbl.BackColor = Color.SandyBrown
                                            ЗВ_форма_на_оранж_поле = True
                                            Форма_привв = CType(f, TXT_form)

                                            Dim RTB As RichTextBox = CType(f.PANELL.Controls.Find("Сцена_RTB", False)(0), RichTextBox)
                                            ' The target stays recorded even without a selection.
                                            ' The binding routine then finds a zero-length phrase
                                            ' and binds nothing.
                                            If RTB.SelectionLength = 0 Then ' Нет выделения фразы привязки. Значит сцена закрыта
                                                ФормА.В_Подсказки("В тексте сцены" & vbCr & CType(f, TXT_form).Назв_сцены_lbl.Text & vbCr &
                                                         "ключевая фраза (фраза привязки) НЕ выделена." & vbCr & "Выделите фразу привязки, к которой нужно привязать ЗВ панель.", "Lemon")
                                                ФормА.Подск.Top = f.Top + (Me.Height * 2)
                                                ' Both branches stop at the first text panel that
                                                ' matches, so later text panels are neither
                                                ' highlighted nor reset on this move.
                                                Exit For
                                            Else
                                                Exit For
                                            End If
                                        Else
                                            ' Labels get their default colour back only if they
                                            ' are currently highlighted; the target and flag are
                                            ' cleared and the hint boards are hidden.
                                            If Назв_сцены_lbl.BackColor = Color.SandyBrown Or Назв_TXT_панели_lbl.BackColor = Color.SandyBrown Then
                                                Назв_сцены_lbl.BackColor = Color.FromArgb(72, 104, 96)
                                                Назв_TXT_панели_lbl.BackColor = Color.FromArgb(72, 104, 96)
                                            End If
                                            ЗВ_форма_на_оранж_поле = False
                                            Форма_привв = Nothing
                                            ФормА.HideTABLOs_Подск()
                                        End If
                                    Else
                                        ' With text editing off, only panels hosted directly on
                                        ' ФормА get the hint explaining that the pencil must be
                                        ' enabled before binding.
                                        If Me.ParentForm Is My.Forms.m_ФормА Then
                                            If panel2Bounds.Contains(Panel3Bounds) Then
                                                ФормА.В_Подсказки("Редактирование сцены НЕ разрешено (карандашик над сценами неактивен)." & vbCr &
                                                         "Для привязки ЗВ панели к ключевой фразе" & vbCr &
                                                         "активируйте карандашик и в тексте сцены выделите фразу привязки.", "Lemon")
                                                ФормА.Подск.Top = f.Top + (Me.Height * 2)
                                                Exit For
                                            Else
                                                ФормА.HideTABLOs_Подск()
                                            End If
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends the drag. A right-button release deletes the panel unless Осталось_lbl's Tag holds the
    ''' "Нажали Осталось" marker, and that marker is cleared on every right release. Option Compare
    ''' Text makes the comparison case-insensitive.
    ''' </summary>
    Private Sub PB_MouseUp(sender As Object, e As MouseEventArgs) Handles PB.MouseUp
        isDragging_ЗВ = False
        If e IsNot Nothing Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If Осталось_lbl.Tag <> "Нажали Осталось" Then
                    Удаление_ЗВпанели(КН.Text)
                End If
                Осталось_lbl.Tag = ""
            End If
        End If

        ' For panels not hosted in a text panel: text editing is switched off temporarily while
        ' every panel caption is reset to Gainsboro and overlaps are checked. The saved setting is
        ' restored afterwards.
        If Not TypeOf Me.ParentForm Is TXT_form Then
            Dim Ред_TXT_можно_was = ФормА.Ред_TXT_можно
            ФормА.Ред_TXT_можно = False
            ФормА.Ред_TXT_можно_нельзя()
            ФормА.Ред_TXT_кн.Refresh()
            For Each f In ФормА.PANELL.Controls.OfType(Of ЗВ_form)()
                f.КН.ForeColor = Color.Gainsboro
            Next
            For Each TXT_форма In ФормА.PANELL.Controls.OfType(Of TXT_form)()
                For Each f In TXT_форма.PANELL.Controls.OfType(Of ЗВ_form)()
                    f.КН.ForeColor = Color.Gainsboro
                Next
            Next

            ' The overlap check runs only when no binding is pending.
            If ЗВ_форма_на_оранж_поле = False Then
                ФормА.Выявить_наложение_ЗВ_панелей(False)
            End If

            ФормА.Ред_TXT_можно = Ред_TXT_можно_was
            ФормА.Ред_TXT_можно_нельзя()

            ФормА.Проверить_скрытые_БП_ЗВ_панели()
        End If

        ' If general editing is off, the target is cleared, focus goes to ФормА.Focuss and nothing
        ' is bound; otherwise the marker refresh timer starts.
        If Not ФормА.Ред_можно Then
            Форма_привв = Nothing
            ФормА.Focuss.Focus()
            Exit Sub
        Else
            ФормА.Обнов_маркеры_тмр.Start()
        End If

        ' Binding also needs text editing enabled at release time, checked after the flag was
        ' restored above.
        If Not ФормА.Ред_TXT_можно Then
            Форма_привв = Nothing
            ФормА.Focuss.Focus()
            Exit Sub
        End If

        ' Binding happens only on a non-right release over a highlighted title. Afterwards child
        ' forms are shown, Tablo and Подск are raised, and the target text panel places the panel
        ' on its key phrase line.
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            If ЗВ_форма_на_оранж_поле Then  ' ЗВ панель будет привязываться к ключевой фразе ТХТ панели
                isDragging_ЗВ = False

                Привязать_перепривязать_ЗВ_панель_к_сцене()
                ФормА.Показать_все_доч_формы()
                If ФормА.Tablo.Visible = True Then ФормА.Tablo.BringToFront()
                If ФормА.Подск.Visible = True Then ФормА.Подск.BringToFront()

                ' фиксируем выделенные ЗВ формы
                Форма_привв.ЗВ_form_на_строку_КЛЮЧ_слова(Me, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Binds the panel to the phrase selected in a text panel's Сцена_RTB. The source form is the
    ''' one named by Поле_прив, so a bound panel re-binds within its current text panel; an unbound
    ''' panel uses the hover target. The phrase must be longer than 4 characters after normalisation
    ''' and must occur once, then the choice dialog decides. On acceptance the panel is moved into
    ''' that text panel and Tag is rebuilt; on cancel the previous key phrase is restored.
    ''' </summary>
    Public Sub Привязать_перепривязать_ЗВ_панель_к_сцене()
        Dim Старая_Форма As Form = Nothing
        ' Saved so the cancel branch can put the old key phrase back.
        Dim Ключ_фраза_старая As String = Привяз

        If Поле_прив <> "" Then
            Старая_Форма = ФормА.PANELL.Controls.Find(Поле_прив, True)(0)
        End If
        If Поле_прив = "" And ЗВ_форма_на_оранж_поле = True Then
            Старая_Форма = Форма_привв
        End If

        If Старая_Форма IsNot Nothing Then
            Dim PANELL = CType(Старая_Форма.Controls.Find("PANELL", True)(0), Panel)
            Dim RTB As RichTextBox = CType(PANELL.Controls.Find("Сцена_RTB", True)(0), RichTextBox)

            Привяз = RTB.SelectedText
            Привяз = Replace(Привяз, "\r?\n", vbLf)
            Привяз = Replace(Привяз, vbLf, "±")

            If Привяз Is Nothing Then
                ЗВ_форма_на_оранж_поле = False
                Exit Sub
            Else
                Привяз = Regex.Replace(Привяз, "[^\w\s]", "±")
                Привяз = Regex.Replace(Привяз, "\s{2,}", " ")
                Привяз = Trim(Привяз)

                Привяз = Replace(Привяз, "±", " ")
                Привяз = Trim(Привяз)

                ' An empty phrase binds nothing silently; 1 to 4 characters shows the Tablo
                ' message; 5 or more continues.
                If Привяз.Length > 0 Then
                    If Привяз.Length > 4 Then
                        Dim Назв_сцены_lbl = CType(Старая_Форма.Controls.Find("Назв_сцены_lbl", False)(0), Label)
                        Dim Назв_TXT_панели_lbl = CType(Старая_Форма.Controls.Find("Назв_TXT_панели_lbl", False)(0), Label)
                        ' The raw selection is passed because the count function applies its own
                        ' normalisation to both texts.
                        Dim Кол_во_этих_ключ_фраз = Проверить_колво_ключ_фраз_в_ТХТ_поле(RTB, RTB.SelectedText)
                        If Кол_во_этих_ключ_фраз > 1 Then
                            Dim ставим_раза As String
                            ' Chooses the Russian plural: counts ending in 2, 3 or 4, except those
                            ' ending in 12, 13 or 14, take "раза", so 3 and 22 give "раза" while 5
                            ' and 13 give "раз".
                            If (Кол_во_этих_ключ_фраз.ToString.EndsWith("2") Or Кол_во_этих_ключ_фраз.ToString.EndsWith("3") Or
                                    Кол_во_этих_ключ_фраз.ToString.EndsWith("4")) And
                                    Not (Кол_во_этих_ключ_фраз.ToString.EndsWith("12") Or Кол_во_этих_ключ_фраз.ToString.EndsWith("13") Or
                                    Кол_во_этих_ключ_фраз.ToString.EndsWith("14")) Then
                                ставим_раза = "  раза"
                            Else
                                ставим_раза = "  раз"
                            End If
                            ФормА.В_Подсказки("В тексте сцены" & vbCr & Назв_сцены_lbl.Text & vbCr & "ключевая фраза" & vbCr & """" & RTB.SelectedText & """" & vbCr &
                                         "встречается  " & Кол_во_этих_ключ_фраз.ToString & ставим_раза & "." & vbCr & "А для правильной привязки допускается только одна." & vbCr &
                                         "Звуковая панель" & vbCr & Надпись & vbCr & "к ключевой фразе" & vbCr & """" & RTB.SelectedText & """" & vbCr & "привязана не будет.",
                                         "Lemon")

                            ' Rejected because the phrase is not unique: the selection is cleared,
                            ' the panel is parked at the top right and the labels are reset.
                            RTB.SelectionLength = 0
                            Me.Top = 0
                            Me.Left = ФормА.PANELL.Left + ФормА.PANELL.Width - Me.Width - 2
                            Назв_сцены_lbl.BackColor = Color.FromArgb(72, 104, 96)
                            Назв_TXT_панели_lbl.BackColor = Color.FromArgb(72, 104, 96)
                            If Старая_Форма IsNot Nothing Then
                                Старая_Форма = Nothing
                            End If
                            ФормА.Обновить_кнн_Сцен()
                            ФормА.Подск.BringToFront()
                            Exit Sub
                        End If

                        ППкарт = Split(Me.Tag, "•")(3)

                        Dim Выбр_прив = Split(Старая_Форма.Tag, " ")(1)
                        ' The label passed to the dialog is the text panel Tag's second "•" field,
                        ' four spaces, then that panel's name; the Tag must contain both a space
                        ' and a "•".
                        Dim Номер_метки_ЗВ_панели As String = Split(Старая_Форма.Tag, "•")(1) & "    " & Старая_Форма.Name

                        ' Only the result "Да_привязать" binds; any other result takes the cancel
                        ' branch.
                        Dim Куда_привязать As String = Показать_форму_Выбора_привязки(Номер_метки_ЗВ_панели, RTB.SelectedText, ППкарт)

                        ФормА.Освободить_память()
                        ЗВ_форма_на_оранж_поле = False
                        If Куда_привязать = "Да_привязать" Then
                            Me.Top = 0
                            Me.Left = 0

                            Очередь_lbl.Visible = True
                            Очередь_lbl.BringToFront()
                            Очередь_lbl.Text = ""
                            Очередь_lbl.BackColor = Color.FromArgb(80, 80, 80)

                            ' Adding the panel to another control collection removes it from its
                            ' previous parent. Its Top and Left of 0 are now relative to the text
                            ' panel's PANELL.
                            PANELL.Controls.Add(Me)

                            Назв_сцены_lbl.BackColor = Color.FromArgb(72, 104, 96)
                            Назв_TXT_панели_lbl.BackColor = Color.FromArgb(72, 104, 96)

                            Dim CF As Font = RTB.SelectionFont
                            ' When the selection spans several fonts SelectionFont is Nothing, and
                            ' none of the marking or Tag rebuilding below runs.
                            If CF IsNot Nothing Then
                                ' The bound phrase is shown bold in the key-mark colour taken from
                                ' ФормА.Цв_метки_звука_кн.
                                RTB.SelectionFont = New Font(CF, FontStyle.Bold)
                                RTB.SelectionColor = ФормА.Цв_метки_звука_кн.ForeColor

                                Dim КЛЮЧ_слово = Свва_юнита.КЛЮЧ_слово_тб.Text
                                КЛЮЧ_слово = Trim(КЛЮЧ_слово)

                                ' Активная_ЗВ_form's parent form must be a TXT_form or Nothing for
                                ' this cast. The trimmed key word from Свва_юнита goes with it to
                                ' Отвязанное_Ключ_слово_оранжевым.
                                Dim Bad As TXT_form = CType(ФормА.Активная_ЗВ_form.ParentForm, TXT_form)
                                Свва_юнита.Отвязанное_Ключ_слово_оранжевым(Bad, КЛЮЧ_слово)
                                Надпись = Split(Me.Tag, "•")(0)
                                ППкарт = (Split(Me.Tag, "•")(3))

                                ППзвук = (Split(Me.Tag, "•")(4))
                                Громк = (Split(Me.Tag, "•")(5))
                                Баланс = (Split(Me.Tag, "•")(6))
                                Звустр = (Split(Me.Tag, "•")(9))
                                ' If Tag has fewer than 12 fields, or those fields are not
                                ' booleans, the exception is swallowed and the previous values
                                ' remain.
                                Try
                                    Способ_запуска_inn = CBool(Split(Me.Tag, "•")(10))
                                    Способ_останов_out = CBool(Split(Me.Tag, "•")(11))
                                Catch ex As Exception
                                End Try
                                Поле_прив = Старая_Форма.Name

                                ' A panel with no caption takes the bound phrase as its caption.
                                If Надпись = "" Then
                                    Надпись = Привяз
                                    КН.Text = Привяз
                                End If

                                ' Tag is rebuilt in the fixed 12-field order, with Поле_прив now
                                ' naming the text panel. inn and out come from the fields, not
                                ' from the old Tag.
                                Me.Tag = Надпись & "•" & Поле_прив & "•" & Привяз & "•" & ППкарт & "•" & ППзвук & "•" &
                                Громк & "•" & Баланс & "•" & inn & "•" & out & "•" & Звустр & "•" & Способ_запуска_inn.ToString & "•" & Способ_останов_out.ToString

                                ' Свва_юнита must contain both text boxes as direct children.
                                Dim КЛЮЧ_слово_тб_Свва_юнита As TextBox = CType(Свва_юнита.Controls.Find("КЛЮЧ_слово_тб", False)(0), TextBox)
                                Dim Поле_прив_тб_Свва_юнита As TextBox = CType(Свва_юнита.Controls.Find("RTB_привязки_тб", False)(0), TextBox)

                                Поле_прив_тб_Свва_юнита.Text = Поле_прив
                                КЛЮЧ_слово_тб_Свва_юнита.Text = Надпись


                                Назв_кн = Me.Name
                                Свва_юнита.Открыть_Свва_юнита(PB, Назв_кн, Надпись, Поле_прив, Привяз, ППкарт, ППзвук, Громк, Баланс, inn, out, Звустр)

                                RTB.SelectionLength = 0


                                ' The same pattern as in PB_MouseUp: text editing is off while the
                                ' text panel lines up all its sound panels, then the saved state
                                ' is restored.
                                Dim Ред_TXT_можно_was = ФормА.Ред_TXT_можно
                                ФормА.Ред_TXT_можно = False
                                ФормА.Ред_TXT_можно_нельзя()
                                ФормА.Ред_TXT_кн.Refresh()

                                If Старая_Форма IsNot Nothing Then
                                    CType(Старая_Форма, TXT_form).ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
                                End If

                                ФормА.Ред_TXT_можно = Ред_TXT_можно_was
                                ФормА.Ред_TXT_можно_нельзя()
                                ФормА.Ред_TXT_кн.Refresh()

                            End If


                        Else  'Отмена

                            ' The cancel branch mirrors the rejection reset, then restores the old
                            ' key phrase in both the field and Свва_юнита.
                            RTB.SelectionLength = 0
                            Me.Top = 0
                            Me.Left = ФормА.PANELL.Left + ФормА.PANELL.Width - Me.Width - 2
                            Назв_сцены_lbl.BackColor = Color.FromArgb(72, 104, 96)
                            Назв_TXT_панели_lbl.BackColor = Color.FromArgb(72, 104, 96)

                            If Старая_Форма IsNot Nothing Then
                                CType(Старая_Форма, TXT_form).ВСЕ_ЗВ_панели_данной_ТХТ_на_строку_Ключ_слова()
                            End If

                            Привяз = Ключ_фраза_старая
                            Свва_юнита.КЛЮЧ_слово_тб.Text = Ключ_фраза_старая


                            Старая_Форма = Nothing

                        End If
                    Else
                        ФормА.В_Tablo("Ключевое слово (фраза привязки)" & vbCr & "должно быть длиной не менее 5 символов." & vbCr &
                                          "Звуковая панель" & vbCr & Надпись & vbCr & "к ключевой фразе" & vbCr & """" & Привяз & """" & vbCr &
                                          "привязана не будет.",
                                      "Нейтр")
                    End If
                End If
            End If
        End If

        Свва_юнита.Text = Me.Name

        ' With several panels selected, each gets the group-move frame; otherwise this panel is
        ' activated and the others are deactivated.
        If ФормА.selectedForms.Count > 1 Then
            For Each Спнл_привяз_зв As ЗВ_form In ФормА.selectedForms
                Спнл_привяз_зв.Пометить_ЗВ_форму_зелёной_рамкой_группового_перемещения_ЗВ_форм()
            Next
        Else
            ДеАктивировать_остальн_ЗВпанели()
            Активировать_ЗВ_form()
        End If

        ' Tag field 1 names the host text panel, and an empty value means unbound. Only direct
        ' children of ФормА.PANELL are searched.
        Dim Номер_ТХТ_панели As String = Split(Me.Tag, "•")(1)
        If Номер_ТХТ_панели <> "" Then
            Dim ТХТ_Формма_рабочая As TXT_form = CType(ФормА.PANELL.Controls.Find(Номер_ТХТ_панели, False)(0), TXT_form)
            ТХТ_Формма_рабочая.Активировать_TXT_form()
        End If
        ' Raised in this order so the hint boards end up above Свва_юнита.
        If Свва_юнита.Visible = True Then Свва_юнита.BringToFront()
        If ФормА.Tablo.Visible Then ФормА.Tablo.BringToFront()
        If ФормА.Подск.Visible Then ФормА.Подск.BringToFront()
        ФормА.Обновить_кнн_Сцен()


    End Sub

    ''' <summary>
    ''' Normalises both texts like the binding routine, with one more whitespace collapse, then
    ''' counts non-overlapping case-insensitive matches. For the text "ab ab ab" and the phrase "ab
    ''' ab", the first match is at 0, the search resumes at 5 and finds nothing, so the count is 1.
    ''' </summary>
    Public Function Проверить_колво_ключ_фраз_в_ТХТ_поле(RTB As RichTextBox, Ключ_фраза As String) As Short
        Dim БП_текст As String = RTB.Text
        Dim Ключевая_фраза As String = Ключ_фраза
        БП_текст = Regex.Replace(БП_текст, "[^\w\s]", "±")
        БП_текст = Regex.Replace(БП_текст, "\s{2,}", " ")
        БП_текст = Trim(БП_текст)
        БП_текст = Replace(БП_текст, "±", " ")
        БП_текст = Regex.Replace(БП_текст, "\s{2,}", " ")
        БП_текст = Trim(БП_текст)

        Ключевая_фраза = Regex.Replace(Ключевая_фраза, "[^\w\s]", "±")
        Ключевая_фраза = Regex.Replace(Ключевая_фраза, "\s{2,}", " ")
        Ключевая_фраза = Trim(Ключевая_фраза)
        Ключевая_фраза = Replace(Ключевая_фраза, "±", " ")
        Ключевая_фраза = Regex.Replace(Ключевая_фраза, "\s{2,}", " ")
        Ключевая_фраза = Trim(Ключевая_фраза)

        Dim Counter As Integer = 0
        Dim indexx = 0
        Do While indexx < БП_текст.Length
            ' OrdinalIgnoreCase compares character by character, ignoring case, without culture
            ' rules.
            indexx = БП_текст.IndexOf(Ключевая_фраза, indexx, StringComparison.OrdinalIgnoreCase)
            If indexx = -1 Then Exit Do
            Counter += 1
            ' Increment the index to search for the next occurrence
            indexx += Ключевая_фраза.Length
        Loop

        Return CShort(Counter)
    End Function

    ''' <summary>
    ''' For every character index it sends EM_GETCHARFORMAT and tests charFormat.dwMask against
    ''' CF_EMBOSS. Each passing index contributes its client position together with the fixed tag.
    ''' </summary>
    Private Function GetImagesFromRichTextBox(richTextBox As RichTextBox) As List(Of ImageInfo)
        Dim imageInfoList As New List(Of ImageInfo)()

        Dim currentCharIndex As Integer = 0
        Dim charFormat As New CHARFORMAT2()
        ' CHARFORMAT2's cbSize has to equal its marshalled size for the Win32 rich edit messages.
        charFormat.cbSize = Marshal.SizeOf(charFormat)

        While currentCharIndex < richTextBox.TextLength
            ' Get the font style information for the current character
            If SendMessage(richTextBox.Handle, EM_GETCHARFORMAT, 1, 0) <> 0 AndAlso
               (charFormat.dwMask And CF_EMBOSS) <> 0 Then
                ' Check if the embossed effect is applied (assumed as an image indicator)
                Dim imagePosition As Point = richTextBox.GetPositionFromCharIndex(currentCharIndex)
                Dim imageTag As String = "Some Tag"
                imageInfoList.Add(New ImageInfo(imagePosition, imageTag))
            End If

            currentCharIndex += 1
        End While

        Return imageInfoList
    End Function

    ''' <summary>
    ''' Encodes the image as PNG; ToArray returns the bytes before the stream is disposed.
    ''' </summary>
    Private Function ImageToByteArray(image As Image) As Byte()
        Using memoryStream As New MemoryStream()
            image.Save(memoryStream, ImageFormat.Png)
            Return memoryStream.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' Draws a red bitmap and puts it on the clipboard, replacing what was there. It pastes the
    ''' bitmap at the caret of the default TXT_form instance's Сцена_RTB, then moves the caret to
    ''' the end and appends CR LF.
    ''' </summary>
    Private Sub AddImageToRichTextBox(imageName As String, yPosition As Integer)
        Dim B As New Bitmap(8, 8)
        Using gfx As Graphics = Graphics.FromImage(B)
            gfx.FillRectangle(Brushes.Red, 0, 0, 48, 48)
        End Using

        Clipboard.SetImage(B)
        TXT_form.Сцена_RTB.Paste()
        TXT_form.Сцена_RTB.SelectionStart = TXT_form.Сцена_RTB.TextLength
        TXT_form.Сцена_RTB.AppendText(vbCr & vbLf)
        TXT_form.Сцена_RTB.SelectionStart += 1

        Dim Dat As DataObject = New DataObject()
        Dat.SetData(DataFormats.Bitmap, Clipboard.GetImage)

    End Sub

    ''' <summary>
    ''' Returns True when the control's top-left corner lies inside any visible text panel. Both
    ''' positions are in ФормА.PANELL coordinates.
    ''' </summary>
    Public Function CheckControlPosition(Перемещ_ЗВ_форм As Control) As Boolean

        For Each f In ФормА.PANELL.Controls.OfType(Of TXT_form)()
            Dim RTBbounds As New Rectangle(f.Location, f.Size)

            If RTBbounds.Contains(Перемещ_ЗВ_форм.Location) Then
                If f.Visible Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Re-lays the border strips whenever the size changes.
    ''' </summary>
    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Рамка()
    End Sub

    ''' <summary>
    ''' Each strip is made one pixel thick along its edge and brought to the front so child controls
    ''' cannot cover the border.
    ''' </summary>
    Public Sub Рамка()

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

    ''' <summary>
    ''' Marks the panel in Tomato: the border strips, the three time labels (with black text) and
    ''' the button caption. The panel is then raised within its parent.
    ''' </summary>
    Public Sub Пометить_ЗВ_панель_красной_рамкой()
        age_TT.BackColor = Color.Tomato
        age_RR.BackColor = Color.Tomato
        age_BB.BackColor = Color.Tomato
        age_LL.BackColor = Color.Tomato

        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()

        Позиция_lbl.ForeColor = Color.Black
        Осталось_lbl.ForeColor = Color.Black
        Длитть_lbl.ForeColor = Color.Black
        Позиция_lbl.BackColor = Color.Tomato
        Осталось_lbl.BackColor = Color.Tomato
        Длитть_lbl.BackColor = Color.Tomato
        КН.ForeColor = Color.Tomato
        Me.BringToFront()

    End Sub


End Class
