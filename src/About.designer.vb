<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public NotInheritable Class About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.Sait_Lbl = New System.Windows.Forms.Label()
        Me.Phone_lbl = New System.Windows.Forms.Label()
        Me.SiteLink = New System.Windows.Forms.LinkLabel()
        Me.Email_Lbl = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Vers_lbl = New System.Windows.Forms.Label()
        Me.AboutPicture_PB = New System.Windows.Forms.PictureBox()
        Me.age_TT = New System.Windows.Forms.PictureBox()
        Me.age_BB = New System.Windows.Forms.PictureBox()
        Me.age_RR = New System.Windows.Forms.PictureBox()
        Me.age_LL = New System.Windows.Forms.PictureBox()
        Me.Рли_Л = New System.Windows.Forms.Label()
        Me.НазваниеПрограммы_lbl = New System.Windows.Forms.Label()
        Me.Описание_lbl = New System.Windows.Forms.Label()
        Me.Верхняя_заставка_PB = New System.Windows.Forms.PictureBox()
        Me.Закрыть_кн = New System.Windows.Forms.Button()
        CType(Me.AboutPicture_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Верхняя_заставка_PB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Sait_Lbl
        '
        Me.Sait_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Sait_Lbl.AutoSize = True
        Me.Sait_Lbl.BackColor = System.Drawing.Color.Transparent
        Me.Sait_Lbl.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Sait_Lbl.ForeColor = System.Drawing.Color.Gray
        Me.Sait_Lbl.Location = New System.Drawing.Point(21, 321)
        Me.Sait_Lbl.Name = "Sait_Lbl"
        Me.Sait_Lbl.Size = New System.Drawing.Size(93, 14)
        Me.Sait_Lbl.TabIndex = 453
        Me.Sait_Lbl.Text = "Сайт программы"
        Me.Sait_Lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Sait_Lbl.Visible = False
        '
        'Phone_lbl
        '
        Me.Phone_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Phone_lbl.BackColor = System.Drawing.Color.Transparent
        Me.Phone_lbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.Phone_lbl.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Phone_lbl.ForeColor = System.Drawing.Color.Gainsboro
        Me.Phone_lbl.Image = CType(resources.GetObject("Phone_lbl.Image"), System.Drawing.Image)
        Me.Phone_lbl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Phone_lbl.Location = New System.Drawing.Point(19, 373)
        Me.Phone_lbl.Name = "Phone_lbl"
        Me.Phone_lbl.Size = New System.Drawing.Size(110, 14)
        Me.Phone_lbl.TabIndex = 452
        Me.Phone_lbl.Text = "8-900-000-00-00"
        Me.Phone_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SiteLink
        '
        Me.SiteLink.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(130, Byte), Integer))
        Me.SiteLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SiteLink.AutoSize = True
        Me.SiteLink.BackColor = System.Drawing.Color.Transparent
        Me.SiteLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SiteLink.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.SiteLink.LinkColor = System.Drawing.Color.DodgerBlue
        Me.SiteLink.Location = New System.Drawing.Point(19, 335)
        Me.SiteLink.Name = "SiteLink"
        Me.SiteLink.Size = New System.Drawing.Size(93, 14)
        Me.SiteLink.TabIndex = 450
        Me.SiteLink.TabStop = True
        Me.SiteLink.Text = "Сайт программы"
        Me.SiteLink.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'Email_Lbl
        '
        Me.Email_Lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Email_Lbl.AutoSize = True
        Me.Email_Lbl.BackColor = System.Drawing.Color.Transparent
        Me.Email_Lbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Email_Lbl.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Email_Lbl.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Email_Lbl.Image = CType(resources.GetObject("Email_Lbl.Image"), System.Drawing.Image)
        Me.Email_Lbl.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Email_Lbl.Location = New System.Drawing.Point(19, 354)
        Me.Email_Lbl.Name = "Email_Lbl"
        Me.Email_Lbl.Size = New System.Drawing.Size(113, 14)
        Me.Email_Lbl.TabIndex = 449
        Me.Email_Lbl.Text = "       info@vendor.example"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label7.Location = New System.Drawing.Point(19, 391)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(183, 14)
        Me.Label7.TabIndex = 448
        Me.Label7.Text = "Copyright © Иван Петров 2024"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Vers_lbl
        '
        Me.Vers_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Vers_lbl.AutoSize = True
        Me.Vers_lbl.BackColor = System.Drawing.Color.Transparent
        Me.Vers_lbl.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Vers_lbl.ForeColor = System.Drawing.Color.Gainsboro
        Me.Vers_lbl.Location = New System.Drawing.Point(19, 223)
        Me.Vers_lbl.Name = "Vers_lbl"
        Me.Vers_lbl.Size = New System.Drawing.Size(44, 14)
        Me.Vers_lbl.TabIndex = 447
        Me.Vers_lbl.Text = "Версия"
        Me.Vers_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'AboutPicture_PB
        '
        Me.AboutPicture_PB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.AboutPicture_PB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.AboutPicture_PB.ImageLocation = ""
        Me.AboutPicture_PB.Location = New System.Drawing.Point(0, 0)
        Me.AboutPicture_PB.Name = "AboutPicture_PB"
        Me.AboutPicture_PB.Size = New System.Drawing.Size(15, 418)
        Me.AboutPicture_PB.TabIndex = 455
        Me.AboutPicture_PB.TabStop = False
        '
        'age_TT
        '
        Me.age_TT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.age_TT.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_TT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_TT.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_TT.Location = New System.Drawing.Point(334, 363)
        Me.age_TT.Name = "age_TT"
        Me.age_TT.Size = New System.Drawing.Size(100, 10)
        Me.age_TT.TabIndex = 622
        Me.age_TT.TabStop = False
        '
        'age_BB
        '
        Me.age_BB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.age_BB.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_BB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_BB.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_BB.Location = New System.Drawing.Point(334, 393)
        Me.age_BB.Name = "age_BB"
        Me.age_BB.Size = New System.Drawing.Size(100, 10)
        Me.age_BB.TabIndex = 621
        Me.age_BB.TabStop = False
        '
        'age_RR
        '
        Me.age_RR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.age_RR.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_RR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_RR.Location = New System.Drawing.Point(424, 363)
        Me.age_RR.Name = "age_RR"
        Me.age_RR.Size = New System.Drawing.Size(10, 30)
        Me.age_RR.TabIndex = 620
        Me.age_RR.TabStop = False
        '
        'age_LL
        '
        Me.age_LL.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.age_LL.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_LL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_LL.Location = New System.Drawing.Point(334, 363)
        Me.age_LL.Name = "age_LL"
        Me.age_LL.Size = New System.Drawing.Size(10, 30)
        Me.age_LL.TabIndex = 619
        Me.age_LL.TabStop = False
        '
        'Рли_Л
        '
        Me.Рли_Л.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Рли_Л.AutoSize = True
        Me.Рли_Л.BackColor = System.Drawing.Color.Transparent
        Me.Рли_Л.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Рли_Л.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Рли_Л.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Рли_Л.Location = New System.Drawing.Point(19, 244)
        Me.Рли_Л.Name = "Рли_Л"
        Me.Рли_Л.Size = New System.Drawing.Size(200, 56)
        Me.Рли_Л.TabIndex = 623
        Me.Рли_Л.Text = "Программа HЕ зарегистрирована." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Для отправки заявки на регистрацию" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(программа должна " &
    "быть оплачена)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "нажмите эту надпись."
        Me.Рли_Л.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'НазваниеПрограммы_lbl
        '
        Me.НазваниеПрограммы_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.НазваниеПрограммы_lbl.BackColor = System.Drawing.Color.Transparent
        Me.НазваниеПрограммы_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.НазваниеПрограммы_lbl.ForeColor = System.Drawing.Color.DodgerBlue
        Me.НазваниеПрограммы_lbl.Location = New System.Drawing.Point(225, 205)
        Me.НазваниеПрограммы_lbl.Name = "НазваниеПрограммы_lbl"
        Me.НазваниеПрограммы_lbl.Size = New System.Drawing.Size(296, 42)
        Me.НазваниеПрограммы_lbl.TabIndex = 630
        Me.НазваниеПрограммы_lbl.Text = "Название программы"
        Me.НазваниеПрограммы_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.НазваниеПрограммы_lbl.Visible = False
        '
        'Описание_lbl
        '
        Me.Описание_lbl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Описание_lbl.BackColor = System.Drawing.Color.Transparent
        Me.Описание_lbl.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Описание_lbl.ForeColor = System.Drawing.Color.Gray
        Me.Описание_lbl.Location = New System.Drawing.Point(331, 254)
        Me.Описание_lbl.Name = "Описание_lbl"
        Me.Описание_lbl.Size = New System.Drawing.Size(168, 85)
        Me.Описание_lbl.TabIndex = 631
        Me.Описание_lbl.Text = "Звуковое сопровождение спектаклей" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "и других мероприятий в театрах, " &
    "клубах и т.п."
        Me.Описание_lbl.Visible = False
        '
        'Верхняя_заставка_PB
        '
        Me.Верхняя_заставка_PB.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Верхняя_заставка_PB.BackgroundImage = CType(resources.GetObject("Верхняя_заставка_PB.BackgroundImage"), System.Drawing.Image)
        Me.Верхняя_заставка_PB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Верхняя_заставка_PB.Cursor = System.Windows.Forms.Cursors.Default
        Me.Верхняя_заставка_PB.ImageLocation = ""
        Me.Верхняя_заставка_PB.Location = New System.Drawing.Point(19, 16)
        Me.Верхняя_заставка_PB.Name = "Верхняя_заставка_PB"
        Me.Верхняя_заставка_PB.Size = New System.Drawing.Size(503, 193)
        Me.Верхняя_заставка_PB.TabIndex = 647
        Me.Верхняя_заставка_PB.TabStop = False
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
        Me.Закрыть_кн.ForeColor = System.Drawing.SystemColors.Control
        Me.Закрыть_кн.Image = CType(resources.GetObject("Закрыть_кн.Image"), System.Drawing.Image)
        Me.Закрыть_кн.Location = New System.Drawing.Point(503, 3)
        Me.Закрыть_кн.Name = "Закрыть_кн"
        Me.Закрыть_кн.Size = New System.Drawing.Size(28, 23)
        Me.Закрыть_кн.TabIndex = 648
        Me.Закрыть_кн.UseVisualStyleBackColor = False
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(534, 418)
        Me.Controls.Add(Me.SiteLink)
        Me.Controls.Add(Me.Закрыть_кн)
        Me.Controls.Add(Me.Верхняя_заставка_PB)
        Me.Controls.Add(Me.age_TT)
        Me.Controls.Add(Me.age_BB)
        Me.Controls.Add(Me.age_RR)
        Me.Controls.Add(Me.age_LL)
        Me.Controls.Add(Me.Описание_lbl)
        Me.Controls.Add(Me.НазваниеПрограммы_lbl)
        Me.Controls.Add(Me.Рли_Л)
        Me.Controls.Add(Me.Sait_Lbl)
        Me.Controls.Add(Me.Phone_lbl)
        Me.Controls.Add(Me.Email_Lbl)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Vers_lbl)
        Me.Controls.Add(Me.AboutPicture_PB)
        Me.ForeColor = System.Drawing.Color.Gainsboro
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "О программе"
        CType(Me.AboutPicture_PB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Верхняя_заставка_PB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Sait_Lbl As Label
    Friend WithEvents Phone_lbl As Label
    Friend WithEvents SiteLink As LinkLabel
    Friend WithEvents Email_Lbl As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Vers_lbl As Label
    Friend WithEvents AboutPicture_PB As PictureBox
    Friend WithEvents age_TT As PictureBox
    Friend WithEvents age_BB As PictureBox
    Friend WithEvents age_RR As PictureBox
    Friend WithEvents age_LL As PictureBox
    Friend WithEvents Рли_Л As Label
    Friend WithEvents НазваниеПрограммы_lbl As Label
    Friend WithEvents Описание_lbl As Label
    Friend WithEvents Верхняя_заставка_PB As PictureBox
    Private WithEvents Закрыть_кн As Button
End Class
