Partial Public Class Prestazione
    Inherits System.Windows.Forms.Form

    ' Variabili private per le proprietà

#Region " Properties "
    ''' <summary>
    ''' Holds the record's edit mode and marks the window title with it, so the title shows whether
    ''' a record is being added or changed.
    ''' </summary>
    Public Property EditMode() As DataEditMode
        Get
            Return mEditMode
        End Get
        Set(ByVal value As DataEditMode)
            mEditMode = value
            ' Only AddNew and Edit change the title; any other mode is stored and leaves
            ' the title as it is.
            Select Case mEditMode
                Case DataEditMode.AddNew
                    ' The prefix goes in front of the current title, so the base caption must be
                    ' set before this property. A later assignment to Text would replace the
                    ' prefix. For example, "Prestazione" becomes "Inserimento Prestazione".
                    Me.Text = "Inserimento" & Space(1) & Me.Text
                Case DataEditMode.Edit
                    ' For example, "Prestazione" becomes "Variazione Prestazione".
                    Me.Text = "Variazione" & Space(1) & Me.Text
            End Select
        End Set
    End Property

#End Region

End Class
