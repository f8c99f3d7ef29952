Partial Class frmAyuda
    Inherits System.Windows.Forms.Form

End Class
