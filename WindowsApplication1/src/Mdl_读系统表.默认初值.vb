' Fills the fixed Chinese display labels for retail discount kinds, business document types,
' document states and document party types, after first reading system values. It also looks up a
' parameter value by name in two paired arrays.
Option Compare Text

Imports System.Data.OleDb
Imports System.Text

Partial Module Mdl_读系统表

    Private Para_Item_n As Long
    Private SQLstr As StringBuilder
    Private i As Integer
    ''' <summary>
    ''' The name and value arrays are paired by index and have slots 0 to 500. Get_para_val reads
    ''' only slots 1 to Para_Item_n, so slot 0 is never read.
    ''' </summary>
    Private Para_Item_name(500) As String
    Private Para_Item_val(500) As String
    Private SQLparam As New OleDbParameter()
    Private SQLapt As New OleDbDataAdapter()
    Private pass_str As String = "<password>"

    ''' <summary>
    ''' System values are read first, and only then are the labels below assigned.
    ''' </summary>
    Public Sub System_Init_Val()
        Mdl_填充.SysVal_read("")
        System_Default_init()
    End Sub
    ''' <summary>
    ''' Each call assigns the same constant strings again, so repeated calls leave the fields
    ''' unchanged.
    ''' </summary>
    Public Sub System_Default_init()
        '零售单优惠默认初始值
        LSHD.DPZK = "单品折扣"
        LSHD.KBXS = "捆绑销售"
        LSHD.MJJE = "满就减金额"
        LSHD.MJZK = "满就再打折"
        LSHD.GSPZSP = "购指定商品赠送商品"
        LSHD.RXSPZH = "任选商品组合"
        LSHD.GDZHXS = "固定组合销售"

        ''业务单据类型'
        YwDj_Type.Bs_zsd = "报损单"
        YwDj_Type.Bs_ydd = "报损待审核单"
        YwDj_Type.By_zsd = "报溢单"
        YwDj_Type.By_ydd = "报溢待审核单"
        YwDj_Type.Pd_zsd = "盘点单"
        YwDj_Type.Pd_ydd = "盘点待审核单"
        YwDj_Type.Zc_zsd = "转仓单"
        YwDj_Type.Zc_ydd = "转仓待审核单"
        YwDj_Type.Jh_cjtzd = "进货差价调整单"
        YwDj_Type.Jh_zsd = "进货单"
        YwDj_Type.Jh_ydd = "进货待审核单"
        YwDj_Type.pf_cjtzd = "销售差价调整单"
        YwDj_Type.Pf_zsd = "批发单"
        YwDj_Type.Pf_ydd = "批发待审核单"
        YwDj_Type.Lsd = "零售单"
        YwDj_Type.Lsthd = "零售退货单"
        YwDj_Type.Skd = "收款单"
        YwDj_Type.Yskd = "预收款单"
        YwDj_Type.Fkd = "付款单"
        YwDj_Type.Yfkd = "预付款单"
        YwDj_Type.Hycz = "会员充值单"
        YwDj_Type.Cj = "出金"
        YwDj_Type.Rj = "入金"
        YwDj_Type.Qtsr = "其它收入"
        YwDj_Type.Fyzc = "费用支出"
        YwDj_Type.Qcjz = "期初建帐"
        YwDj_Type.Use_Ysje = "使用预收金额"
        YwDj_Type.Ysje = "预收金额"
        YwDj_Type.Use_Yfje = "使用预付金额"
        YwDj_Type.Yfje = "预付金额"
        YwDj_Type.Cxd = "促销单"
        YwDj_Type.Db_zsd = "调拨单"
        YwDj_Type.Db_ydd = "调拨待审核单"
        YwDj_Type.Hyjf_Use = "会员积分使用"

        ''业务单据状态'
        YwDj_Zt.YXDJ = "有效"
        YwDj_Zt.ZFDJ = "作废"

        '' 业务单据单位类型'
        YwDj_DwType.Qtsr = "其它收入"
        YwDj_DwType.Qcjz = "期初建帐"
        YwDj_DwType.Lsd = "零售单"
        YwDj_DwType.Kh = "客户"
        YwDj_DwType.Fyzc = "费用支出"
        YwDj_DwType.Gys = "供应商"
    End Sub

    ''' <summary>
    ''' Scans linearly and ignores case, and the first matching name wins when names repeat. For
    ''' example, if Para_Item_n is 3 and slot 2 holds "abc", asking for "ABC" returns
    ''' Para_Item_val(2). If nothing matches, or Para_Item_n is 0, it returns Con_NotStr.
    ''' </summary>
    Private Function Get_para_val(ByVal find_name As String) As String
        Dim m As Integer = 1
        Dim a As Integer
        ' Narrowing the Long count with CInt throws OverflowException if the count exceeds the
        ' Integer range.
        Dim c As Integer = CInt(Para_Item_n)
        For a = m To c
            If Para_Item_name(a).ToUpper() = find_name.ToUpper() Then Return Para_Item_val(a)
        Next
        Return MyVal.Mdl_全局常量.Con_NotStr
    End Function
End Module
