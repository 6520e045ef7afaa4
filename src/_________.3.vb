' Reads a registration file stored beside the executable and sets the flag РЕ to "++++" only when
' its decoded parts match the product name and the string from Registr_Frm. Проф_в_НТФР does that
' check, and Разлив later reads РЕ, so the check must run first. On success a fixed set of timers
' on ФормА and Настр is stopped. Otherwise Разлив opens a console window with a message. Separate
' helpers read network time over NTP and set fixed file timestamps. Because of Option Compare
' Text, the = and <> string tests here ignore case.
Option Compare Text
Imports System.Net

Module Форвайтон
    Public на_кого As String
    Public РЕ As String = ""
    Sub Разлив()
        '-1-
        If РЕ = "++++" Then
            About.Заполняем_на_кого()

            'Отключаем 
            ФормА.ТСТ_нач.Stop()
            ФормА.ТСТ_случ.Stop()
            ФормА.ТСТ.Stop()
            ФормА.ТСТХ.Stop()

            ФормА.ТCТ_is_10.Stop()
            ФормА.ТCТ_ic_10.Stop()
            ФормА.PP_10.Stop()

            ФормА.ТCТ_ic_wn.Stop()

            ФормА.ИЧ_ее_wm.Stop()
            ФормА.ИЧ_рв.Stop()

            Настр.ТCТ_ic_сс.Stop()


            Настр.SD.Stop()
            Настр.СT_н_т.Stop()

        Else
            Форвайтон.TeaChana("•1•1•2•" & vbCr &
                         "•У• •B•a•c• •н•e•т• •п•p•a•в• •н•a• •п•o•л•ь•з•о•в•a•н•и•e• •п•p•o•г•p•а•м•м•o•й•.•" & vbCr &
                         "•Д•л•я• •п•o•л•у•ч•e•н•и•я• •з•a•р•e•г•и•c•т•p•и•р•o•в•a•н•н•o•й• •в•e•p•c•и•и• •o•б•p•a•щ•a•т•ь•c•я•:•" & vbCr &
                         "•i•n•f•o•@•s•o•f•t•w•a•r•e•.•e•x•a•m•p•l•e• • • • •и•л•и• • • • •8• •9•0•0• •0•0•0• •0•0• •0•0• • • • • • • •.•" & vbCr &
                         "•И•в•a•н• •П•e•т•p•o•в•.•")
            ' This runs only after TeaChana has started its console window, and it runs whether or
            ' not that window is still open.
            SUBs.ОО_отпр_знкр()

        End If

    End Sub
    Public Sub Проф_в_НТФР()
        Dim ЕСТЬ, ИНФА, ПРОП As String
        Dim воо As String = ""
        Dim ПРОГ As String
        Dim Дживс As String = ""

        ПРОГ = Registr_Frm.Пол_4_МП_и_пр()
        ПРОГ = шDш_БЦЗ.БЦЗ_цццц(ПРОГ)

        ЕСТЬ = Application.StartupPath + "\Ключ peгиcтp"
        ' If the file is missing, РЕ is cleared, so Разлив takes its message branch.
        If IO.File.Exists(ЕСТЬ) Then

            ИНФА = Dеbinnt(ЕСТЬ)
            ИНФА = Trim(ИНФА)
            ИНФА = Replace(ИНФА, "7801780178017801", "====")
            воо = ИНФА

            If ИНФА.Contains("====") Then
                воо = Split(ИНФА, "====")(0)
                Дживс = Split(ИНФА, "====")(1)
                Дживс = Trim(Дживс)
                Дживс = шDш_БЦЗ.Расдеш_строку(Дживс)
                ' The four-character suffix is stripped before the comparison. For example,
                ' "ABC6626" becomes "ABC".
                If воо.EndsWith("6626") Then
                    воо = воо.Substring(0, воо.Length - ("6626").Length)
                End If
                воо = Trim(воо)
                на_кого = Split(ИНФА, "====")(UBound(Split(ИНФА, "====")))
                на_кого = шDш_БЦЗ.Расдеш_строку(на_кого)
                на_кого = на_кого.TrimStart(vbCrLf.ToCharArray)
            End If

            ' The product check comes before the key check, so a key written for another product
            ' fails even when part 0 matches.
            If Дживс <> Application.ProductName Then
                РЕ = ""
                Exit Sub
            End If

            If воо = ПРОГ Then
                РЕ = "++++"
                ФормА.ТСТ_нач.Stop()
                ФормА.ТСТ_случ.Stop()
                ФормА.ТСТ.Stop()
                ФормА.ТСТХ.Stop()

                ФормА.ТCТ_is_10.Stop()
                ФормА.ТCТ_ic_10.Stop()
                ФормА.PP_10.Stop()

                ФормА.ТCТ_ic_wn.Stop()

                ФормА.ИЧ_ее_wm.Stop()
                ФормА.ИЧ_рв.Stop()

                Настр.ТCТ_ic_сс.Stop()
            Else
                РЕ = ""
                Exit Sub
            End If

        Else
            РЕ = ""
        End If
    End Sub
    Private Function Tr_итп(Исх_текст) As String
        Dim собр, стр As String
        собр = ""
        стр = ""
        ' Example: "a \n b\n" splits into "a ", " b" and an empty piece, and gives "a" CRLF "b"
        ' CRLF. Leading blank lines vanish, because собр is only joined once it is non-empty.
        For m As Integer = 0 To Split(Исх_текст, vbLf).Length - 1
            стр = Trim(Split(Исх_текст, vbLf)(m))
            If собр = "" Then
                собр = стр
            Else
                собр = собр + vbCrLf + стр
            End If
        Next
        Return собр
    End Function

    Private Function Dеbinnt(НТФР As String) As String
        Dim АфПСПРКИЧ, инфо, ДЕЖ_ОЧ As String
        АфПСПРКИЧ = Application.StartupPath + "\Ключ peгиcтp"
        инфо = ""
        ' BinaryReader.ReadString expects a length-prefixed string, so the file must have been
        ' written with BinaryWriter.Write(String).
        Using fstr As New IO.FileStream(АфПСПРКИЧ, IO.FileMode.Open)
            Using ВРИДРК As New IO.BinaryReader(fstr)
                инфо = ВРИДРК.ReadString
            End Using
        End Using

        ДЕЖ_ОЧ = Replace(Replace(Replace(Replace(Replace(Replace(Replace(
        Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(
        Replace(Replace(Replace(Replace(Replace(Replace(Replace(инфо, "ф", "0"), "ё", "0"), "н", "0"),
        "ъ", "1"), "и", "1"), "з", "1"),
        "ч", "2"), "ю", "2"), "к", "2"),
        "а", "3"), "ы", "3"), "ж", "3"),
        "е", "4"), "й", "4"), "л", "4"),
        "ц", "5"), "о", "5"), "п", "5"),
        "р", "6"), "я", "6"), "д", "6"),
        "с", "7"), "у", "7"), "м", "7"),
        "х", "8"), "э", "8"), "г", "8"),
        "б", "9"), "ь", "9"), "т", "9")

        Return ДЕЖ_ОЧ


    End Function

    Function Cerr_fr_ee() As Date
        Dim NTP_SERVERS As New List(Of String)
        NTP_SERVERS.Add("time.windows.com")
        NTP_SERVERS.Add("pool.ntp.org")
        NTP_SERVERS.Add("time.nist.gov")
        NTP_SERVERS.Add("time-nw.nist.gov")
        NTP_SERVERS.Add("time-a.nist.gov")
        NTP_SERVERS.Add("time-b.nist.gov")

        Dim uTtm As Date

        ' Servers are tried in list order, and each is pinged with a 2000 ms timeout before it is
        ' queried. The loop stops at the first non-default time. If none answers, the default Date
        ' is returned.
        For Each Serv As String In NTP_SERVERS
            If ПСП(Serv) = True Then
                uTtm = РВиМАЧ(Serv)
            End If
            If uTtm <> Nothing Then
                Exit For
            End If
        Next
        Return uTtm
    End Function
    Private Function ПСП(Писетс As String) As Boolean
        Return My.Computer.Network.Ping(Писетс, 2000)
    End Function

    Public Function РВиМАЧ(Источник As String) As Date
        Dim ntpServer As String = Источник

        Dim ntpData As Byte() = New Byte(47) {}
        ntpData(0) = 27

        ' Only the first address that DNS returns is used, on UDP port 123.
        Dim addresses As IPAddress() = System.Net.Dns.GetHostEntry(ntpServer).AddressList
        Dim ipEndPoint As New IPEndPoint(addresses(0), 123)
        Dim socket As New Net.Sockets.Socket(System.Net.Sockets.AddressFamily.InterNetwork, System.Net.Sockets.SocketType.Dgram, System.Net.Sockets.ProtocolType.Udp)
        socket.Connect(ipEndPoint)
        socket.Send(ntpData)
        ' Receive overwrites the request buffer with the 48-byte reply.
        socket.Receive(ntpData)
        socket.Close()
        ' Bytes 40–43 are read big-endian as whole seconds, and bytes 44–47 as a fraction of 2^32.
        Dim intPart As Long = CType(ntpData(40), ULong) << 24 Or CType(ntpData(41), ULong) << 16 Or CType(ntpData(42), ULong) << 8 Or CType(ntpData(43), ULong)
        Dim fractPart As ULong = CType(ntpData(44), ULong) << 24 Or CType(ntpData(45), ULong) << 16 Or CType(ntpData(46), ULong) << 8 Or CType(ntpData(47), ULong)
        ' Example: a fraction of &H80000000 gives 2147483648 × 1000 / 4294967296 = 500 ms, which
        ' is added to intPart × 1000.
        Dim milliseconds As Long = intPart * CType(1000, ULong) + (fractPart * CType(1000, ULong)) / &H100000000L
        Return (New DateTime(1900, 1, 1)).AddMilliseconds(CType(milliseconds, Long))
    End Function

    Public Sub ТСФаттр(ПП As String)

        Try
            ' The string is converted to a Date using the current culture, and any failure, such
            ' as a missing file, is silently ignored.
            System.IO.File.SetCreationTime(ПП, "26.02.2024, 22:06")
            System.IO.File.SetLastWriteTime(ПП, "26.02.2024, 22:06")
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Each vbCr becomes " &amp;&amp; echo ", so the lines are echoed one by one, and the bullet
    ''' characters are removed. For example, "•A•" &amp; vbCr &amp; "B" runs "cmd.exe /k echo A
    ''' &amp;&amp; echo B". The /k switch keeps the window open.
    ''' </summary>
    Public Sub TeaChana(Сообщ As String)

        Сообщ = Replace(Сообщ, vbCr, " && echo ")
        Сообщ = Replace(Сообщ, "•", "")

        Shell("cmd.exe /k echo " + Сообщ, AppWinStyle.NormalFocus)

    End Sub

End Module
