<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Preload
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Preload))
        Me.Vers_lbl = New System.Windows.Forms.Label()
        Me.Закрыть_кн = New System.Windows.Forms.Button()
        Me.age_TT = New System.Windows.Forms.PictureBox()
        Me.age_BB = New System.Windows.Forms.PictureBox()
        Me.age_RR = New System.Windows.Forms.PictureBox()
        Me.age_LL = New System.Windows.Forms.PictureBox()
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Vers_lbl
        '
        Me.Vers_lbl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Vers_lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Vers_lbl.Font = New System.Drawing.Font("Bahnschrift Light SemiCondensed", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Vers_lbl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.Vers_lbl.Location = New System.Drawing.Point(137, 216)
        Me.Vers_lbl.Margin = New System.Windows.Forms.Padding(3)
        Me.Vers_lbl.Name = "Vers_lbl"
        Me.Vers_lbl.Size = New System.Drawing.Size(180, 20)
        Me.Vers_lbl.TabIndex = 634
        Me.Vers_lbl.Text = "Версия"
        Me.Vers_lbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Закрыть_кн
        '
        Me.Закрыть_кн.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Закрыть_кн.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Закрыть_кн.BackgroundImage = CType(resources.GetObject("Закрыть_кн.BackgroundImage"), System.Drawing.Image)
        Me.Закрыть_кн.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Закрыть_кн.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Закрыть_кн.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.Закрыть_кн.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Закрыть_кн.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Закрыть_кн.ForeColor = System.Drawing.Color.Gainsboro
        Me.Закрыть_кн.Image = CType(resources.GetObject("Закрыть_кн.Image"), System.Drawing.Image)
        Me.Закрыть_кн.Location = New System.Drawing.Point(430, 3)
        Me.Закрыть_кн.Name = "Закрыть_кн"
        Me.Закрыть_кн.Size = New System.Drawing.Size(27, 25)
        Me.Закрыть_кн.TabIndex = 635
        Me.Закрыть_кн.UseVisualStyleBackColor = False
        Me.Закрыть_кн.Visible = False
        '
        'age_TT
        '
        Me.age_TT.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_TT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_TT.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_TT.Location = New System.Drawing.Point(390, 79)
        Me.age_TT.Name = "age_TT"
        Me.age_TT.Size = New System.Drawing.Size(58, 10)
        Me.age_TT.TabIndex = 647
        Me.age_TT.TabStop = False
        '
        'age_BB
        '
        Me.age_BB.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_BB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_BB.Cursor = System.Windows.Forms.Cursors.Default
        Me.age_BB.Location = New System.Drawing.Point(390, 109)
        Me.age_BB.Name = "age_BB"
        Me.age_BB.Size = New System.Drawing.Size(58, 10)
        Me.age_BB.TabIndex = 646
        Me.age_BB.TabStop = False
        '
        'age_RR
        '
        Me.age_RR.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_RR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_RR.Location = New System.Drawing.Point(438, 79)
        Me.age_RR.Name = "age_RR"
        Me.age_RR.Size = New System.Drawing.Size(10, 30)
        Me.age_RR.TabIndex = 645
        Me.age_RR.TabStop = False
        '
        'age_LL
        '
        Me.age_LL.BackColor = System.Drawing.Color.FromArgb(CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.age_LL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.age_LL.Location = New System.Drawing.Point(390, 79)
        Me.age_LL.Name = "age_LL"
        Me.age_LL.Size = New System.Drawing.Size(10, 30)
        Me.age_LL.TabIndex = 644
        Me.age_LL.TabStop = False
        '
        'Preload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(460, 248)
        Me.Controls.Add(Me.Закрыть_кн)
        Me.Controls.Add(Me.age_TT)
        Me.Controls.Add(Me.age_BB)
        Me.Controls.Add(Me.age_RR)
        Me.Controls.Add(Me.age_LL)
        Me.Controls.Add(Me.Vers_lbl)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Preload"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.age_TT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_BB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_RR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.age_LL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Vers_lbl As Label
    Friend WithEvents Закрыть_кн As Button
    Friend WithEvents age_TT As PictureBox
    Friend WithEvents age_BB As PictureBox
    Friend WithEvents age_RR As PictureBox
    Friend WithEvents age_LL As PictureBox
End Class
