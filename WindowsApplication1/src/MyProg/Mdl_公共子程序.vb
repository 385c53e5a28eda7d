' Holds a shared string builder and a function that returns its text unchanged.
Imports System.Text
Namespace MyProg
Module Mdl_公共子程序
    Private SqlStr As New StringBuilder

    Public Function OC_EDcode(ByVal CharString As String, ByVal key As Integer) As String
        ' The key is never read, so any key gives back the input as passed.
        Return CharString
    End Function

End Module
End Namespace
