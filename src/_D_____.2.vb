' Turns a string of digits into a two-half symbol string and reads it back with a tamper check.
' The encoder maps each digit to a fixed four-symbol group, pads the stream with filler symbols
' derived from the current time, and writes the same digits as an L half and an R half joined by a
' separator. The decoder splits at the separator, strips all filler, decodes each half through
' Расдеш_Зннн and Расдеш_Зннн_4, and accepts the result only when both halves agree and every
' block was recognised. Failures are returned as strings starting "ПИзНП =".
Option Compare Text
Module шDш_ЦкЦ
    ''' <summary>
    ''' The clock is read once, so both halves share the same time, and the hour, minute and second
    ''' are not zero-padded. Example at 9:05:07 with input "7": L is filler for "7579", the group
    ''' for 7, filler for "9", "5", "7", then the separator; R is the group for 7 followed by filler
    ''' for "7", "5", "9".
    ''' </summary>
    Public Function ЦЦ_в_Чзн_кр(Исхт As String) As String
        'Кодировать
        '1)все 10-ти знаков i
        '1.1)цифры 0-9
        '1.2)знак возможности перевода строки
        '
        '2)Расшифровывать
        '2.1)Промежутка знаков зависит от Кол-во знаков i, цифры
        Dim Фраг_цф As String = ""
        Dim ЦЪ As String = ""
        Dim Дата As String = ""
        Dim Фраг_знаки As String = ""
        'Обнаружение: В исходнике далжен быть ключ, особая манипуляция нуля с подмеханикией.
        Dim Час, Мин, Сек, Цапс_мин, Цапс_сек As String
        Час = Now.Hour.ToString : Мин = Now.Minute.ToString : Сек = Now.Second.ToString
        Цапс_сек = "" : Цапс_мин = "" : ЦЦ_в_Чзн_кр = ""
        For сч As Integer = 1 To 2  'L Ключ и R Ключ
            Фраг_знаки = ""
            If сч = 1 Then
                ЦЦ_в_Чзн_кр = ""
            End If
            'Обнаружение  измененета вставление знаков
            If сч = 1 Then
                Цапс_мин = StrReverse(Сек) + StrReverse(Мин) + Сек + StrReverse(Час)
                ' Цапс_мин is the reversed second, reversed minute, plain second and reversed
                ' hour, so at 12:34:56 it is "65435621". Each of its digits becomes two or three
                ' filler symbols, and this prefix is added to L only.
                For т As Integer = 1 To Цапс_мин.Length
                    Select Case Mid(Цапс_мин, т, 1)
                        Case "0" : ЦЪ = "≙⊨"
                        Case "1" : ЦЪ = "⊩≑⊮"
                        Case "2" : ЦЪ = "⥯⊫⊩"
                        Case "3" : ЦЪ = "⫩⊮"
                        Case "4" : ЦЪ = "⊫≜"
                        Case "5" : ЦЪ = "⊩⊫"
                        Case "6" : ЦЪ = "⥯⫩≙"
                        Case "7" : ЦЪ = "⊮≙"
                        Case "8" : ЦЪ = "≙⊩⊫"
                        Case "9" : ЦЪ = "⊫≙"
                    End Select
                    Цапс_сек += ЦЪ
                Next
                Фраг_знаки = Цапс_сек
            End If
            For Each c In Исхт
                Дата = c.ToString
                ' Non-digit characters are copied as one symbol each, so they shift the
                ' four-symbol blocks that the decoder reads.
                Select Case c
                    Case "0" : Дата = "≅⊑⥬≊"
                    Case "1" : Дата = "≹≌⪑⪍"
                    Case "2" : Дата = "⪒⥴≒≞"
                    Case "3" : Дата = "⊯≐⪋≴"
                    Case "4" : Дата = "⪔≰⥲⪓"
                    Case "5" : Дата = "⋧⫨⪌⥵"
                    Case "6" : Дата = "≵⋬⊒⋦"
                    Case "7" : Дата = "⥱≓⪠⊪"
                    Case "8" : Дата = "⪏⊭≱⥳"
                    Case "9" : Дата = "⥭≸⋭⪐"
                End Select
                Фраг_знаки += Дата.ToString
                Фраг_цф = ""
                ' Filler follows every input character: hour, minute and second in L, and second,
                ' minute and hour in R, so the two halves differ only in their padding.
                For Цлчсел As Integer = 1 To 3
                    Select Case Цлчсел
                        Case 1 : If сч = 1 Then Фраг_цф = Час Else Фраг_цф = Сек 'Простые манипуляции с частью сутки и минут, для повышения защиты
                        Case 2 : Фраг_цф = Мин
                        Case 3 : If сч = 1 Then Фраг_цф = Сек Else Фраг_цф = Час
                    End Select
                    For т As Integer = 1 To Фраг_цф.Length
                        Select Case Mid(Фраг_цф, т, 1)
                            ' None of these filler symbols occurs in any digit group, which lets
                            ' the decoder strip them without checking position.
                            Case "0" : ЦЪ = "⊨"
                            Case "1" : ЦЪ = "≑⊫"
                            Case "2" : ЦЪ = "≙⥮"
                            Case "3" : ЦЪ = "⊮"
                            Case "4" : ЦЪ = "⊩≜"
                            Case "5" : ЦЪ = "⊫"
                            Case "6" : ЦЪ = "⫩⊨"
                            Case "7" : ЦЪ = "⥯"
                            Case "8" : ЦЪ = "⊩≑"
                            Case "9" : ЦЪ = "≙"
                        End Select
                        Фраг_знаки += ЦЪ
                    Next    'Т
                Next    'Цлчсел
            Next    'Цифры Исхт
            If сч = 1 Then
                Фраг_знаки += "⊯⫨≅⊒"  'Разделитель L и R
            End If
            If сч = 1 Then ЦЦ_в_Чзн_кр = Фраг_знаки Else ЦЦ_в_Чзн_кр += Фраг_знаки 'Закончили наработки для L-инициализация первая
        Next 'Сч

    End Function
    ''' <summary>
    ''' The result is either the digits or a "ПИзНП =" message from the first failed check. For the
    ''' encoding of "7" above, both halves strip to the group for 7 and each decodes to "7"; they
    ''' match, so "7" is returned.
    ''' </summary>
    Public Function Кр_в_ЦЦ(кр As String) As String
        'Начальная обраб всего шифра
        Dim occ As String
        Dim потом As String = ""  'предварительный Зннн
        Dim Зннн_L As String = ""
        Dim Зннн_R As String = ""
        Dim Ключ_Теск As String = ""
        ' A Nothing string compares equal to "" in VB, so null input lands here without an
        ' exception, even though Or evaluates both sides.
        Select Case IsNothing(кр) Or кр = ""
            Case True : Return ("ПИзНП = Исходный шифр пуст.")
        End Select
        'Обработка L и R частей
        occ = Replace(кр, "⊯⫨≅⊒", "•", 1, , CompareMethod.Text) 'Замена разделителя на •
        Select Case occ.Contains("•")
            Case False : Return ("ПИзНП = Нет разделителя •.")
        End Select
        Dim ц As Short  'Колво знаков в Кр Рассшиф
        Dim ц_кр As Short   'Колво знаков в Кр в Исх LR
        Dim сч As Integer
        For сч = 1 To 2
            Select Case сч  'работа с L и R частями шифра
                Case 1 : Ключ_Теск = Split(occ, "•")(0)

                Case 2 : Ключ_Теск = Split(occ, "•")(1)
            End Select
            Ключ_Теск = Replace(Ключ_Теск, "⊨", "", 1, , CompareMethod.Text)
            Ключ_Теск = Replace(Ключ_Теск, "≑", "", 1, , CompareMethod.Text)
            Ключ_Теск = Replace(Ключ_Теск, "⥮", "", 1, , CompareMethod.Text)
            Ключ_Теск = Replace(Ключ_Теск, "⊮", "", 1, , CompareMethod.Text)
            Ключ_Теск = Replace(Ключ_Теск, "≜", "", 1, , CompareMethod.Text)
            Ключ_Теск = Replace(Ключ_Теск, "⊫", "", 1, , CompareMethod.Text)
            Ключ_Теск = Replace(Ключ_Теск, "⫩", "", 1, , CompareMethod.Text)
            Ключ_Теск = Replace(Ключ_Теск, "⥯", "", 1, , CompareMethod.Text)
            Ключ_Теск = Replace(Ключ_Теск, "⊩", "", 1, , CompareMethod.Text)
            Ключ_Теск = Replace(Ключ_Теск, "≙", "", 1, , CompareMethod.Text)
            Select Case IsNothing(Ключ_Теск) Or Ключ_Теск = ""
                Case True : Return ("ПИзНП = Наработка L или R части пуста.")
            End Select
            потом = Расдеш_Зннн(Ключ_Теск)
            Select Case сч
                Case 1 : Зннн_L = потом
            End Select
            Select Case сч
                Case 2 : Зннн_R = потом
            End Select
        Next сч
        'Проверка длин и условий
        Select Case Зннн_L = ""
            Case True : Return ("ПИзНП = Наработка L части пуста.")
        End Select
        Select Case Зннн_R = ""
            Case True : Return ("ПИзНП = Наработка R части пуста.")
        End Select
        Select Case Зннн_R = Зннн_L
            Case False : Return ("ПИзНП = L и R части НЕ равны.")
        End Select
        'Check колва знаков в кр в Рассшифр
        ц_кр = (Ключ_Теск.Length \ 4)
        ц = потом.Length
        ' A residue of, say, 9 symbols would lose its last symbol in Расдеш_Зннн, so it is
        ' rejected here.
        Select Case (Ключ_Теск.Length Mod 4) <> 0
            Case True : Return ("ПИзНП = Исходное колво знаков НЕ кратно 4-м.")
        End Select
        Select Case ц < ц_кр
            Case True : Return ("ПИзНП = РЕально расшифрованных знаков <, чем должно быть.")
        End Select
        Select Case потом.Contains("⊍")
            Case True : Return ("ПИзНП = Изменение кол-ва или подмена знаков.")
        End Select
        Кр_в_ЦЦ = потом
    End Function
    ''' <summary>
    ''' Emits one character per complete block of four: the digit, or ⊍ if the block is unknown. A
    ''' trailing partial block is dropped, so 10 symbols give 2 characters.
    ''' </summary>
    Public Function Расдеш_Зннн(Зннн As String) As String
        Dim Сбор As String = ""
        Dim Фрагм As String = ""
        Dim phrase As String = ""
        Dim КолБ As Byte
        For Each c As Char In Зннн
            phrase += c
            КолБ += 1
            If КолБ = 4 Then 'Расдешифровка 4-р
                Фрагм = Расдеш_Зннн_4(phrase)
                If Фрагм = "" Then
                    Фрагм = "⊍"
                End If
                Сбор += Фрагм
                КолБ = 0 : phrase = ""
            End If
        Next
        Return Сбор
    End Function
    ''' <summary>
    ''' Returns "" for anything other than the ten groups the encoder writes.
    ''' </summary>
    Public Function Расдеш_Зннн_4(ЗЦ As String) As String
        Расдеш_Зннн_4 = ""
        Select Case ЗЦ
            Case "≅⊑⥬≊" : Расдеш_Зннн_4 = "0"
            Case "≹≌⪑⪍" : Расдеш_Зннн_4 = "1"
            Case "⪒⥴≒≞" : Расдеш_Зннн_4 = "2"
            Case "⊯≐⪋≴" : Расдеш_Зннн_4 = "3"
            Case "⪔≰⥲⪓" : Расдеш_Зннн_4 = "4"
            Case "⋧⫨⪌⥵" : Расдеш_Зннн_4 = "5"
            Case "≵⋬⊒⋦" : Расдеш_Зннн_4 = "6"
            Case "⥱≓⪠⊪" : Расдеш_Зннн_4 = "7"
            Case "⪏⊭≱⥳" : Расдеш_Зннн_4 = "8"
            Case "⥭≸⋭⪐" : Расдеш_Зннн_4 = "9"
        End Select
    End Function
End Module
