Partial Class frmBienes
    Inherits System.Windows.Forms.Form

End Class
