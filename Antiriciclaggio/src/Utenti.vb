Imports Infragistics.Win.UltraWinGrid
Imports CometaClass

Public Class Utenti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True in Dispose. Callers read it, as frmUtente.Chiusa is read below, to tell a
    ''' disposed window from an open one, because a disposed form cannot be shown again.
    ''' </summary>
    Public Chiusa As Boolean

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Gestione delle colonne della griglia.
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub GestioneColonne(ByVal Grid As Infragistics.Win.UltraWinGrid.UltraGrid)

        Try

            ' Gestione delle colonne della griglia.
            With Grid.DisplayLayout.Bands(0)

                ' Nome utente.
                With .Columns.Add
                    .Header.Caption = "Nome utente"
                    .Key = "Nome"
                    .Width = 200
                    ' Row filtering is enabled only on the user name column.
                    .AllowRowFiltering = Infragistics.Win.DefaultableBoolean.True
                End With

                ' Professionista o collaboratore.
                With .Columns.Add
                    ' Visual Basic strings have no escape sequences, so the backslash appears as
                    ' written in the header.
                    .Header.Caption = "Professionista\Collaboratore"
                    .Key = "Collaboratore"
                    .Width = 300
                End With

                ' Annotazioni.
                With .Columns.Add
                    .Header.Caption = "Annotazioni"
                    .Key = "Annotazioni"
                    .Width = 2000
                End With

                ' ID
                With .Columns.Add
                    .Header.Caption = ""
                    .Key = "ID"
                    .Width = 0
                    ' The ID stays in the band, hidden, so the row handlers can read it by
                    ' position or by key.
                    .Hidden = True
                End With

            End With

        Catch ex As Exception

            ' Visualizzazione errore
            Dim Errore As New Errore
            ' Errors are shown in the Errore dialog and not rethrown, so the form stays open after
            ' a failure.
            Errore.ex = ex
            Errore.ShowDialog()

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Procedura di riempimento della griglia con gli utenti presenti in archivio.
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Public Sub RiempiGrid()

        Try

            ' Cursore di attesa.
            Dim OldCursor As System.Windows.Forms.Cursor
            OldCursor = System.Windows.Forms.Cursor.Current
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' DataSet di appoggio.
            Dim dsComodo As DataSet = New DataSet
            Dim dvComodo As DataView = New DataView

            ' Pulizia del DataSet.
            dsComodo.Tables.Clear()
            ' A new DataSet is built on every call, so a refresh replaces the rows instead of
            ' adding to them.
            dsComodo.Tables.Add("Comodo")

            ' Gestione colonne.
            dsComodo.Tables(0).Columns.Add("Nome", Type.GetType("System.String"))
            dsComodo.Tables(0).Columns.Add("Collaboratore", Type.GetType("System.String"))
            dsComodo.Tables(0).Columns.Add("Annotazioni", Type.GetType("System.String"))
            dsComodo.Tables(0).Columns.Add("ID", Type.GetType("System.Int32"))

            ' Visualizzazione del DataView.
            Dim dvm As DataViewManager = New DataViewManager(dsComodo)
            dvComodo = dvm.CreateDataView(dsComodo.Tables(0))

            ' Associazione del DataView alla griglia.
            UltraGrid1.DataSource = dvComodo

            ' Lettura dati.
            Dim strSQL As String
            Dim rs As Recordset

            ' Selezione dell'archivio.
            strSQL = "SELECT Utenti.*, Collaboratori.Cognome AS CognomeCollaboratore, Collaboratori.Nome AS NomeCollaboratore FROM Utenti LEFT JOIN Collaboratori ON Utenti.IDCollaboratore = Collaboratori.Codice"

            ' Apertura del recordset.
            rs = DBMain.OpenRecordset(strSQL, "")

            ' Caricamento dati.
            If Not rs.Eof Then

                rs.MoveFirst()
                Do While Not rs.Eof

                    ' Creazione della riga da inserire.
                    Dim VettoreImputazione(3) As Object

                    ' Inserimento dati nel vettore.
                    VettoreImputazione(0) = Convertnulls(rs("Nome"), "")
                    ' The collaborator is shown as surname, a space, then first name. When a user
                    ' has no linked collaborator, the LEFT JOIN gives nulls and the cell holds a
                    ' single space.
                    VettoreImputazione(1) = Convertnulls(rs("CognomeCollaboratore"), "") & Space(1) & Convertnulls(rs("NomeCollaboratore"), "")
                    VettoreImputazione(2) = Convertnulls(rs("Annotazioni"), "")
                    ' A null ID becomes 0, which matches no user when it is later passed to View,
                    ' Edit or DELETE.
                    VettoreImputazione(3) = Convertnulls(rs("ID"), 0)

                    ' Assegnamento della riga di inserimento.
                    dsComodo.Tables(0).Rows.Add(VettoreImputazione)

                    ' Proseguimento nella lettura.
                    rs.MoveNext()

                Loop

            End If

            ' Chiusura del recordset.
            rs.Close()
            rs = Nothing

            ' Azzeramento dei DataSet
            dsComodo = Nothing
            dvComodo = Nothing

            ' Ritorno del cursore al valore precedente.
            System.Windows.Forms.Cursor.Current = OldCursor

        Catch ex As Exception

            ' Visualizzazione errore
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Caricamento della form.
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub Utenti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Help in linea.
            HelpProvider1.HelpNamespace = System.IO.Path.Combine(DirHelp, "Antiriciclaggio.chm")
            ' The keyword is passed as text, and the TopicId navigator makes the help file read it
            ' as a topic number.
            HelpProvider1.SetHelpKeyword(Me, CStr(1030))
            HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)

            ' Caricamento del layout.
            UltraGrid1.DisplayLayout.LoadFromXml(System.IO.Path.Combine(DirLayout, "Default.xml"))

            ' Gestione delle colonne.
            GestioneColonne(UltraGrid1)

            ' Riempimento della griglia.
            RiempiGrid()

        Catch ex As Exception

            ' Visualizzazione errore
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Apertura della pagina in modalità di consultazione.
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub UltraGrid1_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles UltraGrid1.DoubleClickRow

        Try

            ' Test di riga correttamente selezionata.
            If UltraGrid1.ActiveRow.Index = -1 Then Return

            ' Test di riga correttamente selezionata.
            If e.Row.Cells Is Nothing Then Return

            ' Selezione della riga attiva.
            Dim Row As Infragistics.Win.UltraWinGrid.CellsCollection = e.Row.Cells

            ' Controllo inserimento
            If frmUtente Is Nothing Then
                ' Only one Utente window exists at a time. A closed one is replaced because it
                ' cannot be shown again, and an open one is closed first so its content gives way
                ' to the chosen row.
                frmUtente = New Utente
            Else
                If frmUtente.Chiusa Then
                    frmUtente = New Utente
                Else
                    frmUtente.Close()
                    frmUtente = New Utente
                End If
            End If

            ' Codifica della tupla selezionata.
            Dim k As Long
            ' Cells(3) is the hidden ID column. It is the fourth column both here and in the table
            ' built by RiempiGrid, so moving it would make this read another field.
            k = UltraGrid1.ActiveRow.Cells(3).Value

            ' Impostazione del genitore
            frmUtente.MdiParent = Me.MdiParent

            ' Impostazione modalità di ricerca
            frmUtente.EditMode = Antiriciclaggio.Utente.DataEditMode.None

            ' Visualizzazione dei dati
            If Not frmUtente.View(k) Then
                MsgBox("L'utente non è stato trovato nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                frmUtente.Close()
                Exit Sub
            End If

            ' Visualizzazione scheda
            frmUtente.Show()
            frmUtente.Focus()

        Catch ex As Exception

            ' Visualizzazione errore
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Chiusura della pagina.
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub TSBChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBChiudi.Click

        Try

            ' Chiusura della pagina.
            Me.Close()

        Catch ex As Exception

            ' Visualizzazione errore
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Riesecuzione della ricerca.
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub TSBAggiorna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAggiorna.Click

        Try

            ' Riinserimento dati
            RiempiGrid()

        Catch ex As Exception

            ' Visualizzazione errore
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Funzione di inserimento della tupla attiva.
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub TSBInserimento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBInserimento.Click

        Try

            ' Controllo inserimento
            If frmUtente Is Nothing Then
                frmUtente = New Utente
            Else
                If frmUtente.Chiusa Then
                    frmUtente = New Utente
                Else
                    frmUtente.Close()
                    frmUtente = New Utente
                End If
            End If

            ' Visualizzazione inserimento
            frmUtente.EditMode = Antiriciclaggio.Utente.DataEditMode.AddNew

            ' Impostazione del genitore
            frmUtente.MdiParent = Me.MdiParent

            ' Visualizzazione scheda
            frmUtente.Show()
            frmUtente.Focus()

        Catch ex As Exception

            ' Visualizzazione errore
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Funzione di modifica della tupla attiva.
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub TSBVariazione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBVariazione.Click

        Try

            ' Test di riga correttamente selezionata.
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub

            ' Test di griglia piena.
            If UltraGrid1.Rows.Count = 0 Then Exit Sub

            ' Test di riga correttamente selezionata.
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub

            ' Test di selezione multipla.
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub

            ' Test di riga correttamente selezionata.
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub

            ' Codifica della tupla selezionata.
            Dim k As Long
            k = UltraGrid1.ActiveRow.Cells(3).Value

            ' Controllo inserimento
            If frmUtente Is Nothing Then
                frmUtente = New Utente
            Else
                If frmUtente.Chiusa Then
                    frmUtente = New Utente
                Else
                    frmUtente.Close()
                    frmUtente = New Utente
                End If
            End If

            ' Visualizzazione modifica
            frmUtente.EditMode = Antiriciclaggio.Utente.DataEditMode.Edit

            ' Visualizzazione dei dati
            If Not frmUtente.Edit(k) Then
                MsgBox("L'utente non è stato trovato nell'archivio.", MsgBoxStyle.Critical, Me.Text)
                frmUtente.Close()
                Exit Sub
            End If

            ' Impostazione del genitore
            frmUtente.MdiParent = Me.MdiParent

            ' Visualizzazione scheda
            frmUtente.Show()
            frmUtente.Focus()

        Catch ex As Exception

            ' Visualizzazione errore
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    ''' Funzione di cancellazione della tupla attiva.
    ''' </summary>
    ''' --------------------------------------------------------------------------------
    Private Sub TSBElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBElimina.Click

        Try

            ' Test di riga correttamente selezionata.
            If UltraGrid1.ActiveRow Is Nothing Then Exit Sub

            ' Test di griglia piena.
            If UltraGrid1.Rows.Count = 0 Then Exit Sub

            ' Test di riga correttamente selezionata.
            If UltraGrid1.ActiveRow.Cells Is Nothing Then Exit Sub

            ' Test di selezione multipla.
            If UltraGrid1.Selected.Rows.Count > 1 Then Exit Sub

            ' Test di riga correttamente selezionata.
            If UltraGrid1.ActiveRow.Index = -1 Then Exit Sub

            Dim TotaleProvvisori As Long = 0
            Dim Totale As Long = 0

            Dim rs As Recordset
            Dim strSQL As String

            ' Selezione provvisori.
            strSQL = "SELECT COUNT(*) AS TotaleNominativiProvvisori FROM NominativiProvvisori"
            ' CLng means only a number is joined into the query text. A non-numeric ID throws and
            ' is reported by the catch below.
            strSQL = strSQL & " WHERE IDUtente = " & CLng(UltraGrid1.ActiveRow.Cells("ID").Value)

            ' Apertura del recordset.
            rs = DBMain.OpenRecordset(strSQL, "")
            ' When the count has no row or is null, the total stays 0.
            If Not rs.Eof Then TotaleProvvisori = Convertnulls(rs("TotaleNominativiProvvisori"), 0)
            rs.Close()

            ' Selezione definitivi.
            strSQL = "SELECT COUNT(*) AS TotaleNominativi FROM Nominativi"
            strSQL = strSQL & " WHERE IDUtente = " & CLng(UltraGrid1.ActiveRow.Cells("ID").Value)

            ' Apertura del recordset.
            rs = DBMain.OpenRecordset(strSQL, "")
            If Not rs.Eof Then Totale = Convertnulls(rs("TotaleNominativi"), 0)
            rs.Close()

            ' Pulizia del recordset.
            rs = Nothing

            ' Provisional and final client records are counted together. A single reference in
            ' either table blocks the deletion.
            If TotaleProvvisori + Totale > 0 Then
                MsgBox("Impossibile eliminare l'utente selezionato perchè utilizzato nell'archivio dei nominativi.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            ' Reset so the client counts cannot carry over when a service query returns no row.
            TotaleProvvisori = 0
            Totale = 0

            ' Selezione provvisori.
            strSQL = "SELECT COUNT(*) AS TotalePrestazioniProvvisorie FROM PrestazioniProvvisorie"
            strSQL = strSQL & " WHERE IDUtente = " & CLng(UltraGrid1.ActiveRow.Cells("ID").Value)

            ' Apertura del recordset.
            rs = DBMain.OpenRecordset(strSQL, "")
            If Not rs.Eof Then TotaleProvvisori = Convertnulls(rs("TotalePrestazioniProvvisorie"), 0)
            rs.Close()

            ' Selezione definitivi.
            strSQL = "SELECT COUNT(*) AS TotalePrestazioni FROM Prestazioni"
            strSQL = strSQL & " WHERE IDUtente = " & CLng(UltraGrid1.ActiveRow.Cells("ID").Value)

            ' Apertura del recordset.
            rs = DBMain.OpenRecordset(strSQL, "")
            If Not rs.Eof Then Totale = Convertnulls(rs("TotalePrestazioni"), 0)
            rs.Close()

            ' Provisional and final service records are checked the same way as clients.
            If TotaleProvvisori + Totale > 0 Then
                MsgBox("Impossibile eliminare l'utente selezionato perchè utilizzato nell'archivio delle prestazioni.", MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End If

            ' Controllo presenza di utenti: ne deve rimanere almeno uno.
            strSQL = "SELECT COUNT(*) AS TotaleUtenti FROM Utenti"

            ' Apertura del recordset.
            rs = DBMain.OpenRecordset(strSQL, "")
            ' The check is on the total number of users, not on the selected one. With a count of
            ' exactly 1 the selected row must be that last user.
            If Not rs.Eof Then
                If rs("TotaleUtenti") = 1 Then
                    ' The recordset is closed here because the Exit Sub below skips the Close that
                    ' follows.
                    rs.Close()
                    rs = Nothing
                    MsgBox("Impossibile eliminare l'unico utente presente nell'archivio utenti.", MsgBoxStyle.Critical, Me.Text)
                    Exit Sub
                End If
            End If

            ' Chiusura del recordset.
            rs.Close()
            rs = Nothing

            ' Conferma di cancellazione.
            Dim Risposta As MsgBoxResult
            ' DefaultButton2 makes No the default button, so pressing Enter does not delete.
            Risposta = MsgBox("Sei sicuro di volere eliminare l'utente selezionato ?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2, Me.Text)
            If Risposta = MsgBoxResult.No Then Exit Sub

            ' Codifica della tupla da cancellare.
            Dim k As Long
            ' This is the same ID used by the reference checks above, read by position instead of
            ' by key.
            k = UltraGrid1.ActiveRow.Cells(3).Value

            ' Cancellazione.
            strSQL = "DELETE * FROM Utenti WHERE ID = " & k
            DBMain.Execute(strSQL)

            ' Riempimenti delle griglie.
            RiempiGrid()

        Catch ex As Exception

            ' Visualizzazione errore
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()

        End Try

    End Sub

End Class
