<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.txtLookup = New System.Windows.Forms.TextBox
        Me.lstMatch = New System.Windows.Forms.ListBox
        Me.wbDetails = New System.Windows.Forms.WebBrowser
        Me.wbAd = New System.Windows.Forms.WebBrowser
        Me.btnLookup = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.pic_Return = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Return, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtLookup
        '
        resources.ApplyResources(Me.txtLookup, "txtLookup")
        Me.txtLookup.Name = "txtLookup"
        '
        'lstMatch
        '
        resources.ApplyResources(Me.lstMatch, "lstMatch")
        Me.lstMatch.FormattingEnabled = True
        Me.lstMatch.Name = "lstMatch"
        '
        'wbDetails
        '
        resources.ApplyResources(Me.wbDetails, "wbDetails")
        Me.wbDetails.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbDetails.Name = "wbDetails"
        '
        'wbAd
        '
        Me.wbAd.IsWebBrowserContextMenuEnabled = False
        resources.ApplyResources(Me.wbAd, "wbAd")
        Me.wbAd.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbAd.Name = "wbAd"
        Me.wbAd.ScrollBarsEnabled = False
        '
        'btnLookup
        '
        resources.ApplyResources(Me.btnLookup, "btnLookup")
        Me.btnLookup.Name = "btnLookup"
        Me.btnLookup.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'pic_Return
        '
        resources.ApplyResources(Me.pic_Return, "pic_Return")
        Me.pic_Return.Name = "pic_Return"
        Me.pic_Return.TabStop = False
        '
        'Form1
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.pic_Return)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnLookup)
        Me.Controls.Add(Me.wbAd)
        Me.Controls.Add(Me.wbDetails)
        Me.Controls.Add(Me.lstMatch)
        Me.Controls.Add(Me.txtLookup)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form1"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Return, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLookup As System.Windows.Forms.TextBox
    Friend WithEvents lstMatch As System.Windows.Forms.ListBox
    Friend WithEvents wbDetails As System.Windows.Forms.WebBrowser
    Friend WithEvents wbAd As System.Windows.Forms.WebBrowser
    Friend WithEvents btnLookup As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Return As System.Windows.Forms.PictureBox
End Class
