<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHome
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHome))
        Me.pic_Dict = New System.Windows.Forms.PictureBox
        Me.pic_Quiz = New System.Windows.Forms.PictureBox
        Me.pic_Word = New System.Windows.Forms.PictureBox
        Me.pic_Vip = New System.Windows.Forms.PictureBox
        Me.pic_Min = New System.Windows.Forms.PictureBox
        Me.pic_Max = New System.Windows.Forms.PictureBox
        Me.web_Ads = New System.Windows.Forms.WebBrowser
        Me.tt_Hover = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pic_Dict, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Quiz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Word, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Vip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic_Dict
        '
        Me.pic_Dict.Image = CType(resources.GetObject("pic_Dict.Image"), System.Drawing.Image)
        Me.pic_Dict.InitialImage = CType(resources.GetObject("pic_Dict.InitialImage"), System.Drawing.Image)
        Me.pic_Dict.Location = New System.Drawing.Point(370, 84)
        Me.pic_Dict.Name = "pic_Dict"
        Me.pic_Dict.Size = New System.Drawing.Size(288, 84)
        Me.pic_Dict.TabIndex = 0
        Me.pic_Dict.TabStop = False
        '
        'pic_Quiz
        '
        Me.pic_Quiz.Image = CType(resources.GetObject("pic_Quiz.Image"), System.Drawing.Image)
        Me.pic_Quiz.InitialImage = CType(resources.GetObject("pic_Quiz.InitialImage"), System.Drawing.Image)
        Me.pic_Quiz.Location = New System.Drawing.Point(370, 185)
        Me.pic_Quiz.Name = "pic_Quiz"
        Me.pic_Quiz.Size = New System.Drawing.Size(288, 84)
        Me.pic_Quiz.TabIndex = 1
        Me.pic_Quiz.TabStop = False
        '
        'pic_Word
        '
        Me.pic_Word.Image = CType(resources.GetObject("pic_Word.Image"), System.Drawing.Image)
        Me.pic_Word.Location = New System.Drawing.Point(370, 286)
        Me.pic_Word.Name = "pic_Word"
        Me.pic_Word.Size = New System.Drawing.Size(288, 84)
        Me.pic_Word.TabIndex = 2
        Me.pic_Word.TabStop = False
        '
        'pic_Vip
        '
        Me.pic_Vip.Image = CType(resources.GetObject("pic_Vip.Image"), System.Drawing.Image)
        Me.pic_Vip.Location = New System.Drawing.Point(370, 390)
        Me.pic_Vip.Name = "pic_Vip"
        Me.pic_Vip.Size = New System.Drawing.Size(288, 84)
        Me.pic_Vip.TabIndex = 3
        Me.pic_Vip.TabStop = False
        '
        'pic_Min
        '
        Me.pic_Min.Image = CType(resources.GetObject("pic_Min.Image"), System.Drawing.Image)
        Me.pic_Min.Location = New System.Drawing.Point(710, 13)
        Me.pic_Min.Name = "pic_Min"
        Me.pic_Min.Size = New System.Drawing.Size(37, 37)
        Me.pic_Min.TabIndex = 4
        Me.pic_Min.TabStop = False
        '
        'pic_Max
        '
        Me.pic_Max.Image = CType(resources.GetObject("pic_Max.Image"), System.Drawing.Image)
        Me.pic_Max.Location = New System.Drawing.Point(748, 13)
        Me.pic_Max.Name = "pic_Max"
        Me.pic_Max.Size = New System.Drawing.Size(37, 37)
        Me.pic_Max.TabIndex = 5
        Me.pic_Max.TabStop = False
        '
        'web_Ads
        '
        Me.web_Ads.IsWebBrowserContextMenuEnabled = False
        Me.web_Ads.Location = New System.Drawing.Point(95, 84)
        Me.web_Ads.MinimumSize = New System.Drawing.Size(20, 20)
        Me.web_Ads.Name = "web_Ads"
        Me.web_Ads.ScrollBarsEnabled = False
        Me.web_Ads.Size = New System.Drawing.Size(250, 390)
        Me.web_Ads.TabIndex = 6
        Me.web_Ads.WebBrowserShortcutsEnabled = False
        '
        'frmHome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.web_Ads)
        Me.Controls.Add(Me.pic_Max)
        Me.Controls.Add(Me.pic_Min)
        Me.Controls.Add(Me.pic_Vip)
        Me.Controls.Add(Me.pic_Word)
        Me.Controls.Add(Me.pic_Quiz)
        Me.Controls.Add(Me.pic_Dict)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmHome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HSK 简明中文学习词典"
        CType(Me.pic_Dict, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Quiz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Word, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Vip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Max, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pic_Dict As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Quiz As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Word As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Vip As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Min As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Max As System.Windows.Forms.PictureBox
    Friend WithEvents web_Ads As System.Windows.Forms.WebBrowser
    Friend WithEvents tt_Hover As System.Windows.Forms.ToolTip

End Class
