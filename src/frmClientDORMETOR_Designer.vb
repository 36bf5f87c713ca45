Partial Class frmClientDORMETOR
    Inherits System.Windows.Forms.Form

End Class
