' Designer part of the FrmDOC form, which disposes the form's component container with the form
' and holds one Boolean flag.
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports System.Data.OleDb
Imports System.Management
Imports System.Text
Imports System.Drawing.Printing
Imports System.Web.HttpUtility
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports LitJson
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmDOC
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not during finalization, and only
            ' if a container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Starts as False, the default value for a Boolean field.
    ''' </summary>
    Dim Disp_dgv_Flag As Boolean

End Class
