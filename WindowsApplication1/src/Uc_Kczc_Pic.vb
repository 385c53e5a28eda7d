''' <summary>
''' Returnbh raises Return_Spbh synchronously, then returns lbspbh's text, so any change a handler
''' makes is included.
''' </summary>
Public Class Uc_Kczc_Pic
    Public Event Return_Spbh()
    Public Function Returnbh() As String
        RaiseEvent Return_Spbh()
        Return lbspbh.Text
    End Function
End Class
