Partial Class ФормА
    Inherits System.Windows.Forms.Form

    Friend WithEvents Цв_44_кн As Button
    Friend WithEvents Цв_33_кн As Button
    Friend WithEvents Начертание_шрифта_кн As Button
    Friend WithEvents Top_Tablo_RR As Label
    Friend WithEvents Показать_все_ЗВ_панели_кн As Button
    Friend WithEvents На_всю_высоту_кн As Button
    Friend WithEvents Lunka_дв_ГР_pnl As Panel
    Friend WithEvents На_всю_ширину_кн As Button
    Friend WithEvents Обновить_кнн_Сцен_кн As Button
    Friend WithEvents Образец_кн_Сцена As Button
    Friend WithEvents Деакт_все_TXT_панели_кн As Button
    Friend WithEvents Панелей_lbl As Label
    Friend WithEvents Ред_TXT_кн As Button
    Friend WithEvents ТCТ_is_10 As Timer
    Friend WithEvents PP_10 As Timer
    Friend WithEvents ТCТ_ic_10 As Timer
    Friend WithEvents Проверить_ключ_привязки_кн As Button
    Friend WithEvents ТCТ_ic_wn As Timer
    Friend WithEvents ИЧ_is_lbl As Label
    Friend WithEvents ИЧ_ее_wm As Timer
    Friend WithEvents ИЧ_рв As Timer
    Friend WithEvents ИЧ_рв_lbl As Label
    Friend WithEvents Шаблоны_кн As Button
    Friend WithEvents Назв_спект_II As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ПП_спект_II As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Дата_II As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Обновить_список_ЗВ_устрв_кн As System.Windows.Forms.Button
    Friend WithEvents ЗВ_устрва_табл As System.Windows.Forms.DataGridView
    Friend WithEvents Закрытть_список_ЗВ_устрв_кн As System.Windows.Forms.Button
    Friend WithEvents Н_12_кн As Button
    Friend WithEvents Открыть_в_аудио_ред_1_кн As Button
    Friend WithEvents Открыть_в_аудио_ред_2_кн As Button
    Friend WithEvents ЗВ_волна_PB As PictureBox
    Friend WithEvents Play_I_кн As Button
    Friend WithEvents Высота_волны_плюс_кн As Button
    Friend WithEvents Высота_волны_минус_кн As Button
    Friend WithEvents Сузить_до_полн_кн As Button
End Class
