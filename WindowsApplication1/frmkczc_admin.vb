' Designer half of a Windows form that releases its component container on disposal and declares
' unsized arrays for the form's other code; Option Compare Text makes string comparisons in this
' file case-insensitive.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Management
Imports NPOI.HSSF.UserModel
Imports NPOI.HSSF.Util
Imports NPOI.HPSF
Imports NPOI.POIFS
Imports NPOI.Util
Imports NPOI.SS.UserModel
Imports NPOI.XSSF.UserModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmkczc_admin
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose call, and the container is
            ' Nothing if no designer components exist.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These arrays are declared without a size, so each stays Nothing until ReDim or an assignment
    ''' gives it elements.
    ''' </summary>
    Public Select_djbh() As String
    Dim Rettxm() As String
    Dim Retmc() As String
    Dim Retspbh() As String
    Dim Retdjbh() As String
    Dim RetZCSL() As Decimal
    Dim Retdate() As String

End Class
