Option Compare Text

Imports System.Data.OleDb
Partial Module Mdl_读系统表

    ''' <summary>
    ''' Builds the full list of setting names and values in Para_Item_name and Para_Item_val, from
    ''' index 1 upward, then replaces the contents of [新系统信息] with that list. Everything before the
    ''' Try runs unprotected. An exception while filling the arrays, such as an index past their
    ''' bounds, leaves the sub without the message box and before any database change.
    ''' </summary>
    Public Sub write_gsxx()
        ' s_x is the row counter for the insert loop at the end. Using it instead of the shared i
        ' means i still holds the final entry count, equal to Para_Item_n, once the arrays are
        ' filled.
        Dim s_x As Int32
        ' i is not local to this sub. Resetting it to 0 makes the first entry land at index 1,
        ' which matches the insert loop running from 1 to Para_Item_n.
        i = 0


        ' Every entry increments i before writing, so after each entry i equals the number of
        ' entries so far. The arrays must have room for the highest index reached, including the
        ' two optional payment entries at the end.
        i = i + 1
        ' Index 0 of both arrays is never written or inserted here, because counting starts at i =
        ' 1. The name and value at the same index always form one row of the table.
        Para_Item_name(i) = "重码排序"
        ' String settings go into the value array as they are, with no ToString call. Their text
        ' reaches the insert unchanged except for the doubling of single quotes.
        Para_Item_val(i) = LOC_Str_CM_sort

        ' Array order is also insert order, so the two sort settings at indices 1 and 2 are the
        ' first rows written after the delete.
        i = i + 1
        Para_Item_name(i) = "辅助查询表排序"
        Para_Item_val(i) = LOC_Str_FZCXB_sort


        i = i + 1
        Para_Item_name(i) = "公司名称"
        ' The entries from here through 开户行 fill indices 3 to 13 with plain text. An empty string
        ' still produces a row for its name with an empty value.
        Para_Item_val(i) = LOC_Str_gsmc
        i = i + 1
        Para_Item_name(i) = "公司地址"
        Para_Item_val(i) = LOC_Str_gsdz

        i = i + 1
        Para_Item_name(i) = "联系人"
        Para_Item_val(i) = LOC_Str_gslxr
        i = i + 1
        Para_Item_name(i) = "电话"
        Para_Item_val(i) = LOC_Str_gsdh
        i = i + 1
        Para_Item_name(i) = "传真"
        Para_Item_val(i) = LOC_Str_gscz
        i = i + 1
        Para_Item_name(i) = "手机"
        Para_Item_val(i) = LOC_Str_gssj
        i = i + 1
        Para_Item_name(i) = "email"
        Para_Item_val(i) = LOC_Str_gse_mail
        i = i + 1
        Para_Item_name(i) = "http"
        Para_Item_val(i) = LOC_Str_gshttp
        i = i + 1
        Para_Item_name(i) = "帐号"
        Para_Item_val(i) = LOC_Str_gszh
        i = i + 1
        Para_Item_name(i) = "税号"
        Para_Item_val(i) = LOC_Str_gssh
        i = i + 1
        Para_Item_name(i) = "开户行"
        Para_Item_val(i) = LOC_Str_gskhh
        i = i + 1
        Para_Item_name(i) = "备份数据库路径"
        ' This is entry 14, so the six connection entries written by either branch below take
        ' indices 15 through 20.
        Para_Item_val(i) = LOC_Str_bakdbpath

        ' In the offline state, the six connection entries take the values returned by
        ' Read_gsxx_simp_para instead of the LOC_ connection variables. Those returned values are
        ' written back rather than the connection currently in use. Both branches write the same
        ' six names, so the set of rows does not depend on the mode.
        If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag Then  '如果是断网
            ' These six locals exist only inside the offline branch. Their empty initial values
            ' are overwritten by the reads that follow before any of them is copied into the
            ' arrays.
            Dim str_DbType As String = ""
            Dim str_dbpath As String = ""
            Dim SQLServerName As String = ""
            Dim SQLDBname As String = ""
            Dim SQLUsername As String = ""
            Dim SQLPassword As String = ""

            ' Keep these reads ahead of the delete further down, so whatever they return is read
            ' before any row of the table is removed.
            str_DbType = Read_gsxx_simp_para("DbType")
            ' Each read passes the same name its value is saved under below. In the offline state
            ' the six rows are therefore rewritten with whatever Read_gsxx_simp_para returns for
            ' those names.
            str_dbpath = Read_gsxx_simp_para("数据库路径")
            SQLServerName = Read_gsxx_simp_para("SQLServerName")
            SQLDBname = Read_gsxx_simp_para("SQLDBname")
            SQLUsername = Read_gsxx_simp_para("SQLUsername")
            SQLPassword = Read_gsxx_simp_para("SQLPassword")

            ' In this branch the index runs from 15 to 20, as in the other branch. Every entry
            ' after the If keeps the same index in either mode.
            i = i + 1
            Para_Item_name(i) = "DbType"
            Para_Item_val(i) = str_DbType
            i = i + 1
            Para_Item_name(i) = "数据库路径"
            Para_Item_val(i) = str_dbpath
            i = i + 1
            Para_Item_name(i) = "SQLServerName"
            Para_Item_val(i) = SQLServerName
            i = i + 1
            Para_Item_name(i) = "SQLDBname"
            Para_Item_val(i) = SQLDBname
            i = i + 1
            Para_Item_name(i) = "SQLUsername"
            Para_Item_val(i) = SQLUsername
            i = i + 1
            Para_Item_name(i) = "SQLPassword"
            Para_Item_val(i) = SQLPassword

        Else
            ' These are the same six names and indices as the offline branch. Here the values come
            ' from the LOC_ connection variables instead of the reads.
            i = i + 1
            Para_Item_name(i) = "DbType"
            Para_Item_val(i) = LOC_Str_DbType
            i = i + 1
            Para_Item_name(i) = "数据库路径"
            Para_Item_val(i) = LOC_Str_dbpath
            i = i + 1
            Para_Item_name(i) = "SQLServerName"
            Para_Item_val(i) = LOC_Str_SQLServerName
            i = i + 1
            Para_Item_name(i) = "SQLDBname"
            Para_Item_val(i) = LOC_Str_SQLDBname
            i = i + 1
            Para_Item_name(i) = "SQLUsername"
            Para_Item_val(i) = LOC_Str_SQLUsername
            i = i + 1
            Para_Item_name(i) = "SQLPassword"
            Para_Item_val(i) = LOC_Str_SQLPassword

        End If

        i = i + 1
        ' This is the first entry after the branch, at index 21 in both modes; the following two
        ' backup entries sit at 22 and 23.
        Para_Item_name(i) = "备份方式"
        Para_Item_val(i) = LOC_Str_bak_mode
        i = i + 1
        Para_Item_name(i) = "删除早期备份文件"
        ' Flags and counts are stored as decimal text, so a flag of 1 is saved as "1" and must be
        ' converted back to a number when read.
        Para_Item_val(i) = LOC_Int_Bak_new_del_flag.ToString
        ' A value of 0 still yields a row here and everywhere below. No entry is skipped because
        ' its value is zero or empty, so the row set depends only on the two payment flags at the
        ' end.
        i = i + 1
        Para_Item_name(i) = "删除早期备份文件_天数"
        Para_Item_val(i) = LOC_Int_Bak_new_del_day.ToString

        i = i + 1
        Para_Item_name(i) = "钱箱"
        Para_Item_val(i) = LOC_Int_useqx.ToString
        i = i + 1
        Para_Item_name(i) = "开箱指令"
        Para_Item_val(i) = LOC_Str_kxzl
        i = i + 1
        Para_Item_name(i) = "开箱端口"
        Para_Item_val(i) = LOC_Str_kxdk
        i = i + 1
        Para_Item_name(i) = "打印零售单据"
        Para_Item_val(i) = LOC_Int_prn_lsdj.ToString
        i = i + 1
        Para_Item_name(i) = "零售单打印份数"
        Para_Item_val(i) = LOC_Int_prn_lsd_copyies_Num.ToString
        i = i + 1
        Para_Item_name(i) = "使用客显"
        Para_Item_val(i) = LOC_Int_pd_use.ToString
        i = i + 1
        Para_Item_name(i) = "客显类型"
        Para_Item_val(i) = LOC_Str_pd_type
        i = i + 1
        Para_Item_name(i) = "客显端口"
        Para_Item_val(i) = LOC_Str_pd_port
        i = i + 1
        Para_Item_name(i) = "客显显示方式"
        Para_Item_val(i) = LOC_Str_pd_dispmode
        i = i + 1
        Para_Item_name(i) = "服务器密码"
        ' This value is written as held, like every other one. The only change made to it is the
        ' doubling of single quotes at insert time.
        Para_Item_val(i) = LOC_Str_reg_num2

        i = i + 1
        Para_Item_name(i) = "首次运行"
        ' ToString on the string returned by the first ToString gives back the same text, so a
        ' value of 1 is still stored as "1". The same holds for the next entry.
        Para_Item_val(i) = LOC_Int_first_run.ToString.ToString

        i = i + 1
        Para_Item_name(i) = "退货提醒"
        Para_Item_val(i) = LOC_Int_thtx.ToString.ToString
        i = i + 1
        Para_Item_name(i) = "显示tooltip"
        Para_Item_val(i) = LOC_Int_disptooltip.ToString

        i = i + 1
        Para_Item_name(i) = "默认零售折扣"
        ' Single.ToString follows the current culture. A discount of 0.95 is written as "0.95" or
        ' "0,95" depending on regional settings, so whatever reads it back must parse it with the
        ' same culture.
        Para_Item_val(i) = LOC_Sng_mrlszk.ToString

        i = i + 1
        Para_Item_name(i) = "默认客户类别"
        Para_Item_val(i) = LOC_Str_default_kh_lbbh

        i = i + 1
        Para_Item_name(i) = "默认供应商类别"
        Para_Item_val(i) = LOC_Str_default_gys_lbbh

        i = i + 1
        Para_Item_name(i) = "查找商品编号"
        ' The find settings come in pairs, each switch followed by its _匹配模式 entry. Both values of
        ' a pair sit at adjacent indices, 40 and 41 for this first pair.
        Para_Item_val(i) = LOC_Int_find_spbh.ToString
        '2012.10.18
        i = i + 1
        Para_Item_name(i) = "查找商品编号_匹配模式"
        Para_Item_val(i) = LOC_Int_find_spbh_mode.ToString

        i = i + 1
        Para_Item_name(i) = "查找商品名称"
        Para_Item_val(i) = LOC_Int_find_name.ToString
        '2012.10.18
        i = i + 1
        Para_Item_name(i) = "查找商品名称_匹配模式"
        Para_Item_val(i) = LOC_Int_find_name_mode.ToString

        i = i + 1
        Para_Item_name(i) = "查找条形码"
        Para_Item_val(i) = LOC_Int_find_txm.ToString
        '2012.10.18
        i = i + 1
        Para_Item_name(i) = "查找条形码_匹配模式"
        Para_Item_val(i) = LOC_Int_find_txm_mode.ToString


        i = i + 1
        Para_Item_name(i) = "查找名称拼音首字母"
        Para_Item_val(i) = LOC_Int_find_py.ToString
        '2012.10.18
        i = i + 1
        Para_Item_name(i) = "查找名称拼音首字母_匹配模式"
        Para_Item_val(i) = LOC_Int_find_py_mode.ToString

        i = i + 1
        Para_Item_name(i) = "查找商品价格_零售价"
        Para_Item_val(i) = LOC_Int_find_Jg_lsj.ToString

        i = i + 1
        ' The front-sale switches from here are saved as integer text with no range check, so
        ' whatever number the variable holds, including a negative one, is what gets stored.
        Para_Item_name(i) = "前台零售跳到数量栏"
        Para_Item_val(i) = LOC_Int_QTLS_skip_num.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售必须录入零售单号才可以退货"
        Para_Item_val(i) = LOC_Int_QTLS_TH_LSD.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售允许实收大于累计金额"
        Para_Item_val(i) = LOC_Int_QTLS_ssje.ToString

        i = i + 1
        Para_Item_name(i) = "批发进货创建临时文件"
        Para_Item_val(i) = LOC_Int_pfjh_tempfile.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售后录入会员不影响单价"
        Para_Item_val(i) = LOC_Int_QTLS_hy_backinput.ToString


        i = i + 1
        Para_Item_name(i) = "会员生日提醒"
        Para_Item_val(i) = LOC_Int_Tx_hy_srtx.ToString

        i = i + 1
        Para_Item_name(i) = "超期未结清提醒"
        Para_Item_val(i) = LOC_Int_Tx_cqwjq.ToString

        i = i + 1
        Para_Item_name(i) = "欠款超上限提醒"
        Para_Item_val(i) = LOC_Int_Tx_qkcsx.ToString

        i = i + 1
        Para_Item_name(i) = "库存超出下限提醒"
        Para_Item_val(i) = LOC_Int_Tx_kc_lowtx.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售不显示零库存商品"
        Para_Item_val(i) = LOC_Int_QTLS_nodisp_zerokc.ToString


        i = i + 1
        Para_Item_name(i) = "前台零售显示图片"
        Para_Item_val(i) = LOC_Int_QTLS_disppic.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售会员卡号查糊查找"
        Para_Item_val(i) = LOC_Int_QTLS_HYKH_find.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售有交易挂起时进行提醒"
        Para_Item_val(i) = LOC_Int_QTLS_jygq_exit_prompt.ToString

        i = i + 1
        Para_Item_name(i) = "非销售时开钱箱需要密码验证"
        Para_Item_val(i) = LOC_Int_QTLS_kx_pass.ToString

        i = i + 1
        Para_Item_name(i) = "进货批发时显示折扣录入框"
        Para_Item_val(i) = LOC_Int_JH_PF_disp_input_zk.ToString

        i = i + 1
        Para_Item_name(i) = "进货批发时显示价格表"
        Para_Item_val(i) = LOC_Int_JH_PF_disp_jg_msf.ToString

        i = i + 1
        ' The precision setting is saved as its integer text. For example, a value of 2 becomes
        ' the string "2" at index 65.
        Para_Item_name(i) = "前台零售商品金额精度"
        Para_Item_val(i) = LOC_Int_QTLS_spje_jd.ToString


        i = i + 1
        Para_Item_name(i) = "默认的批发结算方式"
        ' The default settlement entries at indices 66 and 67 store the names held in their
        ' variables as plain text, with no lookup against any list.
        Para_Item_val(i) = LOC_Str_JSFS_Default_PF

        i = i + 1
        Para_Item_name(i) = "默认的采购结算方式"
        Para_Item_val(i) = LOC_Str_JSFS_Default_JH

        i = i + 1
        Para_Item_name(i) = "默认导入导出文件所在的路径"
        Para_Item_val(i) = LOC_Str_default_File_Path

        i = i + 1
        Para_Item_name(i) = "单据录入商品_批发单_单价取值"
        Para_Item_val(i) = Loc_str_input_dj_pfd

        i = i + 1
        Para_Item_name(i) = "单据录入商品_促销单_单价取值"
        Para_Item_val(i) = Loc_str_input_dj_cxd

        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_单价取值"
        Para_Item_val(i) = Loc_str_input_dj_jhd

        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_单价取值_优先取记忆价"
        Para_Item_val(i) = Loc_int_input_dj_jhd_YXJY.ToString


        i = i + 1
        Para_Item_name(i) = "单据录入商品_批发单_录入折扣"
        Para_Item_val(i) = Loc_int_input_zk_pfd.ToString

        i = i + 1
        Para_Item_name(i) = "单据录入商品_促销单_录入折扣"
        Para_Item_val(i) = Loc_int_input_zk_cxd.ToString

        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_录入折扣"
        Para_Item_val(i) = Loc_int_input_zk_jhd.ToString

        i = i + 1
        Para_Item_name(i) = "单据录入商品_批发单_录入备注"
        Para_Item_val(i) = Loc_int_input_bz_pfd.ToString

        i = i + 1
        Para_Item_name(i) = "单据录入商品_促销单_录入备注"
        Para_Item_val(i) = Loc_int_input_bz_cxd.ToString

        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_录入备注"
        Para_Item_val(i) = Loc_int_input_bz_jhd.ToString

        i = i + 1
        Para_Item_name(i) = "单据录入商品_进货单_显示进货价格信息"
        Para_Item_val(i) = Loc_int_input_jhjg_jhd.ToString

        i = i + 1
        Para_Item_name(i) = "单据录入商品_批发单_显示销售价格信息"
        Para_Item_val(i) = Loc_int_input_xsjg_pfd.ToString


        i = i + 1
        Para_Item_name(i) = "前台零售会员卡号录入方式"
        ' If a variable here holds a null reference, calling ToString on it throws before the Try.
        ' The sub then stops with no message, and the table is untouched. This applies to each
        ' ToString call on a reference variable in this list.
        Para_Item_val(i) = LOC_Str_Qtls_hykh_input_mode.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售会员卡号录入时间"
        Para_Item_val(i) = LOC_Int_Qtls_hykh_input_time.ToString


        i = i + 1
        Para_Item_name(i) = "零售显示会员信息"
        Para_Item_val(i) = Loc_Str_QTLS_Disp_Hyxx.ToString


        i = i + 1
        Para_Item_name(i) = "零售编号条码空时回车的处理"
        Para_Item_val(i) = Loc_Str_QTLS_Bhtm_Enter_Proc.ToString


        i = i + 1
        Para_Item_name(i) = "零售窗口文字"
        Para_Item_val(i) = Loc_Str_QTLS_Window_Text.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售相同商品合并在一行显示"
        Para_Item_val(i) = LOC_Int_QTLS_Input_SampSp_HB.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售相同商品合并在一行打印"
        Para_Item_val(i) = LOC_Int_QTLS_Prn_SampSp_HB.ToString

        i = i + 1
        ' The 23 print-format entries fill indices 88 through 110, one per document type. Each
        ' stores the text held in its LOC_Str_PrnFile_ variable.
        Para_Item_name(i) = "打印格式文件_进货单"
        Para_Item_val(i) = LOC_Str_PrnFile_jh.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_进货退款单"
        Para_Item_val(i) = LOC_Str_PrnFile_jhtk.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_进货退货单"
        Para_Item_val(i) = LOC_Str_PrnFile_jhth.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_批发单"
        Para_Item_val(i) = LOC_Str_PrnFile_pf.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_批发退款单"
        Para_Item_val(i) = LOC_Str_PrnFile_pftk.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_批发退货单"
        Para_Item_val(i) = LOC_Str_PrnFile_pfth.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_零售单"
        Para_Item_val(i) = LOC_Str_PrnFile_ls.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_零售退货单"
        Para_Item_val(i) = LOC_Str_PrnFile_lsth.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_转仓单"
        Para_Item_val(i) = LOC_Str_PrnFile_zc.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_盘点单"
        Para_Item_val(i) = LOC_Str_PrnFile_pd.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_报损单"
        Para_Item_val(i) = LOC_Str_PrnFile_bs.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_报溢单"
        Para_Item_val(i) = LOC_Str_PrnFile_by.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_调拨单"
        Para_Item_val(i) = LOC_Str_PrnFile_db.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_出金单"
        Para_Item_val(i) = LOC_Str_PrnFile_cj.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_入金单"
        Para_Item_val(i) = LOC_Str_PrnFile_rj.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_会员充值单"
        Para_Item_val(i) = LOC_Str_PrnFile_hycz.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_商品标签"
        Para_Item_val(i) = LOC_Str_PrnFile_spbq.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_报表"
        Para_Item_val(i) = LOC_Str_PrnFile_report.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_其它收入"
        Para_Item_val(i) = LOC_Str_PrnFile_qtsr.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_费用支出"
        Para_Item_val(i) = LOC_Str_PrnFile_fyzc.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_积分使用"
        Para_Item_val(i) = Loc_Str_PrnFile_JFUse.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_交班报表"
        Para_Item_val(i) = LOC_Str_PrnFile_Jbbb.ToString

        i = i + 1
        Para_Item_name(i) = "打印格式文件_客户标签"
        Para_Item_val(i) = LOC_Str_PrnFile_khbq.ToString

        i = i + 1
        ' The three auto-open entries sit at indices 111 to 113. The ESC-close entry after them is
        ' at 114.
        Para_Item_name(i) = "进入软件后自动打开零售窗口"
        Para_Item_val(i) = LOC_Int_Auto_Open_LS.ToString

        i = i + 1
        Para_Item_name(i) = "进入软件后自动打开业务提醒窗口"
        Para_Item_val(i) = LOC_Int_Auto_Open_ywtx.ToString

        i = i + 1
        Para_Item_name(i) = "进入软件后自动打开业务提醒_转仓记录仅显示转入当前门店的"
        Para_Item_val(i) = LOC_Int_Auto_Open_ywtx_zc_only_disp_zrck_my.ToString

        i = i + 1
        Para_Item_name(i) = "提示找不到商品的窗口只能按ESC关闭"
        Para_Item_val(i) = LOC_Int_NoSP_Prompt_ESC_Key_Close.ToString

        i = i + 1
        ' The three product-search sort entries at indices 115 to 117 store the main key,
        ' secondary key and direction as the strings held in their variables.
        Para_Item_name(i) = "商品查询默认的排序_主"
        Para_Item_val(i) = LOC_Str_default_DOC_FIND_Sort_Main.ToString

        i = i + 1
        Para_Item_name(i) = "商品查询默认的排序_次"
        Para_Item_val(i) = LOC_Str_default_DOC_FIND_Sort_Sec.ToString

        i = i + 1
        Para_Item_name(i) = "商品查询默认的排序方向"
        Para_Item_val(i) = LOC_Str_default_DOC_FIND_Sort_Fx.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售出货仓库"
        Para_Item_val(i) = LOC_Int_QTLS_chck.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售允许更改单价"
        Para_Item_val(i) = LOC_Int_QTLS_chgdj.ToString

        i = i + 1
        ' Button sizes are stored as integer text. For example, a width of 80 is saved as "80";
        ' the touch-screen pair follows at indices 122 and 123.
        Para_Item_name(i) = "前台零售功能按钮宽度"
        Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_Width.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮高度"
        Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_Heigh.ToString


        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮触屏模式宽度"
        Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_TouchScreen_Width.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售功能按钮触屏模式高度"
        Para_Item_val(i) = LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh.ToString


        i = i + 1
        ' The nine settlement-mode entries run from index 124 to 132, three per customer case.
        ' Each name ends in _1, _2 or _3 and pairs with the variable of the same suffix.
        Para_Item_name(i) = "前台零售的结算方式_非会员_1"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_NoHY_1.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_非会员_2"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_NoHY_2.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_非会员_3"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_NoHY_3.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额不足_1"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额不足_2"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额不足_3"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额足够_1"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额足够_2"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售的结算方式_会员_余额足够_3"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3.ToString


        i = i + 1
        Para_Item_name(i) = "前台零售找零方式_会员消费低于指定金额的找零充值到卡"
        Para_Item_val(i) = LOC_Int_Qtls_ZL_HySale_ToHYK.ToString


        i = i + 1
        ' Same culture rule as the default discount: the separator in this amount depends on the
        ' regional settings when it is saved.
        Para_Item_name(i) = "前台零售找零方式_会员销售_找零金额"
        Para_Item_val(i) = LOC_Sng_Qtls_ZL_HySale_ZLJe.ToString


        i = i + 1
        ' This switch at index 135 is written the same way as the other integer flags.
        Para_Item_name(i) = "结算时允许空白金额完成交易"
        Para_Item_val(i) = LOC_Int_Qtls_Empty_jywc.ToString


        i = i + 1
        Para_Item_name(i) = "机器编号"
        ' Entry 136 stores the text form of OC_Curr_jqbh.
        Para_Item_val(i) = OC_Curr_jqbh.ToString

        '2012.12.25
        i = i + 1
        Para_Item_name(i) = "启用断网销售"
        ' The offline-sale entries from here to index 144 read fields of Mdl_断网销售. The saved
        ' values are whatever that module holds at the moment this sub runs.
        Para_Item_val(i) = OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Use.ToString

        i = i + 1
        Para_Item_name(i) = "强制进行断网销售"
        Para_Item_val(i) = OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Must.ToString

        i = i + 1
        Para_Item_name(i) = "启动软件时自动下载断网资料"
        Para_Item_val(i) = OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_Mode.ToString

        i = i + 1
        Para_Item_name(i) = "下载断网资料的日期"
        ' The date is saved exactly as the string held in LOC_Str_Offline_Down_Date; no date
        ' formatting is applied here.
        Para_Item_val(i) = OffLineSale.Mdl_断网销售.LOC_Str_Offline_Down_Date.ToString

        i = i + 1
        Para_Item_name(i) = "退出时自动启动上传单据操作"
        Para_Item_val(i) = OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_ExitSystem.ToString

        i = i + 1
        Para_Item_name(i) = "间隔时间点前的单据上传"
        Para_Item_val(i) = OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_Sleep.ToString

        i = i + 1
        Para_Item_name(i) = "启动上传单据操作的间隔时间"
        ' The interval is stored as integer text, and no unit conversion happens here. A value of
        ' 30 is saved as "30".
        Para_Item_val(i) = OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Upload_Mode_Sleep_Time.ToString


        i = i + 1
        Para_Item_name(i) = "在连机销售时启用下载更新信息"
        Para_Item_val(i) = OffLineSale.Mdl_断网销售.LOC_Int_OffLineSale_Down_LinkState.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售找零窗口可以直接录入条形码"
        Para_Item_val(i) = LOC_Int_qtls_ZL_input.ToString


        i = i + 1
        ' The four sound-file entries occupy indices 146 to 149. Each stores the file name text
        ' held in its variable.
        Para_Item_name(i) = "声音文件_录入商品成功"
        Para_Item_val(i) = Loc_Str_SoundFileName_SP_Input.ToString

        i = i + 1
        Para_Item_name(i) = "声音文件_录入商品失败"
        Para_Item_val(i) = Loc_Str_SoundFileName_SP_NoFind.ToString

        i = i + 1
        Para_Item_name(i) = "声音文件_开钱箱"
        Para_Item_val(i) = Loc_Str_SoundFileName_OpenCash.ToString

        i = i + 1
        Para_Item_name(i) = "声音文件_交易完成"
        Para_Item_val(i) = Loc_Str_SoundFileName_Qtls_Jywc.ToString


        i = i + 1
        Para_Item_name(i) = "使用声音提醒"
        Para_Item_val(i) = Loc_Int_Sound_Use.ToString

        i = i + 1
        ' The voice-text entries fill indices 151 to 157. Each stores its text as held; the enable
        ' flag just above sits at 150.
        Para_Item_name(i) = "声音文本_录入会员"
        Para_Item_val(i) = Loc_Str_Soundext_Hy_input_hykh.ToString

        i = i + 1
        Para_Item_name(i) = "声音文本_录入会员密码"
        Para_Item_val(i) = Loc_Str_Soundext_Hy_input_pass.ToString


        i = i + 1
        Para_Item_name(i) = "声音文本_会员密码验证失败"
        Para_Item_val(i) = Loc_Str_Soundext_Hy_input_pass_err.ToString

        i = i + 1
        Para_Item_name(i) = "声音文本_会员更改密码_录入新密码"
        Para_Item_val(i) = Loc_Str_Soundext_Hy_chgpass_1th.ToString


        i = i + 1
        Para_Item_name(i) = "声音文本_会员更改密码_再次录入新密码"
        Para_Item_val(i) = Loc_Str_Soundext_Hy_chgpass_2th.ToString


        i = i + 1
        Para_Item_name(i) = "声音文本_会员更改密码_两次比较不相同"
        Para_Item_val(i) = Loc_Str_Soundext_Hy_2th_pass_no_samp.ToString


        i = i + 1
        Para_Item_name(i) = "声音文本_会员更改密码_成功"
        Para_Item_val(i) = Loc_Str_Soundext_Hy_chgpass_success.ToString

        i = i + 1
        Para_Item_name(i) = "重复打印小票只限当前门店"
        Para_Item_val(i) = Loc_Int_QTLS_RePrn_OnlyCurStoreName.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售显示库存数量"
        Para_Item_val(i) = LOC_Int_QTLS_Disp_Kcsl.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售黑色背景"
        Para_Item_val(i) = LOC_Int_QtLS_Color_Black.ToString


        i = i + 1
        Para_Item_name(i) = "选择类别自动获取新商品编号"
        Para_Item_val(i) = LOC_Int_Doc_Select_LB_Auto_Get_Spbh.ToString

        i = i + 1
        ' The mdb backup switch and its interval are saved at indices 162 and 163 as integer text.
        Para_Item_name(i) = "mdb自动备份"
        Para_Item_val(i) = LOC_Int_Bak_auto_mode.ToString

        i = i + 1
        Para_Item_name(i) = "mdb自动备份间隔时间"
        Para_Item_val(i) = LOC_Int_Bak_auto_time.ToString

        i = i + 1
        Para_Item_name(i) = "单据录入商品检索出的商品多于指定数量则进行提醒"
        Para_Item_val(i) = LOC_Int_Find_Doc_Max_Prompt_Num.ToString

        i = i + 1
        Para_Item_name(i) = "触屏最大显示商品数"
        Para_Item_val(i) = LOC_Int_TouchScreen_Max_Disp_RecNum.ToString

        i = i + 1
        Para_Item_name(i) = "零售单打印机名称"
        Para_Item_val(i) = LOC_Str_prn_lsd_printername.ToString

        i = i + 1
        Para_Item_name(i) = "触屏商品显示方式"
        Para_Item_val(i) = Loc_Int_UcDoc_Disp_Mode.ToString

        i = i + 1
        Para_Item_name(i) = "零售显示总库存数"
        Para_Item_val(i) = LOC_Int_QTLS_Disp_Kcsl_ALLCK.ToString

        i = i + 1
        ' The default category, colour and size entries store their text as held. An empty default
        ' is saved as an empty value, not omitted.
        Para_Item_name(i) = "默认商品类别"
        Para_Item_val(i) = Loc_Str_Default_SPLB.ToString

        i = i + 1
        Para_Item_name(i) = "打印折扣小数点"
        Para_Item_val(i) = LOC_Str_Prn_Zk_Xsd.ToString

        i = i + 1
        Para_Item_name(i) = "业务单据商品找不到提示新增"
        Para_Item_val(i) = LOC_Str_Ywdj_Input_NoFind_NewAdd.ToString

        i = i + 1
        Para_Item_name(i) = "默认商品颜色"
        Para_Item_val(i) = LOC_Str_Default_Ysmc.ToString

        i = i + 1
        Para_Item_name(i) = "默认商品尺码"
        Para_Item_val(i) = LOC_Str_Default_Cmmc.ToString


        i = i + 1
        ' The four dual-screen entries take indices 174 to 177. The two time settings are
        ' whole-number text and the folder is stored as held.
        Para_Item_name(i) = "双屏启用"
        Para_Item_val(i) = LOC_Int_Screen2_Disp.ToString

        i = i + 1
        Para_Item_name(i) = "双屏空闲切换到显示广告秒数"
        Para_Item_val(i) = LOC_Int_Screen2_formJqToDispGG.ToString

        i = i + 1
        Para_Item_name(i) = "双屏广告图片切换显示间隔秒数"
        Para_Item_val(i) = LOC_Int_Screen2_GGPicDispSPEED.ToString

        i = i + 1
        Para_Item_name(i) = "双屏广告图片所在文件夹"
        Para_Item_val(i) = LOC_Str_Screen2_picpath.ToString

        i = i + 1
        ' The six colour-size grid sizes, at indices 178 to 183, are saved as whole-number text in
        ' width-then-height pairs for each of the three screens.
        Para_Item_name(i) = "颜色尺码表_列宽_零售"
        Para_Item_val(i) = LOC_Int_DgvYsCm_Col_Width_Ls.ToString

        i = i + 1
        Para_Item_name(i) = "颜色尺码表_行高_零售"
        Para_Item_val(i) = LOC_Int_DgvYsCm_Row_Heigh_LS.ToString

        i = i + 1
        Para_Item_name(i) = "颜色尺码表_列宽_其它"
        Para_Item_val(i) = LOC_Int_DgvYsCm_Col_Width_Other.ToString

        i = i + 1
        Para_Item_name(i) = "颜色尺码表_行高_其它"
        Para_Item_val(i) = LOC_Int_DgvYsCm_Row_Heigh_Other.ToString

        i = i + 1
        Para_Item_name(i) = "颜色尺码表_列宽_档案"
        Para_Item_val(i) = LOC_Int_DgvYsCm_Col_Width_Doc.ToString

        i = i + 1
        Para_Item_name(i) = "颜色尺码表_行高_档案"
        Para_Item_val(i) = LOC_Int_DgvYsCm_Row_Heigh_Doc.ToString

        i = i + 1
        Para_Item_name(i) = "双屏图片显示方式"
        Para_Item_val(i) = LOC_Str_Screen2_Pic_Disp_Mode.ToString

        i = i + 1
        Para_Item_name(i) = "双屏固定图片文件"
        Para_Item_val(i) = LOC_Str_Screen2_Pic_Disp_gz_picfilename.ToString

        i = i + 1
        ' This switch sits at index 186. The three settlement names it applies to follow at 187 to
        ' 189.
        Para_Item_name(i) = "前台零售结算指定方式才开钱箱是否启用"
        Para_Item_val(i) = LOC_Int_Qtls_Jsfs_OpenCash_Use.ToString


        i = i + 1
        Para_Item_name(i) = "前台零售结算指定方式才开钱箱_结算方式1"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_OpenCash_1.ToString

        i = i + 1
        Para_Item_name(i) = "前台零售结算指定方式才开钱箱_结算方式2"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_OpenCash_2.ToString

        i = i + 1
        ' With this entry the fixed list ends at index 189, so i is 189 before the optional
        ' payment entries in both connection branches.
        Para_Item_name(i) = "前台零售结算指定方式才开钱箱_结算方式3"
        Para_Item_val(i) = LOC_Str_Qtls_Jsfs_OpenCash_3.ToString

        ' ZFBZH is written only when LOC_Int_Pay_Zfb_para_Only_me is 1. Because the table is
        ' cleared before inserting, no ZFBZH row remains after a save when the flag is anything
        ' else.
        If LOC_Int_Pay_Zfb_para_Only_me = 1 Then
            '2013.9.29 add 
            i = i + 1
            Para_Item_name(i) = "ZFBZH"
            ' sj_Zfbzh is read only when the flag is 1. When written, this entry lands at index
            ' 190.
            Para_Item_val(i) = ZFB_config.Config.sj_Zfbzh.ToString
        End If

        ' Same rule as ZFBZH: when LOC_Int_Pay_Wx_para_Only_me is not 1, no WXSUBMCHID row remains
        ' after the save.
        If LOC_Int_Pay_Wx_para_Only_me = 1 Then
            '2015.4.8 add
            i = i + 1
            Para_Item_name(i) = "WXSUBMCHID"
            ' This entry takes index 191 when ZFBZH was also written, or 190 when it was not.
            ' Para_Item_n therefore ends as 189, 190 or 191.
            Para_Item_val(i) = WxPayAPI.WxPayConfig.SUB_MCHID.ToString
        End If

        ' Para_Item_n fixes how many entries are inserted. When both optional payment entries are
        ' skipped, it is two less than when both are written.
        Para_Item_n = i
        ' Only the database work is inside the Try. The array filling above has finished before
        ' the first statement runs.
        Try
            ' The delete and all inserts share one transaction. If any insert fails, the delete is
            ' rolled back too and the previous settings stay in place.
            CNsys.BeginTransaction()
            ' SQLstr is not local to this sub. A fresh StringBuilder per statement keeps text from
            ' an earlier statement out of the next one.
            SQLstr = New System.Text.StringBuilder
            ' Every row in [新系统信息] is removed, not only the ones listed above. A setting that has
            ' no entry in this sub is therefore gone after a save, so any new setting needs its
            ' own entry above.
            SQLstr.Append("delete * from [新系统信息]")
            ' Running the delete before any insert means no insert meets an old row left under the
            ' same name. The table holds only the rows written in this loop.
            CNsys.RunSql(SQLstr.ToString)
            ' Rows are inserted one statement at a time, in array order, inside the same
            ' transaction as the delete.
            For s_x = 1 To Para_Item_n
                ' As a worked case, entry 3 with a company name value of A'B builds insert into
                ' [新系统信息] (参数名,值) values ('公司名称','A''B') and stores A'B.
                SQLstr = New System.Text.StringBuilder
                ' Only the value has its single quotes doubled, so a value typed as O'Neil goes
                ' into the SQL as O''Neil and is stored as typed. Names go in unescaped, so a name
                ' added above must not contain a single quote.
                SQLstr.Append("insert into  [新系统信息] (参数名,值) values ('").Append(Para_Item_name(s_x)).Append("','").Append(Replace(Para_Item_val(s_x), "'", "''")).Append("')")
                ' Nothing checks names for repeats, so each index becomes its own row. When all
                ' succeed, the table gains exactly Para_Item_n rows. A failing statement ends the
                ' loop at that index and goes straight to the Catch.
                CNsys.RunSql(SQLstr.ToString)
            Next

            ' Commit is reached only after the last insert has run. The delete and all new rows
            ' take effect together at this point.
            CNsys.Commit()
        Catch ex As Exception
            ' Rollback undoes the delete and every insert already run. The table goes back to the
            ' rows it held before this call.
            CNsys.Rollback()
            ' Only the exception's message is shown and nothing is rethrown, so the sub returns
            ' normally either way. The arrays, i and Para_Item_n keep the values built above.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

End Module
