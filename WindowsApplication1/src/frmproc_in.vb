Option Compare Text
Imports WindowsApplication1.MyProg
''' <summary>
''' 导入等批量处理时的进度窗口（非模式显示），调用方每处理一条调用 Add_1，并检查 Get_End_Flag 决定是否停止
''' </summary>
Public Class frmproc_in
    ''' <summary>
    ''' Step_Num is at least 1 and Total_Num at least 0 once the constructor has run.
    ''' </summary>
    Private Step_Num As Integer = 1
    Private Total_Num As Integer = 0
    Private Cur_Num As Integer = 0
    Private End_Flag As Boolean = False

    ''' <param name="_Step">每次 Add_1 增加的数量</param>
    ''' <param name="_Total">总共要处理的数量</param>
    Public Sub New(ByVal _Step As Integer, ByVal _Total As Integer)
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        Step_Num = IIf(_Step < 1, 1, _Step)
        Total_Num = IIf(_Total < 0, 0, _Total)
        PB.Minimum = 0
        ' The bar's maximum is at least 1, so it still has a range when the total is 0, and the
        ' bar then stays at 0.
        PB.Maximum = IIf(Total_Num < 1, 1, Total_Num)
        PB.Value = 0
        Disp_Text()
    End Sub

    ''' <summary>
    ''' 用户是否要求停止
    ''' </summary>
    Public ReadOnly Property Get_End_Flag As Boolean
        Get
            Return End_Flag
        End Get
    End Property

    ''' <summary>
    ''' 已处理的数量
    ''' </summary>
    Public ReadOnly Property Get_Cur_Num As Integer
        Get
            Return Cur_Num
        End Get
    End Property

    ''' <summary>
    ''' 进度加一步
    ''' </summary>
    Public Sub Add_1()
        Cur_Num += Step_Num
        ' Progress is capped at the total. With step 3 and total 10, calls give 3, 6, 9 and then
        ' 10.
        If Cur_Num > Total_Num Then Cur_Num = Total_Num
        ' Clamping keeps Value inside the bar's range, because an out-of-range Value throws
        ' ArgumentOutOfRangeException.
        PB.Value = Math.Min(PB.Maximum, Math.Max(PB.Minimum, Cur_Num))
        Disp_Text()
        ' Refresh repaints at once instead of waiting for queued paint messages.
        If Me.Visible Then Me.Refresh()
    End Sub

    Private Sub Disp_Text()
        lbtext.Text = "正在处理第 " & Cur_Num & " 条，共 " & Total_Num & " 条。。。"
    End Sub

    Private Sub BtnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnStop.Click
        If MessageBox.Show("您确认要停止处理吗？", "停止", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Only the flag is set, and the caller must poll Get_End_Flag to stop. Disabling the
            ' button means the user is asked only once.
            End_Flag = True
            BtnStop.Enabled = False
            lbtext.Text = "正在停止。。。"
        End If
    End Sub
End Class
