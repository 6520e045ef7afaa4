<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Registr_Frm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Registr_Frm))
        Me.Отправить_запрос_кн = New System.Windows.Forms.Button()
        Me.Табло = New System.Windows.Forms.Label()
        Me.ЭлПочта_ТБ = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.НмрКвитанции_ТБ = New System.Windows.Forms.TextBox()
        Me.Текст_письма_TB = New System.Windows.Forms.TextBox()
        Me.Обязательные_условия_lbl = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.СписокДисков_ЛБ = New System.Windows.Forms.ListBox()
        Me.ИмяПольз_ТБ = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SiteLink = New System.Windows.Forms.LinkLabel()
        Me.ДискПривязки_Л = New System.Windows.Forms.Label()
        Me.ОбновитьСписокДисков_кн = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Статус_Л = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'Отправить_запрос_кн
        '
        Me.Отправить_запрос_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Отправить_запрос_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Отправить_запрос_кн.Enabled = false
        Me.Отправить_запрос_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Отправить_запрос_кн.Location = New System.Drawing.Point(12, 571)
        Me.Отправить_запрос_кн.Name = "Отправить_запрос_кн"
        Me.Отправить_запрос_кн.Size = New System.Drawing.Size(460, 32)
        Me.Отправить_запрос_кн.TabIndex = 0
        Me.Отправить_запрос_кн.Text = "Oтпpaвить заявку на регистрацию прoгрaммы"
        Me.Отправить_запрос_кн.UseVisualStyleBackColor = true
        '
        'Табло
        '
        Me.Табло.BackColor = System.Drawing.Color.Transparent
        Me.Табло.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Табло.Font = New System.Drawing.Font("Bahnschrift SemiLight SemiConde", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Табло.ForeColor = System.Drawing.Color.Black
        Me.Табло.Location = New System.Drawing.Point(12, 8)
        Me.Табло.Name = "Табло"
        Me.Табло.Size = New System.Drawing.Size(460, 135)
        Me.Табло.TabIndex = 375
        Me.Табло.Text = "Заявка на регистрацию программы"
        Me.Табло.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ЭлПочта_ТБ
        '
        Me.ЭлПочта_ТБ.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.ЭлПочта_ТБ.ForeColor = System.Drawing.Color.Gray
        Me.ЭлПочта_ТБ.Location = New System.Drawing.Point(236, 465)
        Me.ЭлПочта_ТБ.Name = "ЭлПочта_ТБ"
        Me.ЭлПочта_ТБ.Size = New System.Drawing.Size(236, 23)
        Me.ЭлПочта_ТБ.TabIndex = 376
        Me.ЭлПочта_ТБ.Text = "Адрес электронной почты"
        Me.ЭлПочта_ТБ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 458)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 32)
        Me.Label1.TabIndex = 377
        Me.Label1.Text = "Оставьте, пожалуйста, адрес своей электронной почты для обратной связи."
        '
        'НмрКвитанции_ТБ
        '
        Me.НмрКвитанции_ТБ.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.НмрКвитанции_ТБ.ForeColor = System.Drawing.Color.Gray
        Me.НмрКвитанции_ТБ.Location = New System.Drawing.Point(265, 285)
        Me.НмрКвитанции_ТБ.Name = "НмрКвитанции_ТБ"
        Me.НмрКвитанции_ТБ.Size = New System.Drawing.Size(207, 23)
        Me.НмрКвитанции_ТБ.TabIndex = 378
        Me.НмрКвитанции_ТБ.Text = "Номер квитанции"
        Me.НмрКвитанции_ТБ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.НмрКвитанции_ТБ.Visible = false
        '
        'Текст_письма_TB
        '
        Me.Текст_письма_TB.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Текст_письма_TB.Location = New System.Drawing.Point(12, 175)
        Me.Текст_письма_TB.Multiline = true
        Me.Текст_письма_TB.Name = "Текст_письма_TB"
        Me.Текст_письма_TB.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.Текст_письма_TB.Size = New System.Drawing.Size(460, 116)
        Me.Текст_письма_TB.TabIndex = 380
        Me.Текст_письма_TB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Обязательные_условия_lbl
        '
        Me.Обязательные_условия_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Обязательные_условия_lbl.ForeColor = System.Drawing.Color.Red
        Me.Обязательные_условия_lbl.Location = New System.Drawing.Point(252, 530)
        Me.Обязательные_условия_lbl.Name = "Обязательные_условия_lbl"
        Me.Обязательные_условия_lbl.Size = New System.Drawing.Size(206, 16)
        Me.Обязательные_условия_lbl.TabIndex = 381
        Me.Обязательные_условия_lbl.Text = "Все поля обязательны для заполнения"
        Me.Обязательные_условия_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 357)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(250, 56)
        Me.Label3.TabIndex = 390
        Me.Label3.Text = "Выберите из списка диск или другое устройство, к которому должен быть привязан Ва"& _ 
    "ш экземпляр программы. "
        Me.Label3.Visible = false
        '
        'СписокДисков_ЛБ
        '
        Me.СписокДисков_ЛБ.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.СписокДисков_ЛБ.FormattingEnabled = true
        Me.СписокДисков_ЛБ.ItemHeight = 16
        Me.СписокДисков_ЛБ.Items.AddRange(New Object() {"Список устройств привязки"})
        Me.СписокДисков_ЛБ.Location = New System.Drawing.Point(265, 367)
        Me.СписокДисков_ЛБ.Name = "СписокДисков_ЛБ"
        Me.СписокДисков_ЛБ.Size = New System.Drawing.Size(207, 84)
        Me.СписокДисков_ЛБ.TabIndex = 384
        Me.СписокДисков_ЛБ.Visible = false
        '
        'ИмяПольз_ТБ
        '
        Me.ИмяПольз_ТБ.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.ИмяПольз_ТБ.ForeColor = System.Drawing.Color.Gray
        Me.ИмяПольз_ТБ.Location = New System.Drawing.Point(216, 505)
        Me.ИмяПольз_ТБ.Name = "ИмяПольз_ТБ"
        Me.ИмяПольз_ТБ.Size = New System.Drawing.Size(256, 23)
        Me.ИмяПольз_ТБ.TabIndex = 385
        Me.ИмяПольз_ТБ.Text = "Ваше имя"
        Me.ИмяПольз_ТБ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 499)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(198, 54)
        Me.Label4.TabIndex = 386
        Me.Label4.Text = "Ваше имя или название компании." & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Будет показано в программе в поле"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Вл"& _ 
    "аделец лицензии:  ..."
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 336)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(243, 21)
        Me.Label5.TabIndex = 387
        Me.Label5.Text = "Выбранное Вами устройство привязки:"
        Me.Label5.Visible = false
        '
        'SiteLink
        '
        Me.SiteLink.ActiveLinkColor = System.Drawing.Color.DarkOrange
        Me.SiteLink.AutoSize = true
        Me.SiteLink.BackColor = System.Drawing.Color.Transparent
        Me.SiteLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SiteLink.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.SiteLink.LinkColor = System.Drawing.Color.MediumBlue
        Me.SiteLink.Location = New System.Drawing.Point(297, 333)
        Me.SiteLink.Name = "SiteLink"
        Me.SiteLink.Size = New System.Drawing.Size(118, 16)
        Me.SiteLink.TabIndex = 451
        Me.SiteLink.TabStop = true
        Me.SiteLink.Text = "Об оплате программы"
        Me.SiteLink.VisitedLinkColor = System.Drawing.Color.DarkMagenta
        '
        'ДискПривязки_Л
        '
        Me.ДискПривязки_Л.BackColor = System.Drawing.SystemColors.Control
        Me.ДискПривязки_Л.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.ДискПривязки_Л.ForeColor = System.Drawing.Color.Red
        Me.ДискПривязки_Л.Location = New System.Drawing.Point(265, 349)
        Me.ДискПривязки_Л.Name = "ДискПривязки_Л"
        Me.ДискПривязки_Л.Size = New System.Drawing.Size(207, 16)
        Me.ДискПривязки_Л.TabIndex = 387
        Me.ДискПривязки_Л.Text = "Устройство привязки НЕ выбрано"
        Me.ДискПривязки_Л.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ДискПривязки_Л.Visible = false
        '
        'ОбновитьСписокДисков_кн
        '
        Me.ОбновитьСписокДисков_кн.BackColor = System.Drawing.SystemColors.Control
        Me.ОбновитьСписокДисков_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ОбновитьСписокДисков_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ОбновитьСписокДисков_кн.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.ОбновитьСписокДисков_кн.ForeColor = System.Drawing.Color.Black
        Me.ОбновитьСписокДисков_кн.Image = CType(resources.GetObject("ОбновитьСписокДисков_кн.Image"),System.Drawing.Image)
        Me.ОбновитьСписокДисков_кн.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ОбновитьСписокДисков_кн.Location = New System.Drawing.Point(12, 408)
        Me.ОбновитьСписокДисков_кн.Name = "ОбновитьСписокДисков_кн"
        Me.ОбновитьСписокДисков_кн.Size = New System.Drawing.Size(243, 43)
        Me.ОбновитьСписокДисков_кн.TabIndex = 452
        Me.ОбновитьСписокДисков_кн.Text = "Получить/обновить" & Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"список дисков (устройств привязки)"
        Me.ОбновитьСписокДисков_кн.UseVisualStyleBackColor = false
        Me.ОбновитьСписокДисков_кн.Visible = false
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(12, 281)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 49)
        Me.Label2.TabIndex = 453
        Me.Label2.Text = "Укажите № квитанции или последние"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"4 цифры счёта или кошелька,"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"с которого был выполнен платёж."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = false
        '
        'Статус_Л
        '
        Me.Статус_Л.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Статус_Л.ForeColor = System.Drawing.Color.Black
        Me.Статус_Л.Location = New System.Drawing.Point(13, 157)
        Me.Статус_Л.Name = "Статус_Л"
        Me.Статус_Л.Size = New System.Drawing.Size(457, 16)
        Me.Статус_Л.TabIndex = 454
        Me.Статус_Л.Text = "Статус программы"
        Me.Статус_Л.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Статус_Л.Visible = false
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204,Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(14, 291)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(456, 16)
        Me.Label6.TabIndex = 455
        Me.Label6.Text = "Ваша заявка на регистрацию программы. При необходимости текст можно изменить."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Registr_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 615)
        Me.Controls.Add(Me.SiteLink)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Текст_письма_TB)
        Me.Controls.Add(Me.Статус_Л)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ОбновитьСписокДисков_кн)
        Me.Controls.Add(Me.ДискПривязки_Л)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ИмяПольз_ТБ)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.СписокДисков_ЛБ)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Обязательные_условия_lbl)
        Me.Controls.Add(Me.ЭлПочта_ТБ)
        Me.Controls.Add(Me.НмрКвитанции_ТБ)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Табло)
        Me.Controls.Add(Me.Отправить_запрос_кн)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MaximumSize = New System.Drawing.Size(506, 658)
        Me.MinimumSize = New System.Drawing.Size(506, 658)
        Me.Name = "Registr_Frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Peгиcтрaция программы Jalbevia"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Private WithEvents Отправить_запрос_кн As Button
    Private WithEvents Табло As Label
    Private WithEvents ЭлПочта_ТБ As TextBox
    Private WithEvents Label1 As Label
    Private WithEvents НмрКвитанции_ТБ As TextBox
    Private WithEvents Текст_письма_TB As TextBox
    Private WithEvents Обязательные_условия_lbl As Label
    Private WithEvents Label3 As Label
    Friend WithEvents СписокДисков_ЛБ As ListBox
    Private WithEvents ИмяПольз_ТБ As TextBox
    Private WithEvents Label4 As Label
    Private WithEvents Label5 As Label
    Friend WithEvents SiteLink As LinkLabel
    Private WithEvents ДискПривязки_Л As Label
    Friend WithEvents ОбновитьСписокДисков_кн As Button
    Private WithEvents Label2 As Label
    Friend WithEvents Статус_Л As Label
    Friend WithEvents Label6 As Label
End Class
