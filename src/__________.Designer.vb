<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Выбор_звук
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Выбор_звук))
        Me.Закрыть_кн = New System.Windows.Forms.Button()
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.Добавить_к_ЗВ_файлу_индекс_кн = New System.Windows.Forms.Button()
        Me.Заменить_ЗВ_файл_кн = New System.Windows.Forms.Button()
        Me.PB_существ_картинка = New System.Windows.Forms.PictureBox()
        Me.PB_новая_картинка = New System.Windows.Forms.PictureBox()
        Me.Не_менять_ЗВ_файл_кн = New System.Windows.Forms.Button()
        Me.TOP_icon = New System.Windows.Forms.PictureBox()
        Me.Top_lbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Focuss = New System.Windows.Forms.Label()
        Me.age_TT = New System.Windows.Forms.PictureBox()
        Me.age_BB = New System.Windows.Forms.PictureBox()
        Me.age_RR = New System.Windows.Forms.PictureBox()
        Me.age_LL = New System.Windows.Forms.PictureBox()
        Me.Назвв_нов_ЗВ_файла_lbl = New System.Windows.Forms.Label()
        Me.Назвв_сущ_ЗВ_файла_lbl = New System.Windows.Forms.Label()
        Me.Размер_нов_ЗВ_файла_lbl = New System.Windows.Forms.Label()
        Me.Размер_сущ_ЗВ_файла_lbl = New System.Windows.Forms.Label()
        Me.Расш_сущ_ЗВ_файла_lbl = New System.Windows.Forms.Label()
        Me.Расш_нов_ЗВ_файла_lbl = New System.Windows.Forms.Label()
        Me.ЗВ_волна_нов_КН = New System.Windows.Forms.Button()
        Me.ЗВ_волна_сущ_КН = New System.Windows.Forms.Button()
        Me.Свва_сущ_ЗВ_файла_lbl = New System.Windows.Forms.Label()
        Me.Свва_нов_ЗВ_файла_lbl = New System.Windows.Forms.Label()
        Me.Назв_параметра_lbl = New System.Windows.Forms.Label()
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
        'Добавить_к_ЗВ_файлу_индекс_кн
        '
        Me.Добавить_к_ЗВ_файлу_индекс_кн.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Добавить_к_ЗВ_файлу_индекс_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Добавить_к_ЗВ_файлу_индекс_кн.BackgroundImage = CType(resources.GetObject("Добавить_к_ЗВ_файлу_индекс_кн.BackgroundImage"), System.Drawing.Image)
        Me.Добавить_к_ЗВ_файлу_индекс_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Добавить_к_ЗВ_файлу_индекс_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Добавить_к_ЗВ_файлу_индекс_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Добавить_к_ЗВ_файлу_индекс_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Добавить_к_ЗВ_файлу_индекс_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Добавить_к_ЗВ_файлу_индекс_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Добавить_к_ЗВ_файлу_индекс_кн.Location = New System.Drawing.Point(160, 378)
        Me.Добавить_к_ЗВ_файлу_индекс_кн.Name = "Добавить_к_ЗВ_файлу_индекс_кн"
        Me.Добавить_к_ЗВ_файлу_индекс_кн.Size = New System.Drawing.Size(123, 83)
        Me.Добавить_к_ЗВ_файлу_индекс_кн.TabIndex = 820
        Me.Добавить_к_ЗВ_файлу_индекс_кн.TabStop = False
        Me.Добавить_к_ЗВ_файлу_индекс_кн.Text = "Добавить индекс" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "к назв ЗВ файла"
        Me.Добавить_к_ЗВ_файлу_индекс_кн.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TT.SetToolTip(Me.Добавить_к_ЗВ_файлу_индекс_кн, resources.GetString("Добавить_к_ЗВ_файлу_индекс_кн.ToolTip"))
        Me.Добавить_к_ЗВ_файлу_индекс_кн.UseVisualStyleBackColor = False
        '
        'Заменить_ЗВ_файл_кн
        '
        Me.Заменить_ЗВ_файл_кн.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Заменить_ЗВ_файл_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Заменить_ЗВ_файл_кн.BackgroundImage = CType(resources.GetObject("Заменить_ЗВ_файл_кн.BackgroundImage"), System.Drawing.Image)
        Me.Заменить_ЗВ_файл_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Заменить_ЗВ_файл_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Заменить_ЗВ_файл_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Заменить_ЗВ_файл_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Заменить_ЗВ_файл_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Заменить_ЗВ_файл_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Заменить_ЗВ_файл_кн.Image = CType(resources.GetObject("Заменить_ЗВ_файл_кн.Image"), System.Drawing.Image)
        Me.Заменить_ЗВ_файл_кн.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Заменить_ЗВ_файл_кн.Location = New System.Drawing.Point(160, 323)
        Me.Заменить_ЗВ_файл_кн.Name = "Заменить_ЗВ_файл_кн"
        Me.Заменить_ЗВ_файл_кн.Size = New System.Drawing.Size(123, 50)
        Me.Заменить_ЗВ_файл_кн.TabIndex = 819
        Me.Заменить_ЗВ_файл_кн.TabStop = False
        Me.Заменить_ЗВ_файл_кн.Text = "Заменить" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ЗВ файл"
        Me.Заменить_ЗВ_файл_кн.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TT.SetToolTip(Me.Заменить_ЗВ_файл_кн, resources.GetString("Заменить_ЗВ_файл_кн.ToolTip"))
        Me.Заменить_ЗВ_файл_кн.UseVisualStyleBackColor = False
        '
        'PB_существ_картинка
        '
        Me.PB_существ_картинка.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_существ_картинка.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PB_существ_картинка.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_существ_картинка.Location = New System.Drawing.Point(287, 428)
        Me.PB_существ_картинка.Name = "PB_существ_картинка"
        Me.PB_существ_картинка.Size = New System.Drawing.Size(144, 33)
        Me.PB_существ_картинка.TabIndex = 816
        Me.PB_существ_картинка.TabStop = False
        Me.TT.SetToolTip(Me.PB_существ_картинка, "Картинка, которая уже имеется" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в папке картинок спектакля." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Скорее всего, она уже назначена какой-либо панели.")
        '
        'PB_новая_картинка
        '
        Me.PB_новая_картинка.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PB_новая_картинка.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PB_новая_картинка.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_новая_картинка.Location = New System.Drawing.Point(12, 428)
        Me.PB_новая_картинка.Name = "PB_новая_картинка"
        Me.PB_новая_картинка.Size = New System.Drawing.Size(144, 33)
        Me.PB_новая_картинка.TabIndex = 815
        Me.PB_новая_картинка.TabStop = False
        Me.TT.SetToolTip(Me.PB_новая_картинка, "Картинка, которую Вы выбрали в папке" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "и хотите назначить выбранной панели" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "методом Drag-Drop.")
        '
        'Не_менять_ЗВ_файл_кн
        '
        Me.Не_менять_ЗВ_файл_кн.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Не_менять_ЗВ_файл_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Не_менять_ЗВ_файл_кн.BackgroundImage = CType(resources.GetObject("Не_менять_ЗВ_файл_кн.BackgroundImage"), System.Drawing.Image)
        Me.Не_менять_ЗВ_файл_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Не_менять_ЗВ_файл_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Не_менять_ЗВ_файл_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Не_менять_ЗВ_файл_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Не_менять_ЗВ_файл_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Не_менять_ЗВ_файл_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Не_менять_ЗВ_файл_кн.Location = New System.Drawing.Point(160, 465)
        Me.Не_менять_ЗВ_файл_кн.Name = "Не_менять_ЗВ_файл_кн"
        Me.Не_менять_ЗВ_файл_кн.Size = New System.Drawing.Size(123, 47)
        Me.Не_менять_ЗВ_файл_кн.TabIndex = 826
        Me.Не_менять_ЗВ_файл_кн.Text = "Отмена"
        Me.Не_менять_ЗВ_файл_кн.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TT.SetToolTip(Me.Не_менять_ЗВ_файл_кн, "Отменить добавление и замену ЗВ файла" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в папке звуков спектакля.")
        Me.Не_менять_ЗВ_файл_кн.UseVisualStyleBackColor = False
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
        Me.Top_lbl.Text = "        Выбор действий при существовании ЗВ файла в папке спектакля"
        Me.Top_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(287, 464)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 48)
        Me.Label1.TabIndex = 818
        Me.Label1.Text = "Уже имеющийся" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в папке ЗВУКИ спектакля" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ЗВ файл"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label3.Location = New System.Drawing.Point(4, 464)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 48)
        Me.Label3.TabIndex = 817
        Me.Label3.Text = "Новый" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(закидываемый)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ЗВ файл"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Focuss
        '
        Me.Focuss.AutoSize = True
        Me.Focuss.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Focuss.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Focuss.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Focuss.ForeColor = System.Drawing.Color.LimeGreen
        Me.Focuss.Location = New System.Drawing.Point(315, 7)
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
        Me.age_TT.Location = New System.Drawing.Point(294, 1)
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
        Me.age_BB.Location = New System.Drawing.Point(294, 19)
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
        Me.age_RR.Location = New System.Drawing.Point(373, 1)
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
        Me.age_LL.Location = New System.Drawing.Point(285, 1)
        Me.age_LL.Name = "age_LL"
        Me.age_LL.Size = New System.Drawing.Size(10, 28)
        Me.age_LL.TabIndex = 821
        Me.age_LL.TabStop = False
        '
        'Назвв_нов_ЗВ_файла_lbl
        '
        Me.Назвв_нов_ЗВ_файла_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Назвв_нов_ЗВ_файла_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Назвв_нов_ЗВ_файла_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Назвв_нов_ЗВ_файла_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Назвв_нов_ЗВ_файла_lbl.Location = New System.Drawing.Point(5, 33)
        Me.Назвв_нов_ЗВ_файла_lbl.Name = "Назвв_нов_ЗВ_файла_lbl"
        Me.Назвв_нов_ЗВ_файла_lbl.Size = New System.Drawing.Size(216, 100)
        Me.Назвв_нов_ЗВ_файла_lbl.TabIndex = 839
        Me.Назвв_нов_ЗВ_файла_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1111" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3333" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4444"
        Me.Назвв_нов_ЗВ_файла_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Назвв_сущ_ЗВ_файла_lbl
        '
        Me.Назвв_сущ_ЗВ_файла_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Назвв_сущ_ЗВ_файла_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Назвв_сущ_ЗВ_файла_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Назвв_сущ_ЗВ_файла_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Назвв_сущ_ЗВ_файла_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Назвв_сущ_ЗВ_файла_lbl.Location = New System.Drawing.Point(224, 33)
        Me.Назвв_сущ_ЗВ_файла_lbl.Name = "Назвв_сущ_ЗВ_файла_lbl"
        Me.Назвв_сущ_ЗВ_файла_lbl.Size = New System.Drawing.Size(212, 100)
        Me.Назвв_сущ_ЗВ_файла_lbl.TabIndex = 840
        Me.Назвв_сущ_ЗВ_файла_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1111" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3333" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4444"
        Me.Назвв_сущ_ЗВ_файла_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Размер_нов_ЗВ_файла_lbl
        '
        Me.Размер_нов_ЗВ_файла_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Размер_нов_ЗВ_файла_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Размер_нов_ЗВ_файла_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Размер_нов_ЗВ_файла_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Размер_нов_ЗВ_файла_lbl.Location = New System.Drawing.Point(128, 164)
        Me.Размер_нов_ЗВ_файла_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Размер_нов_ЗВ_файла_lbl.Name = "Размер_нов_ЗВ_файла_lbl"
        Me.Размер_нов_ЗВ_файла_lbl.Size = New System.Drawing.Size(93, 20)
        Me.Размер_нов_ЗВ_файла_lbl.TabIndex = 841
        Me.Размер_нов_ЗВ_файла_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Размер_нов_ЗВ_файла_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Размер_сущ_ЗВ_файла_lbl
        '
        Me.Размер_сущ_ЗВ_файла_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Размер_сущ_ЗВ_файла_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Размер_сущ_ЗВ_файла_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Размер_сущ_ЗВ_файла_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Размер_сущ_ЗВ_файла_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Размер_сущ_ЗВ_файла_lbl.Location = New System.Drawing.Point(224, 164)
        Me.Размер_сущ_ЗВ_файла_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Размер_сущ_ЗВ_файла_lbl.Name = "Размер_сущ_ЗВ_файла_lbl"
        Me.Размер_сущ_ЗВ_файла_lbl.Size = New System.Drawing.Size(93, 20)
        Me.Размер_сущ_ЗВ_файла_lbl.TabIndex = 842
        Me.Размер_сущ_ЗВ_файла_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Размер_сущ_ЗВ_файла_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Расш_сущ_ЗВ_файла_lbl
        '
        Me.Расш_сущ_ЗВ_файла_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Расш_сущ_ЗВ_файла_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Расш_сущ_ЗВ_файла_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Расш_сущ_ЗВ_файла_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Расш_сущ_ЗВ_файла_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Расш_сущ_ЗВ_файла_lbl.Location = New System.Drawing.Point(224, 144)
        Me.Расш_сущ_ЗВ_файла_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Расш_сущ_ЗВ_файла_lbl.Name = "Расш_сущ_ЗВ_файла_lbl"
        Me.Расш_сущ_ЗВ_файла_lbl.Size = New System.Drawing.Size(93, 20)
        Me.Расш_сущ_ЗВ_файла_lbl.TabIndex = 846
        Me.Расш_сущ_ЗВ_файла_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Расш_сущ_ЗВ_файла_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Расш_нов_ЗВ_файла_lbl
        '
        Me.Расш_нов_ЗВ_файла_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Расш_нов_ЗВ_файла_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Расш_нов_ЗВ_файла_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Расш_нов_ЗВ_файла_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Расш_нов_ЗВ_файла_lbl.Location = New System.Drawing.Point(128, 144)
        Me.Расш_нов_ЗВ_файла_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Расш_нов_ЗВ_файла_lbl.Name = "Расш_нов_ЗВ_файла_lbl"
        Me.Расш_нов_ЗВ_файла_lbl.Size = New System.Drawing.Size(93, 20)
        Me.Расш_нов_ЗВ_файла_lbl.TabIndex = 845
        Me.Расш_нов_ЗВ_файла_lbl.Text = "0000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Расш_нов_ЗВ_файла_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ЗВ_волна_нов_КН
        '
        Me.ЗВ_волна_нов_КН.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ЗВ_волна_нов_КН.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ЗВ_волна_нов_КН.BackgroundImage = CType(resources.GetObject("ЗВ_волна_нов_КН.BackgroundImage"), System.Drawing.Image)
        Me.ЗВ_волна_нов_КН.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ЗВ_волна_нов_КН.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ЗВ_волна_нов_КН.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ЗВ_волна_нов_КН.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ЗВ_волна_нов_КН.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ЗВ_волна_нов_КН.ForeColor = System.Drawing.Color.Gainsboro
        Me.ЗВ_волна_нов_КН.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ЗВ_волна_нов_КН.Location = New System.Drawing.Point(24, 323)
        Me.ЗВ_волна_нов_КН.Name = "ЗВ_волна_нов_КН"
        Me.ЗВ_волна_нов_КН.Size = New System.Drawing.Size(119, 50)
        Me.ЗВ_волна_нов_КН.TabIndex = 847
        Me.ЗВ_волна_нов_КН.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ЗВ_волна_нов_КН.UseVisualStyleBackColor = False
        '
        'ЗВ_волна_сущ_КН
        '
        Me.ЗВ_волна_сущ_КН.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ЗВ_волна_сущ_КН.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ЗВ_волна_сущ_КН.BackgroundImage = CType(resources.GetObject("ЗВ_волна_сущ_КН.BackgroundImage"), System.Drawing.Image)
        Me.ЗВ_волна_сущ_КН.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ЗВ_волна_сущ_КН.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ЗВ_волна_сущ_КН.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.ЗВ_волна_сущ_КН.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ЗВ_волна_сущ_КН.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ЗВ_волна_сущ_КН.ForeColor = System.Drawing.Color.Gainsboro
        Me.ЗВ_волна_сущ_КН.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ЗВ_волна_сущ_КН.Location = New System.Drawing.Point(300, 323)
        Me.ЗВ_волна_сущ_КН.Name = "ЗВ_волна_сущ_КН"
        Me.ЗВ_волна_сущ_КН.Size = New System.Drawing.Size(119, 50)
        Me.ЗВ_волна_сущ_КН.TabIndex = 848
        Me.ЗВ_волна_сущ_КН.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ЗВ_волна_сущ_КН.UseVisualStyleBackColor = False
        '
        'Свва_сущ_ЗВ_файла_lbl
        '
        Me.Свва_сущ_ЗВ_файла_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Свва_сущ_ЗВ_файла_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Свва_сущ_ЗВ_файла_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Свва_сущ_ЗВ_файла_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Свва_сущ_ЗВ_файла_lbl.Location = New System.Drawing.Point(224, 184)
        Me.Свва_сущ_ЗВ_файла_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Свва_сущ_ЗВ_файла_lbl.Name = "Свва_сущ_ЗВ_файла_lbl"
        Me.Свва_сущ_ЗВ_файла_lbl.Size = New System.Drawing.Size(90, 138)
        Me.Свва_сущ_ЗВ_файла_lbl.TabIndex = 850
        Me.Свва_сущ_ЗВ_файла_lbl.Text = "1111" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3333" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4444" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5555" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "6666" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7777"
        Me.Свва_сущ_ЗВ_файла_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Свва_нов_ЗВ_файла_lbl
        '
        Me.Свва_нов_ЗВ_файла_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Свва_нов_ЗВ_файла_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Свва_нов_ЗВ_файла_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Свва_нов_ЗВ_файла_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Свва_нов_ЗВ_файла_lbl.Location = New System.Drawing.Point(131, 184)
        Me.Свва_нов_ЗВ_файла_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Свва_нов_ЗВ_файла_lbl.Name = "Свва_нов_ЗВ_файла_lbl"
        Me.Свва_нов_ЗВ_файла_lbl.Size = New System.Drawing.Size(90, 138)
        Me.Свва_нов_ЗВ_файла_lbl.TabIndex = 849
        Me.Свва_нов_ЗВ_файла_lbl.Text = "1111" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3333" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4444" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5555" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "6666" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7777"
        Me.Свва_нов_ЗВ_файла_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Назв_параметра_lbl
        '
        Me.Назв_параметра_lbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Назв_параметра_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Назв_параметра_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Назв_параметра_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Назв_параметра_lbl.ForeColor = System.Drawing.Color.Gainsboro
        Me.Назв_параметра_lbl.Location = New System.Drawing.Point(4, 184)
        Me.Назв_параметра_lbl.Margin = New System.Windows.Forms.Padding(3, 0, 3, 4)
        Me.Назв_параметра_lbl.Name = "Назв_параметра_lbl"
        Me.Назв_параметра_lbl.Size = New System.Drawing.Size(124, 138)
        Me.Назв_параметра_lbl.TabIndex = 851
        Me.Назв_параметра_lbl.Text = "1111" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3333" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4444" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5555" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) &
    "6666" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "7777"
        Me.Назв_параметра_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Выбор_звук
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(443, 520)
        Me.ControlBox = False
        Me.Controls.Add(Me.Назв_параметра_lbl)
        Me.Controls.Add(Me.Свва_сущ_ЗВ_файла_lbl)
        Me.Controls.Add(Me.Свва_нов_ЗВ_файла_lbl)
        Me.Controls.Add(Me.ЗВ_волна_сущ_КН)
        Me.Controls.Add(Me.ЗВ_волна_нов_КН)
        Me.Controls.Add(Me.Расш_сущ_ЗВ_файла_lbl)
        Me.Controls.Add(Me.Расш_нов_ЗВ_файла_lbl)
        Me.Controls.Add(Me.Размер_сущ_ЗВ_файла_lbl)
        Me.Controls.Add(Me.Размер_нов_ЗВ_файла_lbl)
        Me.Controls.Add(Me.Назвв_сущ_ЗВ_файла_lbl)
        Me.Controls.Add(Me.Назвв_нов_ЗВ_файла_lbl)
        Me.Controls.Add(Me.Не_менять_ЗВ_файл_кн)
        Me.Controls.Add(Me.Focuss)
        Me.Controls.Add(Me.age_TT)
        Me.Controls.Add(Me.age_BB)
        Me.Controls.Add(Me.age_RR)
        Me.Controls.Add(Me.age_LL)
        Me.Controls.Add(Me.Добавить_к_ЗВ_файлу_индекс_кн)
        Me.Controls.Add(Me.Заменить_ЗВ_файл_кн)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PB_существ_картинка)
        Me.Controls.Add(Me.PB_новая_картинка)
        Me.Controls.Add(Me.Закрыть_кн)
        Me.Controls.Add(Me.TOP_icon)
        Me.Controls.Add(Me.Top_lbl)
        Me.ForeColor = System.Drawing.Color.Gainsboro
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Выбор_звук"
        Me.Text = "Выбор действий при существовании ЗВ файла в папке спектакля"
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
    Friend WithEvents Добавить_к_ЗВ_файлу_индекс_кн As Button
    Friend WithEvents Заменить_ЗВ_файл_кн As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents PB_существ_картинка As PictureBox
    Friend WithEvents PB_новая_картинка As PictureBox
    Friend WithEvents Focuss As Label
    Friend WithEvents age_TT As PictureBox
    Friend WithEvents age_BB As PictureBox
    Friend WithEvents age_RR As PictureBox
    Friend WithEvents age_LL As PictureBox
    Friend WithEvents Не_менять_ЗВ_файл_кн As Button
    Friend WithEvents Назвв_нов_ЗВ_файла_lbl As Label
    Friend WithEvents Назвв_сущ_ЗВ_файла_lbl As Label
    Friend WithEvents Размер_нов_ЗВ_файла_lbl As Label
    Friend WithEvents Размер_сущ_ЗВ_файла_lbl As Label
    Friend WithEvents Расш_сущ_ЗВ_файла_lbl As Label
    Friend WithEvents Расш_нов_ЗВ_файла_lbl As Label
    Friend WithEvents ЗВ_волна_нов_КН As Button
    Friend WithEvents ЗВ_волна_сущ_КН As Button
    Friend WithEvents Свва_сущ_ЗВ_файла_lbl As Label
    Friend WithEvents Свва_нов_ЗВ_файла_lbl As Label
    Friend WithEvents Назв_параметра_lbl As Label
End Class
