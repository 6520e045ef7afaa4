''' <summary>
''' Окно-"муть", которое кладётся поверх PANELL (ФормА.Положение_мути задаёт его место и размер).
''' </summary>
Public Class Fon
    Inherits Form

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
    End Sub
End Class
