<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Рамка_захвата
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Рамка_захвата))
        Me.СкрытьРамку_кн = New System.Windows.Forms.Button()
        Me.Рамка_PB = New System.Windows.Forms.PictureBox()
        Me.ИндОбновл_PB = New System.Windows.Forms.PictureBox()
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ = New System.Windows.Forms.TextBox()
        Me.Размер_карт_lbl = New System.Windows.Forms.Label()
        Me.Размер_рамки_плюс_кн = New System.Windows.Forms.Button()
        Me.Размер_рамки_минус_кн = New System.Windows.Forms.Button()
        Me.Захватить_кн = New System.Windows.Forms.Button()
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.Скрывать_рамку_захвата_V = New System.Windows.Forms.CheckBox()
        CType(Me.Рамка_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ИндОбновл_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'СкрытьРамку_кн
        '
        Me.СкрытьРамку_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.СкрытьРамку_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.СкрытьРамку_кн.BackgroundImage = My.Resources.Resources.Кн_чёрн
        Me.СкрытьРамку_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.СкрытьРамку_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.СкрытьРамку_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.СкрытьРамку_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.СкрытьРамку_кн.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.СкрытьРамку_кн.Image = CType(resources.GetObject("СкрытьРамку_кн.Image"), System.Drawing.Image)
        Me.СкрытьРамку_кн.Location = New System.Drawing.Point(155, 1)
        Me.СкрытьРамку_кн.Name = "СкрытьРамку_кн"
        Me.СкрытьРамку_кн.Size = New System.Drawing.Size(24, 24)
        Me.СкрытьРамку_кн.TabIndex = 5
        Me.СкрытьРамку_кн.TabStop = False
        Me.TT.SetToolTip(Me.СкрытьРамку_кн, "Закрыть рамку захвата." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "В следующий раз рамка захвата" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "откроется на том месте" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "и с теми размерами" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "при которых она была закрыта.")
        Me.СкрытьРамку_кн.UseVisualStyleBackColor = False
        '
        'Рамка_PB
        '
        Me.Рамка_PB.BackColor = System.Drawing.Color.Black
        Me.Рамка_PB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Рамка_PB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Рамка_PB.ErrorImage = Nothing
        Me.Рамка_PB.InitialImage = Nothing
        Me.Рамка_PB.Location = New System.Drawing.Point(0, 0)
        Me.Рамка_PB.Name = "Рамка_PB"
        Me.Рамка_PB.Size = New System.Drawing.Size(93, 82)
        Me.Рамка_PB.TabIndex = 1
        Me.Рамка_PB.TabStop = False
        '
        'ИндОбновл_PB
        '
        Me.ИндОбновл_PB.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.ИндОбновл_PB.BackgroundImage = CType(resources.GetObject("ИндОбновл_PB.BackgroundImage"), System.Drawing.Image)
        Me.ИндОбновл_PB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ИндОбновл_PB.Location = New System.Drawing.Point(78, 2)
        Me.ИндОбновл_PB.Name = "ИндОбновл_PB"
        Me.ИндОбновл_PB.Size = New System.Drawing.Size(24, 24)
        Me.ИндОбновл_PB.TabIndex = 6
        Me.ИндОбновл_PB.TabStop = False
        Me.ИндОбновл_PB.Visible = False
        '
        'ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ
        '
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.ForeColor = System.Drawing.Color.Gray
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Location = New System.Drawing.Point(92, 89)
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Multiline = True
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Name = "ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ"
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Size = New System.Drawing.Size(82, 88)
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.TabIndex = 4
        Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ.Text = "Чтобы" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Работало" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Пере" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "движение" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Формы" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "С" &
    "трелками"
        '
        'Размер_карт_lbl
        '
        Me.Размер_карт_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Размер_карт_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Размер_карт_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Размер_карт_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Размер_карт_lbl.ForeColor = System.Drawing.Color.White
        Me.Размер_карт_lbl.Location = New System.Drawing.Point(3, 127)
        Me.Размер_карт_lbl.Name = "Размер_карт_lbl"
        Me.Размер_карт_lbl.Size = New System.Drawing.Size(80, 24)
        Me.Размер_карт_lbl.TabIndex = 0
        Me.Размер_карт_lbl.Text = "4444 х 4444"
        Me.Размер_карт_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TT.SetToolTip(Me.Размер_карт_lbl, "Размер рамки захвата." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Чисто для информации." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Каким бы ни был размер рамки захвата," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "размер захваченной картинки уменьшится авто" &
    "матически" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "до оптимальных для программы размеров = 144 пикселей.")
        '
        'Размер_рамки_плюс_кн
        '
        Me.Размер_рамки_плюс_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Размер_рамки_плюс_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Размер_рамки_плюс_кн.BackgroundImage = CType(resources.GetObject("Размер_рамки_плюс_кн.BackgroundImage"), System.Drawing.Image)
        Me.Размер_рамки_плюс_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Размер_рамки_плюс_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Размер_рамки_плюс_кн.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Размер_рамки_плюс_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Размер_рамки_плюс_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Размер_рамки_плюс_кн.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Размер_рамки_плюс_кн.Image = CType(resources.GetObject("Размер_рамки_плюс_кн.Image"), System.Drawing.Image)
        Me.Размер_рамки_плюс_кн.Location = New System.Drawing.Point(92, 104)
        Me.Размер_рамки_плюс_кн.Name = "Размер_рамки_плюс_кн"
        Me.Размер_рамки_плюс_кн.Size = New System.Drawing.Size(40, 24)
        Me.Размер_рамки_плюс_кн.TabIndex = 0
        Me.Размер_рамки_плюс_кн.TabStop = False
        Me.TT.SetToolTip(Me.Размер_рамки_плюс_кн, "Увеличить размер рамки захвата" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ступенчато на 20 пикселей." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Горячая клавиша +." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Для плавного изменения размеров рамки захвата" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "использу" &
    "йте колёсико мышки.")
        Me.Размер_рамки_плюс_кн.UseVisualStyleBackColor = False
        Me.Размер_рамки_плюс_кн.Visible = False
        '
        'Размер_рамки_минус_кн
        '
        Me.Размер_рамки_минус_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Размер_рамки_минус_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Размер_рамки_минус_кн.BackgroundImage = CType(resources.GetObject("Размер_рамки_минус_кн.BackgroundImage"), System.Drawing.Image)
        Me.Размер_рамки_минус_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Размер_рамки_минус_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Размер_рамки_минус_кн.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Размер_рамки_минус_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Размер_рамки_минус_кн.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Размер_рамки_минус_кн.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Размер_рамки_минус_кн.Image = CType(resources.GetObject("Размер_рамки_минус_кн.Image"), System.Drawing.Image)
        Me.Размер_рамки_минус_кн.Location = New System.Drawing.Point(134, 104)
        Me.Размер_рамки_минус_кн.Name = "Размер_рамки_минус_кн"
        Me.Размер_рамки_минус_кн.Size = New System.Drawing.Size(40, 24)
        Me.Размер_рамки_минус_кн.TabIndex = 1
        Me.Размер_рамки_минус_кн.TabStop = False
        Me.TT.SetToolTip(Me.Размер_рамки_минус_кн, "Уменьшить размер рамки захвата" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ступенчато на 20 пикселей." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Горячая клавиша -." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Для плавного изменения размеров рамки захвата" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "исполь" &
    "зуйте колёсико мышки.")
        Me.Размер_рамки_минус_кн.UseVisualStyleBackColor = False
        Me.Размер_рамки_минус_кн.Visible = False
        '
        'Захватить_кн
        '
        Me.Захватить_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Захватить_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Захватить_кн.BackgroundImage = CType(resources.GetObject("Захватить_кн.BackgroundImage"), System.Drawing.Image)
        Me.Захватить_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Захватить_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Захватить_кн.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Захватить_кн.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Захватить_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Захватить_кн.ForeColor = System.Drawing.Color.White
        Me.Захватить_кн.Location = New System.Drawing.Point(2, 153)
        Me.Захватить_кн.Name = "Захватить_кн"
        Me.Захватить_кн.Size = New System.Drawing.Size(82, 24)
        Me.Захватить_кн.TabIndex = 2
        Me.Захватить_кн.TabStop = False
        Me.Захватить_кн.Text = "Захватить"
        Me.TT.SetToolTip(Me.Захватить_кн, "Захватить картинку." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Захваченная картинка назначится текущей ЗВ панели." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Чтобы это назначение сохранилось в спектакле," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "нажмите кнопку ПРИМЕНИТЬ и сохраните спектакль.")
        Me.Захватить_кн.UseVisualStyleBackColor = False
        '
        'TT
        '
        Me.TT.BackColor = System.Drawing.Color.LemonChiffon
        Me.TT.IsBalloon = True
        '
        'Скрывать_рамку_захвата_V
        '
        Me.Скрывать_рамку_захвата_V.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Скрывать_рамку_захвата_V.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Скрывать_рамку_захвата_V.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Скрывать_рамку_захвата_V.ForeColor = System.Drawing.Color.Black
        Me.Скрывать_рамку_захвата_V.Location = New System.Drawing.Point(128, 2)
        Me.Скрывать_рамку_захвата_V.Name = "Скрывать_рамку_захвата_V"
        Me.Скрывать_рамку_захвата_V.Size = New System.Drawing.Size(26, 22)
        Me.Скрывать_рамку_захвата_V.TabIndex = 3
        Me.Скрывать_рамку_захвата_V.TabStop = False
        Me.TT.SetToolTip(Me.Скрывать_рамку_захвата_V, "Скрывать рамку захвата после захвата картинки" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(чтобы она не мешала просмотру и выбору других картинок)")
        Me.Скрывать_рамку_захвата_V.UseVisualStyleBackColor = False
        '
        'Рамка_захвата
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(180, 180)
        Me.ControlBox = False
        Me.Controls.Add(Me.Скрывать_рамку_захвата_V)
        Me.Controls.Add(Me.Захватить_кн)
        Me.Controls.Add(Me.Размер_рамки_минус_кн)
        Me.Controls.Add(Me.Размер_рамки_плюс_кн)
        Me.Controls.Add(Me.Размер_карт_lbl)
        Me.Controls.Add(Me.ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ)
        Me.Controls.Add(Me.ИндОбновл_PB)
        Me.Controls.Add(Me.СкрытьРамку_кн)
        Me.Controls.Add(Me.Рамка_PB)
        Me.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(144, 144)
        Me.Name = "Рамка_захвата"
        Me.Opacity = 0.4R
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "  Захват картинки"
        Me.TopMost = True
        CType(Me.Рамка_PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ИндОбновл_PB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub

    Friend WithEvents СкрытьРамку_кн As Button
    Friend WithEvents Рамка_PB As PictureBox
    Friend WithEvents ИндОбновл_PB As PictureBox
    Friend WithEvents ЧтобыРаботалоПередвижениеФормыСтрелками_ТБ As TextBox
    Friend WithEvents Размер_карт_lbl As Label
    Private WithEvents Размер_рамки_плюс_кн As Button
    Private WithEvents Размер_рамки_минус_кн As Button
    Private WithEvents Захватить_кн As Button
    Friend WithEvents TT As ToolTip
    Friend WithEvents Скрывать_рамку_захвата_V As CheckBox
End Class
