Partial Class frmset_LS
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的

    Private WithEvents CmbShortCutKeys As New System.Windows.Forms.ComboBox
    Private WithEvents CmbDispMode As New System.Windows.Forms.ComboBox
    Private WithEvents CmbDispText As New System.Windows.Forms.ComboBox
End Class
