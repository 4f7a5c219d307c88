Imports CometaClass

Module StampaSchedaPrestazione_CompletaConNominativi

    ''' <summary>
    ''' Each public routine declares its own rcPrestazioni parameter, which hides this module field
    ''' inside those routines; the record being printed arrives as an argument or from the filtered
    ''' list.
    ''' </summary>
    Dim rcPrestazioni As Recordset
    ''' <summary>
    ''' Row height in twips (240 = 1/6 inch). It is both the height of most fields and the step used
    ''' to space rows, so changing it moves every detail row and also changes the page-break
    ''' threshold used by the page routines.
    ''' </summary>
    Dim AltezzaRiga As Integer = 240
    ''' <summary>
    ''' Space reserved for the footer. Together with MargineBot it fixes where the footer is drawn:
    ''' footer origin = AltezzaPagina - 720 - 600.
    ''' </summary>
    Dim AltezzaPiede As Integer = 720
    ''' <summary>
    ''' Page height in twips, recomputed on every page from e.PageBounds;
    ''' FineStampaStampaSchedaPrestazione_CompletaConNominativi sets it back to 0.
    ''' </summary>
    Dim AltezzaPagina As Integer
    Dim MargineBot As Integer = 600
    ''' <summary>
    ''' Left margin held as text. It receives MargineLeft ("200") at the start of each page and is
    ''' added to every posx, so a field declared at 1800 lands at 2000; late-bound arithmetic turns
    ''' the string back into a number.
    ''' </summary>
    Dim MargineAnteprima As String
    Dim FlagAnteprima As Boolean
    ''' <summary>
    ''' Page number shown in the footer and passed to StampaSchedaNominativo. It restarts at 1 when
    ''' a page ends the job and grows by one otherwise.
    ''' </summary>
    Dim Pagine As Integer = 1
    Dim MargineTop As Integer = 200
    Dim MargineLeft As Integer = 200
    Dim PD As New PrintDialog
    ''' <summary>
    ''' Shared drawing helper: every field is cleared with pulisci and drawn with scrivi on the
    ''' graphics of the current PrintPage event.
    ''' </summary>
    Dim Stampa As New Stampa
    Dim Provvisorio As Boolean
    ''' <summary>
    ''' Resume positions into the client, per-conto-di and counterparty arrays: each holds the index
    ''' of the party to print on the next page. As Short values they cover at most 32767 entries.
    ''' </summary>
    Dim Indice1, Indice2, Indice3, Indice4 As Short
    ''' <summary>
    ''' Stampato is set once the service sheet page is out, and Stampato1 to Stampato3 once a party
    ''' group is exhausted. The Dettaglio helpers use the same Stampato1 to Stampato4 flags to
    ''' decide whether to draw a group title, so the two uses interact.
    ''' </summary>
    Dim Stampato, Stampato1, Stampato2, Stampato3, Stampato4 As Boolean
    ''' <summary>
    ''' When True, the next page starts a fresh cycle, and the progress fields are zeroed before
    ''' anything is drawn. It goes back to True after the last page of a service record.
    ''' </summary>
    Dim PrimoGiro As Boolean = True

    ''' <summary>
    ''' Restores every layout and progress field to its starting value so the next job begins again
    ''' from the service sheet. Because the indexes and flags are zeroed here directly, PrimoGiro
    ''' can be left False. Indice4 and Stampato4 are not touched.
    ''' </summary>
    Public Sub FineStampaStampaSchedaPrestazione_CompletaConNominativi()
        Indice1 = 0
        Indice2 = 0
        Indice3 = 0
        Stampato = False
        Stampato1 = False
        Stampato2 = False
        Stampato3 = False
        PrimoGiro = False

        AltezzaRiga = 240
        AltezzaPiede = 720
        ' Assigning Nothing to a value-type field yields its default: 0 for AltezzaPagina, False
        ' for the flags.
        AltezzaPagina = Nothing
        MargineBot = 600
        MargineTop = 200
        MargineLeft = 200
        FlagAnteprima = Nothing
        MargineAnteprima = Nothing
        Pagine = 1
        Provvisorio = Nothing

    End Sub

    ''' <summary>
    ''' Draws one page of a single service record. It decides from the progress fields what the page
    ''' holds, draws it, sets e.HasMorePages and finishes with the footer. Trace for two clients, no
    ''' per-conto-di parties and one counterparty: page 1 is the sheet, pages 2 and 3 hold the two
    ''' clients, and page 4 closes the client group, prints the counterparty and ends the job.
    ''' </summary>
    Public Sub EseguiStampaSchedaPrestazione_CompletaConNominativi(ByVal FlagProvvisorio As Boolean, ByVal rcPrestazioni As Recordset, ByVal arrCliente() As Long, ByVal arrPerContoDi() As Long, ByVal arrControparte() As Long, ByVal arrAnomalie() As String, ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try

            Dim Disegna As Short
            ' Reapplied on every page because the reset routine clears it.
            MargineAnteprima = MargineLeft
            ' PosYOriginale starts at the top margin. The page height computed next converts
            ' PageBounds from hundredths of an inch to twips with the factor 14.4: an 11-inch page
            ' (1100) gives 15840.
            Dim PosYOriginale As Short = MargineTop

            'se la prima volta stampa la scheda prestazione
            ' se è già stata stampata stampa i vari dettagli
            AltezzaPagina = e.PageBounds.Height * 14.4
            ' Provvisorio chooses between provisional and definitive tables in
            ' RecuperaNominativoERappresentantiETitolari, and it hides the rectification date in
            ' Testata_Scheda.
            Provvisorio = FlagProvvisorio

            ' Start of a cycle: clear whatever progress the previous record left, so the sheet
            ' page comes first.
            If PrimoGiro Then
                Indice1 = 0
                Indice2 = 0
                Indice3 = 0
                Stampato = False
                Stampato1 = False
                Stampato2 = False
                Stampato3 = False
                PrimoGiro = False
            End If

            ' Only the first page of a cycle carries the service sheet. HasMorePages is forced
            ' True so that at least one more page follows for the parties.
            If Not Stampato Then


                EseguiStampaSchedaPrestazione(FlagProvvisorio, rcPrestazioni, arrCliente, arrPerContoDi, arrControparte, arrAnomalie, sender, e)
                Stampato = True
                e.HasMorePages = True


            Else
                ' Clients come first. The group is skipped when the array is Nothing or already
                ' finished. An empty array behaves like a finished one: the loop body never runs
                ' and Stampato1 is set at once.
                If Not arrCliente Is Nothing AndAlso Not Stampato1 Then

                    ' The loop starts at Indice1 and never reaches a second iteration. It prints
                    ' one client, stores the next index and jumps to Fine, so each client gets a
                    ' page of its own.
                    For iIndice As Short = Indice1 To arrCliente.Length - 1

                        ' Fresh holders for each party. The retrieval routine fills them by
                        ' reference and leaves the arrays Nothing when no rows match.
                        Dim rcStampaNominativi As New Recordset

                        Dim arrRappresentanti() As Long
                        Dim arrTitolariEffettivi() As String

                        RecuperaNominativoERappresentantiETitolari(Provvisorio, arrCliente(iIndice), rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi)

                        StampaSchedaNominativo.EseguiStampaSchedaNominativo(FlagProvvisorio, rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi, sender, e, Pagine)

                        e.HasMorePages = True
                        Indice1 = iIndice + 1
                        GoTo Fine

                    Next

                    ' Reached only on the page after the last client, when Indice1 is already past
                    ' the end; that same page then moves on to the next group.
                    Stampato1 = True
                End If

                ' Per-conto-di parties follow with the same one-per-page pattern, resuming from
                ' Indice2.
                If Not arrPerContoDi Is Nothing AndAlso Not Stampato2 Then

                    For iIndice As Short = Indice2 To arrPerContoDi.Length - 1

                        Dim rcStampaNominativi As New Recordset

                        Dim arrRappresentanti() As Long
                        Dim arrTitolariEffettivi() As String

                        RecuperaNominativoERappresentantiETitolari(Provvisorio, arrPerContoDi(iIndice), rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi)

                        StampaSchedaNominativo.EseguiStampaSchedaNominativo(FlagProvvisorio, rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi, sender, e, Pagine)
                        e.HasMorePages = True
                        Indice2 = iIndice + 1

                        GoTo Fine

                    Next

                    Stampato2 = True

                End If


                ' Counterparties use the same pattern, with one difference: the jump to Fine is
                ' skipped when Indice3 already points at the last entry. The last counterparty
                ' therefore shares its page with the end-of-record logic below.
                If Not arrControparte Is Nothing AndAlso Not Stampato3 Then


                    For iIndice As Short = Indice3 To arrControparte.Length - 1
                        Dim rcStampaNominativi As New Recordset

                        Dim arrRappresentanti() As Long
                        Dim arrTitolariEffettivi() As String

                        RecuperaNominativoERappresentantiETitolari(Provvisorio, arrControparte(iIndice), rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi)

                        StampaSchedaNominativo.EseguiStampaSchedaNominativo(FlagProvvisorio, rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi, sender, e, Pagine)

                        ' Compares the stored index, not the loop variable. With three
                        ' counterparties, Indice3 goes 0, 1, 2 on successive pages; on the page
                        ' where it is 2 the loop runs past its end and falls through.
                        If Indice3 <> arrControparte.Length - 1 Then
                            e.HasMorePages = True
                            Indice3 = iIndice + 1
                            GoTo Fine
                        End If
                    Next
                    Stampato3 = True
                End If
                ' PosYOriginale still equals MargineTop here, so another page is requested only
                ' when the page is shorter than 200 + 600 + 720 + 240 = 1760 twips (about 1.2
                ' inch). For ordinary paper sizes the record is complete at this point.
                If AltezzaPagina < PosYOriginale + MargineBot + AltezzaPiede + AltezzaRiga Then
                    e.HasMorePages = True
                Else

                    ' HasMorePages is not set in this branch, so the job ends unless it was
                    ' already set True on this page. PrimoGiro makes the next job start from a
                    ' sheet page.
                    Indice1 = 0
                    Indice2 = 0
                    Indice3 = 0
                    Stampato = False
                    Stampato1 = False
                    Stampato2 = False
                    Stampato3 = False
                    PrimoGiro = True

                End If

            End If
Fine:
            ' Every page lands here. The footer origin is AltezzaPagina - 720 - 600, for example
            ' 15840 - 1320 = 14520 on an 11-inch page. This works only while the result fits in
            ' the Short PosYOriginale.
            PosYOriginale = (AltezzaPagina - (AltezzaPiede) - MargineBot)
            ' Piede_Scheda takes a ByRef Long, hence the copy; it hands the value back reset to 0.
            Dim varPos As Long = PosYOriginale
            Piede_Scheda(varPos, e)
            PosYOriginale = varPos


            ' The counter is updated after the footer is drawn, so the footer shows this page's
            ' own number. The sheet page shows 1, the next page 2, and the value returns to 1 once
            ' a page ends the job.
            If e.HasMorePages = False Then
                Pagine = 1
            Else
                Pagine = Pagine + 1
            End If

            ' When the global Demo flag is set, a "VD" field with the demo caption is added to
            ' every page.
            If Demo Then
                Dim campo As campo_stampa
                Disegna = Stampa.pulisci(campo)
                campo.tipo = "VD"
                campo.valore = "Versione Dimostrativa"
                Stampa.scrivi(campo, e)

            End If
        Catch ex As Exception

            ' An exception ends the page with an error dialog instead of propagating.
            ' e.HasMorePages keeps whatever value it had, so the job may either continue or stop.
            Dim f_Errore As New Errore
            f_Errore.ex = ex
            f_Errore.ShowDialog()
        End Try

    End Sub
    ''' <summary>
    ''' Prints several service records in one job. Each PrintPage call picks the first list entry
    ''' whose Stampato is False and runs the same page sequence as the single-record routine for it.
    ''' The entries' Stampato flags hold the record-level progress, while page-level progress stays
    ''' in the module fields.
    ''' </summary>
    Public Sub EseguiStampaSchedaPrestazione_CompletaConNominativi_PrestazioniFiltrate( _
        ByVal par_ListStampaSchedePrestazioneFiltrate As List(Of StampaSchedePrestazioneFiltrate), _
        ByVal sender As Object, _
        ByVal e As System.Drawing.Printing.PrintPageEventArgs _
        )
        Try
            ' These stay Nothing or False when every entry is already marked printed, and are
            ' passed on as they are.
            Dim FlagProvvisorio As Boolean
            Dim rcPrestazioni As Recordset = Nothing
            Dim arrCliente() As Long = Nothing
            Dim arrPerContoDi() As Long = Nothing
            Dim arrControparte() As Long = Nothing
            Dim arrAnomalie() As String = Nothing


            ' --- cerco la prima prestazione NON ancora stampata
            For Each drStampaSchedePrestazioneFiltrate As StampaSchedePrestazioneFiltrate In par_ListStampaSchedePrestazioneFiltrate

                ' The list is scanned in order on every call, so records print in list order, and
                ' the same entry stays selected until it is marked printed below.
                If Not drStampaSchedePrestazioneFiltrate.Stampato Then
                    FlagProvvisorio = drStampaSchedePrestazioneFiltrate.FlagProvvisorio

                    rcPrestazioni = drStampaSchedePrestazioneFiltrate.rcStampaPrestazioni


                    arrCliente = drStampaSchedePrestazioneFiltrate.arrCliente
                    arrPerContoDi = drStampaSchedePrestazioneFiltrate.arrPerContoDi
                    arrControparte = drStampaSchedePrestazioneFiltrate.arrControparte
                    arrAnomalie = drStampaSchedePrestazioneFiltrate.arrAnomalie

                    Exit For

                End If

            Next
            ' From here to the counterparty group the steps match the single-record routine; only
            ' the handling of a finished record differs.
            Dim Disegna As Short
            MargineAnteprima = MargineLeft
            Dim PosYOriginale As Short = MargineTop


            'se la prima volta stampa la scheda prestazione
            ' se è già stata stampata stampa i vari dettagli
            AltezzaPagina = e.PageBounds.Height * 14.4
            Provvisorio = FlagProvvisorio

            If PrimoGiro Then
                Indice1 = 0
                Indice2 = 0
                Indice3 = 0
                Stampato = False
                Stampato1 = False
                Stampato2 = False
                Stampato3 = False
                PrimoGiro = False
            End If

            If Not Stampato Then


                EseguiStampaSchedaPrestazione(FlagProvvisorio, rcPrestazioni, arrCliente, arrPerContoDi, arrControparte, arrAnomalie, sender, e)
                Stampato = True
                e.HasMorePages = True


            Else
                If Not arrCliente Is Nothing AndAlso Not Stampato1 Then

                    For iIndice As Short = Indice1 To arrCliente.Length - 1

                        Dim rcStampaNominativi As New Recordset

                        Dim arrRappresentanti() As Long
                        Dim arrTitolariEffettivi() As String

                        RecuperaNominativoERappresentantiETitolari(Provvisorio, arrCliente(iIndice), rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi)

                        StampaSchedaNominativo.EseguiStampaSchedaNominativo(FlagProvvisorio, rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi, sender, e, Pagine)

                        e.HasMorePages = True
                        Indice1 = iIndice + 1
                        GoTo Fine

                    Next

                    Stampato1 = True
                End If

                If Not arrPerContoDi Is Nothing AndAlso Not Stampato2 Then

                    For iIndice As Short = Indice2 To arrPerContoDi.Length - 1

                        Dim rcStampaNominativi As New Recordset

                        Dim arrRappresentanti() As Long
                        Dim arrTitolariEffettivi() As String

                        RecuperaNominativoERappresentantiETitolari(Provvisorio, arrPerContoDi(iIndice), rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi)

                        StampaSchedaNominativo.EseguiStampaSchedaNominativo(FlagProvvisorio, rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi, sender, e, Pagine)
                        e.HasMorePages = True
                        Indice2 = iIndice + 1

                        GoTo Fine

                    Next

                    Stampato2 = True

                End If


                If Not arrControparte Is Nothing AndAlso Not Stampato3 Then


                    For iIndice As Short = Indice3 To arrControparte.Length - 1
                        Dim rcStampaNominativi As New Recordset

                        Dim arrRappresentanti() As Long
                        Dim arrTitolariEffettivi() As String

                        RecuperaNominativoERappresentantiETitolari(Provvisorio, arrControparte(iIndice), rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi)

                        StampaSchedaNominativo.EseguiStampaSchedaNominativo(FlagProvvisorio, rcStampaNominativi, arrRappresentanti, arrTitolariEffettivi, sender, e, Pagine)

                        If Indice3 <> arrControparte.Length - 1 Then
                            e.HasMorePages = True
                            Indice3 = iIndice + 1
                            GoTo Fine
                        End If
                    Next
                    Stampato3 = True
                End If


                ' Same 1760-twip threshold as the single-record routine; on normal paper sizes the
                ' current record is finished here.
                If AltezzaPagina < PosYOriginale + MargineBot + AltezzaPiede + AltezzaRiga Then
                    e.HasMorePages = True
                Else
                    ' --- indico la prestazione corrente come stampata
                    For Each drStampaSchedePrestazioneFiltrate As StampaSchedePrestazioneFiltrate In par_ListStampaSchedePrestazioneFiltrate

                        ' The first unprinted entry is the one chosen at the top of this call,
                        ' since nothing changes the list in between.
                        If Not drStampaSchedePrestazioneFiltrate.Stampato Then
                            drStampaSchedePrestazioneFiltrate.Stampato = True
                            Exit For
                        End If

                    Next

                    ' --- se ci sono ancora prestazioni da stampare la pagina numero uno va rifatta
                    ' --- altrimenti tutto rimane a zero
                    Dim par_Int_conta_prestazioni_da_stampare As Integer = 0
                    ' Counts the records still to print, to decide whether the job continues.
                    For Each drStampaSchedePrestazioneFiltrate As StampaSchedePrestazioneFiltrate In par_ListStampaSchedePrestazioneFiltrate

                        If Not drStampaSchedePrestazioneFiltrate.Stampato Then
                            par_Int_conta_prestazioni_da_stampare += 1
                        End If

                    Next

                    ' More records remain: the next page must start again with a sheet page, which
                    ' the PrimoGiro reset below ensures.
                    If par_Int_conta_prestazioni_da_stampare > 0 Then
                        e.HasMorePages = True
                    Else

                        ' Last record done: every flag goes back to False so the same list can be
                        ' printed again from its first entry.
                        For Each drStampaSchedePrestazioneFiltrate As StampaSchedePrestazioneFiltrate In par_ListStampaSchedePrestazioneFiltrate

                            drStampaSchedePrestazioneFiltrate.Stampato = False

                        Next
                    End If
                    ' Reset in both cases. When HasMorePages is True, the next call starts a new
                    ' cycle on the next list entry.
                    Indice1 = 0
                    Indice2 = 0
                    Indice3 = 0
                    Stampato = False
                    Stampato1 = False
                    Stampato2 = False
                    Stampato3 = False
                    PrimoGiro = True

                End If

            End If
' Shared page ending: footer, page counter and demo caption, as in the single-record routine.
Fine:
            PosYOriginale = (AltezzaPagina - (AltezzaPiede) - MargineBot)
            Dim varPos As Long = PosYOriginale
            Piede_Scheda(varPos, e)
            PosYOriginale = varPos


            If e.HasMorePages = False Then
                Pagine = 1
            Else
                Pagine = Pagine + 1
            End If

            If Demo Then
                Dim campo As campo_stampa
                Disegna = Stampa.pulisci(campo)
                campo.tipo = "VD"
                campo.valore = "Versione Dimostrativa"
                Stampa.scrivi(campo, e)

            End If
        Catch ex As Exception

            Dim f_Errore As New Errore
            f_Errore.ex = ex
            f_Errore.ShowDialog()
        End Try

    End Sub
#Region " sezioni "

    ''' <summary>
    ''' Loads the newest version of one party and its linked rows. rcStampaNominativi gets the row
    ''' with the highest Progressivo for Codice = Nominativo, arrRappresentanti gets the
    ''' IDRappresentante values, and arrTitolariEffettivi gets one formatted text per titolare row.
    ''' At each step the table set named by FlagProvvisorio is tried first and the other set is the
    ''' fallback.
    ''' </summary>
    Private Sub RecuperaNominativoERappresentantiETitolari(ByVal FlagProvvisorio As Boolean, ByVal Nominativo As Long, ByRef rcStampaNominativi As Recordset, ByRef arrRappresentanti() As Long, ByRef arrTitolariEffettivi() As String)


        Dim rcDettaglio As Recordset
        Dim rcDettaglioTitolari As Recordset

        ' Query is declared as Object but only ever holds SQL text; Nominativo is a Long, so it is
        ' concatenated as a plain number.
        Dim Query As Object = "SELECT TOP 1 * FROM "
        If FlagProvvisorio Then
            Query = Query & " NominativiProvvisori"
        Else
            Query = Query & " Nominativi"
        End If
        Query = Query & " WHERE Codice = " & Nominativo & " ORDER BY Progressivo DESC"
        rcStampaNominativi = DBMain.OpenRecordset(Query)

        ' No version in the preferred table, so the same query is repeated on the other one. For
        ' example, with FlagProvvisorio True the provisional table is tried first, then the
        ' definitive one.
        If rcStampaNominativi.Eof Then

            Query = "SELECT TOP 1 * FROM "

            If FlagProvvisorio Then
                Query = Query & " Nominativi"
            Else
                Query = Query & " NominativiProvvisori"
            End If

            Query = Query & " WHERE Codice = " & Nominativo & " ORDER BY Progressivo DESC"
            rcStampaNominativi.Close()
            rcStampaNominativi = DBMain.OpenRecordset(Query)
            If rcStampaNominativi.Eof Then
                ' The party is in neither table: jump to cleanup, leaving both arrays as the
                ' caller passed them and rcStampaNominativi open at end of file.
                GoTo Fine
            End If
        End If


        ' The detail lookups reuse the Progressivo of the header row found above, even when that
        ' row came from the fallback table.
        arrRappresentanti = Nothing
        Query = "SELECT * FROM"
        If FlagProvvisorio Then
            Query = Query & " NominativiDettaglioProvvisori"
        Else
            Query = Query & " NominativiDettaglio"
        End If
        Query = Query & " WHERE Codice = " & Nominativo & " AND Progressivo = " & rcStampaNominativi("Progressivo")

        rcDettaglio = DBMain.OpenRecordset(Query)

        ' No representatives in the preferred detail table: the other table is queried with the
        ' same Codice and Progressivo.
        If rcDettaglio.Eof Then
            ' Cerco nell'Altra tabella eventuali Titolari Effettivi!!!!!!!!!!!!
            Query = "SELECT * FROM"
            If FlagProvvisorio Then
                Query = Query & " NominativiDettaglio"
            Else
                Query = Query & " NominativiDettaglioProvvisori"
            End If
            Query = Query & " WHERE Codice = " & Nominativo & " AND Progressivo = " & rcStampaNominativi("Progressivo")

            rcDettaglio = DBMain.OpenRecordset(Query)

        End If


        ' The array grows by one slot per row with ReDim Preserve, so it stays Nothing when no
        ' rows match; three rows give indexes 0, 1 and 2.
        While Not rcDettaglio.Eof
            Dim MaxI As Short = 0

            If arrRappresentanti Is Nothing Then
                MaxI = 0
                ReDim arrRappresentanti(MaxI)
            Else
                MaxI = UBound(arrRappresentanti) + 1
                ReDim Preserve arrRappresentanti(MaxI)
            End If

            arrRappresentanti(MaxI) = CType(rcDettaglio("IDRappresentante"), Long)
            rcDettaglio.MoveNext()
        End While

        ' Titolari rows come ordered by PRGTITOLARE from the preferred table. The fallback query
        ' has no ORDER BY, so its order is whatever the database returns.
        arrTitolariEffettivi = Nothing
        Query = "SELECT * FROM"
        If FlagProvvisorio Then
            Query = Query & " NominativiDettaglioTitolariProvvisori"
        Else
            Query = Query & " NominativiDettaglioTitolari"
        End If
        Query = Query & " WHERE Codice = " & Nominativo & " AND Progressivo = " & rcStampaNominativi("Progressivo") & " ORDER BY PRGTITOLARE"

        rcDettaglioTitolari = DBMain.OpenRecordset(Query)
        If rcDettaglioTitolari.Eof Then
            Query = "SELECT * FROM"
            If FlagProvvisorio Then
                Query = Query & " NominativiDettaglioTitolari"
            Else
                Query = Query & " NominativiDettaglioTitolariProvvisori"
            End If
            Query = Query & " WHERE Codice = " & Nominativo & " AND Progressivo = " & rcStampaNominativi("Progressivo")
            rcDettaglioTitolari = DBMain.OpenRecordset(Query)
        End If

        While Not rcDettaglioTitolari.Eof
            Dim MaxI As Short = 0

            If arrTitolariEffettivi Is Nothing Then
                MaxI = 0
                ReDim arrTitolariEffettivi(MaxI)
            Else
                MaxI = UBound(arrTitolariEffettivi) + 1
                ReDim Preserve arrTitolariEffettivi(MaxI)
            End If

            ' Builds, for example, "<Cognome> <Nome> - <CodiceFiscale> - Quota  12,50% - <Note>"
            ' from QuotaPartecipazione 12.5. Format gives "12.50" with the current culture's
            ' decimal separator, and any dot is then replaced by a comma. Null columns become
            ' empty text, or 0 for the quota.
            arrTitolariEffettivi(MaxI) = Convertnulls(rcDettaglioTitolari("Cognome"), "") & " " & Convertnulls(rcDettaglioTitolari("Nome"), "") & " - " & Convertnulls(rcDettaglioTitolari("CodiceFiscale"), "") & " - Quota  " & Replace(Format(Convertnulls(rcDettaglioTitolari("QuotaPartecipazione"), 0), "#0.00"), ".", ",") & "% - " & Convertnulls(rcDettaglioTitolari("Note"), "")
            rcDettaglioTitolari.MoveNext()
        End While


        rcDettaglioTitolari.Close()
        rcDettaglioTitolari = Nothing
' rcDettaglio is assigned only after the header row is found, so on the early jump it is still
' Nothing and Close is skipped.
Fine:
        If rcDettaglio IsNot Nothing Then
            rcDettaglio.Close()
        End If
        rcDettaglio = Nothing

    End Sub


    ''' <summary>
    ''' Draws the service sheet header block starting at salvay: a shaded title, then label and
    ''' value rows taken from the prestazione record and from lookup tables. The y it reaches is
    ''' handed back in salvay. Rows sit 480 twips (two AltezzaRiga) apart from 400 down to 4140. The
    ''' exception is the gap after Tipologia, whose value field is 720 tall, so the next row is at
    ''' 1260.
    ''' </summary>
    Private Function Testata_Scheda(ByVal rcPrestazioni As Recordset, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Disegna As Object
        Try


            Dim campo As campo_stampa

            ' pulisci resets the shared campo structure before each field, so no property of the
            ' previous field carries over. Every field below follows the same order: pulisci, set
            ' properties, scrivi.
            Disegna = Stampa.pulisci(campo)

            campo.tipo = "IP"
            campo.fontn = "1"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            ' x positions are relative to MargineAnteprima; with the 200 margin this full-width
            ' title spans 200 to 10850.
            campo.posx = 0 + MargineAnteprima
            campo.posy = 60 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "C"
            campo.valore = "SCHEDA PRESTAZIONE"
            campo.retino = "S"
            Stampa.scrivi(campo, e)


            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 400 + salvay
            campo.lar = 900
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Tipologia"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            ' The Tipologia value is an "ME" field 720 tall, three row heights. It starts at x
            ' 1800, like the other value columns of the block.
            campo.tipo = "ME"
            campo.posx = 1800 + MargineAnteprima
            campo.posy = 400 + salvay
            campo.lar = 8850
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 720
            campo.alli = "S"
            campo.valore = ""

            Dim Query As String
            ' Each lookup runs on every header print. When no row matches, the field is still
            ' drawn, with the empty value set just above.
            Query = "SELECT * FROM TipiOperatori WHERE Codice = " & rcPrestazioni("CodiceTipoOperatore")
            Dim rcTipiOperatori As Recordset = DBMain.OpenRecordset(Query)
            If Not rcTipiOperatori.Eof Then
                campo.valore = Convertnulls(rcTipiOperatori("Descrizione"), "")
            End If
            rcTipiOperatori.Close()
            rcTipiOperatori = Nothing
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 1260 + salvay
            campo.lar = 10000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Dipendenze"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 1800 + MargineAnteprima
            campo.posy = 1260 + salvay
            campo.lar = 10000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = ""

            ' A null CodiceDipendenza becomes 0 in the query, so it matches no row and the field
            ' stays empty.
            Query = "SELECT * FROM AnaditDipendenze WHERE Progressivo = " & Convertnulls(rcPrestazioni("CodiceDipendenza"), 0)
            Dim rcDipendenze As Recordset = DBMain.OpenRecordset(Query)
            If Not rcDipendenze.Eof Then
                Dim tbComuni As Tabella = DBMain.OpenTable("Comuni", "")
                tbComuni.Index = "Primarykey"

                ' The unit's commune code is looked up by primary key. When it is missing from
                ' Comuni, the free-text foreign commune is printed after the address instead of
                ' the commune name.
                tbComuni.Seek("=", Convertnulls(rcDipendenze("ComuneUnitàOperativa"), 0))
                If tbComuni.NoMatch Then
                    campo.valore = Convertnulls(rcDipendenze("IndirizzoUnitàOperativa"), "") & " " & Convertnulls(rcDipendenze("ComuneUnitàOperativaEstero"), "")

                Else
                    campo.valore = Convertnulls(rcDipendenze("IndirizzoUnitàOperativa"), "") & " " & Convertnulls(tbComuni("Descrizione"), "")

                End If
                tbComuni.Close()
                tbComuni = Nothing



            End If
            rcDipendenze.Close()
            rcDipendenze = Nothing
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)
            'ora inizio la stampa del dettaglio 1
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 1740 + salvay
            campo.lar = 1800
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Data Registrazione"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 1800 + MargineAnteprima
            campo.posy = 1740 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = ""
            ' Only values that IsDate accepts are formatted as dd/MM/yyyy; anything else leaves
            ' the field empty.
            If IsDate(rcPrestazioni("DataRegistrazione")) Then
                campo.valore = Format(rcPrestazioni("DataRegistrazione"), "dd/MM/yyyy")
            End If
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 3200 + MargineAnteprima
            campo.posy = 1740 + salvay
            campo.lar = 1000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Frazionata"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 4100 + MargineAnteprima
            campo.posy = 1740 + salvay
            campo.lar = 350
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            ' The Frazionata column is evaluated as a condition and printed as Sì or No.
            If rcPrestazioni("Frazionata") Then
                campo.valore = "Sì"
            Else
                campo.valore = "No"
            End If
            Stampa.scrivi(campo, e)

            ' The rectification date appears only for definitive records that have one; otherwise
            ' that part of the row stays blank.
            If Not Provvisorio Then
                If IsDate(rcPrestazioni("DataRettifica")) Then
                    Disegna = Stampa.pulisci(campo)

                    campo.tipo = "LA"
                    campo.posx = 4500 + MargineAnteprima
                    campo.posy = 1740 + salvay
                    campo.lar = 1800
                    campo.fontn = "Tahoma"
                    campo.fonts = 10
                    campo.fontb = "N"
                    campo.fonti = "N"
                    campo.fontu = "N"
                    campo.cont = "N"
                    campo.spessc = 0
                    campo.alt = AltezzaRiga
                    campo.alli = "S"
                    campo.valore = "Data Rettifica"
                    Stampa.scrivi(campo, e)

                    Disegna = Stampa.pulisci(campo)

                    campo.tipo = "TE"
                    campo.posx = 5800 + MargineAnteprima
                    campo.posy = 1740 + salvay
                    campo.lar = 2500
                    campo.fontn = "Tahoma"
                    campo.fonts = 10
                    campo.fontb = "S"
                    campo.fonti = "N"
                    campo.fontu = "N"
                    campo.cont = "N"
                    campo.spessc = 1
                    campo.alt = AltezzaRiga
                    campo.alli = "S"
                    campo.valore = ""

                    campo.valore = Format(rcPrestazioni("DataRettifica"), "dd/MM/yyyy")
                    Stampa.scrivi(campo, e)
                End If
            End If

            Disegna = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 7600 + MargineAnteprima
            campo.posy = 1740 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Valore Operazione"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 8700 + MargineAnteprima
            campo.posy = 1740 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "D"
            ' Pattern "#,##0.00;;#": nonzero amounts get digit grouping and two decimals (1234.5
            ' becomes 1,234.50 with the current culture's separators), while zero uses the third
            ' section and prints as empty text.
            campo.valore = Format(rcPrestazioni("ValoreImmobile"), "#,##0.00;;#")
            Stampa.scrivi(campo, e)


            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2220 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            ' Operator type 33 changes the amount label here and selects the Contratto branch of
            ' the third detail block; every other type gets the financing labels.
            If rcPrestazioni("CodiceTipoOperatore") = 33 Then
                campo.valore = "Importo Versato"
            Else
                campo.valore = "Importo Erogato"
            End If
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 1800 + MargineAnteprima
            campo.posy = 2220 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = Format(rcPrestazioni("ImportoVersato"), "#,##0.00;;#")
            Stampa.scrivi(campo, e)


            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 2220 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Di cui in contanti"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 5300 + MargineAnteprima
            campo.posy = 2220 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "D"
            campo.valore = Format(rcPrestazioni("DiCuiInContanti"), "#,##0.00;;#")
            Stampa.scrivi(campo, e)


            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 7600 + MargineAnteprima
            campo.posy = 2220 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Di cui altri titoli"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 8700 + MargineAnteprima
            campo.posy = 2220 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "D"
            campo.valore = Format(rcPrestazioni("DiCuiAltriTitoli"), "#,##0.00;;#")
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2700 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Causale"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 1800 + MargineAnteprima
            campo.posy = 2700 + salvay
            campo.lar = 8850
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 480
            campo.alli = "S"
            campo.valore = ""

            ' The Causale is looked up per operator type, so the same code can map to different
            ' descriptions under different types.
            Query = "SELECT * FROM Causali WHERE CodiceOperatore = " & rcPrestazioni("CodiceTipoOperatore") & " AND Codice = " & Convertnulls(rcPrestazioni("Causale"), 0)
            Dim rcCausali As Recordset = DBMain.OpenRecordset(Query)
            If Not rcCausali.Eof Then
                campo.valore = Convertnulls(rcCausali("Descrizione"), "")
            End If
            rcCausali.Close()
            rcCausali = Nothing
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 3180 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Collaboratore"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 1800 + MargineAnteprima
            campo.posy = 3180 + salvay
            campo.lar = 3200
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = ""
            ' A null Collaboratore becomes 0 and finds nothing; a match prints Cognome followed by
            ' Nome.
            Query = "SELECT * FROM Collaboratori WHERE Codice = " & Convertnulls(rcPrestazioni("Collaboratore"), 0)
            Dim rcCollaboratori As Recordset = DBMain.OpenRecordset(Query)
            If Not rcCollaboratori.Eof Then
                campo.valore = Convertnulls(rcCollaboratori("Cognome"), "") & " " & Convertnulls(rcCollaboratori("Nome"), "")
            End If
            rcCollaboratori.Close()
            rcCollaboratori = Nothing
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 5000 + MargineAnteprima
            campo.posy = 3180 + salvay
            campo.lar = 1800
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Divisa"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 5750 + MargineAnteprima
            campo.posy = 3180 + salvay
            campo.lar = 5000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = ""
            Query = "SELECT * FROM Valute WHERE CodiceUIC = " & rcPrestazioni("Divisa")
            Dim rcValute As Recordset = DBMain.OpenRecordset(Query)
            If Not rcValute.Eof Then
                campo.valore = Convertnulls(rcValute("Descrizione"), "")
            End If
            rcValute.Close()
            rcValute = Nothing
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 3660 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Tipo Pagamento"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 1800 + MargineAnteprima
            campo.posy = 3660 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            ' Tipo Pagamento and, below, Indirizzo Immobile come straight from the record, with
            ' null shown as empty text.
            campo.valore = Convertnulls(rcPrestazioni("TipoPagamento"), "")
            Stampa.scrivi(campo, e)


            'ora inizio la stampa del dettaglio 2
            Disegna = Stampa.pulisci(campo)

            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 4140 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = "Indirizzo Immobile"
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            campo.tipo = "TE"
            campo.posx = 1800 + MargineAnteprima
            campo.posy = 4140 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = Convertnulls(rcPrestazioni("IndirizzoImmobile"), "")
            Stampa.scrivi(campo, e)

            'ora inizio la stampa del dettaglio 3

            Dim salvaFondamentale As Short = -960
            ' salvaFondamentale (-960, four row heights) pulls the third detail block up. Its
            ' title row lands at 5580 - 960 = 4620, which is 480 below Indirizzo Immobile at 4140,
            ' and its date row lands at 6060 - 960 = 5100.
            If rcPrestazioni("CodiceTipoOperatore") = 33 Then
                Disegna = Stampa.pulisci(campo)

                campo.tipo = "LA"
                campo.posx = 0 + MargineAnteprima
                campo.posy = 5580 + salvay + salvaFondamentale
                campo.lar = 2500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 0
                campo.alt = AltezzaRiga
                campo.alli = "S"
                campo.valore = "Contratto"
                Stampa.scrivi(campo, e)
                Disegna = Stampa.pulisci(campo)

                campo.tipo = "LA"
                campo.posx = 0 + MargineAnteprima
                campo.posy = 6060 + salvay + salvaFondamentale
                campo.lar = 2500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 0
                campo.alt = AltezzaRiga
                campo.alli = "S"
                campo.valore = "Data Conclusione"
                Stampa.scrivi(campo, e)

                Disegna = Stampa.pulisci(campo)

                campo.tipo = "TE"
                campo.posx = 1800 + MargineAnteprima
                campo.posy = 6060 + salvay + salvaFondamentale
                campo.lar = 2500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = AltezzaRiga
                campo.alli = "S"
                campo.valore = ""
                If IsDate(rcPrestazioni("DataPrestazione")) Then
                    campo.valore = Format(rcPrestazioni("DataPrestazione"), "dd/MM/yyyy")
                End If
                Stampa.scrivi(campo, e)
            Else
                Disegna = Stampa.pulisci(campo)

                campo.tipo = "LA"
                campo.posx = 0 + MargineAnteprima
                campo.posy = 5580 + salvay + salvaFondamentale
                campo.lar = 2500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 0
                campo.alt = AltezzaRiga
                campo.alli = "S"
                campo.valore = "Finanziamento"
                Stampa.scrivi(campo, e)

                Disegna = Stampa.pulisci(campo)

                campo.tipo = "LA"
                campo.posx = 0 + MargineAnteprima
                campo.posy = 6060 + salvay + salvaFondamentale
                campo.lar = 2500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 0
                campo.alt = AltezzaRiga
                campo.alli = "S"
                campo.valore = "Data Concessione"
                Stampa.scrivi(campo, e)

                Disegna = Stampa.pulisci(campo)

                campo.tipo = "TE"
                campo.posx = 1800 + MargineAnteprima
                campo.posy = 6060 + salvay + salvaFondamentale
                campo.lar = 2500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = AltezzaRiga
                campo.alli = "S"
                campo.valore = ""
                If IsDate(rcPrestazioni("DataPrestazione")) Then
                    campo.valore = Format(rcPrestazioni("DataPrestazione"), "dd/MM/yyyy")
                End If
                Stampa.scrivi(campo, e)

                Disegna = Stampa.pulisci(campo)

                campo.tipo = "LA"
                campo.posx = 5000 + MargineAnteprima
                campo.posy = 6060 + salvay + salvaFondamentale
                campo.lar = 2500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 0
                campo.alt = AltezzaRiga
                campo.alli = "S"
                campo.valore = "Tipo"
                Stampa.scrivi(campo, e)

                Disegna = Stampa.pulisci(campo)

                campo.tipo = "TE"
                campo.posx = 5750 + MargineAnteprima
                campo.posy = 6060 + salvay + salvaFondamentale
                campo.lar = 5000
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = AltezzaRiga
                campo.alli = "S"
                campo.valore = Convertnulls(rcPrestazioni("TipoFinanziamento"), "")
                Stampa.scrivi(campo, e)
            End If

            Disegna = Stampa.pulisci(campo)
            ' End of the block: 6720 - 960 - 480 = 5280 twips below the incoming salvay. A "PO"
            ' field is written there and its y is returned, for example 5280 when salvay came in
            ' as 0.
            campo.posy = 6720 + salvay + salvaFondamentale - 2 * AltezzaRiga
            campo.tipo = "PO"

            Stampa.scrivi(campo, e)
            salvay = campo.posy

        Catch ex As Exception
            Dim f_Errore As New Errore
            f_Errore.ex = ex
            f_Errore.ShowDialog()

        End Try

    End Function


    ''' <summary>
    ''' Draws one party line of the first group below salvay and advances salvay past it. On the
    ''' first call of a cycle (Stampato1 False), a shaded title row chosen by operator type 33 comes
    ''' first. Later calls draw only the party line, so consecutive calls build one boxed list. At
    ''' the end it sets Stampato1, the same flag the page routines use to mark the client group
    ''' done.
    ''' </summary>
    Private Function Dettaglio1_Scheda(ByVal Cliente As Long, ByVal CodiceTipoOperatore As Short, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Disegna As Object
        Try


            Dim campo As campo_stampa
            If Not Stampato1 Then
                Disegna = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 0 + MargineAnteprima
                campo.posy = 0 + salvay
                campo.lar = 10650
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "S"
                campo.spessc = 1
                campo.alt = AltezzaRiga
                campo.alli = "C"

                If CodiceTipoOperatore = 33 Then
                    campo.valore = "VENDITORE"
                Else
                    campo.valore = "PERSONE CHE RICHIEDONO IL FINANZIAMENTO"
                End If
                campo.retino = "S"
                Stampa.scrivi(campo, e)
            End If

            ' A 60-twip gap before the party line. Trace from salvay 5280 on the first call: title
            ' at 5280, salvay becomes 5340, party line at 5580, returned salvay 5820. A second
            ' call then draws at 5880 and returns 6120.
            salvay = salvay + 60
            Disegna = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 0 + MargineAnteprima
            campo.posy = IIf(Not Stampato1, AltezzaRiga, 0) + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            ' The party text comes from CodificaNominativo: name, address, commune and country
            ' joined by " - ".
            campo.valore = CodificaNominativo(Cliente)
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            If Not Stampato1 Then
                campo.posy = 2 * AltezzaRiga + salvay
            Else
                campo.posy = AltezzaRiga + salvay
            End If
            campo.tipo = "PO"

            Stampa.scrivi(campo, e)
            salvay = campo.posy
            Stampato1 = True
        Catch ex As Exception
            Dim f_Errore As New Errore
            f_Errore.ex = ex
            f_Errore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as Dettaglio1_Scheda for the per-conto-di group, with a fixed title. On its
    ''' first call it adds 240 twips (2 × 120) above the title to separate it from the previous
    ''' group, and it sets Stampato2 at the end.
    ''' </summary>
    Private Function Dettaglio2_Scheda(ByVal PerContoDi As Long, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Disegna As Object
        Try
            'Creazione della struttura

            Dim campo As campo_stampa
            If Not Stampato2 Then
                salvay = salvay + 2 * 120
                Disegna = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 0 + MargineAnteprima
                campo.posy = 0 + salvay
                campo.lar = 10650
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "S"
                campo.spessc = 1
                campo.alt = AltezzaRiga
                campo.alli = "C"
                campo.valore = "PER CONTO DI"
                campo.retino = "S"
                Stampa.scrivi(campo, e)
            End If

            salvay = salvay + 60
            Disegna = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 0 + MargineAnteprima
            campo.posy = IIf(Not Stampato2, AltezzaRiga, 0) + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = CodificaNominativo(PerContoDi)
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)


            If Not Stampato2 Then
                campo.posy = 2 * AltezzaRiga + salvay
            Else
                campo.posy = AltezzaRiga + salvay
            End If
            campo.tipo = "PO"

            Stampa.scrivi(campo, e)
            salvay = campo.posy
            Stampato2 = True
        Catch ex As Exception
            Dim f_Errore As New Errore
            f_Errore.ex = ex
            f_Errore.ShowDialog()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern for the counterparty group. The title is ACQUIRENTE for operator type 33 and
    ''' ISTITUTO DI CREDITO otherwise. It adds the same 240-twip separation before the title and
    ''' sets Stampato3 at the end.
    ''' </summary>
    Private Function Dettaglio3_Scheda(ByVal Controparte As Long, ByVal CodiceTipoOperatore As Short, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Disegna As Object
        Try
            'Creazione della struttura

            Dim campo As campo_stampa
            If Not Stampato3 Then
                salvay = salvay + 2 * 120
                Disegna = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 0 + MargineAnteprima
                campo.posy = 0 + salvay
                campo.lar = 10650
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "S"
                campo.spessc = 1
                campo.alt = AltezzaRiga
                campo.alli = "C"

                If CodiceTipoOperatore = 33 Then
                    campo.valore = "ACQUIRENTE"
                Else
                    campo.valore = "ISTITUTO DI CREDITO"
                End If
                campo.retino = "S"
                Stampa.scrivi(campo, e)
            End If
            salvay = salvay + 60
            Disegna = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 0 + MargineAnteprima
            campo.posy = IIf(Not Stampato3, AltezzaRiga, 0) + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 1
            campo.alt = AltezzaRiga
            campo.alli = "S"
            campo.valore = CodificaNominativo(Controparte)
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)

            If Not Stampato3 Then
                campo.posy = 2 * AltezzaRiga + salvay
            Else
                campo.posy = AltezzaRiga + salvay
            End If
            campo.tipo = "PO"

            Stampa.scrivi(campo, e)
            salvay = campo.posy
            Stampato3 = True
        Catch ex As Exception
            Dim f_Errore As New Errore
            f_Errore.ex = ex
            f_Errore.ShowDialog()
        End Try
    End Function
    ''' <summary>
    ''' Lists one anomaly text per call under a shaded caption that is drawn only on the first call
    ''' (Stampato4 False). Each text goes into an 8-point "ME" field two rows tall, so every anomaly
    ''' takes 480 twips, plus one extra row for the caption on the first call.
    ''' </summary>
    Private Function Dettaglio4_Scheda(ByVal Anomalia As String, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Disegna As Object
        Try
            'Creazione della struttura
            Dim campo As campo_stampa
            If Not Stampato4 Then
                salvay = salvay + 2 * 120
                Disegna = Stampa.pulisci(campo)
                campo.tipo = "LA"
                campo.posx = 0 + MargineAnteprima
                campo.posy = 0 + salvay
                campo.lar = 10650
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "S"
                campo.spessc = 1
                campo.alt = AltezzaRiga
                campo.alli = "C"
                campo.valore = "La prestazione ha violato i seguenti indicatori di anomalia:"
                campo.retino = "S"
                Stampa.scrivi(campo, e)
            End If

            salvay = salvay + 60
            Disegna = Stampa.pulisci(campo)
            campo.tipo = "ME"
            campo.posx = 0 + MargineAnteprima
            campo.posy = IIf(Not Stampato4, AltezzaRiga, 0) + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 8
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 2 * AltezzaRiga
            campo.alli = "S"
            campo.valore = Anomalia

            Stampa.scrivi(campo, e)
            Disegna = Stampa.pulisci(campo)

            ' First call: caption row plus two text rows, so salvay ends 3 × 240 = 720 below the
            ' post-gap position; later calls advance it by 480.
            If Not Stampato4 Then
                campo.posy = 3 * AltezzaRiga + salvay
            Else
                campo.posy = 2 * AltezzaRiga + salvay
            End If
            campo.tipo = "PO"

            Stampa.scrivi(campo, e)
            salvay = campo.posy
            Stampato4 = True
        Catch ex As Exception
            Dim f_Errore As New Errore
            f_Errore.ex = ex
            f_Errore.ShowDialog()
        End Try
    End Function
    ''' <summary>
    ''' Draws the page footer relative to salvay: a full-width rule 360 below it, then, 480 below
    ''' it, the text of Login.Società on the left and "Pagina N" right-aligned on the right. It sets
    ''' salvay back to 0 for the caller.
    ''' </summary>
    Private Function Piede_Scheda(ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim Disegna As Object
        Try

            Dim campo As campo_stampa

            Disegna = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima
            ' With the footer origin at 14520 on an 11-inch page, the rule sits at 14880 and the
            ' labels at 15000, which is 840 twips above the page edge at 15840.
            campo.posy = 360 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 113 + MargineAnteprima
            campo.posy = 480 + salvay
            campo.lar = 7000
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.alli = "S"
            campo.valore = Login.Società.Text
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9550 + MargineAnteprima
            campo.posy = 480 + salvay
            campo.lar = 1080
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.alli = "D"
            ' Pagine is read before the page routine updates it, so this is the number of the page
            ' being drawn.
            campo.valore = "Pagina " & Pagine
            Stampa.scrivi(campo, e)

            Disegna = Stampa.pulisci(campo)
            salvay = 0


        Catch ex As Exception
            Dim f_Errore As New Errore
            f_Errore.ex = ex
            f_Errore.ShowDialog()
        End Try
    End Function
#End Region
#Region " function "
    ''' <summary>
    ''' Builds the one-line description of a party used by the Dettaglio rows. The name part depends
    ''' on Tipo: "P" gives Cognome Nome, "S" gives the RagioneSociale lines, and any other value
    ''' leaves it empty. Address, commune and country are then appended with " - ", each only when
    ''' present or found.
    ''' </summary>
    Private Function CodificaNominativo(ByVal ID As Long) As String
        Try

            CodificaNominativo = ""
            Dim tbNominativi1 As Tabella
            Dim rcComuni As Recordset
            Dim rcStati As Recordset
            Dim rwComune As System.Data.DataRow
            Dim rwStato As System.Data.DataRow

            ' TrovaCliente returns Nothing when the party is in neither table, and the result is
            ' then an empty string.
            tbNominativi1 = TrovaCliente(ID)
            If tbNominativi1 Is Nothing Then
                GoTo Fine
            End If

            ' Both lookup tables are loaded whole on every call and searched in memory with
            ' FindRow.
            rcComuni = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni")
            rcStati = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri")
            If UCase(Convertnulls(tbNominativi1("Tipo"), "")) = "P" Then
                CodificaNominativo = Convertnulls(tbNominativi1("Cognome"), "") & " "
                CodificaNominativo = CodificaNominativo & Convertnulls(tbNominativi1("Nome"), "")
            End If

            If UCase(Convertnulls(tbNominativi1("Tipo"), "")) = "S" Then
                CodificaNominativo = Convertnulls(tbNominativi1("RagioneSociale1"), "")

                ' The second RagioneSociale line is appended, after a space, only when it is not
                ' empty.
                If Convertnulls(tbNominativi1("RagioneSociale2"), "") <> "" Then
                    CodificaNominativo = CodificaNominativo & " " & Convertnulls(tbNominativi1("RagioneSociale2"), "")
                End If
            End If


            If Convertnulls(tbNominativi1("Indirizzo"), "") <> "" Then
                CodificaNominativo = CodificaNominativo & " - " & Convertnulls(tbNominativi1("Indirizzo"), "")
            End If

            ' Null codes become 0. A code with no matching row adds nothing: a missing commune,
            ' for example, gives "<name> - <address> - <country>".
            rwComune = rcComuni.FindRow("Codice = " & Convertnulls(tbNominativi1("Comune"), 0))
            If Not rwComune Is Nothing Then
                CodificaNominativo = CodificaNominativo & " - " & Convertnulls(rwComune("Descrizione"), "")
            End If

            rwStato = rcStati.FindRow("CodiceUIC = " & Convertnulls(tbNominativi1("Stato"), 0))
            If Not rwStato Is Nothing Then
                CodificaNominativo = CodificaNominativo & " - " & Convertnulls(rwStato("Descrizione"), "")
            End If

            rcComuni.Close()
            rcComuni = Nothing
            rcStati.Close()
            rcStati = Nothing

        Catch ex As Exception
            Dim f_Errore As New Errore
            f_Errore.ex = ex
            f_Errore.ShowDialog()
        End Try
' Reached both on success and after an error dialog, so a failure returns whatever text was built
' up to that point.
Fine:
        Return CodificaNominativo

    End Function
    ''' <summary>
    ''' Finds a party and returns the Tabella positioned on it, or Nothing. The provisional table is
    ''' searched first with key (ID, 1); failing that, the definitive table is searched at the
    ''' highest Progressivo for that ID. Unlike RecuperaNominativoERappresentantiETitolari, this
    ''' order does not depend on the provisional flag.
    ''' </summary>
    Private Function TrovaCliente(ByVal ID As Long) As Tabella

        Try
            TrovaCliente = Nothing

            Dim tbNominativi As Tabella
            Dim rcNominativi As Recordset
            Dim Query As String
            Dim Ultimo As Long

            tbNominativi = DBMain.OpenTable("NominativiProvvisori")
            tbNominativi.Index = "Primarykey"
            ' The provisional lookup uses the literal Progressivo 1, so only that version of a
            ' provisional party can be found.
            tbNominativi.Seek("=", ID, 1)
            If Not tbNominativi.NoMatch Then
                TrovaCliente = tbNominativi
            Else

                tbNominativi.Close()
                Ultimo = 0

                ' MAX returns a single null value when the ID has no rows. Convertnulls turns it
                ' into 0, so the seek below then looks for Progressivo 0.
                Query = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ID
                rcNominativi = DBMain.OpenRecordset(Query)

                If Not rcNominativi.Eof Then
                    Ultimo = CType(Convertnulls(rcNominativi("Ultimo"), 0), Long)
                End If

                rcNominativi.Close()
                rcNominativi = Nothing

                tbNominativi = DBMain.OpenTable("Nominativi")
                tbNominativi.Index = "Primarykey"
                tbNominativi.Seek("=", ID, Ultimo)

                If Not tbNominativi.NoMatch Then
                    TrovaCliente = tbNominativi
                End If
            End If

            tbNominativi.Close()


        Catch ex As Exception
            Dim f_Errore As New Errore
            f_Errore.ex = ex
            f_Errore.ShowDialog()
        End Try
    End Function
#End Region
End Module
