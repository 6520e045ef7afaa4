Partial Class Настр
    Inherits System.Windows.Forms.Form

    'ПРИМЕЧАНИЕ: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Настр))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Focuss = New System.Windows.Forms.Label()
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.НЕпривязана_к_осн_окну_тчк = New System.Windows.Forms.RadioButton()
        Me.Справа_от_осн_окна_тчк = New System.Windows.Forms.RadioButton()
        Me.Слева_от_осн_окна_тчк = New System.Windows.Forms.RadioButton()
        Me.В_сАмом_углу_тчк = New System.Windows.Forms.RadioButton()
        Me.НЕ_в_сАмом_углу_тчк = New System.Windows.Forms.RadioButton()
        Me.Цв_метки_звука_кн = New System.Windows.Forms.Button()
        Me.Цв_44_кн = New System.Windows.Forms.Button()
        Me.Цв_33_кн = New System.Windows.Forms.Button()
        Me.Осн_цвет_кн = New System.Windows.Forms.Button()
        Me.Цв_22_кн = New System.Windows.Forms.Button()
        Me.Сохранять_в_рез_папку_тчк = New System.Windows.Forms.RadioButton()
        Me.Удалять_безвозвратно_тчк = New System.Windows.Forms.RadioButton()
        Me.TXT_поля_по_размеру_окна_V = New System.Windows.Forms.CheckBox()
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн = New System.Windows.Forms.Button()
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн = New System.Windows.Forms.Button()
        Me.Выбрать_папку_хранения_спектаклей_кн = New System.Windows.Forms.Button()
        Me.Опрогр_кн = New System.Windows.Forms.Button()
        Me.Закрыть_кн = New System.Windows.Forms.Button()
        Me.Свернуть_кн = New System.Windows.Forms.Button()
        Me.Обнов_настр_кн = New System.Windows.Forms.Button()
        Me.Сохр_настр_кн = New System.Windows.Forms.Button()
        Me.Автонадпись_на_КН_V = New System.Windows.Forms.CheckBox()
        Me.Пров_наличие_нов_верс_кн = New System.Windows.Forms.Button()
        Me.Активировать_след_ЗВ_V = New System.Windows.Forms.CheckBox()
        Me.Предупрежд_о_низк_уровне_шт_громк_V = New System.Windows.Forms.CheckBox()
        Me.Оставлять_зел_заливку_при_ост_ролика_V = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Надпись_RR_тчк = New System.Windows.Forms.RadioButton()
        Me.Надпись_LL_тчк = New System.Windows.Forms.RadioButton()
        Me.ЗВ_устрва_табл = New System.Windows.Forms.DataGridView()
        Me.nn_II = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID_II = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Полн_назв_II = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Кртк_назв_II = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Наушники_II = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Top_lbl = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Папка_хранения_спектаклей_тб = New System.Windows.Forms.TextBox()
        Me.Цвет_фона_текстовых_полей_кн = New System.Windows.Forms.Button()
        Me.СT_н_т = New System.Windows.Forms.Timer(Me.components)
        Me.ТCТ_ic_сс = New System.Windows.Forms.Timer(Me.components)
        Me.SD = New System.Windows.Forms.Timer(Me.components)
        Me.Горяч_клавиши_GrBox = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Старт_I_V = New System.Windows.Forms.CheckBox()
        Me.Пауза_V = New System.Windows.Forms.CheckBox()
        Me.Постеп_уменьш_гр_V = New System.Windows.Forms.CheckBox()
        Me.Постеп_увелич_гр_V = New System.Windows.Forms.CheckBox()
        Me.Старт_старт_V = New System.Windows.Forms.CheckBox()
        Me.Старт_стоп_V = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Осн_окну_за_пределы_экрана_V = New System.Windows.Forms.CheckBox()
        Me.Карт_панели_за_пределы_экрана_V = New System.Windows.Forms.CheckBox()
        Me.Красным_помечать_тчк = New System.Windows.Forms.RadioButton()
        Me.Красным_НЕ_помечать_тчк = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Поле_карт_красным_помечать_PB = New System.Windows.Forms.PictureBox()
        Me.Поле_карт_красным_НЕ_помечать_PB = New System.Windows.Forms.PictureBox()
        Me.ПП_ехе_аудио_ред_2_тб = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ПП_ехе_аудио_ред_1_тб = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Надпись_CC_тчк = New System.Windows.Forms.RadioButton()
        Me.Шаблоны_на_весь_экран_V = New System.Windows.Forms.CheckBox()
        Me.Прокручивать_ЗВ_панели_V = New System.Windows.Forms.CheckBox()
        Me.Пост_ЗВ_устрво_GrBox = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Всегда_использовать_это_ЗВ_устрво_V = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Положение_ЗВ_панелей_grbox = New System.Windows.Forms.GroupBox()
        Me.Ниже_фразы_привязки_тчк = New System.Windows.Forms.RadioButton()
        Me.На_уровне_фразы_привязки_тчк = New System.Windows.Forms.RadioButton()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ЗВ_волна_на_ЗВ_панелях_V = New System.Windows.Forms.CheckBox()
        Me.age_TT = New System.Windows.Forms.PictureBox()
        Me.age_BB = New System.Windows.Forms.PictureBox()
        Me.age_RR = New System.Windows.Forms.PictureBox()
        Me.age_LL = New System.Windows.Forms.PictureBox()
        Me.TOP_icon = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Проверять_только_вручную_тчк = New System.Windows.Forms.RadioButton()
        Me.При_запуске_прогр_тчк = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.ЗВ_устрва_табл, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Горяч_клавиши_GrBox.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.Поле_карт_красным_помечать_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Поле_карт_красным_НЕ_помечать_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.Пост_ЗВ_устрво_GrBox.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Положение_ЗВ_панелей_grbox.SuspendLayout()
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TOP_icon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Focuss
        '
        Me.Focuss.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Focuss.AutoSize = True
        Me.Focuss.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Focuss.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Focuss.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Focuss.ForeColor = System.Drawing.Color.LimeGreen
        Me.Focuss.Location = New System.Drawing.Point(925, 6)
        Me.Focuss.Name = "Focuss"
        Me.Focuss.Size = New System.Drawing.Size(43, 16)
        Me.Focuss.TabIndex = 626
        Me.Focuss.Text = "Focuss"
        Me.Focuss.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TT
        '
        Me.TT.IsBalloon = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.НЕпривязана_к_осн_окну_тчк)
        Me.GroupBox1.Controls.Add(Me.Справа_от_осн_окна_тчк)
        Me.GroupBox1.Controls.Add(Me.Слева_от_осн_окна_тчк)
        Me.GroupBox1.Controls.Add(Me.В_сАмом_углу_тчк)
        Me.GroupBox1.Controls.Add(Me.НЕ_в_сАмом_углу_тчк)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(986, 406)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 151)
        Me.GroupBox1.TabIndex = 716
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Нач положение карточки панели"
        Me.TT.SetToolTip(Me.GroupBox1, "Положение карточки панели по умолчанию." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Пр" &
        "и открытой карточке панели" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "её положение можно изменить" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "фиксированно подобными кнопками" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "и" &
        "ли просто перетащить мышкой в удобное место.")
        '
        'НЕпривязана_к_осн_окну_тчк
        '
        Me.НЕпривязана_к_осн_окну_тчк.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.НЕпривязана_к_осн_окну_тчк.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.НЕпривязана_к_осн_окну_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.НЕпривязана_к_осн_окну_тчк.ForeColor = System.Drawing.Color.Gainsboro
        Me.НЕпривязана_к_осн_окну_тчк.Image = CType(resources.GetObject("НЕпривязана_к_осн_окну_тчк.Image"), System.Drawing.Image)
        Me.НЕпривязана_к_осн_окну_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.НЕпривязана_к_осн_окну_тчк.Location = New System.Drawing.Point(9, 20)
        Me.НЕпривязана_к_осн_окну_тчк.Name = "НЕпривязана_к_осн_окну_тчк"
        Me.НЕпривязана_к_осн_окну_тчк.Size = New System.Drawing.Size(188, 24)
        Me.НЕпривязана_к_осн_окну_тчк.TabIndex = 919
        Me.НЕпривязана_к_осн_окну_тчк.Text = "НЕ привязана к осн окну"
        Me.НЕпривязана_к_осн_окну_тчк.UseVisualStyleBackColor = False
        '
        'Справа_от_осн_окна_тчк
        '
        Me.Справа_от_осн_окна_тчк.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Справа_от_осн_окна_тчк.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Справа_от_осн_окна_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Справа_от_осн_окна_тчк.Checked = True
        Me.Справа_от_осн_окна_тчк.ForeColor = System.Drawing.Color.Gainsboro
        Me.Справа_от_осн_окна_тчк.Image = CType(resources.GetObject("Справа_от_осн_окна_тчк.Image"), System.Drawing.Image)
        Me.Справа_от_осн_окна_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Справа_от_осн_окна_тчк.Location = New System.Drawing.Point(9, 70)
        Me.Справа_от_осн_окна_тчк.Name = "Справа_от_осн_окна_тчк"
        Me.Справа_от_осн_окна_тчк.Size = New System.Drawing.Size(188, 24)
        Me.Справа_от_осн_окна_тчк.TabIndex = 919
        Me.Справа_от_осн_окна_тчк.TabStop = True
        Me.Справа_от_осн_окна_тчк.Text = "СПРАВА от осн окна"
        Me.Справа_от_осн_окна_тчк.UseVisualStyleBackColor = False
        '
        'Слева_от_осн_окна_тчк
        '
        Me.Слева_от_осн_окна_тчк.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Слева_от_осн_окна_тчк.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Слева_от_осн_окна_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Слева_от_осн_окна_тчк.ForeColor = System.Drawing.Color.Gainsboro
        Me.Слева_от_осн_окна_тчк.Image = CType(resources.GetObject("Слева_от_осн_окна_тчк.Image"), System.Drawing.Image)
        Me.Слева_от_осн_окна_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Слева_от_осн_окна_тчк.Location = New System.Drawing.Point(9, 45)
        Me.Слева_от_осн_окна_тчк.Name = "Слева_от_осн_окна_тчк"
        Me.Слева_от_осн_окна_тчк.Size = New System.Drawing.Size(188, 24)
        Me.Слева_от_осн_окна_тчк.TabIndex = 919
        Me.Слева_от_осн_окна_тчк.Text = "СЛЕВА   от осн окна"
        Me.Слева_от_осн_окна_тчк.UseVisualStyleBackColor = False
        '
        'В_сАмом_углу_тчк
        '
        Me.В_сАмом_углу_тчк.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.В_сАмом_углу_тчк.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.В_сАмом_углу_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.В_сАмом_углу_тчк.ForeColor = System.Drawing.Color.Gainsboro
        Me.В_сАмом_углу_тчк.Image = CType(resources.GetObject("В_сАмом_углу_тчк.Image"), System.Drawing.Image)
        Me.В_сАмом_углу_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.В_сАмом_углу_тчк.Location = New System.Drawing.Point(9, 125)
        Me.В_сАмом_углу_тчк.Name = "В_сАмом_углу_тчк"
        Me.В_сАмом_углу_тчк.Size = New System.Drawing.Size(188, 24)
        Me.В_сАмом_углу_тчк.TabIndex = 1
        Me.В_сАмом_углу_тчк.Text = "В сАмом углу"
        Me.В_сАмом_углу_тчк.UseVisualStyleBackColor = False
        '
        'НЕ_в_сАмом_углу_тчк
        '
        Me.НЕ_в_сАмом_углу_тчк.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.НЕ_в_сАмом_углу_тчк.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.НЕ_в_сАмом_углу_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.НЕ_в_сАмом_углу_тчк.ForeColor = System.Drawing.Color.Gainsboro
        Me.НЕ_в_сАмом_углу_тчк.Image = CType(resources.GetObject("НЕ_в_сАмом_углу_тчк.Image"), System.Drawing.Image)
        Me.НЕ_в_сАмом_углу_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.НЕ_в_сАмом_углу_тчк.Location = New System.Drawing.Point(9, 100)
        Me.НЕ_в_сАмом_углу_тчк.Name = "НЕ_в_сАмом_углу_тчк"
        Me.НЕ_в_сАмом_углу_тчк.Size = New System.Drawing.Size(188, 24)
        Me.НЕ_в_сАмом_углу_тчк.TabIndex = 0
        Me.НЕ_в_сАмом_углу_тчк.Text = "НЕ в сАмом углу"
        Me.НЕ_в_сАмом_углу_тчк.UseVisualStyleBackColor = False
        '
        'Цв_метки_звука_кн
        '
        Me.Цв_метки_звука_кн.BackColor = System.Drawing.Color.LightGray
        Me.Цв_метки_звука_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Цв_метки_звука_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Цв_метки_звука_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Цв_метки_звука_кн.Font = New System.Drawing.Font("Bahnschrift SemiBold SemiConden", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Цв_метки_звука_кн.ForeColor = System.Drawing.Color.Black
        Me.Цв_метки_звука_кн.Location = New System.Drawing.Point(130, 39)
        Me.Цв_метки_звука_кн.Name = "Цв_метки_звука_кн"
        Me.Цв_метки_звука_кн.Size = New System.Drawing.Size(57, 27)
        Me.Цв_метки_звука_кн.TabIndex = 841
        Me.Цв_метки_звука_кн.Text = "М зв"
        Me.TT.SetToolTip(Me.Цв_метки_звука_кн, resources.GetString("Цв_метки_звука_кн.ToolTip"))
        Me.Цв_метки_звука_кн.UseVisualStyleBackColor = False
        '
        'Цв_44_кн
        '
        Me.Цв_44_кн.BackColor = System.Drawing.Color.LightGray
        Me.Цв_44_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Цв_44_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Цв_44_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Цв_44_кн.Font = New System.Drawing.Font("Bahnschrift SemiBold SemiConden", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Цв_44_кн.ForeColor = System.Drawing.Color.Black
        Me.Цв_44_кн.Location = New System.Drawing.Point(101, 39)
        Me.Цв_44_кн.Name = "Цв_44_кн"
        Me.Цв_44_кн.Size = New System.Drawing.Size(30, 27)
        Me.Цв_44_кн.TabIndex = 842
        Me.Цв_44_кн.Text = "3"
        Me.TT.SetToolTip(Me.Цв_44_кн, "Назначить предустановленный цвет шрифта" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "выделенного фрагмента текста")
        Me.Цв_44_кн.UseVisualStyleBackColor = False
        '
        'Цв_33_кн
        '
        Me.Цв_33_кн.BackColor = System.Drawing.Color.LightGray
        Me.Цв_33_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Цв_33_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Цв_33_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Цв_33_кн.Font = New System.Drawing.Font("Bahnschrift SemiBold SemiConden", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Цв_33_кн.ForeColor = System.Drawing.Color.Black
        Me.Цв_33_кн.Location = New System.Drawing.Point(72, 39)
        Me.Цв_33_кн.Name = "Цв_33_кн"
        Me.Цв_33_кн.Size = New System.Drawing.Size(30, 27)
        Me.Цв_33_кн.TabIndex = 843
        Me.Цв_33_кн.Text = "2"
        Me.TT.SetToolTip(Me.Цв_33_кн, "Назначить предустановленный цвет шрифта" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "выделенного фрагмента текста")
        Me.Цв_33_кн.UseVisualStyleBackColor = False
        '
        'Осн_цвет_кн
        '
        Me.Осн_цвет_кн.BackColor = System.Drawing.Color.LightGray
        Me.Осн_цвет_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Осн_цвет_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Осн_цвет_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Осн_цвет_кн.Font = New System.Drawing.Font("Bahnschrift SemiBold SemiConden", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Осн_цвет_кн.ForeColor = System.Drawing.Color.Black
        Me.Осн_цвет_кн.Location = New System.Drawing.Point(14, 39)
        Me.Осн_цвет_кн.Name = "Осн_цвет_кн"
        Me.Осн_цвет_кн.Size = New System.Drawing.Size(30, 27)
        Me.Осн_цвет_кн.TabIndex = 839
        Me.Осн_цвет_кн.Text = "O"
        Me.TT.SetToolTip(Me.Осн_цвет_кн, "Назначить предустановленный цвет шрифта" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "выделенного фрагмента текста." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Цв" &
        "ет шрифта этой кнопки -" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "это Основной цвет шрифта текстового поля." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & """О"" означает ""Основной"".")
        Me.Осн_цвет_кн.UseVisualStyleBackColor = False
        '
        'Цв_22_кн
        '
        Me.Цв_22_кн.BackColor = System.Drawing.Color.LightGray
        Me.Цв_22_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Цв_22_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Цв_22_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Цв_22_кн.Font = New System.Drawing.Font("Bahnschrift SemiBold SemiConden", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Цв_22_кн.ForeColor = System.Drawing.Color.Black
        Me.Цв_22_кн.Location = New System.Drawing.Point(43, 39)
        Me.Цв_22_кн.Name = "Цв_22_кн"
        Me.Цв_22_кн.Size = New System.Drawing.Size(30, 27)
        Me.Цв_22_кн.TabIndex = 840
        Me.Цв_22_кн.Text = "1"
        Me.TT.SetToolTip(Me.Цв_22_кн, "Назначить предустановленный цвет шрифта" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "выделенного фрагмента текста")
        Me.Цв_22_кн.UseVisualStyleBackColor = False
        '
        'Сохранять_в_рез_папку_тчк
        '
        Me.Сохранять_в_рез_папку_тчк.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Сохранять_в_рез_папку_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Сохранять_в_рез_папку_тчк.Checked = True
        Me.Сохранять_в_рез_папку_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Сохранять_в_рез_папку_тчк.Location = New System.Drawing.Point(4, 40)
        Me.Сохранять_в_рез_папку_тчк.Name = "Сохранять_в_рез_папку_тчк"
        Me.Сохранять_в_рез_папку_тчк.Size = New System.Drawing.Size(276, 24)
        Me.Сохранять_в_рез_папку_тчк.TabIndex = 1
        Me.Сохранять_в_рез_папку_тчк.TabStop = True
        Me.Сохранять_в_рез_папку_тчк.Text = "Помещать в резервную папку спектакля"
        Me.TT.SetToolTip(Me.Сохранять_в_рез_папку_тчк, "Удаляемые файлы звуков и картинок спектакля" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "будут перемещены в резервную папку" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "'Удалённые файлы'.")
        Me.Сохранять_в_рез_папку_тчк.UseVisualStyleBackColor = True
        '
        'Удалять_безвозвратно_тчк
        '
        Me.Удалять_безвозвратно_тчк.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Удалять_безвозвратно_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Удалять_безвозвратно_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Удалять_безвозвратно_тчк.Location = New System.Drawing.Point(4, 18)
        Me.Удалять_безвозвратно_тчк.Name = "Удалять_безвозвратно_тчк"
        Me.Удалять_безвозвратно_тчк.Size = New System.Drawing.Size(276, 24)
        Me.Удалять_безвозвратно_тчк.TabIndex = 0
        Me.Удалять_безвозвратно_тчк.TabStop = True
        Me.Удалять_безвозвратно_тчк.Text = "Удалять их безвозвратно"
        Me.TT.SetToolTip(Me.Удалять_безвозвратно_тчк, "Удаляемые файлы звуков и картинок спектакля" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "будут удалены из папок звуков и картинок спекта" &
        "кля")
        Me.Удалять_безвозвратно_тчк.UseVisualStyleBackColor = True
        '
        'TXT_поля_по_размеру_окна_V
        '
        Me.TXT_поля_по_размеру_окна_V.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXT_поля_по_размеру_окна_V.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.TXT_поля_по_размеру_окна_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.TXT_поля_по_размеру_окна_V.Checked = True
        Me.TXT_поля_по_размеру_окна_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TXT_поля_по_размеру_окна_V.ForeColor = System.Drawing.Color.Black
        Me.TXT_поля_по_размеру_окна_V.Location = New System.Drawing.Point(11, 199)
        Me.TXT_поля_по_размеру_окна_V.Name = "TXT_поля_по_размеру_окна_V"
        Me.TXT_поля_по_размеру_окна_V.Size = New System.Drawing.Size(355, 38)
        Me.TXT_поля_по_размеру_окна_V.TabIndex = 847
        Me.TXT_поля_по_размеру_окна_V.Text = "Расширять/сужать текстовые панели" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "по высоте до размера окна при загрузке спектакля"
        Me.TT.SetToolTip(Me.TXT_поля_по_размеру_окна_V, "Действует при" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "загрузке спектакля и" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "изм" &
        "енении размеров окна спектакля.")
        Me.TXT_поля_по_размеру_окна_V.UseVisualStyleBackColor = False
        '
        'Выбор_файла_ехе_ПП_аудио_ред_1_кн
        '
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.BackgroundImage = CType(resources.GetObject("Выбор_файла_ехе_ПП_аудио_ред_1_кн.BackgroundImage"), System.Drawing.Image)
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.Image = CType(resources.GetObject("Выбор_файла_ехе_ПП_аудио_ред_1_кн.Image"), System.Drawing.Image)
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.Location = New System.Drawing.Point(500, 638)
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.Margin = New System.Windows.Forms.Padding(1)
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.Name = "Выбор_файла_ехе_ПП_аудио_ред_1_кн"
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.Size = New System.Drawing.Size(27, 27)
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.TabIndex = 903
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.TabStop = False
        Me.TT.SetToolTip(Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн, "Выбрать путь к файлу ехе 1-го стороннего аудио редактора")
        Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн.UseVisualStyleBackColor = False
        '
        'Выбор_файла_ехе_ПП_аудио_ред_2_кн
        '
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.BackgroundImage = CType(resources.GetObject("Выбор_файла_ехе_ПП_аудио_ред_2_кн.BackgroundImage"), System.Drawing.Image)
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.Image = CType(resources.GetObject("Выбор_файла_ехе_ПП_аудио_ред_2_кн.Image"), System.Drawing.Image)
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.Location = New System.Drawing.Point(500, 685)
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.Margin = New System.Windows.Forms.Padding(1)
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.Name = "Выбор_файла_ехе_ПП_аудио_ред_2_кн"
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.Size = New System.Drawing.Size(27, 27)
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.TabIndex = 897
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.TabStop = False
        Me.TT.SetToolTip(Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн, "Выбрать путь к файлу ехе 2-го стороннего аудио редактора")
        Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн.UseVisualStyleBackColor = False
        '
        'Выбрать_папку_хранения_спектаклей_кн
        '
        Me.Выбрать_папку_хранения_спектаклей_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Выбрать_папку_хранения_спектаклей_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Выбрать_папку_хранения_спектаклей_кн.BackgroundImage = CType(resources.GetObject("Выбрать_папку_хранения_спектаклей_кн.BackgroundImage"), System.Drawing.Image)
        Me.Выбрать_папку_хранения_спектаклей_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Выбрать_папку_хранения_спектаклей_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Выбрать_папку_хранения_спектаклей_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Выбрать_папку_хранения_спектаклей_кн.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Выбрать_папку_хранения_спектаклей_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Выбрать_папку_хранения_спектаклей_кн.Image = CType(resources.GetObject("Выбрать_папку_хранения_спектаклей_кн.Image"), System.Drawing.Image)
        Me.Выбрать_папку_хранения_спектаклей_кн.Location = New System.Drawing.Point(500, 762)
        Me.Выбрать_папку_хранения_спектаклей_кн.Margin = New System.Windows.Forms.Padding(1)
        Me.Выбрать_папку_хранения_спектаклей_кн.Name = "Выбрать_папку_хранения_спектаклей_кн"
        Me.Выбрать_папку_хранения_спектаклей_кн.Size = New System.Drawing.Size(27, 27)
        Me.Выбрать_папку_хранения_спектаклей_кн.TabIndex = 699
        Me.Выбрать_папку_хранения_спектаклей_кн.TabStop = False
        Me.TT.SetToolTip(Me.Выбрать_папку_хранения_спектаклей_кн, "Выбрать путь к папке хранения спектаклей")
        Me.Выбрать_папку_хранения_спектаклей_кн.UseVisualStyleBackColor = False
        '
        'Опрогр_кн
        '
        Me.Опрогр_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Опрогр_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Опрогр_кн.BackgroundImage = CType(resources.GetObject("Опрогр_кн.BackgroundImage"), System.Drawing.Image)
        Me.Опрогр_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Опрогр_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Опрогр_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Опрогр_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Опрогр_кн.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Опрогр_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Опрогр_кн.Image = CType(resources.GetObject("Опрогр_кн.Image"), System.Drawing.Image)
        Me.Опрогр_кн.Location = New System.Drawing.Point(1042, 3)
        Me.Опрогр_кн.Name = "Опрогр_кн"
        Me.Опрогр_кн.Size = New System.Drawing.Size(27, 23)
        Me.Опрогр_кн.TabIndex = 661
        Me.Опрогр_кн.Text = " ©"
        Me.TT.SetToolTip(Me.Опрогр_кн, "Открыть окно ""О программе""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Через него можно отправить" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "з" &
        "аявку на зарегистрированную версию.")
        Me.Опрогр_кн.UseVisualStyleBackColor = False
        '
        'Закрыть_кн
        '
        Me.Закрыть_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Закрыть_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Закрыть_кн.BackgroundImage = CType(resources.GetObject("Закрыть_кн.BackgroundImage"), System.Drawing.Image)
        Me.Закрыть_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Закрыть_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Закрыть_кн.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Закрыть_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Закрыть_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Закрыть_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Закрыть_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Закрыть_кн.Image = CType(resources.GetObject("Закрыть_кн.Image"), System.Drawing.Image)
        Me.Закрыть_кн.Location = New System.Drawing.Point(1155, 3)
        Me.Закрыть_кн.Name = "Закрыть_кн"
        Me.Закрыть_кн.Size = New System.Drawing.Size(28, 23)
        Me.Закрыть_кн.TabIndex = 641
        Me.TT.SetToolTip(Me.Закрыть_кн, "Скрыть окно настроек")
        Me.Закрыть_кн.UseVisualStyleBackColor = False
        '
        'Свернуть_кн
        '
        Me.Свернуть_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Свернуть_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Свернуть_кн.BackgroundImage = CType(resources.GetObject("Свернуть_кн.BackgroundImage"), System.Drawing.Image)
        Me.Свернуть_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Свернуть_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Свернуть_кн.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Свернуть_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Свернуть_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Свернуть_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Свернуть_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Свернуть_кн.Image = CType(resources.GetObject("Свернуть_кн.Image"), System.Drawing.Image)
        Me.Свернуть_кн.Location = New System.Drawing.Point(1128, 3)
        Me.Свернуть_кн.Name = "Свернуть_кн"
        Me.Свернуть_кн.Size = New System.Drawing.Size(28, 23)
        Me.Свернуть_кн.TabIndex = 640
        Me.TT.SetToolTip(Me.Свернуть_кн, "Свернуть окно настроек")
        Me.Свернуть_кн.UseVisualStyleBackColor = False
        '
        'Обнов_настр_кн
        '
        Me.Обнов_настр_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Обнов_настр_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Обнов_настр_кн.BackgroundImage = CType(resources.GetObject("Обнов_настр_кн.BackgroundImage"), System.Drawing.Image)
        Me.Обнов_настр_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Обнов_настр_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Обнов_настр_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Обнов_настр_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Обнов_настр_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Обнов_настр_кн.Image = CType(resources.GetObject("Обнов_настр_кн.Image"), System.Drawing.Image)
        Me.Обнов_настр_кн.Location = New System.Drawing.Point(1072, 3)
        Me.Обнов_настр_кн.Name = "Обнов_настр_кн"
        Me.Обнов_настр_кн.Size = New System.Drawing.Size(27, 23)
        Me.Обнов_настр_кн.TabIndex = 621
        Me.TT.SetToolTip(Me.Обнов_настр_кн, "Обновить настройки," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "имеющиеся в этом окне настроек.")
        Me.Обнов_настр_кн.UseVisualStyleBackColor = False
        '
        'Сохр_настр_кн
        '
        Me.Сохр_настр_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Сохр_настр_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Сохр_настр_кн.BackgroundImage = CType(resources.GetObject("Сохр_настр_кн.BackgroundImage"), System.Drawing.Image)
        Me.Сохр_настр_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Сохр_настр_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Сохр_настр_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Сохр_настр_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Сохр_настр_кн.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Сохр_настр_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Сохр_настр_кн.Image = CType(resources.GetObject("Сохр_настр_кн.Image"), System.Drawing.Image)
        Me.Сохр_настр_кн.Location = New System.Drawing.Point(1098, 3)
        Me.Сохр_настр_кн.Name = "Сохр_настр_кн"
        Me.Сохр_настр_кн.Size = New System.Drawing.Size(27, 23)
        Me.Сохр_настр_кн.TabIndex = 620
        Me.TT.SetToolTip(Me.Сохр_настр_кн, "Сохранить настройки," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "имеющиеся в этом окне настроек.")
        Me.Сохр_настр_кн.UseVisualStyleBackColor = False
        '
        'Автонадпись_на_КН_V
        '
        Me.Автонадпись_на_КН_V.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Автонадпись_на_КН_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Автонадпись_на_КН_V.Checked = True
        Me.Автонадпись_на_КН_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Автонадпись_на_КН_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.Автонадпись_на_КН_V.Location = New System.Drawing.Point(668, 252)
        Me.Автонадпись_на_КН_V.Name = "Автонадпись_на_КН_V"
        Me.Автонадпись_на_КН_V.Size = New System.Drawing.Size(245, 75)
        Me.Автонадпись_на_КН_V.TabIndex = 914
        Me.Автонадпись_на_КН_V.Text = "Автоматически назначать" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "надпись на кнопке СТАРТ-СТОП" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "по названию закинутого файла" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "при п" &
        "еретаскивании  ЗВ файлов" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "и файлов картинок на кнопку ЗВ панели"
        Me.TT.SetToolTip(Me.Автонадпись_на_КН_V, resources.GetString("Автонадпись_на_КН_V.ToolTip"))
        Me.Автонадпись_на_КН_V.UseVisualStyleBackColor = True
        '
        'Пров_наличие_нов_верс_кн
        '
        Me.Пров_наличие_нов_верс_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Пров_наличие_нов_верс_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Me.Пров_наличие_нов_верс_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Пров_наличие_нов_верс_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Пров_наличие_нов_верс_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Пров_наличие_нов_верс_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Пров_наличие_нов_верс_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Пров_наличие_нов_верс_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Пров_наличие_нов_верс_кн.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Пров_наличие_нов_верс_кн.Location = New System.Drawing.Point(186, 18)
        Me.Пров_наличие_нов_верс_кн.Name = "Пров_наличие_нов_верс_кн"
        Me.Пров_наличие_нов_верс_кн.Size = New System.Drawing.Size(163, 45)
        Me.Пров_наличие_нов_верс_кн.TabIndex = 916
        Me.Пров_наличие_нов_верс_кн.TabStop = False
        Me.Пров_наличие_нов_верс_кн.Text = "Проверить наличие" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "новой версии программы"
        Me.TT.SetToolTip(Me.Пров_наличие_нов_верс_кн, "Проверить наличие" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "новой версии программы" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "вручную")
        Me.Пров_наличие_нов_верс_кн.UseVisualStyleBackColor = False
        '
        'Активировать_след_ЗВ_V
        '
        Me.Активировать_след_ЗВ_V.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Активировать_след_ЗВ_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Активировать_след_ЗВ_V.Checked = True
        Me.Активировать_след_ЗВ_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Активировать_след_ЗВ_V.ForeColor = System.Drawing.Color.SandyBrown
        Me.Активировать_след_ЗВ_V.Location = New System.Drawing.Point(369, 378)
        Me.Активировать_след_ЗВ_V.Name = "Активировать_след_ЗВ_V"
        Me.Активировать_след_ЗВ_V.Size = New System.Drawing.Size(222, 83)
        Me.Активировать_след_ЗВ_V.TabIndex = 918
        Me.Активировать_след_ЗВ_V.Text = "После окончания звучания" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "очередного ролика в очереди" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "и авто" &
    "матич. запуске след. ролика" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "активировать следующую ЗВ панель" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "для отображения её ЗВ волны."
        Me.TT.SetToolTip(Me.Активировать_след_ЗВ_V, resources.GetString("Активировать_след_ЗВ_V.ToolTip"))
        Me.Активировать_след_ЗВ_V.UseVisualStyleBackColor = True
        '
        'Предупрежд_о_низк_уровне_шт_громк_V
        '
        Me.Предупрежд_о_низк_уровне_шт_громк_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Предупрежд_о_низк_уровне_шт_громк_V.Checked = True
        Me.Предупрежд_о_низк_уровне_шт_громк_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Предупрежд_о_низк_уровне_шт_громк_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.Предупрежд_о_низк_уровне_шт_громк_V.Image = CType(resources.GetObject("Предупрежд_о_низк_уровне_шт_громк_V.Image"), System.Drawing.Image)
        Me.Предупрежд_о_низк_уровне_шт_громк_V.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Предупрежд_о_низк_уровне_шт_громк_V.Location = New System.Drawing.Point(381, 290)
        Me.Предупрежд_о_низк_уровне_шт_громк_V.Name = "Предупрежд_о_низк_уровне_шт_громк_V"
        Me.Предупрежд_о_низк_уровне_шт_громк_V.Size = New System.Drawing.Size(178, 61)
        Me.Предупрежд_о_низк_уровне_шт_громк_V.TabIndex = 908
        Me.Предупрежд_о_низк_уровне_шт_громк_V.Text = "Предупреждать  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "о низком уровне  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "штатной громкости  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "зв" &
    "ука ЗВ панели  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    "
        Me.Предупрежд_о_низк_уровне_шт_громк_V.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.TT.SetToolTip(Me.Предупрежд_о_низк_уровне_шт_громк_V, resources.GetString("Предупрежд_о_низк_уровне_шт_громк_V.ToolTip"))
        Me.Предупрежд_о_низк_уровне_шт_громк_V.UseVisualStyleBackColor = True
        '
        'Оставлять_зел_заливку_при_ост_ролика_V
        '
        Me.Оставлять_зел_заливку_при_ост_ролика_V.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Оставлять_зел_заливку_при_ост_ролика_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Оставлять_зел_заливку_при_ост_ролика_V.Checked = True
        Me.Оставлять_зел_заливку_при_ост_ролика_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Оставлять_зел_заливку_при_ост_ролика_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.Оставлять_зел_заливку_при_ост_ролика_V.Image = CType(resources.GetObject("Оставлять_зел_заливку_при_ост_ролика_V.Image"), System.Drawing.Image)
        Me.Оставлять_зел_заливку_при_ост_ролика_V.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Оставлять_зел_заливку_при_ост_ролика_V.Location = New System.Drawing.Point(668, 329)
        Me.Оставлять_зел_заливку_при_ост_ролика_V.Name = "Оставлять_зел_заливку_при_ост_ролика_V"
        Me.Оставлять_зел_заливку_при_ост_ролика_V.Size = New System.Drawing.Size(286, 75)
        Me.Оставлять_зел_заливку_при_ост_ролика_V.TabIndex = 919
        Me.Оставлять_зел_заливку_при_ост_ролика_V.Text = "Оставлять на ЗВ волне" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "зелёную заливку" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "проигранной части" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "при остановк" &
    "е ролика"
        Me.TT.SetToolTip(Me.Оставлять_зел_заливку_при_ост_ролика_V, resources.GetString("Оставлять_зел_заливку_при_ост_ролика_V.ToolTip"))
        Me.Оставлять_зел_заливку_при_ост_ролика_V.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Сохранять_в_рез_папку_тчк)
        Me.GroupBox2.Controls.Add(Me.Удалять_безвозвратно_тчк)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Gainsboro
        Me.GroupBox2.Location = New System.Drawing.Point(668, 491)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(286, 67)
        Me.GroupBox2.TabIndex = 717
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "При удалении файлов звуков и картинок"
        '
        'Надпись_RR_тчк
        '
        Me.Надпись_RR_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Надпись_RR_тчк.Image = CType(resources.GetObject("Надпись_RR_тчк.Image"), System.Drawing.Image)
        Me.Надпись_RR_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Надпись_RR_тчк.Location = New System.Drawing.Point(4, 126)
        Me.Надпись_RR_тчк.Name = "Надпись_RR_тчк"
        Me.Надпись_RR_тчк.Size = New System.Drawing.Size(221, 61)
        Me.Надпись_RR_тчк.TabIndex = 4
        Me.Надпись_RR_тчк.Text = "Справа"
        Me.Надпись_RR_тчк.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Надпись_RR_тчк.UseVisualStyleBackColor = True
        '
        'Надпись_LL_тчк
        '
        Me.Надпись_LL_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Надпись_LL_тчк.Checked = True
        Me.Надпись_LL_тчк.Image = CType(resources.GetObject("Надпись_LL_тчк.Image"), System.Drawing.Image)
        Me.Надпись_LL_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Надпись_LL_тчк.Location = New System.Drawing.Point(4, 13)
        Me.Надпись_LL_тчк.Name = "Надпись_LL_тчк"
        Me.Надпись_LL_тчк.Size = New System.Drawing.Size(221, 61)
        Me.Надпись_LL_тчк.TabIndex = 2
        Me.Надпись_LL_тчк.TabStop = True
        Me.Надпись_LL_тчк.Text = "Слева"
        Me.Надпись_LL_тчк.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Надпись_LL_тчк.UseVisualStyleBackColor = True
        '
        'ЗВ_устрва_табл
        '
        Me.ЗВ_устрва_табл.AllowUserToAddRows = False
        Me.ЗВ_устрва_табл.AllowUserToDeleteRows = False
        Me.ЗВ_устрва_табл.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ЗВ_устрва_табл.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Gray
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Bahnschrift SemiLight SemiConde", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ЗВ_устрва_табл.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.ЗВ_устрва_табл.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ЗВ_устрва_табл.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.nn_II, Me.ID_II, Me.Полн_назв_II, Me.Кртк_назв_II, Me.Наушники_II})
        Me.ЗВ_устрва_табл.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Bahnschrift SemiLight SemiConde", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DeepSkyBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ЗВ_устрва_табл.DefaultCellStyle = DataGridViewCellStyle2
        Me.ЗВ_устрва_табл.Location = New System.Drawing.Point(6, 19)
        Me.ЗВ_устрва_табл.MultiSelect = False
        Me.ЗВ_устрва_табл.Name = "ЗВ_устрва_табл"
        Me.ЗВ_устрва_табл.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ЗВ_устрва_табл.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ЗВ_устрва_табл.RowHeadersVisible = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(162, Byte), Integer), CType(CType(220, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ЗВ_устрва_табл.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.ЗВ_устрва_табл.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ЗВ_устрва_табл.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ЗВ_устрва_табл.RowTemplate.ReadOnly = True
        Me.ЗВ_устрва_табл.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ЗВ_устрва_табл.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.ЗВ_устрва_табл.Size = New System.Drawing.Size(412, 200)
        Me.ЗВ_устрва_табл.TabIndex = 914
        '
        'nn_II
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.nn_II.DefaultCellStyle = DataGridViewCellStyle5
        Me.nn_II.HeaderText = "№"
        Me.nn_II.Name = "nn_II"
        Me.nn_II.ReadOnly = True
        Me.nn_II.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.nn_II.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.nn_II.Width = 28
        '
        'ID_II
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ID_II.DefaultCellStyle = DataGridViewCellStyle6
        Me.ID_II.HeaderText = "ID    "
        Me.ID_II.Name = "ID_II"
        Me.ID_II.ReadOnly = True
        Me.ID_II.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ID_II.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID_II.Width = 46
        '
        'Полн_назв_II
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.NullValue = Nothing
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Полн_назв_II.DefaultCellStyle = DataGridViewCellStyle7
        Me.Полн_назв_II.HeaderText = "Полное название ЗВ устройства        "
        Me.Полн_назв_II.Name = "Полн_назв_II"
        Me.Полн_назв_II.ReadOnly = True
        Me.Полн_назв_II.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Полн_назв_II.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Полн_назв_II.Width = 288
        '
        'Кртк_назв_II
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Кртк_назв_II.DefaultCellStyle = DataGridViewCellStyle8
        Me.Кртк_назв_II.HeaderText = "Короткое название ЗВ устройства        "
        Me.Кртк_назв_II.Name = "Кртк_назв_II"
        Me.Кртк_назв_II.ReadOnly = True
        Me.Кртк_назв_II.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Кртк_назв_II.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Кртк_назв_II.Visible = False
        Me.Кртк_назв_II.Width = 300
        '
        'Наушники_II
        '
        Me.Наушники_II.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Gainsboro
        Me.Наушники_II.DefaultCellStyle = DataGridViewCellStyle9
        Me.Наушники_II.HeaderText = ""
        Me.Наушники_II.Image = My.Resources.Resources.Пуст_картинка
        Me.Наушники_II.MinimumWidth = 28
        Me.Наушники_II.Name = "Наушники_II"
        Me.Наушники_II.ReadOnly = True
        Me.Наушники_II.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Наушники_II.ToolTipText = "Звуковое устройство для предварительной прослушки роликов в наушниках"
        Me.Наушники_II.Width = 28
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label4.Location = New System.Drawing.Point(12, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(175, 117)
        Me.Label4.TabIndex = 844
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label5.Location = New System.Drawing.Point(194, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 13)
        Me.Label5.TabIndex = 846
        Me.Label5.Text = "Цвет фона текстовых полей" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Top_lbl
        '
        Me.Top_lbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Top_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Top_lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Top_lbl.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Top_lbl.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Top_lbl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Top_lbl.Location = New System.Drawing.Point(1, 1)
        Me.Top_lbl.Name = "Top_lbl"
        Me.Top_lbl.Size = New System.Drawing.Size(1198, 27)
        Me.Top_lbl.TabIndex = 676
        Me.Top_lbl.Text = "        Настройки"
        Me.Top_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label3.Location = New System.Drawing.Point(10, 722)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(472, 39)
        Me.Label3.TabIndex = 700
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Папка_хранения_спектаклей_тб
        '
        Me.Папка_хранения_спектаклей_тб.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Папка_хранения_спектаклей_тб.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Папка_хранения_спектаклей_тб.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Папка_хранения_спектаклей_тб.ForeColor = System.Drawing.Color.Gainsboro
        Me.Папка_хранения_спектаклей_тб.Location = New System.Drawing.Point(11, 763)
        Me.Папка_хранения_спектаклей_тб.Margin = New System.Windows.Forms.Padding(1)
        Me.Папка_хранения_спектаклей_тб.Name = "Папка_хранения_спектаклей_тб"
        Me.Папка_хранения_спектаклей_тб.Size = New System.Drawing.Size(487, 26)
        Me.Папка_хранения_спектаклей_тб.TabIndex = 698
        Me.Папка_хранения_спектаклей_тб.Text = "D:\Спектакли\"
        '
        'Цвет_фона_текстовых_полей_кн
        '
        Me.Цвет_фона_текстовых_полей_кн.BackColor = System.Drawing.Color.Silver
        Me.Цвет_фона_текстовых_полей_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Цвет_фона_текстовых_полей_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Цвет_фона_текстовых_полей_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Цвет_фона_текстовых_полей_кн.Font = New System.Drawing.Font("Bahnschrift SemiBold SemiConden", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Цвет_фона_текстовых_полей_кн.ForeColor = System.Drawing.Color.Black
        Me.Цвет_фона_текстовых_полей_кн.Location = New System.Drawing.Point(197, 39)
        Me.Цвет_фона_текстовых_полей_кн.Name = "Цвет_фона_текстовых_полей_кн"
        Me.Цвет_фона_текстовых_полей_кн.Size = New System.Drawing.Size(150, 50)
        Me.Цвет_фона_текстовых_полей_кн.TabIndex = 845
        Me.Цвет_фона_текстовых_полей_кн.Text = "Цвет фона" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "текстовых полей"
        Me.Цвет_фона_текстовых_полей_кн.UseVisualStyleBackColor = False
        '
        'СT_н_т
        '
        Me.СT_н_т.Enabled = True
        Me.СT_н_т.Interval = 360000
        Me.СT_н_т.Tag = "360000"
        '
        'ТCТ_ic_сс
        '
        Me.ТCТ_ic_сс.Enabled = True
        Me.ТCТ_ic_сс.Interval = 360000
        Me.ТCТ_ic_сс.Tag = "360000"
        '
        'SD
        '
        Me.SD.Enabled = True
        Me.SD.Interval = 360000
        Me.SD.Tag = "360000"
        '
        'Горяч_клавиши_GrBox
        '
        Me.Горяч_клавиши_GrBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Горяч_клавиши_GrBox.Controls.Add(Me.Label2)
        Me.Горяч_клавиши_GrBox.Controls.Add(Me.CheckBox1)
        Me.Горяч_клавиши_GrBox.Controls.Add(Me.Старт_I_V)
        Me.Горяч_клавиши_GrBox.Controls.Add(Me.Пауза_V)
        Me.Горяч_клавиши_GrBox.Controls.Add(Me.Постеп_уменьш_гр_V)
        Me.Горяч_клавиши_GrBox.Controls.Add(Me.Постеп_увелич_гр_V)
        Me.Горяч_клавиши_GrBox.Controls.Add(Me.Старт_старт_V)
        Me.Горяч_клавиши_GrBox.Controls.Add(Me.Старт_стоп_V)
        Me.Горяч_клавиши_GrBox.ForeColor = System.Drawing.Color.Gainsboro
        Me.Горяч_клавиши_GrBox.Location = New System.Drawing.Point(11, 357)
        Me.Горяч_клавиши_GrBox.Name = "Горяч_клавиши_GrBox"
        Me.Горяч_клавиши_GrBox.Size = New System.Drawing.Size(355, 256)
        Me.Горяч_клавиши_GrBox.TabIndex = 854
        Me.Горяч_клавиши_GrBox.TabStop = False
        Me.Горяч_клавиши_GrBox.Text = "Использовать горячие клавиши"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label2.Location = New System.Drawing.Point(6, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(314, 13)
        Me.Label2.TabIndex = 920
        Me.Label2.Text = "Переключение между ЗВ панелями - клавиши со стрелками" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox1
        '
        Me.CheckBox1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.ForeColor = System.Drawing.Color.Gainsboro
        Me.CheckBox1.Image = CType(resources.GetObject("CheckBox1.Image"), System.Drawing.Image)
        Me.CheckBox1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CheckBox1.Location = New System.Drawing.Point(6, 110)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(336, 34)
        Me.CheckBox1.TabIndex = 861
        Me.CheckBox1.Text = "          запуск ролика с позиции БЕЛ маркера - 2 на NumPad" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                      или  2 на осн клав" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Старт_I_V
        '
        Me.Старт_I_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Старт_I_V.Checked = True
        Me.Старт_I_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Старт_I_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.Старт_I_V.Image = CType(resources.GetObject("Старт_I_V.Image"), System.Drawing.Image)
        Me.Старт_I_V.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Старт_I_V.Location = New System.Drawing.Point(6, 75)
        Me.Старт_I_V.Name = "Старт_I_V"
        Me.Старт_I_V.Size = New System.Drawing.Size(336, 34)
        Me.Старт_I_V.TabIndex = 860
        Me.Старт_I_V.Text = "          запуск ролика с позиции ЗЕЛ маркера - 1 на NumPad" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                              и  1 или ""-"" на осн клав" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Старт_I_V.UseVisualStyleBackColor = True
        '
        'Пауза_V
        '
        Me.Пауза_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Пауза_V.Checked = True
        Me.Пауза_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Пауза_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.Пауза_V.Image = CType(resources.GetObject("Пауза_V.Image"), System.Drawing.Image)
        Me.Пауза_V.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Пауза_V.Location = New System.Drawing.Point(6, 48)
        Me.Пауза_V.Name = "Пауза_V"
        Me.Пауза_V.Size = New System.Drawing.Size(336, 26)
        Me.Пауза_V.TabIndex = 859
        Me.Пауза_V.Text = "          поставить на паузу / снять с паузы -  F11"
        Me.Пауза_V.UseVisualStyleBackColor = True
        '
        'Постеп_уменьш_гр_V
        '
        Me.Постеп_уменьш_гр_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Постеп_уменьш_гр_V.Checked = True
        Me.Постеп_уменьш_гр_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Постеп_уменьш_гр_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.Постеп_уменьш_гр_V.Image = CType(resources.GetObject("Постеп_уменьш_гр_V.Image"), System.Drawing.Image)
        Me.Постеп_уменьш_гр_V.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Постеп_уменьш_гр_V.Location = New System.Drawing.Point(6, 203)
        Me.Постеп_уменьш_гр_V.Name = "Постеп_уменьш_гр_V"
        Me.Постеп_уменьш_гр_V.Size = New System.Drawing.Size(336, 26)
        Me.Постеп_уменьш_гр_V.TabIndex = 858
        Me.Постеп_уменьш_гр_V.Text = "          постепенное уменьшение громкости звука -  Alt"
        Me.Постеп_уменьш_гр_V.UseVisualStyleBackColor = True
        '
        'Постеп_увелич_гр_V
        '
        Me.Постеп_увелич_гр_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Постеп_увелич_гр_V.Checked = True
        Me.Постеп_увелич_гр_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Постеп_увелич_гр_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.Постеп_увелич_гр_V.Image = CType(resources.GetObject("Постеп_увелич_гр_V.Image"), System.Drawing.Image)
        Me.Постеп_увелич_гр_V.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Постеп_увелич_гр_V.Location = New System.Drawing.Point(6, 179)
        Me.Постеп_увелич_гр_V.Name = "Постеп_увелич_гр_V"
        Me.Постеп_увелич_гр_V.Size = New System.Drawing.Size(336, 26)
        Me.Постеп_увелич_гр_V.TabIndex = 857
        Me.Постеп_увелич_гр_V.Text = "          постепенное увеличение   громкости звука - Ctrl"
        Me.Постеп_увелич_гр_V.UseVisualStyleBackColor = True
        '
        'Старт_старт_V
        '
        Me.Старт_старт_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Старт_старт_V.Checked = True
        Me.Старт_старт_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Старт_старт_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.Старт_старт_V.Image = CType(resources.GetObject("Старт_старт_V.Image"), System.Drawing.Image)
        Me.Старт_старт_V.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Старт_старт_V.Location = New System.Drawing.Point(6, 146)
        Me.Старт_старт_V.Name = "Старт_старт_V"
        Me.Старт_старт_V.Size = New System.Drawing.Size(336, 35)
        Me.Старт_старт_V.TabIndex = 856
        Me.Старт_старт_V.Text = "          многократный запуск ролика с начала - 0 на NumPad" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                           и 0 на осн клав"
        Me.Старт_старт_V.UseVisualStyleBackColor = True
        '
        'Старт_стоп_V
        '
        Me.Старт_стоп_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Старт_стоп_V.Checked = True
        Me.Старт_стоп_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Старт_стоп_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.Старт_стоп_V.Image = CType(resources.GetObject("Старт_стоп_V.Image"), System.Drawing.Image)
        Me.Старт_стоп_V.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Старт_стоп_V.Location = New System.Drawing.Point(6, 23)
        Me.Старт_стоп_V.Name = "Старт_стоп_V"
        Me.Старт_стоп_V.Size = New System.Drawing.Size(336, 26)
        Me.Старт_стоп_V.TabIndex = 855
        Me.Старт_стоп_V.Text = "          старт/стоп плеера - ПРОБЕЛ"
        Me.Старт_стоп_V.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(216, Byte), Integer))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label8.Location = New System.Drawing.Point(369, 496)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(175, 116)
        Me.Label8.TabIndex = 855
        Me.Label8.Text = "В режиме редактирования" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "TXT панелей" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "горячие клавиши" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "управления плеера" & "ми" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "не действуют." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Иначе при редактировании" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "текста сцены могут возникать" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "м" &
    "алоприятные неприятности."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Осн_окну_за_пределы_экрана_V
        '
        Me.Осн_окну_за_пределы_экрана_V.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Осн_окну_за_пределы_экрана_V.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Осн_окну_за_пределы_экрана_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Осн_окну_за_пределы_экрана_V.Checked = True
        Me.Осн_окну_за_пределы_экрана_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Осн_окну_за_пределы_экрана_V.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Осн_окну_за_пределы_экрана_V.Location = New System.Drawing.Point(986, 46)
        Me.Осн_окну_за_пределы_экрана_V.Name = "Осн_окну_за_пределы_экрана_V"
        Me.Осн_окну_за_пределы_экрана_V.Size = New System.Drawing.Size(200, 43)
        Me.Осн_окну_за_пределы_экрана_V.TabIndex = 856
        Me.Осн_окну_за_пределы_экрана_V.Text = "Не позволять" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ОСНОВНОМУ окну программы" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "выходить за пре" &
    "делы экрана"
        Me.Осн_окну_за_пределы_экрана_V.UseVisualStyleBackColor = False
        '
        'Карт_панели_за_пределы_экрана_V
        '
        Me.Карт_панели_за_пределы_экрана_V.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Карт_панели_за_пределы_экрана_V.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(194, Byte), Integer), CType(CType(176, Byte), Integer))
        Me.Карт_панели_за_пределы_экрана_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Карт_панели_за_пределы_экрана_V.Checked = True
        Me.Карт_панели_за_пределы_экрана_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Карт_панели_за_пределы_экрана_V.ForeColor = System.Drawing.Color.Black
        Me.Карт_панели_за_пределы_экрана_V.Location = New System.Drawing.Point(986, 354)
        Me.Карт_панели_за_пределы_экрана_V.Name = "Карт_панели_за_пределы_экрана_V"
        Me.Карт_панели_за_пределы_экрана_V.Size = New System.Drawing.Size(200, 46)
        Me.Карт_панели_за_пределы_экрана_V.TabIndex = 858
        Me.Карт_панели_за_пределы_экрана_V.Text = "Не позволять" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "КАРТОЧКЕ звуковой панели" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "выходить за пределы эк" &
    "рана"
        Me.Карт_панели_за_пределы_экрана_V.UseVisualStyleBackColor = False
        '
        'Красным_помечать_тчк
        '
        Me.Красным_помечать_тчк.AutoSize = True
        Me.Красным_помечать_тчк.ForeColor = System.Drawing.Color.Gainsboro
        Me.Красным_помечать_тчк.Location = New System.Drawing.Point(99, 38)
        Me.Красным_помечать_тчк.Name = "Красным_помечать_тчк"
        Me.Красным_помечать_тчк.Size = New System.Drawing.Size(73, 17)
        Me.Красным_помечать_тчк.TabIndex = 863
        Me.Красным_помечать_тчк.Text = "помечать"
        Me.Красным_помечать_тчк.UseVisualStyleBackColor = True
        '
        'Красным_НЕ_помечать_тчк
        '
        Me.Красным_НЕ_помечать_тчк.AutoSize = True
        Me.Красным_НЕ_помечать_тчк.Checked = True
        Me.Красным_НЕ_помечать_тчк.ForeColor = System.Drawing.Color.Gainsboro
        Me.Красным_НЕ_помечать_тчк.Location = New System.Drawing.Point(99, 92)
        Me.Красным_НЕ_помечать_тчк.Name = "Красным_НЕ_помечать_тчк"
        Me.Красным_НЕ_помечать_тчк.Size = New System.Drawing.Size(73, 30)
        Me.Красным_НЕ_помечать_тчк.TabIndex = 864
        Me.Красным_НЕ_помечать_тчк.TabStop = True
        Me.Красным_НЕ_помечать_тчк.Text = "НЕ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "помечать"
        Me.Красным_НЕ_помечать_тчк.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Поле_карт_красным_помечать_PB)
        Me.GroupBox4.Controls.Add(Me.Красным_НЕ_помечать_тчк)
        Me.GroupBox4.Controls.Add(Me.Поле_карт_красным_НЕ_помечать_PB)
        Me.GroupBox4.Controls.Add(Me.Красным_помечать_тчк)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Gainsboro
        Me.GroupBox4.Location = New System.Drawing.Point(379, 127)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(180, 147)
        Me.GroupBox4.TabIndex = 866
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Отсутствие картинки красным"
        '
        'Поле_карт_красным_помечать_PB
        '
        Me.Поле_карт_красным_помечать_PB.Image = CType(resources.GetObject("Поле_карт_красным_помечать_PB.Image"), System.Drawing.Image)
        Me.Поле_карт_красным_помечать_PB.Location = New System.Drawing.Point(7, 19)
        Me.Поле_карт_красным_помечать_PB.Name = "Поле_карт_красным_помечать_PB"
        Me.Поле_карт_красным_помечать_PB.Size = New System.Drawing.Size(83, 56)
        Me.Поле_карт_красным_помечать_PB.TabIndex = 861
        Me.Поле_карт_красным_помечать_PB.TabStop = False
        '
        'Поле_карт_красным_НЕ_помечать_PB
        '
        Me.Поле_карт_красным_НЕ_помечать_PB.Image = CType(resources.GetObject("Поле_карт_красным_НЕ_помечать_PB.Image"), System.Drawing.Image)
        Me.Поле_карт_красным_НЕ_помечать_PB.Location = New System.Drawing.Point(7, 80)
        Me.Поле_карт_красным_НЕ_помечать_PB.Name = "Поле_карт_красным_НЕ_помечать_PB"
        Me.Поле_карт_красным_НЕ_помечать_PB.Size = New System.Drawing.Size(83, 56)
        Me.Поле_карт_красным_НЕ_помечать_PB.TabIndex = 860
        Me.Поле_карт_красным_НЕ_помечать_PB.TabStop = False
        '
        'ПП_ехе_аудио_ред_2_тб
        '
        Me.ПП_ехе_аудио_ред_2_тб.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ПП_ехе_аудио_ред_2_тб.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ПП_ехе_аудио_ред_2_тб.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ПП_ехе_аудио_ред_2_тб.ForeColor = System.Drawing.Color.Gainsboro
        Me.ПП_ехе_аудио_ред_2_тб.Location = New System.Drawing.Point(11, 686)
        Me.ПП_ехе_аудио_ред_2_тб.Margin = New System.Windows.Forms.Padding(1)
        Me.ПП_ехе_аудио_ред_2_тб.Name = "ПП_ехе_аудио_ред_2_тб"
        Me.ПП_ехе_аудио_ред_2_тб.Size = New System.Drawing.Size(487, 26)
        Me.ПП_ехе_аудио_ред_2_тб.TabIndex = 896
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label10.Location = New System.Drawing.Point(10, 671)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(307, 13)
        Me.Label10.TabIndex = 898
        Me.Label10.Text = "Полный путь к файлу ехе 2-го стороннего аудио редактора"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ПП_ехе_аудио_ред_1_тб
        '
        Me.ПП_ехе_аудио_ред_1_тб.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ПП_ехе_аудио_ред_1_тб.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.ПП_ехе_аудио_ред_1_тб.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ПП_ехе_аудио_ред_1_тб.ForeColor = System.Drawing.Color.Gainsboro
        Me.ПП_ехе_аудио_ред_1_тб.Location = New System.Drawing.Point(11, 639)
        Me.ПП_ехе_аудио_ред_1_тб.Margin = New System.Windows.Forms.Padding(1)
        Me.ПП_ехе_аудио_ред_1_тб.Name = "ПП_ехе_аудио_ред_1_тб"
        Me.ПП_ехе_аудио_ред_1_тб.Size = New System.Drawing.Size(487, 26)
        Me.ПП_ехе_аудио_ред_1_тб.TabIndex = 902
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label11.Location = New System.Drawing.Point(10, 624)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(307, 13)
        Me.Label11.TabIndex = 904
        Me.Label11.Text = "Полный путь к файлу ехе 1-го стороннего аудио редактора"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(376, 93)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(266, 31)
        Me.Label1.TabIndex = 907
        Me.Label1.Text = "Требует чуть больше времени" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "для полной загрузки спектакля"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Надпись_RR_тчк)
        Me.GroupBox5.Controls.Add(Me.Надпись_CC_тчк)
        Me.GroupBox5.Controls.Add(Me.Надпись_LL_тчк)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Gainsboro
        Me.GroupBox5.Location = New System.Drawing.Point(668, 39)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(245, 190)
        Me.GroupBox5.TabIndex = 909
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Положение надписи на кнопках"
        '
        'Надпись_CC_тчк
        '
        Me.Надпись_CC_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Надпись_CC_тчк.Image = CType(resources.GetObject("Надпись_CC_тчк.Image"), System.Drawing.Image)
        Me.Надпись_CC_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Надпись_CC_тчк.Location = New System.Drawing.Point(4, 69)
        Me.Надпись_CC_тчк.Name = "Надпись_CC_тчк"
        Me.Надпись_CC_тчк.Size = New System.Drawing.Size(221, 61)
        Me.Надпись_CC_тчк.TabIndex = 3
        Me.Надпись_CC_тчк.Text = "Посередине"
        Me.Надпись_CC_тчк.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Надпись_CC_тчк.UseVisualStyleBackColor = True
        '
        'Шаблоны_на_весь_экран_V
        '
        Me.Шаблоны_на_весь_экран_V.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Шаблоны_на_весь_экран_V.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Шаблоны_на_весь_экран_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Шаблоны_на_весь_экран_V.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Шаблоны_на_весь_экран_V.Location = New System.Drawing.Point(986, 115)
        Me.Шаблоны_на_весь_экран_V.Name = "Шаблоны_на_весь_экран_V"
        Me.Шаблоны_на_весь_экран_V.Size = New System.Drawing.Size(200, 65)
        Me.Шаблоны_на_весь_экран_V.TabIndex = 910
        Me.Шаблоны_на_весь_экран_V.Text = "Открывать шаблоны спектаклей" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "сразу на весь экран." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Пол" &
    "езно для пользователей ноутбуков."
        Me.Шаблоны_на_весь_экран_V.UseVisualStyleBackColor = False
        '
        'Прокручивать_ЗВ_панели_V
        '
        Me.Прокручивать_ЗВ_панели_V.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Прокручивать_ЗВ_панели_V.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Прокручивать_ЗВ_панели_V.Checked = True
        Me.Прокручивать_ЗВ_панели_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Прокручивать_ЗВ_панели_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.Прокручивать_ЗВ_панели_V.Location = New System.Drawing.Point(985, 188)
        Me.Прокручивать_ЗВ_панели_V.Name = "Прокручивать_ЗВ_панели_V"
        Me.Прокручивать_ЗВ_панели_V.Size = New System.Drawing.Size(200, 43)
        Me.Прокручивать_ЗВ_панели_V.TabIndex = 911
        Me.Прокручивать_ЗВ_панели_V.Text = "Прокручивать колонки" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "непривязанных ЗВ панелей" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ввер" &
    "х-вниз колёсиком мышки"
        Me.Прокручивать_ЗВ_панели_V.UseVisualStyleBackColor = True
        '
        'Пост_ЗВ_устрво_GrBox
        '
        Me.Пост_ЗВ_устрво_GrBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Пост_ЗВ_устрво_GrBox.Controls.Add(Me.PictureBox1)
        Me.Пост_ЗВ_устрво_GrBox.Controls.Add(Me.Всегда_использовать_это_ЗВ_устрво_V)
        Me.Пост_ЗВ_устрво_GrBox.Controls.Add(Me.ЗВ_устрва_табл)
        Me.Пост_ЗВ_устрво_GrBox.Controls.Add(Me.Label6)
        Me.Пост_ЗВ_устрво_GrBox.Controls.Add(Me.Label12)
        Me.Пост_ЗВ_устрво_GrBox.ForeColor = System.Drawing.Color.Gainsboro
        Me.Пост_ЗВ_устрво_GrBox.Location = New System.Drawing.Point(556, 565)
        Me.Пост_ЗВ_устрво_GrBox.Name = "Пост_ЗВ_устрво_GrBox"
        Me.Пост_ЗВ_устрво_GrBox.Size = New System.Drawing.Size(631, 225)
        Me.Пост_ЗВ_устрво_GrBox.TabIndex = 912
        Me.Пост_ЗВ_устрво_GrBox.TabStop = False
        Me.Пост_ЗВ_устрво_GrBox.Text = "Постоянно используемое ЗВ устройство  и  устройство для предварительной прослушки на наушники"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = My.Resources.Resources.Наушники_off
        Me.PictureBox1.Location = New System.Drawing.Point(492, 111)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(11, 11)
        Me.PictureBox1.TabIndex = 914
        Me.PictureBox1.TabStop = False
        '
        'Всегда_использовать_это_ЗВ_устрво_V
        '
        Me.Всегда_использовать_это_ЗВ_устрво_V.AutoSize = True
        Me.Всегда_использовать_это_ЗВ_устрво_V.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.Всегда_использовать_это_ЗВ_устрво_V.Location = New System.Drawing.Point(422, 18)
        Me.Всегда_использовать_это_ЗВ_устрво_V.Name = "Всегда_использовать_это_ЗВ_устрво_V"
        Me.Всегда_использовать_это_ЗВ_устрво_V.Size = New System.Drawing.Size(194, 43)
        Me.Всегда_использовать_это_ЗВ_устрво_V.TabIndex = 0
        Me.Всегда_использовать_это_ЗВ_устрво_V.Text = "Для ВСЕХ звуковых панелей" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ВСЕГДА использовать только" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "эт" &
    "о (выделенное) ЗВ устройство."
        Me.Всегда_использовать_это_ЗВ_устрво_V.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Image = CType(resources.GetObject("Label6.Image"), System.Drawing.Image)
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label6.Location = New System.Drawing.Point(439, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(175, 39)
        Me.Label6.TabIndex = 913
        Me.Label6.Text = "    Полезно для владельцев" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ноутбуков и других компьютеров" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "с одн" &
    "ой звуковой платой."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label12.Location = New System.Drawing.Point(439, 105)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(188, 115)
        Me.Label12.TabIndex = 907
        Me.Label12.Text = resources.GetString("Label12.Text")
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Положение_ЗВ_панелей_grbox
        '
        Me.Положение_ЗВ_панелей_grbox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Положение_ЗВ_панелей_grbox.Controls.Add(Me.Ниже_фразы_привязки_тчк)
        Me.Положение_ЗВ_панелей_grbox.Controls.Add(Me.На_уровне_фразы_привязки_тчк)
        Me.Положение_ЗВ_панелей_grbox.ForeColor = System.Drawing.Color.Gainsboro
        Me.Положение_ЗВ_панелей_grbox.Location = New System.Drawing.Point(668, 412)
        Me.Положение_ЗВ_панелей_grbox.Name = "Положение_ЗВ_панелей_grbox"
        Me.Положение_ЗВ_панелей_grbox.Size = New System.Drawing.Size(286, 67)
        Me.Положение_ЗВ_панелей_grbox.TabIndex = 913
        Me.Положение_ЗВ_панелей_grbox.TabStop = False
        Me.Положение_ЗВ_панелей_grbox.Text = "Положение звуковых панелей в ТХТ поле"
        '
        'Ниже_фразы_привязки_тчк
        '
        Me.Ниже_фразы_привязки_тчк.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ниже_фразы_привязки_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Ниже_фразы_привязки_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Ниже_фразы_привязки_тчк.Location = New System.Drawing.Point(4, 40)
        Me.Ниже_фразы_привязки_тчк.Name = "Ниже_фразы_привязки_тчк"
        Me.Ниже_фразы_привязки_тчк.Size = New System.Drawing.Size(276, 24)
        Me.Ниже_фразы_привязки_тчк.TabIndex = 1
        Me.Ниже_фразы_привязки_тчк.Text = "Ниже фразы привязки"
        Me.Ниже_фразы_привязки_тчк.UseVisualStyleBackColor = True
        '
        'На_уровне_фразы_привязки_тчк
        '
        Me.На_уровне_фразы_привязки_тчк.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.На_уровне_фразы_привязки_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.На_уровне_фразы_привязки_тчк.Checked = True
        Me.На_уровне_фразы_привязки_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.На_уровне_фразы_привязки_тчк.Location = New System.Drawing.Point(4, 18)
        Me.На_уровне_фразы_привязки_тчк.Name = "На_уровне_фразы_привязки_тчк"
        Me.На_уровне_фразы_привязки_тчк.Size = New System.Drawing.Size(276, 24)
        Me.На_уровне_фразы_привязки_тчк.TabIndex = 0
        Me.На_уровне_фразы_привязки_тчк.TabStop = True
        Me.На_уровне_фразы_привязки_тчк.Text = "На уровне фразы привязки"
        Me.На_уровне_фразы_привязки_тчк.UseVisualStyleBackColor = True
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewImageColumn1.HeaderText = ""
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Пуст_картинка
        Me.DataGridViewImageColumn1.MinimumWidth = 28
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewImageColumn1.ToolTipText = "Звуковое устройство для предварительной прослушки роликов в наушниках"
        Me.DataGridViewImageColumn1.Width = 28
        '
        'ЗВ_волна_на_ЗВ_панелях_V
        '
        Me.ЗВ_волна_на_ЗВ_панелях_V.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ЗВ_волна_на_ЗВ_панелях_V.Checked = True
        Me.ЗВ_волна_на_ЗВ_панелях_V.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ЗВ_волна_на_ЗВ_панелях_V.ForeColor = System.Drawing.Color.Gainsboro
        Me.ЗВ_волна_на_ЗВ_панелях_V.Image = CType(resources.GetObject("ЗВ_волна_на_ЗВ_панелях_V.Image"), System.Drawing.Image)
        Me.ЗВ_волна_на_ЗВ_панелях_V.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ЗВ_волна_на_ЗВ_панелях_V.Location = New System.Drawing.Point(372, 37)
        Me.ЗВ_волна_на_ЗВ_панелях_V.Name = "ЗВ_волна_на_ЗВ_панелях_V"
        Me.ЗВ_волна_на_ЗВ_панелях_V.Size = New System.Drawing.Size(270, 60)
        Me.ЗВ_волна_на_ЗВ_панелях_V.TabIndex = 906
        Me.ЗВ_волна_на_ЗВ_панелях_V.Text = "Отображать" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "форму звуковой волны" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "на кноп" &
    "ках ЗВ панелей"
        Me.ЗВ_волна_на_ЗВ_панелях_V.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ЗВ_волна_на_ЗВ_панелях_V.UseVisualStyleBackColor = True
        '
        'age_TT
        '
        Me.age_TT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.age_TT.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_TT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_TT.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_TT.Location = New System.Drawing.Point(895, 1)
        Me.age_TT.Name = "age_TT"
        Me.age_TT.Size = New System.Drawing.Size(100, 10)
        Me.age_TT.TabIndex = 675
        Me.age_TT.TabStop = False
        '
        'age_BB
        '
        Me.age_BB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.age_BB.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_BB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_BB.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_BB.Location = New System.Drawing.Point(895, 19)
        Me.age_BB.Name = "age_BB"
        Me.age_BB.Size = New System.Drawing.Size(100, 10)
        Me.age_BB.TabIndex = 674
        Me.age_BB.TabStop = False
        '
        'age_RR
        '
        Me.age_RR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.age_RR.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_RR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_RR.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_RR.Location = New System.Drawing.Point(994, 1)
        Me.age_RR.Name = "age_RR"
        Me.age_RR.Size = New System.Drawing.Size(10, 28)
        Me.age_RR.TabIndex = 673
        Me.age_RR.TabStop = False
        '
        'age_LL
        '
        Me.age_LL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.age_LL.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_LL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_LL.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_LL.Location = New System.Drawing.Point(886, 1)
        Me.age_LL.Name = "age_LL"
        Me.age_LL.Size = New System.Drawing.Size(10, 28)
        Me.age_LL.TabIndex = 672
        Me.age_LL.TabStop = False
        '
        'TOP_icon
        '
        Me.TOP_icon.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.TOP_icon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TOP_icon.Cursor = System.Windows.Forms.Cursors.Default
        Me.TOP_icon.Image = CType(resources.GetObject("TOP_icon.Image"), System.Drawing.Image)
        Me.TOP_icon.Location = New System.Drawing.Point(1, 3)
        Me.TOP_icon.Name = "TOP_icon"
        Me.TOP_icon.Size = New System.Drawing.Size(22, 23)
        Me.TOP_icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.TOP_icon.TabIndex = 670
        Me.TOP_icon.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.Проверять_только_вручную_тчк)
        Me.GroupBox6.Controls.Add(Me.Пров_наличие_нов_верс_кн)
        Me.GroupBox6.Controls.Add(Me.При_запуске_прогр_тчк)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Gainsboro
        Me.GroupBox6.Location = New System.Drawing.Point(11, 271)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(355, 73)
        Me.GroupBox6.TabIndex = 916
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Проверка наличия новой версии программы"
        '
        'Проверять_только_вручную_тчк
        '
        Me.Проверять_только_вручную_тчк.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Проверять_только_вручную_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Проверять_только_вручную_тчк.Checked = True
        Me.Проверять_только_вручную_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Проверять_только_вручную_тчк.Location = New System.Drawing.Point(4, 39)
        Me.Проверять_только_вручную_тчк.Name = "Проверять_только_вручную_тчк"
        Me.Проверять_только_вручную_тчк.Size = New System.Drawing.Size(172, 24)
        Me.Проверять_только_вручную_тчк.TabIndex = 917
        Me.Проверять_только_вручную_тчк.TabStop = True
        Me.Проверять_только_вручную_тчк.Text = "проверять только вручную"
        Me.Проверять_только_вручную_тчк.UseVisualStyleBackColor = True
        '
        'При_запуске_прогр_тчк
        '
        Me.При_запуске_прогр_тчк.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.При_запуске_прогр_тчк.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.При_запуске_прогр_тчк.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.При_запуске_прогр_тчк.Location = New System.Drawing.Point(4, 18)
        Me.При_запуске_прогр_тчк.Name = "При_запуске_прогр_тчк"
        Me.При_запуске_прогр_тчк.Size = New System.Drawing.Size(172, 24)
        Me.При_запуске_прогр_тчк.TabIndex = 0
        Me.При_запуске_прогр_тчк.Text = "при запуске программы"
        Me.При_запуске_прогр_тчк.UseVisualStyleBackColor = True
        '
        'Настр
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1200, 800)
        Me.ControlBox = False
        Me.Controls.Add(Me.Горяч_клавиши_GrBox)
        Me.Controls.Add(Me.Оставлять_зел_заливку_при_ост_ролика_V)
        Me.Controls.Add(Me.TXT_поля_по_размеру_окна_V)
        Me.Controls.Add(Me.Активировать_след_ЗВ_V)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Автонадпись_на_КН_V)
        Me.Controls.Add(Me.Положение_ЗВ_панелей_grbox)
        Me.Controls.Add(Me.Пост_ЗВ_устрво_GrBox)
        Me.Controls.Add(Me.Прокручивать_ЗВ_панели_V)
        Me.Controls.Add(Me.Шаблоны_на_весь_экран_V)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Предупрежд_о_низк_уровне_шт_громк_V)
        Me.Controls.Add(Me.ЗВ_волна_на_ЗВ_панелях_V)
        Me.Controls.Add(Me.ПП_ехе_аудио_ред_1_тб)
        Me.Controls.Add(Me.Выбор_файла_ехе_ПП_аудио_ред_1_кн)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ПП_ехе_аудио_ред_2_тб)
        Me.Controls.Add(Me.Выбор_файла_ехе_ПП_аудио_ред_2_кн)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Карт_панели_за_пределы_экрана_V)
        Me.Controls.Add(Me.Осн_окну_за_пределы_экрана_V)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Цвет_фона_текстовых_полей_кн)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Цв_метки_звука_кн)
        Me.Controls.Add(Me.Цв_44_кн)
        Me.Controls.Add(Me.Цв_33_кн)
        Me.Controls.Add(Me.Осн_цвет_кн)
        Me.Controls.Add(Me.Цв_22_кн)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Focuss)
        Me.Controls.Add(Me.age_TT)
        Me.Controls.Add(Me.age_BB)
        Me.Controls.Add(Me.age_RR)
        Me.Controls.Add(Me.age_LL)
        Me.Controls.Add(Me.Папка_хранения_спектаклей_тб)
        Me.Controls.Add(Me.Выбрать_папку_хранения_спектаклей_кн)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Опрогр_кн)
        Me.Controls.Add(Me.Закрыть_кн)
        Me.Controls.Add(Me.Свернуть_кн)
        Me.Controls.Add(Me.Обнов_настр_кн)
        Me.Controls.Add(Me.Сохр_настр_кн)
        Me.Controls.Add(Me.TOP_icon)
        Me.Controls.Add(Me.Top_lbl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Настр"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Настройки"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.ЗВ_устрва_табл, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Горяч_клавиши_GrBox.ResumeLayout(False)
        Me.Горяч_клавиши_GrBox.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.Поле_карт_красным_помечать_PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Поле_карт_красным_НЕ_помечать_PB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.Пост_ЗВ_устрво_GrBox.ResumeLayout(False)
        Me.Пост_ЗВ_устрво_GrBox.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Положение_ЗВ_панелей_grbox.ResumeLayout(False)
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TOP_icon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
