Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

Partial Class frmmain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the designer components; Dispose releases it together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to these controls. Many handlers list a
    ''' menu item, its context-menu copy, a panel button and an F-key shortcut together, so one
    ''' action can be started from several places.
    ''' </summary>
    Friend WithEvents 综合查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 客户查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 供应商查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 基本信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品销售ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 前台零售ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 批发销售ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 批发退货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品进货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 财务管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 工具ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 基本信息ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Wired to 商品档案_Click, together with the four UC_Btn_Down_base_frmdoc buttons and the F1
    ''' shortcut item.
    ''' </summary>
    Friend WithEvents 商品档案ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Wired to 商品查询_Click, together with the zhcx, zhxs and zhcg 商品查询 items and both 录入商品的期初库存成本单价
    ''' items. All of them open frmDoc_Find in the same state.
    ''' </summary>
    Friend WithEvents 商品查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmset_spcx_find through Show_Form. It shares 商品促销管理_Click with the two spcxgl
    ''' buttons.
    ''' </summary>
    Friend WithEvents 商品促销管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmqt_hd through Show_Form. The UC_Btn_Down_base_lshd button uses the same handler.
    ''' </summary>
    Friend WithEvents 零售活动定义ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmgroup_Cm; the colour group item below opens frmGroup_Ys in the same way.
    ''' </summary>
    Friend WithEvents 设置尺码组ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 设置颜色组ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品辅助信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' In 类别_Click this item matches no Case, so it falls to Case Else and opens the LB_Sp category
    ''' setting, as the two splb buttons do.
    ''' </summary>
    Friend WithEvents 商品类别ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' 信息_Click maps each information item to its own Set_info_OR_LB_Val value; this one passes
    ''' Info_Spdw.
    ''' </summary>
    Friend WithEvents 单位ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品产地ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品品牌ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品货架号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Handled by 类别_Click, which passes LB_Qtsx for this item.
    ''' </summary>
    Friend WithEvents 其它属性ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品季节ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 代金券ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmdjj_find after Set_Window_Work_State(""). The copy in ContextMenuStrip_djj uses the
    ''' same handler.
    ''' </summary>
    Friend WithEvents 查询代金券ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem53 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Calls Class_djj.OPEN_window_djj_Add; the copy in ContextMenuStrip_djj does the same.
    ''' </summary>
    Friend WithEvents 新增代金券ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零售自动赠券ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 定义触摸屏零售常用类商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' One of many entries wired to 客户信息_Click, which all open frmkh_Find in its default state.
    ''' </summary>
    Friend WithEvents 客户信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Wired to 供应商信息_Click, together with the gysxx buttons, the zhcx, zhgys and zhcg supplier
    ''' queries and both 录入供应商的期初应付款 items.
    ''' </summary>
    Friend WithEvents 供应商信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 往来单位辅助信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Only this menu item opens the LB_Kh category setting; no button is wired to it.
    ''' </summary>
    Friend WithEvents 客户类别ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item and UC_Btn_Down_base_gyslb both pass LB_Gys to Set_Lb.
    ''' </summary>
    Friend WithEvents 供应商类别ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Handled by 信息_Click, which passes Info_Xydj.
    ''' </summary>
    Friend WithEvents 信用等级ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 经营范围ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 货款结算方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 发货方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Opens FrmStore_Ck_Jqbh through 门店信息_Click, as the storename3 and storename4 buttons do.
    ''' </summary>
    Friend WithEvents 定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmjsfs; the jsfs3 and jsfs4 buttons use the same handler.
    ''' </summary>
    Friend WithEvents 结算方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Falls to Case Else in 信息_Click along with the two ywdjbz buttons, so all three pass
    ''' Info_Ywdjbz.
    ''' </summary>
    Friend WithEvents 业务单据的备注ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This item and UC_Btn_Down_base_sllb pass LB_Sr; the expense item below and
    ''' UC_Btn_Down_base_fylb pass LB_Fy.
    ''' </summary>
    Friend WithEvents 收入类别ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 费用类别ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 采购进货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Falls to Case Else in 单据_Click, as do Uc_Btn_Mid_cgjh, Uc_Btn_Mid_cgjh2 and the F4 shortcut;
    ''' all call Creat_New_Windows_Cg_jh("").
    ''' </summary>
    Friend WithEvents 采购进货ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Routed by 单据_Click to Creat_New_Windows_Cg_th(""), as Uc_Btn_Mid_cgth is.
    ''' </summary>
    Friend WithEvents 采购退货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 采购差价调整单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Routed to Creat_New_Windows_Cgyf(""); the 采购付款 item below goes to
    ''' Creat_New_Windows_Cgfk("").
    ''' </summary>
    Friend WithEvents 采购预付ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 采购付款ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 商品销售ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Wired to 前台零售_Click, which calls Open_Frmqt, the same routine used for the automatic open at
    ''' startup.
    ''' </summary>
    Friend WithEvents 前台零售ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Routed by 单据_Click to Creat_New_Windows_pf_xs(""), together with both pfxs buttons and the
    ''' F10 shortcut.
    ''' </summary>
    Friend WithEvents 批发销售ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 批发退货ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售差价调整单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 销售预收ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售收款ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Wired to 单据_Click together with its copy in ContextMenu_kcgl and Uc_Btn_Mid_kcpd; all call
    ''' Creat_New_Windows_Pd().
    ''' </summary>
    Friend WithEvents 库存盘点ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存转仓ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存报损ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存报溢ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem41 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This item, its context-menu copy and Uc_Btn_Mid_db all call Creat_New_Windows_Db().
    ''' </summary>
    Friend WithEvents 调拨单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员管理ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Wired to 会员信息_Click, which opens frmhyxx_find in its default state, as the hyxx buttons, F11
    ''' and the two member query items do.
    ''' </summary>
    Friend WithEvents 会员信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员类别ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Creates a new Class_hy and calls OPEN_window_HY_HB("").
    ''' </summary>
    Friend WithEvents 会员合并ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Falls to Case Else in 会员业务_Click along with Uc_Btn_Mid_hycz, so both open frmhyxx_hycz.
    ''' </summary>
    Friend WithEvents 会员充值ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 会员补卡换卡ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Opens frmhyxx_jf_add(False); the two items below open frmhyxx_jf_use(False) and
    ''' frmhyxx_jf_canceluse(False).
    ''' </summary>
    Friend WithEvents 增加积分ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 使用积分ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 撤消使用积分ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 其它业务ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Falls to Case Else in 其它业务_Click along with Uc_Btn_Mid_qtsr, so both open frmqtsr.
    ''' </summary>
    Friend WithEvents 其它收入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 费用支出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This item and Uc_Btn_Mid_zz open frmzz.
    ''' </summary>
    Friend WithEvents 转帐ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查询报表ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zh综合查询ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Wired to 商品查询_Click rather than 报表_Click, so it opens frmDoc_Find.
    ''' </summary>
    Friend WithEvents zhcx_商品查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Routed by 报表_Click to frmreport_spkc, as zhkc_库存查询 and the F6 shortcut are.
    ''' </summary>
    Friend WithEvents zhcx_库存查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_会员查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_客户ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_供应商ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' This item, zhxs_零售单 and UC_Btn_Down_report4 and report10 all open frmqt_find.
    ''' </summary>
    Friend WithEvents zhcx_零售单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmqt_crj_find, as UC_Btn_Down_report3, report9 and report11 do.
    ''' </summary>
    Friend WithEvents zhcx_出入金记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmreport_jybb, as the jybb2 and jybb3 buttons and F7 do.
    ''' </summary>
    Friend WithEvents zhcx_经营报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmreport_jbbb; no button shares it.
    ''' </summary>
    Friend WithEvents zhcx_零售交班报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents zhcx_批发单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_进货单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_盘点单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_报损单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_报溢单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_转仓单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_调拨单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmsk_find; the 付款单 item below opens Frmfk_find. Neither has a button copy.
    ''' </summary>
    Friend WithEvents zhcx_收款单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_付款单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_其它收入ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcx_费用支出ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zh库存报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shares the frmreport_spkc branch with zhcx_库存查询.
    ''' </summary>
    Friend WithEvents zhkc_库存查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkc_库存汇总ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkc_库存明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkc_库存报警ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkc_滞销商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkc_调拨数统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkc_综合业务表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zh会员报表ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhhy_会员查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Has its own handler, which opens the member search with today's birthday filter already run.
    ''' </summary>
    Friend WithEvents zhhy_生日会员ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhhy_余额统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhhy_充值消费明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhhy_购物汇总会员ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhhy_购物汇总商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhhy_购物明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhhy_积分汇总ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhhy_积分明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zh客户报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkh_客户查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkh_客户应收帐簿ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkh_往来明细帐ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkh_销售汇总ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkh_销售明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkh_客户销售商品查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhkh_商品销售价差异ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Goes to 客户信息_Click, which after Show also presets cmbqk to "未结清且超出了欠款上限" for this sender
    ''' only.
    ''' </summary>
    Friend WithEvents zhkh_欠款超上限的客户ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Has its own handler, which opens frmpf_find and presets its cmbqk filter.
    ''' </summary>
    Friend WithEvents zhkh_超期未结清的单据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zh销售报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_商品查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_客户查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_零售单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_批发单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_销售汇总ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_销售明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_年报ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_月报ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_日报ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_分时段ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_销售排行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_销售比较ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_退货统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_按门店统计商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhxs_零售活动统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zh供应商报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhgys_供应商查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhgys_供应商应付帐簿ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhgys_往来明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhgys_采购汇总ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhgys_采购明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhgys_供应商采购商品查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhgys_商品采购价差异ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Shares frmreport_spzhywbb with zhkc_综合业务表.
    ''' </summary>
    Friend WithEvents zhgys_供应商商品动态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zh采购报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcg_商品查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcg_供应商查询ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcg_进货单ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcg_商品采购汇总ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcg_商品采购明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcg_采购排行ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zh业务员报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhywy_业务员业绩汇总ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhywy_业务员业绩明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zh财务运营ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens FrmStart_Promt, as BtnStart_Promt and F9 do; startup can open the same form when
    ''' LOC_Int_Auto_Open_ywtx is 1.
    ''' </summary>
    Friend WithEvents zhcw_业务提醒ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcw_收支类别统计ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcw_收支类别明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcw_店铺运营情况ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zhcw_分店价格比较ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 工具ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This item and its ContextMenu_tool copy open FrmTempSave_List.
    ''' </summary>
    Friend WithEvents 非正常退出的单据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 清除所有表格的格式设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除所有记忆的客户单价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除所有记忆的供应商单价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除所有分店的价格ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmMoveORDel_DJ; the 移回单据 item below calls 移回单据() directly.
    ''' </summary>
    Friend WithEvents 移出单据删除单据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移回单据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统重建ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Calls Cls_ALL_data. Only this main-menu item is wired to it.
    ''' </summary>
    Friend WithEvents 清空所有数据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem39 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Opens frmDOC_Tool with the mode text 打印标价签, as its context-menu copy and Uc_Btn_Mid_printbq
    ''' do.
    ''' </summary>
    Friend WithEvents 打印商品标签ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem48 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 批量导入数据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' In 导入_Click the product import is the Case Else branch, calling Class_SP().从文件导入商品(True).
    ''' </summary>
    Friend WithEvents 从excel文件导入商品信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从excel文件导入客户信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从excel文件导入供应商信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 从excel文件导入会员信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Calls Disp_SetGsxx_Windows("", True), as Uc_Btn_Mid_gsxx and UC_Btn_Down_base_gsxx do.
    ''' </summary>
    Friend WithEvents 公司信息ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 员工信息与权限ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Calls Chg_Yg(False), as Uc_Btn_Mid_chgyg does.
    ''' </summary>
    Friend WithEvents 更换操作员ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmset_prn through 系统_Click, as Uc_Btn_Mid_prnset does.
    ''' </summary>
    Friend WithEvents 打印设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统设置ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmjz, as Uc_Btn_Mid_jz does.
    ''' </summary>
    Friend WithEvents 结帐ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 期初建帐ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 录入商品的期初库存成本单价ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Wired to 客户信息_Click, so it opens the same customer search in its default state.
    ''' </summary>
    Friend WithEvents 录入客户的期初应收款ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 录入供应商的期初应付款ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem43 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Calls END_QCJZ, as its context-menu copy does.
    ''' </summary>
    Friend WithEvents 结束期初ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmreport_sysrec, as its context-menu copy does.
    ''' </summary>
    Friend WithEvents 系统日志ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Falls to Case Else in 系统_Click together with its copy and btnsoft_update, opening
    ''' FrmSet_SoftUpdate.
    ''' </summary>
    Friend WithEvents 检查更新ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Calls Show_Help("帮助索引"), as its context-menu copy does.
    ''' </summary>
    Friend WithEvents 使用帮助ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens frmabout modally, as its copy and UC_Btn_Down_base_about do.
    ''' </summary>
    Friend WithEvents 关于系统ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Calls Me.Close, as UcLeft_Exit and F12 do, so all three go through the FormClosing checks.
    ''' </summary>
    Friend WithEvents 退出系统ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Pan_Left As System.Windows.Forms.Panel
    ''' <summary>
    ''' The left button that closes the main window through 退出系统_Click.
    ''' </summary>
    Friend WithEvents UcLeft_Exit As Uc_Btn_Mid
    Friend WithEvents Panel18 As System.Windows.Forms.Panel
    Friend WithEvents UcLeft_Sys As Uc_Btn_Mid
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents UcLeft_kcgl As Uc_Btn_Mid
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents UcLeft_Srzc As Uc_Btn_Mid
    Friend WithEvents Panel16 As System.Windows.Forms.Panel
    Friend WithEvents UcLeft_Cgjh As Uc_Btn_Mid
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents UcLeft_Sale As Uc_Btn_Mid
    Friend WithEvents Panel43 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Falls to Case Else in UCLeft_Click and shows PanMid_base; load shows the same panel.
    ''' </summary>
    Friend WithEvents UCLeft_base As Uc_Btn_Mid
    Friend WithEvents Panel46 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Clicking it passes its own Text to Process.Start.
    ''' </summary>
    Friend WithEvents lbhttp As System.Windows.Forms.LinkLabel
    ''' <summary>
    ''' Filled on load with LOC_Str_gsmc and LOC_Str_gsdh, separated by two spaces.
    ''' </summary>
    Friend WithEvents lbgstel As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows the version text from Get_CurSoft_Ver_Text; ToolStripLBver shows the same text with a
    ''' 版本: prefix.
    ''' </summary>
    Friend WithEvents lbver As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows Soft_Reg_Text, as ToolStripLBreg does.
    ''' </summary>
    Friend WithEvents lbreginfo As System.Windows.Forms.Label
    ''' <summary>
    ''' Routed by 报表_Click to FrmStart_Promt.
    ''' </summary>
    Friend WithEvents BtnStart_Promt As System.Windows.Forms.Button
    Friend WithEvents Btntalk As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel33 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shows OC_Curr_Gh, set once in frmmain_Load.
    ''' </summary>
    Friend WithEvents Lbcurgh As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows OC_Curr_StoreName, set once in frmmain_Load.
    ''' </summary>
    Friend WithEvents LbStoreName As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents 查询报表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 仓库管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' One of the six middle panels switched by Left_Select; it is the one shown after load.
    ''' </summary>
    Friend WithEvents PanMid_base As System.Windows.Forms.Panel
    ''' <summary>
    ''' Calls Creat_New_Windows_pf_xs(""); Uc_Btn_Mid_pfxs2 on the sales panel does the same.
    ''' </summary>
    Friend WithEvents Uc_Btn_Mid_pfxs As Uc_Btn_Mid
    ''' <summary>
    ''' Does not open a window: 库存管理_Click drops ContextMenu_kcgl just below this button.
    ''' </summary>
    Friend WithEvents Uc_Btn_Mid_kcgl As Uc_Btn_Mid
    ''' <summary>
    ''' Opens the retail window through Open_Frmqt, as Uc_Btn_Mid_qtls2 does.
    ''' </summary>
    Friend WithEvents Uc_Btn_Mid_qtls As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_cgjh As Uc_Btn_Mid
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents UC_Btn_Down_report_jybb2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcw1 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhywy1 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhhy1 As UC_Btn_Down_report
    ''' <summary>
    ''' One of the four frmdoc buttons wired to 商品档案_Click.
    ''' </summary>
    Friend WithEvents UC_Btn_Down_base_frmdoc As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_report_zhcg1 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhgys1 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhxs1 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkh1 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkc1 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_base_gysxx As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_khxx As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_hyxx As UC_Btn_Down_base
    ''' <summary>
    ''' The six zhcx buttons match no Case in 报表_Click, so they fall to Case Else and open
    ''' frmreport_zhcx.
    ''' </summary>
    Friend WithEvents UC_Btn_Down_report_zhcx1 As UC_Btn_Down_report
    ''' <summary>
    ''' Shares 商品查询_Click and opens frmDoc_Find.
    ''' </summary>
    Friend WithEvents UC_Btn_Down_base_docfind As UC_Btn_Down_base
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' Shown by 库存管理_Click below Uc_Btn_Mid_kcgl. Its items are wired to 单据_Click next to their
    ''' main-menu twins.
    ''' </summary>
    Friend WithEvents ContextMenu_kcgl As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 库存盘点ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存转仓ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存报损ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 库存报溢ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem42 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 调拨单ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents UC_Btn_Down_report_jybb3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcw2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhywy2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhhy2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcg2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhgys2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhxs2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkh2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkc2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcx2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_base_spcxgl As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_lshd As UC_Btn_Down_base
    ''' <summary>
    ''' Drops ContextMenuStrip_djj just below itself instead of opening a window.
    ''' </summary>
    Friend WithEvents UC_Btn_Down_base_djj As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_khxx2 As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_hyxx2 As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_frmdoc2 As UC_Btn_Down_base
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Sales panel, shown when UcLeft_Sale is clicked.
    ''' </summary>
    Friend WithEvents PanMid_sale As System.Windows.Forms.Panel
    Friend WithEvents Uc_Btn_Mid_pftk As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_pfxs2 As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_xssk As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_qtls2 As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_pfth As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_xsys As Uc_Btn_Mid
    ''' <summary>
    ''' Purchase panel, shown when UcLeft_Cgjh is clicked.
    ''' </summary>
    Friend WithEvents PanMid_cgjh As System.Windows.Forms.Panel
    Friend WithEvents Uc_Btn_Mid_cgtk As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_cgyf As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_cgth As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_cgfk As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_cgjh2 As Uc_Btn_Mid
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents UC_Btn_Down_report_zhcw3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhywy3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhhy3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcg3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhgys3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhxs3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkh3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkc3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcx3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_base_storename3 As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_jsfs3 As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_gyslb As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_gysxx2 As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_splb As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_frmdoc3 As UC_Btn_Down_base
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' Inventory panel, shown when UcLeft_kcgl is clicked.
    ''' </summary>
    Friend WithEvents PanMid_kcgl As System.Windows.Forms.Panel
    Friend WithEvents Uc_Btn_Mid_db As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_kczc As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_kcbs As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_kcby As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_kcpd As Uc_Btn_Mid
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents UC_Btn_Down_report_zhcw4 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhywy4 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhhy4 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcg4 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhgys4 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhxs4 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkh4 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkc4 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcx4 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_base_ywdjbz2 As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_storename4 As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_splb2 As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_frmdoc4 As UC_Btn_Down_base
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Panel for other business, shown when UcLeft_Srzc is clicked.
    ''' </summary>
    Friend WithEvents PanMid_qtyw As System.Windows.Forms.Panel
    Friend WithEvents Uc_Btn_Mid_zz As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_fyzc As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_qtsr As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_hycz As Uc_Btn_Mid
    Friend WithEvents Panel14 As System.Windows.Forms.Panel
    Friend WithEvents UC_Btn_Down_report_zhcw5 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhywy5 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhhy5 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcg5 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhgys5 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhxs5 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkh5 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkc5 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcx5 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_base_fylb As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_ywdjbz As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_hyxx3 As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_sllb As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_jsfs4 As UC_Btn_Down_base
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel15 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' System and tools panel, shown when UcLeft_Sys is clicked.
    ''' </summary>
    Friend WithEvents PanMid_systool As System.Windows.Forms.Panel
    Friend WithEvents Uc_Btn_Mid_gsxx As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_ygxx As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_prnset As Uc_Btn_Mid
    ''' <summary>
    ''' Drops ContextMenu_tool just below itself.
    ''' </summary>
    Friend WithEvents Uc_Btn_Mid_alltool As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_jz As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_sysset As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_printbq As Uc_Btn_Mid
    Friend WithEvents Uc_Btn_Mid_chgyg As Uc_Btn_Mid
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents UC_Btn_Down_report_zhcw6 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhywy6 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhhy6 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcg6 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhgys6 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhxs6 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkh6 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhkc6 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report_zhcx6 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_base_spcxgl2 As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_about As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_ygxx As UC_Btn_Down_base
    Friend WithEvents UC_Btn_Down_base_gsxx As UC_Btn_Down_base
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' Left_Select does not include this panel, so it never changes its visibility.
    ''' </summary>
    Friend WithEvents PanMid_exit As System.Windows.Forms.Panel
    ''' <summary>
    ''' Shown by Uc_Btn_Mid_alltool_Click. Most of its items share handlers with the same-named
    ''' main-menu items.
    ''' </summary>
    Friend WithEvents ContextMenu_tool As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 非正常退出的单据ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 清除所有表格的格式设置ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除所有记忆的客户单价ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除所有记忆的供应商单价ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除所有分店的价格ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移出单据删除单据ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 移回单据ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统重建ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem40 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 打印商品标签ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem49 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 期初建帐ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 录入商品的期初库存成本单价ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 录入客户的期初应收款ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 录入供应商的期初应付款ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem47 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 结束期初ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统日志ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 聊天室ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 检查更新ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 使用帮助ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关于系统ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Each tick calls MyLiv.living.Check_Liv_Flag(True).
    ''' </summary>
    Friend WithEvents Timelivdog As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripLBver As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripLBreg As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Shown below BtnShortCuts_Keys. Its 快捷键_ items are also clicked from frmmain_KeyDown, so a
    ''' menu click and its F-key run the same handler.
    ''' </summary>
    Friend WithEvents ContextMenu_ShortCuts_Key As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' Clicked by frmmain_KeyDown on F1.
    ''' </summary>
    Friend WithEvents 快捷键_商品档案 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快捷键_前台零售 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快捷键_库存管理 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快捷键_采购进货 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快捷键_客户信息 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快捷键_商品库存查询 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快捷键_经营报表 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快捷键_聊天室 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快捷键_业务提醒 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快捷键_批发销售 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快捷键_会员信息 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Clicked on F12 and closes the main window.
    ''' </summary>
    Friend WithEvents 快捷键_退出系统 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Left_Select does not include this panel, so its visibility is left unchanged.
    ''' </summary>
    Friend WithEvents PanMid_report As System.Windows.Forms.Panel
    Friend WithEvents Panel32 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Falls to Case Else in 系统_Click and opens FrmSet_SoftUpdate.
    ''' </summary>
    Friend WithEvents btnsoft_update As System.Windows.Forms.Button
    ''' <summary>
    ''' Opens FrmFirstRun through 系统_Click.
    ''' </summary>
    Friend WithEvents BtnFastSet As System.Windows.Forms.Button
    ''' <summary>
    ''' The numbered report buttons are routed by 报表_Click; for example 9 and 11 open frmqt_crj_find
    ''' and 10 opens frmqt_find.
    ''' </summary>
    Friend WithEvents UC_Btn_Down_report9 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report10 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report11 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report12 As UC_Btn_Down_report
    ''' <summary>
    ''' Shows ContextMenu_ShortCuts_Key just below itself.
    ''' </summary>
    Friend WithEvents BtnShortCuts_Keys As System.Windows.Forms.Button
    Friend WithEvents UC_Btn_Down_report13 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report14 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report15 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report16 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report5 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report6 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report7 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report8 As UC_Btn_Down_report
    ''' <summary>
    ''' This button and report13 open Frmjh_Find.
    ''' </summary>
    Friend WithEvents UC_Btn_Down_report1 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report2 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report3 As UC_Btn_Down_report
    Friend WithEvents UC_Btn_Down_report4 As UC_Btn_Down_report
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' Its ticks drive the backup counter in TimerAutoBak_Tick.
    ''' </summary>
    Friend WithEvents TimerAutoBak As System.Windows.Forms.Timer
    Friend WithEvents TimerSoft_update As System.Windows.Forms.Timer
    ''' <summary>
    ''' Shown by UC_Btn_Down_base_djj_Click just below that button.
    ''' </summary>
    Friend WithEvents ContextMenuStrip_djj As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查询代金券ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 新增代金券ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 零售自动赠券ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UC_Btn_Down_report_jybb As UC_Btn_Down_report

    ''' <summary>自动备份的分钟计数（TimerAutoBak 每分钟一次）</summary>
    Private Bak_Minute_Count As Integer = 0

    Public Sub New()
        InitializeComponent()
        ' SetIcon runs after InitializeComponent, so the designer's settings cannot overwrite the
        ' icon.
        Call SetIcon(Me)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' 打开一个窗口：构造时已自行关闭（如权限不够）的窗口不显示。
    ''' </summary>
    Private Sub Show_Form(ByVal F As Form)
        ' Some forms dispose themselves inside their constructor, for example when they decide
        ' they cannot open. Calling Show on a disposed form throws ObjectDisposedException, so
        ' such forms are skipped here without a message.
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.Show()
    End Sub

    Private Sub 非正常退出的单据_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 非正常退出的单据ToolStripMenuItem.Click, 非正常退出的单据ToolStripMenuItem1.Click
        Show_Form(New FrmTempSave_List)
    End Sub

#Region "主窗口"
    Private Sub frmmain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title shows fixed text plus the version text; the same version text goes to lbver
        ' and to the status bar.
        Me.Text = "大洋服装鞋帽销售系统      Ver:" & MyRunTimes.Mdl_加密.Get_CurSoft_Ver_Text()
        Lbcurgh.Text = OC_Curr_Gh
        LbStoreName.Text = OC_Curr_StoreName
        lbver.Text = MyRunTimes.Mdl_加密.Get_CurSoft_Ver_Text()
        ToolStripLBver.Text = "版本:" & MyRunTimes.Mdl_加密.Get_CurSoft_Ver_Text()
        lbreginfo.Text = MyRunTimes.Mdl_加密.Soft_Reg_Text
        ToolStripLBreg.Text = MyRunTimes.Mdl_加密.Soft_Reg_Text
        lbgstel.Text = LOC_Str_gsmc & "  " & LOC_Str_gsdh
        ' Starts on the base panel so exactly one middle panel is visible.
        Left_Select(PanMid_base)
    End Sub

    Private Sub frmmain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ocean.ocean.DrabeNex_Prompt()
        ' Or evaluates all three operands, so both station checks always run. The retail window
        ' wins; the reminder window opens only when the retail window does not and
        ' LOC_Int_Auto_Open_ywtx is 1.
        If Check_Is_LS_Windows() Or Check_Is_TouchScreen_LS_Windows() Or LOC_Int_Auto_Open_LS = 1 Then
            Open_Frmqt()
        ElseIf LOC_Int_Auto_Open_ywtx = 1 Then
            Show_Form(New FrmStart_Promt)
        End If
    End Sub

    Private Sub frmmain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When Exit_Soft_Proc returns False the close is cancelled before any shutdown step, so
        ' the connections stay open.
        If Not Exit_Soft_Proc() Then
            e.Cancel = True
            Exit Sub
        End If
        ' The offline-sale shutdown and the exit log entry both run before CNmain and then CNsys
        ' are closed.
        OffLineSale.Mdl_断网销售.Soft_Exit()
        Sysrec_Add(Now, OC_Curr_Gh, "退出系统")
        CNmain.Close()
        CNsys.Close()
    End Sub

    Private Sub Left_Select(ByVal Pan As Panel)
        ' Exactly one of these six panels ends up visible: the one passed in. Panels not in the
        ' array keep their current visibility.
        For Each P As Panel In New Panel() {PanMid_base, PanMid_sale, PanMid_cgjh, PanMid_kcgl, PanMid_qtyw, PanMid_systool}
            P.Visible = (P Is Pan)
        Next
        ' BringToFront also raises it in z-order above overlapping siblings.
        Pan.BringToFront()
    End Sub

    Private Sub UCLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UCLeft_base.Click, UcLeft_Sale.Click, UcLeft_Cgjh.Click, UcLeft_kcgl.Click, UcLeft_Srzc.Click, UcLeft_Sys.Click
        ' Select Case True runs the first Case whose expression is True. "sender Is" compares
        ' object references, so each branch matches a specific control.
        Select Case True
            Case sender Is UcLeft_Sale : Left_Select(PanMid_sale)
            Case sender Is UcLeft_Cgjh : Left_Select(PanMid_cgjh)
            Case sender Is UcLeft_kcgl : Left_Select(PanMid_kcgl)
            Case sender Is UcLeft_Srzc : Left_Select(PanMid_qtyw)
            Case sender Is UcLeft_Sys : Left_Select(PanMid_systool)
            Case Else : Left_Select(PanMid_base)
        End Select
    End Sub
    Private Sub 退出系统_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UcLeft_Exit.Click, 退出系统ToolStripMenuItem.Click, 快捷键_退出系统.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each F-key picks a shortcut item, and PerformClick raises that item's Click event, so the
    ''' key runs the same handler as the menu. F8 and unmapped keys leave Item as Nothing and are
    ''' not marked handled.
    ''' </summary>
    Private Sub frmmain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim Item As ToolStripMenuItem = Nothing
        Select Case e.KeyCode
            Case Keys.F1 : Item = 快捷键_商品档案
            Case Keys.F2 : Item = 快捷键_前台零售
            Case Keys.F3 : Item = 快捷键_库存管理
            Case Keys.F4 : Item = 快捷键_采购进货
            Case Keys.F5 : Item = 快捷键_客户信息
            Case Keys.F6 : Item = 快捷键_商品库存查询
            Case Keys.F7 : Item = 快捷键_经营报表
            Case Keys.F9 : Item = 快捷键_业务提醒
            Case Keys.F10 : Item = 快捷键_批发销售
            Case Keys.F11 : Item = 快捷键_会员信息
            Case Keys.F12 : Item = 快捷键_退出系统
        End Select
        If Not Item Is Nothing Then
            e.Handled = True
            Item.PerformClick()
        End If
    End Sub

    Private Sub BtnShortCuts_Keys_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnShortCuts_Keys.Click
        ' The offset (0, Height) is relative to the button, which places the menu's top-left
        ' corner at the button's bottom-left.
        ContextMenu_ShortCuts_Key.Show(BtnShortCuts_Keys, 0, BtnShortCuts_Keys.Height)
    End Sub
    ''' <summary>
    ''' The F3 shortcut also shows this menu, under Uc_Btn_Mid_kcgl, rather than opening a window.
    ''' </summary>
    Private Sub 库存管理_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Uc_Btn_Mid_kcgl.Click, 快捷键_库存管理.Click
        ContextMenu_kcgl.Show(Uc_Btn_Mid_kcgl, 0, Uc_Btn_Mid_kcgl.Height)
    End Sub
    Private Sub Uc_Btn_Mid_alltool_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Uc_Btn_Mid_alltool.Click
        ContextMenu_tool.Show(Uc_Btn_Mid_alltool, 0, Uc_Btn_Mid_alltool.Height)
    End Sub
    Private Sub UC_Btn_Down_base_djj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UC_Btn_Down_base_djj.Click
        ContextMenuStrip_djj.Show(UC_Btn_Down_base_djj, 0, UC_Btn_Down_base_djj.Height)
    End Sub

    Private Sub lbhttp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lbhttp.LinkClicked
        Try
            ' Process.Start hands the text to the shell, which opens it with the default handler;
            ' any exception is shown as a message.
            Process.Start(lbhttp.Text)
        Catch ex As Exception
            MessageBox.Show("打开网址失败！" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub Timelivdog_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timelivdog.Tick
        MyLiv.living.Check_Liv_Flag(True)
    End Sub

    Private Sub TimerAutoBak_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerAutoBak.Tick
        ' Or evaluates both tests. The counter advances only when auto mode is 1 and the database
        ' type is access; otherwise each tick returns at once.
        If LOC_Int_Bak_auto_mode <> 1 Or LOC_Str_DbType <> "access" Then Exit Sub
        Bak_Minute_Count += 1
        ' Example: with LOC_Int_Bak_auto_time = 30, the 30th counted tick runs a backup and the
        ' count restarts at 0. A setting of 0 or less triggers on every counted tick.
        If Bak_Minute_Count >= LOC_Int_Bak_auto_time Then
            Bak_Minute_Count = 0
            ' The counter is reset before Bak_Db runs, so if the backup throws, the next attempt
            ' still waits a full interval.
            Mdb_Bak.mdb_bak.Bak_Db(LOC_Str_bakdbpath)
        End If
    End Sub
#End Region

#Region "基础数据"
    Private Sub 商品档案_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 商品档案ToolStripMenuItem.Click, UC_Btn_Down_base_frmdoc.Click, UC_Btn_Down_base_frmdoc2.Click, UC_Btn_Down_base_frmdoc3.Click, UC_Btn_Down_base_frmdoc4.Click, 快捷键_商品档案.Click
        ' A new Class_SP is created on each click, and its add window is opened with the arguments
        ' False and "".
        Dim SP As New Class_SP
        SP.OPEN_window_SP_Add(False, "")
    End Sub
    Private Sub 商品查询_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 商品查询ToolStripMenuItem.Click, UC_Btn_Down_base_docfind.Click, zhcx_商品查询ToolStripMenuItem.Click, zhxs_商品查询ToolStripMenuItem.Click, zhcg_商品查询ToolStripMenuItem.Click, 录入商品的期初库存成本单价ToolStripMenuItem.Click, 录入商品的期初库存成本单价ToolStripMenuItem1.Click
        ' These search forms need Set_Window_Work_State between construction and Show, so they
        ' repeat the disposed check inline instead of using Show_Form.
        Dim F As New frmDoc_Find
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.Set_Window_Work_State("")
        F.Show()
    End Sub
    Private Sub 商品促销管理_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 商品促销管理ToolStripMenuItem.Click, UC_Btn_Down_base_spcxgl.Click, UC_Btn_Down_base_spcxgl2.Click
        Show_Form(New frmset_spcx_find)
    End Sub
    Private Sub 零售活动定义_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 零售活动定义ToolStripMenuItem.Click, UC_Btn_Down_base_lshd.Click
        Show_Form(New frmqt_hd)
    End Sub
    Private Sub 设置尺码组_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 设置尺码组ToolStripMenuItem.Click
        Show_Form(New frmgroup_Cm)
    End Sub
    Private Sub 设置颜色组_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 设置颜色组ToolStripMenuItem.Click
        Show_Form(New frmGroup_Ys)
    End Sub
    Private Sub 类别_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 商品类别ToolStripMenuItem.Click, UC_Btn_Down_base_splb.Click, UC_Btn_Down_base_splb2.Click, 其它属性ToolStripMenuItem.Click, 客户类别ToolStripMenuItem.Click, 供应商类别ToolStripMenuItem.Click, UC_Btn_Down_base_gyslb.Click, 收入类别ToolStripMenuItem.Click, UC_Btn_Down_base_sllb.Click, 费用类别ToolStripMenuItem.Click, UC_Btn_Down_base_fylb.Click
        ' Any sender that matches no Case, namely 商品类别 and the two splb buttons, opens the product
        ' categories (LB_Sp).
        Select Case True
            Case sender Is 其它属性ToolStripMenuItem : Set_Lb(Set_info_OR_LB_Val.LB_Qtsx)
            Case sender Is 客户类别ToolStripMenuItem : Set_Lb(Set_info_OR_LB_Val.LB_Kh)
            Case sender Is 供应商类别ToolStripMenuItem, sender Is UC_Btn_Down_base_gyslb : Set_Lb(Set_info_OR_LB_Val.LB_Gys)
            Case sender Is 收入类别ToolStripMenuItem, sender Is UC_Btn_Down_base_sllb : Set_Lb(Set_info_OR_LB_Val.LB_Sr)
            Case sender Is 费用类别ToolStripMenuItem, sender Is UC_Btn_Down_base_fylb : Set_Lb(Set_info_OR_LB_Val.LB_Fy)
            Case Else : Set_Lb(Set_info_OR_LB_Val.LB_Sp)
        End Select
    End Sub
    Private Sub 信息_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 单位ToolStripMenuItem.Click, 商品产地ToolStripMenuItem.Click, 商品品牌ToolStripMenuItem.Click, 商品货架号ToolStripMenuItem.Click, 商品季节ToolStripMenuItem.Click, 信用等级ToolStripMenuItem.Click, 经营范围ToolStripMenuItem.Click, 货款结算方式ToolStripMenuItem.Click, 发货方式ToolStripMenuItem.Click, 业务单据的备注ToolStripMenuItem.Click, UC_Btn_Down_base_ywdjbz.Click, UC_Btn_Down_base_ywdjbz2.Click
        Select Case True
            Case sender Is 单位ToolStripMenuItem : Set_info(Set_info_OR_LB_Val.Info_Spdw)
            Case sender Is 商品产地ToolStripMenuItem : Set_info(Set_info_OR_LB_Val.Info_Spcd)
            Case sender Is 商品品牌ToolStripMenuItem : Set_info(Set_info_OR_LB_Val.Info_Sppp)
            Case sender Is 商品货架号ToolStripMenuItem : Set_info(Set_info_OR_LB_Val.Info_Sphjh)
            Case sender Is 商品季节ToolStripMenuItem : Set_info(Set_info_OR_LB_Val.Info_Spjj)
            Case sender Is 信用等级ToolStripMenuItem : Set_info(Set_info_OR_LB_Val.Info_Xydj)
            Case sender Is 经营范围ToolStripMenuItem : Set_info(Set_info_OR_LB_Val.Info_Jyfw)
            Case sender Is 货款结算方式ToolStripMenuItem : Set_info(Set_info_OR_LB_Val.Info_Hkjsfs)
            Case sender Is 发货方式ToolStripMenuItem : Set_info(Set_info_OR_LB_Val.Info_Fhfs)
            Case Else : Set_info(Set_info_OR_LB_Val.Info_Ywdjbz)
        End Select
    End Sub
    Private Sub 查询代金券_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 查询代金券ToolStripMenuItem.Click, 查询代金券ToolStripMenuItem1.Click
        Dim F As New frmdjj_find
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.Set_Window_Work_State("")
        F.Show()
    End Sub
    Private Sub 新增代金券_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 新增代金券ToolStripMenuItem.Click, 新增代金券ToolStripMenuItem1.Click
        Class_djj.OPEN_window_djj_Add()
    End Sub
    Private Sub 客户信息_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 客户信息ToolStripMenuItem.Click, UC_Btn_Down_base_khxx.Click, UC_Btn_Down_base_khxx2.Click, 快捷键_客户信息.Click, zhcx_客户ToolStripMenuItem.Click, zhkh_客户查询ToolStripMenuItem.Click, zhxs_客户查询ToolStripMenuItem.Click, 录入客户的期初应收款ToolStripMenuItem.Click, 录入客户的期初应收款ToolStripMenuItem1.Click, zhkh_欠款超上限的客户ToolStripMenuItem.Click
        Dim F As New frmkh_Find
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.Set_Window_Work_State("")
        F.Show()
        ' The filter is set after Show, only when the overdue-customer item was clicked; the other
        ' entries leave cmbqk as the form set it.
        If sender Is zhkh_欠款超上限的客户ToolStripMenuItem Then F.cmbqk.Text = "未结清且超出了欠款上限"
    End Sub
    Private Sub 供应商信息_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 供应商信息ToolStripMenuItem.Click, UC_Btn_Down_base_gysxx.Click, UC_Btn_Down_base_gysxx2.Click, zhcx_供应商ToolStripMenuItem.Click, zhgys_供应商查询ToolStripMenuItem.Click, zhcg_供应商查询ToolStripMenuItem.Click, 录入供应商的期初应付款ToolStripMenuItem.Click, 录入供应商的期初应付款ToolStripMenuItem1.Click
        Dim F As New frmgys_Find
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.Set_Window_Work_State("")
        F.Show()
    End Sub
    Private Sub 门店信息_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem.Click, UC_Btn_Down_base_storename3.Click, UC_Btn_Down_base_storename4.Click
        Show_Form(New FrmStore_Ck_Jqbh)
    End Sub
    Private Sub 结算方式_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 结算方式ToolStripMenuItem.Click, UC_Btn_Down_base_jsfs3.Click, UC_Btn_Down_base_jsfs4.Click
        Show_Form(New frmjsfs)
    End Sub
#End Region

#Region "进货、销售、库存"
    ''' <summary>
    ''' Purchase-entry senders match no Case and fall to Case Else. The bill creators take "" as
    ''' their argument, while the stock bill creators take no argument.
    ''' </summary>
    Private Sub 单据_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 采购进货ToolStripMenuItem1.Click, Uc_Btn_Mid_cgjh.Click, Uc_Btn_Mid_cgjh2.Click, 快捷键_采购进货.Click, 采购退货ToolStripMenuItem.Click, Uc_Btn_Mid_cgth.Click, 采购差价调整单ToolStripMenuItem.Click, Uc_Btn_Mid_cgtk.Click, 采购预付ToolStripMenuItem.Click, Uc_Btn_Mid_cgyf.Click, 采购付款ToolStripMenuItem.Click, Uc_Btn_Mid_cgfk.Click, 批发销售ToolStripMenuItem1.Click, Uc_Btn_Mid_pfxs.Click, Uc_Btn_Mid_pfxs2.Click, 快捷键_批发销售.Click, 批发退货ToolStripMenuItem1.Click, Uc_Btn_Mid_pfth.Click, 销售差价调整单ToolStripMenuItem.Click, Uc_Btn_Mid_pftk.Click, 销售预收ToolStripMenuItem.Click, Uc_Btn_Mid_xsys.Click, 销售收款ToolStripMenuItem.Click, Uc_Btn_Mid_xssk.Click, 库存盘点ToolStripMenuItem.Click, 库存盘点ToolStripMenuItem1.Click, Uc_Btn_Mid_kcpd.Click, 库存转仓ToolStripMenuItem.Click, 库存转仓ToolStripMenuItem1.Click, Uc_Btn_Mid_kczc.Click, 库存报损ToolStripMenuItem.Click, 库存报损ToolStripMenuItem1.Click, Uc_Btn_Mid_kcbs.Click, 库存报溢ToolStripMenuItem.Click, 库存报溢ToolStripMenuItem1.Click, Uc_Btn_Mid_kcby.Click, 调拨单ToolStripMenuItem.Click, 调拨单ToolStripMenuItem1.Click, Uc_Btn_Mid_db.Click
        Select Case True
            Case sender Is 采购退货ToolStripMenuItem, sender Is Uc_Btn_Mid_cgth : Creat_New_Windows_Cg_th("")
            Case sender Is 采购差价调整单ToolStripMenuItem, sender Is Uc_Btn_Mid_cgtk : Creat_New_Windows_Cg_tk("")
            Case sender Is 采购预付ToolStripMenuItem, sender Is Uc_Btn_Mid_cgyf : Creat_New_Windows_Cgyf("")
            Case sender Is 采购付款ToolStripMenuItem, sender Is Uc_Btn_Mid_cgfk : Creat_New_Windows_Cgfk("")
            Case sender Is 批发销售ToolStripMenuItem1, sender Is Uc_Btn_Mid_pfxs, sender Is Uc_Btn_Mid_pfxs2, sender Is 快捷键_批发销售 : Creat_New_Windows_pf_xs("")
            Case sender Is 批发退货ToolStripMenuItem1, sender Is Uc_Btn_Mid_pfth : Creat_New_Windows_pf_th("")
            Case sender Is 销售差价调整单ToolStripMenuItem, sender Is Uc_Btn_Mid_pftk : Creat_New_Windows_pf_tk("")
            Case sender Is 销售预收ToolStripMenuItem, sender Is Uc_Btn_Mid_xsys : Creat_New_Windows_Xsys("")
            Case sender Is 销售收款ToolStripMenuItem, sender Is Uc_Btn_Mid_xssk : Creat_New_Windows_Xssk("")
            Case sender Is 库存盘点ToolStripMenuItem, sender Is 库存盘点ToolStripMenuItem1, sender Is Uc_Btn_Mid_kcpd : Creat_New_Windows_Pd()
            Case sender Is 库存转仓ToolStripMenuItem, sender Is 库存转仓ToolStripMenuItem1, sender Is Uc_Btn_Mid_kczc : Creat_New_Windows_Zc()
            Case sender Is 库存报损ToolStripMenuItem, sender Is 库存报损ToolStripMenuItem1, sender Is Uc_Btn_Mid_kcbs : Creat_New_Windows_Bs()
            Case sender Is 库存报溢ToolStripMenuItem, sender Is 库存报溢ToolStripMenuItem1, sender Is Uc_Btn_Mid_kcby : Creat_New_Windows_By()
            Case sender Is 调拨单ToolStripMenuItem, sender Is 调拨单ToolStripMenuItem1, sender Is Uc_Btn_Mid_db : Creat_New_Windows_Db()
            Case Else : Creat_New_Windows_Cg_jh("")
        End Select
    End Sub
    Private Sub 前台零售_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 前台零售ToolStripMenuItem1.Click, Uc_Btn_Mid_qtls.Click, Uc_Btn_Mid_qtls2.Click, 快捷键_前台零售.Click
        Open_Frmqt()
    End Sub
    Private Sub Open_Frmqt()
        ' The window is built each time and opened through Show_Form, so a window that disposed
        ' itself in its constructor is not shown.
        Show_Form(New frmqt(True))
    End Sub
#End Region

#Region "会员、其它业务"
    Private Sub 会员信息_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 会员信息ToolStripMenuItem.Click, UC_Btn_Down_base_hyxx.Click, UC_Btn_Down_base_hyxx2.Click, UC_Btn_Down_base_hyxx3.Click, 快捷键_会员信息.Click, zhcx_会员查询ToolStripMenuItem.Click, zhhy_会员查询ToolStripMenuItem.Click
        Dim F As New frmhyxx_find
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.Set_Window_Work_State("")
        F.Show()
    End Sub
    Private Sub zhhy_生日会员_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles zhhy_生日会员ToolStripMenuItem.Click
        Dim F As New frmhyxx_find
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        F.Set_Window_Work_State("")
        F.Show()
        ' Start and end are both set to today's month and day, so the filter covers today only.
        ' Find_hy then runs the search right away.
        F.chkfindsr.Checked = True
        F.NUDsr_month_start.Value = Now.Month
        F.NUDsr_day_start.Value = Now.Day
        F.NUDsr_month_end.Value = Now.Month
        F.NUDsr_day_end.Value = Now.Day
        F.Find_hy("sql", "")
    End Sub
    Private Sub 会员合并_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 会员合并ToolStripMenuItem.Click
        ' A new Class_hy instance is created for each call.
        Call (New Class_hy).OPEN_window_HY_HB("")
    End Sub
    Private Sub 会员补卡换卡_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 会员补卡换卡ToolStripMenuItem.Click
        Call (New Class_hy).OPEN_window_Hy_Chg_Hykh("")
    End Sub
    Private Sub 会员业务_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 会员充值ToolStripMenuItem.Click, Uc_Btn_Mid_hycz.Click, 增加积分ToolStripMenuItem.Click, 使用积分ToolStripMenuItem.Click, 撤消使用积分ToolStripMenuItem.Click
        Select Case True
            Case sender Is 增加积分ToolStripMenuItem : Show_Form(New frmhyxx_jf_add(False))
            Case sender Is 使用积分ToolStripMenuItem : Show_Form(New frmhyxx_jf_use(False))
            Case sender Is 撤消使用积分ToolStripMenuItem : Show_Form(New frmhyxx_jf_canceluse(False))
            Case Else : Show_Form(New frmhyxx_hycz)
        End Select
    End Sub
    Private Sub 其它业务_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 其它收入ToolStripMenuItem.Click, Uc_Btn_Mid_qtsr.Click, 费用支出ToolStripMenuItem.Click, Uc_Btn_Mid_fyzc.Click, 转帐ToolStripMenuItem.Click, Uc_Btn_Mid_zz.Click
        Select Case True
            Case sender Is 费用支出ToolStripMenuItem, sender Is Uc_Btn_Mid_fyzc : Show_Form(New frmfyzc)
            Case sender Is 转帐ToolStripMenuItem, sender Is Uc_Btn_Mid_zz : Show_Form(New frmzz)
            Case Else : Show_Form(New frmqtsr)
        End Select
    End Sub
#End Region

#Region "查询、报表"
    Private Sub 报表_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UC_Btn_Down_report_zhcx1.Click, UC_Btn_Down_report_zhcx2.Click, UC_Btn_Down_report_zhcx3.Click, UC_Btn_Down_report_zhcx4.Click, UC_Btn_Down_report_zhcx5.Click, UC_Btn_Down_report_zhcx6.Click, UC_Btn_Down_report_jybb.Click,
        UC_Btn_Down_report_zhxs1.Click, UC_Btn_Down_report_zhxs2.Click, UC_Btn_Down_report_zhxs3.Click, UC_Btn_Down_report_zhxs4.Click, UC_Btn_Down_report_zhxs5.Click, UC_Btn_Down_report_zhxs6.Click,
        UC_Btn_Down_report_zhgys1.Click, UC_Btn_Down_report_zhgys2.Click, UC_Btn_Down_report_zhgys3.Click, UC_Btn_Down_report_zhgys4.Click, UC_Btn_Down_report_zhgys5.Click, UC_Btn_Down_report_zhgys6.Click,
        zhcx_经营报表ToolStripMenuItem.Click, UC_Btn_Down_report_jybb2.Click, UC_Btn_Down_report_jybb3.Click, 快捷键_经营报表.Click,
        zhcx_库存查询ToolStripMenuItem.Click, zhkc_库存查询ToolStripMenuItem.Click, 快捷键_商品库存查询.Click,
        zhcx_零售单ToolStripMenuItem.Click, zhxs_零售单ToolStripMenuItem.Click, UC_Btn_Down_report4.Click, UC_Btn_Down_report10.Click,
        zhcx_出入金记录ToolStripMenuItem.Click, UC_Btn_Down_report3.Click, UC_Btn_Down_report9.Click, UC_Btn_Down_report11.Click,
        zhcx_零售交班报表ToolStripMenuItem.Click, zhcx_批发单ToolStripMenuItem.Click, zhxs_批发单ToolStripMenuItem.Click, UC_Btn_Down_report2.Click,
        zhcx_进货单ToolStripMenuItem.Click, zhcg_进货单ToolStripMenuItem.Click, UC_Btn_Down_report1.Click, UC_Btn_Down_report13.Click,
        zhcx_盘点单ToolStripMenuItem.Click, UC_Btn_Down_report8.Click, UC_Btn_Down_report12.Click, zhcx_报损单ToolStripMenuItem.Click, UC_Btn_Down_report6.Click,
        zhcx_报溢单ToolStripMenuItem.Click, UC_Btn_Down_report5.Click, zhcx_转仓单ToolStripMenuItem.Click, UC_Btn_Down_report7.Click,
        zhcx_调拨单ToolStripMenuItem.Click, UC_Btn_Down_report16.Click, zhcx_收款单ToolStripMenuItem.Click, zhcx_付款单ToolStripMenuItem.Click,
        zhcx_其它收入ToolStripMenuItem.Click, UC_Btn_Down_report15.Click, zhcx_费用支出ToolStripMenuItem.Click, UC_Btn_Down_report14.Click,
        zhkc_库存汇总ToolStripMenuItem.Click, zhkc_库存明细ToolStripMenuItem.Click, zhkc_库存报警ToolStripMenuItem.Click, zhkc_综合业务表ToolStripMenuItem.Click, zhgys_供应商商品动态ToolStripMenuItem.Click,
        zhhy_余额统计ToolStripMenuItem.Click, zhhy_充值消费明细ToolStripMenuItem.Click, zhhy_购物汇总会员ToolStripMenuItem.Click, zhhy_购物汇总商品ToolStripMenuItem.Click, zhhy_购物明细ToolStripMenuItem.Click, zhhy_积分汇总ToolStripMenuItem.Click, zhhy_积分明细ToolStripMenuItem.Click,
        zhkh_客户应收帐簿ToolStripMenuItem.Click, zhkh_销售汇总ToolStripMenuItem.Click, zhkh_销售明细ToolStripMenuItem.Click, zhkh_客户销售商品查询ToolStripMenuItem.Click,
        zhxs_销售汇总ToolStripMenuItem.Click, zhxs_销售明细ToolStripMenuItem.Click, zhxs_年报ToolStripMenuItem.Click, zhxs_月报ToolStripMenuItem.Click, zhxs_日报ToolStripMenuItem.Click, zhxs_分时段ToolStripMenuItem.Click, zhxs_销售排行ToolStripMenuItem.Click, zhxs_销售比较ToolStripMenuItem.Click, zhxs_退货统计ToolStripMenuItem.Click, zhxs_按门店统计商品ToolStripMenuItem.Click, zhxs_零售活动统计ToolStripMenuItem.Click,
        zhgys_供应商应付帐簿ToolStripMenuItem.Click, zhgys_往来明细ToolStripMenuItem.Click, zhgys_采购汇总ToolStripMenuItem.Click, zhgys_采购明细ToolStripMenuItem.Click, zhgys_供应商采购商品查询ToolStripMenuItem.Click, zhgys_商品采购价差异ToolStripMenuItem.Click,
        zhcg_商品采购汇总ToolStripMenuItem.Click, zhcg_商品采购明细ToolStripMenuItem.Click, zhcg_采购排行ToolStripMenuItem.Click, zhywy_业务员业绩汇总ToolStripMenuItem.Click, zhywy_业务员业绩明细ToolStripMenuItem.Click,
        zhcw_业务提醒ToolStripMenuItem.Click, BtnStart_Promt.Click, 快捷键_业务提醒.Click, zhcw_店铺运营情况ToolStripMenuItem.Click, zhcw_分店价格比较ToolStripMenuItem.Click
        ' Any sender in the Handles list that matches no Case, such as the six
        ' UC_Btn_Down_report_zhcx buttons, falls to Case Else and opens frmreport_zhcx. A new
        ' sender must be added both to Handles and to a Case, or it lands there too.
        Select Case True
            Case sender Is UC_Btn_Down_report_zhxs1, sender Is UC_Btn_Down_report_zhxs2, sender Is UC_Btn_Down_report_zhxs3, sender Is UC_Btn_Down_report_zhxs4, sender Is UC_Btn_Down_report_zhxs5, sender Is UC_Btn_Down_report_zhxs6 : Show_Form(New frmreport_zhxs)
            Case sender Is UC_Btn_Down_report_zhgys1, sender Is UC_Btn_Down_report_zhgys2, sender Is UC_Btn_Down_report_zhgys3, sender Is UC_Btn_Down_report_zhgys4, sender Is UC_Btn_Down_report_zhgys5, sender Is UC_Btn_Down_report_zhgys6 : Show_Form(New frmreport_zhgys)
            Case sender Is zhcx_经营报表ToolStripMenuItem, sender Is UC_Btn_Down_report_jybb2, sender Is UC_Btn_Down_report_jybb3, sender Is 快捷键_经营报表 : Show_Form(New frmreport_jybb)
            Case sender Is zhcx_库存查询ToolStripMenuItem, sender Is zhkc_库存查询ToolStripMenuItem, sender Is 快捷键_商品库存查询 : Show_Form(New frmreport_spkc)
            Case sender Is zhcx_零售单ToolStripMenuItem, sender Is zhxs_零售单ToolStripMenuItem, sender Is UC_Btn_Down_report4, sender Is UC_Btn_Down_report10 : Show_Form(New frmqt_find)
            Case sender Is zhcx_出入金记录ToolStripMenuItem, sender Is UC_Btn_Down_report3, sender Is UC_Btn_Down_report9, sender Is UC_Btn_Down_report11 : Show_Form(New frmqt_crj_find)
            Case sender Is zhcx_零售交班报表ToolStripMenuItem : Show_Form(New frmreport_jbbb)
            Case sender Is zhcx_批发单ToolStripMenuItem, sender Is zhxs_批发单ToolStripMenuItem, sender Is UC_Btn_Down_report2 : Show_Form(New frmpf_find)
            Case sender Is zhcx_进货单ToolStripMenuItem, sender Is zhcg_进货单ToolStripMenuItem, sender Is UC_Btn_Down_report1, sender Is UC_Btn_Down_report13 : Show_Form(New Frmjh_Find)
            Case sender Is zhcx_盘点单ToolStripMenuItem, sender Is UC_Btn_Down_report8, sender Is UC_Btn_Down_report12 : Show_Form(New FrmKcpd_Find)
            Case sender Is zhcx_报损单ToolStripMenuItem, sender Is UC_Btn_Down_report6 : Show_Form(New frmkcbs_Find)
            Case sender Is zhcx_报溢单ToolStripMenuItem, sender Is UC_Btn_Down_report5 : Show_Form(New frmkcby_Find)
            Case sender Is zhcx_转仓单ToolStripMenuItem, sender Is UC_Btn_Down_report7 : Show_Form(New frmkczc_find)
            Case sender Is zhcx_调拨单ToolStripMenuItem, sender Is UC_Btn_Down_report16 : Show_Form(New frmkcdb_find)
            Case sender Is zhcx_收款单ToolStripMenuItem : Show_Form(New frmsk_find)
            Case sender Is zhcx_付款单ToolStripMenuItem : Show_Form(New Frmfk_find)
            Case sender Is zhcx_其它收入ToolStripMenuItem, sender Is UC_Btn_Down_report15 : Show_Form(New frmqtsr_find)
            Case sender Is zhcx_费用支出ToolStripMenuItem, sender Is UC_Btn_Down_report14 : Show_Form(New frmfyzc_find)
            Case sender Is zhkc_库存汇总ToolStripMenuItem : Show_Form(New frmreport_spkchzb)
            Case sender Is zhkc_库存明细ToolStripMenuItem : Show_Form(New frmreport_spkcmxb)
            Case sender Is zhkc_库存报警ToolStripMenuItem : Show_Form(New frmreport_kcbj)
            ' Two menu entries share one report form here.
            Case sender Is zhkc_综合业务表ToolStripMenuItem, sender Is zhgys_供应商商品动态ToolStripMenuItem : Show_Form(New frmreport_spzhywbb)
            Case sender Is zhhy_余额统计ToolStripMenuItem : Show_Form(New frmreport_hyyetjb)
            Case sender Is zhhy_充值消费明细ToolStripMenuItem : Show_Form(New frmhyxx_hycz_find)
            Case sender Is zhhy_购物汇总会员ToolStripMenuItem : Show_Form(New frmreport_hy_gwhz_hy)
            Case sender Is zhhy_购物汇总商品ToolStripMenuItem : Show_Form(New frmreport_hy_gwhz_sp)
            Case sender Is zhhy_购物明细ToolStripMenuItem : Show_Form(New frmreport_hy_gwmx)
            Case sender Is zhhy_积分汇总ToolStripMenuItem : Show_Form(New frmreport_hy_jfhzb)
            Case sender Is zhhy_积分明细ToolStripMenuItem : Show_Form(New frmreport_hy_jfmxb)
            Case sender Is zhkh_客户应收帐簿ToolStripMenuItem : Show_Form(New frmreport_khyszb)
            Case sender Is zhkh_销售汇总ToolStripMenuItem : Show_Form(New frmreport_khxshzb)
            ' The customer sales detail and the sales detail items open the same
            ' frmreport_spxsmxb.
            Case sender Is zhkh_销售明细ToolStripMenuItem, sender Is zhxs_销售明细ToolStripMenuItem : Show_Form(New frmreport_spxsmxb)
            Case sender Is zhkh_客户销售商品查询ToolStripMenuItem : Show_Form(New frmreport_khsp)
            Case sender Is zhxs_销售汇总ToolStripMenuItem : Show_Form(New frmreport_spxshzb)
            Case sender Is zhxs_年报ToolStripMenuItem : Show_Form(New frmreport_xsnbb)
            Case sender Is zhxs_月报ToolStripMenuItem : Show_Form(New frmreport_xsybb)
            Case sender Is zhxs_日报ToolStripMenuItem : Show_Form(New frmreport_xsrbb)
            Case sender Is zhxs_分时段ToolStripMenuItem : Show_Form(New frmreport_xsrbb_hour)
            Case sender Is zhxs_销售排行ToolStripMenuItem : Show_Form(New frmreport_xsph)
            Case sender Is zhxs_销售比较ToolStripMenuItem : Show_Form(New frmreport_spxsbj)
            Case sender Is zhxs_退货统计ToolStripMenuItem : Show_Form(New frmreport_thtj)
            Case sender Is zhxs_按门店统计商品ToolStripMenuItem : Show_Form(New Frmreport_spxshzb_store)
            Case sender Is zhxs_零售活动统计ToolStripMenuItem : Show_Form(New frmreport_lshdtj)
            Case sender Is zhgys_供应商应付帐簿ToolStripMenuItem : Show_Form(New frmreport_gysyfzb)
            Case sender Is zhgys_往来明细ToolStripMenuItem : Show_Form(New frmreport_gysyfmx)
            Case sender Is zhgys_采购汇总ToolStripMenuItem : Show_Form(New frmreport_gysghhzb)
            Case sender Is zhgys_采购明细ToolStripMenuItem : Show_Form(New frmreport_gysghmxb)
            Case sender Is zhgys_供应商采购商品查询ToolStripMenuItem : Show_Form(New frmreport_gyssp)
            Case sender Is zhgys_商品采购价差异ToolStripMenuItem : Show_Form(New frmreport_spjhjcyb)
            Case sender Is zhcg_商品采购汇总ToolStripMenuItem : Show_Form(New frmreport_spcghzb)
            Case sender Is zhcg_商品采购明细ToolStripMenuItem : Show_Form(New frmreport_spcgmxb)
            Case sender Is zhcg_采购排行ToolStripMenuItem : Show_Form(New frmreport_cgph)
            Case sender Is zhywy_业务员业绩汇总ToolStripMenuItem : Show_Form(New frmreport_ywyhzb)
            Case sender Is zhywy_业务员业绩明细ToolStripMenuItem : Show_Form(New frmreport_ywymxb)
            Case sender Is zhcw_业务提醒ToolStripMenuItem, sender Is BtnStart_Promt, sender Is 快捷键_业务提醒 : Show_Form(New FrmStart_Promt)
            Case sender Is zhcw_店铺运营情况ToolStripMenuItem : Show_Form(New FrmReport_StoreName_Run_State)
            Case sender Is zhcw_分店价格比较ToolStripMenuItem : Show_Form(New FrmReport_Fdjgbjb)
            Case Else : Show_Form(New frmreport_zhcx)
        End Select
    End Sub
    Private Sub zhkh_超期未结清的单据_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles zhkh_超期未结清的单据ToolStripMenuItem.Click
        Dim F As New frmpf_find
        If F Is Nothing OrElse F.IsDisposed Then Exit Sub
        ' Unlike the other search forms, this one is shown without Set_Window_Work_State, and
        ' cmbqk is then preset to the overdue filter.
        F.Show()
        F.cmbqk.Text = "未结清且超出了欠款期限"
    End Sub
#End Region

#Region "工具、系统"
    Private Sub 移出单据_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 移出单据删除单据ToolStripMenuItem.Click, 移出单据删除单据ToolStripMenuItem1.Click
        Show_Form(New frmMoveORDel_DJ)
    End Sub
    Private Sub 移回单据_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 移回单据ToolStripMenuItem.Click, 移回单据ToolStripMenuItem1.Click
        移回单据()
    End Sub
    Private Sub 清空所有数据_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 清空所有数据ToolStripMenuItem.Click
        ' The clearing itself is done by Cls_ALL_data; nothing here asks for confirmation first.
        Cls_ALL_data()
    End Sub
    Private Sub 打印商品标签_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 打印商品标签ToolStripMenuItem.Click, 打印商品标签ToolStripMenuItem1.Click, Uc_Btn_Mid_printbq.Click
        ' frmDOC_Tool receives its mode as text in the constructor.
        Show_Form(New frmDOC_Tool("打印标价签"))
    End Sub
    Private Sub 导入_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 从excel文件导入商品信息ToolStripMenuItem.Click, 从excel文件导入客户信息ToolStripMenuItem.Click, 从excel文件导入供应商信息ToolStripMenuItem.Click, 从excel文件导入会员信息ToolStripMenuItem.Click
        Select Case True
            ' Each import creates a new helper object and passes "excel" and True; the product
            ' import takes only True.
            Case sender Is 从excel文件导入客户信息ToolStripMenuItem : Call New Class_Kh().从文件导入客户("excel", True)
            Case sender Is 从excel文件导入供应商信息ToolStripMenuItem : Call New Class_GYS().从文件导入供应商("excel", True)
            Case sender Is 从excel文件导入会员信息ToolStripMenuItem : Call New Class_hy().从文件导入会员("excel", True)
            Case Else : Call New Class_SP().从文件导入商品(True)
        End Select
    End Sub
    Private Sub 公司信息_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 公司信息ToolStripMenuItem.Click, Uc_Btn_Mid_gsxx.Click, UC_Btn_Down_base_gsxx.Click
        Disp_SetGsxx_Windows("", True)
    End Sub
    Private Sub 更换操作员_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 更换操作员ToolStripMenuItem.Click, Uc_Btn_Mid_chgyg.Click
        Chg_Yg(False)
    End Sub
    Private Sub 系统_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 打印设置ToolStripMenuItem.Click, Uc_Btn_Mid_prnset.Click, 系统设置ToolStripMenuItem1.Click, Uc_Btn_Mid_sysset.Click, 结帐ToolStripMenuItem.Click, Uc_Btn_Mid_jz.Click, 系统日志ToolStripMenuItem.Click, 系统日志ToolStripMenuItem1.Click, 检查更新ToolStripMenuItem.Click, 检查更新ToolStripMenuItem1.Click, btnsoft_update.Click, BtnFastSet.Click
        Select Case True
            Case sender Is 打印设置ToolStripMenuItem, sender Is Uc_Btn_Mid_prnset : Show_Form(New frmset_prn)
            Case sender Is 系统设置ToolStripMenuItem1, sender Is Uc_Btn_Mid_sysset : Show_Form(New frmset)
            Case sender Is 结帐ToolStripMenuItem, sender Is Uc_Btn_Mid_jz : Show_Form(New frmjz)
            Case sender Is 系统日志ToolStripMenuItem, sender Is 系统日志ToolStripMenuItem1 : Show_Form(New frmreport_sysrec)
            Case sender Is BtnFastSet : Show_Form(New FrmFirstRun)
            ' Case Else covers both 检查更新 items and btnsoft_update.
            Case Else : Show_Form(New FrmSet_SoftUpdate)
        End Select
    End Sub
    Private Sub 结束期初_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 结束期初ToolStripMenuItem.Click, 结束期初ToolStripMenuItem1.Click
        END_QCJZ()
    End Sub
    Private Sub 使用帮助_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 使用帮助ToolStripMenuItem.Click, 使用帮助ToolStripMenuItem1.Click
        Show_Help("帮助索引")
    End Sub
    Private Sub 关于系统_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 关于系统ToolStripMenuItem.Click, 关于系统ToolStripMenuItem1.Click, UC_Btn_Down_base_about.Click
        Dim F As New frmabout
        ' ShowDialog blocks the main window until the about box closes.
        F.ShowDialog()
    End Sub
#End Region

End Class
