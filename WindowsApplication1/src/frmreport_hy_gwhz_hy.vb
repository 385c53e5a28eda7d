Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>会员购物汇总表【会员】（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_hy_gwhz_hy
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        ' These member reports check the 报表_会员充值明细表 permission rather than a key of their own.
        If Not Check_Report_Qx("报表_会员充值明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "会员购物汇总表【会员】"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "会员卡号"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"购物次数", "购物数量", "购物金额", "优惠金额", "积分"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return "姓名"
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {"购物金额", "购物次数"}
        End Get
    End Property
    Protected Overrides Sub Init_Filter()
        Call Fill_Uc_Find_windows_hy(UC_find_windows_hy1)
        ' The warehouse controls are hidden because 零售总表 is filtered only by date, store and card.
        cmbck.Visible = False : Label15.Visible = False
    End Sub
    ''' <summary>
    ''' Returns an equality test on Fld for the trimmed card number, or an empty string, so a blank
    ''' box means all members; input ' 8001 ' compares against 8001 passed through Q.
    ''' </summary>
    Private Function Hy_Where(ByVal Fld As String) As String
        If UC_find_windows_hy1.txthykh.Text.Trim <> "" Then Return " and " & Fld & "='" & Q(UC_find_windows_hy1.txthykh.Text.Trim) & "'"
        Return ""
    End Function
    Protected Overrides Function Make_Sql() As String
        ' count(*) counts sale headers, so 购物次数 is the number of receipts per card, and the left
        ' join keeps cards that have no 会员信息 row.
        Dim s As String = "select zb.会员卡号,hy.姓名,hy.会员类别,count(*) as 购物次数,sum(zb.合计数量) as 购物数量,sum(zb.合计金额) as 购物金额,sum(zb.合计优惠金额) as 优惠金额,sum(zb.本单积分) as 积分 from 零售总表 zb left join 会员信息 hy on zb.会员卡号=hy.会员卡号"
        ' The test zb.会员卡号<>'' leaves out sales that have no member card.
        s &= " where " & Date_Where("zb.日期") & " and zb.会员卡号<>''" & Hy_Where("zb.会员卡号") & Store_Where("zb.门店名称")
        Return s & " group by zb.会员卡号,hy.姓名,hy.会员类别 order by zb.会员卡号"
    End Function

End Class
