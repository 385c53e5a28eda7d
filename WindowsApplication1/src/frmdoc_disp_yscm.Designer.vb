<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmdoc_disp_yscm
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
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.BtnPrnyscm = New System.Windows.Forms.Button()
        Me.cmbck = New System.Windows.Forms.ComboBox()
        Me.BtnChg_kc = New System.Windows.Forms.Button()
        Me.optdisp_row = New System.Windows.Forms.RadioButton()
        Me.optdisp_table = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.DgvYsCm = New WindowsApplication1.ClassmeYsCm()
        Me.btnTableSet = New System.Windows.Forms.Button()
        Me.Panel9.SuspendLayout()
        CType(Me.DgvYsCm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.btnTableSet)
        Me.Panel9.Controls.Add(Me.BtnPrnyscm)
        Me.Panel9.Controls.Add(Me.cmbck)
        Me.Panel9.Controls.Add(Me.BtnChg_kc)
        Me.Panel9.Controls.Add(Me.optdisp_row)
        Me.Panel9.Controls.Add(Me.optdisp_table)
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(701, 34)
        Me.Panel9.TabIndex = 47
        '
        'BtnPrnyscm
        '
        Me.BtnPrnyscm.AutoSize = True
        Me.BtnPrnyscm.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnPrnyscm.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnPrnyscm.Location = New System.Drawing.Point(561, 0)
        Me.BtnPrnyscm.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnPrnyscm.Name = "BtnPrnyscm"
        Me.BtnPrnyscm.Size = New System.Drawing.Size(47, 34)
        Me.BtnPrnyscm.TabIndex = 7
        Me.BtnPrnyscm.Text = "打印"
        Me.BtnPrnyscm.UseVisualStyleBackColor = True
        '
        'cmbck
        '
        Me.cmbck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbck.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbck.FormattingEnabled = True
        Me.cmbck.Location = New System.Drawing.Point(336, 7)
        Me.cmbck.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbck.Name = "cmbck"
        Me.cmbck.Size = New System.Drawing.Size(130, 23)
        Me.cmbck.TabIndex = 46
        '
        'BtnChg_kc
        '
        Me.BtnChg_kc.AutoSize = True
        Me.BtnChg_kc.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnChg_kc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnChg_kc.Location = New System.Drawing.Point(608, 0)
        Me.BtnChg_kc.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnChg_kc.Name = "BtnChg_kc"
        Me.BtnChg_kc.Size = New System.Drawing.Size(93, 34)
        Me.BtnChg_kc.TabIndex = 8
        Me.BtnChg_kc.Text = "&W 修改库存"
        Me.BtnChg_kc.UseVisualStyleBackColor = True
        '
        'optdisp_row
        '
        Me.optdisp_row.AutoSize = True
        Me.optdisp_row.Location = New System.Drawing.Point(240, 10)
        Me.optdisp_row.Name = "optdisp_row"
        Me.optdisp_row.Size = New System.Drawing.Size(74, 19)
        Me.optdisp_row.TabIndex = 45
        Me.optdisp_row.Text = "列表F2"
        Me.optdisp_row.UseVisualStyleBackColor = True
        '
        'optdisp_table
        '
        Me.optdisp_table.AutoSize = True
        Me.optdisp_table.Checked = True
        Me.optdisp_table.Location = New System.Drawing.Point(152, 10)
        Me.optdisp_table.Name = "optdisp_table"
        Me.optdisp_table.Size = New System.Drawing.Size(74, 19)
        Me.optdisp_table.TabIndex = 44
        Me.optdisp_table.TabStop = True
        Me.optdisp_table.Text = "表格F1"
        Me.optdisp_table.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 10)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(135, 15)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "有库存的颜色尺码:"
        '
        'DgvYsCm
        '
        Me.DgvYsCm.AllowUserToAddRows = False
        Me.DgvYsCm.AllowUserToDeleteRows = False
        Me.DgvYsCm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DgvYsCm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DgvYsCm.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DgvYsCm.Location = New System.Drawing.Point(0, 34)
        Me.DgvYsCm.Name = "DgvYsCm"
        Me.DgvYsCm.RowTemplate.Height = 27
        Me.DgvYsCm.Size = New System.Drawing.Size(701, 387)
        Me.DgvYsCm.TabIndex = 50
        '
        'btnTableSet
        '
        Me.btnTableSet.AutoSize = True
        Me.btnTableSet.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnTableSet.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnTableSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTableSet.Location = New System.Drawing.Point(499, 0)
        Me.btnTableSet.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTableSet.Name = "btnTableSet"
        Me.btnTableSet.Size = New System.Drawing.Size(62, 34)
        Me.btnTableSet.TabIndex = 679
        Me.btnTableSet.Text = "表格▼"
        Me.btnTableSet.UseVisualStyleBackColor = True
        '
        'frmdoc_disp_yscm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(701, 421)
        Me.Controls.Add(Me.DgvYsCm)
        Me.Controls.Add(Me.Panel9)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmdoc_disp_yscm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmdoc_disp_yscm"
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.DgvYsCm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents cmbck As System.Windows.Forms.ComboBox
    Friend WithEvents optdisp_row As System.Windows.Forms.RadioButton
    Friend WithEvents optdisp_table As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BtnPrnyscm As System.Windows.Forms.Button
    Friend WithEvents BtnChg_kc As System.Windows.Forms.Button
    Friend WithEvents DgvYsCm As WindowsApplication1.ClassmeYsCm
    Friend WithEvents btnTableSet As System.Windows.Forms.Button
End Class
