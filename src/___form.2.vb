' Drives one sound panel. The panel parses its Tag into display text, file paths, volume, balance
' and start/stop settings, loads the picture and the NAudio player from those paths, and paints
' Tomato edge strips when files are missing. Setup runs once: the Load handler calls
' ЗВ_form_загрузить, which calls Применить_Tag, so the Tag fields are set before the balance and
' volume controls use them. The PlaybackEnded handler returns the panel to idle. Queue handling
' searches sibling panels in the parent's PANELL by queue number, starts the next one and marks
' the one after it.
Option Compare Text
Option Explicit On

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports NAudio.Wave

Partial Public Class ЗВ_form
    Inherits Form

    ''' <summary>
    ''' Sets all four edge strips back to gray and brings them forward so they cover neighbouring
    ''' controls. The time labels and PB take the panel's own background colour so they blend in.
    ''' </summary>
    Public Sub Снять_красную_рамку_ЗВ_панели()
        age_TT.BackColor = Color.Gray
        age_RR.BackColor = Color.Gray
        age_BB.BackColor = Color.Gray
        age_LL.BackColor = Color.Gray
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()

        Позиция_lbl.BackColor = ЗВ_pnl.BackColor
        Осталось_lbl.BackColor = ЗВ_pnl.BackColor
        Длитть_lbl.BackColor = ЗВ_pnl.BackColor
        Позиция_lbl.ForeColor = Color.Gainsboro
        Осталось_lbl.ForeColor = Color.Gainsboro
        Длитть_lbl.ForeColor = Color.Gainsboro
        PB.BackColor = ЗВ_pnl.BackColor
        КН.ForeColor = Color.Gainsboro
    End Sub

    ''' <summary>
    ''' Colours only the left and right strips and leaves top and bottom as they were, so this mark
    ''' can sit on top of the top/bottom one. All four are brought forward so any coloured strip
    ''' stays visible.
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
    ''' Counterpart of the method above: it colours only top and bottom, so after both calls all
    ''' four edges are Tomato.
    ''' </summary>
    Public Sub Пометить_панели_с_перенесёнными_КАРТИНКАМИ_СИНЕЙ_рамкой()
        age_TT.BackColor = Color.Tomato
        age_BB.BackColor = Color.Tomato
        age_TT.BringToFront()
        age_RR.BringToFront()
        age_BB.BringToFront()
        age_LL.BringToFront()
    End Sub
    Private Sub ЗВ_form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mono raises Load again each time the panel changes parent (binding to a scene moves it
        ' into the scene's PANELL); that reread the old Tag and lost the new phrase. .NET raises it once.
        If Загружена Then Exit Sub
        Загружена = True
        ' Handles MyBase.Load, so sender is this same form and the call reaches this instance's
        ' setup.
        CType(sender, ЗВ_form).ЗВ_form_загрузить()
    End Sub
    ''' <summary>
    ''' Set on the first Load so later Load events skip setup; nothing in this class resets it.
    ''' </summary>
    Private Загружена As Boolean
    ''' <summary>
    ''' Sizes and places the balance slider, centre mark and masks, and clears the labels before
    ''' parsing. Норма_гр and the inn/out texts read Громк and Баланс as they stand before
    ''' Применить_Tag runs below, which then assigns them again from the Tag.
    ''' </summary>
    Public Sub ЗВ_form_загрузить()

        Focuss.Text = ""
        PAD_LL_RR.Height = 5
        Begunok_Img.Width = 0
        ' Width 0 is the empty progress state, the same value set when playback ends.
        Begunok_Img.Height = 4
        Бегунок_LR.Width = 8
        Бегунок_LR.Height = PAD_LL_RR.Height

        Метка_ЦЕНТР_PB.Width = 2
        Метка_ЦЕНТР_PB.Height = PAD_LL_RR.Height

        Бегунок_LR.Top = PAD_LL_RR.Top
        Бегунок_LR.Left = PAD_LL_RR.Left + PAD_LL_RR.Width \ 2 - Бегунок_LR.Width \ 2
        Бегунок_LR.BringToFront()
        Метка_ЦЕНТР_PB.BringToFront()

        Позиция_lbl.Text = ""
        Осталось_lbl.Text = ""
        Длитть_lbl.Text = ""
        inn_кн.Text = ""
        out_кн.Text = ""

        Осталось_lbl.BringToFront()
        Длитть_lbl.BringToFront()
        Позиция_lbl.BringToFront()

        ' Indicators and masks are raised above PB, and the masks take PB's full height, matching
        ' the reset done at playback end.
        Ind_LL.BringToFront()
        Ind_RR.BringToFront()
        Zakr_LL.BringToFront()
        Zakr_RR.BringToFront()
        Zakr_LL.Height = PB.Height
        Zakr_RR.Height = PB.Height


        Норма_гр = Громк
        Норма_баланс_lbl.Text = Баланс

        inn_кн.Text = Норма_гр.ToString
        out_кн.Text = Норма_гр.ToString

        ' The two extreme balances and the centre get a short cue: L padded on the right, R padded
        ' on the left, 0 as is. Any other value, e.g. "-50", falls to Case Else and shows as its
        ' number.
        Select Case Баланс
            Case "-100" : pauza_кн.Text = "L     "
            Case "0" : pauza_кн.Text = "0"
            Case "100" : pauza_кн.Text = "   R"
            Case Else : pauza_кн.Text = Баланс
        End Select

        Применить_Tag()
        Показывать_или_нет_позиции_роликов()
        Установить_баланс_плеера_от_цифры()

        Свва_юнита.Дв_громк.Value = Громк

        ' Load reaches this line once thanks to the Загружена guard. A second direct call of this
        ' public routine would add a second subscription, and the end handler would then run
        ' twice.
        AddHandler NApl.PlaybackEnded, AddressOf ЗВ_файл_доигрался_до_конца

    End Sub

    Private Sub ЗВ_form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Рамка()

    End Sub

    ''' <summary>
    ''' Returns the panel to idle when the player reports the end. It stops output and rewinds the
    ''' reader to 0 so the next start begins at the top. It empties the progress bar, shows the full
    ''' length again and stops fades and the state timer. It restores the masks here and on ФормА,
    ''' resets volume and leaves listening mode.
    ''' </summary>
    Private Sub ЗВ_файл_доигрался_до_конца()

        NApl.waveOut.Stop()
        NApl.audioFile_Reader.Position = 0
        Нажата_кн_out = False
        КН.BackgroundImage = Nothing
        Begunok_Img.Width = 0
        Осталось_lbl.Text = Длитть_00_00(ППзвук)
        Остановить_плавное_увВ_и_Умм_громкости()
        Сост_плеера_тмр.Stop()

        Zakr_LL.Height = PB.Height
        Zakr_RR.Height = PB.Height
        ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
        ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height

        Громк_в_норму()

        Режим_прослушки = False

        Наушники_BIG_PB.Visible = Режим_прослушки
        Прослушка_кн.BackgroundImage = My.Resources.Наушники_off

    End Sub

    ''' <summary>
    ''' Runs only while this panel's queue label is the dark red 192,0,0. NN is passed on, and the
    ''' target is the sibling whose label reads NN+1; e.g. NN=3 finds label "4". Parents are told
    ''' apart by type name. Only the ФормА branch rewinds the reader before starting and skips the
    ''' inn start when the target is already playing.
    ''' </summary>
    Private Sub Ищем_след_ролик_и_запускаем_его()

        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        If Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0) Then

            Dim NN As Short = Получить_N_очереди()

            If ParentForm.GetType().ToString().Contains("TXT_form") Then
                ' Assigned without an explicit cast; the type-name check above ensures ParentForm
                ' is a TXT_form here.
                Dim o As TXT_form = ParentForm  ' Преобразование типа у родительской формы

                ' Only ЗВ_form controls placed directly in PANELL are searched, in control order,
                ' and the first label match ends the loop.
                For Each Val As ЗВ_form In o.PANELL.Controls.OfType(Of ЗВ_form)()
                    If Val.Очередь_lbl.Text = (NN + 1).ToString Then

                        ' A missing file gets a red frame and a warning but is never started. It
                        ' is only clicked when the setting is on.
                        If IO.File.Exists(Val.ППзвук) = False Then

                            Val.Пометить_ЗВ_панель_красной_рамкой()
                            Val.КН.BackgroundImage = My.Resources.КН_след_красн

                            ФормА.В_Tablo("Ролик не существует " & vbCr &
                          "и запущен по очереди не будет!", "")

                            If Настр.Активировать_след_ЗВ_V.Checked = False Then Exit For
                            Val.PB_Mouse_клик(Nothing)
                            ФормА.Tablo.BringToFront()
                            Exit For
                        End If

                        ' In сторона

                        If Val.Способ_запуска_inn = False Then
                            ' Способ_запуска_inn False means start at once; True goes through the
                            ' inn button path instead.
                            Val.СТАРТ_ролик()

                            ' Passes NN, not NN+1: the called method adds 1 and then looks for
                            ' label N+2. So when this panel is 3 and Val is 4, panel 5 is marked.
                            Val.Пометка_зелёным_ролика_который_запустится_следующим(NN)
                        Else
                            Val.inn_кн_клик()

                            Val.Пометка_зелёным_ролика_который_запустится_следующим(NN)
                        End If

                        ' A grey label (80,80,80) gets light text so the number stays readable.
                        If Val.Очередь_lbl.BackColor = Color.FromArgb(80, 80, 80) Then Val.Очередь_lbl.ForeColor = Color.WhiteSmoke

                        ' With the setting off the loop stops here. With it on, the started panel
                        ' is also clicked and the Tablo is kept on top.
                        If Настр.Активировать_след_ЗВ_V.Checked = False Then Exit For
                        Val.PB_Mouse_клик(Nothing)
                        ФормА.Tablo.BringToFront()
                        Exit For
                    End If
                Next


            End If

            ' Checked separately from the TXT_form case; a parent whose type name contains neither
            ' text gets no action.
            If ParentForm.GetType().ToString().Contains("ФормА") Then
                For Each Val As ЗВ_form In ФормА.PANELL.Controls.OfType(Of ЗВ_form)()
                    If Val.Очередь_lbl.Text = (NN + 1).ToString Then

                        If IO.File.Exists(Val.ППзвук) = False Then

                            Val.Пометить_ЗВ_панель_красной_рамкой()
                            Val.КН.BackgroundImage = My.Resources.КН_след_красн

                            ФормА.В_Tablo("Ролик не существует " & vbCr &
                          "и запущен по очереди не будет!", "")

                            If Настр.Активировать_след_ЗВ_V.Checked = False Then Exit Sub
                            Val.PB_Mouse_клик(Nothing)
                            ФормА.Tablo.BringToFront()
                            Exit Sub
                        End If

                        If Val.Способ_запуска_inn = False Then
                            ' Rewinding to 0 makes the queued clip play from its start even if it
                            ' was stopped midway.
                            Val.NApl.audioFile_Reader.Position = 0
                            Val.СТАРТ_ролик()
                            Val.Пометка_зелёным_ролика_который_запустится_следующим(NN)
                        Else

                            ' The inn start is skipped while the target is already playing, so a
                            ' running clip is not restarted or re-marked.
                            If Val.NApl.waveOut.PlaybackState <> PlaybackState.Playing Then
                                Val.NApl.audioFile_Reader.Position = 0
                                Val.inn_кн_клик()
                                Val.Пометка_зелёным_ролика_который_запустится_следующим(NN)
                            End If

                        End If

                        If Настр.Активировать_след_ЗВ_V.Checked = False Then Exit Sub
                        Val.PB_Mouse_клик(Nothing)
                        ФормА.Tablo.BringToFront()
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Marks the panel after the one just started. It needs this panel's red queue label and a
    ''' value other than 8008, which skips marking entirely. N is raised by one and the sibling
    ''' labelled N+1 is sought, so a call with 3 marks panel 5. Other panels keep their current
    ''' images.
    ''' </summary>
    Private Sub Пометка_зелёным_ролика_который_запустится_следующим(N_очереди As Short)
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        If Очередь_lbl.BackColor = Color.FromArgb(192, 0, 0) AndAlso N_очереди <> 8008 Then

            N_очереди += 1

            If ParentForm.GetType().ToString().Contains("TXT_form") Then
                Dim o As TXT_form = ParentForm  ' Преобразование типа у родительской формы

                For Each Val As ЗВ_form In o.PANELL.Controls.OfType(Of ЗВ_form)()
                    If Val.Очередь_lbl.Text = (N_очереди + 1).ToString Then

                        If IO.File.Exists(Val.ППзвук) = False Then

                            Val.Пометить_ЗВ_панель_красной_рамкой()
                            Val.КН.BackgroundImage = My.Resources.КН_след_красн

                            ФормА.В_Tablo("Следующий ролик не существует " & vbCr &
                          "и запущен по очереди после текущего не будет!", "")

                            ' Exit For here and Exit Sub in the ФормА branch both stop the search
                            ' at the first match.
                            Exit For
                        End If

                        ' The image and the КН.Tag string change together, so the Tag names which
                        ' image is shown: listening mode or the normal next-clip mark.
                        If Режим_прослушки = True Then
                            Val.КН.BackgroundImage = My.Resources.Кн_чёрн_пл
                            Val.КН.Tag = "КН_просл"
                        Else
                            Val.КН.BackgroundImage = My.Resources.КН_след
                            Val.КН.Tag = "КН_след"
                        End If
                    End If
                Next


            End If

            If ParentForm.GetType().ToString().Contains("ФормА") Then
                For Each Val As ЗВ_form In ФормА.PANELL.Controls.OfType(Of ЗВ_form)()
                    If Val.Очередь_lbl.Text = (N_очереди + 1).ToString Then

                        If IO.File.Exists(Val.ППзвук) = False Then

                            Val.Пометить_ЗВ_панель_красной_рамкой()
                            Val.КН.BackgroundImage = My.Resources.КН_след_красн

                            ФормА.В_Tablo("Следующий ролик не существует " & vbCr &
                          "и запущен по очереди после текущего не будет!", "")

                            Exit Sub
                        End If

                        If Режим_прослушки = True Then
                            Val.КН.BackgroundImage = My.Resources.Кн_чёрн_пл
                            Val.КН.Tag = "КН_просл"
                        Else
                            Val.КН.BackgroundImage = My.Resources.КН_след
                            Val.КН.Tag = "КН_след"
                        End If
                    End If
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Queue lookups compare Text with (N+1).ToString, which has no spaces, so " 4 " must become
    ''' "4". If trimming changes the text, this handler runs again and finds nothing left to trim.
    ''' </summary>
    Private Sub Очередь_lbl_TextChanged(sender As Object, e As EventArgs) Handles Очередь_lbl.TextChanged
        Очередь_lbl.Text = Trim(Очередь_lbl.Text)  ' Убираем лишние пробелы с обеих сторон
    End Sub

    Private Sub Очередь_lbl_BackColorChanged(sender As Object, e As EventArgs) Handles Очередь_lbl.BackColorChanged

    End Sub

    ''' <summary>
    ''' Sets the form's width to the panel plus 2 pixels, then fills the time labels from
    ''' Длитть_00_00. A normal result goes to the remaining-time label alone. The "НЕ СУЩ" marker
    ''' spreads "файл НЕ СУЩ" across the three labels and puts the panel in its missing-file state.
    ''' An empty sound path leaves the labels unchanged, and all three are made visible in every
    ''' case.
    ''' </summary>
    Private Sub Показывать_или_нет_позиции_роликов()
        Me.Width = ЗВ_pnl.Width + 2

        Осталось_lbl.BringToFront()
        Длитть_lbl.BringToFront()
        Позиция_lbl.BringToFront()

        If ППзвук <> "" Then
            Dim GETT = Длитть_00_00(ППзвук)

            If GETT <> "" Then
                Длитть_lbl.Text = ""
                Позиция_lbl.Text = ""
                Осталось_lbl.Text = GETT
            End If

            ' The Else also runs when GETT is empty: it clears two labels and restores the neutral
            ' colours.
            If GETT = "НЕ СУЩ" Then
                Длитть_lbl.Text = "файл"
                Позиция_lbl.Text = "НЕ "
                Осталось_lbl.Text = "СУЩ"


                КН.ForeColor = Color.Tomato
                Свва_юнита.ПП_звук_тб.BackColor = Color.Tomato

                Пометить_ЗВ_панель_красной_рамкой()

                Сост_плеера_тмр.Stop()
                Zakr_LL.Height = PB.Height
                Zakr_RR.Height = PB.Height
                ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height
            Else

                Длитть_lbl.Text = ""
                Позиция_lbl.Text = ""

                КН.ForeColor = Color.Gainsboro
                Свва_юнита.ПП_звук_тб.BackColor = Свва_юнита.Цвет_ТБ_нейтр
            End If
        End If
        Позиция_lbl.Visible = True
        Осталось_lbl.Visible = True
        Длитть_lbl.Visible = True

    End Sub
    ''' <summary>
    ''' Parses the Tag by index; its fields are joined by the bullet ChrW(8226). 0 is Надпись, where
    ''' " ±±±± " stands for a line break. 1 is Поле_прив, 2 Привяз, 3 the picture path, 4 the sound
    ''' path, 5 volume, 6 balance, 7 inn and 8 out. Indices 0–8 must exist or the index throws; 9–11
    ''' are optional and default to "0", False and False. It then loads the picture, checks the
    ''' sound file, creates the player once and applies volume and balance.
    ''' </summary>
    Public Sub Применить_Tag()

        Надпись = Split(Tag, ChrW(8226), , CompareMethod.Text)(0)
        Надпись = Replace(Надпись, " ±±±± ", vbCrLf)
        Поле_прив = Split(Tag, ChrW(8226), , CompareMethod.Text)(1)
        Привяз = Split(Tag, ChrW(8226), , CompareMethod.Text)(2)
        ППкарт = Split(Tag, ChrW(8226), , CompareMethod.Text)(3)
        ППзвук = Split(Tag, ChrW(8226), , CompareMethod.Text)(4)
        Громк = Split(Tag, ChrW(8226), , CompareMethod.Text)(5)
        Баланс = Split(Tag, ChrW(8226), , CompareMethod.Text)(6)
        inn = Split(Tag, ChrW(8226), , CompareMethod.Text)(7)
        out = Split(Tag, ChrW(8226), , CompareMethod.Text)(8)

        ' A Tag with fewer than ten fields throws IndexOutOfRange here; the Catch supplies the
        ' default instead.
        Try
            Звустр = Split(Tag, ChrW(8226), , CompareMethod.Text)(9)
        Catch
            Звустр = "0"
        End Try

        ' The string field is converted to Boolean; text that does not convert is also caught and
        ' gets the default.
        Try
            Способ_запуска_inn = Split(Tag, ChrW(8226), , CompareMethod.Text)(10)
        Catch
            Способ_запуска_inn = False  ' авто-старт
        End Try

        Try
            Способ_останов_out = Split(Tag, ChrW(8226), , CompareMethod.Text)(11)
        Catch
            Способ_останов_out = False  ' Ремень безопсности всегда ВЫКЛ
        End Try


        КН.Text = Надпись
        Норма_громк_lbl.Text = Громк
        Норма_баланс_lbl.Text = Баланс

        Норма_гр = Громк

        Select Case Баланс
            Case "-100" : pauza_кн.Text = "L     "
            Case "0" : pauza_кн.Text = "0"
            Case "100" : pauza_кн.Text = "   R"
            Case Else : pauza_кн.Text = Баланс
        End Select

        ' Each load copies the file into a new bitmap and disposes the original at End Using, so
        ' the displayed image does not keep the file locked. Two separate loads give PB and
        ' Свва_юнита independent bitmaps.
        Try
            If IO.File.Exists(ППкарт) Then
                Using img As Image = Image.FromFile(ППкарт)
                    PB.BackgroundImage = New Bitmap(img)
                End Using
                Using imgs As Image = Image.FromFile(ППкарт)
                    Свва_юнита.PB.BackgroundImage = CType(imgs.Clone(), Bitmap)
                End Using
                Свва_юнита.ПП_карт_тб.BackColor = Color.FromArgb(194, 194, 176)
            Else
                PB.BackgroundImage = Nothing
                Свва_юнита.PB.BackgroundImage = Nothing
                Свва_юнита.ПП_карт_тб.BackColor = Color.Tomato
            End If
        Catch ex As Exception
            ' Quotes and sentence ends in the message become line breaks, so each quoted path and
            ' sentence gets its own line in the Tablo.
            Dim c_msg = Replace(ex.Message, " """, vbCr)
            c_msg = Replace(c_msg, """ ", vbCr)
            c_msg = Replace(c_msg, """,", vbCr)
            c_msg = Replace(c_msg, ". ", "." & vbCr)
            ФормА.В_Tablo("Не удалось применить картинку" & vbCr & ППкарт & vbCr & "к панели" & vbCr & Надпись & vbCr + vbCr + c_msg, "Lemon")
        End Try

        Try
            ' Repeats the missing-file state of Показывать_или_нет_позиции_роликов and also swaps
            ' КН's image.
            If IO.File.Exists(ППзвук) Then
                Длитть_lbl.Text = ""
                Позиция_lbl.Text = " "
                Осталось_lbl.Text = Длитть_00_00(ППзвук)

                КН.ForeColor = Color.Gainsboro
                Свва_юнита.ПП_звук_тб.BackColor = Свва_юнита.Цвет_ТБ_нейтр

            Else
                КН.ForeColor = Color.Tomato
                КН.BackgroundImage = My.Resources.Кн_чёрн_пл

                Длитть_lbl.Text = "файл"
                Позиция_lbl.Text = "НЕ "
                Осталось_lbl.Text = "СУЩ"
                Пометить_ЗВ_панель_красной_рамкой()
                Свва_юнита.ПП_звук_тб.BackColor = Color.Tomato

                Сост_плеера_тмр.Stop()
                Zakr_LL.Height = PB.Height
                Zakr_RR.Height = PB.Height
                ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height
            End If
        Catch ex As Exception
            Dim c_msg = Replace(ex.Message, " """, vbCr)
            c_msg = Replace(c_msg, """ ", vbCr)
            c_msg = Replace(c_msg, """,", vbCr)
            c_msg = Replace(c_msg, ". ", "." & vbCr)
            ФормА.В_Подсказки("Не удалось применить звук" & vbCr & ППзвук & vbCr & "к панели" & vbCr & Надпись & vbCr + vbCr + c_msg, "Lemon")
        End Try

        '—————————————————————————————————————
        'МЕНЕЖМЕНТ АУДИОФАЙЛОВ
        '—————————————————————————————————————

        Try
            ' The player is built only while waveOut is Nothing. Re-applying a Tag with a new
            ' sound path to an existing player does not reload it here.
            If IsNothing(NApl.waveOut) Then
                If IO.File.Exists(ППзвук) Then

                    NApl.Присвоение_свойств(ППзвук)
                Else
                    ' The warning is suppressed while a show loads, a panel is being added or a
                    ' template loads.
                    If ФормА.Идёт_загрузка_спектакля = False And ФормА.Идёт_добавление_ЗВ_панели = False And
                        ФормА.Идёт_загрузка_спектакля_из_шаблона = False Then
                        ФормА.В_Tablo("Звуковой файл звуковой панели" & vbCr &
                                          """" & Надпись & """" & vbCr &
                                          "не назначен, т.к. он не существует.", "Lemon")
                    End If
                End If
            End If


        Catch ex As Exception
            ' On failure the method ends here, so volume, balance and player state are not
            ' applied. The message is hidden only while a panel is being added.
            Dim c_msg = Replace(ex.Message, " """, vbCr)
            c_msg = Replace(c_msg, """ ", vbCr)
            c_msg = Replace(c_msg, """,", vbCr)
            c_msg = Replace(c_msg, ". ", "." & vbCr)
            If ФормА.Идёт_добавление_ЗВ_панели = False Then
                ФормА.В_Tablo("Ошибка присвоения свойств audio file reader-у." & vbCr &
                              c_msg & vbCr &
                              "ЗВ файл" & vbCr &
                              ППзвук & vbCr &
                              "ЗВ панели """ & Надпись & """ не назначен.", "Lemon")
            End If
            Exit Sub
        End Try

        ' Outside show loading, a null reader means no player was created, so the rest is skipped.
        ' During loading this check is bypassed and the calls below run anyway.
        If ФормА.Идёт_загрузка_спектакля = False Then

            If IsNothing(NApl.audioFile_Reader) = True Then

                If ФормА.Идёт_добавление_ЗВ_панели = False Then

                    ФормА.В_Tablo("Ошибка присвоения свойств audio file reader-у." & vbCr &
                                  "ЗВ файл" & vbCr &
                                  ППзвук & vbCr &
                                  "ЗВ панели """ & Надпись & """ не назначен.", "Lemon")
                End If
                Exit Sub
            End If
        End If

        ' Tag values are percents: volume 80 becomes 0.8, balance -100 becomes -1.0 and 100
        ' becomes 1.0. CShort throws if the field is not numeric.
        NApl.SetVolume(CShort(Громк) / 100)
        NApl.SetPannnn(CShort(Баланс) / 100)
        Установить_баланс_плеера_от_цифры()

        If ФормА.Идёт_загрузка_спектакля = False Then Обновить_сост_плеера()

        ' Uses integer division. With PB 120 high and volume 75: 120*75\100 = 90, so the height is
        ' 120 - 90 = 30.
        PAD_Begunok.Height = PB.Height - (PB.Height * Громк) \ 100

    End Sub

    ''' <summary>
    ''' An image larger than PB in either dimension is zoomed to fit; a smaller one is centred at
    ''' its own size and never enlarged. The Nothing check lets the picture be cleared.
    ''' </summary>
    Private Sub PB_BackgroundImageChanged(sender As Object, e As EventArgs) Handles PB.BackgroundImageChanged
        If PB.BackgroundImage Is Nothing Then Exit Sub
        If PB.BackgroundImage.Width > PB.Width Or PB.BackgroundImage.Height > PB.Height Then
            PB.BackgroundImageLayout = ImageLayout.Zoom
        Else
            PB.BackgroundImageLayout = ImageLayout.Center
        End If
    End Sub

    Private Sub ЗВ_form_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' sender is this form, called late-bound; disposing on close releases its controls and
        ' images.
        sender.Dispose
    End Sub

    ''' <summary>
    ''' The press first runs the same click handling as PB, with the mouse args. A left-button press
    ''' then starts a drag from the press point.
    ''' </summary>
    Private Sub Бегунок_LR_MouseDown(sender As Object, e As MouseEventArgs) Handles Бегунок_LR.MouseDown
        Метка_ЦЕНТР_PB.BringToFront()
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        PB_Mouse_клик(e)

        If e.Button = MouseButtons.Left Then
            isDragging_LR = True
            dragStartPoint_LR = e.Location
        End If

    End Sub

    ''' <summary>
    ''' e.X is relative to the slider, so the offset from the press point moves the slider with the
    ''' mouse. Past the right end it snaps so its right edge meets PAD_LL_RR's; e.g. with Left 10,
    ''' Width 100 and an 8-wide slider, X=105 becomes 100-8+10=102.
    ''' </summary>
    Private Sub Бегунок_LR_MouseMove(sender As Object, e As MouseEventArgs) Handles Бегунок_LR.MouseMove
        If isDragging_LR Then
            Dim newPoint As Point = Бегунок_LR.Location
            newPoint.X += (e.X - dragStartPoint_LR.X)

            If newPoint.X < 0 Then
                newPoint.X = 0 + PAD_LL_RR.Left
            ElseIf newPoint.X + Бегунок_LR.Width > PAD_LL_RR.Width Then
                newPoint.X = PAD_LL_RR.Width - Бегунок_LR.Width + PAD_LL_RR.Left
            End If

            Бегунок_LR.Location = newPoint
        End If
    End Sub

End Class
