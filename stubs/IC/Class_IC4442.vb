' Stand-in for the SLE4442 card calls of the IC card reader's vendor library (srd_4442,
' swr_4442, csc_4442). The card is the file described in Class_IC.vb. As on a real 4442 card,
' writing needs the PSC checked first, every wrong PSC uses up one of 3 tries, and with no
' tries left the card refuses every check.
Option Strict Off

Public Class Class_IC4442
    ''' <summary>Reads len bytes of main memory from offset into data. 0 = done.</summary>
    Public Shared Function srd_4442(ByVal icdev As Integer, ByVal offset As Object, ByVal len As Object, ByVal data() As Byte) As Short
        Dim card() As Byte = Class_IC.Card_Read(icdev)
        If card Is Nothing Then Return -1
        Dim o As Integer = CInt(offset), n As Integer = CInt(len)
        If o < 0 Or n < 0 Or o + n > Class_IC.Card_Mem_Len Then Return -2
        For i As Integer = 0 To n - 1
            data(i) = card(o + i)
        Next
        Return 0
    End Function

    ''' <summary>Writes len bytes into main memory at offset; refused until the PSC was checked.</summary>
    Public Shared Function swr_4442(ByVal icdev As Integer, ByVal offset As Object, ByVal len As Integer, ByVal data() As Byte) As Short
        Dim card() As Byte = Class_IC.Card_Read(icdev)
        If card Is Nothing Then Return -1
        If Not Class_IC.Pass_Ok.ContainsKey(icdev) OrElse Not Class_IC.Pass_Ok(icdev) Then Return -3
        Dim o As Integer = CInt(offset)
        If o < 0 Or len < 0 Or o + len > Class_IC.Card_Mem_Len Then Return -2
        For i As Integer = 0 To len - 1
            card(o + i) = data(i)
        Next
        If Not Class_IC.Card_Write(icdev, card) Then Return -1
        Return 0
    End Function

    ''' <summary>Checks the 3-byte PSC. 0 = accepted.</summary>
    Public Shared Function csc_4442(ByVal icdev As Integer, ByVal len As Integer, ByVal pass() As Byte) As Short
        Dim card() As Byte = Class_IC.Card_Read(icdev)
        If card Is Nothing Then Return -1
        Dim tries As Integer = card(Class_IC.Card_File_Len - 1)
        If tries <= 0 Then Return -4
        Dim ok As Boolean = (len = 3)
        For i As Integer = 0 To 2
            If ok AndAlso pass(i) <> card(Class_IC.Card_Mem_Len + i) Then ok = False
        Next
        card(Class_IC.Card_File_Len - 1) = IIf(ok, CByte(3), CByte(tries - 1))
        Class_IC.Card_Write(icdev, card)
        Class_IC.Pass_Ok(icdev) = ok
        Return IIf(ok, 0, -5)
    End Function
End Class
