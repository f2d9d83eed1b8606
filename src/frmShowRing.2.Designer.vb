Partial Class frmShowRing
    Inherits System.Windows.Forms.Form

End Class
