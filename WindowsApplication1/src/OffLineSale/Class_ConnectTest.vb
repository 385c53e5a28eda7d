Option Compare Text
Imports System.Data.OleDb

Namespace OffLineSale
    ''' <summary>
    ''' Tests whether a database can be opened (Test_Link_Mdb / Test_Link_SQL, the offline-sale check of the
    ''' server). The open runs on its own thread and counts as failed when it takes longer than the time
    ''' given, so an unreachable server does not hang the program.
    ''' </summary>
    Public Class Class_ConnectTest
        Private Test_DbType, Test_DbName, Test_UserName, Test_Password, Test_ServerName As String
        Private Test_Ok As Boolean

        ''' <summary>
        ''' DbType "access": DbName is the .mdb path; otherwise DbName/UserName/Password/ServerName of the SQL
        ''' Server database. TimeOut_Sec is the longest wait in seconds. True when the database opens.
        ''' </summary>
        Public Function ConnectTest(ByVal DbType As String, ByVal DbName As String, ByVal UserName As String, ByVal Password As String, ByVal ServerName As String, ByVal TimeOut_Sec As Integer) As Boolean
            Test_DbType = DbType : Test_DbName = DbName : Test_UserName = UserName
            Test_Password = Password : Test_ServerName = ServerName
            Test_Ok = False
            Dim Th As New Threading.Thread(AddressOf Test_Proc)
            Th.IsBackground = True
            Th.Start()
            If Not Th.Join(Math.Max(1, TimeOut_Sec) * 1000) Then Return False
            Return Test_Ok
        End Function

        Private Sub Test_Proc()
            Dim Db As New MyDB
            Try
                Test_Ok = Db.OpenDb(Test_DbType, Test_DbName, Test_UserName, Test_Password, Test_ServerName)
            Catch ex As Exception
                Test_Ok = False
            Finally
                Db.Close()
            End Try
        End Sub
    End Class
End Namespace
