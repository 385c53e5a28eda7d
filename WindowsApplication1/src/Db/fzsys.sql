-- fzsys.sql: the empty settings (fzsys.mdb, CNsys) database of fzsale (SQLite syntax).
-- The OleDb stand-in opens a Jet "Data Source" file as a SQLite database; the build
-- (Db.targets) makes fzsys.mdb beside fzsale.exe from this text with: sqlite3 fzsys.mdb < fzsys.sql
-- Declared types map back to Jet types: DECIMAL = currency/number, DATETIME = date,
-- BIT = yes/no, INTEGER = long/counter, NVARCHAR/TEXT COLLATE NOCASE = text/memo
-- (compared without case, as Jet does), IMAGE = OLE object.
-- Tables and columns: those the program's SQL uses; seed rows: what the start-up and the windows need.

PRAGMA encoding = "UTF-8";
BEGIN TRANSACTION;
CREATE TABLE [新系统信息] (
  [参数名] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [值] TEXT COLLATE NOCASE DEFAULT ''
);
CREATE TABLE [零售功能设置] (
  [功能名称] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [快捷键] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [显示文字] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [显示方式] NVARCHAR(255) COLLATE NOCASE DEFAULT ''
);
CREATE TABLE [表格格式] (
  [名称] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [对齐] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [格式] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [列宽] INTEGER DEFAULT 0
);
CREATE TABLE [表格打印参数] (
  [项目] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [值] NVARCHAR(255) COLLATE NOCASE DEFAULT ''
);
CREATE TABLE [表格不打印项] (
  [不打印列名称] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [表格名称] NVARCHAR(255) COLLATE NOCASE DEFAULT ''
);
CREATE TABLE [临时单据] (
  [业务类型] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [仓库] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [单位名称] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [商品编号] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [尺码] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [颜色] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [生成日期] NVARCHAR(255) COLLATE NOCASE DEFAULT '',
  [序号] INTEGER DEFAULT 0,
  [折扣] DECIMAL DEFAULT 0,
  [数量] DECIMAL DEFAULT 0,
  [单价] DECIMAL DEFAULT 0,
  [退货] BIT DEFAULT 0
);
CREATE INDEX [ix_新系统信息_参数名] ON [新系统信息] ([参数名]);
CREATE INDEX [ix_临时单据_生成日期] ON [临时单据] ([生成日期],[序号]);

-- 新系统信息: read_gsxx uses a coded default for every name that has no row. Seeded here are the
-- names the start needs to find the main database and the till. 数据库路径 is left out on purpose:
-- without it read_gsxx takes the program folder, so fzdb.mdb beside fzsale.exe is opened.
INSERT INTO [新系统信息] ([参数名],[值]) VALUES ('DbType','access');
INSERT INTO [新系统信息] ([参数名],[值]) VALUES ('机器编号','01');
INSERT INTO [新系统信息] ([参数名],[值]) VALUES ('首次运行','0');
INSERT INTO [新系统信息] ([参数名],[值]) VALUES ('数据库升级','0');
INSERT INTO [新系统信息] ([参数名],[值]) VALUES ('SQLServerName','');
INSERT INTO [新系统信息] ([参数名],[值]) VALUES ('SQLDBname','');
INSERT INTO [新系统信息] ([参数名],[值]) VALUES ('SQLUsername','');
INSERT INTO [新系统信息] ([参数名],[值]) VALUES ('SQLPassword','');

-- 零售功能设置: the 43 defaults of frmset_LS Dgv_Init (captions, display mode, shortcut keys of the retail window).
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('业务模式【销售】','Ctrl + S','','销售 S');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('业务模式【退货】','Ctrl + B','','退货 B');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('选择业务员','Ctrl + W','','业务员:');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('选择出货仓库','Ctrl + K','','仓库:');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('录入单据备注','','','备注:');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('光标跳转到【编号/条码】框','F1','','F1');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('改变数量的默认状态','F2','','数量 F2');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('改变打印小票状态','','','打印小票');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('查看会员详情','Ctrl + Y','','');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('商品查询','F8','按钮','商品查询 F8');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('会员消费','F12','按钮','会员消费 F12');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('积分换购','Ctrl + Q','功能列表','积分换购 Ctrl + Q');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('会员欠款结算','Ctrl + D','功能列表','会员欠款结算 Ctrl + D');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('新增会员','Ctrl + N','功能列表','新增会员 Ctrl + N');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('新增商品','Ctrl + N','按钮','新增商品');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('查看活动','Ctrl + H','按钮','查看活动 Ctrl + H');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('更改数量','*','按钮','更改数量 *');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('单品打折','+','按钮','单价折扣 +');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('整单打折','F11','按钮','整单打折 F11');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('赠送商品','Ctrl + E','按钮','赠送商品 Ctrl + E');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('删除商品','F3','按钮','删除商品 F3');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('取消交易','F4','按钮','取消交易 F4');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('按单退货','Ctrl + L','按钮','按单退货 Ctrl + L');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('修改整单金额','Ctrl + J','按钮','修改整单金额 Ctrl + J');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('交易结算','=','按钮','交易结算 =');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('出金','F6','按钮','出金 F6');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('入金','F7','按钮','入金 F7');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('挂单','Ctrl + G','按钮','挂单 Ctrl + G');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('取单','Ctrl + T','按钮','取单 Ctrl + T');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('打开钱箱','F5','按钮','打开钱箱 F5');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('重复打印小票','Ctrl + P','按钮','重复打印小票 Ctrl + P');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('更换操作员','F9','按钮','更换操作员 F9');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('锁住屏幕','F2','按钮','锁住屏幕 F2');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('计算器','Ctrl + M','功能列表','计算器 Ctrl + M');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('查询零售记录','','功能列表','查询零售记录');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('查询出入金记录','','功能列表','查询出入金记录');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('交班报表','','功能列表','交班报表');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('设置外接设备','','按钮','设置外接设备');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('设置零售参数','','按钮','设置零售参数');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('更改会员密码','Ctrl + K','','更改会员密码 Ctrl + K');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('表格设置','','按钮','表格设置');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('功能列表','Alt + N','','功能列表 Alt + N');
INSERT INTO [零售功能设置] ([功能名称],[快捷键],[显示方式],[显示文字]) VALUES ('退出零售','Ctrl + X','按钮','退出零售 Ctrl + X');

-- 表格格式: alignment, format keyword and width of common grid columns (Read_DGV_Alig_Format_Width);
-- the six rows DbUpdate_Sys adds are included, so an upgrade finds them present.
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('单价','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('折后单价','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('零售价','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('进货价','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('批发价','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('会员价','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('吊牌价','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('成本单价','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('最后进货价','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('金额','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('成本金额','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('合计金额','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('零售价金额','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('优惠金额','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('毛利金额','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('返点金额','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('已收款','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('已付款','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('应收款','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('应付款','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('去零','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('卡内余额','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('消费累计金额','右','LOA_Str_dj_xsd',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('从预收款中扣除','右','LOA_Str_dj_xsd',90);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('从预付款中扣除','右','LOA_Str_dj_xsd',90);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('数量','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('合计数量','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('库存','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('盘点数量','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('盘点前数量','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('盈亏数量','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('报损数量','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('报溢数量','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('调拨数量','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('已退货数','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('积分点数','右','OC_format_Num',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('折扣','右','OC_format_ZK_Xsd',60);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('零售折扣','右','OC_format_ZK_Xsd',60);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('毛利率','右','OC_format_ZK_Xsd_Per',70);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('日期','中','OC_format_DateTime',140);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('当日流水号','中','OC_format_Lsh',80);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('商品编号','左','',100);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('商品名称','左','',150);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('单据编号','左','',130);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('助记码','左','',100);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('所属门店','中','',100);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('款式编码','左','',100);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('颜色','左','',60);
INSERT INTO [表格格式] ([名称],[对齐],[格式],[列宽]) VALUES ('尺码','左','',60);
COMMIT;
