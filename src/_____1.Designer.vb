Partial Class ФормА
    Inherits System.Windows.Forms.Form

    Friend WithEvents CPU_проц_lbl As Label
    Friend WithEvents RAM_ctr As PerformanceCounter
    Friend WithEvents CPU_end_lbl As Label
    Friend WithEvents RAM_end_lbl As Label
    Friend WithEvents CPU_ctr As PerformanceCounter
    Friend WithEvents RAM_PAD As PictureBox
    Friend WithEvents CPU_PAD As PictureBox
    Friend WithEvents RAM_Mb_lbl As Label
    Friend WithEvents CPU_проц2_lbl As Label
    Friend WithEvents CPU_RAM_pnl As Panel
    Friend WithEvents Уменьшить_ВСЕ_картинки_кн As Button
    Friend WithEvents Освободить_память_кн As Button
    Friend WithEvents Index_тб As TextBox
    Friend WithEvents Создать_новый_спектакль_кн As Button
    Friend WithEvents Добавить_ЗВ_панель_кн As Button
    Friend WithEvents Удалить_неисп_карт_и_звуки_спектакля_кн As Button
    Friend WithEvents НИС_lbl As Label
    Friend WithEvents Показать_список_недавних_спектаклей_кн As Button
    Friend WithEvents НИС_табл As DataGridView
    Friend WithEvents Закрыть_табл_кн As Button
    Friend WithEvents НИС_pnl As Panel
    Friend WithEvents Обновить_НИС_кн As Button
    Friend WithEvents ПРИМЕНИТЬ_кн As Button
    Friend WithEvents PB As PictureBox
    Friend WithEvents Папка_картинок_кн As Button
    Friend WithEvents Папка_звуков_кн As Button
    Friend WithEvents Описание_кн As Button
    Friend WithEvents Добавить_TXT_form_кн As Button
    Friend WithEvents PANELL As Panel
    Friend WithEvents Цвет_шрифта_кн As Button
    Friend WithEvents LL_кн As Button
    Friend WithEvents Шрифт_кн As Button
    Friend WithEvents MM_кн As Button
    Friend WithEvents RR_кн As Button
    Friend WithEvents Жирность_кн As Button
    Friend WithEvents ГГ_pnl As Panel
    Friend WithEvents Кнопки_форматир_текста_pnl As Panel
    Friend WithEvents Осн_цвет_кн As Button
    Friend WithEvents Цв_22_кн As Button
    Friend WithEvents Цв_метки_звука_кн As Button
End Class
