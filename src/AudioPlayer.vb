' Plays one audio file with NAudio through a fixed chain: AudioFileReader, then
' VolumeSampleProvider, then BalanceSampleProvider, then SampleProviderProxy, then
' MeteringSampleProvider, which feeds a WaveOutEvent. Because the device is initialised on the
' meter, and the meter reads from the proxy, the Switch methods can reroute the proxy during
' playback without re-initialising the device. The constructor only creates a device, so
' Присвоение_свойств must run before Play to build the chain. Переназначить_ЗВ_Устрво rebuilds the
' device on the edited form's NApl, and errors go to ФормА.В_Tablo instead of being thrown.
Option Compare Text
Imports System.IO
Imports NAudio.Wave

Public Class AudioPlayer


    ''' <summary>
    ''' These are public because Переназначить_ЗВ_Устрво reads and overwrites the same fields on the
    ''' NApl instance of the edited ЗВ_form.
    ''' </summary>
    Public audioFile_Reader As AudioFileReader
    Public waveOut As WaveOutEvent
    Public volumeProvider As NAudio.Wave.SampleProviders.VolumeSampleProvider
    Public balanceProvider As BalanceSampleProvider

    Public Event PlaybackEnded()

    ' Для метра VU (источник — метеринг провайдер, а не сам audioFile_Reader)
    Public metering As NAudio.Wave.SampleProviders.MeteringSampleProvider

    ''' <summary>
    ''' Each holds the largest sample value of the last block the meter reported, for channel 0 and
    ''' channel 1; they are reset to 0 when that data is missing or fails.
    ''' </summary>
    Public LastPeakLeft As Single = 0.0F
    Public LastPeakRight As Single = 0.0F

    ' Прокси для переключения/«подмены» цепочки без пересоздания waveOut
    Private proxy As SampleProviderProxy

    ''' <summary>
    ''' An empty path leaves every field Nothing; a later Присвоение_свойств or Play has to create
    ''' the device.
    ''' </summary>
    Sub New(ByVal ППЗвук As String)
        If ППЗвук = "" Then
            Exit Sub
        End If
        waveOut = New WaveOutEvent()
        AddHandler waveOut.PlaybackStopped, AddressOf WaveOut_PlaybackStopped
    End Sub

    ''' <summary>
    ''' Builds the whole chain for the file at ППЗвук and initialises the device on the meter.
    ''' </summary>
    Sub Присвоение_свойств(ByVal ППЗвук As String)
        If ППЗвук = "" Then
            Exit Sub
        End If
        Try
            audioFile_Reader = New AudioFileReader(ППЗвук)

            waveOut = New WaveOutEvent()
            If waveOut Is Nothing Then
                waveOut = New WaveOutEvent()
                AddHandler waveOut.PlaybackStopped, AddressOf WaveOut_PlaybackStopped
            End If

            ' Balance starts at 0, so both channels pass at full gain until SetPannnn or Баланс
            ' changes it.
            volumeProvider = New NAudio.Wave.SampleProviders.VolumeSampleProvider(audioFile_Reader)
            balanceProvider = New BalanceSampleProvider(volumeProvider, 0.0F)

            ' Создаём прокси, чтобы можно было менять источник без пересоздания waveOut
            proxy = New SampleProviderProxy() With {.Source = balanceProvider}

            ' Создаём metering на прокси — он останется стабильным
            metering = New NAudio.Wave.SampleProviders.MeteringSampleProvider(proxy)

            ' Подписываемся на события метра
            AddHandler metering.StreamVolume, Sub(s, a)
                                                  Try
                                                      ' Index 0 is the left channel and index 1 the right;
                                                      ' for a mono file only the left value is set and the
                                                      ' right stays 0.
                                                      If a.MaxSampleValues IsNot Nothing AndAlso a.MaxSampleValues.Length > 0 Then
                                                          LastPeakLeft = a.MaxSampleValues(0)
                                                      Else
                                                          LastPeakLeft = 0.0F
                                                      End If

                                                      If a.MaxSampleValues IsNot Nothing AndAlso a.MaxSampleValues.Length > 1 Then
                                                          LastPeakRight = a.MaxSampleValues(1)
                                                      Else
                                                          LastPeakRight = 0.0F
                                                      End If
                                                  Catch
                                                      LastPeakLeft = 0.0F
                                                      LastPeakRight = 0.0F
                                                  End Try
                                              End Sub


            If waveOut Is Nothing Then
                waveOut = New WaveOutEvent()
                AddHandler waveOut.PlaybackStopped, AddressOf WaveOut_PlaybackStopped
            End If
            ' Инициализируем waveOut — теперь с metering (основанным на прокси)
            waveOut.Init(metering)

            ' Called in this order, the two calls leave the proxy on balanceProvider, where it
            ' started.
            SwitchToVolumeProvider()

            SwitchToBalanceProvider()
        Catch ex As Exception
            ' Puts each quoted part and sentence of the error on its own line; for example, Error
            ' "a.wav" failed. Retry becomes Error, a.wav, failed., Retry on four lines.
            Dim t = Replace(ex.Message, " """, vbCr)
            t = Replace(t, """ ", vbCr)
            t = Replace(t, """,", vbCr)
            t = Replace(t, ". ", "." & vbCr)

            ' The message is shown only when the file exists, so a missing file fails without a
            ' message.
            If File.Exists(ППЗвук) = True Then
                ФормА.В_Tablo("Ошибка присвоения свойств audio file reader-у." & vbCr & t & vbCr & "Возможно, не подключено необходимое звуковое устройство." & vbCr & "ЗВ файл" & vbCr & ППЗвук & vbCr & "ЗВ панели не назначен.", "Lemon")
            End If
        End Try
    End Sub

    ' Простые вспомогательные методы для подмены источника (метер остаётся привязан к прокси)
    Public Sub SwitchToVolumeProvider()
        If proxy IsNot Nothing Then proxy.Source = volumeProvider
    End Sub

    Public Sub SwitchToBalanceProvider()
        If proxy IsNot Nothing Then proxy.Source = balanceProvider
    End Sub

    Public Sub SwitchToDirectReader()
        If proxy IsNot Nothing Then proxy.Source = audioFile_Reader
    End Sub

    ' Для кастомного провайдера:
    Public Sub SwitchToCustom(sp As NAudio.Wave.ISampleProvider)
        If proxy IsNot Nothing Then proxy.Source = sp
    End Sub

    ''' <summary>
    ''' Moves the edited form's player to output device Звустр_nn: it records whether playback was
    ''' running, stops, steps back a little, and creates a new device. It then shares the form's
    ''' reader and providers, rebuilds the proxy and meter, and resumes playback if it was running
    ''' before.
    ''' </summary>
    Public Sub Переназначить_ЗВ_Устрво(Звустр_nn As Int16)

        If CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.waveOut Is Nothing Then
            ФормА.В_Tablo("Плеер не назначен или ЗВ файл не существует." & vbCr & "ЗВ панель" & vbCr & CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).Надпись, "Lemon")
            Exit Sub
        End If

        Dim ИД_then As Boolean

        If CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.waveOut.PlaybackState = PlaybackState.Playing Then
            ИД_then = True
        End If

        ' Playback restarts 78000 bytes earlier, clamped at the start; position 200000 gives
        ' 122000, while 50000 gives -28000 and so 0.
        Dim positionwofb As Long = CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.audioFile_Reader.Position - 78000
        If positionwofb < 0 Then
            positionwofb = 0
        End If

        If Not CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.waveOut Is Nothing Then
            ' Stopping first keeps the old device from pulling samples while the reader's position
            ' changes.
            CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.waveOut.Stop()
            CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.audioFile_Reader.Position = positionwofb
        End If

        Try

            waveOut = New WaveOutEvent()
            If waveOut Is Nothing Then
                waveOut = New WaveOutEvent()
                AddHandler waveOut.PlaybackStopped, AddressOf WaveOut_PlaybackStopped
                waveOut.Init(metering)
            End If
            ' DeviceNumber has to be set before Init, because WaveOutEvent opens the device during
            ' Init.
            waveOut.DeviceNumber = Звустр_nn

            audioFile_Reader = CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.audioFile_Reader
            audioFile_Reader.Position = positionwofb
            volumeProvider = CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.volumeProvider
            balanceProvider = CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.balanceProvider
            SwitchToDirectReader()
            SwitchToVolumeProvider()
            SwitchToBalanceProvider()
            CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.audioFile_Reader = audioFile_Reader
            CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.waveOut = waveOut
            CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.volumeProvider = volumeProvider
            CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.balanceProvider = balanceProvider
            ' Громк and Баланс are percentages; Громк 80 gives volume 0.8, and Баланс -50 gives
            ' -0.5, which scales the right channel to 0.5.
            CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.volumeProvider.Volume = CSng(CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).Громк) / 100
            CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.balanceProvider.Balance = CSng(CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).Баланс) / 100

            ' Пересоздаём прокси и метер, чтобы гарантировать актуальную цепочку
            proxy = New SampleProviderProxy() With {.Source = balanceProvider}
            ' The new meter has the same peak handler as in Присвоение_свойств, so LastPeakLeft
            ' and LastPeakRight keep updating on the new device.
            metering = New NAudio.Wave.SampleProviders.MeteringSampleProvider(proxy)
            AddHandler metering.StreamVolume, Sub(s, a)
                                                  Try
                                                      If a.MaxSampleValues IsNot Nothing AndAlso a.MaxSampleValues.Length > 0 Then
                                                          LastPeakLeft = a.MaxSampleValues(0)
                                                      Else
                                                          LastPeakLeft = 0.0F
                                                      End If

                                                      If a.MaxSampleValues IsNot Nothing AndAlso a.MaxSampleValues.Length > 1 Then
                                                          LastPeakRight = a.MaxSampleValues(1)
                                                      Else
                                                          LastPeakRight = 0.0F
                                                      End If
                                                  Catch
                                                      LastPeakLeft = 0.0F
                                                      LastPeakRight = 0.0F
                                                  End Try
                                              End Sub
            Try
                ' Init errors are ignored here, so the method still reaches the resume step.
                waveOut.Init(metering)
            Catch ex As Exception

            End Try

            ' Play is called on the form's NApl.waveOut, which now holds the new device.
            If ИД_then = True Then
                ' Запускаем waveOut (оно было остановлено при переназначении устройства)

                CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).NApl.waveOut.Play()


            End If

        Catch ex As Exception

            Dim t = Replace(ex.Message, " """, vbCr)
            t = Replace(t, """ ", vbCr)
            t = Replace(t, """,", vbCr)
            t = Replace(t, ". ", "." & vbCr)
            ФормА.В_Tablo("Ошибка присвоения свойств audio file reader-у." & vbCr & "ЗВ панель" & vbCr & CType(Свва_юнита.Редактируемая_ЗВ_form, ЗВ_form).Надпись & vbCr & "Возможно, не подключено необходимое звуковое устройство." & vbCr & t, "Lemon")
        End Try

    End Sub

    ''' <summary>
    ''' If no device exists yet, one is created and initialised on the meter when the meter exists;
    ''' otherwise only the proxy is pointed at a provider. After that the device is re-initialised
    ''' and started on Звустр_nn.
    ''' </summary>
    Public Sub Play(ByVal ППЗвук As String, Звустр_nn As Int16)
        If ППЗвук = "" Then
            Exit Sub
        End If
        If waveOut Is Nothing Then
            waveOut = New WaveOutEvent()
            ' Можно оставлять proxy (он стабилен), но если metering не создан — попробуем fallback:
            If metering IsNot Nothing Then
                waveOut.Init(metering)
            ElseIf balanceProvider IsNot Nothing Then
                SwitchToBalanceProvider()
            ElseIf volumeProvider IsNot Nothing Then
                SwitchToVolumeProvider()
            End If
        End If
        ' The device number is set before the Init that follows, so the chosen device is the one
        ' opened.
        waveOut.DeviceNumber = Звустр_nn
        ' Переинициализируем waveOut на metering перед запуском проигрывания, чтобы работал метр VU
        Запустить_VU_waveOut_Init_metering()
        Try
            waveOut.Play()
        Catch ex As Exception

            '  Nickname - полное название ЗВ устр-ва по его номеру
            Dim Nickname As String = Свва_юнита.ЗВ_устрва_табл("Полн_назв_II", Звустр_nn).Value
            Dim t = Replace(ex.Message, " """, vbCr)
            t = Replace(t, """ ", vbCr)
            t = Replace(t, """,", vbCr)
            t = Replace(t, ". ", "." & vbCr)
            ФормА.В_Tablo("Невозможно запустить проигрывание звука" & vbCr & ППЗвук & vbCr & "Возможно, звуковое устройство" & vbCr & Nickname & vbCr & "не подключено." & vbCr & t, "Lemon")
            ' Marks the active form's КН with the failure text and calls its inn_tmr_stop.
            CType(ФормА.Активная_ЗВ_form, ЗВ_form).КН.Tag = "Невозможно запустить проигрывание звука"
            CType(ФормА.Активная_ЗВ_form, ЗВ_form).inn_tmr_stop()
            waveOut.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Stop then Init on the same meter; any error, including a missing device or meter, is
    ''' swallowed.
    ''' </summary>
    Public Sub Запустить_VU_waveOut_Init_metering()
        Try
            waveOut.Stop()
            ' Переинициализируем waveOut, указывая на тот же metering. Это сбрасывает внутренние флаги.
            waveOut.Init(metering)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unlike PauseAudio, this does nothing when no device exists.
    ''' </summary>
    Public Sub StopAudio()
        If waveOut IsNot Nothing Then
            waveOut.Stop()
        End If
    End Sub

    Public Sub PauseAudio()
        waveOut.Pause()
    End Sub

    ''' <summary>
    ''' Passes the device's PlaybackStopped on as PlaybackEnded; only devices this handler was
    ''' attached to reach here.
    ''' </summary>
    Private Sub WaveOut_PlaybackStopped(sender As Object, e As StoppedEventArgs)
        RaiseEvent PlaybackEnded()
    End Sub

    ''' <summary>
    ''' Volume is a plain gain factor: 1 leaves samples as they are and 0.5 halves them.
    ''' </summary>
    Public Sub SetVolume(volume As Single)
        If volumeProvider IsNot Nothing Then volumeProvider.Volume = volume
    End Sub

    ''' <summary>
    ''' The value passes through the Balance setter, which clamps it to the range -1 to 1.
    ''' </summary>
    Public Sub SetPannnn(pann As Single)
        If balanceProvider IsNot Nothing Then
            balanceProvider.Balance = pann
        End If
    End Sub

    ''' <summary>
    ''' No bounds are checked here; steps add up, so 0.8 plus two steps of 0.1 gives 1.0.
    ''' </summary>
    Public Sub Volume_Up(Шаг As Single)
        If volumeProvider IsNot Nothing Then
            volumeProvider.Volume += Шаг
        End If
    End Sub

    Public Sub Volume_Dn(Шаг As Single)
        If volumeProvider IsNot Nothing Then
            volumeProvider.Volume -= Шаг
        End If
    End Sub


    ''' <summary>
    ''' The device is disposed before the reader it pulls samples from.
    ''' </summary>
    Public Sub Disposse()
        If waveOut IsNot Nothing Then
            waveOut.Dispose()
        End If
        If audioFile_Reader IsNot Nothing Then
            audioFile_Reader.Dispose()
        End If
    End Sub

End Class
