<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeneralError
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeneralError))
        Me.btnOk = New System.Windows.Forms.Button
        Me.lnkErrMsg = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(115, 144)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(71, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "确定(Ok)"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'lnkErrMsg
        '
        Me.lnkErrMsg.ForeColor = System.Drawing.Color.Red
        Me.lnkErrMsg.Location = New System.Drawing.Point(20, 51)
        Me.lnkErrMsg.Name = "lnkErrMsg"
        Me.lnkErrMsg.Size = New System.Drawing.Size(263, 71)
        Me.lnkErrMsg.TabIndex = 3
        Me.lnkErrMsg.TabStop = True
        Me.lnkErrMsg.Text = "致命错误！程序即将关闭，请重试，如果问题依然存在，请将问题报告给我们(Critical error! " & _
            "Application will exit now. Please try again, if the problem still exists, please " & _
            "report it to us)"
        Me.lnkErrMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmGeneralError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(300, 180)
        Me.Controls.Add(Me.lnkErrMsg)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGeneralError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "HSK 简明中文学习词典"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lnkErrMsg As System.Windows.Forms.LinkLabel
End Class
