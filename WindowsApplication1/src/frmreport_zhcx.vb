' Hosts a set of query and report forms, each embedded inside its own page of a tab control. The
' start-up find form is created in the Load handler; every other page gets its form only the first
' time it is selected and found empty. Add_Frm_To_Set turns each new top-level form into a
' borderless child that fills its page. Each embedded form has its Panmain hidden first, and some
' find forms also get Set_Window_Work_State before being embedded. Because of Option Compare Text,
' the string matching of tab names in Select Case ignores case.
Option Compare Text
Imports WindowsApplication1.MyProg
Public Class frmreport_zhcx
    Inherits Form
    Private Sub frmreport_all_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The Load handler fills TabPage_SpFind directly; when that page is selected later, the
        ' Controls.Count check in SelectedIndexChanged finds it non-empty and does not create a
        ' second find form.
        TabPage_SpFind.Select()
        Dim f_spDoc = New frmDoc_Find()
        ' A New expression does not give Nothing, so this guard only stops embedding when the form
        ' was already disposed while it was being constructed.
        If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
            Return
        End If
        ' The form's own Panmain is hidden before it is shown inside the page, so the page never
        ' displays that panel.
        f_spDoc.Panmain.Visible = False
        ' The same call is made for the SpFind, hyFind, khfind and gysfind forms, and for no other
        ' page.
        f_spDoc.Set_Window_Work_State("")
        Add_Frm_To_Set(TabPage_SpFind, f_spDoc)
    End Sub

    ''' <summary>
    ''' Turns a normal form into a child control of a tab page; callers must have finished their own
    ''' set-up, because the form is shown at the end.
    ''' </summary>
    Private Sub Add_Frm_To_Set(ByRef Tb As TabPage, ByRef f As Form)
        f.WindowState = FormWindowState.Normal
        f.ControlBox = False
        ' Removing the border and control box lets the form blend into the page instead of looking
        ' like a separate window.
        f.FormBorderStyle = FormBorderStyle.None
        ' Filling the page makes the embedded form resize together with the tab control.
        f.Dock = DockStyle.Fill
        ' This must come before the form is added to the page's controls, because WinForms throws
        ' when a top-level form is added to another control.
        f.TopLevel = False
        Tb.Controls.Add(f)
        ' A child form stays invisible after being added until Show is called.
        f.Show()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The caption label follows the text of the selected tab every time the selection changes,
        ' even when the page is already filled.
        LBmain.Text = TabControl1.SelectedTab.Text

        ' Pages are filled only while they hold no controls, so each page gets at most one
        ' embedded form; revisiting a filled page only updates the label.
        If TabControl1.SelectedTab.Controls.Count = 0 Then
            ' Each case matches the selected page by its Name and creates the form for that page;
            ' a page whose name matches no case is left empty.
            Select Case TabControl1.SelectedTab.Name
                Case TabPage_SpFind.Name
                    Dim f_spDoc = New frmDoc_Find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        ' This Return leaves the whole handler, which is harmless here because
                        ' nothing follows the Select block.
                        Return
                    End If
                    f_spDoc.Panmain.Visible = False
                    f_spDoc.Set_Window_Work_State("")
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_spkc.Name
                    Dim f_spDoc = New frmreport_spkc()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.Panmain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_Lsjr.Name
                    Dim f_spDoc = New frmqt_find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.Panmain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_crj.Name
                    Dim f_spDoc = New frmqt_crj_find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.Panmain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_jybb.Name
                    ' Works like the other cases; only the variable name differs.
                    Dim f = New frmreport_jybb()
                    If f Is Nothing OrElse f.IsDisposed Then
                        Return
                    End If
                    f.Panmain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f)
                Case TabPage_hyFind.Name
                    Dim f_spDoc = New frmhyxx_find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.Panmain.Visible = False
                    f_spDoc.Set_Window_Work_State("")
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_khfind.Name
                    Dim f_spDoc = New frmkh_Find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    f_spDoc.Set_Window_Work_State("")
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_pf.Name
                    Dim f_spDoc = New frmpf_find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_gysfind.Name
                    Dim f_spDoc = New frmgys_Find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    f_spDoc.Set_Window_Work_State("")
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_jh.Name
                    Dim f_spDoc = New Frmjh_Find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_pd.Name
                    Dim f_spDoc = New FrmKcpd_Find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_bs.Name
                    Dim f_spDoc = New frmkcbs_Find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_by.Name
                    Dim f_spDoc = New frmkcby_Find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_zc.Name
                    Dim f_spDoc = New frmkczc_find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_db.Name
                    Dim f_spDoc = New frmkcdb_find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_skd.Name
                    Dim f_spDoc = New frmsk_find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.Panmain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_fkd.Name
                    Dim f_spDoc = New Frmfk_find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.Panmain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_qtsr.Name
                    Dim f_spDoc = New frmqtsr_find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_fyzc.Name
                    Dim f_spDoc = New frmfyzc_find()
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.PanMain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
                Case TabPage_jbbb.Name
                    ' This is the only form built with a constructor argument; the value True goes
                    ' straight to frmreport_jbbb.
                    Dim f_spDoc = New frmreport_jbbb(True)
                    If f_spDoc Is Nothing OrElse f_spDoc.IsDisposed Then
                        Return
                    End If
                    f_spDoc.Panmain.Visible = False
                    Add_Frm_To_Set(TabControl1.SelectedTab, f_spDoc)
            End Select

        End If

    End Sub
    ''' <summary>
    ''' InitializeComponent runs first, so the designer's tab pages and label exist before SetIcon
    ''' is applied to this form.
    ''' </summary>
    Public Sub New()
        Call InitializeComponent()

        Call SetIcon(Me)
    End Sub
End Class
