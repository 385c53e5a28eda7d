' Hosts a set of query and report forms inside the pages of one tab control, each embedded as a
' borderless child form that fills its page. The product query form is embedded when this form
' loads, and every other page is filled the first time it is selected, so each page's form is
' created once and then kept. The tab-change handler also copies the selected page's caption to
' LBmain. A page counts as filled as soon as it holds any control, and this is what stops a second
' copy from being added. Option Compare Text makes the string comparisons here ignore case,
' including the tab-name Select Case.
Option Compare Text

Imports WindowsApplication1.MyProg

Public Class frmreport_zhxs

    ''' <summary>
    ''' Embeds the product query page's form at startup. Because that page then holds a control, the
    ''' tab-change handler later leaves it alone instead of adding a second copy.
    ''' </summary>
    Private Sub frmreport_all_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TabPage_spfind.Select()

        '商品查询
        Dim frm As New frmDoc_Find
        If frm Is Nothing OrElse frm.IsDisposed = True Then
            Exit Sub
        Else
            ' The hosted form's own Panmain panel is hidden so that only its query content shows
            ' inside the tab page.
            frm.Panmain.Visible = False
            frm.Set_Window_Work_State("")

            Add_Frm_To_Set(TabPage_spfind, frm)

        End If
    End Sub

    ''' <summary>
    ''' Turns a form into a child control of a tab page. TopLevel must be False before the form is
    ''' added to Controls, because WinForms will not add a top-level form as a child. Dock Fill
    ''' makes the form follow the page's size, and Show is needed because a child form starts
    ''' hidden.
    ''' </summary>
    Private Sub Add_Frm_To_Set(ByRef Tb As TabPage, ByRef f As Form)
        f.WindowState = FormWindowState.Normal
        f.ControlBox = False
        f.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        f.Dock = Windows.Forms.DockStyle.Fill
        f.TopLevel = False
        Tb.Controls.Add(f)
        f.Show()

    End Sub

    ''' <summary>
    ''' InitializeComponent runs first so the form and its controls exist before SetIcon is applied
    ''' to it.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        Call SetIcon(Me)

    End Sub
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        '设置标题栏的名称
        LBmain.Text = Me.TabControl1.SelectedTab.Text

        ' Any control on the page means its form was embedded earlier, for example the product
        ' query page after Load, so nothing new is created.
        If Me.TabControl1.SelectedTab.Controls.Count <> 0 Then    '如果不为0，说明已经添加过窗体
            Exit Sub
        End If


        ' Each case builds the form that belongs to the page, hides that form's Panmain (named
        ' PanMain on some forms) and embeds it. If the new form is already disposed, the page
        ' stays empty and the next selection of it tries again.
        Select Case Me.TabControl1.SelectedTab.Name
            Case TabPage_spfind.Name  '商品查询
                Dim frm As New frmDoc_Find
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    ' Only the product and customer query forms get Set_Window_Work_State before
                    ' they are embedded and shown. The other pages skip this call.
                    frm.Set_Window_Work_State("")
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_khfind.Name  '客户查询
                Dim frm As New frmkh_Find
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.PanMain.Visible = False

                    frm.Set_Window_Work_State("")

                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_lsjr.Name '零售单
                Dim frm As New frmqt_find
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_pf.Name '批发单
                Dim frm As New frmpf_find
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.PanMain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_spxshz.Name    '销售汇总表
                Dim frm As New frmreport_spxshzb
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_spxsmx.Name    '销售明细表
                Dim frm As New frmreport_spxsmxb
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_year.Name  '年报
                Dim frm As New frmreport_xsnbb
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_Month.Name '月报
                Dim frm As New frmreport_xsybb
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_day.Name   '日报
                Dim frm As New frmreport_xsrbb
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_hour.Name  '时段
                Dim frm As New frmreport_xsrbb_hour
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_spxsph.Name    '销售排行
                Dim frm As New frmreport_xsph
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_spxsbj.Name    '销售比较
                Dim frm As New frmreport_spxsbj
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_thtj.Name  '退货统计
                Dim frm As New frmreport_thtj
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_storesptj.Name '按门店统计商品
                Dim frm As New Frmreport_spxshzb_store
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            Case TabPage_lshdtj.Name '零售活动统计
                Dim frm As New frmreport_lshdtj
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
            ' This is the last case. A page whose name matches none of the cases stays empty,
            ' shows no content and is checked again each time it is selected.
            Case TabPage_jybb.Name  '经营报表
                Dim frm As New frmreport_jybb
                If frm Is Nothing OrElse frm.IsDisposed = True Then
                    Exit Sub
                Else
                    frm.Panmain.Visible = False
                    Add_Frm_To_Set(Me.TabControl1.SelectedTab, frm)
                End If
        End Select
    End Sub
End Class
