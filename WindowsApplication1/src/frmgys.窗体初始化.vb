' Sets up the supplier form and switches it between add, change, delete and view modes. The
' constructor stores a supplier number. Load fills the lookup lists and resets the form through
' Clear_Val. Shown then loads that number's record, so a real record always replaces the blank
' one. Set_Window_Work_State hides every action button and shows only those the user's permission
' checks allow. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

Partial Public Class frmgys
    Inherits System.Windows.Forms.Form

    Private Item_Type As String = "供应商"
    ''' <summary>
    ''' Holds the current supplier record; Clear_Val resets it through GYS_Init before loading a
    ''' blank record.
    ''' </summary>
    Private Gys As New Class_GYS

    ''' <summary>
    ''' Supplier number to open when the form is shown; empty means the form stays blank.
    ''' </summary>
    Private _Sou_Bh As String = ""
    ''' <summary>
    ''' Stays False until Shown has run, marking that the first load is done.
    ''' </summary>
    Private Disa_Focus_Flag As Boolean = False

    Public Sub New(ByVal Bh As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        _Sou_Bh = Bh
    End Sub

    Private Sub my_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lists are filled before Clear_Val so reset values can match existing items.
        Fill_Gyslb(CmbLb)
        Fill_Hkjsfs(cmbjsfs)
        Fill_Fhfs(cmbfhfs)
        Fill_Jyfw(cmbjyfw)
        Fill_Xydj(cmbxydj)
        Fill_StoreName(cmbstorename, True, True, False)
        ' The current store is preselected only when the list contains it.
        If Check_CMB_samp_strval(cmbstorename, OC_Curr_StoreName) = True Then
            cmbstorename.Text = OC_Curr_StoreName
        End If
        ' All four bank combos get the same five names, so a change must be repeated in each list.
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

        ' Runs last, so the form starts blank with a current-month date range.
        Clear_Val()

        ' Either limit is enough: a 1024x600 screen is maximized because its height is 600.
        If My.Computer.Screen.Bounds.Height <= 600 Or My.Computer.Screen.Bounds.Width <= 800 Then
            Me.WindowState = FormWindowState.Maximized
        End If


    End Sub

    Private Sub frmgys_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Runs after Load has cleared the form, so the requested record replaces the blank one.
        If _Sou_Bh <> "" Then Load_gysxx(_Sou_Bh, True)
        Disa_Focus_Flag = True
        With Txtbh
            .Focus()
        End With
    End Sub

    ''' <summary>
    ''' Returns False after closing the form when the mode's required permission is missing; callers
    ''' must not keep using the form then.
    ''' </summary>
    Public Function Set_Window_Work_State(ByVal _Work_State_str As String) As Boolean
        Work_State_str = _Work_State_str
        ' A flag value of 1 makes the total amount editable and shows its label; any other value
        ' makes it read-only.
        If LOA_Int_qcjz_flag = 1 Then
            lbqczt.Visible = True
            txtzje.ReadOnly = False
            txtzje.BackColor = Color.White
        Else
            lbqczt.Visible = False
            txtzje.ReadOnly = True
        End If

        ' Every action button is hidden first, and each case shows again only the ones it permits.
        BtnAdd.Visible = False
        BtnChg.Visible = False
        BtnDel.Visible = False
        BtnCls.Visible = False

        LBmain.Text = Work_State_str
        Me.Text = Work_State_str
        Select Case Work_State_str
            Case "增加供应商"
                If Not OC_Check_Ygqx("增加供应商", True, "") Then
                    Me.Close()
                    Return False
                End If
                If OC_Check_Ygqx("更改供应商", False, "") Then BtnChg.Visible = True
                If OC_Check_Ygqx("删除供应商", False, "") Then BtnDel.Visible = True
                BtnAdd.Visible = True
                BtnAdd.BringToFront()
                BtnCls.Visible = True
                Chkbh_Add_1.Visible = True
                ChkSave_xx.Visible = True
                BtnReport.Visible = False
            Case "更改供应商"
                If Not OC_Check_Ygqx("更改供应商", True, "") Then
                    Me.Close()
                    Return False
                End If
                If OC_Check_Ygqx("删除供应商", False, "") Then BtnDel.Visible = True
                If OC_Check_Ygqx("增加供应商", False, "") Then BtnAdd.Visible = True
                BtnSelect_bh.Visible = True
                BtnCls.Visible = True
                BtnChg.Visible = True

                BtnReport.Visible = True

                Chkbh_Add_1.Visible = False
                ChkSave_xx.Visible = False

            Case "删除供应商"
                If Not OC_Check_Ygqx("删除供应商", True, "") Then
                    Me.Close()
                    Return False
                End If
                BtnDel.Visible = True
                BtnReport.Visible = True
            ' Any mode string not matched above, including an empty one, opens the form read-only.
            Case Else
                If Not OC_Check_Ygqx("查看供应商", True, "") Then
                    Me.Close()
                    Return False
                End If
                Call Lock_All()
                BtnReport.Visible = True

        End Select
        Return True
    End Function

    Private Sub Lock_All()
        chkstop.Enabled = False
        Chkbh_Add_1.Visible = False
        ChkSave_xx.Visible = False
        lbqczt.Visible = False
        btnGet_spbh.Visible = False
        Btnclose.Visible = True

    End Sub

    Private Sub Clear_Val()
        LbSou_bh.Text = ""
        LbSou_mc.Text = ""
        Call Gys.GYS_Init(Gys.Gysxx)
        Load_gysxx("", True)
        ' The default date range runs from the first to the last moment of the current month.
        DTPrq1.Value = Get_CurMonth_First_DateAndTime()
        DTPrq2.Value = Get_CurMonth_End_DateAndTime()
        With Txtbh
            .Focus()
        End With
    End Sub


End Class
