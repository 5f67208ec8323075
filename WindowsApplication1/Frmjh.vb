' Disposes the form's component container and declares private per-instance fields of the form.
Imports System.Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frmjh
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer



    Private _Cur_Dj_Type As String  '类型

    Private _Th_Flag As Boolean
    ''' <summary>
    ''' Declared without bounds, so it is Nothing until assigned.
    ''' </summary>
    Private Check_Kcsl_SPBH() As String
    Private Check_Kcsl_SL() As Decimal
    Private _Zf_Flag As Boolean
End Class
