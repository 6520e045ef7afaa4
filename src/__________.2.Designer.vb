<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Выбор_карт
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Выбор_карт))
        Me.Закрыть_кн = New System.Windows.Forms.Button()
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.Добавить_к_картинке_индекс_кн = New System.Windows.Forms.Button()
        Me.Заменить_картинку_кн = New System.Windows.Forms.Button()
        Me.PB_существ_картинка = New System.Windows.Forms.PictureBox()
        Me.PB_новая_картинка = New System.Windows.Forms.PictureBox()
        Me.Не_менять_картинку_кн = New System.Windows.Forms.Button()
        Me.TOP_icon = New System.Windows.Forms.PictureBox()
        Me.Top_lbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Focuss = New System.Windows.Forms.Label()
        Me.age_TT = New System.Windows.Forms.PictureBox()
        Me.age_BB = New System.Windows.Forms.PictureBox()
        Me.age_RR = New System.Windows.Forms.PictureBox()
        Me.age_LL = New System.Windows.Forms.PictureBox()
        Me.Назвв_нов_карт_lbl = New System.Windows.Forms.Label()
        Me.Назвв_сущ_карт_lbl = New System.Windows.Forms.Label()
        Me.Объём_нов_карт_lbl = New System.Windows.Forms.Label()
        Me.Объём_сущ_карт_lbl = New System.Windows.Forms.Label()
        Me.Размр_сущ_карт_lbl = New System.Windows.Forms.Label()
        Me.Размр_нов_карт_lbl = New System.Windows.Forms.Label()
        Me.Расш_сущ_карт_lbl = New System.Windows.Forms.Label()
        Me.Расш_нов_карт_lbl = New System.Windows.Forms.Label()
        CType(Me.PB_существ_картинка, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_новая_картинка, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TOP_icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Закрыть_кн
        '
        Me.Закрыть_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Закрыть_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Закрыть_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Me.Закрыть_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Закрыть_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Закрыть_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Закрыть_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Закрыть_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Закрыть_кн.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Закрыть_кн.Image = CType(resources.GetObject("Закрыть_кн.Image"), System.Drawing.Image)
        Me.Закрыть_кн.Location = New System.Drawing.Point(415, 3)
        Me.Закрыть_кн.Name = "Закрыть_кн"
        Me.Закрыть_кн.Size = New System.Drawing.Size(24, 24)
        Me.Закрыть_кн.TabIndex = 493
        Me.Закрыть_кн.TabStop = False
        Me.Закрыть_кн.UseVisualStyleBackColor = False
        '
        'TT
        '
        Me.TT.BackColor = System.Drawing.Color.LemonChiffon
        Me.TT.IsBalloon = True
        '
        'Добавить_к_картинке_индекс_кн
        '
        Me.Добавить_к_картинке_индекс_кн.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Добавить_к_картинке_индекс_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Добавить_к_картинке_индекс_кн.BackgroundImage = CType(resources.GetObject("Добавить_к_картинке_индекс_кн.BackgroundImage"), System.Drawing.Image)
        Me.Добавить_к_картинке_индекс_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Добавить_к_картинке_индекс_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Добавить_к_картинке_индекс_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Добавить_к_картинке_индекс_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Добавить_к_картинке_индекс_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Добавить_к_картинке_индекс_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Добавить_к_картинке_индекс_кн.Location = New System.Drawing.Point(160, 250)
        Me.Добавить_к_картинке_индекс_кн.Name = "Добавить_к_картинке_индекс_кн"
        Me.Добавить_к_картинке_индекс_кн.Size = New System.Drawing.Size(123, 83)
        Me.Добавить_к_картинке_индекс_кн.TabIndex = 820
        Me.Добавить_к_картинке_индекс_кн.TabStop = False
        Me.Добавить_к_картинке_индекс_кн.Text = "Добавить индекс" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "к назв картинки"
        Me.Добавить_к_картинке_индекс_кн.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TT.SetToolTip(Me.Добавить_к_картинке_индекс_кн, resources.GetString("Добавить_к_картинке_индекс_кн.ToolTip"))
        Me.Добавить_к_картинке_индекс_кн.UseVisualStyleBackColor = False
        '
        'Заменить_картинку_кн
        '
        Me.Заменить_картинку_кн.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Заменить_картинку_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Заменить_картинку_кн.BackgroundImage = CType(resources.GetObject("Заменить_картинку_кн.BackgroundImage"), System.Drawing.Image)
        Me.Заменить_картинку_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Заменить_картинку_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Заменить_картинку_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Заменить_картинку_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Заменить_картинку_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Заменить_картинку_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Заменить_картинку_кн.Image = CType(resources.GetObject("Заменить_картинку_кн.Image"), System.Drawing.Image)
        Me.Заменить_картинку_кн.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Заменить_картинку_кн.Location = New System.Drawing.Point(160, 188)
        Me.Заменить_картинку_кн.Name = "Заменить_картинку_кн"
        Me.Заменить_картинку_кн.Size = New System.Drawing.Size(123, 51)
        Me.Заменить_картинку_кн.TabIndex = 819
        Me.Заменить_картинку_кн.TabStop = False
        Me.Заменить_картинку_кн.Text = "Заменить" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "картинку"
        Me.Заменить_картинку_кн.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TT.SetToolTip(Me.Заменить_картинку_кн, resources.GetString("Заменить_картинку_кн.ToolTip"))
        Me.Заменить_картинку_кн.UseVisualStyleBackColor = False
        '
        'PB_существ_картинка
        '
        Me.PB_существ_картинка.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_существ_картинка.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PB_существ_картинка.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_существ_картинка.Location = New System.Drawing.Point(287, 189)
        Me.PB_существ_картинка.Name = "PB_существ_картинка"
        Me.PB_существ_картинка.Size = New System.Drawing.Size(144, 144)
        Me.PB_существ_картинка.TabIndex = 816
        Me.PB_существ_картинка.TabStop = False
        Me.TT.SetToolTip(Me.PB_существ_картинка, "Картинка, которая уже имеется" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в папке картинок спектакля." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Скорее всего, она уже назначена какой" & Global.Microsoft.VisualBasic.ChrW(45) & "либо панели.")
        '
        'PB_новая_картинка
        '
        Me.PB_новая_картинка.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PB_новая_картинка.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PB_новая_картинка.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_новая_картинка.Location = New System.Drawing.Point(12, 189)
        Me.PB_новая_картинка.Name = "PB_новая_картинка"
        Me.PB_новая_картинка.Size = New System.Drawing.Size(144, 144)
        Me.PB_новая_картинка.TabIndex = 815
        Me.PB_новая_картинка.TabStop = False
        Me.TT.SetToolTip(Me.PB_новая_картинка, "Картинка, которую Вы выбрали в папке" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "и хотите назначить выбранной панели" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "методом Drag" & Global.Microsoft.VisualBasic.ChrW(45) & "Drop.")
        '
        'Не_менять_картинку_кн
        '
        Me.Не_менять_картинку_кн.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Не_менять_картинку_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Не_менять_картинку_кн.BackgroundImage = CType(resources.GetObject("Не_менять_картинку_кн.BackgroundImage"), System.Drawing.Image)
        Me.Не_менять_картинку_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Не_менять_картинку_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Не_менять_картинку_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Не_менять_картинку_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Не_менять_картинку_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Не_менять_картинку_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Не_менять_картинку_кн.Location = New System.Drawing.Point(160, 337)
        Me.Не_менять_картинку_кн.Name = "Не_менять_картинку_кн"
        Me.Не_менять_картинку_кн.Size = New System.Drawing.Size(123, 47)
        Me.Не_менять_картинку_кн.TabIndex = 826
        Me.Не_менять_картинку_кн.Text = "Отмена"
        Me.Не_менять_картинку_кн.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TT.SetToolTip(Me.Не_менять_картинку_кн, "Отменить добавление и замену картинки" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в папке мКАРТ спектакля")
        Me.Не_менять_картинку_кн.UseVisualStyleBackColor = False
        '
        'TOP_icon
        '
        Me.TOP_icon.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.TOP_icon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TOP_icon.Cursor = System.Windows.Forms.Cursors.Default
        Me.TOP_icon.Image = CType(resources.GetObject("TOP_icon.Image"), System.Drawing.Image)
        Me.TOP_icon.Location = New System.Drawing.Point(4, 4)
        Me.TOP_icon.Name = "TOP_icon"
        Me.TOP_icon.Size = New System.Drawing.Size(22, 23)
        Me.TOP_icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.TOP_icon.TabIndex = 809
        Me.TOP_icon.TabStop = False
        '
        'Top_lbl
        '
        Me.Top_lbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Top_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.Top_lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Top_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Top_lbl.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Top_lbl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Top_lbl.Location = New System.Drawing.Point(1, 1)
        Me.Top_lbl.Name = "Top_lbl"
        Me.Top_lbl.Size = New System.Drawing.Size(440, 28)
        Me.Top_lbl.TabIndex = 810
        Me.Top_lbl.Text = "        Выбор действий при существовании картинки в папке спектакля"
        Me.Top_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(287, 336)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 48)
        Me.Label1.TabIndex = 818
        Me.Label1.Text = "Уже имеющаяся" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в папке мКАРТ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "картинка"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label3.Location = New System.Drawing.Point(12, 336)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 48)
        Me.Label3.TabIndex = 817
        Me.Label3.Text = "Новая" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(закидываемая)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "картинка"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Focuss
        '
        Me.Focuss.AutoSize = True
        Me.Focuss.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Focuss.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Focuss.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Focuss.ForeColor = System.Drawing.Color.LimeGreen
        Me.Focuss.Location = New System.Drawing.Point(321, 7)
        Me.Focuss.Name = "Focuss"
        Me.Focuss.Size = New System.Drawing.Size(41, 16)
        Me.Focuss.TabIndex = 825
        Me.Focuss.Text = "Focuss"
        Me.Focuss.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'age_TT
        '
        Me.age_TT.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_TT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_TT.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_TT.Location = New System.Drawing.Point(300, 1)
        Me.age_TT.Name = "age_TT"
        Me.age_TT.Size = New System.Drawing.Size(80, 10)
        Me.age_TT.TabIndex = 824
        Me.age_TT.TabStop = False
        '
        'age_BB
        '
        Me.age_BB.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_BB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_BB.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_BB.Location = New System.Drawing.Point(300, 19)
        Me.age_BB.Name = "age_BB"
        Me.age_BB.Size = New System.Drawing.Size(80, 10)
        Me.age_BB.TabIndex = 823
        Me.age_BB.TabStop = False
        '
        'age_RR
        '
        Me.age_RR.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_RR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_RR.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_RR.Location = New System.Drawing.Point(379, 1)
        Me.age_RR.Name = "age_RR"
        Me.age_RR.Size = New System.Drawing.Size(10, 28)
        Me.age_RR.TabIndex = 822
        Me.age_RR.TabStop = False
        '
        'age_LL
        '
        Me.age_LL.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_LL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_LL.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_LL.Location = New System.Drawing.Point(291, 1)
        Me.age_LL.Name = "age_LL"
        Me.age_LL.Size = New System.Drawing.Size(10, 28)
        Me.age_LL.TabIndex = 821
        Me.age_LL.TabStop = False
        '
        'Назвв_нов_карт_lbl
        '
        Me.Назвв_нов_карт_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Назвв_нов_карт_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Назвв_нов_карт_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Назвв_нов_карт_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Назвв_нов_карт_lbl.Location = New System.Drawing.Point(4, 33)
        Me.Назвв_нов_карт_lbl.Name = "Назвв_нов_карт_lbl"
        Me.Назвв_нов_карт_lbl.Size = New System.Drawing.Size(216, 100)
        Me.Назвв_нов_карт_lbl.TabIndex = 839
        Me.Назвв_нов_карт_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1111" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "333" &
    "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4444"
        Me.Назвв_нов_карт_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Назвв_сущ_карт_lbl
        '
        Me.Назвв_сущ_карт_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Назвв_сущ_карт_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Назвв_сущ_карт_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Назвв_сущ_карт_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Назвв_сущ_карт_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Назвв_сущ_карт_lbl.Location = New System.Drawing.Point(223, 33)
        Me.Назвв_сущ_карт_lbl.Name = "Назвв_сущ_карт_lbl"
        Me.Назвв_сущ_карт_lbl.Size = New System.Drawing.Size(216, 100)
        Me.Назвв_сущ_карт_lbl.TabIndex = 840
        Me.Назвв_сущ_карт_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1111" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "333" &
    "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4444"
        Me.Назвв_сущ_карт_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Объём_нов_карт_lbl
        '
        Me.Объём_нов_карт_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Объём_нов_карт_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Объём_нов_карт_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Объём_нов_карт_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Объём_нов_карт_lbl.Location = New System.Drawing.Point(160, 164)
        Me.Объём_нов_карт_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Объём_нов_карт_lbl.Name = "Объём_нов_карт_lbl"
        Me.Объём_нов_карт_lbl.Size = New System.Drawing.Size(60, 20)
        Me.Объём_нов_карт_lbl.TabIndex = 841
        Me.Объём_нов_карт_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Объём_нов_карт_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Объём_сущ_карт_lbl
        '
        Me.Объём_сущ_карт_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Объём_сущ_карт_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Объём_сущ_карт_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Объём_сущ_карт_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Объём_сущ_карт_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Объём_сущ_карт_lbl.Location = New System.Drawing.Point(223, 164)
        Me.Объём_сущ_карт_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Объём_сущ_карт_lbl.Name = "Объём_сущ_карт_lbl"
        Me.Объём_сущ_карт_lbl.Size = New System.Drawing.Size(60, 20)
        Me.Объём_сущ_карт_lbl.TabIndex = 842
        Me.Объём_сущ_карт_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Объём_сущ_карт_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Размр_сущ_карт_lbl
        '
        Me.Размр_сущ_карт_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Размр_сущ_карт_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Размр_сущ_карт_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Размр_сущ_карт_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Размр_сущ_карт_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Размр_сущ_карт_lbl.Location = New System.Drawing.Point(287, 164)
        Me.Размр_сущ_карт_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Размр_сущ_карт_lbl.Name = "Размр_сущ_карт_lbl"
        Me.Размр_сущ_карт_lbl.Size = New System.Drawing.Size(144, 20)
        Me.Размр_сущ_карт_lbl.TabIndex = 844
        Me.Размр_сущ_карт_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Размр_сущ_карт_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Размр_нов_карт_lbl
        '
        Me.Размр_нов_карт_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Размр_нов_карт_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Размр_нов_карт_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Размр_нов_карт_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Размр_нов_карт_lbl.Location = New System.Drawing.Point(12, 164)
        Me.Размр_нов_карт_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Размр_нов_карт_lbl.Name = "Размр_нов_карт_lbl"
        Me.Размр_нов_карт_lbl.Size = New System.Drawing.Size(144, 20)
        Me.Размр_нов_карт_lbl.TabIndex = 843
        Me.Размр_нов_карт_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Размр_нов_карт_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Расш_сущ_карт_lbl
        '
        Me.Расш_сущ_карт_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Расш_сущ_карт_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Расш_сущ_карт_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Расш_сущ_карт_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Расш_сущ_карт_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Расш_сущ_карт_lbl.Location = New System.Drawing.Point(223, 144)
        Me.Расш_сущ_карт_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Расш_сущ_карт_lbl.Name = "Расш_сущ_карт_lbl"
        Me.Расш_сущ_карт_lbl.Size = New System.Drawing.Size(60, 20)
        Me.Расш_сущ_карт_lbl.TabIndex = 848
        Me.Расш_сущ_карт_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Расш_сущ_карт_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Расш_нов_карт_lbl
        '
        Me.Расш_нов_карт_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Расш_нов_карт_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Расш_нов_карт_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Расш_нов_карт_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Расш_нов_карт_lbl.Location = New System.Drawing.Point(160, 144)
        Me.Расш_нов_карт_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Расш_нов_карт_lbl.Name = "Расш_нов_карт_lbl"
        Me.Расш_нов_карт_lbl.Size = New System.Drawing.Size(60, 20)
        Me.Расш_нов_карт_lbl.TabIndex = 847
        Me.Расш_нов_карт_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Расш_нов_карт_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Выбор_карт
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(443, 392)
        Me.ControlBox = False
        Me.Controls.Add(Me.PB_существ_картинка)
        Me.Controls.Add(Me.PB_новая_картинка)
        Me.Controls.Add(Me.Размр_сущ_карт_lbl)
        Me.Controls.Add(Me.Размр_нов_карт_lbl)
        Me.Controls.Add(Me.Расш_сущ_карт_lbl)
        Me.Controls.Add(Me.Расш_нов_карт_lbl)
        Me.Controls.Add(Me.Объём_сущ_карт_lbl)
        Me.Controls.Add(Me.Объём_нов_карт_lbl)
        Me.Controls.Add(Me.Назвв_сущ_карт_lbl)
        Me.Controls.Add(Me.Назвв_нов_карт_lbl)
        Me.Controls.Add(Me.Не_менять_картинку_кн)
        Me.Controls.Add(Me.Focuss)
        Me.Controls.Add(Me.age_TT)
        Me.Controls.Add(Me.age_BB)
        Me.Controls.Add(Me.age_RR)
        Me.Controls.Add(Me.age_LL)
        Me.Controls.Add(Me.Добавить_к_картинке_индекс_кн)
        Me.Controls.Add(Me.Заменить_картинку_кн)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Закрыть_кн)
        Me.Controls.Add(Me.TOP_icon)
        Me.Controls.Add(Me.Top_lbl)
        Me.ForeColor = System.Drawing.Color.Gainsboro
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Выбор_карт"
        Me.Text = "Выбор действий при существовании картинки в папке спектакля"
        Me.TopMost = True
        CType(Me.PB_существ_картинка, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_новая_картинка, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TOP_icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Закрыть_кн As Button
    Friend WithEvents TT As ToolTip
    Friend WithEvents TOP_icon As PictureBox
    Friend WithEvents Top_lbl As Label
    Friend WithEvents Добавить_к_картинке_индекс_кн As Button
    Friend WithEvents Заменить_картинку_кн As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents PB_существ_картинка As PictureBox
    Friend WithEvents PB_новая_картинка As PictureBox
    Friend WithEvents Focuss As Label
    Friend WithEvents age_TT As PictureBox
    Friend WithEvents age_BB As PictureBox
    Friend WithEvents age_RR As PictureBox
    Friend WithEvents age_LL As PictureBox
    Friend WithEvents Не_менять_картинку_кн As Button
    Friend WithEvents Назвв_нов_карт_lbl As Label
    Friend WithEvents Назвв_сущ_карт_lbl As Label
    Friend WithEvents Объём_нов_карт_lbl As Label
    Friend WithEvents Объём_сущ_карт_lbl As Label
    Friend WithEvents Размр_сущ_карт_lbl As Label
    Friend WithEvents Размр_нов_карт_lbl As Label
    Friend WithEvents Расш_сущ_карт_lbl As Label
    Friend WithEvents Расш_нов_карт_lbl As Label
End Class
