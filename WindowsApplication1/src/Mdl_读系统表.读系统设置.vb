Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyVal.Mdl_全局常量


Partial Module Mdl_读系统表
    ''' <summary>
    ''' Loads every row of 新系统设置 into Para_Item_name and Para_Item_val, then sets each option from
    ''' that list. When Get_para_val returns Con_NotStr, the option takes its coded default. An
    ''' exception stops loading at that point, shows the message, and leaves the remaining globals
    ''' unchanged.
    ''' </summary>
    Sub Read_sysinfo()
        ' Declared before Try so that the Finally block can reach it. The reader stays open for
        ' the whole load loop and is closed only in Finally.
        Dim Rs As OleDbDataReader = Nothing
        ' Holds the raw text of the most recent lookup. Each lookup overwrites it, so every
        ' assignment must read it right after its own Get_para_val call and before the next one.
        Dim Temp_Val As String
        Try
            ' The loop below calls Rs.Read, so the reader must come back through this argument. If
            ' Rs is still Nothing, Rs.Read raises an exception and the Catch reports it before any
            ' option is set. The query has no ORDER BY, so rows arrive in whatever order the
            ' database returns them.
            CNmain.RunSql("select 参数名,值 from 新系统设置", Rs)
            ' i is shared, not local. Rows are stored from index 1, so index 0 of both arrays is
            ' never filled here.
            i = 0
            ' Read moves to the next row and returns False after the last one. The loop therefore
            ' ends with i equal to the row count, so three rows fill entries 1 to 3.
            While Rs.Read
                i = i + 1
                ' The name and the value are both stored at index i, so a name and its value
                ' always share an index. If the table has more rows than the arrays can hold, this
                ' assignment throws and the Catch ends the load at that row.
                Para_Item_name(i) = Rs("参数名")
                Para_Item_val(i) = Rs("值")
            End While
            ' This is the count of rows read. An empty table gives 0, and every option below then
            ' takes its default.
            Para_Item_n = i
            ' Each option from here on follows one pattern: look up the name, keep the stored text
            ' when it differs from Con_NotStr, and otherwise use the literal default. For integer
            ' options, CInt rounds the text and Val turns the result into a Double before
            ' assignment. A stored "1.6" becomes 2, and "2.5" also becomes 2 because CInt uses
            ' banker's rounding.
            Temp_Val = Get_para_val("去零金额")
            ' Option Compare Text makes the comparison with Con_NotStr ignore case. A stored "2"
            ' gives 2, and a missing row gives 1.
            LOA_Int_qlje = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 1))
            Temp_Val = Get_para_val("销售库存不足提醒")
            LOA_Int_xskcbztx = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 1))
            Temp_Val = Get_para_val("自动填写转仓单")
            ' This option and the next default to 0 when no row exists, while the two options
            ' above default to 1. Check the default carefully when adding a similar flag.
            LOA_Int_autowritezcd = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("已导出")
            LOA_Int_already_out = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))

            Temp_Val = Get_para_val("客户供应商最大流水号")
            ' Both serial-number limits default to 1000000. CInt accepts stored text only up to
            ' Integer.MaxValue. A larger number raises an overflow exception, which goes to the
            ' Catch, and every option after this one is skipped.
            LOA_Int_kh_gys_max_lsh = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 1000000))

            Temp_Val = Get_para_val("当日最大流水号")
            LOA_Int_dr_max_lsh = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 1000000))
            '----------------------------------------------------------------
            Temp_Val = Get_para_val("价格类型_进货")
            ' String options keep the stored text exactly as written, with no trimming or parsing.
            ' Only a missing row brings in the literal default.
            LOA_Str_JgType_Jh = IIf(Temp_Val <> Con_NotStr, Temp_Val, "记忆价格")
            Temp_Val = Get_para_val("价格类型_批发")
            LOA_Str_JgType_Pf = IIf(Temp_Val <> Con_NotStr, Temp_Val, "记忆价格")
            Temp_Val = Get_para_val("期初建帐")
            ' This flag defaults to 1, as do the unsaved-print flag and the default wholesale
            ' price option that follow.
            LOA_Int_qcjz_flag = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 1))
            Temp_Val = Get_para_val("成本核算")
            LOA_Str_cbhs = IIf(Temp_Val <> Con_NotStr, Temp_Val, "移动加权")
            Temp_Val = Get_para_val("单据未保存前可以打印")
            LOA_Int_dj_nosave_prn = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 1))
            Temp_Val = Get_para_val("前台累计金额小数位数")
            ' This value stays text rather than becoming a number, so the default "0.0" is the
            ' string itself.
            LOA_Str_qtljje_xsd_DP = IIf(Temp_Val <> Con_NotStr, Temp_Val, "0.0")
            Temp_Val = Get_para_val("前台累计金额取值")
            LOA_Str_qtljje_xsd_45 = IIf(Temp_Val <> Con_NotStr, Temp_Val, "四舍五入")
            Temp_Val = Get_para_val("默认批发价")
            LOA_Int_mrpfj = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 1))
            Temp_Val = Get_para_val("软件编号")
            LOA_Str_softcode = IIf(Temp_Val <> Con_NotStr, Temp_Val, "000")
            Temp_Val = Get_para_val("会员计价方式")
            LOA_Str_hyjjfs = IIf(Temp_Val <> Con_NotStr, Temp_Val, "会员价")
            Temp_Val = Get_para_val("消费累计1")
            ' Four threshold and discount pairs fill slots 0 to 3, read from 消费累计1..4 and 折扣1..4.
            LOA_Sng_hyjj_ljxf(0) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("折扣1")
            LOA_Sng_hyjj_spzk(0) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            ' A discount must lie between 0 and 1 inclusive, and any other value is replaced by 1.
            ' For example, 1.2 or -0.1 becomes 1, while 0.85 stays. A missing 折扣 row gives 0,
            ' which is in range and is kept.
            If LOA_Sng_hyjj_spzk(0) < 0 Or LOA_Sng_hyjj_spzk(0) > 1 Then LOA_Sng_hyjj_spzk(0) = 1
            Temp_Val = Get_para_val("消费累计2")
            LOA_Sng_hyjj_ljxf(1) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("折扣2")
            LOA_Sng_hyjj_spzk(1) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            If LOA_Sng_hyjj_spzk(1) < 0 Or LOA_Sng_hyjj_spzk(1) > 1 Then LOA_Sng_hyjj_spzk(1) = 1
            Temp_Val = Get_para_val("消费累计3")
            LOA_Sng_hyjj_ljxf(2) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("折扣3")
            LOA_Sng_hyjj_spzk(2) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            If LOA_Sng_hyjj_spzk(2) < 0 Or LOA_Sng_hyjj_spzk(2) > 1 Then LOA_Sng_hyjj_spzk(2) = 1
            Temp_Val = Get_para_val("消费累计4")
            ' The fourth pair hands the raw text to Val, which reads only the leading number.
            ' "500元" gives 500, and text with no leading number gives 0.
            LOA_Sng_hyjj_ljxf(3) = Val(IIf(Temp_Val <> Con_NotStr, Temp_Val, 0))
            Temp_Val = Get_para_val("折扣4")
            LOA_Sng_hyjj_spzk(3) = Val(IIf(Temp_Val <> Con_NotStr, Temp_Val, 0))
            ' The same 0 to 1 rule applies, so text that Val reads as 0 is kept as 0.
            If LOA_Sng_hyjj_spzk(3) < 0 Or LOA_Sng_hyjj_spzk(3) > 1 Then LOA_Sng_hyjj_spzk(3) = 1
            Temp_Val = Get_para_val("含子类别")
            LOA_Int_in_sublb = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 1))
            Temp_Val = Get_para_val("退货一笔完成后自动恢复成销售")
            LOA_Int_QTLS_thtoxs = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 1))
            Temp_Val = Get_para_val("使用会员积分")
            LOA_Int_hyjf_use = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("会员积分_金额")
            ' Both scoring amounts are Singles, with defaults of 0 and 1 respectively. A stored
            ' "0.5" stays 0.5 and is not rounded.
            LOA_Sng_hyjf_Hsmode = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员积分_固定比率_金额")
            LOA_Sng_hyjf_Hsmode_0_je = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 1))
            ' Appends the resolved value, including the default 1, as one more name/value pair
            ' after the rows read from the table. Para_Item_n is not updated to include it.
            i = i + 1
            ' The name used here is the same one looked up just above, so the appended pair
            ' mirrors the resolved amount. ToString formats the Single with the current culture,
            ' so a default of 1 is stored as "1".
            Para_Item_name(i) = "会员积分_固定比率_金额"
            Para_Item_val(i) = LOA_Sng_hyjf_Hsmode_0_je.ToString
            Temp_Val = Get_para_val("会员积分方式")
            LOA_Str_hy_jffs = IIf(Temp_Val <> Con_NotStr, Temp_Val, "累计消费")
            Temp_Val = Get_para_val("使用Vip升级")
            ' The upgrade switch defaults to 0. The five levels that follow are read whether or
            ' not the switch is on, so their globals are refreshed on every call.
            LOA_Int_hy_Vip_Up_use = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP消费金额")
            ' Five upgrade levels fill slots 0 to 4. The first level reads names without a suffix,
            ' and levels two to five use the suffixes 2 to 5.
            LOA_Sng_hy_vip_Up_xfje(0) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP累计消费")
            LOA_Sng_hy_vip_Up_ljxf(0) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP升级名称")
            ' A missing level name becomes an empty string.
            LOA_Str_hy_vip_Up_name(0) = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            Temp_Val = Get_para_val("会员VIP消费金额2")
            ' Slots 1 to 4 repeat the first level's three lookups, using suffixed names. A level's
            ' amount, total and name share one index, so a change to one level must update all
            ' three arrays at the same slot.
            LOA_Sng_hy_vip_Up_xfje(1) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP累计消费2")
            LOA_Sng_hy_vip_Up_ljxf(1) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP升级名称2")
            LOA_Str_hy_vip_Up_name(1) = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            Temp_Val = Get_para_val("会员VIP消费金额3")
            LOA_Sng_hy_vip_Up_xfje(2) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP累计消费3")
            LOA_Sng_hy_vip_Up_ljxf(2) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP升级名称3")
            LOA_Str_hy_vip_Up_name(2) = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            Temp_Val = Get_para_val("会员VIP消费金额4")
            LOA_Sng_hy_vip_Up_xfje(3) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP累计消费4")
            LOA_Sng_hy_vip_Up_ljxf(3) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP升级名称4")
            LOA_Str_hy_vip_Up_name(3) = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            Temp_Val = Get_para_val("会员VIP消费金额5")
            LOA_Sng_hy_vip_Up_xfje(4) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP累计消费5")
            LOA_Sng_hy_vip_Up_ljxf(4) = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 0))
            Temp_Val = Get_para_val("会员VIP升级名称5")
            LOA_Str_hy_vip_Up_name(4) = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            Temp_Val = Get_para_val("前台零售使用业务员")
            ' This flag defaults to 0 when its row is missing.
            LOA_Int_QTLS_useywy = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("前台_实收金额_最多可以少收")
            ' This is a Single with a default of 10, so fractional limits such as "2.5" are kept
            ' as they are.
            LOA_Sng_QTLS_ssje_ss = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 10))
            Temp_Val = Get_para_val("批发欠款超上限")
            LOA_Str_PF_QKCSX_TX = IIf(Temp_Val <> Con_NotStr, Temp_Val, "不提醒")
            Temp_Val = Get_para_val("使用积分换算充值")
            LOA_Int_JF_cz_use = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("积分换算充值比率")
            ' The default of 100 applies only when the row is missing. A stored "0" passes through
            ' CSng and stays 0.
            LOA_Sng_JF_cz_jebl = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 100))
            Temp_Val = Get_para_val("会员卡消费结算方式")
            LOA_Str_Hyczk_Jsfs = IIf(Temp_Val <> Con_NotStr, Temp_Val, "使用会员卡结算，从卡里扣款")

            Temp_Val = Get_para_val("特价商品不计积分")
            ' These three point-exclusion flags each default to 0 when their row is missing.
            LOA_Int_JF_Tjsp_Nojf = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("折扣商品不计积分")
            LOA_Int_JF_Zksp_Nojf = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("会员结算金额不计积分")
            LOA_Int_JF_hyjs_Nojf = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))

            Temp_Val = Get_para_val("商品编号自动生成")
            ' The next six options together drive automatic product codes. Their defaults are a
            ' switch of 0, the leading-part source "类别编号", a category length of 2, fixed leading
            ' text "SP", an empty middle text and a trailing length of 4.
            LOA_SPBH_Auto = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("商品编号前面取值项")
            LOA_SPBH_Auto_1_type = IIf(Temp_Val <> Con_NotStr, Temp_Val, "类别编号")
            Temp_Val = Get_para_val("商品编号前面的类别编号长度")
            LOA_SPBH_Auto_1_type_lenger = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 2))
            Temp_Val = Get_para_val("商品编号前面的固定值")
            LOA_SPBH_Auto_1_type_text = IIf(Temp_Val <> Con_NotStr, Temp_Val, "SP")
            Temp_Val = Get_para_val("商品编号中间编码")
            LOA_SPBH_Auto_2_text = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            Temp_Val = Get_para_val("商品编号末尾")
            LOA_SPBH_Auto_3_lenger = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 4))
            '------------------------------------------------------------------------------------------
            Temp_Val = Get_para_val("是否使用分店价格")
            LOA_Int_FDJG_Use = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("单价小数点")
            LOA_Str_dj_xsd = IIf(Temp_Val <> Con_NotStr, Temp_Val, "0.00")
            Temp_Val = Get_para_val("服务器密码")
            ' This value is kept as the raw stored text. Unlike the handler addresses further
            ' down, it is not passed through Str_DecryptData.
            LOA_Str_reg_num = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            Temp_Val = Get_para_val("允许会员欠款消费")
            LOA_Int_HY_QK = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))

            Temp_Val = Get_para_val("显示备注")
            ' This assignment, the next one and the later deletion flag skip both CInt and Val.
            ' The stored text, or the literal Integer default, goes straight into the target, so
            ' any conversion depends on how the target is declared.
            LOA_Int_Disp_DJBZ = IIf(Temp_Val <> Con_NotStr, Temp_Val, 0)
            Temp_Val = Get_para_val("显示公告信息")
            LOA_Int_Disp_GGXX = IIf(Temp_Val <> Con_NotStr, Temp_Val, 1)
            Temp_Val = Get_para_val("公告信息")
            LOA_Str_GGXX = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")

            Temp_Val = Get_para_val("待审核单据存为正式单自动删除自已")
            ' This is a direct assignment without Val, as with the display flags above. A missing
            ' row gives the Integer 1.
            LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd = IIf(Temp_Val <> Con_NotStr, Temp_Val, 1)

            Temp_Val = Get_para_val("前台零售找零到会员的最大金额")
            ' This is a Single with a default of 10, read the same way as the shortfall limit at
            ' the front desk.
            LOA_Sng_QTLS_zlTOhyk_Max_Je = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 10))

            '--------------------------------------------------------------------------------
            Temp_Val = Get_para_val("批发销售单价低于利润点黄色显示提示")
            LOA_Int_Pf_DjLowCbj_Yelow_Prompt = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("批发销售单价低于利润点黄色显示利润值")
            LOA_Sng_Pf_DjLowCbj_Yelow_val = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 10))
            Temp_Val = Get_para_val("批发销售单价低于利润点红色显示提示")
            LOA_Int_Pf_DjLowCbj_Red_Prompt = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("批发销售单价低于利润点红色显示利润值")
            LOA_Sng_Pf_DjLowCbj_Red_val = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 5))

            Temp_Val = Get_para_val("折扣最大值")
            ' The discount ceiling is read as a Single with a default of 1. Unlike the four member
            ' discounts, it is not clamped to the 0 to 1 range here.
            LOA_Sng_Zk_Max_Val = Val(IIf(Temp_Val <> Con_NotStr, CSng(Temp_Val), 1))

            Temp_Val = Get_para_val("提示")
            LOA_Str_Soft_Open_Prompt_Text = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            '=================================================================================================
            Temp_Val = Get_para_val("软件登陆的工号只列出有查看权限的员工")
            LOA_Int_Yg_OnlyDisp_MyStoreName = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))

            Temp_Val = Get_para_val("会员类别禁止降级")
            LOA_Int_Hylb_Up_Disa_dec = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            '=================================================================================================
            Temp_Val = Get_para_val("WXHYKAPPID")
            ' These values are written to members reached through the WxPayAPI.WxPayConfig type
            ' name. If an exception occurs earlier in the load, they keep whatever they held
            ' before this call.
            WxPayAPI.WxPayConfig.Wxhyk_APPID = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")

            Temp_Val = Get_para_val("WXAPPSECRET")
            WxPayAPI.WxPayConfig.APPSECRET = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            '-----------------------------------------------
            Temp_Val = Get_para_val("会员激活默认的会员类别")
            ' A missing row gives the text "普通卡". The next option, the bonus points, is an Integer
            ' count with a default of 0.
            WxPayAPI.WxPayConfig.WXHYK_ACTIVE_DEFAULT_HYLB = IIf(Temp_Val <> Con_NotStr, Temp_Val, "普通卡")
            Temp_Val = Get_para_val("会员激活赠送的积分数")
            WxPayAPI.WxPayConfig.WXHYK_ACTIVE_DEFAULT_JFS = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("微信会员卡启用")
            WxPayAPI.WxPayConfig.LOA_Int_Wx_hyk_use = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("微信会员卡url")
            ' The stored address is kept as raw text without decryption, unlike the ASHX addresses
            ' set later.
            WxPayAPI.WxPayConfig.LOA_Str_Wx_http = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            Temp_Val = Get_para_val("微信支付赠会员卡")
            WxPayAPI.WxPayConfig.LOA_Int_Wx_Sale_Zs_Hyk = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("微信支付赠会员卡card_id")
            WxPayAPI.WxPayConfig.LOA_Str_Wx_Sale_Zs_Hyk_Card_id = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            Temp_Val = Get_para_val("微信支付赠代金券")
            WxPayAPI.WxPayConfig.LOA_Int_Wx_Sale_Zs_cash = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("微信支付赠代金券_消费金额1")
            ' CDec parses the amount as a Decimal using the current culture, and Val then returns
            ' it as a Double, so "88.8" gives 88.8. A missing row gives 0.
            WxPayAPI.WxPayConfig.LOA_Sng_Wx_Sale_Zs_cash_Je_1 = Val(IIf(Temp_Val <> Con_NotStr, CDec(Temp_Val), 0))
            Temp_Val = Get_para_val("微信支付赠代金券_card_id1")
            WxPayAPI.WxPayConfig.LOA_Str_Wx_Sale_Zs_cash_Card_id_1 = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")

            Temp_Val = Get_para_val("微信支付赠代金券_消费金额2")
            WxPayAPI.WxPayConfig.LOA_Sng_Wx_Sale_Zs_cash_Je_2 = Val(IIf(Temp_Val <> Con_NotStr, CDec(Temp_Val), 0))
            Temp_Val = Get_para_val("微信支付赠代金券_card_id2")
            WxPayAPI.WxPayConfig.LOA_Str_Wx_Sale_Zs_cash_Card_id_2 = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")

            Temp_Val = Get_para_val("会员推荐人返利启用")
            ' The rebate switch defaults to 0. The two level percentages that follow are parsed
            ' with CDec and default to 0.
            LOA_Int_Hy_JfFL_use = Val(IIf(Temp_Val <> Con_NotStr, CInt(Temp_Val), 0))
            Temp_Val = Get_para_val("会员推荐人返利1级百分比")
            LOA_Sng_Hy_JfFL_level_1 = Val(IIf(Temp_Val <> Con_NotStr, CDec(Temp_Val), 0))
            Temp_Val = Get_para_val("会员推荐人返利2级百分比")
            LOA_Sng_Hy_JfFL_level_2 = Val(IIf(Temp_Val <> Con_NotStr, CDec(Temp_Val), 0))

            ' The table is read only when this flag is 0; otherwise sj_Zfbzh is not touched here.
            ' sj_Zfbzh must be assigned before zfbzf_read_para, which receives it as an argument.
            If LOC_Int_Pay_Zfb_para_Only_me = 0 Then ' 读取相关参数--------------
                Temp_Val = Get_para_val("ZFBZH")
                ZFB_config.Config.sj_Zfbzh = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
                ' This call receives Class_ocean.SOFTID as its first argument. When the flag is
                ' nonzero, neither the lookup above nor this call runs.
                Class_ocean.zfbzf_read_para(Class_ocean.SOFTID, ZFB_config.Config.sj_Zfbzh)
            End If

            ' Same pattern as above: SUB_MCHID is read only when the flag is 0, and it must be set
            ' before wxzf_read_para receives it.
            If LOC_Int_Pay_Wx_para_Only_me = 0 Then ' 读取相关参数--------------
                Temp_Val = Get_para_val("WXSUBMCHID")
                WxPayAPI.WxPayConfig.SUB_MCHID = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
                Class_ocean.wxzf_read_para(Class_ocean.SOFTID, WxPayAPI.WxPayConfig.SUB_MCHID)
            End If

            Temp_Val = Get_para_val("商品档案自动生成款号的条码前置编码的取值")
            ' A missing row gives the text "商品编号". A stored value is used unchanged.
            LOA_Str_SP_YsCm_Auto_creat_txm_select_bh = IIf(Temp_Val <> Con_NotStr, Temp_Val, "商品编号")

            ' Each address follows the same three steps. A missing or empty setting takes the
            ' built-in address, and any other value goes through Str_DecryptData. If decryption
            ' returns an empty result, the built-in address is used as well.
            Temp_Val = Get_para_val("LOA_Str_userlist")
            ASHX.mdl_ashx.LOA_Str_userlist = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If ASHX.mdl_ashx.LOA_Str_userlist = "" Then
                ASHX.mdl_ashx.LOA_Str_userlist = "https://www.salehost.example/xcx/userlist.ashx"
            Else
                ASHX.mdl_ashx.LOA_Str_userlist = Str_DecryptData(ASHX.mdl_ashx.LOA_Str_userlist)
            End If
            ' This second check catches an empty result from Str_DecryptData, not a missing row.
            ' Without it the address would stay empty.
            If ASHX.mdl_ashx.LOA_Str_userlist = "" Then
                ASHX.mdl_ashx.LOA_Str_userlist = "https://www.salehost.example/xcx/userlist.ashx"
            End If
            ' The image, upload, product library, message and shop addresses below all repeat
            ' these two checks. Any stored value that is not empty is passed to Str_DecryptData,
            ' so the table is expected to hold the encrypted form.
            Temp_Val = Get_para_val("LOA_Str_IMGlist_url_look_first")
            ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = "" Then
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = "https://www.salehost.example/xcx_img/"
            Else
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = Str_DecryptData(ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first)
            End If
            If ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = "" Then
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first = "https://www.salehost.example/xcx_img/"
            End If
            Temp_Val = Get_para_val("LOA_Str_IMGlist_url_upload")
            ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = "" Then
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = "https://www.salehost.example/xcx/wximg.ashx"
            Else
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = Str_DecryptData(ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload)
            End If
            If ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = "" Then
                ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload = "https://www.salehost.example/xcx/wximg.ashx"
            End If
            '------------------------------------------------------------------------- 
            Temp_Val = Get_para_val("OCEAN_http_url")
            ' The update host, FTP path, user and password use the same sequence: built-in value
            ' when missing, decrypt otherwise, built-in value again when decryption gives an empty
            ' result.
            MyVal.Mdl_全局常量.OCEAN_http_url = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If MyVal.Mdl_全局常量.OCEAN_http_url = "" Then
                MyVal.Mdl_全局常量.OCEAN_http_url = "www.updatehost.example"
            Else
                MyVal.Mdl_全局常量.OCEAN_http_url = Str_DecryptData(MyVal.Mdl_全局常量.OCEAN_http_url)
            End If
            If MyVal.Mdl_全局常量.OCEAN_http_url = "" Then
                MyVal.Mdl_全局常量.OCEAN_http_url = "www.updatehost.example"
            End If
            ' These results go into fields of MyVal.Mdl_全局常量, the module imported at the top. Code
            ' that reads the OCEAN_ values sees them only after this routine has reached this
            ' point.
            Temp_Val = Get_para_val("OCEAN_ftp_ftppath")
            MyVal.Mdl_全局常量.OCEAN_ftp_ftppath = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If MyVal.Mdl_全局常量.OCEAN_ftp_ftppath = "" Then
                MyVal.Mdl_全局常量.OCEAN_ftp_ftppath = "ftp://updatehost.example/httpdocs/progam/"
            Else
                MyVal.Mdl_全局常量.OCEAN_ftp_ftppath = Str_DecryptData(MyVal.Mdl_全局常量.OCEAN_ftp_ftppath)
            End If
            If MyVal.Mdl_全局常量.OCEAN_ftp_ftppath = "" Then
                MyVal.Mdl_全局常量.OCEAN_ftp_ftppath = "ftp://updatehost.example/httpdocs/progam/"
            End If
            Temp_Val = Get_para_val("OCEAN_ftp_userID")
            MyVal.Mdl_全局常量.OCEAN_ftp_userid = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If MyVal.Mdl_全局常量.OCEAN_ftp_userid = "" Then
                MyVal.Mdl_全局常量.OCEAN_ftp_userid = "demo_ftp_user"
            Else
                MyVal.Mdl_全局常量.OCEAN_ftp_userid = Str_DecryptData(MyVal.Mdl_全局常量.OCEAN_ftp_userid)
            End If
            If MyVal.Mdl_全局常量.OCEAN_ftp_userid = "" Then
                MyVal.Mdl_全局常量.OCEAN_ftp_userid = "demo_ftp_user"
            End If
            Temp_Val = Get_para_val("OCEAN_ftp_ftppw")
            MyVal.Mdl_全局常量.OCEAN_ftp_ftppw = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If MyVal.Mdl_全局常量.OCEAN_ftp_ftppw = "" Then
                MyVal.Mdl_全局常量.OCEAN_ftp_ftppw = "FTP_PASSWORD_PLACEHOLDER"
            Else
                MyVal.Mdl_全局常量.OCEAN_ftp_ftppw = Str_DecryptData(MyVal.Mdl_全局常量.OCEAN_ftp_ftppw)
            End If
            If MyVal.Mdl_全局常量.OCEAN_ftp_ftppw = "" Then
                MyVal.Mdl_全局常量.OCEAN_ftp_ftppw = "FTP_PASSWORD_PLACEHOLDER"
            End If
            '------------------------------------------------------------------------- 
            Temp_Val = Get_para_val("LOA_Str_splib")
            ' Same missing, decrypt and empty sequence as the addresses above.
            ASHX.mdl_ashx.LOA_Str_splib = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If ASHX.mdl_ashx.LOA_Str_splib = "" Then
                ASHX.mdl_ashx.LOA_Str_splib = "https://www.salehost.example/xcx/splib.ashx"
            Else
                ASHX.mdl_ashx.LOA_Str_splib = Str_DecryptData(ASHX.mdl_ashx.LOA_Str_splib)
            End If
            If ASHX.mdl_ashx.LOA_Str_splib = "" Then
                ASHX.mdl_ashx.LOA_Str_splib = "https://www.salehost.example/xcx/splib.ashx"
            End If

            Temp_Val = Get_para_val("hysale_modelmessage_send")
            ASHX.mdl_ashx.hysale_modelmessage_send = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If ASHX.mdl_ashx.hysale_modelmessage_send = "" Then
                ASHX.mdl_ashx.hysale_modelmessage_send = "https://www.salehost.example/wsctest/hysale_modelmessage_send.ashx"
            Else
                ASHX.mdl_ashx.hysale_modelmessage_send = Str_DecryptData(ASHX.mdl_ashx.hysale_modelmessage_send)
            End If
            If ASHX.mdl_ashx.hysale_modelmessage_send = "" Then
                ASHX.mdl_ashx.hysale_modelmessage_send = "https://www.salehost.example/wsctest/hysale_modelmessage_send.ashx"
            End If

            '------------------------------------------------------------------------- 
            Temp_Val = Get_para_val("wsc_http")
            ' Both addresses in this group use the missing, decrypt and empty sequence.
            ASHX.mdl_ashx.wsc_http = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If ASHX.mdl_ashx.wsc_http = "" Then
                ASHX.mdl_ashx.wsc_http = "https://www.salehost.example/xcx/wsc.ashx"
            Else
                ASHX.mdl_ashx.wsc_http = Str_DecryptData(ASHX.mdl_ashx.wsc_http)
            End If
            If ASHX.mdl_ashx.wsc_http = "" Then
                ASHX.mdl_ashx.wsc_http = "https://www.salehost.example/xcx/wsc.ashx"
            End If
            Temp_Val = Get_para_val("wsc_refund")
            ASHX.mdl_ashx.wsc_refund = IIf(Temp_Val <> Con_NotStr, Temp_Val, "")
            If ASHX.mdl_ashx.wsc_refund = "" Then
                ASHX.mdl_ashx.wsc_refund = "https://www.salehost.example/xcx/wsc_refund.ashx"
            Else
                ASHX.mdl_ashx.wsc_refund = Str_DecryptData(ASHX.mdl_ashx.wsc_refund)
            End If
            If ASHX.mdl_ashx.wsc_refund = "" Then
                ASHX.mdl_ashx.wsc_refund = "https://www.salehost.example/xcx/wsc_refund.ashx"
            End If
            '-----------------------------------------------------------------------------------------
            Class_ocean.Ftp_re_set()
            ' This call is skipped whenever any earlier step raised an exception, because control
            ' passes to the Catch from that point.
            MyProg.Mdl_公共子程序.Read_Jqbh_Default_Info()
        Catch ex As Exception
            ' The error is shown but not rethrown, so the caller carries on with whatever options
            ' were set before the failing one.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs on both success and failure. The Nothing check covers a failure before the
            ' reader was assigned.
            If Not IsNothing(Rs) Then Rs.Close()
        End Try
    End Sub
End Module
