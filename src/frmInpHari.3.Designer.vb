Partial Class frmInpHari
    Inherits System.Windows.Forms.Form

End Class
