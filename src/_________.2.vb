' Designer-side half of a partial Windows Forms window. Its constructor builds the controls
' through InitializeComponent, and its Dispose override frees the component container before
' handing off to the base form. It declares the WithEvents control fields, the constants and point
' used for dragging the form by its body, and public colour and Boolean settings shared with other
' code.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Свва_юнита
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the container throws.
        Try
            ' The container is freed only on explicit disposal, not from a finalizer, and only if
            ' it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Typed as Object, so any value fits and member calls resolve late; both start as Nothing.
    ''' </summary>
    Public BarX As Object
    Public BarY As Object
    ''' <summary>
    ''' With WithEvents, reassigning a control field moves its Handles-bound handlers from the old
    ''' control to the new one.
    ''' </summary>
    Friend WithEvents Из_назв_звук_в_надпись_КН_кн As Button
    Friend WithEvents Из_назв_карт_в_надпись_КН_кн As Button
    Friend WithEvents Вернуть_надпись_кн As Button
    Friend WithEvents Расш_карт_lbl As Label
    Friend WithEvents Размр_карт_lbl As Label
    Friend WithEvents Объём_карт_lbl As Label
    Friend WithEvents Назвв_карт_lbl As Label
    Friend WithEvents Картинку_из_БО_кн As Button
    Friend WithEvents Открыть_мал_картинку_в_Paintе_кн As Button
    Friend WithEvents Открыть_исх_картинку_из_БО_в_Paintе_кн As Button
    Friend WithEvents Размер_карт_БО_lbl As Label
    Friend WithEvents PB_предв_просм As PictureBox
    Friend WithEvents Захват_картинок_кн As Button
    Friend WithEvents Очередь_lbl As Label
    Friend WithEvents Прослушка_кн As Button
    Friend WithEvents PB_48 As PictureBox
    Friend WithEvents Поясн_к_PB_предв_просм_lbl As Label

    ' Эта штука позволяет таскать таблицу за любое место
    Const WM_NCHITTEST = 132
    ''' <summary>
    ''' 132 is the Win32 WM_NCHITTEST message (0x84), and 2 is the HTCAPTION hit-test result,
    ''' meaning the title bar.
    ''' </summary>
    Const HTCAPTION = 2

    ''' <summary>
    ''' New Boolean yields False, so no move is in progress at start.
    ''' </summary>
    Dim Moving As New Boolean

    Dim drag_Start_point_Свва_юнита As Point ' Точка начала перетаскивания

    Public Цвет_ТБ_нейтр As Color = Color.FromArgb(194, 194, 176)
    Public Редактируемая_ЗВ_form As Form ' Нужно для передачи _ИД на ЗВ_форм

    ''' <summary>
    ''' These public flags all default to False.
    ''' </summary>
    Public В_сАмом_углу_bln As Boolean
    Public НЕ_в_сАмом_углу_bln As Boolean
    Public НЕ_привязана_к_осн_окну As Boolean
    Public Прилипать_Карт_панели_к_осн_окну_LL As Boolean
    Public Прилипать_Карт_панели_к_осн_окну_RR As Boolean
    Public Способ_запуска_inn As Boolean
    Public Способ_останов_out As Boolean
    Public Flip_БО_по_горизонт As Boolean
    Public Flip_РЗ_по_горизонт As Boolean

    ''' <summary>
    ''' Until InitializeComponent runs, the WithEvents control fields hold Nothing, so any added
    ''' setup must follow this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
