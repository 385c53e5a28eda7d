<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC_find_windows_sp
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.components = New System.ComponentModel.Container
        Me.Label6 = New System.Windows.Forms.Label
        Me.Txtspmc = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Txtspbh = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Txttxm = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Pan_basic = New System.Windows.Forms.Panel
        Me.Panyscm = New System.Windows.Forms.Panel
        Me.cmbcm = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Cmbys = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbpp = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chkFind_py = New System.Windows.Forms.CheckBox
        Me.lbf1 = New System.Windows.Forms.Label
        Me.chkFind_SPbh_mhcz = New System.Windows.Forms.CheckBox
        Me.Chkinsublb = New System.Windows.Forms.CheckBox
        Me.btnstate = New System.Windows.Forms.Button
        Me.BtnLb_GEt = New System.Windows.Forms.Button
        Me.CmbLb = New System.Windows.Forms.ComboBox
        Me.cmbcd = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbstate_stop = New System.Windows.Forms.ComboBox
        Me.cmbstate_jf = New System.Windows.Forms.ComboBox
        Me.cmbstate_fd = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbstate_tj = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Pan_state = New System.Windows.Forms.Panel
        Me.cmbhjh = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbjj = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbqtsx = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.DTPChg_rq1 = New System.Windows.Forms.DateTimePicker
        Me.DTPChg_rq2 = New System.Windows.Forms.DateTimePicker
        Me.ChkChgSj = New System.Windows.Forms.CheckBox
        Me.DTPCreat_rq1 = New System.Windows.Forms.DateTimePicker
        Me.DTPCreat_rq2 = New System.Windows.Forms.DateTimePicker
        Me.ChkCreatSj = New System.Windows.Forms.CheckBox
        Me.PanLSJ = New System.Windows.Forms.Panel
        Me.cmbLsj_Gs = New System.Windows.Forms.ComboBox
        Me.txtLSJ2 = New System.Windows.Forms.TextBox
        Me.txtLSJ1 = New System.Windows.Forms.TextBox
        Me.ChkFind_LSJ = New System.Windows.Forms.CheckBox
        Me.cmbstate_kc = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtzjm = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Pan_basic.SuspendLayout()
        Me.Panyscm.SuspendLayout()
        Me.Pan_state.SuspendLayout()
        Me.PanLSJ.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 78)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 15)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "商品名称:"
        '
        'Txtspmc
        '
        Me.Txtspmc.Location = New System.Drawing.Point(94, 67)
        Me.Txtspmc.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtspmc.Name = "Txtspmc"
        Me.Txtspmc.Size = New System.Drawing.Size(151, 25)
        Me.Txtspmc.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 46)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(75, 15)
        Me.Label8.TabIndex = 56
        Me.Label8.Text = "商品编号:"
        '
        'Txtspbh
        '
        Me.Txtspbh.Location = New System.Drawing.Point(94, 35)
        Me.Txtspbh.Margin = New System.Windows.Forms.Padding(4)
        Me.Txtspbh.Name = "Txtspbh"
        Me.Txtspbh.Size = New System.Drawing.Size(151, 25)
        Me.Txtspbh.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(10, 7)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 15)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "商品筛选条件"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(225, 16)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 15)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "产地:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 111)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 15)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "条形码:"
        '
        'Txttxm
        '
        Me.Txttxm.Location = New System.Drawing.Point(94, 100)
        Me.Txttxm.Margin = New System.Windows.Forms.Padding(4)
        Me.Txttxm.Name = "Txttxm"
        Me.Txttxm.Size = New System.Drawing.Size(151, 25)
        Me.Txttxm.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(369, 45)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 15)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "类别:"
        '
        'Pan_basic
        '
        Me.Pan_basic.Controls.Add(Me.Panyscm)
        Me.Pan_basic.Controls.Add(Me.cmbpp)
        Me.Pan_basic.Controls.Add(Me.Label1)
        Me.Pan_basic.Controls.Add(Me.chkFind_py)
        Me.Pan_basic.Controls.Add(Me.lbf1)
        Me.Pan_basic.Controls.Add(Me.chkFind_SPbh_mhcz)
        Me.Pan_basic.Controls.Add(Me.Chkinsublb)
        Me.Pan_basic.Controls.Add(Me.btnstate)
        Me.Pan_basic.Controls.Add(Me.BtnLb_GEt)
        Me.Pan_basic.Controls.Add(Me.CmbLb)
        Me.Pan_basic.Controls.Add(Me.Txtspmc)
        Me.Pan_basic.Controls.Add(Me.Txtspbh)
        Me.Pan_basic.Controls.Add(Me.Txttxm)
        Me.Pan_basic.Controls.Add(Me.Label6)
        Me.Pan_basic.Controls.Add(Me.Label8)
        Me.Pan_basic.Controls.Add(Me.Label7)
        Me.Pan_basic.Controls.Add(Me.Label3)
        Me.Pan_basic.Controls.Add(Me.Label2)
        Me.Pan_basic.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_basic.Location = New System.Drawing.Point(0, 0)
        Me.Pan_basic.Margin = New System.Windows.Forms.Padding(4)
        Me.Pan_basic.Name = "Pan_basic"
        Me.Pan_basic.Size = New System.Drawing.Size(650, 135)
        Me.Pan_basic.TabIndex = 0
        '
        'Panyscm
        '
        Me.Panyscm.Controls.Add(Me.cmbcm)
        Me.Panyscm.Controls.Add(Me.Label22)
        Me.Panyscm.Controls.Add(Me.Cmbys)
        Me.Panyscm.Controls.Add(Me.Label9)
        Me.Panyscm.Location = New System.Drawing.Point(362, 96)
        Me.Panyscm.Name = "Panyscm"
        Me.Panyscm.Size = New System.Drawing.Size(277, 33)
        Me.Panyscm.TabIndex = 5
        Me.Panyscm.Visible = False
        '
        'cmbcm
        '
        Me.cmbcm.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbcm.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbcm.FormattingEnabled = True
        Me.cmbcm.Location = New System.Drawing.Point(204, 4)
        Me.cmbcm.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbcm.Name = "cmbcm"
        Me.cmbcm.Size = New System.Drawing.Size(60, 23)
        Me.cmbcm.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(151, 14)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(45, 15)
        Me.Label22.TabIndex = 66
        Me.Label22.Text = "尺码:"
        '
        'Cmbys
        '
        Me.Cmbys.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.Cmbys.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.Cmbys.FormattingEnabled = True
        Me.Cmbys.Location = New System.Drawing.Point(60, 4)
        Me.Cmbys.Margin = New System.Windows.Forms.Padding(4)
        Me.Cmbys.Name = "Cmbys"
        Me.Cmbys.Size = New System.Drawing.Size(80, 23)
        Me.Cmbys.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(7, 14)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 15)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "颜色:"
        '
        'cmbpp
        '
        Me.cmbpp.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbpp.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbpp.FormattingEnabled = True
        Me.cmbpp.Location = New System.Drawing.Point(422, 67)
        Me.cmbpp.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbpp.Name = "cmbpp"
        Me.cmbpp.Size = New System.Drawing.Size(160, 23)
        Me.cmbpp.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(369, 75)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 15)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "品牌:"
        '
        'chkFind_py
        '
        Me.chkFind_py.AutoSize = True
        Me.chkFind_py.Location = New System.Drawing.Point(252, 75)
        Me.chkFind_py.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFind_py.Name = "chkFind_py"
        Me.chkFind_py.Size = New System.Drawing.Size(89, 19)
        Me.chkFind_py.TabIndex = 7
        Me.chkFind_py.Text = "拼音简码"
        Me.ToolTip1.SetToolTip(Me.chkFind_py, "打勾:同时会增加对商品名称的拼音首字母的模糊查询" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "不打勾:只有商品名称进行模糊查询")
        Me.chkFind_py.UseVisualStyleBackColor = True
        '
        'lbf1
        '
        Me.lbf1.AutoSize = True
        Me.lbf1.Location = New System.Drawing.Point(249, 23)
        Me.lbf1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbf1.Name = "lbf1"
        Me.lbf1.Size = New System.Drawing.Size(23, 15)
        Me.lbf1.TabIndex = 64
        Me.lbf1.Text = "F1"
        Me.lbf1.Visible = False
        '
        'chkFind_SPbh_mhcz
        '
        Me.chkFind_SPbh_mhcz.AutoSize = True
        Me.chkFind_SPbh_mhcz.Checked = True
        Me.chkFind_SPbh_mhcz.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFind_SPbh_mhcz.Location = New System.Drawing.Point(252, 42)
        Me.chkFind_SPbh_mhcz.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFind_SPbh_mhcz.Name = "chkFind_SPbh_mhcz"
        Me.chkFind_SPbh_mhcz.Size = New System.Drawing.Size(59, 19)
        Me.chkFind_SPbh_mhcz.TabIndex = 6
        Me.chkFind_SPbh_mhcz.Text = "模糊"
        Me.ToolTip1.SetToolTip(Me.chkFind_SPbh_mhcz, "打勾模糊:只要有部分匹配就可以" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "不打勾:只有完全相同的编号才可以" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkFind_SPbh_mhcz.UseVisualStyleBackColor = True
        '
        'Chkinsublb
        '
        Me.Chkinsublb.AutoSize = True
        Me.Chkinsublb.Checked = True
        Me.Chkinsublb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chkinsublb.Location = New System.Drawing.Point(422, 8)
        Me.Chkinsublb.Margin = New System.Windows.Forms.Padding(4)
        Me.Chkinsublb.Name = "Chkinsublb"
        Me.Chkinsublb.Size = New System.Drawing.Size(89, 19)
        Me.Chkinsublb.TabIndex = 14
        Me.Chkinsublb.Text = "含子类别"
        Me.Chkinsublb.UseVisualStyleBackColor = True
        Me.Chkinsublb.Visible = False
        '
        'btnstate
        '
        Me.btnstate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnstate.Font = New System.Drawing.Font("宋体", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnstate.Location = New System.Drawing.Point(308, 106)
        Me.btnstate.Name = "btnstate"
        Me.btnstate.Size = New System.Drawing.Size(25, 22)
        Me.btnstate.TabIndex = 6
        Me.btnstate.Text = "▼"
        Me.ToolTip1.SetToolTip(Me.btnstate, "显示更多的筛选猹件")
        Me.btnstate.UseVisualStyleBackColor = True
        '
        'BtnLb_GEt
        '
        Me.BtnLb_GEt.Image = Global.WindowsApplication1.My.Resources.Resources.放大镜
        Me.BtnLb_GEt.Location = New System.Drawing.Point(590, 34)
        Me.BtnLb_GEt.Margin = New System.Windows.Forms.Padding(4)
        Me.BtnLb_GEt.Name = "BtnLb_GEt"
        Me.BtnLb_GEt.Size = New System.Drawing.Size(36, 26)
        Me.BtnLb_GEt.TabIndex = 8
        Me.BtnLb_GEt.UseVisualStyleBackColor = True
        '
        'CmbLb
        '
        Me.CmbLb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbLb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbLb.FormattingEnabled = True
        Me.CmbLb.Location = New System.Drawing.Point(422, 35)
        Me.CmbLb.Margin = New System.Windows.Forms.Padding(4)
        Me.CmbLb.Name = "CmbLb"
        Me.CmbLb.Size = New System.Drawing.Size(160, 23)
        Me.CmbLb.TabIndex = 3
        '
        'cmbcd
        '
        Me.cmbcd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbcd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbcd.FormattingEnabled = True
        Me.cmbcd.Location = New System.Drawing.Point(306, 8)
        Me.cmbcd.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbcd.Name = "cmbcd"
        Me.cmbcd.Size = New System.Drawing.Size(115, 23)
        Me.cmbcd.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(11, 80)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(75, 15)
        Me.Label11.TabIndex = 55
        Me.Label11.Tag = ""
        Me.Label11.Text = "停用商品:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(225, 47)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 15)
        Me.Label12.TabIndex = 58
        Me.Label12.Tag = ""
        Me.Label12.Text = "积分商品:"
        '
        'cmbstate_stop
        '
        Me.cmbstate_stop.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbstate_stop.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbstate_stop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstate_stop.FormattingEnabled = True
        Me.cmbstate_stop.Location = New System.Drawing.Point(94, 72)
        Me.cmbstate_stop.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbstate_stop.Name = "cmbstate_stop"
        Me.cmbstate_stop.Size = New System.Drawing.Size(114, 23)
        Me.cmbstate_stop.TabIndex = 6
        '
        'cmbstate_jf
        '
        Me.cmbstate_jf.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbstate_jf.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbstate_jf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstate_jf.FormattingEnabled = True
        Me.cmbstate_jf.Location = New System.Drawing.Point(306, 39)
        Me.cmbstate_jf.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbstate_jf.Name = "cmbstate_jf"
        Me.cmbstate_jf.Size = New System.Drawing.Size(114, 23)
        Me.cmbstate_jf.TabIndex = 4
        '
        'cmbstate_fd
        '
        Me.cmbstate_fd.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbstate_fd.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbstate_fd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstate_fd.FormattingEnabled = True
        Me.cmbstate_fd.Location = New System.Drawing.Point(306, 72)
        Me.cmbstate_fd.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbstate_fd.Name = "cmbstate_fd"
        Me.cmbstate_fd.Size = New System.Drawing.Size(114, 23)
        Me.cmbstate_fd.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(223, 80)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 15)
        Me.Label14.TabIndex = 67
        Me.Label14.Tag = ""
        Me.Label14.Text = "返点商品:"
        '
        'cmbstate_tj
        '
        Me.cmbstate_tj.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbstate_tj.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbstate_tj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstate_tj.FormattingEnabled = True
        Me.cmbstate_tj.Location = New System.Drawing.Point(94, 39)
        Me.cmbstate_tj.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbstate_tj.Name = "cmbstate_tj"
        Me.cmbstate_tj.Size = New System.Drawing.Size(115, 23)
        Me.cmbstate_tj.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(11, 47)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 15)
        Me.Label15.TabIndex = 69
        Me.Label15.Tag = ""
        Me.Label15.Text = "特价商品:"
        '
        'Pan_state
        '
        Me.Pan_state.Controls.Add(Me.txtzjm)
        Me.Pan_state.Controls.Add(Me.cmbhjh)
        Me.Pan_state.Controls.Add(Me.Label13)
        Me.Pan_state.Controls.Add(Me.Label10)
        Me.Pan_state.Controls.Add(Me.cmbjj)
        Me.Pan_state.Controls.Add(Me.Label4)
        Me.Pan_state.Controls.Add(Me.cmbqtsx)
        Me.Pan_state.Controls.Add(Me.cmbcd)
        Me.Pan_state.Controls.Add(Me.Label18)
        Me.Pan_state.Controls.Add(Me.DTPChg_rq1)
        Me.Pan_state.Controls.Add(Me.DTPChg_rq2)
        Me.Pan_state.Controls.Add(Me.ChkChgSj)
        Me.Pan_state.Controls.Add(Me.DTPCreat_rq1)
        Me.Pan_state.Controls.Add(Me.DTPCreat_rq2)
        Me.Pan_state.Controls.Add(Me.ChkCreatSj)
        Me.Pan_state.Controls.Add(Me.PanLSJ)
        Me.Pan_state.Controls.Add(Me.cmbstate_kc)
        Me.Pan_state.Controls.Add(Me.Label17)
        Me.Pan_state.Controls.Add(Me.Label5)
        Me.Pan_state.Controls.Add(Me.cmbstate_tj)
        Me.Pan_state.Controls.Add(Me.Label15)
        Me.Pan_state.Controls.Add(Me.cmbstate_fd)
        Me.Pan_state.Controls.Add(Me.Label14)
        Me.Pan_state.Controls.Add(Me.cmbstate_jf)
        Me.Pan_state.Controls.Add(Me.cmbstate_stop)
        Me.Pan_state.Controls.Add(Me.Label12)
        Me.Pan_state.Controls.Add(Me.Label11)
        Me.Pan_state.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_state.Location = New System.Drawing.Point(0, 135)
        Me.Pan_state.Name = "Pan_state"
        Me.Pan_state.Size = New System.Drawing.Size(650, 212)
        Me.Pan_state.TabIndex = 1
        Me.Pan_state.Visible = False
        '
        'cmbhjh
        '
        Me.cmbhjh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbhjh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbhjh.FormattingEnabled = True
        Me.cmbhjh.Location = New System.Drawing.Point(518, 70)
        Me.cmbhjh.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbhjh.Name = "cmbhjh"
        Me.cmbhjh.Size = New System.Drawing.Size(108, 23)
        Me.cmbhjh.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(437, 78)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 15)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "货架号:"
        '
        'cmbjj
        '
        Me.cmbjj.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbjj.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbjj.FormattingEnabled = True
        Me.cmbjj.Location = New System.Drawing.Point(94, 8)
        Me.cmbjj.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbjj.Name = "cmbjj"
        Me.cmbjj.Size = New System.Drawing.Size(115, 23)
        Me.cmbjj.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 16)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "季节:"
        '
        'cmbqtsx
        '
        Me.cmbqtsx.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbqtsx.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbqtsx.FormattingEnabled = True
        Me.cmbqtsx.Location = New System.Drawing.Point(531, 139)
        Me.cmbqtsx.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbqtsx.Name = "cmbqtsx"
        Me.cmbqtsx.Size = New System.Drawing.Size(95, 23)
        Me.cmbqtsx.TabIndex = 13
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(527, 116)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 15)
        Me.Label18.TabIndex = 75
        Me.Label18.Tag = ""
        Me.Label18.Text = "其它属性:"
        '
        'DTPChg_rq1
        '
        Me.DTPChg_rq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPChg_rq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPChg_rq1.Location = New System.Drawing.Point(155, 139)
        Me.DTPChg_rq1.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPChg_rq1.Name = "DTPChg_rq1"
        Me.DTPChg_rq1.Size = New System.Drawing.Size(178, 25)
        Me.DTPChg_rq1.TabIndex = 11
        '
        'DTPChg_rq2
        '
        Me.DTPChg_rq2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPChg_rq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPChg_rq2.Location = New System.Drawing.Point(341, 139)
        Me.DTPChg_rq2.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPChg_rq2.Name = "DTPChg_rq2"
        Me.DTPChg_rq2.Size = New System.Drawing.Size(178, 25)
        Me.DTPChg_rq2.TabIndex = 12
        '
        'ChkChgSj
        '
        Me.ChkChgSj.AutoSize = True
        Me.ChkChgSj.Location = New System.Drawing.Point(13, 145)
        Me.ChkChgSj.Name = "ChkChgSj"
        Me.ChkChgSj.Size = New System.Drawing.Size(135, 19)
        Me.ChkChgSj.TabIndex = 11
        Me.ChkChgSj.Text = "变更时间-区间:"
        Me.ChkChgSj.UseVisualStyleBackColor = True
        '
        'DTPCreat_rq1
        '
        Me.DTPCreat_rq1.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPCreat_rq1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPCreat_rq1.Location = New System.Drawing.Point(155, 106)
        Me.DTPCreat_rq1.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPCreat_rq1.Name = "DTPCreat_rq1"
        Me.DTPCreat_rq1.Size = New System.Drawing.Size(178, 25)
        Me.DTPCreat_rq1.TabIndex = 9
        '
        'DTPCreat_rq2
        '
        Me.DTPCreat_rq2.CustomFormat = "yyyy-MM-dd HH:mm:ss"
        Me.DTPCreat_rq2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPCreat_rq2.Location = New System.Drawing.Point(341, 106)
        Me.DTPCreat_rq2.Margin = New System.Windows.Forms.Padding(4)
        Me.DTPCreat_rq2.Name = "DTPCreat_rq2"
        Me.DTPCreat_rq2.Size = New System.Drawing.Size(178, 25)
        Me.DTPCreat_rq2.TabIndex = 10
        '
        'ChkCreatSj
        '
        Me.ChkCreatSj.AutoSize = True
        Me.ChkCreatSj.Location = New System.Drawing.Point(13, 112)
        Me.ChkCreatSj.Name = "ChkCreatSj"
        Me.ChkCreatSj.Size = New System.Drawing.Size(135, 19)
        Me.ChkCreatSj.TabIndex = 8
        Me.ChkCreatSj.Text = "建档时间-区间:"
        Me.ChkCreatSj.UseVisualStyleBackColor = True
        '
        'PanLSJ
        '
        Me.PanLSJ.Controls.Add(Me.cmbLsj_Gs)
        Me.PanLSJ.Controls.Add(Me.txtLSJ2)
        Me.PanLSJ.Controls.Add(Me.txtLSJ1)
        Me.PanLSJ.Controls.Add(Me.ChkFind_LSJ)
        Me.PanLSJ.Location = New System.Drawing.Point(2, 168)
        Me.PanLSJ.Name = "PanLSJ"
        Me.PanLSJ.Size = New System.Drawing.Size(473, 36)
        Me.PanLSJ.TabIndex = 14
        '
        'cmbLsj_Gs
        '
        Me.cmbLsj_Gs.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbLsj_Gs.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbLsj_Gs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLsj_Gs.FormattingEnabled = True
        Me.cmbLsj_Gs.Location = New System.Drawing.Point(105, 6)
        Me.cmbLsj_Gs.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbLsj_Gs.Name = "cmbLsj_Gs"
        Me.cmbLsj_Gs.Size = New System.Drawing.Size(116, 23)
        Me.cmbLsj_Gs.TabIndex = 0
        '
        'txtLSJ2
        '
        Me.txtLSJ2.Location = New System.Drawing.Point(349, 4)
        Me.txtLSJ2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLSJ2.Name = "txtLSJ2"
        Me.txtLSJ2.Size = New System.Drawing.Size(102, 25)
        Me.txtLSJ2.TabIndex = 2
        '
        'txtLSJ1
        '
        Me.txtLSJ1.Location = New System.Drawing.Point(234, 4)
        Me.txtLSJ1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLSJ1.Name = "txtLSJ1"
        Me.txtLSJ1.Size = New System.Drawing.Size(102, 25)
        Me.txtLSJ1.TabIndex = 1
        '
        'ChkFind_LSJ
        '
        Me.ChkFind_LSJ.AutoSize = True
        Me.ChkFind_LSJ.Location = New System.Drawing.Point(11, 10)
        Me.ChkFind_LSJ.Name = "ChkFind_LSJ"
        Me.ChkFind_LSJ.Size = New System.Drawing.Size(82, 19)
        Me.ChkFind_LSJ.TabIndex = 75
        Me.ChkFind_LSJ.Text = "零售价:"
        Me.ChkFind_LSJ.UseVisualStyleBackColor = True
        '
        'cmbstate_kc
        '
        Me.cmbstate_kc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbstate_kc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbstate_kc.FormattingEnabled = True
        Me.cmbstate_kc.Location = New System.Drawing.Point(518, 39)
        Me.cmbstate_kc.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbstate_kc.Name = "cmbstate_kc"
        Me.cmbstate_kc.Size = New System.Drawing.Size(108, 23)
        Me.cmbstate_kc.TabIndex = 5
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(435, 47)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 15)
        Me.Label17.TabIndex = 73
        Me.Label17.Tag = ""
        Me.Label17.Text = "库存数量:"
        '
        'txtzjm
        '
        Me.txtzjm.Location = New System.Drawing.Point(518, 7)
        Me.txtzjm.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzjm.Name = "txtzjm"
        Me.txtzjm.Size = New System.Drawing.Size(108, 25)
        Me.txtzjm.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(435, 16)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 15)
        Me.Label13.TabIndex = 81
        Me.Label13.Text = "款式编码:"
        '
        'UC_find_windows_sp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Pan_state)
        Me.Controls.Add(Me.Pan_basic)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "UC_find_windows_sp"
        Me.Size = New System.Drawing.Size(650, 137)
        Me.Pan_basic.ResumeLayout(False)
        Me.Pan_basic.PerformLayout()
        Me.Panyscm.ResumeLayout(False)
        Me.Panyscm.PerformLayout()
        Me.Pan_state.ResumeLayout(False)
        Me.Pan_state.PerformLayout()
        Me.PanLSJ.ResumeLayout(False)
        Me.PanLSJ.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Txtspmc As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Txtspbh As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txttxm As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Pan_basic As System.Windows.Forms.Panel
    Friend WithEvents CmbLb As System.Windows.Forms.ComboBox
    Friend WithEvents BtnLb_GEt As System.Windows.Forms.Button
    Friend WithEvents cmbcd As System.Windows.Forms.ComboBox
    Friend WithEvents Chkinsublb As System.Windows.Forms.CheckBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbstate_stop As System.Windows.Forms.ComboBox
    Friend WithEvents cmbstate_jf As System.Windows.Forms.ComboBox
    Friend WithEvents cmbstate_fd As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbstate_tj As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Pan_state As System.Windows.Forms.Panel
    Friend WithEvents cmbstate_kc As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnstate As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkFind_SPbh_mhcz As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbf1 As System.Windows.Forms.Label
    Friend WithEvents chkFind_py As System.Windows.Forms.CheckBox
    Friend WithEvents cmbqtsx As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpp As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTPChg_rq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPChg_rq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkChgSj As System.Windows.Forms.CheckBox
    Friend WithEvents DTPCreat_rq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPCreat_rq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents ChkCreatSj As System.Windows.Forms.CheckBox
    Friend WithEvents PanLSJ As System.Windows.Forms.Panel
    Friend WithEvents cmbLsj_Gs As System.Windows.Forms.ComboBox
    Friend WithEvents txtLSJ2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLSJ1 As System.Windows.Forms.TextBox
    Friend WithEvents ChkFind_LSJ As System.Windows.Forms.CheckBox
    Friend WithEvents cmbcm As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Cmbys As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panyscm As System.Windows.Forms.Panel
    Friend WithEvents cmbjj As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbhjh As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtzjm As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label

End Class
