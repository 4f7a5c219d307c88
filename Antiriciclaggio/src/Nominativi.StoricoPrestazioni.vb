' Builds the child table of a master-detail grid for the form. Each of the two routines adds a
' second table, "Dettaglio", to the DataSet DT and fills it from database recordsets. It then
' links that table to the first table's Codice column with a DataRelation and hands UltraGrid1 to
' a column-setup routine. Both routines expect DT to hold exactly one table, the master with a
' Codice column, when they run. Calling both, or either one twice, would fail at Tables.Add
' because of the duplicate "Dettaglio" name.
Imports Infragistics.Shared
Imports CometaClass

Partial Public Class Nominativi
    Inherits System.Windows.Forms.Form
    Implements ISupportPrint

    ''' <summary>
    ''' Puts into the detail table every Nominativi row whose Attivo is false, newest DataRettifica
    ''' first. Comune, Stato and StatoRegistrazione codes are turned into descriptions by FindRow on
    ''' lookup recordsets that are loaded once.
    ''' </summary>
    Private Sub Storico()

        Try

            Dim RelDO As DataRelation
            Dim codice As DataColumn, Cod_Figlio As DataColumn


            ' Later code reaches the new table as index 1, so it must be the second table in DT.
            ' The column order here must match the positions in nuovariga, because Rows.Add with
            ' an array assigns values by position.
            DT.Tables.Add("Dettaglio")

            DT.Tables(1).Columns.Add("DataRettifica", Type.GetType("System.DateTime"))
            DT.Tables(1).Columns.Add("CognomeRagioneSociale1", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("NomeRagioneSociale2", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Indirizzo", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Comune", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Stato", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("CodiceFiscale", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("PartitaIva", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Privacy", Type.GetType("System.Object"))
            DT.Tables(1).Columns.Add("StatoRegistrazione", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Codice", Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("Progressivo", Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("StatoDelNominativo", Type.GetType("System.String"))

            Dim Sql As String
            Sql = "SELECT StatoRegistrazione, DataRettifica, Cognome, Nome, RagioneSociale1, RagioneSociale2, Indirizzo, Comune, Stato, CodiceFiscale, PartitaIva, StampatoPrivacy, Codice, Progressivo FROM Nominativi WHERE NOT Attivo ORDER BY DataRettifica DESC, Cognome, Nome, RagioneSociale1, RagioneSociale2"
            Dim rec As Recordset
            rec = DBMain.OpenRecordset(Sql, "")

            ' The three lookup recordsets are opened only when there is at least one row to
            ' resolve, and they are closed inside this same block.
            If Not rec.Eof Then
                Dim riga As DataRow
                Dim RecC As Recordset = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni", "")
                Dim RecS As Recordset = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri", "")
                Dim RecR As Recordset = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM StatoRegistrazione", "")

                rec.MoveFirst()
                Do While Not rec.Eof
                    ' The upper bound of 12 gives 13 slots, indices 0 to 12, one for each column
                    ' added above.
                    Dim nuovariga(12) As Object

                    nuovariga(0) = rec("DataRettifica")

                    ' People have Cognome and Nome, while companies use the two RagioneSociale
                    ' fields in the same columns. For example, an empty Cognome with
                    ' RagioneSociale1 "X" puts "X" in column 1.
                    If ConvertNulls(rec("Cognome"), "") <> "" Then
                        nuovariga(1) = ConvertNulls(rec("Cognome"), "")
                    Else
                        nuovariga(1) = ConvertNulls(rec("RagioneSociale1"), "")
                    End If

                    If ConvertNulls(rec("Nome"), "") <> "" Then
                        nuovariga(2) = ConvertNulls(rec("Nome"), "")
                    Else
                        nuovariga(2) = ConvertNulls(rec("RagioneSociale2"), "")
                    End If
                    nuovariga(3) = ConvertNulls(rec("Indirizzo"), "")
                    ' A null Comune becomes 0, so the filter reads "Codice = 0". When no row
                    ' matches, column 4 is left unset and the row is stored without a town.
                    riga = RecC.FindRow("Codice = " & ConvertNulls(rec("Comune"), 0))
                    If Not riga Is Nothing Then
                        nuovariga(4) = ConvertNulls(riga("Descrizione"), "")
                    End If
                    riga = RecS.FindRow("CodiceUIC = " & ConvertNulls(rec("Stato"), 0))
                    If Not riga Is Nothing Then
                        nuovariga(5) = ConvertNulls(riga("Descrizione"), "")
                    End If
                    nuovariga(6) = ConvertNulls(rec("CodiceFiscale"), "")
                    nuovariga(7) = ConvertNulls(rec("PartitaIva"), "")
                    ' StampatoPrivacy is read directly as a Boolean. When it is true, the image
                    ' goes into the Object-typed Privacy column so the grid can show an icon.
                    If rec("StampatoPrivacy") Then
                        nuovariga(8) = ImageList1.Images(1)
                    Else
                        nuovariga(8) = DBNull.Value
                    End If

                    riga = Nothing
                    ' The code is joined unquoted into the filter, so an empty value would produce
                    ' "Codice = " with nothing after it. The lookup is therefore skipped, and
                    ' column 9 stays empty.
                    If ConvertNulls(rec("StatoRegistrazione"), "") <> "" Then
                        riga = RecR.FindRow("Codice = " & ConvertNulls(rec("StatoRegistrazione"), ""))
                    End If
                    If Not riga Is Nothing Then
                        nuovariga(9) = ConvertNulls(riga("Descrizione"), "")
                    End If

                    nuovariga(10) = ConvertNulls(rec("Codice"), 0)
                    nuovariga(11) = ConvertNulls(rec("Progressivo"), 0)
                    ' The raw registration code is stored in column 12, alongside the description
                    ' in column 9.
                    nuovariga(12) = ConvertNulls(rec("StatoRegistrazione"), "")
                    DT.Tables(1).Rows.Add(nuovariga)
                    rec.MoveNext()
                Loop
                RecC.Close()
                RecC = Nothing
                RecS.Close()
                RecS = Nothing
                RecR.Close()
                RecR = Nothing
            End If
            rec.Close()
            rec = Nothing


            codice = DT.Tables(0).Columns("Codice")
            Cod_Figlio = DT.Tables(1).Columns("Codice")

            ' Passing False means no constraints are created. Parent Codice values need not be
            ' unique, and detail rows without a matching master row are still accepted.
            RelDO = New DataRelation("Storico", codice, Cod_Figlio, False)
            DT.Relations.Add(RelDO)

            ' The grid columns are set up only after the relation exists, so the grid can see the
            ' child band.
            GestioneColonneStorico(UltraGrid1)

        Catch ex As Exception
            ' Any failure is shown in the Errore dialog and not rethrown. DT may therefore keep a
            ' partly built detail table or no relation.
            Dim ObjErr As New Errore
            ObjErr.ex = ex
            ObjErr.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Fills the detail table with both active and provisional services, newest DataRegistrazione
    ''' first. Each service can add rows for up to three different parties.
    ''' </summary>
    Private Sub Prestazioni()

        Try

            Dim RelDO As DataRelation
            Dim codice As DataColumn, Cod_Figlio As DataColumn


            DT.Tables.Add("Dettaglio")

            ' Fifteen columns are defined here, but their values are written by
            ' ScriviRigaPrestazione rather than in this routine.
            DT.Tables(1).Columns.Add("Definitivo", Type.GetType("System.Object"))
            DT.Tables(1).Columns.Add("DataRegistrazione", Type.GetType("System.DateTime"))
            DT.Tables(1).Columns.Add("Tipologia", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Cliente", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("ValoreImmobile", Type.GetType("System.Double"))
            DT.Tables(1).Columns.Add("ImportoVersato", Type.GetType("System.Double"))
            DT.Tables(1).Columns.Add("DiCuiInContanti", Type.GetType("System.Double"))
            DT.Tables(1).Columns.Add("Causale", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Collaboratore", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("Dipendenza", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("NumRegistrazione", Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("Progressivo", Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("CodiceNominativo", Type.GetType("System.Int32"))
            DT.Tables(1).Columns.Add("StatoDellaPrestazione", Type.GetType("System.String"))
            DT.Tables(1).Columns.Add("DataConclusioneConcessione", Type.GetType("System.DateTime"))

            Dim Sql As String
            ' UNION ALL joins active Prestazioni, flagged 'D', with PrestazioniProvvisorie,
            ' flagged 'P', whose state is fixed to '0'. Both SELECT lists must keep the same count
            ' and order of columns, and the final ORDER BY sorts the combined result.
            Sql = "SELECT 'D' AS Flag, StatoRegistrazione  AS StatoDellaPrestazione, DataPrestazione, DataRegistrazione, CodiceTipoOperatore, Causale, Cliente, PerContoDi, Controparte, Collaboratore, ValoreImmobile, ImportoVersato, DiCuiInContanti, CodiceDipendenza, NumRegistrazione, Progressivo FROM Prestazioni WHERE Attivo"
            Sql = Sql & " UNION ALL "
            Sql = Sql & " SELECT 'P' AS Flag, '0' AS StatoDellaPrestazione, DataPrestazione, DataRegistrazione, CodiceTipoOperatore, Causale, Cliente, PerContoDi, Controparte, Collaboratore, ValoreImmobile, ImportoVersato, DiCuiInContanti, CodiceDipendenza, NumRegistrazione, Progressivo FROM PrestazioniProvvisorie"
            Sql = Sql & " ORDER BY DataRegistrazione DESC, NumRegistrazione, Progressivo"

            Dim rec As Recordset
            rec = DBMain.OpenRecordset(Sql, "")

            If Not rec.Eof Then
                ' The six lookup recordsets are opened once and passed into every
                ' ScriviRigaPrestazione call, instead of being requeried for each service.
                Dim RecO As Recordset = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM TipiOperatori", "")
                Dim RecCollaboratori As Recordset = DBMain.OpenRecordset("SELECT Codice, Nome, Cognome FROM Collaboratori", "")
                Dim RecC As Recordset = DBMain.OpenRecordset("SELECT Codice, CodiceOperatore, Descrizione FROM Causali", "")
                Dim RecD As Recordset = DBMain.OpenRecordset("SELECT Progressivo, IndirizzoUnitàOperativa FROM AnaditDipendenze", "")
                Dim RecN As Recordset = DBMain.OpenRecordset("SELECT Attivo, Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM Nominativi", "")
                Dim RecP As Recordset = DBMain.OpenRecordset("SELECT Tipo, Codice, Progressivo, Cognome, Nome, RagioneSociale1 FROM NominativiProvvisori", "")
                rec.MoveFirst()
                Do While Not rec.Eof
                    ' Each party code greater than zero triggers its own call, and a null code
                    ' counts as 0. For example, Cliente 5, PerContoDi null and Controparte 9
                    ' produce two calls, with 5 and 9.
                    If ConvertNulls(rec("Cliente"), 0) > 0 Then
                        ScriviRigaPrestazione(rec("Cliente"), rec, RecO, RecC, RecCollaboratori, RecD, RecN, RecP)
                    End If

                    If ConvertNulls(rec("PerContoDi"), 0) > 0 Then
                        ScriviRigaPrestazione(rec("PerContoDi"), rec, RecO, RecC, RecCollaboratori, RecD, RecN, RecP)
                    End If

                    If ConvertNulls(rec("Controparte"), 0) > 0 Then
                        ScriviRigaPrestazione(rec("Controparte"), rec, RecO, RecC, RecCollaboratori, RecD, RecN, RecP)
                    End If

                    rec.MoveNext()
                Loop

                ' The lookups are closed only inside the branch that opened them, so an empty
                ' result set never touches them.
                RecC.Close()
                RecC = Nothing
                RecN.Close()
                RecN = Nothing
                RecO.Close()
                RecO = Nothing
                RecCollaboratori.Close()
                RecCollaboratori = Nothing
                RecD.Close()
                RecD = Nothing
                RecP.Close()
                RecP = Nothing
            End If

            rec.Close()
            rec = Nothing

            codice = DT.Tables(0).Columns("Codice")
            ' The child key here is CodiceNominativo, unlike the Codice column used by the history
            ' view.
            Cod_Figlio = DT.Tables(1).Columns("CodiceNominativo")

            ' As in the history view, False skips constraint creation, so orphan or repeated codes
            ' are allowed.
            RelDO = New DataRelation("Prestazioni", codice, Cod_Figlio, False)
            DT.Relations.Add(RelDO)

            ' The column setup runs only after the relation is added to DT.
            GestioneColonnePrestazioni(UltraGrid1)

        Catch ex As Exception
            ' Errors are reported in the Errore dialog and then swallowed, so the caller carries
            ' on with whatever DT contains.
            Dim ObjErr As New Errore
            ObjErr.ex = ex
            ObjErr.ShowDialog()
        End Try

    End Sub

End Class
