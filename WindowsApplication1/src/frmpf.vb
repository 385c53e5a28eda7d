' Declares part of the frmpf form class, adding only private fields: a string, two Boolean flags
' and four arrays.
Imports Business
Imports System.Text

Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.xssf.UserModel
Imports NPOI.util
Imports System.Management

Partial Public Class frmpf
    Inherits System.Windows.Forms.Form

#Region ""
    Private _Cur_Dj_Type As String


#End Region

#Region "窗体DGV配置"

#End Region

    Private _Th_Flag As Boolean
    Private _Zf_Flag As Boolean

    ''' <summary>
    ''' These arrays are declared without bounds, so they are Nothing until assigned, and indexing
    ''' them before that raises an exception.
    ''' </summary>
    Private Check_Kcsl_SPBH() As String
    Private Check_Kcsl_Ys() As String
    Private Check_Kcsl_Cm() As String
    Private Check_Kcsl_SL() As Decimal

End Class
