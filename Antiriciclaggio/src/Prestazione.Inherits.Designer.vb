Partial Class Prestazione
    Inherits System.Windows.Forms.Form

End Class
