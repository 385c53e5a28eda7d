' Loads the column display settings stored in the 表格格式 table into the parallel module arrays
' ColName, ColName_Alig, ColName_format and ColName_width, one slot per row in read order, with
' ColName_num as the shared index and final row count. Format texts that name a known module
' constant are replaced by that constant's value.
Option Compare Text

Imports System.Data.OleDb
Imports WindowsApplication1.MyProg

Partial Module Mdl_读系统表
#Region "读入全局系统表参数，以后可删除不用"

    '读各个信息列表的定义
    Public Sub Read_DGV_Alig_Format_Width()
        Dim vReader As OleDbDataReader = Nothing
        Try
            CNsys.RunSql("select * from 表格格式 ", vReader)
            ' Each call restarts filling from slot zero.
            ColName_num = 0
            While vReader.Read
                ColName(ColName_num) = OC_DbFiledVal_Ret_StrVal(vReader("名称"))
                ColName_Alig(ColName_num) = OC_DbFiledVal_Ret_StrVal(vReader("对齐"))
                ColName_format(ColName_num) = OC_DbFiledVal_Ret_StrVal(vReader("格式"))
                ' The column width is read as an integer but stored as text.
                ColName_width(ColName_num) = CStr(OC_DbFiledVal_Ret_IntegetVal(vReader("列宽")))
                ' Any format text that matches no case keeps its table value.
                Select Case ColName_format(ColName_num).ToUpper
                    Case "OC_format_ZK_Xsd_Per".ToUpper
                        ColName_format(ColName_num) = OC_format_ZK_Xsd_Per
                    Case "OC_format_ZK_Xsd".ToUpper
                        ColName_format(ColName_num) = OC_format_ZK_Xsd
                    Case "OC_format_Num".ToUpper
                        ColName_format(ColName_num) = OC_format_Num
                    Case "OC_format_Lsh".ToUpper
                        ColName_format(ColName_num) = OC_format_Lsh
                    Case "OC_format_DateTime".ToUpper
                        ColName_format(ColName_num) = OC_format_DateTime
                    Case "OC_format_Date".ToUpper
                        ColName_format(ColName_num) = OC_format_Date
                    Case "LOA_Str_dj_xsd".ToUpper
                        ColName_format(ColName_num) = LOA_Str_dj_xsd
                End Select
                ' If a read fails, ColName_num still counts only the rows already stored.
                ColName_num += 1
            End While
        Catch ex As Exception
            MessageBox.Show("读取初始表格列宽定义出错！" & vbCrLf & ex.Message)
        Finally
            ' The reader is closed whether or not an error was shown.
            If Not IsNothing(vReader) Then vReader.Close()
        End Try
    End Sub
#End Region

End Module
