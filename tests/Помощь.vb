' Gives the tests one background STA thread that runs a WinForms message loop, plus helpers for
' temporary folders and WAV files. The thread starts the first time НаUI is called, and a hidden
' Control created on it is the target for Invoke. A 100 ms timer on the same thread closes
' dialogs: it answers InputBox-like forms from Вводы and message boxes from Ответы, and records
' each message box's text in Сообщения. A test must queue its answers before it runs the action
' that opens the dialog. Ждать polls a condition through НаUI until it is true or the time runs
' out.
Imports System.Threading

<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

''' <summary>
''' Общее для тестов: поток окон программы (со своим циклом сообщений), ответы на MessageBox,
''' временные папки и WAV файлы, которые тесты пишут сами.
''' </summary>
Module Помощь

    ''' <summary>
    ''' Created on the window thread, so its handle is the Invoke target for НаUI; once it is not
    ''' Nothing, the thread counts as started.
    ''' </summary>
    Private Якорь As Control
    ''' <summary>Ответы на следующие окна MessageBox/MsgBox; без ответа окно закрывается как No/OK.</summary>
    Public Ответы As New Queue(Of DialogResult)
    ''' <summary>Тексты всех окон сообщений, закрытых помощником.</summary>
    Public Сообщения As New List(Of String)
    ''' <summary>Ввод для следующих окон InputBox; Nothing или пустая очередь: Cancel.</summary>
    Public Вводы As New Queue(Of String)

    Private Sub Запустить_поток_окон()
        If Якорь IsNot Nothing Then Exit Sub
        ' The caller blocks until the anchor has a handle and the timer runs; Invoke on a control
        ' whose handle is not yet created would throw.
        Dim Готово As New ManualResetEvent(False)
        Dim Поток As New Thread(Sub()
                                    Якорь = New Control()
                                    Якорь.CreateControl()
                                    ' A WinForms timer ticks through the message loop of the
                                    ' thread that created it. A modal dialog runs its own nested
                                    ' loop, so the timer still ticks while MessageBox or InputBox
                                    ' blocks inside an Invoke'd action.
                                    Dim Т As New Windows.Forms.Timer With {.Interval = 100}
                                    AddHandler Т.Tick, AddressOf Закрыть_окна_сообщений
                                    Т.Start()
                                    Готово.Set()
                                    ' Runs with no main form until the process exits; IsBackground
                                    ' lets the test host end without stopping this loop.
                                    Application.Run()
                                End Sub)
        Поток.SetApartmentState(ApartmentState.STA)
        Поток.IsBackground = True
        Поток.Start()
        Готово.WaitOne()
    End Sub

    Private Sub Закрыть_окна_сообщений(sender As Object, e As EventArgs)
        ' The snapshot keeps the loop valid when setting DialogResult closes forms and changes
        ' OpenForms.
        For Each Окно As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Only a modal window of exactly the base Form type counts as an InputBox; the
            ' program's own Form subclasses, such as Input_boxx, are skipped and tests drive them
            ' by hand.
            If Окно.GetType() Is GetType(Form) AndAlso Окно.Modal Then ' InputBox
                ' An empty queue, or a queued Nothing, gives Cancel; any other string is typed
                ' into the first TextBox and confirmed with OK.
                Dim Ввод = If(Вводы.Count > 0, Вводы.Dequeue(), Nothing)
                If Ввод IsNot Nothing Then Окно.Controls.OfType(Of TextBox).First().Text = Ввод
                Окно.DialogResult = If(Ввод Is Nothing, DialogResult.Cancel, DialogResult.OK)
                Continue For
            End If
            If Not Окно.GetType().Name.Contains("MessageBox") Then Continue For
            ' Joins every private string field of the box, so the caption and the message text end
            ' up in one entry; tests match entries with Contains.
            Dim Текст = String.Join(" ", Окно.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                     Where(Function(f) f.FieldType Is GetType(String)).Select(Function(f) CStr(f.GetValue(Окно))))
            Сообщения.Add(Текст)
            Окно.DialogResult = If(Ответы.Count > 0, Ответы.Dequeue(), DialogResult.No)
        Next
    End Sub

    ''' <summary>
    ''' Runs the action synchronously on the window thread. An exception is caught there and thrown
    ''' again on the test thread, keeping its message and the original as InnerException.
    ''' </summary>
    Sub НаUI(Действие As Action)
        Запустить_поток_окон()
        Dim Ошибка As Exception = Nothing
        Якорь.Invoke(Sub()
                         Try
                             Действие()
                         Catch ex As Exception
                             Ошибка = ex
                         End Try
                     End Sub)
        If Ошибка IsNot Nothing Then Throw New Exception(Ошибка.Message, Ошибка)
    End Sub

    ''' <summary>
    ''' Invoke is synchronous, so the closure has set Итог before it is returned.
    ''' </summary>
    Function НаUI(Of T)(Функция As Func(Of T)) As T
        Dim Итог As T
        НаUI(Sub() Итог = Функция())
        Return Итог
    End Function

    ''' <summary>Ждёт, пока условие (проверяемое в потоке окон) не станет истинным.</summary>
    Function Ждать(Условие As Func(Of Boolean), Optional Мс As Integer = 10000) As Boolean
        ' The condition is checked at least once even when Мс is 0; with the default 10000 ms and
        ' 50 ms sleeps that is about 200 checks.
        Dim Конец = Date.Now.AddMilliseconds(Мс)
        Do
            If НаUI(Условие) Then Return True
            Thread.Sleep(50)
        Loop While Date.Now < Конец
        Return False
    End Function

    Function Врем_папка() As String
        ' The "N" format gives 32 hex digits with no dashes, so each call gets a new, empty
        ' folder; nothing here deletes it.
        Dim Папка = Path.Combine(Path.GetTempPath(), "jalbevia_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Папка)
        Return Папка
    End Function

    ''' <summary>Пишет WAV (16 бит, моно): синус 440 Гц заданной длительности.</summary>
    Function Записать_WAV(Файл As String, Секунд As Double, Optional Частота As Integer = 8000) As String
        ' The parent folder must exist before WaveFileWriter opens the file.
        Directory.CreateDirectory(Path.GetDirectoryName(Файл))
        Using Писатель As New NAudio.Wave.WaveFileWriter(Файл, New NAudio.Wave.WaveFormat(Частота, 16, 1))
            ' Sample count is CInt(seconds × rate): 1 s at 8000 Hz writes samples 0 to 7999.
            ' Amplitude 0.5 is half of full scale after 16-bit conversion.
            For i = 0 To CInt(Секунд * Частота) - 1
                Писатель.WriteSample(CSng(0.5 * Math.Sin(2 * Math.PI * 440 * i / Частота)))
            Next
        End Using
        Return Файл
    End Function

End Module

''' <summary>Окна программы по умолчанию (My.Forms, в потоке окон), как их зовёт сама программа.</summary>
Module Формы
    ''' <summary>
    ''' Each property returns the program's My.Forms default instance, which is created on first
    ''' access. Tests read these inside НаUI so the forms live on the window thread.
    ''' </summary>
    ReadOnly Property ФормА As ФормА
        Get
            Return Jalbevia.My.MyProject.Forms.ФормА
        End Get
    End Property
    ReadOnly Property Настр As Настр
        Get
            Return Jalbevia.My.MyProject.Forms.Настр
        End Get
    End Property
    ReadOnly Property Свва_юнита As Свва_юнита
        Get
            Return Jalbevia.My.MyProject.Forms.Свва_юнита
        End Get
    End Property
    ReadOnly Property About As About
        Get
            Return Jalbevia.My.MyProject.Forms.About
        End Get
    End Property
    ReadOnly Property Registr_Frm As Registr_Frm
        Get
            Return Jalbevia.My.MyProject.Forms.Registr_Frm
        End Get
    End Property
    ReadOnly Property Preload As Preload
        Get
            Return Jalbevia.My.MyProject.Forms.Preload
        End Get
    End Property
    ReadOnly Property Выбор_звук As Выбор_звук
        Get
            Return Jalbevia.My.MyProject.Forms.Выбор_звук
        End Get
    End Property
    ReadOnly Property Выбор_карт As Выбор_карт
        Get
            Return Jalbevia.My.MyProject.Forms.Выбор_карт
        End Get
    End Property
    ReadOnly Property Рамка_захвата As Рамка_захвата
        Get
            Return Jalbevia.My.MyProject.Forms.Рамка_захвата
        End Get
    End Property
    ReadOnly Property Выбор_привязки_к_фразе As Выбор_привязки_к_фразе
        Get
            Return Jalbevia.My.MyProject.Forms.Выбор_привязки_к_фразе
        End Get
    End Property
    ReadOnly Property Папка_врем_хранения_ЗВ_файла As Папка_врем_хранения_ЗВ_файла
        Get
            Return Jalbevia.My.MyProject.Forms.Папка_врем_хранения_ЗВ_файла
        End Get
    End Property
    ReadOnly Property Шрифты As Шрифты
        Get
            Return Jalbevia.My.MyProject.Forms.Шрифты
        End Get
    End Property
    ReadOnly Property Input_boxx As Input_boxx
        Get
            Return Jalbevia.My.MyProject.Forms.Input_boxx
        End Get
    End Property
End Module
