' Groups several String fields, a Boolean flag, an Integer row number and three Decimal values
' into one value-type record.
Namespace MyTempSave
Public Structure _TempSave
    Dim Djbh_RQ As String
    Dim dwmc As String
    Dim Ywlx As String
    Dim Ck As String
    Dim TH_Flag As Boolean
    Dim RowNum As Integer
    Dim Spbh As String
    Dim Ys As String
    Dim Cm As String
    Dim SL As Decimal
    Dim Dj As Decimal
    Dim ZK As Decimal
End Structure
End Namespace
