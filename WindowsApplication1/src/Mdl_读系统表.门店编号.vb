' Looks up a store's 编号 in 门店信息 by its 名称, returning an empty string when no row matches or any
' exception occurs.
Option Compare Text

Imports System.Data.OleDb

Partial Module Mdl_读系统表
    Public Function Read_StoreBh_Form_StoreName(ByVal StoreName As String) As String
        Dim reader As OleDbDataReader = Nothing
        Try
            Dim sql As String
            ' Single quotes are doubled so a name containing an apostrophe stays inside the SQL
            ' string literal.
            sql = "select 编号 from 门店信息 where 名称='" & Replace(StoreName, "'", "''") & "'"
            CNmain.RunSql(sql, reader)
            If reader.HasRows Then
                ' Only the first matching row is read if several stores share the name.
                reader.Read()
                Read_StoreBh_Form_StoreName = MyProg.OC_DbFiledVal_Ret_StrVal(reader("编号"))
            Else
                Read_StoreBh_Form_StoreName = ""
            End If
        Catch ex As Exception
            Read_StoreBh_Form_StoreName = ""
        Finally
            ' The reader is closed on every path; the Nothing check covers a reader that was never
            ' assigned.
            If Not IsNothing(reader) Then reader.Close()
        End Try
    End Function

End Module
