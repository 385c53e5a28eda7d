Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>会员余额统计表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_hyyetjb
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_会员充值明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "会员余额统计表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "会员卡号"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            ' 卡内余额, 积分点数 and 消费累计金额 are current stored values, and only 期间充值 depends on the dates.
            Return New String() {"卡内余额", "期间充值", "积分点数", "消费累计金额"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "姓名"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"卡内余额", "消费累计金额"}
        End Get
    End Property
    Protected Overrides Sub Init_Filter()
        Call Fill_Uc_Find_windows_hy(UC_find_windows_hy1)
        cmbck.Visible = False : Label15.Visible = False
    End Sub
    Private Function Hy_Where(ByVal Fld As String) As String
        If UC_find_windows_hy1.txthykh.Text.Trim <> "" Then Return " and " & Fld & "='" & Q(UC_find_windows_hy1.txthykh.Text.Trim) & "'"
        Return ""
    End Function
    Protected Overrides Function Make_Sql() As String
        ' Starting from 会员信息 lists every member, and the subquery sums top-ups per card within the
        ' dates, so 期间充值 is null for a member with none.
        Dim s As String = "select hy.会员卡号,hy.姓名,hy.会员类别,hy.手机,hy.门店名称,hy.卡内余额,cz.期间充值,hy.积分点数,hy.消费累计金额 from 会员信息 hy left join (select 会员卡号,sum(金额) as 期间充值 from 会员充值记录表 where " & Date_Where("日期") & " group by 会员卡号) cz on hy.会员卡号=cz.会员卡号"
        ' The where 1=1 lets each optional filter start with ' and '; the store test uses the
        ' member's own store.
        s &= " where 1=1" & Hy_Where("hy.会员卡号") & Store_Where("hy.门店名称")
        ' Filters by member category only when the finder's category box is non-empty.
        If UC_find_windows_hy1.CmbhyLb.Text <> "" Then s &= " and hy.会员类别='" & Q(UC_find_windows_hy1.CmbhyLb.Text) & "'"
        Return s & " order by hy.会员卡号"
    End Function

End Class
