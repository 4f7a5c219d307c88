' Prints a one-page risk assessment sheet for one client into the page of a PrintPageEventArgs
' print job. It draws every label, frame, rule and check mark through the same three steps: clear
' the shared campo_stampa record with Stampa.pulisci, fill its fields, then pass it to scrivi.
' Header data comes from the client record that TrovaCliente returns. Check-mark codes and scores
' come from the assessment row, read from either the provisional or the final table. Every
' vertical position is a constant plus the caller's salvay and every horizontal one is a constant
' plus MargineAnteprima, so the sheet moves as a whole with those two values.
Partial Module StampaValutazioneRischioNominativo
    ''' <summary>
    ''' Draws the sheet for Codice and Progressivo at vertical offset salvay on the page in e. It
    ''' stops after the opening IP record when Anadit is empty or the logged-in user is not in
    ''' Utenti. When the assessment row is missing, it draws a header and a notice in place of the
    ''' criteria. Results reach the caller only through the ByRef totale and salvay and through
    ''' module-level values such as totaleNominativoOperazione, CompilataDa and the two Stampato
    ''' flags; no return value is assigned, so the function yields its default.
    ''' </summary>
    Function Testata_Scheda_Nominativo(ByVal FlagProvvisorio As Boolean, ByVal Codice As Long, ByVal Progressivo As Long, ByRef totale As Integer, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByRef Nome As String, ByRef Cognome As String, ByRef TipoNominativo As String)

        ' Every element below follows the same cycle on the single campo record: pulisci, set
        ' fields, then scrivi with e. A new element added here should keep that cycle, because all
        ' the drawing goes through this one shared record.
        Dim appstampa As Stampa = Stampa
        ' j is only a step added to salvay: 900 on the notice path and 700 before the first total.
        Dim j As Short
        Dim i As Integer
        Dim campo As campo_stampa
        Dim x As Object

        Try

            'antiriciclaggio

            '' ''***************** SCHEDA DI VALUTAZIONE DEL RISCHIO RICAVATA DAL DOCUMENTO DESCRITTIVO DELL'UIC *************

            i = 2
            ' The operation total is zeroed on each call, unlike totale, so the second printed
            ' total covers only this sheet's six operation scores. It is zeroed before the early
            ' exits too, so a call that draws nothing still leaves it at 0.
            totaleNominativoOperazione = 0



            '*********************************** TESTATA ******************************
            x = Stampa.pulisci(campo)
            ' This IP record is written before any table is opened, so even a call that leaves at
            ' the Anadit or Utenti check has already sent it.
            campo.tipo = "IP"
            campo.fontn = "1"
            appstampa.scrivi(campo, e)


            Dim TbAnadit As CometaClass.Tabella
            TbAnadit = New CometaClass.Tabella
            ' The code tests only whether Anadit has a row, and reads no field from it. With an
            ' empty table it closes Anadit and returns after the IP record, leaving totale and
            ' salvay as the caller passed them.
            TbAnadit = DBMain.OpenTable("Anadit")
            TbAnadit.MoveFirst()

            ''determinatore attivo
            If TbAnadit.Eof = True Then
                TbAnadit.Close()
                TbAnadit = Nothing
                Exit Function
            End If

            ''determinatore attivo
            Dim tbutenti As CometaClass.Tabella
            tbutenti = New CometaClass.Tabella
            tbutenti = DBMain.OpenTable("Utenti")
            tbutenti.Index = "Primarykey"
            ' The row for the logged-in user IDLoggato is sought through the Primarykey index.
            ' When it is absent, both open tables are closed and none of the sheet is drawn. When
            ' it is found, the table stays open until the common cleanup at either exit.
            tbutenti.Seek("=", IDLoggato, 1)
            If tbutenti.NoMatch = True Then
                tbutenti.Close()
                tbutenti = Nothing
                TbAnadit.Close()
                TbAnadit = Nothing
                Exit Function
            End If
            Dim Tb_Fl_Nom, Rs_Fl_Nom As CometaClass.Tabella
            ' Rs_Fl_Nom supplies the header data (Tipo, names, company name, IdentificatoDa,
            ' Provincia). Tb_Fl_Nom, opened next, supplies every check-mark code and score. Both
            ' are read throughout the drawing, so both must stay open until one of the closing
            ' blocks.
            Rs_Fl_Nom = TrovaCliente(Codice)

            ' FlagProvvisorio picks which of the two assessment tables is read. Both are searched
            ' with the same Primarykey index and the same two keys, so none of the drawing below
            ' depends on the choice.
            If FlagProvvisorio = True Then
                Tb_Fl_Nom = DBMain.OpenTable("NominativiProvvisoriValutazioneRischio")
            Else
                Tb_Fl_Nom = DBMain.OpenTable("NominativiValutazioneRischio")
            End If
            Tb_Fl_Nom.Index = "Primarykey"
            ' The seek needs both Codice and Progressivo to match. A client code that exists with
            ' a different sequence number counts as no match and falls into the notice branch
            ' below.
            Tb_Fl_Nom.Seek("=", Codice, Progressivo)
            ' Without an assessment row, the sheet shrinks to the shaded title, the name or
            ' company line and a bordered notice. No score is read, so totale comes back
            ' unchanged. This is the only path in this function that sets Stampato1 and Stampato2.
            If Tb_Fl_Nom.NoMatch = True Then
                '*******************************************  stampo dati nominativo

                x = Stampa.pulisci(campo)
                campo.tipo = "LA"

                campo.posx = 0 + MargineAnteprima
                ' In this branch the title sits at salvay itself, 60 higher than on the full
                ' sheet. The name row below it sits at 700 + salvay.
                campo.posy = salvay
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
                ' The title is shaded (retino S), bordered (cont S) and centred across the full
                ' 10650; the full sheet repeats the same band.
                campo.valore = "SCHEDA DI VALUTAZIONE DEL RISCHIO"
                campo.retino = "S"

                appstampa.scrivi(campo, e)

                ' CompilataDa is a module-level value taken from IdentificatoDa, or 0 when that is
                ' null. Both the notice path and the full path set it the same way, so code
                ' running after this call can rely on it either way.
                CompilataDa = Convertnulls(Rs_Fl_Nom("IdentificatoDa"), 0)

                ' The test is case-insensitive through UCase. Any Tipo other than P, including
                ' null (which Convertnulls turns into an empty string), takes the company layout.
                If UCase(Convertnulls(Rs_Fl_Nom("Tipo"), "")) = "P" Then
                    x = Stampa.pulisci(campo)
                    campo.tipo = "LA"

                    campo.posx = 0 + MargineAnteprima 'Qui1
                    campo.posy = 700 + salvay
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
                    campo.valore = "Nome"


                    appstampa.scrivi(campo, e)
                    x = Stampa.pulisci(campo)
                    campo.tipo = "TE"

                    ' In this notice branch the name value starts at 1000 and is 2500 wide, and
                    ' the company value starts at 1300. The full sheet below uses 800 and 2000 for
                    ' both. The two branches are separate copies, so a layout change has to be
                    ' made in both.
                    campo.posx = 1000 + MargineAnteprima 'Qui1
                    campo.posy = 700 + salvay
                    campo.lar = 2500
                    campo.fontn = "Tahoma"
                    campo.fonts = 10
                    campo.fontb = "S"
                    campo.fonti = "N"
                    campo.fontu = "N"
                    campo.cont = "N"
                    campo.spessc = 1
                    campo.alt = 240
                    campo.alli = "S"
                    campo.valore = Convertnulls(Rs_Fl_Nom("Nome"), "")
                    appstampa.scrivi(campo, e)

                    x = Stampa.pulisci(campo)
                    campo.tipo = "LA"

                    campo.posx = 5000 + MargineAnteprima 'Qui1
                    campo.posy = 700 + salvay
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
                    campo.valore = "Cognome"


                    appstampa.scrivi(campo, e)
                    x = Stampa.pulisci(campo)
                    campo.tipo = "TE"

                    campo.posx = 6000 + MargineAnteprima 'Qui1
                    campo.posy = 700 + salvay
                    campo.lar = 2500
                    campo.fontn = "Tahoma"
                    campo.fonts = 10
                    campo.fontb = "S"
                    campo.fonti = "N"
                    campo.fontu = "N"
                    campo.cont = "N"
                    campo.spessc = 1
                    campo.alt = 240
                    campo.alli = "S"
                    campo.valore = Convertnulls(Rs_Fl_Nom("Cognome"), "")
                    appstampa.scrivi(campo, e)
                Else
                    x = Stampa.pulisci(campo)
                    campo.tipo = "LA"

                    campo.posx = 0 + MargineAnteprima 'Qui1
                    campo.posy = 700 + salvay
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
                    campo.valore = "Società"


                    appstampa.scrivi(campo, e)
                    x = Stampa.pulisci(campo)
                    campo.tipo = "TE"

                    campo.posx = 1300 + MargineAnteprima 'Qui1
                    campo.posy = 700 + salvay
                    campo.lar = 6000
                    campo.fontn = "Tahoma"
                    campo.fonts = 10
                    campo.fontb = "S"
                    campo.fonti = "N"
                    campo.fontu = "N"
                    campo.cont = "N"
                    campo.spessc = 1
                    campo.alt = 240
                    campo.alli = "S"
                    ' The two company-name fields are joined with one space, after each null has
                    ' become an empty string. A missing second part therefore leaves a trailing
                    ' space, and two missing parts print as a single space.
                    campo.valore = Convertnulls(Rs_Fl_Nom("RagioneSociale1"), "") & " " & Convertnulls(Rs_Fl_Nom("RagioneSociale2"), "") 'Qui1
                    appstampa.scrivi(campo, e)
                End If

                j = 900
                ' j is added to salvay here and then counted again in the notice position.
                ' Example: with salvay 0 on entry, salvay becomes 900 and the notice is drawn at
                ' 1020 + 900 + 900 = 2820. The caller gets salvay back 900 higher than it passed.
                salvay = salvay + j

                x = Stampa.pulisci(campo)
                campo.tipo = "LA"

                campo.posx = 0 + MargineAnteprima 'Qui1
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
                ' The notice uses the same full-width bordered band as the title, but with retino
                ' N, so it is not shaded.
                campo.valore = "NON E' PRESENTE LA SCHEDA DI RIEPILOGO DI VALUTAZIONE DEL RISCHIO DEL NOMINATIVO"
                campo.retino = "N"
                appstampa.scrivi(campo, e)

                ' All four tables opened above are closed before leaving. The full sheet repeats
                ' the same closing sequence at its end, so any table added to this method must be
                ' closed on both exits.
                Tb_Fl_Nom.Close()
                Tb_Fl_Nom = Nothing
                Rs_Fl_Nom.Close()
                Rs_Fl_Nom = Nothing
                tbutenti.Close()
                tbutenti = Nothing
                TbAnadit.Close()
                TbAnadit = Nothing
                ' Both flags are module-level and are set only on this path in this function.
                Stampato1 = True
                Stampato2 = True

                Exit Function

            End If

            '*************TOTALI******
            '**** CRITERI CON RIFERIMENTO AL CLIENTE**********
            totale = totale + Convertnulls(Tb_Fl_Nom("ValutazioneNaturaGiuridica"), 1)
            ' With the line above, the four client scores are added to the caller's totale, not to
            ' a fresh zero. The caller has to clear totale between sheets, or the printed total
            ' carries the earlier amount. A null score adds 1 here, the same value the score column
            ' below prints. With four scores of 1 to 3, the amount added ranges from 4 to
            ' 12.
            totale = totale + Convertnulls(Tb_Fl_Nom("ValutazioneAttivitàSvolta"), 1)
            totale = totale + Convertnulls(Tb_Fl_Nom("ValutazioneComportamentoAllOperazione"), 1)
            totale = totale + Convertnulls(Tb_Fl_Nom("ValutazioneAreaGeografica"), 1)


            x = Stampa.pulisci(campo)
            campo.tipo = "LA"

            campo.posx = 0 + MargineAnteprima 'Qui1
            ' On the full sheet the title band sits 60 below salvay. It is drawn after the four
            ' client scores have been added, so the sum is already final before any row is
            ' printed.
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
            campo.valore = "SCHEDA DI VALUTAZIONE DEL RISCHIO"
            campo.retino = "S"

            appstampa.scrivi(campo, e)

            CompilataDa = Convertnulls(Rs_Fl_Nom("IdentificatoDa"), 0)

            ' This is the same choice between the name layout and the company layout as in the
            ' notice branch, with the tighter positions of the full sheet.
            If UCase(Convertnulls(Rs_Fl_Nom("Tipo"), "")) = "P" Then
                x = Stampa.pulisci(campo)
                campo.tipo = "LA"

                campo.posx = 0 + MargineAnteprima 'Qui1
                campo.posy = 700 + salvay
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
                campo.valore = "Nome"


                appstampa.scrivi(campo, e)
                x = Stampa.pulisci(campo)
                campo.tipo = "TE"

                campo.posx = 800 + MargineAnteprima 'Qui1
                campo.posy = 700 + salvay
                campo.lar = 2000
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = Convertnulls(Rs_Fl_Nom("Nome"), "")
                appstampa.scrivi(campo, e)

                x = Stampa.pulisci(campo)
                campo.tipo = "LA"

                campo.posx = 5000 + MargineAnteprima 'Qui1
                campo.posy = 700 + salvay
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
                campo.valore = "Cognome"


                appstampa.scrivi(campo, e)
                x = Stampa.pulisci(campo)
                campo.tipo = "TE"

                campo.posx = 6000 + MargineAnteprima 'Qui1
                campo.posy = 700 + salvay
                campo.lar = 2000
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = Convertnulls(Rs_Fl_Nom("Cognome"), "")
                appstampa.scrivi(campo, e)
            Else
                x = Stampa.pulisci(campo)
                campo.tipo = "LA"

                campo.posx = 0 + MargineAnteprima 'Qui1
                campo.posy = 700 + salvay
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
                campo.valore = "Società"


                appstampa.scrivi(campo, e)
                x = Stampa.pulisci(campo)
                campo.tipo = "TE"

                campo.posx = 800 + MargineAnteprima 'Qui1
                campo.posy = 700 + salvay
                campo.lar = 6000
                campo.fontn = "Tahoma"
                campo.fonts = 10
                campo.fontb = "S"
                campo.fonti = "N"
                campo.fontu = "N"
                campo.cont = "N"
                campo.spessc = 1
                campo.alt = 240
                campo.alli = "S"
                campo.valore = Convertnulls(Rs_Fl_Nom("RagioneSociale1"), "") & " " & Convertnulls(Rs_Fl_Nom("RagioneSociale2"), "") 'Qui1
                appstampa.scrivi(campo, e)
            End If


            x = Stampa.pulisci(campo)
            campo.tipo = "LA"

            campo.posx = 0 + MargineAnteprima 'Qui1
            ' With an empty value and cont S, this record gives only an outline. The outline runs
            ' from 1340 to 3660 below salvay (1340 + alt 2320). It encloses the economic activity,
            ' residence area, service, operation type and behaviour rows, the lowest of which sits
            ' at 3240.
            campo.posy = 1340 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 0
            campo.alt = 2320
            campo.alli = "S"
            campo.valore = ""
            appstampa.scrivi(campo, e)

            'attività economica
            x = Stampa.pulisci(campo)
            campo.tipo = "LA"

            campo.posx = 0 + MargineAnteprima 'Qui1
            campo.posy = 1440 + salvay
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
            campo.valore = "Attività economica del cliente"


            appstampa.scrivi(campo, e)
            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            ' Free-text values from the assessment row go in a column that starts at 3300. The
            ' residence area and client behaviour values use the same column, so the three line
            ' up.
            campo.posx = 3300 + MargineAnteprima 'Qui1
            campo.posy = 1440 + salvay
            campo.lar = 8500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            ' AttivitàEconomica is printed as stored, in bold, in an 8500-wide cell; a null prints
            ' as empty.
            campo.valore = Convertnulls(Tb_Fl_Nom("AttivitàEconomica"), "") 'Qui1
            appstampa.scrivi(campo, e)


            ''''Area di geografica cliente---------------------------
            x = Stampa.pulisci(campo)
            campo.tipo = "LA"

            campo.posx = 0 + MargineAnteprima 'Qui1
            campo.posy = 1680 + salvay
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
            campo.valore = "Area geografica di residenza del cliente"


            appstampa.scrivi(campo, e)
            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posx = 3300 + MargineAnteprima 'Qui1
            campo.posy = 1680 + salvay
            campo.lar = 3500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            ' The province is shown only when the client's Provincia code is non-zero; a null code
            ' counts as 0 and leaves the value cell empty. The description comes from the
            ' Provincie row reached by seeking that code on Primarykey, and the suffix (provincia)
            ' is appended. The lookup table is closed straight away because nothing else here
            ' reads it.
            If Convertnulls(Rs_Fl_Nom("Provincia"), 0) <> 0 Then
                Dim tb_provincie As CometaClass.Tabella
                tb_provincie = DBMain.OpenTable("Provincie")
                tb_provincie.Index = "Primarykey"
                tb_provincie.Seek("=", Convertnulls(Rs_Fl_Nom("Provincia"), 0))
                campo.valore = Convertnulls(tb_provincie("Descrizione"), "") & " (provincia)"
                appstampa.scrivi(campo, e)
                tb_provincie.Close()
                tb_provincie = Nothing
            End If




            ' This separator is an LI record across the full 10650 with alt 0. The same pattern
            ' recurs between every group of rows below, each one placed in the gap between the
            ' rows it separates; this one sits between the residence area at 1680 and the service
            ' heading at 2220.
            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima 'Qui3
            campo.posy = 2050 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0

            appstampa.scrivi(campo, e)


            'PRESTAZIONI DELL'AGENZIA*************

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2220 + salvay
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
            campo.valore = "Prestazione dell'agenzia verso il cliente"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2440 + salvay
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
            ' Both boxes are drawn empty here. Only the X written afterwards over one of them
            ' shows which option was chosen.
            campo.valore = "[ ]     Prestazione continuativa"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 3000 + MargineAnteprima
            campo.posy = 2440 + salvay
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
            campo.valore = "[ ]     Prestazione occasionale"
            appstampa.scrivi(campo, e)


            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 2440 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' The mark starts on the continuative box. Only a non-empty code other than PC moves
            ' it to the occasional box at 3030, so null, empty and PC all mark continuative.
            If Convertnulls(Tb_Fl_Nom("PrestazioneAgenziaVersoCliente"), "") <> "" Then
                If Convertnulls(Tb_Fl_Nom("PrestazioneAgenziaVersoCliente"), "") = "PC" Then
                    campo.posx = 30 + MargineAnteprima 'Qui4
                Else
                    campo.posx = 3030 + MargineAnteprima 'Qui4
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)

            'PRESTAZIONE dell'agenzia E modalità di svolgimento
            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            ' This LI record has lar 0 and alt 450, the reverse of the separators. It stands at
            ' 5950, from 2150 to 2600, and divides the service choice on the left from the
            ' procedure choice on the right.
            campo.posx = 5950 + MargineAnteprima 'Qui1
            campo.posy = 2150 + salvay
            campo.lar = 0
            campo.alt = 450
            campo.spessc = 0

            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"

            campo.posx = 6900 + MargineAnteprima 'Qui1
            campo.posy = 2220 + salvay
            campo.lar = 2000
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"

            campo.posx = 6900 + MargineAnteprima 'Qui1
            campo.posy = 2440 + salvay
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
            campo.valore = "[ ]    Incarico di mediazione"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"

            ' The rightmost box in a row starts at 8800 + 450 = 9250 past the margin. Its check
            ' mark uses 8830 + 450, which keeps the 30 offset used for every other box.
            campo.posx = 8800 + MargineAnteprima + 450 'Qui1
            campo.posy = 2440 + salvay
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
            campo.valore = "[ ]     Mandato"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 2440 + salvay
            campo.posx = 6930 + MargineAnteprima
            ' posx starts on the first box, so an empty or null code marks "Incarico di mediazione".
            ' IN keeps it there, and any other non-empty code marks "Mandato".
            If Convertnulls(Tb_Fl_Nom("ModalitàSvolgimento"), "") <> "" Then

                If Convertnulls(Tb_Fl_Nom("ModalitàSvolgimento"), "") = "IN" Then
                    campo.posx = 6930 + MargineAnteprima
                Else
                    campo.posx = 8830 + MargineAnteprima + 450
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            ' This separator sits between the service row at 2440 and the operation type heading
            ' at 2720.
            campo.posx = 0 + MargineAnteprima 'Qui3
            campo.posy = 2700 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0

            appstampa.scrivi(campo, e)
            'TIPO E SCOPO operzione

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            'Lo dimensiono prima
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2720 + salvay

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
            campo.valore = "Tipo e scopo operazione"
            appstampa.scrivi(campo, e)

            'poi lo inizializzo
            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2960 + salvay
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
            campo.valore = "[ ]     Compravendita"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            'Lo dimensiono prima
            campo.posx = 2200 + MargineAnteprima
            campo.posy = 2960 + salvay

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
            campo.valore = "[ ]     Locazione"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            'Lo dimensiono prima
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 2960 + salvay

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
            campo.valore = "  [ ]     Cessazione/rilievo azienda"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            'Lo dimensiono prima
            campo.posx = 6900 + MargineAnteprima
            campo.posy = 2960 + salvay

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
            campo.valore = "[ ]    Affitto azienda"
            appstampa.scrivi(campo, e)


            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            'Lo dimensiono prima
            campo.posx = 8800 + MargineAnteprima + 450
            campo.posy = 2960 + salvay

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
            campo.valore = "[ ]     Altro"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posy = 2960 + salvay
            ' Every check mark follows one rule: it sits 30 past the start of its box label, plus
            ' 140 more when the label begins with two spaces. So the label at 4000 with a leading
            ' double space gets its X at 4030 + 140 = 4170, while the boxes at 0, 2200 and 6900
            ' get 30, 2230 and 6930. Moving a label means moving its mark by the same amount.
            campo.posx = 30 + MargineAnteprima 'Qui4



            ' The codes CO, LO, CR, AF and AL pick the five boxes from left to right. A null,
            ' empty or unlisted code leaves the mark on Compravendita, because posx was set to
            ' that box before the test. The X is written whatever the value, so one box is always
            ' ticked.
            If Convertnulls(Tb_Fl_Nom("TipoScopoOperazione"), "") <> "" Then

                If Convertnulls(Tb_Fl_Nom("TipoScopoOperazione"), "") = "CO" Then 'compravendita
                    campo.posx = 30 + MargineAnteprima
                ElseIf Convertnulls(Tb_Fl_Nom("TipoScopoOperazione"), "") = "LO" Then 'locazione
                    campo.posx = 2230 + MargineAnteprima 'Qui4
                ElseIf Convertnulls(Tb_Fl_Nom("TipoScopoOperazione"), "") = "CR" Then 'cessazione
                    campo.posx = 4030 + MargineAnteprima + 140 'Qui4
                ElseIf Convertnulls(Tb_Fl_Nom("TipoScopoOperazione"), "") = "AF" Then 'affitto
                    campo.posx = 6930 + MargineAnteprima 'Qui4
                ElseIf Convertnulls(Tb_Fl_Nom("TipoScopoOperazione"), "") = "AL" Then 'Altro
                    campo.posx = 8830 + MargineAnteprima + 450 'Qui4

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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)


            ''COMPORTAMENTO TENUTO DAL CLIENTE

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 3240 + salvay
            campo.lar = 3000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 2400
            campo.alli = "S"
            campo.valore = "Comportamento tenuto dal cliente"
            appstampa.scrivi(campo, e)


            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posx = 3300 + MargineAnteprima 'Qui1
            campo.posy = 3240 + salvay
            campo.lar = 8500
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 1
            campo.alt = 240
            campo.alli = "S"
            ' ComportamentoCliente is free text from the assessment row, printed in the same
            ' column as the economic activity.
            campo.valore = Convertnulls(Tb_Fl_Nom("ComportamentoCliente"), "") 'Qui1
            appstampa.scrivi(campo, e)

            ' From here the client criteria are laid out with salvay 600 lower. The next frame, at
            ' 4490 + salvay, therefore lands 3890 below the entry offset, 230 under the bottom of
            ' the frame above, which ends at 3660. The later +700 before the first total leaves a
            ' net shift of +100.
            salvay = salvay - 600

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            ' This is the frame for the client criteria. It is 4400 tall, so with entry offset S
            ' it spans S + 3890 to S + 8290. It holds the header, the legend and the four scored
            ' rows, the last of which sits at S + 8040.
            campo.posy = 4490 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 0
            campo.alt = 4400
            campo.alli = "S"
            campo.valore = ""
            appstampa.scrivi(campo, e)


            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            ' The header band is 480 tall, but the italic legend starts only 240 lower, at 4780,
            ' so the legend is drawn over the band's lower half.
            campo.posy = 4540 + salvay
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
            campo.valore = "CRITERI CON RIFERIMENTO AL TIPO DI CLIENTE"
            campo.retino = "N"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 4780 + salvay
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
            appstampa.scrivi(campo, e)


            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 5040 + salvay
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
            campo.valore = "Natura giuridica"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"

            campo.posx = 1300 + MargineAnteprima 'Qui1
            campo.posy = 5040 + salvay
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
            campo.valore = "(NOTA: Aumento del rischio per crescente struttura organizzativa del cliente)" 'Qui1
            appstampa.scrivi(campo, e)

            'natura giuridica

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 5300 + salvay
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
            campo.valore = "[ ]     Ditta individuale o persona fisica"
            appstampa.scrivi(campo, e)


            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 5300 + salvay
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
            ' The two leading spaces push this label right; its mark gets the extra 140 from the
            ' check-mark rule.
            campo.valore = "  [ ]     Società di persone"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 6900 + MargineAnteprima
            campo.posy = 5300 + salvay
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
            campo.valore = "[ ]     Società di capitali"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posy = 5300 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' The NaturaGiuridica codes DP, SP and SC tick the three boxes. Null, empty and any
            ' other code stay on the first box.
            If Convertnulls(Tb_Fl_Nom("NaturaGiuridica"), "") <> "" Then
                If Convertnulls(Tb_Fl_Nom("NaturaGiuridica"), "") = "DP" Then 'ditta individuale persona fisica
                    campo.posx = 30 + MargineAnteprima 'Qui4
                ElseIf Convertnulls(Tb_Fl_Nom("NaturaGiuridica"), "") = "SP" Then 'società di persone
                    campo.posx = 4030 + MargineAnteprima + 140 'Qui4
                ElseIf Convertnulls(Tb_Fl_Nom("NaturaGiuridica"), "") = "SC" Then 'società di capitali
                    campo.posx = 6930 + MargineAnteprima 'Qui4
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)

            'VALUTAZIONE
            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9500 + MargineAnteprima
            campo.posy = 5300 + salvay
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


            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 5300 + salvay
            ' Every score in both sections is printed at 9750 on the row of its check marks, so
            ' the scores form one column on the right. The score is its own field, read
            ' independently of the box code, so the ticked box and the printed score are not tied
            ' to each other here.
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
            ' A null score prints as 1 here, the same value added to totale at the top.
            campo.valore = Convertnulls(Tb_Fl_Nom("ValutazioneNaturaGiuridica"), 1)  'Qui1
            appstampa.scrivi(campo, e)


            '''ATTIVITA SVOLTA----

            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima 'Qui3
            ' This separator sits between the legal form row at 5300 and the activity heading at
            ' 5740.
            campo.posy = 5600 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0

            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            campo.valore = "Prevalente attività svolta tenendo conto delle modalità operative, struttura e mezzi impiegati"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 5980 + salvay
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
            ' Below this long note there is a 490 gap before the boxes at 6470, wider than the 240
            ' or 260 after the shorter notes. Making a note longer may call for a larger gap
            ' before the next row.
            campo.valore = "(NOTA: Attività anomala: rischio crescente per utilizzo di strutture non coerenti con il tipo di attività, operazioni in contanti, investimenti a prezzi anomali, etc ... )"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 6470 + salvay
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
            campo.valore = "[ ]     Nella norma"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 6470 + salvay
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
            campo.valore = "  [ ]     Attività anomala"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 6470 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' NN, or an empty or null code, ticks Nella norma. Any other non-empty code ticks
            ' Attività anomala at 4170.
            If Convertnulls(Tb_Fl_Nom("AttivitàSvolta"), "") <> "" Then
                If Convertnulls(Tb_Fl_Nom("AttivitàSvolta"), "") = "NN" Then
                    campo.posx = 30 + MargineAnteprima 'Qui4
                Else
                    campo.posx = 4030 + MargineAnteprima + 140 'Qui4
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)

            'VALUTAZIONE
            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9500 + MargineAnteprima
            campo.posy = 6470 + salvay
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


            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 6470 + salvay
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
            ' A null score prints as 1 here, the same value it added to totale.
            campo.valore = Convertnulls(Tb_Fl_Nom("ValutazioneAttivitàSvolta"), 1)  'Qui1
            appstampa.scrivi(campo, e)

            '''comportamento al momento dell'operazione

            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima 'Qui3
            ' This separator sits between the activity row at 6470 and the behaviour heading at
            ' 6870.
            campo.posy = 6720 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0

            appstampa.scrivi(campo, e)


            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 6870 + salvay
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
            campo.valore = "Comportamento tenuto al momento dell'operazione"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 7090 + salvay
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
            campo.valore = "(NOTA: Comportamento anomalo: reticente, omissivo o poco collaborativo)"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 7330 + salvay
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
            campo.valore = "[ ]     Nella norma"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 7330 + salvay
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
            campo.valore = "  [ ]     Anomalo"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 7330 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' The same two-way rule applies: NN, empty or null ticks Nella norma, and every other
            ' code ticks Anomalo.
            If Convertnulls(Tb_Fl_Nom("ComportamentoAllOperazione"), "") <> "" Then
                If Convertnulls(Tb_Fl_Nom("ComportamentoAllOperazione"), "") = "NN" Then
                    campo.posx = 30 + MargineAnteprima 'Qui4
                Else
                    campo.posx = 4030 + MargineAnteprima + 140 'Qui4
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)

            'VALUTAZIONE
            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9500 + MargineAnteprima
            campo.posy = 7330 + salvay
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


            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 7330 + salvay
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
            ' A null score prints as 1 here, the same value it added to totale.
            campo.valore = Convertnulls(Tb_Fl_Nom("ValutazioneComportamentoAllOperazione"), 1)  'Qui1
            appstampa.scrivi(campo, e)


            ''area geografica residenza sede

            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima 'Qui3
            campo.posy = 7610 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0

            appstampa.scrivi(campo, e)


            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 7680 + salvay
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
            campo.valore = "Area geografica di residenza o sede"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 7920 + salvay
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
            ' The country-risk note has 720 before the next row (7920 to 8640), the largest gap in
            ' this section. The operation section repeats the same text with the same gap.
            campo.valore = "NOTA: Paese a rischio: ad esempio soggetto a sanzioni da organismi internazionali, privo di una specifica legislazione antiriciclaggio, indicato da organismi internazionali come paese ad alto livello di attività criminose o cooperante con nuclei di terrorismo, etc. (Consultare la black list presente nel menu)"  'Qui1
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 8640 + salvay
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 4000 + MargineAnteprima
            campo.posy = 8640 + salvay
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
            campo.valore = "  [ ]     Paese extra UE"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 6900 + MargineAnteprima
            campo.posy = 8640 + salvay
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 8640 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' UE, PE and PR tick the three boxes. Empty, null and any unrecognised code leave the
            ' mark on the EU box. The amount and frequency rows work differently: there an
            ' unrecognised code falls to the last box.
            If Convertnulls(Tb_Fl_Nom("AreaGeografica"), "") <> "" Then

                If Convertnulls(Tb_Fl_Nom("AreaGeografica"), "") = "UE" Then
                    campo.posx = 30 + MargineAnteprima
                ElseIf Convertnulls(Tb_Fl_Nom("AreaGeografica"), "") = "PE" Then 'paese extra UE
                    campo.posx = 4030 + MargineAnteprima + 140 'Qui4
                ElseIf Convertnulls(Tb_Fl_Nom("AreaGeografica"), "") = "PR" Then 'paese a rischio
                    campo.posx = 6930 + MargineAnteprima 'Qui4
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)

            'VALUTAZIONE
            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 9500 + MargineAnteprima
            campo.posy = 8640 + salvay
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


            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 8640 + salvay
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
            ' A null score prints as 1 here, the same value it added to totale.
            campo.valore = Convertnulls(Tb_Fl_Nom("ValutazioneAreaGeografica"), 1)  'Qui1
            appstampa.scrivi(campo, e)


            'PRIMO TOTALE******************************
            j = 700
            ' Adding 700 after the earlier -600 leaves salvay 100 above its entry value S, so the
            ' total is drawn at S + 8360. That is 320 below the last client row at S + 8040 and
            ' just under the frame that ends at S + 8290.
            salvay = salvay + j


            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 7450 + MargineAnteprima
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"
            ' The total is right-aligned (alli D) in a 1000-wide cell starting at 8920, so sums of
            ' any digit count end at the same edge, 9920 past the margin.
            campo.posx = 8920 + MargineAnteprima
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
            campo.alli = "D"
            campo.valore = totale

            appstampa.scrivi(campo, e)
            ' The operation section goes on the same page, 6200 further down. salvay is now S +
            ' 6300, so the second frame starts at 2490 + S + 6300 = S + 8790, which is 430 under
            ' the first total.
            salvay = salvay + 6200

            '***** CRITERI CON RIFERIMENTO ALL'OPERAZIONE***
            'INIZIO SECONDA PARTE
            totaleNominativoOperazione = totaleNominativoOperazione + Convertnulls(Tb_Fl_Nom("ValutazioneTipologia"), 1)
            totaleNominativoOperazione = totaleNominativoOperazione + Convertnulls(Tb_Fl_Nom("ValutazioneSvolgimento"), 1)
            totaleNominativoOperazione = totaleNominativoOperazione + Convertnulls(Tb_Fl_Nom("ValutazioneAmmontare"), 1)
            totaleNominativoOperazione = totaleNominativoOperazione + Convertnulls(Tb_Fl_Nom("ValutazioneFrequenzaDurata"), 1)
            totaleNominativoOperazione = totaleNominativoOperazione + Convertnulls(Tb_Fl_Nom("ValutazioneRagionevolezza"), 1)
            totaleNominativoOperazione = totaleNominativoOperazione + Convertnulls(Tb_Fl_Nom("ValutazioneAreaGeograficaOperazione"), 1)


            'CRITERI INERENTI L'OPERAZIONE

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            ' This is the frame for the operation section. It is 5250 tall, running from S + 8790
            ' to S + 14040, and encloses the header, the legend and six scored rows. The last row
            ' sits at S + 13680, and the total below it at S + 14100 falls just outside.
            campo.posy = 2490 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 0
            campo.alt = 5250
            campo.alli = "S"
            campo.valore = ""
            appstampa.scrivi(campo, e)


            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)


            'tipologia

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "LA"

            campo.posx = 900 + MargineAnteprima 'Qui1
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
            campo.valore = "(NOTA: Valutazione sul tipo di operazione)" 'Qui1
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            campo.valore = "  [ ]     Fuori della norma"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 3300 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' NO, empty or null ticks Normale; any other code ticks Fuori della norma.
            If Convertnulls(Tb_Fl_Nom("Tipologia"), "") <> "" Then
                If Convertnulls(Tb_Fl_Nom("Tipologia"), "") = "NO" Then
                    campo.posx = 30 + MargineAnteprima 'Qui4
                Else
                    campo.posx = 4030 + MargineAnteprima + 140 'Qui4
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)

            'VALUTAZIONE
            x = Stampa.pulisci(campo)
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


            x = Stampa.pulisci(campo)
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
            ' Each of the six operation scores prints with the same null-to-1 default used when it
            ' was added to totaleNominativoOperazione, so the score column and the second total
            ' always agree.
            campo.valore = Convertnulls(Tb_Fl_Nom("ValutazioneTipologia"), 1)  'Qui1
            appstampa.scrivi(campo, e)

            'modalità svolgimento

            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima 'Qui3
            ' This separator sits between the operation type row at 3300 and the procedure heading
            ' at 3750.
            campo.posy = 3600 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0

            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            campo.valore = "[ ]     Prestazione nei confronti di persone fisiche"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            campo.valore = "  [ ]     Prestazione nei confronti di società"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 3990 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' PP, empty or null ticks the natural persons box; any other code ticks the companies
            ' box.
            If Convertnulls(Tb_Fl_Nom("Svolgimento"), "") <> "" Then
                If Convertnulls(Tb_Fl_Nom("Svolgimento"), "") = "PP" Then
                    campo.posx = 30 + MargineAnteprima 'Qui4
                Else
                    campo.posx = 4030 + MargineAnteprima + 140 'Qui4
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)

            'VALUTAZIONE
            x = Stampa.pulisci(campo)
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


            x = Stampa.pulisci(campo)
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
            campo.valore = Convertnulls(Tb_Fl_Nom("ValutazioneSvolgimento"), 1)  'Qui1
            appstampa.scrivi(campo, e)

            ''AMMONTARE

            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima 'Qui3
            ' This separator sits between the procedure row at 3990 and the amount heading at
            ' 4440.
            campo.posy = 4300 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0

            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            campo.valore = "  [ ]     Medio"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 4660 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' This is a three-way choice. BA, empty or null ticks Basso, ME ticks Medio, and every
            ' other non-empty code ticks Alto.
            If Convertnulls(Tb_Fl_Nom("Ammontare"), "") <> "" Then
                If Convertnulls(Tb_Fl_Nom("Ammontare"), "") = "BA" Then
                    campo.posx = 30 + MargineAnteprima 'Qui4
                ElseIf Convertnulls(Tb_Fl_Nom("Ammontare"), "") = "ME" Then
                    campo.posx = 4030 + MargineAnteprima + 140 'Qui4
                Else
                    campo.posx = 6930 + MargineAnteprima 'Qui4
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)


            x = Stampa.pulisci(campo)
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

            x = Stampa.pulisci(campo)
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
            campo.valore = Convertnulls(Tb_Fl_Nom("ValutazioneAmmontare"), 1)  'Qui1
            appstampa.scrivi(campo, e)

            'frequenza

            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima 'Qui3
            ' This separator sits between the amount row at 4660 and the frequency heading at
            ' 5040.
            campo.posy = 4950 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0

            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            campo.valore = "  [ ]     Frequente"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 5330 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' OC, empty or null ticks Occasionale, and FR ticks Frequente. Any other non-empty
            ' code falls through the inner test to Continuativo.
            If Convertnulls(Tb_Fl_Nom("FrequenzaDurata"), "") <> "" Then
                If Convertnulls(Tb_Fl_Nom("FrequenzaDurata"), "") = "OC" Then
                    campo.posx = 30 + MargineAnteprima 'Qui4
                Else
                    If Convertnulls(Tb_Fl_Nom("FrequenzaDurata"), "") = "FR" Then
                        campo.posx = 4030 + MargineAnteprima + 140 'Qui4
                    Else
                        campo.posx = 6930 + MargineAnteprima 'Qui4
                    End If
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)

            'VALUTAZIONE
            x = Stampa.pulisci(campo)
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


            x = Stampa.pulisci(campo)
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
            campo.valore = Convertnulls(Tb_Fl_Nom("ValutazioneFrequenzaDurata"), 1)  'Qui1
            appstampa.scrivi(campo, e)

            'RAGIONEVOLEZZA

            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima 'Qui3
            ' This separator sits only 30 above the reasonableness heading at 5740, much closer
            ' than the other separators are to the rows beneath them.
            campo.posy = 5710 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0

            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            campo.valore = "  [ ]     Non coerente"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 6030 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' CC, empty or null ticks the consistent box; any other code ticks Non coerente.
            If Convertnulls(Tb_Fl_Nom("Ragionevolezza"), "") <> "" Then
                If Convertnulls(Tb_Fl_Nom("Ragionevolezza"), "") = "CC" Then
                    campo.posx = 30 + MargineAnteprima 'Qui4
                Else
                    campo.posx = 4030 + MargineAnteprima + 140 'Qui4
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)

            'VALUTAZIONE
            x = Stampa.pulisci(campo)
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


            x = Stampa.pulisci(campo)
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
            campo.valore = Convertnulls(Tb_Fl_Nom("ValutazioneRagionevolezza"), 1)  'Qui
            appstampa.scrivi(campo, e)


            'AREA GEOGRAFICA DELL'OPERAZIONE

            x = Stampa.pulisci(campo)
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima 'Qui3
            ' This separator sits between the reasonableness row at 6030 and the area heading at
            ' 6440.
            campo.posy = 6350 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0

            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            ' Unlike the matching heading in the client section, this text starts with a space; it
            ' is printed as is.
            campo.valore = " Area geografica di residenza o sede"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            campo.valore = "NOTA: Paese a rischio: ad esempio soggetto a sanzioni da organismi internazionali, privo di una specifica legislazione antiriciclaggio, indicato da organismi internazionali come paese ad alto livello di attività criminose o cooperante con nuclei di terrorismo, etc. (Consultare la black list presente nel menu)"  'Qui1
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            campo.valore = "  [ ]     Paese extra UE"
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"

            campo.posy = 7380 + salvay
            campo.posx = 30 + MargineAnteprima 'Qui4
            ' The mapping matches the client residence row: UE, PE and PR pick the boxes, and
            ' empty, null or any other code stays on the EU box.
            If Convertnulls(Tb_Fl_Nom("AreaGeograficaOperazione"), "") <> "" Then

                If Convertnulls(Tb_Fl_Nom("AreaGeograficaOperazione"), "") = "UE" Then
                    campo.posx = 30 + MargineAnteprima
                ElseIf Convertnulls(Tb_Fl_Nom("AreaGeograficaOperazione"), "") = "PE" Then 'paese extra UE
                    campo.posx = 4030 + MargineAnteprima + 140 'Qui4
                ElseIf Convertnulls(Tb_Fl_Nom("AreaGeograficaOperazione"), "") = "PR" Then 'paese a rischio
                    campo.posx = 6930 + MargineAnteprima 'Qui4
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
            campo.valore = "X" 'Qui4
            appstampa.scrivi(campo, e)

            'VALUTAZIONE
            x = Stampa.pulisci(campo)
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


            x = Stampa.pulisci(campo)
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
            campo.valore = Convertnulls(Tb_Fl_Nom("ValutazioneAreaGeograficaOperazione"), 1)  'Qui1
            appstampa.scrivi(campo, e)


            'SECONDO TOTALE******************************
            x = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 7450 + MargineAnteprima
            campo.posy = 7800 + salvay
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
            appstampa.scrivi(campo, e)

            x = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 8920 + MargineAnteprima
            campo.posy = 7800 + salvay
            campo.lar = 1000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "D"
            ' totaleNominativoOperazione was zeroed at the top of this call, so unlike the first
            ' total this one covers only the six operation scores of this sheet.
            campo.valore = totaleNominativoOperazione

            appstampa.scrivi(campo, e)


            ' The cleanup for the full sheet closes the same four tables as the notice path;
            ' Provincie was already closed right after its lookup.
            Tb_Fl_Nom.Close()
            Tb_Fl_Nom = Nothing
            Rs_Fl_Nom.Close()
            Rs_Fl_Nom = Nothing
            tbutenti.Close()
            tbutenti = Nothing
            TbAnadit.Close()
            TbAnadit = Nothing

            ' The PO record goes 2640 below the current offset, and salvay is then read back from
            ' campo.posy. If scrivi leaves posy as it was set, a call entered with salvay 0
            ' returns 6300 + 2640 = 8940, which the caller then has as its next offset.
            x = Stampa.pulisci(campo)
            campo.posy = 2640 + salvay
            campo.tipo = "PO"
            appstampa.scrivi(campo, e)
            salvay = campo.posy

            Exit Function
        Catch ex As Exception
            Dim errore As New Errore
            errore.ex = ex
            errore.ShowDialog()
            Exit Function
        End Try


    End Function

End Module
