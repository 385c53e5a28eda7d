' Saves the program's settings into the [新系统设置] table of name and value rows, and reads single
' settings back. Write_sysinfo gathers the current in-memory settings into the shared
' Para_Item_name and Para_Item_val arrays. It then replaces the whole table with them in one
' transaction on CNmain. write_sysinfo_simp_para and Read_sysinfo_simp_para update or fetch one
' row by name. Str_EncryptData and Str_DecryptData wrap the values that are stored encrypted.
' Option Compare Text makes the = and <> string tests below compare as text rather than binary.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.WxPayAPI
Imports WindowsApplication1.MyProg.Mdl_公共子程序

Partial Module Mdl_读系统表

    ''' <summary>
    ''' Builds a new Simple3Des keyed with pass_str on every call and returns its EncryptData
    ''' result. Any exception, including one from building the object, is swallowed, and the caller
    ''' gets an empty string instead.
    ''' </summary>
    Public Function Str_EncryptData(ByVal 要加密锁字符串 As String) As String
        Try
            Dim jmq As New WindowsApplication1.EncryptDataStr.Simple3Des(pass_str)
            Return jmq.EncryptData(要加密锁字符串)
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Mirrors Str_EncryptData with the same pass_str key, so only text produced by that function
    ''' is expected to decrypt. Any failure returns an empty string rather than raising.
    ''' </summary>
    Public Function Str_DecryptData(ByVal 要解密的字符串 As String) As String
        Try
            Dim jmq As New WindowsApplication1.EncryptDataStr.Simple3Des(pass_str)
            Return jmq.DecryptData(要解密的字符串)
        Catch ex As Exception
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Rebuilds the entire settings table from the current global values. Because the table is
    ''' emptied first, any row whose name is not added in this sub is gone after a successful call.
    ''' </summary>
    Public Sub Write_sysinfo()

        ' In the offline sales state the sub does nothing, so the table and the arrays keep their
        ' previous contents.
        If OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag = True Then Exit Sub
        ' i is a shared counter, not a local, so it must be reset here. Otherwise the entries
        ' would be written after whatever index an earlier user left. Each line increments i
        ' before assigning, so filling starts at index 1 and index 0 is never used. For example,
        ' the sales block below fills indices 1 through 14.
        i = 0
        '-------------------------销售单参数记录-----------2017-11-10------------
        i = i + 1 : Para_Item_name(i) = "去零金额" : Para_Item_val(i) = LOA_Int_qlje.ToString
        i = i + 1 : Para_Item_name(i) = "销售库存不足提醒" : Para_Item_val(i) = LOA_Int_xskcbztx.ToString
        i = i + 1 : Para_Item_name(i) = "自动填写转仓单" : Para_Item_val(i) = LOA_Int_autowritezcd.ToString
        i = i + 1 : Para_Item_name(i) = "已导出" : Para_Item_val(i) = LOA_Int_already_out.ToString
        i = i + 1 : Para_Item_name(i) = "客户供应商最大流水号" : Para_Item_val(i) = LOA_Int_kh_gys_max_lsh.ToString
        i = i + 1 : Para_Item_name(i) = "当日最大流水号" : Para_Item_val(i) = LOA_Int_dr_max_lsh.ToString
        i = i + 1 : Para_Item_name(i) = "价格类型_进货" : Para_Item_val(i) = LOA_Str_JgType_Jh.ToString
        i = i + 1 : Para_Item_name(i) = "价格类型_批发" : Para_Item_val(i) = LOA_Str_JgType_Pf.ToString
        i = i + 1 : Para_Item_name(i) = "期初建帐" : Para_Item_val(i) = LOA_Int_qcjz_flag.ToString
        i = i + 1 : Para_Item_name(i) = "成本核算" : Para_Item_val(i) = LOA_Str_cbhs.ToString
        i = i + 1 : Para_Item_name(i) = "单据未保存前可以打印" : Para_Item_val(i) = LOA_Int_dj_nosave_prn.ToString
        i = i + 1 : Para_Item_name(i) = "前台累计金额小数位数" : Para_Item_val(i) = LOA_Str_qtljje_xsd_DP
        i = i + 1 : Para_Item_name(i) = "前台累计金额取值" : Para_Item_val(i) = LOA_Str_qtljje_xsd_45
        i = i + 1 : Para_Item_name(i) = "默认批发价" : Para_Item_val(i) = LOA_Int_mrpfj.ToString
        '-----------------------软件序列号-----------------
        i = i + 1 : Para_Item_name(i) = "软件编号" : Para_Item_val(i) = LOA_Str_softcode
        '-----------------------会员计价方式--------------------
        i = i + 1 : Para_Item_name(i) = "会员计价方式" : Para_Item_val(i) = LOA_Str_hyjjfs
        ' The four member pricing tiers are stored at array indices 0 to 3 but saved under names
        ' numbered 1 to 4. Each tier's accumulated-spend threshold is paired with its discount.
        i = i + 1 : Para_Item_name(i) = "消费累计1" : Para_Item_val(i) = LOA_Sng_hyjj_ljxf(0).ToString
        i = i + 1 : Para_Item_name(i) = "折扣1" : Para_Item_val(i) = LOA_Sng_hyjj_spzk(0).ToString
        i = i + 1 : Para_Item_name(i) = "消费累计2" : Para_Item_val(i) = LOA_Sng_hyjj_ljxf(1).ToString
        i = i + 1 : Para_Item_name(i) = "折扣2" : Para_Item_val(i) = LOA_Sng_hyjj_spzk(1).ToString
        i = i + 1 : Para_Item_name(i) = "消费累计3" : Para_Item_val(i) = LOA_Sng_hyjj_ljxf(2).ToString
        i = i + 1 : Para_Item_name(i) = "折扣3" : Para_Item_val(i) = LOA_Sng_hyjj_spzk(2).ToString
        i = i + 1 : Para_Item_name(i) = "消费累计4" : Para_Item_val(i) = LOA_Sng_hyjj_ljxf(3).ToString
        i = i + 1 : Para_Item_name(i) = "折扣4" : Para_Item_val(i) = LOA_Sng_hyjj_spzk(3).ToString
        i = i + 1 : Para_Item_name(i) = "含子类别" : Para_Item_val(i) = LOA_Int_in_sublb.ToString
        i = i + 1 : Para_Item_name(i) = "退货一笔完成后自动恢复成销售" : Para_Item_val(i) = LOA_Int_QTLS_thtoxs.ToString
        i = i + 1 : Para_Item_name(i) = "使用会员积分" : Para_Item_val(i) = LOA_Int_hyjf_use.ToString
        i = i + 1 : Para_Item_name(i) = "会员积分_金额" : Para_Item_val(i) = LOA_Sng_hyjf_Hsmode.ToString
        i = i + 1 : Para_Item_name(i) = "会员积分_固定比率_金额" : Para_Item_val(i) = LOA_Sng_hyjf_Hsmode_0_je.ToString
        i = i + 1 : Para_Item_name(i) = "会员积分方式" : Para_Item_val(i) = LOA_Str_hy_jffs

        i = i + 1 : Para_Item_name(i) = "使用积分换算充值" : Para_Item_val(i) = LOA_Int_JF_cz_use.ToString
        i = i + 1 : Para_Item_name(i) = "积分换算充值比率" : Para_Item_val(i) = LOA_Sng_JF_cz_jebl.ToString
        i = i + 1 : Para_Item_name(i) = "特价商品不计积分" : Para_Item_val(i) = LOA_Int_JF_Tjsp_Nojf.ToString
        i = i + 1 : Para_Item_name(i) = "折扣商品不计积分" : Para_Item_val(i) = LOA_Int_JF_Zksp_Nojf.ToString
        i = i + 1 : Para_Item_name(i) = "会员结算金额不计积分" : Para_Item_val(i) = LOA_Int_JF_hyjs_Nojf.ToString

        i = i + 1 : Para_Item_name(i) = "使用Vip升级" : Para_Item_val(i) = LOA_Int_hy_Vip_Up_use.ToString
        ' The five VIP upgrade tiers use indices 0 to 4. The first tier's names carry no suffix,
        ' and tiers 2 to 5 append their number.
        i = i + 1 : Para_Item_name(i) = "会员VIP消费金额" : Para_Item_val(i) = LOA_Sng_hy_vip_Up_xfje(0).ToString
        i = i + 1 : Para_Item_name(i) = "会员VIP累计消费" : Para_Item_val(i) = LOA_Sng_hy_vip_Up_ljxf(0).ToString
        i = i + 1 : Para_Item_name(i) = "会员VIP升级名称" : Para_Item_val(i) = LOA_Str_hy_vip_Up_name(0)

        i = i + 1 : Para_Item_name(i) = "会员VIP消费金额2" : Para_Item_val(i) = LOA_Sng_hy_vip_Up_xfje(1).ToString
        i = i + 1 : Para_Item_name(i) = "会员VIP累计消费2" : Para_Item_val(i) = LOA_Sng_hy_vip_Up_ljxf(1).ToString
        i = i + 1 : Para_Item_name(i) = "会员VIP升级名称2" : Para_Item_val(i) = LOA_Str_hy_vip_Up_name(1)

        i = i + 1 : Para_Item_name(i) = "会员VIP消费金额3" : Para_Item_val(i) = LOA_Sng_hy_vip_Up_xfje(2).ToString
        i = i + 1 : Para_Item_name(i) = "会员VIP累计消费3" : Para_Item_val(i) = LOA_Sng_hy_vip_Up_ljxf(2).ToString
        i = i + 1 : Para_Item_name(i) = "会员VIP升级名称3" : Para_Item_val(i) = LOA_Str_hy_vip_Up_name(2)

        i = i + 1 : Para_Item_name(i) = "会员VIP消费金额4" : Para_Item_val(i) = LOA_Sng_hy_vip_Up_xfje(3).ToString
        i = i + 1 : Para_Item_name(i) = "会员VIP累计消费4" : Para_Item_val(i) = LOA_Sng_hy_vip_Up_ljxf(3).ToString
        i = i + 1 : Para_Item_name(i) = "会员VIP升级名称4" : Para_Item_val(i) = LOA_Str_hy_vip_Up_name(3)

        i = i + 1 : Para_Item_name(i) = "会员VIP消费金额5" : Para_Item_val(i) = LOA_Sng_hy_vip_Up_xfje(4).ToString
        i = i + 1 : Para_Item_name(i) = "会员VIP累计消费5" : Para_Item_val(i) = LOA_Sng_hy_vip_Up_ljxf(4).ToString
        i = i + 1 : Para_Item_name(i) = "会员VIP升级名称5" : Para_Item_val(i) = LOA_Str_hy_vip_Up_name(4)

        i = i + 1 : Para_Item_name(i) = "前台零售使用业务员" : Para_Item_val(i) = LOA_Int_QTLS_useywy.ToString()
        i = i + 1 : Para_Item_name(i) = "前台_实收金额_最多可以少收" : Para_Item_val(i) = LOA_Sng_QTLS_ssje_ss.ToString()
        i = i + 1 : Para_Item_name(i) = "批发欠款超上限" : Para_Item_val(i) = LOA_Str_PF_QKCSX_TX

        i = i + 1 : Para_Item_name(i) = "会员卡消费结算方式" : Para_Item_val(i) = LOA_Str_Hyczk_Jsfs

        i = i + 1 : Para_Item_name(i) = "商品编号自动生成" : Para_Item_val(i) = LOA_SPBH_Auto.ToString()
        i = i + 1 : Para_Item_name(i) = "商品编号前面取值项" : Para_Item_val(i) = LOA_SPBH_Auto_1_type
        i = i + 1 : Para_Item_name(i) = "商品编号前面的类别编号长度" : Para_Item_val(i) = LOA_SPBH_Auto_1_type_lenger.ToString()
        i = i + 1 : Para_Item_name(i) = "商品编号前面的固定值" : Para_Item_val(i) = LOA_SPBH_Auto_1_type_text
        i = i + 1 : Para_Item_name(i) = "商品编号中间编码" : Para_Item_val(i) = LOA_SPBH_Auto_2_text
        i = i + 1 : Para_Item_name(i) = "商品编号末尾" : Para_Item_val(i) = LOA_SPBH_Auto_3_lenger.ToString()

        i = i + 1 : Para_Item_name(i) = "是否使用分店价格" : Para_Item_val(i) = LOA_Int_FDJG_Use.ToString()
        i = i + 1 : Para_Item_name(i) = "单价小数点" : Para_Item_val(i) = LOA_Str_dj_xsd
        i = i + 1 : Para_Item_name(i) = "允许会员欠款消费" : Para_Item_val(i) = LOA_Int_HY_QK.ToString()

        i = i + 1 : Para_Item_name(i) = "服务器密码" : Para_Item_val(i) = LOA_Str_reg_num
        i = i + 1 : Para_Item_name(i) = "显示备注" : Para_Item_val(i) = LOA_Int_Disp_DJBZ.ToString
        i = i + 1 : Para_Item_name(i) = "显示公告信息" : Para_Item_val(i) = LOA_Int_Disp_GGXX.ToString
        i = i + 1 : Para_Item_name(i) = "公告信息" : Para_Item_val(i) = LOA_Str_GGXX.ToString()
        i = i + 1 : Para_Item_name(i) = "待审核单据存为正式单自动删除自已" : Para_Item_val(i) = LOA_Int_Ydd_SaveAs_Zsd_Del_Ydd.ToString
        i = i + 1 : Para_Item_name(i) = "前台零售找零到会员的最大金额" : Para_Item_val(i) = LOA_Sng_QTLS_zlTOhyk_Max_Je.ToString
        i = i + 1 : Para_Item_name(i) = "批发销售单价低于利润点黄色显示提示" : Para_Item_val(i) = LOA_Int_Pf_DjLowCbj_Yelow_Prompt.ToString
        i = i + 1 : Para_Item_name(i) = "批发销售单价低于利润点黄色显示利润值" : Para_Item_val(i) = LOA_Sng_Pf_DjLowCbj_Yelow_val.ToString
        i = i + 1 : Para_Item_name(i) = "批发销售单价低于利润点红色显示提示" : Para_Item_val(i) = LOA_Int_Pf_DjLowCbj_Red_Prompt.ToString
        i = i + 1 : Para_Item_name(i) = "批发销售单价低于利润点红色显示利润值" : Para_Item_val(i) = LOA_Sng_Pf_DjLowCbj_Red_val.ToString
        i = i + 1 : Para_Item_name(i) = "折扣最大值" : Para_Item_val(i) = LOA_Sng_Zk_Max_Val.ToString

        i = i + 1 : Para_Item_name(i) = "提示" : Para_Item_val(i) = LOA_Str_Soft_Open_Prompt_Text.ToString
        i = i + 1 : Para_Item_name(i) = "软件登陆的工号只列出有查看权限的员工" : Para_Item_val(i) = LOA_Int_Yg_OnlyDisp_MyStoreName.ToString
        i = i + 1 : Para_Item_name(i) = "会员类别禁止降级" : Para_Item_val(i) = LOA_Int_Hylb_Up_Disa_dec.ToString()
        ' These WeChat membership-card and payment-gift settings are read from WxPayConfig rather
        ' than from this module's LOA_ fields. Each value is saved as the text form of that field.
        i = i + 1 : Para_Item_name(i) = "WXHYKAPPID" : Para_Item_val(i) = WxPayConfig.Wxhyk_APPID.ToString()
        i = i + 1 : Para_Item_name(i) = "WXAPPSECRET" : Para_Item_val(i) = WxPayConfig.APPSECRET.ToString()
        i = i + 1 : Para_Item_name(i) = "会员激活默认的会员类别" : Para_Item_val(i) = WxPayConfig.WXHYK_ACTIVE_DEFAULT_HYLB.ToString()
        i = i + 1 : Para_Item_name(i) = "会员激活赠送的积分数" : Para_Item_val(i) = WxPayConfig.WXHYK_ACTIVE_DEFAULT_JFS.ToString()
        i = i + 1 : Para_Item_name(i) = "微信会员卡启用" : Para_Item_val(i) = WxPayConfig.LOA_Int_Wx_hyk_use.ToString()
        i = i + 1 : Para_Item_name(i) = "微信会员卡url" : Para_Item_val(i) = WxPayConfig.LOA_Str_Wx_http
        i = i + 1 : Para_Item_name(i) = "微信支付赠会员卡" : Para_Item_val(i) = WxPayConfig.LOA_Int_Wx_Sale_Zs_Hyk.ToString()
        i = i + 1 : Para_Item_name(i) = "微信支付赠会员卡card_id" : Para_Item_val(i) = WxPayConfig.LOA_Str_Wx_Sale_Zs_Hyk_Card_id.ToString()
        i = i + 1 : Para_Item_name(i) = "微信支付赠代金券" : Para_Item_val(i) = WxPayConfig.LOA_Int_Wx_Sale_Zs_cash.ToString()

        i = i + 1 : Para_Item_name(i) = "微信支付赠代金券_消费金额1" : Para_Item_val(i) = WxPayConfig.LOA_Sng_Wx_Sale_Zs_cash_Je_1.ToString()
        i = i + 1 : Para_Item_name(i) = "微信支付赠代金券_card_id1" : Para_Item_val(i) = WxPayConfig.LOA_Str_Wx_Sale_Zs_cash_Card_id_1.ToString()
        i = i + 1 : Para_Item_name(i) = "微信支付赠代金券_消费金额2" : Para_Item_val(i) = WxPayConfig.LOA_Sng_Wx_Sale_Zs_cash_Je_2.ToString()
        i = i + 1 : Para_Item_name(i) = "微信支付赠代金券_card_id2" : Para_Item_val(i) = WxPayConfig.LOA_Str_Wx_Sale_Zs_cash_Card_id_2.ToString()

        i = i + 1 : Para_Item_name(i) = "会员推荐人返利启用" : Para_Item_val(i) = LOA_Int_Hy_JfFL_use.ToString()
        i = i + 1 : Para_Item_name(i) = "会员推荐人返利1级百分比" : Para_Item_val(i) = LOA_Sng_Hy_JfFL_level_1.ToString()
        i = i + 1 : Para_Item_name(i) = "会员推荐人返利2级百分比" : Para_Item_val(i) = LOA_Sng_Hy_JfFL_level_2.ToString()

        ' The Alipay account row is written only when LOC_Int_Pay_Zfb_para_Only_me is False. Since
        ' the table is cleared first, the flag being True leaves no ZFBZH row at all after the
        ' save.
        If LOC_Int_Pay_Zfb_para_Only_me = False Then
            i = i + 1 : Para_Item_name(i) = "ZFBZH" : Para_Item_val(i) = ZFB_config.Config.sj_Zfbzh.ToString()
        End If
        ' The same rule applies here: WXSUBMCHID is saved only while LOC_Int_Pay_Wx_para_Only_me
        ' is False.
        If LOC_Int_Pay_Wx_para_Only_me = False Then
            i = i + 1 : Para_Item_name(i) = "WXSUBMCHID" : Para_Item_val(i) = WxPayAPI.WxPayConfig.SUB_MCHID.ToString()
        End If

        i = i + 1 : Para_Item_name(i) = "商品档案自动生成款号的条码前置编码的取值" : Para_Item_val(i) = LOA_Str_SP_YsCm_Auto_creat_txm_select_bh.ToString()


        ' From here on the values go through Str_EncryptData, so the table holds ciphertext for
        ' these names. A failed encryption is saved as an empty value rather than stopping the
        ' save. Read_sysinfo_simp_para returns stored text as-is, so these need Str_DecryptData
        ' after reading.
        i = i + 1 : Para_Item_name(i) = "LOA_Str_userlist" : Para_Item_val(i) = Str_EncryptData(ASHX.mdl_ashx.LOA_Str_userlist.ToString())
        i = i + 1 : Para_Item_name(i) = "LOA_Str_IMGlist_url_look_first" : Para_Item_val(i) = Str_EncryptData(ASHX.mdl_ashx.LOA_Str_IMGlist_url_look_first.ToString())
        i = i + 1 : Para_Item_name(i) = "LOA_Str_IMGlist_url_upload" : Para_Item_val(i) = Str_EncryptData(ASHX.mdl_ashx.LOA_Str_IMGlist_url_upload.ToString())


        i = i + 1 : Para_Item_name(i) = "OCEAN_http_url" : Para_Item_val(i) = Str_EncryptData(MyVal.Mdl_全局常量.OCEAN_http_url.ToString())
        i = i + 1 : Para_Item_name(i) = "OCEAN_ftp_ftppath" : Para_Item_val(i) = Str_EncryptData(MyVal.Mdl_全局常量.OCEAN_ftp_ftppath.ToString())
        i = i + 1 : Para_Item_name(i) = "OCEAN_ftp_userID" : Para_Item_val(i) = Str_EncryptData(MyVal.Mdl_全局常量.OCEAN_ftp_userid.ToString())
        i = i + 1 : Para_Item_name(i) = "OCEAN_ftp_ftppw" : Para_Item_val(i) = Str_EncryptData(MyVal.Mdl_全局常量.OCEAN_ftp_ftppw.ToString())

        i = i + 1 : Para_Item_name(i) = "LOA_Str_splib" : Para_Item_val(i) = Str_EncryptData(ASHX.mdl_ashx.LOA_Str_splib.ToString())
        i = i + 1 : Para_Item_name(i) = "hysale_modelmessage_send" : Para_Item_val(i) = Str_EncryptData(ASHX.mdl_ashx.hysale_modelmessage_send.ToString())
        i = i + 1 : Para_Item_name(i) = "wsc_http" : Para_Item_val(i) = Str_EncryptData(ASHX.mdl_ashx.wsc_http.ToString())
        i = i + 1 : Para_Item_name(i) = "wsc_refund" : Para_Item_val(i) = Str_EncryptData(ASHX.mdl_ashx.wsc_refund.ToString())


        ' Records how many entries were filled. The insert loop below depends on this count
        ' matching the last index used.
        Para_Item_n = i
        Try
            ' The delete and all the inserts share one transaction. A failure on any statement
            ' rolls back to the previous table contents instead of leaving it empty or half
            ' written.
            CNmain.BeginTransaction()

            SQLstr = New Text.StringBuilder()
            ' Removes every row before the inserts, which is what makes this a full replacement
            ' rather than a merge.
            SQLstr.Append("delete * from [新系统设置]")
            CNmain.RunSql(SQLstr.ToString())

            ' Runs from 1 to Para_Item_n to match the fill above, which starts at index 1.
            For j As Integer = 1 To CInt(Para_Item_n)
                SQLstr = New Text.StringBuilder()
                ' Single quotes are doubled so that values containing them stay inside the SQL
                ' string literal. For example, O'Neil is sent as 'O''Neil'.
                SQLstr.Append("insert into  [新系统设置] (参数名,值) values ('" & Replace(Para_Item_name(j), "'", "''") & "','" & Replace(Para_Item_val(j), "'", "''") & "')")
                CNmain.RunSql(SQLstr.ToString())
            Next

            CNmain.Commit()
        Catch ex As Exception
            ' Undoes the delete and any inserts already run. The error is then only shown to the
            ' user, and the caller is not told that the save failed.
            CNmain.Rollback()
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Sets one setting without rewriting the whole table. It returns True on success and False
    ''' after showing the error. It runs without a transaction, so the update and the insert are
    ''' separate statements.
    ''' </summary>
    Public Function write_sysinfo_simp_para(ByVal Para_name As String, ByVal Para_Val As String) As Boolean
        Dim R As Integer
        Try
            SQLstr = New Text.StringBuilder()
            ' Updates every row with this name, so duplicate rows would all receive the new value.
            SQLstr.Append("update  [新系统设置] set 值 = '").Append(Replace(Para_Val, "'", "''")).Append("' where 参数名='").Append(Replace(Para_name, "'", "''")).Append("'")
            ' The code reads R as the number of rows the update affected.
            CNmain.RunSql(SQLstr.ToString(), R)
            ' A count below 1 means no row has this name yet, so a new one is inserted. Together
            ' the two steps act as an update-or-insert.
            If R < 1 Then
                SQLstr = New Text.StringBuilder()
                SQLstr.Append("insert into  [新系统设置] (参数名,值) values ('" & Replace(Para_name, "'", "''") & "','" & Replace(Para_Val, "'", "''") & "')")
                CNmain.RunSql(SQLstr.ToString())
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the stored text for one setting name. The result is an empty string when no row
    ''' matches, when the read fails, or when every 提示 row is empty.
    ''' </summary>
    Public Function Read_sysinfo_simp_para(ByVal Para_name As String) As String
        Dim mydata As OleDbDataReader = Nothing
        Try
            ' The name is quote-escaped the same way as in the writers before it is placed in the
            ' WHERE clause.
            CNmain.RunSql("select 参数名,值 from 新系统设置 where 参数名='" & Replace(Para_name, "'", "''") & "'", mydata)
            If mydata.HasRows = False Then
                Return ""
            End If

            ' 提示 is the one name where several rows are scanned: the first non-empty value, as
            ' given by OC_DbFiledVal_Ret_StrVal, is returned.
            If Para_name = "提示" Then
                While (mydata.Read())
                    If OC_DbFiledVal_Ret_StrVal(mydata.Item("值")) <> "" Then
                        Return OC_DbFiledVal_Ret_StrVal(mydata.Item("值"))
                    End If
                End While
            Else
                ' Every other name uses only the first matching row. CStr on a database null
                ' throws, which lands in the Catch below: the message is shown and the result is
                ' empty.
                mydata.Read()
                Return CStr(mydata.Item("值"))
            End If

            ' Reached only when the 提示 loop finds no non-empty value.
            Return ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Return ""
        Finally
            ' Closes the reader on every exit path. The check covers a RunSql call that failed
            ' before it assigned mydata.
            If Not IsNothing(mydata) Then
                mydata.Close()
            End If
        End Try
    End Function
End Module
