' A Windows Forms form class whose fields hold its controls, the user32 ShowWindow import with its
' command constants, and a few public and private state values. The constructor builds the
' controls through InitializeComponent. Dispose frees the components container before the base
' form tears down.
Imports System.Security.Principal

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Настр
    Inherits System.Windows.Forms.Form

    'Требуется для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets handler methods attach with Handles clauses, so assigning
    ''' a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Выбор_файла_ехе_ПП_аудио_ред_2_кн As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents ПП_ехе_аудио_ред_1_тб As TextBox
    Friend WithEvents Выбор_файла_ехе_ПП_аудио_ред_1_кн As Button
    Friend WithEvents Label11 As Label
    Friend WithEvents ЗВ_волна_на_ЗВ_панелях_V As CheckBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Старт_I_V As CheckBox
    Friend WithEvents Предупрежд_о_низк_уровне_шт_громк_V As CheckBox
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Надпись_LL_тчк As RadioButton
    Friend WithEvents Надпись_RR_тчк As RadioButton
    Friend WithEvents Надпись_CC_тчк As RadioButton
    Friend WithEvents Шаблоны_на_весь_экран_V As CheckBox
    Friend WithEvents Прокручивать_ЗВ_панели_V As CheckBox
    Friend WithEvents Пост_ЗВ_устрво_GrBox As GroupBox
    Friend WithEvents Всегда_использовать_это_ЗВ_устрво_V As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Положение_ЗВ_панелей_grbox As GroupBox
    Friend WithEvents Ниже_фразы_привязки_тчк As RadioButton
    Friend WithEvents На_уровне_фразы_привязки_тчк As RadioButton
    Friend WithEvents ЗВ_устрва_табл As DataGridView
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents Автонадпись_на_КН_V As CheckBox
    Friend WithEvents nn_II As DataGridViewTextBoxColumn
    Friend WithEvents ID_II As DataGridViewTextBoxColumn
    Friend WithEvents Полн_назв_II As DataGridViewTextBoxColumn
    Friend WithEvents Кртк_назв_II As DataGridViewTextBoxColumn
    Friend WithEvents Наушники_II As DataGridViewImageColumn
    Friend WithEvents Label12 As Label
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Пров_наличие_нов_верс_кн As Button
    Friend WithEvents При_запуске_прогр_тчк As RadioButton
    Friend WithEvents Проверять_только_вручную_тчк As RadioButton
    Friend WithEvents Активировать_след_ЗВ_V As CheckBox
    Friend WithEvents Справа_от_осн_окна_тчк As RadioButton
    Friend WithEvents Слева_от_осн_окна_тчк As RadioButton
    Friend WithEvents НЕпривязана_к_осн_окну_тчк As RadioButton
    Friend WithEvents Оставлять_зел_заливку_при_ост_ролика_V As CheckBox
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents Label2 As Label

    ''' <summary>
    ''' ShowWindow takes a window handle and a show command, such as SW_MINIMIZE (6) or SW_RESTORE
    ''' (9) below.
    ''' </summary>
    Private Declare Function ShowWindow Lib "user32" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Integer


    ''' <summary>
    ''' WM_NCHITTEST (&amp;H84) is the Win32 hit-test message, and HTCAPTION (2) is the reply that
    ''' marks a point as the title bar.
    ''' </summary>
    Const WM_NCHITTEST As Integer = &H84
    Const HTCAPTION As Integer = 2
    ''' <summary>
    ''' BarX and BarY are declared without a type, so they are Object and can hold any value.
    ''' </summary>
    Public BarX
    Public BarY
    Dim Moving As Boolean = False
    Dim MouseDownX, MouseDownY As Integer


    Public ID_пост_ЗВ_устрва As String
    Const SW_MINIMIZE As Integer = 6
    Const SW_RESTORE As Integer = 9


    Dim S4_зк_сл As Integer
    Dim S4_зк_сп As Integer
    Public ID_устрва_прослушки As String

    ''' <summary>
    ''' Short holds only -32768 to 32767, so any row number stored here must stay in that range.
    ''' </summary>
    Dim N_акт_строки As Short
    Public Пров_свежей_версии_прогр_по_кнопке As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure MyBase.Dispose still runs even if components.Dispose throws.
        Try
            ' The container is released only on an explicit Dispose, where disposing is True, and
            ' only if it was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
