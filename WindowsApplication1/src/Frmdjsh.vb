Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyYgxx
''' <summary>
''' 审核待审核单：选中的待审核单逐张审核为正式单（SH_YWDJ 打开单据窗口按审核方式保存）
''' 有单据审核成功时返回 OK
''' </summary>
Public Class Frmdjsh
    Private Dj_Type As String '正式单的单据类型
    Private Ydd_Type As String '待审核单的单据类型
    ''' <summary>
    ''' The numbers the caller passed in. Only non-empty ones become grid rows.
    ''' </summary>
    Private Djbh_Arr() As String
    ''' <summary>
    ''' Accumulates successes across every click of 审核, so closing still reports OK if an earlier
    ''' pass audited anything.
    ''' </summary>
    Private Sh_Count As Integer = 0

    Public Sub New(ByVal DjType As String, ByVal Djbh() As String)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' DjType may be any variant of a business. For example, Jh_ydd gives Dj_Type Jh_zsd and
        ' Ydd_Type Jh_ydd.
        Dj_Type = Frmdjsavetype_select.Get_Zsd_Name(DjType)
        Ydd_Type = Frmdjsavetype_select.Get_Ydd_Name(DjType)
        ' A Nothing array becomes empty, so the grid is empty and the title shows 0.
        Djbh_Arr = IIf(Djbh Is Nothing, New String() {}, Djbh)
        Me.Text = "审核" & Ydd_Type
        Load_List()
    End Sub

    Private Sub Load_List()
        Dim Dt As New DataTable
        Dt.Columns.Add("序号", GetType(Integer))
        Dt.Columns.Add("单据编号", GetType(String))
        Dt.Columns.Add("日期", GetType(String))
        Dt.Columns.Add("门店名称", GetType(String))
        Dt.Columns.Add("单据备注", GetType(String))
        Dt.Columns.Add("审核结果", GetType(String))
        Dim TableName As String = Dj_Zb_TableName(Ydd_Type)
        Dim n As Integer = 0
        For Each djbh As String In Djbh_Arr
            ' Blank numbers are skipped without advancing 序号, so the numbering stays contiguous.
            If djbh Is Nothing OrElse djbh = "" Then Continue For
            n += 1
            Dim Dr As DataRow = Dt.NewRow
            Dr("序号") = n
            Dr("单据编号") = djbh
            Dr("审核结果") = ""
            ' With no table name, rows are added without details and with a blank result, so they
            ' stay candidates for auditing.
            If TableName <> "" Then
                Try
                    Dim Info As DataTable = Dj_Sql_To_DataTable("select top 1 日期,门店名称,单据备注 from [" & TableName & "] where [单据编号]='" & Replace(djbh, "'", "''") & "'")
                    If Info.Rows.Count > 0 Then
                        ' IIf also calls Format_Rq for a DBNull, which just returns its ToString.
                        Dr("日期") = IIf(IsDBNull(Info.Rows(0)("日期")), "", Format_Rq(Info.Rows(0)("日期")))
                        Dr("门店名称") = Info.Rows(0)("门店名称").ToString
                        Dr("单据备注") = Info.Rows(0)("单据备注").ToString
                    Else
                        ' A number with no row in the pending table gets a non-empty result, which
                        ' keeps it out of the audit in BtnSh_Click.
                        Dr("审核结果") = "不是待审核单，不能审核"
                    End If
                Catch ex As Exception
                    Dr("审核结果") = "读取单据失败：" & ex.Message
                End Try
            End If
            Dt.Rows.Add(Dr)
        Next
        DGV.DataSource = Dt
        If DGV.Columns.Contains("审核结果") Then DGV.Columns("审核结果").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        lbtitle.Text = "共选择了 " & n & " 张" & Ydd_Type & "，审核后成为正式的" & Dj_Type & "（库存、成本和往来帐款随之变动）"
    End Sub

    Private Function Format_Rq(ByVal v As Object) As String
        If TypeOf v Is Date Then Return CDate(v).ToString(OC_format_DateTime)
        Return v.ToString
    End Function

    Private Sub BtnSh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSh.Click
        ' Dj_Type is the formal type, so the right checked is the business's 存为正式单.
        Dim Ywmc As String = Frmdjsavetype_select.Get_Qx_Ywmc(Dj_Type)
        If Ywmc <> "" AndAlso OC_Check_Ygqx(Ywmc & "_存为正式单", True, "") = False Then Exit Sub
        Dim Dt As DataTable = CType(DGV.DataSource, DataTable)
        Dim List As New List(Of String)
        For Each r As DataRow In Dt.Rows
            ' Only rows with a blank result are candidates. Each attempted row then receives a
            ' result, so a later click never retries a row that was already tried.
            If r("审核结果").ToString = "" Then List.Add(r("单据编号").ToString)
        Next
        If List.Count = 0 Then
            MessageBox.Show("没有可以审核的单据！", "提示")
            Exit Sub
        End If
        ' One number from another store rejects the whole batch.
        If Check_djbh_StoreName(Ydd_Type, List.ToArray) = False Then
            MessageBox.Show("您只能审核自已门店的单据！", "提示")
            Exit Sub
        End If
        If MessageBox.Show("您确认要审核这 " & List.Count & " 张单据吗？", "审核", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        BtnSh.Enabled = False
        Dim Ok_Num As Integer = 0
        For Each r As DataRow In Dt.Rows
            If r("审核结果").ToString <> "" Then Continue For
            Dim djbh As String = r("单据编号").ToString
            Dim New_Djbh As String = ""
            Try
                Prompt_Proc_Disp("正在审核单据：" & djbh & "，请稍等。。。")
                ' SH_YWDJ returns the new formal number. An empty return counts as a failure
                ' below.
                New_Djbh = SH_YWDJ(Dj_Type, djbh)
            Catch ex As Exception
                r("审核结果") = "审核失败：" & ex.Message
                Continue For
            Finally
                ' Runs even after the Catch's Continue For, so the progress prompt never stays
                ' open.
                Prompt_Proc_Close()
            End Try
            If New_Djbh = "" Then
                r("审核结果") = "审核失败"
            Else
                r("审核结果") = "已审核，正式单号：" & New_Djbh
                Ok_Num += 1
            End If
        Next
        Sh_Count += Ok_Num
        BtnSh.Enabled = True
        ' The failures are List.Count minus Ok_Num, counting both exceptions and empty returns.
        ' For example, 5 candidates with 3 successes reports 失败 2.
        MessageBox.Show("审核完成：成功 " & Ok_Num & " 张，失败 " & (List.Count - Ok_Num) & " 张。", "审核", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' When the form is shown with ShowDialog, setting DialogResult closes it. The form
        ' therefore stays open only while nothing has been audited.
        If Sh_Count > 0 Then Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnclose.Click
        ' Returns the same OK-if-any-success result as the audit button.
        Me.DialogResult = IIf(Sh_Count > 0, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel)
    End Sub
End Class
