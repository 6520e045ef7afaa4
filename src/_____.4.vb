' Declares fields, constants and native Windows imports for one part of a partial form class, with
' no methods of its own. Audio state uses NAudio types: a waveform bitmap, file readers, a player,
' and marker and view positions held as Double fractions. The user32 and kernel32 imports cover
' caret hiding, working set trimming, message sending and window showing. The WithEvents control
' fields let Handles clauses in the class bind to the events of these buttons, labels, pictures,
' grid columns and timer.
Imports System.Runtime.InteropServices
Imports NAudio.Wave


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ФормА
    Inherits System.Windows.Forms.Form

#Region "Вейвформа сделать"
    Public waveBmp As Bitmap
    Dim waveBmp_КН As Bitmap
    Public audioReaderForPlay As AudioFileReader
    Dim waveOut As IWavePlayer
    Public Зел_маркер_fraction As Double
    Public Бел_маркер_fraction As Double

    Private viewStartFrac As Double ' 0.0 … 1.0
    Public viewLengthFrac As Double ' 0.0 … 1.0 (доля от SoundLen)

    ''' <summary>
    ''' Declared as Long so that sample counts above Integer's limit of about 2.1 billion still fit.
    ''' </summary>
    Private totalSamples As Long

#End Region


#Region "Проявление формы"
    ''' <summary>
    ''' The user32 function takes the handle of the window that owns the caret and returns False if
    ''' it fails.
    ''' </summary>
    <DllImport("user32.dll")> Private Shared Function HideCaret(ByVal hWnd As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' Passing -1 for both sizes asks Windows to trim the process working set, and SetLastError
    ''' lets Marshal.GetLastWin32Error read the failure code.
    ''' </summary>
    <DllImport("kernel32.dll", SetLastError:=True)> Private Shared Function SetProcessWorkingSetSize(ByVal hProcess As IntPtr, ByVal dwMinimumWorkingSetSize As Integer, ByVal dwMaximumWorkingSetSize As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Sent through SendMessage, this edit-control message scrolls by wParam characters
    ''' horizontally and lParam lines vertically.
    ''' </summary>
    Private Const EM_LINESCROLL As Integer = &HB6
    ''' <summary>
    ''' Through the Alias, this binds to the ANSI export, and all three arguments travel as 32-bit
    ''' integers.
    ''' </summary>
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" _
        (ByVal hWnd As IntPtr, ByVal Msg As Int32, ByVal wParam As Int32, ByVal lParam As Int32) As Int32
    ''' <summary>
    ''' Answering this hit-test message with HTCAPTION makes Windows treat the point as the title
    ''' bar, so a drag there moves the window.
    ''' </summary>
    Const WM_NCHITTEST As Integer = &H84
    Const HTCAPTION As Integer = 2

    ''' <summary>
    ''' With no As clause these are Object, so any value fits and operations on them are late bound,
    ''' as with devices further down.
    ''' </summary>
    Public BarX
    Public BarY

    'Форма
    Private drag_Start_point_ФормА As Point
    Dim is_Dragging_ages As Boolean

    Dim NIZ As Integer
    Dim ПРАВО As Integer

    Private startPoint_Tablo As System.Drawing.Point
    Private startPoint_Подск As System.Drawing.Point

    Public Идёт_загрузка_программы As Boolean

    Public devices
    Dim Папка_хранения_спектаклей_пред As String
    Dim Очищать_спектакль As Boolean
    Public Идёт_загрузка_спектакля As Boolean
    Dim Об_успешной_прорисовке_волн_на_КНопках_НЕ_сообщать As Boolean
    Dim Папка_спектаклей As String
    ''' <summary>
    ''' Short caps these counters at 32767.
    ''' </summary>
    Dim Прорисовано_ЗВ_волн As Short
    Dim Не_прорисовано_волн As Short
    Public НЕ_найдено_КЛЮЧ_слов As Short
    Public Пред_выбранная_selection As Integer
    Dim Сохранение_резервное As Boolean

#End Region

#Region "Translucent Форма"
    ''' <summary>
    ''' These are nCmdShow values for ShowWindow: 6 minimizes the window and 9 restores it to its
    ''' earlier size and position.
    ''' </summary>
    Private Const SW_MINIMIZE As Integer = &H6
    Private Const SW_RESTORE As Integer = &H9
    Private Declare Function ShowWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Integer
#End Region

    Public Идёт_добавление_ЗВ_панели As Boolean
    Public Добавить_панель_кн_нажата As Boolean

    ''' <summary>
    ''' UShort keeps these values between 0 and 65535.
    ''' </summary>
    Public Несущ_карт As UShort
    Public Несущ_звук As UShort

    Public TXT_панель_с_назначенным_автоСТОПом As TXT_form

#Region "Громкость"
    Private mouseOffset_гр As System.Drawing.Point

#End Region

#Region "Панорама"
    Private mouseOffset_LR As System.Drawing.Point

    Dim PAN As Integer
#End Region

    Dim Акт_ЗВ_панель As ЗВ_form

#Region "CPU_RAM"
    Private CPU As Byte
    Private CPU_сум As Byte
    Private CPU_сра As Byte
    Dim CPU_пред As Byte
#End Region

    Private Назв_исх_спектакля As String
    Private Назв_нов_спектакля As String

    Dim S4_is As Integer
    Dim S4_ок As Integer

    Public С4mm_ic_bl As Decimal
    Public С4mm_ic_ee As Decimal
    Public С4mm_ic_pn As Decimal
    Public С4mm_ic_wp As Decimal
    Public С4mm_ic_w_bl As Decimal
    Public С4mm_ic_w_wm As Decimal
    Public С4mm_ic_w_pn As Decimal
    Public С4mm_ic_w_wp As Decimal


#Region "Выделение форм"
    Dim selectionRect As Rectangle


    Private isSelecting As Boolean
    Private selectionStartPoint As Point
    ''' <summary>
    ''' Created with the form, so the list is never Nothing at the start, and being Public it can be
    ''' changed from outside the class.
    ''' </summary>
    Public selectedForms As New List(Of Form)
    Private dragStartPoint As Point
#End Region

    Dim Нормализовывать As Boolean
    Dim e_Delta As Integer
    Dim audioReaderFor_белый_маркер As AudioFileReader
    ' Переменные для отслеживания воспроизведённой части трека (в пикселях для наглядности)
    Dim playedPixels As Integer

#Region "взять в кавычки"
    Private waveViewStart As Double      ' Начальное смещение видимой части (в долях от всей длины: 0.0 – 1.0)
    Private waveViewLength As Double     ' Доля всей длины, отображаемая (1.0 = вся дорожка)
    ''' <summary>
    ''' At 0.001 the narrowest view shows one thousandth of the track, which is a 1000-fold zoom
    ''' over the full view of 1.0.
    ''' </summary>
    Private Const WaveViewMinLength As Double = 0.001 ' Минимальный размер окна просмотра (можно менять)
    Private Const WaveViewMaxLength As Double = 1.0   ' Максимальный размер (вся дорожка)

#End Region


    Private components As System.ComponentModel.IContainer

    Friend WithEvents График_влево_кн As Button
    Friend WithEvents График_вправо_кн As Button
    Friend WithEvents Tablo_CENTR_lbl As Label
    Friend WithEvents Громк_служ_lbl As Label
    Friend WithEvents Полз_ГР_кн As Button
    Friend WithEvents Полз_LR_кн As Button
    Friend WithEvents Lunka_дв_LR_pnl As Panel
    Friend WithEvents Пан_служ_lbl As Label
    Friend WithEvents Нормализация_ЗВ_волны_кн As Button
    Friend WithEvents Ind_RR As PictureBox
    Friend WithEvents Zakr_LL As PictureBox
    Friend WithEvents Ind_LL As PictureBox
    Friend WithEvents Zakr_RR As PictureBox
    Friend WithEvents Прижать_к_ЛЕВОМУ_краю_кн As Button
    Friend WithEvents Прижать_к_ПРАВОМУ_краю_кн As Button
    Friend WithEvents nn_II As DataGridViewTextBoxColumn
    Friend WithEvents ID_II As DataGridViewTextBoxColumn
    Friend WithEvents Полн_назв_II As DataGridViewTextBoxColumn
    Friend WithEvents Кртк_назв_II As DataGridViewTextBoxColumn
    Friend WithEvents Метка_акт_ЗВ_панели_PB As PictureBox
    Friend WithEvents Сохр_маркер_кн As Button
    Friend WithEvents Обнов_маркеры_кн As Button
    Friend WithEvents Play_II_кн As Button
    Friend WithEvents Обнов_маркеры_тмр As Timer
    Friend WithEvents Сохр_спектакль_как_кн As Button

End Class
