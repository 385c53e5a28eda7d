' Loads every name/value row of the 新系统信息 table into the parallel Para_Item_name and Para_Item_val
' arrays, then looks up a fixed list of named settings through Get_para_val and copies each into a
' module-level field. Whenever a lookup returns the Con_NotStr marker, a built-in default is used
' instead. A few values are range-checked or clamped after they are read. The method then loads
' payment parameters under two flags, applies the current offline state, and finishes with
' Read_gsxx_Input_Para. Option Compare Text makes every string comparison here, including each
' `Loc_Tmp <> Con_NotStr` test, compare as text rather than binary.
Option Compare Text

Imports WindowsApplication1.MyVal
Imports WindowsApplication1.OffLineSale
Imports WindowsApplication1.WxPayAPI

Partial Module Mdl_读系统表

    ''' <summary>
    ''' Reads the settings table and fills the program-wide setting fields in one pass. CNsys runs
    ''' the query and hands back the reader through dr. Any exception ends the pass early: fields
    ''' assigned before the failure keep their new values, and later fields keep whatever they held
    ''' before.
    ''' </summary>
    Public Sub read_gsxx()

        ' dr starts as Nothing so the Finally block can tell whether RunSql ever produced a reader
        ' before trying to close it.
        Dim cmm As New OleDb.OleDbCommand, dr As OleDb.OleDbDataReader = Nothing
        ' Loc_Tmp holds the raw result of each Get_para_val call in turn. It is compared against
        ' Con_NotStr to choose between the stored value and the default.
        Dim Loc_Tmp As String
        Try
            ' RunSql receives dr by reference and leaves it positioned before the first row of the
            ' name/value result.
            CNsys.RunSql("select 参数名,值 from 新系统信息", dr)

            ' i is not declared in this method, so the counter is shared state outside it and is
            ' reset here before counting rows.
            i = 0
            Do While dr.Read
                ' The counter is incremented before the store, so the arrays are filled from index
                ' 1. For three rows, the pairs land at 1, 2 and 3, and index 0 is never written.
                i = i + 1
                ' If the table holds more rows than the arrays can index, this store throws and
                ' control jumps to the Catch, leaving every setting below unread.
                Para_Item_name(i) = dr!参数名
                Para_Item_val(i) = dr!值
            Loop
            ' Records how many pairs were loaded. An empty table leaves it at 0. This count is set
            ' before any of the Get_para_val lookups below.
            Para_Item_n = i

            Loc_Tmp = Get_para_val("重码排序")
            ' Each setting follows the same two-step shape: fetch into Loc_Tmp, then keep it
            ' unless it equals Con_NotStr, in which case the literal on the right is used. Here an
            ' absent key falls back to sorting by 商品编号.
            LOC_Str_CM_sort = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "商品编号")

            Loc_Tmp = Get_para_val("辅助查询表排序")
            LOC_Str_FZCXB_sort = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "商品编号")

            Loc_Tmp = Get_para_val("公司名称")
            ' The company name is the only contact field with a non-empty fallback. The address,
            ' phone, fax, mobile, email, web, account, tax number and bank fields below all
            ' default to an empty string.
            LOC_Str_gsmc = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "示范商贸行")

            Loc_Tmp = Get_para_val("公司地址")
            LOC_Str_gsdz = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("联系人")
            LOC_Str_gslxr = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("电话")
            LOC_Str_gsdh = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("传真")
            LOC_Str_gscz = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("手机")
            LOC_Str_gssj = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("email")
            LOC_Str_gse_mail = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("http")
            LOC_Str_gshttp = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("帐号")
            LOC_Str_gszh = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("税号")
            LOC_Str_gssh = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("开户行")
            LOC_Str_gskhh = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")


            Loc_Tmp = Get_para_val("DbType")
            ' With no stored DbType, "access" is assumed. The SQL Server fields read a few lines
            ' below default to empty strings.
            LOC_Str_DbType = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp,
                                 "access")


            Loc_Tmp = Get_para_val("数据库路径")
            ' With no stored path, the database folder is the application's own startup directory.
            LOC_Str_dbpath = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp,
                                 Application.StartupPath)

            Loc_Tmp = Get_para_val("备份数据库路径")
            LOC_Str_bakdbpath = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp,
                                    "c:\")

            Loc_Tmp = Get_para_val("SQLServerName")
            LOC_Str_SQLServerName = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("SQLDBname")
            LOC_Str_SQLDBname = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("SQLUsername")
            LOC_Str_SQLUsername = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("SQLPassword")
            LOC_Str_SQLPassword = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("备份方式")
            LOC_Str_bak_mode = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "覆盖")

            Loc_Tmp = Get_para_val("删除早期备份文件")
            ' Numeric flags use Val(IIf(..., CInt(Loc_Tmp), default)). A stored "1" becomes 1.
            ' Stored text that CInt cannot parse throws, which ends the whole read in the Catch.
            LOC_Int_Bak_new_del_flag = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("删除早期备份文件_天数")
            ' With no stored day count, the backup-age setting defaults to 30.
            LOC_Int_Bak_new_del_day = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 30))

            Loc_Tmp = Get_para_val("钱箱")
            ' The cash-drawer flag defaults to 0. The command and port strings that follow default
            ' to their own literal values.
            LOC_Int_useqx = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("开箱指令")
            LOC_Str_kxzl = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "指令1_适用接POS小票打印机")

            Loc_Tmp = Get_para_val("开箱端口")
            LOC_Str_kxdk = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "LPT1")

            Loc_Tmp = Get_para_val("打印零售单据")
            LOC_Int_prn_lsdj = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("零售单打印份数")
            ' The receipt copy count defaults to 1 when the key is absent. No lower or upper bound
            ' is applied to a stored value.
            LOC_Int_prn_lsd_copyies_Num = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("使用客显")
            ' Unlike most numeric settings, this one passes the raw text to Val without CInt. Val
            ' reads only the leading digits, so "2abc" gives 2 and "abc" gives 0 instead of
            ' throwing.
            LOC_Int_pd_use = Val(IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, 0))

            Loc_Tmp = Get_para_val("客显类型")
            LOC_Str_pd_type = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "单行11位")

            Loc_Tmp = Get_para_val("客显端口")
            LOC_Str_pd_port = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "com1")

            Loc_Tmp = Get_para_val("客显显示方式")
            LOC_Str_pd_dispmode = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "零售时显示每个商品的单价")

            Loc_Tmp = Get_para_val("服务器密码")
            ' A stored value is copied as text, and an absent key gives an empty string.
            LOC_Str_reg_num2 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("首次运行")
            ' The first-run flag defaults to 0 when the key is absent.
            LOC_Int_first_run = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("退货提醒")
            LOC_Int_thtx = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("显示tooltip")
            ' This setting is also converted by Val alone, so non-numeric text yields 0 rather
            ' than an exception.
            LOC_Int_disptooltip = Val(IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, 1))

            Loc_Tmp = Get_para_val("默认零售折扣")
            ' The discount is read with CSng and defaults to 1.
            LOC_Sng_mrlszk = Val(IIf(Loc_Tmp <> Con_NotStr, CSng(Loc_Tmp), 1))
            ' The discount must lie between 0 and 1 inclusive. For example, 1.2 or -0.1 is reset
            ' to 1, while 0.85 is kept.
            If LOC_Sng_mrlszk < 0 Or LOC_Sng_mrlszk > 1 Then LOC_Sng_mrlszk = 1

            Loc_Tmp = Get_para_val("默认客户类别")
            LOC_Str_default_kh_lbbh = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("默认供应商类别")
            LOC_Str_default_gys_lbbh = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("查找商品编号")
            ' Each search field (编号, 名称, 条形码, 拼音首字母) has an on/off flag and a matching _匹配模式
            ' value. All eight default to 1 when absent.
            LOC_Int_find_spbh = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("查找商品编号_匹配模式")
            LOC_Int_find_spbh_mode = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("查找商品名称")
            LOC_Int_find_name = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("查找商品名称_匹配模式")
            LOC_Int_find_name_mode = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("查找条形码")
            LOC_Int_find_txm = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("查找条形码_匹配模式")
            LOC_Int_find_txm_mode = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("查找名称拼音首字母")
            LOC_Int_find_py = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("查找名称拼音首字母_匹配模式")
            LOC_Int_find_py_mode = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("查找商品价格_零售价")
            ' Price search, unlike the field searches above, defaults to 0.
            LOC_Int_find_Jg_lsj = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))


            Loc_Tmp = Get_para_val("前台零售跳到数量栏")
            LOC_Int_QTLS_skip_num = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售必须录入零售单号才可以退货")
            LOC_Int_QTLS_TH_LSD = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售允许实收大于累计金额")
            LOC_Int_QTLS_ssje = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("批发进货创建临时文件")
            LOC_Int_pfjh_tempfile = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售后录入会员不影响单价")
            LOC_Int_QTLS_hy_backinput = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("会员生日提醒")
            LOC_Int_Tx_hy_srtx = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("超期未结清提醒")
            LOC_Int_Tx_cqwjq = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("欠款超上限提醒")
            LOC_Int_Tx_qkcsx = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("库存超出下限提醒")
            LOC_Int_Tx_kc_lowtx = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("前台零售不显示零库存商品")
            LOC_Int_QTLS_nodisp_zerokc = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售显示图片")
            LOC_Int_QTLS_disppic = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售会员卡号查糊查找")
            LOC_Int_QTLS_HYKH_find = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("前台零售有交易挂起时进行提醒")
            LOC_Int_QTLS_jygq_exit_prompt = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("非销售时开钱箱需要密码验证")
            LOC_Int_QTLS_kx_pass = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("进货批发时显示折扣录入框")
            LOC_Int_JH_PF_disp_input_zk = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("进货批发时显示价格表")
            LOC_Int_JH_PF_disp_jg_msf = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("前台零售商品金额精度")
            ' Amount precision defaults to 1 when absent. No range check is applied to a stored
            ' value.
            LOC_Int_QTLS_spje_jd = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("默认的批发结算方式")
            LOC_Str_JSFS_Default_PF = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("默认的采购结算方式")
            LOC_Str_JSFS_Default_JH = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("默认导入导出文件所在的路径")
            ' Import/export paths default to the startup directory, the same fallback used for the
            ' database path.
            LOC_Str_default_File_Path = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, Application.StartupPath)

            Loc_Tmp = Get_para_val("单据录入商品_批发单_单价取值")
            ' The three unit-price source settings are free text choices. Their defaults differ
            ' per document kind: 批发单, 促销单 and 进货单.
            Loc_str_input_dj_pfd = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "按客户信息中设定的定价方式")

            Loc_Tmp = Get_para_val("单据录入商品_促销单_单价取值")
            Loc_str_input_dj_cxd = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "零售价")

            Loc_Tmp = Get_para_val("单据录入商品_进货单_单价取值")
            Loc_str_input_dj_jhd = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "进货价")

            Loc_Tmp = Get_para_val("单据录入商品_进货单_单价取值_优先取记忆价")
            ' The discount and remark input flags below default to 1 and 0 respectively. The
            ' price-information display flags default to 0.
            Loc_int_input_dj_jhd_YXJY = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("单据录入商品_批发单_录入折扣")
            Loc_int_input_zk_pfd = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("单据录入商品_促销单_录入折扣")
            Loc_int_input_zk_cxd = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("单据录入商品_进货单_录入折扣")
            Loc_int_input_zk_jhd = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("单据录入商品_批发单_录入备注")
            Loc_int_input_bz_pfd = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("单据录入商品_促销单_录入备注")
            Loc_int_input_bz_cxd = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("单据录入商品_进货单_录入备注")
            Loc_int_input_bz_jhd = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("单据录入商品_进货单_显示进货价格信息")
            Loc_int_input_jhjg_jhd = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("单据录入商品_批发单_显示销售价格信息")
            Loc_int_input_xsjg_pfd = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售会员卡号录入方式")
            ' The member-card input mode defaults to 手工录入.
            LOC_Str_Qtls_hykh_input_mode = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "手工录入")

            Loc_Tmp = Get_para_val("前台零售会员卡号录入时间")
            ' This setting is converted with CInt only, without the Val wrapper used elsewhere,
            ' and defaults to 500.
            LOC_Int_Qtls_hykh_input_time = IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 500)
            ' Any value of 1 or less is replaced by 500. For example, 0 and 1 both become 500,
            ' while 2 is kept.
            If LOC_Int_Qtls_hykh_input_time <= 1 Then LOC_Int_Qtls_hykh_input_time = 500

            Loc_Tmp = Get_para_val("零售显示会员信息")
            ' The default member-info display is a comma-separated list of two field names.
            Loc_Str_QTLS_Disp_Hyxx = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "姓名,会员类别")
            Loc_Tmp = Get_para_val("零售编号条码空时回车的处理")
            Loc_Str_QTLS_Bhtm_Enter_Proc = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "不变")
            Loc_Tmp = Get_para_val("零售窗口文字")
            Loc_Str_QTLS_Window_Text = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "前台零售")

            Loc_Tmp = Get_para_val("前台零售相同商品合并在一行显示")
            ' The raw text or the literal 1 is assigned directly, without the Val/CInt wrapping
            ' used by the neighbouring flags. Any conversion depends on the target field's
            ' declared type.
            LOC_Int_QTLS_Input_SampSp_HB = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, 1)

            Loc_Tmp = Get_para_val("前台零售相同商品合并在一行打印")
            ' Printing identical items on a single line defaults to 1.
            LOC_Int_QTLS_Prn_SampSp_HB = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            ' Each print-format setting is fetched and assigned in a single statement line joined
            ' by a colon. An absent key falls back to a bundled .frx file name.
            Loc_Tmp = Get_para_val("打印格式文件_进货单") : LOC_Str_PrnFile_jh = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_进货单_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_进货退款单") : LOC_Str_PrnFile_jhtk = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_进货差价调整单_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_进货退货单") : LOC_Str_PrnFile_jhth = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_进货退货单_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_批发单") : LOC_Str_PrnFile_pf = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_批发单_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_批发退款单") : LOC_Str_PrnFile_pftk = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_销售差价调整单_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_批发退货单") : LOC_Str_PrnFile_pfth = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_批发退货单_A4_210x297.frx")
            ' The retail sale and return receipts default to 48mm layouts, while the document
            ' forms above default to A4 layouts.
            Loc_Tmp = Get_para_val("打印格式文件_零售单") : LOC_Str_PrnFile_ls = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_零售单_48mm.frx")
            Loc_Tmp = Get_para_val("打印格式文件_零售退货单") : LOC_Str_PrnFile_lsth = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_零售退货单_48mm.frx")
            Loc_Tmp = Get_para_val("打印格式文件_转仓单") : LOC_Str_PrnFile_zc = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_转仓单_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_盘点单") : LOC_Str_PrnFile_pd = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_盘点单_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_报损单") : LOC_Str_PrnFile_bs = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_报损单_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_报溢单") : LOC_Str_PrnFile_by = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_报溢单_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_调拨单") : LOC_Str_PrnFile_db = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_调拨单_A4_210x297.frx")
            ' The cash-out, cash-in and member top-up forms default to receipt-style .frx names.
            Loc_Tmp = Get_para_val("打印格式文件_出金单") : LOC_Str_PrnFile_cj = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_出金_小票.frx")
            Loc_Tmp = Get_para_val("打印格式文件_入金单") : LOC_Str_PrnFile_rj = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_入金_小票.frx")
            Loc_Tmp = Get_para_val("打印格式文件_会员充值单") : LOC_Str_PrnFile_hycz = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_会员充值_小票.frx")
            Loc_Tmp = Get_para_val("打印格式文件_商品标签") : LOC_Str_PrnFile_spbq = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_商品标签.frx")
            Loc_Tmp = Get_para_val("打印格式文件_报表") : LOC_Str_PrnFile_report = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_报表_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_其它收入") : LOC_Str_PrnFile_qtsr = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_其它收入_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_费用支出") : LOC_Str_PrnFile_fyzc = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_费用支出_A4_210x297.frx")
            Loc_Tmp = Get_para_val("打印格式文件_积分使用") : LOC_Str_PrnFile_JFUse = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_积分使用_48mm.frx")
            Loc_Tmp = Get_para_val("打印格式文件_交班报表") : LOC_Str_PrnFile_Jbbb = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_交班报表_48mm.frx")
            Loc_Tmp = Get_para_val("打印格式文件_客户标签") : LOC_Str_PrnFile_khbq = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "打印格式_客户标签.frx")

            Loc_Tmp = Get_para_val("进入软件后自动打开零售窗口")
            ' Opening the retail window automatically defaults to 0. Opening the business reminder
            ' window and its transfer filter both default to 1.
            LOC_Int_Auto_Open_LS = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("进入软件后自动打开业务提醒窗口")
            LOC_Int_Auto_Open_ywtx = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("进入软件后自动打开业务提醒_转仓记录仅显示转入当前门店的")
            LOC_Int_Auto_Open_ywtx_zc_only_disp_zrck_my = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("提示找不到商品的窗口只能按ESC关闭")
            ' As with the merge-display setting, the raw text or 1 is assigned directly without
            ' Val or CInt.
            LOC_Int_NoSP_Prompt_ESC_Key_Close = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, 1)

            Loc_Tmp = Get_para_val("商品查询默认的排序_主")
            LOC_Str_default_DOC_FIND_Sort_Main = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "商品编号")

            Loc_Tmp = Get_para_val("商品查询默认的排序_次")
            LOC_Str_default_DOC_FIND_Sort_Sec = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("商品查询默认的排序方向")
            ' The goods-query sort direction defaults to 从小到大. The secondary sort key defaults to
            ' empty.
            LOC_Str_default_DOC_FIND_Sort_Fx = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "从小到大")

            Loc_Tmp = Get_para_val("前台零售出货仓库")
            ' The outgoing warehouse defaults to 0, and so does permission to change the unit
            ' price.
            LOC_Int_QTLS_chck = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售允许更改单价")
            LOC_Int_QTLS_chgdj = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售功能按钮宽度")
            ' Function buttons default to 70×50. Touch-screen buttons, read below, default to
            ' 100×50. No bounds are enforced on any of these sizes.
            LOC_Int_Qtls_Fun_Btn_Width = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 70))
            Loc_Tmp = Get_para_val("前台零售功能按钮高度")
            LOC_Int_Qtls_Fun_Btn_Heigh = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 50))

            Loc_Tmp = Get_para_val("前台零售功能按钮触屏模式宽度")
            LOC_Int_Qtls_Fun_Btn_TouchScreen_Width = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 100))
            Loc_Tmp = Get_para_val("前台零售功能按钮触屏模式高度")
            LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 50))

            Loc_Tmp = Get_para_val("前台零售的结算方式_非会员_1")
            ' Each customer case (non-member, member with insufficient balance, member with enough
            ' balance) has three settlement slots. Only slot 1 has a non-empty default: 现金, 现金 and
            ' 会员卡 respectively.
            LOC_Str_Qtls_Jsfs_Mode_NoHY_1 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "现金")
            Loc_Tmp = Get_para_val("前台零售的结算方式_非会员_2")
            LOC_Str_Qtls_Jsfs_Mode_NoHY_2 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
            Loc_Tmp = Get_para_val("前台零售的结算方式_非会员_3")
            LOC_Str_Qtls_Jsfs_Mode_NoHY_3 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
            Loc_Tmp = Get_para_val("前台零售的结算方式_会员_余额不足_1")
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "现金")
            Loc_Tmp = Get_para_val("前台零售的结算方式_会员_余额不足_2")
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
            Loc_Tmp = Get_para_val("前台零售的结算方式_会员_余额不足_3")
            LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
            Loc_Tmp = Get_para_val("前台零售的结算方式_会员_余额足够_1")
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "会员卡")
            Loc_Tmp = Get_para_val("前台零售的结算方式_会员_余额足够_2")
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
            Loc_Tmp = Get_para_val("前台零售的结算方式_会员_余额足够_3")
            LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("前台零售找零方式_会员消费低于指定金额的找零充值到卡")
            ' This flag turns on crediting change to the member card. The threshold amount is read
            ' next.
            LOC_Int_Qtls_ZL_HySale_ToHYK = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))
            Loc_Tmp = Get_para_val("前台零售找零方式_会员销售_找零金额")
            ' The threshold is parsed with CDec before Val, so fractional amounts such as "0.5"
            ' are accepted. The default is 1.
            LOC_Sng_Qtls_ZL_HySale_ZLJe = Val(IIf(Loc_Tmp <> Con_NotStr, CDec(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("结算时允许空白金额完成交易")
            LOC_Int_Qtls_Empty_jywc = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("机器编号")
            ' The machine number is stored as text and defaults to "01".
            OC_Curr_jqbh = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "01")

            Loc_Tmp = Get_para_val("启用断网销售")
            ' Enabling offline sale and forcing offline sale both default to 0.
            LOC_Int_OffLineSale_Use = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))
            Loc_Tmp = Get_para_val("强制进行断网销售")
            LOC_Int_OffLineSale_Must = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("启动软件时自动下载断网资料")
            ' Downloading offline data at startup defaults to 1.
            LOC_Int_OffLineSale_Down_Mode = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))
            Loc_Tmp = Get_para_val("下载断网资料的日期")
            ' The last download date falls back to OC_Min_Date, formatted as yyyy-MM-dd.
            LOC_Str_Offline_Down_Date = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, OC_Min_Date.ToString("yyyy-MM-dd"))
            ' A stored value that IsDate cannot parse, such as "abc", is replaced by the same
            ' minimum-date string. Later code therefore always receives date text here.
            If Not IsDate(LOC_Str_Offline_Down_Date) Then LOC_Str_Offline_Down_Date = OC_Min_Date.ToString("yyyy-MM-dd")


            Loc_Tmp = Get_para_val("退出时自动启动上传单据操作")
            ' Uploading documents on exit defaults to 1.
            LOC_Int_OffLineSale_Upload_Mode_ExitSystem = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))
            Loc_Tmp = Get_para_val("间隔时间点前的单据上传")
            LOC_Int_OffLineSale_Upload_Mode_Sleep = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))
            ' Whatever value was just read, this field ends up as 0 after this line, so the table
            ' setting has no effect.
            LOC_Int_OffLineSale_Upload_Mode_Sleep = 0
            Loc_Tmp = Get_para_val("启动上传单据操作的间隔时间")
            ' The upload interval defaults to 10 when the key is absent.
            LOC_Int_OffLineSale_Upload_Mode_Sleep_Time = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 10))

            Loc_Tmp = Get_para_val("在连机销售时启用下载更新信息")
            ' Downloading updates while online defaults to 1.
            LOC_Int_OffLineSale_Down_LinkState = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("前台零售找零窗口可以直接录入条形码")
            LOC_Int_qtls_zl_input = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("声音文件_录入商品成功")
            ' All four sound-file names default to empty strings when absent.
            Loc_Str_SoundFileName_SP_Input = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
            Loc_Tmp = Get_para_val("声音文件_录入商品失败")
            Loc_Str_SoundFileName_SP_NoFind = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
            Loc_Tmp = Get_para_val("声音文件_开钱箱")
            Loc_Str_SoundFileName_OpenCash = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
            Loc_Tmp = Get_para_val("声音文件_交易完成")
            Loc_Str_SoundFileName_Qtls_Jywc = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")


            Loc_Tmp = Get_para_val("使用声音提醒")
            ' Sound prompts are off (0) unless the key is stored.
            Loc_Int_Sound_Use = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("声音文本_录入会员")
            ' Each spoken text below defaults to a fixed Chinese prompt when its key is missing.
            Loc_Str_Soundext_Hy_input_hykh = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "请输入会员卡号")

            Loc_Tmp = Get_para_val("声音文本_录入会员密码")
            Loc_Str_Soundext_Hy_input_pass = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "请输入密码")

            Loc_Tmp = Get_para_val("声音文本_会员密码验证失败")
            Loc_Str_Soundext_Hy_input_pass_err = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "密码验证失败")

            Loc_Tmp = Get_para_val("声音文本_会员更改密码_录入新密码")
            Loc_Str_Soundext_Hy_chgpass_1th = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "请录入新密码")

            Loc_Tmp = Get_para_val("声音文本_会员更改密码_再次录入新密码")
            Loc_Str_Soundext_Hy_chgpass_2th = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "请再次录入新密码")

            Loc_Tmp = Get_para_val("声音文本_会员更改密码_两次比较不相同")
            Loc_Str_Soundext_Hy_2th_pass_no_samp = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "两次录入的密码不同 请确认")

            Loc_Tmp = Get_para_val("声音文本_会员更改密码_成功")
            Loc_Str_Soundext_Hy_chgpass_success = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "密码更改成功")

            Loc_Tmp = Get_para_val("重复打印小票只限当前门店")
            ' Restricting receipt reprints to the current store defaults to 0.
            Loc_Int_QTLS_RePrn_OnlyCurStoreName = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售显示库存数量")
            ' Showing stock quantity and using a black background both default to 0.
            LOC_Int_QTLS_Disp_Kcsl = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售黑色背景")
            LOC_Int_QtLS_Color_Black = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("选择类别自动获取新商品编号")
            ' Auto-numbering a new item on category selection defaults to 0.
            LOC_Int_Doc_Select_LB_Auto_Get_Spbh = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("mdb自动备份")
            ' Automatic backup defaults to off (0). Its interval, read next, defaults to 360.
            LOC_Int_Bak_auto_mode = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))
            Loc_Tmp = Get_para_val("mdb自动备份间隔时间")
            LOC_Int_Bak_auto_time = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 360))

            Loc_Tmp = Get_para_val("单据录入商品检索出的商品多于指定数量则进行提醒")
            ' The item-count threshold for a search prompt defaults to 100.
            LOC_Int_Find_Doc_Max_Prompt_Num = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 100))

            Loc_Tmp = Get_para_val("触屏最大显示商品数")
            ' The maximum number of touch-screen items defaults to 200 and is then clamped.
            LOC_Int_TouchScreen_Max_Disp_RecNum = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 200))
            ' The value is clamped into the range 10 to 500. For example, 5 becomes 10, 800
            ' becomes 500, and 200 is kept.
            If LOC_Int_TouchScreen_Max_Disp_RecNum < 10 Then LOC_Int_TouchScreen_Max_Disp_RecNum = 10
            If LOC_Int_TouchScreen_Max_Disp_RecNum > 500 Then LOC_Int_TouchScreen_Max_Disp_RecNum = 500

            Loc_Tmp = Get_para_val("零售单打印机名称")
            ' The receipt printer name defaults to empty.
            LOC_Str_prn_lsd_printername = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("触屏商品显示方式")
            ' The touch-screen display mode defaults to 0. The all-warehouse stock display, read
            ' next, defaults to 1.
            Loc_Int_UcDoc_Disp_Mode = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("零售显示总库存数")
            LOC_Int_QTLS_Disp_Kcsl_ALLCK = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 1))

            Loc_Tmp = Get_para_val("默认商品类别")
            Loc_Str_Default_SPLB = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("打印折扣小数点")
            ' The discount print format is stored as a format string and defaults to "0.00".
            LOC_Str_Prn_Zk_Xsd = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "0.00")

            Loc_Tmp = Get_para_val("业务单据商品找不到提示新增")
            ' The default is built by joining three YwDj_Type members with commas, so the stored
            ' form is a comma-separated list of document types.
            LOC_Str_Ywdj_Input_NoFind_NewAdd = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, YwDj_Type.Jh_zsd & "," & YwDj_Type.Pf_zsd & "," & YwDj_Type.Pd_zsd)
            Loc_Tmp = Get_para_val("默认商品颜色")
            ' The default colour is 不分 and the default size is 均码.
            LOC_Str_Default_Ysmc = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "不分")

            Loc_Tmp = Get_para_val("默认商品尺码")
            LOC_Str_Default_Cmmc = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "均码")

            Loc_Tmp = Get_para_val("双屏启用")
            ' The second screen defaults to off (0). Its idle-switch delay and picture-change
            ' interval both default to 3 seconds.
            LOC_Int_Screen2_Disp = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("双屏空闲切换到显示广告秒数")
            LOC_Int_Screen2_formJqToDispGG = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 3))

            Loc_Tmp = Get_para_val("双屏广告图片切换显示间隔秒数")
            LOC_Int_Screen2_GGPicDispSPEED = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 3))

            Loc_Tmp = Get_para_val("双屏广告图片所在文件夹")
            ' The picture folder defaults to empty when absent.
            LOC_Str_Screen2_picpath = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            Loc_Tmp = Get_para_val("颜色尺码表_列宽_零售")
            ' The colour/size grid sizes come in three pairs: retail, other and document. They
            ' default to 50/40, 50/40 and 70/30.
            LOC_Int_DgvYsCm_Col_Width_Ls = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 50))

            Loc_Tmp = Get_para_val("颜色尺码表_行高_零售")
            LOC_Int_DgvYsCm_Row_Heigh_LS = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 40))

            Loc_Tmp = Get_para_val("颜色尺码表_列宽_其它")
            LOC_Int_DgvYsCm_Col_Width_Other = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 50))

            Loc_Tmp = Get_para_val("颜色尺码表_行高_其它")
            LOC_Int_DgvYsCm_Row_Heigh_Other = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 40))

            Loc_Tmp = Get_para_val("颜色尺码表_列宽_档案")
            LOC_Int_DgvYsCm_Col_Width_Doc = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 70))

            Loc_Tmp = Get_para_val("颜色尺码表_行高_档案")
            LOC_Int_DgvYsCm_Row_Heigh_Doc = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 30))

            Loc_Tmp = Get_para_val("双屏图片显示方式")
            ' The second-screen picture mode defaults to 动态. The fixed picture file defaults to
            ' empty.
            LOC_Str_Screen2_Pic_Disp_Mode = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "动态")
            Loc_Tmp = Get_para_val("双屏固定图片文件")
            LOC_Str_Screen2_Pic_Disp_gz_picfilename = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            '开钱箱
            Loc_Tmp = Get_para_val("前台零售结算指定方式才开钱箱是否启用")
            ' Opening the cash drawer only for chosen settlement methods defaults to off. The
            ' first method slot defaults to 现金, and the other two to empty.
            LOC_Int_Qtls_Jsfs_OpenCash_Use = Val(IIf(Loc_Tmp <> Con_NotStr, CInt(Loc_Tmp), 0))

            Loc_Tmp = Get_para_val("前台零售结算指定方式才开钱箱_结算方式1")
            LOC_Str_Qtls_Jsfs_OpenCash_1 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "现金")
            Loc_Tmp = Get_para_val("前台零售结算指定方式才开钱箱_结算方式2")
            LOC_Str_Qtls_Jsfs_OpenCash_2 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
            Loc_Tmp = Get_para_val("前台零售结算指定方式才开钱箱_结算方式3")
            LOC_Str_Qtls_Jsfs_OpenCash_3 = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")

            '收款参数
            If LOC_Int_Pay_Zfb_para_Only_me = 1 Then
                ' This block runs only when LOC_Int_Pay_Zfb_para_Only_me is 1, a value this method
                ' does not set, so it must already be assigned. The account is stored in
                ' ZFB_config.Config first, then passed with Class_ocean.SOFTID to zfbzf_read_para.
                Loc_Tmp = Get_para_val("ZFBZH") : ZFB_config.Config.sj_Zfbzh = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
                Class_ocean.zfbzf_read_para(Class_ocean.SOFTID, ZFB_config.Config.sj_Zfbzh)
            End If

            ' This block runs under the same pattern, guarded by LOC_Int_Pay_Wx_para_Only_me.
            ' SUB_MCHID is set on WxPayConfig before wxzf_read_para receives it.
            If LOC_Int_Pay_Wx_para_Only_me = 1 Then
                Loc_Tmp = Get_para_val("WXSUBMCHID") : WxPayConfig.SUB_MCHID = IIf(Loc_Tmp <> Con_NotStr, Loc_Tmp, "")
                Class_ocean.wxzf_read_para(Class_ocean.SOFTID, WxPayConfig.SUB_MCHID)
            End If

            ' Both branches call Set_OffLine_Info with the current value of
            ' Cur_OffLine_State_Flag. This call runs after every offline setting above has been
            ' read.
            If OffLineSale.Cur_OffLine_State_Flag Then
                OffLineSale.Set_OffLine_Info(True)
            Else
                OffLineSale.Set_OffLine_Info(False)
            End If
            ' Read_gsxx_Input_Para runs last, so it sees every field this method has just
            ' assigned.
            MyProg.Mdl_读系统表.Read_gsxx_Input_Para()
        Catch ex As Exception
            ' Any failure, such as a non-numeric value reaching CInt or an array overflow during
            ' loading, is shown as a critical message box instead of propagating to the caller.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' The reader is closed whether or not the read succeeded. The Nothing check covers the
            ' case where RunSql failed before assigning dr.
            If Not IsNothing(dr) Then dr.Close()
        End Try

    End Sub


End Module
