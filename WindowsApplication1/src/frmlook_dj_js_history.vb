Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 查看批发单的收款记录、进货单的付款记录（收款单明细/付款单明细中 业务单据编号 为该单据的记录）
''' </summary>
Public Class frmlook_dj_js_history
    ''' <summary>
    ''' Wholesale bill types show receipt records and purchase bill types show payment records. Any
    ''' other type, or an unsaved bill (empty Djbh), shows a message and disposes the form inside
    ''' the constructor, so a caller should check IsDisposed before calling Show.
    ''' </summary>
    Public Sub New(ByVal DjType As String, ByVal Djbh As String)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Dim SqlStr As String
        Dim Sk_Flag As Boolean
        Select Case DjType
            Case YwDj_Type.Pf_zsd, YwDj_Type.pf_cjtzd
                Sk_Flag = True
            Case YwDj_Type.Jh_zsd, YwDj_Type.Jh_cjtzd
                Sk_Flag = False
            Case Else
                MessageBox.Show("该类单据没有结算记录！", "提示")
                Me.Dispose()
                Return
        End Select
        If Djbh = "" Then
            MessageBox.Show("单据还没有保存，没有结算记录！", "提示")
            Me.Dispose()
            Return
        End If
        ' These three values choose the tables and columns: receipts use 收款单, 本次收款 and 收款期限,
        ' payments use the 付款 counterparts.
        Dim Zb As String = IIf(Sk_Flag, "收款单", "付款单")
        Dim Je As String = IIf(Sk_Flag, "本次收款", "本次付款")
        Dim Qx As String = IIf(Sk_Flag, "收款期限", "付款期限")
        ' Detail rows are left-joined to their header by 单据编号, filtered on the business bill
        ' number and ordered by date, then by record number.
        SqlStr = "select mx.单据编号 as " & Zb & "号,mx.日期,mx.总金额,mx.原欠款金额,mx." & Je & ",mx.本次去零,mx.余下欠款,mx." & Qx & _
            ",zb.结算方式,zb.经手人,zb.门店名称,zb.单据备注 from [" & Zb & "明细] as mx left join [" & Zb & "] as zb on mx.单据编号=zb.单据编号" & _
            " where mx.业务单据编号='" & Replace(Djbh, "'", "''") & "' order by mx.日期,mx.单据编号"
        Try
            DGV.DataSource = Dj_Sql_To_DataTable(SqlStr)
        Catch ex As Exception
            MessageBox.Show("读取单据的结算记录失败！" & vbCrLf & ex.Message, "提示")
            Me.Dispose()
            Return
        End Try
        For Each col As DataGridViewColumn In DGV.Columns
            ' Decimal and Double columns are right-aligned and shown with two decimals.
            If col.ValueType Is GetType(Decimal) Or col.ValueType Is GetType(Double) Then
                col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                col.DefaultCellStyle.Format = "0.00"
            End If
        Next
        Dim Hj As Decimal = 0
        For Each r As DataGridViewRow In DGV.Rows
            ' The total adds the Je column of every grid row. OC_DbFiledVal_Ret_DecimalVal
            ' converts each cell value to Decimal.
            Hj += OC_DbFiledVal_Ret_DecimalVal(r.Cells(Je).Value)
        Next
        lbtitle.Text = DjType & "：" & Djbh & "    " & Zb & "记录 " & DGV.Rows.Count & " 条，合计" & IIf(Sk_Flag, "收款", "付款") & "：" & Hj.ToString("0.00")
        Me.Text = DjType & "的" & Zb & "记录"
    End Sub
End Class
