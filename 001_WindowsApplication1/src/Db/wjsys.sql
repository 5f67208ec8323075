-- System database wjsys.mdb (CNsys; DbUpdate_Sys opens it as CN_ut), as SQLite for the OLE DB stand-in.
-- Built with: sqlite3 wjsys.mdb < wjsys.sql. No rows: every setting falls back to its default, and DbUpdate_Sys seeds 表格格式 and 零售功能设置.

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
