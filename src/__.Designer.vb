Partial Class ЗВ_form
    Inherits System.Windows.Forms.Form

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее с помощью редактора исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ЗВ_form))
        Me.Норма_громк_lbl = New System.Windows.Forms.Label()
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.Наушники_BIG_PB = New System.Windows.Forms.PictureBox()
        Me.Прослушка_кн = New System.Windows.Forms.Button()
        Me.Длитть_lbl = New System.Windows.Forms.Label()
        Me.Позиция_lbl = New System.Windows.Forms.Label()
        Me.Осталось_lbl = New System.Windows.Forms.Label()
        Me.inn_тмр = New System.Windows.Forms.Timer(Me.components)
        Me.out_тмр = New System.Windows.Forms.Timer(Me.components)
        Me.Сост_плеера_тмр = New System.Windows.Forms.Timer(Me.components)
        Me.ЗВ_pnl = New System.Windows.Forms.Panel()
        Me.out_кн = New System.Windows.Forms.Button()
        Me.Очередь_lbl = New System.Windows.Forms.Label()
        Me.Ind_RR = New System.Windows.Forms.PictureBox()
        Me.Ind_LL = New System.Windows.Forms.PictureBox()
        Me.Begunok_Img = New System.Windows.Forms.PictureBox()
        Me.ЗВ_устр_lbl = New System.Windows.Forms.Label()
        Me.Метка_ЦЕНТР_PB = New System.Windows.Forms.PictureBox()
        Me.КН = New System.Windows.Forms.Button()
        Me.pauza_кн = New System.Windows.Forms.Button()
        Me.inn_кн = New System.Windows.Forms.Button()
        Me.Бегунок_LR = New System.Windows.Forms.PictureBox()
        Me.PAD_Begunok = New System.Windows.Forms.PictureBox()
        Me.Begunok = New System.Windows.Forms.PictureBox()
        Me.Норма_баланс_lbl = New System.Windows.Forms.Label()
        Me.PAD_LL_RR = New System.Windows.Forms.PictureBox()
        Me.PB = New System.Windows.Forms.PictureBox()
        Me.Ист_разм_pnl = New System.Windows.Forms.Panel()
        Me.Focuss = New System.Windows.Forms.Label()
        Me.Zakr_RR = New System.Windows.Forms.PictureBox()
        Me.Zakr_LL = New System.Windows.Forms.PictureBox()
        Me.age_TT = New System.Windows.Forms.PictureBox()
        Me.age_BB = New System.Windows.Forms.PictureBox()
        Me.age_RR = New System.Windows.Forms.PictureBox()
        Me.age_LL = New System.Windows.Forms.PictureBox()
        CType(Me.Наушники_BIG_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ЗВ_pnl.SuspendLayout()
        CType(Me.Ind_RR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Ind_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Begunok_Img, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Метка_ЦЕНТР_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Бегунок_LR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PAD_Begunok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Begunok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PAD_LL_RR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zakr_RR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Zakr_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Норма_громк_lbl
        '
        Me.Норма_громк_lbl.BackColor = System.Drawing.Color.Transparent
        Me.Норма_громк_lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Норма_громк_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Норма_громк_lbl.ForeColor = System.Drawing.Color.Gainsboro
        Me.Норма_громк_lbl.Location = New System.Drawing.Point(59, 2)
        Me.Норма_громк_lbl.Name = "Норма_громк_lbl"
        Me.Норма_громк_lbl.Size = New System.Drawing.Size(28, 16)
        Me.Норма_громк_lbl.TabIndex = 792
        Me.Норма_громк_lbl.Text = "000"
        Me.Норма_громк_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TT
        '
        Me.TT.BackColor = System.Drawing.Color.LemonChiffon
        Me.TT.IsBalloon = True
        '
        'Наушники_BIG_PB
        '
        Me.Наушники_BIG_PB.BackColor = System.Drawing.Color.Transparent
        Me.Наушники_BIG_PB.BackgroundImage = CType(resources.GetObject("Наушники_BIG_PB.BackgroundImage"), System.Drawing.Image)
        Me.Наушники_BIG_PB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Наушники_BIG_PB.Location = New System.Drawing.Point(131, 2)
        Me.Наушники_BIG_PB.Name = "Наушники_BIG_PB"
        Me.Наушники_BIG_PB.Size = New System.Drawing.Size(23, 10)
        Me.Наушники_BIG_PB.TabIndex = 813
        Me.Наушники_BIG_PB.TabStop = False
        Me.TT.SetToolTip(Me.Наушники_BIG_PB, "Наличие этого значка говорит о том," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "что данный ролик запущен " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в дежу" &
        "рном режиме - для прослушивания на наушники" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(не через колонки)" &
        ".")
        Me.Наушники_BIG_PB.Visible = False
        '
        'Прослушка_кн
        '
        Me.Прослушка_кн.BackgroundImage = My.Resources.Resources.Наушники_off
        Me.Прослушка_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Прослушка_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Прослушка_кн.FlatAppearance.BorderSize = 0
        Me.Прослушка_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Прослушка_кн.Location = New System.Drawing.Point(11, 2)
        Me.Прослушка_кн.Name = "Прослушка_кн"
        Me.Прослушка_кн.Size = New System.Drawing.Size(11, 11)
        Me.Прослушка_кн.TabIndex = 813
        Me.TT.SetToolTip(Me.Прослушка_кн, resources.GetString("Прослушка_кн.ToolTip"))
        Me.Прослушка_кн.UseVisualStyleBackColor = True
        '
        'Длитть_lbl
        '
        Me.Длитть_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Длитть_lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Длитть_lbl.ForeColor = System.Drawing.Color.Gainsboro
        Me.Длитть_lbl.Location = New System.Drawing.Point(259, 4)
        Me.Длитть_lbl.Name = "Длитть_lbl"
        Me.Длитть_lbl.Size = New System.Drawing.Size(34, 13)
        Me.Длитть_lbl.TabIndex = 804
        Me.Длитть_lbl.Text = "00:00"
        Me.Длитть_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Длитть_lbl.Visible = False
        '
        'Позиция_lbl
        '
        Me.Позиция_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Позиция_lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Позиция_lbl.ForeColor = System.Drawing.Color.Gainsboro
        Me.Позиция_lbl.Location = New System.Drawing.Point(259, 18)
        Me.Позиция_lbl.Name = "Позиция_lbl"
        Me.Позиция_lbl.Size = New System.Drawing.Size(34, 13)
        Me.Позиция_lbl.TabIndex = 805
        Me.Позиция_lbl.Text = "00:00"
        Me.Позиция_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Позиция_lbl.Visible = False
        '
        'Осталось_lbl
        '
        Me.Осталось_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Осталось_lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Осталось_lbl.ForeColor = System.Drawing.Color.Gainsboro
        Me.Осталось_lbl.Location = New System.Drawing.Point(259, 2)
        Me.Осталось_lbl.Name = "Осталось_lbl"
        Me.Осталось_lbl.Size = New System.Drawing.Size(34, 47)
        Me.Осталось_lbl.TabIndex = 806
        Me.Осталось_lbl.Text = "00:00"
        Me.Осталось_lbl.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'inn_тмр
        '
        Me.inn_тмр.Interval = 200
        '
        'out_тмр
        '
        Me.out_тмр.Interval = 200
        '
        'ЗВ_pnl
        '
        Me.ЗВ_pnl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ЗВ_pnl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ЗВ_pnl.Controls.Add(Me.out_кн)
        Me.ЗВ_pnl.Controls.Add(Me.Наушники_BIG_PB)
        Me.ЗВ_pnl.Controls.Add(Me.Очередь_lbl)
        Me.ЗВ_pnl.Controls.Add(Me.Прослушка_кн)
        Me.ЗВ_pnl.Controls.Add(Me.Ind_RR)
        Me.ЗВ_pnl.Controls.Add(Me.Ind_LL)
        Me.ЗВ_pnl.Controls.Add(Me.Begunok_Img)
        Me.ЗВ_pnl.Controls.Add(Me.ЗВ_устр_lbl)
        Me.ЗВ_pnl.Controls.Add(Me.Метка_ЦЕНТР_PB)
        Me.ЗВ_pnl.Controls.Add(Me.КН)
        Me.ЗВ_pnl.Controls.Add(Me.pauza_кн)
        Me.ЗВ_pnl.Controls.Add(Me.inn_кн)
        Me.ЗВ_pnl.Controls.Add(Me.Бегунок_LR)
        Me.ЗВ_pnl.Controls.Add(Me.PAD_Begunok)
        Me.ЗВ_pnl.Controls.Add(Me.Begunok)
        Me.ЗВ_pnl.Controls.Add(Me.Норма_баланс_lbl)
        Me.ЗВ_pnl.Controls.Add(Me.Норма_громк_lbl)
        Me.ЗВ_pnl.Controls.Add(Me.PAD_LL_RR)
        Me.ЗВ_pnl.Controls.Add(Me.PB)
        Me.ЗВ_pnl.Controls.Add(Me.Позиция_lbl)
        Me.ЗВ_pnl.Controls.Add(Me.Длитть_lbl)
        Me.ЗВ_pnl.Controls.Add(Me.Осталось_lbl)
        Me.ЗВ_pnl.Location = New System.Drawing.Point(0, 0)
        Me.ЗВ_pnl.Name = "ЗВ_pnl"
        Me.ЗВ_pnl.Size = New System.Drawing.Size(292, 100)
        Me.ЗВ_pnl.TabIndex = 800
        '
        'out_кн
        '
        Me.out_кн.AccessibleDescription = ""
        Me.out_кн.BackgroundImage = CType(resources.GetObject("out_кн.BackgroundImage"), System.Drawing.Image)
        Me.out_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.out_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.out_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.out_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.out_кн.Font = New System.Drawing.Font("Bahnschrift SemiLight SemiConde", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.out_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.out_кн.Image = My.Resources.Resources.out_ПУСТ
        Me.out_кн.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.out_кн.Location = New System.Drawing.Point(231, 18)
        Me.out_кн.Margin = New System.Windows.Forms.Padding(0)
        Me.out_кн.Name = "out_кн"
        Me.out_кн.Size = New System.Drawing.Size(28, 32)
        Me.out_кн.TabIndex = 787
        Me.out_кн.Text = "100"
        Me.out_кн.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.out_кн.UseVisualStyleBackColor = True
        '
        'Очередь_lbl
        '
        Me.Очередь_lbl.AutoSize = True
        Me.Очередь_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Очередь_lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Очередь_lbl.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Очередь_lbl.Location = New System.Drawing.Point(11, 37)
        Me.Очередь_lbl.MaximumSize = New System.Drawing.Size(44, 13)
        Me.Очередь_lbl.MinimumSize = New System.Drawing.Size(13, 13)
        Me.Очередь_lbl.Name = "Очередь_lbl"
        Me.Очередь_lbl.Size = New System.Drawing.Size(13, 13)
        Me.Очередь_lbl.TabIndex = 813
        Me.Очередь_lbl.Text = "0"
        Me.Очередь_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ind_RR
        '
        Me.Ind_RR.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Ind_RR.BackgroundImage = CType(resources.GetObject("Ind_RR.BackgroundImage"), System.Drawing.Image)
        Me.Ind_RR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ind_RR.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ind_RR.Location = New System.Drawing.Point(8, 2)
        Me.Ind_RR.MaximumSize = New System.Drawing.Size(2, 48)
        Me.Ind_RR.MinimumSize = New System.Drawing.Size(2, 0)
        Me.Ind_RR.Name = "Ind_RR"
        Me.Ind_RR.Size = New System.Drawing.Size(2, 48)
        Me.Ind_RR.TabIndex = 810
        Me.Ind_RR.TabStop = False
        '
        'Ind_LL
        '
        Me.Ind_LL.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Ind_LL.BackgroundImage = CType(resources.GetObject("Ind_LL.BackgroundImage"), System.Drawing.Image)
        Me.Ind_LL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Ind_LL.Cursor = System.Windows.Forms.Cursors.Default
        Me.Ind_LL.Location = New System.Drawing.Point(6, 2)
        Me.Ind_LL.MaximumSize = New System.Drawing.Size(2, 48)
        Me.Ind_LL.MinimumSize = New System.Drawing.Size(2, 0)
        Me.Ind_LL.Name = "Ind_LL"
        Me.Ind_LL.Size = New System.Drawing.Size(2, 48)
        Me.Ind_LL.TabIndex = 809
        Me.Ind_LL.TabStop = False
        '
        'Begunok_Img
        '
        Me.Begunok_Img.BackColor = System.Drawing.Color.LimeGreen
        Me.Begunok_Img.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Begunok_Img.Location = New System.Drawing.Point(87, 45)
        Me.Begunok_Img.MaximumSize = New System.Drawing.Size(117, 4)
        Me.Begunok_Img.MinimumSize = New System.Drawing.Size(0, 2)
        Me.Begunok_Img.Name = "Begunok_Img"
        Me.Begunok_Img.Size = New System.Drawing.Size(80, 2)
        Me.Begunok_Img.TabIndex = 808
        Me.Begunok_Img.TabStop = False
        '
        'ЗВ_устр_lbl
        '
        Me.ЗВ_устр_lbl.BackColor = System.Drawing.Color.Transparent
        Me.ЗВ_устр_lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ЗВ_устр_lbl.Font = New System.Drawing.Font("Bahnschrift SemiLight SemiConde", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ЗВ_устр_lbl.ForeColor = System.Drawing.Color.PaleGoldenrod
        Me.ЗВ_устр_lbl.Location = New System.Drawing.Point(228, 2)
        Me.ЗВ_устр_lbl.Name = "ЗВ_устр_lbl"
        Me.ЗВ_устр_lbl.Size = New System.Drawing.Size(33, 16)
        Me.ЗВ_устр_lbl.TabIndex = 806
        Me.ЗВ_устр_lbl.Tag = "31; 16"
        Me.ЗВ_устр_lbl.Text = "0000"
        Me.ЗВ_устр_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Метка_ЦЕНТР_PB
        '
        Me.Метка_ЦЕНТР_PB.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Метка_ЦЕНТР_PB.Location = New System.Drawing.Point(146, 51)
        Me.Метка_ЦЕНТР_PB.Name = "Метка_ЦЕНТР_PB"
        Me.Метка_ЦЕНТР_PB.Size = New System.Drawing.Size(16, 20)
        Me.Метка_ЦЕНТР_PB.TabIndex = 804
        Me.Метка_ЦЕНТР_PB.TabStop = False
        '
        'КН
        '
        Me.КН.BackColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(108, Byte), Integer), CType(CType(108, Byte), Integer))
        Me.КН.BackgroundImage = My.Resources.Resources.Кн_чёрн_пл
        Me.КН.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.КН.Cursor = System.Windows.Forms.Cursors.Hand
        Me.КН.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.КН.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.КН.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.КН.ForeColor = System.Drawing.Color.Gainsboro
        Me.КН.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.КН.Location = New System.Drawing.Point(86, 1)
        Me.КН.Name = "КН"
        Me.КН.Size = New System.Drawing.Size(119, 49)
        Me.КН.TabIndex = 787
        Me.КН.Text = "0268" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sample sample"
        Me.КН.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.КН.UseVisualStyleBackColor = False
        '
        'pauza_кн
        '
        Me.pauza_кн.BackgroundImage = CType(resources.GetObject("pauza_кн.BackgroundImage"), System.Drawing.Image)
        Me.pauza_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pauza_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pauza_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.pauza_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.pauza_кн.Font = New System.Drawing.Font("Bahnschrift SemiLight Condensed", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.pauza_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.pauza_кн.Image = CType(resources.GetObject("pauza_кн.Image"), System.Drawing.Image)
        Me.pauza_кн.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.pauza_кн.Location = New System.Drawing.Point(204, 18)
        Me.pauza_кн.Name = "pauza_кн"
        Me.pauza_кн.Size = New System.Drawing.Size(28, 32)
        Me.pauza_кн.TabIndex = 787
        Me.pauza_кн.Text = "-90"
        Me.pauza_кн.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.pauza_кн.UseVisualStyleBackColor = True
        '
        'inn_кн
        '
        Me.inn_кн.BackgroundImage = CType(resources.GetObject("inn_кн.BackgroundImage"), System.Drawing.Image)
        Me.inn_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.inn_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.inn_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.inn_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.inn_кн.Font = New System.Drawing.Font("Bahnschrift SemiLight SemiConde", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.inn_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.inn_кн.Image = My.Resources.Resources.inn_ПУСТ
        Me.inn_кн.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.inn_кн.Location = New System.Drawing.Point(59, 18)
        Me.inn_кн.Margin = New System.Windows.Forms.Padding(0)
        Me.inn_кн.Name = "inn_кн"
        Me.inn_кн.Size = New System.Drawing.Size(28, 32)
        Me.inn_кн.TabIndex = 787
        Me.inn_кн.Text = "100"
        Me.inn_кн.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.inn_кн.UseVisualStyleBackColor = True
        '
        'Бегунок_LR
        '
        Me.Бегунок_LR.BackColor = System.Drawing.Color.LightGray
        Me.Бегунок_LR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Бегунок_LR.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.Бегунок_LR.Location = New System.Drawing.Point(112, 51)
        Me.Бегунок_LR.Name = "Бегунок_LR"
        Me.Бегунок_LR.Size = New System.Drawing.Size(16, 20)
        Me.Бегунок_LR.TabIndex = 798
        Me.Бегунок_LR.TabStop = False
        '
        'PAD_Begunok
        '
        Me.PAD_Begunok.BackColor = System.Drawing.Color.DimGray
        Me.PAD_Begunok.Cursor = System.Windows.Forms.Cursors.Default
        Me.PAD_Begunok.Location = New System.Drawing.Point(2, 2)
        Me.PAD_Begunok.MaximumSize = New System.Drawing.Size(3, 48)
        Me.PAD_Begunok.MinimumSize = New System.Drawing.Size(3, 0)
        Me.PAD_Begunok.Name = "PAD_Begunok"
        Me.PAD_Begunok.Size = New System.Drawing.Size(3, 12)
        Me.PAD_Begunok.TabIndex = 788
        Me.PAD_Begunok.TabStop = False
        '
        'Begunok
        '
        Me.Begunok.BackColor = System.Drawing.Color.LightGray
        Me.Begunok.Cursor = System.Windows.Forms.Cursors.Default
        Me.Begunok.Location = New System.Drawing.Point(2, 2)
        Me.Begunok.MaximumSize = New System.Drawing.Size(3, 48)
        Me.Begunok.MinimumSize = New System.Drawing.Size(3, 48)
        Me.Begunok.Name = "Begunok"
        Me.Begunok.Size = New System.Drawing.Size(3, 48)
        Me.Begunok.TabIndex = 787
        Me.Begunok.TabStop = False
        '
        'Норма_баланс_lbl
        '
        Me.Норма_баланс_lbl.BackColor = System.Drawing.Color.Transparent
        Me.Норма_баланс_lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Норма_баланс_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Норма_баланс_lbl.ForeColor = System.Drawing.Color.Gainsboro
        Me.Норма_баланс_lbl.Location = New System.Drawing.Point(203, 2)
        Me.Норма_баланс_lbl.Name = "Норма_баланс_lbl"
        Me.Норма_баланс_lbl.Size = New System.Drawing.Size(31, 16)
        Me.Норма_баланс_lbl.TabIndex = 799
        Me.Норма_баланс_lbl.Text = "000"
        Me.Норма_баланс_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PAD_LL_RR
        '
        Me.PAD_LL_RR.BackColor = System.Drawing.Color.Transparent
        Me.PAD_LL_RR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PAD_LL_RR.Cursor = System.Windows.Forms.Cursors.Default
        Me.PAD_LL_RR.Location = New System.Drawing.Point(2, 51)
        Me.PAD_LL_RR.Name = "PAD_LL_RR"
        Me.PAD_LL_RR.Size = New System.Drawing.Size(290, 5)
        Me.PAD_LL_RR.TabIndex = 798
        Me.PAD_LL_RR.TabStop = False
        '
        'PB
        '
        Me.PB.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PB.Location = New System.Drawing.Point(11, 2)
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(48, 48)
        Me.PB.TabIndex = 695
        Me.PB.TabStop = False
        '
        'Ист_разм_pnl
        '
        Me.Ист_разм_pnl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Ист_разм_pnl.Location = New System.Drawing.Point(0, 112)
        Me.Ист_разм_pnl.Name = "Ист_разм_pnl"
        Me.Ист_разм_pnl.Size = New System.Drawing.Size(294, 56)
        Me.Ист_разм_pnl.TabIndex = 801
        Me.Ист_разм_pnl.Visible = False
        '
        'Focuss
        '
        Me.Focuss.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Focuss.AutoSize = True
        Me.Focuss.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Focuss.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Focuss.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Focuss.ForeColor = System.Drawing.Color.LimeGreen
        Me.Focuss.Location = New System.Drawing.Point(346, 15)
        Me.Focuss.Name = "Focuss"
        Me.Focuss.Size = New System.Drawing.Size(43, 16)
        Me.Focuss.TabIndex = 803
        Me.Focuss.Text = "Focuss"
        Me.Focuss.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Zakr_RR
        '
        Me.Zakr_RR.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Zakr_RR.BackgroundImage = CType(resources.GetObject("Zakr_RR.BackgroundImage"), System.Drawing.Image)
        Me.Zakr_RR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Zakr_RR.Cursor = System.Windows.Forms.Cursors.Default
        Me.Zakr_RR.Location = New System.Drawing.Point(8, 2)
        Me.Zakr_RR.MaximumSize = New System.Drawing.Size(2, 48)
        Me.Zakr_RR.MinimumSize = New System.Drawing.Size(2, 0)
        Me.Zakr_RR.Name = "Zakr_RR"
        Me.Zakr_RR.Size = New System.Drawing.Size(2, 12)
        Me.Zakr_RR.TabIndex = 812
        Me.Zakr_RR.TabStop = False
        '
        'Zakr_LL
        '
        Me.Zakr_LL.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Zakr_LL.BackgroundImage = CType(resources.GetObject("Zakr_LL.BackgroundImage"), System.Drawing.Image)
        Me.Zakr_LL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Zakr_LL.Cursor = System.Windows.Forms.Cursors.Default
        Me.Zakr_LL.Location = New System.Drawing.Point(6, 2)
        Me.Zakr_LL.MaximumSize = New System.Drawing.Size(2, 48)
        Me.Zakr_LL.MinimumSize = New System.Drawing.Size(2, 0)
        Me.Zakr_LL.Name = "Zakr_LL"
        Me.Zakr_LL.Size = New System.Drawing.Size(2, 12)
        Me.Zakr_LL.TabIndex = 811
        Me.Zakr_LL.TabStop = False
        '
        'age_TT
        '
        Me.age_TT.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_TT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_TT.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_TT.Location = New System.Drawing.Point(318, 4)
        Me.age_TT.Name = "age_TT"
        Me.age_TT.Size = New System.Drawing.Size(100, 10)
        Me.age_TT.TabIndex = 799
        Me.age_TT.TabStop = False
        '
        'age_BB
        '
        Me.age_BB.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_BB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_BB.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_BB.Location = New System.Drawing.Point(318, 34)
        Me.age_BB.Name = "age_BB"
        Me.age_BB.Size = New System.Drawing.Size(100, 10)
        Me.age_BB.TabIndex = 798
        Me.age_BB.TabStop = False
        '
        'age_RR
        '
        Me.age_RR.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_RR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_RR.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_RR.Location = New System.Drawing.Point(408, 4)
        Me.age_RR.Name = "age_RR"
        Me.age_RR.Size = New System.Drawing.Size(10, 30)
        Me.age_RR.TabIndex = 797
        Me.age_RR.TabStop = False
        '
        'age_LL
        '
        Me.age_LL.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_LL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_LL.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_LL.Location = New System.Drawing.Point(318, 4)
        Me.age_LL.Name = "age_LL"
        Me.age_LL.Size = New System.Drawing.Size(10, 30)
        Me.age_LL.TabIndex = 796
        Me.age_LL.TabStop = False
        '
        'ЗВ_form
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(436, 180)
        Me.ControlBox = False
        Me.Controls.Add(Me.Zakr_RR)
        Me.Controls.Add(Me.Zakr_LL)
        Me.Controls.Add(Me.Focuss)
        Me.Controls.Add(Me.ЗВ_pnl)
        Me.Controls.Add(Me.age_TT)
        Me.Controls.Add(Me.age_BB)
        Me.Controls.Add(Me.age_RR)
        Me.Controls.Add(Me.age_LL)
        Me.Controls.Add(Me.Ист_разм_pnl)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ForeColor = System.Drawing.Color.Gainsboro
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "ЗВ_form"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        CType(Me.Наушники_BIG_PB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ЗВ_pnl.ResumeLayout(False)
        Me.ЗВ_pnl.PerformLayout()
        CType(Me.Ind_RR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Ind_LL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Begunok_Img, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Метка_ЦЕНТР_PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Бегунок_LR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PAD_Begunok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Begunok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PAD_LL_RR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zakr_RR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Zakr_LL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
