' Prints one page of an anti-money-laundering risk-assessment sheet for a client and one
' prestazione. It draws every label, value, rule and checkbox mark through repeated pulisci/scrivi
' cycles on the shared Campo layout record. Data comes from the first agency row, the logged-in
' user, the client record from TrovaCliente, the client's provisional or definitive risk-detail
' record and the prestazione row, each placed at a fixed offset added to salvay. Depending on the
' prestazione date and on whether a detail record exists, it prints a short notice or the full
' sheet. Only the full-sheet path changes the caller's ByRef totale and salvay.
Partial Module StampaValutazioneRischioPrestazione
    ''' <summary>
    ''' Returns Nothing when the agency table is empty, the logged-in user is missing or the client
    ''' has no detail record. Returns False when the prestazione was registered after the cutoff.
    ''' Returns True after the full sheet, and also after an exception has been shown.
    ''' FlagProvvisorio picks the client's detail table and FlagProvvisorioPrestazione picks the
    ''' prestazione table. Codice and Progressivo key the detail record; Registrazione and
    ''' ProgressivoPrestazione key the prestazione row.
    ''' </summary>
    Public Function Testata_Scheda_Nominativo_Prestazioni(FlagProvvisorio As Boolean, Codice As Long, Progressivo As Long, ByRef totale As Integer, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs, Registrazione As Integer, ProgressivoPrestazione As Integer, FlagProvvisorioPrestazione As Boolean) As Object
        Dim f As Object
        Dim Campo As campo_stampa
        Dim pw As Short
        Dim Tabella As CometaClass.Tabella
        Dim TabellaNominativiDettaglio As CometaClass.Tabella
        Dim TabellaUtenti As CometaClass.Tabella
        Dim TabellaComuni As CometaClass.Tabella
        Dim TabellaProvince As CometaClass.Tabella
        Dim TabellaNominativi As CometaClass.Tabella
        Dim Descrizione As String
        Dim SQLStringaNomiPiccola As String
        Dim Rs As CometaClass.Recordset

        Try
            ' Every printed item follows the same cycle: pulisci resets Campo, the wanted
            ' properties are set, and scrivi draws it onto the page through e. A property left
            ' unset keeps whatever pulisci gave it, so each block must set everything it relies on
            ' before scrivi.
            f = pulisci(Campo)
            Campo.tipo = "IP" 'grassetto di inizio pagina
            Campo.fontn = "1" 'stampa nero 
            scrivi(Campo, e) 'scrive la stringa sopra

            Tabella = New CometaClass.Tabella
            ' Only the first Anadit row is used, for the agency name and municipality in the
            ' footer. An empty table ends the method before anything beyond the page-start field
            ' is drawn, leaving the result as Nothing.
            Tabella = DBMain.OpenTable("Anadit", "")
            Tabella.MoveFirst()
            If Tabella.Eof Then
                Tabella.Close()
                Tabella = Nothing
                Exit Function
            End If

            TabellaUtenti = New CometaClass.Tabella
            TabellaUtenti = DBMain.OpenTable("Utenti", "")
            ' The row found for IDLoggato stays current until the footer, where its Nome is
            ' printed as the person who compiled the sheet. With no match, both open tables are
            ' closed and the result is Nothing.
            TabellaUtenti.Index = "Primarykey"
            TabellaUtenti.Seek("=", IDLoggato, 1)
            If TabellaUtenti.NoMatch Then
                TabellaUtenti.Close()
                TabellaUtenti = Nothing
                Tabella.Close()
                Tabella = Nothing
                Exit Function
            End If

            ' The table returned for Codice supplies Tipo, Nome, Cognome, RagioneSociale1/2 and
            ' Provincia. This method closes it before each of its later returns.
            TabellaNominativi = TrovaCliente(Codice)

            ' FlagProvvisorio only switches the source table; both tables are searched with the
            ' same Primarykey index and the same two-part key.
            If FlagProvvisorio = True Then
                TabellaNominativiDettaglio = DBMain.OpenTable("NominativiProvvisoriValutazioneRischio", "")
            Else
                TabellaNominativiDettaglio = DBMain.OpenTable("NominativiValutazioneRischio", "")
            End If
            TabellaNominativiDettaglio.Index = "Primarykey"
            ' The result of this Seek is checked only after the prestazione date test below. The
            ' cutoff notice can therefore print even when no detail record exists.
            TabellaNominativiDettaglio.Seek("=", Codice, Progressivo)

            ' The query string is built from the flag and the two integers. For example, a False
            ' flag, Registrazione 15 and ProgressivoPrestazione 2 give SELECT * FROM Prestazioni
            ' WHERE NumRegistrazione = 15 AND Progressivo = 2.
            SQLStringaNomiPiccola = "SELECT * FROM"
            If FlagProvvisorioPrestazione = True Then
                SQLStringaNomiPiccola = SQLStringaNomiPiccola & " PrestazioniProvvisorie"
            Else
                SQLStringaNomiPiccola = SQLStringaNomiPiccola & " Prestazioni"
            End If

            SQLStringaNomiPiccola = SQLStringaNomiPiccola & " WHERE NumRegistrazione = " & Registrazione & " AND Progressivo = " & ProgressivoPrestazione
            Rs = DBMain.OpenRecordset(SQLStringaNomiPiccola)
            ' When no prestazione row matches, the date test is skipped and the method goes on to
            ' the detail-record check and the normal sheet.
            If Not Rs.Eof Then
                ' The comparison is strictly greater, so a prestazione registered on the cutoff
                ' day itself still gets the full assessment sheet.
                If Rs("DataRegistrazione") > CDate("03-07-2017") Then

                    ' The notice reuses the full sheet's shaded title at 60, but it has no summary
                    ' heading and shows only the client's name row and a boxed message.
                    f = pulisci(Campo)
                    Campo.tipo = "LA"
                    Campo.posx = 0 + MargineAnteprima
                    Campo.posy = 60 + salvay
                    Campo.lar = 10650
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 10
                    Campo.fontb = "S"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "S"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "C"
                    Campo.valore = "MODELLO PER LA VALUTAZIONE DEL RISCHIO"
                    Campo.retino = "S"
                    scrivi(Campo, e) 'scrive la stringa sopra

                    ' UCase makes the check case-insensitive. A null Tipo becomes an empty string
                    ' and so falls into the company branch.
                    If UCase(Convertnulls(TabellaNominativi("Tipo"), "")) = "P" Then
                        f = pulisci(Campo)
                        Campo.tipo = "LA"
                        Campo.posx = 0 + MargineAnteprima
                        Campo.posy = 1020 + salvay
                        Campo.lar = 2500
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 10
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 0
                        Campo.alt = 240
                        Campo.alli = "S"
                        Campo.valore = "Nome"
                        scrivi(Campo, e) 'scrive la stringa sopra

                        f = pulisci(Campo)
                        Campo.tipo = "TE"
                        Campo.posx = 1300 + MargineAnteprima
                        Campo.posy = 1020 + salvay
                        Campo.lar = 2000
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 10
                        Campo.fontb = "S"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "S"
                        Campo.valore = Convertnulls(TabellaNominativi("Nome"), "")
                        scrivi(Campo, e) 'scrive la stringa sopra

                        f = pulisci(Campo)
                        Campo.tipo = "LA"
                        Campo.posx = 4700 + MargineAnteprima
                        Campo.posy = 1020 + salvay
                        Campo.lar = 2500
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 10
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 0
                        Campo.alt = 240
                        Campo.alli = "S"
                        Campo.valore = "Cognome"
                        scrivi(Campo, e) 'scrive la stringa sopra

                        f = pulisci(Campo)
                        Campo.tipo = "TE"
                        Campo.posx = 5750 + MargineAnteprima
                        Campo.posy = 1020 + salvay
                        Campo.lar = 2000
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 10
                        Campo.fontb = "S"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "D"
                        Campo.valore = Convertnulls(TabellaNominativi("Cognome"), "")
                        scrivi(Campo, e) 'scrive la stringa sopra
                    Else
                        f = pulisci(Campo)
                        Campo.tipo = "LA"
                        Campo.posx = 0 + MargineAnteprima
                        Campo.posy = 1020 + salvay
                        Campo.lar = 2500
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 10
                        Campo.fontb = "N"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 0
                        Campo.alt = 240
                        Campo.alli = "S"
                        Campo.valore = "Società"
                        scrivi(Campo, e) 'scrive la stringa sopra

                        f = pulisci(Campo)
                        Campo.tipo = "TE"
                        Campo.posx = 1300 + MargineAnteprima
                        Campo.posy = 1020 + salvay
                        Campo.lar = 6000
                        Campo.fontn = "Tahoma"
                        Campo.fonts = 10
                        Campo.fontb = "S"
                        Campo.fonti = "N"
                        Campo.fontu = "N"
                        Campo.cont = "N"
                        Campo.spessc = 1
                        Campo.alt = 240
                        Campo.alli = "S"
                        ' The two company-name parts are joined with one space. When both are
                        ' null, the printed value is that single space.
                        Campo.valore = Convertnulls(TabellaNominativi("RagioneSociale1"), "") & " " & Convertnulls(TabellaNominativi("RagioneSociale2"), "")
                        scrivi(Campo, e) 'scrive la stringa sopra
                    End If

                    ' pw pushes the boxed message 900 below the name row: 1020 + 900 = 1920 past
                    ' salvay.
                    pw = 900
                    'quadro
                    f = pulisci(Campo)
                    Campo.tipo = "LA"
                    Campo.posx = 0 + MargineAnteprima
                    Campo.posy = 1020 + pw + salvay
                    Campo.lar = 10650
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 10
                    Campo.fontb = "S"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "S"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "C"
                    Campo.valore = "LA VALUTAZIONE DEL RISCHIO PER PRESTAZIONI SUPERIORI AL 03/07/2017 NON E' PREVISTA"
                    Campo.retino = "N"
                    scrivi(Campo, e) 'scrive la stringa sopra

                    ' Every object opened so far is closed here, including Rs, because this branch
                    ' returns before the Rs.Close further down. totale and salvay are left as the
                    ' caller passed them.
                    TabellaNominativiDettaglio.Close()
                    TabellaNominativiDettaglio = Nothing
                    TabellaNominativi.Close()
                    TabellaNominativi = Nothing
                    TabellaUtenti.Close()
                    TabellaUtenti = Nothing
                    Tabella.Close()
                    Tabella = Nothing
                    Rs.Close()
                    Rs = Nothing
                    Return False
                End If
            End If
            ' This point is reached only when no prestazione row was found or its date is not
            ' after the cutoff.
            Rs.Close()
            Rs = Nothing

            ' A missing detail record produces a short page with the title, the summary heading,
            ' the client's name row and a message, then ends with the result left as Nothing.
            ' totale and salvay are not touched.
            If TabellaNominativiDettaglio.NoMatch Then
                f = pulisci(Campo)
                Campo.tipo = "LA"
                Campo.posx = 0 + MargineAnteprima
                Campo.posy = 60 + salvay
                Campo.lar = 10650
                Campo.fontn = "Tahoma"
                Campo.fonts = 10
                Campo.fontb = "S"
                Campo.fonti = "N"
                Campo.fontu = "N"
                Campo.cont = "S"
                Campo.spessc = 1
                Campo.alt = 240
                Campo.alli = "C"
                Campo.valore = "MODELLO PER LA VALUTAZIONE DEL RISCHIO"
                Campo.retino = "S"
                scrivi(Campo, e) 'scrive la stringa sopra

                'righa per iniziare riepilogo
                f = pulisci(Campo)
                Campo.tipo = "LA"
                Campo.posx = 0 + MargineAnteprima
                Campo.posy = 540 + salvay
                Campo.lar = 10650
                Campo.fontn = "Tahoma"
                Campo.fonts = 10
                Campo.fontb = "S"
                Campo.fonti = "N"
                Campo.fontu = "N"
                Campo.cont = "S"
                Campo.spessc = 1
                Campo.alt = 240
                Campo.alli = "C"
                Campo.valore = "RIEPILOGO DI VALUTAZIONE DEL RISCHIO DEL NOMINATIVO"
                Campo.retino = "N"
                scrivi(Campo, e) 'scrive la stringa sopra

                ' This name row matches the one in the cutoff notice: labels at 0 and 4700, values
                ' at 1300 and 5750, all 1020 below salvay.
                If UCase(Convertnulls(TabellaNominativi("Tipo"), "")) = "P" Then
                    f = pulisci(Campo)
                    Campo.tipo = "LA"
                    Campo.posx = 0 + MargineAnteprima
                    Campo.posy = 1020 + salvay
                    Campo.lar = 2500
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 10
                    Campo.fontb = "N"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 0
                    Campo.alt = 240
                    Campo.alli = "S"
                    Campo.valore = "Nome"
                    scrivi(Campo, e) 'scrive la stringa sopra

                    f = pulisci(Campo)
                    Campo.tipo = "TE"
                    Campo.posx = 1300 + MargineAnteprima
                    Campo.posy = 1020 + salvay
                    Campo.lar = 2000
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 10
                    Campo.fontb = "S"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "S"
                    Campo.valore = Convertnulls(TabellaNominativi("Nome"), "")
                    scrivi(Campo, e) 'scrive la stringa sopra

                    f = pulisci(Campo)
                    Campo.tipo = "LA"
                    Campo.posx = 4700 + MargineAnteprima
                    Campo.posy = 1020 + salvay
                    Campo.lar = 2500
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 10
                    Campo.fontb = "N"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 0
                    Campo.alt = 240
                    Campo.alli = "S"
                    Campo.valore = "Cognome"
                    scrivi(Campo, e) 'scrive la stringa sopra

                    f = pulisci(Campo)
                    Campo.tipo = "TE"
                    Campo.posx = 5750 + MargineAnteprima
                    Campo.posy = 1020 + salvay
                    Campo.lar = 2000
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 10
                    Campo.fontb = "S"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "D"
                    Campo.valore = Convertnulls(TabellaNominativi("Cognome"), "")
                    scrivi(Campo, e) 'scrive la stringa sopra
                Else
                    f = pulisci(Campo)
                    Campo.tipo = "LA"
                    Campo.posx = 0 + MargineAnteprima
                    Campo.posy = 1020 + salvay
                    Campo.lar = 2500
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 10
                    Campo.fontb = "N"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 0
                    Campo.alt = 240
                    Campo.alli = "S"
                    Campo.valore = "Società"
                    scrivi(Campo, e) 'scrive la stringa sopra

                    f = pulisci(Campo)
                    Campo.tipo = "TE"
                    Campo.posx = 1300 + MargineAnteprima
                    Campo.posy = 1020 + salvay
                    Campo.lar = 6000
                    Campo.fontn = "Tahoma"
                    Campo.fonts = 10
                    Campo.fontb = "S"
                    Campo.fonti = "N"
                    Campo.fontu = "N"
                    Campo.cont = "N"
                    Campo.spessc = 1
                    Campo.alt = 240
                    Campo.alli = "S"
                    Campo.valore = Convertnulls(TabellaNominativi("RagioneSociale1"), "") & " " & Convertnulls(TabellaNominativi("RagioneSociale2"), "")
                    scrivi(Campo, e) 'scrive la stringa sopra
                End If

                ' As in the notice branch, the message sits at 1020 + 900 = 1920 below salvay.
                pw = 900
                'quadro
                f = pulisci(Campo)
                Campo.tipo = "LA"
                Campo.posx = 0 + MargineAnteprima
                Campo.posy = 1020 + pw + salvay
                Campo.lar = 10650
                Campo.fontn = "Tahoma"
                Campo.fonts = 10
                Campo.fontb = "S"
                Campo.fonti = "N"
                Campo.fontu = "N"
                Campo.cont = "S"
                Campo.spessc = 1
                Campo.alt = 240
                Campo.alli = "C"
                Campo.valore = "NON E' PRESENTE LA SCHEDA DI RIEPILOGO DI VALUTAZIONE DEL RISCHIO DEL NOMINATIVO"
                Campo.retino = "N"
                scrivi(Campo, e) 'scrive la stringa sopra

                ' Exit Function leaves the result as Nothing, which differs from the False of the
                ' cutoff branch and the True of a completed sheet.
                TabellaNominativiDettaglio.Close()
                TabellaNominativiDettaglio = Nothing
                TabellaNominativi.Close()
                TabellaNominativi = Nothing
                TabellaUtenti.Close()
                TabellaUtenti = Nothing
                Tabella.Close()
                Tabella = Nothing
                Exit Function
            End If

            ' The four scores are added to whatever totale held on entry, so a caller printing a
            ' single sheet starts it at 0; a nonzero start shifts the band chosen further down.
            ' Example: with totale 0 on entry and scores 1, 2, 1 and 3, totale becomes 7 and BASSO
            ' is marked. A missing score counts as 1 through Convertnulls, in these sums as in the
            ' printed scores below.
            totale = totale + Convertnulls(TabellaNominativiDettaglio("ValutazioneNaturaGiuridica"), 1)
            totale = totale + Convertnulls(TabellaNominativiDettaglio("ValutazioneAttivitàSvolta"), 1)
            totale = totale + Convertnulls(TabellaNominativiDettaglio("ValutazioneComportamentoAllOperazione"), 1)
            totale = totale + Convertnulls(TabellaNominativiDettaglio("ValutazioneAreaGeografica"), 1)

            ' From here the full sheet is drawn. Every y value is an offset from the salvay
            ' received on entry, until salvay is advanced near the total.
            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 60 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "S"
            Campo.spessc = 1
            Campo.alt = 240
            Campo.alli = "C"
            Campo.valore = "MODELLO PER LA VALUTAZIONE DEL RISCHIO"
            Campo.retino = "S"
            scrivi(Campo, e) 'scrive la stringa sopra

            'righa per iniziare riepilogo
            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 540 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "S"
            Campo.spessc = 1
            Campo.alt = 240
            Campo.alli = "C"
            Campo.valore = "RIEPILOGO DI VALUTAZIONE DEL RISCHIO DEL NOMINATIVO"
            Campo.retino = "N"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' In the full sheet the name values sit at 800 and 5200 and the Cognome label at 5000.
            ' These positions are tighter than in the two short branches above, so layout edits in
            ' one block do not carry over to the others.
            If UCase(Convertnulls(TabellaNominativi("Tipo"), "")) = "P" Then
                f = pulisci(Campo)
                Campo.tipo = "LA"
                Campo.posx = 0 + MargineAnteprima
                Campo.posy = 1020 + salvay
                Campo.lar = 2500
                Campo.fontn = "Tahoma"
                Campo.fonts = 10
                Campo.fontb = "N"
                Campo.fonti = "N"
                Campo.fontu = "N"
                Campo.cont = "N"
                Campo.spessc = 0
                Campo.alt = 240
                Campo.alli = "S"
                Campo.valore = "Nome"
                scrivi(Campo, e) 'scrive la stringa sopra

                f = pulisci(Campo)
                Campo.tipo = "TE"
                Campo.posx = 800 + MargineAnteprima
                Campo.posy = 1020 + salvay
                Campo.lar = 2000
                Campo.fontn = "Tahoma"
                Campo.fonts = 10
                Campo.fontb = "S"
                Campo.fonti = "N"
                Campo.fontu = "N"
                Campo.cont = "N"
                Campo.spessc = 1
                Campo.alt = 240
                Campo.alli = "S"
                Campo.valore = Convertnulls(TabellaNominativi("Nome"), "")
                scrivi(Campo, e) 'scrive la stringa sopra

                f = pulisci(Campo)
                Campo.tipo = "LA"
                Campo.posx = 5000 + MargineAnteprima
                Campo.posy = 1020 + salvay
                Campo.lar = 2500
                Campo.fontn = "Tahoma"
                Campo.fonts = 10
                Campo.fontb = "N"
                Campo.fonti = "N"
                Campo.fontu = "N"
                Campo.cont = "N"
                Campo.spessc = 0
                Campo.alt = 240
                Campo.alli = "S"
                Campo.valore = "Cognome"
                scrivi(Campo, e) 'scrive la stringa sopra

                f = pulisci(Campo)
                Campo.tipo = "TE"
                Campo.posx = 5200 + MargineAnteprima
                Campo.posy = 1020 + salvay
                Campo.lar = 2000
                Campo.fontn = "Tahoma"
                Campo.fonts = 10
                Campo.fontb = "S"
                Campo.fonti = "N"
                Campo.fontu = "N"
                Campo.cont = "N"
                Campo.spessc = 1
                Campo.alt = 240
                Campo.alli = "D"
                Campo.valore = Convertnulls(TabellaNominativi("Cognome"), "")
                scrivi(Campo, e) 'scrive la stringa sopra
            Else
                f = pulisci(Campo)
                Campo.tipo = "LA"
                Campo.posx = 0 + MargineAnteprima
                Campo.posy = 1020 + salvay
                Campo.lar = 2500
                Campo.fontn = "Tahoma"
                Campo.fonts = 10
                Campo.fontb = "N"
                Campo.fonti = "N"
                Campo.fontu = "N"
                Campo.cont = "N"
                Campo.spessc = 0
                Campo.alt = 240
                Campo.alli = "S"
                Campo.valore = "Società"
                scrivi(Campo, e) 'scrive la stringa sopra

                f = pulisci(Campo)
                Campo.tipo = "TE"
                Campo.posx = 800 + MargineAnteprima
                Campo.posy = 1020 + salvay
                Campo.lar = 6000
                Campo.fontn = "Tahoma"
                Campo.fonts = 10
                Campo.fontb = "S"
                Campo.fonti = "N"
                Campo.fontu = "N"
                Campo.cont = "N"
                Campo.spessc = 1
                Campo.alt = 240
                Campo.alli = "S"
                Campo.valore = Convertnulls(TabellaNominativi("RagioneSociale1"), "") & " " & Convertnulls(TabellaNominativi("RagioneSociale2"), "")
                scrivi(Campo, e) 'scrive la stringa sopra
            End If

            ' An empty label with cont S and height 2320 covers 1340 to 3660 past salvay. It
            ' encloses the rows from the economic activity down to the client behaviour at 3240.
            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 1340 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "S"
            Campo.spessc = 0
            Campo.alt = 2320
            Campo.alli = "S"
            Campo.valore = ""
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 1440 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "Attività economica del cliente"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posx = 3300 + MargineAnteprima
            Campo.posy = 1440 + salvay
            Campo.lar = 8500
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 1
            Campo.alt = 240
            Campo.alli = "S"
            ' The free-text activity is printed as stored, with a null shown as empty. It does not
            ' affect totale; only the four Valutazione fields do.
            Campo.valore = Convertnulls(TabellaNominativiDettaglio("AttivitàEconomica"), "")
            scrivi(Campo, e) 'scrive la stringa sopra

            'provincia
            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 1680 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "Area geografica di residenza del cliente"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' Campo is prepared before the province is known to exist. scrivi runs only when the
            ' lookup matches, so an unknown province leaves the value area blank.
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posx = 3300 + MargineAnteprima
            Campo.posy = 1680 + salvay
            Campo.lar = 2500
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 1
            Campo.alt = 240
            Campo.alli = "S"
            ' A null or zero Provincia skips the Provincie lookup entirely. The lookup table is
            ' opened and closed only inside this branch.
            If Convertnulls(TabellaNominativi("Provincia"), 0) <> 0 Then
                TabellaProvince = DBMain.OpenTable("Provincie")
                TabellaProvince.Index = "Primarykey"
                TabellaProvince.Seek("=", Convertnulls(TabellaNominativi("Provincia"), 0))
                If Not TabellaProvince.NoMatch Then
                    Campo.valore = Convertnulls(TabellaProvince("Descrizione"), "") & " (provincia)"
                    scrivi(Campo, e) 'scrive la stringa sopra
                End If
                TabellaProvince.Close()
                TabellaProvince = Nothing
            End If

            ' An LI item with height 0 and full width 10650 draws a horizontal rule. Here it
            ' separates the activity and area rows from the prestazione block.
            f = pulisci(Campo)
            Campo.tipo = "LI"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 2050 + salvay
            Campo.lar = 10650
            Campo.alt = 0
            Campo.spessc = 0
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 2220 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "Prestazione dell'agenzia verso il cliente"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 2440 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Prestazione continuativa"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 3000 + MargineAnteprima
            Campo.posy = 2440 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Prestazione occasionale"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' The mark lands 30 to the right of the chosen box's label start, inside its brackets.
            ' PC puts it at 30, under Prestazione continuativa at 0; any other non-empty code puts
            ' it at 3030, under Prestazione occasionale at 3000.
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 2440 + salvay
            If Convertnulls(TabellaNominativiDettaglio("PrestazioneAgenziaVersoCliente"), "") <> "" Then
                If Convertnulls(TabellaNominativiDettaglio("PrestazioneAgenziaVersoCliente"), "") = "PC" Then
                    Campo.posx = 30 + MargineAnteprima
                Else
                    Campo.posx = 3030 + MargineAnteprima
                End If
            End If
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "X"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' Zero width with height 450 makes this a vertical divider at x 5950, running from
            ' 2150 to 2600. It separates the prestazione choice from the Modalità di svolgimento
            ' column.
            f = pulisci(Campo)
            Campo.tipo = "LI"
            Campo.posx = 5950 + MargineAnteprima
            Campo.posy = 2150 + salvay
            Campo.lar = 0
            Campo.alt = 450
            Campo.spessc = 0
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 6900 + MargineAnteprima
            Campo.posy = 2220 + salvay
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "Modalità di svolgimento"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 6900 + MargineAnteprima
            Campo.posy = 2440 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Incarico"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 8800 + MargineAnteprima
            Campo.posy = 2440 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Mandato"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' IN marks Incarico at 6930, 30 past its label at 6900. Any other non-empty code marks
            ' Mandato at 8830.
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 2440 + salvay
            If Convertnulls(TabellaNominativiDettaglio("ModalitàSvolgimento"), "") <> "" Then
                If Convertnulls(TabellaNominativiDettaglio("ModalitàSvolgimento"), "") = "IN" Then
                    Campo.posx = 6930 + MargineAnteprima
                Else
                    Campo.posx = 8830 + MargineAnteprima
                End If
            End If
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "X"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' This rule at 2700 closes the prestazione and modalità row before the operation type
            ' row.
            f = pulisci(Campo)
            Campo.tipo = "LI"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 2700 + salvay
            Campo.lar = 10650
            Campo.alt = 0
            Campo.spessc = 0
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 2720 + salvay
            Campo.lar = 2500
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "Tipo e scopo operazione"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 2960 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Compravendita"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 2200 + MargineAnteprima
            Campo.posy = 2960 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Locazione"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 4000 + MargineAnteprima
            Campo.posy = 2960 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Cessazione/rilievo azienda"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 6900 + MargineAnteprima
            Campo.posy = 2960 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Affitto azienda"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 8800 + MargineAnteprima
            Campo.posy = 2960 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Altro"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' Each code moves the mark 30 past its label's start: CO to 30, LO to 2230, CR to
            ' 4030, AF to 6930 and AL to 8830.
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 2960 + salvay
            If Convertnulls(TabellaNominativiDettaglio("TipoScopoOperazione"), "") <> "" Then
                Select Case Convertnulls(TabellaNominativiDettaglio("TipoScopoOperazione"), "")
                    Case "CO"
                        Campo.posx = 30 + MargineAnteprima
                    Case "LO"
                        Campo.posx = 2230 + MargineAnteprima
                    Case "CR"
                        Campo.posx = 4030 + MargineAnteprima
                    Case "AF"
                        Campo.posx = 6930 + MargineAnteprima
                    Case "AL"
                        Campo.posx = 8830 + MargineAnteprima
                End Select
            End If
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "X"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 3240 + salvay
            Campo.lar = 3000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "Comportamento tenuto dal cliente"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posx = 3300 + MargineAnteprima
            Campo.posy = 3240 + salvay
            Campo.lar = 8500
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 1
            Campo.alt = 240
            Campo.alli = "S"
            ' The behaviour text is shown as stored; null prints as empty.
            Campo.valore = Convertnulls(TabellaNominativiDettaglio("ComportamentoCliente"), "")
            scrivi(Campo, e) 'scrive la stringa sopra

            ' An empty framed label from 4490 with height 5000 reaches 9490. It encloses the four
            ' criteria sections with their scores, down to the area row at 8640.
            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 4490 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "S"
            Campo.spessc = 0
            Campo.alt = 5000
            Campo.alli = "S"
            Campo.valore = ""
            scrivi(Campo, e) 'scrive la stringa sopra

            'righa per iniziare riepilogo
            f = pulisci(Campo)
            ' The heading is 480 tall, twice the usual 240. It starts at 4540 and so overlaps the
            ' top of the large frame drawn just before.
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 4540 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "S"
            Campo.spessc = 1
            Campo.alt = 480
            Campo.alli = "C"
            Campo.valore = "CRITERI CON RIFERIMENTO AL TIPO DI CLIENTE"
            Campo.retino = "N"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 4780 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "S"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 1
            Campo.alt = 240
            Campo.alli = "C"
            Campo.valore = "(Valutazione: 1 per rischio basso; 2 per rischio medio; 3 per rischio alto)"
            Campo.retino = "N"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 5040 + salvay
            Campo.lar = 2500
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "Natura giuridica"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 1300 + MargineAnteprima
            Campo.posy = 5040 + salvay
            Campo.lar = 8500
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "S"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "(NOTA: Aumento del rischio per crescente struttura organizzativa del cliente)"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 5300 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Ditta individuale o persona fisica"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 4000 + MargineAnteprima
            Campo.posy = 5300 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Società di persone"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 6900 + MargineAnteprima
            Campo.posy = 5300 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Società di capitali"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' DP marks the first box at 30, SP the second at 4030 and SC the third at 6930, each
            ' 30 past its label.
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 5300 + salvay

            If Convertnulls(TabellaNominativiDettaglio("NaturaGiuridica"), "") <> "" Then
                Select Case Convertnulls(TabellaNominativiDettaglio("NaturaGiuridica"), "")
                    Case "DP"
                        Campo.posx = 30 + MargineAnteprima
                    Case "SP"
                        Campo.posx = 4030 + MargineAnteprima
                    Case "SC"
                        Campo.posx = 6930 + MargineAnteprima
                End Select
            End If

            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "X"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 9500 + MargineAnteprima
            Campo.posy = 5300 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "......"
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 5300 + salvay
            Campo.posx = 9750 + MargineAnteprima
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            ' The printed score uses the same null-to-1 default as the sum into totale, so the
            ' four printed scores always add up to the change in totale.
            Campo.valore = Convertnulls(TabellaNominativiDettaglio("ValutazioneNaturaGiuridica"), 1)
            scrivi(Campo, e) 'scrive la stringa sopra

            ' This rule at 5600 ends the natura giuridica section, just under its score row at
            ' 5300.
            f = pulisci(Campo)
            Campo.tipo = "LI"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 5600 + salvay
            Campo.lar = 10650
            Campo.alt = 0
            Campo.spessc = 0
            scrivi(Campo, e) 'scrive la stringa sopra

            'quadro
            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 5750 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "Prevalente attività svolta tenendo conto delle modalità operative, struttura e mezzi impiegati"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 5990 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "S"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "(NOTA: Attività anomala: rischio crescente per utilizzo di strutture non coerenti con il tipo di attività, operazioni in contanti, investimenti a prezzi anomali, etc ... )"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 6470 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Nella norma"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 4000 + MargineAnteprima
            Campo.posy = 6470 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Attività anomala"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' NN marks Nella norma at 30. Any other non-empty code marks Attività anomala at 4030.
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 6470 + salvay
            If Convertnulls(TabellaNominativiDettaglio("AttivitàSvolta"), "") <> "" Then
                If Convertnulls(TabellaNominativiDettaglio("AttivitàSvolta"), "") = "NN" Then
                    Campo.posx = 30 + MargineAnteprima
                Else
                    Campo.posx = 4030 + MargineAnteprima
                End If
            End If
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "X"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 9500 + MargineAnteprima
            Campo.posy = 6470 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "......"
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 6470 + salvay
            Campo.posx = 9750 + MargineAnteprima
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            ' The activity score is printed at x 9750, the same column as the other three scores
            ' and the total, so the figures line up vertically.
            Campo.valore = Convertnulls(TabellaNominativiDettaglio("ValutazioneAttivitàSvolta"), 1)
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LI"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 6720 + salvay
            Campo.lar = 10650
            Campo.alt = 0
            Campo.spessc = 0
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 6870 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "Comportamento tenuto al momento dell'operazione"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 7090 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "S"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "(NOTA: Comportamento anomalo: reticente, omissivo o poco collaborativo)"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 7330 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Nella norma"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 4000 + MargineAnteprima
            Campo.posy = 7330 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Anomalo"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' As for the activity, NN marks Nella norma at 30 and any other non-empty code marks
            ' Anomalo at 4030.
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 7330 + salvay
            If Convertnulls(TabellaNominativiDettaglio("ComportamentoAllOperazione"), "") <> "" Then
                If Convertnulls(TabellaNominativiDettaglio("ComportamentoAllOperazione"), "") = "NN" Then
                    Campo.posx = 30 + MargineAnteprima
                Else
                    Campo.posx = 4030 + MargineAnteprima
                End If
            End If
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "X"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 9500 + MargineAnteprima
            Campo.posy = 7330 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "......"
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 7330 + salvay
            Campo.posx = 9750 + MargineAnteprima
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            ' A null score prints as 1, matching the value added to totale for this criterion.
            Campo.valore = Convertnulls(TabellaNominativiDettaglio("ValutazioneComportamentoAllOperazione"), 1)
            scrivi(Campo, e) 'scrive la stringa sopra

            ' This rule at 7610 ends the behaviour section before the geographic area section at
            ' 7680.
            f = pulisci(Campo)
            Campo.tipo = "LI"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 7610 + salvay
            Campo.lar = 10650
            Campo.alt = 0
            Campo.spessc = 0
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 7680 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "Area geografica di residenza o sede"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 7920 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "S"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "(NOTA: Paese a rischio: ad esempio soggetto a sanzioni da organismi internazionali, privo di una specifica legislazione antiriciclaggio, indicato da organismi internazionali come paese ad alto livello di attività criminose o cooperante con nuclei di terrorismo, etc. (confrontare black lists su siti ufficiali).)"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 8640 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Paese nell'Unione Europea"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 4000 + MargineAnteprima
            Campo.posy = 8640 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Paese extra UE"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 6900 + MargineAnteprima
            Campo.posy = 8640 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "[ ]     Paese a rischio"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' UE marks the first box at 30, PE the second at 4030 and PR the third at 6930.
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 8640 + salvay
            If Convertnulls(TabellaNominativiDettaglio("AreaGeografica"), "") <> "" Then
                Select Case Convertnulls(TabellaNominativiDettaglio("AreaGeografica"), "")
                    Case "UE"
                        Campo.posx = 30 + MargineAnteprima
                    Case "PE"
                        Campo.posx = 4030 + MargineAnteprima
                    Case "PR"
                        Campo.posx = 6930 + MargineAnteprima
                End Select
            End If
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "X"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 9500 + MargineAnteprima
            Campo.posy = 8640 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 2400
            Campo.alli = "S"
            Campo.valore = "......"
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posy = 8640 + salvay
            Campo.posx = 9750 + MargineAnteprima
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            ' This is the last of the four scores added into totale near the start of the full
            ' sheet.
            Campo.valore = Convertnulls(TabellaNominativiDettaglio("ValutazioneAreaGeografica"), 1)
            scrivi(Campo, e) 'scrive la stringa sopra

            ' salvay is advanced by 900 and then by 960, 1860 in total. All later offsets are
            ' measured from this new value, so TOTALE at 8260 lands 10120 below the salvay
            ' received on entry.
            pw = 900
            salvay = salvay + pw

            'righa per iniziare riepilogo
            salvay = salvay + 960
            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 7500 + MargineAnteprima
            Campo.posy = 8260 + salvay
            Campo.lar = 2500
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "T O T A L E "
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posx = 9750 + MargineAnteprima
            Campo.posy = 8260 + salvay
            Campo.lar = 1000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            ' The printed total includes whatever totale held on entry, not only this sheet's four
            ' scores.
            Campo.valore = totale
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 9740 + salvay
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "Nota:"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 9960 + salvay
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            ' These three legend lines state the ranges that the band test below uses to choose
            ' where the X goes.
            Campo.valore = "da 4 a 7 rischio basso"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 10200 + salvay
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "da 8 a 10 rischio medio"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 10440 + salvay
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "da 11 a 12 rischio alto"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 8910 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "S"
            Campo.spessc = 1
            Campo.alt = 480
            Campo.alli = "C"
            Campo.valore = "VALUTAZIONE DEL RISCHIO"
            Campo.retino = "N"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 9140 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 1
            Campo.alt = 240
            Campo.alli = "C"
            Campo.valore = "DI RICICLAGGIO / FINANZIAMENTO AL TERRORISMO"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' The band labels sit at 9960, 10260 and 10560, and the X below reuses exactly these y
            ' values. Their spacing differs from the legend rows at 9960, 10200 and 10440.
            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 7500 + MargineAnteprima
            Campo.posy = 9960 + salvay
            Campo.lar = 1000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "BASSO"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 7500 + MargineAnteprima
            Campo.posy = 10260 + salvay
            Campo.lar = 1000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "MEDIO"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 7500 + MargineAnteprima
            Campo.posy = 10560 + salvay
            Campo.lar = 1000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "ALTO"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posx = 9750 + MargineAnteprima
            ' Because totale is an Integer, the three branches cover every value. Up to 7 marks
            ' BASSO, 8 to 10 marks MEDIO, and 11 or more marks ALTO. For example, a total of 9
            ' places the X at 10260 + salvay, beside MEDIO.
            If totale <= 7 Then
                Campo.posy = 9960 + salvay
            ElseIf totale > 7 And totale <= 10 Then
                Campo.posy = 10260 + salvay
            ElseIf totale >= 11 Then
                Campo.posy = 10560 + salvay
            End If
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "X"
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 11560 + salvay
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "Scheda compilata da "
            scrivi(Campo, e) 'scrive la stringa sopra
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posx = 2100 + MargineAnteprima
            Campo.posy = 11560 + salvay
            Campo.lar = 2000
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            ' This is the Nome of the user row found for IDLoggato at the start.
            Campo.valore = TabellaUtenti("Nome")
            scrivi(Campo, e) 'scrive la stringa sopra

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 11860 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "[ ]    Titolare o legale rappresentante "
            scrivi(Campo, e) 'scrive la stringa sopra
            ' Descrizione starts empty. When no municipality matches, the sentence ends with con
            ' sede in followed by nothing.
            Descrizione = ""
            TabellaComuni = New CometaClass.Tabella
            TabellaComuni = DBMain.OpenTable("Comuni")
            TabellaComuni.Index = "Primarykey"
            ' The municipality key comes from the first Anadit row. A null key becomes 0 before
            ' the Seek.
            TabellaComuni.Seek("=", Convertnulls(Tabella("ComuneUnitàOperativa"), 0))
            If Not TabellaComuni.NoMatch Then
                Descrizione = TabellaComuni("Descrizione")
            End If
            TabellaComuni.Close()
            TabellaComuni = Nothing

            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 12160 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            ' The agency name comes from the same first Anadit row, and the municipality
            ' description from the lookup just above.
            Campo.valore = "[ ]     Dipendente o collaboratore dell'Agenzia " & Tabella("CognomeDitta") & " con sede in " & Descrizione
            scrivi(Campo, e) 'scrive la stringa sopra

            ' A further 2000 is added so the date and signature line falls below the two role
            ' choices. With 0 on entry, salvay is now 3860 and this line prints at 15120.
            salvay = salvay + 2000
            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 11260 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "Data "
            scrivi(Campo, e) 'scrive la stringa sopra
            f = pulisci(Campo)
            Campo.tipo = "TE"
            Campo.posx = 800 + MargineAnteprima
            Campo.posy = 11260 + salvay
            Campo.lar = 2200
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "S"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "S"
            Campo.valore = "_____________________"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' Firma uses the same y as Data. It spans the full width with alignment D while Data
            ' uses S, so both sit on one line.
            f = pulisci(Campo)
            Campo.tipo = "LA"
            Campo.posx = 0 + MargineAnteprima
            Campo.posy = 11260 + salvay
            Campo.lar = 10650
            Campo.fontn = "Tahoma"
            Campo.fonts = 10
            Campo.fontb = "N"
            Campo.fonti = "N"
            Campo.fontu = "N"
            Campo.cont = "N"
            Campo.spessc = 0
            Campo.alt = 240
            Campo.alli = "D"
            Campo.valore = "Firma  _____________________"
            scrivi(Campo, e) 'scrive la stringa sopra

            ' The four tables are closed only after their last reads: the user name, the agency
            ' name and the municipality key are all used above.
            TabellaNominativiDettaglio.Close()
            TabellaNominativiDettaglio = Nothing
            TabellaNominativi.Close()
            TabellaNominativi = Nothing
            TabellaUtenti.Close()
            TabellaUtenti = Nothing
            Tabella.Close()
            Tabella = Nothing

            ' The closing PO item starts at 2640 past the final salvay. With salvay 0 on entry,
            ' that is 2640 + 3860 = 6500.
            f = pulisci(Campo)
            Campo.posy = 2640 + salvay
            Campo.tipo = "PO"
            scrivi(Campo, e) 'scrive la stringa sopra
            ' The caller receives Campo.posy as read after scrivi returns. This becomes the
            ' vertical position to continue from on the next call.
            salvay = Campo.posy 'in salvay ha la posizione attuale dopo la stringa stampata in verticale.
        Catch ex As Exception
            ' Any exception in the body is shown through the Errore dialog and then swallowed.
            ' Execution continues to the Return True below.
            Dim erroreDb As New Errore
            erroreDb.ex = ex
            erroreDb.ShowDialog()
        End Try
        ' Only the full-sheet path and the exception path arrive here. The early exits have
        ' already left with Nothing or False.
        Return True
    End Function

End Module
