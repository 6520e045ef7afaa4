''' <summary>
''' Provides two reversible digit codings: a two-digit-plus-space code (Ц_ЦЦ, undone by ЦЦЦЦ_ЦЦ) and
''' a symbol code with groups of varying length (Ц_кр, undone by кр_Ц). Non-digit characters pass
''' through both encoders unchanged.
''' </summary>
Module ш_НОщц
    Public Function Ц_ЦЦ(Исх_текст As String) As String  '-
        Dim ЦЦ As String = ""
        Исх_текст = System.Text.RegularExpressions.Regex.Replace(Исх_текст, "\r\n?|\n", "¦") '<--Было не найдено даже с rn:. Проблема с ПЗ
        For Each КБ As Char In Исх_текст
            Dim Знак As String = КБ.ToString
            Select Case КБ
                Case "1" : Знак = "78 "
                Case "2" : Знак = "92 "
                Case "3" : Знак = "05 "
                Case "4" : Знак = "54 "
                Case "5" : Знак = "04 "
                Case "6" : Знак = "32 "
                Case "7" : Знак = "58 "
                Case "8" : Знак = "62 "
                Case "9" : Знак = "39 "
                Case "0" : Знак = "86 "
            End Select
            ЦЦ += Знак
        Next
        Return ЦЦ
    End Function
    Public Function Ц_кр(Исхт As String) As String

        '2 64 45 69 3 20 6 0 69 42 1
        '⧚ђ⥔∣⦙⥘∣∬·∬⧙⧙⧙⦙⸢∣⨜њ·⸥⧘⨏Ђ∭∣⥔⧛
        Dim кр As String = ""
        For Each КБ As Char In Исхт
            Dim Знак As String = КБ.ToString
            Select Case КБ
                Case "0" : Знак = "⧛"
                Case "1" : Знак = "⧚ђ⥔∣"
                Case "2" : Знак = "⦙⥘∣∬·"
                Case "3" : Знак = "∬"
                Case "4" : Знак = "⧙⧙⧙⦙"
                Case "5" : Знак = "⸢∣⨜њ"
                Case "6" : Знак = "·⸥"
                Case "7" : Знак = "⧘⨏"
                Case "8" : Знак = "Ђ"
                Case "9" : Знак = "∭∣⥔"
            End Select
            кр += Знак
        Next
        Return кр
    End Function
    Public Function кр_Ц(Исх_крзбр As String) As String
        ' Order matters where groups share symbols. The group for 2 contains the symbol for 3 and
        ' ends with the first symbol of 6's group, so 2 is restored first. Under case-insensitive
        ' comparison the symbol for 8 would also match the lowercase letter inside 1's group, but
        ' that group has already been replaced.
        Return Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Исх_крзбр, "⧛", "0", 1, , CompareMethod.Text), "⧚ђ⥔∣", "1", 1, , CompareMethod.Text), "⦙⥘∣∬·", "2", 1, , CompareMethod.Text), "∬", "3", 1, , CompareMethod.Text), "⧙⧙⧙⦙", "4", 1, , CompareMethod.Text), "⸢∣⨜њ", "5", 1, , CompareMethod.Text), "·⸥", "6", 1, , CompareMethod.Text), "⧘⨏", "7", 1, , CompareMethod.Text), "Ђ", "8", 1, , CompareMethod.Text), "∭∣⥔", "9", 1, , CompareMethod.Text)

    End Function
    Public Function ЦЦЦЦ_ЦЦ(ЦЦЦЦ As String) As String
        ' Each code carries a trailing space, so codes cannot run together across boundaries.
        ' Example: "05 86 " becomes "3 0 " and then "30". Spaces that were in the original text
        ' are removed as well.
        Return Trim(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(ЦЦЦЦ, "78", "1", 1, , CompareMethod.Text), "92", "2", 1, , CompareMethod.Text), "05", "3", 1, , CompareMethod.Text), "54", "4", 1, , CompareMethod.Text), "04", "5", 1, , CompareMethod.Text), "32", "6", 1, , CompareMethod.Text), "58", "7", 1, , CompareMethod.Text), "62", "8", 1, , CompareMethod.Text), "39", "9", 1, , CompareMethod.Text), "86", "0", 1, , CompareMethod.Text), " ", "", 1, , CompareMethod.Text))
    End Function
End Module
