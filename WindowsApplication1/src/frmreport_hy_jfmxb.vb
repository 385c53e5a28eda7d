Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>会员积分明细表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_hy_jfmxb
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_会员充值明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "会员积分明细表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "会员卡号"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            ' Only the signed point change is totalled, so earned and spent points cancel in the
            ' sum.
            Return New String() {"积分变化"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return ""
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {}
        End Get
    End Property
    Protected Overrides Sub Init_Filter()
        Call Fill_Uc_Find_windows_hy(UC_find_windows_hy1)
        ' The warehouse controls are hidden because point entries are filtered by date, store and
        ' card only.
        cmbck.Visible = False : Label15.Visible = False
    End Sub
    Private Function Hy_Where(ByVal Fld As String) As String
        If UC_find_windows_hy1.txthykh.Text.Trim <> "" Then Return " and " & Fld & "='" & Q(UC_find_windows_hy1.txthykh.Text.Trim) & "'"
        Return ""
    End Function
    Protected Overrides Function Make_Sql() As String
        ' The left join keeps point entries whose card has no 会员信息 row, and 姓名 is then null.
        Dim s As String = "select jf.日期,jf.会员卡号,hy.姓名,jf.业务,jf.积分变化,jf.备注,jf.门店名称,jf.机器编号 from 会员积分表 jf left join 会员信息 hy on jf.会员卡号=hy.会员卡号"
        s &= " where " & Date_Where("jf.日期") & Hy_Where("jf.会员卡号") & Store_Where("jf.门店名称")
        ' Sorting only by date lets entries from different members interleave.
        Return s & " order by jf.日期"
    End Function

End Class
