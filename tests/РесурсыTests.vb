''' <summary>
''' Creates and disposes, on the window thread, every Form subclass in the program assembly except
''' Fon, so a constructor that cannot load its images or icons fails the test. It then reflects over
''' the generated resources class, skipping its Culture and ResourceManager properties, and requires
''' every one of the 31 resources to be non-null. The counts of 15 and 31 fail the test when a form
''' or resource is added or removed.
''' </summary>
Public Class РесурсыTests

    ''' <summary>Каждое окно программы создаётся: его конструктор берёт из ресурсов все свои картинки и иконки.</summary>
    <Fact>
    Sub Каждое_окно_создаётся_со_своими_ресурсами_и_ресурсы_программы_не_пусты()
        Dim Окна = GetType(ФормА).Assembly.GetTypes().Where(Function(Т) Т.IsSubclassOf(GetType(Form)) AndAlso Т IsNot GetType(Fon)).ToList()
        Assert.Equal(15, Окна.Count)
        For Each Т In Окна
            НаUI(Sub() CType(Activator.CreateInstance(Т), Form).Dispose())
        Next
        Dim Ресурсы = GetType(ФормА).Assembly.GetType("Jalbevia.My.Resources.Resources").GetProperties(Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).
            Where(Function(С) С.PropertyType IsNot GetType(Globalization.CultureInfo) AndAlso С.PropertyType IsNot GetType(Resources.ResourceManager)).ToList()
        Assert.Equal(31, Ресурсы.Count)
        Assert.All(Ресурсы, Sub(С) Assert.NotNull(С.GetValue(Nothing)))
    End Sub

End Class
