Option Compare Text
Imports System.Data.OleDb
Imports WindowsApplication1.MyProg
''' <summary>
''' 修改已保存单据的单据备注（写入单据表，并登记单据操作历史）
''' </summary>
Public Class frminput_chg_bz
    ''' <summary>
    ''' Edits the remark of one saved document. A caller first runs Load_dj_bz, which reads the
    ''' current remark from the document's main table and remembers its number and type, and then
    ''' shows the form. BtnOK writes the new remark and a history entry in one transaction. Sou_Bz
    ''' keeps the original remark, both to detect that nothing changed and to build the history
    ''' text.
    ''' </summary>
    Private Cur_Djbh As String = ""
    Private Cur_DjType As String = ""
    Private Sou_Bz As String = ""

    Public Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
    End Sub

    ''' <summary>
    ''' 读出单据的备注；单据不存在或读取失败时返回 False
    ''' </summary>
    Public Function Load_dj_bz(ByVal Djbh As String, ByVal DjType As String) As Boolean
        Dim TableName As String = Dj_Zb_TableName(DjType)
        If TableName = "" Or Djbh = "" Then
            MessageBox.Show("该单据不能修改备注！", "提示")
            Return False
        End If
        Dim Rdr As OleDbDataReader = Nothing
        Try
            CNmain.RunSql("select 单据备注 from [" & TableName & "] where [单据编号]='" & Replace(Djbh, "'", "''") & "'", Rdr)
            If IsNothing(Rdr) OrElse Not Rdr.Read() Then
                MessageBox.Show("找不到单据：" & Djbh, "提示")
                Return False
            End If
            Sou_Bz = IIf(IsDBNull(Rdr("单据备注")), "", Rdr("单据备注").ToString)
        Catch ex As Exception
            MessageBox.Show("读取单据备注失败！" & vbCrLf & ex.Message, "提示")
            Return False
        Finally
            If Not IsNothing(Rdr) Then Rdr.Close()
        End Try
        Cur_Djbh = Djbh
        Cur_DjType = DjType
        lbdjbh.Text = Djbh & "  （" & DjType & "）"
        lbsoubz.Text = Sou_Bz
        cmbdjbz.Text = Sou_Bz
        '常用的备注：同类单据最近用过的备注
        Try
            ' Up to 50 distinct non-empty remarks of the same document type are offered as
            ' choices; any failure here is ignored, because the remark itself has already loaded.
            CNmain.RunSql("select distinct 单据备注 from [" & TableName & "] where 单据备注<>''", Rdr)
            Dim n As Integer = 0
            While Not IsNothing(Rdr) AndAlso Rdr.Read() And n < 50
                If Not IsDBNull(Rdr(0)) AndAlso Not cmbdjbz.Items.Contains(Rdr(0).ToString) Then cmbdjbz.Items.Add(Rdr(0).ToString) : n += 1
            End While
        Catch ex As Exception
        Finally
            If Not IsNothing(Rdr) Then Rdr.Close()
        End Try
        Return True
    End Function

    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        ' Nothing happens unless Load_dj_bz succeeded first.
        If Cur_Djbh = "" Then Exit Sub
        Dim New_Bz As String = cmbdjbz.Text
        ' An unchanged remark closes the form with Cancel and writes nothing, so no empty history
        ' entry is added.
        If New_Bz = Sou_Bz Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        Try
            CNmain.BeginTransaction()
            CNmain.RunSql("update [" & Dj_Zb_TableName(Cur_DjType) & "] set 单据备注='" & Replace(New_Bz, "'", "''") & "' where [单据编号]='" & Replace(Cur_Djbh, "'", "''") & "'")
            ' A failed history entry rolls back the update as well, so the remark never changes
            ' without its history record.
            If Dj_Operation_History_Add(Cur_DjType, Cur_Djbh, "修改备注", "原备注:" & Sou_Bz & " 新备注:" & New_Bz) = False Then
                CNmain.Rollback()
                Exit Sub
            End If
            CNmain.Commit()
        Catch ex As Exception
            CNmain.Rollback()
            MessageBox.Show("修改单据备注失败！" & vbCrLf & ex.Message, "提示")
            Exit Sub
        End Try
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
