Partial Class ФормА
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(ФормА))
        Dim DataGridViewCellStyle40 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Подск = New Label()
        Tablo = New Label()
        Focuss = New Label()
        ЭлКлкSS_Л = New Label()
        ЭлКлк_Л = New Label()
        ЭлКлк_тмр = New Timer(components)
        TT = New ToolTip(components)
        Спектакль_lbl = New Label()
        Top_Tablo_MM = New Label()
        CPU_RAM_pnl = New Panel()
        RAM_pb = New PictureBox()
        RAM_PAD = New PictureBox()
        CPU_pb = New PictureBox()
        CPU_проц2_lbl = New Label()
        CPU_end_lbl = New Label()
        RAM_Mb_lbl = New Label()
        CPU_PAD = New PictureBox()
        RAM_end_lbl = New Label()
        RAM_проц_lbl = New Label()
        CPU_проц_lbl = New Label()
        Освободить_память_кн = New Button()
        Index_тб = New TextBox()
        НИС_табл = New DataGridView()
        Назв_спект_II = New DataGridViewTextBoxColumn()
        ПП_спект_II = New DataGridViewTextBoxColumn()
        Дата_II = New DataGridViewTextBoxColumn()
        Осн_цвет_кн = New Button()
        Цв_22_кн = New Button()
        Цв_метки_звука_кн = New Button()
        Цв_44_кн = New Button()
        Цв_33_кн = New Button()
        Top_Tablo_RR = New Label()
        Панелей_lbl = New Label()
        ЗВ_устрва_табл = New DataGridView()
        nn_II = New DataGridViewTextBoxColumn()
        ID_II = New DataGridViewTextBoxColumn()
        Полн_назв_II = New DataGridViewTextBoxColumn()
        Кртк_назв_II = New DataGridViewTextBoxColumn()
        Tablo_CENTR_lbl = New Label()
        Пан_служ_lbl = New Label()
        Метка_акт_ЗВ_панели_PB = New PictureBox()
        Метка_тек_сцены_PB = New PictureBox()
        Прижать_к_ПРАВОМУ_краю_кн = New Button()
        Прижать_к_ЛЕВОМУ_краю_кн = New Button()
        На_весь_экран_кн = New Button()
        Сохр_настр_кн = New Button()
        Нормализация_ЗВ_волны_кн = New Button()
        Образец_кн_Сцена = New Button()
        Обновить_кнн_Сцен_кн = New Button()
        Lunka_дв_ГР_pnl = New Panel()
        Полз_ГР_кн = New Button()
        Громк_служ_lbl = New Label()
        Все_БП_ЗВ_панели_наверх_кн = New Button()
        Высота_волны_минус_кн = New Button()
        Высота_волны_плюс_кн = New Button()
        Play_I_кн = New Button()
        Открыть_в_аудио_ред_2_кн = New Button()
        Открыть_в_аудио_ред_1_кн = New Button()
        Ред_TXT_кн = New Button()
        Шаблоны_кн = New Button()
        Проверить_ключ_привязки_кн = New Button()
        Пров_сущ_роликов_и_картинок_кн = New Button()
        Выявить_наложение_ЗВ_панелей_кн = New Button()
        Очистить_спектакль_кн = New Button()
        Загрузить_спектакль_кн = New Button()
        Деакт_все_TXT_панели_кн = New Button()
        На_всю_ширину_кн = New Button()
        На_всю_высоту_кн = New Button()
        Показать_все_ЗВ_панели_кн = New Button()
        Описание_кн = New Button()
        Папка_звуков_кн = New Button()
        Уменьшить_ВСЕ_картинки_кн = New Button()
        Н_12_кн = New Button()
        Жирность_кн = New Button()
        Начертание_шрифта_кн = New Button()
        RR_кн = New Button()
        Цвет_шрифта_кн = New Button()
        Добавить_TXT_form_кн = New Button()
        LL_кн = New Button()
        Шрифт_кн = New Button()
        MM_кн = New Button()
        Папка_картинок_кн = New Button()
        Показать_список_недавних_спектаклей_кн = New Button()
        Удалить_неисп_карт_и_звуки_спектакля_кн = New Button()
        Добавить_ЗВ_панель_кн = New Button()
        Создать_новый_спектакль_кн = New Button()
        Ред_можно_кн = New Button()
        Настр_окно_кн = New Button()
        Свернуть_кн = New Button()
        Off_кн = New Button()
        Сохр_спектакль_кн = New Button()
        Обновить_настр_кн = New Button()
        Lunka_дв_LR_pnl = New Panel()
        Полз_LR_кн = New Button()
        ПРИМЕНИТЬ_кн = New Button()
        Стоп_акт_ролик_кн = New Button()
        PB = New PictureBox()
        Обновить_список_ЗВ_устрв_кн = New Button()
        Обновить_НИС_кн = New Button()
        Закрыть_табл_кн = New Button()
        График_вправо_кн = New Button()
        График_влево_кн = New Button()
        Сузить_до_полн_кн = New Button()
        Сохр_спектакль_каждые_2_мин_V = New CheckBox()
        Сохр_маркер_кн = New Button()
        Обнов_маркеры_кн = New Button()
        Play_II_кн = New Button()
        Сохр_спектакль_как_кн = New Button()
        ИЧ_is_lbl = New Label()
        НИС_lbl = New Label()
        NotifyIconn = New NotifyIcon(components)
        ТСТ = New Timer(components)
        ТСТ_нач = New Timer(components)
        ТСТ_случ = New Timer(components)
        ТСТХ = New Timer(components)
        Top_lbl = New Label()
        CPU_RAM_тмр = New Timer(components)
        RAM_ctr = New Diagnostics.PerformanceCounter()
        CPU_ctr = New Diagnostics.PerformanceCounter()
        НИС_pnl = New Panel()
        PANELL = New Panel()
        Закрытть_список_ЗВ_устрв_кн = New Button()
        ГГ_pnl = New Panel()
        Кнопки_форматир_текста_pnl = New Panel()
        ТCТ_is_10 = New Timer(components)
        PP_10 = New Timer(components)
        ТCТ_ic_10 = New Timer(components)
        ТCТ_ic_wn = New Timer(components)
        ИЧ_ее_wm = New Timer(components)
        ИЧ_рв = New Timer(components)
        ИЧ_рв_lbl = New Label()
        Zakr_LL = New PictureBox()
        Zakr_RR = New PictureBox()
        Ind_LL = New PictureBox()
        Ind_RR = New PictureBox()
        ЗВ_волна_PB = New PictureBox()
        age_TT = New PictureBox()
        age_BB = New PictureBox()
        age_RR = New PictureBox()
        age_LL = New PictureBox()
        TOP_icon = New PictureBox()
        Обнов_маркеры_тмр = New Timer(components)
        CPU_RAM_pnl.SuspendLayout()
        CType(RAM_pb, ComponentModel.ISupportInitialize).BeginInit()
        CType(RAM_PAD, ComponentModel.ISupportInitialize).BeginInit()
        CType(CPU_pb, ComponentModel.ISupportInitialize).BeginInit()
        CType(CPU_PAD, ComponentModel.ISupportInitialize).BeginInit()
        CType(НИС_табл, ComponentModel.ISupportInitialize).BeginInit()
        CType(ЗВ_устрва_табл, ComponentModel.ISupportInitialize).BeginInit()
        CType(Метка_акт_ЗВ_панели_PB, ComponentModel.ISupportInitialize).BeginInit()
        CType(Метка_тек_сцены_PB, ComponentModel.ISupportInitialize).BeginInit()
        Lunka_дв_ГР_pnl.SuspendLayout()
        Lunka_дв_LR_pnl.SuspendLayout()
        CType(PB, ComponentModel.ISupportInitialize).BeginInit()
        CType(RAM_ctr, ComponentModel.ISupportInitialize).BeginInit()
        CType(CPU_ctr, ComponentModel.ISupportInitialize).BeginInit()
        НИС_pnl.SuspendLayout()
        PANELL.SuspendLayout()
        ГГ_pnl.SuspendLayout()
        Кнопки_форматир_текста_pnl.SuspendLayout()
        CType(Zakr_LL, ComponentModel.ISupportInitialize).BeginInit()
        CType(Zakr_RR, ComponentModel.ISupportInitialize).BeginInit()
        CType(Ind_LL, ComponentModel.ISupportInitialize).BeginInit()
        CType(Ind_RR, ComponentModel.ISupportInitialize).BeginInit()
        CType(ЗВ_волна_PB, ComponentModel.ISupportInitialize).BeginInit()
        CType(age_TT, ComponentModel.ISupportInitialize).BeginInit()
        CType(age_BB, ComponentModel.ISupportInitialize).BeginInit()
        CType(age_RR, ComponentModel.ISupportInitialize).BeginInit()
        CType(age_LL, ComponentModel.ISupportInitialize).BeginInit()
        CType(TOP_icon, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Подск
        ' 
        Подск.AutoSize = True
        Подск.BackColor = Color.FromArgb(CByte(72), CByte(104), CByte(96))
        Подск.BorderStyle = BorderStyle.FixedSingle
        Подск.Cursor = Cursors.SizeAll
        Подск.Font = New Font("Bahnschrift Light SemiCondensed", 12.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Подск.ForeColor = Color.FromArgb(CByte(255), CByte(192), CByte(128))
        Подск.Location = New Point(11, 167)
        Подск.Name = "Подск"
        Подск.Padding = New Padding(32)
        Подск.Size = New Size(152, 108)
        Подск.TabIndex = 621
        Подск.Text = "Подсказки " & vbCrLf & "Подсказки "
        Подск.TextAlign = ContentAlignment.MiddleCenter
        Подск.Visible = False
        ' 
        ' Tablo
        ' 
        Tablo.AutoSize = True
        Tablo.BackColor = Color.FromArgb(CByte(72), CByte(104), CByte(96))
        Tablo.BorderStyle = BorderStyle.FixedSingle
        Tablo.Cursor = Cursors.SizeAll
        Tablo.Font = New Font("Bahnschrift Light SemiCondensed", 12.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Tablo.ForeColor = Color.LemonChiffon
        Tablo.Location = New Point(11, 53)
        Tablo.Name = "Tablo"
        Tablo.Padding = New Padding(32)
        Tablo.Size = New Size(152, 108)
        Tablo.TabIndex = 620
        Tablo.Text = "Tablo  Tablo" & vbCrLf & "Tablo  Tablo"
        Tablo.TextAlign = ContentAlignment.MiddleCenter
        Tablo.Visible = False
        ' 
        ' Focuss
        ' 
        Focuss.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Focuss.AutoSize = True
        Focuss.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Focuss.Cursor = Cursors.Hand
        Focuss.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Focuss.ForeColor = Color.LimeGreen
        Focuss.Location = New Point(1116, 32)
        Focuss.Name = "Focuss"
        Focuss.Size = New Size(51, 16)
        Focuss.TabIndex = 625
        Focuss.Text = "Focuss"
        Focuss.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' ЭлКлкSS_Л
        ' 
        ЭлКлкSS_Л.BackColor = Color.FromArgb(CByte(72), CByte(104), CByte(96))
        ЭлКлкSS_Л.Cursor = Cursors.Hand
        ЭлКлкSS_Л.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        ЭлКлкSS_Л.ForeColor = Color.White
        ЭлКлкSS_Л.Location = New Point(197, 5)
        ЭлКлкSS_Л.Name = "ЭлКлкSS_Л"
        ЭлКлкSS_Л.Size = New Size(27, 22)
        ЭлКлкSS_Л.TabIndex = 636
        ЭлКлкSS_Л.Text = ".00"
        ЭлКлкSS_Л.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' ЭлКлк_Л
        ' 
        ЭлКлк_Л.BackColor = Color.FromArgb(CByte(72), CByte(104), CByte(96))
        ЭлКлк_Л.Cursor = Cursors.Hand
        ЭлКлк_Л.Font = New Font("Bahnschrift Light SemiCondensed", 15F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        ЭлКлк_Л.ForeColor = Color.WhiteSmoke
        ЭлКлк_Л.Location = New Point(145, 2)
        ЭлКлк_Л.Name = "ЭлКлк_Л"
        ЭлКлк_Л.Size = New Size(57, 22)
        ЭлКлк_Л.TabIndex = 635
        ЭлКлк_Л.Text = "00:00"
        ЭлКлк_Л.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' ЭлКлк_тмр
        ' 
        ЭлКлк_тмр.Enabled = True
        ЭлКлк_тмр.Interval = 200
        ЭлКлк_тмр.Tag = "200"
        ' 
        ' TT
        ' 
        TT.BackColor = Color.LemonChiffon
        TT.IsBalloon = True
        ' 
        ' Спектакль_lbl
        ' 
        Спектакль_lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Спектакль_lbl.BackColor = Color.Brown
        Спектакль_lbl.Cursor = Cursors.Hand
        Спектакль_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 15.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Спектакль_lbl.Location = New Point(228, 1)
        Спектакль_lbl.Margin = New Padding(1, 0, 1, 0)
        Спектакль_lbl.Name = "Спектакль_lbl"
        Спектакль_lbl.Size = New Size(498, 24)
        Спектакль_lbl.TabIndex = 661
        Спектакль_lbl.Text = "Название спектакля"
        Спектакль_lbl.TextAlign = ContentAlignment.MiddleCenter
        TT.SetToolTip(Спектакль_lbl, "Название спектакля," & vbCrLf & "заведённого в поле окна.")
        ' 
        ' Top_Tablo_MM
        ' 
        Top_Tablo_MM.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Top_Tablo_MM.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Top_Tablo_MM.Cursor = Cursors.Hand
        Top_Tablo_MM.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Top_Tablo_MM.ForeColor = Color.LemonChiffon
        Top_Tablo_MM.Location = New Point(229, 4)
        Top_Tablo_MM.Margin = New Padding(1, 0, 1, 0)
        Top_Tablo_MM.Name = "Top_Tablo_MM"
        Top_Tablo_MM.Size = New Size(597, 47)
        Top_Tablo_MM.TabIndex = 620
        Top_Tablo_MM.Text = "Верхнее табло ====  ==== ==== ==== Верхнее табло ==== ==== ==== ==== Верхнее табло"
        Top_Tablo_MM.TextAlign = ContentAlignment.MiddleCenter
        TT.SetToolTip(Top_Tablo_MM, "Информационное табло." & vbCrLf & vbCrLf & "При клике по нему закрывается.")
        Top_Tablo_MM.Visible = False
        ' 
        ' CPU_RAM_pnl
        ' 
        CPU_RAM_pnl.Controls.Add(RAM_pb)
        CPU_RAM_pnl.Controls.Add(RAM_PAD)
        CPU_RAM_pnl.Controls.Add(CPU_pb)
        CPU_RAM_pnl.Controls.Add(CPU_проц2_lbl)
        CPU_RAM_pnl.Controls.Add(CPU_end_lbl)
        CPU_RAM_pnl.Controls.Add(RAM_Mb_lbl)
        CPU_RAM_pnl.Controls.Add(CPU_PAD)
        CPU_RAM_pnl.Controls.Add(RAM_end_lbl)
        CPU_RAM_pnl.Controls.Add(RAM_проц_lbl)
        CPU_RAM_pnl.Controls.Add(CPU_проц_lbl)
        CPU_RAM_pnl.Controls.Add(Освободить_память_кн)
        CPU_RAM_pnl.Location = New Point(268, 31)
        CPU_RAM_pnl.Name = "CPU_RAM_pnl"
        CPU_RAM_pnl.Size = New Size(302, 29)
        CPU_RAM_pnl.TabIndex = 821
        TT.SetToolTip(CPU_RAM_pnl, "Уровни потребляемых программой ресурсов ")
        CPU_RAM_pnl.Visible = False
        ' 
        ' RAM_pb
        ' 
        RAM_pb.Image = CType(resources.GetObject("RAM_pb.Image"), Image)
        RAM_pb.Location = New Point(2, 13)
        RAM_pb.Name = "RAM_pb"
        RAM_pb.Size = New Size(120, 16)
        RAM_pb.TabIndex = 816
        RAM_pb.TabStop = False
        TT.SetToolTip(RAM_pb, "Уровень занимаемой" & vbCrLf & "только ЭТОЙ программой памяти" & vbCrLf & "в процентах и мегабайтах")
        ' 
        ' RAM_PAD
        ' 
        RAM_PAD.Image = CType(resources.GetObject("RAM_PAD.Image"), Image)
        RAM_PAD.Location = New Point(2, 13)
        RAM_PAD.Name = "RAM_PAD"
        RAM_PAD.Size = New Size(160, 16)
        RAM_PAD.TabIndex = 818
        RAM_PAD.TabStop = False
        TT.SetToolTip(RAM_PAD, "Уровень занимаемой" & vbCrLf & "только ЭТОЙ программой памяти" & vbCrLf & "в процентах и мегабайтах")
        ' 
        ' CPU_pb
        ' 
        CPU_pb.Image = CType(resources.GetObject("CPU_pb.Image"), Image)
        CPU_pb.Location = New Point(2, 0)
        CPU_pb.Name = "CPU_pb"
        CPU_pb.Size = New Size(120, 16)
        CPU_pb.TabIndex = 815
        CPU_pb.TabStop = False
        TT.SetToolTip(CPU_pb, "Уровень загруженности ПРОЦЕССОРА" & vbCrLf & "ВСЕМИ открытыми программами")
        ' 
        ' CPU_проц2_lbl
        ' 
        CPU_проц2_lbl.AutoSize = True
        CPU_проц2_lbl.Cursor = Cursors.Default
        CPU_проц2_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        CPU_проц2_lbl.ForeColor = Color.WhiteSmoke
        CPU_проц2_lbl.Location = New Point(248, -1)
        CPU_проц2_lbl.Name = "CPU_проц2_lbl"
        CPU_проц2_lbl.Size = New Size(15, 16)
        CPU_проц2_lbl.TabIndex = 820
        CPU_проц2_lbl.Text = "%"
        CPU_проц2_lbl.TextAlign = ContentAlignment.MiddleRight
        CPU_проц2_lbl.Visible = False
        ' 
        ' CPU_end_lbl
        ' 
        CPU_end_lbl.AutoSize = True
        CPU_end_lbl.Cursor = Cursors.Default
        CPU_end_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        CPU_end_lbl.ForeColor = Color.WhiteSmoke
        CPU_end_lbl.Location = New Point(186, -1)
        CPU_end_lbl.Name = "CPU_end_lbl"
        CPU_end_lbl.Size = New Size(42, 16)
        CPU_end_lbl.TabIndex = 810
        CPU_end_lbl.Text = "%  CPU"
        CPU_end_lbl.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' RAM_Mb_lbl
        ' 
        RAM_Mb_lbl.AutoSize = True
        RAM_Mb_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        RAM_Mb_lbl.ForeColor = Color.WhiteSmoke
        RAM_Mb_lbl.Location = New Point(248, 12)
        RAM_Mb_lbl.Name = "RAM_Mb_lbl"
        RAM_Mb_lbl.Size = New Size(22, 16)
        RAM_Mb_lbl.TabIndex = 819
        RAM_Mb_lbl.Text = "Mb"
        RAM_Mb_lbl.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' CPU_PAD
        ' 
        CPU_PAD.Image = CType(resources.GetObject("CPU_PAD.Image"), Image)
        CPU_PAD.Location = New Point(2, 0)
        CPU_PAD.Name = "CPU_PAD"
        CPU_PAD.Size = New Size(160, 16)
        CPU_PAD.TabIndex = 817
        CPU_PAD.TabStop = False
        TT.SetToolTip(CPU_PAD, "Уровень загруженности ПРОЦЕССОРА" & vbCrLf & "ВСЕМИ открытыми программами")
        ' 
        ' RAM_end_lbl
        ' 
        RAM_end_lbl.AutoSize = True
        RAM_end_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        RAM_end_lbl.ForeColor = Color.WhiteSmoke
        RAM_end_lbl.Location = New Point(186, 12)
        RAM_end_lbl.Name = "RAM_end_lbl"
        RAM_end_lbl.Size = New Size(44, 16)
        RAM_end_lbl.TabIndex = 811
        RAM_end_lbl.Text = "%  RAM"
        RAM_end_lbl.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' RAM_проц_lbl
        ' 
        RAM_проц_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        RAM_проц_lbl.ForeColor = Color.WhiteSmoke
        RAM_проц_lbl.Location = New Point(162, 12)
        RAM_проц_lbl.Name = "RAM_проц_lbl"
        RAM_проц_lbl.Size = New Size(25, 13)
        RAM_проц_lbl.TabIndex = 813
        RAM_проц_lbl.Text = "000"
        RAM_проц_lbl.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' CPU_проц_lbl
        ' 
        CPU_проц_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        CPU_проц_lbl.ForeColor = Color.WhiteSmoke
        CPU_проц_lbl.Location = New Point(162, -1)
        CPU_проц_lbl.Name = "CPU_проц_lbl"
        CPU_проц_lbl.Size = New Size(25, 13)
        CPU_проц_lbl.TabIndex = 812
        CPU_проц_lbl.Text = "000"
        CPU_проц_lbl.TextAlign = ContentAlignment.MiddleRight
        ' 
        ' Освободить_память_кн
        ' 
        Освободить_память_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Освободить_память_кн.BackgroundImage = CType(resources.GetObject("Освободить_память_кн.BackgroundImage"), Image)
        Освободить_память_кн.BackgroundImageLayout = ImageLayout.Stretch
        Освободить_память_кн.Cursor = Cursors.Hand
        Освободить_память_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Освободить_память_кн.FlatStyle = FlatStyle.Flat
        Освободить_память_кн.ForeColor = Color.LightGray
        Освободить_память_кн.Image = CType(resources.GetObject("Освободить_память_кн.Image"), Image)
        Освободить_память_кн.Location = New Point(215, 0)
        Освободить_память_кн.Name = "Освободить_память_кн"
        Освободить_память_кн.Size = New Size(30, 27)
        Освободить_память_кн.TabIndex = 823
        TT.SetToolTip(Освободить_память_кн, "Освободить память," & vbCrLf & "занимаемую этой программой." & vbCrLf & vbCrLf & "На всякий случай. Для пробы.")
        Освободить_память_кн.UseVisualStyleBackColor = False
        Освободить_память_кн.Visible = False
        ' 
        ' Index_тб
        ' 
        Index_тб.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Index_тб.BackColor = Color.FromArgb(CByte(58), CByte(84), CByte(76))
        Index_тб.BorderStyle = BorderStyle.None
        Index_тб.Font = New Font("Bahnschrift Light SemiCondensed", 15F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Index_тб.ForeColor = Color.WhiteSmoke
        Index_тб.Location = New Point(729, 2)
        Index_тб.MaxLength = 4
        Index_тб.Name = "Index_тб"
        Index_тб.Size = New Size(42, 25)
        Index_тб.TabIndex = 824
        Index_тб.Text = "0000"
        Index_тб.TextAlign = HorizontalAlignment.Center
        TT.SetToolTip(Index_тб, resources.GetString("Index_тб.ToolTip"))
        ' 
        ' НИС_табл
        ' 
        НИС_табл.AllowUserToAddRows = False
        НИС_табл.AllowUserToDeleteRows = False
        НИС_табл.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        НИС_табл.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
        НИС_табл.BackgroundColor = Color.DimGray
        DataGridViewCellStyle40.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.BackColor = Color.Gray
        DataGridViewCellStyle40.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        DataGridViewCellStyle40.ForeColor = Color.Gainsboro
        DataGridViewCellStyle40.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = DataGridViewTriState.True
        НИС_табл.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle40
        НИС_табл.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        НИС_табл.Columns.AddRange(New DataGridViewColumn() {Назв_спект_II, ПП_спект_II, Дата_II})
        DataGridViewCellStyle14.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = SystemColors.Window
        DataGridViewCellStyle14.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        DataGridViewCellStyle14.ForeColor = Color.Gainsboro
        DataGridViewCellStyle14.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = DataGridViewTriState.True
        НИС_табл.DefaultCellStyle = DataGridViewCellStyle14
        НИС_табл.Location = New Point(0, 47)
        НИС_табл.Name = "НИС_табл"
        НИС_табл.ReadOnly = True
        НИС_табл.RowHeadersVisible = False
        DataGridViewCellStyle15.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        DataGridViewCellStyle15.ForeColor = Color.Gainsboro
        DataGridViewCellStyle15.SelectionBackColor = Color.FromArgb(CByte(255), CByte(192), CByte(128))
        DataGridViewCellStyle15.SelectionForeColor = Color.Black
        DataGridViewCellStyle15.WrapMode = DataGridViewTriState.True
        НИС_табл.RowsDefaultCellStyle = DataGridViewCellStyle15
        НИС_табл.RowTemplate.ReadOnly = True
        НИС_табл.RowTemplate.Resizable = DataGridViewTriState.False
        НИС_табл.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        НИС_табл.Size = New Size(785, 397)
        НИС_табл.TabIndex = 834
        TT.SetToolTip(НИС_табл, resources.GetString("НИС_табл.ToolTip"))
        ' 
        ' Назв_спект_II
        ' 
        Назв_спект_II.HeaderText = "Название спектакля"
        Назв_спект_II.Name = "Назв_спект_II"
        Назв_спект_II.ReadOnly = True
        Назв_спект_II.Width = 222
        ' 
        ' ПП_спект_II
        ' 
        DataGridViewCellStyle17.WrapMode = DataGridViewTriState.True
        ПП_спект_II.DefaultCellStyle = DataGridViewCellStyle17
        ПП_спект_II.HeaderText = "Полный путь к спектаклю"
        ПП_спект_II.Name = "ПП_спект_II"
        ПП_спект_II.ReadOnly = True
        ПП_спект_II.Width = 442
        ' 
        ' Дата_II
        ' 
        DataGridViewCellStyle18.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.NullValue = Nothing
        Дата_II.DefaultCellStyle = DataGridViewCellStyle18
        Дата_II.HeaderText = "Изменён"
        Дата_II.Name = "Дата_II"
        Дата_II.ReadOnly = True
        ' 
        ' Осн_цвет_кн
        ' 
        Осн_цвет_кн.BackColor = Color.LightGray
        Осн_цвет_кн.BackgroundImageLayout = ImageLayout.Stretch
        Осн_цвет_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Осн_цвет_кн.FlatStyle = FlatStyle.Flat
        Осн_цвет_кн.Font = New Font("Bahnschrift SemiBold SemiConden", 12F, FontStyle.Bold)
        Осн_цвет_кн.ForeColor = Color.Black
        Осн_цвет_кн.Location = New Point(2, 1)
        Осн_цвет_кн.Name = "Осн_цвет_кн"
        Осн_цвет_кн.Size = New Size(30, 26)
        Осн_цвет_кн.TabIndex = 810
        Осн_цвет_кн.Text = "О"
        TT.SetToolTip(Осн_цвет_кн, "Назначить цвет шрифта" & vbCrLf & "выделенного фрагмента текста" & vbCrLf & "из предустановленного цвета этой кнопки." & vbCrLf & vbCrLf & "Цвет шрифта этой кнопки -" & vbCrLf & "это Основной цвет шрифта текстового поля." & vbCrLf & """О"" означает ""Основной"".")
        Осн_цвет_кн.UseVisualStyleBackColor = False
        ' 
        ' Цв_22_кн
        ' 
        Цв_22_кн.BackColor = Color.LightGray
        Цв_22_кн.BackgroundImageLayout = ImageLayout.Stretch
        Цв_22_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Цв_22_кн.FlatStyle = FlatStyle.Flat
        Цв_22_кн.Font = New Font("Bahnschrift SemiBold SemiConden", 12F, FontStyle.Bold)
        Цв_22_кн.ForeColor = Color.Black
        Цв_22_кн.Location = New Point(31, 1)
        Цв_22_кн.Name = "Цв_22_кн"
        Цв_22_кн.Size = New Size(30, 26)
        Цв_22_кн.TabIndex = 831
        Цв_22_кн.Text = "1"
        TT.SetToolTip(Цв_22_кн, "Назначить цвет шрифта" & vbCrLf & "выделенного фрагмента текста" & vbCrLf & "из предустановленного цвета этой кнопки")
        Цв_22_кн.UseVisualStyleBackColor = False
        ' 
        ' Цв_метки_звука_кн
        ' 
        Цв_метки_звука_кн.BackColor = Color.LightGray
        Цв_метки_звука_кн.BackgroundImageLayout = ImageLayout.Stretch
        Цв_метки_звука_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Цв_метки_звука_кн.FlatStyle = FlatStyle.Flat
        Цв_метки_звука_кн.Font = New Font("Bahnschrift SemiBold SemiConden", 12F, FontStyle.Bold)
        Цв_метки_звука_кн.ForeColor = Color.Black
        Цв_метки_звука_кн.Location = New Point(118, 1)
        Цв_метки_звука_кн.Name = "Цв_метки_звука_кн"
        Цв_метки_звука_кн.Size = New Size(49, 26)
        Цв_метки_звука_кн.TabIndex = 836
        Цв_метки_звука_кн.Text = "М зв"
        TT.SetToolTip(Цв_метки_звука_кн, resources.GetString("Цв_метки_звука_кн.ToolTip"))
        Цв_метки_звука_кн.UseVisualStyleBackColor = False
        ' 
        ' Цв_44_кн
        ' 
        Цв_44_кн.BackColor = Color.LightGray
        Цв_44_кн.BackgroundImageLayout = ImageLayout.Stretch
        Цв_44_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Цв_44_кн.FlatStyle = FlatStyle.Flat
        Цв_44_кн.Font = New Font("Bahnschrift SemiBold SemiConden", 12F, FontStyle.Bold)
        Цв_44_кн.ForeColor = Color.Black
        Цв_44_кн.Location = New Point(89, 1)
        Цв_44_кн.Name = "Цв_44_кн"
        Цв_44_кн.Size = New Size(30, 26)
        Цв_44_кн.TabIndex = 837
        Цв_44_кн.Text = "3"
        TT.SetToolTip(Цв_44_кн, "Назначить цвет шрифта" & vbCrLf & "выделенного фрагмента текста" & vbCrLf & "из предустановленного цвета этой кнопки")
        Цв_44_кн.UseVisualStyleBackColor = False
        ' 
        ' Цв_33_кн
        ' 
        Цв_33_кн.BackColor = Color.LightGray
        Цв_33_кн.BackgroundImageLayout = ImageLayout.Stretch
        Цв_33_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Цв_33_кн.FlatStyle = FlatStyle.Flat
        Цв_33_кн.Font = New Font("Bahnschrift SemiBold SemiConden", 12F, FontStyle.Bold)
        Цв_33_кн.ForeColor = Color.Black
        Цв_33_кн.Location = New Point(60, 1)
        Цв_33_кн.Name = "Цв_33_кн"
        Цв_33_кн.Size = New Size(30, 26)
        Цв_33_кн.TabIndex = 838
        Цв_33_кн.Text = "2"
        TT.SetToolTip(Цв_33_кн, "Назначить цвет шрифта" & vbCrLf & "выделенного фрагмента текста" & vbCrLf & "из предустановленного цвета этой кнопки")
        Цв_33_кн.UseVisualStyleBackColor = False
        ' 
        ' Top_Tablo_RR
        ' 
        Top_Tablo_RR.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Top_Tablo_RR.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(56))
        Top_Tablo_RR.Cursor = Cursors.Default
        Top_Tablo_RR.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Top_Tablo_RR.ForeColor = Color.FromArgb(CByte(245), CByte(179), CByte(124))
        Top_Tablo_RR.Location = New Point(1, 0)
        Top_Tablo_RR.Margin = New Padding(1, 0, 1, 0)
        Top_Tablo_RR.Name = "Top_Tablo_RR"
        Top_Tablo_RR.Size = New Size(293, 18)
        Top_Tablo_RR.TabIndex = 849
        Top_Tablo_RR.Text = "======== Верхнее RR табло ========"
        Top_Tablo_RR.TextAlign = ContentAlignment.MiddleCenter
        TT.SetToolTip(Top_Tablo_RR, resources.GetString("Top_Tablo_RR.ToolTip"))
        Top_Tablo_RR.Visible = False
        ' 
        ' Панелей_lbl
        ' 
        Панелей_lbl.Cursor = Cursors.Hand
        Панелей_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Панелей_lbl.ForeColor = Color.WhiteSmoke
        Панелей_lbl.Location = New Point(115, 34)
        Панелей_lbl.Name = "Панелей_lbl"
        Панелей_lbl.Size = New Size(30, 20)
        Панелей_lbl.TabIndex = 859
        Панелей_lbl.Text = "000"
        Панелей_lbl.TextAlign = ContentAlignment.MiddleCenter
        TT.SetToolTip(Панелей_lbl, resources.GetString("Панелей_lbl.ToolTip"))
        ' 
        ' ЗВ_устрва_табл
        ' 
        ЗВ_устрва_табл.AllowUserToAddRows = False
        ЗВ_устрва_табл.AllowUserToDeleteRows = False
        ЗВ_устрва_табл.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ЗВ_устрва_табл.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCells
        ЗВ_устрва_табл.BackgroundColor = Color.DimGray
        DataGridViewCellStyle19.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = Color.Gray
        DataGridViewCellStyle19.Font = New Font("Bahnschrift SemiLight SemiConde", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        DataGridViewCellStyle19.ForeColor = Color.Gainsboro
        DataGridViewCellStyle19.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = DataGridViewTriState.True
        ЗВ_устрва_табл.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        ЗВ_устрва_табл.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        ЗВ_устрва_табл.Columns.AddRange(New DataGridViewColumn() {nn_II, ID_II, Полн_назв_II, Кртк_назв_II})
        ЗВ_устрва_табл.Cursor = Cursors.Hand
        DataGridViewCellStyle20.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = SystemColors.Window
        DataGridViewCellStyle20.Font = New Font("Bahnschrift SemiLight SemiConde", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        DataGridViewCellStyle20.ForeColor = Color.WhiteSmoke
        DataGridViewCellStyle20.SelectionBackColor = Color.FromArgb(CByte(192), CByte(255), CByte(192))
        DataGridViewCellStyle20.SelectionForeColor = Color.Black
        DataGridViewCellStyle20.WrapMode = DataGridViewTriState.True
        ЗВ_устрва_табл.DefaultCellStyle = DataGridViewCellStyle20
        ЗВ_устрва_табл.Location = New Point(178, 445)
        ЗВ_устрва_табл.Name = "ЗВ_устрва_табл"
        ЗВ_устрва_табл.ReadOnly = True
        DataGridViewCellStyle21.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = SystemColors.Control
        DataGridViewCellStyle21.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        DataGridViewCellStyle21.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = DataGridViewTriState.True
        ЗВ_устрва_табл.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        ЗВ_устрва_табл.RowHeadersVisible = False
        DataGridViewCellStyle22.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        DataGridViewCellStyle22.ForeColor = Color.Gainsboro
        DataGridViewCellStyle22.SelectionBackColor = Color.FromArgb(CByte(0), CByte(162), CByte(220))
        DataGridViewCellStyle22.SelectionForeColor = Color.Black
        DataGridViewCellStyle22.WrapMode = DataGridViewTriState.True
        ЗВ_устрва_табл.RowsDefaultCellStyle = DataGridViewCellStyle22
        ЗВ_устрва_табл.RowTemplate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ЗВ_устрва_табл.RowTemplate.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        ЗВ_устрва_табл.RowTemplate.ReadOnly = True
        ЗВ_устрва_табл.RowTemplate.Resizable = DataGridViewTriState.False
        ЗВ_устрва_табл.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ЗВ_устрва_табл.Size = New Size(694, 186)
        ЗВ_устрва_табл.TabIndex = 858
        TT.SetToolTip(ЗВ_устрва_табл, resources.GetString("ЗВ_устрва_табл.ToolTip"))
        ЗВ_устрва_табл.Visible = False
        ' 
        ' nn_II
        ' 
        DataGridViewCellStyle23.Alignment = DataGridViewContentAlignment.MiddleCenter
        nn_II.DefaultCellStyle = DataGridViewCellStyle23
        nn_II.HeaderText = "№"
        nn_II.Name = "nn_II"
        nn_II.ReadOnly = True
        nn_II.Resizable = DataGridViewTriState.False
        nn_II.SortMode = DataGridViewColumnSortMode.NotSortable
        nn_II.Width = 28
        ' 
        ' ID_II
        ' 
        DataGridViewCellStyle24.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.WrapMode = DataGridViewTriState.False
        ID_II.DefaultCellStyle = DataGridViewCellStyle24
        ID_II.HeaderText = "ID    "
        ID_II.Name = "ID_II"
        ID_II.ReadOnly = True
        ID_II.Resizable = DataGridViewTriState.False
        ID_II.SortMode = DataGridViewColumnSortMode.NotSortable
        ID_II.Width = 46
        ' 
        ' Полн_назв_II
        ' 
        DataGridViewCellStyle25.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.NullValue = Nothing
        DataGridViewCellStyle25.WrapMode = DataGridViewTriState.True
        Полн_назв_II.DefaultCellStyle = DataGridViewCellStyle25
        Полн_назв_II.HeaderText = "Полное название ЗВ устройства"
        Полн_назв_II.Name = "Полн_назв_II"
        Полн_назв_II.ReadOnly = True
        Полн_назв_II.Resizable = DataGridViewTriState.False
        Полн_назв_II.SortMode = DataGridViewColumnSortMode.NotSortable
        Полн_назв_II.Width = 300
        ' 
        ' Кртк_назв_II
        ' 
        DataGridViewCellStyle26.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.WrapMode = DataGridViewTriState.True
        Кртк_назв_II.DefaultCellStyle = DataGridViewCellStyle26
        Кртк_назв_II.HeaderText = "Короткое название ЗВ устройства"
        Кртк_назв_II.Name = "Кртк_назв_II"
        Кртк_назв_II.ReadOnly = True
        Кртк_назв_II.Resizable = DataGridViewTriState.False
        Кртк_назв_II.SortMode = DataGridViewColumnSortMode.NotSortable
        Кртк_назв_II.Width = 300
        ' 
        ' Tablo_CENTR_lbl
        ' 
        Tablo_CENTR_lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Tablo_CENTR_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Tablo_CENTR_lbl.BorderStyle = BorderStyle.FixedSingle
        Tablo_CENTR_lbl.Cursor = Cursors.Hand
        Tablo_CENTR_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Tablo_CENTR_lbl.ForeColor = Color.WhiteSmoke
        Tablo_CENTR_lbl.Location = New Point(0, 65)
        Tablo_CENTR_lbl.Margin = New Padding(1, 0, 1, 0)
        Tablo_CENTR_lbl.Name = "Tablo_CENTR_lbl"
        Tablo_CENTR_lbl.Size = New Size(1051, 60)
        Tablo_CENTR_lbl.TabIndex = 921
        Tablo_CENTR_lbl.Text = "Центральное табло ====  ==== ==== ==== Центральное табло ==== ==== ==== ==== Централь" &
    "ное табло" & vbCrLf & "Центральное табло ====  ==== ==== ==== Центральное табло ==== ==== =" &
    "=== ==== Центральное табло" & vbCrLf & "0000"
        Tablo_CENTR_lbl.TextAlign = ContentAlignment.TopCenter
        TT.SetToolTip(Tablo_CENTR_lbl, "Информационное табло." & vbCrLf & vbCrLf & "При клике по нему закрывается.")
        Tablo_CENTR_lbl.Visible = False
        ' 
        ' Пан_служ_lbl
        ' 
        Пан_служ_lbl.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Пан_служ_lbl.BackColor = Color.DimGray
        Пан_служ_lbl.Cursor = Cursors.Hand
        Пан_служ_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 12.75F)
        Пан_служ_lbl.ForeColor = Color.Gainsboro
        Пан_служ_lbl.Location = New Point(122, 45)
        Пан_служ_lbl.Name = "Пан_служ_lbl"
        Пан_служ_lbl.Size = New Size(48, 20)
        Пан_служ_lbl.TabIndex = 923
        Пан_служ_lbl.Text = "50"
        Пан_служ_lbl.TextAlign = ContentAlignment.MiddleRight
        TT.SetToolTip(Пан_служ_lbl, "Скрытое служебное поле." & vbCrLf & vbCrLf & "Уровень панорамы" & vbCrLf & "при воспроизведении" & vbCrLf & "звукового файла активной панели.")
        Пан_служ_lbl.Visible = False
        ' 
        ' Метка_акт_ЗВ_панели_PB
        ' 
        Метка_акт_ЗВ_панели_PB.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Метка_акт_ЗВ_панели_PB.BackgroundImage = CType(resources.GetObject("Метка_акт_ЗВ_панели_PB.BackgroundImage"), Image)
        Метка_акт_ЗВ_панели_PB.BackgroundImageLayout = ImageLayout.Stretch
        Метка_акт_ЗВ_панели_PB.Cursor = Cursors.Default
        Метка_акт_ЗВ_панели_PB.Location = New Point(1114, 230)
        Метка_акт_ЗВ_панели_PB.Name = "Метка_акт_ЗВ_панели_PB"
        Метка_акт_ЗВ_панели_PB.Size = New Size(50, 2)
        Метка_акт_ЗВ_панели_PB.TabIndex = 933
        Метка_акт_ЗВ_панели_PB.TabStop = False
        TT.SetToolTip(Метка_акт_ЗВ_панели_PB, "Метка активной ЗВ панели." & vbCrLf & "Подсказывает, в какой сцене находится активная ЗВ панель.")
        Метка_акт_ЗВ_панели_PB.Visible = False
        ' 
        ' Метка_тек_сцены_PB
        ' 
        Метка_тек_сцены_PB.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Метка_тек_сцены_PB.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Метка_тек_сцены_PB.BackgroundImage = CType(resources.GetObject("Метка_тек_сцены_PB.BackgroundImage"), Image)
        Метка_тек_сцены_PB.BackgroundImageLayout = ImageLayout.Center
        Метка_тек_сцены_PB.Location = New Point(1114, 176)
        Метка_тек_сцены_PB.Name = "Метка_тек_сцены_PB"
        Метка_тек_сцены_PB.Size = New Size(9, 12)
        Метка_тек_сцены_PB.TabIndex = 932
        Метка_тек_сцены_PB.TabStop = False
        TT.SetToolTip(Метка_тек_сцены_PB, "Метка текущей Сцены." & vbCrLf & vbCrLf & "Это пиктограмма на кнопках вызова сцен" & vbCrLf & "подсказывает, в какой сцене ТХТ поля" & vbCrLf & "в данный момент находится пользователь (курсор)." & vbCrLf & "Т.е. что активная Сцена относится к этой кнопке.")
        Метка_тек_сцены_PB.Visible = False
        ' 
        ' Прижать_к_ПРАВОМУ_краю_кн
        ' 
        Прижать_к_ПРАВОМУ_краю_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Прижать_к_ПРАВОМУ_краю_кн.BackgroundImage = CType(resources.GetObject("Прижать_к_ПРАВОМУ_краю_кн.BackgroundImage"), Image)
        Прижать_к_ПРАВОМУ_краю_кн.BackgroundImageLayout = ImageLayout.Stretch
        Прижать_к_ПРАВОМУ_краю_кн.Cursor = Cursors.Hand
        Прижать_к_ПРАВОМУ_краю_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Прижать_к_ПРАВОМУ_краю_кн.FlatStyle = FlatStyle.Flat
        Прижать_к_ПРАВОМУ_краю_кн.Font = New Font("Bahnschrift SemiBold SemiConden", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Прижать_к_ПРАВОМУ_краю_кн.ForeColor = Color.WhiteSmoke
        Прижать_к_ПРАВОМУ_краю_кн.Image = CType(resources.GetObject("Прижать_к_ПРАВОМУ_краю_кн.Image"), Image)
        Прижать_к_ПРАВОМУ_краю_кн.ImageAlign = ContentAlignment.MiddleRight
        Прижать_к_ПРАВОМУ_краю_кн.Location = New Point(1139, 469)
        Прижать_к_ПРАВОМУ_краю_кн.Name = "Прижать_к_ПРАВОМУ_краю_кн"
        Прижать_к_ПРАВОМУ_краю_кн.Size = New Size(27, 30)
        Прижать_к_ПРАВОМУ_краю_кн.TabIndex = 931
        Прижать_к_ПРАВОМУ_краю_кн.TextAlign = ContentAlignment.MiddleLeft
        TT.SetToolTip(Прижать_к_ПРАВОМУ_краю_кн, "Прижать всю пачку непривязанных ЗВ панелей" & vbCrLf & "к ПРАВОМУ краю спектакля." & vbCrLf & vbCrLf & "Проверка на скрытость ЗВ панелей" & vbCrLf & "за вертикальными границами окна" & vbCrLf & "пока не производится.")
        Прижать_к_ПРАВОМУ_краю_кн.UseVisualStyleBackColor = False
        ' 
        ' Прижать_к_ЛЕВОМУ_краю_кн
        ' 
        Прижать_к_ЛЕВОМУ_краю_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Прижать_к_ЛЕВОМУ_краю_кн.BackgroundImage = CType(resources.GetObject("Прижать_к_ЛЕВОМУ_краю_кн.BackgroundImage"), Image)
        Прижать_к_ЛЕВОМУ_краю_кн.BackgroundImageLayout = ImageLayout.Stretch
        Прижать_к_ЛЕВОМУ_краю_кн.Cursor = Cursors.Hand
        Прижать_к_ЛЕВОМУ_краю_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Прижать_к_ЛЕВОМУ_краю_кн.FlatStyle = FlatStyle.Flat
        Прижать_к_ЛЕВОМУ_краю_кн.Font = New Font("Bahnschrift SemiBold SemiConden", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Прижать_к_ЛЕВОМУ_краю_кн.ForeColor = Color.WhiteSmoke
        Прижать_к_ЛЕВОМУ_краю_кн.Image = CType(resources.GetObject("Прижать_к_ЛЕВОМУ_краю_кн.Image"), Image)
        Прижать_к_ЛЕВОМУ_краю_кн.ImageAlign = ContentAlignment.MiddleRight
        Прижать_к_ЛЕВОМУ_краю_кн.Location = New Point(1112, 469)
        Прижать_к_ЛЕВОМУ_краю_кн.Name = "Прижать_к_ЛЕВОМУ_краю_кн"
        Прижать_к_ЛЕВОМУ_краю_кн.Size = New Size(27, 30)
        Прижать_к_ЛЕВОМУ_краю_кн.TabIndex = 930
        Прижать_к_ЛЕВОМУ_краю_кн.TextAlign = ContentAlignment.MiddleLeft
        TT.SetToolTip(Прижать_к_ЛЕВОМУ_краю_кн, "Прижать всю пачку непривязанных ЗВ панелей" & vbCrLf & "к ЛЕВОМУ краю спектакля." & vbCrLf & vbCrLf & "Проверка на скрытость ЗВ панелей" & vbCrLf & "за пределами окна пока не производится.")
        Прижать_к_ЛЕВОМУ_краю_кн.UseVisualStyleBackColor = False
        ' 
        ' На_весь_экран_кн
        ' 
        На_весь_экран_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        На_весь_экран_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        На_весь_экран_кн.BackgroundImage = CType(resources.GetObject("На_весь_экран_кн.BackgroundImage"), Image)
        На_весь_экран_кн.BackgroundImageLayout = ImageLayout.Stretch
        На_весь_экран_кн.Cursor = Cursors.Hand
        На_весь_экран_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        На_весь_экран_кн.FlatStyle = FlatStyle.Flat
        На_весь_экран_кн.Font = New Font("Arial", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        На_весь_экран_кн.ForeColor = Color.Gainsboro
        На_весь_экран_кн.Image = My.Resources.Resources.Развернуть_на_весь_экран
        На_весь_экран_кн.Location = New Point(1113, 3)
        На_весь_экран_кн.Name = "На_весь_экран_кн"
        На_весь_экран_кн.Size = New Size(27, 23)
        На_весь_экран_кн.TabIndex = 929
        TT.SetToolTip(На_весь_экран_кн, "Развернуть окно программы на весь экран" & vbCrLf & "или вернуть окну прежние размеры и положение." & vbCrLf & vbCrLf & "Это же самое делается при двойном клике по шапке окна.")
        На_весь_экран_кн.UseVisualStyleBackColor = False
        ' 
        ' Сохр_настр_кн
        ' 
        Сохр_настр_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Сохр_настр_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Сохр_настр_кн.BackgroundImage = CType(resources.GetObject("Сохр_настр_кн.BackgroundImage"), Image)
        Сохр_настр_кн.BackgroundImageLayout = ImageLayout.Stretch
        Сохр_настр_кн.Cursor = Cursors.Hand
        Сохр_настр_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Сохр_настр_кн.FlatStyle = FlatStyle.Flat
        Сохр_настр_кн.Font = New Font("Arial", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Сохр_настр_кн.ForeColor = Color.Gainsboro
        Сохр_настр_кн.Image = CType(resources.GetObject("Сохр_настр_кн.Image"), Image)
        Сохр_настр_кн.Location = New Point(1120, 248)
        Сохр_настр_кн.Name = "Сохр_настр_кн"
        Сохр_настр_кн.Size = New Size(27, 23)
        Сохр_настр_кн.TabIndex = 618
        TT.SetToolTip(Сохр_настр_кн, "Сохранить настройки окна программы" & vbCrLf & "(только размеры и местоположение)." & vbCrLf & vbCrLf & "Спектакль сохраняется другой кнопкой.")
        Сохр_настр_кн.UseVisualStyleBackColor = False
        Сохр_настр_кн.Visible = False
        ' 
        ' Нормализация_ЗВ_волны_кн
        ' 
        Нормализация_ЗВ_волны_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Нормализация_ЗВ_волны_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Нормализация_ЗВ_волны_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Нормализация_ЗВ_волны_кн.BackgroundImageLayout = ImageLayout.Stretch
        Нормализация_ЗВ_волны_кн.Cursor = Cursors.Hand
        Нормализация_ЗВ_волны_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Нормализация_ЗВ_волны_кн.FlatStyle = FlatStyle.Flat
        Нормализация_ЗВ_волны_кн.ForeColor = Color.Gainsboro
        Нормализация_ЗВ_волны_кн.Image = My.Resources.Resources.norm_ДА
        Нормализация_ЗВ_волны_кн.Location = New Point(1025, 61)
        Нормализация_ЗВ_волны_кн.Name = "Нормализация_ЗВ_волны_кн"
        Нормализация_ЗВ_волны_кн.Size = New Size(25, 15)
        Нормализация_ЗВ_волны_кн.TabIndex = 923
        TT.SetToolTip(Нормализация_ЗВ_волны_кн, resources.GetString("Нормализация_ЗВ_волны_кн.ToolTip"))
        Нормализация_ЗВ_волны_кн.UseVisualStyleBackColor = False
        ' 
        ' Образец_кн_Сцена
        ' 
        Образец_кн_Сцена.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Образец_кн_Сцена.BackColor = Color.FromArgb(CByte(108), CByte(108), CByte(108))
        Образец_кн_Сцена.BackgroundImage = CType(resources.GetObject("Образец_кн_Сцена.BackgroundImage"), Image)
        Образец_кн_Сцена.BackgroundImageLayout = ImageLayout.Stretch
        Образец_кн_Сцена.Cursor = Cursors.Hand
        Образец_кн_Сцена.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Образец_кн_Сцена.FlatStyle = FlatStyle.Popup
        Образец_кн_Сцена.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Образец_кн_Сцена.ForeColor = Color.WhiteSmoke
        Образец_кн_Сцена.ImageAlign = ContentAlignment.MiddleRight
        Образец_кн_Сцена.Location = New Point(1112, 149)
        Образец_кн_Сцена.Name = "Образец_кн_Сцена"
        Образец_кн_Сцена.Size = New Size(54, 27)
        Образец_кн_Сцена.TabIndex = 854
        Образец_кн_Сцена.Text = "Сц 000"
        TT.SetToolTip(Образец_кн_Сцена, resources.GetString("Образец_кн_Сцена.ToolTip"))
        Образец_кн_Сцена.UseVisualStyleBackColor = False
        Образец_кн_Сцена.Visible = False
        ' 
        ' Обновить_кнн_Сцен_кн
        ' 
        Обновить_кнн_Сцен_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Обновить_кнн_Сцен_кн.BackColor = Color.FromArgb(CByte(98), CByte(98), CByte(98))
        Обновить_кнн_Сцен_кн.BackgroundImage = CType(resources.GetObject("Обновить_кнн_Сцен_кн.BackgroundImage"), Image)
        Обновить_кнн_Сцен_кн.BackgroundImageLayout = ImageLayout.Stretch
        Обновить_кнн_Сцен_кн.Cursor = Cursors.Hand
        Обновить_кнн_Сцен_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Обновить_кнн_Сцен_кн.FlatStyle = FlatStyle.Flat
        Обновить_кнн_Сцен_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Обновить_кнн_Сцен_кн.ForeColor = Color.Gainsboro
        Обновить_кнн_Сцен_кн.Image = My.Resources.Resources.Восклиц_знаки
        Обновить_кнн_Сцен_кн.ImageAlign = ContentAlignment.MiddleRight
        Обновить_кнн_Сцен_кн.Location = New Point(1112, 158)
        Обновить_кнн_Сцен_кн.Name = "Обновить_кнн_Сцен_кн"
        Обновить_кнн_Сцен_кн.Size = New Size(54, 36)
        Обновить_кнн_Сцен_кн.TabIndex = 853
        Обновить_кнн_Сцен_кн.Text = " Сц"
        Обновить_кнн_Сцен_кн.TextAlign = ContentAlignment.MiddleLeft
        TT.SetToolTip(Обновить_кнн_Сцен_кн, "• Проверка существования роликов и картинок" & vbCrLf & "• Выявить наложение ЗВ панелей" & vbCrLf & "• Выявить TXT панели с ненайденными фразами привязки" & vbCrLf & "• и др." & vbCrLf & vbCrLf & "+ Обновить кнопки сцен.")
        Обновить_кнн_Сцен_кн.UseVisualStyleBackColor = False
        ' 
        ' Lunka_дв_ГР_pnl
        ' 
        Lunka_дв_ГР_pnl.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Lunka_дв_ГР_pnl.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(56))
        Lunka_дв_ГР_pnl.BackgroundImage = CType(resources.GetObject("Lunka_дв_ГР_pnl.BackgroundImage"), Image)
        Lunka_дв_ГР_pnl.BackgroundImageLayout = ImageLayout.Stretch
        Lunka_дв_ГР_pnl.Controls.Add(Полз_ГР_кн)
        Lunka_дв_ГР_pnl.Controls.Add(Громк_служ_lbl)
        Lunka_дв_ГР_pnl.Location = New Point(1109, 541)
        Lunka_дв_ГР_pnl.Name = "Lunka_дв_ГР_pnl"
        Lunka_дв_ГР_pnl.Size = New Size(60, 240)
        Lunka_дв_ГР_pnl.TabIndex = 848
        TT.SetToolTip(Lunka_дв_ГР_pnl, "При ДВОЙНОМ клике по полю ползунка громкости" & vbCrLf & "громкость и панорама активной звуковой панели" & vbCrLf & "принимают своё штатное значение")
        ' 
        ' Полз_ГР_кн
        ' 
        Полз_ГР_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Полз_ГР_кн.BackColor = Color.FromArgb(CByte(108), CByte(108), CByte(108))
        Полз_ГР_кн.BackgroundImage = CType(resources.GetObject("Полз_ГР_кн.BackgroundImage"), Image)
        Полз_ГР_кн.BackgroundImageLayout = ImageLayout.Stretch
        Полз_ГР_кн.Cursor = Cursors.Hand
        Полз_ГР_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Полз_ГР_кн.FlatAppearance.BorderSize = 0
        Полз_ГР_кн.FlatAppearance.MouseDownBackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Полз_ГР_кн.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Полз_ГР_кн.FlatStyle = FlatStyle.Flat
        Полз_ГР_кн.Font = New Font("Bahnschrift Light SemiCondensed", 12.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Полз_ГР_кн.ForeColor = Color.Black
        Полз_ГР_кн.ImageAlign = ContentAlignment.MiddleRight
        Полз_ГР_кн.Location = New Point(4, 100)
        Полз_ГР_кн.Name = "Полз_ГР_кн"
        Полз_ГР_кн.Size = New Size(52, 40)
        Полз_ГР_кн.TabIndex = 923
        Полз_ГР_кн.Text = "50"
        Полз_ГР_кн.TextAlign = ContentAlignment.TopLeft
        TT.SetToolTip(Полз_ГР_кн, "Регулятор уровня громкости ролика" & vbCrLf & "активной звуковой панели." & vbCrLf & vbCrLf & "Если уровень громкости отличается" & vbCrLf & "от штатного для этой звуковой панели," & vbCrLf & "циферка на движке будет красной.")
        Полз_ГР_кн.UseVisualStyleBackColor = False
        ' 
        ' Громк_служ_lbl
        ' 
        Громк_служ_lbl.BackColor = Color.DimGray
        Громк_служ_lbl.Cursor = Cursors.Hand
        Громк_служ_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 12.75F)
        Громк_служ_lbl.ForeColor = Color.Gainsboro
        Громк_служ_lbl.Location = New Point(7, 11)
        Громк_служ_lbl.Name = "Громк_служ_lbl"
        Громк_служ_lbl.Size = New Size(46, 20)
        Громк_служ_lbl.TabIndex = 922
        Громк_служ_lbl.Text = "50"
        Громк_служ_lbl.TextAlign = ContentAlignment.MiddleRight
        TT.SetToolTip(Громк_служ_lbl, "Скрытое служебное поле." & vbCrLf & vbCrLf & "Уровень громкости" & vbCrLf & "при воспроизведении" & vbCrLf & "звукового файла активной панели.")
        Громк_служ_lbl.Visible = False
        ' 
        ' Все_БП_ЗВ_панели_наверх_кн
        ' 
        Все_БП_ЗВ_панели_наверх_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Все_БП_ЗВ_панели_наверх_кн.BackgroundImage = CType(resources.GetObject("Все_БП_ЗВ_панели_наверх_кн.BackgroundImage"), Image)
        Все_БП_ЗВ_панели_наверх_кн.BackgroundImageLayout = ImageLayout.Stretch
        Все_БП_ЗВ_панели_наверх_кн.Cursor = Cursors.Hand
        Все_БП_ЗВ_панели_наверх_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Все_БП_ЗВ_панели_наверх_кн.FlatStyle = FlatStyle.Flat
        Все_БП_ЗВ_панели_наверх_кн.Font = New Font("Bahnschrift SemiBold SemiConden", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Все_БП_ЗВ_панели_наверх_кн.ForeColor = Color.OrangeRed
        Все_БП_ЗВ_панели_наверх_кн.Image = CType(resources.GetObject("Все_БП_ЗВ_панели_наверх_кн.Image"), Image)
        Все_БП_ЗВ_панели_наверх_кн.ImageAlign = ContentAlignment.MiddleRight
        Все_БП_ЗВ_панели_наверх_кн.Location = New Point(1112, 500)
        Все_БП_ЗВ_панели_наверх_кн.Name = "Все_БП_ЗВ_панели_наверх_кн"
        Все_БП_ЗВ_панели_наверх_кн.Size = New Size(54, 38)
        Все_БП_ЗВ_панели_наверх_кн.TabIndex = 920
        Все_БП_ЗВ_панели_наверх_кн.Text = "080" & vbCrLf & "808"
        Все_БП_ЗВ_панели_наверх_кн.TextAlign = ContentAlignment.MiddleLeft
        TT.SetToolTip(Все_БП_ЗВ_панели_наверх_кн, resources.GetString("Все_БП_ЗВ_панели_наверх_кн.ToolTip"))
        Все_БП_ЗВ_панели_наверх_кн.UseVisualStyleBackColor = False
        ' 
        ' Высота_волны_минус_кн
        ' 
        Высота_волны_минус_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Высота_волны_минус_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Высота_волны_минус_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Высота_волны_минус_кн.BackgroundImageLayout = ImageLayout.Stretch
        Высота_волны_минус_кн.Cursor = Cursors.Hand
        Высота_волны_минус_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Высота_волны_минус_кн.FlatStyle = FlatStyle.Flat
        Высота_волны_минус_кн.ForeColor = Color.Gainsboro
        Высота_волны_минус_кн.Image = CType(resources.GetObject("Высота_волны_минус_кн.Image"), Image)
        Высота_волны_минус_кн.Location = New Point(1062, 74)
        Высота_волны_минус_кн.Name = "Высота_волны_минус_кн"
        Высота_волны_минус_кн.Size = New Size(24, 15)
        Высота_волны_минус_кн.TabIndex = 907
        TT.SetToolTip(Высота_волны_минус_кн, "Сузить поле звуковой волны по вертикали на 20 pix")
        Высота_волны_минус_кн.UseVisualStyleBackColor = False
        ' 
        ' Высота_волны_плюс_кн
        ' 
        Высота_волны_плюс_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Высота_волны_плюс_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Высота_волны_плюс_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Высота_волны_плюс_кн.BackgroundImageLayout = ImageLayout.Stretch
        Высота_волны_плюс_кн.Cursor = Cursors.Hand
        Высота_волны_плюс_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Высота_волны_плюс_кн.FlatStyle = FlatStyle.Flat
        Высота_волны_плюс_кн.ForeColor = Color.Gainsboro
        Высота_волны_плюс_кн.Image = CType(resources.GetObject("Высота_волны_плюс_кн.Image"), Image)
        Высота_волны_плюс_кн.Location = New Point(1062, 59)
        Высота_волны_плюс_кн.Name = "Высота_волны_плюс_кн"
        Высота_волны_плюс_кн.Size = New Size(24, 15)
        Высота_волны_плюс_кн.TabIndex = 906
        TT.SetToolTip(Высота_волны_плюс_кн, "Расширить поле звуковой волны по вертикали на 20 pix")
        Высота_волны_плюс_кн.UseVisualStyleBackColor = False
        ' 
        ' Play_I_кн
        ' 
        Play_I_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Play_I_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Play_I_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Play_I_кн.BackgroundImageLayout = ImageLayout.Stretch
        Play_I_кн.Cursor = Cursors.Hand
        Play_I_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Play_I_кн.FlatStyle = FlatStyle.Flat
        Play_I_кн.ForeColor = Color.Gainsboro
        Play_I_кн.Image = CType(resources.GetObject("Play_I_кн.Image"), Image)
        Play_I_кн.ImageAlign = ContentAlignment.MiddleRight
        Play_I_кн.Location = New Point(1085, 59)
        Play_I_кн.Name = "Play_I_кн"
        Play_I_кн.Size = New Size(24, 31)
        Play_I_кн.TabIndex = 905
        TT.SetToolTip(Play_I_кн, resources.GetString("Play_I_кн.ToolTip"))
        Play_I_кн.UseVisualStyleBackColor = False
        ' 
        ' Открыть_в_аудио_ред_2_кн
        ' 
        Открыть_в_аудио_ред_2_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Открыть_в_аудио_ред_2_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Открыть_в_аудио_ред_2_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Открыть_в_аудио_ред_2_кн.BackgroundImageLayout = ImageLayout.Stretch
        Открыть_в_аудио_ред_2_кн.Cursor = Cursors.Hand
        Открыть_в_аудио_ред_2_кн.Enabled = False
        Открыть_в_аудио_ред_2_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Открыть_в_аудио_ред_2_кн.FlatStyle = FlatStyle.Flat
        Открыть_в_аудио_ред_2_кн.ForeColor = Color.Gainsboro
        Открыть_в_аудио_ред_2_кн.Image = CType(resources.GetObject("Открыть_в_аудио_ред_2_кн.Image"), Image)
        Открыть_в_аудио_ред_2_кн.Location = New Point(1139, 120)
        Открыть_в_аудио_ред_2_кн.Name = "Открыть_в_аудио_ред_2_кн"
        Открыть_в_аудио_ред_2_кн.Size = New Size(27, 27)
        Открыть_в_аудио_ред_2_кн.TabIndex = 903
        Открыть_в_аудио_ред_2_кн.TextAlign = ContentAlignment.BottomRight
        TT.SetToolTip(Открыть_в_аудио_ред_2_кн, "Открыть 2-й внешний аудиоредактор" & vbCrLf & "для редактирования в нём звука активной звуковой панели")
        Открыть_в_аудио_ред_2_кн.UseVisualStyleBackColor = False
        ' 
        ' Открыть_в_аудио_ред_1_кн
        ' 
        Открыть_в_аудио_ред_1_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Открыть_в_аудио_ред_1_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Открыть_в_аудио_ред_1_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Открыть_в_аудио_ред_1_кн.BackgroundImageLayout = ImageLayout.Stretch
        Открыть_в_аудио_ред_1_кн.Cursor = Cursors.Hand
        Открыть_в_аудио_ред_1_кн.Enabled = False
        Открыть_в_аудио_ред_1_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Открыть_в_аудио_ред_1_кн.FlatStyle = FlatStyle.Flat
        Открыть_в_аудио_ред_1_кн.ForeColor = Color.Gainsboro
        Открыть_в_аудио_ред_1_кн.Image = CType(resources.GetObject("Открыть_в_аудио_ред_1_кн.Image"), Image)
        Открыть_в_аудио_ред_1_кн.Location = New Point(1112, 120)
        Открыть_в_аудио_ред_1_кн.Name = "Открыть_в_аудио_ред_1_кн"
        Открыть_в_аудио_ред_1_кн.Size = New Size(27, 27)
        Открыть_в_аудио_ред_1_кн.TabIndex = 866
        Открыть_в_аудио_ред_1_кн.TextAlign = ContentAlignment.BottomRight
        TT.SetToolTip(Открыть_в_аудио_ред_1_кн, "Открыть 1-й внешний аудиоредактор" & vbCrLf & "для редактирования в нём звука активной звуковой панели")
        Открыть_в_аудио_ред_1_кн.UseVisualStyleBackColor = False
        ' 
        ' Ред_TXT_кн
        ' 
        Ред_TXT_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Ред_TXT_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Ред_TXT_кн.BackgroundImageLayout = ImageLayout.Stretch
        Ред_TXT_кн.Cursor = Cursors.Hand
        Ред_TXT_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Ред_TXT_кн.FlatStyle = FlatStyle.Flat
        Ред_TXT_кн.ForeColor = Color.Gainsboro
        Ред_TXT_кн.Image = My.Resources.Resources.Кар_ТХТ_можно
        Ред_TXT_кн.Location = New Point(191, 31)
        Ред_TXT_кн.Name = "Ред_TXT_кн"
        Ред_TXT_кн.Size = New Size(28, 27)
        Ред_TXT_кн.TabIndex = 860
        TT.SetToolTip(Ред_TXT_кн, resources.GetString("Ред_TXT_кн.ToolTip"))
        Ред_TXT_кн.UseVisualStyleBackColor = False
        ' 
        ' Шаблоны_кн
        ' 
        Шаблоны_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Шаблоны_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Шаблоны_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Шаблоны_кн.BackgroundImageLayout = ImageLayout.Stretch
        Шаблоны_кн.Cursor = Cursors.Hand
        Шаблоны_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Шаблоны_кн.FlatStyle = FlatStyle.Flat
        Шаблоны_кн.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Шаблоны_кн.ForeColor = Color.Gainsboro
        Шаблоны_кн.Location = New Point(888, 3)
        Шаблоны_кн.Name = "Шаблоны_кн"
        Шаблоны_кн.Size = New Size(27, 23)
        Шаблоны_кн.TabIndex = 865
        Шаблоны_кн.TabStop = False
        Шаблоны_кн.Text = "Ш"
        Шаблоны_кн.TextAlign = ContentAlignment.MiddleLeft
        TT.SetToolTip(Шаблоны_кн, "Выбрать шаблон спектакля" & vbCrLf & "и открыть его для создания нового спектакля")
        Шаблоны_кн.UseVisualStyleBackColor = False
        ' 
        ' Проверить_ключ_привязки_кн
        ' 
        Проверить_ключ_привязки_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Проверить_ключ_привязки_кн.BackgroundImage = CType(resources.GetObject("Проверить_ключ_привязки_кн.BackgroundImage"), Image)
        Проверить_ключ_привязки_кн.BackgroundImageLayout = ImageLayout.Stretch
        Проверить_ключ_привязки_кн.Cursor = Cursors.Hand
        Проверить_ключ_привязки_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Проверить_ключ_привязки_кн.FlatStyle = FlatStyle.Flat
        Проверить_ключ_привязки_кн.ForeColor = SystemColors.Control
        Проверить_ключ_привязки_кн.Image = CType(resources.GetObject("Проверить_ключ_привязки_кн.Image"), Image)
        Проверить_ключ_привязки_кн.Location = New Point(303, 0)
        Проверить_ключ_привязки_кн.Name = "Проверить_ключ_привязки_кн"
        Проверить_ключ_привязки_кн.Size = New Size(27, 27)
        Проверить_ключ_привязки_кн.TabIndex = 861
        TT.SetToolTip(Проверить_ключ_привязки_кн, "Проверить привязку звуковых панелей" & vbCrLf & "к ключевым словам своих текстовых полей")
        Проверить_ключ_привязки_кн.UseVisualStyleBackColor = False
        Проверить_ключ_привязки_кн.Visible = False
        ' 
        ' Пров_сущ_роликов_и_картинок_кн
        ' 
        Пров_сущ_роликов_и_картинок_кн.BackgroundImage = CType(resources.GetObject("Пров_сущ_роликов_и_картинок_кн.BackgroundImage"), Image)
        Пров_сущ_роликов_и_картинок_кн.BackgroundImageLayout = ImageLayout.Stretch
        Пров_сущ_роликов_и_картинок_кн.Cursor = Cursors.Hand
        Пров_сущ_роликов_и_картинок_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Пров_сущ_роликов_и_картинок_кн.FlatStyle = FlatStyle.Flat
        Пров_сущ_роликов_и_картинок_кн.ForeColor = Color.Gainsboro
        Пров_сущ_роликов_и_картинок_кн.Image = CType(resources.GetObject("Пров_сущ_роликов_и_картинок_кн.Image"), Image)
        Пров_сущ_роликов_и_картинок_кн.Location = New Point(251, 0)
        Пров_сущ_роликов_и_картинок_кн.Margin = New Padding(0)
        Пров_сущ_роликов_и_картинок_кн.Name = "Пров_сущ_роликов_и_картинок_кн"
        Пров_сущ_роликов_и_картинок_кн.Size = New Size(27, 27)
        Пров_сущ_роликов_и_картинок_кн.TabIndex = 677
        TT.SetToolTip(Пров_сущ_роликов_и_картинок_кн, "Проверка существования" & vbCrLf & "звуковых файлов и картинок," & vbCrLf & "используемых в текущем спектакле.")
        Пров_сущ_роликов_и_картинок_кн.UseVisualStyleBackColor = False
        Пров_сущ_роликов_и_картинок_кн.Visible = False
        ' 
        ' Выявить_наложение_ЗВ_панелей_кн
        ' 
        Выявить_наложение_ЗВ_панелей_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Выявить_наложение_ЗВ_панелей_кн.BackgroundImage = CType(resources.GetObject("Выявить_наложение_ЗВ_панелей_кн.BackgroundImage"), Image)
        Выявить_наложение_ЗВ_панелей_кн.BackgroundImageLayout = ImageLayout.Stretch
        Выявить_наложение_ЗВ_панелей_кн.Cursor = Cursors.Hand
        Выявить_наложение_ЗВ_панелей_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Выявить_наложение_ЗВ_панелей_кн.FlatStyle = FlatStyle.Flat
        Выявить_наложение_ЗВ_панелей_кн.ForeColor = Color.Gainsboro
        Выявить_наложение_ЗВ_панелей_кн.Image = CType(resources.GetObject("Выявить_наложение_ЗВ_панелей_кн.Image"), Image)
        Выявить_наложение_ЗВ_панелей_кн.Location = New Point(277, 0)
        Выявить_наложение_ЗВ_панелей_кн.Name = "Выявить_наложение_ЗВ_панелей_кн"
        Выявить_наложение_ЗВ_панелей_кн.Size = New Size(27, 27)
        Выявить_наложение_ЗВ_панелей_кн.TabIndex = 619
        TT.SetToolTip(Выявить_наложение_ЗВ_панелей_кн, "Проверить наложение звуковых панелей." & vbCrLf & "Т.е. не прячется ли одна панель за другой." & vbCrLf & vbCrLf & "Панели с наложениями помечаются красной рамкой.")
        Выявить_наложение_ЗВ_панелей_кн.UseVisualStyleBackColor = False
        Выявить_наложение_ЗВ_панелей_кн.Visible = False
        ' 
        ' Очистить_спектакль_кн
        ' 
        Очистить_спектакль_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Очистить_спектакль_кн.BackgroundImage = CType(resources.GetObject("Очистить_спектакль_кн.BackgroundImage"), Image)
        Очистить_спектакль_кн.BackgroundImageLayout = ImageLayout.Stretch
        Очистить_спектакль_кн.Cursor = Cursors.Hand
        Очистить_спектакль_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Очистить_спектакль_кн.FlatStyle = FlatStyle.Flat
        Очистить_спектакль_кн.ForeColor = Color.Gainsboro
        Очистить_спектакль_кн.Image = CType(resources.GetObject("Очистить_спектакль_кн.Image"), Image)
        Очистить_спектакль_кн.Location = New Point(2, 31)
        Очистить_спектакль_кн.Name = "Очистить_спектакль_кн"
        Очистить_спектакль_кн.Size = New Size(27, 27)
        Очистить_спектакль_кн.TabIndex = 785
        TT.SetToolTip(Очистить_спектакль_кн, "Очистить поле спектакля")
        Очистить_спектакль_кн.UseVisualStyleBackColor = False
        ' 
        ' Загрузить_спектакль_кн
        ' 
        Загрузить_спектакль_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Загрузить_спектакль_кн.BackgroundImage = CType(resources.GetObject("Загрузить_спектакль_кн.BackgroundImage"), Image)
        Загрузить_спектакль_кн.BackgroundImageLayout = ImageLayout.Stretch
        Загрузить_спектакль_кн.Cursor = Cursors.Hand
        Загрузить_спектакль_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Загрузить_спектакль_кн.FlatStyle = FlatStyle.Flat
        Загрузить_спектакль_кн.ForeColor = Color.Gainsboro
        Загрузить_спектакль_кн.Image = CType(resources.GetObject("Загрузить_спектакль_кн.Image"), Image)
        Загрузить_спектакль_кн.Location = New Point(86, 31)
        Загрузить_спектакль_кн.Name = "Загрузить_спектакль_кн"
        Загрузить_спектакль_кн.Size = New Size(27, 27)
        Загрузить_спектакль_кн.TabIndex = 626
        TT.SetToolTip(Загрузить_спектакль_кн, "Загрузить спектакль," & vbCrLf & "выбрав к нему путь в проводнике.")
        Загрузить_спектакль_кн.UseVisualStyleBackColor = False
        ' 
        ' Деакт_все_TXT_панели_кн
        ' 
        Деакт_все_TXT_панели_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Деакт_все_TXT_панели_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Деакт_все_TXT_панели_кн.BackgroundImage = CType(resources.GetObject("Деакт_все_TXT_панели_кн.BackgroundImage"), Image)
        Деакт_все_TXT_панели_кн.BackgroundImageLayout = ImageLayout.Stretch
        Деакт_все_TXT_панели_кн.Cursor = Cursors.Hand
        Деакт_все_TXT_панели_кн.FlatStyle = FlatStyle.Popup
        Деакт_все_TXT_панели_кн.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Деакт_все_TXT_панели_кн.ForeColor = Color.Gainsboro
        Деакт_все_TXT_панели_кн.Image = CType(resources.GetObject("Деакт_все_TXT_панели_кн.Image"), Image)
        Деакт_все_TXT_панели_кн.ImageAlign = ContentAlignment.TopCenter
        Деакт_все_TXT_панели_кн.Location = New Point(1112, 390)
        Деакт_все_TXT_панели_кн.Name = "Деакт_все_TXT_панели_кн"
        Деакт_все_TXT_панели_кн.Size = New Size(27, 27)
        Деакт_все_TXT_панели_кн.TabIndex = 857
        TT.SetToolTip(Деакт_все_TXT_панели_кн, "Деактивировать все TXT панели." & vbCrLf & vbCrLf & "Чтобы звуковую панель можно было добавить" & vbCrLf & "не на TXT поле, а прямо на основное окно программы." & vbCrLf)
        Деакт_все_TXT_панели_кн.UseVisualStyleBackColor = False
        Деакт_все_TXT_панели_кн.Visible = False
        ' 
        ' На_всю_ширину_кн
        ' 
        На_всю_ширину_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        На_всю_ширину_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        На_всю_ширину_кн.BackgroundImage = CType(resources.GetObject("На_всю_ширину_кн.BackgroundImage"), Image)
        На_всю_ширину_кн.BackgroundImageLayout = ImageLayout.Stretch
        На_всю_ширину_кн.Cursor = Cursors.Hand
        На_всю_ширину_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        На_всю_ширину_кн.FlatStyle = FlatStyle.Flat
        На_всю_ширину_кн.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        На_всю_ширину_кн.ForeColor = Color.Gainsboro
        На_всю_ширину_кн.Image = CType(resources.GetObject("На_всю_ширину_кн.Image"), Image)
        На_всю_ширину_кн.Location = New Point(970, 3)
        На_всю_ширину_кн.Name = "На_всю_ширину_кн"
        На_всю_ширину_кн.Size = New Size(27, 23)
        На_всю_ширину_кн.TabIndex = 852
        TT.SetToolTip(На_всю_ширину_кн, "Расширить окно программы" & vbCrLf & "по горизонтали на всю ширину экрана," & vbCrLf & "либо вернуть к прежним размерам.")
        На_всю_ширину_кн.UseVisualStyleBackColor = False
        ' 
        ' На_всю_высоту_кн
        ' 
        На_всю_высоту_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        На_всю_высоту_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        На_всю_высоту_кн.BackgroundImage = CType(resources.GetObject("На_всю_высоту_кн.BackgroundImage"), Image)
        На_всю_высоту_кн.BackgroundImageLayout = ImageLayout.Stretch
        На_всю_высоту_кн.Cursor = Cursors.Hand
        На_всю_высоту_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        На_всю_высоту_кн.FlatStyle = FlatStyle.Flat
        На_всю_высоту_кн.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        На_всю_высоту_кн.ForeColor = Color.WhiteSmoke
        На_всю_высоту_кн.Image = CType(resources.GetObject("На_всю_высоту_кн.Image"), Image)
        На_всю_высоту_кн.Location = New Point(944, 3)
        На_всю_высоту_кн.Name = "На_всю_высоту_кн"
        На_всю_высоту_кн.Size = New Size(27, 23)
        На_всю_высоту_кн.TabIndex = 850
        TT.SetToolTip(На_всю_высоту_кн, "Развернуть окно программы" & vbCrLf & "по вертикали на всю высоту экрана," & vbCrLf & "либо вернуть к прежним размерам.")
        На_всю_высоту_кн.UseVisualStyleBackColor = False
        ' 
        ' Показать_все_ЗВ_панели_кн
        ' 
        Показать_все_ЗВ_панели_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Показать_все_ЗВ_панели_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Показать_все_ЗВ_панели_кн.BackgroundImage = CType(resources.GetObject("Показать_все_ЗВ_панели_кн.BackgroundImage"), Image)
        Показать_все_ЗВ_панели_кн.BackgroundImageLayout = ImageLayout.Stretch
        Показать_все_ЗВ_панели_кн.Cursor = Cursors.Hand
        Показать_все_ЗВ_панели_кн.FlatStyle = FlatStyle.Popup
        Показать_все_ЗВ_панели_кн.ForeColor = Color.Gainsboro
        Показать_все_ЗВ_панели_кн.Image = CType(resources.GetObject("Показать_все_ЗВ_панели_кн.Image"), Image)
        Показать_все_ЗВ_панели_кн.Location = New Point(1139, 390)
        Показать_все_ЗВ_панели_кн.Name = "Показать_все_ЗВ_панели_кн"
        Показать_все_ЗВ_панели_кн.Size = New Size(27, 27)
        Показать_все_ЗВ_панели_кн.TabIndex = 837
        TT.SetToolTip(Показать_все_ЗВ_панели_кн, resources.GetString("Показать_все_ЗВ_панели_кн.ToolTip"))
        Показать_все_ЗВ_панели_кн.UseVisualStyleBackColor = False
        Показать_все_ЗВ_панели_кн.Visible = False
        ' 
        ' Описание_кн
        ' 
        Описание_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Описание_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Описание_кн.BackgroundImage = CType(resources.GetObject("Описание_кн.BackgroundImage"), Image)
        Описание_кн.BackgroundImageLayout = ImageLayout.Stretch
        Описание_кн.Cursor = Cursors.Hand
        Описание_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Описание_кн.FlatStyle = FlatStyle.Flat
        Описание_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Описание_кн.ForeColor = Color.Gainsboro
        Описание_кн.Image = CType(resources.GetObject("Описание_кн.Image"), Image)
        Описание_кн.Location = New Point(1000, 3)
        Описание_кн.Name = "Описание_кн"
        Описание_кн.Size = New Size(27, 23)
        Описание_кн.TabIndex = 842
        TT.SetToolTip(Описание_кн, "Открыть описание программы")
        Описание_кн.UseVisualStyleBackColor = False
        ' 
        ' Папка_звуков_кн
        ' 
        Папка_звуков_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Папка_звуков_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Папка_звуков_кн.BackgroundImage = CType(resources.GetObject("Папка_звуков_кн.BackgroundImage"), Image)
        Папка_звуков_кн.BackgroundImageLayout = ImageLayout.Stretch
        Папка_звуков_кн.Cursor = Cursors.Hand
        Папка_звуков_кн.Enabled = False
        Папка_звуков_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Папка_звуков_кн.FlatStyle = FlatStyle.Flat
        Папка_звуков_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Папка_звуков_кн.ForeColor = Color.Gainsboro
        Папка_звуков_кн.Image = CType(resources.GetObject("Папка_звуков_кн.Image"), Image)
        Папка_звуков_кн.Location = New Point(1139, 89)
        Папка_звуков_кн.Name = "Папка_звуков_кн"
        Папка_звуков_кн.Size = New Size(27, 30)
        Папка_звуков_кн.TabIndex = 841
        Папка_звуков_кн.TabStop = False
        TT.SetToolTip(Папка_звуков_кн, "Открыть папку ЗВУКОВ спектакля")
        Папка_звуков_кн.UseVisualStyleBackColor = False
        ' 
        ' Уменьшить_ВСЕ_картинки_кн
        ' 
        Уменьшить_ВСЕ_картинки_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Уменьшить_ВСЕ_картинки_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Уменьшить_ВСЕ_картинки_кн.BackgroundImage = CType(resources.GetObject("Уменьшить_ВСЕ_картинки_кн.BackgroundImage"), Image)
        Уменьшить_ВСЕ_картинки_кн.BackgroundImageLayout = ImageLayout.Stretch
        Уменьшить_ВСЕ_картинки_кн.Cursor = Cursors.Hand
        Уменьшить_ВСЕ_картинки_кн.FlatStyle = FlatStyle.Popup
        Уменьшить_ВСЕ_картинки_кн.ForeColor = Color.Gainsboro
        Уменьшить_ВСЕ_картинки_кн.Image = CType(resources.GetObject("Уменьшить_ВСЕ_картинки_кн.Image"), Image)
        Уменьшить_ВСЕ_картинки_кн.Location = New Point(1112, 423)
        Уменьшить_ВСЕ_картинки_кн.Name = "Уменьшить_ВСЕ_картинки_кн"
        Уменьшить_ВСЕ_картинки_кн.Size = New Size(54, 24)
        Уменьшить_ВСЕ_картинки_кн.TabIndex = 822
        TT.SetToolTip(Уменьшить_ВСЕ_картинки_кн, "Уменьшить ВСЕ картинки данного спектакля." & vbCrLf & vbCrLf & "Картинка уменьшается только в том случае," & vbCrLf & "если она больше отведённого для неё поля" & vbCrLf & "(см. настройки программы).")
        Уменьшить_ВСЕ_картинки_кн.UseVisualStyleBackColor = False
        Уменьшить_ВСЕ_картинки_кн.Visible = False
        ' 
        ' Н_12_кн
        ' 
        Н_12_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Н_12_кн.BackgroundImage = CType(resources.GetObject("Н_12_кн.BackgroundImage"), Image)
        Н_12_кн.BackgroundImageLayout = ImageLayout.Stretch
        Н_12_кн.Cursor = Cursors.Hand
        Н_12_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Н_12_кн.FlatStyle = FlatStyle.Flat
        Н_12_кн.Font = New Font("Microsoft Sans Serif", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Н_12_кн.ForeColor = Color.Gainsboro
        Н_12_кн.Image = CType(resources.GetObject("Н_12_кн.Image"), Image)
        Н_12_кн.Location = New Point(200, 0)
        Н_12_кн.Name = "Н_12_кн"
        Н_12_кн.Size = New Size(55, 27)
        Н_12_кн.TabIndex = 882
        TT.SetToolTip(Н_12_кн, "Изменение только НАЗВАНИЯ и РАЗМЕРА шрифта" & vbCrLf & "выделенного текста текстовой панели" & vbCrLf & "(вызов полей для изменения НАЗВАНИЯ и РАЗМЕРА шрифта)" & vbCrLf)
        Н_12_кн.UseVisualStyleBackColor = False
        ' 
        ' Жирность_кн
        ' 
        Жирность_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Жирность_кн.BackgroundImage = CType(resources.GetObject("Жирность_кн.BackgroundImage"), Image)
        Жирность_кн.BackgroundImageLayout = ImageLayout.Stretch
        Жирность_кн.Cursor = Cursors.Hand
        Жирность_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Жирность_кн.FlatStyle = FlatStyle.Flat
        Жирность_кн.ForeColor = Color.Gainsboro
        Жирность_кн.Image = CType(resources.GetObject("Жирность_кн.Image"), Image)
        Жирность_кн.Location = New Point(310, 0)
        Жирность_кн.Name = "Жирность_кн"
        Жирность_кн.Size = New Size(28, 27)
        Жирность_кн.TabIndex = 845
        TT.SetToolTip(Жирность_кн, "Изменение ЖИРНОСТИ шрифта" & vbCrLf & "выделенного текста текстовой панели")
        Жирность_кн.UseVisualStyleBackColor = False
        ' 
        ' Начертание_шрифта_кн
        ' 
        Начертание_шрифта_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Начертание_шрифта_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Начертание_шрифта_кн.BackgroundImageLayout = ImageLayout.Stretch
        Начертание_шрифта_кн.Cursor = Cursors.Hand
        Начертание_шрифта_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Начертание_шрифта_кн.FlatStyle = FlatStyle.Flat
        Начертание_шрифта_кн.Font = New Font("Microsoft Sans Serif", 11.25F, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Point, CByte(204))
        Начертание_шрифта_кн.ForeColor = Color.Gainsboro
        Начертание_шрифта_кн.Image = CType(resources.GetObject("Начертание_шрифта_кн.Image"), Image)
        Начертание_шрифта_кн.Location = New Point(337, 0)
        Начертание_шрифта_кн.Name = "Начертание_шрифта_кн"
        Начертание_шрифта_кн.Size = New Size(28, 27)
        Начертание_шрифта_кн.TabIndex = 847
        TT.SetToolTip(Начертание_шрифта_кн, "Изменение только НАКЛОНА шрифта" & vbCrLf & "выделенного текста сцены." & vbCrLf & "Все остальные параметры шрифта" & vbCrLf & "(цвет, размер, название шрифта и т.п.)" & vbCrLf & "остаются без изменений.")
        Начертание_шрифта_кн.UseVisualStyleBackColor = False
        ' 
        ' RR_кн
        ' 
        RR_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        RR_кн.BackgroundImage = CType(resources.GetObject("RR_кн.BackgroundImage"), Image)
        RR_кн.BackgroundImageLayout = ImageLayout.Stretch
        RR_кн.Cursor = Cursors.Hand
        RR_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        RR_кн.FlatStyle = FlatStyle.Flat
        RR_кн.ForeColor = Color.Gainsboro
        RR_кн.Image = CType(resources.GetObject("RR_кн.Image"), Image)
        RR_кн.Location = New Point(421, 0)
        RR_кн.Name = "RR_кн"
        RR_кн.Size = New Size(28, 27)
        RR_кн.TabIndex = 830
        TT.SetToolTip(RR_кн, "Ориентация выделенного текста" & vbCrLf & "текстовой панели  = СПРАВА")
        RR_кн.UseVisualStyleBackColor = False
        ' 
        ' Цвет_шрифта_кн
        ' 
        Цвет_шрифта_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Цвет_шрифта_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Цвет_шрифта_кн.BackgroundImageLayout = ImageLayout.Stretch
        Цвет_шрифта_кн.Cursor = Cursors.Hand
        Цвет_шрифта_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Цвет_шрифта_кн.FlatStyle = FlatStyle.Flat
        Цвет_шрифта_кн.ForeColor = Color.Gainsboro
        Цвет_шрифта_кн.Image = CType(resources.GetObject("Цвет_шрифта_кн.Image"), Image)
        Цвет_шрифта_кн.ImageAlign = ContentAlignment.BottomCenter
        Цвет_шрифта_кн.Location = New Point(270, 0)
        Цвет_шрифта_кн.Name = "Цвет_шрифта_кн"
        Цвет_шрифта_кн.Size = New Size(28, 27)
        Цвет_шрифта_кн.TabIndex = 830
        TT.SetToolTip(Цвет_шрифта_кн, "Назначить ЦВЕТ шрифта" & vbCrLf & "выделенного текста текстовой панели" & vbCrLf & "из диалога выбора цвета")
        Цвет_шрифта_кн.UseVisualStyleBackColor = False
        ' 
        ' Добавить_TXT_form_кн
        ' 
        Добавить_TXT_form_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Добавить_TXT_form_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Добавить_TXT_form_кн.BackgroundImageLayout = ImageLayout.Stretch
        Добавить_TXT_form_кн.Cursor = Cursors.Hand
        Добавить_TXT_form_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Добавить_TXT_form_кн.FlatStyle = FlatStyle.Flat
        Добавить_TXT_form_кн.Font = New Font("Microsoft Sans Serif", 8.25F)
        Добавить_TXT_form_кн.ForeColor = Color.Gainsboro
        Добавить_TXT_form_кн.Image = CType(resources.GetObject("Добавить_TXT_form_кн.Image"), Image)
        Добавить_TXT_form_кн.Location = New Point(220, 31)
        Добавить_TXT_form_кн.Name = "Добавить_TXT_form_кн"
        Добавить_TXT_form_кн.Size = New Size(46, 27)
        Добавить_TXT_form_кн.TabIndex = 843
        TT.SetToolTip(Добавить_TXT_form_кн, "Добавить текстовую панель в спектакль")
        Добавить_TXT_form_кн.UseVisualStyleBackColor = False
        ' 
        ' LL_кн
        ' 
        LL_кн.BackgroundImage = CType(resources.GetObject("LL_кн.BackgroundImage"), Image)
        LL_кн.BackgroundImageLayout = ImageLayout.Stretch
        LL_кн.Cursor = Cursors.Hand
        LL_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        LL_кн.FlatStyle = FlatStyle.Flat
        LL_кн.ForeColor = Color.Gainsboro
        LL_кн.Image = CType(resources.GetObject("LL_кн.Image"), Image)
        LL_кн.Location = New Point(367, 0)
        LL_кн.Margin = New Padding(0)
        LL_кн.Name = "LL_кн"
        LL_кн.Size = New Size(28, 27)
        LL_кн.TabIndex = 829
        TT.SetToolTip(LL_кн, "Ориентация выделенного текста" & vbCrLf & "текстовой панели = СЛЕВА")
        LL_кн.UseVisualStyleBackColor = False
        ' 
        ' Шрифт_кн
        ' 
        Шрифт_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Шрифт_кн.BackgroundImage = CType(resources.GetObject("Шрифт_кн.BackgroundImage"), Image)
        Шрифт_кн.BackgroundImageLayout = ImageLayout.Stretch
        Шрифт_кн.Cursor = Cursors.Hand
        Шрифт_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Шрифт_кн.FlatStyle = FlatStyle.Flat
        Шрифт_кн.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Шрифт_кн.ForeColor = Color.Gainsboro
        Шрифт_кн.Image = CType(resources.GetObject("Шрифт_кн.Image"), Image)
        Шрифт_кн.Location = New Point(168, 0)
        Шрифт_кн.Name = "Шрифт_кн"
        Шрифт_кн.Size = New Size(30, 27)
        Шрифт_кн.TabIndex = 828
        TT.SetToolTip(Шрифт_кн, "Назначить ШРИФТ" & vbCrLf & "выделенного текста текстовой панели." & vbCrLf & "Стандартный способ." & vbCrLf & "Изменить можно всё:" & vbCrLf & "стиль, наклон, размер, жирность.")
        Шрифт_кн.UseVisualStyleBackColor = False
        ' 
        ' MM_кн
        ' 
        MM_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        MM_кн.BackgroundImage = CType(resources.GetObject("MM_кн.BackgroundImage"), Image)
        MM_кн.BackgroundImageLayout = ImageLayout.Stretch
        MM_кн.Cursor = Cursors.Hand
        MM_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        MM_кн.FlatStyle = FlatStyle.Flat
        MM_кн.ForeColor = Color.Gainsboro
        MM_кн.Image = CType(resources.GetObject("MM_кн.Image"), Image)
        MM_кн.Location = New Point(394, 0)
        MM_кн.Name = "MM_кн"
        MM_кн.Size = New Size(28, 27)
        MM_кн.TabIndex = 827
        TT.SetToolTip(MM_кн, "Ориентация выделенного текста" & vbCrLf & "текстовой панели = поСЕРЕДИНЕ")
        MM_кн.UseVisualStyleBackColor = False
        ' 
        ' Папка_картинок_кн
        ' 
        Папка_картинок_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Папка_картинок_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Папка_картинок_кн.BackgroundImage = CType(resources.GetObject("Папка_картинок_кн.BackgroundImage"), Image)
        Папка_картинок_кн.BackgroundImageLayout = ImageLayout.Stretch
        Папка_картинок_кн.Cursor = Cursors.Hand
        Папка_картинок_кн.Enabled = False
        Папка_картинок_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Папка_картинок_кн.FlatStyle = FlatStyle.Flat
        Папка_картинок_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Папка_картинок_кн.ForeColor = Color.Gainsboro
        Папка_картинок_кн.Image = CType(resources.GetObject("Папка_картинок_кн.Image"), Image)
        Папка_картинок_кн.Location = New Point(1112, 89)
        Папка_картинок_кн.Name = "Папка_картинок_кн"
        Папка_картинок_кн.Size = New Size(27, 30)
        Папка_картинок_кн.TabIndex = 840
        Папка_картинок_кн.TabStop = False
        TT.SetToolTip(Папка_картинок_кн, "Открыть папку КАРТИНОК спектакля")
        Папка_картинок_кн.UseVisualStyleBackColor = False
        ' 
        ' Показать_список_недавних_спектаклей_кн
        ' 
        Показать_список_недавних_спектаклей_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Показать_список_недавних_спектаклей_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Показать_список_недавних_спектаклей_кн.BackgroundImageLayout = ImageLayout.Stretch
        Показать_список_недавних_спектаклей_кн.Cursor = Cursors.Hand
        Показать_список_недавних_спектаклей_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Показать_список_недавних_спектаклей_кн.FlatStyle = FlatStyle.Flat
        Показать_список_недавних_спектаклей_кн.Font = New Font("Microsoft Sans Serif", 8.25F)
        Показать_список_недавних_спектаклей_кн.ForeColor = Color.Gainsboro
        Показать_список_недавних_спектаклей_кн.Image = CType(resources.GetObject("Показать_список_недавних_спектаклей_кн.Image"), Image)
        Показать_список_недавних_спектаклей_кн.ImageAlign = ContentAlignment.MiddleRight
        Показать_список_недавних_спектаклей_кн.Location = New Point(28, 31)
        Показать_список_недавних_спектаклей_кн.Name = "Показать_список_недавних_спектаклей_кн"
        Показать_список_недавних_спектаклей_кн.Size = New Size(59, 27)
        Показать_список_недавних_спектаклей_кн.TabIndex = 833
        Показать_список_недавних_спектаклей_кн.TabStop = False
        Показать_список_недавних_спектаклей_кн.Text = "НИС"
        Показать_список_недавних_спектаклей_кн.TextAlign = ContentAlignment.MiddleLeft
        TT.SetToolTip(Показать_список_недавних_спектаклей_кн, "Показать" & vbCrLf & "список недавно используемых спектаклей" & vbCrLf & "для загрузки спектакля из этого списка")
        Показать_список_недавних_спектаклей_кн.UseVisualStyleBackColor = False
        ' 
        ' Удалить_неисп_карт_и_звуки_спектакля_кн
        ' 
        Удалить_неисп_карт_и_звуки_спектакля_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Удалить_неисп_карт_и_звуки_спектакля_кн.BackgroundImage = CType(resources.GetObject("Удалить_неисп_карт_и_звуки_спектакля_кн.BackgroundImage"), Image)
        Удалить_неисп_карт_и_звуки_спектакля_кн.BackgroundImageLayout = ImageLayout.Stretch
        Удалить_неисп_карт_и_звуки_спектакля_кн.Enabled = False
        Удалить_неисп_карт_и_звуки_спектакля_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Удалить_неисп_карт_и_звуки_спектакля_кн.FlatStyle = FlatStyle.Flat
        Удалить_неисп_карт_и_звуки_спектакля_кн.ForeColor = Color.Gainsboro
        Удалить_неисп_карт_и_звуки_спектакля_кн.Image = CType(resources.GetObject("Удалить_неисп_карт_и_звуки_спектакля_кн.Image"), Image)
        Удалить_неисп_карт_и_звуки_спектакля_кн.Location = New Point(1112, 31)
        Удалить_неисп_карт_и_звуки_спектакля_кн.Name = "Удалить_неисп_карт_и_звуки_спектакля_кн"
        Удалить_неисп_карт_и_звуки_спектакля_кн.Size = New Size(54, 27)
        Удалить_неисп_карт_и_звуки_спектакля_кн.TabIndex = 830
        TT.SetToolTip(Удалить_неисп_карт_и_звуки_спектакля_кн, "УДАЛИТЬ из папки спектакля" & vbCrLf & "НЕИСПОЛЬЗУЕМЫЕ в спектакле ЗВУКИ и КАРТИНКИ." & vbCrLf & vbCrLf & "В зависимости от настроек файлы будут" & vbCrLf & "• удалены безвозвратно" & vbCrLf & "   или" & vbCrLf & "• скопированы в резервную папку.")
        Удалить_неисп_карт_и_звуки_спектакля_кн.UseVisualStyleBackColor = True
        ' 
        ' Добавить_ЗВ_панель_кн
        ' 
        Добавить_ЗВ_панель_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Добавить_ЗВ_панель_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Добавить_ЗВ_панель_кн.BackgroundImageLayout = ImageLayout.Stretch
        Добавить_ЗВ_панель_кн.Cursor = Cursors.Hand
        Добавить_ЗВ_панель_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Добавить_ЗВ_панель_кн.FlatStyle = FlatStyle.Flat
        Добавить_ЗВ_панель_кн.ForeColor = Color.Gainsboro
        Добавить_ЗВ_панель_кн.Image = CType(resources.GetObject("Добавить_ЗВ_панель_кн.Image"), Image)
        Добавить_ЗВ_панель_кн.Location = New Point(146, 31)
        Добавить_ЗВ_панель_кн.Name = "Добавить_ЗВ_панель_кн"
        Добавить_ЗВ_панель_кн.Size = New Size(44, 27)
        Добавить_ЗВ_панель_кн.TabIndex = 826
        Добавить_ЗВ_панель_кн.TextAlign = ContentAlignment.BottomRight
        TT.SetToolTip(Добавить_ЗВ_панель_кн, "Добавить звуковую панель в спектакль")
        Добавить_ЗВ_панель_кн.UseVisualStyleBackColor = False
        ' 
        ' Создать_новый_спектакль_кн
        ' 
        Создать_новый_спектакль_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Создать_новый_спектакль_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Создать_новый_спектакль_кн.BackgroundImage = CType(resources.GetObject("Создать_новый_спектакль_кн.BackgroundImage"), Image)
        Создать_новый_спектакль_кн.BackgroundImageLayout = ImageLayout.Stretch
        Создать_новый_спектакль_кн.Cursor = Cursors.Hand
        Создать_новый_спектакль_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Создать_новый_спектакль_кн.FlatStyle = FlatStyle.Flat
        Создать_новый_спектакль_кн.ForeColor = Color.Gainsboro
        Создать_новый_спектакль_кн.Image = CType(resources.GetObject("Создать_новый_спектакль_кн.Image"), Image)
        Создать_новый_спектакль_кн.Location = New Point(845, 3)
        Создать_новый_спектакль_кн.Margin = New Padding(1)
        Создать_новый_спектакль_кн.Name = "Создать_новый_спектакль_кн"
        Создать_новый_спектакль_кн.Size = New Size(44, 23)
        Создать_новый_спектакль_кн.TabIndex = 825
        TT.SetToolTip(Создать_новый_спектакль_кн, resources.GetString("Создать_новый_спектакль_кн.ToolTip"))
        Создать_новый_спектакль_кн.UseVisualStyleBackColor = False
        ' 
        ' Ред_можно_кн
        ' 
        Ред_можно_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Ред_можно_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Ред_можно_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Ред_можно_кн.BackgroundImageLayout = ImageLayout.Stretch
        Ред_можно_кн.Cursor = Cursors.Hand
        Ред_можно_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Ред_можно_кн.FlatStyle = FlatStyle.Flat
        Ред_можно_кн.ForeColor = Color.Gainsboro
        Ред_можно_кн.Image = My.Resources.Resources.Ред_можно
        Ред_можно_кн.Location = New Point(914, 3)
        Ред_можно_кн.Name = "Ред_можно_кн"
        Ред_можно_кн.Size = New Size(27, 23)
        Ред_можно_кн.TabIndex = 784
        TT.SetToolTip(Ред_можно_кн, "Переключение режимов работы программы:" & vbCrLf & "• режим редактирования" & vbCrLf & "• режим спектакля.")
        Ред_можно_кн.UseVisualStyleBackColor = False
        ' 
        ' Настр_окно_кн
        ' 
        Настр_окно_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Настр_окно_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Настр_окно_кн.BackgroundImage = CType(resources.GetObject("Настр_окно_кн.BackgroundImage"), Image)
        Настр_окно_кн.BackgroundImageLayout = ImageLayout.Stretch
        Настр_окно_кн.Cursor = Cursors.Hand
        Настр_окно_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Настр_окно_кн.FlatStyle = FlatStyle.Flat
        Настр_окно_кн.Font = New Font("Arial", 12F, FontStyle.Bold)
        Настр_окно_кн.ForeColor = Color.Gainsboro
        Настр_окно_кн.Image = CType(resources.GetObject("Настр_окно_кн.Image"), Image)
        Настр_окно_кн.ImageAlign = ContentAlignment.BottomCenter
        Настр_окно_кн.Location = New Point(1030, 3)
        Настр_окно_кн.Name = "Настр_окно_кн"
        Настр_окно_кн.Size = New Size(27, 23)
        Настр_окно_кн.TabIndex = 672
        Настр_окно_кн.TextAlign = ContentAlignment.TopCenter
        TT.SetToolTip(Настр_окно_кн, "Открыть/закрыть окно настроек программы")
        Настр_окно_кн.UseVisualStyleBackColor = False
        ' 
        ' Свернуть_кн
        ' 
        Свернуть_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Свернуть_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Свернуть_кн.BackgroundImage = CType(resources.GetObject("Свернуть_кн.BackgroundImage"), Image)
        Свернуть_кн.BackgroundImageLayout = ImageLayout.Stretch
        Свернуть_кн.Cursor = Cursors.Hand
        Свернуть_кн.DialogResult = DialogResult.Cancel
        Свернуть_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Свернуть_кн.FlatStyle = FlatStyle.Flat
        Свернуть_кн.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Свернуть_кн.ForeColor = Color.Gainsboro
        Свернуть_кн.Image = CType(resources.GetObject("Свернуть_кн.Image"), Image)
        Свернуть_кн.Location = New Point(1087, 3)
        Свернуть_кн.Name = "Свернуть_кн"
        Свернуть_кн.Size = New Size(27, 23)
        Свернуть_кн.TabIndex = 639
        TT.SetToolTip(Свернуть_кн, "Свернуть окно программы")
        Свернуть_кн.UseVisualStyleBackColor = False
        ' 
        ' Off_кн
        ' 
        Off_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Off_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Off_кн.BackgroundImage = CType(resources.GetObject("Off_кн.BackgroundImage"), Image)
        Off_кн.BackgroundImageLayout = ImageLayout.Stretch
        Off_кн.Cursor = Cursors.Hand
        Off_кн.DialogResult = DialogResult.Cancel
        Off_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Off_кн.FlatStyle = FlatStyle.Flat
        Off_кн.Font = New Font("Microsoft Sans Serif", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Off_кн.ForeColor = Color.Gainsboro
        Off_кн.Image = CType(resources.GetObject("Off_кн.Image"), Image)
        Off_кн.Location = New Point(1139, 3)
        Off_кн.Name = "Off_кн"
        Off_кн.Size = New Size(27, 23)
        Off_кн.TabIndex = 638
        TT.SetToolTip(Off_кн, "Закрыть программу")
        Off_кн.UseVisualStyleBackColor = False
        ' 
        ' Сохр_спектакль_кн
        ' 
        Сохр_спектакль_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Сохр_спектакль_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Сохр_спектакль_кн.BackgroundImage = CType(resources.GetObject("Сохр_спектакль_кн.BackgroundImage"), Image)
        Сохр_спектакль_кн.BackgroundImageLayout = ImageLayout.Stretch
        Сохр_спектакль_кн.Cursor = Cursors.Hand
        Сохр_спектакль_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Сохр_спектакль_кн.FlatStyle = FlatStyle.Flat
        Сохр_спектакль_кн.Font = New Font("Arial", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Сохр_спектакль_кн.ForeColor = Color.Gainsboro
        Сохр_спектакль_кн.Image = My.Resources.Resources.Disketa_СС
        Сохр_спектакль_кн.Location = New Point(793, 3)
        Сохр_спектакль_кн.Name = "Сохр_спектакль_кн"
        Сохр_спектакль_кн.Size = New Size(27, 23)
        Сохр_спектакль_кн.TabIndex = 618
        TT.SetToolTip(Сохр_спектакль_кн, resources.GetString("Сохр_спектакль_кн.ToolTip"))
        Сохр_спектакль_кн.UseVisualStyleBackColor = False
        ' 
        ' Обновить_настр_кн
        ' 
        Обновить_настр_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Обновить_настр_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Обновить_настр_кн.BackgroundImage = CType(resources.GetObject("Обновить_настр_кн.BackgroundImage"), Image)
        Обновить_настр_кн.BackgroundImageLayout = ImageLayout.Stretch
        Обновить_настр_кн.Cursor = Cursors.Hand
        Обновить_настр_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Обновить_настр_кн.FlatStyle = FlatStyle.Flat
        Обновить_настр_кн.ForeColor = Color.Gainsboro
        Обновить_настр_кн.Image = CType(resources.GetObject("Обновить_настр_кн.Image"), Image)
        Обновить_настр_кн.Location = New Point(1056, 3)
        Обновить_настр_кн.Name = "Обновить_настр_кн"
        Обновить_настр_кн.Size = New Size(27, 23)
        Обновить_настр_кн.TabIndex = 619
        TT.SetToolTip(Обновить_настр_кн, "Обновить" & vbCrLf & "размеры и местоположение окна программы" & vbCrLf & "из последнего сохранения.")
        Обновить_настр_кн.UseVisualStyleBackColor = False
        ' 
        ' Lunka_дв_LR_pnl
        ' 
        Lunka_дв_LR_pnl.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Lunka_дв_LR_pnl.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(56))
        Lunka_дв_LR_pnl.BackgroundImage = CType(resources.GetObject("Lunka_дв_LR_pnl.BackgroundImage"), Image)
        Lunka_дв_LR_pnl.BackgroundImageLayout = ImageLayout.Stretch
        Lunka_дв_LR_pnl.Controls.Add(Полз_LR_кн)
        Lunka_дв_LR_pnl.Location = New Point(3, 70)
        Lunka_дв_LR_pnl.Name = "Lunka_дв_LR_pnl"
        Lunka_дв_LR_pnl.Size = New Size(290, 46)
        Lunka_дв_LR_pnl.TabIndex = 922
        TT.SetToolTip(Lunka_дв_LR_pnl, "При ДВОЙНОМ клике по полю ползунка панорамы" & vbCrLf & "панорама и громкость активной звуковой панели" & vbCrLf & "принимают своё штатное значение")
        ' 
        ' Полз_LR_кн
        ' 
        Полз_LR_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Полз_LR_кн.BackColor = Color.FromArgb(CByte(108), CByte(108), CByte(108))
        Полз_LR_кн.BackgroundImage = CType(resources.GetObject("Полз_LR_кн.BackgroundImage"), Image)
        Полз_LR_кн.BackgroundImageLayout = ImageLayout.Stretch
        Полз_LR_кн.Cursor = Cursors.Hand
        Полз_LR_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Полз_LR_кн.FlatAppearance.BorderSize = 0
        Полз_LR_кн.FlatAppearance.MouseDownBackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Полз_LR_кн.FlatAppearance.MouseOverBackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Полз_LR_кн.FlatStyle = FlatStyle.Flat
        Полз_LR_кн.Font = New Font("Bahnschrift Light SemiCondensed", 12.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Полз_LR_кн.ForeColor = Color.Black
        Полз_LR_кн.ImageAlign = ContentAlignment.MiddleRight
        Полз_LR_кн.Location = New Point(116, 4)
        Полз_LR_кн.Name = "Полз_LR_кн"
        Полз_LR_кн.Size = New Size(58, 40)
        Полз_LR_кн.TabIndex = 924
        Полз_LR_кн.Text = "0"
        Полз_LR_кн.TextAlign = ContentAlignment.TopLeft
        TT.SetToolTip(Полз_LR_кн, "Регулятор уровня панорамы" & vbCrLf & "активной звуковой панели." & vbCrLf & vbCrLf & "Если уровень панорамы отличается" & vbCrLf & "от штатного для этой звуковой панели," & vbCrLf & "циферка на движке будет красной." & vbCrLf)
        Полз_LR_кн.UseVisualStyleBackColor = False
        ' 
        ' ПРИМЕНИТЬ_кн
        ' 
        ПРИМЕНИТЬ_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ПРИМЕНИТЬ_кн.BackgroundImage = CType(resources.GetObject("ПРИМЕНИТЬ_кн.BackgroundImage"), Image)
        ПРИМЕНИТЬ_кн.BackgroundImageLayout = ImageLayout.Stretch
        ПРИМЕНИТЬ_кн.Cursor = Cursors.Hand
        ПРИМЕНИТЬ_кн.Enabled = False
        ПРИМЕНИТЬ_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        ПРИМЕНИТЬ_кн.FlatStyle = FlatStyle.Popup
        ПРИМЕНИТЬ_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        ПРИМЕНИТЬ_кн.ForeColor = Color.Gainsboro
        ПРИМЕНИТЬ_кн.Image = CType(resources.GetObject("ПРИМЕНИТЬ_кн.Image"), Image)
        ПРИМЕНИТЬ_кн.ImageAlign = ContentAlignment.MiddleRight
        ПРИМЕНИТЬ_кн.Location = New Point(1, 19)
        ПРИМЕНИТЬ_кн.Name = "ПРИМЕНИТЬ_кн"
        ПРИМЕНИТЬ_кн.Size = New Size(120, 50)
        ПРИМЕНИТЬ_кн.TabIndex = 837
        ПРИМЕНИТЬ_кн.Text = "ПРИМЕНИТЬ" & vbCrLf & "св-ва акт панели"
        ПРИМЕНИТЬ_кн.TextAlign = ContentAlignment.MiddleLeft
        TT.SetToolTip(ПРИМЕНИТЬ_кн, resources.GetString("ПРИМЕНИТЬ_кн.ToolTip"))
        ПРИМЕНИТЬ_кн.UseVisualStyleBackColor = True
        ' 
        ' Стоп_акт_ролик_кн
        ' 
        Стоп_акт_ролик_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Стоп_акт_ролик_кн.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(56))
        Стоп_акт_ролик_кн.BackgroundImage = CType(resources.GetObject("Стоп_акт_ролик_кн.BackgroundImage"), Image)
        Стоп_акт_ролик_кн.BackgroundImageLayout = ImageLayout.Stretch
        Стоп_акт_ролик_кн.Cursor = Cursors.Hand
        Стоп_акт_ролик_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Стоп_акт_ролик_кн.FlatStyle = FlatStyle.Popup
        Стоп_акт_ролик_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Стоп_акт_ролик_кн.ForeColor = Color.Gainsboro
        Стоп_акт_ролик_кн.ImageAlign = ContentAlignment.BottomCenter
        Стоп_акт_ролик_кн.Location = New Point(171, 19)
        Стоп_акт_ролик_кн.Name = "Стоп_акт_ролик_кн"
        Стоп_акт_ролик_кн.Size = New Size(119, 50)
        Стоп_акт_ролик_кн.TabIndex = 809
        Стоп_акт_ролик_кн.Text = "СТОП активн ролик"
        Стоп_акт_ролик_кн.TextAlign = ContentAlignment.TopLeft
        TT.SetToolTip(Стоп_акт_ролик_кн, resources.GetString("Стоп_акт_ролик_кн.ToolTip"))
        Стоп_акт_ролик_кн.UseVisualStyleBackColor = False
        ' 
        ' PB
        ' 
        PB.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        PB.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(56))
        PB.BackgroundImageLayout = ImageLayout.Zoom
        PB.Cursor = Cursors.Hand
        PB.Location = New Point(122, 20)
        PB.Name = "PB"
        PB.Size = New Size(48, 48)
        PB.TabIndex = 839
        PB.TabStop = False
        TT.SetToolTip(PB, resources.GetString("PB.ToolTip"))
        ' 
        ' Обновить_список_ЗВ_устрв_кн
        ' 
        Обновить_список_ЗВ_устрв_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Обновить_список_ЗВ_устрв_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Обновить_список_ЗВ_устрв_кн.BackgroundImage = CType(resources.GetObject("Обновить_список_ЗВ_устрв_кн.BackgroundImage"), Image)
        Обновить_список_ЗВ_устрв_кн.BackgroundImageLayout = ImageLayout.Stretch
        Обновить_список_ЗВ_устрв_кн.Cursor = Cursors.Hand
        Обновить_список_ЗВ_устрв_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Обновить_список_ЗВ_устрв_кн.FlatStyle = FlatStyle.Flat
        Обновить_список_ЗВ_устрв_кн.ForeColor = SystemColors.Control
        Обновить_список_ЗВ_устрв_кн.Image = CType(resources.GetObject("Обновить_список_ЗВ_устрв_кн.Image"), Image)
        Обновить_список_ЗВ_устрв_кн.Location = New Point(512, 447)
        Обновить_список_ЗВ_устрв_кн.Name = "Обновить_список_ЗВ_устрв_кн"
        Обновить_список_ЗВ_устрв_кн.Size = New Size(27, 22)
        Обновить_список_ЗВ_устрв_кн.TabIndex = 859
        TT.SetToolTip(Обновить_список_ЗВ_устрв_кн, "Обновить список звуковых устройств")
        Обновить_список_ЗВ_устрв_кн.UseVisualStyleBackColor = False
        Обновить_список_ЗВ_устрв_кн.Visible = False
        ' 
        ' Обновить_НИС_кн
        ' 
        Обновить_НИС_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Обновить_НИС_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Обновить_НИС_кн.BackgroundImage = CType(resources.GetObject("Обновить_НИС_кн.BackgroundImage"), Image)
        Обновить_НИС_кн.BackgroundImageLayout = ImageLayout.Stretch
        Обновить_НИС_кн.Cursor = Cursors.Hand
        Обновить_НИС_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Обновить_НИС_кн.FlatStyle = FlatStyle.Flat
        Обновить_НИС_кн.ForeColor = SystemColors.Control
        Обновить_НИС_кн.Image = CType(resources.GetObject("Обновить_НИС_кн.Image"), Image)
        Обновить_НИС_кн.Location = New Point(686, 10)
        Обновить_НИС_кн.Name = "Обновить_НИС_кн"
        Обновить_НИС_кн.Size = New Size(27, 26)
        Обновить_НИС_кн.TabIndex = 836
        TT.SetToolTip(Обновить_НИС_кн, "Обновить список" & vbCrLf & "недавно используемых спектаклей")
        Обновить_НИС_кн.UseVisualStyleBackColor = False
        ' 
        ' Закрыть_табл_кн
        ' 
        Закрыть_табл_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Закрыть_табл_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Закрыть_табл_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Закрыть_табл_кн.BackgroundImageLayout = ImageLayout.Stretch
        Закрыть_табл_кн.Cursor = Cursors.Hand
        Закрыть_табл_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Закрыть_табл_кн.FlatStyle = FlatStyle.Flat
        Закрыть_табл_кн.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Закрыть_табл_кн.ForeColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        Закрыть_табл_кн.Image = CType(resources.GetObject("Закрыть_табл_кн.Image"), Image)
        Закрыть_табл_кн.Location = New Point(731, 10)
        Закрыть_табл_кн.Name = "Закрыть_табл_кн"
        Закрыть_табл_кн.Size = New Size(26, 26)
        Закрыть_табл_кн.TabIndex = 835
        Закрыть_табл_кн.TabStop = False
        TT.SetToolTip(Закрыть_табл_кн, "Закрыть список" & vbCrLf & "недавно используемых спектаклей")
        Закрыть_табл_кн.UseVisualStyleBackColor = False
        ' 
        ' График_вправо_кн
        ' 
        График_вправо_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        График_вправо_кн.BackColor = Color.FromArgb(CByte(108), CByte(108), CByte(108))
        График_вправо_кн.BackgroundImage = CType(resources.GetObject("График_вправо_кн.BackgroundImage"), Image)
        График_вправо_кн.BackgroundImageLayout = ImageLayout.Stretch
        График_вправо_кн.Cursor = Cursors.Hand
        График_вправо_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        График_вправо_кн.FlatStyle = FlatStyle.Flat
        График_вправо_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        График_вправо_кн.ForeColor = Color.WhiteSmoke
        График_вправо_кн.Image = CType(resources.GetObject("График_вправо_кн.Image"), Image)
        График_вправо_кн.ImageAlign = ContentAlignment.MiddleRight
        График_вправо_кн.Location = New Point(1085, 109)
        График_вправо_кн.Name = "График_вправо_кн"
        График_вправо_кн.Size = New Size(24, 20)
        График_вправо_кн.TabIndex = 912
        TT.SetToolTip(График_вправо_кн, "В конец графика звуковой волны")
        График_вправо_кн.UseVisualStyleBackColor = False
        ' 
        ' График_влево_кн
        ' 
        График_влево_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        График_влево_кн.BackColor = Color.FromArgb(CByte(108), CByte(108), CByte(108))
        График_влево_кн.BackgroundImage = CType(resources.GetObject("График_влево_кн.BackgroundImage"), Image)
        График_влево_кн.BackgroundImageLayout = ImageLayout.Stretch
        График_влево_кн.Cursor = Cursors.Hand
        График_влево_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        График_влево_кн.FlatStyle = FlatStyle.Flat
        График_влево_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        График_влево_кн.ForeColor = Color.WhiteSmoke
        График_влево_кн.Image = CType(resources.GetObject("График_влево_кн.Image"), Image)
        График_влево_кн.Location = New Point(1062, 109)
        График_влево_кн.Name = "График_влево_кн"
        График_влево_кн.Size = New Size(24, 20)
        График_влево_кн.TabIndex = 911
        TT.SetToolTip(График_влево_кн, "В начало графика звуковой волны" & vbCrLf)
        График_влево_кн.UseVisualStyleBackColor = False
        ' 
        ' Сузить_до_полн_кн
        ' 
        Сузить_до_полн_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Сузить_до_полн_кн.BackColor = Color.FromArgb(CByte(108), CByte(108), CByte(108))
        Сузить_до_полн_кн.BackgroundImage = CType(resources.GetObject("Сузить_до_полн_кн.BackgroundImage"), Image)
        Сузить_до_полн_кн.BackgroundImageLayout = ImageLayout.Stretch
        Сузить_до_полн_кн.Cursor = Cursors.Hand
        Сузить_до_полн_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Сузить_до_полн_кн.FlatStyle = FlatStyle.Flat
        Сузить_до_полн_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Сузить_до_полн_кн.ForeColor = Color.WhiteSmoke
        Сузить_до_полн_кн.Image = CType(resources.GetObject("Сузить_до_полн_кн.Image"), Image)
        Сузить_до_полн_кн.ImageAlign = ContentAlignment.MiddleRight
        Сузить_до_полн_кн.Location = New Point(1062, 89)
        Сузить_до_полн_кн.Name = "Сузить_до_полн_кн"
        Сузить_до_полн_кн.Size = New Size(47, 20)
        Сузить_до_полн_кн.TabIndex = 910
        TT.SetToolTip(Сузить_до_полн_кн, "Сузить звуковую волну по горизонтали до штатного состояния." & vbCrLf & vbCrLf & "2-я функция этой кнопки - " & vbCrLf & "моргаем активной ЗВ панелью для её нахождения" & vbCrLf & "(как при клике по картинке внизу окна программы)." & vbCrLf)
        Сузить_до_полн_кн.UseVisualStyleBackColor = False
        ' 
        ' Сохр_спектакль_каждые_2_мин_V
        ' 
        Сохр_спектакль_каждые_2_мин_V.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Сохр_спектакль_каждые_2_мин_V.AutoSize = True
        Сохр_спектакль_каждые_2_мин_V.BackColor = Color.FromArgb(CByte(72), CByte(104), CByte(96))
        Сохр_спектакль_каждые_2_мин_V.CheckAlign = ContentAlignment.MiddleRight
        Сохр_спектакль_каждые_2_мин_V.ForeColor = Color.Gainsboro
        Сохр_спектакль_каждые_2_мин_V.Location = New Point(774, 8)
        Сохр_спектакль_каждые_2_мин_V.Name = "Сохр_спектакль_каждые_2_мин_V"
        Сохр_спектакль_каждые_2_мин_V.Size = New Size(15, 14)
        Сохр_спектакль_каждые_2_мин_V.TabIndex = 934
        TT.SetToolTip(Сохр_спектакль_каждые_2_мин_V, resources.GetString("Сохр_спектакль_каждые_2_мин_V.ToolTip"))
        Сохр_спектакль_каждые_2_мин_V.UseVisualStyleBackColor = False
        Сохр_спектакль_каждые_2_мин_V.Visible = False
        ' 
        ' Сохр_маркер_кн
        ' 
        Сохр_маркер_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Сохр_маркер_кн.BackColor = Color.FromArgb(CByte(108), CByte(108), CByte(108))
        Сохр_маркер_кн.BackgroundImage = CType(resources.GetObject("Сохр_маркер_кн.BackgroundImage"), Image)
        Сохр_маркер_кн.BackgroundImageLayout = ImageLayout.Stretch
        Сохр_маркер_кн.Cursor = Cursors.Hand
        Сохр_маркер_кн.Enabled = False
        Сохр_маркер_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Сохр_маркер_кн.FlatStyle = FlatStyle.Flat
        Сохр_маркер_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Сохр_маркер_кн.ForeColor = Color.WhiteSmoke
        Сохр_маркер_кн.Image = CType(resources.GetObject("Сохр_маркер_кн.Image"), Image)
        Сохр_маркер_кн.Location = New Point(1139, 59)
        Сохр_маркер_кн.Name = "Сохр_маркер_кн"
        Сохр_маркер_кн.Size = New Size(27, 30)
        Сохр_маркер_кн.TabIndex = 935
        TT.SetToolTip(Сохр_маркер_кн, "Сохранить положение зелёного маркера")
        Сохр_маркер_кн.UseVisualStyleBackColor = False
        ' 
        ' Обнов_маркеры_кн
        ' 
        Обнов_маркеры_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Обнов_маркеры_кн.BackColor = Color.FromArgb(CByte(108), CByte(108), CByte(108))
        Обнов_маркеры_кн.BackgroundImage = CType(resources.GetObject("Обнов_маркеры_кн.BackgroundImage"), Image)
        Обнов_маркеры_кн.BackgroundImageLayout = ImageLayout.Stretch
        Обнов_маркеры_кн.Cursor = Cursors.Hand
        Обнов_маркеры_кн.Enabled = False
        Обнов_маркеры_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Обнов_маркеры_кн.FlatStyle = FlatStyle.Flat
        Обнов_маркеры_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Обнов_маркеры_кн.ForeColor = Color.WhiteSmoke
        Обнов_маркеры_кн.Image = CType(resources.GetObject("Обнов_маркеры_кн.Image"), Image)
        Обнов_маркеры_кн.Location = New Point(1112, 59)
        Обнов_маркеры_кн.Name = "Обнов_маркеры_кн"
        Обнов_маркеры_кн.Size = New Size(27, 30)
        Обнов_маркеры_кн.TabIndex = 936
        TT.SetToolTip(Обнов_маркеры_кн, "Обновить положение зелёного маркера" & vbCrLf & "текущей ЗВ панели из настроек спектакля." & vbCrLf & vbCrLf & "Показать оба маркера.")
        Обнов_маркеры_кн.UseVisualStyleBackColor = False
        ' 
        ' Play_II_кн
        ' 
        Play_II_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Play_II_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Play_II_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Play_II_кн.BackgroundImageLayout = ImageLayout.Stretch
        Play_II_кн.Cursor = Cursors.Hand
        Play_II_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Play_II_кн.FlatStyle = FlatStyle.Flat
        Play_II_кн.ForeColor = Color.Gainsboro
        Play_II_кн.Image = CType(resources.GetObject("Play_II_кн.Image"), Image)
        Play_II_кн.ImageAlign = ContentAlignment.MiddleRight
        Play_II_кн.Location = New Point(1085, 31)
        Play_II_кн.Name = "Play_II_кн"
        Play_II_кн.Size = New Size(24, 27)
        Play_II_кн.TabIndex = 937
        TT.SetToolTip(Play_II_кн, resources.GetString("Play_II_кн.ToolTip"))
        Play_II_кн.UseVisualStyleBackColor = False
        ' 
        ' Сохр_спектакль_как_кн
        ' 
        Сохр_спектакль_как_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Сохр_спектакль_как_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Сохр_спектакль_как_кн.BackgroundImage = CType(resources.GetObject("Сохр_спектакль_как_кн.BackgroundImage"), Image)
        Сохр_спектакль_как_кн.BackgroundImageLayout = ImageLayout.Stretch
        Сохр_спектакль_как_кн.Cursor = Cursors.Hand
        Сохр_спектакль_как_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Сохр_спектакль_как_кн.FlatStyle = FlatStyle.Flat
        Сохр_спектакль_как_кн.Font = New Font("Arial", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Сохр_спектакль_как_кн.ForeColor = Color.Gainsboro
        Сохр_спектакль_как_кн.Image = CType(resources.GetObject("Сохр_спектакль_как_кн.Image"), Image)
        Сохр_спектакль_как_кн.Location = New Point(819, 3)
        Сохр_спектакль_как_кн.Name = "Сохр_спектакль_как_кн"
        Сохр_спектакль_как_кн.Size = New Size(27, 23)
        Сохр_спектакль_как_кн.TabIndex = 938
        TT.SetToolTip(Сохр_спектакль_как_кн, resources.GetString("Сохр_спектакль_как_кн.ToolTip"))
        Сохр_спектакль_как_кн.UseVisualStyleBackColor = False
        ' 
        ' ИЧ_is_lbl
        ' 
        ИЧ_is_lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        ИЧ_is_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ИЧ_is_lbl.Cursor = Cursors.Hand
        ИЧ_is_lbl.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        ИЧ_is_lbl.ForeColor = Color.WhiteSmoke
        ИЧ_is_lbl.Location = New Point(678, 4)
        ИЧ_is_lbl.Name = "ИЧ_is_lbl"
        ИЧ_is_lbl.Size = New Size(39, 22)
        ИЧ_is_lbl.TabIndex = 862
        ИЧ_is_lbl.Text = "00"
        ИЧ_is_lbl.TextAlign = ContentAlignment.MiddleCenter
        ИЧ_is_lbl.Visible = False
        ' 
        ' НИС_lbl
        ' 
        НИС_lbl.AutoSize = True
        НИС_lbl.BackColor = Color.DimGray
        НИС_lbl.Cursor = Cursors.Hand
        НИС_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 12.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        НИС_lbl.ForeColor = Color.WhiteSmoke
        НИС_lbl.Location = New Point(262, 15)
        НИС_lbl.Name = "НИС_lbl"
        НИС_lbl.Size = New Size(242, 21)
        НИС_lbl.TabIndex = 832
        НИС_lbl.Text = "Недавно используемые спектакли"
        ' 
        ' NotifyIconn
        ' 
        NotifyIconn.Icon = CType(resources.GetObject("NotifyIconn.Icon"), Icon)
        NotifyIconn.Text = "Проектор"
        ' 
        ' ТСТ
        ' 
        ТСТ.Interval = 60000
        ' 
        ' ТСТ_нач
        ' 
        ТСТ_нач.Enabled = True
        ТСТ_нач.Interval = 72000
        ТСТ_нач.Tag = "72 = 72 с"
        ' 
        ' ТСТ_случ
        ' 
        ТСТ_случ.Enabled = True
        ТСТ_случ.Interval = 252240
        ТСТ_случ.Tag = "252 240 = 4,204 мин"
        ' 
        ' ТСТХ
        ' 
        ТСТХ.Interval = 360000
        ТСТХ.Tag = "360 = 6 мин"
        ' 
        ' Top_lbl
        ' 
        Top_lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Top_lbl.BackColor = Color.DimGray
        Top_lbl.Cursor = Cursors.Hand
        Top_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Top_lbl.ForeColor = Color.White
        Top_lbl.ImageAlign = ContentAlignment.MiddleLeft
        Top_lbl.Location = New Point(1, 1)
        Top_lbl.Name = "Top_lbl"
        Top_lbl.Size = New Size(1168, 27)
        Top_lbl.TabIndex = 668
        Top_lbl.Text = "      Jalbevia"
        Top_lbl.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' CPU_RAM_тмр
        ' 
        CPU_RAM_тмр.Interval = 250
        CPU_RAM_тмр.Tag = "250"
        ' 
        ' RAM_ctr
        ' 
        RAM_ctr.CategoryName = "Память"
        RAM_ctr.CounterName = "% использования выделенной памяти"
        ' 
        ' CPU_ctr
        ' 
        CPU_ctr.CategoryName = "Процессор"
        CPU_ctr.CounterName = "% загруженности процессора"
        CPU_ctr.InstanceName = "_Total"
        ' 
        ' НИС_pnl
        ' 
        НИС_pnl.BackColor = Color.DimGray
        НИС_pnl.BorderStyle = BorderStyle.FixedSingle
        НИС_pnl.Controls.Add(Обновить_НИС_кн)
        НИС_pnl.Controls.Add(Закрыть_табл_кн)
        НИС_pnl.Controls.Add(НИС_табл)
        НИС_pnl.Controls.Add(НИС_lbl)
        НИС_pnl.ForeColor = Color.Gainsboro
        НИС_pnl.Location = New Point(178, 38)
        НИС_pnl.Name = "НИС_pnl"
        НИС_pnl.Size = New Size(787, 446)
        НИС_pnl.TabIndex = 836
        ' 
        ' PANELL
        ' 
        PANELL.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        PANELL.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        PANELL.BorderStyle = BorderStyle.FixedSingle
        PANELL.Controls.Add(Закрытть_список_ЗВ_устрв_кн)
        PANELL.Controls.Add(Top_Tablo_MM)
        PANELL.Controls.Add(ГГ_pnl)
        PANELL.Controls.Add(Подск)
        PANELL.Controls.Add(Tablo)
        PANELL.Controls.Add(Обновить_список_ЗВ_устрв_кн)
        PANELL.Controls.Add(ЗВ_устрва_табл)
        PANELL.Controls.Add(НИС_pnl)
        PANELL.ForeColor = Color.WhiteSmoke
        PANELL.Location = New Point(0, 129)
        PANELL.Name = "PANELL"
        PANELL.Size = New Size(1109, 654)
        PANELL.TabIndex = 844
        ' 
        ' Закрытть_список_ЗВ_устрв_кн
        ' 
        Закрытть_список_ЗВ_устрв_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Закрытть_список_ЗВ_устрв_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Закрытть_список_ЗВ_устрв_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Закрытть_список_ЗВ_устрв_кн.BackgroundImageLayout = ImageLayout.Stretch
        Закрытть_список_ЗВ_устрв_кн.Cursor = Cursors.Hand
        Закрытть_список_ЗВ_устрв_кн.FlatStyle = FlatStyle.Popup
        Закрытть_список_ЗВ_устрв_кн.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Закрытть_список_ЗВ_устрв_кн.ForeColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        Закрытть_список_ЗВ_устрв_кн.Image = CType(resources.GetObject("Закрытть_список_ЗВ_устрв_кн.Image"), Image)
        Закрытть_список_ЗВ_устрв_кн.Location = New Point(813, 501)
        Закрытть_список_ЗВ_устрв_кн.Name = "Закрытть_список_ЗВ_устрв_кн"
        Закрытть_список_ЗВ_устрв_кн.Size = New Size(27, 22)
        Закрытть_список_ЗВ_устрв_кн.TabIndex = 866
        Закрытть_список_ЗВ_устрв_кн.TabStop = False
        Закрытть_список_ЗВ_устрв_кн.UseVisualStyleBackColor = False
        Закрытть_список_ЗВ_устрв_кн.Visible = False
        ' 
        ' ГГ_pnl
        ' 
        ГГ_pnl.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        ГГ_pnl.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(56))
        ГГ_pnl.BackgroundImageLayout = ImageLayout.None
        ГГ_pnl.BorderStyle = BorderStyle.FixedSingle
        ГГ_pnl.Controls.Add(Пан_служ_lbl)
        ГГ_pnl.Controls.Add(Lunka_дв_LR_pnl)
        ГГ_pnl.Controls.Add(ПРИМЕНИТЬ_кн)
        ГГ_pnl.Controls.Add(Стоп_акт_ролик_кн)
        ГГ_pnl.Controls.Add(PB)
        ГГ_pnl.Controls.Add(Top_Tablo_RR)
        ГГ_pnl.Location = New Point(813, 534)
        ГГ_pnl.Name = "ГГ_pnl"
        ГГ_pnl.Size = New Size(294, 119)
        ГГ_pnl.TabIndex = 847
        ' 
        ' Кнопки_форматир_текста_pnl
        ' 
        Кнопки_форматир_текста_pnl.Controls.Add(Н_12_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(Жирность_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(Начертание_шрифта_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(Цв_метки_звука_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(RR_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(Цвет_шрифта_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(Цв_44_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(Цв_33_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(LL_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(Осн_цвет_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(Цв_22_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(Шрифт_кн)
        Кнопки_форматир_текста_pnl.Controls.Add(MM_кн)
        Кнопки_форматир_текста_pnl.Enabled = False
        Кнопки_форматир_текста_pnl.Location = New Point(268, 47)
        Кнопки_форматир_текста_pnl.Name = "Кнопки_форматир_текста_pnl"
        Кнопки_форматир_текста_pnl.Size = New Size(456, 29)
        Кнопки_форматир_текста_pnl.TabIndex = 830
        ' 
        ' ТCТ_is_10
        ' 
        ТCТ_is_10.Enabled = True
        ТCТ_is_10.Interval = 480000
        ТCТ_is_10.Tag = "480 = 8 мин"
        ' 
        ' PP_10
        ' 
        PP_10.Enabled = True
        PP_10.Interval = 720000
        PP_10.Tag = "720 = 12 мин"
        ' 
        ' ТCТ_ic_10
        ' 
        ТCТ_ic_10.Enabled = True
        ТCТ_ic_10.Interval = 340000
        ТCТ_ic_10.Tag = "340 = 5,6 мин"
        ' 
        ' ТCТ_ic_wn
        ' 
        ТCТ_ic_wn.Enabled = True
        ТCТ_ic_wn.Interval = 360000
        ТCТ_ic_wn.Tag = "360 = 6 мин"
        ' 
        ' ИЧ_ее_wm
        ' 
        ИЧ_ее_wm.Enabled = True
        ИЧ_ее_wm.Interval = 720000
        ИЧ_ее_wm.Tag = "720 = 12 мин"
        ' 
        ' ИЧ_рв
        ' 
        ИЧ_рв.Enabled = True
        ИЧ_рв.Interval = 900000
        ИЧ_рв.Tag = "900 = 15 мин"
        ' 
        ' ИЧ_рв_lbl
        ' 
        ИЧ_рв_lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        ИЧ_рв_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ИЧ_рв_lbl.Cursor = Cursors.Hand
        ИЧ_рв_lbl.Font = New Font("Microsoft Sans Serif", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        ИЧ_рв_lbl.ForeColor = Color.WhiteSmoke
        ИЧ_рв_lbl.Location = New Point(719, 4)
        ИЧ_рв_lbl.Name = "ИЧ_рв_lbl"
        ИЧ_рв_lbl.Size = New Size(39, 22)
        ИЧ_рв_lbl.TabIndex = 864
        ИЧ_рв_lbl.Text = "00"
        ИЧ_рв_lbl.TextAlign = ContentAlignment.MiddleCenter
        ИЧ_рв_lbl.Visible = False
        ' 
        ' Zakr_LL
        ' 
        Zakr_LL.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Zakr_LL.BackColor = Color.FromArgb(CByte(100), CByte(100), CByte(100))
        Zakr_LL.BackgroundImageLayout = ImageLayout.Stretch
        Zakr_LL.Cursor = Cursors.Default
        Zakr_LL.Location = New Point(1052, 60)
        Zakr_LL.Name = "Zakr_LL"
        Zakr_LL.Size = New Size(4, 12)
        Zakr_LL.TabIndex = 926
        Zakr_LL.TabStop = False
        ' 
        ' Zakr_RR
        ' 
        Zakr_RR.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Zakr_RR.BackColor = Color.FromArgb(CByte(100), CByte(100), CByte(100))
        Zakr_RR.BackgroundImageLayout = ImageLayout.Stretch
        Zakr_RR.Cursor = Cursors.Default
        Zakr_RR.Location = New Point(1057, 60)
        Zakr_RR.Name = "Zakr_RR"
        Zakr_RR.Size = New Size(4, 12)
        Zakr_RR.TabIndex = 928
        Zakr_RR.TabStop = False
        ' 
        ' Ind_LL
        ' 
        Ind_LL.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Ind_LL.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Ind_LL.BackgroundImage = CType(resources.GetObject("Ind_LL.BackgroundImage"), Image)
        Ind_LL.BackgroundImageLayout = ImageLayout.Stretch
        Ind_LL.Cursor = Cursors.Default
        Ind_LL.InitialImage = CType(resources.GetObject("Ind_LL.InitialImage"), Image)
        Ind_LL.Location = New Point(1052, 60)
        Ind_LL.Margin = New Padding(1, 3, 1, 3)
        Ind_LL.Name = "Ind_LL"
        Ind_LL.Size = New Size(4, 70)
        Ind_LL.TabIndex = 927
        Ind_LL.TabStop = False
        ' 
        ' Ind_RR
        ' 
        Ind_RR.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Ind_RR.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Ind_RR.BackgroundImage = CType(resources.GetObject("Ind_RR.BackgroundImage"), Image)
        Ind_RR.BackgroundImageLayout = ImageLayout.Stretch
        Ind_RR.Cursor = Cursors.Default
        Ind_RR.Location = New Point(1057, 60)
        Ind_RR.Margin = New Padding(1, 3, 1, 3)
        Ind_RR.Name = "Ind_RR"
        Ind_RR.Size = New Size(4, 70)
        Ind_RR.TabIndex = 925
        Ind_RR.TabStop = False
        ' 
        ' ЗВ_волна_PB
        ' 
        ЗВ_волна_PB.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        ЗВ_волна_PB.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ЗВ_волна_PB.BackgroundImageLayout = ImageLayout.Center
        ЗВ_волна_PB.BorderStyle = BorderStyle.FixedSingle
        ЗВ_волна_PB.Location = New Point(0, 60)
        ЗВ_волна_PB.Name = "ЗВ_волна_PB"
        ЗВ_волна_PB.Size = New Size(1051, 70)
        ЗВ_волна_PB.TabIndex = 904
        ЗВ_волна_PB.TabStop = False
        ' 
        ' age_TT
        ' 
        age_TT.BackColor = Color.FromArgb(CByte(148), CByte(148), CByte(148))
        age_TT.BackgroundImageLayout = ImageLayout.Stretch
        age_TT.Cursor = Cursors.SizeNS
        age_TT.Location = New Point(1116, 282)
        age_TT.Name = "age_TT"
        age_TT.Size = New Size(42, 10)
        age_TT.TabIndex = 667
        age_TT.TabStop = False
        ' 
        ' age_BB
        ' 
        age_BB.BackColor = Color.FromArgb(CByte(148), CByte(148), CByte(148))
        age_BB.BackgroundImageLayout = ImageLayout.Stretch
        age_BB.Cursor = Cursors.SizeNS
        age_BB.Location = New Point(1116, 302)
        age_BB.Name = "age_BB"
        age_BB.Size = New Size(42, 10)
        age_BB.TabIndex = 666
        age_BB.TabStop = False
        ' 
        ' age_RR
        ' 
        age_RR.BackColor = Color.FromArgb(CByte(148), CByte(148), CByte(148))
        age_RR.BackgroundImageLayout = ImageLayout.Stretch
        age_RR.Cursor = Cursors.SizeWE
        age_RR.Location = New Point(1148, 282)
        age_RR.Name = "age_RR"
        age_RR.Size = New Size(10, 30)
        age_RR.TabIndex = 665
        age_RR.TabStop = False
        ' 
        ' age_LL
        ' 
        age_LL.BackColor = Color.FromArgb(CByte(148), CByte(148), CByte(148))
        age_LL.BackgroundImageLayout = ImageLayout.Stretch
        age_LL.Cursor = Cursors.SizeWE
        age_LL.Location = New Point(1116, 282)
        age_LL.Name = "age_LL"
        age_LL.Size = New Size(10, 30)
        age_LL.TabIndex = 664
        age_LL.TabStop = False
        ' 
        ' TOP_icon
        ' 
        TOP_icon.BackColor = Color.FromArgb(CByte(72), CByte(104), CByte(96))
        TOP_icon.BackgroundImageLayout = ImageLayout.Center
        TOP_icon.Cursor = Cursors.Default
        TOP_icon.Image = CType(resources.GetObject("TOP_icon.Image"), Image)
        TOP_icon.Location = New Point(1, 4)
        TOP_icon.Name = "TOP_icon"
        TOP_icon.Size = New Size(22, 23)
        TOP_icon.SizeMode = PictureBoxSizeMode.CenterImage
        TOP_icon.TabIndex = 669
        TOP_icon.TabStop = False
        ' 
        ' Обнов_маркеры_тмр
        ' 
        Обнов_маркеры_тмр.Interval = 600
        ' 
        ' ФормА
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        BackgroundImageLayout = ImageLayout.Stretch
        ClientSize = New Size(1170, 783)
        ControlBox = False
        Controls.Add(Сохр_спектакль_как_кн)
        Controls.Add(Play_II_кн)
        Controls.Add(Сохр_маркер_кн)
        Controls.Add(Обнов_маркеры_кн)
        Controls.Add(Сохр_спектакль_каждые_2_мин_V)
        Controls.Add(Метка_акт_ЗВ_панели_PB)
        Controls.Add(Метка_тек_сцены_PB)
        Controls.Add(Прижать_к_ПРАВОМУ_краю_кн)
        Controls.Add(Прижать_к_ЛЕВОМУ_краю_кн)
        Controls.Add(На_весь_экран_кн)
        Controls.Add(Сохр_настр_кн)
        Controls.Add(Zakr_LL)
        Controls.Add(Zakr_RR)
        Controls.Add(Добавить_TXT_form_кн)
        Controls.Add(Ind_LL)
        Controls.Add(Ind_RR)
        Controls.Add(Нормализация_ЗВ_волны_кн)
        Controls.Add(Образец_кн_Сцена)
        Controls.Add(Обновить_кнн_Сцен_кн)
        Controls.Add(Lunka_дв_ГР_pnl)
        Controls.Add(Tablo_CENTR_lbl)
        Controls.Add(Все_БП_ЗВ_панели_наверх_кн)
        Controls.Add(Высота_волны_минус_кн)
        Controls.Add(Высота_волны_плюс_кн)
        Controls.Add(Play_I_кн)
        Controls.Add(ЗВ_волна_PB)
        Controls.Add(Открыть_в_аудио_ред_2_кн)
        Controls.Add(Открыть_в_аудио_ред_1_кн)
        Controls.Add(Ред_TXT_кн)
        Controls.Add(Шаблоны_кн)
        Controls.Add(Проверить_ключ_привязки_кн)
        Controls.Add(Пров_сущ_роликов_и_картинок_кн)
        Controls.Add(Выявить_наложение_ЗВ_панелей_кн)
        Controls.Add(Панелей_lbl)
        Controls.Add(Очистить_спектакль_кн)
        Controls.Add(Загрузить_спектакль_кн)
        Controls.Add(Деакт_все_TXT_панели_кн)
        Controls.Add(age_TT)
        Controls.Add(age_BB)
        Controls.Add(age_RR)
        Controls.Add(На_всю_ширину_кн)
        Controls.Add(age_LL)
        Controls.Add(На_всю_высоту_кн)
        Controls.Add(Показать_все_ЗВ_панели_кн)
        Controls.Add(Описание_кн)
        Controls.Add(Папка_звуков_кн)
        Controls.Add(Уменьшить_ВСЕ_картинки_кн)
        Controls.Add(Кнопки_форматир_текста_pnl)
        Controls.Add(Папка_картинок_кн)
        Controls.Add(Показать_список_недавних_спектаклей_кн)
        Controls.Add(Удалить_неисп_карт_и_звуки_спектакля_кн)
        Controls.Add(Добавить_ЗВ_панель_кн)
        Controls.Add(Создать_новый_спектакль_кн)
        Controls.Add(Index_тб)
        Controls.Add(CPU_RAM_pnl)
        Controls.Add(Ред_можно_кн)
        Controls.Add(Настр_окно_кн)
        Controls.Add(TOP_icon)
        Controls.Add(Спектакль_lbl)
        Controls.Add(Свернуть_кн)
        Controls.Add(Off_кн)
        Controls.Add(ЭлКлкSS_Л)
        Controls.Add(ЭлКлк_Л)
        Controls.Add(Сохр_спектакль_кн)
        Controls.Add(Focuss)
        Controls.Add(Обновить_настр_кн)
        Controls.Add(Top_lbl)
        Controls.Add(PANELL)
        Controls.Add(ИЧ_рв_lbl)
        Controls.Add(ИЧ_is_lbl)
        Controls.Add(График_вправо_кн)
        Controls.Add(График_влево_кн)
        Controls.Add(Сузить_до_полн_кн)
        ForeColor = Color.WhiteSmoke
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        KeyPreview = True
        MaximizeBox = False
        MinimizeBox = False
        MinimumSize = New Size(884, 400)
        Name = "ФормА"
        StartPosition = FormStartPosition.CenterScreen
        Text = " "
        CPU_RAM_pnl.ResumeLayout(False)
        CPU_RAM_pnl.PerformLayout()
        CType(RAM_pb, ComponentModel.ISupportInitialize).EndInit()
        CType(RAM_PAD, ComponentModel.ISupportInitialize).EndInit()
        CType(CPU_pb, ComponentModel.ISupportInitialize).EndInit()
        CType(CPU_PAD, ComponentModel.ISupportInitialize).EndInit()
        CType(НИС_табл, ComponentModel.ISupportInitialize).EndInit()
        CType(ЗВ_устрва_табл, ComponentModel.ISupportInitialize).EndInit()
        CType(Метка_акт_ЗВ_панели_PB, ComponentModel.ISupportInitialize).EndInit()
        CType(Метка_тек_сцены_PB, ComponentModel.ISupportInitialize).EndInit()
        Lunka_дв_ГР_pnl.ResumeLayout(False)
        Lunka_дв_LR_pnl.ResumeLayout(False)
        CType(PB, ComponentModel.ISupportInitialize).EndInit()
        CType(RAM_ctr, ComponentModel.ISupportInitialize).EndInit()
        CType(CPU_ctr, ComponentModel.ISupportInitialize).EndInit()
        НИС_pnl.ResumeLayout(False)
        НИС_pnl.PerformLayout()
        PANELL.ResumeLayout(False)
        PANELL.PerformLayout()
        ГГ_pnl.ResumeLayout(False)
        Кнопки_форматир_текста_pnl.ResumeLayout(False)
        CType(Zakr_LL, ComponentModel.ISupportInitialize).EndInit()
        CType(Zakr_RR, ComponentModel.ISupportInitialize).EndInit()
        CType(Ind_LL, ComponentModel.ISupportInitialize).EndInit()
        CType(Ind_RR, ComponentModel.ISupportInitialize).EndInit()
        CType(ЗВ_волна_PB, ComponentModel.ISupportInitialize).EndInit()
        CType(age_TT, ComponentModel.ISupportInitialize).EndInit()
        CType(age_BB, ComponentModel.ISupportInitialize).EndInit()
        CType(age_RR, ComponentModel.ISupportInitialize).EndInit()
        CType(age_LL, ComponentModel.ISupportInitialize).EndInit()
        CType(TOP_icon, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
