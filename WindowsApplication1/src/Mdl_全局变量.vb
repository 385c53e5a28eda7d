Option Compare Text

Module Mdl_全局变量

    ''' <summary>
    ''' A structure holding only constants, read through the type name, for example
    ''' Set_info_OR_LB_Val.Info_Ys. No instance is needed.
    ''' </summary>
    Public Structure Set_info_OR_LB_Val '设置,信息,列表 名称
        Public Const LB_CYL = "常用类"
        Public Const SysRead_Yg = "员工"
        Public Const LB_Sp = "商品"
        Public Const LB_Kh = "客户"
        Public Const LB_Gys = "供应商"
        Public Const LB_Sr = "收入"
        Public Const LB_Fy = "费用"
        Public Const LB_Hylb = "会员类别"
        Public Const LB_Qtsx = "其它属性"
        Public Const Info_jsfs = "结算方式"
        Public Const Info_Ys = "颜色"
        Public Const Info_Cm = "尺码"
        Public Const Info_Cmz = "尺码组"
        Public Const Info_Ysz = "颜色组"
        Public Const Info_Ck = "仓库"
        Public Const Info_StoreName = "门店名称"
        Public Const Info_Jqbh = "机器编号"
        Public Const Info_Spdw = "商品单位"
        Public Const Info_Sphjh = "商品货架号"
        Public Const Info_Spcd = "商品产地"
        Public Const Info_Sppp = "商品品牌"
        Public Const Info_Xydj = "信用等级" '信用等级
        Public Const Info_Jyfw = "经营范围" '供应商的经营范围
        Public Const Info_Hkjsfs = "货款结算方式" '货款结算方式
        Public Const Info_Fhfs = "发货方式" '发货方式
        Public Const Info_Ywdjbz = "业务单据的备注" '业务单据的备注 只用于选择
        Public Const Info_Spjj = "商品季节" '商品季节
    End Structure

    Public Close_Window_Prompt_Flag As Boolean = True '关闭窗口是否全部提示框
    Public Soft_User_GMSG_Flag As Boolean = False '软件用户是否授权到期标记
    ''' <summary>
    ''' Declared without a size, so the array is Nothing until it is ReDim'ed. Check for Nothing
    ''' before reading Length or looping over it.
    ''' </summary>
    Public Ret_Input_Val() As _Ret_Input_Val '零售,零售退货
    ''' <summary>
    ''' Holds one _Ret_Input_Val by value. Assigning an element of Ret_Input_Val here copies it, so
    ''' later edits to that element do not change the saved entry.
    ''' </summary>
    Public Ret_Input_Val_TempSave As _Ret_Input_Val '临时保存一条录入数据
    ''' <summary>
    ''' Option Compare Text in this file only affects comparisons written in this file. Comparisons
    ''' against these names elsewhere follow the setting of the file they are in.
    ''' </summary>
    Public Default_Ysz_name As String = "全部" '默认颜色组名称 可用于判断
    Public Default_Cmz_name As String = "均码" '默认尺码组名称 可用于判断
    Public YwDj_Type As _YwDj_Type
    Public LSHD As _LSHD '零售活动
    Public YwDj_DwType As _YwDj_DwType '往来单位类型
    Public YwDj_Zt As _YwDj_Zt '过账状态
    ''' <summary>
    ''' Declared without a size, so it is Nothing until ReDim'ed, the same as Ret_Input_Val.
    ''' </summary>
    Public Temp_Ys_Cm_SL() As _Ys_Cm_SL

    ''' <summary>
    ''' Read once when the module initializes. It gives the folder that holds the running
    ''' executable.
    ''' </summary>
    Public LOC_Str_default_File_Path As String = Application.StartupPath '默认文件备份,导入,导出目录 Calendar类数据
    Public OC_Curr_Gh As String = "" '当前登录工号
    Public OC_Curr_Gh_Qx As String = "" '当前工号权限编号
    Public OC_Curr_CK_Default_LS As String = "" '有效登录工号默认零售出库仓库
    Public OC_Curr_CK_Default_PF As String = "" '有效登录工号默认批发出库仓库
    Public OC_Curr_CK_Default_JH As String = "" '有效登录工号默认进货入库仓库
    Public OC_Curr_StoreName As String '有效登录工号默认零售出库的门店名称
    Public OC_Curr_StoreBh As String '有效登录工号默认零售出库的门店编号
    Public OC_Curr_jqbh As String '机器编号
    Public LOC_Str_JSFS_Default_PF As String = "" '批发单据默认结算方式
    Public LOC_Str_JSFS_Default_JH As String = "" '进货单据默认结算方式
    Public LOC_Str_CM_sort As String '录入尺码排列顺序
    Public LOC_Str_FZCXB_sort As String '辅助查询分析表页面的排序类型

    Public LOC_Int_NoSP_Prompt_ESC_Key_Close As Integer '查询商品后没有记录是是否ESC直接关闭窗口
    '零售
    Public LOC_Str_Qtls_Jsfs_Mode_NoHY_1 As String = "现金" '零售单据未选会员时默认的结算方式
    ''' <summary>
    ''' Only slot 1 has a default here, and slots 2 and 3 start empty. The HY_NoEnjoy and HY_Enjoy
    ''' groups below use the same three-slot layout.
    ''' </summary>
    Public LOC_Str_Qtls_Jsfs_Mode_NoHY_2 As String = ""
    Public LOC_Str_Qtls_Jsfs_Mode_NoHY_3 As String = ""
    Public LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_1 As String = "现金" '零售单据选择的会员没有任何一个属性可以享受优惠时默认的结算方式
    Public LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_2 As String = ""
    Public LOC_Str_Qtls_Jsfs_Mode_HY_NoEnjoy_3 As String = ""
    Public LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_1 As String = "会员卡" '零售单据选择的会员享受优惠时的默认结算方式
    Public LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_2 As String = ""
    Public LOC_Str_Qtls_Jsfs_Mode_HY_Enjoy_3 As String = ""
    Public LOC_Int_Qtls_Empty_jywc As Integer = 1 '零条码时提示检验完成
    Public LOC_Int_Qtls_ZL_HySale_ToHYK As Integer = 0 '零条码录入方式是否自动转如会员的 预存款账号
    ''' <summary>
    ''' Declared as String although it holds an amount, so it must be converted before any
    ''' arithmetic.
    ''' </summary>
    Public LOC_Sng_Qtls_ZL_HySale_ZLJe As String = "1" '自动转如会员的 预存款账号 一次录入的金额

    '公司信息
    Public LOC_Str_gsmc As String '公司名称
    Public LOC_Str_gsdz As String '公司地址
    Public LOC_Str_gslxr As String '公司联系人
    Public LOC_Str_gsdh As String '公司电话
    Public LOC_Str_gscz As String '公司传真
    Public LOC_Str_gssj As String '公司手机
    Public LOC_Str_gse_mail As String '公司e_mail
    Public LOC_Str_gshttp As String '公司网站
    Public LOC_Str_gszh As String '公司银行账号
    Public LOC_Str_gssh As String '公司税号
    Public LOC_Str_gskhh As String '公司开户行
    '数据库设置
    Public LOC_Str_DbType As String '数据库类型
    Public LOC_Str_dbpath As String '数据库的主数据存放目录
    Public LOC_Str_bakdbpath As String '数据库的备份目录
    Public LOC_Str_SQLServerName As String '服务器连接字符串的服务器名
    Public LOC_Str_SQLDBname As String '服务器连接字符串的默认数据库
    Public LOC_Str_SQLUsername As String '服务器连接字符串的用户名
    Public LOC_Str_SQLPassword As String '服务器连接字符串的密码
    Public LOC_Str_bak_mode As String '备份模式
    Public LOC_Int_Bak_new_del_flag As Integer '备份文件创建后是否删除过期的备份
    Public LOC_Int_Bak_new_del_day As Integer = 10 '创建备份文件时删除多少天之前的备份文件
    Public LOC_Int_Bak_auto_mode As Integer = 0 '自动备份模式 0启动时备份 1间隔时备份
    Public LOC_Int_Bak_auto_time As Integer = 360 '定时器间隔时间
    '系统设置
    Public LOC_Int_useqx As Integer '是否使用权限管理
    Public LOC_Str_kxzl As String '库存显示类型
    Public LOC_Str_kxdk As String '显示库存的查询范围
    '其它
    Public LOC_Int_prn_lsdj As Integer '是否打印零售单据
    Public LOC_Int_prn_lsd_copyies_Num As Integer  '零售单据打印几联
    Public LOC_Str_prn_lsd_printername As String '零售单据打印打印机名称
    Public LOC_Int_pd_use As Integer '是否使用小票打印
    Public LOC_Str_pd_type As String '小票打印类型 586II,T42011,MPT-Ⅲ,MPT-Ⅱ 
    Public LOC_Str_pd_port As String '小票打印端口 LPT1,LPT2,USB001,USB002
    Public LOC_Str_pd_dispmode As String 'iCS模式会 转码 信将,快可立,ULTI,Sam4s 
    Public LOC_Str_reg_num2 As String '机器码
    Public LOC_Int_first_run As Integer '标记软件是否第一次运行0第一次运行     
    Public LOC_Int_thtx As Integer '零售时是否同时退新 以前的方式为如果出现的负库存数量在提交时自动修正，变回未出库数量（零库存），是非常不安全的，容易引起作弊行为。改为不允许同时退新
    Public LOC_Int_disptooltip As Integer '商品名称及备注信息 0tips 1panl 是否显示Tips
    Public LOC_Sng_mrlszk As Single '默认零售数量折扣
    Public LOA_Int_Disp_DJBZ As Integer '是否在零售退货 窗口显示 单据备注
    Public LOA_Int_Disp_GGXX As Integer '是否在零售的商品名称处显示广告信息
    Public LOA_Str_GGXX As String = ""
    Public LOC_Str_default_kh_lbbh As String
    Public LOC_Str_default_gys_lbbh As String
    '默认文档窗口排序字段
    Public LOC_Str_default_DOC_FIND_Sort_Main As String '主要排序字段 SPBH,TXM,NAME,PY
    Public LOC_Str_default_DOC_FIND_Sort_Sec As String '次要排序字段 SPBH,TXM,NAME,PY
    Public LOC_Str_default_DOC_FIND_Sort_Fx As String '排序方向 ASC,DESC
    Public LOC_Int_find_spbh As Integer
    Public LOC_Int_find_spbh_mode As Integer
    Public LOC_Int_find_txm As Integer
    Public LOC_Int_find_txm_mode As Integer
    Public LOC_Int_find_name As Integer
    Public LOC_Int_find_name_mode As Integer
    Public LOC_Int_find_py As Integer
    Public LOC_Int_find_py_mode As Integer
    Public LOC_Int_find_Jg_lsj As Integer = 0 '查询价格时是否自动查询零售价
    Public LOC_Int_QTLS_TH_LSD As Integer '零售单据打印小票退货抬头是否打印零售单据
    Public LOC_Int_QTLS_Input_SampSp_HB As Integer '零售时以小类显示录入商品
    Public LOC_Int_QTLS_skip_num As Integer '零售是否跳转到数量上录入零售数量
    Public LOC_Int_QTLS_ssje As Integer '零售是否录入实收金额
    Public LOC_Int_pfjh_tempfile As Integer '保存批发 进货時 是否保存在temp文件夹的批发进货下
    Public LOC_Int_QTLS_hy_backinput As Integer '零售时会员如果消费未能全部优惠 是否返回到客户编号录入处
    Public LOC_Int_Tx_hy_srtx As Integer
    Public LOC_Int_Tx_kc_lowtx As Integer
    Public LOC_Int_Tx_qkcsx As Integer '到期
    Public LOC_Int_Tx_cqwjq As Integer '超期未结清
    Public LOC_Int_QTLS_nodisp_zerokc As Integer '零售时是否不显示0库存商品
    Public LOC_Int_QTLS_disppic As Integer '零售时是否显示图片
    Public LOC_Int_QTLS_HYKH_find As Integer '零售时输入会员卡号是否自动查找
    Public LOC_Int_QTLS_jygq_exit_prompt As Integer '零售交易过期 时是否提示是否离开本次交易 默认为0即不提示离开
    Public LOC_Int_QTLS_kx_pass As Integer '零售 允许 负库存 时的录入方式 即录入带有库存的 还是不带有库存的 0带 1不带
    Public LOC_Int_JH_PF_disp_input_zk As Integer '进货单批发单录入商品时是否带带出商品折扣
    Public LOC_Int_JH_PF_disp_jg_msf As Integer '进货单批发单中金额是否四舍五入
    Public LOC_Int_QTLS_spje_jd As Integer '零售消费金额控制小数位数
    Public LOC_Str_Qtls_hykh_input_mode As String = "手工录入" '零售时输入会员卡号的方式
    Public LOC_Int_Qtls_hykh_input_time As Integer = 1 '零售前台录入会员卡号时在第几秒自动转如数量
    Public LOC_Int_Qtls_Fun_Btn_Width As Integer = 100 '零售功能按钮宽度
    Public LOC_Int_Qtls_Fun_Btn_Heigh As Integer = 35 '零售功能按钮高度
    Public LOC_Int_Qtls_Fun_Btn_TouchScreen_Width As Integer = 100 '零售 触屏功能按钮宽度
    Public LOC_Int_Qtls_Fun_Btn_TouchScreen_Heigh As Integer = 50 '零售 触屏功能按钮高度
    '业务单据录入默认定价方式
    Public Loc_str_input_dj_pfd As String = "按客户信息中设定的定价方式" '批发单默认定价方式
    Public Loc_str_input_dj_cxd As String = "零售价" '促销单默认定价方式
    Public Loc_str_input_dj_jhd As String = "进货价" '进货单默认定价方式
    Public Loc_int_input_dj_jhd_YXJY As Integer = 1 '进货单录入是否优先检验是否有 促销价
    '业务单据录入默认折扣方式
    Public Loc_int_input_zk_pfd As Integer = 1 '批发单录入是否带入折扣
    Public Loc_int_input_zk_cxd As Integer = 1 '促销单录入是否带入折扣
    Public Loc_int_input_zk_jhd As Integer = 1 '进货单录入是否带入折扣
    '业务单据录入默认备注方式
    Public Loc_int_input_bz_pfd As Integer = 0 '批发单录入带入备注
    Public Loc_int_input_bz_cxd As Integer = 0 '促销单录入是否带入备注
    Public Loc_int_input_bz_jhd As Integer = 0 '进货单录入是否带入备注
    '进货采购价格设置
    Public Loc_int_input_jhjg_jhd As Integer = 0 '进货单录入时批发单入库时的单价是按采购价还是零售价
    Public Loc_int_input_xsjg_pfd As Integer = 0 '批发单录入时按进货价还是零售价和批发单销售时的单据
    Public Loc_Str_QTLS_Disp_Hyxx As String = "姓名,会员类别"
    Public Loc_Str_QTLS_Bhtm_Enter_Proc As String = "结算" '零售条型录入回车后的操作
    Public Loc_Str_QTLS_Window_Text As String = "零售" '零售窗体的名称 以便于在一个窗体中显示不同的名称 在转到消费记录于保存的单据要区分
    Public LOC_Int_QTLS_chck As Integer = 0 '是否参加查卡功能
    Public LOC_Int_QTLS_chgdj As Integer '是否进行转零售单据功能
    Public LOC_Int_QTLS_Disp_Kcsl As Integer '零售时是否允许查询库存数量
    Public LOA_Int_qlje As Integer '查询库存时默认是否带入库存金额
    Public LOA_Int_xskcbztx As Integer '是否显示库存不足提示
    Public LOA_Int_autowritezcd As Integer '查询库存时是否自动为 查询库存 选择的type保存为暂存单
    Public LOA_Int_already_out As Integer '查库存时是否包含已出未回
    Public LOA_Int_kh_gys_max_lsh As Integer '客户或者供应商的录入流水号的最大值 设置时需同步到对应的软件系统中避免退出后重新登录时使产生多余的新客户编号
    Public LOA_Int_dr_max_lsh As Integer '导入时的流水号最大值
    Public LOA_Str_JgType_Pf As String '批发折扣类型 开启学校如果固定为扣点则 无法设置

    Public LOA_Str_JgType_Jh As String '进货折扣类型
    Public LOA_Str_dj_xsd As String '定价零售单单据流水号
    Public LOA_Int_qcjz_flag As Integer = 0 '是否开启期初建帐
    Public LOA_Str_cbhs As String  '成本核算
    Public LOA_Int_dj_nosave_prn As Integer '单据未保存 是否自动 关闭报表
    Public LOA_Str_qtljje_xsd_DP As String '是否零头零尾 使总金额为 0.0 或者  0.05的倍数
    Public LOA_Str_qtljje_xsd_45 As String '是否零头零尾 使总金额为 4 或者  5的倍数
    Public LOA_Int_mrpfj As Integer '默认批发价
    '零售
    Public LOA_Str_softcode As String '销售软件类型
    '会员
    Public LOA_Str_hyjjfs As String
    ''' <summary>
    ''' New Single(5) {} gives six slots, indexes 0 to 5, all starting at 0.
    ''' </summary>
    Public LOA_Sng_hyjj_ljxf() As Single = New Single(5) {}
    ''' <summary>
    ''' Six slots, indexes 0 to 5, the same size as LOA_Sng_hyjj_ljxf, so both can be read with one
    ''' index.
    ''' </summary>
    Public LOA_Sng_hyjj_spzk() As Single = New Single(5) {}
    Public LOA_Int_in_sublb As Integer
    Public LOA_Int_QTLS_thtoxs As Integer
    Public LOA_Int_hyjf_use As Integer
    Public LOA_Str_hy_jffs As String
    Public LOA_Sng_hyjf_Hsmode As Single
    Public LOA_Sng_hyjf_Hsmode_0_je As Single
    Public LOA_Int_JF_cz_use As Integer
    Public LOA_Sng_JF_cz_jebl As Single
    Public LOA_Int_JF_Tjsp_Nojf As Integer
    Public LOA_Int_JF_Zksp_Nojf As Integer
    Public LOA_Int_JF_hyjs_Nojf As Integer
    Public LOA_Int_hy_Vip_Up_use As Integer '是否使用vip升级制度
    ''' <summary>
    ''' Six slots, indexes 0 to 5, all starting at 0.
    ''' </summary>
    Public LOA_Sng_hy_vip_Up_xfje() As Single = New Single(5) {} '升级所需要的消费金额
    ''' <summary>
    ''' Six slots, indexes 0 to 5, all starting at 0.
    ''' </summary>
    Public LOA_Sng_hy_vip_Up_ljxf() As Single = New Single(5) {} '升级所需要的累计消费
    ''' <summary>
    ''' Six slots, indexes 0 to 5. Every name starts as Nothing until set.
    ''' </summary>
    Public LOA_Str_hy_vip_Up_name() As String = New String(5) {} 'vip升级的会员类别名称
    Public LOA_Int_QTLS_useywy As Integer
    Public LOA_Sng_QTLS_ssje_ss As Single
    Public LOA_Str_PF_QKCSX_TX As String
    Public LOA_Str_Hyczk_Jsfs As String '会员预存款支付的会员才有权力操作的结算方式 如真钱
    Public LOA_Str_reg_num As String '软件序列号
    Public LOC_Int_Auto_Open_LS As Integer '软件启动时自动打开零售 即直接进入消费操作
    Public LOC_Int_Auto_Open_ywtx As Integer  '其它售货软件打开 零售窗口时是否同时打开零售退货
    Public LOC_Int_Auto_Open_ywtx_zc_only_disp_zrck_my As Integer '转入其它售货软件时转入暂存单是否只有自己做的
    Public LOC_Int_IC_Port As Short '卡机的 com端口
    Public LOC_Int_IC_baud As Integer '通讯速率
    Public LOC_Int_IC_Data_Start As Integer = 0 '天波IC卡的 数据起始号 一般 0 ~ 5为卡号
    Public LOC_Int_IC_Data_Len As Integer = 16 '天波IC卡 数据长度 一般 16 + 对方传回前面的 数量
    Public LOA_Sng_QTLS_zlTOhyk_Max_Je As Single = 10 '会员零钱进卡时进入的最大金额
    Public LOC_Int_qtls_ZL_input As Integer = 0 '零售时是否进入零条码模式
    Public LOC_Int_QTLS_Prn_SampSp_HB As Integer = 1 '零售的零售单 是否将 相同的商品 合并打印
    '是否播放提示音
    Public Loc_Int_Sound_Use As Integer = 0 '是否使用播放提示音
    Public Loc_Str_SoundFileName_OpenCash As String = "" '钱箱打开时播放的语音文件名
    Public Loc_Str_SoundFileName_SP_Input As String = "" '录入商品成功时播放的语音文件名
    Public Loc_Str_SoundFileName_SP_NoFind As String = "" '录入商品没有找到时播放的文件名
    Public Loc_Str_SoundFileName_Qtls_Jywc As String = "" '零售终结交易完成时播放的语音文件名
    Public Loc_Str_Soundext_Hy_input_hykh As String = "" '录入会员卡号时播放的语音文件名
    Public Loc_Str_Soundext_Hy_input_pass As String = "" '第1 次 录入密码时播放的语音文件名
    Public Loc_Str_Soundext_Hy_input_pass_err As String = "" '第1次输入会员密码时密码错误播放的语音文件名
    Public Loc_Str_Soundext_Hy_chgpass_1th As String = "" '第1次输入新密码播放的语音文件名
    Public Loc_Str_Soundext_Hy_chgpass_2th As String = "" '第2次输入新密码播放的语音文件名
    Public Loc_Str_Soundext_Hy_2th_pass_no_samp As String = "" '第2次输入的密码与第1次不相同时播放的语音文件名
    Public Loc_Str_Soundext_Hy_chgpass_success As String = "" '修改密码成功时播放的语音文件名
    '重新打印票据
    Public Loc_Int_QTLS_RePrn_OnlyCurStoreName As Integer = 0 '单据重新打印时只能打有权限码的
    '选择零售商品时 低于成本价方式处理
    Public LOA_Int_Pf_DjLowCbj_Yelow_Prompt As Integer = 0 '接近破底价时是提示
    ''' <summary>
    ''' Declared Decimal. The value is a percentage, so 10 means ten percent.
    ''' </summary>
    Public LOA_Sng_Pf_DjLowCbj_Yelow_val As Decimal = 10 '低于 原先录入单价的 百分之几要提示
    Public LOA_Int_Pf_DjLowCbj_Red_Prompt As Integer = 0 '破成本定价时是提示
    Public LOA_Sng_Pf_DjLowCbj_Red_val As Decimal = 5 '破成本 百分之几
    '业务单据录入全局变量
    Public LOA_Sng_Zk_Max_Val As Decimal = 1 '录入折扣时的值是否应该在1 以内
    Public LOC_Int_QtLS_Color_Black As Integer = 0 '零售填充时是否显示成黑色
    '打开软件时 显示提示信息
    Public LOA_Str_Soft_Open_Prompt_Text As String = ""
    '查询窗口选择商品回传到业务窗口时 是否带入类别信息
    Public LOC_Int_Doc_Select_LB_Auto_Get_Spbh As Integer = 0
    '查询窗体显示的最大行数
    Public LOC_Int_Find_Doc_Max_Prompt_Num As Integer = 50
    '零售触屏模式下查询窗体显示的最大行数
    Public LOC_Int_TouchScreen_Max_Disp_RecNum As Integer = 200
    '每页显示的总行数
    Public Loc_Int_UcDoc_Disp_Mode As Integer = 0
    '查询库存时 是否查询所有仓库的
    Public LOC_Int_QTLS_Disp_Kcsl_ALLCK As Integer = 1
    '默认商品类别编号
    Public Loc_Str_Default_SPLB As String = ""
    Public LOC_Str_Screen2_Pic_Disp_Mode As String = "动态" '加载图片时的显示模式 静态还是动态
    Public LOC_Str_Screen2_Pic_Disp_gz_picfilename As String = "" '指定文件名是所在的 文件名
    Public LOC_Int_Screen2_Disp As Integer = 1 '客显
    Public LOC_Int_Screen2_formJqToDispGG As Integer = 3 '从进入程序到在第2个窗体开始显示广告2分钟
    Public LOC_Int_Screen2_GGPicDispSPEED As Integer = 3 '图片显示的间隔时间
    Public LOC_Str_Screen2_picpath As String = "D:\360安全浏览器下载\pic1" '图片所在目录
    Public LOC_int_Qtls_Is_TouchScreen As Boolean = False '是否为触屏模式
    ''' <summary>
    ''' Two decimal places, so 0.857 prints as "0.86".
    ''' </summary>
    Public LOC_Str_Prn_Zk_Xsd As String = "0.00" '打印的折扣率的小数位数
    '提示信息 主要是由年月日,下一个流水号组合
    Public LOC_Str_Ywdj_Input_NoFind_NewAdd As String = YwDj_Type.Jh_zsd & "," & YwDj_Type.Pf_zsd & "," & YwDj_Type.Pd_zsd
    '系统默认颜色,尺码名称
    Public LOC_Str_Default_Ysmc As String = "不分" '没有 颜色编号 时录入的名称
    Public LOC_Str_Default_Cmmc As String = "均码" '没有 尺码编号 时 录入的名称
    '权限
    Public LOA_Int_Yg_OnlyDisp_MyStoreName As Integer = 0 '是否只能查看本门店的资料
    '全局 颜色尺码录入 数量界面 控件的大小
    Public LOC_Int_DgvYsCm_Col_Width_Ls As Integer = 50 '零售窗体 全局 表格 列宽
    Public LOC_Int_DgvYsCm_Row_Heigh_LS As Integer = 40 '零售窗体 全局 表格 行高
    Public LOC_Int_DgvYsCm_Col_Width_Other As Integer = 50 '其它窗体 全局 表格 列宽
    Public LOC_Int_DgvYsCm_Row_Heigh_Other As Integer = 40 '其它窗体 全局 表格 行高
    Public LOC_Int_DgvYsCm_Col_Width_Doc As Integer = 70 '查找窗体 全局 表格 列宽
    Public LOC_Int_DgvYsCm_Row_Heigh_Doc As Integer = 30 '查找窗体 全局 表格 行高
    '将显示各类按钮是 全屏还是 只显示部分
    Public LOC_Int_qt_disp_btn As Integer = 1
    '会员类别是否可以删除到合理范围
    Public LOA_Int_Hylb_Up_Disa_dec As Integer = 0
    '零售单据结算方式 OpenCahs() 流程是否使用了
    Public LOC_Int_Qtls_Jsfs_OpenCash_Use As Integer = 0
    ''' <summary>
    ''' Same three-slot layout as the Qtls_Jsfs_Mode settings above. Only slot 1 has a default.
    ''' </summary>
    Public LOC_Str_Qtls_Jsfs_OpenCash_1 As String = "现金" '零售单据未选会员时默认的结算方式
    Public LOC_Str_Qtls_Jsfs_OpenCash_2 As String = ""
    Public LOC_Str_Qtls_Jsfs_OpenCash_3 As String = ""
    '会员金额分类
    Public LOA_Int_Hy_JfFL_use As Integer = 0 '是否使用本功能
    Public LOA_Sng_Hy_JfFL_level_1 As Decimal = 0.1
    Public LOA_Sng_Hy_JfFL_level_2 As Decimal = 0.02
    '支付宝 微信 只能 本操作员进行撤销
    Public LOC_Int_Pay_Wx_para_Only_me As Integer = 0
    Public LOC_Int_Pay_Zfb_para_Only_me As Integer = 0
    Public LOA_Str_SP_YsCm_Auto_creat_txm_select_bh As String = "商品编号" '商品编号生成时默认选择的生成方式

    '零售单是否打印抹零等操作的信息
    '     LOC_Str_pd_qtls_jg_dpzk_print 打印小票在总金额前面打印整单折扣
    '     LOC_Str_pd_qtls_jg_kbxs_print 打印小票在总金额前面打印会员卡优惠
    '     LOC_Str_pd_qtls_jg_mjje_print 打印小票在总金额前面打印实收金额凑数
    '     LOC_Str_pd_qtls_jg_mjzk_print 打印小票在总金额前面打印抹去零头金额
    '     LOC_Str_pd_qtls_sl_gspzsp_print 打印小票在总数量前面打印 个数配置商品
    '     LOC_Str_pd_qtls_sl_rxspzh_print 打印小票在总数量前面打印 商品种数
    '     LOC_Str_pd_qtls_sl_gdzhxs_print 打印小票在总数量前面打印 固定组合销售
    Public Structure _LSHD '零售活动
        Public DPZK As String
        Public KBXS As String
        Public MJJE As String
        Public MJZK As String
        Public GSPZSP As String
        Public RXSPZH As String
        Public GDZHXS As String
    End Structure

    ''' <summary>
    ''' One quantity for each colour and size pair.
    ''' </summary>
    Public Structure _Ys_Cm_SL
        Public Ys As String
        Public Cm As String
        Public SL As Decimal
    End Structure
 
    '出入库单据中的内容
    Public Structure _Ret_Input_Val
        Public spbh As String '商品编号
        Public Ys As String '颜色
        Public Cm As String '尺码
        Public sl As Decimal '数量
        Public Dj As Decimal '单价
        Public Zk As Decimal '折扣
        Public Bz As String '备注
        Public PdqSL As Decimal '第一次录入此条码(包括颜色尺码)时的原始库存,用于盘点单录入使录入以前的库存+以前的录入数量--提交
        Public Fdl As Decimal '辅单位换算率,只是为了退货的时候能够转换



        Public Already_Sale_Num As Decimal '只作为部分退货时 用于记录商品已经售出数量 索引开始为1
        Public Sou_Text As String '源文件标识 如零售 后台编号使用 
        Public HDname As String '活动
        Public HDtype As String '活动分类
        Public Hjh As String '货架号
    End Structure

    '出入库单据中的内容 如该单据根据3种分类 则
    '该值在 活动时 = 活动分类,活动符号,活动名称
    '该值在 非活动1时  = 零售活动中某个名目的项目 中的分类,标识符号 名目名称
    '该值在 非活动2时  = 外部来源 如卡的名称
    '注意还有一个 Sou_Text 变量 即 单据的来源的 分类 可见 只有该 来源有零和 才知道该单的实收金额的优惠量 

    Public Structure Djj_state '电子卡 状态
        Public Const Normal = "正常"
        Public Const Disable = "停用"
        Public Const Used = "已使用"
    End Structure

    Public Structure Djj_syfs '电子卡 使用方式
        Public Const Simp = "单次不找零"
        Public Const Mult = "累计扣款"
    End Structure

    Public Structure Djj_creatsou '电子卡 创建来源
        Public Const add = "手工添加"
        Public Const Ls_Zs = "零售赠送"
    End Structure

    ''' <summary>
    ''' Every field is Nothing until assigned. Being a structure, YwDj_Type is copied field by field
    ''' when assigned to another variable, so changes to such a copy never reach the shared value.
    ''' </summary>
    Public Structure _YwDj_Type
        Public Bs_zsd As String
        Public Bs_ydd As String
        Public By_zsd As String
        Public By_ydd As String
        Public Pd_zsd As String
        Public Pd_ydd As String
        Public Zc_zsd As String
        Public Zc_ydd As String
        Public Jh_cjtzd As String
        Public Jh_zsd As String
        Public Jh_ydd As String
        Public pf_cjtzd As String
        Public Pf_zsd As String
        Public Pf_ydd As String
        Public Lsd As String
        Public Lsthd As String
        Public Skd As String '售款单
        Public Yskd As String '预售款单
        Public Fkd As String '付款单
        Public Yfkd As String '预付款单
        Public Hycz As String
        Public Cj As String
        Public Rj As String
        Public Qtsr As String
        Public Fyzc As String
        Public Qcjz As String
        Public Use_Ysje As String
        Public Ysje As String
        Public Use_Yfje As String
        Public Yfje As String
        Public Cxd As String
        Public Db_zsd As String
        Public Db_ydd As String
        Public Hyjf_Use As String '会员积分兑换
    End Structure

    Public Structure _YwDj_DwType '单位类型
        Public Qtsr As String
        Public Lsd As String
        Public Kh As String
        Public Qcjz As String
        Public Fyzc As String
        Public Gys As String
    End Structure

    Public Structure _YwDj_Zt
        Public YXDJ As String '已生效单据 
        Public ZFDJ As String '作废单据 
    End Structure

    Public ColName_num As Integer = 0 '自定义查询语句使用的 字段数组最大的下标
    ''' <summary>
    ''' ColName(400) gives 401 slots, indexes 0 to 400. ColName_num is the highest index in use, so
    ''' it must stay within 0 to 400, and ColName, ColName_Alig, ColName_format and ColName_width
    ''' are read with the same index.
    ''' </summary>
    Public ColName(400) As String '自定义查询语句使用的 汉字名称
    Public ColName_Alig(400) As String '自定义查询语句的 汉字对齐方式
    Public ColName_format(400) As String '自定义查询使用的 汉字数据格式化格式
    Public ColName_width(400) As String '自定义查询使用的 汉字 列的宽度

    '打印模板 文件名 全局变量  
    Public LOC_Str_PrnFile_jh As String '进货单
    Public LOC_Str_PrnFile_jhtk As String '进货单
    Public LOC_Str_PrnFile_jhth As String '进货单
    Public LOC_Str_PrnFile_pf As String '批发
    Public LOC_Str_PrnFile_pftk As String '批发
    Public LOC_Str_PrnFile_pfth As String '批发
    Public LOC_Str_PrnFile_ls As String '零售单
    Public LOC_Str_PrnFile_lsth As String '零售退货单
    Public LOC_Str_PrnFile_zc As String '暂存单
    Public LOC_Str_PrnFile_pd As String '盘点 单
    Public LOC_Str_PrnFile_bs As String '报溢单
    Public LOC_Str_PrnFile_by As String '报损单
    Public LOC_Str_PrnFile_db As String '调拨单
    Public LOC_Str_PrnFile_cj As String '成本调整单
    Public LOC_Str_PrnFile_rj As String '入季单
    Public LOC_Str_PrnFile_hycz As String '会员充值单
    Public LOC_Str_PrnFile_spbq As String '商品吊牌
    Public LOC_Str_PrnFile_report As String '当前更新时间
    Public LOC_Str_PrnFile_qtsr As String '其它收入
    Public LOC_Str_PrnFile_fyzc As String '其它支出
    Public LOC_Str_PrnFile_JFUse As String '积分使用分享单 只需要 公司抬头 流水号  标题 没有其它的内容 用于分享
    Public LOC_Str_PrnFile_Jbbb As String '交班报表
    Public LOC_Str_PrnFile_khbq As String '打印客户标签

    ''' <summary>
    ''' Rounds to four decimal places, so 0.85 gives "0.8500" and 0.123456 gives "0.1235".
    ''' </summary>
    Public OC_format_ZK_Xsd As String = "0.0000" '折扣标准格式化格式
    Public OC_format_ZK_Xsd_PrnPos As String = "0.00" '打印的折扣标准格式化格式
    ''' <summary>
    ''' The % specifier multiplies by 100 first, so a discount of 0.85 prints as "85.00%".
    ''' </summary>
    Public OC_format_ZK_Xsd_Per As String = "0.00%" '含百分比的折扣标准格式化格式
    Public OC_format_Time As String = "HH:mm:ss" '标准时间格式
    ''' <summary>
    ''' HH is the 24-hour clock, MM is the month and mm is minutes. With the fields in this order,
    ''' the text sorts in time order.
    ''' </summary>
    Public OC_format_DateTime As String = "yyyy-MM-dd HH:mm:ss" '标准日期时间格式化格式
    Public OC_format_Date As String = "yyyy-MM-dd" '标准的日期格式
    ''' <summary>
    ''' Optional digits drop trailing zeros and the point: 2.5 gives "2.5", 3 gives "3", and 1.23456
    ''' gives "1.2346".
    ''' </summary>
    Public OC_format_Num As String = "0.####" '标准的数量格式化格式
    ''' <summary>
    ''' Pads to five digits, so 42 gives "00042". Numbers with more than five digits are printed in
    ''' full, so 123456 gives "123456".
    ''' </summary>
    Public OC_format_Lsh As String = "00000" '标准的流水号格式化格式


    Public LOA_Int_HY_QK As Integer = 0 '是会员确认､取消对话框 0 会员确认页面 1取消会员页面
    '零条码录入商品编号的 设置
    Public LOA_SPBH_Auto As Integer = 0 '是否自动生成商品编号
    Public LOA_SPBH_Auto_1_type As String = "类别编号" '类型
    Public LOA_SPBH_Auto_1_type_lenger As Integer = 2 '类别长度
    Public LOA_SPBH_Auto_1_type_text As String = "SP" '类别编号文本
    Public LOA_SPBH_Auto_2_text As String = "" '日期
    Public LOA_SPBH_Auto_3_lenger As Integer = 4 '自动流水号长度

    Public LOA_Int_FDJG_Use As Integer = 0 '是否启用附送功能

    Public LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd As Integer '进货单 进入转销售单功能后 是否删除 原单

End Module
