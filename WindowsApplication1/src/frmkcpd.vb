' Holds the designer-side half of a form: its component container and disposal, a set of
' WithEvents menu items, buttons, a panel, a text box and labels, and form-level fields. Option
' Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text
Imports System.Text
Imports System.Data.SqlClient
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmkcpd
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Form disposal run even if disposing the component container
        ' throws.
        Try
            ' The component container is disposed only on an explicit Dispose call, when disposing
            ' is True, not from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer
    Friend WithEvents 复制商品名称ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 批量导入商品ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看上一张单据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看下一张单据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 调整数量ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnFind_dj As System.Windows.Forms.Button
    Friend WithEvents PanInput_sp As System.Windows.Forms.Panel
    Friend WithEvents TxtSpbh As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelect_spbh As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblock_readme As System.Windows.Forms.Label

#Region "变量定义"
#Region "DGV_Col_Struct"
#End Region
    Dim _Zf_Flag As Boolean
    ''' <summary>
    ''' These four arrays are declared without bounds, so each is Nothing until a ReDim sizes it,
    ''' and indexing one before then throws NullReferenceException.
    ''' </summary>
    Dim Check_Kcsl_SPBH() As String
    Dim Check_Kcsl_Ys() As String
    Dim Check_Kcsl_Cm() As String
    Dim Check_Kcsl_SL() As Decimal
#End Region
End Class
