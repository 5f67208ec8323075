Option Compare Text
Imports System.Data.OleDb

Namespace MyProg
    ''' <summary>
    ''' 表格处理的模块写法：frmDoc_Find 不经实例直接使用 T_Dt、OC_Dt_To_Dgv 等名称。
    ''' 这些成员都转给模块内的同一个 Class_SQLRD_DT_DGV 实例，用法与该类相同（先设 T_ 字段，再调用 OC_ 方法）。
    ''' </summary>
    Partial Module Mdl_公共子程序
        ''' <summary>
        ''' The single instance behind every property and OC_ function of this file. Being ReadOnly,
        ''' it is never replaced, so a value set through a T_ property stays for the next caller
        ''' until it is set again. A caller should therefore set each T_ value its own call relies
        ''' on rather than trust what an earlier caller left.
        ''' </summary>
        Private ReadOnly Mdl_Dgv As New Class_SQLRD_DT_DGV

        ''' <summary>
        ''' Each T_ property reads and writes the member of the same name on Mdl_Dgv and keeps no
        ''' value of its own in the module.
        ''' </summary>
        Public Property T_SQLreader As OleDbDataReader
            Get
                Return Mdl_Dgv.T_SQLreader
            End Get
            Set(value As OleDbDataReader)
                Mdl_Dgv.T_SQLreader = value
            End Set
        End Property

        Public Property T_Dt As DataTable
            Get
                Return Mdl_Dgv.T_Dt
            End Get
            Set(value As DataTable)
                Mdl_Dgv.T_Dt = value
            End Set
        End Property

        Public Property T_Dgv As DataGridView
            Get
                Return Mdl_Dgv.T_Dgv
            End Get
            Set(value As DataGridView)
                Mdl_Dgv.T_Dgv = value
            End Set
        End Property

        Public Property T_table_Name As String
            Get
                Return Mdl_Dgv.T_table_Name
            End Get
            Set(value As String)
                Mdl_Dgv.T_table_Name = value
            End Set
        End Property

        Public Property T_Add_NO As Boolean
            Get
                Return Mdl_Dgv.T_Add_NO
            End Get
            Set(value As Boolean)
                Mdl_Dgv.T_Add_NO = value
            End Set
        End Property

        Public Property T_Add_Select As Boolean
            Get
                Return Mdl_Dgv.T_Add_Select
            End Get
            Set(value As Boolean)
                Mdl_Dgv.T_Add_Select = value
            End Set
        End Property

        Public Property T_RowHeadersVisible As Boolean
            Get
                Return Mdl_Dgv.T_RowHeadersVisible
            End Get
            Set(value As Boolean)
                Mdl_Dgv.T_RowHeadersVisible = value
            End Set
        End Property

        Public Property T_Sumcol_hjcols As String()
            Get
                Return Mdl_Dgv.T_Sumcol_hjcols
            End Get
            Set(value As String())
                Mdl_Dgv.T_Sumcol_hjcols = value
            End Set
        End Property

        Public Property T_Sumcol_Text As String
            Get
                Return Mdl_Dgv.T_Sumcol_Text
            End Get
            Set(value As String)
                Mdl_Dgv.T_Sumcol_Text = value
            End Set
        End Property

        ''' <summary>见 Class_SQLRD_DT_DGV.OC_SQLreader_fill_DT</summary>
        Public Function OC_SQLreader_fill_DT() As Boolean
            ' The Boolean comes straight from Mdl_Dgv, with no check, message or exception
            ' handling added by this wrapper.
            Return Mdl_Dgv.OC_SQLreader_fill_DT()
        End Function

        ''' <summary>见 Class_SQLRD_DT_DGV.OC_Dt_Add_No</summary>
        Public Function OC_Dt_Add_No() As Boolean
            Return Mdl_Dgv.OC_Dt_Add_No()
        End Function

        ''' <summary>见 Class_SQLRD_DT_DGV.OC_Dt_Add_Select</summary>
        Public Function OC_Dt_Add_Select() As Boolean
            Return Mdl_Dgv.OC_Dt_Add_Select()
        End Function

        ''' <summary>见 Class_SQLRD_DT_DGV.OC_DT_Add_SumRow</summary>
        Public Function OC_DT_Add_SumRow(ByVal Dt As DataTable, ByVal Hjcols() As String, ByVal Sumcol_Text As String, ByVal Sum_Label As String) As Boolean
            ' Unlike the OC_ functions without parameters, this one takes its table, total columns
            ' and texts as arguments. The T_Dt, T_Sumcol_hjcols and T_Sumcol_Text values are not
            ' passed on here.
            Return Mdl_Dgv.OC_DT_Add_SumRow(Dt, Hjcols, Sumcol_Text, Sum_Label)
        End Function

        ''' <summary>见 Class_SQLRD_DT_DGV.OC_DT_del_SumRow</summary>
        Public Function OC_DT_del_SumRow(ByVal Dt As DataTable) As Boolean
            ' Like OC_DT_Add_SumRow, this one takes the table as an argument rather than handing
            ' T_Dt on.
            Return Mdl_Dgv.OC_DT_del_SumRow(Dt)
        End Function

        ''' <summary>见 Class_SQLRD_DT_DGV.OC_Dt_To_Dgv</summary>
        Public Function OC_Dt_To_Dgv() As Boolean
            Return Mdl_Dgv.OC_Dt_To_Dgv()
        End Function
    End Module
End Namespace
