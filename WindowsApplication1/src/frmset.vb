' Runs a settings window: each button in panitem opens a matching settings page, embedded as a
' borderless child form in panset, which replaces the page shown before it. The constructor closes
' the window at once if the "系统设置" check fails. CurFrm tracks the hosted page so that resizing
' panset can resize it. Option Compare Text makes the string comparisons here ignore case.
Option Compare Text
Public Class frmset
    Private CurFrm As Form
    Public Sub New()

        ' 此调用是必需的。
        InitializeComponent()
        ' A False result closes the form inside the constructor and skips the rest of the setup.
        If MyYgxx.Mdl_相关函数_员工.OC_Check_Ygqx("系统设置", True, "") = False Then
            Me.Close()
            Return
        Else

        End If
        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub
    Private Sub frmset_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        read_gsxx()
        Read_sysinfo()

        ' In offline-sale mode, the numbering, member and database pages cannot be opened from
        ' this window.
        If (OffLineSale.Mdl_断网销售.Cur_OffLine_State_Flag = True) Then
            Me.btndjbh.Visible = False
            Me.btnhy.Visible = False
            Me.btndb.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Opens a page from code by running the click handler with e as Nothing. The button must sit
    ''' directly in panitem, because Set_Btn_BackColor looks it up there by name.
    ''' </summary>
    Public Sub Set_CurFrm(ByVal btnName As Button)
        btnygxx_Click(btnName, Nothing)
    End Sub
    Private Sub btnygxx_Click(sender As Object, e As EventArgs) Handles btnscreen2.Click, btnzfbpay.Click, btnwxpay.Click, btnSet_Sp_Find.Click, btnhy.Click, btndjbh.Click, btndb.Click, btnsql.Click, btnls.Click, btnwjsb.Click, btnqtyw.Click, BtnOfflineSale.Click, btnsendesms.Click, btnexit.Click
        Dim btn As Button
        btn = CType(sender, Button)
        Call Set_Btn_BackColor(btn.Name)
        ' Picks the page by button name. btnexit closes the window and leaves CurFrm unchanged.
        Select Case btn.Name
            Case btnscreen2.Name
                CurFrm = New frmset_screen2()
                Add_Frm_To_Set(CurFrm)
            Case btnzfbpay.Name
                CurFrm = New frmset_pay_zfb()
                Add_Frm_To_Set(CurFrm)
            Case btnwxpay.Name
                CurFrm = New frmset_pay_wx()
                Add_Frm_To_Set(CurFrm)
            Case btnSet_Sp_Find.Name
                ' Hides the cancel button and removes the border because the form is shown
                ' embedded, not as its own window.
                Dim frmsp As New FrmSet_sp_find()
                frmsp.Btncancel.Visible = False
                frmsp.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                CurFrm = frmsp
                Add_Frm_To_Set(CurFrm)
            Case btnhy.Name
                CurFrm = New frmset_hy()
                Add_Frm_To_Set(CurFrm)
            Case btndjbh.Name
                CurFrm = New frmset_ywdjbh()
                Add_Frm_To_Set(CurFrm)
            Case btndb.Name
                ' Text comparison means "Access" or "ACCESS" also selects the Mdb page. Every
                ' other value goes to the SQL page.
                If LOC_Str_DbType = "access" Then
                    CurFrm = New frmset_db_select_Mdb(LOC_Str_DbType)
                Else
                    CurFrm = New frmSet_db_select_SQL(LOC_Str_DbType)
                End If
                Add_Frm_To_Set(CurFrm)
            Case btnsql.Name
                CurFrm = New frmset_runsql()
                Add_Frm_To_Set(CurFrm)
            Case btnls.Name
                CurFrm = New frmset_LS()
                Add_Frm_To_Set(CurFrm)
            Case btnwjsb.Name
                CurFrm = New frmset_wjsb()
                Add_Frm_To_Set(CurFrm)
            Case btnqtyw.Name
                CurFrm = New frmset_qtyw("")
                Add_Frm_To_Set(CurFrm)
            Case BtnOfflineSale.Name
                CurFrm = New FrmSet_OffLineSale()
                Add_Frm_To_Set(CurFrm)
            Case btnsendesms.Name
                CurFrm = New Frmset_SendEsms
                Add_Frm_To_Set(CurFrm)
            Case btnexit.Name
                Me.Close()
        End Select
    End Sub
    Private Sub Add_Frm_To_Set(ByRef f As Form)
        f.WindowState = Windows.Forms.FormWindowState.Maximized
        f.Dock = Windows.Forms.DockStyle.Fill
        ' Disposes the old pages from the last index down. Disposing a control removes it from the
        ' collection, so walking forward would skip controls.
        For i As Integer = Me.panset.Controls.Count - 1 To 0 Step -1
            Me.panset.Controls(i).Dispose()
        Next
        Me.panset.Controls.Clear()
        ' A Form must stop being top-level before it can be added as a child control. WinForms
        ' rejects adding a top-level form.
        f.TopLevel = False
        Me.panset.Controls.Add(f)
        f.Show()
    End Sub
    Private Sub Set_Btn_BackColor(ByVal Name As String)
        Call Cls_All_Btn_BackColor()
        ' Clears every highlight first, then marks only the clicked button by looking it up by its
        ' key in panitem.
        CType(Me.panitem.Controls.Item(Name), Button).BackColor = Color.LightSteelBlue
        CType(Me.panitem.Controls.Item(Name), Button).FlatAppearance.MouseDownBackColor = Color.LightSteelBlue
        CType(Me.panitem.Controls.Item(Name), Button).FlatAppearance.MouseOverBackColor = Color.LightSteelBlue
    End Sub
    Private Sub Cls_All_Btn_BackColor()
        For Each obj As Object In panitem.Controls
            If TypeOf obj Is Button Then
                CType(obj, Button).BackColor = Color.Transparent
                CType(obj, Button).FlatAppearance.MouseDownBackColor = Color.Transparent
                CType(obj, Button).FlatAppearance.MouseOverBackColor = Color.Transparent
            End If
        Next
    End Sub
    Private Sub panset_Resize(sender As Object, e As EventArgs) Handles panset.Resize
        If CurFrm Is Nothing Then
            Return
        End If
        ' Sets the page back to Normal so the explicit Size takes effect, then matches it to the
        ' panel.
        CurFrm.WindowState = Windows.Forms.FormWindowState.Normal
        CurFrm.Size = panset.Size
    End Sub
End Class
