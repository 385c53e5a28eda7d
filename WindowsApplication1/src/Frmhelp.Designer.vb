<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frmhelp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frmhelp))
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Btnindex = New System.Windows.Forms.Button()
        Me.BtnGoBack = New System.Windows.Forms.Button()
        Me.BtnGoForward = New System.Windows.Forms.Button()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 42)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(887, 613)
        Me.WebBrowser1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btnindex)
        Me.Panel1.Controls.Add(Me.BtnGoBack)
        Me.Panel1.Controls.Add(Me.BtnGoForward)
        Me.Panel1.Controls.Add(Me.Btnclose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(887, 42)
        Me.Panel1.TabIndex = 1
        '
        'Btnindex
        '
        Me.Btnindex.AutoSize = True
        Me.Btnindex.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btnindex.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnindex.Location = New System.Drawing.Point(0, 0)
        Me.Btnindex.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnindex.Name = "Btnindex"
        Me.Btnindex.Size = New System.Drawing.Size(100, 42)
        Me.Btnindex.TabIndex = 3
        Me.Btnindex.Text = "&H 帮助主页"
        Me.Btnindex.UseVisualStyleBackColor = True
        '
        'BtnGoBack
        '
        Me.BtnGoBack.AutoSize = True
        Me.BtnGoBack.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnGoBack.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGoBack.Location = New System.Drawing.Point(577, 0)
        Me.BtnGoBack.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnGoBack.Name = "BtnGoBack"
        Me.BtnGoBack.Size = New System.Drawing.Size(100, 42)
        Me.BtnGoBack.TabIndex = 0
        Me.BtnGoBack.Text = "&B 后退"
        Me.BtnGoBack.UseVisualStyleBackColor = True
        '
        'BtnGoForward
        '
        Me.BtnGoForward.AutoSize = True
        Me.BtnGoForward.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnGoForward.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnGoForward.Location = New System.Drawing.Point(677, 0)
        Me.BtnGoForward.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnGoForward.Name = "BtnGoForward"
        Me.BtnGoForward.Size = New System.Drawing.Size(110, 42)
        Me.BtnGoForward.TabIndex = 1
        Me.BtnGoForward.Text = "&F 前进"
        Me.BtnGoForward.UseVisualStyleBackColor = True
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(787, 0)
        Me.Btnclose.Margin = New System.Windows.Forms.Padding(4)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(100, 42)
        Me.Btnclose.TabIndex = 2
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'Frmhelp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(887, 655)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Frmhelp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "帮助"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents BtnGoForward As System.Windows.Forms.Button
    Friend WithEvents BtnGoBack As System.Windows.Forms.Button
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents Btnindex As System.Windows.Forms.Button
End Class
