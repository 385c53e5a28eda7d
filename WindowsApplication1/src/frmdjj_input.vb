Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

''' <summary>
''' 代金券：手工新增（券号码为空打开）或查看、更改一张代金券。
''' </summary>
Public Class frmdjj_input
    ''' <summary>
    ''' Holds the code of the voucher being edited; empty means add mode. After a successful change
    ''' it takes the new code, because the code itself can be edited.
    ''' </summary>
    Private Sou_Jhm As String = ""

    Public Sub New(ByVal jhm As String)
        InitializeComponent()
        SetIcon(Me)
        Sou_Jhm = jhm
    End Sub

    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cmbsyfs.Items.Clear() : cmbsyfs.Items.AddRange(New String() {"单次不找零", "累计扣款"})
        cmbzt.Items.Clear() : cmbzt.Items.AddRange(New String() {"正常", "停用", "已使用"})
        Fill_StoreName(cmbstorename, True, False, False)
        ' Puts 所有门店 at the top when Fill_StoreName did not already list it, so "all stores" can be
        ' chosen.
        If Not Check_CMB_samp_strval(cmbstorename, "所有门店") Then cmbstorename.Items.Insert(0, "所有门店")
        If Sou_Jhm = "" Then
            Me.Text = "手工新增代金券"
            BtnAdd.Visible = True : BtnChg.Visible = False
            Clear_Val()
        Else
            Me.Text = "代金券"
            BtnAdd.Visible = False : BtnChg.Visible = True
            Load_Djj(Sou_Jhm)
        End If
    End Sub

    Private Sub Clear_Val()
        txtmc.Text = "代金券"
        txtjhm.Text = ""
        txtje.Text = ""
        cmbsyfs.Text = "单次不找零"
        cmbzt.Text = "正常"
        DTPstart.Value = Now.Date
        ' The default validity runs from midnight today to 23:59:59 on the day before the same
        ' date next month.
        DTPend.Value = Now.Date.AddMonths(1).AddSeconds(-1)
        txtminje.Text = "0"
        chkonlyhy.Checked = False
        txthykh.Text = ""
        cmbstorename.Text = "所有门店"
        txtjhm.Focus()
    End Sub

    Private Sub Load_Djj(ByVal jhm As String)
        Dim d As New Class_djj._Djj
        If Not Class_djj.Djj_Read(jhm, d) Then
            MessageBox.Show("代金券【" & jhm & "】不存在！", "提示")
            Exit Sub
        End If
        txtmc.Text = d.Mc
        txtjhm.Text = d.Jhm
        txtje.Text = d.Je.ToString(LOA_Str_dj_xsd)
        cmbsyfs.Text = d.Syfs
        cmbzt.Text = d.Zt
        ' Dates outside the picker's MinDate..MaxDate range are not assigned, because setting
        ' Value outside that range throws.
        If d.Start_Rq >= DTPstart.MinDate And d.Start_Rq <= DTPstart.MaxDate Then DTPstart.Value = d.Start_Rq
        If d.End_Rq >= DTPend.MinDate And d.End_Rq <= DTPend.MaxDate Then DTPend.Value = d.End_Rq
        txtminje.Text = d.Min_Xfje.ToString(LOA_Str_dj_xsd)
        chkonlyhy.Checked = d.OnlyHy_Flag
        txthykh.Text = d.Hykh
        ' A stored store list wraps each name in colons, for example ":A::B:", and is shown
        ' comma-separated as "A,B". An empty value, or one containing Class_djj.All_StoreName,
        ' shows 所有门店.
        If d.Xf_StoreName = "" Or d.Xf_StoreName.Contains(Class_djj.All_StoreName) Then
            cmbstorename.Text = "所有门店"
        Else
            cmbstorename.Text = d.Xf_StoreName.Trim(":"c).Replace("::", ",")
        End If
        lbinfo.Text = "生成方式:" & d.Scfs & IIf(d.Sc_Djbh <> "", "  生成单号:" & d.Sc_Djbh, "")
    End Sub

    Private Function Read_Input(ByRef d As Class_djj._Djj) As Boolean
        If Not IsNumeric(txtje.Text) Then MessageBox.Show("金额要求是数值！", "提示") : txtje.Focus() : Return False
        If Not IsNumeric(txtminje.Text) Then MessageBox.Show("最低消费金额要求是数值！", "提示") : txtminje.Focus() : Return False
        d.Mc = txtmc.Text.Trim
        d.Jhm = OC_Str_Rules(txtjhm.Text.Trim)
        d.Je = CDec(txtje.Text)
        d.Syfs = cmbsyfs.Text
        ' An empty status is saved as 正常.
        d.Zt = IIf(cmbzt.Text = "", "正常", cmbzt.Text)
        d.Start_Rq = DTPstart.Value
        d.End_Rq = DTPend.Value
        d.Min_Xfje = CDec(txtminje.Text)
        d.OnlyHy_Flag = chkonlyhy.Checked
        d.Hykh = txthykh.Text.Trim
        If cmbstorename.Text = "" Or cmbstorename.Text = "所有门店" Then
            d.Xf_StoreName = Class_djj.All_StoreName
        Else
            ' This is the reverse of the display form: "A,B" is stored as ":A::B:", so each store
            ' name is enclosed by colons.
            d.Xf_StoreName = ":" & cmbstorename.Text.Replace(",", "::") & ":"
        End If
        ' The member card number is checked only when one is given. An empty card number is
        ' accepted.
        If d.Hykh <> "" Then
            Dim HY As New Class_hy
            If Not HY.is_Exist_hykh(d.Hykh) Then MessageBox.Show("会员卡号不存在！", "提示") : txthykh.Focus() : Return False
        End If
        Return True
    End Function

    Private Sub BtnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAdd.Click
        Dim d As New Class_djj._Djj
        If Not Read_Input(d) Then Exit Sub
        d.Scfs = "手工新增"
        If Not Class_djj.Djj_Add(d) Then Exit Sub
        MessageBox.Show("代金券增加成功！", "提示")
        ' After an add, the form is cleared for the next voucher. The code is advanced by
        ' OC_Bh_Add_1 from the one just saved, and the name and amount are carried over.
        Dim Old_Jhm As String = d.Jhm
        Clear_Val()
        txtjhm.Text = OC_Bh_Add_1(Old_Jhm)
        txtmc.Text = d.Mc : txtje.Text = d.Je.ToString(LOA_Str_dj_xsd)
    End Sub

    Private Sub BtnChg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnChg.Click
        Dim d As New Class_djj._Djj
        If Not Read_Input(d) Then Exit Sub
        ' Djj_Chg receives the original code alongside the edited record, so a changed code is
        ' saved in the same step.
        If Not Class_djj.Djj_Chg(Sou_Jhm, d) Then Exit Sub
        Sou_Jhm = d.Jhm
        MessageBox.Show("代金券更改成功！", "提示")
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub BtnSelect_hykh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_hykh.Click
        Dim HY As New Class_hy
        txthykh.Text = HY.Get_Simp_Hykh(txthykh.Text, "综合查询")
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
End Class
