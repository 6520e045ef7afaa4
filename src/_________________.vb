' Declares the state of a partial borderless-style audio form: designer construction and disposal,
' a user32 SendMessage import with hit-test constants, mouse-drag flags and coordinates,
' per-channel smoothing accumulators, and NAudio player and device objects.
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class ЗВ_form
    Inherits Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    <DllImport("user32.dll", EntryPoint:="SendMessage", CharSet:=CharSet.Auto)>
    Private Shared Function SendMessage(hWnd As IntPtr, msg As Integer,
                                       wParam As Integer, lParam As Integer) As Integer
    End Function

#Region "ДЕЛЕНИЕ НА ОБЛАСТИ"
    ''' <summary>
    ''' These are the non-client hit-test message and the hit-test code that marks a point as
    ''' caption area.
    ''' </summary>
    Private Const WM_NCHITTEST As Integer = &H84
    Private Const HTCAPTION As Integer = 2
#End Region

    ''' <summary>
    ''' These are declared without As, so both are typed Object.
    ''' </summary>
    Public BarX, BarY 'Переменные для перетаскивания формы
    Dim Moving As Boolean = False, MouseDownX, MouseDownY As Integer

    Private Const EM_FINDTEXT As Integer = 65

    Private isDragging_ЗВ As Boolean = False

    ''' <summary>
    ''' The smoothed squared channel levels start at zero.
    ''' </summary>
    Private _emaLeftSq As Double = 0.0
    Private _emaRightSq As Double = 0.0
    ''' <summary>
    ''' The 0.8 factor must stay within 0.0 to 1.0.
    ''' </summary>
    Private _vuRmsAlpha As Double = 0.8 ' коэффициент экспоненциального сглаживания (0.0..1.0)

    Public NApl As New AudioPlayer("")
    Private isDragging_LR As Boolean = False
    Private dragStartPoint_LR As Point

    ' NAudio объекты
    Private audioFile As NAudio.Wave.AudioFileReader
    Dim dev_N As Integer



    Public ЗВ_dev As NAudio.CoreAudioApi.MMDevice
    Public TTop As Integer


    ' Положение ролика, у конкретного звукового устройства
    Dim LL As Integer = 0

    Private Шаг As Single

End Class
