' Opens report and query windows from the member form, each seeded with the card number in txthykh
' and told to search right away; a button also rewrites the text in txttjr through
' HY.Get_Simp_Hykh. Each link handler creates its own new window, so every click opens a separate
' one. The forms share nothing except the card number copied into them. Option Compare Text makes
' string comparisons in this file ignore case.
Option Compare Text
Partial Public Class frmhyxx
    Inherits System.Windows.Forms.Form

    Private Sub lkbjfhzb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkbjfhzb.LinkClicked
        ' Each report link follows the same order: create the form, copy the card number into its
        ' embedded search control, show it, then call Find_sp so the search runs on the copied
        ' number.
        Dim m As New frmreport_hy_jfhzb
        If m Is Nothing OrElse m.IsDisposed Then
            Exit Sub
        End If
        m.UC_find_windows_hy1.txthykh.Text = Me.txthykh.Text
        m.Show()
        m.Find_sp()
    End Sub

    Private Sub lkbjfmxb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkbjfmxb.LinkClicked
        Dim m As New frmreport_hy_jfmxb
        If m Is Nothing OrElse m.IsDisposed Then
            Exit Sub
        End If
        m.UC_find_windows_hy1.txthykh.Text = Me.txthykh.Text
        m.Show()
        m.Find_sp()
    End Sub

    Private Sub lkbyetjb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkbyetjb.LinkClicked
        Dim m As New frmreport_hyyetjb
        If m Is Nothing OrElse m.IsDisposed Then
            Exit Sub
        End If
        m.UC_find_windows_hy1.txthykh.Text = Me.txthykh.Text
        m.Show()
        m.Find_sp()
    End Sub

    Private Sub lkbgwhz_hy_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkbgwhz_hy.LinkClicked
        Dim m As New frmreport_hy_gwhz_hy
        If m Is Nothing OrElse m.IsDisposed Then
            Exit Sub
        End If
        m.UC_find_windows_hy1.txthykh.Text = Me.txthykh.Text
        m.Show()
        m.Find_sp()
    End Sub

    Private Sub lkbgwhz_sp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkbgwhz_sp.LinkClicked
        Dim m As New frmreport_hy_gwhz_sp
        If m Is Nothing OrElse m.IsDisposed Then
            Exit Sub
        End If
        m.UC_find_windows_hy1.txthykh.Text = Me.txthykh.Text
        m.Show()
        m.Find_sp()
    End Sub

    Private Sub lkbgwmx_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkbgwmx.LinkClicked
        Dim m As New frmreport_hy_gwmx
        If m Is Nothing OrElse m.IsDisposed Then
            Exit Sub
        End If
        m.UC_find_windows_hy1.txthykh.Text = Me.txthykh.Text
        m.Show()
        m.Find_sp()
    End Sub

    Private Sub lkbczmxb_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkbczmxb.LinkClicked
        Dim m As New frmhyxx_hycz_find
        If m Is Nothing OrElse m.IsDisposed Then
            Exit Sub
        End If
        ' This query form has no UC_find_windows_hy1 control, so the card number goes into its own
        ' txthykh box.
        m.txthykh.Text = Me.txthykh.Text
        m.Show()
        m.Find_sp()
    End Sub

    Private Sub lkblsjr_Qk_Find_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lkblsjr_Qk_Find.LinkClicked
        Dim mform As New frmqt_find
        If mform Is Nothing OrElse mform.IsDisposed Then
            Exit Sub
        End If
        ' Unlike the report links, this form is shown before its filters are set; Find_sp is still
        ' called last, after every filter holds its value.
        mform.Show()
        ' The strings are converted to dates here. The span from 1901 to 2100 keeps the date
        ' filter from narrowing the search.
        mform.DTPrq1.Value = "1901-1-1 0:0:1"
        mform.DTPrq2.Value = "2100-1-1 0:0:1"
        mform.txthykh.Text = Me.txthykh.Text
        mform.chkjszt_jq.Checked = False
        mform.chkjszt_qk.Checked = True
        mform.Find_sp("sql", "")
    End Sub

    Private Sub btnget_tjr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnget_tjr.Click
        ' The box's current text and the fixed label "综合查询" go to HY.Get_Simp_Hykh, and whatever
        ' it returns replaces that text.
        txttjr.Text = HY.Get_Simp_Hykh(txttjr.Text, "综合查询")
    End Sub
End Class
