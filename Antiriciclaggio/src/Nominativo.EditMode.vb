' Stores the form's data edit mode and, when it is set, puts an Italian word for insert, change or
' view in front of the window caption.
Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

#Region " Codice generato dalla finestra di progettazione Windows Form "

#End Region

    Public Property EditMode() As DataEditMode
        Get
            Return mEditMode
        End Get
        Set(ByVal Value As DataEditMode)
            mEditMode = Value
            ' The word and one space go before the caption already shown, so a caption of
            ' Anagrafica becomes Inserimento Anagrafica. A value outside these three cases leaves
            ' the caption unchanged.
            Select Case mEditMode
                Case DataEditMode.AddNew
                    Me.Text = "Inserimento" & Space(1) & Me.Text
                Case DataEditMode.Edit
                    Me.Text = "Variazione" & Space(1) & Me.Text
                Case DataEditMode.None
                    Me.Text = "Visualizzazione" & Space(1) & Me.Text
            End Select
        End Set
    End Property

End Class
