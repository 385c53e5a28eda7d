' Designer-side form code: Dispose releases the designer's component container before base
' cleanup, and the fields hold the form's link labels, combo box, labels, tab page, check box,
' text boxes and button.
Imports System.Text
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmhyxx
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is disposed only on an explicit Dispose call, when disposing is True,
            ' and when it exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base cleanup still happens if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls, and assigning a new control moves
    ''' those handlers to it.
    ''' </summary>
    Friend WithEvents lkbczmxb As LinkLabel
    Friend WithEvents lkbjfmxb As LinkLabel
    Friend WithEvents lkbjfhzb As LinkLabel
    Friend WithEvents lkbgwmx As LinkLabel
    Friend WithEvents lkbgwhz_sp As LinkLabel
    Friend WithEvents lkbgwhz_hy As LinkLabel
    Friend WithEvents cmbstorename As ComboBox
    Friend WithEvents Label45 As Label
    Friend WithEvents TabPage_wxhy As TabPage
    Friend WithEvents Label44 As Label
    Friend WithEvents chkwxhy As CheckBox
    Friend WithEvents txtwxopenid As TextBox
    Friend WithEvents Label46 As Label
    Friend WithEvents btnget_tjr As Button
    Friend WithEvents Label47 As Label
    Friend WithEvents txttjr As TextBox

End Class
