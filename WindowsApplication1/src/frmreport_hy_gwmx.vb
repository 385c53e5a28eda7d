Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>会员购物明细表（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_hy_gwmx
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_会员充值明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "会员购物明细表"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "单据编号"
        End Get
    End Property
    ''' <summary>
    ''' 数量 and 金额 are summed per line, as each row is one sale line.
    ''' </summary>
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"数量", "金额"}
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
        ' The warehouse controls are hidden because neither sale table is filtered by warehouse
        ' here.
        cmbck.Visible = False : Label15.Visible = False
    End Sub
    ''' <summary>
    ''' Returns an empty string for a blank card box, so the lines of all members are listed.
    ''' </summary>
    Private Function Hy_Where(ByVal Fld As String) As String
        If UC_find_windows_hy1.txthykh.Text.Trim <> "" Then Return " and " & Fld & "='" & Q(UC_find_windows_hy1.txthykh.Text.Trim) & "'"
        Return ""
    End Function
    Protected Overrides Function Make_Sql() As String
        ' Both left joins keep sale lines whose product or member is missing from its master
        ' table, leaving those name columns null.
        Dim s As String = "select zb.日期,zb.单据编号,zb.会员卡号,hy.姓名,mx.商品编号,sp.商品名称,mx.颜色,mx.尺码,mx.数量,mx.单价,mx.折扣,mx.金额,zb.门店名称 from ((零售明细表 mx inner join 零售总表 zb on mx.单据编号=zb.单据编号) left join 新商品信息 sp on mx.商品编号=sp.商品编号) left join 会员信息 hy on zb.会员卡号=hy.会员卡号"
        s &= " where " & Date_Where("zb.日期") & " and zb.会员卡号<>''" & Hy_Where("zb.会员卡号") & Store_Where("zb.门店名称")
        ' Sorting by date and then document keeps each receipt's lines together.
        Return s & " order by zb.日期,zb.单据编号"
    End Function

End Class
