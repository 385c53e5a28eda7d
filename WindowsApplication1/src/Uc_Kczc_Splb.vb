''' <summary>
''' Returnbh fires Return_Spbh, and its handlers finish before lbspbh's text is read and returned.
''' </summary>
Public Class Uc_Kczc_Splb

    Public Event Return_Spbh()
    Public Function Returnbh() As String
        RaiseEvent Return_Spbh()
        Return lbspbh.Text
    End Function

End Class
