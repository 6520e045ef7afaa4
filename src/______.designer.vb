<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Шрифты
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Шрифты))
        Me.Закрыть_кн = New System.Windows.Forms.Button()
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.Применить_назв_шрифта_кн = New System.Windows.Forms.Button()
        Me.Отменить_НАЗВ_шрифта_кн = New System.Windows.Forms.Button()
        Me.НАЗВ_шрифта_RTB = New System.Windows.Forms.RichTextBox()
        Me.Размер_шрифта_МИНУС_кн = New System.Windows.Forms.Button()
        Me.Размер_шрифта_ПЛЮС_кн = New System.Windows.Forms.Button()
        Me.Отменить_РАЗМ_шрифта_кн = New System.Windows.Forms.Button()
        Me.РАЗМ_шрифта_lbox = New System.Windows.Forms.ListBox()
        Me.Закрыть_окно_кн = New System.Windows.Forms.Button()
        Me.Обнов_настр_кн = New System.Windows.Forms.Button()
        Me.Сохр_настр_кн = New System.Windows.Forms.Button()
        Me.TOP_icon = New System.Windows.Forms.PictureBox()
        Me.Top_lbl = New System.Windows.Forms.Label()
        Me.Focuss = New System.Windows.Forms.Label()
        Me.age_TT = New System.Windows.Forms.PictureBox()
        Me.age_BB = New System.Windows.Forms.PictureBox()
        Me.age_RR = New System.Windows.Forms.PictureBox()
        Me.age_LL = New System.Windows.Forms.PictureBox()
        Me.Размер_шрифта_lbl = New System.Windows.Forms.Label()
        Me.Просто_фон = New System.Windows.Forms.Label()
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
        'Применить_назв_шрифта_кн
        '
        Me.Применить_назв_шрифта_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Применить_назв_шрифта_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Применить_назв_шрифта_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Me.Применить_назв_шрифта_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Применить_назв_шрифта_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Применить_назв_шрифта_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Применить_назв_шрифта_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Применить_назв_шрифта_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!)
        Me.Применить_назв_шрифта_кн.ForeColor = System.Drawing.Color.Gray
        Me.Применить_назв_шрифта_кн.Location = New System.Drawing.Point(263, 795)
        Me.Применить_назв_шрифта_кн.Name = "Применить_назв_шрифта_кн"
        Me.Применить_назв_шрифта_кн.Size = New System.Drawing.Size(76, 28)
        Me.Применить_назв_шрифта_кн.TabIndex = 908
        Me.Применить_назв_шрифта_кн.TabStop = False
        Me.Применить_назв_шрифта_кн.Text = "Применить"
        Me.TT.SetToolTip(Me.Применить_назв_шрифта_кн, "Размеры шрифта примут изменённое состояние")
        Me.Применить_назв_шрифта_кн.UseVisualStyleBackColor = False
        Me.Применить_назв_шрифта_кн.Visible = False
        '
        'Отменить_НАЗВ_шрифта_кн
        '
        Me.Отменить_НАЗВ_шрифта_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Отменить_НАЗВ_шрифта_кн.BackgroundImage = CType(resources.GetObject("Отменить_НАЗВ_шрифта_кн.BackgroundImage"), System.Drawing.Image)
        Me.Отменить_НАЗВ_шрифта_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Отменить_НАЗВ_шрифта_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Отменить_НАЗВ_шрифта_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Отменить_НАЗВ_шрифта_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Отменить_НАЗВ_шрифта_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Отменить_НАЗВ_шрифта_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Отменить_НАЗВ_шрифта_кн.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Отменить_НАЗВ_шрифта_кн.Location = New System.Drawing.Point(263, 837)
        Me.Отменить_НАЗВ_шрифта_кн.Name = "Отменить_НАЗВ_шрифта_кн"
        Me.Отменить_НАЗВ_шрифта_кн.Size = New System.Drawing.Size(76, 28)
        Me.Отменить_НАЗВ_шрифта_кн.TabIndex = 907
        Me.Отменить_НАЗВ_шрифта_кн.Text = "Отменить"
        Me.TT.SetToolTip(Me.Отменить_НАЗВ_шрифта_кн, "ОТМЕНИТЬ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "произведённое изменение начертания и размера шрифта" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "до того состояния, каким оно было при выделении час" &
        "ти текста." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Текст и всё форматирование текста вернётся к начальному состоянию.")
        Me.Отменить_НАЗВ_шрифта_кн.UseVisualStyleBackColor = True
        '
        'НАЗВ_шрифта_RTB
        '
        Me.НАЗВ_шрифта_RTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.НАЗВ_шрифта_RTB.BackColor = System.Drawing.Color.Gainsboro
        Me.НАЗВ_шрифта_RTB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.НАЗВ_шрифта_RTB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.НАЗВ_шрифта_RTB.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.НАЗВ_шрифта_RTB.ForeColor = System.Drawing.Color.Black
        Me.НАЗВ_шрифта_RTB.Location = New System.Drawing.Point(1, 209)
        Me.НАЗВ_шрифта_RTB.Name = "НАЗВ_шрифта_RTB"
        Me.НАЗВ_шрифта_RTB.ReadOnly = True
        Me.НАЗВ_шрифта_RTB.Size = New System.Drawing.Size(439, 658)
        Me.НАЗВ_шрифта_RTB.TabIndex = 909
        Me.НАЗВ_шрифта_RTB.Text = "Список шрифтов"
        Me.TT.SetToolTip(Me.НАЗВ_шрифта_RTB, resources.GetString("НАЗВ_шрифта_RTB.ToolTip"))
        Me.НАЗВ_шрифта_RTB.WordWrap = False
        '
        'Размер_шрифта_МИНУС_кн
        '
        Me.Размер_шрифта_МИНУС_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Размер_шрифта_МИНУС_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Размер_шрифта_МИНУС_кн.BackgroundImage = CType(resources.GetObject("Размер_шрифта_МИНУС_кн.BackgroundImage"), System.Drawing.Image)
        Me.Размер_шрифта_МИНУС_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Размер_шрифта_МИНУС_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Размер_шрифта_МИНУС_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Размер_шрифта_МИНУС_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Размер_шрифта_МИНУС_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Размер_шрифта_МИНУС_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Размер_шрифта_МИНУС_кн.Image = CType(resources.GetObject("Размер_шрифта_МИНУС_кн.Image"), System.Drawing.Image)
        Me.Размер_шрифта_МИНУС_кн.Location = New System.Drawing.Point(384, 175)
        Me.Размер_шрифта_МИНУС_кн.Margin = New System.Windows.Forms.Padding(1)
        Me.Размер_шрифта_МИНУС_кн.Name = "Размер_шрифта_МИНУС_кн"
        Me.Размер_шрифта_МИНУС_кн.Size = New System.Drawing.Size(54, 28)
        Me.Размер_шрифта_МИНУС_кн.TabIndex = 915
        Me.TT.SetToolTip(Me.Размер_шрифта_МИНУС_кн, "УМЕНЬШИТЬ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "размер шрифта выделенного фрагмента текста сцены на 1")
        Me.Размер_шрифта_МИНУС_кн.UseVisualStyleBackColor = False
        '
        'Размер_шрифта_ПЛЮС_кн
        '
        Me.Размер_шрифта_ПЛЮС_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Размер_шрифта_ПЛЮС_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Размер_шрифта_ПЛЮС_кн.BackgroundImage = CType(resources.GetObject("Размер_шрифта_ПЛЮС_кн.BackgroundImage"), System.Drawing.Image)
        Me.Размер_шрифта_ПЛЮС_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Размер_шрифта_ПЛЮС_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Размер_шрифта_ПЛЮС_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Размер_шрифта_ПЛЮС_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Размер_шрифта_ПЛЮС_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Размер_шрифта_ПЛЮС_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Размер_шрифта_ПЛЮС_кн.Image = CType(resources.GetObject("Размер_шрифта_ПЛЮС_кн.Image"), System.Drawing.Image)
        Me.Размер_шрифта_ПЛЮС_кн.Location = New System.Drawing.Point(384, 146)
        Me.Размер_шрифта_ПЛЮС_кн.Margin = New System.Windows.Forms.Padding(1)
        Me.Размер_шрифта_ПЛЮС_кн.Name = "Размер_шрифта_ПЛЮС_кн"
        Me.Размер_шрифта_ПЛЮС_кн.Size = New System.Drawing.Size(54, 28)
        Me.Размер_шрифта_ПЛЮС_кн.TabIndex = 914
        Me.TT.SetToolTip(Me.Размер_шрифта_ПЛЮС_кн, "УВЕЛИЧИТЬ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "размер шрифта выделенного фрагмента текста сцены на 1")
        Me.Размер_шрифта_ПЛЮС_кн.UseVisualStyleBackColor = False
        '
        'Отменить_РАЗМ_шрифта_кн
        '
        Me.Отменить_РАЗМ_шрифта_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Отменить_РАЗМ_шрифта_кн.BackgroundImage = CType(resources.GetObject("Отменить_РАЗМ_шрифта_кн.BackgroundImage"), System.Drawing.Image)
        Me.Отменить_РАЗМ_шрифта_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Отменить_РАЗМ_шрифта_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Отменить_РАЗМ_шрифта_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Отменить_РАЗМ_шрифта_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Отменить_РАЗМ_шрифта_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Отменить_РАЗМ_шрифта_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Отменить_РАЗМ_шрифта_кн.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Отменить_РАЗМ_шрифта_кн.Location = New System.Drawing.Point(306, 175)
        Me.Отменить_РАЗМ_шрифта_кн.Name = "Отменить_РАЗМ_шрифта_кн"
        Me.Отменить_РАЗМ_шрифта_кн.Size = New System.Drawing.Size(76, 28)
        Me.Отменить_РАЗМ_шрифта_кн.TabIndex = 911
        Me.Отменить_РАЗМ_шрифта_кн.Text = "Отменить"
        Me.TT.SetToolTip(Me.Отменить_РАЗМ_шрифта_кн, "ОТМЕНИТЬ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "произведённое изменение начертания и размера шрифта" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "до того состояния, каким оно было при выделении час" &
        "ти текста." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Текст и всё форматирование текста вернётся к начальному состоянию.")
        Me.Отменить_РАЗМ_шрифта_кн.UseVisualStyleBackColor = True
        '
        'РАЗМ_шрифта_lbox
        '
        Me.РАЗМ_шрифта_lbox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.РАЗМ_шрифта_lbox.BackColor = System.Drawing.Color.Gainsboro
        Me.РАЗМ_шрифта_lbox.ForeColor = System.Drawing.Color.Black
        Me.РАЗМ_шрифта_lbox.FormattingEnabled = True
        Me.РАЗМ_шрифта_lbox.Items.AddRange(New Object() {"6", "8", "10", "11", "12", "13", "14", "15", "16", "18", "20", "22", "24"})
        Me.РАЗМ_шрифта_lbox.Location = New System.Drawing.Point(232, 33)
        Me.РАЗМ_шрифта_lbox.Name = "РАЗМ_шрифта_lbox"
        Me.РАЗМ_шрифта_lbox.Size = New System.Drawing.Size(71, 173)
        Me.РАЗМ_шрифта_lbox.TabIndex = 912
        Me.TT.SetToolTip(Me.РАЗМ_шрифта_lbox, resources.GetString("РАЗМ_шрифта_lbox.ToolTip"))
        '
        'Закрыть_окно_кн
        '
        Me.Закрыть_окно_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Закрыть_окно_кн.BackgroundImage = CType(resources.GetObject("Закрыть_окно_кн.BackgroundImage"), System.Drawing.Image)
        Me.Закрыть_окно_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Закрыть_окно_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Закрыть_окно_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Закрыть_окно_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Закрыть_окно_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Закрыть_окно_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Закрыть_окно_кн.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Закрыть_окно_кн.Location = New System.Drawing.Point(341, 837)
        Me.Закрыть_окно_кн.Name = "Закрыть_окно_кн"
        Me.Закрыть_окно_кн.Size = New System.Drawing.Size(76, 28)
        Me.Закрыть_окно_кн.TabIndex = 916
        Me.Закрыть_окно_кн.Text = "Закрыть"
        Me.TT.SetToolTip(Me.Закрыть_окно_кн, "Закрыть окно выбора шрифта")
        Me.Закрыть_окно_кн.UseVisualStyleBackColor = True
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
        Me.Обнов_настр_кн.Location = New System.Drawing.Point(356, 3)
        Me.Обнов_настр_кн.Name = "Обнов_настр_кн"
        Me.Обнов_настр_кн.Size = New System.Drawing.Size(27, 24)
        Me.Обнов_настр_кн.TabIndex = 918
        Me.TT.SetToolTip(Me.Обнов_настр_кн, "Обновить" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "настройки размеров и положения окна выбора шрифта")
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
        Me.Сохр_настр_кн.Location = New System.Drawing.Point(382, 3)
        Me.Сохр_настр_кн.Name = "Сохр_настр_кн"
        Me.Сохр_настр_кн.Size = New System.Drawing.Size(27, 24)
        Me.Сохр_настр_кн.TabIndex = 917
        Me.TT.SetToolTip(Me.Сохр_настр_кн, "Сохранить" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "настройки размеров и положения окна выбора шрифта")
        Me.Сохр_настр_кн.UseVisualStyleBackColor = False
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
        Me.Top_lbl.Text = "        Выбор начертания и размера шрифта"
        Me.Top_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Focuss
        '
        Me.Focuss.AutoSize = True
        Me.Focuss.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Focuss.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Focuss.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Focuss.ForeColor = System.Drawing.Color.LimeGreen
        Me.Focuss.Location = New System.Drawing.Point(256, 7)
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
        Me.age_TT.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.age_TT.Location = New System.Drawing.Point(235, 1)
        Me.age_TT.Name = "age_TT"
        Me.age_TT.Size = New System.Drawing.Size(80, 10)
        Me.age_TT.TabIndex = 824
        Me.age_TT.TabStop = False
        '
        'age_BB
        '
        Me.age_BB.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_BB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_BB.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.age_BB.Location = New System.Drawing.Point(235, 19)
        Me.age_BB.Name = "age_BB"
        Me.age_BB.Size = New System.Drawing.Size(80, 10)
        Me.age_BB.TabIndex = 823
        Me.age_BB.TabStop = False
        '
        'age_RR
        '
        Me.age_RR.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_RR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_RR.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.age_RR.Location = New System.Drawing.Point(314, 1)
        Me.age_RR.Name = "age_RR"
        Me.age_RR.Size = New System.Drawing.Size(10, 28)
        Me.age_RR.TabIndex = 822
        Me.age_RR.TabStop = False
        '
        'age_LL
        '
        Me.age_LL.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_LL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_LL.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.age_LL.Location = New System.Drawing.Point(226, 1)
        Me.age_LL.Name = "age_LL"
        Me.age_LL.Size = New System.Drawing.Size(10, 28)
        Me.age_LL.TabIndex = 821
        Me.age_LL.TabStop = False
        '
        'Размер_шрифта_lbl
        '
        Me.Размер_шрифта_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Размер_шрифта_lbl.BackColor = System.Drawing.Color.Gainsboro
        Me.Размер_шрифта_lbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Размер_шрифта_lbl.ForeColor = System.Drawing.Color.Black
        Me.Размер_шрифта_lbl.Location = New System.Drawing.Point(304, 34)
        Me.Размер_шрифта_lbl.Name = "Размер_шрифта_lbl"
        Me.Размер_шрифта_lbl.Size = New System.Drawing.Size(136, 138)
        Me.Размер_шрифта_lbl.TabIndex = 919
        Me.Размер_шрифта_lbl.Text = "12"
        Me.Размер_шрифта_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Просто_фон
        '
        Me.Просто_фон.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Просто_фон.BackColor = System.Drawing.Color.Gainsboro
        Me.Просто_фон.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Просто_фон.ForeColor = System.Drawing.Color.Black
        Me.Просто_фон.Location = New System.Drawing.Point(304, 145)
        Me.Просто_фон.Name = "Просто_фон"
        Me.Просто_фон.Size = New System.Drawing.Size(136, 60)
        Me.Просто_фон.TabIndex = 920
        Me.Просто_фон.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Шрифты
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(443, 869)
        Me.ControlBox = False
        Me.Controls.Add(Me.Размер_шрифта_ПЛЮС_кн)
        Me.Controls.Add(Me.Размер_шрифта_МИНУС_кн)
        Me.Controls.Add(Me.Отменить_РАЗМ_шрифта_кн)
        Me.Controls.Add(Me.Размер_шрифта_lbl)
        Me.Controls.Add(Me.Обнов_настр_кн)
        Me.Controls.Add(Me.Сохр_настр_кн)
        Me.Controls.Add(Me.Закрыть_окно_кн)
        Me.Controls.Add(Me.РАЗМ_шрифта_lbox)
        Me.Controls.Add(Me.Применить_назв_шрифта_кн)
        Me.Controls.Add(Me.Отменить_НАЗВ_шрифта_кн)
        Me.Controls.Add(Me.НАЗВ_шрифта_RTB)
        Me.Controls.Add(Me.Focuss)
        Me.Controls.Add(Me.age_TT)
        Me.Controls.Add(Me.age_BB)
        Me.Controls.Add(Me.age_RR)
        Me.Controls.Add(Me.age_LL)
        Me.Controls.Add(Me.Закрыть_кн)
        Me.Controls.Add(Me.TOP_icon)
        Me.Controls.Add(Me.Top_lbl)
        Me.Controls.Add(Me.Просто_фон)
        Me.ForeColor = System.Drawing.Color.Gainsboro
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Шрифты"
        Me.Text = "Выбор начертания и размера шрифта"
        Me.TopMost = True
        CType(Me.TOP_icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Закрыть_кн As System.Windows.Forms.Button
    Friend WithEvents TT As System.Windows.Forms.ToolTip
    Friend WithEvents TOP_icon As System.Windows.Forms.PictureBox
    Friend WithEvents Top_lbl As System.Windows.Forms.Label
    Friend WithEvents Focuss As Label
    Friend WithEvents age_TT As PictureBox
    Friend WithEvents age_BB As PictureBox
    Friend WithEvents age_RR As PictureBox
    Friend WithEvents age_LL As PictureBox
    Friend WithEvents Применить_назв_шрифта_кн As Button
    Friend WithEvents Отменить_НАЗВ_шрифта_кн As Button
    Friend WithEvents НАЗВ_шрифта_RTB As RichTextBox
    Friend WithEvents Размер_шрифта_МИНУС_кн As Button
    Friend WithEvents Размер_шрифта_ПЛЮС_кн As Button
    Friend WithEvents Отменить_РАЗМ_шрифта_кн As Button
    Friend WithEvents РАЗМ_шрифта_lbox As ListBox
    Friend WithEvents Закрыть_окно_кн As Button
    Friend WithEvents Обнов_настр_кн As Button
    Friend WithEvents Сохр_настр_кн As Button
    Friend WithEvents Размер_шрифта_lbl As Label
    Friend WithEvents Просто_фон As Label
End Class
