Partial Class frmJugadores_MNTO
    Inherits System.Windows.Forms.Form

End Class
