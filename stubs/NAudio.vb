' Stand-in for NAudio's WaveOutEvent (winmm.dll) and MMDeviceEnumerator/MMDevice (Core Audio, ole32),
' which exist only on Windows: two pretend output devices; playback pulls samples at the sound's own
' rate into no device and keeps each device's last peaks for its meter.
Imports System.Threading
Imports NAudio.CoreAudioApi

Namespace Global.NAudio.Wave
    Public Class WaveOutEvent
        Implements IWavePlayer
        Private ReadOnly ctx As SynchronizationContext = SynchronizationContext.Current
        Private src As IWaveProvider, cur As Object, st As PlaybackState
        Public Property DeviceNumber As Integer
        ''' <summary>
        ''' Volume only scales the peaks the meters report; no sound is produced, unlike the real
        ''' player, which sets the output level.
        ''' </summary>
        Public Property Volume As Single = 1 Implements IWavePlayer.Volume
        Public Event PlaybackStopped As EventHandler(Of StoppedEventArgs) Implements IWavePlayer.PlaybackStopped

        Public ReadOnly Property PlaybackState As PlaybackState Implements IWavePlayer.PlaybackState
            Get
                Return st
            End Get
        End Property

        Public Sub Init(p As IWaveProvider) Implements IWavePlayer.Init
            src = p
        End Sub

        Public Sub Play() Implements IWavePlayer.Play
            SyncLock Me
                If src Is Nothing Then Throw New InvalidOperationException("Init first")
                If st = PlaybackState.Stopped Then
                    Dim tok As New Object, p = src, dev = DeviceNumber
                    cur = tok
                    Dim t As New Thread(Sub() Run(tok, p, dev)) With {.IsBackground = True}
                    t.Start()
                End If
                st = PlaybackState.Playing
            End SyncLock
        End Sub

        Public Sub Pause() Implements IWavePlayer.Pause
            SyncLock Me
                If st = PlaybackState.Playing Then st = PlaybackState.Paused
            End SyncLock
        End Sub

        Public Sub [Stop]() Implements IWavePlayer.Stop
            SyncLock Me
                cur = Nothing : st = PlaybackState.Stopped
            End SyncLock
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
        End Sub

        ' One thread per play; Stop or the source's end finishes it, then PlaybackStopped goes to
        ' the creating thread's context.
        Private Sub Run(tok As Object, p As IWaveProvider, dev As Integer)
            Dim f = p.WaveFormat, n = Math.Max(1, f.AverageBytesPerSecond \ 20 \ f.BlockAlign) * f.BlockAlign
            Dim b(n - 1) As Byte, r As Integer, err As Exception = Nothing
            Try
                Do
                    SyncLock Me
                        If tok IsNot cur Then Exit Do
                        r = If(st = PlaybackState.Paused, -1, p.Read(b, 0, n))
                    End SyncLock
                    If r = 0 Then Exit Do
                    If r < 0 Then MMDevice.Peak(dev, b, 0, f, 0) : Thread.Sleep(20) : Continue Do
                    MMDevice.Peak(dev, b, r, f, Volume)
                    Thread.Sleep(CInt(r * 1000L \ f.AverageBytesPerSecond))
                Loop
            Catch ex As Exception
                err = ex
            End Try
            SyncLock Me
                If tok Is cur Then cur = Nothing : st = PlaybackState.Stopped
            End SyncLock
            MMDevice.Peak(dev, b, 0, f, 0)
            Dim a As New StoppedEventArgs(err)
            If ctx Is Nothing Then RaiseEvent PlaybackStopped(Me, a) Else ctx.Post(Sub(o) RaiseEvent PlaybackStopped(Me, a), Nothing)
        End Sub
    End Class
End Namespace

Namespace Global.NAudio.CoreAudioApi
    Public Class MMDeviceEnumerator
        Public Function EnumerateAudioEndPoints(flow As DataFlow, state As DeviceState) As List(Of MMDevice)
            ' The same two devices come back whatever flow and state are asked for, unlike Core
            ' Audio, which lists the machine's actual endpoints matching both filters.
            Return New List(Of MMDevice) From {New MMDevice(0, "Speakers"), New MMDevice(1, "Headphones")}
        End Function
    End Class

    Public Class MMDevice
        Friend Shared ReadOnly Pk(1, 1) As Single ' device, channel
        Public ReadOnly Property ID As String
        Public ReadOnly Property FriendlyName As String
        Public ReadOnly Property DeviceFriendlyName As String
        Public ReadOnly Property AudioMeterInformation As AudioMeterInformation

        Friend Sub New(n As Integer, kind As String)
            ID = "{0.0.0.00000000}.{00000000-0000-0000-0000-00000000000" & n & "}"
            DeviceFriendlyName = "Out " & (n + 1) & " stand-in"
            FriendlyName = kind & " (" & DeviceFriendlyName & ")"
            AudioMeterInformation = New AudioMeterInformation(n)
        End Sub

        ' Records the peaks of r bytes (float or 16-bit) just played on device dev.
        Friend Shared Sub Peak(dev As Integer, b As Byte(), r As Integer, f As NAudio.Wave.WaveFormat, vol As Single)
            If dev < 0 Or dev > 1 Then Return
            Dim m(1) As Single, w = f.BitsPerSample \ 8
            For i = 0 To r - w Step w
                Dim v = If(w = 4, BitConverter.ToSingle(b, i), BitConverter.ToInt16(b, i) / 32768.0F)
                Dim c = Math.Min((i \ w) Mod f.Channels, 1)
                m(c) = Math.Max(m(c), Math.Abs(v))
            Next
            If f.Channels = 1 Then m(1) = m(0)
            Pk(dev, 0) = m(0) * vol : Pk(dev, 1) = m(1) * vol
        End Sub
    End Class

    Public Class AudioMeterInformation
        Private ReadOnly n As Integer
        Friend Sub New(n As Integer)
            Me.n = n
        End Sub
        Public ReadOnly Property PeakValues(channel As Integer) As Single
            Get
                Return If(channel < 0 Or channel > 1, 0, MMDevice.Pk(n, channel))
            End Get
        End Property
    End Class
End Namespace
