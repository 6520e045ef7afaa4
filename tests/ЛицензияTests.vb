Public Class ЛицензияTests

    <Fact>
    Sub Незарегистрированная_копия_остаётся_незарегистрированной()
        Dim Ключ = Application.StartupPath & "\Ключ peгиcтp"
        Try
            ' Проверка создаёт окно Registr_Frm: только в потоке окон (X11 под Mono однопоточен).
            НаUI(Sub() Форвайтон.Проф_в_НТФР())
            Assert.NotEqual("++++", Форвайтон.РЕ)
            ' Ключ, не выданный этому компьютеру, тоже ничего не открывает.
            Using w As New BinaryWriter(File.Open(Ключ, FileMode.Create))
                w.Write("ъчажецрсхбъчажецрсхб7801780178017801====Jalbevia====кто-то")
            End Using
            НаUI(Sub() Форвайтон.Проф_в_НТФР())
            Assert.NotEqual("++++", Форвайтон.РЕ)
            Assert.Equal("НфСгДфрвр", Вник.ФроllТиmm)
        Finally
            File.Delete(Ключ)
        End Try
    End Sub

End Class
