Partial Class Свва_юнита
    Inherits System.Windows.Forms.Form

    'PS: эта процедура необходима для дизайнера форм
    'Можно изменить её с помощью дизайнера форм.  
    'Не изменяйте её в редакторе кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Свва_юнита))
        Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Надпись_видим_часть_lbl = New Label()
        ПП_звук_тб = New TextBox()
        TT = New ToolTip(components)
        Дв_громк = New TrackBar()
        Громк_00 = New Label()
        Дв_балнс = New TrackBar()
        Балнс_00 = New Label()
        Label9 = New Label()
        Label10 = New Label()
        out_нисп = New ComboBox()
        inn_нисп = New ComboBox()
        КЛЮЧ_слово_тб = New TextBox()
        RTB_привязки_тб = New TextBox()
        ПП_карт_тб = New TextBox()
        Расш_карт_lbl = New Label()
        Размр_карт_lbl = New Label()
        Объём_карт_lbl = New Label()
        Назвв_карт_lbl = New Label()
        Размер_карт_БО_lbl = New Label()
        Flip_БО_по_горизонт_кн = New Button()
        Flip_РЗ_по_горизонт_кн = New Button()
        Прослушка_кн = New Button()
        PB_48 = New PictureBox()
        Захватить_кн = New Button()
        Захват_картинок_кн = New Button()
        Открыть_мал_картинку_в_Paintе_кн = New Button()
        PB_предв_просм = New PictureBox()
        Открыть_исх_картинку_из_БО_в_Paintе_кн = New Button()
        Картинку_из_БО_кн = New Button()
        Вернуть_надпись_кн = New Button()
        Из_назв_карт_в_надпись_КН_кн = New Button()
        Из_назв_звук_в_надпись_КН_кн = New Button()
        Карт_панели_отлепить_кн = New Button()
        Карт_панели_RR_кн = New Button()
        Карт_панели_LL_кн = New Button()
        Обновить_список_ЗВ_устрв_кн = New Button()
        Отвязать_кн = New Button()
        В_сАмом_углу_кн = New Button()
        НЕ_в_сАмом_углу_кн = New Button()
        out_lbl = New Label()
        inn_lbl = New Label()
        ПРИМЕНИТЬ_кн = New Button()
        ЗВ_устрва_табл = New DataGridView()
        nn_II = New DataGridViewTextBoxColumn()
        ID_II = New DataGridViewTextBoxColumn()
        Полн_назв_II = New DataGridViewTextBoxColumn()
        Кртк_назв_II = New DataGridViewTextBoxColumn()
        Label3 = New Label()
        Label5 = New Label()
        Focuss = New Label()
        Label6 = New Label()
        Label8 = New Label()
        Надпись_тб = New TextBox()
        Top_lbl = New Label()
        ТХТ_поле_прив_lbl = New Label()
        Дублир_текста_кн_тб = New TextBox()
        Надпись_НЕвидим_часть_lbl = New Label()
        назв_ЗВ_устрва_lbl = New Label()
        ID_ЗВ_устрва_lbl = New Label()
        nnnn_ЗВ_устрва_lbl = New Label()
        idid_ЗВ_устрва_lbl = New Label()
        Очередь_lbl = New Label()
        age_TT = New PictureBox()
        age_BB = New PictureBox()
        age_RR = New PictureBox()
        age_LL = New PictureBox()
        ПРИМЕНИТЬ_и_закрыть_кн = New Button()
        Закрыть_кн = New Button()
        TOP_icon = New PictureBox()
        PB = New PictureBox()
        Поясн_к_PB_предв_просм_lbl = New Label()
        CType(Дв_громк, ComponentModel.ISupportInitialize).BeginInit()
        CType(Дв_балнс, ComponentModel.ISupportInitialize).BeginInit()
        CType(PB_48, ComponentModel.ISupportInitialize).BeginInit()
        CType(PB_предв_просм, ComponentModel.ISupportInitialize).BeginInit()
        CType(ЗВ_устрва_табл, ComponentModel.ISupportInitialize).BeginInit()
        CType(age_TT, ComponentModel.ISupportInitialize).BeginInit()
        CType(age_BB, ComponentModel.ISupportInitialize).BeginInit()
        CType(age_RR, ComponentModel.ISupportInitialize).BeginInit()
        CType(age_LL, ComponentModel.ISupportInitialize).BeginInit()
        CType(TOP_icon, ComponentModel.ISupportInitialize).BeginInit()
        CType(PB, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Надпись_видим_часть_lbl
        ' 
        Надпись_видим_часть_lbl.AutoSize = True
        Надпись_видим_часть_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Надпись_видим_часть_lbl.ForeColor = Color.Gainsboro
        Надпись_видим_часть_lbl.Location = New Point(8, 40)
        Надпись_видим_часть_lbl.Name = "Надпись_видим_часть_lbl"
        Надпись_видим_часть_lbl.Size = New Size(105, 32)
        Надпись_видим_часть_lbl.TabIndex = 1
        Надпись_видим_часть_lbl.Text = "Надпись на кнопке" & vbCrLf & "видимая часть"
        ' 
        ' ПП_звук_тб
        ' 
        ПП_звук_тб.BackColor = Color.FromArgb(CByte(194), CByte(194), CByte(176))
        ПП_звук_тб.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        ПП_звук_тб.ForeColor = Color.Black
        ПП_звук_тб.Location = New Point(6, 384)
        ПП_звук_тб.Multiline = True
        ПП_звук_тб.Name = "ПП_звук_тб"
        ПП_звук_тб.Size = New Size(394, 46)
        ПП_звук_тб.TabIndex = 0
        TT.SetToolTip(ПП_звук_тб, "При двойном клике по полю" & vbCrLf & "открывается папка со ЗВУКОВЫМИ файлами спектакля," & vbCrLf & "указанная в этом поле." & vbCrLf)
        ' 
        ' TT
        ' 
        TT.BackColor = Color.LemonChiffon
        TT.IsBalloon = True
        ' 
        ' Дв_громк
        ' 
        Дв_громк.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Дв_громк.AutoSize = False
        Дв_громк.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Дв_громк.Cursor = Cursors.Hand
        Дв_громк.LargeChange = 2
        Дв_громк.Location = New Point(410, 520)
        Дв_громк.Margin = New Padding(1)
        Дв_громк.Maximum = 100
        Дв_громк.Name = "Дв_громк"
        Дв_громк.Orientation = Orientation.Vertical
        Дв_громк.Size = New Size(34, 248)
        Дв_громк.TabIndex = 790
        Дв_громк.TickFrequency = 10
        Дв_громк.TickStyle = TickStyle.TopLeft
        TT.SetToolTip(Дв_громк, "Регулятор уровня громкости ролика" & vbCrLf & "активной звуковой панели")
        Дв_громк.Value = 50
        ' 
        ' Громк_00
        ' 
        Громк_00.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Громк_00.BackColor = Color.Transparent
        Громк_00.Cursor = Cursors.Hand
        Громк_00.Font = New Font("Bahnschrift Light SemiCondensed", 12.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Громк_00.ForeColor = Color.Gainsboro
        Громк_00.Location = New Point(405, 504)
        Громк_00.Name = "Громк_00"
        Громк_00.Size = New Size(38, 17)
        Громк_00.TabIndex = 791
        Громк_00.Text = "50"
        Громк_00.TextAlign = ContentAlignment.MiddleRight
        TT.SetToolTip(Громк_00, "Уровень громкости" & vbCrLf & "при воспроизведении" & vbCrLf & "ролика активной ЗВ панели." & vbCrLf & vbCrLf & "При двойном клике" & vbCrLf & "устанавливается на" & vbCrLf & "заявленный по умолчанию" & vbCrLf & "для этой ЗВ панели уровень.")
        ' 
        ' Дв_балнс
        ' 
        Дв_балнс.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Дв_балнс.AutoSize = False
        Дв_балнс.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Дв_балнс.Cursor = Cursors.Hand
        Дв_балнс.LargeChange = 2
        Дв_балнс.Location = New Point(-1, 684)
        Дв_балнс.Margin = New Padding(1)
        Дв_балнс.Maximum = 100
        Дв_балнс.Minimum = -100
        Дв_балнс.Name = "Дв_балнс"
        Дв_балнс.Size = New Size(408, 33)
        Дв_балнс.TabIndex = 797
        Дв_балнс.TickFrequency = 10
        Дв_балнс.TickStyle = TickStyle.TopLeft
        TT.SetToolTip(Дв_балнс, "Регулятор уровня панорамы" & vbCrLf & "активной звуковой панели" & vbCrLf)
        ' 
        ' Балнс_00
        ' 
        Балнс_00.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Балнс_00.BackColor = Color.Transparent
        Балнс_00.Cursor = Cursors.Hand
        Балнс_00.Font = New Font("Bahnschrift Light SemiCondensed", 12.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Балнс_00.ForeColor = Color.Gainsboro
        Балнс_00.Location = New Point(183, 669)
        Балнс_00.Name = "Балнс_00"
        Балнс_00.Size = New Size(46, 17)
        Балнс_00.TabIndex = 798
        Балнс_00.Text = "0000"
        Балнс_00.TextAlign = ContentAlignment.MiddleCenter
        TT.SetToolTip(Балнс_00, "Уровень баланса" & vbCrLf & "при воспроизведении" & vbCrLf & "ролика активной ЗВ панели." & vbCrLf & vbCrLf & "При двойном клике" & vbCrLf & "устанавливается на" & vbCrLf & "заявленную по умолчанию" & vbCrLf & "для этой ЗВ панели позицию.")
        ' 
        ' Label9
        ' 
        Label9.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Label9.AutoSize = True
        Label9.BackColor = Color.Transparent
        Label9.Font = New Font("Arial", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Label9.ForeColor = Color.Gainsboro
        Label9.Location = New Point(3, 672)
        Label9.Name = "Label9"
        Label9.Size = New Size(17, 18)
        Label9.TabIndex = 800
        Label9.Text = "L"
        Label9.TextAlign = ContentAlignment.MiddleLeft
        TT.SetToolTip(Label9, "Уровень громкости" & vbCrLf & "при воспроизведении" & vbCrLf & "звукового файла данной кнопки")
        ' 
        ' Label10
        ' 
        Label10.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Label10.AutoSize = True
        Label10.BackColor = Color.Transparent
        Label10.Font = New Font("Arial", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Label10.ForeColor = Color.Gainsboro
        Label10.Location = New Point(383, 672)
        Label10.Name = "Label10"
        Label10.Size = New Size(19, 18)
        Label10.TabIndex = 801
        Label10.Text = "R"
        Label10.TextAlign = ContentAlignment.MiddleRight
        TT.SetToolTip(Label10, "Уровень громкости" & vbCrLf & "при воспроизведении" & vbCrLf & "звукового файла данной кнопки")
        ' 
        ' out_нисп
        ' 
        out_нисп.BackColor = Color.FromArgb(CByte(80), CByte(80), CByte(80))
        out_нисп.FlatStyle = FlatStyle.Popup
        out_нисп.ForeColor = Color.Gainsboro
        out_нисп.FormattingEnabled = True
        out_нисп.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "12", "14", "16", "18", "20"})
        out_нисп.Location = New Point(336, 358)
        out_нисп.MaxDropDownItems = 16
        out_нисп.MaxLength = 2
        out_нисп.Name = "out_нисп"
        out_нисп.Size = New Size(45, 21)
        out_нисп.TabIndex = 805
        out_нисп.Text = "6"
        TT.SetToolTip(out_нисп, "При нажатии кнопки с такой пиктограммой" & vbCrLf & "громкость звучания ролика будет постепенно уменьшаться" & vbCrLf & "и достигнет уровня 0 за указанное время (с)")
        ' 
        ' inn_нисп
        ' 
        inn_нисп.BackColor = Color.FromArgb(CByte(80), CByte(80), CByte(80))
        inn_нисп.FlatStyle = FlatStyle.Popup
        inn_нисп.ForeColor = Color.Gainsboro
        inn_нисп.FormattingEnabled = True
        inn_нисп.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "12", "14", "16", "18", "20"})
        inn_нисп.Location = New Point(232, 358)
        inn_нисп.MaxDropDownItems = 16
        inn_нисп.MaxLength = 2
        inn_нисп.Name = "inn_нисп"
        inn_нисп.Size = New Size(45, 21)
        inn_нисп.TabIndex = 802
        inn_нисп.Text = "2"
        TT.SetToolTip(inn_нисп, "При нажатии кнопки с такой пиктограммой" & vbCrLf & "громкость звучания ролика будет постепенно увеличиваться" & vbCrLf & "и достигнет штатного уровня за указанное время (с)")
        ' 
        ' КЛЮЧ_слово_тб
        ' 
        КЛЮЧ_слово_тб.BackColor = Color.FromArgb(CByte(194), CByte(194), CByte(176))
        КЛЮЧ_слово_тб.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        КЛЮЧ_слово_тб.ForeColor = Color.Black
        КЛЮЧ_слово_тб.Location = New Point(81, 202)
        КЛЮЧ_слово_тб.Multiline = True
        КЛЮЧ_слово_тб.Name = "КЛЮЧ_слово_тб"
        КЛЮЧ_слово_тб.ReadOnly = True
        КЛЮЧ_слово_тб.ScrollBars = ScrollBars.Vertical
        КЛЮЧ_слово_тб.Size = New Size(318, 78)
        КЛЮЧ_слово_тб.TabIndex = 787
        КЛЮЧ_слово_тб.Text = "1111" & vbCrLf & "2222" & vbCrLf & "3333" & vbCrLf & "4444"
        TT.SetToolTip(КЛЮЧ_слово_тб, "К какой фразе из текстового поля" & vbCrLf & "привязана данная панель звука")
        ' 
        ' RTB_привязки_тб
        ' 
        RTB_привязки_тб.BackColor = Color.FromArgb(CByte(194), CByte(194), CByte(176))
        RTB_привязки_тб.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        RTB_привязки_тб.ForeColor = Color.Black
        RTB_привязки_тб.Location = New Point(81, 147)
        RTB_привязки_тб.Margin = New Padding(1)
        RTB_привязки_тб.Multiline = True
        RTB_привязки_тб.Name = "RTB_привязки_тб"
        RTB_привязки_тб.ReadOnly = True
        RTB_привязки_тб.Size = New Size(91, 29)
        RTB_привязки_тб.TabIndex = 814
        RTB_привязки_тб.Text = "TXT 000"
        RTB_привязки_тб.TextAlign = HorizontalAlignment.Center
        TT.SetToolTip(RTB_привязки_тб, "Текстовое поле," & vbCrLf & "к которому привязана" & vbCrLf & "данная ЗВ панель.")
        ' 
        ' ПП_карт_тб
        ' 
        ПП_карт_тб.BackColor = Color.FromArgb(CByte(194), CByte(194), CByte(176))
        ПП_карт_тб.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        ПП_карт_тб.ForeColor = Color.Black
        ПП_карт_тб.Location = New Point(6, 307)
        ПП_карт_тб.Multiline = True
        ПП_карт_тб.Name = "ПП_карт_тб"
        ПП_карт_тб.Size = New Size(394, 46)
        ПП_карт_тб.TabIndex = 794
        TT.SetToolTip(ПП_карт_тб, "При двойном клике по полю" & vbCrLf & "открывается папка с КАРТИНКАМИ спектакля," & vbCrLf & "указанная в этом поле.")
        ' 
        ' Расш_карт_lbl
        ' 
        Расш_карт_lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Расш_карт_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Расш_карт_lbl.Cursor = Cursors.Default
        Расш_карт_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Расш_карт_lbl.ForeColor = Color.LemonChiffon
        Расш_карт_lbl.Location = New Point(400, 159)
        Расш_карт_lbl.Margin = New Padding(3, 0, 3, 4)
        Расш_карт_lbl.Name = "Расш_карт_lbl"
        Расш_карт_lbl.Size = New Size(48, 16)
        Расш_карт_lbl.TabIndex = 875
        Расш_карт_lbl.Text = "Расш"
        Расш_карт_lbl.TextAlign = ContentAlignment.MiddleCenter
        TT.SetToolTip(Расш_карт_lbl, "Расширение файла картинки")
        ' 
        ' Размр_карт_lbl
        ' 
        Размр_карт_lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Размр_карт_lbl.BackColor = Color.FromArgb(CByte(72), CByte(104), CByte(96))
        Размр_карт_lbl.Cursor = Cursors.Hand
        Размр_карт_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Размр_карт_lbl.ForeColor = Color.LemonChiffon
        Размр_карт_lbl.Location = New Point(255, 8)
        Размр_карт_lbl.Margin = New Padding(3, 0, 3, 4)
        Размр_карт_lbl.Name = "Размр_карт_lbl"
        Размр_карт_lbl.Size = New Size(144, 16)
        Размр_карт_lbl.TabIndex = 874
        Размр_карт_lbl.Text = "W H"
        Размр_карт_lbl.TextAlign = ContentAlignment.MiddleCenter
        TT.SetToolTip(Размр_карт_lbl, "Размер картинки")
        ' 
        ' Объём_карт_lbl
        ' 
        Объём_карт_lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Объём_карт_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Объём_карт_lbl.Cursor = Cursors.Default
        Объём_карт_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Объём_карт_lbl.ForeColor = Color.LemonChiffon
        Объём_карт_lbl.Location = New Point(400, 29)
        Объём_карт_lbl.Margin = New Padding(3, 0, 3, 4)
        Объём_карт_lbl.Name = "Объём_карт_lbl"
        Объём_карт_lbl.Size = New Size(48, 16)
        Объём_карт_lbl.TabIndex = 873
        Объём_карт_lbl.Text = "Разм ф"
        Объём_карт_lbl.TextAlign = ContentAlignment.MiddleCenter
        TT.SetToolTip(Объём_карт_lbl, "Размер файла картинки")
        ' 
        ' Назвв_карт_lbl
        ' 
        Назвв_карт_lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Назвв_карт_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Назвв_карт_lbl.Cursor = Cursors.Default
        Назвв_карт_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Назвв_карт_lbl.ForeColor = Color.WhiteSmoke
        Назвв_карт_lbl.Location = New Point(400, 47)
        Назвв_карт_lbl.Name = "Назвв_карт_lbl"
        Назвв_карт_lbl.Size = New Size(48, 112)
        Назвв_карт_lbl.TabIndex = 876
        Назвв_карт_lbl.Text = "Назв" & vbCrLf & "2222" & vbCrLf & "3333" & vbCrLf & "4444" & vbCrLf & "5555" & vbCrLf & "6886" & vbCrLf & "7777" & vbCrLf & "8888"
        Назвв_карт_lbl.TextAlign = ContentAlignment.MiddleCenter
        TT.SetToolTip(Назвв_карт_lbl, "Название файла картинки")
        ' 
        ' Размер_карт_БО_lbl
        ' 
        Размер_карт_БО_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Размер_карт_БО_lbl.Cursor = Cursors.Default
        Размер_карт_БО_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Размер_карт_БО_lbl.ForeColor = Color.WhiteSmoke
        Размер_карт_БО_lbl.Location = New Point(110, 177)
        Размер_карт_БО_lbl.Name = "Размер_карт_БО_lbl"
        Размер_карт_БО_lbl.Size = New Size(80, 24)
        Размер_карт_БО_lbl.TabIndex = 880
        Размер_карт_БО_lbl.Text = "4444 х 4444"
        Размер_карт_БО_lbl.TextAlign = ContentAlignment.MiddleCenter
        TT.SetToolTip(Размер_карт_БО_lbl, "Название файла картинки")
        Размер_карт_БО_lbl.Visible = False
        ' 
        ' Flip_БО_по_горизонт_кн
        ' 
        Flip_БО_по_горизонт_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Flip_БО_по_горизонт_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Flip_БО_по_горизонт_кн.BackgroundImage = CType(resources.GetObject("Flip_БО_по_горизонт_кн.BackgroundImage"), Image)
        Flip_БО_по_горизонт_кн.BackgroundImageLayout = ImageLayout.Stretch
        Flip_БО_по_горизонт_кн.Cursor = Cursors.Hand
        Flip_БО_по_горизонт_кн.DialogResult = DialogResult.Cancel
        Flip_БО_по_горизонт_кн.FlatStyle = FlatStyle.Popup
        Flip_БО_по_горизонт_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Flip_БО_по_горизонт_кн.ForeColor = Color.Gainsboro
        Flip_БО_по_горизонт_кн.Image = CType(resources.GetObject("Flip_БО_по_горизонт_кн.Image"), Image)
        Flip_БО_по_горизонт_кн.ImageAlign = ContentAlignment.MiddleRight
        Flip_БО_по_горизонт_кн.Location = New Point(355, 176)
        Flip_БО_по_горизонт_кн.Name = "Flip_БО_по_горизонт_кн"
        Flip_БО_по_горизонт_кн.Size = New Size(44, 24)
        Flip_БО_по_горизонт_кн.TabIndex = 919
        Flip_БО_по_горизонт_кн.TabStop = False
        TT.SetToolTip(Flip_БО_по_горизонт_кн, "Переворачивать изображение из буфера обмена по горизонтали." & vbCrLf & "В таком перевёрнутом виде" & vbCrLf & "картинка и сохранится, и назначится ЗВ панели." & vbCrLf)
        Flip_БО_по_горизонт_кн.UseVisualStyleBackColor = False
        ' 
        ' Flip_РЗ_по_горизонт_кн
        ' 
        Flip_РЗ_по_горизонт_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Flip_РЗ_по_горизонт_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Flip_РЗ_по_горизонт_кн.BackgroundImage = CType(resources.GetObject("Flip_РЗ_по_горизонт_кн.BackgroundImage"), Image)
        Flip_РЗ_по_горизонт_кн.BackgroundImageLayout = ImageLayout.Stretch
        Flip_РЗ_по_горизонт_кн.Cursor = Cursors.Hand
        Flip_РЗ_по_горизонт_кн.DialogResult = DialogResult.Cancel
        Flip_РЗ_по_горизонт_кн.FlatStyle = FlatStyle.Popup
        Flip_РЗ_по_горизонт_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Flip_РЗ_по_горизонт_кн.ForeColor = Color.Gainsboro
        Flip_РЗ_по_горизонт_кн.Image = CType(resources.GetObject("Flip_РЗ_по_горизонт_кн.Image"), Image)
        Flip_РЗ_по_горизонт_кн.ImageAlign = ContentAlignment.MiddleRight
        Flip_РЗ_по_горизонт_кн.Location = New Point(210, 176)
        Flip_РЗ_по_горизонт_кн.Name = "Flip_РЗ_по_горизонт_кн"
        Flip_РЗ_по_горизонт_кн.Size = New Size(44, 24)
        Flip_РЗ_по_горизонт_кн.TabIndex = 918
        Flip_РЗ_по_горизонт_кн.TabStop = False
        TT.SetToolTip(Flip_РЗ_по_горизонт_кн, "Переворачивать изображение с рамки захвата по горизонтали." & vbCrLf & "В таком перевёрнутом виде" & vbCrLf & "картинка и сохранится, и назначится ЗВ панели." & vbCrLf)
        Flip_РЗ_по_горизонт_кн.UseVisualStyleBackColor = False
        Flip_РЗ_по_горизонт_кн.Visible = False
        ' 
        ' Прослушка_кн
        ' 
        Прослушка_кн.BackgroundImage = My.Resources.Resources.Наушники_off
        Прослушка_кн.BackgroundImageLayout = ImageLayout.None
        Прослушка_кн.Cursor = Cursors.Hand
        Прослушка_кн.FlatAppearance.BorderSize = 0
        Прослушка_кн.FlatStyle = FlatStyle.Flat
        Прослушка_кн.Location = New Point(61, 128)
        Прослушка_кн.Name = "Прослушка_кн"
        Прослушка_кн.Size = New Size(11, 11)
        Прослушка_кн.TabIndex = 915
        TT.SetToolTip(Прослушка_кн, resources.GetString("Прослушка_кн.ToolTip"))
        Прослушка_кн.UseVisualStyleBackColor = True
        Прослушка_кн.Visible = False
        ' 
        ' PB_48
        ' 
        PB_48.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        PB_48.BackgroundImageLayout = ImageLayout.Zoom
        PB_48.BorderStyle = BorderStyle.FixedSingle
        PB_48.Cursor = Cursors.Hand
        PB_48.Location = New Point(61, 128)
        PB_48.Name = "PB_48"
        PB_48.Size = New Size(48, 48)
        PB_48.TabIndex = 914
        PB_48.TabStop = False
        TT.SetToolTip(PB_48, "Предварительный просмотр картинки" & vbCrLf & "с рамки захвата и буфера обмена." & vbCrLf & "Здесь картинка представлена так," & vbCrLf & "как она будет выглядеть в ЗВ панели." & vbCrLf & vbCrLf & "При двойном клике по этому полю оно закрывается." & vbCrLf)
        PB_48.Visible = False
        ' 
        ' Захватить_кн
        ' 
        Захватить_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Захватить_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Захватить_кн.BackgroundImage = CType(resources.GetObject("Захватить_кн.BackgroundImage"), Image)
        Захватить_кн.BackgroundImageLayout = ImageLayout.Stretch
        Захватить_кн.Cursor = Cursors.Hand
        Захватить_кн.DialogResult = DialogResult.Cancel
        Захватить_кн.FlatStyle = FlatStyle.Popup
        Захватить_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Захватить_кн.ForeColor = Color.Gainsboro
        Захватить_кн.Image = CType(resources.GetObject("Захватить_кн.Image"), Image)
        Захватить_кн.ImageAlign = ContentAlignment.MiddleLeft
        Захватить_кн.Location = New Point(81, 176)
        Захватить_кн.Name = "Захватить_кн"
        Захватить_кн.Size = New Size(129, 24)
        Захватить_кн.TabIndex = 913
        Захватить_кн.TabStop = False
        Захватить_кн.Text = "Захватить"
        TT.SetToolTip(Захватить_кн, "Захватить картинку." & vbCrLf & "Горячая клавиша - Enter." & vbCrLf & "Захваченная картинка назначится текущей ЗВ панели." & vbCrLf & "Чтобы это назначение сохранилось в спектакле," & vbCrLf & "нажмите кнопку ПРИМЕНИТЬ и сохраните спектакль.")
        Захватить_кн.UseVisualStyleBackColor = False
        Захватить_кн.Visible = False
        ' 
        ' Захват_картинок_кн
        ' 
        Захват_картинок_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Захват_картинок_кн.BackgroundImage = CType(resources.GetObject("Захват_картинок_кн.BackgroundImage"), Image)
        Захват_картинок_кн.BackgroundImageLayout = ImageLayout.Stretch
        Захват_картинок_кн.Cursor = Cursors.Hand
        Захват_картинок_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Захват_картинок_кн.FlatStyle = FlatStyle.Flat
        Захват_картинок_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Захват_картинок_кн.ForeColor = Color.Gainsboro
        Захват_картинок_кн.Image = CType(resources.GetObject("Захват_картинок_кн.Image"), Image)
        Захват_картинок_кн.ImageAlign = ContentAlignment.MiddleRight
        Захват_картинок_кн.Location = New Point(198, 280)
        Захват_картинок_кн.Margin = New Padding(1)
        Захват_картинок_кн.Name = "Захват_картинок_кн"
        Захват_картинок_кн.RightToLeft = RightToLeft.Yes
        Захват_картинок_кн.Size = New Size(201, 26)
        Захват_картинок_кн.TabIndex = 882
        Захват_картинок_кн.Text = "  Захват картинок"
        TT.SetToolTip(Захват_картинок_кн, "Показать рамку захвата картинок с экрана")
        Захват_картинок_кн.UseVisualStyleBackColor = False
        ' 
        ' Открыть_мал_картинку_в_Paintе_кн
        ' 
        Открыть_мал_картинку_в_Paintе_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Открыть_мал_картинку_в_Paintе_кн.BackgroundImage = CType(resources.GetObject("Открыть_мал_картинку_в_Paintе_кн.BackgroundImage"), Image)
        Открыть_мал_картинку_в_Paintе_кн.BackgroundImageLayout = ImageLayout.Stretch
        Открыть_мал_картинку_в_Paintе_кн.Cursor = Cursors.Hand
        Открыть_мал_картинку_в_Paintе_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Открыть_мал_картинку_в_Paintе_кн.FlatStyle = FlatStyle.Flat
        Открыть_мал_картинку_в_Paintе_кн.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Открыть_мал_картинку_в_Paintе_кн.ForeColor = Color.Gainsboro
        Открыть_мал_картинку_в_Paintе_кн.Image = CType(resources.GetObject("Открыть_мал_картинку_в_Paintе_кн.Image"), Image)
        Открыть_мал_картинку_в_Paintе_кн.Location = New Point(374, 329)
        Открыть_мал_картинку_в_Paintе_кн.Margin = New Padding(1)
        Открыть_мал_картинку_в_Paintе_кн.Name = "Открыть_мал_картинку_в_Paintе_кн"
        Открыть_мал_картинку_в_Paintе_кн.Size = New Size(24, 22)
        Открыть_мал_картинку_в_Paintе_кн.TabIndex = 878
        Открыть_мал_картинку_в_Paintе_кн.TextAlign = ContentAlignment.MiddleRight
        TT.SetToolTip(Открыть_мал_картинку_в_Paintе_кн, resources.GetString("Открыть_мал_картинку_в_Paintе_кн.ToolTip"))
        Открыть_мал_картинку_в_Paintе_кн.UseVisualStyleBackColor = False
        ' 
        ' PB_предв_просм
        ' 
        PB_предв_просм.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        PB_предв_просм.BackgroundImageLayout = ImageLayout.Zoom
        PB_предв_просм.BorderStyle = BorderStyle.FixedSingle
        PB_предв_просм.Cursor = Cursors.Hand
        PB_предв_просм.Location = New Point(110, 116)
        PB_предв_просм.Name = "PB_предв_просм"
        PB_предв_просм.Size = New Size(144, 27)
        PB_предв_просм.TabIndex = 881
        PB_предв_просм.TabStop = False
        TT.SetToolTip(PB_предв_просм, "Предварительный просмотр картинки" & vbCrLf & "с рамки захвата и буфера обмена." & vbCrLf & vbCrLf & "При двойном клике по этому полю оно закрывается.")
        PB_предв_просм.Visible = False
        ' 
        ' Открыть_исх_картинку_из_БО_в_Paintе_кн
        ' 
        Открыть_исх_картинку_из_БО_в_Paintе_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Открыть_исх_картинку_из_БО_в_Paintе_кн.BackgroundImage = CType(resources.GetObject("Открыть_исх_картинку_из_БО_в_Paintе_кн.BackgroundImage"), Image)
        Открыть_исх_картинку_из_БО_в_Paintе_кн.BackgroundImageLayout = ImageLayout.Stretch
        Открыть_исх_картинку_из_БО_в_Paintе_кн.Cursor = Cursors.Hand
        Открыть_исх_картинку_из_БО_в_Paintе_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Открыть_исх_картинку_из_БО_в_Paintе_кн.FlatStyle = FlatStyle.Flat
        Открыть_исх_картинку_из_БО_в_Paintе_кн.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Открыть_исх_картинку_из_БО_в_Paintе_кн.ForeColor = Color.Gainsboro
        Открыть_исх_картинку_из_БО_в_Paintе_кн.Image = CType(resources.GetObject("Открыть_исх_картинку_из_БО_в_Paintе_кн.Image"), Image)
        Открыть_исх_картинку_из_БО_в_Paintе_кн.Location = New Point(255, 176)
        Открыть_исх_картинку_из_БО_в_Paintе_кн.Margin = New Padding(1)
        Открыть_исх_картинку_из_БО_в_Paintе_кн.Name = "Открыть_исх_картинку_из_БО_в_Paintе_кн"
        Открыть_исх_картинку_из_БО_в_Paintе_кн.Size = New Size(24, 24)
        Открыть_исх_картинку_из_БО_в_Paintе_кн.TabIndex = 879
        Открыть_исх_картинку_из_БО_в_Paintе_кн.TextAlign = ContentAlignment.MiddleRight
        TT.SetToolTip(Открыть_исх_картинку_из_БО_в_Paintе_кн, resources.GetString("Открыть_исх_картинку_из_БО_в_Paintе_кн.ToolTip"))
        Открыть_исх_картинку_из_БО_в_Paintе_кн.UseVisualStyleBackColor = False
        ' 
        ' Картинку_из_БО_кн
        ' 
        Картинку_из_БО_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Картинку_из_БО_кн.BackgroundImage = CType(resources.GetObject("Картинку_из_БО_кн.BackgroundImage"), Image)
        Картинку_из_БО_кн.BackgroundImageLayout = ImageLayout.Stretch
        Картинку_из_БО_кн.Cursor = Cursors.Hand
        Картинку_из_БО_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Картинку_из_БО_кн.FlatStyle = FlatStyle.Flat
        Картинку_из_БО_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Картинку_из_БО_кн.ForeColor = Color.Gainsboro
        Картинку_из_БО_кн.Image = CType(resources.GetObject("Картинку_из_БО_кн.Image"), Image)
        Картинку_из_БО_кн.ImageAlign = ContentAlignment.MiddleLeft
        Картинку_из_БО_кн.Location = New Point(279, 176)
        Картинку_из_БО_кн.Margin = New Padding(1)
        Картинку_из_БО_кн.Name = "Картинку_из_БО_кн"
        Картинку_из_БО_кн.Size = New Size(76, 24)
        Картинку_из_БО_кн.TabIndex = 877
        Картинку_из_БО_кн.Text = "из БО"
        Картинку_из_БО_кн.TextAlign = ContentAlignment.MiddleRight
        TT.SetToolTip(Картинку_из_БО_кн, resources.GetString("Картинку_из_БО_кн.ToolTip"))
        Картинку_из_БО_кн.UseVisualStyleBackColor = False
        ' 
        ' Вернуть_надпись_кн
        ' 
        Вернуть_надпись_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Вернуть_надпись_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Вернуть_надпись_кн.BackgroundImage = CType(resources.GetObject("Вернуть_надпись_кн.BackgroundImage"), Image)
        Вернуть_надпись_кн.BackgroundImageLayout = ImageLayout.Stretch
        Вернуть_надпись_кн.Cursor = Cursors.Hand
        Вернуть_надпись_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Вернуть_надпись_кн.FlatStyle = FlatStyle.Flat
        Вернуть_надпись_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Вернуть_надпись_кн.ForeColor = Color.Gainsboro
        Вернуть_надпись_кн.Image = CType(resources.GetObject("Вернуть_надпись_кн.Image"), Image)
        Вернуть_надпись_кн.Location = New Point(408, 358)
        Вернуть_надпись_кн.Name = "Вернуть_надпись_кн"
        Вернуть_надпись_кн.Size = New Size(38, 21)
        Вернуть_надпись_кн.TabIndex = 872
        Вернуть_надпись_кн.TabStop = False
        TT.SetToolTip(Вернуть_надпись_кн, "Вернуть кнопке ЗВ панели прежнюю надпись." & vbCrLf & "Возможно только до нажатия кнопки ПРИМЕНИТЬ.")
        Вернуть_надпись_кн.UseVisualStyleBackColor = False
        ' 
        ' Из_назв_карт_в_надпись_КН_кн
        ' 
        Из_назв_карт_в_надпись_КН_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Из_назв_карт_в_надпись_КН_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Из_назв_карт_в_надпись_КН_кн.BackgroundImage = CType(resources.GetObject("Из_назв_карт_в_надпись_КН_кн.BackgroundImage"), Image)
        Из_назв_карт_в_надпись_КН_кн.BackgroundImageLayout = ImageLayout.Stretch
        Из_назв_карт_в_надпись_КН_кн.Cursor = Cursors.Hand
        Из_назв_карт_в_надпись_КН_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Из_назв_карт_в_надпись_КН_кн.FlatStyle = FlatStyle.Flat
        Из_назв_карт_в_надпись_КН_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Из_назв_карт_в_надпись_КН_кн.ForeColor = Color.Gainsboro
        Из_назв_карт_в_надпись_КН_кн.Image = CType(resources.GetObject("Из_назв_карт_в_надпись_КН_кн.Image"), Image)
        Из_назв_карт_в_надпись_КН_кн.Location = New Point(408, 307)
        Из_назв_карт_в_надпись_КН_кн.Name = "Из_назв_карт_в_надпись_КН_кн"
        Из_назв_карт_в_надпись_КН_кн.Size = New Size(38, 46)
        Из_назв_карт_в_надпись_КН_кн.TabIndex = 870
        Из_назв_карт_в_надпись_КН_кн.TabStop = False
        TT.SetToolTip(Из_назв_карт_в_надпись_КН_кн, resources.GetString("Из_назв_карт_в_надпись_КН_кн.ToolTip"))
        Из_назв_карт_в_надпись_КН_кн.UseVisualStyleBackColor = False
        ' 
        ' Из_назв_звук_в_надпись_КН_кн
        ' 
        Из_назв_звук_в_надпись_КН_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Из_назв_звук_в_надпись_КН_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Из_назв_звук_в_надпись_КН_кн.BackgroundImage = CType(resources.GetObject("Из_назв_звук_в_надпись_КН_кн.BackgroundImage"), Image)
        Из_назв_звук_в_надпись_КН_кн.BackgroundImageLayout = ImageLayout.Stretch
        Из_назв_звук_в_надпись_КН_кн.Cursor = Cursors.Hand
        Из_назв_звук_в_надпись_КН_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Из_назв_звук_в_надпись_КН_кн.FlatStyle = FlatStyle.Flat
        Из_назв_звук_в_надпись_КН_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Из_назв_звук_в_надпись_КН_кн.ForeColor = Color.Gainsboro
        Из_назв_звук_в_надпись_КН_кн.Image = CType(resources.GetObject("Из_назв_звук_в_надпись_КН_кн.Image"), Image)
        Из_назв_звук_в_надпись_КН_кн.Location = New Point(408, 384)
        Из_назв_звук_в_надпись_КН_кн.Name = "Из_назв_звук_в_надпись_КН_кн"
        Из_назв_звук_в_надпись_КН_кн.Size = New Size(38, 46)
        Из_назв_звук_в_надпись_КН_кн.TabIndex = 869
        Из_назв_звук_в_надпись_КН_кн.TabStop = False
        TT.SetToolTip(Из_назв_звук_в_надпись_КН_кн, resources.GetString("Из_назв_звук_в_надпись_КН_кн.ToolTip"))
        Из_назв_звук_в_надпись_КН_кн.UseVisualStyleBackColor = False
        ' 
        ' Карт_панели_отлепить_кн
        ' 
        Карт_панели_отлепить_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Карт_панели_отлепить_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Карт_панели_отлепить_кн.BackgroundImage = CType(resources.GetObject("Карт_панели_отлепить_кн.BackgroundImage"), Image)
        Карт_панели_отлепить_кн.BackgroundImageLayout = ImageLayout.Stretch
        Карт_панели_отлепить_кн.Cursor = Cursors.Hand
        Карт_панели_отлепить_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Карт_панели_отлепить_кн.FlatStyle = FlatStyle.Flat
        Карт_панели_отлепить_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Карт_панели_отлепить_кн.ForeColor = Color.Gainsboro
        Карт_панели_отлепить_кн.Image = CType(resources.GetObject("Карт_панели_отлепить_кн.Image"), Image)
        Карт_панели_отлепить_кн.Location = New Point(408, 202)
        Карт_панели_отлепить_кн.Name = "Карт_панели_отлепить_кн"
        Карт_панели_отлепить_кн.Size = New Size(38, 24)
        Карт_панели_отлепить_кн.TabIndex = 868
        Карт_панели_отлепить_кн.TabStop = False
        TT.SetToolTip(Карт_панели_отлепить_кн, "Открепить карточку ЗВ панели" & vbCrLf & "от основного окна программы")
        Карт_панели_отлепить_кн.UseVisualStyleBackColor = False
        ' 
        ' Карт_панели_RR_кн
        ' 
        Карт_панели_RR_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Карт_панели_RR_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Карт_панели_RR_кн.BackgroundImage = CType(resources.GetObject("Карт_панели_RR_кн.BackgroundImage"), Image)
        Карт_панели_RR_кн.BackgroundImageLayout = ImageLayout.Stretch
        Карт_панели_RR_кн.Cursor = Cursors.Hand
        Карт_панели_RR_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Карт_панели_RR_кн.FlatStyle = FlatStyle.Flat
        Карт_панели_RR_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Карт_панели_RR_кн.ForeColor = Color.Gainsboro
        Карт_панели_RR_кн.Image = CType(resources.GetObject("Карт_панели_RR_кн.Image"), Image)
        Карт_панели_RR_кн.Location = New Point(408, 256)
        Карт_панели_RR_кн.Name = "Карт_панели_RR_кн"
        Карт_панели_RR_кн.Size = New Size(38, 24)
        Карт_панели_RR_кн.TabIndex = 867
        Карт_панели_RR_кн.TabStop = False
        TT.SetToolTip(Карт_панели_RR_кн, "Карточку ЗВ панели разместить" & vbCrLf & "СПРАВА от основного окна программы" & vbCrLf & "и прилепить её к основному окну СПРАВА." & vbCrLf & "Карточка будет перемещаться" & vbCrLf & "вместе с основнным окном.")
        Карт_панели_RR_кн.UseVisualStyleBackColor = False
        ' 
        ' Карт_панели_LL_кн
        ' 
        Карт_панели_LL_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        Карт_панели_LL_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Карт_панели_LL_кн.BackgroundImage = CType(resources.GetObject("Карт_панели_LL_кн.BackgroundImage"), Image)
        Карт_панели_LL_кн.BackgroundImageLayout = ImageLayout.Stretch
        Карт_панели_LL_кн.Cursor = Cursors.Hand
        Карт_панели_LL_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Карт_панели_LL_кн.FlatStyle = FlatStyle.Flat
        Карт_панели_LL_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Карт_панели_LL_кн.ForeColor = Color.Gainsboro
        Карт_панели_LL_кн.Image = CType(resources.GetObject("Карт_панели_LL_кн.Image"), Image)
        Карт_панели_LL_кн.Location = New Point(408, 231)
        Карт_панели_LL_кн.Name = "Карт_панели_LL_кн"
        Карт_панели_LL_кн.Size = New Size(38, 24)
        Карт_панели_LL_кн.TabIndex = 866
        Карт_панели_LL_кн.TabStop = False
        TT.SetToolTip(Карт_панели_LL_кн, "Карточку ЗВ панели разместить" & vbCrLf & "СЛЕВА от основного окна программы" & vbCrLf & "и прилепить её к основному окну СЛЕВА." & vbCrLf & "Карточка будет перемещаться" & vbCrLf & "вместе с основнным окном.")
        Карт_панели_LL_кн.UseVisualStyleBackColor = False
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
        Обновить_список_ЗВ_устрв_кн.Location = New Point(341, 476)
        Обновить_список_ЗВ_устрв_кн.Name = "Обновить_список_ЗВ_устрв_кн"
        Обновить_список_ЗВ_устрв_кн.Size = New Size(27, 22)
        Обновить_список_ЗВ_устрв_кн.TabIndex = 857
        TT.SetToolTip(Обновить_список_ЗВ_устрв_кн, "Обновить список звуковых устройств компьютера")
        Обновить_список_ЗВ_устрв_кн.UseVisualStyleBackColor = False
        ' 
        ' Отвязать_кн
        ' 
        Отвязать_кн.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Отвязать_кн.BackgroundImage = CType(resources.GetObject("Отвязать_кн.BackgroundImage"), Image)
        Отвязать_кн.BackgroundImageLayout = ImageLayout.Stretch
        Отвязать_кн.Cursor = Cursors.Hand
        Отвязать_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Отвязать_кн.FlatStyle = FlatStyle.Flat
        Отвязать_кн.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Отвязать_кн.ForeColor = Color.Gainsboro
        Отвязать_кн.Location = New Point(174, 146)
        Отвязать_кн.Margin = New Padding(1)
        Отвязать_кн.Name = "Отвязать_кн"
        Отвязать_кн.Size = New Size(77, 30)
        Отвязать_кн.TabIndex = 851
        Отвязать_кн.Text = "Отвязать"
        TT.SetToolTip(Отвязать_кн, "Отвязать данную ЗВ панель" & vbCrLf & "от её текстового поля." & vbCrLf & vbCrLf & "Отвязанная ЗВ панель" & vbCrLf & "переместится в область" & vbCrLf & "непривязанных ЗВ панелей" & vbCrLf & "(в её правый верхний угол).")
        Отвязать_кн.UseVisualStyleBackColor = False
        ' 
        ' В_сАмом_углу_кн
        ' 
        В_сАмом_углу_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        В_сАмом_углу_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        В_сАмом_углу_кн.BackgroundImage = CType(resources.GetObject("В_сАмом_углу_кн.BackgroundImage"), Image)
        В_сАмом_углу_кн.BackgroundImageLayout = ImageLayout.Stretch
        В_сАмом_углу_кн.Cursor = Cursors.Hand
        В_сАмом_углу_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        В_сАмом_углу_кн.FlatStyle = FlatStyle.Flat
        В_сАмом_углу_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        В_сАмом_углу_кн.ForeColor = Color.Gainsboro
        В_сАмом_углу_кн.Image = CType(resources.GetObject("В_сАмом_углу_кн.Image"), Image)
        В_сАмом_углу_кн.Location = New Point(408, 474)
        В_сАмом_углу_кн.Name = "В_сАмом_углу_кн"
        В_сАмом_углу_кн.Size = New Size(38, 24)
        В_сАмом_углу_кн.TabIndex = 813
        В_сАмом_углу_кн.TabStop = False
        TT.SetToolTip(В_сАмом_углу_кн, "Карточку панели" & vbCrLf & "расположить в сАмом углу окна")
        В_сАмом_углу_кн.UseVisualStyleBackColor = False
        ' 
        ' НЕ_в_сАмом_углу_кн
        ' 
        НЕ_в_сАмом_углу_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        НЕ_в_сАмом_углу_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        НЕ_в_сАмом_углу_кн.BackgroundImage = CType(resources.GetObject("НЕ_в_сАмом_углу_кн.BackgroundImage"), Image)
        НЕ_в_сАмом_углу_кн.BackgroundImageLayout = ImageLayout.Stretch
        НЕ_в_сАмом_углу_кн.Cursor = Cursors.Hand
        НЕ_в_сАмом_углу_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        НЕ_в_сАмом_углу_кн.FlatStyle = FlatStyle.Flat
        НЕ_в_сАмом_углу_кн.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        НЕ_в_сАмом_углу_кн.ForeColor = Color.Gainsboro
        НЕ_в_сАмом_углу_кн.Image = CType(resources.GetObject("НЕ_в_сАмом_углу_кн.Image"), Image)
        НЕ_в_сАмом_углу_кн.Location = New Point(408, 450)
        НЕ_в_сАмом_углу_кн.Name = "НЕ_в_сАмом_углу_кн"
        НЕ_в_сАмом_углу_кн.Size = New Size(38, 24)
        НЕ_в_сАмом_углу_кн.TabIndex = 812
        НЕ_в_сАмом_углу_кн.TabStop = False
        TT.SetToolTip(НЕ_в_сАмом_углу_кн, "Карточку панели" & vbCrLf & "чуть сместить влево вверх")
        НЕ_в_сАмом_углу_кн.UseVisualStyleBackColor = False
        ' 
        ' out_lbl
        ' 
        out_lbl.Cursor = Cursors.Hand
        out_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        out_lbl.ForeColor = Color.Gainsboro
        out_lbl.Image = CType(resources.GetObject("out_lbl.Image"), Image)
        out_lbl.ImageAlign = ContentAlignment.MiddleLeft
        out_lbl.Location = New Point(316, 357)
        out_lbl.Name = "out_lbl"
        out_lbl.Size = New Size(79, 21)
        out_lbl.TabIndex = 808
        out_lbl.Text = "с"
        out_lbl.TextAlign = ContentAlignment.MiddleRight
        TT.SetToolTip(out_lbl, resources.GetString("out_lbl.ToolTip"))
        ' 
        ' inn_lbl
        ' 
        inn_lbl.Cursor = Cursors.Hand
        inn_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        inn_lbl.ForeColor = Color.Gainsboro
        inn_lbl.Image = CType(resources.GetObject("inn_lbl.Image"), Image)
        inn_lbl.ImageAlign = ContentAlignment.MiddleLeft
        inn_lbl.Location = New Point(212, 358)
        inn_lbl.Name = "inn_lbl"
        inn_lbl.Size = New Size(79, 21)
        inn_lbl.TabIndex = 803
        inn_lbl.Text = "с"
        inn_lbl.TextAlign = ContentAlignment.MiddleRight
        TT.SetToolTip(inn_lbl, resources.GetString("inn_lbl.ToolTip"))
        ' 
        ' ПРИМЕНИТЬ_кн
        ' 
        ПРИМЕНИТЬ_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ПРИМЕНИТЬ_кн.BackgroundImage = CType(resources.GetObject("ПРИМЕНИТЬ_кн.BackgroundImage"), Image)
        ПРИМЕНИТЬ_кн.BackgroundImageLayout = ImageLayout.Stretch
        ПРИМЕНИТЬ_кн.Cursor = Cursors.Hand
        ПРИМЕНИТЬ_кн.Enabled = False
        ПРИМЕНИТЬ_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        ПРИМЕНИТЬ_кн.FlatStyle = FlatStyle.Flat
        ПРИМЕНИТЬ_кн.Font = New Font("Microsoft Sans Serif", 8.25F)
        ПРИМЕНИТЬ_кн.ForeColor = Color.Gainsboro
        ПРИМЕНИТЬ_кн.Image = CType(resources.GetObject("ПРИМЕНИТЬ_кн.Image"), Image)
        ПРИМЕНИТЬ_кн.ImageAlign = ContentAlignment.MiddleRight
        ПРИМЕНИТЬ_кн.Location = New Point(6, 723)
        ПРИМЕНИТЬ_кн.Name = "ПРИМЕНИТЬ_кн"
        ПРИМЕНИТЬ_кн.Size = New Size(275, 40)
        ПРИМЕНИТЬ_кн.TabIndex = 785
        ПРИМЕНИТЬ_кн.Text = "ПРИМЕНИТЬ   (изменить)" & vbCrLf & "свойства активной панели."
        TT.SetToolTip(ПРИМЕНИТЬ_кн, resources.GetString("ПРИМЕНИТЬ_кн.ToolTip"))
        ПРИМЕНИТЬ_кн.UseVisualStyleBackColor = True
        ' 
        ' ЗВ_устрва_табл
        ' 
        ЗВ_устрва_табл.AllowUserToAddRows = False
        ЗВ_устрва_табл.AllowUserToDeleteRows = False
        ЗВ_устрва_табл.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ЗВ_устрва_табл.BackgroundColor = Color.DimGray
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = Color.Gray
        DataGridViewCellStyle1.Font = New Font("Bahnschrift SemiLight SemiConde", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        DataGridViewCellStyle1.ForeColor = Color.Gainsboro
        DataGridViewCellStyle1.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = DataGridViewTriState.True
        ЗВ_устрва_табл.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        ЗВ_устрва_табл.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        ЗВ_устрва_табл.Columns.AddRange(New DataGridViewColumn() {nn_II, ID_II, Полн_назв_II, Кртк_назв_II})
        ЗВ_устрва_табл.Cursor = Cursors.Hand
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = SystemColors.Window
        DataGridViewCellStyle2.Font = New Font("Bahnschrift SemiLight SemiConde", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        DataGridViewCellStyle2.ForeColor = Color.Gainsboro
        DataGridViewCellStyle2.SelectionBackColor = Color.DeepSkyBlue
        DataGridViewCellStyle2.SelectionForeColor = Color.Black
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.True
        ЗВ_устрва_табл.DefaultCellStyle = DataGridViewCellStyle2
        ЗВ_устрва_табл.Location = New Point(6, 474)
        ЗВ_устрва_табл.Name = "ЗВ_устрва_табл"
        ЗВ_устрва_табл.ReadOnly = True
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = SystemColors.Control
        DataGridViewCellStyle4.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        DataGridViewCellStyle4.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = DataGridViewTriState.True
        ЗВ_устрва_табл.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        ЗВ_устрва_табл.RowHeadersVisible = False
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        DataGridViewCellStyle5.ForeColor = Color.Gainsboro
        DataGridViewCellStyle5.SelectionBackColor = Color.FromArgb(CByte(0), CByte(162), CByte(220))
        DataGridViewCellStyle5.SelectionForeColor = Color.Black
        DataGridViewCellStyle5.WrapMode = DataGridViewTriState.True
        ЗВ_устрва_табл.RowsDefaultCellStyle = DataGridViewCellStyle5
        ЗВ_устрва_табл.RowTemplate.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ЗВ_устрва_табл.RowTemplate.DefaultCellStyle.WrapMode = DataGridViewTriState.True
        ЗВ_устрва_табл.RowTemplate.ReadOnly = True
        ЗВ_устрва_табл.RowTemplate.Resizable = DataGridViewTriState.False
        ЗВ_устрва_табл.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        ЗВ_устрва_табл.Size = New Size(394, 186)
        ЗВ_устрва_табл.TabIndex = 856
        ' 
        ' nn_II
        ' 
        DataGridViewCellStyle8.Alignment = DataGridViewContentAlignment.MiddleCenter
        nn_II.DefaultCellStyle = DataGridViewCellStyle8
        nn_II.HeaderText = "№"
        nn_II.Name = "nn_II"
        nn_II.ReadOnly = True
        nn_II.Resizable = DataGridViewTriState.False
        nn_II.SortMode = DataGridViewColumnSortMode.NotSortable
        nn_II.Width = 28
        ' 
        ' ID_II
        ' 
        DataGridViewCellStyle12.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.WrapMode = DataGridViewTriState.False
        ID_II.DefaultCellStyle = DataGridViewCellStyle12
        ID_II.HeaderText = "ID    "
        ID_II.Name = "ID_II"
        ID_II.ReadOnly = True
        ID_II.Resizable = DataGridViewTriState.False
        ID_II.SortMode = DataGridViewColumnSortMode.NotSortable
        ID_II.Width = 46
        ' 
        ' Полн_назв_II
        ' 
        DataGridViewCellStyle16.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.NullValue = Nothing
        DataGridViewCellStyle16.WrapMode = DataGridViewTriState.True
        Полн_назв_II.DefaultCellStyle = DataGridViewCellStyle16
        Полн_назв_II.HeaderText = "Полное название ЗВ устройства        "
        Полн_назв_II.Name = "Полн_назв_II"
        Полн_назв_II.ReadOnly = True
        Полн_назв_II.Resizable = DataGridViewTriState.False
        Полн_назв_II.SortMode = DataGridViewColumnSortMode.NotSortable
        Полн_назв_II.Width = 300
        ' 
        ' Кртк_назв_II
        ' 
        DataGridViewCellStyle20.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.WrapMode = DataGridViewTriState.True
        Кртк_назв_II.DefaultCellStyle = DataGridViewCellStyle20
        Кртк_назв_II.HeaderText = "Короткое название ЗВ устройства        "
        Кртк_назв_II.Name = "Кртк_назв_II"
        Кртк_назв_II.ReadOnly = True
        Кртк_назв_II.Resizable = DataGridViewTriState.False
        Кртк_назв_II.SortMode = DataGridViewColumnSortMode.NotSortable
        Кртк_назв_II.Visible = False
        Кртк_назв_II.Width = 300
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Label3.ForeColor = Color.Gainsboro
        Label3.Location = New Point(8, 208)
        Label3.Name = "Label3"
        Label3.Size = New Size(59, 64)
        Label3.TabIndex = 786
        Label3.Text = "Ключевое" & vbCrLf & "слово" & vbCrLf & "(фраза" & vbCrLf & "привязки)"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Label5.ForeColor = Color.Gainsboro
        Label5.Location = New Point(8, 366)
        Label5.Name = "Label5"
        Label5.Size = New Size(148, 16)
        Label5.TabIndex = 792
        Label5.Text = "Полный путь к файлу звука"
        ' 
        ' Focuss
        ' 
        Focuss.AutoSize = True
        Focuss.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Focuss.Cursor = Cursors.Hand
        Focuss.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Focuss.ForeColor = Color.LimeGreen
        Focuss.Location = New Point(186, 7)
        Focuss.Name = "Focuss"
        Focuss.Size = New Size(43, 16)
        Focuss.TabIndex = 793
        Focuss.Text = "Focuss"
        Focuss.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Label6.ForeColor = Color.Gainsboro
        Label6.Location = New Point(7, 289)
        Label6.Name = "Label6"
        Label6.Size = New Size(165, 16)
        Label6.TabIndex = 795
        Label6.Text = "Полный путь к файлу картинки"
        ' 
        ' Label8
        ' 
        Label8.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        Label8.AutoSize = True
        Label8.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Label8.ForeColor = Color.Gainsboro
        Label8.Location = New Point(121, 673)
        Label8.Name = "Label8"
        Label8.Size = New Size(44, 16)
        Label8.TabIndex = 799
        Label8.Text = "Баланс"
        ' 
        ' Надпись_тб
        ' 
        Надпись_тб.BackColor = Color.FromArgb(CByte(48), CByte(48), CByte(48))
        Надпись_тб.BorderStyle = BorderStyle.FixedSingle
        Надпись_тб.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Надпись_тб.ForeColor = Color.Gainsboro
        Надпись_тб.Location = New Point(140, 35)
        Надпись_тб.Multiline = True
        Надпись_тб.Name = "Надпись_тб"
        Надпись_тб.Size = New Size(111, 44)
        Надпись_тб.TabIndex = 0
        Надпись_тб.Text = "1111" & vbCrLf & "рррр" & vbCrLf & "3333" & vbCrLf & "4444" & vbCrLf & "5555" & vbCrLf & "рррр" & vbCrLf & "7777" & vbCrLf & "8888"
        ' 
        ' Top_lbl
        ' 
        Top_lbl.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        Top_lbl.BackColor = Color.FromArgb(CByte(72), CByte(104), CByte(96))
        Top_lbl.Cursor = Cursors.Hand
        Top_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Top_lbl.ForeColor = Color.WhiteSmoke
        Top_lbl.ImageAlign = ContentAlignment.MiddleLeft
        Top_lbl.Location = New Point(1, 1)
        Top_lbl.Name = "Top_lbl"
        Top_lbl.Size = New Size(447, 28)
        Top_lbl.TabIndex = 810
        Top_lbl.Text = "      Карточка ЗВ панели"
        Top_lbl.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' ТХТ_поле_прив_lbl
        ' 
        ТХТ_поле_прив_lbl.AutoSize = True
        ТХТ_поле_прив_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        ТХТ_поле_прив_lbl.ForeColor = Color.Gainsboro
        ТХТ_поле_прив_lbl.Location = New Point(8, 145)
        ТХТ_поле_прив_lbl.Name = "ТХТ_поле_прив_lbl"
        ТХТ_поле_прив_lbl.Size = New Size(54, 32)
        ТХТ_поле_прив_lbl.TabIndex = 815
        ТХТ_поле_прив_lbl.Text = "TXT поле" & vbCrLf & "привязки"
        ' 
        ' Дублир_текста_кн_тб
        ' 
        Дублир_текста_кн_тб.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(56))
        Дублир_текста_кн_тб.BorderStyle = BorderStyle.FixedSingle
        Дублир_текста_кн_тб.Cursor = Cursors.Default
        Дублир_текста_кн_тб.Font = New Font("Bahnschrift Light SemiCondensed", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Дублир_текста_кн_тб.ForeColor = Color.DarkGray
        Дублир_текста_кн_тб.Location = New Point(140, 41)
        Дублир_текста_кн_тб.Multiline = True
        Дублир_текста_кн_тб.Name = "Дублир_текста_кн_тб"
        Дублир_текста_кн_тб.ReadOnly = True
        Дублир_текста_кн_тб.Size = New Size(111, 95)
        Дублир_текста_кн_тб.TabIndex = 852
        Дублир_текста_кн_тб.Text = "1111" & vbCrLf & "рррр" & vbCrLf & "3333" & vbCrLf & "4444" & vbCrLf & "5555" & vbCrLf & "рррр" & vbCrLf & "7777" & vbCrLf & "8888"
        ' 
        ' Надпись_НЕвидим_часть_lbl
        ' 
        Надпись_НЕвидим_часть_lbl.AutoSize = True
        Надпись_НЕвидим_часть_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Надпись_НЕвидим_часть_lbl.ForeColor = Color.Gainsboro
        Надпись_НЕвидим_часть_lbl.Location = New Point(8, 90)
        Надпись_НЕвидим_часть_lbl.Name = "Надпись_НЕвидим_часть_lbl"
        Надпись_НЕвидим_часть_lbl.Size = New Size(105, 32)
        Надпись_НЕвидим_часть_lbl.TabIndex = 853
        Надпись_НЕвидим_часть_lbl.Text = "Надпись на кнопке" & vbCrLf & "невидимая часть"
        ' 
        ' назв_ЗВ_устрва_lbl
        ' 
        назв_ЗВ_устрва_lbl.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        назв_ЗВ_устрва_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        назв_ЗВ_устрва_lbl.Cursor = Cursors.Default
        назв_ЗВ_устрва_lbl.Font = New Font("Bahnschrift SemiLight SemiConde", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        назв_ЗВ_устрва_lbl.ForeColor = Color.DeepSkyBlue
        назв_ЗВ_устрва_lbl.Location = New Point(37, 455)
        назв_ЗВ_устрва_lbl.Margin = New Padding(1, 0, 1, 0)
        назв_ЗВ_устрва_lbl.Name = "назв_ЗВ_устрва_lbl"
        назв_ЗВ_устрва_lbl.Size = New Size(362, 20)
        назв_ЗВ_устрва_lbl.TabIndex = 861
        назв_ЗВ_устрва_lbl.Text = "0000 0000 0000 0000"
        назв_ЗВ_устрва_lbl.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' ID_ЗВ_устрва_lbl
        ' 
        ID_ЗВ_устрва_lbl.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ID_ЗВ_устрва_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ID_ЗВ_устрва_lbl.Cursor = Cursors.Default
        ID_ЗВ_устрва_lbl.Font = New Font("Bahnschrift SemiLight SemiConde", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        ID_ЗВ_устрва_lbl.ForeColor = Color.Gray
        ID_ЗВ_устрва_lbl.Location = New Point(37, 441)
        ID_ЗВ_устрва_lbl.Margin = New Padding(1, 0, 1, 0)
        ID_ЗВ_устрва_lbl.Name = "ID_ЗВ_устрва_lbl"
        ID_ЗВ_устрва_lbl.Size = New Size(362, 20)
        ID_ЗВ_устрва_lbl.TabIndex = 863
        ID_ЗВ_устрва_lbl.Text = "ID ID 00 22 44 66 88"
        ID_ЗВ_устрва_lbl.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' nnnn_ЗВ_устрва_lbl
        ' 
        nnnn_ЗВ_устрва_lbl.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        nnnn_ЗВ_устрва_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        nnnn_ЗВ_устрва_lbl.Cursor = Cursors.Default
        nnnn_ЗВ_устрва_lbl.Font = New Font("Bahnschrift SemiLight SemiConde", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        nnnn_ЗВ_устрва_lbl.ForeColor = Color.Gray
        nnnn_ЗВ_устрва_lbl.Location = New Point(8, 455)
        nnnn_ЗВ_устрва_lbl.Margin = New Padding(1, 0, 1, 0)
        nnnn_ЗВ_устрва_lbl.Name = "nnnn_ЗВ_устрва_lbl"
        nnnn_ЗВ_устрва_lbl.Size = New Size(27, 20)
        nnnn_ЗВ_устрва_lbl.TabIndex = 864
        nnnn_ЗВ_устрва_lbl.Text = "00"
        nnnn_ЗВ_устрва_lbl.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' idid_ЗВ_устрва_lbl
        ' 
        idid_ЗВ_устрва_lbl.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        idid_ЗВ_устрва_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        idid_ЗВ_устрва_lbl.Cursor = Cursors.Default
        idid_ЗВ_устрва_lbl.Font = New Font("Bahnschrift SemiLight SemiConde", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        idid_ЗВ_устрва_lbl.ForeColor = Color.Gray
        idid_ЗВ_устрва_lbl.Location = New Point(10, 441)
        idid_ЗВ_устрва_lbl.Margin = New Padding(1, 0, 1, 0)
        idid_ЗВ_устрва_lbl.Name = "idid_ЗВ_устрва_lbl"
        idid_ЗВ_устрва_lbl.Size = New Size(27, 20)
        idid_ЗВ_устрва_lbl.TabIndex = 865
        idid_ЗВ_устрва_lbl.Text = "ID:"
        idid_ЗВ_устрва_lbl.TextAlign = ContentAlignment.MiddleCenter
        ' 
        ' Очередь_lbl
        ' 
        Очередь_lbl.AutoSize = True
        Очередь_lbl.BackColor = Color.FromArgb(CByte(80), CByte(80), CByte(80))
        Очередь_lbl.Font = New Font("Microsoft Sans Serif", 8.25F)
        Очередь_lbl.ForeColor = Color.WhiteSmoke
        Очередь_lbl.Location = New Point(61, 163)
        Очередь_lbl.MaximumSize = New Size(44, 13)
        Очередь_lbl.MinimumSize = New Size(13, 13)
        Очередь_lbl.Name = "Очередь_lbl"
        Очередь_lbl.Size = New Size(13, 13)
        Очередь_lbl.TabIndex = 916
        Очередь_lbl.Text = "0"
        Очередь_lbl.TextAlign = ContentAlignment.MiddleCenter
        Очередь_lbl.Visible = False
        ' 
        ' age_TT
        ' 
        age_TT.BackColor = Color.FromArgb(CByte(148), CByte(148), CByte(148))
        age_TT.BackgroundImageLayout = ImageLayout.Stretch
        age_TT.Cursor = Cursors.Default
        age_TT.Location = New Point(172, 1)
        age_TT.Name = "age_TT"
        age_TT.Size = New Size(68, 10)
        age_TT.TabIndex = 784
        age_TT.TabStop = False
        ' 
        ' age_BB
        ' 
        age_BB.BackColor = Color.FromArgb(CByte(148), CByte(148), CByte(148))
        age_BB.BackgroundImageLayout = ImageLayout.Stretch
        age_BB.Cursor = Cursors.Default
        age_BB.Location = New Point(172, 19)
        age_BB.Name = "age_BB"
        age_BB.Size = New Size(68, 10)
        age_BB.TabIndex = 783
        age_BB.TabStop = False
        ' 
        ' age_RR
        ' 
        age_RR.BackColor = Color.FromArgb(CByte(148), CByte(148), CByte(148))
        age_RR.BackgroundImageLayout = ImageLayout.Stretch
        age_RR.Cursor = Cursors.Default
        age_RR.Location = New Point(239, 1)
        age_RR.Name = "age_RR"
        age_RR.Size = New Size(10, 28)
        age_RR.TabIndex = 782
        age_RR.TabStop = False
        ' 
        ' age_LL
        ' 
        age_LL.BackColor = Color.FromArgb(CByte(148), CByte(148), CByte(148))
        age_LL.BackgroundImageLayout = ImageLayout.Stretch
        age_LL.Cursor = Cursors.Default
        age_LL.Location = New Point(163, 1)
        age_LL.Name = "age_LL"
        age_LL.Size = New Size(10, 28)
        age_LL.TabIndex = 781
        age_LL.TabStop = False
        ' 
        ' ПРИМЕНИТЬ_и_закрыть_кн
        ' 
        ПРИМЕНИТЬ_и_закрыть_кн.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        ПРИМЕНИТЬ_и_закрыть_кн.BackgroundImage = CType(resources.GetObject("ПРИМЕНИТЬ_и_закрыть_кн.BackgroundImage"), Image)
        ПРИМЕНИТЬ_и_закрыть_кн.BackgroundImageLayout = ImageLayout.Stretch
        ПРИМЕНИТЬ_и_закрыть_кн.Cursor = Cursors.Hand
        ПРИМЕНИТЬ_и_закрыть_кн.Enabled = False
        ПРИМЕНИТЬ_и_закрыть_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        ПРИМЕНИТЬ_и_закрыть_кн.FlatStyle = FlatStyle.Flat
        ПРИМЕНИТЬ_и_закрыть_кн.Font = New Font("Microsoft Sans Serif", 8.25F)
        ПРИМЕНИТЬ_и_закрыть_кн.ForeColor = Color.Gainsboro
        ПРИМЕНИТЬ_и_закрыть_кн.Image = CType(resources.GetObject("ПРИМЕНИТЬ_и_закрыть_кн.Image"), Image)
        ПРИМЕНИТЬ_и_закрыть_кн.ImageAlign = ContentAlignment.MiddleRight
        ПРИМЕНИТЬ_и_закрыть_кн.Location = New Point(281, 723)
        ПРИМЕНИТЬ_и_закрыть_кн.Name = "ПРИМЕНИТЬ_и_закрыть_кн"
        ПРИМЕНИТЬ_и_закрыть_кн.Size = New Size(118, 40)
        ПРИМЕНИТЬ_и_закрыть_кн.TabIndex = 811
        ПРИМЕНИТЬ_и_закрыть_кн.Text = "ПРИМЕНИТЬ" & vbCrLf & "и закрыть"
        ПРИМЕНИТЬ_и_закрыть_кн.TextAlign = ContentAlignment.MiddleLeft
        ПРИМЕНИТЬ_и_закрыть_кн.UseVisualStyleBackColor = True
        ' 
        ' Закрыть_кн
        ' 
        Закрыть_кн.Anchor = AnchorStyles.Top Or AnchorStyles.Right
        Закрыть_кн.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Закрыть_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Закрыть_кн.BackgroundImageLayout = ImageLayout.Stretch
        Закрыть_кн.Cursor = Cursors.Hand
        Закрыть_кн.FlatAppearance.BorderColor = Color.FromArgb(CByte(32), CByte(32), CByte(32))
        Закрыть_кн.FlatStyle = FlatStyle.Flat
        Закрыть_кн.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(204))
        Закрыть_кн.ForeColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        Закрыть_кн.Image = CType(resources.GetObject("Закрыть_кн.Image"), Image)
        Закрыть_кн.Location = New Point(422, 3)
        Закрыть_кн.Name = "Закрыть_кн"
        Закрыть_кн.Size = New Size(24, 24)
        Закрыть_кн.TabIndex = 493
        Закрыть_кн.TabStop = False
        Закрыть_кн.UseVisualStyleBackColor = False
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
        TOP_icon.TabIndex = 809
        TOP_icon.TabStop = False
        ' 
        ' PB
        ' 
        PB.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        PB.BackgroundImageLayout = ImageLayout.Zoom
        PB.BorderStyle = BorderStyle.FixedSingle
        PB.Location = New Point(255, 32)
        PB.Name = "PB"
        PB.Size = New Size(144, 144)
        PB.TabIndex = 796
        PB.TabStop = False
        ' 
        ' Поясн_к_PB_предв_просм_lbl
        ' 
        Поясн_к_PB_предв_просм_lbl.BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Поясн_к_PB_предв_просм_lbl.Font = New Font("Bahnschrift Light SemiCondensed", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(204))
        Поясн_к_PB_предв_просм_lbl.ForeColor = Color.Gainsboro
        Поясн_к_PB_предв_просм_lbl.Image = CType(resources.GetObject("Поясн_к_PB_предв_просм_lbl.Image"), Image)
        Поясн_к_PB_предв_просм_lbl.ImageAlign = ContentAlignment.BottomRight
        Поясн_к_PB_предв_просм_lbl.Location = New Point(7, 35)
        Поясн_к_PB_предв_просм_lbl.Name = "Поясн_к_PB_предв_просм_lbl"
        Поясн_к_PB_предв_просм_lbl.Size = New Size(100, 90)
        Поясн_к_PB_предв_просм_lbl.TabIndex = 920
        Поясн_к_PB_предв_просм_lbl.Text = "Предв. просмотр" & vbCrLf & "картинок" & vbCrLf & "рамки захвата  и" & vbCrLf & "буфера обмена"
        ' 
        ' Свва_юнита
        ' 
        AllowDrop = True
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ClientSize = New Size(450, 772)
        Controls.Add(Поясн_к_PB_предв_просм_lbl)
        Controls.Add(Flip_БО_по_горизонт_кн)
        Controls.Add(Flip_РЗ_по_горизонт_кн)
        Controls.Add(Очередь_lbl)
        Controls.Add(Прослушка_кн)
        Controls.Add(PB_48)
        Controls.Add(Захватить_кн)
        Controls.Add(Захват_картинок_кн)
        Controls.Add(Размер_карт_БО_lbl)
        Controls.Add(Громк_00)
        Controls.Add(Открыть_мал_картинку_в_Paintе_кн)
        Controls.Add(PB_предв_просм)
        Controls.Add(Открыть_исх_картинку_из_БО_в_Paintе_кн)
        Controls.Add(Картинку_из_БО_кн)
        Controls.Add(Размр_карт_lbl)
        Controls.Add(Назвв_карт_lbl)
        Controls.Add(Расш_карт_lbl)
        Controls.Add(Вернуть_надпись_кн)
        Controls.Add(Из_назв_карт_в_надпись_КН_кн)
        Controls.Add(Из_назв_звук_в_надпись_КН_кн)
        Controls.Add(Карт_панели_отлепить_кн)
        Controls.Add(Карт_панели_RR_кн)
        Controls.Add(Карт_панели_LL_кн)
        Controls.Add(idid_ЗВ_устрва_lbl)
        Controls.Add(Обновить_список_ЗВ_устрв_кн)
        Controls.Add(ЗВ_устрва_табл)
        Controls.Add(nnnn_ЗВ_устрва_lbl)
        Controls.Add(ID_ЗВ_устрва_lbl)
        Controls.Add(назв_ЗВ_устрва_lbl)
        Controls.Add(Надпись_НЕвидим_часть_lbl)
        Controls.Add(Отвязать_кн)
        Controls.Add(ТХТ_поле_прив_lbl)
        Controls.Add(RTB_привязки_тб)
        Controls.Add(Focuss)
        Controls.Add(age_TT)
        Controls.Add(age_BB)
        Controls.Add(age_RR)
        Controls.Add(age_LL)
        Controls.Add(В_сАмом_углу_кн)
        Controls.Add(НЕ_в_сАмом_углу_кн)
        Controls.Add(ПРИМЕНИТЬ_и_закрыть_кн)
        Controls.Add(Закрыть_кн)
        Controls.Add(TOP_icon)
        Controls.Add(Top_lbl)
        Controls.Add(out_нисп)
        Controls.Add(out_lbl)
        Controls.Add(inn_нисп)
        Controls.Add(inn_lbl)
        Controls.Add(PB)
        Controls.Add(Label10)
        Controls.Add(Label9)
        Controls.Add(Label8)
        Controls.Add(Балнс_00)
        Controls.Add(Дв_балнс)
        Controls.Add(Дв_громк)
        Controls.Add(КЛЮЧ_слово_тб)
        Controls.Add(Label6)
        Controls.Add(ПП_карт_тб)
        Controls.Add(Label5)
        Controls.Add(Label3)
        Controls.Add(ПРИМЕНИТЬ_кн)
        Controls.Add(Надпись_видим_часть_lbl)
        Controls.Add(ПП_звук_тб)
        Controls.Add(Надпись_тб)
        Controls.Add(Дублир_текста_кн_тб)
        Controls.Add(Объём_карт_lbl)
        ForeColor = Color.Gainsboro
        FormBorderStyle = FormBorderStyle.None
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        MaximizeBox = False
        MinimizeBox = False
        Name = "Свва_юнита"
        Text = "Карточка ЗВ панели"
        TopMost = True
        CType(Дв_громк, ComponentModel.ISupportInitialize).EndInit()
        CType(Дв_балнс, ComponentModel.ISupportInitialize).EndInit()
        CType(PB_48, ComponentModel.ISupportInitialize).EndInit()
        CType(PB_предв_просм, ComponentModel.ISupportInitialize).EndInit()
        CType(ЗВ_устрва_табл, ComponentModel.ISupportInitialize).EndInit()
        CType(age_TT, ComponentModel.ISupportInitialize).EndInit()
        CType(age_BB, ComponentModel.ISupportInitialize).EndInit()
        CType(age_RR, ComponentModel.ISupportInitialize).EndInit()
        CType(age_LL, ComponentModel.ISupportInitialize).EndInit()
        CType(TOP_icon, ComponentModel.ISupportInitialize).EndInit()
        CType(PB, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
