' Handles a file dropped onto a sound/picture panel and assigns it to that panel. In show mode the
' drop is refused. Otherwise the panel's settings are read from the "•"-separated Me.Tag. A
' picture is copied into the show's picture folder, shrunk first if it is larger than 144 px, and
' a sound is copied into the show's sound folder. When a file of the same name is already there, a
' choice form asks the user whether to replace it, add an index to the name, or keep the old file.
' Tag is then rebuilt in the same field order, and the player, waveform and properties panel are
' refreshed. Under Option Compare Text, "=" and Select Case ignore case, so "JPG" matches "jpg"
' and "tiff" matches "TIFF".
Option Compare Text

Imports System
Imports System.IO
Imports System.Math

Partial Public Class ЗВ_form
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by Уменьшить_картинку; it is the bitmap written to the picture folder when a large
    ''' picture is dropped.
    ''' </summary>
    Public Уменьш_image As Bitmap
    Public Зел_маркер_fraction As Double

    ''' <summary>
    ''' Stopped whenever a new sound replaces the panel's current one.
    ''' </summary>
    Friend WithEvents Сост_плеера_тмр As Timer
    ''' <summary>
    ''' Its height, and that of Zakr_RR, is reset to the picture box height when a new sound is
    ''' assigned.
    ''' </summary>
    Friend WithEvents Zakr_LL As PictureBox
    Friend WithEvents Zakr_RR As PictureBox


#Region "ОБЩАЯ обработка Drag-Drop"
    ''' <summary>
    ''' Shared drop handler. The drop events of the panel's controls pass their DragEventArgs here.
    ''' Only the first of several dropped files is used, and its extension decides between the
    ''' picture path and the sound path.
    ''' </summary>
    Public Sub Me_DragDrop_общий(e As DragEventArgs)
        ФормА.HideTABLOs()
        ФормА.HideTABLOs_Tablo()
        ФормА.HideTABLOs_Подск()

        ' When editing is switched off, the hint is placed just below this panel and focus is
        ' returned without touching any files.
        If Not ФормА.Ред_можно Then
            ФормА.В_Подсказки("В режиме спектакля  (шапка программы зелёная)" & vbCr &
                              "Drag-Drop файлов не допускается." & vbCr &
                              "Для назначения звуков и картинок ЗВ панелям активируйте карандашик в шапке окна программы.", "Lemon")
            ФормА.Подск.Top = Me.Top + Me.Height
            Focuss.Focus()
            Exit Sub
        End If

        ДеАктивировать_остальн_ЗВпанели()
        Активировать_ЗВ_form()

        ' Set to empty before the Try so the error messages in the Catch blocks can always be
        ' built, even when the failure happens before they are filled.
        Dim ИмяФайла As String = ""
        Dim Ростш As String = ""
        Dim FullName As String = ""

        'само перетаскивание - отдаём дроппинг по элементам управления (функционал перекрыт)
        If e.Data.GetData(DataFormats.FileDrop, True) IsNot Nothing Then

            'путь к файлу  bmp, jpg, jpeg, gif, tiff, ico, wav, mp3(*), wma(*), ogg(*)

            FullName = e.Data.GetData(DataFormats.FileDrop, True)(0)

            Dim Dirr As String
            Dim Спектакль_наим As String = ФормА.Спектакль_lbl.Text
            ' A reserve show shares its folder with the main show, so the prefix is removed.
            ' StartsWith here is case-sensitive, while Replace uses text comparison.
            If Спектакль_наим.StartsWith("РЕЗЕРВ_") Then Спектакль_наим = Replace(Спектакль_наим, "РЕЗЕРВ_", "", , , CompareMethod.Text)
            Спектакль_наим = Trim(Спектакль_наим)
            ' When the storage folder setting already ends with "\", the joined path has "\\". The
            ' Replace collapses it, e.g. "D:\Shows\" gives "D:\Shows\\Play\мКАРТ спектакля\" and
            ' then "D:\Shows\Play\мКАРТ спектакля\".
            Dim Папка_спекта_картинки As String = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Спектакль_наим & "\мКАРТ спектакля\"
            Папка_спекта_картинки = Replace(Папка_спекта_картинки, "\\", "\")
            Dim SavePathEtap As String

            ' e.X and e.Y are screen coordinates. They are converted to client coordinates so the
            ' automatic-caption step can test whether the drop landed on the КН button.
            Dim ПозМыши_в_ЗВ As Point
            ПозМыши_в_ЗВ = PointToClient(New Point(e.X, e.Y))

            Try
                Clipboard.Clear()

                ' The extension is kept without its dot so it can be compared with plain names
                ' such as "wav".
                Dirr = Path.GetDirectoryName(FullName) & "\"
                ИмяФайла = Path.GetFileNameWithoutExtension(FullName)
                Ростш = Path.GetExtension(FullName)
                Ростш = Ростш.Replace(".", "")

                ' Document and settings files are rejected with a message; every other extension
                ' goes on, even if neither branch below handles it.
                If Ростш = "ini" Or Ростш = "txt" Or Ростш = "doc" Or Ростш = "docx" Or Ростш = "xls" Or Ростш = "xlsx" Then
                    ФормА.В_Tablo("Drag-drop в программу допускается только файлы звуков и картинок." & vbCr &
                                  "Файлы спектаклей  *.ini  нужно подгружать специальными кнопками программы." & vbCr &
                                  "Использование других типов файлов не предусмотрено.", "Lemon")
                    Focuss.Focus() : Exit Sub
                End If

                ' "•" is the field separator of Me.Tag. A path containing it would shift every
                ' field after it when Tag is rebuilt below.
                If FullName.Contains("•") Then
                    ФормА.В_Tablo("Значок ""•"" в пути к файлу недопустим." & vbCr &
                                  "Переименуйте забрасываемый файл так, чтобы в нём не было значков ""•""." & vbCr &
                                  vbCr &
                                  "Кнопка  """ & КН.Text & """" & vbCr &
                                  "в название  """ & ИмяФайла & """" & vbCr &
                                  "переименована не будет.", "Lemon")
                    Focuss.Focus() : Exit Sub
                End If

                Надпись = Split(CStr(Me.Tag), "•")(0)
                Поле_прив = Split(CStr(Me.Tag), "•")(1)
                Привяз = Split(CStr(Me.Tag), "•")(2)
                ППзвук = Split(CStr(Me.Tag), "•")(4)
                Громк = Split(CStr(Me.Tag), "•")(5)
                Баланс = Split(CStr(Me.Tag), "•")(6)
                ' Tag fields are read by position: 0 caption, 1 and 2 binding data, 4 sound path,
                ' 5 volume, 6 balance, 7 and 8 in/out, 9 device. Field 3 is not read here, so
                ' ППкарт keeps its current value and is written back into that slot.
                inn = Split(CStr(Me.Tag), "•")(7)
                out = Split(CStr(Me.Tag), "•")(8)
                Звустр = Split(CStr(Me.Tag), "•")(9)

                ' Fields 10 and 11 may be absent in shorter Tags. The resulting index or
                ' conversion error is swallowed, and the previous start/stop flags stay in use.
                Try
                    Способ_запуска_inn = CBool(Split(CStr(Me.Tag), "•")(10))
                    Способ_останов_out = CBool(Split(CStr(Me.Tag), "•")(11))
                Catch ex As Exception
                End Try

                Свва_юнита.Редактируемая_ЗВ_form = Me
                ФормА.Активная_ЗВ_form = Me
            Catch ex As Exception
                ' Puts each clause of the exception text on its own line by breaking at quotes and
                ' after sentence ends, so it fits the hint panel.
                Dim ошибка As String = Replace(ex.Message, " """, vbCr) : ошибка = Replace(ошибка, """ ", vbCr) : ошибка = Replace(ошибка, """,", vbCr) : ошибка = Replace(ошибка, ". ", "." & vbCr)
                ФормА.В_Подсказки("Ошибка drug-n-drop файла" & vbCr & ИмяФайла & "." & Ростш & vbCr & "ЗВ панели" & vbCr & Надпись & vbCr & vbCr & ошибка, "Lemon")
                Focuss.Focus() : Exit Sub
            End Try

            'если ЗВ картинка
            Try
                ' Picture extensions. "TIFF" also matches "tiff" because of Option Compare Text.
                If Ростш = "bmp" Or Ростш = "png" Or Ростш = "jpg" Or Ростш = "jpeg" Or Ростш = "gif" Or Ростш = "ico" Or Ростш = "TIFF" Then

                    Dim Картинка As Image

                    ' Loading through a stream and copying into a new Bitmap means no file handle
                    ' stays open. The source file can then be overwritten or copied later in this
                    ' method.
                    Using fs As New FileStream(FullName, FileMode.Open, FileAccess.Read)
                        Dim Загр_Картин As Image = Image.FromStream(fs)
                        Картинка = New Bitmap(Загр_Картин)
                        Загр_Картин.Dispose()
                    End Using

                    Dim СохрПуть_в_МалКарт_спектакля As String = Папка_спекта_картинки & Path.GetFileName(FullName)
                    ' A suffix made from the current minute (2 digits) and millisecond (3 digits).
                    ' For example, 7 minutes and 45 ms gives "07045", so "Sky.jpg" becomes
                    ' "Sky-07045.jpg".
                    Dim Индекс As String = Now.Minute.ToString("D2") & Now.Millisecond.ToString("D3")

                    ' Pictures with either side over 144 px are shrunk, so 200×100 is reduced,
                    ' while 144×144 is copied unchanged in the Else branch.
                    If Картинка.Width > 144 Or Картинка.Height > 144 Then
                        ' The save format follows the dropped file's extension; anything unmatched
                        ' is saved as PNG.
                        Dim FRRRR As Imaging.ImageFormat
                        Select Case Ростш
                            Case "jpg", "jpeg" : FRRRR = Imaging.ImageFormat.Jpeg
                            Case "bmp" : FRRRR = Imaging.ImageFormat.Bmp
                            Case "png" : FRRRR = Imaging.ImageFormat.Png
                            Case "gif" : FRRRR = Imaging.ImageFormat.Gif
                            Case "ico" : FRRRR = Imaging.ImageFormat.Icon
                            Case "TIFF" : FRRRR = Imaging.ImageFormat.Tiff
                            Case Else : FRRRR = Imaging.ImageFormat.Png
                        End Select

                        Картинка.Dispose()
                        Уменьшить_картинку(FullName)

                        ' Only a different file already holding the target name triggers the
                        ' choice form. If the dropped file is itself the target, or nothing exists
                        ' there, the reduced image is written directly.
                        If File.Exists(СохрПуть_в_МалКарт_спектакля) And FullName <> СохрПуть_в_МалКарт_спектакля Then
                            ' Returns one of three action strings, and Индекс is passed in so the
                            ' form can show the indexed name.
                            Dim Действие_картин As String = Показать_форму_Выбора_действий_при_сущ_карт(FullName, СохрПуть_в_МалКарт_спектакля, Индекс)
                            If Действие_картин = "Заменить_картинку" Then
                                Try
                                    If PB.BackgroundImage IsNot Nothing Then PB.BackgroundImage = Nothing 'освобождаем картинку перед перезаписью файла.
                                    If ФормА.PB.BackgroundImage IsNot Nothing Then ФормА.PB.BackgroundImage = Nothing 'освобождаем картинку перед перезаписью файла.
                                    If Свва_юнита.PB.BackgroundImage IsNot Nothing Then Свва_юнита.PB.BackgroundImage = Nothing 'освобождаем картинку перед перезаписью файла.
                                    If Выбор_карт.PB_новая_картинка.BackgroundImage IsNot Nothing Then Выбор_карт.PB_новая_картинка.BackgroundImage = Nothing 'освобождаем картинку перед перезаписью файла.
                                    If Выбор_карт.PB_существ_картинка.BackgroundImage IsNot Nothing Then Выбор_карт.PB_существ_картинка.BackgroundImage = Nothing 'освобождаем картинку перед перезаписью файла.
                                    ФормА.Освободить_память()
                                    Уменьш_image.Save(СохрПуть_в_МалКарт_спектакля, FRRRR)
                                    ППкарт = СохрПуть_в_МалКарт_спектакля
                                Catch ex As Exception
                                    ' After this failure ППкарт is still set to the target path
                                    ' below, so the panel shows whatever file already sits there.
                                    Dim ошибка As String = Replace(ex.Message, " """, vbCr) : ошибка = Replace(ошибка, """ ", vbCr) : ошибка = Replace(ошибка, """,", vbCr) : ошибка = Replace(ошибка, ". ", "." & vbCr)
                                    ФормА.В_Tablo("Уменьшенную картинку сохранить и назначить НЕ удалось." & vbCr &
                                                  "Останется назначена неуменьшенная картинка." & vbCr &
                                                  "Т.е. такая, какая она уже была в папке  мКАРТ спектакля." & vbCr & ошибка, "")
                                End Try
                            ElseIf Действие_картин = "Добавить_к_картинке_индекс" Then
                                ' This branch copies the dropped file as it is, not the reduced
                                ' image.
                                Dim СохрПуть_в_МалКарт_спектакля02 As String = Папка_спекта_картинки & Path.GetFileNameWithoutExtension(FullName) & "-" & Индекс & Path.GetExtension(FullName)
                                File.Copy(FullName, СохрПуть_в_МалКарт_спектакля02)
                                ППкарт = СохрПуть_в_МалКарт_спектакля02
                            ElseIf Действие_картин = "Не_менять_картинку" Then
                                ФормА.Focuss.Focus() : Exit Sub
                            End If
                        Else
                            Уменьш_image.Save(СохрПуть_в_МалКарт_спектакля, FRRRR)
                        End If
                        ППкарт = СохрПуть_в_МалКарт_спектакля
                    Else
                        ' Small pictures are copied unchanged, using the same existing-file rules
                        ' as sounds.
                        Try
                            Dim СохрПуть_в_МалКарт_спектакля04 As String = Папка_спекта_картинки & Path.GetFileName(FullName)
                            ' A new name is simply copied in.
                            If Not File.Exists(СохрПуть_в_МалКарт_спектакля04) Then
                                File.Copy(FullName, СохрПуть_в_МалКарт_спектакля04)
                                ППкарт = СохрПуть_в_МалКарт_спектакля04
                            ElseIf Path.GetDirectoryName(FullName) & "\" = Папка_спекта_картинки Then
                                ППкарт = FullName
                            Else
                                ФормА.Освободить_память()
                                ' Memory is released before and after the choice form so that the
                                ' images it displayed no longer hold the files.
                                Dim Действие_картин01 As String = Показать_форму_Выбора_действий_при_сущ_карт(FullName, СохрПуть_в_МалКарт_спектакля04, Индекс)
                                ФормА.Освободить_память()
                                If Действие_картин01 = "Заменить_картинку" Then
                                    ' True allows overwriting the existing file of the same name.
                                    File.Copy(FullName, СохрПуть_в_МалКарт_спектакля04, True)
                                    ППкарт = СохрПуть_в_МалКарт_спектакля04
                                ElseIf Действие_картин01 = "Добавить_к_картинке_индекс" Then
                                    ' The suffix is taken from the clock again here, so it can
                                    ' differ from the Индекс shown in the choice form.
                                    Dim СохрПуть_в_МалКарт_спектакля03 As String = Папка_спекта_картинки & Path.GetFileNameWithoutExtension(FullName) & "-" & Now.Minute.ToString("D2") & Now.Millisecond.ToString("D3") & Path.GetExtension(FullName)
                                    File.Copy(FullName, СохрПуть_в_МалКарт_спектакля03)
                                    ППкарт = СохрПуть_в_МалКарт_спектакля03
                                ElseIf Действие_картин01 = "Не_менять_картинку" Then
                                    ФормА.Focuss.Focus() : Exit Sub
                                End If
                            End If
                        Catch ex As Exception
                            Dim ошибка As String = Replace(ex.Message, " """, vbCr) : ошибка = Replace(ошибка, """ ", vbCr) : ошибка = Replace(ошибка, """,", vbCr) : ошибка = Replace(ошибка, ". ", "." & vbCr)
                            ФормА.В_Tablo("Ошибка копирования картинки в папку маленьких картинок." & vbCr & ошибка, "Lemon")
                        End Try
                    End If

                    ' Reads the assigned picture and keeps only a copy; the Using block releases
                    ' the file itself.
                    Using Загр_Картин1 As Image = System.Drawing.Image.FromFile(ППкарт)
                        PB.BackgroundImage = New Bitmap(Загр_Картин1)
                    End Using

                    ' The caption changes only when auto-captioning is on and the drop point lies
                    ' inside КН. Underscores become spaces and " ±±±± " becomes a line break, so
                    ' "Gun_shot_±±±±_loud" turns into "Gun shot" and "loud" on two lines.
                    If Настр.Автонадпись_на_КН_V.Checked Then
                        If КН.Bounds.Contains(ПозМыши_в_ЗВ) Then
                            Надпись = Path.GetFileNameWithoutExtension(ППкарт)
                            Надпись = Replace(Надпись, "_", " ", , , CompareMethod.Text)
                            КН.Text = Replace(Надпись, " ±±±± ", vbCr, , , CompareMethod.Text)
                        End If
                    End If

                    КН.BackgroundImage = My.Resources.Кн_чёрн_пл
                End If
            Catch ex As Exception
                ' A picture error leaves the method, so the sound step and the Tag rebuild are
                ' skipped.
                Dim ошибка As String = Replace(ex.Message, " """, vbCr) : ошибка = Replace(ошибка, """ ", vbCr) : ошибка = Replace(ошибка, """,", vbCr) : ошибка = Replace(ошибка, ". ", "." & vbCr)
                ФормА.В_Подсказки("Ошибка drug-n-drop файла" & vbCr & ИмяФайла & "." & Ростш & vbCr & "ЗВ панели" & vbCr & Надпись & vbCr & vbCr & ошибка, "Lemon")
                Focuss.Focus() : Exit Sub
            End Try

            'если ЗВ звук
            Try
                ' Sound extensions; the upper-case entries also match lower case.
                If Ростш = "wav" Or Ростш = "mp3" Or Ростш = "wma" Or Ростш = "ogg" Or Ростш = "aac" Or Ростш = "AIFF" Or Ростш = "APE" Or Ростш = "FLAC" Then
                    ' The sound folder is built the same way as the picture folder and is created
                    ' if it is missing.
                    SavePathEtap = Настр.Папка_хранения_спектаклей_тб.Text & "\" & Спектакль_наим & "\ЗВУКИ спектакля\"
                    SavePathEtap = Replace(SavePathEtap, "\\", "\")

                    If Not Directory.Exists(SavePathEtap) Then Directory.CreateDirectory(SavePathEtap)

                    Dim SavePathEtapFile As String = SavePathEtap & Path.GetFileName(FullName)
                    SavePathEtapFile = Replace(SavePathEtapFile, "\\", "\")

                    ' Same three cases as for pictures: new name, file already in the folder, or a
                    ' name clash that needs the user's choice.
                    If Not File.Exists(SavePathEtapFile) Then
                        File.Copy(FullName, SavePathEtapFile)
                        ППзвук = SavePathEtapFile
                    ElseIf Path.GetDirectoryName(FullName) & "\" = SavePathEtap Then
                        ППзвук = SavePathEtapFile
                    Else
                        ' Same minute-plus-millisecond suffix as for pictures, e.g. "Bell.wav"
                        ' becomes "Bell-07045.wav".
                        Dim Индекс As String = Now.Minute.ToString("D2") & Now.Millisecond.ToString("D3")
                        Dim Действие_с_звуком As String = Показать_форму_Выбора_действий_при_сущ_звук(FullName, SavePathEtapFile, Индекс)

                        ' An empty result is treated like "keep the old file": nothing is changed
                        ' and the method returns.
                        If Действие_с_звуком = "Заменить_звуковой_файл" Then
                            File.Copy(FullName, SavePathEtapFile, True)
                            ППзвук = SavePathEtapFile
                        ElseIf Действие_с_звуком = "Добавить_к_звуковому_файлу_индекс" Then
                            Dim SavePathEtapFile01 As String = SavePathEtap & Path.GetFileNameWithoutExtension(FullName) & "-" & Индекс & Path.GetExtension(FullName)
                            File.Copy(FullName, SavePathEtapFile01)
                            ППзвук = SavePathEtapFile01
                        ElseIf Действие_с_звуком = "Не_менять_звуковой_файл" Then
                            ФормА.Focuss.Focus() : Exit Sub
                        ElseIf Действие_с_звуком = "" Then
                            ФормА.Focuss.Focus() : Exit Sub
                        End If

                        Выбор_звук.Close()
                        Выбор_звук.Dispose()
                    End If

                    ' Playback of the previous sound is stopped and the player state refreshed
                    ' before the new file is assigned.
                    NApl.StopAudio()
                    Сост_плеера_тмр.Stop()
                    Обновить_сост_плеера()

                    КН.BackgroundImage = My.Resources.Кн_чёрн_пл

                    ' The mask boxes here and on the main form are reset to the full height of
                    ' their picture boxes for the new sound.
                    Zakr_LL.Height = PB.Height
                    Zakr_RR.Height = PB.Height
                    ФормА.Zakr_LL.Height = ФормА.ЗВ_волна_PB.Height
                    ФормА.Zakr_RR.Height = ФормА.ЗВ_волна_PB.Height

                    ' A path recorded in ППзвук may point to a missing file. In that case the
                    ' three labels together spell a "file does not exist" message, and the panel
                    ' and the path box are marked red.
                    If File.Exists(ППзвук) Then
                        ' Loads the new file into the player; the duration text fills the
                        ' remaining-time label only when it is not empty.
                        NApl.Присвоение_свойств(ППзвук)

                        Dim Длит As String = FF.Длитть_00_00(ППзвук)
                        If Длит <> "" Then Осталось_lbl.Text = Длит

                        Длитть_lbl.Text = ""
                        Позиция_lbl.Text = ""

                        КН.ForeColor = Color.Gainsboro
                        Свва_юнита.ПП_звук_тб.BackColor = Свва_юнита.Цвет_ТБ_нейтр

                        'вписывание волны в КН
                        If Настр.ЗВ_волна_на_ЗВ_панелях_V.Checked Then
                            ФормА.Отрисовать_ЗВ_волну_на_кнопке_КН(ППзвук, КН, True)
                        End If
                    Else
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
                    End If

                    ' Same automatic caption as for pictures, taken from the sound file name.
                    If Настр.Автонадпись_на_КН_V.Checked Then
                        If КН.Bounds.Contains(ПозМыши_в_ЗВ) Then
                            Надпись = Path.GetFileNameWithoutExtension(ППзвук)
                            Надпись = Replace(Надпись, "_", " ", , , CompareMethod.Text)
                            КН.Text = Replace(Надпись, " ±±±± ", vbCr, , , CompareMethod.Text)
                        End If
                    End If

                    КН.BackgroundImage = My.Resources.Кн_чёрн_пл
                End If

                ' Rebuilt for any accepted drop, picture or sound, in the same field order it was
                ' read, with ППкарт at index 3 and ППзвук at index 4.
                Me.Tag = Надпись & "•" & Поле_прив & "•" & Привяз & "•" & ППкарт & "•" & ППзвук & "•" & Громк & "•" & Баланс & "•" & inn & "•" & out & "•" & Звустр & "•" & Способ_запуска_inn.ToString _
                                              & "•" & Способ_останов_out.ToString

                ДеАктивировать_остальн_ЗВпанели()
                Активировать_ЗВ_form()
                Присвоение_параметров_плееру()

            Catch ex As Exception
                ' Handles errors from the sound step and from the Tag rebuild; on error the method
                ' returns before the waveform is reloaded.
                Dim ошибка As String = Replace(ex.Message, " """, vbCr) : ошибка = Replace(ошибка, """ ", vbCr) : ошибка = Replace(ошибка, """,", vbCr) : ошибка = Replace(ошибка, ". ", "." & vbCr)
                ФормА.В_Подсказки("Ошибка drug-n-drop звукового файла" & vbCr & ИмяФайла & "." & Ростш & vbCr & "ЗВ панели" & vbCr & Надпись & vbCr & vbCr & ошибка, "Lemon")
                Focuss.Focus() : Exit Sub
            End Try

            ФормА.Зел_маркер_fraction = -1
            ФормА.Load_wave_form(ППзвук)

            ' The playback-progress image is reset to zero width for the new sound.
            Begunok_Img.Width = 0
            Отразить_Свва_юнита()

            ' Keeps any message panel shown during the drop above the other windows.
            If ФормА.Tablo.Visible Then ФормА.Tablo.BringToFront()
            ФормА.Focuss.Focus()
        End If

    End Sub
#End Region

End Class
