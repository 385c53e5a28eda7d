Option Compare Text
Imports WindowsApplication1.MyProg

''' <summary>
''' 录入单据时遇到相同商品（同编号、颜色、尺码）的处理方式
''' </summary>
Public Enum SampSp_Proc_Mode
    ''' <summary>
    ''' Asks what to do when an entered item with the same code, color and size is already in the
    ''' grid. The message shows the row, both quantities and their sum. Each button only closes the
    ''' modal form with its own DialogResult for the caller to read. Hide_AddNew_Btn and
    ''' Allow_Stop_Flag remove the new-row and stop choices where a form does not allow them.
    ''' </summary>
    KeepGoing = 0 '进行提示并选择处理方式
    Add_NewRow = 1 '新增一行
    SlAdd = 2 '数量累加在相同商品上
    SlReplace = 3 '用新录入的数量覆盖相同商品的数量
    No_Add = 4 '跳过相同的商品不添加商品
End Enum

''' <summary>
''' 表格中已有相同商品时的选择：
''' 数量累加 返回 OK，替换数量 返回 Yes，新增一行（保留两条记录）返回 Abort，终止录入 返回 Cancel
''' </summary>
Public Class frminput_samp_sp_proc
    ''' <param name="Row_No">表格中相同商品所在的行号（从1开始）</param>
    ''' <param name="Old_Sl">该行现有的数量</param>
    ''' <param name="Spbh">商品编号</param>
    ''' <param name="New_Sl">本次录入的数量</param>
    ''' <param name="Allow_Stop_Flag">是否可以终止录入</param>
    Public Sub New(ByVal Row_No As Integer, ByVal Old_Sl As Decimal, ByVal Spbh As String, ByVal New_Sl As Decimal, ByVal Allow_Stop_Flag As Boolean)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        ' Example: with 3 already in the row and 2 entered now, the message shows 5 as the summed
        ' quantity.
        lbtext.Text = "表格第 " & Row_No & " 行已有相同的商品：" & Spbh & vbCrLf & vbCrLf & _
            "该行数量：" & Old_Sl.ToString(OC_format_Num) & "    本次录入数量：" & New_Sl.ToString(OC_format_Num) & vbCrLf & vbCrLf & _
            "累加后数量：" & (Old_Sl + New_Sl).ToString(OC_format_Num) & "    请选择处理方式："
        ' With this button hidden, Cancel can come only from closing the window.
        BtnStop.Visible = Allow_Stop_Flag
    End Sub

    ''' <summary>
    ''' 不允许保留两条记录（如盘点单）
    ''' </summary>
    Public Sub Hide_AddNew_Btn()
        BtnAddNew.Visible = False
    End Sub

    Private Sub BtnSlAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSlAdd.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub BtnSlReplace_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSlReplace.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub BtnAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddNew.Click
        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub BtnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStop.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
