''' <summary>
''' Checks FF's duration helpers on a 65-second WAV made by Записать_WAV: "01:05" and 65 seconds for
''' it, "НЕ СУЩ" and 0 for a missing file, and "" for a file holding text instead of sound.
''' </summary>
Public Class FFTests

    <Fact>
    Sub Длительность_WAV_в_мм_сс_и_секундах_и_НЕ_СУЩ_для_отсутствующего()
        Dim Папка = Врем_папка()
        Dim Файл = Записать_WAV(Path.Combine(Папка, "a.wav"), 65)
        Assert.Equal("01:05", FF.Длитть_00_00(Файл))
        Assert.Equal(65L, FF.Длитть_0000_в_сек(Файл))
        Assert.Equal("НЕ СУЩ", FF.Длитть_00_00(Path.Combine(Папка, "нет.wav")))
        Assert.Equal(0L, FF.Длитть_0000_в_сек(Path.Combine(Папка, "нет.wav")))
        File.WriteAllText(Path.Combine(Папка, "b.wav"), "не звук")
        Assert.Equal("", FF.Длитть_00_00(Path.Combine(Папка, "b.wav")))
    End Sub

End Class
