<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Community
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Community))
        Me.webCommunity = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'webCommunity
        '
        Me.webCommunity.Location = New System.Drawing.Point(12, 58)
        Me.webCommunity.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webCommunity.Name = "webCommunity"
        Me.webCommunity.Size = New System.Drawing.Size(768, 465)
        Me.webCommunity.TabIndex = 0
        '
        'frm_Community
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.webCommunity)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_Community"
        Me.Text = "frm_Community"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents webCommunity As System.Windows.Forms.WebBrowser
End Class
