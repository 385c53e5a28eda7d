Option Compare Text
Imports WindowsApplication1.MyProg
Imports WindowsApplication1.MyVal

''' <summary>
''' Chooses one file for an import (products or members from Excel, members from an .mdb) or for
''' 移回单据. The caller sets the dialog filter (Find_File_Type, e.g. "Mdb文件|*.mdb"), the captions
''' LBmain and Lbfiletype, and optionally a sample file (Look_Find_PathFilename) that 查看格式范例文件
''' opens. After OK the chosen path is in TxtPath_Filename.
''' </summary>
Public Class FrmFrom_Select_file
    Public Find_File_Type As String = "所有文件|*.*"
    Private _Look_Find_PathFilename As String = ""

    ''' <param name="PathFilename">The file shown at start; "" starts empty.</param>
    Sub New(ByVal PathFilename As String)
        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()
        ' 在 InitializeComponent() 调用之后添加任何初始化。
        SetIcon(Me)
        TxtPath_Filename.Text = PathFilename
    End Sub

    ''' <summary>The sample file of the import format; setting it shows 查看格式范例文件.</summary>
    Public Property Look_Find_PathFilename() As String
        Get
            Return _Look_Find_PathFilename
        End Get
        Set(ByVal value As String)
            _Look_Find_PathFilename = value
            btnlook.Visible = (value <> "")
        End Set
    End Property

    Private Sub btnselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselect.Click
        Dim Dlg As New OpenFileDialog
        Try
            Dlg.Filter = IIf(Find_File_Type = "", "所有文件|*.*", Find_File_Type)
            Dlg.FilterIndex = 1
            Dlg.Title = LBmain.Text
            ' Start in the folder of the file already chosen, else in the import/export folder.
            If TxtPath_Filename.Text <> "" AndAlso System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(TxtPath_Filename.Text)) Then
                Dlg.InitialDirectory = System.IO.Path.GetDirectoryName(TxtPath_Filename.Text)
            ElseIf LOC_Str_default_File_Path <> "" AndAlso System.IO.Directory.Exists(LOC_Str_default_File_Path) Then
                Dlg.InitialDirectory = LOC_Str_default_File_Path
            End If
            If Dlg.ShowDialog(Me) = DialogResult.OK Then
                TxtPath_Filename.Text = Dlg.FileName
            End If
        Catch ex As Exception
            MessageBox.Show("选择文件失败！" & vbCrLf & ex.Message, "提示")
        Finally
            Dlg.Dispose()
        End Try
    End Sub

    Private Sub btnlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlook.Click
        If Not System.IO.File.Exists(_Look_Find_PathFilename) Then
            MessageBox.Show("找不到格式范例文件:" & vbCrLf & _Look_Find_PathFilename, "提示")
            Exit Sub
        End If
        Try
            Process.Start(_Look_Find_PathFilename)
        Catch ex As Exception
            MessageBox.Show("打开格式范例文件失败！" & vbCrLf & ex.Message, "提示")
        End Try
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        TxtPath_Filename.Text = TxtPath_Filename.Text.Trim
        If TxtPath_Filename.Text = "" Then
            MessageBox.Show("请先选择文件！", "提示")
            TxtPath_Filename.Focus()
            Exit Sub
        End If
        If Not System.IO.File.Exists(TxtPath_Filename.Text) Then
            MessageBox.Show("文件: " & TxtPath_Filename.Text & " 不存在，请重新选择！", "提示")
            TxtPath_Filename.Focus()
            Exit Sub
        End If
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
