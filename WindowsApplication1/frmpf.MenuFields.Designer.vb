Partial Class frmpf
    Inherits System.Windows.Forms.Form

    Friend WithEvents 从mdb文件导入商品与单据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_Look As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看本单的操作记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbkh_qkxx As System.Windows.Forms.Label
    Friend WithEvents cmbJgType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtjqbh As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents 查看单据利润ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip_sp As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制商品编号ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制条形码ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制商品名称ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents dgvxsjr As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip_xsjr As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看客户ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看本单的结算记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 调整数量ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFind_dj As System.Windows.Forms.Button
    Friend WithEvents Uc_kh1 As WindowsApplication1.Uc_kh
    Friend WithEvents btnnextdj As System.Windows.Forms.Button
    Friend WithEvents btnupdj As System.Windows.Forms.Button
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 导入阿里巴巴导出的订单文件Excel格式文件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents btndisp_xsjr As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip_disp_history As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 显示销售历史ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 显示对象ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售历史_所有客户ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售历史_只显示当前客户ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 显示方式ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售历史_汇总ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 销售历史_明细ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbcjtzd As System.Windows.Forms.Label
    Friend WithEvents lblock_readme As System.Windows.Forms.Label
    Friend WithEvents UC_ywdj_pic_list1 As WindowsApplication1.UC_ywdj_pic_list
    Friend WithEvents lbdispic As System.Windows.Forms.LinkLabel
    Friend WithEvents 上移ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 下移ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbkh_qkxx2 As System.Windows.Forms.Label
    Friend WithEvents txthjxs As System.Windows.Forms.TextBox
    Friend WithEvents lbhjxs As System.Windows.Forms.Label
    Friend WithEvents cmbthjd As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 查看提货操作记录ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
