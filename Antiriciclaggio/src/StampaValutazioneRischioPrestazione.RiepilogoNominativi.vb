' Draws the summary page of the risk-evaluation form and its page footer, one field at a time,
' through the Stampa writer. Each field is a campo_stampa record that is reset with
' Stampa.pulisci, filled with type, position, size, font and value, and then passed to
' Stampa.scrivi with the page event. The header routine reads the first agency row and the
' logged-in user. It prints the party names, the performance date, the highest per-name score plus
' totalePrestazione, the risk band of their sum, and the signer and signature block. Vertical
' positions are fixed offsets added to the ByRef salvay, which both routines move and hand back to
' the caller; the footer resets it to 0. Module state such as MargineAnteprima, strClienti,
' strVenditori, DataPrestazione, arrComodoTotali, totalePrestazione and Pagine must be filled
' before the print event, and TotaleNominativi is overwritten here.
Partial Module StampaValutazioneRischioPrestazione

  ''' <summary>
  ''' Writes the summary block below vertical offset salvay and returns the new offset through
  ''' salvay. The function never assigns a return value, so callers get Nothing. When
  ''' flgAcquirenteLocatore is True it prints strClienti at 1020; when False it prints strVenditori
  ''' one row lower at 1240. If the agency table is empty or the logged user is not found, it leaves
  ''' after writing only the first field, with salvay unchanged.
  ''' </summary>
  Private Function Testata_Scheda_RiepilogoPrestazioneNominativi(ByVal flgAcquirenteLocatore As Boolean, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
    Try

      Dim vCampoStampa As campo_stampa
      ' pulisci resets the shared record before each field so settings from the previous field do
      ' not carry into the next one; every block below repeats this reset, fill and write
      ' sequence.
      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "IP"
      vCampoStampa.fontn = "1"
      Stampa.scrivi(vCampoStampa, e)

      'cerco i dati della ditta
      Dim TabDitta As CometaClass.Tabella
      ' The object created here is replaced on the next line by the one OpenTable returns.
      TabDitta = New CometaClass.Tabella
      TabDitta = DBMain.OpenTable("Anadit", "")
      ' Only the first Anadit row is used; it supplies the agency name and the
      ' ComuneUnitàOperativa key read near the end.
      TabDitta.MoveFirst()
      ' An empty agency table ends the page here, and the table is closed first because the normal
      ' close happens only at the end of the routine.
      If TabDitta.Eof = True Then
        TabDitta.Close()
        TabDitta = Nothing
        Exit Function
      End If

      Dim RS_Udente As CometaClass.Tabella
      RS_Udente = New CometaClass.Tabella
      RS_Udente = DBMain.OpenTable("Utenti", "")
      RS_Udente.Index = "Primarykey"
      ' Looks up the logged-in user by primary key; its Nome column is printed later as the person
      ' who filled in the form. On no match, both open tables are closed before leaving.
      RS_Udente.Seek("=", Module1.IDLoggato, 1)
      If RS_Udente.NoMatch = True Then
        RS_Udente.Close()
        RS_Udente = Nothing
        TabDitta.Close()
        TabDitta = Nothing
        Exit Function
      End If

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      ' Every x is MargineAnteprima plus a fixed amount, and every y is a fixed amount plus
      ' salvay; a width of 10650 marks the full-row fields used throughout this page.
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 60 + salvay
      vCampoStampa.lar = 10650
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "S"
      vCampoStampa.spessc = 1
      vCampoStampa.alt = 240
      vCampoStampa.alli = "C"
      vCampoStampa.valore = "MODELLO PER LA VALUTAZIONE DEL RISCHIO"
      vCampoStampa.retino = "S"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 540 + salvay
      vCampoStampa.lar = 10650
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "S"
      vCampoStampa.spessc = 1
      vCampoStampa.alt = 240
      vCampoStampa.alli = "C"
      vCampoStampa.valore = "RIEPILOGO DI VALUTAZIONE DEL RISCHIO"
      vCampoStampa.retino = "N"
      Stampa.scrivi(vCampoStampa, e)


      ' The two branches differ only in label, value and y. The buyer row sits at 1020 + salvay
      ' and the seller row at 1240 + salvay, and both rest above the date row at 1480.
      If flgAcquirenteLocatore Then
        Stampa.pulisci(vCampoStampa)
        vCampoStampa.tipo = "LA"
        vCampoStampa.posx = 0 + MargineAnteprima
        vCampoStampa.posy = 1020 + salvay
        vCampoStampa.lar = 2500
        vCampoStampa.fontn = "Tahoma"
        vCampoStampa.fonts = 10
        vCampoStampa.fontb = "N"
        vCampoStampa.fonti = "N"
        vCampoStampa.fontu = "N"
        vCampoStampa.cont = "N"
        vCampoStampa.spessc = 0
        vCampoStampa.alt = 240
        vCampoStampa.alli = "S"
        vCampoStampa.valore = "Acquirente / Conduttore"
        Stampa.scrivi(vCampoStampa, e)

        Stampa.pulisci(vCampoStampa)
        vCampoStampa.tipo = "TE"
        vCampoStampa.posx = 2500 + MargineAnteprima
        vCampoStampa.posy = 1020 + salvay
        vCampoStampa.lar = 8000
        vCampoStampa.fontn = "Tahoma"
        vCampoStampa.fonts = 10
        vCampoStampa.fontb = "S"
        vCampoStampa.fonti = "N"
        vCampoStampa.fontu = "N"
        vCampoStampa.cont = "N"
        vCampoStampa.spessc = 1
        vCampoStampa.alt = 240
        vCampoStampa.alli = "S"
        vCampoStampa.valore = strClienti
        Stampa.scrivi(vCampoStampa, e)
      Else
        Stampa.pulisci(vCampoStampa)
        vCampoStampa.tipo = "LA"
        vCampoStampa.posx = 0 + MargineAnteprima
        vCampoStampa.posy = 1240 + salvay
        vCampoStampa.lar = 2500
        vCampoStampa.fontn = "Tahoma"
        vCampoStampa.fonts = 10
        vCampoStampa.fontb = "N"
        vCampoStampa.fonti = "N"
        vCampoStampa.fontu = "N"
        vCampoStampa.cont = "N"
        vCampoStampa.spessc = 0
        vCampoStampa.alt = 240
        vCampoStampa.alli = "S"
        vCampoStampa.valore = "Venditore / Locatore"
        Stampa.scrivi(vCampoStampa, e)

        Stampa.pulisci(vCampoStampa)
        vCampoStampa.tipo = "TE"
        vCampoStampa.posx = 2500 + MargineAnteprima
        vCampoStampa.posy = 1240 + salvay
        vCampoStampa.lar = 8000
        vCampoStampa.fontn = "Tahoma"
        vCampoStampa.fonts = 10
        vCampoStampa.fontb = "S"
        vCampoStampa.fonti = "N"
        vCampoStampa.fontu = "N"
        vCampoStampa.cont = "N"
        vCampoStampa.spessc = 1
        vCampoStampa.alt = 240
        vCampoStampa.alli = "S"
        vCampoStampa.valore = strVenditori
        Stampa.scrivi(vCampoStampa, e)
      End If

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 7000 + MargineAnteprima
      vCampoStampa.posy = 1480 + salvay
      vCampoStampa.lar = 1500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "Data prestazione"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "TE"
      vCampoStampa.posx = 9000 + MargineAnteprima
      vCampoStampa.posy = 1480 + salvay
      vCampoStampa.lar = 1500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 1
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      ' The performance date is printed as day/month/four-digit year.
      vCampoStampa.valore = Format(DataPrestazione, "dd/MM/yyyy")
      Stampa.scrivi(vCampoStampa, e)

      ' Moves the origin down 900 so the totals rows below can reuse the same 1020/1240/1480
      ' offsets without landing on the party rows. With salvay 0 on entry, the totals rows fall at
      ' 1920, 2140 and 2380.
      Dim InterlineaSpazio As Int16 = 900
      salvay += InterlineaSpazio

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 1020 + salvay
      vCampoStampa.lar = 4500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "Totale valutazione modello nominativo (più alto)"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "TE"
      vCampoStampa.posx = 4000 + MargineAnteprima
      vCampoStampa.posy = 1020 + salvay
      vCampoStampa.lar = 2500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      ' TotaleNominativi is overwritten with the highest entry of arrComodoTotali, so the form
      ' shows the worst single-name score rather than a sum. The module-level variable keeps this
      ' value after the page is drawn.
      TotaleNominativi = getMax(arrComodoTotali)
      vCampoStampa.alli = "S"
      vCampoStampa.valore = TotaleNominativi
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 1240 + salvay
      vCampoStampa.lar = 3500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "Totale valutazione modello prestazione"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "TE"
      vCampoStampa.posx = 4000 + MargineAnteprima
      vCampoStampa.posy = 1240 + salvay
      vCampoStampa.lar = 2500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = totalePrestazione
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 1480 + salvay
      vCampoStampa.lar = 3500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "T O T A L E "
      Stampa.scrivi(vCampoStampa, e)

      ' The grand total is the highest name score plus the performance score; for example, 12 and
      ' 9 give 21, and that is the value the band check further down uses.
      Dim totale = TotaleNominativi + totalePrestazione
      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "TE"
      vCampoStampa.posx = 4000 + MargineAnteprima
      vCampoStampa.posy = 1480 + salvay
      vCampoStampa.lar = 2500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = totale
      Stampa.scrivi(vCampoStampa, e)


      ' Advances by two 240-unit rows plus a 160 gap, 640 in all, before the legend rows.
      salvay += (240 * 2) + 160

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 1500 + salvay
      vCampoStampa.lar = 2000
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "Nota:"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 1740 + salvay
      vCampoStampa.lar = 2500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      ' The legend ranges are fixed text; they have to stay in step with the thresholds that place
      ' the X further down.
      vCampoStampa.valore = "da 10 a 18 rischio basso"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 2040 + salvay
      vCampoStampa.lar = 2500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "da 19 a 25 rischio medio"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 2340 + salvay
      vCampoStampa.lar = 2500
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "da 26 a 30 rischio alto"
      Stampa.scrivi(vCampoStampa, e)

      ' Adds another 960, so salvay is now the entry value plus 900 + 640 + 960 = 2500.
      salvay += 120 * 8 '960

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 2410 + salvay
      vCampoStampa.lar = 10650
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "S"
      vCampoStampa.spessc = 1
      ' This title box is 600 high, from 2410 to 3010 above salvay, so the subtitle written next
      ' at 2640 falls inside the same frame.
      vCampoStampa.alt = 600
      vCampoStampa.alli = "C"
      vCampoStampa.valore = "VALUTAZIONE DEL RISCHIO"
      vCampoStampa.retino = "N"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 2640 + salvay
      vCampoStampa.lar = 10650
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 1
      vCampoStampa.alt = 240
      vCampoStampa.alli = "C"
      vCampoStampa.valore = "DI RICICLAGGIO / FINANZIAMENTO AL TERRORISMO"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 3460 + salvay
      vCampoStampa.lar = 2000
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      ' The band labels are 300 apart, at 3460, 3760 and 4060; the X below reuses exactly these y
      ' values so it lines up beside one of them.
      vCampoStampa.valore = "BASSO"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 3760 + salvay
      vCampoStampa.lar = 2000
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "MEDIO"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 4060 + salvay
      vCampoStampa.lar = 2000
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "ALTO"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "TE"
      vCampoStampa.posx = 2500 + MargineAnteprima
      ' Picks the row for the X from the grand total: 18 or less marks BASSO, above 18 up to 25
      ' marks MEDIO, and 26 or more marks ALTO. For example, a total of 21 puts the X at 3760 +
      ' salvay, next to MEDIO.
      If totale <= 18 Then
        vCampoStampa.posy = 3460 + salvay
      ElseIf totale > 18 And totale <= 25 Then
        vCampoStampa.posy = 3760 + salvay
      ElseIf totale >= 26 Then
        vCampoStampa.posy = 4060 + salvay
      End If
      vCampoStampa.lar = 2000
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "X"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 5460 + salvay
      vCampoStampa.lar = 2000
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "Scheda compilata da "
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "TE"
      vCampoStampa.posx = 2100 + MargineAnteprima
      vCampoStampa.posy = 5460 + salvay
      vCampoStampa.lar = 2000
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      ' Prints the Nome of the user found by the earlier seek on Module1.IDLoggato.
      vCampoStampa.valore = RS_Udente.Campi("Nome")
      Stampa.scrivi(vCampoStampa, e)


      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 5760 + salvay
      vCampoStampa.lar = 10650
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "[ ]     Titolare o legale rappresentante "
      Stampa.scrivi(vCampoStampa, e)

      Dim sedeLalengale As String = ""
      Dim TabComune As CometaClass.Tabella
      TabComune = New CometaClass.Tabella
      TabComune = DBMain.OpenTable("Comuni", "")
      TabComune.Index = "Primarykey"
      ' A null ComuneUnitàOperativa is turned into key 0 before the seek. When no comune matches,
      ' sedeLalengale stays empty and the line below ends with "con sede in " followed by nothing.
      TabComune.Seek("=", Module1.Convertnulls(TabDitta.Campi("ComuneUnitàOperativa"), 0))
      If Not TabComune.NoMatch Then sedeLalengale = TabComune.Campi("Descrizione")
      TabComune.Close()
      TabComune = Nothing

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 6060 + salvay
      vCampoStampa.lar = 10650
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      ' The agency name comes from the CognomeDitta column of the first Anadit row.
      vCampoStampa.valore = "[ ]     Dipendente o collaboratore dell'Agenzia " & TabDitta.Campi("CognomeDitta") & " con sede in " & sedeLalengale
      Stampa.scrivi(vCampoStampa, e)


      ' Advances by 240*8 + 80 = 2000, so salvay is now the entry value plus 4500 and the date and
      ' signature row lands 11160 below the entry value.
      salvay += 240 * 8 + 80
      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 6660 + salvay
      vCampoStampa.lar = 10650
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "Data"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "TE"
      vCampoStampa.posx = 800 + MargineAnteprima
      vCampoStampa.posy = 6660 + salvay
      vCampoStampa.lar = 2200
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "S"
      vCampoStampa.valore = "_____________________"
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 6660 + salvay
      vCampoStampa.lar = 10650
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 10
      vCampoStampa.fontb = "N"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.cont = "N"
      vCampoStampa.spessc = 0
      vCampoStampa.alt = 240
      vCampoStampa.alli = "D"
      ' This field shares its y with the Data field but spans the full row with a different
      ' alignment code, so the signature blank sits at the other end of the same line.
      vCampoStampa.valore = "Firma  _____________________"
      Stampa.scrivi(vCampoStampa, e)

      ' The two tables are closed only on this path; both early exits close them on their own.
      RS_Udente.Close()
      RS_Udente = Nothing

      TabDitta.Close()
      TabDitta = Nothing


      Stampa.pulisci(vCampoStampa)
      ' The final PO field is placed at 2640 + salvay, which is the entry value plus 7140. salvay
      ' then takes that field's posy as it stands after scrivi, and that is what the caller
      ' receives.
      vCampoStampa.posy = 2640 + salvay
      vCampoStampa.tipo = "PO"
      Stampa.scrivi(vCampoStampa, e)
      salvay = vCampoStampa.posy

    Catch ex As Exception
      ' Any error is shown in the Errore dialog with the exception attached and is not rethrown,
      ' so the caller continues with salvay at whatever value it had reached.
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try
  End Function

  ' RITORNA IL VALORE MAX IN UN ARRAY ONE DIMENSION
  Private Function getMax(ByVal myArray() As Long) As Long
    ' The scan starts from 0, so an empty array, or one holding only negative numbers, gives 0.
    ' Each Long element is read as an Integer during the loop. For example, {3, 7, 5} returns 7
    ' and {-2, -5} returns 0.
    Dim maxTmp As Integer = 0
    For Each i As Integer In myArray
      If i > maxTmp Then maxTmp = i
    Next
    getMax = maxTmp
  End Function

  ''' <summary>
  ''' Draws the page footer below salvay: a rule at 360, then the company name on the left and
  ''' "Pagina " with Pagine on the right, both at 480. It then sets salvay to 0 for the next page.
  ''' Like the header routine, it never assigns a return value.
  ''' </summary>
  Private Function Piede_Scheda(ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

    Try

      Dim vCampoStampa As campo_stampa
      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LI"
      vCampoStampa.posx = 0 + MargineAnteprima
      vCampoStampa.posy = 360 + salvay
      vCampoStampa.lar = 10650
      ' With a height of 0, the LI field is drawn as a single horizontal rule across the 10650
      ' width.
      vCampoStampa.alt = 0
      vCampoStampa.spessc = 0
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 113 + MargineAnteprima
      vCampoStampa.posy = 480 + salvay
      vCampoStampa.lar = 7000
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 9
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.alli = "S"
      ' The company name is the current text of the Società control on the Login form.
      vCampoStampa.valore = Login.Società.Text
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)
      vCampoStampa.tipo = "LA"
      vCampoStampa.posx = 9550 + MargineAnteprima
      vCampoStampa.posy = 480 + salvay
      vCampoStampa.lar = 1080
      vCampoStampa.fontn = "Tahoma"
      vCampoStampa.fonts = 9
      vCampoStampa.fontb = "S"
      vCampoStampa.fonti = "N"
      vCampoStampa.fontu = "N"
      vCampoStampa.alli = "D"
      ' Pagine is read but not changed here, so the number shown is whatever the module holds when
      ' the footer is drawn.
      vCampoStampa.valore = "Pagina " & Pagine
      Stampa.scrivi(vCampoStampa, e)

      Stampa.pulisci(vCampoStampa)

      ' Resetting salvay to 0 gives the next page a fresh origin at the top. If an error occurs
      ' before this line, salvay keeps its old value.
      salvay = 0

    Catch ex As Exception
      Dim f As New Errore
      f.ex = ex
      f.ShowDialog()
    End Try

  End Function


End Module
