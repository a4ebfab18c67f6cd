<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Setting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Setting))
        Me.lblSel = New System.Windows.Forms.Label
        Me.chkA = New System.Windows.Forms.CheckBox
        Me.chkB = New System.Windows.Forms.CheckBox
        Me.chkC = New System.Windows.Forms.CheckBox
        Me.chkD = New System.Windows.Forms.CheckBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblSel
        '
        Me.lblSel.AutoSize = True
        Me.lblSel.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblSel.Location = New System.Drawing.Point(12, 37)
        Me.lblSel.Name = "lblSel"
        Me.lblSel.Size = New System.Drawing.Size(269, 12)
        Me.lblSel.TabIndex = 0
        Me.lblSel.Text = "请选择词汇类别(Please select word category):"
        '
        'chkA
        '
        Me.chkA.AutoSize = True
        Me.chkA.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkA.Location = New System.Drawing.Point(54, 56)
        Me.chkA.Name = "chkA"
        Me.chkA.Size = New System.Drawing.Size(174, 16)
        Me.chkA.TabIndex = 1
        Me.chkA.Text = "甲类词汇(Category A word)"
        Me.chkA.UseVisualStyleBackColor = False
        '
        'chkB
        '
        Me.chkB.AutoSize = True
        Me.chkB.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkB.Location = New System.Drawing.Point(54, 78)
        Me.chkB.Name = "chkB"
        Me.chkB.Size = New System.Drawing.Size(174, 16)
        Me.chkB.TabIndex = 2
        Me.chkB.Text = "乙类词汇(Category B word)"
        Me.chkB.UseVisualStyleBackColor = False
        '
        'chkC
        '
        Me.chkC.AutoSize = True
        Me.chkC.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkC.Location = New System.Drawing.Point(54, 100)
        Me.chkC.Name = "chkC"
        Me.chkC.Size = New System.Drawing.Size(174, 16)
        Me.chkC.TabIndex = 3
        Me.chkC.Text = "丙类词汇(Category C word)"
        Me.chkC.UseVisualStyleBackColor = False
        '
        'chkD
        '
        Me.chkD.AutoSize = True
        Me.chkD.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.chkD.Location = New System.Drawing.Point(54, 122)
        Me.chkD.Name = "chkD"
        Me.chkD.Size = New System.Drawing.Size(174, 16)
        Me.chkD.TabIndex = 4
        Me.chkD.Text = "丁类词汇(Category D word)"
        Me.chkD.UseVisualStyleBackColor = False
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(28, 145)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 5
        Me.btnOk.Text = "确定(Ok)"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(158, 145)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(93, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "取消(Cancel)"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Setting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(300, 180)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.chkD)
        Me.Controls.Add(Me.chkC)
        Me.Controls.Add(Me.chkB)
        Me.Controls.Add(Me.chkA)
        Me.Controls.Add(Me.lblSel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Setting"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setting"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSel As System.Windows.Forms.Label
    Friend WithEvents chkA As System.Windows.Forms.CheckBox
    Friend WithEvents chkB As System.Windows.Forms.CheckBox
    Friend WithEvents chkC As System.Windows.Forms.CheckBox
    Friend WithEvents chkD As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
