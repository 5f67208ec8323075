-- Main database wjjxc.mdb (CNmain, UpDB and the copies of the same shape), as SQLite for the OLE DB stand-in.
-- Built with: sqlite3 wjjxc.mdb < wjjxc.sql. Mdl_软件更新.DbUpdate_Main runs on top and finds every table and column it adds.

CREATE TABLE [新商品信息] (
    [商品编号] TEXT COLLATE NOCASE,
    [条形码] TEXT COLLATE NOCASE,
    [商品名称] TEXT COLLATE NOCASE,
    [拼音编号] TEXT COLLATE NOCASE,
    [规格型号] TEXT COLLATE NOCASE,
    [货架号] TEXT COLLATE NOCASE,
    [类别] TEXT COLLATE NOCASE,
    [产地] TEXT COLLATE NOCASE,
    [品牌] TEXT COLLATE NOCASE,
    [商品简介] TEXT COLLATE NOCASE,
    [图片路径] TEXT COLLATE NOCASE,
    [单位] TEXT COLLATE NOCASE,
    [零售价] NUMERIC DEFAULT 0,
    [零售折扣] NUMERIC DEFAULT 0,
    [会员折扣] NUMERIC DEFAULT 0,
    [最低零售价] NUMERIC DEFAULT 0,
    [批发价1] NUMERIC DEFAULT 0,
    [批发价2] NUMERIC DEFAULT 0,
    [批发价3] NUMERIC DEFAULT 0,
    [进货价] NUMERIC DEFAULT 0,
    [最后进货价] NUMERIC DEFAULT 0,
    [会员价] NUMERIC DEFAULT 0,
    [成本单价] NUMERIC DEFAULT 0,
    [数量] NUMERIC DEFAULT 0,
    [商品箱装数量] NUMERIC DEFAULT 0,
    [库存指向商品编号] TEXT COLLATE NOCASE,
    [库存下限] NUMERIC DEFAULT 0,
    [库存上限] NUMERIC DEFAULT 0,
    [促销商品] BIT DEFAULT 0,
    [促销价] NUMERIC DEFAULT 0,
    [返点商品] BIT DEFAULT 0,
    [返点率] NUMERIC DEFAULT 0,
    [保质期] INT DEFAULT 0,
    [保质期单位] TEXT COLLATE NOCASE,
    [生产日期] DATETIME,
    [到期日期] DATETIME,
    [积分商品] BIT DEFAULT 0,
    [积分价] NUMERIC DEFAULT 0,
    [积分换购点数] NUMERIC DEFAULT 0,
    [限购商品] BIT DEFAULT 0,
    [限购数量] NUMERIC DEFAULT 0,
    [称重商品] BIT DEFAULT 0,
    [线上商品] BIT DEFAULT 0,
    [线上顺序] INT DEFAULT 0,
    [总销售数量] NUMERIC DEFAULT 0,
    [总进货数量] NUMERIC DEFAULT 0,
    [最后进货时间] TEXT COLLATE NOCASE,
    [最后销售时间] TEXT COLLATE NOCASE,
    [最后变更时间] TEXT COLLATE NOCASE,
    [建档时间] TEXT COLLATE NOCASE,
    [使用] BIT DEFAULT 0,
    [删除] BIT DEFAULT 0,
    [停用] BIT DEFAULT 0,
    [特价商品] BIT DEFAULT 0,
    [其它属性1] TEXT COLLATE NOCASE,
    [其它属性2] TEXT COLLATE NOCASE,
    [代销商品] BIT DEFAULT 0,
    [代销点数] NUMERIC DEFAULT 0
);

-- one row: the defaults the product form fills in (Class_SP.3)
CREATE TABLE [新商品信息默认值] (
    [商品编号] TEXT COLLATE NOCASE,
    [条形码] TEXT COLLATE NOCASE,
    [商品名称] TEXT COLLATE NOCASE,
    [拼音编号] TEXT COLLATE NOCASE,
    [规格型号] TEXT COLLATE NOCASE,
    [货架号] TEXT COLLATE NOCASE,
    [类别] TEXT COLLATE NOCASE,
    [产地] TEXT COLLATE NOCASE,
    [品牌] TEXT COLLATE NOCASE,
    [商品简介] TEXT COLLATE NOCASE,
    [图片路径] TEXT COLLATE NOCASE,
    [单位] TEXT COLLATE NOCASE,
    [零售价] NUMERIC DEFAULT 0,
    [零售折扣] NUMERIC DEFAULT 0,
    [最低零售价] NUMERIC DEFAULT 0,
    [批发价1] NUMERIC DEFAULT 0,
    [批发价2] NUMERIC DEFAULT 0,
    [批发价3] NUMERIC DEFAULT 0,
    [进货价] NUMERIC DEFAULT 0,
    [最后进货价] NUMERIC DEFAULT 0,
    [会员价] NUMERIC DEFAULT 0,
    [成本单价] NUMERIC DEFAULT 0,
    [数量] NUMERIC DEFAULT 0,
    [商品箱装数量] NUMERIC DEFAULT 0,
    [库存指向商品编号] TEXT COLLATE NOCASE,
    [库存下限] NUMERIC DEFAULT 0,
    [库存上限] NUMERIC DEFAULT 0,
    [促销商品] BIT DEFAULT 0,
    [促销价] NUMERIC DEFAULT 0,
    [返点商品] BIT DEFAULT 0,
    [返点率] NUMERIC DEFAULT 0,
    [保质期] INT DEFAULT 0,
    [保质期单位] TEXT COLLATE NOCASE,
    [生产日期] DATETIME,
    [到期日期] DATETIME,
    [积分商品] BIT DEFAULT 0,
    [积分价] NUMERIC DEFAULT 0,
    [限购商品] BIT DEFAULT 0,
    [限购数量] NUMERIC DEFAULT 0,
    [称重商品] BIT DEFAULT 0,
    [总销售数量] NUMERIC DEFAULT 0,
    [总进货数量] NUMERIC DEFAULT 0,
    [最后进货时间] TEXT COLLATE NOCASE,
    [最后销售时间] TEXT COLLATE NOCASE,
    [最后变更时间] TEXT COLLATE NOCASE,
    [建档时间] TEXT COLLATE NOCASE,
    [使用] BIT DEFAULT 0,
    [删除] BIT DEFAULT 0,
    [停用] BIT DEFAULT 0,
    [特价商品] BIT DEFAULT 0,
    [其它属性1] TEXT COLLATE NOCASE,
    [其它属性2] TEXT COLLATE NOCASE,
    [代销商品] BIT DEFAULT 0,
    [代销点数] NUMERIC DEFAULT 0
);

CREATE TABLE [新商品图片] (
    [商品编号] TEXT COLLATE NOCASE,
    [图片] BLOB
);

-- scanned pictures of a business document (UC_ywdj_pic_list, ywdj_pic.ywdj_save)
CREATE TABLE [单据图片] (
    [单据类型] TEXT COLLATE NOCASE,
    [单据编号] TEXT COLLATE NOCASE,
    [序号] INT DEFAULT 0,
    [图片] BLOB
);

CREATE TABLE [类别] (
    [顺序] INT DEFAULT 0,
    [类别] TEXT COLLATE NOCASE,
    [类别层次] INT DEFAULT 0,
    [项目] TEXT COLLATE NOCASE
);

CREATE TABLE [wj仓库] (
    [商品编号] TEXT COLLATE NOCASE,
    [仓库] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0
);

CREATE TABLE [wj批发单价] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [商品编号] TEXT COLLATE NOCASE,
    [客户编号] TEXT COLLATE NOCASE,
    [客户商品编号] TEXT COLLATE NOCASE,
    [单价] NUMERIC DEFAULT 0,
    [数量] NUMERIC DEFAULT 0,
    [日期] TEXT COLLATE NOCASE
);

CREATE TABLE [wj进货单价] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [商品编号] TEXT COLLATE NOCASE,
    [供应商编号] TEXT COLLATE NOCASE,
    [单价] NUMERIC DEFAULT 0,
    [数量] NUMERIC DEFAULT 0,
    [日期] TEXT COLLATE NOCASE
);

CREATE TABLE [分店价格表] (
    [商品编号] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [零售价] NUMERIC DEFAULT 0,
    [零售折扣] NUMERIC DEFAULT 0,
    [会员价] NUMERIC DEFAULT 0,
    [货架号] TEXT COLLATE NOCASE,
    [有效] BIT DEFAULT 0
);

CREATE TABLE [sp会员折扣] (
    [商品编号] TEXT COLLATE NOCASE,
    [会员类别] TEXT COLLATE NOCASE,
    [折扣] NUMERIC DEFAULT 0
);

CREATE TABLE [序列号] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [商品编号] TEXT COLLATE NOCASE,
    [序列号] TEXT COLLATE NOCASE,
    [进货日期] TEXT COLLATE NOCASE,
    [进货单号] TEXT COLLATE NOCASE,
    [供应商编号] TEXT COLLATE NOCASE,
    [供应商] TEXT COLLATE NOCASE,
    [销售日期] TEXT COLLATE NOCASE,
    [销售单号] TEXT COLLATE NOCASE,
    [客户编号] TEXT COLLATE NOCASE,
    [客户] TEXT COLLATE NOCASE,
    [销售类型] TEXT COLLATE NOCASE
);

CREATE TABLE [关联商品] (
    [主商品] TEXT COLLATE NOCASE,
    [关联商品] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0
);

CREATE TABLE [常用类] (
    [名称] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [序号] INT DEFAULT 0
);

CREATE TABLE [商品调拨数] (
    [商品编号] TEXT COLLATE NOCASE,
    [客户编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0
);

CREATE TABLE [会员限购商品] (
    [会员卡号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE
);

-- product lines carried with an export (Class_SP.5/.6); main db deletes by 商品编号
CREATE TABLE [单据] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [折扣] NUMERIC DEFAULT 0,
    [备注] TEXT COLLATE NOCASE
);

CREATE TABLE [库存动态表] (
    [单据编号] TEXT COLLATE NOCASE,
    [单位编号] TEXT COLLATE NOCASE,
    [单位名称] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [业务] TEXT COLLATE NOCASE,
    [仓库] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [成本单价] NUMERIC DEFAULT 0,
    [成本金额] NUMERIC DEFAULT 0,
    [工号] TEXT COLLATE NOCASE,
    [业务员] TEXT COLLATE NOCASE,
    [返点率] NUMERIC DEFAULT 0,
    [返点金额] NUMERIC DEFAULT 0,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [代销点数] NUMERIC DEFAULT 0,
    [代销金额] NUMERIC DEFAULT 0
);

CREATE TABLE [结帐表_商品] (
    [结帐日期] DATETIME,
    [商品编号] TEXT COLLATE NOCASE,
    [仓库] TEXT COLLATE NOCASE,
    [结余数量] NUMERIC DEFAULT 0,
    [结余金额] NUMERIC DEFAULT 0
);

CREATE TABLE [转仓单] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [审核时间] DATETIME,
    [转出仓库] TEXT COLLATE NOCASE,
    [转入仓库] TEXT COLLATE NOCASE,
    [合计数量] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [合计接收数] NUMERIC DEFAULT 0,
    [合计拒收数] NUMERIC DEFAULT 0,
    [商品编号] TEXT COLLATE NOCASE,
    [成本单价] NUMERIC DEFAULT 0,
    [数量] NUMERIC DEFAULT 0,
    [成本金额] NUMERIC DEFAULT 0,
    [接收数量] NUMERIC DEFAULT 0,
    [接收时间] TEXT COLLATE NOCASE,
    [接收备注] TEXT COLLATE NOCASE,
    [接收拒收工号] TEXT COLLATE NOCASE,
    [拒收数量] NUMERIC DEFAULT 0,
    [拒收时间] TEXT COLLATE NOCASE,
    [拒收原因] TEXT COLLATE NOCASE,
    [备注] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [作废] TEXT COLLATE NOCASE
);

CREATE TABLE [转仓待审核单] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [转出仓库] TEXT COLLATE NOCASE,
    [转入仓库] TEXT COLLATE NOCASE,
    [合计数量] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [商品编号] TEXT COLLATE NOCASE,
    [成本单价] NUMERIC DEFAULT 0,
    [数量] NUMERIC DEFAULT 0,
    [成本金额] NUMERIC DEFAULT 0,
    [备注] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE
);

-- 盘点待审核单 .. 调拨待审核单 (7 tables): the code names only 商品编号 (Class_SP.9 renumbering); 单据编号 added as the line key
-- 盘点单: one row per line with the document's header and totals (Class_SP.PDD_ADD, _DJStruct_PDD)
CREATE TABLE [盘点单] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [仓库] TEXT COLLATE NOCASE,
    [盘点方式] TEXT COLLATE NOCASE,
    [合计数量] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [合计盘点前数量] NUMERIC DEFAULT 0,
    [合计盘点前金额] NUMERIC DEFAULT 0,
    [合计盈亏数量] NUMERIC DEFAULT 0,
    [合计盈亏金额] NUMERIC DEFAULT 0,
    [商品编号] TEXT COLLATE NOCASE,
    [成本单价] NUMERIC DEFAULT 0,
    [数量] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [盘点前数量] NUMERIC DEFAULT 0,
    [盘点前金额] NUMERIC DEFAULT 0,
    [盈亏数量] NUMERIC DEFAULT 0,
    [盈亏金额] NUMERIC DEFAULT 0,
    [备注] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [作废] TEXT COLLATE NOCASE
);

CREATE TABLE [盘点待审核单] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE
);

CREATE TABLE [报损单] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE
);

CREATE TABLE [报损待审核单] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE
);

CREATE TABLE [报溢单] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE
);

CREATE TABLE [报溢待审核单] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE
);

CREATE TABLE [调拨单] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE
);

CREATE TABLE [调拨待审核单] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE
);

-- main code only deletes; columns follow SP_Pdflag_ADD(商品编号, 仓库)
CREATE TABLE [盘点过商品清单] (
    [商品编号] TEXT COLLATE NOCASE,
    [仓库] TEXT COLLATE NOCASE
);

CREATE TABLE [进货总表] (
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [业务类型] TEXT COLLATE NOCASE,
    [供应商编号] TEXT COLLATE NOCASE,
    [供应商流水号] INT DEFAULT 0,
    [当日流水号] INT DEFAULT 0,
    [仓库] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [合计数量] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [去零] NUMERIC DEFAULT 0,
    [已付款] NUMERIC DEFAULT 0,
    [应付款] NUMERIC DEFAULT 0,
    [付款期限] DATETIME,
    [结算方式] TEXT COLLATE NOCASE,
    [退货] TEXT COLLATE NOCASE,
    [作废] TEXT COLLATE NOCASE,
    [价格类型] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [打印] INT DEFAULT 0,
    [打印时间] TEXT COLLATE NOCASE
);

CREATE TABLE [进货明细表] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [折扣] NUMERIC DEFAULT 0,
    [折后单价] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [货架号] TEXT COLLATE NOCASE,
    [备注] TEXT COLLATE NOCASE,
    [序列号] TEXT COLLATE NOCASE,
    [生产日期] TEXT COLLATE NOCASE,
    [到期日期] TEXT COLLATE NOCASE,
    [保质期] INT DEFAULT 0,
    [保质期单位] TEXT COLLATE NOCASE
);

CREATE TABLE [进货待审核单总表] (
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [业务类型] TEXT COLLATE NOCASE,
    [供应商编号] TEXT COLLATE NOCASE,
    [供应商流水号] INT DEFAULT 0,
    [当日流水号] INT DEFAULT 0,
    [仓库] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [合计数量] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [去零] NUMERIC DEFAULT 0,
    [已付款] NUMERIC DEFAULT 0,
    [应付款] NUMERIC DEFAULT 0,
    [付款期限] DATETIME,
    [结算方式] TEXT COLLATE NOCASE,
    [退货] TEXT COLLATE NOCASE,
    [作废] TEXT COLLATE NOCASE,
    [价格类型] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [打印] INT DEFAULT 0,
    [打印时间] TEXT COLLATE NOCASE
);

CREATE TABLE [进货待审核单明细表] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [折扣] NUMERIC DEFAULT 0,
    [折后单价] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [货架号] TEXT COLLATE NOCASE,
    [备注] TEXT COLLATE NOCASE,
    [序列号] TEXT COLLATE NOCASE,
    [生产日期] TEXT COLLATE NOCASE,
    [到期日期] TEXT COLLATE NOCASE,
    [保质期] INT DEFAULT 0,
    [保质期单位] TEXT COLLATE NOCASE
);

CREATE TABLE [批发总表] (
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [业务类型] TEXT COLLATE NOCASE,
    [客户编号] TEXT COLLATE NOCASE,
    [客户流水号] INT DEFAULT 0,
    [当日流水号] INT DEFAULT 0,
    [仓库] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [业务员] TEXT COLLATE NOCASE,
    [合计数量] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [去零] NUMERIC DEFAULT 0,
    [已收款] NUMERIC DEFAULT 0,
    [应收款] NUMERIC DEFAULT 0,
    [收款期限] DATETIME,
    [合计成本金额] NUMERIC DEFAULT 0,
    [合计返点金额] NUMERIC DEFAULT 0,
    [合计代销金额] NUMERIC DEFAULT 0,
    [合计毛利金额] NUMERIC DEFAULT 0,
    [合计毛利率] NUMERIC DEFAULT 0,
    [结算方式] TEXT COLLATE NOCASE,
    [退货] TEXT COLLATE NOCASE,
    [作废] TEXT COLLATE NOCASE,
    [价格类型] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [打印] INT DEFAULT 0,
    [打印时间] TEXT COLLATE NOCASE,
    [提货进度] TEXT COLLATE NOCASE
);

CREATE TABLE [批发明细表] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [折扣] NUMERIC DEFAULT 0,
    [折后单价] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [备注] TEXT COLLATE NOCASE,
    [序列号] TEXT COLLATE NOCASE,
    [成本单价] NUMERIC DEFAULT 0,
    [成本金额] NUMERIC DEFAULT 0,
    [返点率] NUMERIC DEFAULT 0,
    [返点金额] NUMERIC DEFAULT 0,
    [代销点数] NUMERIC DEFAULT 0,
    [代销金额] NUMERIC DEFAULT 0,
    [毛利金额] NUMERIC DEFAULT 0,
    [毛利率] NUMERIC DEFAULT 0,
    [提货数量] NUMERIC DEFAULT 0,
    [提货日期] TEXT COLLATE NOCASE
);

CREATE TABLE [批发待审核单总表] (
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [业务类型] TEXT COLLATE NOCASE,
    [客户编号] TEXT COLLATE NOCASE,
    [客户流水号] INT DEFAULT 0,
    [当日流水号] INT DEFAULT 0,
    [仓库] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [业务员] TEXT COLLATE NOCASE,
    [合计数量] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [去零] NUMERIC DEFAULT 0,
    [已收款] NUMERIC DEFAULT 0,
    [应收款] NUMERIC DEFAULT 0,
    [收款期限] DATETIME,
    [合计成本金额] NUMERIC DEFAULT 0,
    [合计返点金额] NUMERIC DEFAULT 0,
    [合计代销金额] NUMERIC DEFAULT 0,
    [合计毛利金额] NUMERIC DEFAULT 0,
    [合计毛利率] NUMERIC DEFAULT 0,
    [结算方式] TEXT COLLATE NOCASE,
    [退货] TEXT COLLATE NOCASE,
    [作废] TEXT COLLATE NOCASE,
    [价格类型] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [打印] INT DEFAULT 0,
    [打印时间] TEXT COLLATE NOCASE,
    [提货进度] TEXT COLLATE NOCASE
);

CREATE TABLE [批发待审核单明细表] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [折扣] NUMERIC DEFAULT 0,
    [折后单价] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [备注] TEXT COLLATE NOCASE,
    [序列号] TEXT COLLATE NOCASE,
    [成本单价] NUMERIC DEFAULT 0,
    [成本金额] NUMERIC DEFAULT 0,
    [返点率] NUMERIC DEFAULT 0,
    [返点金额] NUMERIC DEFAULT 0,
    [代销点数] NUMERIC DEFAULT 0,
    [代销金额] NUMERIC DEFAULT 0,
    [毛利金额] NUMERIC DEFAULT 0,
    [毛利率] NUMERIC DEFAULT 0,
    [提货数量] NUMERIC DEFAULT 0,
    [提货日期] TEXT COLLATE NOCASE
);

CREATE TABLE [提货进度表] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据类型] TEXT COLLATE NOCASE,
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [日期] TEXT COLLATE NOCASE,
    [保存时间] DATETIME,
    [备注] TEXT COLLATE NOCASE,
    [批发id] INT DEFAULT 0
);

CREATE TABLE [收款单] (
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [单据类型] TEXT COLLATE NOCASE,
    [单据类型_单据编号] TEXT COLLATE NOCASE,
    [单位类型] TEXT COLLATE NOCASE,
    [单位类型_单位编号] TEXT COLLATE NOCASE,
    [单据金额] NUMERIC DEFAULT 0,
    [收款金额] NUMERIC DEFAULT 0,
    [去零金额] NUMERIC DEFAULT 0,
    [从预收款中扣除] NUMERIC DEFAULT 0,
    [结算方式] TEXT COLLATE NOCASE,
    [经手人] TEXT COLLATE NOCASE,
    [备注] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [作废] TEXT COLLATE NOCASE,
    [操作说明] TEXT COLLATE NOCASE
);

CREATE TABLE [收款单明细] (
    [单据编号] TEXT COLLATE NOCASE,
    [序号] INT DEFAULT 0,
    [日期] DATETIME,
    [收款期限] TEXT COLLATE NOCASE,
    [总金额] NUMERIC DEFAULT 0,
    [原欠款金额] NUMERIC DEFAULT 0,
    [本次收款] NUMERIC DEFAULT 0,
    [本次去零] NUMERIC DEFAULT 0,
    [余下欠款] NUMERIC DEFAULT 0,
    [业务类型] TEXT COLLATE NOCASE,
    [业务类型_单据编号] TEXT COLLATE NOCASE
);

CREATE TABLE [付款单] (
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [单据类型] TEXT COLLATE NOCASE,
    [单据类型_单据编号] TEXT COLLATE NOCASE,
    [单位类型] TEXT COLLATE NOCASE,
    [单位类型_单位编号] TEXT COLLATE NOCASE,
    [单据金额] NUMERIC DEFAULT 0,
    [付款金额] NUMERIC DEFAULT 0,
    [去零金额] NUMERIC DEFAULT 0,
    [从预付款中扣除] NUMERIC DEFAULT 0,
    [结算方式] TEXT COLLATE NOCASE,
    [经手人] TEXT COLLATE NOCASE,
    [备注] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [作废] TEXT COLLATE NOCASE,
    [操作说明] TEXT COLLATE NOCASE
);

CREATE TABLE [付款单明细] (
    [单据编号] TEXT COLLATE NOCASE,
    [序号] INT DEFAULT 0,
    [日期] DATETIME,
    [付款期限] TEXT COLLATE NOCASE,
    [总金额] NUMERIC DEFAULT 0,
    [原欠款金额] NUMERIC DEFAULT 0,
    [本次付款] NUMERIC DEFAULT 0,
    [本次去零] NUMERIC DEFAULT 0,
    [余下欠款] NUMERIC DEFAULT 0,
    [业务类型] TEXT COLLATE NOCASE,
    [业务类型_单据编号] TEXT COLLATE NOCASE
);

CREATE TABLE [费用支出] (
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [制单人] TEXT COLLATE NOCASE,
    [经手人] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [合计金额] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [结算方式] TEXT COLLATE NOCASE,
    [发票单号] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [费用类别] TEXT COLLATE NOCASE,
    [摘要] TEXT COLLATE NOCASE
);

CREATE TABLE [其它收入] (
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [制单人] TEXT COLLATE NOCASE,
    [经手人] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [合计金额] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [结算方式] TEXT COLLATE NOCASE,
    [发票单号] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [收入类别] TEXT COLLATE NOCASE,
    [摘要] TEXT COLLATE NOCASE
);

CREATE TABLE [客户信息] (
    [客户编号] TEXT COLLATE NOCASE,
    [客户] TEXT COLLATE NOCASE,
    [类别] TEXT COLLATE NOCASE,
    [联系人1] TEXT COLLATE NOCASE,
    [联系人2] TEXT COLLATE NOCASE,
    [联系人3] TEXT COLLATE NOCASE,
    [电话] TEXT COLLATE NOCASE,
    [手机] TEXT COLLATE NOCASE,
    [传真] TEXT COLLATE NOCASE,
    [email] TEXT COLLATE NOCASE,
    [http] TEXT COLLATE NOCASE,
    [qq] TEXT COLLATE NOCASE,
    [邮编] TEXT COLLATE NOCASE,
    [地址] TEXT COLLATE NOCASE,
    [开户行1] TEXT COLLATE NOCASE,
    [开户行2] TEXT COLLATE NOCASE,
    [开户行3] TEXT COLLATE NOCASE,
    [开户行4] TEXT COLLATE NOCASE,
    [帐号1] TEXT COLLATE NOCASE,
    [帐号2] TEXT COLLATE NOCASE,
    [帐号3] TEXT COLLATE NOCASE,
    [帐号4] TEXT COLLATE NOCASE,
    [税号] TEXT COLLATE NOCASE,
    [流水号] INT DEFAULT 0,
    [备注] TEXT COLLATE NOCASE,
    [货款结算方式] TEXT COLLATE NOCASE,
    [发货方式] TEXT COLLATE NOCASE,
    [经营范围] TEXT COLLATE NOCASE,
    [信用等级] TEXT COLLATE NOCASE,
    [总金额] NUMERIC DEFAULT 0,
    [总收款] NUMERIC DEFAULT 0,
    [总预收] NUMERIC DEFAULT 0,
    [总去零] NUMERIC DEFAULT 0,
    [应收账款] NUMERIC DEFAULT 0,
    [欠款期限] NUMERIC DEFAULT 0,
    [欠款上限] NUMERIC DEFAULT 0,
    [单价取值] TEXT COLLATE NOCASE,
    [优先使用记忆的单价] TEXT COLLATE NOCASE,
    [停用] BIT DEFAULT 0
);

CREATE TABLE [供应商信息] (
    [供应商编号] TEXT COLLATE NOCASE,
    [供应商] TEXT COLLATE NOCASE,
    [类别] TEXT COLLATE NOCASE,
    [联系人1] TEXT COLLATE NOCASE,
    [联系人2] TEXT COLLATE NOCASE,
    [联系人3] TEXT COLLATE NOCASE,
    [电话] TEXT COLLATE NOCASE,
    [手机] TEXT COLLATE NOCASE,
    [传真] TEXT COLLATE NOCASE,
    [email] TEXT COLLATE NOCASE,
    [http] TEXT COLLATE NOCASE,
    [qq] TEXT COLLATE NOCASE,
    [邮编] TEXT COLLATE NOCASE,
    [地址] TEXT COLLATE NOCASE,
    [开户行1] TEXT COLLATE NOCASE,
    [开户行2] TEXT COLLATE NOCASE,
    [开户行3] TEXT COLLATE NOCASE,
    [开户行4] TEXT COLLATE NOCASE,
    [帐号1] TEXT COLLATE NOCASE,
    [帐号2] TEXT COLLATE NOCASE,
    [帐号3] TEXT COLLATE NOCASE,
    [帐号4] TEXT COLLATE NOCASE,
    [税号] TEXT COLLATE NOCASE,
    [流水号] INT DEFAULT 0,
    [备注] TEXT COLLATE NOCASE,
    [货款结算方式] TEXT COLLATE NOCASE,
    [发货方式] TEXT COLLATE NOCASE,
    [经营范围] TEXT COLLATE NOCASE,
    [信用等级] TEXT COLLATE NOCASE,
    [总金额] NUMERIC DEFAULT 0,
    [总付款] NUMERIC DEFAULT 0,
    [总预付] NUMERIC DEFAULT 0,
    [总去零] NUMERIC DEFAULT 0,
    [应付账款] NUMERIC DEFAULT 0,
    [付款期限] NUMERIC DEFAULT 0,
    [停用] BIT DEFAULT 0
);

CREATE TABLE [零售总表] (
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [退货] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [仓库] TEXT COLLATE NOCASE,
    [结算方式] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [业务员] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [会员卡号] TEXT COLLATE NOCASE,
    [找零方式] TEXT COLLATE NOCASE,
    [找零卡号] TEXT COLLATE NOCASE,
    [合计零售价金额] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [合计优惠金额] NUMERIC DEFAULT 0,
    [合计数量] NUMERIC DEFAULT 0,
    [合计商品种类] NUMERIC DEFAULT 0,
    [合计成本金额] NUMERIC DEFAULT 0,
    [合计返点金额] NUMERIC DEFAULT 0,
    [合计代销金额] NUMERIC DEFAULT 0,
    [合计返点商品合计金额] NUMERIC DEFAULT 0,
    [合计毛利金额] NUMERIC DEFAULT 0,
    [合计毛利率] NUMERIC DEFAULT 0,
    [客户给付] NUMERIC DEFAULT 0,
    [找零金额] NUMERIC DEFAULT 0,
    [本单积分] NUMERIC DEFAULT 0,
    [活动类型] TEXT COLLATE NOCASE,
    [活动名称] TEXT COLLATE NOCASE,
    [会员欠款] BIT DEFAULT 0,
    [打印] INT DEFAULT 0,
    [打印时间] TEXT COLLATE NOCASE
);

CREATE TABLE [零售明细表] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [折扣] NUMERIC DEFAULT 0,
    [折后单价] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [优惠金额] NUMERIC DEFAULT 0,
    [成本单价] NUMERIC DEFAULT 0,
    [成本金额] NUMERIC DEFAULT 0,
    [毛利金额] NUMERIC DEFAULT 0,
    [毛利率] NUMERIC DEFAULT 0,
    [已退货数] NUMERIC DEFAULT 0,
    [商品返点率] NUMERIC DEFAULT 0,
    [商品返点金额] NUMERIC DEFAULT 0,
    [代销点数] NUMERIC DEFAULT 0,
    [代销金额] NUMERIC DEFAULT 0,
    [零售价] NUMERIC DEFAULT 0,
    [零售价金额] NUMERIC DEFAULT 0,
    [序列号] TEXT COLLATE NOCASE,
    [活动名称] TEXT COLLATE NOCASE,
    [活动类型] TEXT COLLATE NOCASE
);

CREATE TABLE [出入金记录] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据类型] TEXT COLLATE NOCASE,
    [单据类型_单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [工号] TEXT COLLATE NOCASE,
    [业务员] TEXT COLLATE NOCASE,
    [会员卡号] TEXT COLLATE NOCASE,
    [结算方式] TEXT COLLATE NOCASE,
    [金额] NUMERIC DEFAULT 0,
    [备注] TEXT COLLATE NOCASE,
    [经手人] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE
);

CREATE TABLE [挂单总表] (
    [单据编号] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [客户名称] TEXT COLLATE NOCASE,
    [原单号] TEXT COLLATE NOCASE,
    [挂单备注] TEXT COLLATE NOCASE,
    [取单日期] DATETIME,
    [挂单日期] DATETIME,
    [合计数量] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [会员卡号] TEXT COLLATE NOCASE,
    [会员信息] TEXT COLLATE NOCASE,
    [仓库] TEXT COLLATE NOCASE,
    [单据备注] TEXT COLLATE NOCASE,
    [退货] BIT DEFAULT 0,
    [业务员] TEXT COLLATE NOCASE,
    [交易折扣] NUMERIC DEFAULT 0,
    [工号] TEXT COLLATE NOCASE
);

CREATE TABLE [挂单明细表] (
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [折扣] NUMERIC DEFAULT 0,
    [活动名称] TEXT COLLATE NOCASE,
    [活动类型] TEXT COLLATE NOCASE
);

CREATE TABLE [零售预订单] (
    [单据编号] TEXT COLLATE NOCASE,
    [金额] NUMERIC DEFAULT 0,
    [客户] TEXT COLLATE NOCASE,
    [预订单号] TEXT COLLATE NOCASE,
    [取单时间] DATETIME,
    [备注] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [取单状态] BIT DEFAULT 0
);

CREATE TABLE [异常结算单据] (
    [业务类型] TEXT COLLATE NOCASE,
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [原单价] NUMERIC DEFAULT 0,
    [原折扣] NUMERIC DEFAULT 0,
    [新单价] NUMERIC DEFAULT 0,
    [新折扣] NUMERIC DEFAULT 0,
    [事件说明] TEXT COLLATE NOCASE
);

CREATE TABLE [IC卡] (
    [卡号] TEXT COLLATE NOCASE,
    [金额] NUMERIC DEFAULT 0,
    [最新消费日期] DATETIME
);

CREATE TABLE [结算方式] (
    [顺序] INT DEFAULT 0,
    [名称] TEXT COLLATE NOCASE,
    [金额] NUMERIC DEFAULT 0
);

CREATE TABLE [商品促销单总表] (
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [起始时间] DATETIME,
    [终止时间] DATETIME,
    [商品种类] NUMERIC DEFAULT 0,
    [合计数量] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [单据备注] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [促销门店] TEXT COLLATE NOCASE,
    [有效] BIT DEFAULT 0,
    [只限会员参加] BIT DEFAULT 0,
    [合计已销售数量] NUMERIC DEFAULT 0,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE
);

CREATE TABLE [商品促销单明细表] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [折扣] NUMERIC DEFAULT 0,
    [折后单价] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [备注] TEXT COLLATE NOCASE,
    [已销售数量] NUMERIC DEFAULT 0
);

CREATE TABLE [零售活动] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [参加顺序] INT DEFAULT 0,
    [活动类型] TEXT COLLATE NOCASE,
    [活动名称] TEXT COLLATE NOCASE,
    [活动详情] TEXT COLLATE NOCASE,
    [起始时间] DATETIME,
    [终止时间] DATETIME,
    [活动范围] TEXT COLLATE NOCASE,
    [活动要求] INT DEFAULT 0,
    [满足金额] NUMERIC DEFAULT 0,
    [满足商品编号] TEXT COLLATE NOCASE,
    [满足数量] NUMERIC DEFAULT 0,
    [活动金额] NUMERIC DEFAULT 0,
    [活动折扣] NUMERIC DEFAULT 0,
    [活动商品编号] TEXT COLLATE NOCASE,
    [活动数量] NUMERIC DEFAULT 0,
    [商品类别] TEXT COLLATE NOCASE,
    [停止] BIT DEFAULT 0
);

CREATE TABLE [零售活动_捆绑销售] (
    [活动名称] TEXT COLLATE NOCASE,
    [活动商品编号] TEXT COLLATE NOCASE,
    [活动数量] NUMERIC DEFAULT 0,
    [活动单价] NUMERIC DEFAULT 0,
    [活动折扣] NUMERIC DEFAULT 0,
    [类别] TEXT COLLATE NOCASE
);

CREATE TABLE [hdtime] (
    [hdtype] TEXT COLLATE NOCASE,
    [mc] TEXT COLLATE NOCASE,
    [hdzxtype] TEXT COLLATE NOCASE,
    [sjfw_sj_start] DATETIME,
    [sjfw_sj_end] DATETIME,
    [day_cxrq_start] DATETIME,
    [day_cxrq_end] DATETIME,
    [day_mtsj_start] DATETIME,
    [day_mtsj_end] DATETIME,
    [week_cxrq_start] DATETIME,
    [week_cxrq_end] DATETIME,
    [week_num] TEXT COLLATE NOCASE,
    [week_mtsj_start] DATETIME,
    [week_mtsj_end] DATETIME,
    [month_cxrq_start] DATETIME,
    [month_cxrq_end] DATETIME,
    [month_zxrq_start] INT DEFAULT 0,
    [month_zxrq_end] INT DEFAULT 0,
    [month_mtsj_start] DATETIME,
    [month_mtsj_end] DATETIME,
    [readme] TEXT COLLATE NOCASE
);

CREATE TABLE [赠品总表] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据编号] TEXT COLLATE NOCASE,
    [会员卡号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [金额] NUMERIC DEFAULT 0
);

CREATE TABLE [赠品清单] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据编号] TEXT COLLATE NOCASE,
    [会员卡号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0
);

CREATE TABLE [代金券] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [券号码] TEXT COLLATE NOCASE,
    [金额] NUMERIC DEFAULT 0,
    [余额] NUMERIC DEFAULT 0,
    [使用方式] TEXT COLLATE NOCASE,
    [状态] TEXT COLLATE NOCASE,
    [有效期起始] DATETIME,
    [有效期结束] DATETIME,
    [仅限会员使用] BIT DEFAULT 0,
    [最低消费金额] NUMERIC DEFAULT 0,
    [最近使用日期] DATETIME,
    [添加日期] DATETIME,
    [添加工号] TEXT COLLATE NOCASE,
    [来源] TEXT COLLATE NOCASE,
    [来源单据编号] TEXT COLLATE NOCASE
);

CREATE TABLE [代金券使用记录] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [券号码] TEXT COLLATE NOCASE,
    [单据编号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [金额] NUMERIC DEFAULT 0,
    [会员卡号] TEXT COLLATE NOCASE
);

CREATE TABLE [代金券赠送] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [活动类型] TEXT COLLATE NOCASE,
    [消费金额] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [天数] INT DEFAULT 0,
    [使用方式] TEXT COLLATE NOCASE,
    [最低消费金额] NUMERIC DEFAULT 0,
    [仅限会员使用] BIT DEFAULT 0,
    [停用] BIT DEFAULT 0
);

CREATE TABLE [会员信息] (
    [会员卡号] TEXT COLLATE NOCASE,
    [姓名] TEXT COLLATE NOCASE,
    [折扣] NUMERIC DEFAULT 0,
    [证件号] TEXT COLLATE NOCASE,
    [出生日期] TEXT COLLATE NOCASE,
    [联系电话] TEXT COLLATE NOCASE,
    [手机] TEXT COLLATE NOCASE,
    [联系地址] TEXT COLLATE NOCASE,
    [email] TEXT COLLATE NOCASE,
    [qq] TEXT COLLATE NOCASE,
    [会员类别] TEXT COLLATE NOCASE,
    [卡密码] TEXT COLLATE NOCASE,
    [停用] BIT DEFAULT 0,
    [不享受优惠] BIT DEFAULT 0,
    [卡内余额] NUMERIC DEFAULT 0,
    [零售未付欠款] NUMERIC DEFAULT 0,
    [透支金额] NUMERIC DEFAULT 0,
    [备注] TEXT COLLATE NOCASE,
    [建卡日期] DATETIME,
    [消费次数] INT DEFAULT 0,
    [最新消费日期] DATETIME,
    [消费累计金额] NUMERIC DEFAULT 0,
    [最高消费金额] NUMERIC DEFAULT 0,
    [返点商品返点累计金额] NUMERIC DEFAULT 0,
    [返点商品消费累计金额] NUMERIC DEFAULT 0,
    [积分点数] NUMERIC DEFAULT 0,
    [累计积分] NUMERIC DEFAULT 0,
    [设有消费次数] BIT DEFAULT 0,
    [允许消费次数] INT DEFAULT 0,
    [设有消费时间] BIT DEFAULT 0,
    [起始消费时间] DATETIME,
    [终止消费时间] DATETIME,
    [密码验证方式] TEXT COLLATE NOCASE,
    [微信会员] TEXT COLLATE NOCASE,
    [wxopenid] TEXT COLLATE NOCASE,
    [fwh_openid] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [推荐人] TEXT COLLATE NOCASE
);

CREATE TABLE [会员类别] (
    [类别名称] TEXT COLLATE NOCASE,
    [折扣] NUMERIC DEFAULT 0
);

CREATE TABLE [会员积分表] (
    [会员卡号] TEXT COLLATE NOCASE,
    [积分变化] NUMERIC DEFAULT 0,
    [日期] DATETIME,
    [业务] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [备注] TEXT COLLATE NOCASE
);

CREATE TABLE [会员充值记录表] (
    [单据编号] TEXT COLLATE NOCASE,
    [会员卡号] TEXT COLLATE NOCASE,
    [日期] DATETIME,
    [金额] NUMERIC DEFAULT 0,
    [结余] NUMERIC DEFAULT 0,
    [经手人] TEXT COLLATE NOCASE,
    [制单人] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE,
    [备注] TEXT COLLATE NOCASE
);

CREATE TABLE [类别积分设置表] (
    [项目] TEXT COLLATE NOCASE,
    [类别编号] TEXT COLLATE NOCASE,
    [积分比率] NUMERIC DEFAULT 0
);

CREATE TABLE [微信小程序客户供应商登录] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [帐号] TEXT COLLATE NOCASE,
    [密码] TEXT COLLATE NOCASE,
    [呢称] TEXT COLLATE NOCASE,
    [停用] BIT DEFAULT 0,
    [帐号永久有效] BIT DEFAULT 0,
    [帐号有效时间起始] DATETIME,
    [帐号有效时间终止] DATETIME,
    [身份类型] TEXT COLLATE NOCASE,
    [单位编号] TEXT COLLATE NOCASE,
    [单位名称] TEXT COLLATE NOCASE,
    [客户允许查看批销单] BIT DEFAULT 0,
    [客户查看历史单据天数] INT DEFAULT 0,
    [客户允许录入批销单] BIT DEFAULT 0,
    [批销商品类型] TEXT COLLATE NOCASE,
    [批销商品] TEXT COLLATE NOCASE,
    [供应商允许查看项目] TEXT COLLATE NOCASE,
    [供应商统计销售天数] INT DEFAULT 0,
    [批销显示单价] BIT DEFAULT 0
);

CREATE TABLE [微信小程序会员登录] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [hy_enter_all] TEXT COLLATE NOCASE,
    [会员类别] TEXT COLLATE NOCASE,
    [停用] BIT DEFAULT 0,
    [帐号永久有效] BIT DEFAULT 0,
    [帐号有效时间起始] DATETIME,
    [帐号有效时间终止] DATETIME,
    [报表天数] INT DEFAULT 1,
    [查看消费记录] BIT DEFAULT 0,
    [查看余额变化记录] BIT DEFAULT 0,
    [查看积分变化记录] BIT DEFAULT 0,
    [查看店内商品] BIT DEFAULT 0,
    [查看商品零售价] BIT DEFAULT 0,
    [查看商品类型] TEXT COLLATE NOCASE,
    [查看商品] TEXT COLLATE NOCASE
);

CREATE TABLE [微信小程序商家信息] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [序号] INT DEFAULT 0,
    [标题] TEXT COLLATE NOCASE,
    [内容] TEXT COLLATE NOCASE
);

CREATE TABLE [单据待处理导入汇总] (
    [单据编号] TEXT COLLATE NOCASE,
    [业务类型] TEXT COLLATE NOCASE,
    [传入时间] DATETIME,
    [传入帐号] TEXT COLLATE NOCASE,
    [单位编号] TEXT COLLATE NOCASE,
    [仓库] TEXT COLLATE NOCASE,
    [合计数量] NUMERIC DEFAULT 0,
    [合计金额] NUMERIC DEFAULT 0,
    [备注] TEXT COLLATE NOCASE
);

CREATE TABLE [单据待处理导入明细] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [业务类型] TEXT COLLATE NOCASE,
    [单据编号] TEXT COLLATE NOCASE,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [折扣] NUMERIC DEFAULT 0,
    [金额] NUMERIC DEFAULT 0,
    [备注] TEXT COLLATE NOCASE,
    [数量2] NUMERIC DEFAULT 0
);

CREATE TABLE [微商城_订单总表] (
    [单据编号] TEXT COLLATE NOCASE,
    [书单单据编号] TEXT COLLATE NOCASE,
    [书单名称] TEXT COLLATE NOCASE,
    [学校] TEXT COLLATE NOCASE,
    [学生年级] TEXT COLLATE NOCASE,
    [学生班级] TEXT COLLATE NOCASE,
    [学生姓名] TEXT COLLATE NOCASE,
    [学生电话] TEXT COLLATE NOCASE,
    [锁单] INT DEFAULT 0,
    [锁单时间] TEXT COLLATE NOCASE
);

CREATE TABLE [书单总表] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据编号] TEXT COLLATE NOCASE,
    [书单名称] TEXT COLLATE NOCASE,
    [配送方式] TEXT COLLATE NOCASE,
    [购买要求] INT DEFAULT 0,
    [勾选状态] INT DEFAULT 0,
    [配送电话] TEXT COLLATE NOCASE,
    [配送地址] TEXT COLLATE NOCASE,
    [配送联系人] TEXT COLLATE NOCASE,
    [配送时间] TEXT COLLATE NOCASE,
    [运费] NUMERIC DEFAULT 0,
    [提货地址] TEXT COLLATE NOCASE,
    [提货电话] TEXT COLLATE NOCASE,
    [提货联系人] TEXT COLLATE NOCASE,
    [学校] TEXT COLLATE NOCASE,
    [年级] TEXT COLLATE NOCASE,
    [班级] TEXT COLLATE NOCASE,
    [活动起始时间] DATETIME,
    [活动终止时间] DATETIME,
    [更新时间] DATETIME,
    [备注] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [仓库] TEXT COLLATE NOCASE
);

CREATE TABLE [书单明细表] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [单据编号] TEXT COLLATE NOCASE,
    [顺序] INT DEFAULT 0,
    [商品编号] TEXT COLLATE NOCASE,
    [单价] NUMERIC DEFAULT 0,
    [限购数量] NUMERIC DEFAULT 0
);

CREATE TABLE [授权码] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [授权码] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [创建时间] TEXT COLLATE NOCASE,
    [使用时间] TEXT COLLATE NOCASE
);

CREATE TABLE [门店信息] (
    [编号] TEXT COLLATE NOCASE,
    [名称] TEXT COLLATE NOCASE
);

CREATE TABLE [仓库信息] (
    [顺序] INT DEFAULT 0,
    [名称] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE
);

CREATE TABLE [默认机器信息] (
    [机器编号] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [零售仓库] TEXT COLLATE NOCASE,
    [批发仓库] TEXT COLLATE NOCASE,
    [进货仓库] TEXT COLLATE NOCASE
);

-- current serial number per document type (GetORSet_New_Djbh)
CREATE TABLE [单据编号定义] (
    [单据类型] TEXT COLLATE NOCASE,
    [当前流水号] INT DEFAULT 0
);

-- one row: today's purchase and wholesale serials and their dates
CREATE TABLE [当日流水号] (
    [进货当日流水号] INT DEFAULT 0,
    [进货日期] DATETIME,
    [批发当日流水号] INT DEFAULT 0,
    [批发日期] DATETIME
);

CREATE TABLE [新系统设置] (
    [参数名] TEXT COLLATE NOCASE,
    [值] TEXT COLLATE NOCASE
);

CREATE TABLE [版本表] (
    [版本号] TEXT COLLATE NOCASE,
    [备注] TEXT COLLATE NOCASE
);

CREATE TABLE [系统操作记录] (
    [时间] DATETIME,
    [工号] TEXT COLLATE NOCASE,
    [操作内容] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [机器编号] TEXT COLLATE NOCASE
);

CREATE TABLE [单据操作记录] (
    [单据类型] TEXT COLLATE NOCASE,
    [单据编号] TEXT COLLATE NOCASE,
    [操作] TEXT COLLATE NOCASE,
    [说明] TEXT COLLATE NOCASE,
    [工号] TEXT COLLATE NOCASE,
    [时间] DATETIME
);

-- staff who sign in (MyYgxx): 查看门店 = further stores, comma list; 管理员 holds every right but no 禁… one
CREATE TABLE [员工信息] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [工号] TEXT COLLATE NOCASE,
    [姓名] TEXT COLLATE NOCASE,
    [密码] TEXT COLLATE NOCASE,
    [门店名称] TEXT COLLATE NOCASE,
    [查看门店] TEXT COLLATE NOCASE,
    [管理员] BIT DEFAULT 0,
    [停用] BIT DEFAULT 0
);

-- one row per right a non-administrator holds (the names OC_Check_Ygqx asks for)
CREATE TABLE [员工权限] (
    [id] INTEGER PRIMARY KEY AUTOINCREMENT,
    [工号] TEXT COLLATE NOCASE,
    [权限] TEXT COLLATE NOCASE
);

-- ---------------------------------------------------------------- seed rows
-- One store, its warehouse, and machine 01 (the default 机器编号) pointing at both:
-- Read_Jqbh_Default_Info reads 默认机器信息 for OC_Curr_jqbh to set the current store and warehouses.
INSERT INTO [门店信息] ([编号], [名称]) VALUES ('01', '总店');
INSERT INTO [仓库信息] ([顺序], [名称], [门店名称]) VALUES (1, '主仓库', '总店');
INSERT INTO [默认机器信息] ([机器编号], [门店名称], [零售仓库], [批发仓库], [进货仓库]) VALUES ('01', '总店', '主仓库', '主仓库', '主仓库');

-- Payment methods the code names as its built-in defaults (现金 for walk-in sales, 会员卡 for members).
INSERT INTO [结算方式] ([顺序], [名称], [金额]) VALUES (1, '现金', 0);
INSERT INTO [结算方式] ([顺序], [名称], [金额]) VALUES (2, '会员卡', 0);

-- Document numbering: one row per document type, counters at 0. GetORSet_New_Djbh adds a missing row itself, but the
-- old-data import only updates rows by 单据类型; 当日流水号 is read and updated without a WHERE: exactly one row.
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('零售单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('零售退货单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('批发单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('批发待审核单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('销售差价调整单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('进货单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('进货待审核单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('进货差价调整单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('盘点单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('盘点待审核单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('转仓单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('转仓待审核单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('报损单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('报损待审核单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('报溢单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('报溢待审核单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('调拨单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('调拨待审核单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('促销单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('收款单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('预收款单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('付款单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('预付款单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('会员充值单', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('IC卡充值', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('出金', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('入金', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('其它收入', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('费用支出', 0);
INSERT INTO [单据编号定义] ([单据类型], [当前流水号]) VALUES ('期初建帐', 0);
INSERT INTO [当日流水号] ([进货当日流水号], [进货日期], [批发当日流水号], [批发日期]) VALUES (0, '1901-01-01 00:00:00', 0, '1901-01-01 00:00:00');

-- The administrator: 工号 0001, empty password, 管理员 set (every right except the 禁… ones), no extra stores.
INSERT INTO [员工信息] ([工号], [姓名], [密码], [门店名称], [查看门店], [管理员], [停用]) VALUES ('0001', '管理员', '', '总店', '', 1, 0);
