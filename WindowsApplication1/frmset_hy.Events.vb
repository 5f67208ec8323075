' Wires up the member-settings form's controls. One checkbox shows or hides a panel, two buttons
' open the point-conversion dialogs modally, a help button opens the "会员管理" topic, and two
' checkboxes are kept mutually exclusive.
Option Explicit On

Imports System.Windows.Forms

Partial Public Class frmset_hy
    Inherits System.Windows.Forms.Form

    Private Sub chkjffb_hd_flag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkjffb_hd_flag.CheckedChanged
        panjffb.Visible = chkjffb_hd_flag.Checked
    End Sub

    Private Sub btnjf_hs_hylb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjf_hs_hylb.Click
        ' Using disposes the dialog once ShowDialog returns; its DialogResult is ignored here.
        Using af As New frmset_hy_jfhs_hylb
            af.ShowDialog()
        End Using
    End Sub

    Private Sub btnjf_hs_splb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnjf_hs_splb.Click
        Using af As New frmset_hy_jfhs_splb
            af.ShowDialog()
        End Using
    End Sub

    Private Sub Btnhelp_Click(sender As System.Object, e As System.EventArgs) Handles Btnhelp.Click
        Call MyProg.Mdl_公共子程序.Show_Help("会员管理")

    End Sub

    ''' <summary>
    ''' Checking either box clears the other, but unchecking leaves both off. Clearing the other box
    ''' fires its handler, whose If guard stops the chain.
    ''' </summary>
    Private Sub chkUp_hylb_use_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUp_hylb_use.CheckedChanged
        If chkUp_hylb_use.Checked Then
            chkUp_hylb_ljjf_use.Checked = False
        End If
    End Sub

    Private Sub chkUp_hylb_ljjf_use_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUp_hylb_ljjf_use.CheckedChanged
        If chkUp_hylb_ljjf_use.Checked Then
            chkUp_hylb_use.Checked = False
        End If
    End Sub
End Class
