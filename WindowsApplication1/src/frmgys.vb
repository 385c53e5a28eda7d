' Partial half of a Windows Forms form that holds the designer's control fields and the form's
' disposal logic. The fields are declared WithEvents so that methods of the class can bind to
' control events through Handles clauses. The components container is released before the base
' form disposes itself.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmgys
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose still run if releasing the components container throws,
        ' so the form's own window handle and child controls are released either way.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects must not be touched; components stays Nothing if no container was ever
            ' created, so both checks are needed.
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
    ''' Assigning a different control to a WithEvents field detaches the Handles-bound handlers from
    ''' the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents txtemail1 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtsj1 As System.Windows.Forms.TextBox
    Friend WithEvents txtdh1 As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TxtLxr1 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents BtnCg_Js As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents BtnPrn As System.Windows.Forms.Button
    Friend WithEvents BtnReport As System.Windows.Forms.Button
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents DTPrq2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTPrq1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents MnuCg As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' VB identifiers may contain non-ASCII letters, so code refers to these menu item fields by
    ''' these exact names.
    ''' </summary>
    Friend WithEvents 采购进货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 退货ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 差价调整ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripSeparator is not clickable; it only draws a divider between neighbouring menu
    ''' entries.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 预付ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 付款结算ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 表格设置ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label

    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbstorename As System.Windows.Forms.ComboBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents btnselecthkjsfs As System.Windows.Forms.Button
    Friend WithEvents btnselectxydj As System.Windows.Forms.Button
    Friend WithEvents btnselectjyfw As System.Windows.Forms.Button
    Friend WithEvents btnselectfhfs As System.Windows.Forms.Button

    ''' <summary>
    ''' Dim at class level declares a Private field; it holds Nothing until some code assigns it, so
    ''' every reader of the field must allow for that.
    ''' </summary>
    Dim Work_State_str As String

End Class
