Partial Class frmCompeticiones_MNTO
    Inherits System.Windows.Forms.Form

End Class
