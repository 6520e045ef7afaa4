<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Выбор_привязки_к_фразе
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Выбор_привязки_к_фразе))
        Me.Закрыть_кн = New System.Windows.Forms.Button()
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.Картинка_перемещаемой_ЗВпанели_PB = New System.Windows.Forms.PictureBox()
        Me.Да_привязать_кн = New System.Windows.Forms.Button()
        Me.Нет_кн = New System.Windows.Forms.Button()
        Me.Выделенная_фраза_lbl = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TOP_icon = New System.Windows.Forms.PictureBox()
        Me.Top_lbl = New System.Windows.Forms.Label()
        Me.Focuss = New System.Windows.Forms.Label()
        Me.age_TT = New System.Windows.Forms.PictureBox()
        Me.age_BB = New System.Windows.Forms.PictureBox()
        Me.age_RR = New System.Windows.Forms.PictureBox()
        Me.age_LL = New System.Windows.Forms.PictureBox()
        Me.Top_Tablo = New System.Windows.Forms.Label()
        Me.TXT_панель_lbl = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.Картинка_перемещаемой_ЗВпанели_PB, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Закрыть_кн.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Закрыть_кн.Location = New System.Drawing.Point(416, 3)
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
        'Картинка_перемещаемой_ЗВпанели_PB
        '
        Me.Картинка_перемещаемой_ЗВпанели_PB.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Картинка_перемещаемой_ЗВпанели_PB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Картинка_перемещаемой_ЗВпанели_PB.Location = New System.Drawing.Point(286, 223)
        Me.Картинка_перемещаемой_ЗВпанели_PB.Name = "Картинка_перемещаемой_ЗВпанели_PB"
        Me.Картинка_перемещаемой_ЗВпанели_PB.Size = New System.Drawing.Size(48, 48)
        Me.Картинка_перемещаемой_ЗВпанели_PB.TabIndex = 815
        Me.Картинка_перемещаемой_ЗВпанели_PB.TabStop = False
        Me.TT.SetToolTip(Me.Картинка_перемещаемой_ЗВпанели_PB, "Картинка, которую Вы выбрали в папке" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "и хотите назначить выбранной панели" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "методом Drag-Drop.")
        '
        'Да_привязать_кн
        '
        Me.Да_привязать_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Да_привязать_кн.BackgroundImage = CType(resources.GetObject("Да_привязать_кн.BackgroundImage"), System.Drawing.Image)
        Me.Да_привязать_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Да_привязать_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Да_привязать_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Да_привязать_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Да_привязать_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Да_привязать_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Да_привязать_кн.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Да_привязать_кн.Location = New System.Drawing.Point(79, 281)
        Me.Да_привязать_кн.Name = "Да_привязать_кн"
        Me.Да_привязать_кн.Size = New System.Drawing.Size(120, 48)
        Me.Да_привязать_кн.TabIndex = 819
        Me.Да_привязать_кн.TabStop = False
        Me.Да_привязать_кн.Text = "ДА." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Привязать"
        Me.Да_привязать_кн.UseVisualStyleBackColor = False
        '
        'Нет_кн
        '
        Me.Нет_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Нет_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Нет_кн.BackgroundImage = CType(resources.GetObject("Нет_кн.BackgroundImage"), System.Drawing.Image)
        Me.Нет_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Нет_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Нет_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Нет_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Нет_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Нет_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Нет_кн.Location = New System.Drawing.Point(250, 281)
        Me.Нет_кн.Name = "Нет_кн"
        Me.Нет_кн.Size = New System.Drawing.Size(120, 48)
        Me.Нет_кн.TabIndex = 826
        Me.Нет_кн.Text = "НЕТ." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Не привязывать."
        Me.Нет_кн.UseVisualStyleBackColor = False
        '
        'Выделенная_фраза_lbl
        '
        Me.Выделенная_фраза_lbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Выделенная_фраза_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Выделенная_фраза_lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Выделенная_фраза_lbl.Font = New System.Drawing.Font("Bahnschrift SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Выделенная_фраза_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.Выделенная_фраза_lbl.Location = New System.Drawing.Point(4, 91)
        Me.Выделенная_фраза_lbl.Name = "Выделенная_фраза_lbl"
        Me.Выделенная_фраза_lbl.Size = New System.Drawing.Size(436, 129)
        Me.Выделенная_фраза_lbl.TabIndex = 828
        Me.Выделенная_фраза_lbl.Text = "1111" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2222" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3333" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4444"
        Me.Выделенная_фраза_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label4.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label4.Location = New System.Drawing.Point(4, 233)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(436, 28)
        Me.Label4.TabIndex = 829
        Me.Label4.Text = "Привязать перемещаемую звуковую панель              к этой фразе?"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TOP_icon
        '
        Me.TOP_icon.BackColor = System.Drawing.Color.FromArgb(CType(CType(72, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(96, Byte), Integer))
        Me.TOP_icon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TOP_icon.Cursor = System.Windows.Forms.Cursors.Default
        Me.TOP_icon.Image = CType(resources.GetObject("TOP_icon.Image"), System.Drawing.Image)
        Me.TOP_icon.Location = New System.Drawing.Point(2, 4)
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
        Me.Top_lbl.Size = New System.Drawing.Size(441, 28)
        Me.Top_lbl.TabIndex = 810
        Me.Top_lbl.Text = "        Привязка звуковой панели к ключевой фразе"
        Me.Top_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Focuss
        '
        Me.Focuss.AutoSize = True
        Me.Focuss.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Focuss.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Focuss.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Focuss.ForeColor = System.Drawing.Color.LimeGreen
        Me.Focuss.Location = New System.Drawing.Point(327, 7)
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
        Me.age_TT.Location = New System.Drawing.Point(305, 1)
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
        Me.age_BB.Location = New System.Drawing.Point(305, 19)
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
        Me.age_RR.Location = New System.Drawing.Point(384, 1)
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
        Me.age_LL.Location = New System.Drawing.Point(296, 1)
        Me.age_LL.Name = "age_LL"
        Me.age_LL.Size = New System.Drawing.Size(10, 28)
        Me.age_LL.TabIndex = 821
        Me.age_LL.TabStop = False
        '
        'Top_Tablo
        '
        Me.Top_Tablo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Top_Tablo.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Top_Tablo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Top_Tablo.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Top_Tablo.ForeColor = System.Drawing.Color.Gainsboro
        Me.Top_Tablo.Location = New System.Drawing.Point(136, 34)
        Me.Top_Tablo.Name = "Top_Tablo"
        Me.Top_Tablo.Size = New System.Drawing.Size(127, 27)
        Me.Top_Tablo.TabIndex = 827
        Me.Top_Tablo.Text = "В тексте сцены"
        Me.Top_Tablo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXT_панель_lbl
        '
        Me.TXT_панель_lbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TXT_панель_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TXT_панель_lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TXT_панель_lbl.Font = New System.Drawing.Font("Bahnschrift SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TXT_панель_lbl.ForeColor = System.Drawing.Color.LemonChiffon
        Me.TXT_панель_lbl.Location = New System.Drawing.Point(239, 34)
        Me.TXT_панель_lbl.Name = "TXT_панель_lbl"
        Me.TXT_панель_lbl.Size = New System.Drawing.Size(201, 28)
        Me.TXT_панель_lbl.TabIndex = 838
        Me.TXT_панель_lbl.Text = "0000"
        Me.TXT_панель_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label1.Location = New System.Drawing.Point(136, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 27)
        Me.Label1.TabIndex = 839
        Me.Label1.Text = "есть выделенный текст:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Выбор_привязки_к_фразе
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(444, 336)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TXT_панель_lbl)
        Me.Controls.Add(Me.Картинка_перемещаемой_ЗВпанели_PB)
        Me.Controls.Add(Me.Выделенная_фраза_lbl)
        Me.Controls.Add(Me.Top_Tablo)
        Me.Controls.Add(Me.Нет_кн)
        Me.Controls.Add(Me.Focuss)
        Me.Controls.Add(Me.age_TT)
        Me.Controls.Add(Me.age_BB)
        Me.Controls.Add(Me.age_RR)
        Me.Controls.Add(Me.age_LL)
        Me.Controls.Add(Me.Да_привязать_кн)
        Me.Controls.Add(Me.Закрыть_кн)
        Me.Controls.Add(Me.TOP_icon)
        Me.Controls.Add(Me.Top_lbl)
        Me.Controls.Add(Me.Label4)
        Me.ForeColor = System.Drawing.Color.Gainsboro
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Выбор_привязки_к_фразе"
        Me.Text = "Привязка звуковой панели к ключевой фразе"
        Me.TopMost = True
        CType(Me.Картинка_перемещаемой_ЗВпанели_PB, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents Да_привязать_кн As Button
    Friend WithEvents Картинка_перемещаемой_ЗВпанели_PB As PictureBox
    Friend WithEvents Focuss As Label
    Friend WithEvents age_TT As PictureBox
    Friend WithEvents age_BB As PictureBox
    Friend WithEvents age_RR As PictureBox
    Friend WithEvents age_LL As PictureBox
    Friend WithEvents Нет_кн As Button
    Friend WithEvents Top_Tablo As Label
    Friend WithEvents Выделенная_фраза_lbl As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TXT_панель_lbl As Label
    Friend WithEvents Label1 As Label
End Class
