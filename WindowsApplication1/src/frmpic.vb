' Closes this window when the Btnclose button is clicked.
Imports Microsoft.VisualBasic
Imports System
Public Class frmpic


    Private Sub Btnclose_Click(sender As Object, e As EventArgs) Handles Btnclose.Click
        Me.Close()
    End Sub
End Class
