Partial Class Prestazione
    Inherits System.Windows.Forms.Form
#Region " Codice generato da Progettazione Windows Form "
#End Region
End Class
