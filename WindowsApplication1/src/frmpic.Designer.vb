<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpic
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanBtn = New System.Windows.Forms.Panel()
        Me.Btnclose = New System.Windows.Forms.Button()
        Me.PicDoc = New System.Windows.Forms.PictureBox()
        Me.PanBtn.SuspendLayout()
        CType(Me.PicDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanBtn
        '
        Me.PanBtn.Controls.Add(Me.Btnclose)
        Me.PanBtn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanBtn.Location = New System.Drawing.Point(0, 270)
        Me.PanBtn.Name = "PanBtn"
        Me.PanBtn.Padding = New System.Windows.Forms.Padding(6, 5, 6, 6)
        Me.PanBtn.Size = New System.Drawing.Size(395, 42)
        Me.PanBtn.TabIndex = 2
        '
        'Btnclose
        '
        Me.Btnclose.AutoSize = True
        Me.Btnclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btnclose.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnclose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btnclose.Location = New System.Drawing.Point(329, 5)
        Me.Btnclose.Name = "Btnclose"
        Me.Btnclose.Size = New System.Drawing.Size(60, 31)
        Me.Btnclose.TabIndex = 5
        Me.Btnclose.Text = "&X 关闭"
        Me.Btnclose.UseVisualStyleBackColor = True
        '
        'PicDoc
        '
        Me.PicDoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicDoc.Location = New System.Drawing.Point(0, 0)
        Me.PicDoc.Margin = New System.Windows.Forms.Padding(2)
        Me.PicDoc.Name = "PicDoc"
        Me.PicDoc.Size = New System.Drawing.Size(395, 270)
        Me.PicDoc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicDoc.TabIndex = 738
        Me.PicDoc.TabStop = False
        '
        'frmpic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btnclose
        Me.ClientSize = New System.Drawing.Size(395, 312)
        Me.Controls.Add(Me.PicDoc)
        Me.Controls.Add(Me.PanBtn)
        Me.Name = "frmpic"
        Me.Text = "图片"
        Me.PanBtn.ResumeLayout(False)
        Me.PanBtn.PerformLayout()
        CType(Me.PicDoc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanBtn As System.Windows.Forms.Panel
    Friend WithEvents Btnclose As System.Windows.Forms.Button
    Friend WithEvents PicDoc As System.Windows.Forms.PictureBox
End Class
