<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Finger_DB
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Buttonselect_lj = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button_cancel_lx = New System.Windows.Forms.Button()
        Me.Button_caiji_lx = New System.Windows.Forms.Button()
        Me.img_num_lx = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_cancel = New System.Windows.Forms.Button()
        Me.Button_caiji = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button_quit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(1, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(256, 288)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(262, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "每根手指样本个数"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(418, 14)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(44, 21)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "5"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(262, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "指纹库目录"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(265, 62)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(118, 21)
        Me.TextBox2.TabIndex = 4
        '
        'Buttonselect_lj
        '
        Me.Buttonselect_lj.Location = New System.Drawing.Point(397, 62)
        Me.Buttonselect_lj.Name = "Buttonselect_lj"
        Me.Buttonselect_lj.Size = New System.Drawing.Size(75, 24)
        Me.Buttonselect_lj.TabIndex = 5
        Me.Buttonselect_lj.Text = "选择路径"
        Me.Buttonselect_lj.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button_cancel_lx)
        Me.GroupBox1.Controls.Add(Me.Button_caiji_lx)
        Me.GroupBox1.Controls.Add(Me.img_num_lx)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(264, 98)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 101)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "连续采集图像"
        '
        'Button_cancel_lx
        '
        Me.Button_cancel_lx.Location = New System.Drawing.Point(106, 68)
        Me.Button_cancel_lx.Name = "Button_cancel_lx"
        Me.Button_cancel_lx.Size = New System.Drawing.Size(75, 23)
        Me.Button_cancel_lx.TabIndex = 3
        Me.Button_cancel_lx.Text = "取消"
        Me.Button_cancel_lx.UseVisualStyleBackColor = True
        '
        'Button_caiji_lx
        '
        Me.Button_caiji_lx.Location = New System.Drawing.Point(9, 68)
        Me.Button_caiji_lx.Name = "Button_caiji_lx"
        Me.Button_caiji_lx.Size = New System.Drawing.Size(75, 23)
        Me.Button_caiji_lx.TabIndex = 2
        Me.Button_caiji_lx.Text = "开始采集"
        Me.Button_caiji_lx.UseVisualStyleBackColor = True
        '
        'img_num_lx
        '
        Me.img_num_lx.Location = New System.Drawing.Point(65, 29)
        Me.img_num_lx.MaxLength = 6
        Me.img_num_lx.Name = "img_num_lx"
        Me.img_num_lx.Size = New System.Drawing.Size(100, 21)
        Me.img_num_lx.TabIndex = 1
        Me.img_num_lx.Text = "000000"
        Me.img_num_lx.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "图像编号"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button_cancel)
        Me.GroupBox2.Controls.Add(Me.Button_caiji)
        Me.GroupBox2.Controls.Add(Me.TextBox4)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(264, 205)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(208, 101)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "采集单枚图像"
        '
        'Button_cancel
        '
        Me.Button_cancel.Location = New System.Drawing.Point(106, 57)
        Me.Button_cancel.Name = "Button_cancel"
        Me.Button_cancel.Size = New System.Drawing.Size(75, 23)
        Me.Button_cancel.TabIndex = 3
        Me.Button_cancel.Text = "取消"
        Me.Button_cancel.UseVisualStyleBackColor = True
        '
        'Button_caiji
        '
        Me.Button_caiji.Location = New System.Drawing.Point(9, 57)
        Me.Button_caiji.Name = "Button_caiji"
        Me.Button_caiji.Size = New System.Drawing.Size(75, 23)
        Me.Button_caiji.TabIndex = 1
        Me.Button_caiji.Text = "采集"
        Me.Button_caiji.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(65, 18)
        Me.TextBox4.MaxLength = 6
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 21)
        Me.TextBox4.TabIndex = 1
        Me.TextBox4.Text = "000000"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(7, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "图像编号"
        '
        'Button_quit
        '
        Me.Button_quit.Location = New System.Drawing.Point(397, 315)
        Me.Button_quit.Name = "Button_quit"
        Me.Button_quit.Size = New System.Drawing.Size(75, 24)
        Me.Button_quit.TabIndex = 8
        Me.Button_quit.Text = "退出"
        Me.Button_quit.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox1)
        Me.GroupBox3.Controls.Add(Me.Button_quit)
        Me.GroupBox3.Controls.Add(Me.PictureBox1)
        Me.GroupBox3.Controls.Add(Me.GroupBox2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.TextBox1)
        Me.GroupBox3.Controls.Add(Me.Buttonselect_lj)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.TextBox2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(478, 345)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        '
        'Finger_DB
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 367)
        Me.Controls.Add(Me.GroupBox3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Finger_DB"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "采集样本"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Buttonselect_lj As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_cancel_lx As System.Windows.Forms.Button
    Friend WithEvents Button_caiji_lx As System.Windows.Forms.Button
    Friend WithEvents img_num_lx As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_cancel As System.Windows.Forms.Button
    Friend WithEvents Button_caiji As System.Windows.Forms.Button
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button_quit As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
