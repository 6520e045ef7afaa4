' Mirrors the other digit-coding module with different tables. Ц_ЦЦ writes each digit as a fixed
' two-digit code with no separator and turns line breaks into ⇊. Ц_кр writes each digit as one to
' four symbols, and кр_Ц reverses it by ordered replacement. ЦЦЦЦ_ЦЦ reverses Ц_ЦЦ only for the
' first two codes.
Option Compare Text
Module ш_кор_кр
    ''' <summary>
    ''' The output is unspaced, so it can only be read back in fixed two-character steps. For
    ''' example, "12" becomes "5943".
    ''' </summary>
    Public Function Ц_ЦЦ(Исх_текст As String) As String  '-
        Dim ЦЦ As String = ""
        Исх_текст = System.Text.RegularExpressions.Regex.Replace(Исх_текст, "\r\n?|\n", "⇊") '<--Было не найдено даже с rn:. Проблема с ПЗ
        For Each КБ As Char In Исх_текст
            Dim Знак As String = КБ.ToString
            Select Case КБ
                Case "1" : Знак = "59"
                Case "2" : Знак = "43"
                Case "3" : Знак = "75"
                Case "4" : Знак = "87"
                Case "5" : Знак = "21"
                Case "6" : Знак = "02"
                Case "7" : Знак = "10"
                Case "8" : Знак = "36"
                Case "9" : Знак = "98"
                Case "0" : Знак = "64"
            End Select
            ЦЦ += Знак
        Next
        Return ЦЦ
    End Function
    Public Function Ц_кр(Исхт As String) As String

        '2 64 45 69 3 20 6 0 69 42 1
        '6⥬≌⪍≒⊯≐≰⥯⥲⊯⫨⋬⊒⪠⪏⊭⊩≜⊨
        '⊑⥬≌⪍≒⊯≐≰⥯⥲⊯⫨⋬⊒⪠⪏⊭⊩≜⊨
        Dim кр As String = ""
        For Each КБ As Char In Исхт
            Dim Знак As String = КБ.ToString
            Select Case КБ
                Case "0" : Знак = "⊑⥬"
                Case "1" : Знак = "≌⪍"
                Case "2" : Знак = "≒"
                Case "3" : Знак = "⊯≐"
                Case "4" : Знак = "≰⥯⥲⊯"
                Case "5" : Знак = "⫨"
                Case "6" : Знак = "⋬⊒"
                Case "7" : Знак = "⪠"
                Case "8" : Знак = "⪏⊭⊩≜"
                Case "9" : Знак = "⊨"
            End Select
            кр += Знак
        Next
        Return кр
    End Function
    Public Function кр_Ц(Исх_крзбр As String) As String

        'Прогрузка всех знаков
        '0⊑⥬      1≌⪍       2≒          3⊯≐        4≰⥯⥲⊯    5⫨              6⋬⊒    7⪠  8⪏⊭⊩≜          9⊨
        Return Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Исх_крзбр, "⊑⥬", "0", 1, , CompareMethod.Text), "≌⪍", "1", 1, , CompareMethod.Text), "≒", "2", 1, , CompareMethod.Text), "⊯≐", "3", 1, , CompareMethod.Text), "≰⥯⥲⊯", "4", 1, , CompareMethod.Text), "⫨", "5", 1, , CompareMethod.Text), "⋬⊒", "6", 1, , CompareMethod.Text), "⪠", "7", 1, , CompareMethod.Text), "⪏⊭⊩≜", "8", 1, , CompareMethod.Text), "⊨", "9", 1, , CompareMethod.Text)
    End Function
    ''' <summary>
    ''' Reads exactly the first four characters as two codes, so "594364" returns "12" and the rest
    ''' is ignored. An unknown pair is copied through as its two characters. Input shorter than four
    ''' characters makes Substring throw ArgumentOutOfRangeException.
    ''' </summary>
    Public Function ЦЦЦЦ_ЦЦ(ЦЦЦЦ As String) As String

        'Развернуть текст двойные цифры в одинарные
        Dim Фраг As String = ЦЦЦЦ.Substring(0, 2)
        Dim Одинарные As String
        Select Case Фраг
            Case "59" : Фраг = "1"
            Case "43" : Фраг = "2"
            Case "75" : Фраг = "3"
            Case "87" : Фраг = "4"
            Case "21" : Фраг = "5"
            Case "02" : Фраг = "6"
            Case "10" : Фраг = "7"
            Case "36" : Фраг = "8"
            Case "98" : Фраг = "9"
            Case "64" : Фраг = "0"
        End Select
        Одинарные = Фраг
        Фраг = ЦЦЦЦ.Substring(2, 2)
        Select Case Фраг
            Case "59" : Фраг = "1"
            Case "43" : Фраг = "2"
            Case "75" : Фраг = "3"
            Case "87" : Фраг = "4"
            Case "21" : Фраг = "5"
            Case "02" : Фраг = "6"
            Case "10" : Фраг = "7"
            Case "36" : Фраг = "8"
            Case "98" : Фраг = "9"
            Case "64" : Фраг = "0"
        End Select
        Одинарные += Фраг
        Return Одинарные
    End Function
End Module
