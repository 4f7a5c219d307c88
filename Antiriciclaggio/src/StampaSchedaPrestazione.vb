' Prints a transaction record sheet page by page from a PrintPage-style handler.
' EseguiStampaSchedaPrestazione runs once per page with the record, three arrays of party IDs, an
' array of anomaly texts and the event args. It draws the header on the first page, then the four
' lists, then a notes box filling the room that remains, then the footer. The vertical position
' travels as the ByRef twip counter salvay through Testata_Scheda, the four Dettaglio functions
' and Piede_Scheda, which all write campo_stampa records through the shared Stampa object. Module
' fields carry progress from one page to the next and are reset after the last page or by
' FineStampaStampaSchedaPrestazione.
Imports CometaClass
Module StampaSchedaPrestazione
Private PD As New PrintDialog
''' <summary>
''' Shared writer: each drawing step clears a campo_stampa with pulisci, fills it, then hands it
''' with the page's event args to scrivi.
''' </summary>
Private Stampa As New Stampa
Private rcPrestazioni As Recordset
''' <summary>
''' Layout values are in twips, 1440 per inch. AltezzaRiga is one 240-twip text row and also the
''' slack that every page-break test keeps above the footer.
''' </summary>
Private AltezzaRiga As Integer = 240
Private AltezzaPiede As Integer = 720
''' <summary>
''' Set again on every page from e.PageBounds, so the page-break tests follow the paper actually in
''' use.
''' </summary>
Private AltezzaPagina As Integer
Private MargineBot As Integer = 600
Private MargineTop As Integer = 200
Private MargineLeft As Integer = 200
Private FlagAnteprima As Boolean
''' <summary>
''' Holds MargineLeft as text. Every posx adds it numerically, so an offset of 1800 lands at 2000
''' twips.
''' </summary>
Private MargineAnteprima As String
''' <summary>
''' Page number shown in the footer. It goes back to 1 after a last page so the next job starts at
''' 1.
''' </summary>
Private Pagine As Integer = 1
''' <summary>
''' Indice1 to Indice4 are the next entry to print in the clients, per-conto-di, counterparty and
''' anomaly arrays, kept across PrintPage calls.
''' </summary>
Private Indice1 As Short = 0
Private Indice2 As Short = 0
Private Indice3 As Short = 0
Private Indice4 As Short = 0
''' <summary>
''' Stampato marks the header as drawn. Stampato1 to Stampato4 mark each section heading as drawn,
''' so a section continued on a new page does not repeat its heading.
''' </summary>
Private Stampato As Boolean = False
Private Stampato1 As Boolean = False
Private Stampato2 As Boolean = False
Private Stampato3 As Boolean = False
Private Stampato4 As Boolean = False
''' <summary>
''' Copied from the caller's flag on every page. Testata_Scheda reads it to decide whether the
''' rectification date appears.
''' </summary>
Private Provvisorio As Boolean

''' <summary>
''' Puts every module field back to its declared starting value. Without this, a job that ends
''' before its last page leaves indices and flags set, and the next job would resume mid-document
''' without a header.
''' </summary>
Public Sub FineStampaStampaSchedaPrestazione()
  AltezzaRiga = 240
  AltezzaPiede = 720
  AltezzaPagina = 0
  MargineBot = 600
  MargineTop = 200
  MargineLeft = 200
  FlagAnteprima = False
  MargineAnteprima = Nothing
  Pagine = 1
  Indice1 = 0
  Indice2 = 0
  Indice3 = 0
  Indice4 = 0
  Stampato = False
  Stampato1 = False
  Stampato2 = False
  Stampato3 = False
  Stampato4 = False
  Provvisorio = False
End Sub

''' <summary>
''' Draws one page and sets e.HasMorePages. It is called again for each further page, and the module
''' fields tell it where the previous page stopped. Any of the four arrays may be Nothing, in which
''' case that section is skipped entirely. Errors are shown in the Errore form rather than raised,
''' and any index or flag already set stays as it was.
''' </summary>
Public Sub EseguiStampaSchedaPrestazione(ByVal FlagProvvisorio As Boolean, _
               ByVal rcPrestazioni As Recordset, _
               ByVal arrCliente As Long(), _
               ByVal arrPerContoDi As Long(), _
               ByVal arrControparte As Long(), _
               ByVal arrAnomalie As String(), _
               ByVal sender As Object, _
               ByVal e As System.Drawing.Printing.PrintPageEventArgs)
  Dim res As Short, i As Short, n As Short
  Dim CampoStampa As campo_stampa
  Try
    Dim salvay As Long
    ' Assigning the Integer margin to the String field stores its text. Later additions turn it
    ' back into a number.
    MargineAnteprima = MargineLeft
    salvay = MargineTop
    ' PageBounds height is in hundredths of an inch, and 1440 / 100 = 14.4 converts it to twips.
    ' Letter 1100 gives 15840, and A4 1169 gives 16833.6, stored as 16834.
    AltezzaPagina = e.PageBounds.Height * 14.4
    Provvisorio = FlagProvvisorio
    ' The header is drawn only on the first page of a sheet. Later pages start straight at
    ' MargineTop with the next pending entry.
    If Not Stampato Then
      res = Testata_Scheda(rcPrestazioni, salvay, e)
      Stampato = True
    End If
    If Not arrCliente Is Nothing Then
      ' The loop starts at the entry left over from the previous page. Because the break test
      ' follows the drawing, the entry that crosses the limit is still on this page, and the next
      ' page starts at i + 1.
      For i = Indice1 To arrCliente.Length - 1
        res = Dettaglio1_Scheda(arrCliente(i), rcPrestazioni("CodiceTipoOperatore"), salvay, e)
        ' The test is salvay + 600 + 720 + 240 past the page height. On Letter (15840) this breaks
        ' once an entry leaves salvay above 14280.
        If AltezzaPagina < salvay + MargineBot + AltezzaPiede + AltezzaRiga Then
          Indice1 = i + 1
          e.HasMorePages = True
          GoTo FinePagina
        End If
      Next
      ' After a full loop the For variable equals Length, so the index becomes Length + 1. That is
      ' past the end, so later pages skip this loop.
      Indice1 = i + 1
    End If
    If Not arrPerContoDi Is Nothing Then
      ' A section's first entry comes with its heading, 780 twips in all (1020 for the anomalies).
      ' When that would run into the footer, the section starts on the next page.
      If Not Stampato2 And Indice2 < arrPerContoDi.Length And AltezzaPagina < salvay + MargineBot + AltezzaPiede + 780 Then e.HasMorePages = True : GoTo FinePagina
      ' The per-conto-di entries resume at Indice2 in the same way as the clients. The heading
      ' check above uses Indice2 < Length so it no longer fires once the section is finished.
      For i = Indice2 To arrPerContoDi.Length - 1
        res = Dettaglio2_Scheda(arrPerContoDi(i), salvay, e)
        If AltezzaPagina < salvay + MargineBot + AltezzaPiede + AltezzaRiga Then
          Indice2 = i + 1
          e.HasMorePages = True
          GoTo FinePagina
        End If
      Next
      Indice2 = i + 1
    End If
    If Not arrControparte Is Nothing Then
      ' The 780 twips are the 240 gap, the 60 spacing and the 480 that Dettaglio3_Scheda spends on
      ' its heading and first entry.
      If Not Stampato3 And Indice3 < arrControparte.Length And AltezzaPagina < salvay + MargineBot + AltezzaPiede + 780 Then e.HasMorePages = True : GoTo FinePagina
      For i = Indice3 To arrControparte.Length - 1
        res = Dettaglio3_Scheda(arrControparte(i), rcPrestazioni("CodiceTipoOperatore"), salvay, e)
        If AltezzaPagina < salvay + MargineBot + AltezzaPiede + AltezzaRiga Then
          Indice3 = i + 1
          e.HasMorePages = True
          GoTo FinePagina
        End If
      Next
      Indice3 = i + 1
    End If
    If Not arrAnomalie Is Nothing Then
      ' The 1020 twips are the 240 gap, the 60 spacing and the 720 that Dettaglio4_Scheda spends
      ' on its heading and first two-row entry.
      If Not Stampato4 And Indice4 < arrAnomalie.Length And AltezzaPagina < salvay + MargineBot + AltezzaPiede + 1020 Then e.HasMorePages = True : GoTo FinePagina
      For i = Indice4 To arrAnomalie.Length - 1
        res = Dettaglio4_Scheda(arrAnomalie(i), salvay, e)
        If AltezzaPagina < salvay + MargineBot + AltezzaPiede + AltezzaRiga Then
          Indice4 = i + 1
          e.HasMorePages = True
          GoTo FinePagina
        End If
      Next
      Indice4 = i + 1
    End If
    ' The notes need at least one row above the footer. Otherwise another page is requested. On
    ' that page the header is skipped and every list index is past its end, so only the notes are
    ' drawn there, starting at MargineTop.
    If AltezzaPagina < salvay + MargineBot + AltezzaPiede + AltezzaRiga Then
      e.HasMorePages = True
    Else
      ' Label row one AltezzaRiga below the last list entry. The text box beside it starts at the
      ' same height.
      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "LA"
      CampoStampa.posx = 0 + MargineAnteprima
      CampoStampa.posy = 240 + salvay
      CampoStampa.lar = 2500
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "N"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "N"
      CampoStampa.spessc = 0
      CampoStampa.alt = 240
      CampoStampa.alli = "S"
      CampoStampa.valore = "Note"
      Stampa.scrivi(CampoStampa, e)

      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "ME"
      CampoStampa.posx = 1800 + MargineAnteprima
      CampoStampa.posy = 240 + salvay
      CampoStampa.lar = 8850
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 9
      CampoStampa.fontb = "N"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "N"
      CampoStampa.spessc = 1
      ' The box stretches to the page-break limit. On Letter with salvay 10000 its height is 15840
      ' - (10000 + 1560) = 4280 twips.
      CampoStampa.alt = AltezzaPagina - (salvay + MargineBot + AltezzaPiede + AltezzaRiga)
      CampoStampa.alli = "S"
      ' A null Note field prints as an empty box.
      CampoStampa.valore = Convertnulls(rcPrestazioni("Note"), "")
      Stampa.scrivi(CampoStampa, e)
      e.HasMorePages = False

      ' The sheet is complete, so the indices and heading flags are cleared for the next sheet
      ' printed through this module.
      Indice1 = 0
      Indice2 = 0
      Indice3 = 0
      Indice4 = 0
      Stampato = False
      Stampato1 = False
      Stampato2 = False
      Stampato3 = False
      Stampato4 = False
    End If
' Every path, including the early page breaks, ends here so that each page gets a footer.
FinePagina:
    ' Footer position is measured from the page bottom, not from where the content stopped. On
    ' Letter that is 15840 - 720 - 600 = 14520.
    salvay = AltezzaPagina - AltezzaPiede - MargineBot
    ' Piede_Scheda also sets salvay back to 0 through its ByRef argument.
    res = Piede_Scheda(salvay, e)
    ' The footer above already printed the current number, so the increment only affects the next
    ' page.
    If Not e.HasMorePages Then
      Pagine = 1
    Else
      Pagine += 1
    End If
    ' When the Demo flag is set, each page gets an extra VD entry with the demonstration text.
    If Demo Then
      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "VD"
      CampoStampa.valore = "Versione Dimostrativa"
      Stampa.scrivi(CampoStampa, e)
    End If
  Catch ex As Exception
    Dim Errore As New Errore
    Errore.ex = ex
    Errore.ShowDialog()
  End Try
End Sub

''' <summary>
''' Draws the fixed sheet header from the record, starting at salvay, and moves salvay past it for
''' the lists. Descriptions come from lookups in TipiOperatori, AnaditDipendenze with Comuni,
''' Causali, Collaboratori and Valute. Any lookup that finds no row leaves its field blank.
''' </summary>
Private Function Testata_Scheda(ByVal rcPrestazioni As Recordset, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
  Dim res, i As Object, cdp As String
  Dim CampoStampa As campo_stampa
  Dim rc As Recordset
  Dim tb As Tabella, y As Integer

  Try
    ' The first entry written on each sheet is this IP record, before any text.
    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "IP"
    CampoStampa.fontn = "1"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = 60 + salvay
    CampoStampa.lar = 10650
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "S"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "C"
    CampoStampa.valore = "SCHEDA PRESTAZIONE"
    CampoStampa.retino = "S"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = 400 + salvay
    CampoStampa.lar = 900
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Tipologia"
    Stampa.scrivi(CampoStampa, e)

    ' The type description box is 720 twips, three rows, tall. That is why the next row starts at
    ' 1260 rather than 640.
    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "ME"
    CampoStampa.posx = 1800 + MargineAnteprima
    CampoStampa.posy = 400 + salvay
    CampoStampa.lar = 8850
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 9
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 720
    CampoStampa.alli = "S"
    CampoStampa.valore = ""
    ' The operator type code is concatenated into the query as it stands. Only the first matching
    ' row's Descrizione is used.
    cdp = "SELECT * FROM TipiOperatori WHERE Codice = " & rcPrestazioni("CodiceTipoOperatore")
    rc = DBMain.OpenRecordset(cdp, "")
    If Not rc.Eof Then CampoStampa.valore = Convertnulls(rc("Descrizione"), "")
    rc.Close()
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = 1260 + salvay
    CampoStampa.lar = 10000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Dipendenze"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 1800 + MargineAnteprima
    CampoStampa.posy = 1260 + salvay
    CampoStampa.lar = 10000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = ""
    ' A null CodiceDipendenza becomes 0. The address is then the unit address followed by either
    ' the Comuni description or, when the comune code has no match, the foreign comune text.
    cdp = "SELECT * FROM AnaditDipendenze WHERE Progressivo = " & Convertnulls(rcPrestazioni("CodiceDipendenza"), 0)
    rc = DBMain.OpenRecordset(cdp, "")
    If Not rc.Eof Then
      tb = DBMain.OpenTable("Comuni")
      tb.Index = "Primarykey"
      ' The seek goes through the Primarykey index of Comuni, with a null comune code sought as 0.
      tb.Seek("=", Convertnulls(rc("ComuneUnitàOperativa"), 0))
      If tb.NoMatch Then
        CampoStampa.valore = Convertnulls(rc("IndirizzoUnitàOperativa"), "") & " " & Convertnulls(rc("ComuneUnitàOperativaEstero"), "")
      Else
        CampoStampa.valore = Convertnulls(rc("IndirizzoUnitàOperativa"), "") & " " & Convertnulls(tb("Descrizione"), "")
      End If
      tb.Close()
      tb = Nothing
    End If
    rc.Close()
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = 1740 + salvay
    CampoStampa.lar = 1800
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Data Registrazione"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 1800 + MargineAnteprima
    CampoStampa.posy = 1740 + salvay
    CampoStampa.lar = 2500
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = ""
    ' The date prints as dd/MM/yyyy only when the field holds a date. Otherwise the box stays
    ' empty.
    If IsDate(rcPrestazioni("DataRegistrazione")) Then CampoStampa.valore = Format(rcPrestazioni("DataRegistrazione"), "dd/MM/yyyy")
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 3200 + MargineAnteprima
    CampoStampa.posy = 1740 + salvay
    CampoStampa.lar = 1000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Frazionata"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 4100 + MargineAnteprima
    CampoStampa.posy = 1740 + salvay
    CampoStampa.lar = 350
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    ' The field is used directly as a Boolean: true prints Sì and anything false prints No.
    If rcPrestazioni("Frazionata") Then
      CampoStampa.valore = "Sì"
    Else
      CampoStampa.valore = "No"
    End If
    Stampa.scrivi(CampoStampa, e)

    ' The rectification date pair, at x 4500 and 5800, appears only on a non-provisional sheet and
    ' only when DataRettifica holds a date. Otherwise that part of the row stays blank.
    If Not Provvisorio Then
      If IsDate(rcPrestazioni("DataRettifica")) Then
        res = Stampa.pulisci(CampoStampa)
        CampoStampa.tipo = "LA"
        CampoStampa.posx = 4500 + MargineAnteprima
        CampoStampa.posy = 1740 + salvay
        CampoStampa.lar = 1800
        CampoStampa.fontn = "Tahoma"
        CampoStampa.fonts = 10
        CampoStampa.fontb = "N"
        CampoStampa.fonti = "N"
        CampoStampa.fontu = "N"
        CampoStampa.cont = "N"
        CampoStampa.spessc = 0
        CampoStampa.alt = 240
        CampoStampa.alli = "S"
        CampoStampa.valore = "Data Rettifica"
        Stampa.scrivi(CampoStampa, e)

        res = Stampa.pulisci(CampoStampa)
        CampoStampa.tipo = "TE"
        CampoStampa.posx = 5800 + MargineAnteprima
        CampoStampa.posy = 1740 + salvay
        CampoStampa.lar = 2500
        CampoStampa.fontn = "Tahoma"
        CampoStampa.fonts = 10
        CampoStampa.fontb = "S"
        CampoStampa.fonti = "N"
        CampoStampa.fontu = "N"
        CampoStampa.cont = "N"
        CampoStampa.spessc = 1
        CampoStampa.alt = 240
        CampoStampa.alli = "S"
        CampoStampa.valore = ""
        CampoStampa.valore = Format(rcPrestazioni("DataRettifica"), "dd/MM/yyyy")
        Stampa.scrivi(CampoStampa, e)
      End If
    End If

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 7600 + MargineAnteprima
    CampoStampa.posy = 1740 + salvay
    CampoStampa.lar = 2000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Valore Operazione"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 8700 + MargineAnteprima
    CampoStampa.posy = 1740 + salvay
    CampoStampa.lar = 2000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "D"
    ' The pattern has a positive section, an empty negative section and '#' for zero. A zero
    ' amount therefore prints blank, while 1234.5 prints with two decimals and grouping, for
    ' example 1,234.50, with the separators the current culture uses.
    CampoStampa.valore = Format(rcPrestazioni("ValoreImmobile"), "#,##0.00;;#")
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = 2220 + salvay
    CampoStampa.lar = 2500
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    ' Only the label depends on operator type 33. The value printed beside it is ImportoVersato in
    ' both cases.
    If rcPrestazioni("CodiceTipoOperatore") = 33 Then
        CampoStampa.valore = "Importo Versato"
    Else
        CampoStampa.valore = "Importo Erogato"
    End If
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 1800 + MargineAnteprima
    CampoStampa.posy = 2220 + salvay
    CampoStampa.lar = 2000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = Format(rcPrestazioni("ImportoVersato"), "#,##0.00;;#")
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 4000 + MargineAnteprima
    CampoStampa.posy = 2220 + salvay
    CampoStampa.lar = 2500
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Di cui in contanti"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 5300 + MargineAnteprima
    CampoStampa.posy = 2220 + salvay
    CampoStampa.lar = 2000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "D"
    CampoStampa.valore = Format(rcPrestazioni("DiCuiInContanti"), "#,##0.00;;#")
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 7600 + MargineAnteprima
    CampoStampa.posy = 2220 + salvay
    CampoStampa.lar = 2000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Di cui altri titoli"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 8700 + MargineAnteprima
    CampoStampa.posy = 2220 + salvay
    CampoStampa.lar = 2000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "D"
    CampoStampa.valore = Format(rcPrestazioni("DiCuiAltriTitoli"), "#,##0.00;;#")
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = 2700 + salvay
    CampoStampa.lar = 2500
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Causale"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 1800 + MargineAnteprima
    CampoStampa.posy = 2700 + salvay
    CampoStampa.lar = 8850
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 9
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 480
    CampoStampa.alli = "S"
    CampoStampa.valore = ""
    ' Causali is keyed by both the operator type and the causale code, with a null causale sought
    ' as 0.
    cdp = "SELECT * FROM Causali WHERE CodiceOperatore = " & rcPrestazioni("CodiceTipoOperatore") & " AND Codice = " & Convertnulls(rcPrestazioni("Causale"), 0)
    rc = DBMain.OpenRecordset(cdp, "")
    If Not rc.Eof Then CampoStampa.valore = Convertnulls(rc("Descrizione"), "")
    rc.Close()
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = 3180 + salvay
    CampoStampa.lar = 2500
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Collaboratore"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 1800 + MargineAnteprima
    CampoStampa.posy = 3180 + salvay
    CampoStampa.lar = 3200
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = ""
    ' The collaborator prints as Cognome followed by Nome. A null Collaboratore is sought as code
    ' 0.
    cdp = "SELECT * FROM Collaboratori WHERE Codice = " & Convertnulls(rcPrestazioni("Collaboratore"), 0)
    rc = DBMain.OpenRecordset(cdp, "")
    If Not rc.Eof Then CampoStampa.valore = Convertnulls(rc("Cognome"), "") & " " & Convertnulls(rc("Nome"), "")
    rc.Close()
    Stampa.scrivi(CampoStampa, e)


    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 5000 + MargineAnteprima
    CampoStampa.posy = 3180 + salvay
    CampoStampa.lar = 1800
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Divisa"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 5750 + MargineAnteprima
    CampoStampa.posy = 3180 + salvay
    CampoStampa.lar = 5000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = ""
    ' The currency is matched on CodiceUIC against the Divisa field, which is concatenated into
    ' the query unchanged.
    cdp = "SELECT * FROM Valute WHERE CodiceUIC = " & rcPrestazioni("Divisa")
    rc = DBMain.OpenRecordset(cdp, "")
    If Not rc.Eof Then CampoStampa.valore = Convertnulls(rc("Descrizione"), "")
    rc.Close()
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = 3660 + salvay
    CampoStampa.lar = 2500
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Tipo Pagamento"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 1800 + MargineAnteprima
    CampoStampa.posy = 3660 + salvay
    CampoStampa.lar = 10650
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = Convertnulls(rcPrestazioni("TipoPagamento"), "")
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = 4140 + salvay
    CampoStampa.lar = 2500
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 0
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = "Indirizzo Immobile"
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 1800 + MargineAnteprima
    CampoStampa.posy = 4140 + salvay
    CampoStampa.lar = 10650
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = Convertnulls(rcPrestazioni("IndirizzoImmobile"), "")
    Stampa.scrivi(CampoStampa, e)

    ' A fixed -960 offset applied to the two closing rows. With it, the rows at 5580 and 6060 land
    ' at 4620 and 5100, right after the address row at 4140.
    y = -960
    ' Type 33 prints a contract block with its conclusion date. Every other type prints a
    ' financing block with the grant date and TipoFinanziamento. Both blocks read DataPrestazione
    ' for the date.
    If rcPrestazioni("CodiceTipoOperatore") = 33 Then
      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "LA"
      CampoStampa.posx = 0 + MargineAnteprima
      CampoStampa.posy = 5580 + salvay + y
      CampoStampa.lar = 2500
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "S"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "N"
      CampoStampa.spessc = 0
      CampoStampa.alt = 240
      CampoStampa.alli = "S"
      CampoStampa.valore = "Contratto"
      Stampa.scrivi(CampoStampa, e)

      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "LA"
      CampoStampa.posx = 0 + MargineAnteprima
      CampoStampa.posy = 6060 + salvay + y
      CampoStampa.lar = 2500
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "N"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "N"
      CampoStampa.spessc = 0
      CampoStampa.alt = 240
      CampoStampa.alli = "S"
      CampoStampa.valore = "Data Conclusione"
      Stampa.scrivi(CampoStampa, e)

      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "TE"
      CampoStampa.posx = 1800 + MargineAnteprima
      CampoStampa.posy = 6060 + salvay + y
      CampoStampa.lar = 2500
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "S"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "N"
      CampoStampa.spessc = 1
      CampoStampa.alt = 240
      CampoStampa.alli = "S"
      CampoStampa.valore = ""
      If IsDate(rcPrestazioni("DataPrestazione")) Then CampoStampa.valore = Format(rcPrestazioni("DataPrestazione"), "dd/MM/yyyy")
      Stampa.scrivi(CampoStampa, e)
    Else
      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "LA"
      CampoStampa.posx = 0 + MargineAnteprima
      CampoStampa.posy = 5580 + salvay + y
      CampoStampa.lar = 2500
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "S"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "N"
      CampoStampa.spessc = 0
      CampoStampa.alt = 240
      CampoStampa.alli = "S"
      CampoStampa.valore = "Finanziamento"
      Stampa.scrivi(CampoStampa, e)

      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "LA"
      CampoStampa.posx = 0 + MargineAnteprima
      CampoStampa.posy = 6060 + salvay + y
      CampoStampa.lar = 2500
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "N"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "N"
      CampoStampa.spessc = 0
      CampoStampa.alt = 240
      CampoStampa.alli = "S"
      CampoStampa.valore = "Data Concessione"
      Stampa.scrivi(CampoStampa, e)

      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "TE"
      CampoStampa.posx = 1800 + MargineAnteprima
      CampoStampa.posy = 6060 + salvay + y
      CampoStampa.lar = 2500
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "S"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "N"
      CampoStampa.spessc = 1
      CampoStampa.alt = 240
      CampoStampa.alli = "S"
      CampoStampa.valore = ""
      If IsDate(rcPrestazioni("DataPrestazione")) Then CampoStampa.valore = Format(rcPrestazioni("DataPrestazione"), "dd/MM/yyyy")
      Stampa.scrivi(CampoStampa, e)

      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "LA"
      CampoStampa.posx = 5000 + MargineAnteprima
      CampoStampa.posy = 6060 + salvay + y
      CampoStampa.lar = 2500
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "N"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "N"
      CampoStampa.spessc = 0
      CampoStampa.alt = 240
      CampoStampa.alli = "S"
      CampoStampa.valore = "Tipo"
      Stampa.scrivi(CampoStampa, e)

      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "TE"
      CampoStampa.posx = 5750 + MargineAnteprima
      CampoStampa.posy = 6060 + salvay + y
      CampoStampa.lar = 5000
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "S"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "N"
      CampoStampa.spessc = 1
      CampoStampa.alt = 240
      CampoStampa.alli = "S"
      CampoStampa.valore = Convertnulls(rcPrestazioni("TipoFinanziamento"), "")
      Stampa.scrivi(CampoStampa, e)
    End If

    res = Stampa.pulisci(CampoStampa)
    ' The PO entry is placed 6720 - 960 - 480 = 5280 twips below salvay, so with salvay 200 it
    ' sits at 5480.
    CampoStampa.posy = 6720 + salvay + y - 240 * 2
    CampoStampa.tipo = "PO"
    Stampa.scrivi(CampoStampa, e)
    ' salvay grows by the posy read back from the record after scrivi. If that is still 5480,
    ' salvay goes from 200 to 5680, and the first list starts there.
    salvay += CampoStampa.posy

  Catch ex As Exception
    Dim Errore As New Errore
    Errore.ex = ex
    Errore.ShowDialog()
  End Try
End Function

''' <summary>
''' Draws one client entry. Before the first entry it draws the section heading, whose text depends
''' on operator type 33. On return salvay points below the entry. The first call uses 540 twips and
''' later calls use 300, for example 5680 to 6220 and then 6220 to 6520.
''' </summary>
Private Function Dettaglio1_Scheda(ByVal Cliente As Long, ByVal CodiceTipoOperatore As Short, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
  Dim res As Object
  Dim CampoStampa As campo_stampa
  Try
    ' Unlike the later sections, there is no 240 gap before this heading, because it follows the
    ' header directly.
    If Not Stampato1 Then
      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "LA"
      CampoStampa.posx = 0 + MargineAnteprima
      CampoStampa.posy = 0 + salvay
      CampoStampa.lar = 10650
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "N"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "S"
      CampoStampa.spessc = 1
      CampoStampa.alt = 240
      CampoStampa.alli = "C"
      If CodiceTipoOperatore = 33 Then
        CampoStampa.valore = "VENDITORE"
      Else
        CampoStampa.valore = "PERSONE CHE RICHIEDONO IL FINANZIAMENTO"
      End If
      CampoStampa.retino = "S"
      Stampa.scrivi(CampoStampa, e)
    End If
    ' A 60-twip spacing, 240 / 4, comes before every entry, including the first one.
    salvay += 240 / 4

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 0 + MargineAnteprima
    ' The first entry goes one row below the heading. Later entries sit directly at the spaced
    ' salvay.
    CampoStampa.posy = IIf(Not Stampato1, 240, 0) + salvay
    CampoStampa.lar = 10650
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "S"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = CodificaNominativo(Cliente)
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    ' The PO position is the line after the entry. For the first entry it also covers the heading
    ' row: 480 against 240.
    If Not Stampato1 Then
      CampoStampa.posy = 480 + salvay
    Else
      CampoStampa.posy = 240 + salvay
    End If
    CampoStampa.tipo = "PO"
    Stampa.scrivi(CampoStampa, e)
    ' salvay takes the PO position read back from the record. Stampato1 is then set, so all later
    ' calls, including those on the next page, skip the heading.
    salvay = CampoStampa.posy
    Stampato1 = True

  Catch ex As Exception
    Dim Errore As New Errore
    Errore.ex = ex
    Errore.ShowDialog()
  End Try
End Function

''' <summary>
''' Same layout as Dettaglio1_Scheda for the per-conto-di list, with a fixed heading. The first call
''' uses 240 + 60 + 480 = 780 twips and later calls use 300.
''' </summary>
Private Function Dettaglio2_Scheda(ByVal PerContoDi As Long, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
  Dim res As Object

  Dim CampoStampa As campo_stampa
  Try
    If Not Stampato2 Then
      ' A blank row separates this heading from the section above. It is added only before the
      ' heading.
      salvay += 240
      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "LA"
      CampoStampa.posx = 0 + MargineAnteprima
      CampoStampa.posy = 0 + salvay
      CampoStampa.lar = 10650
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "N"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "S"
      CampoStampa.spessc = 1
      CampoStampa.alt = 240
      CampoStampa.alli = "C"
      CampoStampa.valore = "PER CONTO DI"
      CampoStampa.retino = "S"
      Stampa.scrivi(CampoStampa, e)
    End If
    salvay += 240 / 4

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = IIf(Not Stampato2, 240, 0) + salvay
    CampoStampa.lar = 10650
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "S"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = CodificaNominativo(PerContoDi)
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    If Not Stampato2 Then
      CampoStampa.posy = 480 + salvay
    Else
      CampoStampa.posy = 240 + salvay
    End If
    CampoStampa.tipo = "PO"
    Stampa.scrivi(CampoStampa, e)
    salvay = CampoStampa.posy
    Stampato2 = True

  Catch ex As Exception
    Dim Errore As New Errore
    Errore.ex = ex
    Errore.ShowDialog()
  End Try
End Function

''' <summary>
''' Counterparty list, laid out like Dettaglio2_Scheda. The heading text depends on whether the
''' operator type is 33.
''' </summary>
Private Function Dettaglio3_Scheda(ByVal Controparte As Long, ByVal CodiceTipoOperatore As Short, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
  Dim res As Object
  Dim CampoStampa As campo_stampa

  Try
    If Not Stampato3 Then
      salvay += 240
      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "LA"
      CampoStampa.posx = 0 + MargineAnteprima
      CampoStampa.posy = 0 + salvay
      CampoStampa.lar = 10650
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "N"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "S"
      CampoStampa.spessc = 1
      CampoStampa.alt = 240
      CampoStampa.alli = "C"
      If CodiceTipoOperatore = 33 Then
        CampoStampa.valore = "ACQUIRENTE"
      Else
        CampoStampa.valore = "ISTITUTO DI CREDITO"
      End If
      CampoStampa.retino = "S"
      Stampa.scrivi(CampoStampa, e)
    End If
    salvay += 240 / 4

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "TE"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = IIf(Not Stampato3, 240, 0) + salvay
    CampoStampa.lar = 10650
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 10
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "S"
    CampoStampa.spessc = 1
    CampoStampa.alt = 240
    CampoStampa.alli = "S"
    CampoStampa.valore = CodificaNominativo(Controparte)
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    If Not Stampato3 Then
      CampoStampa.posy = 480 + salvay
    Else
      CampoStampa.posy = 240 + salvay
    End If
    CampoStampa.tipo = "PO"
    Stampa.scrivi(CampoStampa, e)
    salvay = CampoStampa.posy
    Stampato3 = True

  Catch ex As Exception
    Dim Errore As New Errore
    Errore.ex = ex
    Errore.ShowDialog()
  End Try
End Function

''' <summary>
''' Anomaly list. Each text is an 8-point box two rows, 480 twips, tall, so entries use 540 twips
''' after the first, and the first uses 240 + 60 + 720 = 1020.
''' </summary>
Private Function Dettaglio4_Scheda(ByVal Anomalia As String, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
  Dim res As Object
  Dim CampoStampa As campo_stampa

  Try
    If Not Stampato4 Then
      salvay += 240
      res = Stampa.pulisci(CampoStampa)
      CampoStampa.tipo = "LA"
      CampoStampa.posx = 0 + MargineAnteprima
      CampoStampa.posy = 0 + salvay
      CampoStampa.lar = 10650
      CampoStampa.fontn = "Tahoma"
      CampoStampa.fonts = 10
      CampoStampa.fontb = "N"
      CampoStampa.fonti = "N"
      CampoStampa.fontu = "N"
      CampoStampa.cont = "S"
      CampoStampa.spessc = 1
      CampoStampa.alt = 240
      CampoStampa.alli = "C"
      CampoStampa.valore = "La prestazione ha violato i seguenti indicatori di anomalia:"
      CampoStampa.retino = "S"
      Stampa.scrivi(CampoStampa, e)
    End If

    salvay += 240 / 4
    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "ME"
    CampoStampa.posx = 0 + MargineAnteprima
    ' As in the other lists, only the first entry is pushed one row below the heading.
    CampoStampa.posy = IIf(Not Stampato4, 240, 0) + salvay
    CampoStampa.lar = 10650
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 8
    CampoStampa.fontb = "N"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.cont = "N"
    CampoStampa.spessc = 1
    CampoStampa.alt = 480 '240 * 2
    CampoStampa.alli = "S"
    CampoStampa.valore = Anomalia
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    If Not Stampato4 Then
      ' For the first entry this skips the heading row and both text rows. Later entries skip only
      ' the two text rows.
      CampoStampa.posy = 240 * 3 + salvay
    Else
      CampoStampa.posy = 240 * 2 + salvay
    End If
    CampoStampa.tipo = "PO"
    Stampa.scrivi(CampoStampa, e)
    salvay = CampoStampa.posy
    Stampato4 = True

  Catch ex As Exception
    Dim Errore As New Errore
    Errore.ex = ex
    Errore.ShowDialog()
  End Try
End Function

''' <summary>
''' Draws the footer relative to salvay: a rule 360 twips down, then the company name on the left
''' and the page number on the right 480 twips down. It leaves salvay at 0.
''' </summary>
Private Function Piede_Scheda(ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
  Dim res As Object
  Dim CampoStampa As campo_stampa
  Try
    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LI"
    CampoStampa.posx = 0 + MargineAnteprima
    CampoStampa.posy = 360 + salvay
    CampoStampa.lar = 10650
    CampoStampa.alt = 0
    CampoStampa.spessc = 0
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 113 + MargineAnteprima
    CampoStampa.posy = 480 + salvay
    CampoStampa.lar = 7000
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 9
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.alli = "S"
    ' The company name is taken from the text of the Società control on the Login form at the
    ' moment the page is drawn.
    CampoStampa.valore = Login.Società.Text
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    CampoStampa.tipo = "LA"
    CampoStampa.posx = 9550 + MargineAnteprima
    CampoStampa.posy = 480 + salvay
    CampoStampa.lar = 1080
    CampoStampa.fontn = "Tahoma"
    CampoStampa.fonts = 9
    CampoStampa.fontb = "S"
    CampoStampa.fonti = "N"
    CampoStampa.fontu = "N"
    CampoStampa.alli = "D"
    ' The number shown is Pagine before EseguiStampaSchedaPrestazione updates it for this page.
    CampoStampa.valore = "Pagina " & Pagine
    Stampa.scrivi(CampoStampa, e)

    res = Stampa.pulisci(CampoStampa)
    salvay = 0
  Catch ex As Exception
    Dim Errore As New Errore
    Errore.ex = ex
    Errore.ShowDialog()
  End Try
End Function

''' <summary>
''' Builds a one-line description of a party from its latest record. The line is the name, then " -
''' " with the address, comune and country, each added only when it is present or found. It returns
''' an empty string when TrovaCliente finds no record.
''' </summary>
Private Function CodificaNominativo(ByVal ID As Long) As String
  Dim q As DataRow, aq As String, w As String
  Dim rc As Recordset, rcc As Recordset
  Dim tb As Tabella, y As Integer

  Try
    CodificaNominativo = ""
    tb = TrovaCliente(ID)
    If tb Is Nothing Then Exit Function
    ' Full code and description lists for comuni and foreign countries. They are searched in
    ' memory with FindRow below.
    rc = DBMain.OpenRecordset("SELECT Codice, Descrizione FROM Comuni")
    rcc = DBMain.OpenRecordset("SELECT CodiceUIC, Descrizione FROM PaesiEsteri")
    ' Tipo P gives Cognome and Nome, and Tipo S gives RagioneSociale1 plus RagioneSociale2 when
    ' that is not empty. Any other Tipo leaves the name part empty, so the line starts with " - "
    ' when an address follows.
    If UCase(Convertnulls(tb("Tipo"), "")) = "P" Then
      CodificaNominativo = Convertnulls(tb("Cognome"), "") & " "
      CodificaNominativo &= Convertnulls(tb("Nome"), "")
    End If
    If UCase(Convertnulls(tb("Tipo"), "")) = "S" Then
      CodificaNominativo = Convertnulls(tb("RagioneSociale1"), "")
      w = Convertnulls(tb("RagioneSociale2"), "")
      If w <> "" Then
        CodificaNominativo &= " " & Convertnulls(tb("RagioneSociale2"), "")
      End If
    End If
    ' Each part below is prefixed with " - ", for example name, then " - " address, then " - "
    ' comune, then " - " country.
    If Convertnulls(tb("Indirizzo"), "") <> "" Then
      CodificaNominativo &= " - " & Convertnulls(tb("Indirizzo"), "")
    End If

    ' The comune is looked up by code, with null treated as 0. When it has no match, the foreign
    ' comune text is used instead, if there is one.
    aq = "Codice = " & Convertnulls(tb("Comune"), 0)
    q = rc.FindRow(aq)
    If Not q Is Nothing Then
      CodificaNominativo &= " - " & Convertnulls(q("Descrizione"), "")
    Else
      w = Convertnulls(tb("ComuneEstero"), "")
      If w <> "" Then
        CodificaNominativo &= " - " & Convertnulls(tb("ComuneEstero"), "")
      End If
    End If

    ' The country is appended only when the Stato code matches a CodiceUIC row. Nothing takes its
    ' place otherwise.
    aq = "CodiceUIC = " & Convertnulls(tb("Stato"), 0)
    q = rcc.FindRow(aq)
    If Not q Is Nothing Then
      CodificaNominativo &= " - " & Convertnulls(q("Descrizione"), "")
    End If
    rc.Close()
    rc = Nothing

    rcc.Close()
    rcc = Nothing

  Catch ex As Exception
    Dim Errore As New Errore
    Errore.ex = ex
    Errore.ShowDialog()
  End Try
End Function

''' <summary>
''' Returns the Tabella positioned on the party's record, left open for the caller to read, or
''' Nothing. A provisional record has priority. Otherwise the code falls back to the highest
''' Progressivo for that ID in Nominativi.
''' </summary>
Private Function TrovaCliente(ByVal ID As Long) As Tabella
  Dim ok As Boolean
  Dim q As String
  Dim rc As Recordset
  Dim tb As Tabella, progressivo As Long

  Try
    TrovaCliente = Nothing
    tb = DBMain.OpenTable("NominativiProvvisori")
    tb.Index = "Primarykey"
    ' The provisional table's key is the ID with a fixed second part of 1.
    tb.Seek("=", ID, 1)
    If Not tb.NoMatch Then
      TrovaCliente = tb
    Else
      tb.Close()
      progressivo = 0
      ' The highest Progressivo picks the latest version of the party. With no rows, or a null
      ' maximum, progressivo stays 0 and the seek below finds no match unless a record with
      ' progressivo 0 exists.
      q = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ID
      rc = DBMain.OpenRecordset(q)
      If Not rc.Eof Then
        progressivo = Convertnulls(rc("Ultimo"), 0)
      End If
      rc.Close()
      rc = Nothing
      tb = DBMain.OpenTable("Nominativi")
      tb.Index = "Primarykey"
      ' A successful seek returns this open table positioned on the record.
      tb.Seek("=", ID, progressivo)
      If Not tb.NoMatch Then TrovaCliente = tb
    End If

    ' The table is closed only when nothing was found. On success it stays open because the caller
    ' still reads fields from it.
    If TrovaCliente Is Nothing Then tb.Close()

  Catch ex As Exception
    Dim Errore As New Errore
    Errore.ex = ex
    Errore.ShowDialog()
  End Try
End Function

End Module
