<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmhyxx_jf_add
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txthykh = New System.Windows.Forms.TextBox()
        Me.BtnSelect_hykh = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxTxm = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtkyjf = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtjf = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DTPrq = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbbz = New System.Windows.Forms.ComboBox()
        Me.btnok = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 22)
        Me.Label1.Text = "会员卡号"
        '
        'txthykh
        '
        Me.txthykh.Name = "txthykh"
        Me.txthykh.Location = New System.Drawing.Point(90, 18)
        Me.txthykh.Size = New System.Drawing.Size(150, 21)
        Me.txthykh.TabIndex = 0
        '
        'BtnSelect_hykh
        '
        Me.BtnSelect_hykh.Name = "BtnSelect_hykh"
        Me.BtnSelect_hykh.Location = New System.Drawing.Point(246, 16)
        Me.BtnSelect_hykh.Size = New System.Drawing.Size(40, 25)
        Me.BtnSelect_hykh.Text = "..."
        Me.BtnSelect_hykh.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 52)
        Me.Label2.Text = "姓名"
        '
        'TxTxm
        '
        Me.TxTxm.Name = "TxTxm"
        Me.TxTxm.Location = New System.Drawing.Point(90, 48)
        Me.TxTxm.Size = New System.Drawing.Size(196, 21)
        Me.TxTxm.ReadOnly = True
        Me.TxTxm.TabStop = False
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 82)
        Me.Label3.Text = "当前可用积分"
        '
        'txtkyjf
        '
        Me.txtkyjf.Name = "txtkyjf"
        Me.txtkyjf.Location = New System.Drawing.Point(100, 78)
        Me.txtkyjf.Size = New System.Drawing.Size(186, 21)
        Me.txtkyjf.ReadOnly = True
        Me.txtkyjf.TabStop = False
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 112)
        Me.Label4.Text = "增加积分数"
        '
        'txtjf
        '
        Me.txtjf.Name = "txtjf"
        Me.txtjf.Location = New System.Drawing.Point(100, 108)
        Me.txtjf.Size = New System.Drawing.Size(186, 21)
        Me.txtjf.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 142)
        Me.Label5.Text = "日期"
        '
        'DTPrq
        '
        Me.DTPrq.Name = "DTPrq"
        Me.DTPrq.Location = New System.Drawing.Point(100, 138)
        Me.DTPrq.Size = New System.Drawing.Size(186, 21)
        Me.DTPrq.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 172)
        Me.Label6.Text = "备注"
        '
        'cmbbz
        '
        Me.cmbbz.Name = "cmbbz"
        Me.cmbbz.FormattingEnabled = True
        Me.cmbbz.Location = New System.Drawing.Point(100, 168)
        Me.cmbbz.Size = New System.Drawing.Size(186, 20)
        Me.cmbbz.TabIndex = 3
        '
        'btnok
        '
        Me.btnok.Name = "btnok"
        Me.btnok.Location = New System.Drawing.Point(60, 210)
        Me.btnok.Size = New System.Drawing.Size(90, 30)
        Me.btnok.Text = "确定"
        Me.btnok.UseVisualStyleBackColor = True
        Me.btnok.TabIndex = 4
        '
        'btnclose
        '
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Location = New System.Drawing.Point(170, 210)
        Me.btnclose.Size = New System.Drawing.Size(90, 30)
        Me.btnclose.Text = "关闭"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'frmhyxx_jf_add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txthykh)
        Me.Controls.Add(Me.BtnSelect_hykh)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxTxm)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtkyjf)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtjf)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.DTPrq)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbbz)
        Me.Controls.Add(Me.btnok)
        Me.Controls.Add(Me.btnclose)
        Me.Name = "frmhyxx_jf_add"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.KeyPreview = True
        Me.ClientSize = New System.Drawing.Size(320, 260)
        Me.Text = "增加会员积分"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txthykh As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelect_hykh As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxTxm As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtkyjf As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtjf As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DTPrq As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbbz As System.Windows.Forms.ComboBox
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
End Class
