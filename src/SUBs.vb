Module SUBs

    ''' <summary>
    ''' Вслед за напоминанием о незарегистрированной копии открывает окно "О программе",
    ''' откуда отправляется заявка на регистрацию.
    ''' </summary>
    Public Sub ОО_отпр_знкр()
        About.Show()
        About.BringToFront()
    End Sub

End Module
