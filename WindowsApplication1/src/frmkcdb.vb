' Designer-managed part of a Windows Forms form that declares a few controls and private fields
' and releases the designer's component container when the form is disposed; Option Compare Text
' makes string comparisons in this file ignore case.
Option Compare Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmkcdb
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal; the finalizer path passes False
            ' and skips them.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is always disposed, even if releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BtnSelect_spbh As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblock_readme As System.Windows.Forms.Label

#Region " 窗体变量 "


    'DGV

    Private _Zf_Flag As Boolean

    Private Check_Kcsl_SPBH() As String 'Kcsl保存时 检查负库存负单用货号
    Private Check_Kcsl_Ys() As String   'Kcsl保存时 检查负库存负单用颜色
    Private Check_Kcsl_Cm() As String   'Kcsl保存时 检查负库存负单用名称
    Private Check_Kcsl_SL() As Decimal         '负库存数量
#End Region

    ''客户

End Class
