<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TXT_form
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TXT_form))
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.Сохр_реплику_кн = New System.Windows.Forms.Button()
        Me.На_всю_высоту_кн = New System.Windows.Forms.Button()
        Me.Удалить_TXT_form_кн = New System.Windows.Forms.Button()
        Me.Переименовать_TXT_панель_кн = New System.Windows.Forms.Button()
        Me.Назв_сцены_lbl = New System.Windows.Forms.Label()
        Me.Назв_TXT_панели_lbl = New System.Windows.Forms.Label()
        Me.Скрыть_TXT_панель_кн = New System.Windows.Forms.Button()
        Me.Обновить_TXT_из_RTF_кн = New System.Windows.Forms.Button()
        Me.Редактировать_файл_RTF_кн = New System.Windows.Forms.Button()
        Me.В_начало_текста_кн = New System.Windows.Forms.Button()
        Me.age_TT = New System.Windows.Forms.PictureBox()
        Me.age_BB = New System.Windows.Forms.PictureBox()
        Me.age_RR = New System.Windows.Forms.PictureBox()
        Me.age_LL = New System.Windows.Forms.PictureBox()
        Me.Focuss = New System.Windows.Forms.Label()
        Me.Сцена_RTB = New System.Windows.Forms.RichTextBox()
        Me.PANELL = New System.Windows.Forms.Panel()
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PANELL.SuspendLayout()
        Me.SuspendLayout()
        '
        'TT
        '
        Me.TT.BackColor = System.Drawing.Color.LemonChiffon
        Me.TT.IsBalloon = True
        '
        'Сохр_реплику_кн
        '
        Me.Сохр_реплику_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Сохр_реплику_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Сохр_реплику_кн.BackgroundImage = CType(resources.GetObject("Сохр_реплику_кн.BackgroundImage"), System.Drawing.Image)
        Me.Сохр_реплику_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Сохр_реплику_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Сохр_реплику_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Сохр_реплику_кн.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Сохр_реплику_кн.ForeColor = System.Drawing.SystemColors.Control
        Me.Сохр_реплику_кн.Image = CType(resources.GetObject("Сохр_реплику_кн.Image"), System.Drawing.Image)
        Me.Сохр_реплику_кн.Location = New System.Drawing.Point(1052, 30)
        Me.Сохр_реплику_кн.Name = "Сохр_реплику_кн"
        Me.Сохр_реплику_кн.Size = New System.Drawing.Size(27, 20)
        Me.Сохр_реплику_кн.TabIndex = 808
        Me.TT.SetToolTip(Me.Сохр_реплику_кн, "Сохранить спектакль." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Сохраняются в файл все кнопки," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "созданные для проведения данного спектакля.")
        Me.Сохр_реплику_кн.UseVisualStyleBackColor = False
        '
        'На_всю_высоту_кн
        '
        Me.На_всю_высоту_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.На_всю_высоту_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.На_всю_высоту_кн.BackgroundImage = CType(resources.GetObject("На_всю_высоту_кн.BackgroundImage"), System.Drawing.Image)
        Me.На_всю_высоту_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.На_всю_высоту_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.На_всю_высоту_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.На_всю_высоту_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.На_всю_высоту_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.На_всю_высоту_кн.Image = CType(resources.GetObject("На_всю_высоту_кн.Image"), System.Drawing.Image)
        Me.На_всю_высоту_кн.Location = New System.Drawing.Point(701, 2)
        Me.На_всю_высоту_кн.Name = "На_всю_высоту_кн"
        Me.На_всю_высоту_кн.Size = New System.Drawing.Size(40, 22)
        Me.На_всю_высоту_кн.TabIndex = 809
        Me.TT.SetToolTip(Me.На_всю_высоту_кн, "Развернуть текстовую панель" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "по вертикали на всю высоту её" &
        " места," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "либо вернуть к прежним размерам.")
        Me.На_всю_высоту_кн.UseVisualStyleBackColor = False
        '
        'Удалить_TXT_form_кн
        '
        Me.Удалить_TXT_form_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Удалить_TXT_form_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Удалить_TXT_form_кн.BackgroundImage = CType(resources.GetObject("Удалить_TXT_form_кн.BackgroundImage"), System.Drawing.Image)
        Me.Удалить_TXT_form_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Удалить_TXT_form_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Удалить_TXT_form_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Удалить_TXT_form_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Удалить_TXT_form_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Удалить_TXT_form_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Удалить_TXT_form_кн.Image = CType(resources.GetObject("Удалить_TXT_form_кн.Image"), System.Drawing.Image)
        Me.Удалить_TXT_form_кн.Location = New System.Drawing.Point(536, 2)
        Me.Удалить_TXT_form_кн.Name = "Удалить_TXT_form_кн"
        Me.Удалить_TXT_form_кн.Size = New System.Drawing.Size(24, 22)
        Me.Удалить_TXT_form_кн.TabIndex = 805
        Me.Удалить_TXT_form_кн.TabStop = False
        Me.TT.SetToolTip(Me.Удалить_TXT_form_кн, "Удалить текстовую панель." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Перед удалением будет" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "за" &
        "прос о подтверждении.")
        Me.Удалить_TXT_form_кн.UseVisualStyleBackColor = False
        '
        'Переименовать_TXT_панель_кн
        '
        Me.Переименовать_TXT_панель_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Переименовать_TXT_панель_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Переименовать_TXT_панель_кн.BackgroundImage = CType(resources.GetObject("Переименовать_TXT_панель_кн.BackgroundImage"), System.Drawing.Image)
        Me.Переименовать_TXT_панель_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Переименовать_TXT_панель_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Переименовать_TXT_панель_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Переименовать_TXT_панель_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Переименовать_TXT_панель_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Переименовать_TXT_панель_кн.Image = CType(resources.GetObject("Переименовать_TXT_панель_кн.Image"), System.Drawing.Image)
        Me.Переименовать_TXT_панель_кн.Location = New System.Drawing.Point(636, 2)
        Me.Переименовать_TXT_панель_кн.Name = "Переименовать_TXT_панель_кн"
        Me.Переименовать_TXT_панель_кн.Size = New System.Drawing.Size(64, 22)
        Me.Переименовать_TXT_панель_кн.TabIndex = 810
        Me.Переименовать_TXT_панель_кн.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TT.SetToolTip(Me.Переименовать_TXT_панель_кн, "Переименовать сцену" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "в более правильное название." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Наприме" &
        "р," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Сцена 08" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Сцена 09     и т.п." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "с учётом хр" &
        "онологии следования сцен." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Слово ""Сцена "" из названия сцены исключать нельзя.")
        Me.Переименовать_TXT_панель_кн.UseVisualStyleBackColor = False
        '
        'Назв_сцены_lbl
        '
        Me.Назв_сцены_lbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Назв_сцены_lbl.BackColor = System.Drawing.Color.Silver
        Me.Назв_сцены_lbl.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Назв_сцены_lbl.Font = New System.Drawing.Font("Bahnschrift SemiCondensed", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Назв_сцены_lbl.ForeColor = System.Drawing.Color.Black
        Me.Назв_сцены_lbl.Location = New System.Drawing.Point(3, 3)
        Me.Назв_сцены_lbl.MinimumSize = New System.Drawing.Size(72, 20)
        Me.Назв_сцены_lbl.Name = "Назв_сцены_lbl"
        Me.Назв_сцены_lbl.Size = New System.Drawing.Size(458, 20)
        Me.Назв_сцены_lbl.TabIndex = 811
        Me.Назв_сцены_lbl.Text = "Сцена"
        Me.TT.SetToolTip(Me.Назв_сцены_lbl, "Название сцены." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Служит также для перемещения" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "текстовой панели в пределах окна.")
        '
        'Назв_TXT_панели_lbl
        '
        Me.Назв_TXT_панели_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Назв_TXT_панели_lbl.BackColor = System.Drawing.Color.Silver
        Me.Назв_TXT_панели_lbl.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.Назв_TXT_панели_lbl.Font = New System.Drawing.Font("Bahnschrift SemiCondensed", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Назв_TXT_панели_lbl.ForeColor = System.Drawing.Color.Black
        Me.Назв_TXT_панели_lbl.Location = New System.Drawing.Point(463, 3)
        Me.Назв_TXT_панели_lbl.Name = "Назв_TXT_панели_lbl"
        Me.Назв_TXT_панели_lbl.Size = New System.Drawing.Size(72, 20)
        Me.Назв_TXT_панели_lbl.TabIndex = 848
        Me.Назв_TXT_панели_lbl.Text = "TXT"
        Me.TT.SetToolTip(Me.Назв_TXT_панели_lbl, "Название текстовой панели," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "к которой привязаны звуковые панели." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Служит так" &
        "же для перемещения" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "текстовой панели в пределах окна.")
        '
        'Скрыть_TXT_панель_кн
        '
        Me.Скрыть_TXT_панель_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Скрыть_TXT_панель_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Скрыть_TXT_панель_кн.BackgroundImage = CType(resources.GetObject("Скрыть_TXT_панель_кн.BackgroundImage"), System.Drawing.Image)
        Me.Скрыть_TXT_панель_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Скрыть_TXT_панель_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Скрыть_TXT_панель_кн.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Скрыть_TXT_панель_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Скрыть_TXT_панель_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Скрыть_TXT_панель_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Скрыть_TXT_панель_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Скрыть_TXT_панель_кн.Image = CType(resources.GetObject("Скрыть_TXT_панель_кн.Image"), System.Drawing.Image)
        Me.Скрыть_TXT_панель_кн.Location = New System.Drawing.Point(771, 2)
        Me.Скрыть_TXT_панель_кн.Name = "Скрыть_TXT_панель_кн"
        Me.Скрыть_TXT_панель_кн.Size = New System.Drawing.Size(27, 22)
        Me.Скрыть_TXT_панель_кн.TabIndex = 851
        Me.TT.SetToolTip(Me.Скрыть_TXT_панель_кн, resources.GetString("Скрыть_TXT_панель_кн.ToolTip"))
        Me.Скрыть_TXT_панель_кн.UseVisualStyleBackColor = False
        '
        'Обновить_TXT_из_RTF_кн
        '
        Me.Обновить_TXT_из_RTF_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Обновить_TXT_из_RTF_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Обновить_TXT_из_RTF_кн.BackgroundImage = CType(resources.GetObject("Обновить_TXT_из_RTF_кн.BackgroundImage"), System.Drawing.Image)
        Me.Обновить_TXT_из_RTF_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Обновить_TXT_из_RTF_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Обновить_TXT_из_RTF_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Обновить_TXT_из_RTF_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Обновить_TXT_из_RTF_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Обновить_TXT_из_RTF_кн.Image = CType(resources.GetObject("Обновить_TXT_из_RTF_кн.Image"), System.Drawing.Image)
        Me.Обновить_TXT_из_RTF_кн.Location = New System.Drawing.Point(606, 2)
        Me.Обновить_TXT_из_RTF_кн.Name = "Обновить_TXT_из_RTF_кн"
        Me.Обновить_TXT_из_RTF_кн.Size = New System.Drawing.Size(29, 22)
        Me.Обновить_TXT_из_RTF_кн.TabIndex = 853
        Me.TT.SetToolTip(Me.Обновить_TXT_из_RTF_кн, "Обновить поле TXT из файла RTF")
        Me.Обновить_TXT_из_RTF_кн.UseVisualStyleBackColor = False
        '
        'Редактировать_файл_RTF_кн
        '
        Me.Редактировать_файл_RTF_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Редактировать_файл_RTF_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Редактировать_файл_RTF_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Me.Редактировать_файл_RTF_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Редактировать_файл_RTF_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Редактировать_файл_RTF_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Редактировать_файл_RTF_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Редактировать_файл_RTF_кн.Font = New System.Drawing.Font("Bahnschrift SemiLight SemiConde", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Редактировать_файл_RTF_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Редактировать_файл_RTF_кн.Location = New System.Drawing.Point(569, 2)
        Me.Редактировать_файл_RTF_кн.Name = "Редактировать_файл_RTF_кн"
        Me.Редактировать_файл_RTF_кн.Size = New System.Drawing.Size(38, 22)
        Me.Редактировать_файл_RTF_кн.TabIndex = 854
        Me.Редактировать_файл_RTF_кн.TabStop = False
        Me.Редактировать_файл_RTF_кн.Text = "RTF"
        Me.TT.SetToolTip(Me.Редактировать_файл_RTF_кн, resources.GetString("Редактировать_файл_RTF_кн.ToolTip"))
        Me.Редактировать_файл_RTF_кн.UseVisualStyleBackColor = False
        '
        'В_начало_текста_кн
        '
        Me.В_начало_текста_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.В_начало_текста_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.В_начало_текста_кн.BackgroundImage = CType(resources.GetObject("В_начало_текста_кн.BackgroundImage"), System.Drawing.Image)
        Me.В_начало_текста_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.В_начало_текста_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.В_начало_текста_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.В_начало_текста_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.В_начало_текста_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.В_начало_текста_кн.Image = CType(resources.GetObject("В_начало_текста_кн.Image"), System.Drawing.Image)
        Me.В_начало_текста_кн.Location = New System.Drawing.Point(740, 2)
        Me.В_начало_текста_кн.Name = "В_начало_текста_кн"
        Me.В_начало_текста_кн.Size = New System.Drawing.Size(30, 22)
        Me.В_начало_текста_кн.TabIndex = 855
        Me.TT.SetToolTip(Me.В_начало_текста_кн, "В начало текста" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.В_начало_текста_кн.UseVisualStyleBackColor = False
        '
        'age_TT
        '
        Me.age_TT.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_TT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_TT.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.age_TT.Location = New System.Drawing.Point(733, 270)
        Me.age_TT.Name = "age_TT"
        Me.age_TT.Size = New System.Drawing.Size(57, 10)
        Me.age_TT.TabIndex = 799
        Me.age_TT.TabStop = False
        '
        'age_BB
        '
        Me.age_BB.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_BB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_BB.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.age_BB.Location = New System.Drawing.Point(733, 300)
        Me.age_BB.Name = "age_BB"
        Me.age_BB.Size = New System.Drawing.Size(57, 10)
        Me.age_BB.TabIndex = 798
        Me.age_BB.TabStop = False
        '
        'age_RR
        '
        Me.age_RR.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_RR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_RR.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.age_RR.Location = New System.Drawing.Point(789, 270)
        Me.age_RR.Name = "age_RR"
        Me.age_RR.Size = New System.Drawing.Size(10, 40)
        Me.age_RR.TabIndex = 797
        Me.age_RR.TabStop = False
        '
        'age_LL
        '
        Me.age_LL.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_LL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_LL.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.age_LL.Location = New System.Drawing.Point(724, 270)
        Me.age_LL.Name = "age_LL"
        Me.age_LL.Size = New System.Drawing.Size(10, 40)
        Me.age_LL.TabIndex = 796
        Me.age_LL.TabStop = False
        '
        'Focuss
        '
        Me.Focuss.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Focuss.AutoSize = True
        Me.Focuss.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Focuss.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Focuss.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Focuss.ForeColor = System.Drawing.Color.LimeGreen
        Me.Focuss.Location = New System.Drawing.Point(740, 281)
        Me.Focuss.Name = "Focuss"
        Me.Focuss.Size = New System.Drawing.Size(43, 16)
        Me.Focuss.TabIndex = 803
        Me.Focuss.Text = "Focuss"
        Me.Focuss.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Сцена_RTB
        '
        Me.Сцена_RTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Сцена_RTB.BackColor = System.Drawing.Color.LightGray
        Me.Сцена_RTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Сцена_RTB.DetectUrls = False
        Me.Сцена_RTB.Font = New System.Drawing.Font("Arial Narrow", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Сцена_RTB.ForeColor = System.Drawing.Color.Black
        Me.Сцена_RTB.Location = New System.Drawing.Point(0, 0)
        Me.Сцена_RTB.MaximumSize = New System.Drawing.Size(4000, 3000)
        Me.Сцена_RTB.MinimumSize = New System.Drawing.Size(12, 12)
        Me.Сцена_RTB.Name = "Сцена_RTB"
        Me.Сцена_RTB.ReadOnly = True
        Me.Сцена_RTB.Size = New System.Drawing.Size(634, 494)
        Me.Сцена_RTB.TabIndex = 804
        Me.Сцена_RTB.Text = ""
        '
        'PANELL
        '
        Me.PANELL.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PANELL.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PANELL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PANELL.Controls.Add(Me.Сцена_RTB)
        Me.PANELL.Location = New System.Drawing.Point(2, 24)
        Me.PANELL.Name = "PANELL"
        Me.PANELL.Size = New System.Drawing.Size(722, 496)
        Me.PANELL.TabIndex = 852
        '
        'TXT_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(800, 520)
        Me.ControlBox = False
        Me.Controls.Add(Me.Назв_сцены_lbl)
        Me.Controls.Add(Me.В_начало_текста_кн)
        Me.Controls.Add(Me.Редактировать_файл_RTF_кн)
        Me.Controls.Add(Me.Обновить_TXT_из_RTF_кн)
        Me.Controls.Add(Me.Focuss)
        Me.Controls.Add(Me.age_TT)
        Me.Controls.Add(Me.age_BB)
        Me.Controls.Add(Me.age_RR)
        Me.Controls.Add(Me.age_LL)
        Me.Controls.Add(Me.Скрыть_TXT_панель_кн)
        Me.Controls.Add(Me.Назв_TXT_панели_lbl)
        Me.Controls.Add(Me.Переименовать_TXT_панель_кн)
        Me.Controls.Add(Me.На_всю_высоту_кн)
        Me.Controls.Add(Me.Сохр_реплику_кн)
        Me.Controls.Add(Me.Удалить_TXT_form_кн)
        Me.Controls.Add(Me.PANELL)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.ForeColor = System.Drawing.Color.Gainsboro
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(344, 138)
        Me.Name = "TXT_form"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PANELL.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents age_BB As PictureBox
    Friend WithEvents age_RR As PictureBox
    Friend WithEvents age_LL As PictureBox
    Friend WithEvents TT As ToolTip
    Friend WithEvents age_TT As PictureBox
    Friend WithEvents Focuss As Label
    Friend WithEvents Удалить_TXT_form_кн As Button
    Public WithEvents Сцена_RTB As RichTextBox
    Friend WithEvents Сохр_реплику_кн As Button
    Friend WithEvents На_всю_высоту_кн As Button
    Friend WithEvents Переименовать_TXT_панель_кн As Button
    Friend WithEvents Назв_сцены_lbl As Label
    Friend WithEvents Назв_TXT_панели_lbl As Label
    Private WithEvents Скрыть_TXT_панель_кн As Button
    Friend WithEvents PANELL As Panel
    Friend WithEvents Обновить_TXT_из_RTF_кн As Button
    Friend WithEvents Редактировать_файл_RTF_кн As Button
    Friend WithEvents В_начало_текста_кн As Button
End Class
