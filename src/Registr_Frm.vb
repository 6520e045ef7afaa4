' Gathers the details for a registration request and e-mails them to the vendor. Полудинес lists
' drives and the motherboard via WMI, and Пол_4_МП_и_пр collects motherboard and processor
' properties for the message. The user fills in the name and e-mail fields, and
' Активация_кн_ОТПРАВИТЬ enables the send button only when both pass its checks. On send, the
' handler adds the registration status and validity dates (decoded by FromTill) and the public IP
' with its location (from GetWhoisHttp). It sends the result over SMTP and reports the outcome in
' Табло. Option Compare Text makes the = and Select Case string tests ignore case, but StartsWith,
' Contains and Replace still match case exactly.
Option Compare Text
Imports System.Management
Imports System.IO
Imports System.Drawing.Printing
Imports Microsoft.Win32
Imports System.Linq
Imports System.Net
Imports System.Net.Mail
Public Class Registr_Frm
    ''' <summary>
    ''' Built by Полудинес as one line per drive, "type TAB model TAB serial", joined by CRLF, with
    ''' a final motherboard line. It is reset to empty at the start of each rebuild.
    ''' </summary>
    Dim ДискиИихСН As String = ""
    Private TextPisma As Boolean = False
    ''' <summary>
    ''' One-shot flags for the click handlers below. The first click on a field clears its
    ''' placeholder text and sets the flag, so later clicks keep what the user typed.
    ''' </summary>
    Private Nkvitancii As Boolean = False
    Private НазвДиска As Boolean = False
    Private Emaill As Boolean = False
    Private ИмяПольз As Boolean = False
    Private Sub Registr_Frm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'статус и решение
        Текст_письма_TB.Text = vbCrLf & "Прошу выслать мне" & vbCrLf & "ключ регистрации программы " & Replace(Application.ProductName, "_", " ") & "." & vbCrLf & "Программа оплачена."
        ' Registration status is read from the About form's label text, so the wording shown here
        ' depends on that label starting with the exact phrase.
        If About.Рли_Л.Text.StartsWith("Программа зарегистрирована") Then
            Табло.Text = "Ваш экземпляр программы" & vbCr & Replace(Application.ProductName, "_", " ") & vbCr & vbCr & "уже зарегистрирован."
            Табло.ForeColor = Color.Green
        Else
            Табло.Text = "Зaявкa нa регистрацию пpoгрaммы  " & vbCr & Replace(Application.ProductName, "_", " ") & "." & vbCr & "Для пoлучeния ключа регистрации" & vbCr & "оплатите программу," & vbCr & "заполните все поля и отправьте заявку."
            Табло.ForeColor = Color.Black
        End If
        ' Focus goes to the send button so the form opens with it ready, even though Shown then
        ' moves focus away through Focus_Out.
        Me.BringToFront()
        Отправить_запрос_кн.Focus()
    End Sub
    Private Sub Registr_Frm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.Focus_Out()
    End Sub
    Private Sub ОбновитьСписокДисков_кн_клк(sender As Object, e As EventArgs) Handles ОбновитьСписокДисков_кн.Click
        Полудинес()
        Активация_кн_ОТПРАВИТЬ()
        Me.Focus_Out()
    End Sub
    ''' <summary>
    ''' Rebuilds the drive list box and ДискиИихСН from scratch and resets the binding label to its
    ''' "not selected" text. Any earlier selection is lost, so the user must pick again.
    ''' </summary>
    Private Sub Полудинес()
        ДискиИихСН = ""
        ДискПривязки_Л.Text = "Устройство привязки НЕ выбрано"
        СписокДисков_ЛБ.Items.Clear()
        Dim Дискинфо = ""
        Dim Дискнаим = ""
        Dim Дискиихсн = ""
        ' A second, never-shown instance of this form exists only to call GetMotherBoardID.
        Dim Регистр As New Registr_Frm
        Dim driveList = New ArrayList
        Dim query As New ManagementObjectSearcher()

        query = New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
        ' First pass creates one DriveInfo per Win32_DiskDrive row, holding its model and
        ' interface type.
        For Each drive As ManagementObject In query.Get()
            Dim driveInfo As New DriveInfo()

            driveInfo.Model = drive("Model").ToString()
            driveInfo.Type = drive("InterfaceType").ToString()
            driveList.Add(driveInfo)
        Next

        ' Second pass gives serial numbers to the first pass's objects by position. Both queries
        ' are assumed to return drives in the same order. A missing serial is recorded as the text
        ' "None".
        query = New ManagementObjectSearcher("SELECT * FROM Win32_PhysicalMedia")
        Dim index As Integer = 0
        For Each drive As ManagementObject In query.Get()
            Dim driveInfo As DriveInfo = CType(driveList(index), DriveInfo)
            If drive("SerialNumber") Is Nothing Then
                driveInfo.SerialNumber = "None"
            Else
                driveInfo.SerialNumber = drive("SerialNumber").ToString()
            End If
            index += 1
        Next

        ' Each drive's model is cleaned for display: "XYZ123 ATA Device" with interface "IDE"
        ' becomes "IDE TAB XYZ123". Replace here is case-sensitive and also removes these words
        ' from inside longer names.
        For Each driveInfo As DriveInfo In driveList
            Дискинфо = Microsoft.VisualBasic.Trim(driveInfo.Type)
            Дискнаим = Microsoft.VisualBasic.Trim(driveInfo.Model)
            Дискиихсн = Microsoft.VisualBasic.Trim(driveInfo.SerialNumber)
            Дискнаим = Replace(Дискнаим, "ATA", "")
            Дискнаим = Replace(Дискнаим, "USB", "")
            Дискнаим = Replace(Дискнаим, "Device", "")
            Дискнаим = Microsoft.VisualBasic.Trim(Дискнаим)
            СписокДисков_ЛБ.Items.Add(Дискинфо & vbTab & Дискнаим)
            ' The first entry starts the string without a leading line break, and later entries
            ' are joined with CRLF.
            If ДискиИихСН = "" Then
                ДискиИихСН = Дискинфо & vbTab & Дискнаим & vbTab & Дискиихсн
            Else
                ДискиИихСН = ДискиИихСН & vbCrLf & Дискинфо & vbTab & Дискнаим & vbTab & Дискиихсн
            End If
        Next
        Dim Моте_р_боардID = Регистр.GetMotherBoardID().ToString()

        ' A serial beginning with "To be filled" keeps the motherboard out of the visible list.
        ' ДискиИихСН still gets the motherboard line either way.
        If Not Моте_р_боардID.StartsWith("To be filled") Then
            СписокДисков_ЛБ.Items.Add("Материнская плата")
        End If
        ДискиИихСН = ДискиИихСН & vbCrLf & "Материнская плата" & vbTab & Моте_р_боардID
    End Sub
    ''' <summary>
    ''' Nested holder for one drive's WMI values. The name hides System.IO.DriveInfo inside this
    ''' form, so the loops above use this class.
    ''' </summary>
    Public Class DriveInfo
        Public Property Model() As String
            Get
                Return m_Model
            End Get
            Set(ByVal value As String)
                m_Model = value
            End Set
        End Property
        Private m_Model As String
        Public Property Type() As String
            Get
                Return m_Type
            End Get
            Set(ByVal value As String)
                m_Type = value
            End Set
        End Property
        Private m_Type As String
        Public Property SerialNumber() As String
            Get
                Return m_SerialNumber
            End Get
            Set(ByVal value As String)
                m_SerialNumber = value
            End Set
        End Property
        Private m_SerialNumber As String
    End Class
    ''' <summary>
    ''' Late-bound call to the COM FileSystemObject. The letter "C" becomes "C:\", and the function
    ''' returns that volume's serial number. It needs late binding because FSO and drv are typed
    ''' Object.
    ''' </summary>
    Public Function Дисн(Буква As String) As String
        Буква = Буква & ":\"
        Dim FSO As Object
        Dim drv As Object

        FSO = CreateObject("Scripting.FileSystemObject")
        drv = FSO.GetDrive(FSO.GetDriveName(FSO.GetAbsolutePathName(Буква)))

        Дисн = drv.SerialNumber
        FSO = Nothing
    End Function
    Private Sub RegistrD_Frm_клк(sender As Object, e As EventArgs) Handles MyBase.Click
        Отправить_запрос_кн.Focus()
    End Sub
    ''' <summary>
    ''' Clicking the status area, or the drive list, swaps any success or error text back to the
    ''' neutral request title.
    ''' </summary>
    Private Sub Tablo_клк(sender As Object, e As EventArgs) Handles Табло.Click
        Табло.Text = "Заявка на регистрацию программы" & vbCr & Replace(Application.ProductName, "_", " ") & "."
        Табло.ForeColor = Color.Black
        Табло.Focus()
    End Sub
    Private Sub СписокДисков_ЛБ_клк(sender As Object, e As EventArgs) Handles СписокДисков_ЛБ.Click
        Tablo_клк(sender, e)
    End Sub
    Private Sub СписокДисков_ЛБ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles СписокДисков_ЛБ.SelectedIndexChanged
        ' SelectedItem is read as a String, and VB's Trim turns Nothing into an empty string, so
        ' the label never receives Nothing.
        Dim ВыбДиск As String = СписокДисков_ЛБ.SelectedItem
        ДискПривязки_Л.Text = Microsoft.VisualBasic.Trim(ВыбДиск)
        ДискПривязки_Л.ForeColor = Color.Black
    End Sub
    Private Sub TextPisma_TB_клк(sender As Object, e As EventArgs) Handles Текст_письма_TB.Click
    End Sub
    ''' <summary>
    ''' The clear happens only on the first click, because the flag is never reset while the form
    ''' lives.
    ''' </summary>
    Private Sub Nkvitancii_TB_клк(sender As Object, e As EventArgs) Handles НмрКвитанции_ТБ.Click
        If Not Nkvitancii Then
            НмрКвитанции_ТБ.Text = ""
            НмрКвитанции_ТБ.ForeColor = Color.Black
            Nkvitancii = True
        End If
    End Sub
    Private Sub НазвДиска_ТБ_клк(sender As Object, e As EventArgs)
    End Sub
    Private Sub Email_TB_клк(sender As Object, e As EventArgs) Handles ЭлПочта_ТБ.Click
        If Not Emaill Then
            ЭлПочта_ТБ.Text = ""
            ЭлПочта_ТБ.ForeColor = Color.Black
            Emaill = True
        End If
    End Sub
    Private Sub ИмяПольз_ТБ_клк(sender As Object, e As EventArgs) Handles ИмяПольз_ТБ.Click
        If Not ИмяПольз Then
            ИмяПольз_ТБ.Text = ""
            ИмяПольз_ТБ.ForeColor = Color.Black
            ИмяПольз = True
        End If
    End Sub
    ''' <summary>
    ''' Order matters: hardware details first, with an abort on failure, then IP lookup (failures
    ''' ignored), then the validity dates and message body, then the send. Every exit ends with
    ''' Focus_Out.
    ''' </summary>
    Private Sub Отправить_запрос_кн_клк(sender As Object, e As EventArgs) Handles Отправить_запрос_кн.Click
        Dim a As String
        Dim b As String
        Dim c As String
        Dim d As String
        Dim e1 As String
        Dim message As System.Net.Mail.MailMessage
        Dim client As System.Net.Mail.SmtpClient

        Dim pwd As String
        Try
            ' If collecting hardware properties throws, nothing is sent and the status area turns
            ' orange-red.
            e1 = Пол_4_МП_и_пр() ' дискиихсн не загоняем!
        Catch ex As Exception
            Табло.Text = "Отправить заявку НЕ удалось."
            Табло.ForeColor = Color.OrangeRed
            Me.Focus_Out()
            Return
        End Try

        'Возьмем IP
        Dim s As String = ""
        Try
            ' Gets the public IP as plain text from an external service. The second request in
            ' GetWhoisHttp needs it.
            Dim ip = (New WebClient).DownloadString("http://api.ipify.org")

            Dim whois = GetWhoisHttp(ip)

            Dim sIP As String
            Dim masIP() As String = {"ip", "network", "country_name", "region", "city", "org"}
            ' Walks the JSON lines from last to first, so fields land in s in reverse order. Lines
            ' with "region_code" are skipped because they would also match the "region" prefix.
            For i As Integer = Split(whois, vbLf).Count - 1 To 0 Step -1
                Dim строкаIP As String = Split(whois, vbLf)(i)
                If строкаIP.Contains("region_code") = False Then
                    For Each eЛ As String In masIP
                        строкаIP = Replace(строкаIP, """", "")
                        строкаIP = Trim(строкаIP)
                        ' The line `"city": "Springfield",` is stripped of quotes and trimmed,
                        ' then matched on "city". It becomes "city TAB Springfield" once the key,
                        ' ": " and "," are removed. "country_name" is shortened to "country" in
                        ' both the line and the key, so the key removal still works.
                        If строкаIP.StartsWith(eЛ) Then
                            If строкаIP.Contains("country_name") Then
                                строкаIP = Replace(строкаIP, "country_name", "country")
                                eЛ = Replace(eЛ, "country_name", "country")
                            End If
                            sIP = Replace(строкаIP, eЛ, "")
                            sIP = Replace(sIP, ": ", "")
                            sIP = Replace(sIP, ",", "")
                            sIP = Trim(sIP)
                            sIP = eЛ & vbTab & sIP
                            If s = "" Then
                                s = sIP
                            Else
                                s = s & vbCrLf & sIP
                            End If
                        End If
                    Next
                End If
            Next
        Catch
        End Try

        ' When the value equals this marker, both dates show the marker itself. Otherwise the
        ' value is split on "Y", and its two parts are decoded into the start and end dates.
        If Вник.ФроllТиmm = "НфСгДфрвр" Then 'Програм незарегистрирована
            b = "НфСгДфрвр"
            c = "НфСгДфрвр"
        Else
            b = FromTill(Split(Вник.ФроllТиmm, "Y")(0))
            c = FromTill(Split(Вник.ФроllТиmm, "Y")(1))
        End If

        a = "Запрос на зapeг. версию:  " & Replace(Application.ProductName, "_", " ") & " " & ИмяПольз_ТБ.Text

        ' Lines here are mostly separated by vbCr. The body combines the date, user, computer, OS
        ' and version, the About status text, the validity period, the IP block s, hardware e1,
        ' the letter text and the contact fields.
        d = "Дата заявки        " & Date.Today & vbCr &
            "Имя пользователя   " & Microsoft.VisualBasic.Environ("username") & vbCr &
            "Имя компьютера     " & My.Computer.Name & vbCr &
            "ОС                 " & My.Computer.Info.OSFullName & vbCr &
            "Программа          " & Replace(Application.ProductName, "_", " ") & vbCr &
            "Версия программы   " & Me.ProductVersion & vbCr &
            vbCrLf &
            "Регистрация        " & vbCr &
            About.Рли_Л.Text & vbCr &
            vbCrLf &
            "Срок действия      " & b & " - " & c & vbCr &
            vbCr &
            s &
            vbCr &
            vbCr &
            "Привязать к машине   " & vbCr &
            "==================================================" & vbCr &
            e1 &
            vbCr &
            "==================================================" & vbCr &
            Текст_письма_TB.Text & vbCr &
            "==========================================================" & vbCr &
            "Адрес для обратной связи " & vbTab & ЭлПочта_ТБ.Text & vbCr &
            "ФИО пользователя " & vbTab & vbTab & ИмяПольз_ТБ.Text & vbCr &
            "=========================================================="

        ' Sender and recipient are the same mailbox, and the subject carries the product and the
        ' user's name.
        message = New System.Net.Mail.MailMessage("register@mailbox.example", "register@mailbox.example", a, d)
        client = New System.Net.Mail.SmtpClient("smtp.mail.ru", "2525")
        client.EnableSsl = True
        pwd = ""
        pwd = "SMTP_PASSWORD_PLACEHOLDER"

        client.Credentials = New System.Net.NetworkCredential("register@mailbox.example", pwd)

        Try
            ' Only this send decides between the green success message and the orange-red retry
            ' message. Exceptions do not propagate.
            client.Send(message)
            Табло.Text = "Зaявкa на рeгиcтpацию пpoгрaммы" & vbCr & "OTПPAВЛЕHА УCПEШНО." & vbCr & vbCr & "В ближайшее время она будет рассмотрена."
            Табло.ForeColor = Color.Green
        Catch ex As Exception
            Табло.Text = "Зaявку нa рeгиcтpацию прoгpаммы" & vbCr & "OTПРAВИTЬ HЕ УДAЛOCЬ!" & vbCr & vbCr & "Пoпpoбуйтe eщё сейчас или пoпозжe."
            Табло.ForeColor = Color.OrangeRed
        End Try
        Me.Focus_Out()
        Return
    End Sub
    Public Function GetWhoisHttp(ip As String) As String
        Dim url As String = String.Format("https://ipapi.co/{0}/json/", ip)
        Dim str_info As String

        Using wc As New WebClient()
            str_info = wc.DownloadString(url)
        End Using

        Return str_info
    End Function
    ''' <summary>
    ''' Builds a block for each of two WMI classes. Each block starts with a header ("МП" for the
    ''' baseboard, "ПР" for the processor), followed by "Name    value" lines for a fixed set of
    ''' property names per class. Because s already holds a header before any property is added,
    ''' property lines are always appended after a CRLF.
    ''' </summary>
    Public Function Пол_4_МП_и_пр() As String
        Dim s As String = ""
        Dim имя As String = ""
        Dim сери As String = ""
        Dim ЗапросМатет As SelectQuery
        Dim МатетИТП As ManagementObjectSearcher
        Dim ЭлементПров As Object
        Dim massite = New ArrayList
        massite.Add("SELECT * FROM Win32_BaseBoard") 'Материнская плата СВОЙ НОМЕР
        massite.Add("SELECT * FROM Win32_Processor") 'Процессор ИДЕНТИФИКАТОР

        For Each ЭлементПров In massite
            ЗапросМатет = New SelectQuery(ЭлементПров)
            ' The compare is case-insensitive under Option Compare Text. Any other query text
            ' would leave имя with its previous value.
            Select Case ЭлементПров
                Case "SELECT * FROM Win32_BaseBoard" : имя = "МП"
                Case "SELECT * FROM Win32_Processor" : имя = "ПР"
            End Select
            If s = "" Then
                s = имя
            Else
                s = s & vbCrLf & имя
            End If

            МатетИТП = New ManagementObjectSearcher(ЗапросМатет)
            ' Every matching object adds its lines, so a machine with two processors gets two sets
            ' of processor lines under one header.
            For Each НашаИнфо As ManagementObject In МатетИТП.Get
                For Each Свойство As System.Management.PropertyData In НашаИнфо.Properties
                    Try
                        ' Only these property names pass. Names are compared case-insensitively,
                        ' and the query is identified by its exact SELECT text from massite.
                        If (ЭлементПров = "SELECT * FROM Win32_BaseBoard" And (Свойство.Name = "Name" Or Свойство.Name = "Model" Or Свойство.Name = "Product" Or Свойство.Name = "SerialNumber" Or Свойство.Name = "Version" Or Свойство.Name = "Manufacturer")) Or
                           (ЭлементПров = "SELECT * FROM Win32_Processor" And (Свойство.Name = "Name" Or Свойство.Name = "DeviceID" Or Свойство.Name = "ProcessorId" Or Свойство.Name = "SerialNumber" Or Свойство.Name = "Version" Or Свойство.Name = "Manufacturer")) Then
                            сери = Свойство.Value
                            ' A null WMI value becomes an empty string, which gives a line with
                            ' just the property name.
                            If сери = Nothing Then сери = ""
                            Replace(сери, "            ", " ")
                            ' A name such as "X with Radeon Graphics   " is cut right after
                            ' "Radeon Graphics", so anything after it is dropped.
                            If сери.Contains("Radeon Graphics") = True Then
                                сери = Split(сери, "Radeon Graphics")(0) & "Radeon Graphics"
                            End If
                            If s = "" Then
                                s = Свойство.Name & Microsoft.VisualBasic.Trim("    " & сери)
                                s = Microsoft.VisualBasic.Trim(s)
                            Else
                                s = s & vbCrLf & Microsoft.VisualBasic.Trim(Свойство.Name & "    " & сери)
                                s = Microsoft.VisualBasic.Trim(s)
                            End If
                        End If
                    Catch ex As Exception
                    End Try
                Next
            Next
        Next
        s = Microsoft.VisualBasic.Trim(s)
        Return s
    End Function
    ''' <summary>
    ''' Turns one encoded part of the validity value into a "dd.mm.yyyy"-shaped string. Digits in
    ''' the input are discarded first, then each of twenty letters (two per digit) is replaced by a
    ''' digit.
    ''' </summary>
    Private Function FromTill(Datta)  ' ДАТА
        Dim x As Int16
        ' Stripping digits must come first. If it came after the letter replacement, it would also
        ' erase the digits that replacement produced.
        For x = 0 To 9
            Datta = Replace(Datta, x, "")
        Next
        Datta = Replace(Datta, "F", "1")
        Datta = Replace(Datta, "B", "2")
        Datta = Replace(Datta, "Ш", "3")
        Datta = Replace(Datta, "C", "4")
        Datta = Replace(Datta, "H", "5")
        Datta = Replace(Datta, "O", "6")
        Datta = Replace(Datta, "D", "7")
        Datta = Replace(Datta, "L", "8")
        Datta = Replace(Datta, "G", "9")
        Datta = Replace(Datta, "E", "0")

        Datta = Replace(Datta, "S", "1")
        Datta = Replace(Datta, "Д", "2")
        Datta = Replace(Datta, "M", "3")
        Datta = Replace(Datta, "О", "4")
        Datta = Replace(Datta, "Z", "5")
        Datta = Replace(Datta, "T", "6")
        Datta = Replace(Datta, "Н", "7")
        Datta = Replace(Datta, "А", "8")
        Datta = Replace(Datta, "Е", "9")
        Datta = Replace(Datta, "U", "0")

        ' LSet pads or cuts the first part to two characters. The result of "12345678" is
        ' "12.34.5678". Input shorter than eight characters gives short or empty groups after the
        ' dots.
        Datta = LSet(Datta, 2) & "." & Mid(Datta, 3, 2) & "." & Mid(Datta, 5, 4)

        Return Datta
    End Function
    ''' <summary>
    ''' Despite its name, it reacts only to the e-mail and name fields, so edits to the letter text
    ''' do not re-run validation.
    ''' </summary>
    Private Sub Текст_письма_TB_TextChanged(sender As Object, e As EventArgs) Handles ЭлПочта_ТБ.TextChanged, ИмяПольз_ТБ.TextChanged
        Активация_кн_ОТПРАВИТЬ()
    End Sub
    Private Sub Активация_кн_ОТПРАВИТЬ()
        If Microsoft.VisualBasic.Trim(ИмяПольз_ТБ.Text) <> "Ваше имя" And
            Microsoft.VisualBasic.Trim(ИмяПольз_ТБ.Text) <> "" And
             Len(Microsoft.VisualBasic.Trim(ИмяПольз_ТБ.Text)) >= 2 And
             Microsoft.VisualBasic.Trim(ЭлПочта_ТБ.Text) <> "Адрес электронной почты" And
             Microsoft.VisualBasic.Trim(ЭлПочта_ТБ.Text) <> "" And
             ЭлПочта_ТБ.Text.Contains("@") And
             ЭлПочта_ТБ.Text.Contains(".") And
             Len(Microsoft.VisualBasic.Trim(ЭлПочта_ТБ.Text)) >= 8 Then
            Отправить_запрос_кн.Enabled = True
            Обязательные_условия_lbl.Enabled = False
        Else
            Отправить_запрос_кн.Enabled = False
            Обязательные_условия_lbl.Enabled = True
        End If
        If НмрКвитанции_ТБ.Text <> "Номер квитанции" Then
            НмрКвитанции_ТБ.ForeColor = Color.Black
        Else
            НмрКвитанции_ТБ.ForeColor = Color.Gray
        End If
        If ДискПривязки_Л.Text <> "Устройство привязки НЕ выбрано" Then
            ДискПривязки_Л.ForeColor = Color.Black
        Else
            ДискПривязки_Л.ForeColor = Color.Red
        End If
        If ЭлПочта_ТБ.Text <> "Адрес электронной почты" Then
            ЭлПочта_ТБ.ForeColor = Color.Black
        Else
            ЭлПочта_ТБ.ForeColor = Color.Gray
        End If
        If ИмяПольз_ТБ.Text <> "Ваше имя" Then
            ИмяПольз_ТБ.ForeColor = Color.Black
        Else
            ИмяПольз_ТБ.ForeColor = Color.Gray
        End If
    End Sub
    ''' <summary>
    ''' Returns the SerialNumber of the last baseboard WMI enumerates, or an empty string when none
    ''' is returned. A class name alone in SelectQuery selects all properties.
    ''' </summary>
    Friend Function GetMotherBoardID() As String
        'Получаем серийный номер материнской платы
        Dim Серийный_номер_MБ As String = String.Empty
        Dim СерНоМб = New SelectQuery("Win32_BaseBoard")
        Dim ИнфоСерНоМб = New ManagementObjectSearcher(СерНоМб)
        For Each item As ManagementObject In ИнфоСерНоМб.Get()
            Серийный_номер_MБ = item("SerialNumber").ToString()
        Next
        Return Серийный_номер_MБ
    End Function
    ''' <summary>
    ''' Moves focus to the requirements label so no input or button stays highlighted after an
    ''' action.
    ''' </summary>
    Private Sub Focus_Out()
        Обязательные_условия_lbl.Focus()
    End Sub
    Private Sub SiteLink_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles SiteLink.LinkClicked
        Try
            SiteLink.LinkVisited = True
            ' Opens the pricing page in the default browser. Any failure to start it is shown as a
            ' message box instead of being raised.
            System.Diagnostics.Process.Start("https://www.vendor.example/program.htm#cena")
        Catch ex As Exception
            MessageBox.Show("Невозможно открыть указанную ссылку.", Me.ProductName)
        End Try
        Me.Focus_Out()
    End Sub
    ''' <summary>
    ''' Hover effect: firebrick while the pointer is over the link, medium blue after it leaves.
    ''' </summary>
    Private Sub SiteLink_MouseEnter(sender As Object, e As EventArgs) Handles SiteLink.MouseEnter
        SiteLink.LinkColor = Color.Firebrick
    End Sub
    Private Sub SiteLink_MouseLeave(sender As Object, e As EventArgs) Handles SiteLink.MouseLeave
        SiteLink.LinkColor = Color.MediumBlue
    End Sub

    Private Sub Registr_Frm_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
    End Sub

End Class
