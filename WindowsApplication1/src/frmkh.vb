' Sets up a data-entry form for one customer record. The constructor stores an optional code, Load
' fills the lookup combo boxes and resets the fields, and Shown then loads the record for that
' code when one was given. The private wrappers copy the Khxx record between the form and Kh, so
' the two copies match only right after KH_Read or just before KH_Add and KH_Chg.
Option Compare Text

Imports WindowsApplication1.MyProg

Partial Public Class frmkh
    Inherits System.Windows.Forms.Form

    Dim Kh As New Class_Kh
    ' frmkh.客户资料维护 uses the record and its routines as if they were the form's own: they pass through to Kh.
    Private Khxx As Class_Kh._Khxx
    Private Sub KH_Init(ByRef Kh_Rec As Class_Kh._Khxx)
        Kh.KH_Init(Kh_Rec)
    End Sub
    Private Sub KH_Read(ByVal Khbh As String, ByVal Khmc As String)
        Kh.KH_Read(Khbh, Khmc)
        ' Copy the record Kh just read back into the form's copy, so later edits start from the
        ' loaded values.
        Khxx = Kh.Khxx
    End Sub
    Private Function KH_Add(ByVal Add_Type As String) As Boolean
        ' Push the form's edited copy into Kh first; otherwise Kh would save whatever record it
        ' last held.
        Kh.Khxx = Khxx
        Return Kh.KH_Add(Add_Type)
    End Function
    Private Function KH_Chg(ByVal Sou_Khbh As String, ByVal Sou_Khmc As String) As Boolean
        Kh.Khxx = Khxx
        Return Kh.KH_Chg(Sou_Khbh, Sou_Khmc)
    End Function

    Dim _Sou_Bh As String = ""
    Sub New(ByVal Bh As String) '编号串
        InitializeComponent() '必需的
        SetIcon(Me) '给窗体设置左上角ico图标
        _Sou_Bh = Bh
    End Sub
    Private Sub my_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Fill_Khlb(CmbLb) '客户类别
        Fill_Hkjsfs(cmbjsfs) '回款结算方式
        Fill_Fhfs(cmbfhfs) '发货方式
        Fill_Jyfw(cmbjyfw)
        Fill_Xydj(cmbxydj)
        Fill_StoreName(cmbstorename, True, True, False)

        '选择当前商店
        If Check_CMB_samp_strval(cmbstorename, OC_Curr_StoreName) Then
            cmbstorename.Text = OC_Curr_StoreName
        End If

        '银行
        CmbKhh1.Items.Add("中国银行")
        CmbKhh1.Items.Add("建设银行")
        CmbKhh1.Items.Add("工商银行")
        CmbKhh1.Items.Add("农业银行")
        CmbKhh1.Items.Add("交通银行")

        cmbkhh2.Items.Add("中国银行")
        cmbkhh2.Items.Add("建设银行")
        cmbkhh2.Items.Add("工商银行")
        cmbkhh2.Items.Add("农业银行")
        cmbkhh2.Items.Add("交通银行")

        cmbkhh3.Items.Add("中国银行")
        cmbkhh3.Items.Add("建设银行")
        cmbkhh3.Items.Add("工商银行")
        cmbkhh3.Items.Add("农业银行")
        cmbkhh3.Items.Add("交通银行")

        cmbkhh4.Items.Add("中国银行")
        cmbkhh4.Items.Add("建设银行")
        cmbkhh4.Items.Add("工商银行")
        cmbkhh4.Items.Add("农业银行")
        cmbkhh4.Items.Add("交通银行")

        cmbdj_val_type.Items.Clear()
        cmbdj_val_type.Items.Add("吊牌价")
        cmbdj_val_type.Items.Add("零售价")
        cmbdj_val_type.Items.Add("批发价")
        cmbdj_val_type.Text = "批发价"

        Clear_Val()

        ' Or evaluates both tests, and either one is enough, so an 800×600 screen (width 800 ≤
        ' 810) opens maximized.
        If My.Computer.Screen.Bounds.Height <= 610 Or My.Computer.Screen.Bounds.Width <= 810 Then
            Me.WindowState = FormWindowState.Maximized
        End If
    End Sub
#Region "(二)窗体事件"

    Private Sub frmkh_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires after Load, so Clear_Val has already run before the record is loaded.
        If _Sou_Bh <> "" Then
            Load_Khxx(_Sou_Bh, True)
        End If

        Disa_Focus_Flag = True
        Txtbh.Focus()
    End Sub

#End Region
End Class
