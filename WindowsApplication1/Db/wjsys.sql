-- System database wjsys.mdb (CNsys; DbUpdate_Sys opens it as CN_ut), as SQLite for the OLE DB stand-in.
-- Built with: sqlite3 wjsys.mdb < wjsys.sql. Settings fall back to their defaults and DbUpdate_Sys seeds 表格格式; 零售功能设置 ships one row per POS function, each key given once.

CREATE TABLE [新系统信息] (
    [参数名] TEXT COLLATE NOCASE,
    [值] TEXT COLLATE NOCASE
);

CREATE TABLE [零售功能设置] (
    [功能名称] TEXT COLLATE NOCASE,
    [快捷键] TEXT COLLATE NOCASE,
    [显示方式] TEXT COLLATE NOCASE,
    [显示文字] TEXT COLLATE NOCASE
);

CREATE TABLE [表格格式] (
    [名称] TEXT COLLATE NOCASE,
    [对齐] TEXT COLLATE NOCASE,
    [格式] TEXT COLLATE NOCASE,
    [列宽] INT DEFAULT 0
);

CREATE TABLE [临时单据] (
    [生成日期] TEXT COLLATE NOCASE,
    [单位名称] TEXT COLLATE NOCASE,
    [业务类型] TEXT COLLATE NOCASE,
    [仓库] TEXT COLLATE NOCASE,
    [序号] INT DEFAULT 0,
    [商品编号] TEXT COLLATE NOCASE,
    [数量] NUMERIC DEFAULT 0,
    [单价] NUMERIC DEFAULT 0,
    [折扣] NUMERIC DEFAULT 0,
    [退货] BIT DEFAULT 0
);

INSERT INTO [零售功能设置] ([功能名称], [快捷键], [显示方式], [显示文字]) VALUES
    ('业务模式【销售】', 'Ctrl + S', '', '销售 S'),
    ('业务模式【退货】', 'Ctrl + B', '', '退货 B'),
    ('选择业务员', 'Ctrl + W', '', '业务员:'),
    ('选择出货仓库', 'Ctrl + O', '', '仓库:'),
    ('录入单据备注', '', '', '备注:'),
    ('光标跳转到【编号/条码】框', 'F1', '', 'F1'),
    ('改变数量的默认状态', 'F2', '', '数量 F2'),
    ('改变打印小票状态', '', '', '打印小票'),
    ('查看会员详情', 'Ctrl + Y', '', ''),
    ('商品查询', 'F6', '按钮', '商品查询 F6'),
    ('会员消费', 'F12', '按钮', '会员消费 F12'),
    ('积分换购', 'Ctrl + Q', '功能列表', '积分换购 Ctrl + Q'),
    ('会员欠款结算', 'Ctrl + D', '功能列表', '会员欠款结算 Ctrl + D'),
    ('新增会员', 'Ctrl + N', '功能列表', '新增会员 Ctrl + N'),
    ('新增商品', 'Alt + A', '功能列表', '新增商品 Alt + A'),
    ('查看活动', 'Ctrl + H', '按钮', '查看活动 Ctrl + H'),
    ('更改数量', '+', '按钮', '更改数量 +'),
    ('单品打折', 'F10', '按钮', '单品折扣 F10'),
    ('整单打折', 'F11', '按钮', '整单打折 F11'),
    ('赠送商品', 'Ctrl + E', '按钮', '赠送商品 Ctrl + E'),
    ('删除商品', 'F3', '按钮', '删除商品 F3'),
    ('取消交易', 'F4', '按钮', '取消交易 F4'),
    ('按单退货', 'Alt + T', '按钮', '按单退货 Alt + T'),
    ('修改整单金额', 'F9', '按钮', '改整单金额 F9'),
    ('合计抹零', 'Alt + D', '按钮', '合计抹零 Alt + D'),
    ('交易结算', '=', '按钮', '交易结算 ='),
    ('出金', 'Alt + C', '按钮', '出金 Alt + C'),
    ('入金', 'Alt + J', '按钮', '入金 Alt + J'),
    ('挂单', 'F7', '按钮', '挂单 F7'),
    ('取单', 'F8', '按钮', '取单 F8'),
    ('预订信息填写', 'Alt + W', '按钮', '预订信息填写 Alt + W'),
    ('预订信息查询', 'Alt + E', '按钮', '预订信息查询 Alt + E'),
    ('打开钱箱', 'F5', '按钮', '打开钱箱 F5'),
    ('重复打印小票', 'Ctrl + P', '按钮', '重复打印小票 Ctrl + P'),
    ('更换操作员', 'Alt + G', '按钮', '更换操作员 Alt + G'),
    ('锁住屏幕', 'Ctrl + L', '按钮', '锁住屏幕 Ctrl + L'),
    ('录入序列号', 'Ctrl + R', '功能列表', '录入序列号 Ctrl + R'),
    ('计算器', 'Ctrl + M', '功能列表', '计算器 Ctrl + M'),
    ('导入商品清单', '', '功能列表', '导入商品清单'),
    ('查询零售记录', '', '功能列表', '查询零售记录'),
    ('查询出入金记录', '', '功能列表', '查询出入金记录'),
    ('交班报表', '', '功能列表', '交班报表'),
    ('设置外接设备', '', '按钮', '设置外接设备'),
    ('设置零售参数', '', '按钮', '设置零售参数'),
    ('会员充值', '', '功能列表', '会员充值'),
    ('更改会员密码', 'Ctrl + K', '功能列表', '更改会员密码 Ctrl + K'),
    ('表格设置', '', '按钮', '表格设置'),
    ('功能列表', 'Ctrl + T', '', '功能列表 Ctrl + T'),
    ('无码商品', 'Alt + X', '', '无码商品 Alt + X'),
    ('退出零售', 'Ctrl + X', '按钮', '退出零售 Ctrl + X');
