Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>会员积分汇总表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_hy_jfhzb
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_会员充值明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "会员积分汇总表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "会员卡号"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            ' 期间积分变化 is limited to the date range, while 当前积分 is each member's stored balance
            ' whatever the dates are.
            Return New String() {"期间积分变化", "当前积分"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "姓名"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"期间积分变化"}
        End Get
    End Property
    Protected Overrides Sub Init_Filter()
        Call Fill_Uc_Find_windows_hy(UC_find_windows_hy1)
        ' The warehouse controls are hidden because 会员积分表 is filtered by date, store and card
        ' only.
        cmbck.Visible = False : Label15.Visible = False
    End Sub
    Private Function Hy_Where(ByVal Fld As String) As String
        If UC_find_windows_hy1.txthykh.Text.Trim <> "" Then Return " and " & Fld & "='" & Q(UC_find_windows_hy1.txthykh.Text.Trim) & "'"
        Return ""
    End Function
    Protected Overrides Function Make_Sql() As String
        ' hy.积分点数 is in the group by so it can be selected without aggregation, which yields one
        ' row per card.
        Dim s As String = "select jf.会员卡号,hy.姓名,hy.会员类别,sum(jf.积分变化) as 期间积分变化,hy.积分点数 as 当前积分 from 会员积分表 jf left join 会员信息 hy on jf.会员卡号=hy.会员卡号"
        ' There is no non-empty card test here, and the store filter uses the store recorded with
        ' each point entry.
        s &= " where " & Date_Where("jf.日期") & Hy_Where("jf.会员卡号") & Store_Where("jf.门店名称")
        Return s & " group by jf.会员卡号,hy.姓名,hy.会员类别,hy.积分点数 order by jf.会员卡号"
    End Function

End Class
