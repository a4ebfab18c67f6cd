<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmQuiz
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQuiz))
        Me.lbl_Title = New System.Windows.Forms.Label()
        Me.lbl_A = New System.Windows.Forms.Label()
        Me.lbl_B = New System.Windows.Forms.Label()
        Me.lbl_C = New System.Windows.Forms.Label()
        Me.lbl_D = New System.Windows.Forms.Label()
        Me.tt_Hover = New System.Windows.Forms.ToolTip(Me.components)
        Me.lbl_Ratio = New System.Windows.Forms.Label()
        Me.btn_Next = New System.Windows.Forms.Label()
        Me.R_flag = New System.Windows.Forms.Label()
        Me.W_flag = New System.Windows.Forms.Label()
        Me.pic_Min = New System.Windows.Forms.PictureBox()
        Me.Pic_max = New System.Windows.Forms.PictureBox()
        Me.pic_Return = New System.Windows.Forms.PictureBox()
        CType(Me.pic_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Return, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Title
        '
        Me.lbl_Title.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lbl_Title.Font = New System.Drawing.Font("楷体_GB2312", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbl_Title.Location = New System.Drawing.Point(129, 78)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(439, 48)
        Me.lbl_Title.TabIndex = 0
        '
        'lbl_A
        '
        Me.lbl_A.AutoEllipsis = True
        Me.lbl_A.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lbl_A.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbl_A.Location = New System.Drawing.Point(128, 150)
        Me.lbl_A.Name = "lbl_A"
        Me.lbl_A.Size = New System.Drawing.Size(544, 60)
        Me.lbl_A.TabIndex = 1
        Me.lbl_A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_B
        '
        Me.lbl_B.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lbl_B.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbl_B.Location = New System.Drawing.Point(128, 243)
        Me.lbl_B.Name = "lbl_B"
        Me.lbl_B.Size = New System.Drawing.Size(544, 60)
        Me.lbl_B.TabIndex = 2
        Me.lbl_B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C
        '
        Me.lbl_C.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lbl_C.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbl_C.Location = New System.Drawing.Point(128, 336)
        Me.lbl_C.Name = "lbl_C"
        Me.lbl_C.Size = New System.Drawing.Size(544, 60)
        Me.lbl_C.TabIndex = 3
        Me.lbl_C.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_D
        '
        Me.lbl_D.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lbl_D.Font = New System.Drawing.Font("Arial", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbl_D.Location = New System.Drawing.Point(128, 429)
        Me.lbl_D.Name = "lbl_D"
        Me.lbl_D.Size = New System.Drawing.Size(544, 60)
        Me.lbl_D.TabIndex = 4
        Me.lbl_D.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Ratio
        '
        Me.lbl_Ratio.BackColor = System.Drawing.Color.LightSkyBlue
        Me.lbl_Ratio.Font = New System.Drawing.Font("宋体", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbl_Ratio.Location = New System.Drawing.Point(567, 78)
        Me.lbl_Ratio.Name = "lbl_Ratio"
        Me.lbl_Ratio.Size = New System.Drawing.Size(105, 39)
        Me.lbl_Ratio.TabIndex = 5
        Me.lbl_Ratio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Next
        '
        Me.btn_Next.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btn_Next.Location = New System.Drawing.Point(538, 506)
        Me.btn_Next.Name = "btn_Next"
        Me.btn_Next.Size = New System.Drawing.Size(133, 17)
        Me.btn_Next.TabIndex = 6
        Me.btn_Next.Text = "下一题(Next Question)"
        Me.btn_Next.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'R_flag
        '
        Me.R_flag.AutoSize = True
        Me.R_flag.BackColor = System.Drawing.Color.LightSkyBlue
        Me.R_flag.Font = New System.Drawing.Font("宋体", 43.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.R_flag.ForeColor = System.Drawing.Color.Red
        Me.R_flag.Location = New System.Drawing.Point(588, 243)
        Me.R_flag.Name = "R_flag"
        Me.R_flag.Size = New System.Drawing.Size(84, 58)
        Me.R_flag.TabIndex = 7
        Me.R_flag.Text = "√"
        Me.R_flag.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.R_flag.Visible = False
        '
        'W_flag
        '
        Me.W_flag.AutoSize = True
        Me.W_flag.BackColor = System.Drawing.Color.LightSkyBlue
        Me.W_flag.Font = New System.Drawing.Font("宋体", 43.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.W_flag.ForeColor = System.Drawing.Color.Red
        Me.W_flag.Location = New System.Drawing.Point(712, 323)
        Me.W_flag.Name = "W_flag"
        Me.W_flag.Size = New System.Drawing.Size(84, 58)
        Me.W_flag.TabIndex = 8
        Me.W_flag.Text = "×"
        Me.W_flag.Visible = False
        '
        'pic_Min
        '
        Me.pic_Min.Image = CType(resources.GetObject("pic_Min.Image"), System.Drawing.Image)
        Me.pic_Min.Location = New System.Drawing.Point(710, 13)
        Me.pic_Min.Name = "pic_Min"
        Me.pic_Min.Size = New System.Drawing.Size(37, 37)
        Me.pic_Min.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pic_Min.TabIndex = 9
        Me.pic_Min.TabStop = False
        '
        'Pic_max
        '
        Me.Pic_max.Image = CType(resources.GetObject("Pic_max.Image"), System.Drawing.Image)
        Me.Pic_max.Location = New System.Drawing.Point(748, 13)
        Me.Pic_max.Name = "Pic_max"
        Me.Pic_max.Size = New System.Drawing.Size(37, 37)
        Me.Pic_max.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_max.TabIndex = 10
        Me.Pic_max.TabStop = False
        '
        'pic_Return
        '
        Me.pic_Return.Image = CType(resources.GetObject("pic_Return.Image"), System.Drawing.Image)
        Me.pic_Return.InitialImage = CType(resources.GetObject("pic_Return.InitialImage"), System.Drawing.Image)
        Me.pic_Return.Location = New System.Drawing.Point(563, 13)
        Me.pic_Return.Name = "pic_Return"
        Me.pic_Return.Size = New System.Drawing.Size(145, 37)
        Me.pic_Return.TabIndex = 11
        Me.pic_Return.TabStop = False
        '
        'frmQuiz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.pic_Return)
        Me.Controls.Add(Me.Pic_max)
        Me.Controls.Add(Me.pic_Min)
        Me.Controls.Add(Me.W_flag)
        Me.Controls.Add(Me.R_flag)
        Me.Controls.Add(Me.btn_Next)
        Me.Controls.Add(Me.lbl_Ratio)
        Me.Controls.Add(Me.lbl_D)
        Me.Controls.Add(Me.lbl_C)
        Me.Controls.Add(Me.lbl_B)
        Me.Controls.Add(Me.lbl_A)
        Me.Controls.Add(Me.lbl_Title)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmQuiz"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "词汇小测验"
        CType(Me.pic_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Return, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents lbl_A As System.Windows.Forms.Label
    Friend WithEvents lbl_B As System.Windows.Forms.Label
    Friend WithEvents lbl_C As System.Windows.Forms.Label
    Friend WithEvents lbl_D As System.Windows.Forms.Label
    Friend WithEvents tt_Hover As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_Ratio As System.Windows.Forms.Label
    Friend WithEvents btn_Next As System.Windows.Forms.Label
    Friend WithEvents R_flag As System.Windows.Forms.Label
    Friend WithEvents W_flag As System.Windows.Forms.Label
    Friend WithEvents pic_Min As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_max As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Return As System.Windows.Forms.PictureBox
End Class
