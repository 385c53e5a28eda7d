Partial Public Class frmmain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
      Private Sub InitializeComponentPart2()

        '
        '采购退货ToolStripMenuItem
        '
        Me.采购退货ToolStripMenuItem.Name = "采购退货ToolStripMenuItem"
        Me.采购退货ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.采购退货ToolStripMenuItem.Text = "退货"
        '
        '采购差价调整单ToolStripMenuItem
        '
        Me.采购差价调整单ToolStripMenuItem.Name = "采购差价调整单ToolStripMenuItem"
        Me.采购差价调整单ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.采购差价调整单ToolStripMenuItem.Text = "采购差价调整单"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(180, 6)
        '
        '采购预付ToolStripMenuItem
        '
        Me.采购预付ToolStripMenuItem.Name = "采购预付ToolStripMenuItem"
        Me.采购预付ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.采购预付ToolStripMenuItem.Text = "预付"
        '
        '采购付款ToolStripMenuItem
        '
        Me.采购付款ToolStripMenuItem.Name = "采购付款ToolStripMenuItem"
        Me.采购付款ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.采购付款ToolStripMenuItem.Text = "付款"
        '
        '商品销售ToolStripMenuItem1
        '
        Me.商品销售ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.前台零售ToolStripMenuItem1, Me.ToolStripMenuItem7, Me.批发销售ToolStripMenuItem1, Me.批发退货ToolStripMenuItem1, Me.销售差价调整单ToolStripMenuItem, Me.ToolStripMenuItem13, Me.销售预收ToolStripMenuItem, Me.销售收款ToolStripMenuItem})
        Me.商品销售ToolStripMenuItem1.Name = "商品销售ToolStripMenuItem1"
        Me.商品销售ToolStripMenuItem1.Size = New System.Drawing.Size(81, 24)
        Me.商品销售ToolStripMenuItem1.Text = "商品销售"
        '
        '前台零售ToolStripMenuItem1
        '
        Me.前台零售ToolStripMenuItem1.Name = "前台零售ToolStripMenuItem1"
        Me.前台零售ToolStripMenuItem1.Size = New System.Drawing.Size(183, 24)
        Me.前台零售ToolStripMenuItem1.Text = "前台零售"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(180, 6)
        '
        '批发销售ToolStripMenuItem1
        '
        Me.批发销售ToolStripMenuItem1.Name = "批发销售ToolStripMenuItem1"
        Me.批发销售ToolStripMenuItem1.Size = New System.Drawing.Size(183, 24)
        Me.批发销售ToolStripMenuItem1.Text = "批发销售"
        '
        '批发退货ToolStripMenuItem1
        '
        Me.批发退货ToolStripMenuItem1.Name = "批发退货ToolStripMenuItem1"
        Me.批发退货ToolStripMenuItem1.Size = New System.Drawing.Size(183, 24)
        Me.批发退货ToolStripMenuItem1.Text = "退货"
        '
        '销售差价调整单ToolStripMenuItem
        '
        Me.销售差价调整单ToolStripMenuItem.Name = "销售差价调整单ToolStripMenuItem"
        Me.销售差价调整单ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.销售差价调整单ToolStripMenuItem.Text = "销售差价调整单"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(180, 6)
        '
        '销售预收ToolStripMenuItem
        '
        Me.销售预收ToolStripMenuItem.Name = "销售预收ToolStripMenuItem"
        Me.销售预收ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.销售预收ToolStripMenuItem.Text = "预收"
        '
        '销售收款ToolStripMenuItem
        '
        Me.销售收款ToolStripMenuItem.Name = "销售收款ToolStripMenuItem"
        Me.销售收款ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.销售收款ToolStripMenuItem.Text = "收款"
        '
        '库存管理ToolStripMenuItem
        '
        Me.库存管理ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.库存盘点ToolStripMenuItem, Me.库存转仓ToolStripMenuItem, Me.库存报损ToolStripMenuItem, Me.库存报溢ToolStripMenuItem, Me.ToolStripMenuItem41, Me.调拨单ToolStripMenuItem})
        Me.库存管理ToolStripMenuItem.Name = "库存管理ToolStripMenuItem"
        Me.库存管理ToolStripMenuItem.Size = New System.Drawing.Size(81, 24)
        Me.库存管理ToolStripMenuItem.Text = "库存管理"
        '
        '库存盘点ToolStripMenuItem
        '
        Me.库存盘点ToolStripMenuItem.Name = "库存盘点ToolStripMenuItem"
        Me.库存盘点ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.库存盘点ToolStripMenuItem.Text = "库存盘点"
        '
        '库存转仓ToolStripMenuItem
        '
        Me.库存转仓ToolStripMenuItem.Name = "库存转仓ToolStripMenuItem"
        Me.库存转仓ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.库存转仓ToolStripMenuItem.Text = "库存转仓"
        '
        '库存报损ToolStripMenuItem
        '
        Me.库存报损ToolStripMenuItem.Name = "库存报损ToolStripMenuItem"
        Me.库存报损ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.库存报损ToolStripMenuItem.Text = "库存报损"
        '
        '库存报溢ToolStripMenuItem
        '
        Me.库存报溢ToolStripMenuItem.Name = "库存报溢ToolStripMenuItem"
        Me.库存报溢ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.库存报溢ToolStripMenuItem.Text = "库存报溢"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(135, 6)
        '
        '调拨单ToolStripMenuItem
        '
        Me.调拨单ToolStripMenuItem.Name = "调拨单ToolStripMenuItem"
        Me.调拨单ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.调拨单ToolStripMenuItem.Text = "调拨单"
        '
        '会员管理ToolStripMenuItem1
        '
        Me.会员管理ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.会员信息ToolStripMenuItem, Me.会员类别ToolStripMenuItem, Me.ToolStripMenuItem14, Me.会员合并ToolStripMenuItem, Me.会员充值ToolStripMenuItem, Me.会员补卡换卡ToolStripMenuItem, Me.ToolStripMenuItem15, Me.增加积分ToolStripMenuItem, Me.使用积分ToolStripMenuItem, Me.撤消使用积分ToolStripMenuItem})
        Me.会员管理ToolStripMenuItem1.Name = "会员管理ToolStripMenuItem1"
        Me.会员管理ToolStripMenuItem1.Size = New System.Drawing.Size(81, 24)
        Me.会员管理ToolStripMenuItem1.Text = "会员管理"
        '
        '会员信息ToolStripMenuItem
        '
        Me.会员信息ToolStripMenuItem.Name = "会员信息ToolStripMenuItem"
        Me.会员信息ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.会员信息ToolStripMenuItem.Text = "会员信息"
        '
        '会员类别ToolStripMenuItem
        '
        Me.会员类别ToolStripMenuItem.Name = "会员类别ToolStripMenuItem"
        Me.会员类别ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.会员类别ToolStripMenuItem.Text = "会员类别"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(180, 6)
        '
        '会员合并ToolStripMenuItem
        '
        Me.会员合并ToolStripMenuItem.Name = "会员合并ToolStripMenuItem"
        Me.会员合并ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.会员合并ToolStripMenuItem.Text = "会员合并"
        '
        '会员充值ToolStripMenuItem
        '
        Me.会员充值ToolStripMenuItem.Name = "会员充值ToolStripMenuItem"
        Me.会员充值ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.会员充值ToolStripMenuItem.Text = "会员充值"
        '
        '会员补卡换卡ToolStripMenuItem
        '
        Me.会员补卡换卡ToolStripMenuItem.Name = "会员补卡换卡ToolStripMenuItem"
        Me.会员补卡换卡ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.会员补卡换卡ToolStripMenuItem.Text = "会员补卡、换卡"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(180, 6)
        '
        '增加积分ToolStripMenuItem
        '
        Me.增加积分ToolStripMenuItem.Name = "增加积分ToolStripMenuItem"
        Me.增加积分ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.增加积分ToolStripMenuItem.Text = "增加积分"
        '
        '使用积分ToolStripMenuItem
        '
        Me.使用积分ToolStripMenuItem.Name = "使用积分ToolStripMenuItem"
        Me.使用积分ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.使用积分ToolStripMenuItem.Text = "使用积分"
        '
        '撤消使用积分ToolStripMenuItem
        '
        Me.撤消使用积分ToolStripMenuItem.Name = "撤消使用积分ToolStripMenuItem"
        Me.撤消使用积分ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.撤消使用积分ToolStripMenuItem.Text = "撤消使用积分"
        '
        '其它业务ToolStripMenuItem
        '
        Me.其它业务ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.其它收入ToolStripMenuItem, Me.费用支出ToolStripMenuItem, Me.ToolStripMenuItem18, Me.转帐ToolStripMenuItem})
        Me.其它业务ToolStripMenuItem.Name = "其它业务ToolStripMenuItem"
        Me.其它业务ToolStripMenuItem.Size = New System.Drawing.Size(81, 24)
        Me.其它业务ToolStripMenuItem.Text = "其它业务"
        '
        '其它收入ToolStripMenuItem
        '
        Me.其它收入ToolStripMenuItem.Name = "其它收入ToolStripMenuItem"
        Me.其它收入ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.其它收入ToolStripMenuItem.Text = "其它收入"
        '
        '费用支出ToolStripMenuItem
        '
        Me.费用支出ToolStripMenuItem.Name = "费用支出ToolStripMenuItem"
        Me.费用支出ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.费用支出ToolStripMenuItem.Text = "费用支出"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(135, 6)
        '
        '转帐ToolStripMenuItem
        '
        Me.转帐ToolStripMenuItem.Name = "转帐ToolStripMenuItem"
        Me.转帐ToolStripMenuItem.Size = New System.Drawing.Size(138, 24)
        Me.转帐ToolStripMenuItem.Text = "转帐"
        '
        '查询报表ToolStripMenuItem1
        '
        Me.查询报表ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zh综合查询ToolStripMenuItem1, Me.zh库存报表ToolStripMenuItem, Me.zh会员报表ToolStripMenuItem1, Me.zh客户报表ToolStripMenuItem, Me.zh销售报表ToolStripMenuItem, Me.zh供应商报表ToolStripMenuItem, Me.zh采购报表ToolStripMenuItem, Me.zh业务员报表ToolStripMenuItem, Me.zh财务运营ToolStripMenuItem})
        Me.查询报表ToolStripMenuItem1.Name = "查询报表ToolStripMenuItem1"
        Me.查询报表ToolStripMenuItem1.Size = New System.Drawing.Size(81, 24)
        Me.查询报表ToolStripMenuItem1.Text = "查询报表"
        '
        'zh综合查询ToolStripMenuItem1
        '
        Me.zh综合查询ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zhcx_商品查询ToolStripMenuItem, Me.zhcx_库存查询ToolStripMenuItem, Me.zhcx_会员查询ToolStripMenuItem, Me.zhcx_客户ToolStripMenuItem, Me.zhcx_供应商ToolStripMenuItem, Me.ToolStripMenuItem6, Me.zhcx_零售单ToolStripMenuItem, Me.zhcx_出入金记录ToolStripMenuItem, Me.zhcx_经营报表ToolStripMenuItem, Me.zhcx_零售交班报表ToolStripMenuItem, Me.ToolStripMenuItem5, Me.zhcx_批发单ToolStripMenuItem, Me.zhcx_进货单ToolStripMenuItem, Me.zhcx_盘点单ToolStripMenuItem, Me.zhcx_报损单ToolStripMenuItem, Me.zhcx_报溢单ToolStripMenuItem, Me.zhcx_转仓单ToolStripMenuItem, Me.zhcx_调拨单ToolStripMenuItem, Me.zhcx_收款单ToolStripMenuItem, Me.zhcx_付款单ToolStripMenuItem, Me.zhcx_其它收入ToolStripMenuItem, Me.zhcx_费用支出ToolStripMenuItem})
        Me.zh综合查询ToolStripMenuItem1.Name = "zh综合查询ToolStripMenuItem1"
        Me.zh综合查询ToolStripMenuItem1.Size = New System.Drawing.Size(153, 24)
        Me.zh综合查询ToolStripMenuItem1.Text = "综合查询"
        '
        'zhcx_商品查询ToolStripMenuItem
        '
        Me.zhcx_商品查询ToolStripMenuItem.Name = "zhcx_商品查询ToolStripMenuItem"
        Me.zhcx_商品查询ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_商品查询ToolStripMenuItem.Text = "商品查询"
        '
        'zhcx_库存查询ToolStripMenuItem
        '
        Me.zhcx_库存查询ToolStripMenuItem.Name = "zhcx_库存查询ToolStripMenuItem"
        Me.zhcx_库存查询ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_库存查询ToolStripMenuItem.Text = "库存查询"
        '
        'zhcx_会员查询ToolStripMenuItem
        '
        Me.zhcx_会员查询ToolStripMenuItem.Name = "zhcx_会员查询ToolStripMenuItem"
        Me.zhcx_会员查询ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_会员查询ToolStripMenuItem.Text = "会员查询"
        '
        'zhcx_客户ToolStripMenuItem
        '
        Me.zhcx_客户ToolStripMenuItem.Name = "zhcx_客户ToolStripMenuItem"
        Me.zhcx_客户ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_客户ToolStripMenuItem.Text = "客户"
        '
        'zhcx_供应商ToolStripMenuItem
        '
        Me.zhcx_供应商ToolStripMenuItem.Name = "zhcx_供应商ToolStripMenuItem"
        Me.zhcx_供应商ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_供应商ToolStripMenuItem.Text = "供应商"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(165, 6)
        '
        'zhcx_零售单ToolStripMenuItem
        '
        Me.zhcx_零售单ToolStripMenuItem.Name = "zhcx_零售单ToolStripMenuItem"
        Me.zhcx_零售单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_零售单ToolStripMenuItem.Text = "零售单"
        '
        'zhcx_出入金记录ToolStripMenuItem
        '
        Me.zhcx_出入金记录ToolStripMenuItem.Name = "zhcx_出入金记录ToolStripMenuItem"
        Me.zhcx_出入金记录ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_出入金记录ToolStripMenuItem.Text = "出入金记录"
        '
        'zhcx_经营报表ToolStripMenuItem
        '
        Me.zhcx_经营报表ToolStripMenuItem.Name = "zhcx_经营报表ToolStripMenuItem"
        Me.zhcx_经营报表ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_经营报表ToolStripMenuItem.Text = "经营报表"
        '
        'zhcx_零售交班报表ToolStripMenuItem
        '
        Me.zhcx_零售交班报表ToolStripMenuItem.Name = "zhcx_零售交班报表ToolStripMenuItem"
        Me.zhcx_零售交班报表ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_零售交班报表ToolStripMenuItem.Text = "零售交班报表"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(165, 6)
        '
        'zhcx_批发单ToolStripMenuItem
        '
        Me.zhcx_批发单ToolStripMenuItem.Name = "zhcx_批发单ToolStripMenuItem"
        Me.zhcx_批发单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_批发单ToolStripMenuItem.Text = "批发单"
        '
        'zhcx_进货单ToolStripMenuItem
        '
        Me.zhcx_进货单ToolStripMenuItem.Name = "zhcx_进货单ToolStripMenuItem"
        Me.zhcx_进货单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_进货单ToolStripMenuItem.Text = "进货单"
        '
        'zhcx_盘点单ToolStripMenuItem
        '
        Me.zhcx_盘点单ToolStripMenuItem.Name = "zhcx_盘点单ToolStripMenuItem"
        Me.zhcx_盘点单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_盘点单ToolStripMenuItem.Text = "盘点单"
        '
        'zhcx_报损单ToolStripMenuItem
        '
        Me.zhcx_报损单ToolStripMenuItem.Name = "zhcx_报损单ToolStripMenuItem"
        Me.zhcx_报损单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_报损单ToolStripMenuItem.Text = "报损单"
        '
        'zhcx_报溢单ToolStripMenuItem
        '
        Me.zhcx_报溢单ToolStripMenuItem.Name = "zhcx_报溢单ToolStripMenuItem"
        Me.zhcx_报溢单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_报溢单ToolStripMenuItem.Text = "报溢单"
        '
        'zhcx_转仓单ToolStripMenuItem
        '
        Me.zhcx_转仓单ToolStripMenuItem.Name = "zhcx_转仓单ToolStripMenuItem"
        Me.zhcx_转仓单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_转仓单ToolStripMenuItem.Text = "转仓单"
        '
        'zhcx_调拨单ToolStripMenuItem
        '
        Me.zhcx_调拨单ToolStripMenuItem.Name = "zhcx_调拨单ToolStripMenuItem"
        Me.zhcx_调拨单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_调拨单ToolStripMenuItem.Text = "调拨单"
        '
        'zhcx_收款单ToolStripMenuItem
        '
        Me.zhcx_收款单ToolStripMenuItem.Name = "zhcx_收款单ToolStripMenuItem"
        Me.zhcx_收款单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_收款单ToolStripMenuItem.Text = "收款单"
        '
        'zhcx_付款单ToolStripMenuItem
        '
        Me.zhcx_付款单ToolStripMenuItem.Name = "zhcx_付款单ToolStripMenuItem"
        Me.zhcx_付款单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_付款单ToolStripMenuItem.Text = "付款单"
        '
        'zhcx_其它收入ToolStripMenuItem
        '
        Me.zhcx_其它收入ToolStripMenuItem.Name = "zhcx_其它收入ToolStripMenuItem"
        Me.zhcx_其它收入ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_其它收入ToolStripMenuItem.Text = "其它收入"
        '
        'zhcx_费用支出ToolStripMenuItem
        '
        Me.zhcx_费用支出ToolStripMenuItem.Name = "zhcx_费用支出ToolStripMenuItem"
        Me.zhcx_费用支出ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcx_费用支出ToolStripMenuItem.Text = "费用支出"
        '
        'zh库存报表ToolStripMenuItem
        '
        Me.zh库存报表ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zhkc_库存查询ToolStripMenuItem, Me.zhkc_库存汇总ToolStripMenuItem, Me.zhkc_库存明细ToolStripMenuItem, Me.zhkc_库存报警ToolStripMenuItem, Me.zhkc_滞销商品ToolStripMenuItem, Me.zhkc_调拨数统计ToolStripMenuItem, Me.zhkc_综合业务表ToolStripMenuItem})
        Me.zh库存报表ToolStripMenuItem.Name = "zh库存报表ToolStripMenuItem"
        Me.zh库存报表ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zh库存报表ToolStripMenuItem.Text = "库存报表"
        Me.zh库存报表ToolStripMenuItem.ToolTipText = "库存查询\库存汇总\库存明细\库存报警\滞销商品\到期商品\调拨数统计\库存对比\综合业务表"
        '
        'zhkc_库存查询ToolStripMenuItem
        '
        Me.zhkc_库存查询ToolStripMenuItem.Name = "zhkc_库存查询ToolStripMenuItem"
        Me.zhkc_库存查询ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zhkc_库存查询ToolStripMenuItem.Text = "库存查询"
        '
        'zhkc_库存汇总ToolStripMenuItem
        '
        Me.zhkc_库存汇总ToolStripMenuItem.Name = "zhkc_库存汇总ToolStripMenuItem"
        Me.zhkc_库存汇总ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zhkc_库存汇总ToolStripMenuItem.Text = "库存汇总"
        '
        'zhkc_库存明细ToolStripMenuItem
        '
        Me.zhkc_库存明细ToolStripMenuItem.Name = "zhkc_库存明细ToolStripMenuItem"
        Me.zhkc_库存明细ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zhkc_库存明细ToolStripMenuItem.Text = "库存明细"
        '
        'zhkc_库存报警ToolStripMenuItem
        '
        Me.zhkc_库存报警ToolStripMenuItem.Name = "zhkc_库存报警ToolStripMenuItem"
        Me.zhkc_库存报警ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zhkc_库存报警ToolStripMenuItem.Text = "库存报警"
        '
        'zhkc_滞销商品ToolStripMenuItem
        '
        Me.zhkc_滞销商品ToolStripMenuItem.Name = "zhkc_滞销商品ToolStripMenuItem"
        Me.zhkc_滞销商品ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zhkc_滞销商品ToolStripMenuItem.Text = "滞销商品"
        '
        'zhkc_调拨数统计ToolStripMenuItem
        '
        Me.zhkc_调拨数统计ToolStripMenuItem.Name = "zhkc_调拨数统计ToolStripMenuItem"
        Me.zhkc_调拨数统计ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zhkc_调拨数统计ToolStripMenuItem.Text = "调拨数统计"
        '
        'zhkc_综合业务表ToolStripMenuItem
        '
        Me.zhkc_综合业务表ToolStripMenuItem.Name = "zhkc_综合业务表ToolStripMenuItem"
        Me.zhkc_综合业务表ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zhkc_综合业务表ToolStripMenuItem.Text = "综合业务表"
        '
        'zh会员报表ToolStripMenuItem1
        '
        Me.zh会员报表ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zhhy_会员查询ToolStripMenuItem, Me.zhhy_生日会员ToolStripMenuItem, Me.zhhy_余额统计ToolStripMenuItem, Me.zhhy_充值消费明细ToolStripMenuItem, Me.zhhy_购物汇总会员ToolStripMenuItem, Me.zhhy_购物汇总商品ToolStripMenuItem, Me.zhhy_购物明细ToolStripMenuItem, Me.zhhy_积分汇总ToolStripMenuItem, Me.zhhy_积分明细ToolStripMenuItem})
        Me.zh会员报表ToolStripMenuItem1.Name = "zh会员报表ToolStripMenuItem1"
        Me.zh会员报表ToolStripMenuItem1.Size = New System.Drawing.Size(153, 24)
        Me.zh会员报表ToolStripMenuItem1.Text = "会员报表"
        '
        'zhhy_会员查询ToolStripMenuItem
        '
        Me.zhhy_会员查询ToolStripMenuItem.Name = "zhhy_会员查询ToolStripMenuItem"
        Me.zhhy_会员查询ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhhy_会员查询ToolStripMenuItem.Text = "会员查询"
        '
        'zhhy_生日会员ToolStripMenuItem
        '
        Me.zhhy_生日会员ToolStripMenuItem.Name = "zhhy_生日会员ToolStripMenuItem"
        Me.zhhy_生日会员ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhhy_生日会员ToolStripMenuItem.Text = "生日会员"
        '
        'zhhy_余额统计ToolStripMenuItem
        '
        Me.zhhy_余额统计ToolStripMenuItem.Name = "zhhy_余额统计ToolStripMenuItem"
        Me.zhhy_余额统计ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhhy_余额统计ToolStripMenuItem.Text = "余额统计"
        '
        'zhhy_充值消费明细ToolStripMenuItem
        '
        Me.zhhy_充值消费明细ToolStripMenuItem.Name = "zhhy_充值消费明细ToolStripMenuItem"
        Me.zhhy_充值消费明细ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhhy_充值消费明细ToolStripMenuItem.Text = "充值消费明细"
        '
        'zhhy_购物汇总会员ToolStripMenuItem
        '
        Me.zhhy_购物汇总会员ToolStripMenuItem.Name = "zhhy_购物汇总会员ToolStripMenuItem"
        Me.zhhy_购物汇总会员ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhhy_购物汇总会员ToolStripMenuItem.Text = "购物汇总【会员】"
        '
        'zhhy_购物汇总商品ToolStripMenuItem
        '
        Me.zhhy_购物汇总商品ToolStripMenuItem.Name = "zhhy_购物汇总商品ToolStripMenuItem"
        Me.zhhy_购物汇总商品ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhhy_购物汇总商品ToolStripMenuItem.Text = "购物汇总【商品】"
        '
        'zhhy_购物明细ToolStripMenuItem
        '
        Me.zhhy_购物明细ToolStripMenuItem.Name = "zhhy_购物明细ToolStripMenuItem"
        Me.zhhy_购物明细ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhhy_购物明细ToolStripMenuItem.Text = "购物明细"
        '
        'zhhy_积分汇总ToolStripMenuItem
        '
        Me.zhhy_积分汇总ToolStripMenuItem.Name = "zhhy_积分汇总ToolStripMenuItem"
        Me.zhhy_积分汇总ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhhy_积分汇总ToolStripMenuItem.Text = "积分汇总"
        '
        'zhhy_积分明细ToolStripMenuItem
        '
        Me.zhhy_积分明细ToolStripMenuItem.Name = "zhhy_积分明细ToolStripMenuItem"
        Me.zhhy_积分明细ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhhy_积分明细ToolStripMenuItem.Text = "积分明细"
        '
        'zh客户报表ToolStripMenuItem
        '
        Me.zh客户报表ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zhkh_客户查询ToolStripMenuItem, Me.zhkh_客户应收帐簿ToolStripMenuItem, Me.zhkh_往来明细帐ToolStripMenuItem, Me.zhkh_销售汇总ToolStripMenuItem, Me.zhkh_销售明细ToolStripMenuItem, Me.zhkh_客户销售商品查询ToolStripMenuItem, Me.zhkh_商品销售价差异ToolStripMenuItem, Me.zhkh_欠款超上限的客户ToolStripMenuItem, Me.zhkh_超期未结清的单据ToolStripMenuItem})
        Me.zh客户报表ToolStripMenuItem.Name = "zh客户报表ToolStripMenuItem"
        Me.zh客户报表ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zh客户报表ToolStripMenuItem.Text = "客户报表"
        '
        'zhkh_客户查询ToolStripMenuItem
        '
        Me.zhkh_客户查询ToolStripMenuItem.Name = "zhkh_客户查询ToolStripMenuItem"
        Me.zhkh_客户查询ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhkh_客户查询ToolStripMenuItem.Text = "客户查询"
        '
        'zhkh_客户应收帐簿ToolStripMenuItem
        '
        Me.zhkh_客户应收帐簿ToolStripMenuItem.Name = "zhkh_客户应收帐簿ToolStripMenuItem"
        Me.zhkh_客户应收帐簿ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhkh_客户应收帐簿ToolStripMenuItem.Text = "客户应收帐簿"
        '
        'zhkh_往来明细帐ToolStripMenuItem
        '
        Me.zhkh_往来明细帐ToolStripMenuItem.Name = "zhkh_往来明细帐ToolStripMenuItem"
        Me.zhkh_往来明细帐ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhkh_往来明细帐ToolStripMenuItem.Text = "往来明细帐"
        '
        'zhkh_销售汇总ToolStripMenuItem
        '
        Me.zhkh_销售汇总ToolStripMenuItem.Name = "zhkh_销售汇总ToolStripMenuItem"
        Me.zhkh_销售汇总ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhkh_销售汇总ToolStripMenuItem.Text = "销售汇总"
        '
        'zhkh_销售明细ToolStripMenuItem
        '
        Me.zhkh_销售明细ToolStripMenuItem.Name = "zhkh_销售明细ToolStripMenuItem"
        Me.zhkh_销售明细ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhkh_销售明细ToolStripMenuItem.Text = "销售明细"
        '
        'zhkh_客户销售商品查询ToolStripMenuItem
        '
        Me.zhkh_客户销售商品查询ToolStripMenuItem.Name = "zhkh_客户销售商品查询ToolStripMenuItem"
        Me.zhkh_客户销售商品查询ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhkh_客户销售商品查询ToolStripMenuItem.Text = "客户销售商品查询"
        '
        'zhkh_商品销售价差异ToolStripMenuItem
        '
        Me.zhkh_商品销售价差异ToolStripMenuItem.Name = "zhkh_商品销售价差异ToolStripMenuItem"
        Me.zhkh_商品销售价差异ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhkh_商品销售价差异ToolStripMenuItem.Text = "商品销售价差异"
        '
        'zhkh_欠款超上限的客户ToolStripMenuItem
        '
        Me.zhkh_欠款超上限的客户ToolStripMenuItem.Name = "zhkh_欠款超上限的客户ToolStripMenuItem"
        Me.zhkh_欠款超上限的客户ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhkh_欠款超上限的客户ToolStripMenuItem.Text = "欠款超上限的客户"
        '
        'zhkh_超期未结清的单据ToolStripMenuItem
        '
        Me.zhkh_超期未结清的单据ToolStripMenuItem.Name = "zhkh_超期未结清的单据ToolStripMenuItem"
        Me.zhkh_超期未结清的单据ToolStripMenuItem.Size = New System.Drawing.Size(198, 24)
        Me.zhkh_超期未结清的单据ToolStripMenuItem.Text = "超期未结清的单据"
        '
        'zh销售报表ToolStripMenuItem
        '
        Me.zh销售报表ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zhxs_商品查询ToolStripMenuItem, Me.zhxs_客户查询ToolStripMenuItem, Me.zhxs_零售单ToolStripMenuItem, Me.zhxs_批发单ToolStripMenuItem, Me.zhxs_销售汇总ToolStripMenuItem, Me.zhxs_销售明细ToolStripMenuItem, Me.zhxs_年报ToolStripMenuItem, Me.zhxs_月报ToolStripMenuItem, Me.zhxs_日报ToolStripMenuItem, Me.zhxs_分时段ToolStripMenuItem, Me.zhxs_销售排行ToolStripMenuItem, Me.zhxs_销售比较ToolStripMenuItem, Me.zhxs_退货统计ToolStripMenuItem, Me.zhxs_按门店统计商品ToolStripMenuItem, Me.zhxs_零售活动统计ToolStripMenuItem})
        Me.zh销售报表ToolStripMenuItem.Name = "zh销售报表ToolStripMenuItem"
        Me.zh销售报表ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zh销售报表ToolStripMenuItem.Text = "销售报表"
        '
        'zhxs_商品查询ToolStripMenuItem
        '
        Me.zhxs_商品查询ToolStripMenuItem.Name = "zhxs_商品查询ToolStripMenuItem"
        Me.zhxs_商品查询ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_商品查询ToolStripMenuItem.Text = "商品查询"
        '
        'zhxs_客户查询ToolStripMenuItem
        '
        Me.zhxs_客户查询ToolStripMenuItem.Name = "zhxs_客户查询ToolStripMenuItem"
        Me.zhxs_客户查询ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_客户查询ToolStripMenuItem.Text = "客户查询"
        '
        'zhxs_零售单ToolStripMenuItem
        '
        Me.zhxs_零售单ToolStripMenuItem.Name = "zhxs_零售单ToolStripMenuItem"
        Me.zhxs_零售单ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_零售单ToolStripMenuItem.Text = "零售单"
        '
        'zhxs_批发单ToolStripMenuItem
        '
        Me.zhxs_批发单ToolStripMenuItem.Name = "zhxs_批发单ToolStripMenuItem"
        Me.zhxs_批发单ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_批发单ToolStripMenuItem.Text = "批发单"
        '
        'zhxs_销售汇总ToolStripMenuItem
        '
        Me.zhxs_销售汇总ToolStripMenuItem.Name = "zhxs_销售汇总ToolStripMenuItem"
        Me.zhxs_销售汇总ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_销售汇总ToolStripMenuItem.Text = "销售汇总"
        '
        'zhxs_销售明细ToolStripMenuItem
        '
        Me.zhxs_销售明细ToolStripMenuItem.Name = "zhxs_销售明细ToolStripMenuItem"
        Me.zhxs_销售明细ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_销售明细ToolStripMenuItem.Text = "销售明细"
        '
        'zhxs_年报ToolStripMenuItem
        '
        Me.zhxs_年报ToolStripMenuItem.Name = "zhxs_年报ToolStripMenuItem"
        Me.zhxs_年报ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_年报ToolStripMenuItem.Text = "年报"
        '
        'zhxs_月报ToolStripMenuItem
        '
        Me.zhxs_月报ToolStripMenuItem.Name = "zhxs_月报ToolStripMenuItem"
        Me.zhxs_月报ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_月报ToolStripMenuItem.Text = "月报"
        '
        'zhxs_日报ToolStripMenuItem
        '
        Me.zhxs_日报ToolStripMenuItem.Name = "zhxs_日报ToolStripMenuItem"
        Me.zhxs_日报ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_日报ToolStripMenuItem.Text = "日报"
        '
        'zhxs_分时段ToolStripMenuItem
        '
        Me.zhxs_分时段ToolStripMenuItem.Name = "zhxs_分时段ToolStripMenuItem"
        Me.zhxs_分时段ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_分时段ToolStripMenuItem.Text = "分时段"
        '
        'zhxs_销售排行ToolStripMenuItem
        '
        Me.zhxs_销售排行ToolStripMenuItem.Name = "zhxs_销售排行ToolStripMenuItem"
        Me.zhxs_销售排行ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_销售排行ToolStripMenuItem.Text = "销售排行"
        '
        'zhxs_销售比较ToolStripMenuItem
        '
        Me.zhxs_销售比较ToolStripMenuItem.Name = "zhxs_销售比较ToolStripMenuItem"
        Me.zhxs_销售比较ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_销售比较ToolStripMenuItem.Text = "销售比较"
        '
        'zhxs_退货统计ToolStripMenuItem
        '
        Me.zhxs_退货统计ToolStripMenuItem.Name = "zhxs_退货统计ToolStripMenuItem"
        Me.zhxs_退货统计ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_退货统计ToolStripMenuItem.Text = "退货统计"
        '
        'zhxs_按门店统计商品ToolStripMenuItem
        '
        Me.zhxs_按门店统计商品ToolStripMenuItem.Name = "zhxs_按门店统计商品ToolStripMenuItem"
        Me.zhxs_按门店统计商品ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_按门店统计商品ToolStripMenuItem.Text = "按门店统计商品"
        '
        'zhxs_零售活动统计ToolStripMenuItem
        '
        Me.zhxs_零售活动统计ToolStripMenuItem.Name = "zhxs_零售活动统计ToolStripMenuItem"
        Me.zhxs_零售活动统计ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhxs_零售活动统计ToolStripMenuItem.Text = "零售活动统计"
        '
        'zh供应商报表ToolStripMenuItem
        '
        Me.zh供应商报表ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zhgys_供应商查询ToolStripMenuItem, Me.zhgys_供应商应付帐簿ToolStripMenuItem, Me.zhgys_往来明细ToolStripMenuItem, Me.zhgys_采购汇总ToolStripMenuItem, Me.zhgys_采购明细ToolStripMenuItem, Me.zhgys_供应商采购商品查询ToolStripMenuItem, Me.zhgys_商品采购价差异ToolStripMenuItem, Me.zhgys_供应商商品动态ToolStripMenuItem})
        Me.zh供应商报表ToolStripMenuItem.Name = "zh供应商报表ToolStripMenuItem"
        Me.zh供应商报表ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zh供应商报表ToolStripMenuItem.Text = "供应商报表"
        '
        'zhgys_供应商查询ToolStripMenuItem
        '
        Me.zhgys_供应商查询ToolStripMenuItem.Name = "zhgys_供应商查询ToolStripMenuItem"
        Me.zhgys_供应商查询ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.zhgys_供应商查询ToolStripMenuItem.Text = "供应商查询"
        '
        'zhgys_供应商应付帐簿ToolStripMenuItem
        '
        Me.zhgys_供应商应付帐簿ToolStripMenuItem.Name = "zhgys_供应商应付帐簿ToolStripMenuItem"
        Me.zhgys_供应商应付帐簿ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.zhgys_供应商应付帐簿ToolStripMenuItem.Text = "供应商应付帐簿"
        '
        'zhgys_往来明细ToolStripMenuItem
        '
        Me.zhgys_往来明细ToolStripMenuItem.Name = "zhgys_往来明细ToolStripMenuItem"
        Me.zhgys_往来明细ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.zhgys_往来明细ToolStripMenuItem.Text = "往来明细"
        '
        'zhgys_采购汇总ToolStripMenuItem
        '
        Me.zhgys_采购汇总ToolStripMenuItem.Name = "zhgys_采购汇总ToolStripMenuItem"
        Me.zhgys_采购汇总ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.zhgys_采购汇总ToolStripMenuItem.Text = "采购汇总"
        '
        'zhgys_采购明细ToolStripMenuItem
        '
        Me.zhgys_采购明细ToolStripMenuItem.Name = "zhgys_采购明细ToolStripMenuItem"
        Me.zhgys_采购明细ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.zhgys_采购明细ToolStripMenuItem.Text = "采购明细"
        '
        'zhgys_供应商采购商品查询ToolStripMenuItem
        '
        Me.zhgys_供应商采购商品查询ToolStripMenuItem.Name = "zhgys_供应商采购商品查询ToolStripMenuItem"
        Me.zhgys_供应商采购商品查询ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.zhgys_供应商采购商品查询ToolStripMenuItem.Text = "供应商采购商品查询"
        '
        'zhgys_商品采购价差异ToolStripMenuItem
        '
        Me.zhgys_商品采购价差异ToolStripMenuItem.Name = "zhgys_商品采购价差异ToolStripMenuItem"
        Me.zhgys_商品采购价差异ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.zhgys_商品采购价差异ToolStripMenuItem.Text = "商品采购价差异"
        '
        'zhgys_供应商商品动态ToolStripMenuItem
        '
        Me.zhgys_供应商商品动态ToolStripMenuItem.Name = "zhgys_供应商商品动态ToolStripMenuItem"
        Me.zhgys_供应商商品动态ToolStripMenuItem.Size = New System.Drawing.Size(213, 24)
        Me.zhgys_供应商商品动态ToolStripMenuItem.Text = "供应商商品动态"
        '
        'zh采购报表ToolStripMenuItem
        '
        Me.zh采购报表ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zhcg_商品查询ToolStripMenuItem, Me.zhcg_供应商查询ToolStripMenuItem, Me.zhcg_进货单ToolStripMenuItem, Me.zhcg_商品采购汇总ToolStripMenuItem, Me.zhcg_商品采购明细ToolStripMenuItem, Me.zhcg_采购排行ToolStripMenuItem})
        Me.zh采购报表ToolStripMenuItem.Name = "zh采购报表ToolStripMenuItem"
        Me.zh采购报表ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zh采购报表ToolStripMenuItem.Text = "采购报表"
        '
        'zhcg_商品查询ToolStripMenuItem
        '
        Me.zhcg_商品查询ToolStripMenuItem.Name = "zhcg_商品查询ToolStripMenuItem"
        Me.zhcg_商品查询ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcg_商品查询ToolStripMenuItem.Text = "商品查询"
        '
        'zhcg_供应商查询ToolStripMenuItem
        '
        Me.zhcg_供应商查询ToolStripMenuItem.Name = "zhcg_供应商查询ToolStripMenuItem"
        Me.zhcg_供应商查询ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcg_供应商查询ToolStripMenuItem.Text = "供应商查询"
        '
        'zhcg_进货单ToolStripMenuItem
        '
        Me.zhcg_进货单ToolStripMenuItem.Name = "zhcg_进货单ToolStripMenuItem"
        Me.zhcg_进货单ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcg_进货单ToolStripMenuItem.Text = "进货单"
        '
        'zhcg_商品采购汇总ToolStripMenuItem
        '
        Me.zhcg_商品采购汇总ToolStripMenuItem.Name = "zhcg_商品采购汇总ToolStripMenuItem"
        Me.zhcg_商品采购汇总ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcg_商品采购汇总ToolStripMenuItem.Text = "商品采购汇总"
        '
        'zhcg_商品采购明细ToolStripMenuItem
        '
        Me.zhcg_商品采购明细ToolStripMenuItem.Name = "zhcg_商品采购明细ToolStripMenuItem"
        Me.zhcg_商品采购明细ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcg_商品采购明细ToolStripMenuItem.Text = "商品采购明细"
        '
        'zhcg_采购排行ToolStripMenuItem
        '
        Me.zhcg_采购排行ToolStripMenuItem.Name = "zhcg_采购排行ToolStripMenuItem"
        Me.zhcg_采购排行ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcg_采购排行ToolStripMenuItem.Text = "采购排行"
        '
        'zh业务员报表ToolStripMenuItem
        '
        Me.zh业务员报表ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zhywy_业务员业绩汇总ToolStripMenuItem, Me.zhywy_业务员业绩明细ToolStripMenuItem})
        Me.zh业务员报表ToolStripMenuItem.Name = "zh业务员报表ToolStripMenuItem"
        Me.zh业务员报表ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zh业务员报表ToolStripMenuItem.Text = "业务员报表"
        '
        'zhywy_业务员业绩汇总ToolStripMenuItem
        '
        Me.zhywy_业务员业绩汇总ToolStripMenuItem.Name = "zhywy_业务员业绩汇总ToolStripMenuItem"
        Me.zhywy_业务员业绩汇总ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhywy_业务员业绩汇总ToolStripMenuItem.Text = "业务员业绩汇总"
        '
        'zhywy_业务员业绩明细ToolStripMenuItem
        '
        Me.zhywy_业务员业绩明细ToolStripMenuItem.Name = "zhywy_业务员业绩明细ToolStripMenuItem"
        Me.zhywy_业务员业绩明细ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.zhywy_业务员业绩明细ToolStripMenuItem.Text = "业务员业绩明细"
        '
        'zh财务运营ToolStripMenuItem
        '
        Me.zh财务运营ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.zhcw_业务提醒ToolStripMenuItem, Me.zhcw_收支类别统计ToolStripMenuItem, Me.zhcw_收支类别明细ToolStripMenuItem, Me.zhcw_店铺运营情况ToolStripMenuItem, Me.zhcw_分店价格比较ToolStripMenuItem})
        Me.zh财务运营ToolStripMenuItem.Name = "zh财务运营ToolStripMenuItem"
        Me.zh财务运营ToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.zh财务运营ToolStripMenuItem.Text = "财务、运营"
        '
        'zhcw_业务提醒ToolStripMenuItem
        '
        Me.zhcw_业务提醒ToolStripMenuItem.Name = "zhcw_业务提醒ToolStripMenuItem"
        Me.zhcw_业务提醒ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcw_业务提醒ToolStripMenuItem.Text = "业务提醒"
        '
        'zhcw_收支类别统计ToolStripMenuItem
        '
        Me.zhcw_收支类别统计ToolStripMenuItem.Name = "zhcw_收支类别统计ToolStripMenuItem"
        Me.zhcw_收支类别统计ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcw_收支类别统计ToolStripMenuItem.Text = "收支类别统计"
        '
        'zhcw_收支类别明细ToolStripMenuItem
        '
        Me.zhcw_收支类别明细ToolStripMenuItem.Name = "zhcw_收支类别明细ToolStripMenuItem"
        Me.zhcw_收支类别明细ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcw_收支类别明细ToolStripMenuItem.Text = "收支类别明细"
        '
        'zhcw_店铺运营情况ToolStripMenuItem
        '
        Me.zhcw_店铺运营情况ToolStripMenuItem.Name = "zhcw_店铺运营情况ToolStripMenuItem"
        Me.zhcw_店铺运营情况ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcw_店铺运营情况ToolStripMenuItem.Text = "店铺运营情况"
        '
        'zhcw_分店价格比较ToolStripMenuItem
        '
        Me.zhcw_分店价格比较ToolStripMenuItem.Name = "zhcw_分店价格比较ToolStripMenuItem"
        Me.zhcw_分店价格比较ToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.zhcw_分店价格比较ToolStripMenuItem.Text = "分店价格比较"
        '
        '工具ToolStripMenuItem1
        '
        Me.工具ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.非正常退出的单据ToolStripMenuItem, Me.ToolStripMenuItem19, Me.清除所有表格的格式设置ToolStripMenuItem, Me.删除所有记忆的客户单价ToolStripMenuItem, Me.删除所有记忆的供应商单价ToolStripMenuItem, Me.删除所有分店的价格ToolStripMenuItem, Me.移出单据删除单据ToolStripMenuItem, Me.移回单据ToolStripMenuItem, Me.系统重建ToolStripMenuItem, Me.清空所有数据ToolStripMenuItem, Me.ToolStripMenuItem39, Me.打印商品标签ToolStripMenuItem, Me.ToolStripMenuItem48, Me.批量导入数据ToolStripMenuItem})
        Me.工具ToolStripMenuItem1.Name = "工具ToolStripMenuItem1"
        Me.工具ToolStripMenuItem1.Size = New System.Drawing.Size(51, 24)
        Me.工具ToolStripMenuItem1.Text = "工具"
        '
        '非正常退出的单据ToolStripMenuItem
        '
        Me.非正常退出的单据ToolStripMenuItem.Name = "非正常退出的单据ToolStripMenuItem"
        Me.非正常退出的单据ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.非正常退出的单据ToolStripMenuItem.Text = "软件异常退出时没保存的单据"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(270, 6)
        '
        '清除所有表格的格式设置ToolStripMenuItem
        '
        Me.清除所有表格的格式设置ToolStripMenuItem.Name = "清除所有表格的格式设置ToolStripMenuItem"
        Me.清除所有表格的格式设置ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.清除所有表格的格式设置ToolStripMenuItem.Text = "清除所有表格的格式设置"
        '
        '删除所有记忆的客户单价ToolStripMenuItem
        '
        Me.删除所有记忆的客户单价ToolStripMenuItem.Name = "删除所有记忆的客户单价ToolStripMenuItem"
        Me.删除所有记忆的客户单价ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.删除所有记忆的客户单价ToolStripMenuItem.Text = "删除所有记忆的客户单价"
        '
        '删除所有记忆的供应商单价ToolStripMenuItem
        '
        Me.删除所有记忆的供应商单价ToolStripMenuItem.Name = "删除所有记忆的供应商单价ToolStripMenuItem"
        Me.删除所有记忆的供应商单价ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.删除所有记忆的供应商单价ToolStripMenuItem.Text = "删除所有记忆的供应商单价"
        '
        '删除所有分店的价格ToolStripMenuItem
        '
        Me.删除所有分店的价格ToolStripMenuItem.Name = "删除所有分店的价格ToolStripMenuItem"
        Me.删除所有分店的价格ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.删除所有分店的价格ToolStripMenuItem.Text = "删除所有分店的价格"
        '
        '移出单据删除单据ToolStripMenuItem
        '
        Me.移出单据删除单据ToolStripMenuItem.Name = "移出单据删除单据ToolStripMenuItem"
        Me.移出单据删除单据ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.移出单据删除单据ToolStripMenuItem.Text = "移出单据、删除单据"
        '
        '移回单据ToolStripMenuItem
        '
        Me.移回单据ToolStripMenuItem.Name = "移回单据ToolStripMenuItem"
        Me.移回单据ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.移回单据ToolStripMenuItem.Text = "移回单据"
        '
        '系统重建ToolStripMenuItem
        '
        Me.系统重建ToolStripMenuItem.Name = "系统重建ToolStripMenuItem"
        Me.系统重建ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.系统重建ToolStripMenuItem.Text = "系统重建"
        '
        '清空所有数据ToolStripMenuItem
        '
        Me.清空所有数据ToolStripMenuItem.Name = "清空所有数据ToolStripMenuItem"
        Me.清空所有数据ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.清空所有数据ToolStripMenuItem.Text = "清空所有数据"
        '
        'ToolStripMenuItem39
        '
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        Me.ToolStripMenuItem39.Size = New System.Drawing.Size(270, 6)
        '
        '打印商品标签ToolStripMenuItem
        '
        Me.打印商品标签ToolStripMenuItem.Name = "打印商品标签ToolStripMenuItem"
        Me.打印商品标签ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.打印商品标签ToolStripMenuItem.Text = "商品打印标签"
        '
        'ToolStripMenuItem48
        '
        Me.ToolStripMenuItem48.Name = "ToolStripMenuItem48"
        Me.ToolStripMenuItem48.Size = New System.Drawing.Size(270, 6)
        '
        '批量导入数据ToolStripMenuItem
        '
        Me.批量导入数据ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.从excel文件导入商品信息ToolStripMenuItem, Me.从excel文件导入客户信息ToolStripMenuItem, Me.从excel文件导入供应商信息ToolStripMenuItem, Me.从excel文件导入会员信息ToolStripMenuItem})
        Me.批量导入数据ToolStripMenuItem.Name = "批量导入数据ToolStripMenuItem"
        Me.批量导入数据ToolStripMenuItem.Size = New System.Drawing.Size(273, 24)
        Me.批量导入数据ToolStripMenuItem.Text = "批量导入数据"
        '
        '从excel文件导入商品信息ToolStripMenuItem
        '
        Me.从excel文件导入商品信息ToolStripMenuItem.Name = "从excel文件导入商品信息ToolStripMenuItem"
        Me.从excel文件导入商品信息ToolStripMenuItem.Size = New System.Drawing.Size(266, 24)
        Me.从excel文件导入商品信息ToolStripMenuItem.Text = "从excel文件导入商品信息"
        '
        '从excel文件导入客户信息ToolStripMenuItem
        '
        Me.从excel文件导入客户信息ToolStripMenuItem.Name = "从excel文件导入客户信息ToolStripMenuItem"
        Me.从excel文件导入客户信息ToolStripMenuItem.Size = New System.Drawing.Size(266, 24)
        Me.从excel文件导入客户信息ToolStripMenuItem.Text = "从excel文件导入客户信息"
        '
        '从excel文件导入供应商信息ToolStripMenuItem
        '
        Me.从excel文件导入供应商信息ToolStripMenuItem.Name = "从excel文件导入供应商信息ToolStripMenuItem"
        Me.从excel文件导入供应商信息ToolStripMenuItem.Size = New System.Drawing.Size(266, 24)
        Me.从excel文件导入供应商信息ToolStripMenuItem.Text = "从excel文件导入供应商信息"
        '
        '从excel文件导入会员信息ToolStripMenuItem
        '
        Me.从excel文件导入会员信息ToolStripMenuItem.Name = "从excel文件导入会员信息ToolStripMenuItem"
        Me.从excel文件导入会员信息ToolStripMenuItem.Size = New System.Drawing.Size(266, 24)
        Me.从excel文件导入会员信息ToolStripMenuItem.Text = "从excel文件导入会员信息"
        '
        '系统ToolStripMenuItem
        '
        Me.系统ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.公司信息ToolStripMenuItem, Me.员工信息与权限ToolStripMenuItem, Me.更换操作员ToolStripMenuItem, Me.打印设置ToolStripMenuItem, Me.系统设置ToolStripMenuItem1, Me.结帐ToolStripMenuItem, Me.期初建帐ToolStripMenuItem, Me.系统日志ToolStripMenuItem, Me.检查更新ToolStripMenuItem, Me.使用帮助ToolStripMenuItem, Me.关于系统ToolStripMenuItem, Me.退出系统ToolStripMenuItem})
        Me.系统ToolStripMenuItem.Name = "系统ToolStripMenuItem"
        Me.系统ToolStripMenuItem.Size = New System.Drawing.Size(51, 24)
        Me.系统ToolStripMenuItem.Text = "系统"
        '
        '公司信息ToolStripMenuItem
        '
        Me.公司信息ToolStripMenuItem.Name = "公司信息ToolStripMenuItem"
        Me.公司信息ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.公司信息ToolStripMenuItem.Text = "公司信息"
        '
        '员工信息与权限ToolStripMenuItem
        '
        Me.员工信息与权限ToolStripMenuItem.Name = "员工信息与权限ToolStripMenuItem"
        Me.员工信息与权限ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.员工信息与权限ToolStripMenuItem.Text = "员工信息与权限"
        '
        '更换操作员ToolStripMenuItem
        '
        Me.更换操作员ToolStripMenuItem.Name = "更换操作员ToolStripMenuItem"
        Me.更换操作员ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.更换操作员ToolStripMenuItem.Text = "更换操作员"
        '
        '打印设置ToolStripMenuItem
        '
        Me.打印设置ToolStripMenuItem.Name = "打印设置ToolStripMenuItem"
        Me.打印设置ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.打印设置ToolStripMenuItem.Text = "打印设置"
        '
        '系统设置ToolStripMenuItem1
        '
        Me.系统设置ToolStripMenuItem1.Name = "系统设置ToolStripMenuItem1"
        Me.系统设置ToolStripMenuItem1.Size = New System.Drawing.Size(183, 24)
        Me.系统设置ToolStripMenuItem1.Text = "系统设置"
        '
        '结帐ToolStripMenuItem
        '
        Me.结帐ToolStripMenuItem.Name = "结帐ToolStripMenuItem"
        Me.结帐ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.结帐ToolStripMenuItem.Text = "结帐"
        '
        '期初建帐ToolStripMenuItem
        '
        Me.期初建帐ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.录入商品的期初库存成本单价ToolStripMenuItem, Me.录入客户的期初应收款ToolStripMenuItem, Me.录入供应商的期初应付款ToolStripMenuItem, Me.ToolStripMenuItem43, Me.结束期初ToolStripMenuItem})
        Me.期初建帐ToolStripMenuItem.Name = "期初建帐ToolStripMenuItem"
        Me.期初建帐ToolStripMenuItem.Size = New System.Drawing.Size(183, 24)
        Me.期初建帐ToolStripMenuItem.Text = "期初建帐"
        '
        '录入商品的期初库存成本单价ToolStripMenuItem
        '
        Me.录入商品的期初库存成本单价ToolStripMenuItem.Name = "录入商品的期初库存成本单价ToolStripMenuItem"
        Me.录入商品的期初库存成本单价ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.录入商品的期初库存成本单价ToolStripMenuItem.Text = "录入商品的期初库存、成本单价"
        '
        '录入客户的期初应收款ToolStripMenuItem
        '
        Me.录入客户的期初应收款ToolStripMenuItem.Name = "录入客户的期初应收款ToolStripMenuItem"
        Me.录入客户的期初应收款ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.录入客户的期初应收款ToolStripMenuItem.Text = "录入客户的期初应收款"
        '
        '录入供应商的期初应付款ToolStripMenuItem
        '
        Me.录入供应商的期初应付款ToolStripMenuItem.Name = "录入供应商的期初应付款ToolStripMenuItem"
        Me.录入供应商的期初应付款ToolStripMenuItem.Size = New System.Drawing.Size(288, 24)
        Me.录入供应商的期初应付款ToolStripMenuItem.Text = "录入供应商的期初应付款"
        '
        'ToolStripMenuItem43
        '
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        Me.ToolStripMenuItem43.Size = New System.Drawing.Size(285, 6)
        '
        '结束期初ToolStripMenuItem
        '
        Me.结束期初ToolStripMenuItem.Name = "结束期初ToolStripMenuItem"
    End Sub

End Class
