' Designer-generated partial form that disposes its component container and holds private settings
' fields, with Boolean flags defaulting to False until set.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmselect_ys_cm_sl_dj_zk
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose; the check skips a container the
            ' designer never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dim at class level makes these fields private; this string starts as Nothing.
    ''' </summary>
    Dim DjType As String
    Dim Have_Hjh_Flag As Boolean
    Dim Th_Flag As Boolean
    ''系统设置里的单价取值方式
    ''过期商品是否允许销售

    '模式

    ''左上角显示的明细模式
    ''商品信息类
    ''显示T_Kcsl--所有库存数量

    Dim Disp_Kcsl_Flag As Boolean
    '仅显示有库存的商品
    Dim Only_Disp_Have_Kcsl_Flag As Boolean
    ''是否允许修改-实盘、损溢
    Dim Allow_Edit_SL As Boolean
    Dim Disp_Total_Flag As Boolean
End Class
