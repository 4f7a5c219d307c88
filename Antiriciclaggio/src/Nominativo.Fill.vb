' Fills the form's lookup combos from database tables read through DBMain: municipalities,
' provinces, foreign countries, document types, identification types and collaborators. Every
' routine follows the same order. It saves the current value in the control's Tag, shows the wait
' cursor and clears the list. It then adds a blank first entry and one code/description pair per
' recordset row, restores the cursor and reselects the saved code or a default. Any exception is
' caught and shown in an Errore dialog, so callers never see it.
Imports CometaClass
Imports System.Windows.Forms

Partial Public Class Nominativo
    Inherits System.Windows.Forms.Form

#Region " Controlli e Variabili Locali "

#End Region

#Region " Metodi Privati "

#Region " FillComune "
    ''' <summary>
    ''' Cmb is late-bound, so any combo exposing Items, Value and Tag works. With Provincia left at
    ''' 0 the list holds only the blank entry.
    ''' </summary>
    Private Sub FillComune(ByVal Cmb As Object, Optional ByVal Provincia As Short = 0)

        Dim Rs As CometaClass.Recordset
        Dim Sql As String

        Try

            ' The selection is parked in Tag before Items.Clear wipes it, so a refresh can restore
            ' the user's choice afterwards.
            Cmb.Tag = Cmb.value
            Dim Cur As Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor
            'Riempio la combo con i comuni se la provincia è selezionata
            Cmb.Items.Clear()
            ' A blank entry with key 0 lets the combo show "nothing selected". The restore step
            ' below falls back to 0 to land on it.
            Cmb.Items.Add(0, Space(1))
            If Provincia > 0 Then
                Sql = "SELECT * FROM Comuni"
                If Provincia > 0 Then
                    ' Provincia is a Short concatenated as a number, so no quoting is needed. For
                    ' example, 12 gives "SELECT * FROM Comuni WHERE Provincia = 12 ORDER BY
                    ' Descrizione".
                    Sql = Sql & " WHERE Provincia = " & Provincia
                End If
                Sql = Sql & " ORDER BY Descrizione"
                Rs = DBMain.OpenRecordset(Sql, "")

                Do While Not Rs.Eof
                    ' Convertnulls turns a null description into an empty label, so the row still
                    ' appears with its Codice as value.
                    Cmb.Items.Add(Rs("Codice"), Convertnulls(Rs("Descrizione"), ""))
                    Rs.MoveNext()
                Loop
                Rs.Close()
                Rs = Nothing
            End If

            Cursor.Current = Cur

            ' A saved code above 0 is written back. If that code is no longer in the refilled
            ' list, the combo gets a value with no matching item. Otherwise the blank entry is
            ' chosen.
            If Cmb.Tag > 0 Then
                Cmb.value = Cmb.tag
            Else
                Cmb.value = 0
            End If

        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try

    End Sub

#End Region

#Region " FillProvincia "
    ''' <summary>
    ''' Uses the same refill-and-restore sequence as FillComune, but it always loads every province.
    ''' Each province is shown by its Sigla, and the list is ordered by Sigla rather than by a
    ''' description.
    ''' </summary>
    Private Sub FillProvincia(ByVal Cmb As Object)

        Dim Rs As CometaClass.Recordset
        Dim Sql As String

        Try

            Cmb.Tag = Cmb.Value
            Dim Cur As Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor

            Cmb.Items.Clear()
            Cmb.Items.Add(0, Space(1))

            Sql = "SELECT * FROM Provincie ORDER BY Sigla"
            Rs = DBMain.OpenRecordset(Sql, "")

            Do While Not Rs.Eof
                Cmb.Items.Add(Rs("Codice"), Convertnulls(Rs("Sigla"), ""))
                Rs.MoveNext()
            Loop
            Rs.Close()
            Rs = Nothing

            Cursor.Current = Cur

            If Cmb.Tag > 0 Then
                Cmb.Value = Cmb.Tag
            Else
                Cmb.Value = 0
            End If

        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try

    End Sub
#End Region

#Region " FillStato "
    ''' <summary>
    ''' Countries are keyed by CodiceUIC, not Codice. The value saved in Tag and restored must
    ''' therefore be a CodiceUIC.
    ''' </summary>
    Private Sub FillStato(ByVal Cmb As Object)

        Dim Rs As CometaClass.Recordset
        Dim Sql As String

        Try

            Cmb.Tag = Cmb.Value
            Dim Cur As Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor

            Cmb.Items.Clear()
            Cmb.Items.Add(0, Space(1))

            Sql = "SELECT * FROM PaesiEsteri ORDER BY Descrizione"
            Rs = DBMain.OpenRecordset(Sql, "")

            Do While Not Rs.Eof
                Cmb.Items.Add(Rs("CodiceUIC"), Convertnulls(Rs("Descrizione"), ""))
                Rs.MoveNext()
            Loop
            Rs.Close()
            Rs = Nothing

            Cursor.Current = Cur

            If Cmb.Tag > 0 Then
                Cmb.Value = Cmb.Tag
            Else
                Cmb.Value = 0
            End If

        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try

    End Sub
#End Region

#Region " FillTipoDocumento "
    ''' <summary>
    ''' TipoDocumento is keyed by a string code, so the placeholder key and the fallback are string
    ''' values rather than 0.
    ''' </summary>
    Private Sub FillTipoDocumento()

        Dim Rs As CometaClass.Recordset
        Dim Sql As String

        Try

            TipoDocumento.Tag = TipoDocumento.Value
            Dim Cur As Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor

            TipoDocumento.Items.Clear()
            TipoDocumento.Items.Add("", Space(1))

            Sql = "SELECT * FROM TipiDocumento ORDER BY Descrizione"
            Rs = DBMain.OpenRecordset(Sql, "")

            Do While Not Rs.Eof
                TipoDocumento.Items.Add(Rs("Codice"), Convertnulls(Rs("Descrizione"), ""))
                Rs.MoveNext()
            Loop
            Rs.Close()
            Rs = Nothing

            Cursor.Current = Cur

            ' The string comparison with "" is true for any non-empty saved code. Only a
            ' previously blank selection falls through to the placeholder.
            If TipoDocumento.Tag > "" Then
                TipoDocumento.Value = TipoDocumento.Tag
            Else
                TipoDocumento.Value = ""
            End If

        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try

    End Sub
#End Region

#Region " FillTipoIdentificazione "
    ''' <summary>
    ''' The refill matches FillTipoDocumento except for its fallback value.
    ''' </summary>
    Private Sub FillTipoIdentificazione()

        Dim Rs As CometaClass.Recordset
        Dim Sql As String

        Try

            TipoIdentificazione.Tag = TipoIdentificazione.Value
            Dim Cur As Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor

            TipoIdentificazione.Items.Clear()
            TipoIdentificazione.Items.Add("", Space(1))

            Sql = "SELECT * FROM TipiIdentificazione ORDER BY Descrizione"
            Rs = DBMain.OpenRecordset(Sql, "")

            Do While Not Rs.Eof
                TipoIdentificazione.Items.Add(Rs("Codice"), Convertnulls(Rs("Descrizione"), ""))
                Rs.MoveNext()
            Loop
            Rs.Close()
            Rs = Nothing

            Cursor.Current = Cur

            If TipoIdentificazione.Tag > "" Then
                TipoIdentificazione.Value = TipoIdentificazione.Tag
            Else
                ' When nothing was selected before, the combo defaults to code "A" instead of the
                ' blank entry. This assumes TipiIdentificazione contains that code.
                TipoIdentificazione.Value = "A"
            End If

        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try

    End Sub
#End Region

#Region " FillCollaboratori "
    ''' <summary>
    ''' Fills the "identified by" combo with collaborators.
    ''' </summary>
    Private Sub FillCollaboratori()
        Dim Rs As CometaClass.Recordset
        Dim Sql As String

        Try

            IdentificatoDa.Tag = IdentificatoDa.Value
            Dim Cur As Cursor = Cursor.Current

            Cursor.Current = Cursors.WaitCursor
            IdentificatoDa.Items.Clear()
            IdentificatoDa.Items.Add(0, Space(1))

            ' The WHERE clause uses the AbilitatoIdentificazione column directly as a boolean.
            ' Only collaborators with that flag set are listed, ordered by surname and then first
            ' name.
            Sql = "SELECT * FROM Collaboratori WHERE AbilitatoIdentificazione ORDER BY Cognome, Nome"
            Rs = DBMain.OpenRecordset(Sql, "")

            Do While Not Rs.Eof
                ' The label joins surname and first name with a space. A null surname therefore
                ' yields a label that begins with a space, because Convertnulls supplies an empty
                ' string.
                IdentificatoDa.Items.Add(Rs("Codice"), Convertnulls(Rs("Cognome"), "") & " " & Convertnulls(Rs("Nome"), ""))
                Rs.MoveNext()
            Loop
            Rs.Close()
            Rs = Nothing
            Cursor.Current = Cur

            ' If the saved collaborator has lost the AbilitatoIdentificazione flag, its code is
            ' still written back even though no item matches it.
            If IdentificatoDa.Tag > 0 Then
                IdentificatoDa.Value = IdentificatoDa.Tag
            Else
                IdentificatoDa.Value = 0
            End If

        Catch ex As Exception
            Dim ErrForm As New Errore
            ErrForm.ex = ex
            ErrForm.ShowDialog()
        End Try

    End Sub
#End Region

#End Region

End Class
