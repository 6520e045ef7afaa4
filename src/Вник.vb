Module Вник

    ''' <summary>
    ''' Срок действия лицензии; "НфСгДфрвр" у незарегистрированной копии.
    ''' </summary>
    Public ФроllТиmm As String = "НфСгДфрвр"

End Module
