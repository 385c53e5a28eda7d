Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx

''' <summary>
''' 保存单据时选择：存为正式单（返回 Yes）、存为待审核单（返回 No）、取消（返回 Cancel）
''' 按员工权限"业务_存为正式单"、"业务_存为待审核单"决定可用的按钮；两种都不允许时提示并关闭自已（调用方检查 IsDisposed）
''' </summary>
Public Class Frmdjsavetype_select
    Private Dj_Type As String

    ''' <summary>
    ''' 单据类型对应的权限业务名称（采购进货、批发销售、库存盘点……）
    ''' </summary>
    Public Shared Function Get_Qx_Ywmc(ByVal DjType As String) As String
        ' The formal, pending and (for purchase and wholesale) cjtzd variants of a business map to
        ' one permission name. Any other type gives "", which the constructor and Frmdjsh take to
        ' mean no permission is checked.
        Select Case DjType
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_ydd, YwDj_Type.Jh_cjtzd
                Return "采购进货"
            Case YwDj_Type.Pf_zsd, YwDj_Type.Pf_ydd, YwDj_Type.pf_cjtzd
                Return "批发销售"
            Case YwDj_Type.Pd_zsd, YwDj_Type.Pd_ydd
                Return "库存盘点"
            Case YwDj_Type.Bs_zsd, YwDj_Type.Bs_ydd
                Return "库存报损"
            Case YwDj_Type.By_zsd, YwDj_Type.By_ydd
                Return "库存报溢"
            Case YwDj_Type.Zc_zsd, YwDj_Type.Zc_ydd
                Return "库存转仓"
            Case YwDj_Type.Db_zsd, YwDj_Type.Db_ydd
                Return "调拨单"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' 单据类型的正式单名称（如 进货单）
    ''' </summary>
    Public Shared Function Get_Zsd_Name(ByVal DjType As String) As String
        Select Case Get_Qx_Ywmc(DjType)
            ' IIf evaluates both branches and returns Object, converted to String here. Jh_cjtzd
            ' maps to itself, while Jh_zsd and Jh_ydd both give Jh_zsd. The wholesale line follows
            ' the same pattern.
            Case "采购进货" : Return IIf(DjType = YwDj_Type.Jh_cjtzd, YwDj_Type.Jh_cjtzd, YwDj_Type.Jh_zsd)
            Case "批发销售" : Return IIf(DjType = YwDj_Type.pf_cjtzd, YwDj_Type.pf_cjtzd, YwDj_Type.Pf_zsd)
            Case "库存盘点" : Return YwDj_Type.Pd_zsd
            Case "库存报损" : Return YwDj_Type.Bs_zsd
            Case "库存报溢" : Return YwDj_Type.By_zsd
            Case "库存转仓" : Return YwDj_Type.Zc_zsd
            Case "调拨单" : Return YwDj_Type.Db_zsd
            ' An unrecognised type is returned unchanged, so captions and messages still show
            ' something.
            Case Else : Return DjType
        End Select
    End Function

    ''' <summary>
    ''' 单据类型的待审核单名称（如 进货待审核单）
    ''' </summary>
    Public Shared Function Get_Ydd_Name(ByVal DjType As String) As String
        Select Case Get_Qx_Ywmc(DjType)
            Case "采购进货" : Return YwDj_Type.Jh_ydd
            Case "批发销售" : Return YwDj_Type.Pf_ydd
            Case "库存盘点" : Return YwDj_Type.Pd_ydd
            Case "库存报损" : Return YwDj_Type.Bs_ydd
            Case "库存报溢" : Return YwDj_Type.By_ydd
            Case "库存转仓" : Return YwDj_Type.Zc_ydd
            Case "调拨单" : Return YwDj_Type.Db_ydd
            Case Else : Return DjType
        End Select
    End Function

    Public Sub New(ByVal DjType As String)

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Dj_Type = DjType
        Dim Ywmc As String = Get_Qx_Ywmc(DjType)
        Dim Zsd_Flag As Boolean = True
        Dim Ydd_Flag As Boolean = True
        ' For an unrecognised type both flags stay True, so both buttons are enabled without any
        ' check.
        If Ywmc <> "" Then
            Zsd_Flag = OC_Check_Ygqx(Ywmc & "_存为正式单", False, "")
            Ydd_Flag = OC_Check_Ygqx(Ywmc & "_存为待审核单", False, "")
        End If
        If Zsd_Flag = False And Ydd_Flag = False Then
            MessageBox.Show("您没有保存" & Get_Zsd_Name(DjType) & "的权限（正式单、待审核单都不能保存）！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Return right after Dispose stops the code below from setting text on the disposed
            ' buttons.
            Me.Dispose()
            Return
        End If
        ' &Y and &N give Alt+Y and Alt+N shortcuts that match the Yes and No results the two
        ' buttons return.
        BtnZsd.Text = "存为正式单(&Y)" & vbCrLf & Get_Zsd_Name(DjType)
        BtnYdd.Text = "存为待审核单(&N)" & vbCrLf & Get_Ydd_Name(DjType)
        BtnZsd.Enabled = Zsd_Flag
        BtnYdd.Enabled = Ydd_Flag
        ' When only the pending save is allowed, Enter goes to that button instead of the disabled
        ' formal one.
        If Zsd_Flag = False Then Me.AcceptButton = BtnYdd
        lbtext.Text = "请选择单据的保存方式：" & vbCrLf & vbCrLf & _
            "存为正式单：单据生效，库存、成本和往来帐款随之变动。" & vbCrLf & _
            "存为待审核单：单据暂不生效，审核后才成为正式单。"
    End Sub

    Private Sub BtnZsd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnZsd.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub BtnYdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYdd.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub Btncancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btncancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnreadme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreadme.Click
        Show_Help("单据保存说明")
    End Sub
End Class
