' Hosts several report and lookup forms inside one window, one per tab page. Each tab's form is
' created only when that tab is first shown, and Add_Frm_To_Set turns it into a borderless child
' that fills the tab. The selection handler also copies the tab's caption into LBmain. Option
' Compare Text makes string comparisons in this file case-insensitive, including the Select Case
' on tab names.
Option Compare Text

Public Class frmreport_zhgys

    ''' <summary>
    ''' The starting tab is filled here because SelectedIndexChanged does not fire for the tab that
    ''' is already selected when the form opens.
    ''' </summary>
    Private Sub frmreport_all_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.TabPage_gys.Select()
        Dim f As New frmgys_Find
        If f Is Nothing OrElse f.IsDisposed = True Then Exit Sub
        f.PanMain.Visible = False
        f.Set_Window_Work_State("")
        Call Add_Frm_To_Set(Me.TabPage_gys, f)
    End Sub
    ''' <summary>
    ''' TabPage.Controls.Add throws for a top-level form, so TopLevel must be False before the form
    ''' is added. Dock Fill keeps the form sized to the tab page.
    ''' </summary>
    Private Sub Add_Frm_To_Set(ByRef Tb As TabPage, ByRef f As Form)
        f.WindowState = FormWindowState.Normal
        f.ControlBox = False
        f.FormBorderStyle = FormBorderStyle.None
        f.Dock = DockStyle.Fill
        f.TopLevel = False
        Tb.Controls.Add(f)
        f.Show()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        LBmain.Text = Me.TabControl1.SelectedTab.Text
        ' An empty tab page means its form has not been created yet, so returning to a tab keeps
        ' the form already in it. A tab with no matching Case stays empty.
        If Me.TabControl1.SelectedTab.Controls.Count = 0 Then
            Select Case Me.TabControl1.SelectedTab.Name
                Case TabPage_gys.Name
                    Dim f As New frmgys_Find
                    If f Is Nothing OrElse f.IsDisposed = True Then Exit Sub
                    f.PanMain.Visible = False
                    f.Set_Window_Work_State("")
                    Call Add_Frm_To_Set(Me.TabControl1.SelectedTab, f)
                Case TabPage_gysyfzb.Name
                    Dim f As New frmreport_gysyfzb
                    If f Is Nothing OrElse f.IsDisposed = True Then Exit Sub
                    f.Panmain.Visible = False
                    Call Add_Frm_To_Set(Me.TabControl1.SelectedTab, f)
                Case TabPage_gyswlmx.Name
                    Dim f As New frmreport_gysyfmx
                    If f Is Nothing OrElse f.IsDisposed = True Then Exit Sub
                    f.Panmain.Visible = False
                    Call Add_Frm_To_Set(Me.TabControl1.SelectedTab, f)
                Case TabPage_gyscghz.Name
                    Dim f As New frmreport_gysghhzb
                    If f Is Nothing OrElse f.IsDisposed = True Then Exit Sub
                    f.Panmain.Visible = False
                    Call Add_Frm_To_Set(Me.TabControl1.SelectedTab, f)
                Case TabPage_gyscgmx.Name
                    Dim f As New frmreport_gysghmxb
                    If f Is Nothing OrElse f.IsDisposed = True Then Exit Sub
                    f.Panmain.Visible = False
                    Call Add_Frm_To_Set(Me.TabControl1.SelectedTab, f)
                Case TabPage_gyscgsp.Name
                    Dim f As New frmreport_gyssp
                    If f Is Nothing OrElse f.IsDisposed = True Then Exit Sub
                    f.Panmain.Visible = False
                    Call Add_Frm_To_Set(Me.TabControl1.SelectedTab, f)
                Case TabPage_spcgjcy.Name
                    Dim f As New frmreport_spjhjcyb
                    If f Is Nothing OrElse f.IsDisposed = True Then Exit Sub
                    f.Panmain.Visible = False
                    Call Add_Frm_To_Set(Me.TabControl1.SelectedTab, f)
                Case TabPage_gysspdtb.Name
                    ' This tab reuses the frmreport_spzhywbb form class. It sets its own title and
                    ' makes Uc_Gys1 visible before embedding it.
                    Dim f As New frmreport_spzhywbb
                    If f Is Nothing OrElse f.IsDisposed = True Then Exit Sub
                    f.Text = "供应商商品动态表"
                    f.LBmain.Text = "供应商商品动态表"
                    f.Uc_Gys1.Visible = True
                    f.Panmain.Visible = False
                    Call Add_Frm_To_Set(Me.TabControl1.SelectedTab, f)
            End Select
        End If

    End Sub

    ''' <summary>
    ''' SetIcon runs after InitializeComponent so it acts on a fully built form.
    ''' </summary>
    Public Sub New()

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        MyProg.Mdl_公共子程序.SetIcon(Me)
    End Sub
End Class
