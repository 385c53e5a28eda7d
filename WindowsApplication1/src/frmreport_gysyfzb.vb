Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>供应商应付帐簿（继承 frmreport_base：日期、门店、仓库条件，表格、合计、打印、图表）。</summary>
Public Class frmreport_gysyfzb
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        If Not Check_Report_Qx("报表_商品采购汇总表\明细表") Then Exit Sub
    End Sub

    Protected Overrides ReadOnly Property Report_Title As String
        Get
            Return "供应商应付帐簿"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Text As String
        Get
            Return "单据编号"
        End Get
    End Property
    Protected Overrides ReadOnly Property Sum_Cols As String()
        Get
            Return New String() {"应付金额", "付款金额"}
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_X As String
        Get
            Return ""
        End Get
    End Property
    Protected Overrides ReadOnly Property Chart_Y As String()
        Get
            Return New String() {}
        End Get
    End Property
    Protected Overrides Sub Init_Filter()
        Uc_Gys1.Fill_Val(False, DTPrq1)
        cmbck.Visible = False : Label15.Visible = False
    End Sub
    Protected Overrides Function Make_Sql() As String
        ' A ledger needs one supplier, so with none selected the user is warned and an empty
        ' string is returned instead of SQL.
        If Uc_Gys1.GetBh = "" Then MessageBox.Show("请先选择供应商！", "提示") : Return ""
        Dim k As String = Q(Uc_Gys1.GetBh)
        ' Purchase documents form the payable side, with 付款金额 fixed at 0 so that both union
        ' branches have matching columns.
        Dim s As String = "select 日期,单据编号,业务类型 as 业务,合计金额 as 应付金额,0 as 付款金额,单据备注 as 备注 from 进货总表 where 供应商编号='" & k & "' and 作废<>'" & Q(YwDj_Zt.ZFDJ) & "' and " & Date_Where("日期") & Store_Where("门店名称")
        ' Payments form the other side, and their columns take the first branch's aliases; 去零金额
        ' counts as paid, so 99.5 paid plus 0.5 rounded off clears a 100 payable.
        s &= " union all select 日期,单据编号,单据类型,0,付款金额+去零金额,单据备注 from 付款单 where 单位类型_单位编号='" & k & "' and " & Date_Where("日期") & Store_Where("门店名称")
        ' Wrapping the union lets one order by interleave purchases and payments by date, then by
        ' document number.
        Return "select * from (" & s & ") zb order by 日期,单据编号"
    End Function
    Protected Overrides Function Proc_Dt(ByVal Dt As DataTable) As DataTable
        ' The debit and credit column names passed here must match the aliases in the first union
        ' branch.
        Add_Balance(Dt, "应付金额", "付款金额")
        Return Dt
    End Function
    Protected Overrides Sub After_Disp()
        ' Blanks the 余额 cell of the last grid row, but only when rows exist and that column is
        ' present.
        If DGV.Rows.Count > 0 AndAlso DGV.Columns.Contains("余额") Then DGV.Rows(DGV.Rows.Count - 1).Cells("余额").Value = DBNull.Value
    End Sub

End Class
