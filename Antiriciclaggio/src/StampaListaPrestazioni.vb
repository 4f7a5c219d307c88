''' <summary>
''' Draws one page of a printed list of prestazioni per call, and is meant to be driven by a
''' PrintPage event. EseguiStampaListaPrestazioni prints the column header, then one block per
''' identifier taken from arrPrestazioni, then the footer. Each block reads its rows from
''' Prestazioni or PrestazioniProvvisorie and turns customer IDs into names through
''' CodificaNominativo and TrovaCliente. The vertical position salvay is passed ByRef from helper to
''' helper, and each helper moves it below what it drew. Module fields Indice1 and Pagine carry the
''' next item and the page number between calls, so pages must be requested in order;
''' FineStampaStampaListaPrestazioni restores them.
''' </summary>
Module StampaListaPrestazioni

    ''' <summary>
    ''' Vertical step between successive name rows of one block. It is also the per-row reserve in
    ''' the page-fit checks, in the same twip units as AltezzaPagina.
    ''' </summary>
    Private AltezzaRiga As Integer = 240 ' Altezza delle righe cella
    ''' <summary>
    ''' Space kept free above the bottom margin for the footer; the footer starts at AltezzaPagina -
    ''' AltezzaPiede - MargineBot.
    ''' </summary>
    Private AltezzaPiede As Integer = 720 ' Altezza intestazione note
    ''' <summary>
    ''' Page height in twips, recomputed at the start of each page from e.PageBounds.
    ''' </summary>
    Private AltezzaPagina As Integer
    Private MargineBot As Integer = 600 ' Margine Inferiore
    Private MargineTop As Integer = 200 ' Margine Superiore
    Private MargineLeft As Integer = 200 ' Margine sinistro
    Private PD As PrintDialog = New PrintDialog
    Private Stampa As Stampa = New Stampa
    Private FlagAnteprima As Boolean
    ''' <summary>
    ''' Left offset stored as a String. Expressions such as 400 + MargineAnteprima turn it back into
    ''' a number at run time, so it has to hold numeric text.
    ''' </summary>
    Private MargineAnteprima As String
    ''' <summary>
    ''' Number printed in the footer of the current page. It is incremented after each page that has
    ''' more to follow and set back to 1 when the last page is done.
    ''' </summary>
    Private Pagine As Integer = 1
    ''' <summary>
    ''' Index into arrPrestazioni of the first item the next page prints. It is kept across
    ''' PrintPage calls so each page resumes where the previous one stopped, and it is set to 0
    ''' after the last page.
    ''' </summary>
    Private Indice1 As Int16 = 0

    ''' <summary>
    ''' Restores the layout fields and the paging state to their starting values. Without this, a
    ''' print run that stopped before its last page would leave the next run starting mid-list or
    ''' with a wrong page number.
    ''' </summary>
    Public Sub FineStampaStampaListaPrestazioni()

        AltezzaRiga = 240
        AltezzaPiede = 720
        AltezzaPagina = Nothing
        MargineBot = 600
        MargineTop = 200
        MargineLeft = 200
        FlagAnteprima = Nothing
        MargineAnteprima = Nothing
        Pagine = 1
        Indice1 = 0

    End Sub

    ''' <summary>
    ''' Prints one page: the header, as many prestazione blocks as fit starting at Indice1, then the
    ''' footer and page number. It sets e.HasMorePages to ask for another call. A block is only
    ''' started when its whole height fits; otherwise the page ends and that same item opens the
    ''' next page. A Nothing array gives a page with only the header and footer.
    ''' </summary>
    Public Sub EseguiStampaListaPrestazioni(ByVal arrPrestazioni() As StrutturaIdentificativaPrestazione, ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try

            Dim Vuoto, F, salvay As Int16
            Dim RigaStampa, RigaStampaEsposta As campo_stampa
            Dim Tabella As CometaClass.Tabella
            Dim Conta As Int16

            ' Gestione del margine Sinistro di stampa e di anteprima
            MargineAnteprima = MargineLeft
            ' The running vertical position starts at the top margin and is advanced by each
            ' helper through its ByRef parameter.
            salvay = MargineTop

            ' PageBounds is in hundredths of an inch and the layout uses twips (1/1440 inch),
            ' hence the factor 14.4; an 11-inch page gives 1100 * 14.4 = 15840.
            AltezzaPagina = e.PageBounds.Height * 14.4

            ' Testata_Lista moves salvay below the header; its returned value is not used.
            Vuoto = Testata_Lista(salvay, e)

            If Not arrPrestazioni Is Nothing Then

                For F = Indice1 To arrPrestazioni.Length - 1

                    ' Counts the database rows that belong to this item before drawing, so the fit
                    ' check below can reserve one AltezzaRiga per row.
                    Conta = 0

                    If arrPrestazioni(F).Provvisoria Then
                        ' Provisional and definitive prestazioni are read from separate tables
                        ' through the same Primarykey index; Dettaglio1_Lista chooses the table
                        ' with the same test.
                        Tabella = DBMain.OpenTable("PrestazioniProvvisorie")
                    Else
                        Tabella = DBMain.OpenTable("Prestazioni")
                    End If
                    Tabella.Index = "Primarykey"
                    ' Positions at the first row whose key is at or after (NumRegistrazione,
                    ' Progressivo, 1). The loop then scans to the end of the table and counts only
                    ' the rows whose two key values both equal the item's.
                    Tabella.Seek(">=", arrPrestazioni(F).NumRegistrazione, arrPrestazioni(F).Progressivo, 1)
                    If Not Tabella.Eof Then
                        While Not Tabella.Eof
                            If Convertnulls(Tabella.Campi("NumRegistrazione"), 0) = arrPrestazioni(F).NumRegistrazione And Convertnulls(Tabella.Campi("Progressivo"), 0) = arrPrestazioni(F).Progressivo Then
                                Conta = Conta + 1
                            End If
                            Tabella.MoveNext()
                        End While
                    End If
                    ' The table is closed before drawing; Dettaglio1_Lista opens its own table and
                    ' seeks again.
                    Tabella.Close()
                    Tabella = Nothing

                    ' Fit check for the whole block. With salvay 1000, MargineBot 600,
                    ' AltezzaPiede 720 and Conta 3, the block needs 1000 + 600 + 720 + 720 = 3040,
                    ' which fits on a 15840 page. An item with no rows still reserves one row.
                    ' When the block does not fit, Indice1 is left unchanged, so this item is
                    ' printed first on the next page.
                    If AltezzaPagina < salvay + MargineBot + AltezzaPiede + (AltezzaRiga * IIf(Conta = 0, 1, Conta)) Then
                        e.HasMorePages = True
                        GoTo FinePagina
                    End If

                    ' Draws the block and moves salvay to its bottom separator.
                    Vuoto = Dettaglio1_Lista(arrPrestazioni(F), salvay, e)

                    ' After drawing, the page ends early if not even one more row would fit above
                    ' the footer; by then Indice1 already points past this item.
                    If AltezzaPagina < salvay + MargineBot + AltezzaPiede + AltezzaRiga Then
                        Indice1 = F + 1
                        e.HasMorePages = True
                        GoTo FinePagina
                    End If
                    Indice1 = F + 1
                Next
            End If
            ' Reached only when the loop runs out of items. The job ends, and Indice1 is reset so
            ' a new job starts from the first item.
            e.HasMorePages = False
            Indice1 = 0
FinePagina:
            ' The footer is placed at a fixed distance from the page bottom, however far down the
            ' body reached.
            salvay = AltezzaPagina - AltezzaPiede - MargineBot

            Vuoto = Piede_Lista(salvay, e)
            ' Pagine is changed only after Piede_Lista has printed it, so the footer shows the
            ' number of the page just drawn.
            If Not e.HasMorePages Then
                Pagine = 1
            Else
                Pagine = Pagine + 1
            End If

            ' In demo mode a VD record with the demo caption is written after the footer, on every
            ' page.
            If Demo Then
                Vuoto = Stampa.pulisci(RigaStampa)

                RigaStampa.tipo = "VD"
                RigaStampa.valore = "Versione Dimostrativa"

                Stampa.scrivi(RigaStampa, e)

            End If

        Catch ex As Exception
            ' Exceptions are shown in an Errore dialog and not rethrown. The PrintPage handler
            ' then returns normally with whatever HasMorePages value was last set.
            Dim errore As Errore = New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try

    End Sub

    ''' <summary>
    ''' Writes the IP record, the full-width PRESTAZIONI title bar and the column labels. The label
    ''' x positions (400, 2000, 4700, 7400, 10100, 12400, 14700) are the ones Dettaglio1_Lista uses
    ''' for the values, so a column moved here has to be moved there too.
    ''' </summary>
    Private Function Testata_Lista(ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try

            Dim Vuoto As Object
            Dim RigaStampa As campo_stampa

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "IP"
            RigaStampa.fontn = "1"

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            ' Adding to 0 makes the String margin take part in a numeric sum.
            RigaStampa.posx = 0 + MargineAnteprima
            RigaStampa.posy = salvay + 60
            RigaStampa.lar = 16100
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "S"
            RigaStampa.spessc = 1
            RigaStampa.alt = 240
            RigaStampa.alli = "C"
            RigaStampa.valore = "PRESTAZIONI"
            RigaStampa.retino = "S"

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            ' Column labels sit 360 below the title's top, all on one line of height 240.
            RigaStampa.posx = 400 + MargineAnteprima
            RigaStampa.posy = salvay + 360
            RigaStampa.lar = 1400
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            RigaStampa.alli = "S"
            RigaStampa.valore = "Registrazione"

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            RigaStampa.posx = 2000 + MargineAnteprima
            RigaStampa.posy = salvay + 360
            RigaStampa.lar = 2500
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            RigaStampa.alli = "S"
            RigaStampa.valore = "Venditore/Richiedente"

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            RigaStampa.posx = 4700 + MargineAnteprima
            RigaStampa.posy = salvay + 360
            RigaStampa.lar = 2500
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            RigaStampa.alli = "S"
            RigaStampa.valore = "Per conto di"

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            RigaStampa.posx = 7400 + MargineAnteprima
            RigaStampa.posy = salvay + 360
            RigaStampa.lar = 3000
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            RigaStampa.alli = "S"
            RigaStampa.valore = "Acquirente/Istituto di credito"

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            RigaStampa.posx = 10100 + MargineAnteprima
            RigaStampa.posy = salvay + 360
            RigaStampa.lar = 2100
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            ' The two amount labels use the same alli value as the amounts printed under them in
            ' Dettaglio1_Lista.
            RigaStampa.alli = "D"
            RigaStampa.valore = "Valore operazione"

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            RigaStampa.posx = 12400 + MargineAnteprima
            RigaStampa.posy = salvay + 360
            RigaStampa.lar = 2100
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            RigaStampa.alli = "D"
            RigaStampa.valore = "Versato/Erogato"

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            RigaStampa.posx = 14700 + MargineAnteprima
            RigaStampa.posy = salvay + 360
            RigaStampa.lar = 1800
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            RigaStampa.alli = "S"
            RigaStampa.valore = "Contr./Finanz."

            Stampa.scrivi(RigaStampa, e)


            Vuoto = Stampa.pulisci(RigaStampa)

            ' Chiusura rettangolo corpo stampa
            RigaStampa.posy = 600 + salvay
            RigaStampa.tipo = "PO"

            Stampa.scrivi(RigaStampa, e)

            ' salvay becomes salvay + (600 + salvay). From the top margin of 200, the first block
            ' therefore starts at 200 + 800 = 1000.
            salvay = salvay + RigaStampa.posy


        Catch ex As Exception
            Dim errore As Errore = New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try


    End Function

    ''' <summary>
    ''' Draws one prestazione block, starting from the row found by the seek. That row gives a
    ''' marker box, the registration date, both amounts, the service date and up to three names.
    ''' Each further row with the same key adds a line of names only, and a separator closes the
    ''' block. salvay is left at the separator so the next block starts there. If the seek reaches
    ''' end of table, nothing is drawn and salvay is unchanged.
    ''' </summary>
    Private Function Dettaglio1_Lista(ByVal Prestazione As StrutturaIdentificativaPrestazione, ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try

            Dim Vuoto As Object
            Dim RigaStampa As campo_stampa
            Dim Conta As Int16
            Dim Tabella As CometaClass.Tabella

            If Prestazione.Provvisoria Then
                Tabella = DBMain.OpenTable("PrestazioniProvvisorie")
            Else
                Tabella = DBMain.OpenTable("Prestazioni")
            End If
            Tabella.Index = "Primarykey"
            Tabella.Seek(">=", Prestazione.NumRegistrazione, Prestazione.Progressivo, 1)
            If Tabella.Eof Then
                Tabella.Close()
                Tabella = Nothing
                Exit Function
            End If

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "TE"
            RigaStampa.posx = 0 + MargineAnteprima
            RigaStampa.posy = salvay + 60
            RigaStampa.lar = 120
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "N"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "S"
            RigaStampa.spessc = 0
            RigaStampa.alt = 120
            RigaStampa.alli = "D"
            ' Only definitive prestazioni get retino on the marker box. The footer draws the same
            ' box with retino next to DEFINITIVA as its legend.
            If Not Prestazione.Provvisoria Then
                RigaStampa.retino = "S"
            End If
            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "TE"
            RigaStampa.posx = 400 + MargineAnteprima
            RigaStampa.posy = salvay + 0
            RigaStampa.lar = 1400
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            RigaStampa.alli = "S"
            ' The date is printed only when the field holds a date, so a null or invalid value
            ' leaves the cell empty.
            If IsDate(Tabella.Campi("DataRegistrazione")) Then
                RigaStampa.valore = Format(Tabella.Campi("DataRegistrazione"), "dd/MM/yyyy")
            End If
            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "TE"
            RigaStampa.posx = 10100 + MargineAnteprima
            RigaStampa.posy = salvay + 0
            RigaStampa.lar = 2100
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "N"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            RigaStampa.alli = "D"
            ' The format's third section is #, so a zero amount prints as an empty cell. 1234.5
            ' prints as 1,234.50, with the current culture's separators.
            RigaStampa.valore = Format(Tabella.Campi("ValoreImmobile"), "#,##0.00;;#")

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "TE"
            RigaStampa.posx = 12400 + MargineAnteprima
            RigaStampa.posy = salvay + 0
            RigaStampa.lar = 2100
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "N"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            RigaStampa.alli = "D"
            RigaStampa.valore = Format(Tabella.Campi("ImportoVersato"), "#,##0.00;;#")

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "TE"
            RigaStampa.posx = 14700 + MargineAnteprima
            RigaStampa.posy = salvay + 0
            RigaStampa.lar = 1800
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "N"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "N"
            RigaStampa.spessc = 0
            RigaStampa.alt = 240
            RigaStampa.alli = "S"
            If IsDate(Tabella.Campi("DataPrestazione")) Then
                RigaStampa.valore = Format(Tabella.Campi("DataPrestazione"), "dd/MM/yyyy")
            End If
            Stampa.scrivi(RigaStampa, e)

            ' Each name column is drawn only for an ID greater than zero, so a null or zero ID
            ' leaves that cell blank.
            If Convertnulls(Tabella.Campi("Cliente"), 0) > 0 Then
                Vuoto = Stampa.pulisci(RigaStampa)

                RigaStampa.tipo = "TE"
                RigaStampa.posx = 2000 + MargineAnteprima
                RigaStampa.posy = salvay + 0
                RigaStampa.lar = 2500
                RigaStampa.fontn = "Tahoma"
                RigaStampa.fonts = 10
                RigaStampa.fontb = "N"
                RigaStampa.fonti = "N"
                RigaStampa.fontu = "N"
                RigaStampa.cont = "N"
                RigaStampa.spessc = 0
                RigaStampa.alt = 240
                RigaStampa.alli = "S"
                RigaStampa.valore = CodificaNominativo(Convertnulls(Tabella.Campi("Cliente"), 0))

                Stampa.scrivi(RigaStampa, e)
            End If

            If Convertnulls(Tabella.Campi("PerContoDi"), 0) > 0 Then
                Vuoto = Stampa.pulisci(RigaStampa)

                RigaStampa.tipo = "LA"
                RigaStampa.posx = 4700 + MargineAnteprima
                RigaStampa.posy = salvay + 0
                RigaStampa.lar = 2500
                RigaStampa.fontn = "Tahoma"
                RigaStampa.fonts = 10
                RigaStampa.fontb = "N"
                RigaStampa.fonti = "N"
                RigaStampa.fontu = "N"
                RigaStampa.cont = "N"
                RigaStampa.spessc = 0
                RigaStampa.alt = 240
                RigaStampa.alli = "S"
                RigaStampa.valore = CodificaNominativo(Convertnulls(Tabella.Campi("PerContoDi"), 0))

                Stampa.scrivi(RigaStampa, e)
            End If

            If Convertnulls(Tabella.Campi("Controparte"), 0) > 0 Then
                Vuoto = Stampa.pulisci(RigaStampa)

                RigaStampa.tipo = "LA"
                RigaStampa.posx = 7400 + MargineAnteprima
                RigaStampa.posy = salvay + 0
                RigaStampa.lar = 3000
                RigaStampa.fontn = "Tahoma"
                RigaStampa.fonts = 10
                RigaStampa.fontb = "N"
                RigaStampa.fonti = "N"
                RigaStampa.fontu = "N"
                RigaStampa.cont = "N"
                RigaStampa.spessc = 0
                RigaStampa.alt = 240
                RigaStampa.alli = "S"
                RigaStampa.valore = CodificaNominativo(Convertnulls(Tabella.Campi("Controparte"), 0))

                Stampa.scrivi(RigaStampa, e)
            End If

            ' Conta now counts the rows drawn, starting with the first one; each further matching
            ' row is drawn Conta rows below salvay.
            Conta = 1
            Tabella.MoveNext()

            ' Further rows carry only the three name columns. The loop stops at the first row
            ' whose key differs, or at the end of the table.
            While Not Tabella.Eof
                If Convertnulls(Tabella.Campi("NumRegistrazione"), 0) = Prestazione.NumRegistrazione And Convertnulls(Tabella.Campi("Progressivo"), 0) = Prestazione.Progressivo Then

                    If Convertnulls(Tabella.Campi("Cliente"), 0) > 0 Then
                        Vuoto = Stampa.pulisci(RigaStampa)

                        RigaStampa.tipo = "TE"
                        RigaStampa.posx = 2000 + MargineAnteprima
                        ' With salvay 1000 and AltezzaRiga 240, the second row is drawn at 1240
                        ' and the third at 1480.
                        RigaStampa.posy = (AltezzaRiga * Conta) + salvay
                        RigaStampa.lar = 2500
                        RigaStampa.fontn = "Tahoma"
                        RigaStampa.fonts = 10
                        RigaStampa.fontb = "N"
                        RigaStampa.fonti = "N"
                        RigaStampa.fontu = "N"
                        RigaStampa.cont = "N"
                        RigaStampa.spessc = 0
                        RigaStampa.alt = 240
                        RigaStampa.alli = "S"
                        RigaStampa.valore = CodificaNominativo(Convertnulls(Tabella.Campi("Cliente"), 0))

                        Stampa.scrivi(RigaStampa, e)
                    End If


                    If Convertnulls(Tabella.Campi("PerContoDi"), 0) > 0 Then
                        Vuoto = Stampa.pulisci(RigaStampa)

                        RigaStampa.tipo = "LA"
                        RigaStampa.posx = 4700 + MargineAnteprima
                        RigaStampa.posy = (AltezzaRiga * Conta) + salvay
                        RigaStampa.lar = 2500
                        RigaStampa.fontn = "Tahoma"
                        RigaStampa.fonts = 10
                        RigaStampa.fontb = "N"
                        RigaStampa.fonti = "N"
                        RigaStampa.fontu = "N"
                        RigaStampa.cont = "N"
                        RigaStampa.spessc = 0
                        RigaStampa.alt = 240
                        RigaStampa.alli = "S"
                        RigaStampa.valore = CodificaNominativo(Convertnulls(Tabella.Campi("PerContoDi"), 0))

                        Stampa.scrivi(RigaStampa, e)
                    End If

                    If Convertnulls(Tabella.Campi("Controparte"), 0) > 0 Then
                        Vuoto = Stampa.pulisci(RigaStampa)

                        RigaStampa.tipo = "LA"
                        RigaStampa.posx = 7400 + MargineAnteprima
                        RigaStampa.posy = (AltezzaRiga * Conta) + salvay
                        RigaStampa.lar = 2500
                        RigaStampa.fontn = "Tahoma"
                        RigaStampa.fonts = 10
                        RigaStampa.fontb = "N"
                        RigaStampa.fonti = "N"
                        RigaStampa.fontu = "N"
                        RigaStampa.cont = "N"
                        RigaStampa.spessc = 0
                        RigaStampa.alt = 240
                        RigaStampa.alli = "S"
                        RigaStampa.valore = CodificaNominativo(Convertnulls(Tabella.Campi("Controparte"), 0))

                        Stampa.scrivi(RigaStampa, e)
                    End If

                    Conta = Conta + 1
                Else
                    Exit While
                End If

                Tabella.MoveNext()
            End While

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LI"
            RigaStampa.posx = 0 + MargineAnteprima
            RigaStampa.lar = 16150
            ' The separator goes 10 below the last drawn row; with salvay 1000 and three rows it
            ' lands at 1000 + 720 + 10 = 1730.
            RigaStampa.posy = 10 + (AltezzaRiga * Conta) + salvay
            RigaStampa.alt = 0
            RigaStampa.spessc = 0
            Stampa.scrivi(RigaStampa, e)


            If Conta = 0 Then
                Conta = 1
            End If
            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.posy = 10 + (AltezzaRiga * Conta) + salvay
            RigaStampa.tipo = "PO"

            Stampa.scrivi(RigaStampa, e)

            ' The next block starts at the separator, 1730 in the example above.
            salvay = RigaStampa.posy

            Tabella.Close()
            Tabella = Nothing

        Catch ex As Exception
            Dim errore As Errore = New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try

    End Function


    ''' <summary>
    ''' Draws the footer from salvay: a full-width line, the legend box with DEFINITIVA, the Text of
    ''' Login.Società and the page number from Pagine. It sets salvay to 0 on exit.
    ''' </summary>
    Private Function Piede_Lista(ByRef salvay As Long, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try

            Dim RigaStampa As campo_stampa
            Dim Vuoto As Object

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LI"
            RigaStampa.posx = 0 + MargineAnteprima
            RigaStampa.posy = salvay + 360
            RigaStampa.lar = 16100
            RigaStampa.alt = 0
            RigaStampa.spessc = 0
            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "TE"
            RigaStampa.posx = 0 + MargineAnteprima
            RigaStampa.posy = salvay + 525
            RigaStampa.lar = 120
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 10
            RigaStampa.fontb = "N"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.cont = "S"
            RigaStampa.spessc = 0
            RigaStampa.alt = 120
            RigaStampa.alli = "D"
            RigaStampa.retino = "S"
            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            RigaStampa.posx = 160 + MargineAnteprima
            RigaStampa.posy = salvay + 480
            RigaStampa.lar = 1000
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 9
            RigaStampa.fontb = "N"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.alli = "S"
            RigaStampa.valore = "DEFINITIVA"

            Stampa.scrivi(RigaStampa, e)


            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            RigaStampa.posx = 1800 + MargineAnteprima
            RigaStampa.posy = salvay + 480
            RigaStampa.lar = 7000
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 9
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.alli = "S"
            ' The company text is read from Login.Società at print time, so it reflects what that
            ' control holds while printing.
            RigaStampa.valore = Login.Società.Text

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            RigaStampa.tipo = "LA"
            RigaStampa.posx = 15020 + MargineAnteprima
            RigaStampa.posy = salvay + 480
            RigaStampa.lar = 1080
            RigaStampa.fontn = "Tahoma"
            RigaStampa.fonts = 9
            RigaStampa.fontb = "S"
            RigaStampa.fonti = "N"
            RigaStampa.fontu = "N"
            RigaStampa.alli = "D"
            ' Pagine is still the number of this page here; the caller increments it afterwards.
            RigaStampa.valore = "Pagina " & Pagine

            Stampa.scrivi(RigaStampa, e)

            Vuoto = Stampa.pulisci(RigaStampa)

            salvay = 0

        Catch ex As Exception
            Dim errore As Errore = New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try


    End Function


    ''' <summary>
    ''' Builds a display name for a nominativo ID. For Tipo P (compared case-insensitively) the name
    ''' is Cognome, a space and Nome. For Tipo S it is RagioneSociale1, followed by a space and
    ''' RagioneSociale2 when that is not empty. Null fields are read as empty strings.
    ''' </summary>
    Private Function CodificaNominativo(ByVal ID As Long) As String

        Try

            Dim TabellaNominativi As CometaClass.Tabella
            Dim TabellaNominativi1 As CometaClass.Tabella

            ' This empty result is what the caller prints when TrovaCliente finds nothing or Tipo
            ' is neither P nor S.
            CodificaNominativo = ""

            TabellaNominativi = TrovaCliente(ID)
            If TabellaNominativi Is Nothing Then Exit Function

            If UCase(Convertnulls(TabellaNominativi.Campi("Tipo"), "")) = "P" Then

                TabellaNominativi1 = TabellaNominativi
                CodificaNominativo = Convertnulls(TabellaNominativi1.Campi("Cognome"), "") & " "
                CodificaNominativo = CodificaNominativo & Convertnulls(TabellaNominativi1.Campi("Nome"), "")

            End If
            If UCase(Convertnulls(TabellaNominativi.Campi("Tipo"), "")) = "S" Then
                TabellaNominativi1 = TabellaNominativi
                CodificaNominativo = Convertnulls(TabellaNominativi1.Campi("RagioneSociale1"), "")
                TabellaNominativi1 = TabellaNominativi
                If Convertnulls(TabellaNominativi1.Campi("RagioneSociale2"), "") <> "" Then
                    TabellaNominativi1 = TabellaNominativi
                    CodificaNominativo = CodificaNominativo & " " & Convertnulls(TabellaNominativi1.Campi("RagioneSociale2"), "")
                End If
            End If

        Catch ex As Exception
            Dim errore As Errore = New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try
    End Function

    ''' <summary>
    ''' Looks up the record for ID, first in NominativiProvvisori with key (ID, 1), then in
    ''' Nominativi at the highest Progressivo stored for that Codice. Returns the table positioned
    ''' on the record, or Nothing when neither lookup matches.
    ''' </summary>
    Private Function TrovaCliente(ByVal ID As Long) As CometaClass.Tabella

        Try

            Dim Tabella As CometaClass.Tabella
            Dim Recordset As CometaClass.Recordset
            Dim Sql As String
            Dim ProgressivoAssoluto As Long

            TrovaCliente = Nothing

            ' Cerca prima nei nominativi provvisori
            Tabella = DBMain.OpenTable("NominativiProvvisori")
            Tabella.Index = "Primarykey"
            Tabella.Seek("=", ID, 1)

            ' A provisional record takes precedence over any record in Nominativi for the same ID.
            If Not Tabella.NoMatch Then
                TrovaCliente = Tabella
                Tabella.Close()
                Exit Function
            End If

            Tabella.Close()

            ProgressivoAssoluto = 0

            ' Takes the latest Progressivo for the code. When there are no rows, MAX is null and
            ' Convertnulls turns it into 0, so the seek below uses 0.
            Sql = "SELECT MAX(Progressivo) AS Ultimo FROM Nominativi WHERE Codice = " & ID
            Recordset = DBMain.OpenRecordset(Sql)
            If Not Recordset.Eof Then
                ProgressivoAssoluto = Convertnulls(Recordset.Campi("Ultimo"), 0)
            End If

            Recordset.Close()
            Recordset = Nothing

            Tabella = DBMain.OpenTable("Nominativi")
            Tabella.Index = "Primarykey"
            Tabella.Seek("=", ID, ProgressivoAssoluto, -1, -1, -1, -1, -1, -1)
            ' Only an exact key match is returned; otherwise the function keeps its Nothing
            ' result.
            If Not Tabella.NoMatch Then
                TrovaCliente = Tabella
            End If

            Tabella.Close()

        Catch ex As Exception
            Dim errore As Errore = New Errore
            errore.ex = ex
            errore.ShowDialog()
        End Try

    End Function
End Module
