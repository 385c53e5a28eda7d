Partial Class frmset_hy
    Inherits System.Windows.Forms.Form

End Class
