Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

''' <summary>
''' 手工增加会员积分（会员信息【增加积分】、会员管理菜单【增加积分】）。积分数可为负数，用于扣减。
''' </summary>
Public Class frmhyxx_jf_add
    ''' <summary>
    ''' Adds a signed number of points to one member card, where a negative amount is a deduction.
    ''' The card is looked up through Class_hy, which fills the name and usable-points boxes, and
    ''' the save button checks the amount before passing it to Jf_Add_Dec as an AddJf entry.
    ''' Get_Hyxx is the shared lookup: it runs on load, on leaving the card box, after the picker
    ''' and again at the start of each save, so the balance it checks is current. After a successful
    ''' save the form either closes with OK or clears for the next entry.
    ''' </summary>
    Private HY As New Class_hy
    Private Just_close_Flag As Boolean = False  '保存后是否直接关闭窗口

    Public Sub New(ByVal Just_close_Flag As Boolean)
        InitializeComponent()
        SetIcon(Me)
        ' The permission check runs in the constructor; when it fails, the form is closed before
        ' Just_close_Flag is stored.
        If Not OC_Check_Ygqx("管理会员积分", True, "") Then
            Me.Close()
            Exit Sub
        End If
        Me.Just_close_Flag = Just_close_Flag
    End Sub

    Private Sub frmhyxx_jf_add_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Fill_Ywdjbz(cmbbz)
        Clear_Val()
    End Sub

    Private Sub Clear_Val()
        TxTxm.Text = ""
        txtkyjf.Text = ""
        txtjf.Text = ""
        cmbbz.Text = ""
        DTPrq.Value = Now
        ' The card number is kept and reloaded, so several entries for the same member can be made
        ' in a row.
        If txthykh.Text <> "" Then Get_Hyxx()
    End Sub

    Public Function Get_Hyxx() As Boolean
        TxTxm.Text = ""
        txtkyjf.Text = ""
        If txthykh.Text = "" Then Return False
        If Not HY.is_Exist_hykh(txthykh.Text) Then
            MessageBox.Show("会员卡号不存在，请检查！", "提示")
            Return False
        End If
        TxTxm.Text = HY.HY_Read_xm(txthykh.Text)
        Dim Dec_jf As Decimal = HY.HY_Read_jf_kyuse(txthykh.Text)
        ' Con_NotVal from the points read counts as a failed lookup and leaves the usable-points
        ' box empty.
        If Dec_jf = Con_NotVal Then Return False
        txtkyjf.Text = Dec_jf.ToString(OC_format_Num)
        Return True
    End Function

    Private Sub txthykh_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txthykh.LostFocus
        Get_Hyxx()
    End Sub
    Private Sub txthykh_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txthykh.KeyDown, txtjf.KeyDown, cmbbz.KeyDown, DTPrq.KeyDown
        If e.KeyCode = Keys.Enter Then Me.SelectNextControl(sender, True, True, True, True)
    End Sub

    Private Sub BtnSelect_hykh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSelect_hykh.Click
        txthykh.Text = HY.Get_Simp_Hykh(txthykh.Text, "综合查询")
        Get_Hyxx()
        txtjf.Focus()
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        If Not Check_JZ_Date(DTPrq.Value) Then Exit Sub
        If Not Get_Hyxx() Then
            MessageBox.Show("请先录入正确的会员卡号！", "提示")
            txthykh.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtjf.Text) Then
            MessageBox.Show("请录入要增加的积分数，要求是数值！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtjf.Focus()
            Exit Sub
        End If
        Dim Jf As Decimal = CDec(txtjf.Text)
        If Jf = 0 Then
            MessageBox.Show("增加的积分数不能为零！", "提示")
            txtjf.Focus()
            Exit Sub
        End If
        ' Only deductions are bounded: with 120 usable, -150 is refused while -120 or any positive
        ' amount passes.
        If Jf < 0 AndAlso -Jf > CDec(Val(txtkyjf.Text)) Then
            MessageBox.Show("扣减的积分不能超出【当前可用积分】！", "提示")
            txtjf.Focus()
            Exit Sub
        End If
        ' The button stays disabled during the write so a second click cannot post the points
        ' twice; Finally turns it back on even when Jf_Add_Dec returns False or throws.
        btnok.Enabled = False
        Try
            If Not HY.Jf_Add_Dec(txthykh.Text, Jf, DTPrq.Value, HY.Jf_Add_Dec_Ywlx.AddJf, cmbbz.Text) Then Exit Sub
            MessageBox.Show("积分增加完成！", "提示")
            If Just_close_Flag Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            Else
                Clear_Val()
            End If
        Finally
            btnok.Enabled = True
        End Try
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
