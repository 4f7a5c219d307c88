' Prints a service's risk assessment over several pages, one PrintPage call per page, and keeps
' its progress in module-level fields between calls. Each call prints one item. In order these are
' a sheet for each buyer/lessor or seller (chosen by the flag), an average summary when there are
' two or more names, the service sheet, and then recap pages. The code sets HasMorePages to ask
' for the next call and ends every page with the footer and a page counter. The first routine sets
' layout sizes, counters and flags back to their starting values.
Imports CometaClass

Partial Module StampaValutazioneRischioPrestazione
    'ATTENZIONE: LE DICHIARAZIONI SEGUENTI SONO NECESSARIE ALLA
    '   STAMPA DELLA VALUTAZIONE DEL RISCHIO
    Private AltezzaPagina As Integer
    Private FlagAnteprima As Boolean
    Private MargineAnteprima As String
    ''' <summary>
    ''' Copied from the flag on every call and passed to each sheet routine.
    ''' </summary>
    Private Provvisorio As Boolean
    '****************************************************
    '*******************************************************

    '*******************************************************************************************
    '*******************************************************************************************
    Sub FineStampaStampaValutazioneRischioPrestazione()
        ' Sizes are in twips, matching the page height computed in the print routine; 240 is one
        ' sixth of an inch.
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
        Stampato = False
        Stampato2 = False
        totalePrestazione = 0
        TotaleNominativi = 0
        Label2 = ""
        Provvisorio = False
        arrComodoTotali = Nothing
        strClienti = ""
        strVenditori = ""
        DataPrestazione = ""
        ' With PrimoGiro True, the next print call clears the totals array before printing.
        PrimoGiro = True
        _AcquirenteLocatore = False
    End Sub

    Sub EseguiStampaValutazioneRischioPrestazione(ByVal FlagProvvisorio As Boolean, ByVal ID As Long, ByVal Progressivo As Long, ByVal arrCliente() As Long, ByVal arrTotali() As Long, ByVal arrVenditori() As Long, ByVal flgAcquirenteLocatore As Boolean, ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim i As Short
        Try
            Dim rowPrin As campo_stampa
            MargineAnteprima = MargineLeft
            Dim riga As Short
            riga = MargineTop
            ' PageBounds height is in hundredths of an inch, so multiplying by 14.4 gives twips; a
            ' height of 1169 gives about 16834.
            AltezzaPagina = e.PageBounds.Height * 14.4
            Provvisorio = FlagProvvisorio
            ' Totals are cleared only on the first page, because later pages read totals filled in
            ' by earlier sheets.
            If PrimoGiro Then
                Dim idx As Short
                For idx = 0 To arrTotali.Length - 1
                    arrTotali(idx) = 0
                Next
                PrimoGiro = False
            End If
            _AcquirenteLocatore = flgAcquirenteLocatore
            If flgAcquirenteLocatore Then
                Dim cl As Tabella
                If Not arrCliente Is Nothing Then
                    ' Reuses the array kept from the previous page, so totals from earlier sheets
                    ' carry over even if the caller passes a different array.
                    If Not arrComodoTotali Is Nothing Then arrTotali = arrComodoTotali
                    ' Kept from the start too, so the recap finds them when there is no name.
                    arrComodoTotali = arrTotali
                    ' At most one iteration runs, because the GoTo leaves after one name. With
                    ' three names, pages one to three print names 0, 1 and 2, and the fourth call
                    ' skips the loop.
                    For i = Indice1 To arrCliente.Length - 1
                        cl = TrovaCliente(arrCliente(i))
                        'INTESTAZIONE
                        Try
                            ' A False result leaves without a footer or HasMorePages, which ends
                            ' the job. The first argument is False when the table name is
                            ' "Nominativi" in any case, and the Finally closes the table even on
                            ' that exit.
                            If Not Testata_Scheda_Nominativo_Prestazioni(IIf(cl.Nome.ToString.ToLower = "Nominativi".ToLower, False, True), arrCliente(i), cl.Campi("Progressivo"), arrTotali(i), riga, e, ID, Progressivo, Provvisorio) Then Exit Sub
                        Finally
                            cl.Close()
                        End Try
                        cl = Nothing
                        TotaleNominativi = arrTotali(i)
                        e.HasMorePages = True
                        Indice1 = i + 1
                        arrComodoTotali = arrTotali
                        GoTo FaiIlTotale
                    Next
                End If
                ' The summary needs two or more names, and Stampato keeps it to a single page.
                If Not arrCliente Is Nothing AndAlso arrCliente.Length > 1 And Not Stampato Then
                    Testata_Scheda_RiassuntivoMediaNominativi(Provvisorio, arrCliente, arrTotali, riga, e)
                    e.HasMorePages = True
                    Stampato = True
                    GoTo FaiIlTotale
                End If
            Else
                ' Same sequence as the buyer branch, run over the sellers instead.
                Dim cl As Tabella
                If Not arrVenditori Is Nothing Then
                    If Not arrComodoTotali Is Nothing Then arrTotali = arrComodoTotali
                    arrComodoTotali = arrTotali
                    For i = Indice1 To arrVenditori.Length - 1
                        cl = TrovaCliente(arrVenditori(i))
                        'INTESTAZIONE
                        Try
                            If Not Testata_Scheda_Nominativo_Prestazioni(IIf(cl.Nome.ToString.ToLower = "Nominativi".ToLower, False, True), arrVenditori(i), cl.Campi("Progressivo"), arrTotali(i), riga, e, ID, Progressivo, Provvisorio) Then Exit Sub
                        Finally
                            cl.Close()
                        End Try
                        cl = Nothing
                        TotaleNominativi = arrTotali(i)
                        e.HasMorePages = True
                        Indice1 = i + 1
                        arrComodoTotali = arrTotali
                        GoTo FaiIlTotale
                    Next
                End If
                If Not arrVenditori Is Nothing AndAlso arrVenditori.Length > 1 And Not Stampato Then
                    Testata_Scheda_RiassuntivoMediaNominativi(Provvisorio, arrVenditori, arrTotali, riga, e)
                    e.HasMorePages = True
                    Stampato = True
                    GoTo FaiIlTotale
                End If
            End If

            ' After the name sheets, the service sheet prints once and every later call prints the
            ' recap.
            If Not Stampato2 Then
                Testata_Scheda_Prestazione(Provvisorio, ID, Progressivo, totalePrestazione, arrCliente, arrVenditori, flgAcquirenteLocatore, riga, e)
                Stampato2 = True
                e.HasMorePages = True
            Else
                Testata_Scheda_RiepilogoPrestazioneNominativi(flgAcquirenteLocatore, riga, e)
                ' Another page is requested when riga leaves no room for a line, the footer and
                ' the bottom margin. With a height of 16834, riga must stay at or below 15274.
                If AltezzaPagina < (riga + MargineBot + AltezzaPiede + AltezzaRiga) Then
                    e.HasMorePages = True
                Else
                    'BISOGNA INSERIRE LE COSTANTI PER RI-INIZIALIZZARE LE ISTRUZIONI IF
                    Indice1 = 0
                    Stampato = False
                    Stampato2 = False
                    arrComodoTotali = Nothing
                    TotaleNominativi = 0
                    totalePrestazione = 0
                    strClienti = ""
                    strVenditori = ""
                    DataPrestazione = ""
                    PrimoGiro = True
                End If
            End If

FaiIlTotale:
            ' The footer sits at a fixed offset from the bottom, for example 16834 - 720 - 600 =
            ' 15514.
            riga = AltezzaPagina - AltezzaPiede - MargineBot
            Piede_Scheda(riga, e)
            ' Pagine counts up while pages remain and goes back to 1 when the job ends.
            If Not e.HasMorePages Then
                Pagine = 1
            Else
                Pagine += 1
            End If

            ' In demo mode a "VD" row is written on every page.
            If Demo Then
                Dim MyRes As Short
                MyRes = Stampa.pulisci(rowPrin)
                rowPrin.tipo = "VD"
                rowPrin.valore = "Versione Dimostrativa"
                Stampa.scrivi(rowPrin, e)
            End If

        Catch ex As Exception
            ' Errors are shown in a dialog, and HasMorePages keeps whatever value it had before
            ' the error.
            Dim Errore As New Errore
            Errore.ex = ex
            Errore.ShowDialog()
        End Try
    End Sub

End Module
