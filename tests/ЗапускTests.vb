''' <summary>
''' Starts the program and checks the visible main window, at least two device rows matching the
''' card's table, the storage-folder setting, and that Форвайтон.РЕ is not "++++".
''' </summary>
Public Class ЗапускTests

    <Fact>
    Sub Запуск_программы_заполняет_устройства_и_НИС_копия_не_зарегистрирована()
        Программа.Запустить()
        Assert.True(НаUI(Function() ФормА.Visible))
        Assert.True(НаUI(Function() ФормА.ЗВ_устрва_табл.Rows.Count) >= 2)
        Assert.Equal(НаUI(Function() ФормА.ЗВ_устрва_табл.Rows.Count), НаUI(Function() Свва_юнита.ЗВ_устрва_табл.Rows.Count))
        Assert.Equal(Хранилище, НаUI(Function() Настр.Папка_хранения_спектаклей_тб.Text))
        Assert.NotEqual("++++", Форвайтон.РЕ)
    End Sub

End Class
