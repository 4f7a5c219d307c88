Partial Module StampaValutazioneRischioPrestazione

    ''' <summary>
    ''' Prints the risk sheet for one service, identified by Registrazione and Progressivo,
    ''' starting at vertical offset salvay on the page of e. Both totale and salvay are ByRef:
    ''' the six ratings are added to whatever totale already holds, and salvay comes back moved
    ''' below the sheet. The caller must reset totale to 0 if each sheet should be banded on its
    ''' own score.
    ''' </summary>
    Public Function Testata_Scheda_Prestazione(ByVal FlagProvvisorio As Boolean, ByVal Registrazione As Integer, ByVal Progressivo As Integer, _
                                               ByRef totale As Long, ByVal arrCliente() As Long, ByVal arrVenditori() As Long, ByVal flgAcquirenteLocatore As Boolean, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' The whole sheet is built inside one Try, so a failure in any table, recordset or scrivi
        ' call stops the sheet at that point. Control then goes to the error dialog at the end
        ' instead of leaving this print handler. Because totale and salvay are ByRef, anything
        ' already added to them before the failure stays with the caller.
        Try
            ' i indexes the buyer loop and then the seller loop. j is never used as an index here:
            ' in each branch it only holds the fixed vertical step of 900.
            Dim i, j As Integer
            ' A single campo_stampa describes every field in turn, and scrivi reads it at each
            ' call. At the very end its posy is read back after the page-break call to give the
            ' caller its next offset. Nothing may reassign campo between that call and the final
            ' assignment to salvay.
            Dim campo As campo_stampa
            ' data_prestazione is untyped. It stays Nothing unless the first service row holds a
            ' value that IsDate accepts, and whatever it holds is what both date rows format.
            Dim f, data_prestazione
            ' TbAnagrafe is opened near the start, but its row is only read at the end, for the
            ' agency name and the operating-unit town. It therefore stays open for the whole
            ' sheet. tb is the per-party table returned by trovaCliente and is closed inside each
            ' loop pass.
            Dim TbAnagrafe As CometaClass.Tabella
            Dim tb As CometaClass.Tabella

            ' Each field below starts from pulisci(campo), and only the properties set
            ' afterwards describe it. Keep this pattern when adding fields, so nothing is
            ' inherited from the previous one.
            f = pulisci(campo)

            ' This first field sets only tipo and fontn, and every other property keeps the value
            ' pulisci gave it. It is written before any table is opened, so it reaches the page
            ' even on the early exits just below.
            campo.tipo = "IP"
            campo.fontn = "1"
            scrivi(campo, e)

            TbAnagrafe = New CometaClass.Tabella
            ' The table is opened with an empty filter. The object created by New on the line
            ' above is replaced by what OpenTable returns, and only the returned table is used and
            ' closed later.
            TbAnagrafe = DBMain.OpenTable("Anadit", "")
            ' MoveFirst leaves the cursor on the first Anadit row. Nothing moves it afterwards, so
            ' that row is the one read for CognomeDitta and ComuneUnitàOperativa when the signer
            ' lines are built near the end.
            TbAnagrafe.MoveFirst()
            ' An empty Anadit table ends the sheet before anything but the initial IP field is
            ' printed. totale and salvay stay as received.
            If TbAnagrafe.Eof Then TbAnagrafe.Close() : TbAnagrafe = Nothing : Exit Function

            ' tbu is opened on Utenti with its Primarykey index, so the Seek can find the
            ' logged-in user directly by IDLoggato.
            Dim tbu As CometaClass.Tabella
            Dim rst As CometaClass.Recordset, rsq As CometaClass.Recordset, mysql As String
            tbu = New CometaClass.Tabella
            tbu = DBMain.OpenTable("Utenti", "")
            tbu.Index = "Primarykey"
            ' The seek positions tbu on the logged-in user's row. No other seek or move is done on
            ' tbu, so that row is still current when its Nome is printed beside "Scheda compilata
            ' da" near the bottom of the sheet.
            tbu.Seek("=", IDLoggato, 1)
            ' The compiling user is looked up by IDLoggato. If that user is missing, the sheet
            ' is not printed and totale and salvay stay as received.
            If tbu.NoMatch Then tbu.Close() : tbu = Nothing : Exit Function
            ' The SQL text is assembled in three steps: the verb, then the table chosen by
            ' FlagProvvisorio, then the key filter. Registrazione and Progressivo are Integers, so
            ' they are concatenated as bare numbers without quotes.
            mysql = "SELECT * FROM"
            ' FlagProvvisorio switches both queries between the provisional and the final
            ' tables. The two queries must use the same choice so the ratings and the service
            ' rows come from the same set.
            If FlagProvvisorio = True Then
                mysql = mysql & " PrestazioniProvvisorieValutazioneRischio"
            Else
                mysql = mysql & " PrestazioniValutazioneRischio"
            End If
            ' Only the first row returned is read for the ratings. At most one rating row per
            ' NumRegistrazione and Progressivo is expected.
            mysql = mysql & " WHERE NumRegistrazione = " & Registrazione & " AND Progressivo = " & Progressivo
            ' rsq stays open until one of the two exits that close it: the no-rating branch, or
            ' the common cleanup before the page break. Its first row supplies both the six
            ' ratings summed into totale and the codes that place each X.
            rsq = DBMain.OpenRecordset(mysql, "")
            'impostamo la stringa strclienti x il nome dei clienti
            For i = 0 To arrCliente.Length - 1
                ' Each buyer id is looked up with trovaCliente. An id that is not found adds
                ' nothing, so the resulting string can list fewer names than arrCliente holds. An
                ' empty array leaves strClienti unchanged.
                tb = trovaCliente(arrCliente(i))
                ' NoMatch is tested on the returned table, and no field of it is read when the
                ' lookup failed.
                If Not tb.NoMatch Then
                    ' The type code passes through Convertnulls and UCase, so "p" and "P" both
                    ' count as a natural person, while a null Tipo becomes "" and falls to the
                    ' company branch. Example: a person with surname S and name N adds "S N, ".
                    If UCase(Convertnulls(tb.Campi("Tipo"), "")) = "P" Then
                        strClienti = strClienti + Convertnulls(tb.Campi("Cognome"), "") + " " + Convertnulls(tb.Campi("Nome"), "") + ", "
                    Else
                        ' Company names join both name fields with a space. When RagioneSociale2
                        ' is null it becomes "", and the entry keeps a space before its comma:
                        ' name fields A and null give "A , ".
                        strClienti = strClienti + Convertnulls(tb.Campi("RagioneSociale1"), "") + " " + Convertnulls(tb.Campi("RagioneSociale2"), "") + ", "
                    End If
                End If
                ' The table returned by trovaCliente is closed whether or not the seek
                ' matched, so it is expected to come back open in both cases.
                tb.Close()
                tb = Nothing
            Next
            ' The guard protects Remove when no entry was found or the array is empty. In that
            ' case the string stays as it was and nothing is cut.
            If strClienti.Length > 0 Then
                ' This drops the final ", " (two characters) left by the loop.
                strClienti = strClienti.Remove(strClienti.Length - 2, 2)
            End If

            'impostamo la stringa strvenditori x il nome dei venditori
            For i = 0 To arrVenditori.Length - 1
                ' The seller loop follows the same rules as the buyer loop: missing ids are
                ' skipped, "P" selects surname and name, anything else selects the two
                ' company-name fields, and every entry ends with ", ". Both strings are always
                ' built, even though flgAcquirenteLocatore chooses only one of them for printing.
                tb = trovaCliente(arrVenditori(i))
                If Not tb.NoMatch Then
                    If UCase(Convertnulls(tb.Campi("Tipo"), "")) = "P" Then
                        strVenditori = strVenditori + Convertnulls(tb.Campi("Cognome"), "") + " " + Convertnulls(tb.Campi("Nome"), "") + ", "
                    Else
                        strVenditori = strVenditori + Convertnulls(tb.Campi("RagioneSociale1"), "") + " " + Convertnulls(tb.Campi("RagioneSociale2"), "") + ", "
                    End If
                End If
                ' As in the buyer loop, the table is closed after every lookup, whether the seek
                ' matched or not.
                tb.Close()
                tb = Nothing
            Next
            ' This is the same trim as for the buyers. With sellers A and B the string is "A, B,
            ' ", and Remove with start Length - 2 cuts the last two characters to give "A, B". The
            ' Length check keeps Remove from getting a negative start on an empty string.
            If strVenditori.Length > 0 Then
                strVenditori = strVenditori.Remove(strVenditori.Length - 2, 2)

            End If

            ' The second query reads the service rows. FlagProvvisorio switches it between the
            ' provisional and the final table in step with the ratings query above.
            mysql = "SELECT * FROM"
            If FlagProvvisorio = True Then
                mysql = mysql & " PrestazioniProvvisorie"
            Else
                mysql = mysql & " Prestazioni"
            End If
            ' ORDER BY ProgressivoRegistrazione makes the first row the one with the lowest
            ' ProgressivoRegistrazione. Only that row's DataPrestazione is used, and the later
            ' rows are never read.
            mysql = mysql & " WHERE NumRegistrazione = " & Registrazione & " AND Progressivo = " & Progressivo & " ORDER BY ProgressivoRegistrazione"
            ' rst is used only for the date. It is closed in the no-rating branch and in the final
            ' cleanup, whichever runs.
            rst = DBMain.OpenRecordset(mysql, "")
            ' The date of the first row is the service date, on this sheet and on the recap.
            If Not rst.Eof AndAlso IsDate(rst.Campi("DataPrestazione")) Then data_prestazione = rst.Campi("DataPrestazione") : DataPrestazione = data_prestazione
            ' No rating row means nothing to score. Only the title, party and date blocks and
            ' a notice are printed before the early exit. In that case totale is not changed,
            ' salvay is not moved and no page break is sent, so the caller's next output
            ' starts on the same area.
            If rsq.Eof Then
                'Come prima si stampa il riquadro da compilare
                f = pulisci(campo)

                ' The title band is the only field printed with retino "S". Every other framed
                ' heading sets "N".
                campo.tipo = "LA" 'MODELLO PER LA VALUTAZIONE DEL RISCHIO
                ' The no-rating branch draws the same title and heading as the scored sheet, at
                ' the same offsets 60 and 540, so both variants start identically on the page.
                campo.posx = 0 + MargineAnteprima
                campo.posy = 60 + salvay
                ' Full-width fields use lar 10650, the same width as the later rules and frames,
                ' so their left and right edges line up.
                campo.lar = 10650
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "S"
                campo.spessc = 1
                ' An alt of 240 is the single-line height used by most text rows on this sheet.
                ' The framed headings that need more room use 480.
                campo.alt = 240
                campo.alli = "C"
                campo.valore = "MODELLO PER LA VALUTAZIONE DEL RISCHIO"
                campo.retino = "S"
                scrivi(campo, e)

                ' The second heading sits 480 below the title. It is framed (cont "S") and centred
                ' across the full width.
                f = pulisci(campo)
                campo.tipo = "LA" 'RIEPILOGO DI VALUTAZIONE DEL RISCHIO DELLA PRESTAZIONE
                campo.posx = 0 + MargineAnteprima
                campo.posy = 540 + salvay
                campo.lar = 10650
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "S"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "C"
                campo.valore = "RIEPILOGO DI VALUTAZIONE DEL RISCHIO DELLA PRESTAZIONE"
                campo.retino = "N"
                scrivi(campo, e)


                ' Only one party row is printed. Buyers and tenants go at y 1020, sellers and
                ' landlords at y 1240. The same split is repeated in the scored branch below.
                If flgAcquirenteLocatore = True Then
                    ' The label at x 0 and the names at x 2100 share one y, so they read as one
                    ' line. Only the names are bold.
                    f = pulisci(campo)
                    campo.tipo = "LA" ' CLIENTE
                    campo.posx = 0 + MargineAnteprima
                    campo.posy = 1020 + salvay
                    campo.lar = 2500
                    campo.fontn = "Tahoma"
                    campo.fonts = 10
                    campo.fontb = "N"
                    campo.fonti = "N"
                    campo.fontu = "N"
                    campo.cont = "N"
                    campo.spessc = 0
                    campo.alt = 240
                    campo.alli = "S"
                    campo.valore = "Acquirente / Conduttore"
                    scrivi(campo, e)

                    ' The names printed here are the trimmed strClienti built by the buyer loop.
                    ' If no buyer id matched, that loop added nothing to the string.
                    f = pulisci(campo)
                    campo.tipo = "TE" ' Nostro Cliente
                    campo.posx = 2100 + MargineAnteprima
                    campo.posy = 1020 + salvay
                    campo.lar = 8000
                    campo.fontn = "Tahoma"
                    campo.fonts = 10
                    campo.fontb = "S"
                    campo.fonti = "N"
                    campo.fontu = "N"
                    campo.cont = "N"
                    campo.spessc = 1
                    campo.alt = 240
                    campo.alli = "S"
                    campo.valore = strClienti
                    scrivi(campo, e)
                Else
                    ' The seller row sits 220 lower than the buyer row, at 1240. The two variants
                    ' do not share a y, even though only one of them is printed.
                    f = pulisci(campo)
                    campo.tipo = "LA" ' CLIENTE
                    campo.posx = 0 + MargineAnteprima
                    campo.posy = 1240 + salvay
                    campo.lar = 2500
                    campo.fontn = "Tahoma"
                    campo.fonts = 10
                    campo.fontb = "N"
                    campo.fonti = "N"
                    campo.fontu = "N"
                    campo.cont = "N"
                    campo.spessc = 0
                    campo.alt = 240
                    campo.alli = "S"
                    campo.valore = "Venditore / Locatore"
                    scrivi(campo, e)

                    f = pulisci(campo)
                    campo.tipo = "TE" ' Nostro Cliente
                    campo.posx = 2100 + MargineAnteprima
                    campo.posy = 1240 + salvay
                    campo.lar = 8000
                    campo.fontn = "Tahoma"
                    campo.fonts = 10
                    campo.fontb = "S"
                    campo.fonti = "N"
                    campo.fontu = "N"
                    campo.cont = "N"
                    campo.spessc = 1
                    campo.alt = 240
                    campo.alli = "S"
                    campo.valore = strVenditori
                    scrivi(campo, e)
                End If

                ' In this branch the date row is at 1480, which is 240 below the seller row at
                ' 1240.
                f = pulisci(campo)
                campo.tipo = "LA" ' DATA PRESTAZIONE
                campo.posx = 7000 + MargineAnteprima
                campo.posy = 1480 + salvay
                campo.lar = 1500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 0
                campo.alt = 240
                campo.alli = "S"
                campo.valore = "Data prestazione"
                scrivi(campo, e)

                ' The date value prints in bold at x 9000, 2000 to the right of its label at 7000.
                f = pulisci(campo)
                campo.tipo = "TE"
                campo.posx = 9000 + MargineAnteprima
                campo.posy = 1480 + salvay
                campo.lar = 1500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                ' Format renders data_prestazione as a two-digit day, a two-digit month and a
                ' four-digit year, separated by slashes.
                campo.valore = Format(data_prestazione, "dd/MM/yyyy")
                scrivi(campo, e)

                ' j pushes the notice 900 below the party row, to 1920. This keeps it under
                ' the date row at 1480.
                j = 900
                ' The notice is framed and centred across the full width. It is the last thing
                ' this branch prints.
                f = pulisci(campo)
                campo.tipo = "LA" 'NON E' PRESENTE LA SCHEDA DI RIEPILOGO DI VALUTAZIONE DEL RISCHIO DELLA PRESTAZIONE
                campo.posx = 0 + MargineAnteprima
                campo.posy = 1020 + j + salvay
                campo.lar = 10650
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "S"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "C"
                campo.valore = "NON E' PRESENTE LA SCHEDA DI RIEPILOGO DI VALUTAZIONE DEL RISCHIO DELLA PRESTAZIONE"
                campo.retino = "N"
                scrivi(campo, e)

                ' This branch leaves before the common cleanup at the end, so it closes the two
                ' recordsets itself.
                rst.Close()
                rst = Nothing
                rsq.Close()
                rsq = Nothing
                Exit Function
            End If

            ' The score is summed from the six rating fields before any of them is printed.
            ' This is why totale is already final when the band is chosen further down.
            totale = totale + Convertnulls(rsq.Campi("ValutazioneTipologia"), 1)
            totale = totale + Convertnulls(rsq.Campi("ValutazioneSvolgimento"), 1)
            totale = totale + Convertnulls(rsq.Campi("ValutazioneAmmontare"), 1)
            totale = totale + Convertnulls(rsq.Campi("ValutazioneFrequenzaDurata"), 1)
            totale = totale + Convertnulls(rsq.Campi("ValutazioneRagionevolezza"), 1)
            ' After the sixth addition totale holds its final value for this sheet, and nothing
            ' below changes it. Example: entering with 0 and ratings 3,3,2,3,2,3 gives 16, which
            ' selects ALTO.
            totale = totale + Convertnulls(rsq.Campi("ValutazioneAreaGeografica"), 1)

            ' From here the scored sheet repeats the header of the no-rating branch at the same
            ' offsets 60 and 540.
            f = pulisci(campo)
            campo.tipo = "LA" 'MODELLO PER LA VALUTAZIONE DEL RISCHIO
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
            campo.alt = 240
            campo.alli = "C"
            campo.valore = "MODELLO PER LA VALUTAZIONE DEL RISCHIO"
            campo.retino = "S"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA" 'RIEPILOGO DI VALUTAZIONE DEL RISCHIO DELLA PRESTAZIONE
            campo.posx = 0 + MargineAnteprima
            campo.posy = 540 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "C"
            campo.valore = "RIEPILOGO DI VALUTAZIONE DEL RISCHIO DELLA PRESTAZIONE"
            campo.retino = "N"
            scrivi(campo, e)

            ' This is the same party switch as in the no-rating branch. Buyers and tenants are
            ' at 1020, sellers and landlords at 1240.
            If flgAcquirenteLocatore = True Then
                ' The layout matches the no-rating branch: the label is at x 0 and the bold names
                ' at x 2100, both on y 1020 for buyers.
                f = pulisci(campo)
                campo.tipo = "LA" ' CLIENTE
                campo.posx = 0 + MargineAnteprima
                campo.posy = 1020 + salvay
                campo.lar = 2500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 0
                campo.alt = 240
                campo.alli = "S"
                campo.valore = "Acquirente / Conduttore"
                scrivi(campo, e)

                f = pulisci(campo)
                campo.tipo = "TE" ' Nostro Cliente
                campo.posx = 2100 + MargineAnteprima
                campo.posy = 1020 + salvay
                campo.lar = 8000
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = strClienti
                scrivi(campo, e)
            Else
                ' The seller variant uses the same x positions as the buyer variant, one row lower
                ' at 1240.
                f = pulisci(campo)
                campo.tipo = "LA" ' CLIENTE
                campo.posx = 0 + MargineAnteprima
                campo.posy = 1240 + salvay
                campo.lar = 2500
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "N"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 0
                campo.alt = 240
                campo.alli = "S"
                campo.valore = "Venditore / Locatore"
                scrivi(campo, e)

                f = pulisci(campo)
                campo.tipo = "TE" ' Nostro Cliente
                campo.posx = 2100 + MargineAnteprima
                campo.posy = 1240 + salvay
                campo.lar = 8000
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = strVenditori
                scrivi(campo, e)
            End If
            f = pulisci(campo)
            campo.tipo = "LA" ' DATA PRESTAZIONE
            campo.posx = 7000 + MargineAnteprima
            ' In the scored sheet the date row is at 1780, lower than the 1480 used in the
            ' no-rating branch.
            campo.posy = 1780 + salvay
            campo.lar = 1500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "Data prestazione"
            scrivi(campo, e)

            ' The date value uses the same x 9000 and the same format as in the no-rating branch.
            ' Only its y differs.
            f = pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 9000 + MargineAnteprima
            campo.posy = 1780 + salvay
            campo.lar = 1500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            campo.valore = Format(data_prestazione, "dd/MM/yyyy")
            scrivi(campo, e)
            'riquadro criteri inerenti l'operazione
            f = pulisci(campo)
            ' The criteria section starts with a framed box that has no text. The heading, the
            ' legend and the six criteria rows are then drawn inside it.
            campo.tipo = "LA" 'CRITERI INERENTI L'OPERAZIONE
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2490 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 0
            ' This empty framed box is 5480 high, from 2490 to 7970. It encloses all six
            ' criteria rows, the last at 7380. Moving a row below 7970 would take it outside
            ' the frame.
            campo.alt = 5480
            campo.alli = "S"
            campo.valore = ""
            scrivi(campo, e)

            ' The section heading is framed and 480 high. It starts 50 below the top of the
            ' surrounding box.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2540 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 1
            campo.alt = 480
            campo.alli = "C"
            campo.valore = "CRITERI INERENTI L'OPERAZIONE"
            campo.retino = "N"
            scrivi(campo, e)

            ' The legend at 2780 is italic and centred. It states the 1-to-3 scale used by the six
            ' values in the right-hand column.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2780 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "S"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "C"
            campo.valore = "(Valutazione: 1 per rischio basso; 2 per rischio medio; 3 per rischio alto)"
            campo.retino = "N"
            scrivi(campo, e)

            'TIPOLOGIA
            f = pulisci(campo)
            ' Each of the six criteria uses the same layout: title at x 0, an italic note, a row
            ' of "[ ]" labels at x 0, 4000 and sometimes 6900, a bold X over the chosen box, the
            ' rating at x 9750 on the box row, and a rule below. Titles start at 3040, 3750, 4440,
            ' 5040, 5740 and 6440.
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 3040 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "Tipologia"
            scrivi(campo, e)

            ' The note starts at x 900, just clear of the word "Tipologia". Each criterion uses
            ' its own note offset (900, 2000, 1000, 1800, 1450) to clear its own title.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 900 + MargineAnteprima
            campo.posy = 3040 + salvay
            campo.lar = 8500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "S"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "(NOTA: Valutazione sul tipo di operazione)"
            scrivi(campo, e)

            ' The box labels of this criterion sit 260 below its title row.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 3300 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Normale"
            scrivi(campo, e)

            ' The second box label starts at x 4000. The X offsets 30 and 4030 below are each tied
            ' to one of these two label positions.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 3300 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Fuori della norma"
            scrivi(campo, e)

            ' The X is drawn 30 right of the matching "[ ]" label, which starts at 0 or 4000,
            ' so it falls inside the brackets. "NO" marks Normale; any other non-empty code
            ' marks the second box.
            f = pulisci(campo)
            campo.tipo = "TE"
            campo.posy = 3300 + salvay
            ' When Tipologia is null or empty, neither assignment runs. The X is still written, at
            ' the posx pulisci left.
            If Convertnulls(rsq.Campi("Tipologia"), "") <> "" Then
                If Convertnulls(rsq.Campi("Tipologia"), "") = "NO" Then
                    campo.posx = 30 + MargineAnteprima
                Else
                    campo.posx = 4030 + MargineAnteprima
                End If
            End If
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "X"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9500 + MargineAnteprima
            campo.posy = 3300 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "......"
            f = pulisci(campo)
            ' The rating for each criterion prints in bold at x 9750, on the same y as its box
            ' row. The six values therefore form one column on the right.
            campo.tipo = "TE"
            campo.posy = 3300 + salvay
            campo.posx = 9750 + MargineAnteprima
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            ' A null rating prints as 1.
            campo.valore = (Convertnulls(rsq.Campi("ValutazioneTipologia"), 1))
            scrivi(campo, e)

            f = pulisci(campo)
            ' This is a full-width horizontal rule (alt 0) that separates this criterion from
            ' the next.
            campo.tipo = "LI"
            ' The five rules between the criteria are at 3600, 4300, 4950, 5710 and 6350. No rule
            ' follows the last criterion; its lower edge is the frame drawn at the start of the
            ' section.
            campo.posx = 0 + MargineAnteprima
            campo.posy = 3600 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0
            scrivi(campo, e)

            '***********************************************

            f = pulisci(campo)
            ' The second criterion starts 150 below the rule at 3600.
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 3750 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "Modalità di svolgimento"
            scrivi(campo, e)

            ' The note starts at x 2000 to clear the longer title "Modalità di svolgimento".
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 2000 + MargineAnteprima
            campo.posy = 3750 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "S"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "(NOTA: Rischi crescenti per operazioni tra società)"
            scrivi(campo, e)

            ' The box labels here are 240 below the title, against 260 for Tipologia.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 3990 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Prestazioni nei confronti di persone fisiche"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 3990 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Prestazioni nei confronti di società"
            scrivi(campo, e)

            ' The Svolgimento X follows the same two-box scheme as Tipologia: x is 30 or 4030 plus
            ' the margin, and no position is set when the code is null or empty.
            f = pulisci(campo)
            campo.tipo = "TE"
            campo.posy = 3990 + salvay
            If Convertnulls(rsq.Campi("Svolgimento"), "") <> "" Then
                ' "PP" marks the natural-person box; any other non-empty code marks the
                ' company box.
                If Convertnulls(rsq.Campi("Svolgimento"), "") = "PP" Then
                    campo.posx = 30 + MargineAnteprima
                Else
                    campo.posx = 4030 + MargineAnteprima
                End If
            End If
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "X"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9500 + MargineAnteprima
            campo.posy = 3990 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "......"
            f = pulisci(campo)
            ' The value printed here is the same rating that was added to totale earlier, with the
            ' same null default of 1.
            campo.tipo = "TE"
            campo.posy = 3990 + salvay
            campo.posx = 9750 + MargineAnteprima
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = (Convertnulls(rsq.Campi("ValutazioneSvolgimento"), 1))
            scrivi(campo, e)

            f = pulisci(campo)
            ' This rule closes the second criterion, 310 below its box row at 3990.
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 4300 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0
            scrivi(campo, e)

            '**************************************

            f = pulisci(campo)
            ' The amount criterion is the first with three boxes; its box row is 220 below the
            ' title.
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 4440 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "Ammontare"
            scrivi(campo, e)

            ' The note at x 1000 clears the title "Ammontare".
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 1000 + MargineAnteprima
            campo.posy = 4440 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "S"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "(NOTA: Rischio crescente per l'aumento dell'ammontare)"
            scrivi(campo, e)

            ' Three-box rows put their labels at 0, 4000 and 6900. The X offsets 30, 4030 and 6930
            ' each lie 30 to the right of one of these.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 4660 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Basso"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 4660 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Medio"
            scrivi(campo, e)

            ' The third label at 6900 is what the fallback branch of the amount test points to.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 6900 + MargineAnteprima
            campo.posy = 4660 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Alto"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "TE"
            campo.posy = 4660 + salvay
            ' "BA" is the first box and "ME" the second. Any other non-empty code marks Alto,
            ' at 6900 + 30.
            If Convertnulls(rsq.Campi("Ammontare"), "") <> "" Then
                ' The code is read once into myamm before the three-way test. Example: "ME" fails
                ' the first test and sets posx to 4030 plus the margin, over "[ ]     Medio".
                Dim myamm = Convertnulls(rsq.Campi("Ammontare"), "")
                If myamm = "BA" Then
                    campo.posx = 30 + MargineAnteprima
                ElseIf myamm = "ME" Then
                    campo.posx = 4030 + MargineAnteprima
                Else
                    campo.posx = 6930 + MargineAnteprima
                End If
            End If
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "X"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9500 + MargineAnteprima
            campo.posy = 4660 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "......"
            f = pulisci(campo)
            ' The amount rating prints at the shared x 9750, with null shown as 1.
            campo.tipo = "TE"
            campo.posy = 4660 + salvay
            campo.posx = 9750 + MargineAnteprima
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = (Convertnulls(rsq.Campi("ValutazioneAmmontare"), 1))
            scrivi(campo, e)

            f = pulisci(campo)
            ' The rule at 4950 is 290 below the amount box row.
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 4950 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0
            scrivi(campo, e)

            '*******************************************

            f = pulisci(campo)
            ' The frequency criterion starts 90 below the rule. Only Ragionevolezza, at 30, starts
            ' closer to its rule.
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 5040 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "Frequenza e durata"
            scrivi(campo, e)

            ' The note at x 1800 is the longest on a title row and shares the title's y.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 1800 + MargineAnteprima
            campo.posy = 5040 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "S"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "(NOTA: In riferimento al rapporto con il cliente: occasionale, occasionale frequente o continuativo)"
            scrivi(campo, e)

            ' The box row here is 290 below the title, leaving room for the longer note above it.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 5330 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Occasionale"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 5330 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Frequente"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 6900 + MargineAnteprima
            campo.posy = 5330 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Continuativo"
            scrivi(campo, e)

            ' This is the same three-box scheme as Ammontare, with its own codes.
            f = pulisci(campo)
            campo.tipo = "TE"
            campo.posy = 5330 + salvay
            ' "OC" marks Occasionale and "FR" marks Frequente. Any other non-empty code marks
            ' Continuativo.
            If Convertnulls(rsq.Campi("FrequenzaDurata"), "") <> "" Then
                ' Example: "OC" sets posx to 30 plus the margin. A non-empty code that is neither
                ' "OC" nor "FR" falls through both tests to 6930, over Continuativo.
                Dim myfrq = Convertnulls(rsq.Campi("FrequenzaDurata"), "")
                If myfrq = "OC" Then
                    campo.posx = 30 + MargineAnteprima
                ElseIf myfrq = "FR" Then
                    campo.posx = 4030 + MargineAnteprima
                Else
                    campo.posx = 6930 + MargineAnteprima
                End If
            End If
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "X"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9500 + MargineAnteprima
            campo.posy = 5330 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "......"
            f = pulisci(campo)
            ' The frequency rating prints at x 9750 on the box row at 5330.
            campo.tipo = "TE"
            campo.posy = 5330 + salvay
            campo.posx = 9750 + MargineAnteprima
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = (Convertnulls(rsq.Campi("ValutazioneFrequenzaDurata"), 1))
            scrivi(campo, e)

            f = pulisci(campo)
            ' The rule at 5710 is 380 below the box row, the widest gap of the five.
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 5710 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0
            scrivi(campo, e)

            '******************************

            f = pulisci(campo)
            ' This criterion starts only 30 below the rule at 5710.
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 5740 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "Ragionevolezza"
            scrivi(campo, e)

            ' The note at x 1450 clears the title "Ragionevolezza".
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 1450 + MargineAnteprima
            campo.posy = 5740 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "S"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "(NOTA: Occorre fare riferimento alle caratteristiche del cliente e della sua attività)"
            scrivi(campo, e)

            ' The box row is 290 below the title, the same gap as for the frequency criterion.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 6030 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Coerente con il profilo del cliente"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 6030 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Non coerente"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "TE"
            campo.posy = 6030 + salvay
            ' A null or empty Ragionevolezza leaves posx unset, as for the other two-box criteria.
            If Convertnulls(rsq.Campi("Ragionevolezza"), "") <> "" Then
                ' "CC" marks the consistent box; any other non-empty code marks Non coerente.
                If Convertnulls(rsq.Campi("Ragionevolezza"), "") = "CC" Then
                    campo.posx = 30 + MargineAnteprima
                Else
                    campo.posx = 4030 + MargineAnteprima
                End If
            End If
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "X"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9500 + MargineAnteprima
            campo.posy = 6030 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "......"
            f = pulisci(campo)
            ' The fifth rating prints at the shared x 9750.
            campo.tipo = "TE"
            campo.posy = 6030 + salvay
            campo.posx = 9750 + MargineAnteprima
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = (Convertnulls(rsq.Campi("ValutazioneRagionevolezza"), 1))
            scrivi(campo, e)

            f = pulisci(campo)
            ' The last rule, at 6350, separates Ragionevolezza from the area criterion.
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 6350 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0
            scrivi(campo, e)
            '*******************************

            f = pulisci(campo)
            ' The title string starts with a space, so its text begins one character further right
            ' than the other titles at x 0.
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 6440 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = " Area geografica di residenza o sede"
            scrivi(campo, e)

            ' Unlike the other notes, this one starts at x 0 on a line of its own rather than
            ' beside its title.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 6680 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "S"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            ' This long note is placed 240 below the criterion title and the checkboxes 700
            ' below that, at 7380. This leaves room for the text to wrap within the 10650
            ' width.
            campo.valore = "(NOTA: Paese a rischio: ad esempio soggetto a sanzioni da organismi internazionali, privo di una specifica legislazione antiriciclaggio, indicato da organismi internazionali come paese ad alto livello di attività criminose o cooperante con nuclei di terrorismo, etc. (confrontare black lists su siti ufficiali).)"
            scrivi(campo, e)

            ' The box row at 7380 is the last line inside the section frame.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 7380 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Paese nell'Unione Europea"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 7380 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Paese extra UE"
            scrivi(campo, e)

            ' The third label, "Paese a rischio", is the box marked for code "PR".
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 6900 + MargineAnteprima
            campo.posy = 7380 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "[ ]     Paese a rischio"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "TE"
            campo.posy = 7380 + salvay
            ' Only UE, PE and PR choose a box. For any other code, posx stays as pulisci left
            ' it.
            If Convertnulls(rsq.Campi("AreaGeografica"), "") <> "" Then
                ' Example: "PE" sets posx to 4030 plus the margin, over "Paese extra UE". Unlike
                ' the other three-box criteria, a non-empty code outside the three listed marks no
                ' box here.
                Dim myareageo = Convertnulls(rsq.Campi("AreaGeografica"), "")
                If myareageo = "UE" Then
                    campo.posx = 30 + MargineAnteprima
                ElseIf myareageo = "PE" Then
                    campo.posx = 4030 + MargineAnteprima
                ElseIf myareageo = "PR" Then
                    campo.posx = 6930 + MargineAnteprima
                End If
            End If
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "X"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9500 + MargineAnteprima
            campo.posy = 7380 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "......"
            f = pulisci(campo)
            ' The sixth rating prints at x 9750 on the last box row.
            campo.tipo = "TE"
            campo.posy = 7380 + salvay
            campo.posx = 9750 + MargineAnteprima
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = (Convertnulls(rsq.Campi("ValutazioneAreaGeografica"), 1))
            scrivi(campo, e)

            ' salvay moves down by 900 + 960 = 1860 before the total block. Every y from here
            ' on is relative to the moved value. With salvay 0 on entry, "T O T A L E" lands
            ' at 8260 + 1860 = 10120.
            j = 900
            salvay = salvay + j
            salvay = salvay + 960

            ' The total block starts at 8260 plus the moved salvay, with its label at x 7500.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 7500 + MargineAnteprima
            campo.posy = 8260 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "T O T A L E "
            scrivi(campo, e)

            f = pulisci(campo)
            ' The printed total is the accumulated ByRef value, so it includes anything the
            ' caller passed in.
            campo.tipo = "TE" 'punteggio: componente...
            ' The value at x 9750 lines up under the column of six ratings above.
            campo.posx = 9750 + MargineAnteprima
            campo.posy = 8260 + salvay
            campo.lar = 1000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = totale
            scrivi(campo, e)

            ' "Nota:" at 9740 opens the three band lines below it. Each line steps down by 240.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            ' The note lines step down by 240 from 9740, and BASSO, MEDIO and ALTO sit to
            ' their right at 7500.
            campo.posy = 9740 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "Nota:"
            scrivi(campo, e)

            ' The first band line at 9960 shares its y with the BASSO label.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 9960 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            ' The ranges printed here (6-11, 12-15, 16-18) are text only. The band test below uses
            ' its own constants, so changing one means changing the other.
            campo.valore = "da 6 a 11 rischio basso"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 10200 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "da 12 a 15 rischio medio"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 10440 + salvay
            campo.lar = 2500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "da 16 a 18 rischio alto"
            scrivi(campo, e)

            ' This heading sits above the notes (8910 against 9740) even though it is printed
            ' after them. Position comes only from posy, not from the order of the calls.
            f = pulisci(campo)
            ' The heading is framed, 480 high and centred across the full width.
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 8910 + salvay 'rettangolo componente...
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 1
            campo.alt = 480
            campo.alli = "C"
            campo.valore = "VALUTAZIONE DEL RISCHIO"
            campo.retino = "N"
            scrivi(campo, e)

            ' The second line completes the heading, unframed, 230 below the first.
            f = pulisci(campo)
            campo.tipo = "LA" 'rettangolo esterno
            campo.posx = 0 + MargineAnteprima
            campo.posy = 9140 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "C"
            campo.valore = "DI RICICLAGGIO / FINANZIAMENTO AL TERRORISMO"
            scrivi(campo, e)

            f = pulisci(campo)
            ' Each band label shares its y with the X placed by the band test below. Changing
            ' one means changing the other.
            campo.tipo = "LA" 'BASSO
            campo.posx = 7500 + MargineAnteprima
            campo.posy = 9960 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "BASSO"
            scrivi(campo, e)

            f = pulisci(campo)
            ' MEDIO at 10260 is 60 below the note line at 10200, because the labels are 300 apart
            ' and the notes 240 apart. Only BASSO shares its y with a note line.
            campo.tipo = "LA" 'MEDIO
            campo.posx = 7500 + MargineAnteprima
            campo.posy = 10260 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "MEDIO"
            scrivi(campo, e)

            ' ALTO sits at 10560, 300 below MEDIO.
            f = pulisci(campo)
            campo.tipo = "LA" 'ALTO
            campo.posx = 7500 + MargineAnteprima
            campo.posy = 10560 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "ALTO"
            scrivi(campo, e)

            f = pulisci(campo)
            ' The X at x 9750 lies to the right of the labels at 7500, in the same column as the
            ' printed total.
            campo.tipo = "TE"
            campo.posx = 9750 + MargineAnteprima
            ' The bands follow the printed note. Six ratings of 1 to 3 give a range of 6 to
            ' 18: up to 11 is low, 12 to 15 is medium, 16 and above is high. For example,
            ' ratings 1,2,2,1,3,1 starting from totale 0 give 10, so the X goes beside BASSO.
            ' Each posy here must match the y of its BASSO, MEDIO or ALTO label.
            If totale <= 11 Then
                campo.posy = 9960 + salvay
            ElseIf totale > 11 And totale <= 15 Then
                ' Since the first test failed, the "totale > 11" part is always true here. Each
                ' integer value takes one branch, so posy is always set: a total under 6 still
                ' selects BASSO, and one over 18, possible when the caller passes a non-zero
                ' totale, selects ALTO.
                campo.posy = 10260 + salvay
            ElseIf totale >= 16 Then
                campo.posy = 10560 + salvay
            End If
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "X"
            scrivi(campo, e)

            'RIQUADRO FIRME
            f = pulisci(campo)
            ' The signer block starts at 11560, which is 1000 below ALTO.
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 11560 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "Scheda compilata da "
            scrivi(campo, e)

            ' The compiler's name prints in bold at x 2100, right after the label.
            f = pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 2100 + MargineAnteprima
            campo.posy = 11560 + salvay
            campo.lar = 2000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            ' This is the name of the logged-in user found at the start, not of the client.
            campo.valore = (tbu.Campi("Nome"))
            scrivi(campo, e)

            ' The code marks neither of the two signer boxes; both "[ ]" are printed empty.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 11860 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "[ ]     Titolare o legale rappresentante " 'rinominata nel 2014
            scrivi(campo, e)

            ' mycitta starts as "", so the sentence below can be built even when the town lookup
            ' finds nothing.
            Dim tbc As CometaClass.Tabella, mycitta As String
            mycitta = ""
            tbc = New CometaClass.Tabella
            ' Comuni is opened on Primarykey, used for one seek, and closed at once.
            tbc = DBMain.OpenTable("Comuni", "")
            tbc.Index = "Primarykey"
            ' A null operating-unit town seeks key 0. When no town matches, mycitta stays
            ' empty and the sentence ends with "con sede in ".
            tbc.Seek("=", Convertnulls(TbAnagrafe.Campi("ComuneUnitàOperativa"), 0))
            ' Only the Descrizione of the matched town is kept.
            If Not tbc.NoMatch Then mycitta = tbc.Campi("Descrizione")
            tbc.Close()
            tbc = Nothing

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 12160 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            ' The agency name is CognomeDitta from the Anadit row that MoveFirst selected at the
            ' start.
            campo.valore = "[ ]     Dipendente o collaboratore dell'Agenzia " & TbAnagrafe.Campi("CognomeDitta") & " con sede in " & mycitta
            scrivi(campo, e)

            ' A second shift of 2000 puts the date and signature line below the signer boxes.
            ' With salvay 0 on entry, it is now 3860 and the line prints at 10660 + 3860 =
            ' 14520.
            salvay = salvay + 2000

            ' The date label and its blank use y 10660 plus the twice-shifted salvay.
            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 10660 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "Data"
            scrivi(campo, e)

            ' The blank for the date starts at x 800, after the "Data" label.
            f = pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 800 + MargineAnteprima
            campo.posy = 10660 + salvay
            campo.lar = 2200
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            ' The underscores leave room for a handwritten date; no date is filled in here.
            campo.valore = "_____________________"
            scrivi(campo, e)

            f = pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            ' "Data" and the signature share one y. The signature is right-aligned ("D")
            ' across the full width, so both sit on the same line at opposite ends.
            campo.posy = 10660 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "D"
            campo.valore = "Firma  _____________________"
            scrivi(campo, e)

            ' All open tables and recordsets are closed before the page break is sent.
            rst.Close()
            rst = Nothing
            rsq.Close()
            rsq = Nothing
            tbu.Close()
            tbu = Nothing
            ' TbAnagrafe can only be closed here, because its row was still needed for the
            ' employee line above.
            TbAnagrafe.Close()
            TbAnagrafe = Nothing

            ' The page break is positioned relative to the fully shifted salvay. With salvay 0
            ' on entry, posy is 2640 + 3860 = 6500.
            f = pulisci(campo)
            campo.posy = 2640 + salvay
            ' The break field carries only tipo and posy. Every other property is what pulisci
            ' set.
            campo.tipo = "PO" 'Salta il foglio
            scrivi(campo, e)

            ' salvay is read back from campo.posy after the break call. Whatever posy holds
            ' then is what the caller receives as the next offset.
            salvay = campo.posy


        Catch ex As Exception
            ' The exception is handed to an Errore instance through its ex property and shown with
            ' ShowDialog. Nothing is rethrown, so the caller continues with totale and salvay as
            ' they stood when the exception occurred.
            Dim errori_imprevisti As New Errore
            errori_imprevisti.ex = ex
            errori_imprevisti.ShowDialog()
        End Try
    End Function

End Module
