Partial Class ФормА
    Inherits System.Windows.Forms.Form

    Friend WithEvents Обновить_настр_кн As Button
    Friend WithEvents Сохр_настр_кн As Button
    Friend WithEvents Подск As Label
    Friend WithEvents Tablo As Label
    Friend WithEvents Сохр_спектакль_кн As Button
    Friend WithEvents Focuss As Label
    Friend WithEvents Загрузить_спектакль_кн As Button
    Friend WithEvents ЭлКлкSS_Л As Label
    Friend WithEvents ЭлКлк_Л As Label
    Friend WithEvents ЭлКлк_тмр As Timer
    Friend WithEvents TT As ToolTip
    Private WithEvents Свернуть_кн As Button
    Private WithEvents Off_кн As Button
    Friend WithEvents NotifyIconn As NotifyIcon
    Friend WithEvents ТСТ As Timer
    Friend WithEvents ТСТ_нач As Timer
    Friend WithEvents ТСТ_случ As Timer
    Friend WithEvents ТСТХ As Timer
    Friend WithEvents Спектакль_lbl As Label
    Friend WithEvents TOP_icon As PictureBox
    Friend WithEvents age_TT As PictureBox
    Friend WithEvents age_BB As PictureBox
    Friend WithEvents age_RR As PictureBox
    Friend WithEvents age_LL As PictureBox
    Friend WithEvents Top_lbl As Label
    Friend WithEvents Настр_окно_кн As Button
    Friend WithEvents Пров_сущ_роликов_и_картинок_кн As Button
    Friend WithEvents Ред_можно_кн As Button
    Friend WithEvents Очистить_спектакль_кн As Button
    Friend WithEvents Выявить_наложение_ЗВ_панелей_кн As Button
    Friend WithEvents Top_Tablo_MM As Label
    Friend WithEvents Стоп_акт_ролик_кн As Button
    Friend WithEvents CPU_RAM_тмр As Timer
    Friend WithEvents RAM_pb As PictureBox
    Friend WithEvents CPU_pb As PictureBox
    Friend WithEvents RAM_проц_lbl As Label
End Class
