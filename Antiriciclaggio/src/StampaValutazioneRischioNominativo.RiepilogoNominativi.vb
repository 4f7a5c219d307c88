' Draws the printed anti-money-laundering risk summary page and its footer onto the page of a
' PrintPageEventArgs. Every element follows the same pattern: clear a campo_stampa with
' Stampa.pulisci, fill in its type, position, size, font and value, then hand it to Stampa.scrivi.
' Vertical positions are fixed offsets added to salvay, a ByRef running cursor that the summary
' advances as it goes and the footer sets back to zero. Data comes from the Anadit, Collaboratori
' and Comuni tables opened through DBMain. Module-level state shared here includes CompilataDa,
' DesCompilataDa, MargineAnteprima and Pagine.
Imports System.Drawing.Printing

Partial Module StampaValutazioneRischioNominativo

    ''' <summary>
    ''' Lays out the summary as fixed rows: the two totals, their sum, a score legend, an X placed
    ''' on the BASSO, MEDIO or ALTO row, who filled in the sheet, and the place, date and signature
    ''' lines. salvay is read on entry, advanced twice along the way, and overwritten at the end, so
    ''' the caller gets back a new cursor.
    ''' </summary>
    Public Function Testata_Scheda_RiepilogoNominativiOperazione(ByVal flgAcquirenteLocatoreNominativo As Integer, ByRef salvay As Long, ByVal e As PrintPageEventArgs, ByVal Nome As String, ByVal Cognome As String, ByVal TipoNominativo As String, ByVal TotaleNominativo As Integer, ByVal TotaleNominativoOperazione As Integer)
        Try
            Dim campo As New campo_stampa
            Dim T_Collaboratori, T_Comuni As New CometaClass.Tabella
            Dim RsEsito As CometaClass.Recordset
            Dim Obj As Object

            ' An IP-type record is written before the Anadit check, so it is already on the page
            ' even if the function exits early below.
            Obj = Stampa.pulisci(campo)
            campo.tipo = "IP"
            campo.fontn = "1"
            Stampa.scrivi(campo, e)

            ''''''''''''''''''''
            '   ANADIT '
            ''''''''''''''''''''
            Dim T_Anadit As New CometaClass.Tabella
            ' Anadit is read for the agency name and its operating-unit municipality. With no
            ' first record the function exits here, before any layout is drawn and with salvay
            ' unchanged.
            T_Anadit = DBMain.OpenTable("Anadit")
            T_Anadit.MoveFirst()

            If T_Anadit.Eof Then
                T_Anadit.Close()
                T_Anadit = Nothing
                Exit Function
            End If
            ' Cleared first so a name found for an earlier page cannot carry over when CompilataDa
            ' is zero or has no match.
            DesCompilataDa = ""
            If CompilataDa <> 0 Then
                T_Collaboratori = DBMain.OpenTable("Collaboratori")
                T_Collaboratori.Index = "Primarykey"
                T_Collaboratori.Seek("=", CompilataDa)
                If Not T_Collaboratori.NoMatch Then
                    ' Surname then first name, with nulls turned into empty strings; a record with
                    ' both fields null gives a single space.
                    DesCompilataDa = Convertnulls(T_Collaboratori.Campi("Cognome"), "") & " " & Convertnulls(T_Collaboratori.Campi("Nome"), "")
                End If
                T_Collaboratori.Close()
                T_Collaboratori = Nothing
            End If


            ' The title band is drawn with cont "S", spessc 1 and retino "S". The second title
            ' below uses the same settings but with retino "N".
            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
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
            campo.valore = "SCHEDA DI VALUTAZIONE DEL RISCHIO"
            campo.retino = "S"
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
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
            campo.valore = "RIEPILOGO DI VALUTAZIONE DEL RISCHIO"
            campo.retino = "N"
            Stampa.scrivi(campo, e)

            ' From here on every posy includes this extra 100, so the totals block sits 100 lower
            ' than its literal offsets.
            Dim distanza_fra_rsMain As Short = 100
            salvay = salvay + distanza_fra_rsMain

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 1020 + salvay
            campo.lar = 6000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "Totale criteri con riferimento al tipo di cliente"
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 4700 + MargineAnteprima
            campo.posy = 1020 + salvay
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
            ' Client-related total passed in by the caller, right-aligned in a 1000-wide box
            ' starting at x 4700.
            campo.valore = TotaleNominativo
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 1240 + salvay
            campo.lar = 6000
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "N"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "N"
            campo.spessc = 0
            campo.alt = 240
            campo.alli = "S"
            campo.valore = "Totale criteri inerenti l'operazione"
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 4700 + MargineAnteprima
            campo.posy = 1240 + salvay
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
            campo.valore = TotaleNominativoOperazione
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 1480 + salvay
            campo.lar = 3500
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
            Stampa.scrivi(campo, e)

            ' Declared As Object, so the comparisons further down are late-bound. Example: 12
            ' client criteria plus 9 operation criteria gives 21.
            Dim Totale As Object = TotaleNominativo + TotaleNominativoOperazione
            Obj = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 4700 + MargineAnteprima
            campo.posy = 1480 + salvay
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
            campo.valore = Totale
            Stampa.scrivi(campo, e)


            ' The cursor is now 740 above its entry value. If salvay came in as 0, "Nota:" lands
            ' at 1500 + 740 = 2240.
            Const distanza_fra_rs As Long = 640
            salvay = salvay + distanza_fra_rs

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 1500 + salvay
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
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 1740 + salvay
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
            ' These legend bands, 10–18, 19–25 and 26–30, are the same thresholds the X placement
            ' below uses.
            campo.valore = "da 10 a 18 rischio basso"
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2040 + salvay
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
            campo.valore = "da 19 a 25 rischio medio"
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2340 + salvay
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
            campo.valore = "da 26 a 30 rischio alto"
            Stampa.scrivi(campo, e)

            ' The total shift is now 100 + 640 + 960 = 1700 over the entry value. Every row from
            ' the risk box down is placed relative to it.
            Const distanza_fra_rs2 As Long = 960
            salvay = salvay + distanza_fra_rs2

            ' This bordered box is 600 tall and the second title line at 2640 is drawn inside it
            ' without a border.
            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2410 + salvay
            campo.lar = 10650
            campo.fontn = "Tahoma"
            campo.fonts = 10
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.cont = "S"
            campo.spessc = 1
            campo.alt = 600
            campo.alli = "C"
            campo.valore = "VALUTAZIONE DEL RISCHIO"
            campo.retino = "N"
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 2640 + salvay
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
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 3460 + salvay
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
            ' The three level labels sit 300 apart at 3460, 3760 and 4060. The X below must reuse
            ' exactly these offsets to line up with them.
            campo.valore = "BASSO"
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 3760 + salvay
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
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 4060 + salvay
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
            Stampa.scrivi(campo, e)

            ' The X goes in the column at x 2500, beside the labels.
            Obj = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 2500 + MargineAnteprima
            ' Because the total is a whole number, every value falls into one branch. At 18 or
            ' less it goes on BASSO, 19 to 25 goes on MEDIO, and 26 or more goes on ALTO. Example:
            ' 21 is above 18 and at most 25, so posy = 3760 + salvay, the MEDIO row. Totals below
            ' 10 or above 30, outside the legend, still land on BASSO or ALTO.
            If Totale <= 18 Then
                campo.posy = 3460 + salvay
            ElseIf Totale > 18 And Totale <= 25 Then
                campo.posy = 3760 + salvay
            ElseIf Totale >= 26 Then
                campo.posy = 4060 + salvay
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
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 5460 + salvay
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
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "TE"
            campo.posx = 2100 + MargineAnteprima
            campo.posy = 5460 + salvay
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
            ' DesCompilataDa as set at the start of this function; it is empty when no
            ' collaborator was found.
            campo.valore = DesCompilataDa
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 5760 + salvay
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
            campo.valore = "[ ]    Titolare o legale rappresentante "
            Stampa.scrivi(campo, e)

            ' The municipality is looked up by the Anadit code, with null treated as 0. When no
            ' record matches, comune stays empty and both lines that use it show nothing for the
            ' place.
            Dim comune As String = ""
            T_Comuni = DBMain.OpenTable("Comuni")
            T_Comuni.Index = "Primarykey"
            T_Comuni.Seek("=", Convertnulls(T_Anadit.Campi("ComuneUnitàOperativa"), 0))
            If Not T_Comuni.NoMatch Then
                comune = T_Comuni.Campi("Descrizione")
            End If
            T_Comuni.Close()
            T_Comuni = Nothing

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 6060 + salvay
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
            ' Reads CognomeDitta from the still-open Anadit record, so this must come before the
            ' table is closed further down.
            campo.valore = "[ ]    Dipendente o collaboratore dell'Agenzia " & Convertnulls(T_Anadit.Campi("CognomeDitta"), "") & " con sede in " & comune
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 7600 + salvay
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
            ' The place, Data label, date blank and signature all share posy 7600 + salvay and
            ' differ only in x position and alignment.
            campo.valore = comune
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            campo.posx = 0 + MargineAnteprima + 2380
            campo.posy = 7600 + salvay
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
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "TE"
            ' 800 + 2200 puts the date blank at x 3000 past the margin, just right of the "Data"
            ' label at 2380.
            campo.posx = 800 + MargineAnteprima + 2200
            campo.posy = 7600 + salvay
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
            campo.valore = "_____________________"
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            ' Right-aligned in a 10650-wide box that starts 400 left of the margin, so the
            ' signature line ends at 10250 past the margin.
            campo.posx = 0 + MargineAnteprima - 400
            campo.posy = 7600 + salvay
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
            campo.valore = "Firma  _______________________________"
            Stampa.scrivi(campo, e)

            ' Closed only here because the comune lookup and the staff line above both read from
            ' the Anadit record.
            T_Anadit.Close()
            T_Anadit = Nothing

            ' The closing PO record reuses the offset of the second title line. salvay then takes
            ' that value: with 0 on entry it becomes 1700, so 2640 + 1700 = 4340 is returned to
            ' the caller.
            Obj = Stampa.pulisci(campo)
            campo.posy = 2640 + salvay
            campo.tipo = "PO"
            Stampa.scrivi(campo, e)
            salvay = campo.posy
        Catch ex As Exception
            Dim errore As New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Draws the footer: a full-width rule, the company name on the left and the page counter on
    ''' the right, all relative to salvay. It then resets the cursor for the next page.
    ''' </summary>
    Private Function Piede_Scheda(ByRef salvay As Long, ByVal e As PrintPageEventArgs)
        Try

            Dim campo As New campo_stampa
            Dim Obj As Object
            Obj = Stampa.pulisci(campo)
            ' An LI record with alt 0 gives a flat line the same 10650 width as the header bands.
            campo.tipo = "LI"
            campo.posx = 0 + MargineAnteprima
            campo.posy = 360 + salvay
            campo.lar = 10650
            campo.alt = 0
            campo.spessc = 0
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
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
            ' The company name is read from the Società control on the Login form when the footer
            ' is drawn.
            campo.valore = Login.Società.Text
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            campo.tipo = "LA"
            ' The page box starts at x 9550 and is 1080 wide, so with right alignment its text
            ' ends at 10630, just inside the rule's 10650 width.
            campo.posx = 9550 + MargineAnteprima
            campo.posy = 480 + salvay
            campo.lar = 1080
            campo.fontn = "Tahoma"
            campo.fonts = 9
            campo.fontb = "S"
            campo.fonti = "N"
            campo.fontu = "N"
            campo.alli = "D"
            ' The page count is fixed at 2; with Pagine = 1 this prints "Pagina 1/2".
            campo.valore = "Pagina " & Pagine & "/2"
            Stampa.scrivi(campo, e)

            Obj = Stampa.pulisci(campo)
            ' Resetting to 0 means whatever is drawn next starts from the top offsets again rather
            ' than below this footer.
            salvay = 0

        Catch ex As Exception
            Dim errore As New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try
    End Function
End Module
