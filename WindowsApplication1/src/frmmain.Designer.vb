Partial Class frmmain
    Inherits System.Windows.Forms.Form

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.综合查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.客户查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.供应商查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.基本信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品销售ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.前台零售ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.批发销售ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.批发退货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品进货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.财务管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.工具ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.基本信息ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品档案ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品促销管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.零售活动定义ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.设置尺码组ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.设置颜色组ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品辅助信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品类别ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.单位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品产地ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品品牌ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品货架号ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.其它属性ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品季节ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.代金券ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.查询代金券ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem53 = New System.Windows.Forms.ToolStripSeparator()
        Me.新增代金券ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.零售自动赠券ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.定义触摸屏零售常用类商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.客户信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.供应商信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.往来单位辅助信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.客户类别ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.供应商类别ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.信用等级ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.经营范围ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.货款结算方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.发货方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.结算方式ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.业务单据的备注ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.收入类别ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.费用类别ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.采购进货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.采购进货ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.采购退货ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.采购差价调整单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.采购预付ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.采购付款ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.商品销售ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.前台零售ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.批发销售ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.批发退货ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.销售差价调整单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.销售预收ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.销售收款ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.库存管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.库存盘点ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.库存转仓ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.库存报损ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.库存报溢ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem41 = New System.Windows.Forms.ToolStripSeparator()
        Me.调拨单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员管理ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员类别ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.会员合并ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员充值ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.会员补卡换卡ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.增加积分ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.使用积分ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.撤消使用积分ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.其它业务ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.其它收入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.费用支出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.转帐ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.查询报表ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zh综合查询ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_商品查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_库存查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_会员查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_客户ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_供应商ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.zhcx_零售单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_出入金记录ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_经营报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_零售交班报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.zhcx_批发单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_进货单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_盘点单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_报损单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_报溢单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_转仓单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_调拨单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_收款单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_付款单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_其它收入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcx_费用支出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zh库存报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkc_库存查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkc_库存汇总ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkc_库存明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkc_库存报警ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkc_滞销商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkc_调拨数统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkc_综合业务表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zh会员报表ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhhy_会员查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhhy_生日会员ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhhy_余额统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhhy_充值消费明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhhy_购物汇总会员ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhhy_购物汇总商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhhy_购物明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhhy_积分汇总ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhhy_积分明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zh客户报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkh_客户查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkh_客户应收帐簿ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkh_往来明细帐ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkh_销售汇总ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkh_销售明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkh_客户销售商品查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkh_商品销售价差异ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkh_欠款超上限的客户ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhkh_超期未结清的单据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zh销售报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_商品查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_客户查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_零售单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_批发单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_销售汇总ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_销售明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_年报ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_月报ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_日报ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_分时段ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_销售排行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_销售比较ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_退货统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_按门店统计商品ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhxs_零售活动统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zh供应商报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhgys_供应商查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhgys_供应商应付帐簿ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhgys_往来明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhgys_采购汇总ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhgys_采购明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhgys_供应商采购商品查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhgys_商品采购价差异ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhgys_供应商商品动态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zh采购报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcg_商品查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcg_供应商查询ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcg_进货单ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcg_商品采购汇总ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcg_商品采购明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcg_采购排行ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zh业务员报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhywy_业务员业绩汇总ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhywy_业务员业绩明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zh财务运营ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcw_业务提醒ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcw_收支类别统计ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcw_收支类别明细ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcw_店铺运营情况ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.zhcw_分店价格比较ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.工具ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.非正常退出的单据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.清除所有表格的格式设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除所有记忆的客户单价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除所有记忆的供应商单价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除所有分店的价格ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.移出单据删除单据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.移回单据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统重建ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.清空所有数据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripSeparator()
        Me.打印商品标签ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem48 = New System.Windows.Forms.ToolStripSeparator()
        Me.批量导入数据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从excel文件导入商品信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从excel文件导入客户信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从excel文件导入供应商信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.从excel文件导入会员信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.公司信息ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.员工信息与权限ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.更换操作员ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打印设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统设置ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.结帐ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.期初建帐ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.录入商品的期初库存成本单价ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.录入客户的期初应收款ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.录入供应商的期初应付款ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem43 = New System.Windows.Forms.ToolStripSeparator()
        Me.结束期初ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统日志ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.检查更新ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.使用帮助ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.关于系统ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.退出系统ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pan_Left = New System.Windows.Forms.Panel()
        Me.UcLeft_Exit = New Uc_Btn_Mid()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.UcLeft_Sys = New Uc_Btn_Mid()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.UcLeft_kcgl = New Uc_Btn_Mid()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.UcLeft_Srzc = New Uc_Btn_Mid()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.UcLeft_Cgjh = New Uc_Btn_Mid()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.UcLeft_Sale = New Uc_Btn_Mid()
        Me.Panel43 = New System.Windows.Forms.Panel()
        Me.UCLeft_base = New Uc_Btn_Mid()
        Me.Panel46 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbhttp = New System.Windows.Forms.LinkLabel()
        Me.lbgstel = New System.Windows.Forms.Label()
        Me.lbver = New System.Windows.Forms.Label()
        Me.lbreginfo = New System.Windows.Forms.Label()
        Me.BtnStart_Promt = New System.Windows.Forms.Button()
        Me.Btntalk = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Lbcurgh = New System.Windows.Forms.Label()
        Me.LbStoreName = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.查询报表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.仓库管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统设置ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanMid_base = New System.Windows.Forms.Panel()
        Me.Uc_Btn_Mid_pfxs = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_kcgl = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_qtls = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_cgjh = New Uc_Btn_Mid()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.UC_Btn_Down_report_jybb2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcw1 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhywy1 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhhy1 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_base_frmdoc = New UC_Btn_Down_base()
        Me.UC_Btn_Down_report_zhcg1 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhgys1 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhxs1 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkh1 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkc1 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_base_gysxx = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_khxx = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_hyxx = New UC_Btn_Down_base()
        Me.UC_Btn_Down_report_zhcx1 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_base_docfind = New UC_Btn_Down_base()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ContextMenu_kcgl = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.库存盘点ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.库存转仓ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.库存报损ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.库存报溢ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripSeparator()
        Me.调拨单ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.UC_Btn_Down_report_jybb3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcw2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhywy2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhhy2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcg2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhgys2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhxs2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkh2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkc2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcx2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_base_spcxgl = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_lshd = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_djj = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_khxx2 = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_hyxx2 = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_frmdoc2 = New UC_Btn_Down_base()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PanMid_sale = New System.Windows.Forms.Panel()
        Me.Uc_Btn_Mid_pftk = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_pfxs2 = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_xssk = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_qtls2 = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_pfth = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_xsys = New Uc_Btn_Mid()
        Me.PanMid_cgjh = New System.Windows.Forms.Panel()
        Me.Uc_Btn_Mid_cgtk = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_cgyf = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_cgth = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_cgfk = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_cgjh2 = New Uc_Btn_Mid()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.UC_Btn_Down_report_zhcw3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhywy3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhhy3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcg3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhgys3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhxs3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkh3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkc3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcx3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_base_storename3 = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_jsfs3 = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_gyslb = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_gysxx2 = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_splb = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_frmdoc3 = New UC_Btn_Down_base()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PanMid_kcgl = New System.Windows.Forms.Panel()
        Me.Uc_Btn_Mid_db = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_kczc = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_kcbs = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_kcby = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_kcpd = New Uc_Btn_Mid()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.UC_Btn_Down_report_zhcw4 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhywy4 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhhy4 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcg4 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhgys4 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhxs4 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkh4 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkc4 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcx4 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_base_ywdjbz2 = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_storename4 = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_splb2 = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_frmdoc4 = New UC_Btn_Down_base()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PanMid_qtyw = New System.Windows.Forms.Panel()
        Me.Uc_Btn_Mid_zz = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_fyzc = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_qtsr = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_hycz = New Uc_Btn_Mid()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.UC_Btn_Down_report_zhcw5 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhywy5 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhhy5 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcg5 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhgys5 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhxs5 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkh5 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkc5 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcx5 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_base_fylb = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_ywdjbz = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_hyxx3 = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_sllb = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_jsfs4 = New UC_Btn_Down_base()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PanMid_systool = New System.Windows.Forms.Panel()
        Me.Uc_Btn_Mid_gsxx = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_ygxx = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_prnset = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_alltool = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_jz = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_sysset = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_printbq = New Uc_Btn_Mid()
        Me.Uc_Btn_Mid_chgyg = New Uc_Btn_Mid()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.UC_Btn_Down_report_zhcw6 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhywy6 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhhy6 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcg6 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhgys6 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhxs6 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkh6 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhkc6 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report_zhcx6 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_base_spcxgl2 = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_about = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_ygxx = New UC_Btn_Down_base()
        Me.UC_Btn_Down_base_gsxx = New UC_Btn_Down_base()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PanMid_exit = New System.Windows.Forms.Panel()
        Me.ContextMenu_tool = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.非正常退出的单据ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator()
        Me.清除所有表格的格式设置ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除所有记忆的客户单价ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除所有记忆的供应商单价ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除所有分店的价格ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.移出单据删除单据ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.移回单据ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统重建ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripSeparator()
        Me.打印商品标签ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem49 = New System.Windows.Forms.ToolStripSeparator()
        Me.期初建帐ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.录入商品的期初库存成本单价ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.录入客户的期初应收款ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.录入供应商的期初应付款ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem47 = New System.Windows.Forms.ToolStripSeparator()
        Me.结束期初ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.系统日志ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.聊天室ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.检查更新ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.使用帮助ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.关于系统ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timelivdog = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripLBver = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripLBreg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ContextMenu_ShortCuts_Key = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.快捷键_商品档案 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_前台零售 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_库存管理 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_采购进货 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_客户信息 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_商品库存查询 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_经营报表 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_聊天室 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_业务提醒 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_批发销售 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_会员信息 = New System.Windows.Forms.ToolStripMenuItem()
        Me.快捷键_退出系统 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanMid_report = New System.Windows.Forms.Panel()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.btnsoft_update = New System.Windows.Forms.Button()
        Me.BtnFastSet = New System.Windows.Forms.Button()
        Me.UC_Btn_Down_report9 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report10 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report11 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report12 = New UC_Btn_Down_report()
        Me.BtnShortCuts_Keys = New System.Windows.Forms.Button()
        Me.UC_Btn_Down_report13 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report14 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report15 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report16 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report5 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report6 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report7 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report8 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report1 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report2 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report3 = New UC_Btn_Down_report()
        Me.UC_Btn_Down_report4 = New UC_Btn_Down_report()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TimerAutoBak = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSoft_update = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip_djj = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查询代金券ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.新增代金券ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.零售自动赠券ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UC_Btn_Down_report_jybb = New UC_Btn_Down_report()
        Me.MenuStrip1.SuspendLayout()
        Me.Pan_Left.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanMid_base.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.ContextMenu_kcgl.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.PanMid_sale.SuspendLayout()
        Me.PanMid_cgjh.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.PanMid_kcgl.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.PanMid_qtyw.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.PanMid_systool.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.ContextMenu_tool.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenu_ShortCuts_Key.SuspendLayout()
        Me.PanMid_report.SuspendLayout()
        Me.ContextMenuStrip_djj.SuspendLayout()
        Me.SuspendLayout()
        '
        '综合查询ToolStripMenuItem
        '
        Me.综合查询ToolStripMenuItem.Name = "综合查询ToolStripMenuItem"
        Me.综合查询ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.综合查询ToolStripMenuItem.Text = "综合查询"
        '
        '客户查询ToolStripMenuItem
        '
        Me.客户查询ToolStripMenuItem.Name = "客户查询ToolStripMenuItem"
        Me.客户查询ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.客户查询ToolStripMenuItem.Text = "客户查询"
        '
        '供应商查询ToolStripMenuItem
        '
        Me.供应商查询ToolStripMenuItem.Name = "供应商查询ToolStripMenuItem"
        Me.供应商查询ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.供应商查询ToolStripMenuItem.Text = "供应商查询"
        '
        '基本信息ToolStripMenuItem
        '
        Me.基本信息ToolStripMenuItem.Name = "基本信息ToolStripMenuItem"
        Me.基本信息ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.基本信息ToolStripMenuItem.Text = "基本信息"
        '
        '会员管理ToolStripMenuItem
        '
        Me.会员管理ToolStripMenuItem.Name = "会员管理ToolStripMenuItem"
        Me.会员管理ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.会员管理ToolStripMenuItem.Text = "会员管理"
        '
        '商品销售ToolStripMenuItem
        '
        Me.商品销售ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.前台零售ToolStripMenuItem, Me.ToolStripMenuItem1, Me.批发销售ToolStripMenuItem, Me.批发退货ToolStripMenuItem})
        Me.商品销售ToolStripMenuItem.Name = "商品销售ToolStripMenuItem"
        Me.商品销售ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.商品销售ToolStripMenuItem.Text = "商品销售"
        '
        '前台零售ToolStripMenuItem
        '
        Me.前台零售ToolStripMenuItem.Name = "前台零售ToolStripMenuItem"
        Me.前台零售ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.前台零售ToolStripMenuItem.Text = "前台零售"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(121, 6)
        '
        '批发销售ToolStripMenuItem
        '
        Me.批发销售ToolStripMenuItem.Name = "批发销售ToolStripMenuItem"
        Me.批发销售ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.批发销售ToolStripMenuItem.Text = "批发销售"
        '
        '批发退货ToolStripMenuItem
        '
        Me.批发退货ToolStripMenuItem.Name = "批发退货ToolStripMenuItem"
        Me.批发退货ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.批发退货ToolStripMenuItem.Text = "批发退货"
        '
        '商品进货ToolStripMenuItem
        '
        Me.商品进货ToolStripMenuItem.Name = "商品进货ToolStripMenuItem"
        Me.商品进货ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.商品进货ToolStripMenuItem.Text = "商品进货"
        '
        '财务管理ToolStripMenuItem
        '
        Me.财务管理ToolStripMenuItem.Name = "财务管理ToolStripMenuItem"
        Me.财务管理ToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.财务管理ToolStripMenuItem.Text = "财务管理"
        '
        '工具ToolStripMenuItem
        '
        Me.工具ToolStripMenuItem.Name = "工具ToolStripMenuItem"
        Me.工具ToolStripMenuItem.Size = New System.Drawing.Size(44, 21)
        Me.工具ToolStripMenuItem.Text = "工具"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("微软雅黑", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.基本信息ToolStripMenuItem1, Me.采购进货ToolStripMenuItem, Me.商品销售ToolStripMenuItem1, Me.库存管理ToolStripMenuItem, Me.会员管理ToolStripMenuItem1, Me.其它业务ToolStripMenuItem, Me.查询报表ToolStripMenuItem1, Me.工具ToolStripMenuItem1, Me.系统ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1020, 28)
        Me.MenuStrip1.TabIndex = 17
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '基本信息ToolStripMenuItem1
        '
        Me.基本信息ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.商品档案ToolStripMenuItem, Me.商品查询ToolStripMenuItem, Me.商品促销管理ToolStripMenuItem, Me.零售活动定义ToolStripMenuItem, Me.设置尺码组ToolStripMenuItem, Me.设置颜色组ToolStripMenuItem, Me.商品辅助信息ToolStripMenuItem, Me.代金券ToolStripMenuItem, Me.定义触摸屏零售常用类商品ToolStripMenuItem, Me.ToolStripMenuItem2, Me.客户信息ToolStripMenuItem, Me.供应商信息ToolStripMenuItem, Me.往来单位辅助信息ToolStripMenuItem, Me.ToolStripMenuItem3, Me.定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem, Me.结算方式ToolStripMenuItem, Me.业务单据的备注ToolStripMenuItem, Me.ToolStripMenuItem4, Me.收入类别ToolStripMenuItem, Me.费用类别ToolStripMenuItem})
        Me.基本信息ToolStripMenuItem1.Name = "基本信息ToolStripMenuItem1"
        Me.基本信息ToolStripMenuItem1.Size = New System.Drawing.Size(111, 24)
        Me.基本信息ToolStripMenuItem1.Text = "基础数据维护"
        '
        '商品档案ToolStripMenuItem
        '
        Me.商品档案ToolStripMenuItem.Name = "商品档案ToolStripMenuItem"
        Me.商品档案ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.商品档案ToolStripMenuItem.Text = "商品档案"
        '
        '商品查询ToolStripMenuItem
        '
        Me.商品查询ToolStripMenuItem.Name = "商品查询ToolStripMenuItem"
        Me.商品查询ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.商品查询ToolStripMenuItem.Text = "商品查询"
        '
        '商品促销管理ToolStripMenuItem
        '
        Me.商品促销管理ToolStripMenuItem.Name = "商品促销管理ToolStripMenuItem"
        Me.商品促销管理ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.商品促销管理ToolStripMenuItem.Text = "商品促销管理"
        '
        '零售活动定义ToolStripMenuItem
        '
        Me.零售活动定义ToolStripMenuItem.Name = "零售活动定义ToolStripMenuItem"
        Me.零售活动定义ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.零售活动定义ToolStripMenuItem.Text = "零售活动定义"
        '
        '设置尺码组ToolStripMenuItem
        '
        Me.设置尺码组ToolStripMenuItem.Name = "设置尺码组ToolStripMenuItem"
        Me.设置尺码组ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.设置尺码组ToolStripMenuItem.Text = "设置尺码组"
        '
        '设置颜色组ToolStripMenuItem
        '
        Me.设置颜色组ToolStripMenuItem.Name = "设置颜色组ToolStripMenuItem"
        Me.设置颜色组ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.设置颜色组ToolStripMenuItem.Text = "设置颜色组"
        '
        '商品辅助信息ToolStripMenuItem
        '
        Me.商品辅助信息ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.商品类别ToolStripMenuItem, Me.ToolStripMenuItem9, Me.单位ToolStripMenuItem, Me.商品产地ToolStripMenuItem, Me.商品品牌ToolStripMenuItem, Me.商品货架号ToolStripMenuItem, Me.其它属性ToolStripMenuItem, Me.商品季节ToolStripMenuItem})
        Me.商品辅助信息ToolStripMenuItem.Name = "商品辅助信息ToolStripMenuItem"
        Me.商品辅助信息ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.商品辅助信息ToolStripMenuItem.Text = "商品辅助信息"
        '
        '商品类别ToolStripMenuItem
        '
        Me.商品类别ToolStripMenuItem.Name = "商品类别ToolStripMenuItem"
        Me.商品类别ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.商品类别ToolStripMenuItem.Text = "商品类别"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(150, 6)
        '
        '单位ToolStripMenuItem
        '
        Me.单位ToolStripMenuItem.Name = "单位ToolStripMenuItem"
        Me.单位ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.单位ToolStripMenuItem.Text = "商品单位"
        '
        '商品产地ToolStripMenuItem
        '
        Me.商品产地ToolStripMenuItem.Name = "商品产地ToolStripMenuItem"
        Me.商品产地ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.商品产地ToolStripMenuItem.Text = "商品产地"
        '
        '商品品牌ToolStripMenuItem
        '
        Me.商品品牌ToolStripMenuItem.Name = "商品品牌ToolStripMenuItem"
        Me.商品品牌ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.商品品牌ToolStripMenuItem.Text = "商品品牌"
        '
        '商品货架号ToolStripMenuItem
        '
        Me.商品货架号ToolStripMenuItem.Name = "商品货架号ToolStripMenuItem"
        Me.商品货架号ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.商品货架号ToolStripMenuItem.Text = "商品货架号"
        '
        '其它属性ToolStripMenuItem
        '
        Me.其它属性ToolStripMenuItem.Name = "其它属性ToolStripMenuItem"
        Me.其它属性ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.其它属性ToolStripMenuItem.Text = "其它属性"
        '
        '商品季节ToolStripMenuItem
        '
        Me.商品季节ToolStripMenuItem.Name = "商品季节ToolStripMenuItem"
        Me.商品季节ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.商品季节ToolStripMenuItem.Text = "商品季节"
        '
        '代金券ToolStripMenuItem
        '
        Me.代金券ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查询代金券ToolStripMenuItem, Me.ToolStripMenuItem53, Me.新增代金券ToolStripMenuItem, Me.零售自动赠券ToolStripMenuItem})
        Me.代金券ToolStripMenuItem.Name = "代金券ToolStripMenuItem"
        Me.代金券ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.代金券ToolStripMenuItem.Text = "代金券"
        '
        '查询代金券ToolStripMenuItem
        '
        Me.查询代金券ToolStripMenuItem.Name = "查询代金券ToolStripMenuItem"
        Me.查询代金券ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.查询代金券ToolStripMenuItem.Text = "查询代金券"
        '
        'ToolStripMenuItem53
        '
        Me.ToolStripMenuItem53.Name = "ToolStripMenuItem53"
        Me.ToolStripMenuItem53.Size = New System.Drawing.Size(240, 6)
        '
        '新增代金券ToolStripMenuItem
        '
        Me.新增代金券ToolStripMenuItem.Name = "新增代金券ToolStripMenuItem"
        Me.新增代金券ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.新增代金券ToolStripMenuItem.Text = "手工新增代金券"
        '
        '零售自动赠券ToolStripMenuItem
        '
        Me.零售自动赠券ToolStripMenuItem.Name = "零售自动赠券ToolStripMenuItem"
        Me.零售自动赠券ToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.零售自动赠券ToolStripMenuItem.Text = "零售自动赠送代金券活动"
        '
        '定义触摸屏零售常用类商品ToolStripMenuItem
        '
        Me.定义触摸屏零售常用类商品ToolStripMenuItem.Name = "定义触摸屏零售常用类商品ToolStripMenuItem"
        Me.定义触摸屏零售常用类商品ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.定义触摸屏零售常用类商品ToolStripMenuItem.Text = "定义触摸屏零售常用类商品"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(300, 6)
        '
        '客户信息ToolStripMenuItem
        '
        Me.客户信息ToolStripMenuItem.Name = "客户信息ToolStripMenuItem"
        Me.客户信息ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.客户信息ToolStripMenuItem.Text = "客户信息"
        '
        '供应商信息ToolStripMenuItem
        '
        Me.供应商信息ToolStripMenuItem.Name = "供应商信息ToolStripMenuItem"
        Me.供应商信息ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.供应商信息ToolStripMenuItem.Text = "供应商信息"
        '
        '往来单位辅助信息ToolStripMenuItem
        '
        Me.往来单位辅助信息ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.客户类别ToolStripMenuItem, Me.供应商类别ToolStripMenuItem, Me.ToolStripMenuItem8, Me.信用等级ToolStripMenuItem, Me.经营范围ToolStripMenuItem, Me.货款结算方式ToolStripMenuItem, Me.发货方式ToolStripMenuItem})
        Me.往来单位辅助信息ToolStripMenuItem.Name = "往来单位辅助信息ToolStripMenuItem"
        Me.往来单位辅助信息ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.往来单位辅助信息ToolStripMenuItem.Text = "客户、供应商的辅助信息"
        '
        '客户类别ToolStripMenuItem
        '
        Me.客户类别ToolStripMenuItem.Name = "客户类别ToolStripMenuItem"
        Me.客户类别ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.客户类别ToolStripMenuItem.Text = "客户类别"
        '
        '供应商类别ToolStripMenuItem
        '
        Me.供应商类别ToolStripMenuItem.Name = "供应商类别ToolStripMenuItem"
        Me.供应商类别ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.供应商类别ToolStripMenuItem.Text = "供应商类别"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(165, 6)
        '
        '信用等级ToolStripMenuItem
        '
        Me.信用等级ToolStripMenuItem.Name = "信用等级ToolStripMenuItem"
        Me.信用等级ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.信用等级ToolStripMenuItem.Text = "信用等级"
        '
        '经营范围ToolStripMenuItem
        '
        Me.经营范围ToolStripMenuItem.Name = "经营范围ToolStripMenuItem"
        Me.经营范围ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.经营范围ToolStripMenuItem.Text = "经营范围"
        '
        '货款结算方式ToolStripMenuItem
        '
        Me.货款结算方式ToolStripMenuItem.Name = "货款结算方式ToolStripMenuItem"
        Me.货款结算方式ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.货款结算方式ToolStripMenuItem.Text = "货款结算方式"
        '
        '发货方式ToolStripMenuItem
        '
        Me.发货方式ToolStripMenuItem.Name = "发货方式ToolStripMenuItem"
        Me.发货方式ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.发货方式ToolStripMenuItem.Text = "发货方式"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(300, 6)
        '
        '定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem
        '
        Me.定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem.Name = "定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem"
        Me.定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.定义门店信息及门店所属的仓库和机器信息ToolStripMenuItem.Text = "管理门店信息及所属的仓库和机器"
        '
        '结算方式ToolStripMenuItem
        '
        Me.结算方式ToolStripMenuItem.Name = "结算方式ToolStripMenuItem"
        Me.结算方式ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.结算方式ToolStripMenuItem.Text = "结算方式"
        '
        '业务单据的备注ToolStripMenuItem
        '
        Me.业务单据的备注ToolStripMenuItem.Name = "业务单据的备注ToolStripMenuItem"
        Me.业务单据的备注ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.业务单据的备注ToolStripMenuItem.Text = "业务单据的备注"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(300, 6)
        '
        '收入类别ToolStripMenuItem
        '
        Me.收入类别ToolStripMenuItem.Name = "收入类别ToolStripMenuItem"
        Me.收入类别ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.收入类别ToolStripMenuItem.Text = "收入类别"
        '
        '费用类别ToolStripMenuItem
        '
        Me.费用类别ToolStripMenuItem.Name = "费用类别ToolStripMenuItem"
        Me.费用类别ToolStripMenuItem.Size = New System.Drawing.Size(303, 24)
        Me.费用类别ToolStripMenuItem.Text = "费用类别"
        '
        '采购进货ToolStripMenuItem
        '
        Me.采购进货ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.采购进货ToolStripMenuItem1, Me.采购退货ToolStripMenuItem, Me.采购差价调整单ToolStripMenuItem, Me.ToolStripMenuItem12, Me.采购预付ToolStripMenuItem, Me.采购付款ToolStripMenuItem})
        Me.采购进货ToolStripMenuItem.Name = "采购进货ToolStripMenuItem"
        Me.采购进货ToolStripMenuItem.Size = New System.Drawing.Size(81, 24)
        Me.采购进货ToolStripMenuItem.Text = "采购进货"
        '
        '采购进货ToolStripMenuItem1
        '
        Me.采购进货ToolStripMenuItem1.Name = "采购进货ToolStripMenuItem1"
        Me.采购进货ToolStripMenuItem1.Size = New System.Drawing.Size(183, 24)
        Me.采购进货ToolStripMenuItem1.Text = "采购进货"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
    End Sub
End Class
