Partial Class frmpf
    Inherits System.Windows.Forms.Form

End Class
