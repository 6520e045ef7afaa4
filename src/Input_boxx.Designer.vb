<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Input_boxx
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Input_boxx))
        Me.Закрыть_кн = New System.Windows.Forms.Button()
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.Переименовать_спектакль_кн = New System.Windows.Forms.Button()
        Me.Отмена_кн = New System.Windows.Forms.Button()
        Me.TOP_icon = New System.Windows.Forms.PictureBox()
        Me.Top_lbl = New System.Windows.Forms.Label()
        Me.Focuss = New System.Windows.Forms.Label()
        Me.age_TT = New System.Windows.Forms.PictureBox()
        Me.age_BB = New System.Windows.Forms.PictureBox()
        Me.age_RR = New System.Windows.Forms.PictureBox()
        Me.age_LL = New System.Windows.Forms.PictureBox()
        Me.Назвв_нов_карт_lbl = New System.Windows.Forms.Label()
        Me.Новое_назв_спект_ТБ = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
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
        'Переименовать_спектакль_кн
        '
        Me.Переименовать_спектакль_кн.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Переименовать_спектакль_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Переименовать_спектакль_кн.BackgroundImage = CType(resources.GetObject("Переименовать_спектакль_кн.BackgroundImage"), System.Drawing.Image)
        Me.Переименовать_спектакль_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Переименовать_спектакль_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Переименовать_спектакль_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Переименовать_спектакль_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Переименовать_спектакль_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Переименовать_спектакль_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Переименовать_спектакль_кн.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Переименовать_спектакль_кн.Location = New System.Drawing.Point(162, 221)
        Me.Переименовать_спектакль_кн.Name = "Переименовать_спектакль_кн"
        Me.Переименовать_спектакль_кн.Size = New System.Drawing.Size(123, 49)
        Me.Переименовать_спектакль_кн.TabIndex = 819
        Me.Переименовать_спектакль_кн.TabStop = False
        Me.Переименовать_спектакль_кн.Text = "Переименовать" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "спектакль"
        Me.Переименовать_спектакль_кн.UseVisualStyleBackColor = False
        '
        'Отмена_кн
        '
        Me.Отмена_кн.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Отмена_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Отмена_кн.BackgroundImage = CType(resources.GetObject("Отмена_кн.BackgroundImage"), System.Drawing.Image)
        Me.Отмена_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Отмена_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Отмена_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Отмена_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Отмена_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Отмена_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Отмена_кн.Location = New System.Drawing.Point(308, 221)
        Me.Отмена_кн.Name = "Отмена_кн"
        Me.Отмена_кн.Size = New System.Drawing.Size(123, 49)
        Me.Отмена_кн.TabIndex = 826
        Me.Отмена_кн.Text = "Отмена"
        Me.Отмена_кн.UseVisualStyleBackColor = False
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
        Me.Top_lbl.Text = "        Сохранение спектакля под другим именем (и в другую папку)"
        Me.Top_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Назвв_нов_карт_lbl.Size = New System.Drawing.Size(435, 123)
        Me.Назвв_нов_карт_lbl.TabIndex = 839
        Me.Назвв_нов_карт_lbl.Text = resources.GetString("Назвв_нов_карт_lbl.Text")
        Me.Назвв_нов_карт_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Новое_назв_спект_ТБ
        '
        Me.Новое_назв_спект_ТБ.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Новое_назв_спект_ТБ.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Новое_назв_спект_ТБ.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Новое_назв_спект_ТБ.ForeColor = System.Drawing.Color.Gainsboro
        Me.Новое_назв_спект_ТБ.Location = New System.Drawing.Point(12, 188)
        Me.Новое_назв_спект_ТБ.Margin = New System.Windows.Forms.Padding(1)
        Me.Новое_назв_спект_ТБ.Name = "Новое_назв_спект_ТБ"
        Me.Новое_назв_спект_ТБ.Size = New System.Drawing.Size(419, 26)
        Me.Новое_назв_спект_ТБ.TabIndex = 905
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label11.Location = New System.Drawing.Point(11, 160)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(343, 26)
        Me.Label11.TabIndex = 906
        Me.Label11.Text = "Введите новое название спектакля." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ЦИФРЫ В КОНЦЕ НАЗВАНИЯ СПЕКТАКЛЯ НЕ ДОПУСКАЮТСЯ."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Input_boxx
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(443, 276)
        Me.ControlBox = False
        Me.Controls.Add(Me.Новое_назв_спект_ТБ)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Назвв_нов_карт_lbl)
        Me.Controls.Add(Me.Отмена_кн)
        Me.Controls.Add(Me.Focuss)
        Me.Controls.Add(Me.age_TT)
        Me.Controls.Add(Me.age_BB)
        Me.Controls.Add(Me.age_RR)
        Me.Controls.Add(Me.age_LL)
        Me.Controls.Add(Me.Переименовать_спектакль_кн)
        Me.Controls.Add(Me.Закрыть_кн)
        Me.Controls.Add(Me.TOP_icon)
        Me.Controls.Add(Me.Top_lbl)
        Me.ForeColor = System.Drawing.Color.Gainsboro
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Input_boxx"
        Me.Text = "Сохранение спектакля под другим именем (и в другую папку)"
        Me.TopMost = True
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
    Friend WithEvents Переименовать_спектакль_кн As Button
    Friend WithEvents Focuss As Label
    Friend WithEvents age_TT As PictureBox
    Friend WithEvents age_BB As PictureBox
    Friend WithEvents age_RR As PictureBox
    Friend WithEvents age_LL As PictureBox
    Friend WithEvents Отмена_кн As Button
    Friend WithEvents Назвв_нов_карт_lbl As Label
    Friend WithEvents Новое_назв_спект_ТБ As TextBox
    Friend WithEvents Label11 As Label
End Class
