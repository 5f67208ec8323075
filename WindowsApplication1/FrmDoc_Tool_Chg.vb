' Declares the controls and two private fields of a Windows Forms form, and releases the form's
' designer component container when the form is disposed. The controls are tab pages inside a
' TabControl, plus panels, combo boxes, text boxes, check boxes, radio buttons, buttons and
' labels. They are declared Friend WithEvents, so any Handles clause in this class can attach to
' them, and other code in the same assembly can reach them. Dispose frees the container first and
' then always hands control to the base Form so that it can do its own cleanup.
Imports System
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDoc_Tool_Chg
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's window handle and child controls are still released.
        Try
            ' disposing is True only on an explicit Dispose call, and False when running from a
            ' finalizer, where other managed objects may already be gone. components stays Nothing
            ' when no container was created, and AndAlso stops the check before the member access
            ' in that case.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container disposes each component that was added to it, so those
                ' components need no separate cleanup here.
                components.Dispose()
            End If
        Finally
            ' This runs in both the True and False cases. The base Form disposes its child
            ' controls and frees native resources, so leaving this call out would leak window
            ' handles.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Assigning a different control to a WithEvents field makes Visual Basic detach the
    ''' Handles-bound handlers from the old instance and attach them to the new one. Reassigning
    ''' these fields therefore moves their event wiring.
    ''' </summary>
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    ''' <summary>
    ''' The tab page fields declared below are separate members. Declaring them in order does not
    ''' set the order of tabs, which comes from the order the pages are added to this control's
    ''' TabPages collection.
    ''' </summary>
    Friend WithEvents TabChgTool As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A ComboBox's SelectedItem is Nothing while nothing is selected. With DropDown style, Text
    ''' can hold typed text that matches no item, so code reading these combo boxes must handle both
    ''' cases.
    ''' </summary>
    Friend WithEvents cmbhjh As System.Windows.Forms.ComboBox
    Friend WithEvents btnhjh_chg As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnchg_zt_tj As System.Windows.Forms.Button
    Friend WithEvents btnchg_zt_stop As System.Windows.Forms.Button
    Friend WithEvents btnchg_zt_fd As System.Windows.Forms.Button
    Friend WithEvents btnchg_zt_jf As System.Windows.Forms.Button
    Friend WithEvents btnchg_zt_cx As System.Windows.Forms.Button
    ''' <summary>
    ''' A CheckBox starts with Checked = False. Each of these check boxes keeps its own state, so a
    ''' new code path that reads one does not affect the others.
    ''' </summary>
    Friend WithEvents Chktjsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Chkstop_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Chkfdsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Chkjfsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Chkcxsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents BtnLb_GEt As System.Windows.Forms.Button
    Friend WithEvents btnchglb As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmblb As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnchgzk As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a String, and it is "" rather than Nothing when empty. Numeric use
    ''' needs an explicit conversion, which fails on "" or on non-numeric text unless that text is
    ''' checked first.
    ''' </summary>
    Friend WithEvents txtchgzk_zk As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbzk As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtchgdj_je As System.Windows.Forms.TextBox
    ''' <summary>
    ''' RadioButtons that share a parent container are mutually exclusive. If optje and optzk sit in
    ''' the same container, checking one clears the other, so at most one of them is True.
    ''' </summary>
    Friend WithEvents optje As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtchgdj_zk As System.Windows.Forms.TextBox
    Friend WithEvents optzk As System.Windows.Forms.RadioButton
    Friend WithEvents cmbdjsou As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgdj As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbdjnew As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents btnchghylbzk As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtchghylb_zk As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbhylb As System.Windows.Forms.ComboBox
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Panels act as containers for grouping, and their Controls collections own the controls
    ''' placed in them. Moving a control to another panel also changes which radio-button group it
    ''' belongs to.
    ''' </summary>
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbfdjg_dsg As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgfdjg_jgAndZk As System.Windows.Forms.Button
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btnchgfdjg_flag As System.Windows.Forms.Button
    Friend WithEvents chkfdjg_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbfdjg_sou As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Unlike the other controls, a Label raises no input events of interest by default. WithEvents
    ''' on these labels only matters if a handler is attached to them.
    ''' </summary>
    Friend WithEvents LBmain As System.Windows.Forms.Label
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbqtsx1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgqtsx1 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbgys As System.Windows.Forms.ComboBox
    Friend WithEvents btnchggys As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnchg_zt_dx As System.Windows.Forms.Button
    Friend WithEvents ChkDxsp_Flag As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPP As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgpp As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbCD As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgcd As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents cmbhjh_Storename As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents cmbhjh_Storename_copy As System.Windows.Forms.ComboBox
    Friend WithEvents btnhjh_copy As System.Windows.Forms.Button
    ''' <summary>
    ''' Label fields are numbered, but the numbers do not follow the order of declaration, as
    ''' Label27 and Label46 show. Look controls up by name, not by number.
    ''' </summary>
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btnchg_zt_cz As System.Windows.Forms.Button
    Friend WithEvents chkczsp_flag As System.Windows.Forms.CheckBox
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtfdjg_lsj As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents btnfdjg_lsj As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtfdjg_hyj As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents btnfdjg_hyj As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtfdjg_lszk As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents btnfdjg_lszk As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cmbsouhylb As System.Windows.Forms.ComboBox
    Friend WithEvents btnchghylbzk_add As System.Windows.Forms.Button
    Friend WithEvents txtchghylb_addzk As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmbnewhylb As System.Windows.Forms.ComboBox
    Friend WithEvents txtaddzk As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmbsouzk As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgzk2 As System.Windows.Forms.Button
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cmbnewzk As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The same TextBox rules apply to these fields. Comparing their text as numbers needs a
    ''' conversion first, because a string comparison orders "10" before "9".
    ''' </summary>
    Friend WithEvents txtkcxx As System.Windows.Forms.TextBox
    Friend WithEvents btnchg_kcxx As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtkcsx As System.Windows.Forms.TextBox
    Friend WithEvents btnchg_kcsx As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btnselecthjh As System.Windows.Forms.Button
    Friend WithEvents cmbdw As System.Windows.Forms.ComboBox
    Friend WithEvents btnchgdw As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    ''' <summary>
    ''' TabPage7 is declared with its own controls, such as txtsoubh and txtnewbh. Controls are only
    ''' visible to the user while their tab page is the selected one.
    ''' </summary>
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents btnchgcpbh_ok As System.Windows.Forms.Button
    Friend WithEvents txtnewbh As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents btnchgcpbh_cpqd As System.Windows.Forms.Button
    Friend WithEvents txtsoubh As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label

    ''' <summary>
    ''' A Dim at class level is Private, and its value starts as Nothing. Any member that uses DGV
    ''' must assign it first, or it will raise a NullReferenceException.
    ''' </summary>
    Dim DGV As DataGridView
    ''' <summary>
    ''' Item_Type also starts as Nothing. In Visual Basic, Item_Type = "" evaluates to True while it
    ''' is Nothing, but Item_Type.Length throws, so checks with String.IsNullOrEmpty or = "" are the
    ''' ones that hold up here.
    ''' </summary>
    Dim Item_Type As String

End Class
