' Declares the frmqt form's controls and private state, and disposes its component container along
' with the form. Option Compare Text makes string comparisons and Like in this file ignore case.
Option Compare Text

Imports System.Data.SqlClient
Imports System.Threading
Imports System.Net.NetworkInformation
Imports System.Management
Imports Newtonsoft.Json.Linq


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmqt
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Btnaddsp As System.Windows.Forms.Button
    Friend WithEvents MnuAddsp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BtnFindSp As System.Windows.Forms.Button
    Friend WithEvents lbkcsl As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents lbggxx As System.Windows.Forms.Label

#Region "变量定义"
    '--DGV列定义(定义时候用，顺序不能变动)
    Private DGVCOL_name(100) As String
    ''' <summary>
    ''' Like DGVCOL_name above, these arrays are declared with upper bound 100, so each holds 101
    ''' slots, indexes 0 to 100.
    ''' </summary>
    Private DGVCOL_Type(100) As Type
    Private DGVCOL_DispFlag(100) As Boolean
    Private DGVCOL_Sort(100) As String
    Private Class_Dgv As New Class_SQLRD_DT_DGV
    Private SP As New Class_SP
    Private SqlStr As String
    Private Dt As DataTable
    Private _Th_Flag As Boolean

    '库存检查商品编号数组2017-09-02增加
    Private Check_Kcsl_SPBH() As String
    ''' <summary>
    ''' Arrays declared without bounds stay Nothing until they are ReDim'd, so reading them before
    ''' that throws a NullReferenceException.
    ''' </summary>
    Private Check_Kcsl_Ys() As String
    Private Check_Kcsl_Cm() As String
    Private Check_Kcsl_SL() As Decimal

    Private hy As New Class_hy
    Private CLdjj As New Class_djj
    Private LS_ShortCutKeys() As String      '暂时存储转换前的Shortcutkys，用于菜单文字的处理
    Private LS_ShortCutKeys_Name() As String      '暂时存储转换前的Shortcutkys，用于菜单文字的处理

    Public MoveLen As Integer              '移动长度

    ''' <summary>
    ''' These control arrays are also Nothing until they are sized.
    ''' </summary>
    Private Doc() As uc_doc           '主商品按钮
    Private MinLb() As uc_lb_min
    Private MaxLb() As uc_lb_max
    Private Cur_MaxLb As String
    Private Cur_MinLb As String

    Public QTLS_ZL_input_str As String           '全屏零售录入的所有input_str


    '上传前台单据信息和检验挂起信息
    Private _Up_Djbh As String          '上传的单据编号
    Private _Str_Up_Dj_Info As String   '上传的单据信息
    Private _Str_Jygq_Num As String     '上传的检验挂起信息

#End Region

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skips the component container when disposing is False, which is the finalizer path
            ' where managed objects must not be touched, or when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
