' Disposes the designer's component container along with the form; string comparisons here ignore
' case.
Option Compare Text

Imports System.Text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmkczc
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only explicit disposal with an existing container releases components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally, so the base form is disposed even if that release throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '对象
    '临时存储 单据编号、店号、柜号、日期（新建时保持后单据时一并处理）


    ''字典表格变量

    ''各种字典


    Private _Zf_Flag As Boolean  '暂否标志

End Class
