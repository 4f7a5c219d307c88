' Fills the form's lookup combo boxes for currency, branch, reason, collaborator and operator type
' from database tables, and handles the related combo and button events. Each Fill routine saves
' the control's current Value in its Tag, clears the items and reloads them from a sorted
' recordset. It then puts the old value back when the saved Tag is greater than zero. Choosing an
' operator type reloads the reasons for that type and switches the visible group boxes and
' captions. The add button lets the user pick a name and appends it to the client grid.
Imports CometaClass.Database
Imports Antiriciclaggio.Module1
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports CometaClass
Imports Infragistics.Win.UltraWinToolbars
Imports CometaClass.Database.Recordset.AdodbCursorTypeEnum
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinTree
Imports CometaClass.Database.Recordset

Partial Public Class Prestazione
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each currency is keyed by its CodiceUIC and shows its description, with a null description
    ''' shown as empty text. The list is ordered by description.
    ''' </summary>
    Private Sub FillValuta()
        Try
            'Remember the previous selected value
            Divisa.Tag = Divisa.Value

            ' The wait cursor stays on while the recordset is read, and the saved cursor is put
            ' back once loading ends normally.
            Dim CursoreOld As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' Items are cleared before each load, so calling this routine again does not duplicate
            ' entries.
            Divisa.Items.Clear()

            Dim Query = "SELECT * FROM Valute ORDER BY Descrizione"
            Dim Rec = DBMain.OpenRecordset(Query, "")
            While Not Rec.Eof
                Divisa.Items.Add(Rec("CodiceUIC"), Convertnulls(Rec("Descrizione"), ""))
                Rec.MoveNext()
            End While

            Rec.Close()
            Rec = Nothing

            Cursor.Current = CursoreOld

            'Restore the previous selected value
            If Divisa.Tag > 0 Then
                Divisa.Value = Divisa.Tag
            End If
        Catch ex As Exception
            Dim newErr As New Errore
            newErr.ex = ex
            newErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' A blank entry with key 0 comes first, so the branch can be left empty. Each other entry is
    ''' keyed by Progressivo and shows the branch address followed by its municipality name.
    ''' </summary>
    Private Sub FillDipendenze()
        Try
            'Remember the previous selected value
            Dipendenza.Tag = Dipendenza.Value

            Dim CursoreOld As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            Dipendenza.Items.Clear()
            Dipendenza.Items.Add(0, Space(1))
            Dim Comuni As Tabella = DBMain.OpenTable("Comuni", "")
            ' Seek needs the Primarykey index set on the table before it is called.
            Comuni.Index = "Primarykey"
            Dim Query = "SELECT * FROM AnaditDipendenze ORDER BY Progressivo"
            Dim Rec = DBMain.OpenRecordset(Query, "")
            While Not Rec.Eof
                ' A null municipality code becomes 0 before the lookup. When no Comuni row
                ' matches, the label uses the foreign-municipality text instead. For example, a
                ' null code seeks 0, and if 0 finds no row the label reads address, a space, then
                ' ComuneUnitàOperativaEstero.
                Comuni.Seek("=", Convertnulls(Rec("ComuneUnitàOperativa"), 0), -1, -1, -1, -1, -1, -1, -1, -1, -1)
                If Comuni.NoMatch Then
                    Dipendenza.Items.Add(Rec("Progressivo"), Convertnulls(Rec("IndirizzoUnitàOperativa"), "") & " " & Convertnulls(Rec("ComuneUnitàOperativaEstero"), ""))
                Else
                    Dipendenza.Items.Add(Rec("Progressivo"), Convertnulls(Rec("IndirizzoUnitàOperativa"), "") & " " & Convertnulls(Comuni("Descrizione"), ""))
                End If

                Rec.MoveNext()
            End While

            Rec.Close()
            Rec = Nothing

            ' The Comuni table stays open for the whole loop, so each row's lookup reuses it, and
            ' it is closed only at the end.
            Comuni.Close()
            Comuni = Nothing

            Cursor.Current = CursoreOld

            'Restore the previous selected value
            If Dipendenza.Tag > 0 Then
                Dipendenza.Value = Dipendenza.Tag
            End If
        Catch ex As Exception
            Dim newErr As New Errore
            newErr.ex = ex
            newErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Only reasons whose CodiceOperatore equals the selected operator type are loaded. With no
    ''' type selected, the filter uses 0. This list therefore depends on TipoOperatore and is
    ''' reloaded whenever that choice is committed.
    ''' </summary>
    Private Sub FillCausale()
        Try
            'Remember the previous selected value
            Causale.Tag = Causale.Value

            Dim CursoreOld As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            Causale.Items.Clear()
            ' The operator type value is written directly into the SQL text rather than passed as
            ' a parameter.
            Dim Query = "SELECT * FROM Causali WHERE CodiceOperatore = " & IIf(TipoOperatore.Value Is Nothing, 0, TipoOperatore.Value) & " ORDER BY Descrizione"
            Dim Rec = DBMain.OpenRecordset(Query, "")
            While Not Rec.Eof
                Causale.Items.Add(Rec("Codice"), Convertnulls(Rec("Descrizione"), ""))
                Rec.MoveNext()
            End While

            Rec.Close()
            Rec = Nothing

            Cursor.Current = CursoreOld

            'Restore the previous selected value
            If Causale.Tag > 0 Then
                Causale.Value = Causale.Tag
            End If
        Catch ex As Exception
            Dim newErr As New Errore
            newErr.ex = ex
            newErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Collaborators are keyed by Codice and shown as surname, a space, then first name, ordered by
    ''' surname.
    ''' </summary>
    Private Sub FillCollaboratore()
        Try
            'Remember the previous selected value
            Collaboratore.Tag = Collaboratore.Value

            Dim CursoreOld As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            Collaboratore.Items.Clear()
            Dim Query = "SELECT * FROM Collaboratori ORDER BY Cognome"
            Dim Rec = DBMain.OpenRecordset(Query, "")
            While Not Rec.Eof
                Collaboratore.Items.Add(Rec("Codice"), Convertnulls(Rec("Cognome"), "") & " " & Convertnulls(Rec("Nome"), ""))
                Rec.MoveNext()
            End While

            Rec.Close()
            Rec = Nothing

            Cursor.Current = CursoreOld

            'Restore the previous selected value
            If Collaboratore.Tag > 0 Then
                Collaboratore.Value = Collaboratore.Tag
            End If
        Catch ex As Exception
            Dim newErr As New Errore
            newErr.ex = ex
            newErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Operator types are keyed by Codice and ordered by description. The reason list built by
    ''' FillCausale is filtered by the value chosen here.
    ''' </summary>
    Private Sub FillTipo()
        Try
            'Remember the previous selected value
            TipoOperatore.Tag = TipoOperatore.Value

            Dim CursoreOld As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            TipoOperatore.Items.Clear()
            Dim Query = "SELECT * FROM TipiOperatori ORDER BY Descrizione"
            Dim Rec = DBMain.OpenRecordset(Query, "")
            While Not Rec.Eof
                TipoOperatore.Items.Add(Rec("Codice"), Convertnulls(Rec("Descrizione"), ""))
                Rec.MoveNext()
            End While

            Rec.Close()
            Rec = Nothing

            Cursor.Current = CursoreOld

            'Restore the previous selected value
            If TipoOperatore.Tag > 0 Then
                TipoOperatore.Value = TipoOperatore.Tag
            End If
        Catch ex As Exception
            Dim newErr As New Errore
            newErr.ex = ex
            newErr.ShowDialog()
        End Try
    End Sub

#Region " Comboboxes "

    ''' <summary>
    ''' The reasons are reloaded first so the list matches the newly chosen type. Only type 33 shows
    ''' the contract group. Every other type shows the financing group, the matching amount label,
    ''' the party captions and a different help topic.
    ''' </summary>
    Private Sub TipoOperatore_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles TipoOperatore.SelectionChangeCommitted
        Try
            FillCausale()

            If TipoOperatore.Value = 33 Then
                GBContratto.Visible = True
                GBFinanziamento.Visible = False
                lblImporto.Text = "Importo versato"
                GroupBoxCliente.Text = "Venditore / Locatore"
                GroupBoxControparte.Text = "Acquirente / Conduttore"
                HelpProvider1.SetHelpKeyword(Me, 1010)
                HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
            Else
                GBFinanziamento.Visible = True
                GBContratto.Visible = False
                lblImporto.Text = "Importo erogato"
                GroupBoxCliente.Text = "Persone che richiedono il finanziamento"
                GroupBoxControparte.Text = "Istituto di credito"
                HelpProvider1.SetHelpKeyword(Me, 2070)
                HelpProvider1.SetHelpNavigator(Me, HelpNavigator.TopicId)
            End If
        Catch ex As Exception
            Dim newErr As New Errore
            newErr.ex = ex
            newErr.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Committing a collaborator choice rebuilds the collaborator list. FillCollaboratore's Tag
    ''' save and restore keeps the chosen code selected after the reload.
    ''' </summary>
    Private Sub Collaboratore_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Collaboratore.SelectionChangeCommitted
        Try
            FillCollaboratore()
        Catch ex As Exception
            Dim newErr As New Errore
            newErr.ex = ex
            newErr.ShowDialog()
        End Try
    End Sub
#End Region

#Region " Funzioni griglia clienti "
    ''' <summary>
    ''' Opens the name picker modally with Tipo set to "P". A nonzero IDNominativo afterwards means
    ''' a name was chosen. The Using block disposes the picker even when the routine exits early.
    ''' </summary>
    Private Sub BTNAggiungi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BTNAggiungi.Click
        Try
            Using Lista As New ListaNominativi
            Lista.Tipo = "P"
            Lista.ShowDialog()

            If Lista.IDNominativo > 0 Then
                Dim Tabella As Tabella
                'Verifico se il nominativio esiste già '
                If UltraGrid1.Rows.Count > 0 Then
                    Dim i As Long
                    ' Every grid row is compared only by IdNominativo, not by Progressivo. A match
                    ' ends the routine without adding anything, so the same id is never added
                    ' twice.
                    For i = 0 To UltraGrid1.Rows.Count - 1
                        If CLng(UltraGrid1.Rows(CInt(i)).Cells("IdNominativo").Value) = Lista.IDNominativo Then Exit Sub
                    Next
                End If

                ' A provisional name is read from NominativiProvvisori and any other name from
                ' Nominativi. Both tables are searched on the identifier plus progressive returned
                ' by the picker.
                If Lista.NominativoProvvisorio Then
                    Tabella = DBMain.OpenTable("NominativiProvvisori", "")
                Else
                    Tabella = DBMain.OpenTable("Nominativi", "")
                End If
                Tabella.Index = "Primarykey"
                Tabella.Seek("=", Lista.IDNominativo, Lista.Progressivo, -1, -1, -1, -1, -1, -1, -1, -1)
                ' ScriviRigaClienti receives the table positioned on the found record. When the
                ' seek finds nothing, no row is written and the table is simply closed.
                If Not Tabella.NoMatch Then
                    ScriviRigaClienti(Tabella)
                End If
                Tabella.Close()
                Tabella = Nothing
            End If
            End Using
        Catch ex As Exception
            Dim newErr As New Errore
            newErr.ex = ex
            newErr.ShowDialog()
        End Try
    End Sub

#End Region
End Class
