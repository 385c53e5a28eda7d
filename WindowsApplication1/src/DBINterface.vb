''' <summary>
''' Declares a database access contract: RunSql overloads pass results back through ByRef parameters
''' (data reader, DataSet or Integer), GetOneData returns one Object, and schema helpers add, delete
''' or check tables and fields. Transaction control, Close and Get_Oledb, which hands out an
''' OleDbConnection by reference, round it out.
''' </summary>
Public Interface DBInterface
    Sub RunSql(ByVal sql As String, ByRef Reader As IDataReader)
    Sub RunSql(ByVal sql As String, ByRef pds As DataSet)
    Sub RunSql(ByVal sql As String, ByRef RowNum As Integer)
    Sub RunSql(ByVal sql As String)
    Function GetOneData(ByVal sql As String) As Object

    Function DB_Table_Check_exist(ByVal TabName As String) As Object
    Function DB_Table_add(ByVal TabName As String, ByVal Field_name() As String, ByVal Field_type() As String) As Object
    Function DB_Table_del(ByVal TabName As String) As Object
    Function DB_Field_Check_exist(ByVal TabName As String, ByVal Field_name As String) As Object
    Function DB_field_add(ByVal TabName As String, ByVal Field_name As String, ByVal Field_type As String) As Object

    Function DB_field_del(ByVal TabName As String, ByVal Field_name As String) As Object
    Function DB_Ret_ALL_TableName(ByRef TableName() As String) As Boolean

    Sub BeginTransaction()
    Sub Rollback()
    Sub Commit()
    Sub Close()

    Function Get_Oledb(ByRef Cn As OleDb.OleDbConnection) As Boolean
End Interface
