' Option Compare Text makes the string = and < comparisons in this file case-insensitive.
Option Compare Text
Imports System.Data.SqlClient


Partial Public Class Frmjh
    Private _Cur_Dj_Type As String

    Public Sou_djbh As String
    Public Sou_Dj_Type As String '上个窗体的单据类型

    ''' <summary>
    ''' Each array declared with bound 100 has 101 slots, indexed 0 to 100.
    ''' </summary>
    Dim DGVCOL_name(100) As String
    Dim DGVCOL_Type(100) As System.Type
    Dim DGVCOL_DispFlag(100) As Boolean
    Dim DGVCOL_Sort(100) As String
    Private GYS As New Class_GYS
    Dim Class_Dgv As New Class_SQLRD_DT_DGV, SqlStr As New System.Text.StringBuilder, Dt As New DataTable
    Dim Sp As New Class_SP
    Dim Item_Type As String = "商品"


    Private _Th_Flag As Boolean
    Private _Zf_Flag As Boolean
    ''' <summary>
    ''' These arrays are declared without bounds, so they stay Nothing until sized with ReDim.
    ''' </summary>
    Private Check_Kcsl_SPBH(), Check_Kcsl_Ys(), Check_Kcsl_Cm() As String
    Private Check_Kcsl_SL() As Decimal

    Private Cur_Spbh As String
End Class
