' Holds the program's shared settings: update-server locations and credentials, file paths under
' the startup folder, timeouts, sentinel values, colours, value and date limits, and enums for
' modes and return codes. Path fields are built from earlier fields, so their declaration order
' matters. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Namespace MyVal
Module Mdl_全局常量
    Public OCEAN_http_url As String = "www.vendor.example"

    Public OCEAN_ftp_ftppath As String = "ftp://updates.vendor.example/progam/"
    Public OCEAN_ftp_userid As String = "ftpuser"
    Public OCEAN_ftp_ftppw As String = "<FTP_PASSWORD>"


    Public OCEAN_ftp_VerInfoFileName As String = "update_cs.txt"
    Public OCEAN_ftp_softname As String = "csjxc.exe"
    Public OCEAN_ftp_startpath As String = Application.StartupPath
    Public OCEAN_ftp_listupdate As String = OCEAN_ftp_ftppath & OCEAN_ftp_VerInfoFileName
    Public OCEAN_ftp_updatepath As String = OCEAN_ftp_startpath & "\update"
    Public OCEAN_ftp_LocalVerInfoFileName As String = OCEAN_ftp_startpath & "\" & OCEAN_ftp_VerInfoFileName


    Public TimeOut_Connect As Integer = 50
    Public TimeOut_CommandTimeout As Integer = 800
    Public Col_Order_Fn As String = System.Windows.Forms.Application.StartupPath & "\col_order.mdb"
    Public Con_批量导入修改商品价格范例文件 As String = System.Windows.Forms.Application.StartupPath & "\批量导入修改商品价格.xls"

    Public Con_商品信息格式范例文件 As String = System.Windows.Forms.Application.StartupPath & "\商品信息格式范例.xls"
    Public Con_客户信息格式范例文件 As String = System.Windows.Forms.Application.StartupPath & "\客户信息格式范例.xls"
    Public Con_供应商信息格式范例文件 As String = System.Windows.Forms.Application.StartupPath & "\供应商信息格式范例.xls"
    Public Con_会员信息格式范例文件 As String = System.Windows.Forms.Application.StartupPath & "\会员信息格式范例.xls"
    Public Con_商品信息格式范例导入商品且填写单据数量单价折扣 As String = System.Windows.Forms.Application.StartupPath & "\商品信息格式范例导入商品且填写数量_单价_折扣_采购批销导入用.xls"
    Public Con_商品信息格式范例导入商品且填写单据数量 As String = System.Windows.Forms.Application.StartupPath & "\商品信息格式范例导入商品且填写数量_盘点导入用.xls"



    Public Enum Con_In_Samp_Sp_Proc_RetVal
        Add_Val = 1
        Replace_Val = 2
        Add_NewRow = 3
        Skip_Simp = 4
        Skip_all = 5
        Prompt = 6
    End Enum


    ''' <summary>
    ''' Both sentinels hold the same number, one as Decimal and one as text.
    ''' </summary>
    Public Con_NotVal As Decimal = -987654321
    Public Con_NotStr As String = "-987654321"
    ''' <summary>
    ''' One Font instance is created at module load and shared by every caller.
    ''' </summary>
    Public Default_Dgv_Font As System.Drawing.Font = New System.Drawing.Font("宋体", 9, Drawing.FontStyle.Regular)
    Public Con_Color_Zfdj As System.Drawing.Color = System.Drawing.Color.FromArgb(255, 192, 192)
    Public Con_Color_THdj_Forecolor As System.Drawing.Color = System.Drawing.Color.Red

    Public Sys_Mdb_PathFilename As String = Application.StartupPath & "\wjsys.mdb"
    Public Main_Mdb_Filename As String = "wjjxc.mdb"
    Public Main_Mdb_EMP_Filename As String = "wjjxc_emp.mdb"

    Public Enum Con_SoundType
        Open_Cash = 1
        Input_Sp_Success = 2
        Input_Sp_Err = 3
        Jywc = 4
        Other = 5
    End Enum

    Public Row_Color_Fsl As System.Drawing.Color = System.Drawing.Color.Red
    Public Row_Color_Zsl As System.Drawing.Color = System.Drawing.Color.Black
    Public OC_pass As Integer = 916
    ''' <summary>
    ''' The date bounds are converted from text when the module initializes.
    ''' </summary>
    Public OC_Min_Date As Date = "1901-01-01"
    Public OC_Max_Date As Date = "2999-01-01"
    ''' <summary>
    ''' Limits are symmetric, from -99,999,999 to 99,999,999.
    ''' </summary>
    Public OC_Max_Val As Decimal = 99999999
    Public OC_Min_Val As Decimal = -99999999
    Public Prn_FGX As String = "------------------------"
    Public Prn_FGX2 As String = "========================="
    Public OC_DGV_Row13BackColor As System.Drawing.Color = System.Drawing.Color.Snow

    ''' <summary>
    ''' Numeric format string with six decimal places, so 1.5 formats as "1.500000".
    ''' </summary>
    Public OC_CBJ_Xsd As String = "0.000000"

    Public Enum Con_QTJS_Type
        LsJs = 1
        HyJfhg = 2
        SouDjTh = 3
        Wsc = 4
        HyCzzssp = 5
        Zzsy = 6
    End Enum

    Public Enum Con_Row_Proc_Mode
        AddRow = 1
        DelRow = 2
        ChgRow = 3
        ClsAllRow = 4
        RepComputYsYfZk=5
    End Enum



    ''' <summary>
    ''' Both structures hold only string constants and no instance data, so they serve as named
    ''' groups of constant values.
    ''' </summary>
    Public Structure return_ocean_ftp_sql_http_para_eventtype
        Public Const softopen As String = "softopen"
        Public Const softup As String = "softup"
    End Structure

    Public Structure return_ocean_ftp_sql_http_para_no_use_proc_mode
        Public Const breakfunction As String = "breakfunction"
        Public Const endsoft As String = "endsoft"
        Public Const noproc As String = "noproc"
    End Structure


End Module
End Namespace
