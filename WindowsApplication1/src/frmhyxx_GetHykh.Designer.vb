<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhyxx_GetHykh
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BtnSelect_hykh = New System.Windows.Forms.Button()
        Me.txthykh = New System.Windows.Forms.TextBox()
        Me.btncancel = New System.Windows.Forms.Button()
        Me.btnok = New System.Windows.Forms.Button()
        Me.Paninput = New System.Windows.Forms.Panel()
        Me.btnaddhy = New System.Windows.Forms.Button()
        Me.PanKey = New System.Windows.Forms.Panel()
        Me.Uc_input_Num1 = New WindowsApplication1.Uc_input_Num()
        Me.Paninput.SuspendLayout()
        Me.PanKey.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "会员:"
        '
        'BtnSelect_hykh
        '
        Me.BtnSelect_hykh.Image = My.Resources.Resources.放大镜
        Me.BtnSelect_hykh.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnSelect_hykh.Location = New System.Drawing.Point(377, 41)
        Me.BtnSelect_hykh.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnSelect_hykh.Name = "BtnSelect_hykh"
        Me.BtnSelect_hykh.Size = New System.Drawing.Size(53, 33)
        Me.BtnSelect_hykh.TabIndex = 3
        Me.BtnSelect_hykh.Text = "F8"
        Me.BtnSelect_hykh.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnSelect_hykh.UseVisualStyleBackColor = True
        '
        'txthykh
        '
        Me.txthykh.Font = New System.Drawing.Font("宋体", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.txthykh.Location = New System.Drawing.Point(108, 37)
        Me.txthykh.Margin = New System.Windows.Forms.Padding(4)
        Me.txthykh.Name = "txthykh"
        Me.txthykh.Size = New System.Drawing.Size(261, 36)
        Me.txthykh.TabIndex = 0
        '
        'btncancel
        '
        Me.btncancel.AutoSize = True
        Me.btncancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncancel.Location = New System.Drawing.Point(277, 95)
        Me.btncancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(92, 48)
        Me.btncancel.TabIndex = 2
        Me.btncancel.Text = "Esc 取消"
        Me.btncancel.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.AutoSize = True
        Me.btnok.Location = New System.Drawing.Point(175, 95)
        Me.btnok.Margin = New System.Windows.Forms.Padding(4)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(92, 48)
        Me.btnok.TabIndex = 1
        Me.btnok.Text = "F2 确认"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'Paninput
        '
        Me.Paninput.Controls.Add(Me.btnaddhy)
        Me.Paninput.Controls.Add(Me.btncancel)
        Me.Paninput.Controls.Add(Me.btnok)
        Me.Paninput.Controls.Add(Me.BtnSelect_hykh)
        Me.Paninput.Controls.Add(Me.txthykh)
        Me.Paninput.Controls.Add(Me.Label1)
        Me.Paninput.Dock = System.Windows.Forms.DockStyle.Top
        Me.Paninput.Location = New System.Drawing.Point(0, 0)
        Me.Paninput.Name = "Paninput"
        Me.Paninput.Size = New System.Drawing.Size(570, 159)
        Me.Paninput.TabIndex = 0
        '
        'btnaddhy
        '
        Me.btnaddhy.AutoSize = True
        Me.btnaddhy.Location = New System.Drawing.Point(437, 41)
        Me.btnaddhy.Name = "btnaddhy"
        Me.btnaddhy.Size = New System.Drawing.Size(101, 33)
        Me.btnaddhy.TabIndex = 4
        Me.btnaddhy.Text = "F5 添加会员"
        Me.btnaddhy.UseVisualStyleBackColor = True
        '
        'PanKey
        '
        Me.PanKey.BackColor = System.Drawing.Color.White
        Me.PanKey.Controls.Add(Me.Uc_input_Num1)
        Me.PanKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanKey.Location = New System.Drawing.Point(0, 159)
        Me.PanKey.Name = "PanKey"
        Me.PanKey.Size = New System.Drawing.Size(570, 261)
        Me.PanKey.TabIndex = 1
        '
        'Uc_input_Num1
        '
        Me.Uc_input_Num1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Uc_input_Num1.BackColor = System.Drawing.Color.White
        Me.Uc_input_Num1.Input_Box = Nothing
        Me.Uc_input_Num1.Location = New System.Drawing.Point(132, 11)
        Me.Uc_input_Num1.Name = "Uc_input_Num1"
        Me.Uc_input_Num1.Size = New System.Drawing.Size(295, 242)
        Me.Uc_input_Num1.TabIndex = 0
        '
        'frmhyxx_GetHykh
        '
        Me.AcceptButton = Me.btnok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btncancel
        Me.ClientSize = New System.Drawing.Size(570, 420)
        Me.Controls.Add(Me.PanKey)
        Me.Controls.Add(Me.Paninput)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmhyxx_GetHykh"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "录入会员卡号"
        Me.Paninput.ResumeLayout(False)
        Me.Paninput.PerformLayout()
        Me.PanKey.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSelect_hykh As System.Windows.Forms.Button
    Friend WithEvents txthykh As System.Windows.Forms.TextBox
    Friend WithEvents btncancel As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents Paninput As System.Windows.Forms.Panel
    Friend WithEvents PanKey As System.Windows.Forms.Panel
    Friend WithEvents Uc_input_Num1 As WindowsApplication1.Uc_input_Num
    Friend WithEvents btnaddhy As System.Windows.Forms.Button
End Class
