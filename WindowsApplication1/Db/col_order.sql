-- The column-order file col_order.mdb (Col_Order_Fn): each grid's saved column order, width,
-- visibility and alignment.
CREATE TABLE [列顺序表] (
    [表名称] TEXT COLLATE NOCASE,
    [列名称] TEXT COLLATE NOCASE,
    [列序号] INT DEFAULT 0,
    [列宽] INT DEFAULT 0,
    [列显示] INT DEFAULT 1,
    [列对齐] TEXT COLLATE NOCASE
);
